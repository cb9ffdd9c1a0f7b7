' Provides the dialog for cancelling, uncancelling, reissuing or identically reissuing one payroll
' warrant; the FormMode passed to the constructor decides the caption, which checks run and which
' server calls Save makes. The constructor wraps the warrant record in a HandWarrantManager. Load
' reads the warrant's history and account rows through that manager, and the pay-line, deduction
' and W-4 subforms edit the same shared manager before SaveData sends it. _RecordSaved decides
' whether Save is enabled, and EnableDisableFields reapplies it after loads, subforms and saves.
' _IsDirty drives the save prompt when the form closes.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.GUI.GuiCommon
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GUI

Public Class FrmWarrCancel
    ''' <summary>
    ''' Data-entry mode given by the caller. Setting it refreshes the status strips and, outside the
    ''' initial load, the Save buttons.
    ''' </summary>
    Private _Mode As TELTANOREnumerations.DATA_FORM_MODE
    ''' <summary>
    ''' Checked when the form closes; if True the user is asked whether to save. A successful Save
    ''' clears it before closing so that no prompt appears.
    ''' </summary>
    Private _IsDirty As Boolean = False
    ''' <summary>
    ''' Holds the warrant being worked on, built from the record passed to the constructor. The
    ''' subforms change it in place, and SaveData reads from it.
    ''' </summary>
    Private _HandWarrantManager As HandWarrantManager

    ''' <summary>
    ''' Shared by every instance of this form. It is used only to turn a raw account class into
    ''' display text for the grid; LoadData sets it up for the warrant's district and year each
    ''' time.
    ''' </summary>
    Private Shared internalAcctControl As TELTANORAccountClass = New TELTANORAccountClass()

    ''' <summary>
    ''' The same object that the main form's search grid holds. Uncancel compares references against
    ''' it to find the grid row to update.
    ''' </summary>
    Private _WarrantRecord As WarrantManager.WarrantRecord
    Private _AccountsRecords As WarrantManager.PAYAccountsRecords

    Private _SSManager As TELTANORStatusStripManager

    Private _ShowOffset As Boolean = False

    ''' <summary>
    ''' True only while Load runs LoadData. It stops the Mode setter from calling
    ''' EnableDisableFields during that time.
    ''' </summary>
    Private _InitialLoad As Boolean = False

    ''' <summary>
    ''' Re-entry guard for Save. It blocks a second save starting while the first is still showing
    ''' message boxes.
    ''' </summary>
    Private _SavedClicked As Boolean = False

    Private _AcctCol As TELTANORAccountClassColumn = New TELTANORAccountClassColumn
    Private _GrossCol As TELTANORTextBoxColumn = New TELTANORTextBoxColumn
    Private _LfCol As TELTANORTextBoxColumn = New TELTANORTextBoxColumn

    Private _holdAccount As String = ""
    Private _ScreenName As String = "Cancel Warrant"

    ''' <summary>
    ''' Once True, EnableDisableFields keeps Save disabled. It is set by a successful cancel or by a
    ''' failed load.
    ''' </summary>
    Private _RecordSaved As Boolean = False

    Public Property Mode() As TELTANOREnumerations.DATA_FORM_MODE
        Get
            Return _Mode
        End Get
        Set(ByVal pmode As TELTANOREnumerations.DATA_FORM_MODE)
            ' During construction _SSManager is still Nothing, so the strip call fails and the
            ' Catch absorbs it. Load creates the manager and sets up the strips itself.
            _Mode = pmode
            Try
                _SSManager.SetUpStatusStrips(True, True, True, False, True, True, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.Standard, Me.Mode)
            Catch ex As Exception

            End Try

            ' When the constructor sets Mode, _InitialLoad is still False, so the Save buttons are
            ' set here before Load runs.
            If Not _InitialLoad Then
                EnableDisableFields()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Chosen by the caller. It fixes the caption, whether ValidData runs its checks, which branch
    ''' SaveData takes, and whether subforms open in Add or Change mode.
    ''' </summary>
    Public Enum FormMode
        Cancel
        Uncancel
        Reissue
        ReissueIdentical
    End Enum

    Private _FormMode As FormMode = FormMode.Cancel

    ''' <summary>
    ''' Grid column indexes. They match the order in which FormatMainGrid adds the columns.
    ''' Columns(index) uses the collection index, not the display position, so a user reordering
    ''' columns does not shift them.
    ''' </summary>
    Private Const CAccount As Integer = 0
    Private Const CGross As Integer = 1
    Private Const CLF As Integer = 2

    ''' <summary>
    ''' Mode is assigned before the warrant manager exists. This is harmless because the setter
    ''' touches only the status strips and the Save buttons.
    ''' </summary>
    Sub New(ByVal pmode As TELTANOREnumerations.DATA_FORM_MODE, ByVal pWarrantRecord As WarrantManager.WarrantRecord, pFormMode As FormMode)

        MyBase.New()

        InitializeComponent()
        Me.Mode = pmode

        _WarrantRecord = pWarrantRecord
        ' Every later step (dropdowns, caption, grid header, load, save) reads district, year and
        ' warrant number from this manager, so it must exist before Load runs.
        _HandWarrantManager = New HandWarrantManager(pWarrantRecord.Value)

        _FormMode = pFormMode

        Select Case _FormMode
            Case FormMode.Cancel
                _ScreenName = "Cancel Warrant"
            Case FormMode.Uncancel
                _ScreenName = "Uncancel Warrant"
            Case FormMode.Reissue
                _ScreenName = "Reissue Warrant"
            Case FormMode.ReissueIdentical
                _ScreenName = "Reissue Identical Warrant"
        End Select

    End Sub

    ''' <summary>
    ''' Any key press on the form clears the status-bar message, the same as a mouse click.
    ''' </summary>
    Private Sub FrmWarrCancel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        SetFormDisplayStatus(Me, "")
    End Sub

    ''' <summary>
    ''' Clears the status message on a mouse click.
    ''' </summary>
    Private Sub FrmWarrCancel_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        SetFormDisplayStatus(Me, "")
    End Sub

    ''' <summary>
    ''' The order matters here. The dropdowns and caption need the manager from the constructor. The
    ''' status strip manager must exist before anything writes status. The grid must be formatted
    ''' before LoadData adds rows to it.
    ''' </summary>
    Private Sub FrmWarrCancel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        SetupIcons()
        LoadDropdowns()
        LoadSettings()
        setupFormCaption()

        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, True, True, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.Standard, Me.Mode)

        'Set temp grid directory
        grdMain.FileSaveLocation = TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"
        FormatMainGrid()

        _IsDirty = False

        ' Raised only for the duration of LoadData so that Mode changes in that time leave the
        ' buttons alone. LoadData applies the button state itself at its end.
        _InitialLoad = True

        LoadData()

        _InitialLoad = False

    End Sub

    ''' <summary>
    ''' Yes saves first and keeps the form open if the save fails. No closes without saving. Cancel
    ''' keeps the form open. Window and grid settings are saved only when the close goes ahead.
    ''' </summary>
    Private Sub FrmWarrCancel_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        If _IsDirty Then
            Dim Reply As DialogResult = MessageBox.Show("You have unsaved changes on this item. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft)
            If Reply = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
            If Reply = Windows.Forms.DialogResult.Yes Then
                If Not SaveData() Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If


        SaveSettings()

    End Sub

    Private Sub TsbPaylines_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuPaylines.Click, TsbPaylines.Click
        Try
            'Modal form so all info will be saved in HandwarrantManager
            Dim Mode As TELTANOREnumerations.DATA_FORM_MODE = TELTANOREnumerations.DATA_FORM_MODE.Change
            ' A plain reissue opens the subform in Add mode so that new detail lines can be
            ' entered. Every other form mode opens it in Change mode.
            If Me._FormMode = FormMode.Reissue Then
                Mode = TELTANOREnumerations.DATA_FORM_MODE.Add
            End If
            Dim NewForm As New FrmWarrPaylines(Mode, _HandWarrantManager, _FormMode)
            NewForm.ShowDialog(Me)


        Catch ex As Exception
            MsgBox(ex.Message, , _ScreenName)
        Finally
            ' Runs even when the subform throws, so the Save buttons always reflect the current
            ' _RecordSaved state.
            EnableDisableFields()

        End Try
    End Sub

    Private Sub MnuDeductions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuDeductions.Click, TsbDeductions.Click
        Try
            'Modal form so all info will be saved in HandwarrantManager
            Dim Mode As TELTANOREnumerations.DATA_FORM_MODE = TELTANOREnumerations.DATA_FORM_MODE.Change
            If Me._FormMode = FormMode.Reissue Then
                Mode = TELTANOREnumerations.DATA_FORM_MODE.Add
            End If
            ' The deduction screen edits one deduction: each of the warrant's deductions is shown in turn.
            For i As Integer = 0 To If(_HandWarrantManager.PDRecords Is Nothing, -1, _HandWarrantManager.PDRecords.Length - 1)
                Dim NewForm As New FrmWarrDedEdit(_HandWarrantManager, Mode, New PDManager(_HandWarrantManager, i))
                NewForm.ShowDialog(Me)
            Next

        Catch ex As Exception
        Finally
            EnableDisableFields()

        End Try
    End Sub


    ''' <summary>
    ''' Opens the W-4 subform on the shared manager. It uses the same Add/Change rule as the
    ''' pay-line and deduction screens.
    ''' </summary>
    Private Sub TsbW4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsbW4.Click, MnuW4.Click
        Try
            'Modal form so all info will be saved in HandwarrantManager
            Dim Mode As TELTANOREnumerations.DATA_FORM_MODE = TELTANOREnumerations.DATA_FORM_MODE.Change
            If Me._FormMode = FormMode.Reissue Then
                Mode = TELTANOREnumerations.DATA_FORM_MODE.Add
            End If
            Dim NewForm As New FrmWarrW4(Mode, _HandWarrantManager, _FormMode)
            NewForm.ShowDialog(Me)

        Catch ex As Exception
        Finally
            EnableDisableFields()

        End Try
    End Sub

    Private Sub tsbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSave.Click, mnuSave.Click
        ' A click arriving while a save is still running (for example, while its message boxes are
        ' open) is ignored.
        If _SavedClicked Then
            Exit Sub
        End If

        _SavedClicked = True
        Try
            ' _IsDirty is cleared before Close so that FormClosing does not ask to save again.
            If SaveData() Then
                _IsDirty = False
                Me.Close()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, , _ScreenName)
        Finally
            ' Released in Finally so that a failed or cancelled save still allows another attempt.
            _SavedClicked = False
        End Try

    End Sub

    Private Sub tsbClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbExit.Click, mnuExit.Click
        Me.Close()
    End Sub

    Private Sub mnuGridOutput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbGridOutput.Click, mnuGridOutput.Click
        grdMain.OutputGrid()
    End Sub

    Private Sub tsbPrintScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrintScreen.Click, mnuPrint.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)

    End Sub

    ''' <summary>
    ''' Fills the effective-quarter and effective-year fields from the cancel date. Month 5, for
    ''' example, falls in 4–6 and gives quarter "2". A zero date leaves the fields unchanged, and
    ''' any error is ignored so that typing is never interrupted.
    ''' </summary>
    Private Sub dtpDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DtpCancelDate.ValueChanged
        Try

            If Not isZeroDate(DtpCancelDate.DateOnScreen) Then
                Select Case DtpCancelDate.DateOnScreen.Month
                    Case 1, 2, 3
                        TxtEffectiveQtr.Text = "1"
                    Case 4, 5, 6
                        TxtEffectiveQtr.Text = "2"
                    Case 7, 8, 9
                        TxtEffectiveQtr.Text = "3"
                    Case 10, 11, 12
                        TxtEffectiveQtr.Text = "4"
                End Select

                ' Mid from position 3 for 2 characters keeps the last two digits of a four-digit
                ' year. getFullYear later expands that back for saving and validation.
                TxtEffectiveYear.Text = Mid(DtpCancelDate.DateOnScreen.Year.ToString, 3, 2)
                ' The cancel fiscal year defaults to the warrant's own year. ValidData later
                ' checks it against the year the warrant was paid.
                TxtCancelFY.Text = _HandWarrantManager.Year

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loads the district list for the warrant's year, shows its Display text, keeps its No value,
    ''' and preselects the warrant's district.
    ''' </summary>
    Private Sub LoadDropdowns()

        CboDistrict.DataSource = DistrictRecords.DistrictDropdown(_HandWarrantManager.Year, False, True)
        CboDistrict.DisplayMember = "Display"
        CboDistrict.ValueMember = "No"
        CboDistrict.SelectedValue = _HandWarrantManager.District

    End Sub

    ''' <summary>
    ''' Fills the manager with the warrant's stored records before the fields are shown. A failure
    ''' here is ignored, so the load goes on with whatever the manager already holds.
    ''' </summary>
    Private Sub GetHistoryData()

        Try

            _HandWarrantManager.GetRecordsForWarrant()


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' ClearForm runs first so nothing is left from a previous load. The header fields then come
    ''' from the manager, and the account grid from a separate PAY accounts lookup by district, year
    ''' and warrant number.
    ''' </summary>
    Private Sub LoadData()

        ClearForm(Me)
        Try

            DtpCancelDate.Value = Date.Now
            GetHistoryData()
            With _HandWarrantManager
                TxtWarrNum.Text = .WarrantNo
                CboDistrict.SelectedValue = .District
                ' The SSN is masked to the user's security setting before it is formatted, so the
                ' box shows only the permitted digits.
                TxtSSN.Text = FormatSSN(GetMaskedSSN(.SSN))

                TxtEmployeeName.Text = .Name.Trim
                TxtStatus.Text = GetWarrantStatusFromCode(.Status)
                TxtNetPay.Text = "$" & FormatNumericString(.Amount, "#,##0.00")
                TxtDatePaid.Text = GetDateInStandardTELTANORFomat(.DatePaid)

                _AccountsRecords = WarrantManager.GetPAYAccounts(EntryPoint._MySocketProxy, New WarrantManager.PAYAccountsSearchParms(.District, .Year, .WarrantNo))

            End With

            ' No account rows means an empty grid. These exits leave the Try before the final
            ' EnableDisableFields, and _RecordSaved keeps its current value.
            If _AccountsRecords Is Nothing Then Exit Sub
            If _AccountsRecords.PAYAccounts Is Nothing Then Exit Sub
            If _AccountsRecords.PAYAccounts.Length < 1 Then Exit Sub

            ' Prepares the shared account control for the general-ledger layout of this district
            ' and year. Its Text then returns each raw account class formatted for that layout.
            SetUpAccountClass(internalAcctControl, DistrictRecords.GLDistrictRecord(_HandWarrantManager.District, _HandWarrantManager.Year), True)

            ' i follows the row that AddRow has just appended: the first record goes to row 0, the
            ' second to row 1, and so on.
            Dim i As Integer = -1
            For Each _PAYAccountsRecord As WarrantManager.PAYAccountsRecord In _AccountsRecords.PAYAccounts
                i += 1
                grdMain.AddRow()

                ' Assigning ClipText and then reading Text turns the stored account class into its
                ' formatted display form.
                internalAcctControl.ClipText = _PAYAccountsRecord.Value.Acctclass
                grdMain.SetCellValue(CAccount, i, internalAcctControl.Text)
                grdMain.SetCellValue(CGross, i, "$" & FormatNumericString(_PAYAccountsRecord.Value.Amount, "#,##0.00"))
                grdMain.SetCellValue(CLF, i, _PAYAccountsRecord.Value.LiabFlag)
            Next

            _RecordSaved = False

        Catch ex As Exception
            MsgBox(ex.Message, , _ScreenName)
            ' A failed load disables Save, so a partly loaded warrant cannot be submitted.
            _RecordSaved = True
        End Try
        EnableDisableFields()

    End Sub

    ''' <summary>
    ''' Returns the nine-digit SSN with the first N characters replaced by asterisks, where N comes
    ''' from the user's security setting. With N = 5, the result is five asterisks followed by
    ''' characters 6–9. With N = 0, the SSN is returned unchanged.
    ''' </summary>
    Private Function GetMaskedSSN(ByVal theSSN As String) As String
        Dim Answer As String = ""

        ' A value longer than nine characters is reduced to characters 2 through 10. This drops
        ' the leading character and keeps nine.
        If theSSN.Length > 9 Then theSSN = Mid(theSSN, 2, 9)

        Try
            Dim intSSNMaskChars As Integer = UserSecurityManager.USERSEC_WARPYC.SSNMaskChars
            If intSSNMaskChars = 0 Then
                Answer = theSSN
            Else
                Answer = New String("*"c, intSSNMaskChars)
                Answer = Answer & Mid(theSSN, intSSNMaskChars + 1, 9 - intSSNMaskChars)
            End If
        Catch ex As Exception

        End Try

        Return Answer
    End Function

    ''' <summary>
    ''' Validates first, then runs the server calls for the current form mode. Each failing step
    ''' shows its message and returns False, which leaves the form open, so steps that already
    ''' succeeded are not undone here. Only when every step of the branch succeeds are the buttons
    ''' refreshed and True returned.
    ''' </summary>
    Private Function SaveData() As Boolean
        If Not ValidData() Then Return False

        Select Case _FormMode
            Case FormMode.Cancel
                Dim _CancelPAYWarrantParms As New WarrantManager.CancelPAYWarrantParms

                _CancelPAYWarrantParms.PAYWarrantDate = _HandWarrantManager.DatePaid
                ' Warrant year and fiscal year both come from the warrant's own year. Only the
                ' effective year comes from the screen.
                _CancelPAYWarrantParms.WarrantYear = getFullYear(_HandWarrantManager.Year)
                _CancelPAYWarrantParms.CancelDateDate = DtpCancelDate.DateOnScreen
                _CancelPAYWarrantParms.Description = TxtReason.Text
                _CancelPAYWarrantParms.FiscalYear = getFullYear(_HandWarrantManager.Year)
                _CancelPAYWarrantParms.EffectiveYear = getFullYear(TxtEffectiveYear.Text)
                _CancelPAYWarrantParms.EffectiveQuarter = TxtEffectiveQtr.Text
                _CancelPAYWarrantParms.WarrantDistrict = _HandWarrantManager.District
                _CancelPAYWarrantParms.WarrantNo = _HandWarrantManager.WarrantNo
                _CancelPAYWarrantParms.LogonDistrict = TELTANORClass.UserDiNo
                _CancelPAYWarrantParms.LogonYear = getFullYear(TELTANORClass.UserYear)
                _CancelPAYWarrantParms.CancelFlag = "I"

                ' Looks up the payroll master by the last nine characters of the SSN. A missing
                ' record (PpmSsn of 0) is only reported, and the cancel still goes ahead.
                Dim _GetPayrollMasterResponse As TELTANORSystem.Databases.PERPAY.M_PAYROLL_MASTER = GlobalServerCalls.GetPayrollMaster(EntryPoint._HRSocketProxy, _HandWarrantManager.District, Strings.Right(_HandWarrantManager.SSN, 9))
                If _GetPayrollMasterResponse.PpmSsn = 0 Then
                    SetFormDisplayStatus(Me, "SSN not found in the payroll master file; save is continuing ...")
                End If

                Dim _CancelPAYWarrantResponse As WarrantManager.CancelPAYWarrantResponse = WarrantManager.CancelPAYWarrant(EntryPoint._MySocketProxy, _CancelPAYWarrantParms)

                SetFormDisplayStatus(Me, _CancelPAYWarrantResponse.ToString)

                If _CancelPAYWarrantResponse.IsOK Then
                    MessageBox.Show(_CancelPAYWarrantResponse.ToString, "Cancel PAY Warrant", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft)
                    ' From here on Save stays disabled, even if the detail cleanup below fails.
                    _RecordSaved = True
                Else
                    MessageBox.Show(_CancelPAYWarrantResponse.ToString, "Cancel PAY Warrant", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft)
                    Return False
                End If

                ' Only warrants already in Change mode have hand-warrant detail records to remove
                ' after the cancel.
                If _HandWarrantManager.ModeFlag = HandWarrantManager.WarrantMode.Change Then
                    If _HandWarrantManager.DeleteHWDetailRecords Then
                        SetFormDisplayStatus(Me, "")
                    Else
                        MsgBox(_HandWarrantManager.ErrorMessage, , _ScreenName)
                        Return False
                    End If
                End If

            Case FormMode.Uncancel

                Dim _UncancelPayWarrantParms As New WarrantManager.UncancelPayWarrantParms()

                With _UncancelPayWarrantParms
                    .District = _HandWarrantManager.District
                    .Year = _HandWarrantManager.Year
                    .WarrNumber = _HandWarrantManager.WarrantNo
                End With

                ' ErrorMessage carries the server's message on success as well as on failure, so
                ' it is shown in both cases.
                If WarrantManager.UncancelPAYWarrant(EntryPoint._MySocketProxy, _UncancelPayWarrantParms) Then
                    MessageBox.Show(_UncancelPayWarrantParms.ErrorMessage, "Uncancel PAY Warrant", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft)
                    'Update Warrant Grid in MainForm
                    Dim CurrentRow As Integer = If(EntryPoint._mainForm._ctrlWARPRCSSearch Is Nothing, -1, EntryPoint._mainForm._ctrlWARPRCSSearch.grdSearchResults.GetCurrentRow)
                    ' The main form's grid is updated only if the search control exists, a row is
                    ' current, and its selected warrant is this same record object. Otherwise the
                    ' grid is left as it is.
                    If CurrentRow >= 0 AndAlso EntryPoint._mainForm._ctrlWARPRCSSearch.SelectedWarrant Is _WarrantRecord Then
                        With EntryPoint._mainForm._ctrlWARPRCSSearch.grdSearchResults
                            'Store updated WarrantRecord back into Grid
                            .Rows(CurrentRow).Tag = _WarrantRecord
                            'Grab Index of columns that will be updated
                            Dim ColStatus As Integer = .Columns("Status").Index
                            Dim ColDescription As Integer = .Columns("Comment").Index
                            'Update column on the Warrant Grid in Main Form
                            .SetCellValue(ColStatus, CurrentRow, "O")
                            .SetCellValue(ColDescription, CurrentRow, "")
                        End With
                    End If
                Else
                    MessageBox.Show(_UncancelPayWarrantParms.ErrorMessage, "Uncancel PAY Warrant", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft)
                    Return False
                End If

            Case FormMode.ReissueIdentical

                ' Identical reissue takes two steps: add the cancelled-warrant entry, then copy
                ' the detail from the manager's PCA record. If the second step fails, the method
                ' returns False after the first has already been done.
                Dim _AddCannedWarrantParms As New HandWarrantManager.AddCannedWarrantParms()
                With _AddCannedWarrantParms
                    .District = _HandWarrantManager.District
                    .Year = _HandWarrantManager.Year
                    .WarrNumber = _HandWarrantManager.WarrantNo
                    .CancelDate = DtpCancelDate.DateOnScreen
                    .Description = TxtReason.Text
                    .CancelFY = TxtCancelFY.Text
                    .EffectiveYear = TxtEffectiveYear.Text
                    .EffectiveQtr = TxtEffectiveQtr.Text
                End With

                If _HandWarrantManager.AddCannedWarrant(_AddCannedWarrantParms) Then
                    SetFormDisplayStatus(Me, _AddCannedWarrantParms.ErrorMessage)
                Else
                    MsgBox(_AddCannedWarrantParms.ErrorMessage, , _ScreenName)
                    Return False
                End If

                Dim _AddHWDetialReissueIdenticalParms As New HandWarrantManager.AddHWDetialReissueIdenticalParms()
                With _AddHWDetialReissueIdenticalParms
                    .District = CInt(_HandWarrantManager.District)
                    .Year = CInt(_HandWarrantManager.Year)
                    .WarrNumber = CInt(_HandWarrantManager.WarrantNo)
                    .SSN = CInt(_HandWarrantManager.SSN)
                    .Name = _HandWarrantManager.WarrantName
                    .SeqNo = _HandWarrantManager.SequenceNumber
                    .DatePerEnd = _HandWarrantManager.PCARecord.PcaDatePerEnd
                    .Description = _HandWarrantManager.WarrantDescription
                    .Location = _HandWarrantManager.PCARecord.PcaPayLoc
                    .PcaNetPay = _HandWarrantManager.PCARecord.PcaNetPay
                End With

                If _HandWarrantManager.AddHWDetialReissueIdentical(_AddHWDetialReissueIdenticalParms) Then
                    SetFormDisplayStatus(Me, "Save Successful!")
                Else
                    MsgBox(_AddHWDetialReissueIdenticalParms.ErrorMessage, , _ScreenName)
                    Return False
                End If

            Case FormMode.Reissue

                SetFormDisplayStatus(Me, "Beginning Save")


                ' A reissue in Add mode creates the cancelled-warrant entry. Otherwise the
                ' existing entry is changed with the same screen values.
                If _HandWarrantManager.ModeFlag = HandWarrantManager.WarrantMode.Add Then

                    Dim _AddCannedWarrantParms As New HandWarrantManager.AddCannedWarrantParms()

                    With _AddCannedWarrantParms
                        .District = _HandWarrantManager.District
                        .Year = _HandWarrantManager.Year
                        .WarrNumber = _HandWarrantManager.WarrantNo
                        .CancelDate = DtpCancelDate.DateOnScreen
                        .Description = TxtReason.Text
                        .CancelFY = TxtCancelFY.Text
                        .EffectiveYear = TxtEffectiveYear.Text
                        .EffectiveQtr = TxtEffectiveQtr.Text
                    End With

                    If _HandWarrantManager.AddCannedWarrant(_AddCannedWarrantParms) Then
                        SetFormDisplayStatus(Me, _AddCannedWarrantParms.ErrorMessage)
                    Else
                        MsgBox(_AddCannedWarrantParms.ErrorMessage, , _ScreenName)
                        Return False
                    End If

                Else
                    Dim _ChangeCannedWarrantParms As New HandWarrantManager.ChangeCannedWarrantParms
                    With _ChangeCannedWarrantParms
                        .District = _HandWarrantManager.District
                        .Year = _HandWarrantManager.Year
                        .WarrNumber = _HandWarrantManager.WarrantNo
                        .CancelDate = DtpCancelDate.DateOnScreen
                        .Description = TxtReason.Text
                        .CancelFY = TxtCancelFY.Text
                        .EffectiveYear = TxtEffectiveYear.Text
                        .EffectiveQtr = TxtEffectiveQtr.Text
                    End With

                    If _HandWarrantManager.ChangeCannedWarrant(_ChangeCannedWarrantParms) Then
                        SetFormDisplayStatus(Me, _ChangeCannedWarrantParms.ErrorMessage)
                    Else
                        MsgBox(_ChangeCannedWarrantParms.ErrorMessage, , _ScreenName)
                        Return False
                    End If

                End If

                SetFormDisplayStatus(Me, "Saving Details")

                ' After the cancelled-warrant entry is written, the detail lines edited in the
                ' subforms are saved with the cancel date and reason.
                If _HandWarrantManager.UpdateHWDetail(DtpCancelDate.DateOnScreen, TxtReason.Text) Then
                    SetFormDisplayStatus(Me, "Save Complete")
                Else
                    MsgBox(_HandWarrantManager.ErrorMessage, , _ScreenName)
                    Return False
                End If

        End Select

        EnableDisableFields()
        __SaveWasCompleted = True

        Return True

    End Function

    ''' <summary>
    ''' Uncancel needs no screen input and always passes. For the other modes, each check in turn
    ''' shows a message, moves focus to the field concerned and stops at the first failure. Any
    ''' exception, such as a non-numeric quarter in CInt, also returns False.
    ''' </summary>
    Private Function ValidData() As Boolean

        If _FormMode = FormMode.Uncancel Then
            Return True
        End If

        Try

            If isZeroDate(DtpCancelDate.DateOnScreen) Then
                MsgBox("Invalid Date", , _ScreenName)
                DtpCancelDate.Select()
                Return False
            End If

            ' The cancel date must fall in the logged-on user's fiscal year, not the warrant's
            ' year.
            If Not IsDateInFiscalYear(TELTANORClass.UserYear, DtpCancelDate.DateOnScreen) Then
                MsgBox("Date is not in the current fiscal year", , _ScreenName)
                DtpCancelDate.Select()
                Return False
            End If

            If TxtReason.Text.Trim = "" Then
                MsgBox("The Reason field is required", , _ScreenName)
                TxtReason.Select()
                Return False
            End If

            If TxtCancelFY.Text.Trim = "" Then
                MsgBox("The Cancel FY field is required", , _ScreenName)
                TxtCancelFY.Select()
                Return False
            End If

            ' The year checks compare strings. For digit strings of equal length, string order
            ' matches numeric order, so "2024" sorts before "2025".
            Dim CancelFY As String = getFullYear(TxtCancelFY.Text)
            Dim DatePaidYear As String = _HandWarrantManager.DatePaid.ToString("yyyy")
            ' The cancel fiscal year must be the year paid or the year after. If the paid year is
            ' Y, only Y or Y+1 passes.
            If CancelFY < DatePaidYear Then
                MsgBox("Cancellation year cannot be before date paid year", , _ScreenName)
                TxtCancelFY.Select()
                Return False
            End If

            If CancelFY > CStr(CInt(DatePaidYear) + 1) Then
                MsgBox("Cancellation year cannot be more than date paid year + 1", , _ScreenName)
                TxtCancelFY.Select()
                Return False
            End If

            If TxtEffectiveYear.Text.Trim = "" Then
                MsgBox("The Effective Year field is required", , _ScreenName)
                TxtEffectiveYear.Select()
                Return False
            End If

            Dim EffectiveFY As String = getFullYear(TxtEffectiveYear.Text)

            ' The effective year may range from one year before to one year after the year paid,
            ' from Y-1 to Y+1.
            If EffectiveFY < CStr(CInt(DatePaidYear) - 1) Then
                MsgBox("Effective year cannot be less than date paid year - 1", , _ScreenName)
                TxtEffectiveYear.Select()
                Return False
            End If

            If EffectiveFY > CStr(CInt(DatePaidYear) + 1) Then
                MsgBox("Effective year cannot be more than date paid year + 1", , _ScreenName)
                TxtEffectiveYear.Select()
                Return False
            End If

            If TxtEffectiveQtr.Text.Trim = "" Then
                MsgBox("The Effective Qtr field is required", , _ScreenName)
                TxtEffectiveQtr.Select()
                Return False
            End If

            ' Quarters outside 1–4 are rejected here, including ones typed over the value that the
            ' date handler filled in.
            If CInt(TxtEffectiveQtr.Text.Trim) > 4 OrElse CInt(TxtEffectiveQtr.Text.Trim) < 1 Then
                MsgBox("The Effective Qtr must be between 1 and 4", , _ScreenName)
                TxtEffectiveQtr.Select()
                Return False
            End If

        Catch ex As Exception
            MsgBox(ex.Message, , _ScreenName)
            Return False
        End Try

        Return True

    End Function

    Private Sub EnableDisableFields()

        ' _RecordSaved becomes True after a successful cancel or a failed load. After that, saving
        ' is disabled for the rest of this form's life.
        If _RecordSaved Then
            mnuSave.Enabled = False
            tsbSave.Enabled = False
        Else
            mnuSave.Enabled = True
            tsbSave.Enabled = True
        End If

    End Sub

    Private Sub LoadSettings()
        ' Restores this form's saved window settings, passing its own default size values.
        SaveCustomSettings.LoadFormSettings(Me, 658, 616, "")
    End Sub

    Private Sub SaveSettings()
        SaveCustomSettings.SaveFormSettings(Me, "")
        ' The grid is stored under the same key that FormatMainGrid reloads, so column widths and
        ' order carry over between sessions.
        SaveCustomSettings.SaveGridSettings(grdMain, True, True, True, "FrmWarrCancelGrid")
    End Sub

    ''' <summary>
    ''' Builds the caption from the screen name and the warrant's district. If the district lookup
    ''' fails, it falls back to the user's district number with a placeholder name.
    ''' </summary>
    Private Sub setupFormCaption()

        Try
            'Setup the form caption
            Dim DistrictDisplay As String = DistrictRecords.DisplayDistrict(_HandWarrantManager.District, _HandWarrantManager.Year)
            CoreRoutines.SetupFormCaption(Me, _ScreenName, DistrictDisplay, "TELTANOR/OASIS")
        Catch ex As Exception
            CoreRoutines.SetupFormCaption(Me, _ScreenName, TELTANORClass.UserDiNo & " - NO NAME", "TELTANOR/OASIS")
        End Try

    End Sub

    ''' <summary>
    ''' Adds the three columns in the order the CAccount, CGross and CLF constants expect. All of
    ''' them are read-only, so the grid only displays the warrant's account amounts.
    ''' </summary>
    Private Sub FormatMainGrid()
        With grdMain
            .AutoGenerateColumns = False
            .AutoTabInReadOnlyCell = True

            .GridFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, 0)
            .HeaderFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, 0)
            .Editable = True
            .ReadOnly = False
            .AllowUserToOrderColumns = True
            .RowHeadersWidth = 25
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing

            .Columns.Add(_AcctCol)
            .Columns(CAccount).Name = "Account"
            ' The account column header is the account title from the general-ledger record for
            ' the warrant's district and year.
            .Columns(CAccount).HeaderText = DistrictRecords.GLDistrictRecord(_HandWarrantManager.District, _HandWarrantManager.Year).AcctTitle
            .Columns("Account").Width = 335
            .Columns("Account").ReadOnly = True
            .Columns("Account").Visible = True
            .Columns("Account").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Account").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Account").DataPropertyName = "gAccount"
            'Enable the validation of the amount which can not be negative number
            grdMain.GlobalMoneyTextBox.DisplayZeroWhenEmpty = False
            grdMain.GlobalMoneyTextBox.DisplayDollarSign = False
            grdMain.GlobalMoneyTextBox.DisplayCommas = True
            grdMain.GlobalMoneyTextBox.MoneyPrecision = 2
            grdMain.GlobalMoneyTextBox.GridReturnUnformatted = False 'if true, does not return $ or commas in gAmount
            grdMain.GlobalMoneyTextBox.UnformattedLength = 15
            grdMain.GlobalMoneyTextBox.AllowNegativeNumbers = False

            .Columns.Add(_GrossCol)
            .Columns(CGross).Name = "Gross"
            .Columns(CGross).HeaderText = "Gross"
            .Columns("Gross").Width = 100
            .Columns("Gross").ReadOnly = True
            .Columns("Gross").Visible = True
            .Columns("Gross").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("Gross").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Gross").DataPropertyName = "gGross"

            .Columns.Add(_LfCol)
            .Columns(CLF).Name = "Lf"
            .Columns(CLF).HeaderText = "Lf"
            .Columns("Lf").Width = 100
            .Columns("Lf").ReadOnly = True
            .Columns("Lf").Visible = True
            .Columns("Lf").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Lf").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Lf").DataPropertyName = "gLf"

        End With

        ' Saved grid settings are applied only after the columns exist, because they refer to
        ' columns by name.
        SaveCustomSettings.LoadGridSettings(grdMain, True, True, False, "FrmWarrCancelGrid")

    End Sub

    ''' <summary>
    ''' The menu items and toolbar buttons share the same icons, so each action looks the same in
    ''' both places.
    ''' </summary>
    Private Sub SetupIcons()

        '***********************  MenuStrip Icons  *************************************
        mnuSave.ToolTipText = "Save"
        mnuSave.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap

        mnuExit.ToolTipText = "Close [F12]"
        mnuExit.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap

        mnuPrint.ToolTipText = "Print this Form [F11]"
        mnuPrint.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

        mnuGridOutput.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap

        '***********************  Toolstrip Icons  *************************************

        tsbSave.ToolTipText = "Save [F9]"
        tsbSave.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap

        tsbExit.ToolTipText = "Close [F12]"
        tsbExit.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap

        tsbPrintScreen.ToolTipText = "Print this Form [F11]"
        tsbPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

        tsbGridOutput.ToolTipText = "Grid Output [Shift + F11]"
        tsbGridOutput.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap

        Me.Icon = TELTANORGlobal.GetTELTANORIcon("icoGLAPPLICATION24")

    End Sub

End Class
