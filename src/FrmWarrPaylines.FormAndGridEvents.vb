' Form-level and grid event handling for editing the paylines of a hand warrant held by
' _HandWarrantManager. Load fills the lookup lists, reads retirement, deduction and option data,
' then calls LoadData while _InitialLoad keeps the Mode setter from calling EnableDisableFields.
' Grid edits are filtered by key handlers on the editing controls and validated through
' ValidateCellValueChange, except in inquire mode. The add and delete buttons first copy control
' values into the current payline, change its account list, then rebuild the grid and recalculate.
' Closing asks to save only when _IsDirty is set.
Option Explicit On

Imports TELTANORNetDatabases
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class FrmWarrPaylines
    Inherits System.Windows.Forms.Form

    'Members variables for screen
    Private _IsDirty As Boolean = False
    ''' <summary>
    ''' Each lookup table is created empty here and paired with a flag that starts False.
    ''' </summary>
    Private _StatDedDataSet As New DataTable("StatDedDataSet")
    Private _StatDedColumnsAdded As Boolean = False
    Private _PaySchedDataSet As New DataTable("PaySchedDataSet")
    Private _PaySchedColumnsAdded As Boolean = False
    Private _DispositionDataSet As New DataTable("DispositionDataSet")
    Private _DispositionColumnsAdded As Boolean = False
    Private _RateTypeDataSet As New DataTable("RateTypeDataSet")
    Private _RateTypeColumnsAdded As Boolean = False
    Private _SplitDataSet As New DataTable("_SplitDataSet")
    Private _SplitColumnsAdded As Boolean = False

    Private _ClearingAcctTable As Boolean = False
    Private _AccountTitle As String = ""
    ''' <summary>
    ''' Set True around programmatic grid rebuilds and cell moves in this file; the txtUnits_Leave
    ''' handler also resets it when the rebuild throws.
    ''' </summary>
    Private _gridCellValidating As Boolean = False


    Private internalAcctControl As New TELTANORAccountClass
    Private _ErrorOnPseduoCode As Boolean = False
    Private _ValidateWarning As Boolean = False
    ''' <summary>
    ''' True only while Load runs, so Mode changes made during loading skip EnableDisableFields.
    ''' </summary>
    Private _InitialLoad As Boolean = False

    'Members for information obtained from other screens
    Private _SavedClicked As Boolean = False
    Private _ScreenName As String = "Paylines"

    Private _RecordSaved As Boolean = False

    Public Property Mode As TELTANOREnumerations.DATA_FORM_MODE
        Get
            Return _Mode
        End Get
        Set(value As TELTANOREnumerations.DATA_FORM_MODE)
            ' Load assigns _SSManager later, so when the constructor sets Mode this call may run
            ' before that assignment; any exception is ignored and the setter continues.
            _Mode = value
            Try
                _SSManager.SetUpStatusStrips(True, True, True, False, True, True, True, True, True, TELTANORStatusStripMode.DEFAULT, Mode)
            Catch ex As Exception
            End Try
            ' _InitialLoad is still False when the constructor sets Mode, so EnableDisableFields
            ' runs then as well as on later mode changes.
            If Not _InitialLoad Then
                EnableDisableFields()
            End If
        End Set
    End Property

    Public Property CurrLockedStatusArray As String()
    Public Property CurrLockOverrideStatusArray As String()
    Private WriteOnly Property Dirty As Boolean
        Set(value As Boolean)
            _IsDirty = value
        End Set
    End Property

    Private Property IgnorePaylineTabChanged As Boolean

    ''' <summary>
    ''' Mode is set before the manager and form mode are stored, so the setter's work runs without
    ''' _HandWarrantManager assigned.
    ''' </summary>
    Public Sub New(pmode As TELTANOREnumerations.DATA_FORM_MODE, ByRef pWarrantRecord As HandWarrantManager, pFormMode As FrmWarrCancel.FormMode)
        InitializeComponent()
        Mode = pmode
        _HandWarrantManager = pWarrantRecord
        _FormMode = pFormMode
    End Sub

    Private Sub FrmWarrPaylines_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        ' Any key press on the form clears its status message.
        SetFormDisplayStatus(Me, "")
    End Sub

    Private Sub FrmWarrPaylines_MouseClick(sender As Object, e As MouseEventArgs) Handles MyBase.MouseClick
        ' A click on the form clears its status message.
        SetFormDisplayStatus(Me, "")
    End Sub

    Private Sub FrmWarrPaylines_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Icons, settings and caption come first, then the status strip is rebuilt with the
        ' current Mode now that _SSManager exists.
        SetupIcons()
        LoadSettings()
        setupFormCaption()
        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, True, True, True, True, True, TELTANORStatusStripMode.DEFAULT, Mode)


        _IsDirty = False
        _InitialLoad = True

        ' Lookup lists are filled before LoadData so the loaded values can be shown against them.
        PopulateStatDed(Me._HandWarrantManager.District, _HandWarrantManager.Year)
        PopulatePaySchedules(Me._HandWarrantManager.District, _HandWarrantManager.Year)
        PopulateDisposition()
        PopulateRateType()
        PopulateSplits()
        PopulatePayTypes()
        _CurrRetirementState = _HandWarrantManager.GetRetirementState
        _CurrStaturoryDeductions = _HandWarrantManager.GetStaDeductions
        _currentPP0002MiscParms = ProgramOptionManager.GetCurrentPP0002MiscParms(Me._HandWarrantManager.District)
        ' LoadData runs after the retirement state, statutory deductions and program options are
        ' read from the manager.
        LoadData()
        _InitialLoad = False
    End Sub

    Private Sub FrmWarrPaylines_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Yes closes only if SaveData succeeds. Cancel keeps the form open. No falls through and
        ' discards the changes. SaveSettings runs only when closing goes ahead.
        If _IsDirty Then
            Select Case MessageBox.Show("You have unsaved changes on this item. Do you want to save them before closing?",
                                                                   "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)


                Case DialogResult.Yes
                    If Not SaveData() Then
                        e.Cancel = True
                        Exit Sub
                    End If

                Case DialogResult.Cancel
                    e.Cancel = True
                    Exit Sub
                Case DialogResult.No

            End Select
        End If
        SaveSettings()

    End Sub

    Private Sub grdAccounts_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles grdAccounts.EditingControlShowing

        Dim txtColumninRow As TextBox
        Dim MtxtColumninRow As MaskedTextBox
        Dim accntC As TELTANORAccountClass
        Try
            ' The handler is chosen by the exact runtime type of the editing control. Each handler
            ' is removed before it is added, so a reused control never gets it twice.
            If e.Control.GetType Is GetType(DataGridViewTextBoxEditingControl) Then
                txtColumninRow = TryCast(e.Control, TextBox)
                If txtColumninRow Is Nothing Then Exit Sub
                RemoveHandler txtColumninRow.KeyPress, AddressOf txtEdit_Keypress
                AddHandler txtColumninRow.KeyPress, AddressOf txtEdit_Keypress
            ElseIf e.Control.GetType Is GetType(TELTANORSystem.GUI.Controls.TELTANORDataGridViewMaskedTextEditingControl) Then
                MtxtColumninRow = TryCast(e.Control, MaskedTextBox)
                If MtxtColumninRow Is Nothing Then Exit Sub

                ' Overwrite mode with prompts accepted as input lets the user type over the mask.
                ' The cell value excludes prompt and literal characters.
                MtxtColumninRow.ResetOnPrompt = True
                MtxtColumninRow.AllowPromptAsInput = True
                MtxtColumninRow.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals
                MtxtColumninRow.InsertKeyMode = InsertKeyMode.Overwrite
                RemoveHandler MtxtColumninRow.Enter, AddressOf SBTMaskedEdit_Enter
                AddHandler MtxtColumninRow.Enter, AddressOf SBTMaskedEdit_Enter
            ElseIf e.Control.GetType Is GetType(TELTANORSystem.GUI.Controls.TELTANORAccountClassEditingControl) Then
                accntC = TryCast(e.Control, TELTANORAccountClass)
                If accntC Is Nothing Then Exit Sub

                Try
                    ' The flag works once: when set, it is cleared and the account control
                    ' switches mode. Otherwise any pseudo text is cleared.
                    If _ErrorOnPseduoCode Then
                        _ErrorOnPseduoCode = False
                        accntC.ToggleAccountMode()

                    Else
                        accntC.ClearPseudoText()
                    End If
                Catch ex2 As Exception

                End Try


            End If
        Catch ex As Exception
        End Try

    End Sub


    Private Sub txtEdit_Keypress(sender As Object, e As KeyPressEventArgs)
        Console.WriteLine("KeyPress " & e.KeyChar.ToString())
        Try
            ' Only column 1 is filtered. Digits, Backspace and "." pass, so "7" is accepted while
            ' "a" or "-" is blocked. Keys typed in other columns are not filtered.
            If Me.grdAccounts.CurrentCell.ColumnIndex = 1 Then
                If IsNumeric(e.KeyChar.ToString) Or e.KeyChar = ChrW(Keys.Back) Or e.KeyChar = "." Then
                    Console.WriteLine("KeyPress number")
                    e.Handled = False
                Else
                    Console.WriteLine("Enter Numbers Only")
                    e.Handled = True
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub SBTMaskedEdit_Enter(sender As Object, e As EventArgs)
        Dim txt As MaskedTextBox

        Try
            txt = DirectCast(sender, Windows.Forms.MaskedTextBox)
            ' Moves the caret to the start of the mask when the editor is entered, so typing
            ' overwrites from the first position.
            SendKeys.Send("{HOME}")
        Catch ex As Exception
        End Try

    End Sub

    Private Sub grdAccounts_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles grdAccounts.CellValidating
        'Need to only validate when entering in data because the grid will call this also, when scrolling the grid up and down.
        If Mode <> TELTANOREnumerations.DATA_FORM_MODE.INQUIRE_MODE Then
            ValidateCellValueChange(sender, e.RowIndex, e.ColumnIndex, e)
        End If
    End Sub

    Private Sub txtUnits_Leave(sender As Object, e As EventArgs) Handles txtUnits.Leave
        Dim dUnits As Double = 0.0
        Try
            ' If parsing throws, dUnits stays 0 and the box shows "0.00". For "1234.5" it shows
            ' "1,234.50".
            dUnits = StringToDouble(txtUnits.Text)
        Catch ex As Exception
        End Try

        txtUnits.Text = String.Format("{0:#,##0.00}", dUnits)
        ' Recalculation runs on every leave, before the sender check below.
        CalculateExGrossAndAdjustment()

        Try

            'Occurs when scrolling through tab using arrows
            If sender IsNot txtUnits Then Exit Sub

            ' The grid is rebuilt only when a payline exists at _CurrentTabIndex. For example,
            ' with 2 paylines, tab index 2 is skipped.
            If Not _HandWarrantManager.UpdatePaylines Is Nothing AndAlso _HandWarrantManager.UpdatePaylines.Length > _CurrentTabIndex Then
                _gridCellValidating = True
                PopulateAccountTable(_CurrentTabIndex)
                _gridCellValidating = False
            End If

        Catch ex As Exception
            _gridCellValidating = False

        End Try

    End Sub

    Private Sub grdAccounts_MouseDown(sender As Object, e As MouseEventArgs) Handles grdAccounts.MouseDown
        Dim htti As DataGridView.HitTestInfo

        ' A right click on a cell only moves to that row and never opens the lookup.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            htti = grdAccounts.HitTest(e.X, e.Y)
            If htti.Type = DataGridViewHitTestType.Cell Then
                If htti.RowIndex >= 0 Then
                    Try

                        grdAccounts.GoToRow(htti.RowIndex)

                    Catch ex As Exception

                    End Try

                End If
            End If

            Exit Sub
        End If


        Try
            If Mode = TELTANOREnumerations.DATA_FORM_MODE.INQUIRE_MODE Then Exit Sub
            htti = grdAccounts.HitTest(e.X, e.Y)

            If htti.RowIndex < 0 Then Exit Sub
            ' Only left clicks on column 2 of a non-totals row open the account lookup, and not in
            ' inquire mode.
            If htti.ColumnIndex <> 2 Then Exit Sub

            'Might be addition row
            If IsRowTotalsRow(htti.RowIndex) Then
                Exit Sub
            End If

            Dim strMskAcct As String = Nothing
            Try
                ' Pending edits are committed first, so column 3 holds the current text. That
                ' value is passed to the lookup when it is not empty.
                grdAccounts.EndEdit()
                strMskAcct = CStr(grdAccounts.GetCellValue(3, htti.RowIndex))
            Catch ex As Exception
            End Try

            If Not String.IsNullOrEmpty(strMskAcct) Then
                LaunchAccountLookup(strMskAcct)
            Else
                LaunchAccountLookup()
            End If


        Catch ex As Exception
        End Try

    End Sub

    Private Sub grdAccounts_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles grdAccounts.CellValueChanged
        Try
            ' Changes are forwarded to tlpAccounts_TextChanged only while the grid is editable.
            If grdAccounts.ReadOnly Then Exit Sub
            tlpAccounts_TextChanged(sender, System.EventArgs.Empty)
        Catch ex As Exception
        End Try
    End Sub


    Private Sub tsbAddAccount_Click(sender As Object, e As EventArgs) Handles tsbAddAccount.Click
        Try
            If Mode = TELTANOREnumerations.DATA_FORM_MODE.INQUIRE_MODE Then Exit Sub
            With grdAccounts
                ' RowCount counts every grid row, so 25 rows blocks adding, whatever kind of rows
                ' they are.
                If .RowCount >= 25 Then
                    MsgBox("You have reached the maximum number of account lines permissible", MsgBoxStyle.Critical, "Max account lines reached")
                    Exit Sub
                End If


                ' The tab index is saved before UpdatePayAccountsFromControls, and that same index
                ' is used for the add and for the rebuild.
                Dim ii As Integer = _CurrentTabIndex
                UpdatePayAccountsFromControls()

                ' The control values are stored first, so values already on screen survive the
                ' rebuild.
                _HandWarrantManager.UpdatePaylines(ii).AddAnAccount()

                'Repopulate
                PopulateAccountTable(ii)
                CalculateExGrossAndAdjustment()

                ' The last grid row is skipped, so the newest account is the row before it. For
                ' example, with 4 rows the cursor goes to row 2, column 1, and editing starts
                ' there.
                Dim lastRow As Integer = .RowCount - 2

                _gridCellValidating = True
                .GotoCell(lastRow, 1, True)
                .BeginEdit(True)
                _gridCellValidating = False
            End With


        Catch ex As Exception
        End Try
    End Sub

    Private Sub tsbDeleteAccount_Click(sender As Object, e As EventArgs) Handles tsbDeleteAccount.Click
        Dim ii As Integer

        Try
            If Mode = TELTANOREnumerations.DATA_FORM_MODE.INQUIRE_MODE Then Exit Sub
            With grdAccounts
                ii = _CurrentTabIndex
                ' Deleting is refused when only one account is left, so a payline always keeps at
                ' least one.
                If _HandWarrantManager.UpdatePaylines(ii).Accounts.Length < 2 Then
                    MsgBox("You must have at least one account", MsgBoxStyle.Critical, "Account Needed")
                    Exit Sub
                End If

                UpdatePayAccountsFromControls()

                ' The selected grid row index is used as the position in the payline's Accounts
                ' array.
                _HandWarrantManager.UpdatePaylines(ii).DeleteAnAccount(grdAccounts.RowIndex)

                'Repopulate
                PopulateAccountTable(ii)
                CalculateExGrossAndAdjustment()


                ' After the delete, the cursor goes to the last account row, the same as after an
                ' add.
                Dim lastRow As Integer = .RowCount - 2

                _gridCellValidating = True
                .GotoCell(lastRow, 1, True)
                .BeginEdit(True)
                _gridCellValidating = False
            End With

        Catch ex As Exception
        End Try

    End Sub

#Region "AcctValues"

    Private Sub cboSplit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSplit.SelectedIndexChanged
        Try
            ' A trimmed value of "U" labels column 1 as Units, and anything else labels it as
            ' Prcnt. If reading the selection throws, for example when nothing is selected, the
            ' label falls back to Prcnt.
            If Trim(cboSplit.SelectedValue.ToString) = "U" Then
                grdAccounts.Columns(1).HeaderText = "Units"
            Else
                grdAccounts.Columns(1).HeaderText = "Prcnt"
            End If
        Catch ex As Exception
            grdAccounts.Columns(1).HeaderText = "Prcnt"
        End Try
        ' Field enabling is refreshed after every split change, including the fallback case.
        EnableDisableFields()
    End Sub


#End Region

End Class
