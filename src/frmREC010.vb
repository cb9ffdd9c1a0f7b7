' Shows the account master list in the grid qgDetails so the user can edit it, and writes the
' whole list back to the server in one update call. Accounts are added from the text boxes and the
' type combo, or removed from the grid, and names and types can be edited in place. Every toolbar
' and menu click goes through CentralClickHandler, which picks its action from the item's name.
' Grid change events call SetDirtyFlag to mark _IsDirty, which drives the close and undo prompts
' and the "*" status label, while PopulateAccounts suppresses that marking during its fill and
' clears it afterwards. SaveData runs ValidateData first, which normalises or drops rows, and
' after a save that keeps the form open the list is reloaded from the server.
Imports System.ComponentModel
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Public Class frmREC010
    Private Description As String = "Update Account Definition Master (REC010)"
    Private dtAccounts As New DataTable("tblAccounts")

    ''' <summary>
    ''' Set only by the constructors, because the property setter is private.
    ''' </summary>
    Private _caller As Object
    Public Property Caller As Object
        Get
            Return _caller
        End Get
        Private Set(value As Object)
            _caller = value
        End Set
    End Property
    ''' <summary>
    ''' When present, its Name replaces the default form text in the constructor and in the caption
    ''' drawn by Paint.
    ''' </summary>
    Private _referenceNode As LinkNode
    ''' <summary>
    ''' Assigned through its backing field in SetUpStatusStrips and Nothing before that, which is
    ''' why DisplayStatus and the dirty-flag helpers test it for Nothing.
    ''' </summary>
    Public ReadOnly Property SSManager As TELTANORStatusStripManager

    ''' <summary>
    ''' When True, CentralClickHandler ignores every click.
    ''' </summary>
    Private _Busy As Boolean
    ''' <summary>
    ''' Tells SaveData that the form will close after a good save, so it shows a confirmation box
    ''' instead of reloading the grid.
    ''' </summary>
    Private _SaveAndReturn As Boolean
    Private _IsDirty As Boolean
    Private _FormLoaded As Boolean
    Private _FormIsClosing As Boolean
    ''' <summary>
    ''' Set while the grid is filled by code, so SetDirtyFlag ignores the resulting row and cell
    ''' events.
    ''' </summary>
    Private _SkipValidation As Boolean
    ''' <summary>
    ''' Must not be frmModeUndefined for SetDirtyFlag to mark changes; Load sets it to update mode.
    ''' </summary>
    Private _mode As DATA_FORM_MODE

    Sub New(caller As Object, referenceNode As LinkNode)

        ' Required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        _caller = caller
        _referenceNode = referenceNode

        If _referenceNode IsNot Nothing Then
            Me.Text = _referenceNode.Name
        End If

    End Sub
    ''' <summary>
    ''' With no reference node, Paint falls back to the fixed form name for the caption.
    ''' </summary>
    Sub New(caller As Object)

        ' Required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        _caller = caller
    End Sub

    ''' <summary>
    ''' Pairs each menu item with its matching toolbar button and icon key. An exception here is
    ''' swallowed, so a missing icon does not stop the form from loading.
    ''' </summary>
    Private Sub SetupIcons()
        Try
            SetupMenuAndButton(tsmClose, tsbClose, "icoCANCEL24", "", Nothing)
            SetupMenuAndButton(tsmSaveAndReturn, tsbSaveAndReturn, "icoFLOPPY_RETURN24", "", Nothing)
            SetupMenuAndButton(tsmSaveAndStay, tsbSaveAndStay, "icoDISJ24", "", Nothing)
            SetupMenuAndButton(tsmClearForm, tsbClearForm, "icoDELETEALL24", "", Nothing)
            SetupMenuAndButton(tsmDeleteAccount, tsbDeleteAccount, "icoDELETE24", "", Nothing)
            SetupMenuAndButton(tsmUndoChanges, tsbUndoChanges, "icoUNDO24", "", Nothing)
            SetupMenuAndButton(tsmPrintScreen, tsbPrintScreen, "icoPRINTSCREEN24", "", Nothing)
            SetupMenuAndButton(tsmGridOutput, tsbGridOutput, "icoGRIDOUTPUT24", "", Nothing)
            SetupMenuAndButton(tsmAddAccount, tsbAddAccount, "icoADDROW24", "", Nothing)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' When changes are pending and the user answers Cancel, the close is cancelled and the sub
    ''' exits before the column widths and form size are saved. The layout is therefore stored only
    ''' when the form actually closes.
    ''' </summary>
    Private Sub frmREC010_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If _IsDirty Then
            If MessageBox.Show("Changes have been made." + Chr(13) + Chr(10) +
                    "Do you want to lose the changes, and close this form?",
                    "Form Closing",
                    MessageBoxButtons.OKCancel,
                    MessageBoxIcon.Question,
                    MessageBoxDefaultButton.Button1,
                    "Close", "Yes", "No", "Stay here", "Abort", "Retry", "Ignore",
                    0, Nothing, ContentAlignment.TopLeft) = DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        SaveColumnWidthsLocSize(Me,
                                qgDetails, __frmREC010ColWidths, __frmREC010LocSize, Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' PerformStartupChores loads the grid before _FormLoaded is True and before _mode is set, so
    ''' the rows added during loading can never set the dirty flag. _FormLoaded is set in Finally,
    ''' so change tracking starts even if startup throws.
    ''' </summary>
    Private Sub frmREC010_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            'Any code here will be executed as the form opens. Notice the Try Catch block to trap any Exceptions.
            PerformStartupChores()

            'set form mode to "Update"
            _mode = DATA_FORM_MODE.frmModeUpdate
            _SSManager.DataAccessModePanel.Text = "Change"
            qgDetails.Editable = True
            ' The account number is the key sent on save, so it cannot be edited in the grid; only
            ' name and type can change after a row is added.
            qgDetails.Columns("colAcctNo").ReadOnly = True
            qgDetails.Columns("colName").ReadOnly = False
            qgDetails.Columns("colType").ReadOnly = False

        Catch exp As Exception

        Finally
            _FormLoaded = True
        End Try
    End Sub

    ''' <summary>
    ''' The order matters. The status strips must exist before PopulateAccounts reports its
    ''' progress. The combo must have a selection so AddAccount can take the first two characters of
    ''' its text. Column widths are applied after the grid is filled.
    ''' </summary>
    Private Sub PerformStartupChores()
        Try
            SetUpStatusStrips()
            SetupIcons()
            TeltanorComboBox1.SelectedIndex = 0
            PopulateAccounts()

            SetupColumnsLocSize(Me,
                             qgDetails, __frmREC010ColWidths, __frmREC010LocSize, Nothing, Nothing)

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Rebuilds the caption on every repaint, preferring the reference node's name over the fixed
    ''' title.
    ''' </summary>
    Private Sub frmREC010_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim FormName As String = "Recon Master File (REC010)"
        If _referenceNode IsNot Nothing Then
            FormName = _referenceNode.Name
        End If
        SetupFormCaption(Me, FormName,
                         GetDistrictString, "TELTANOR/OASIS")
    End Sub

    ''' <summary>
    ''' Besides the standard strips, adds a narrow label named tsiDirty to the upper strip.
    ''' SetDirtyFlag and ClearDirtyFlag look it up by that name and write "*" or an empty string
    ''' into it.
    ''' </summary>
    Private Sub SetUpStatusStrips()
        'Set up both Status strips plus register event handlers to the ToolStripStatusLabels on the lower status strip when status mode is set to EventMode => when a status message is received
        '(transmitted to here via Central messaging) then we change the text of a ToolStripStatuslabel to indicate that a message has been received but has not yet been seen by the user.
        Try
            _SSManager = New TELTANORStatusStripManager(Me)
            _SSManager.SetUpStatusStrips(True, True, True, False, True, True, True, True, True, TELTANORStatusStripMode.EventMode, DATA_FORM_MODE.frmModeUpdate)

            Dim NewToolstripLabel As ToolStripLabel
            NewToolstripLabel = _SSManager.UpperStatusStrip.Items.Add("")
            With NewToolstripLabel
                .Anchor = AnchorStyles.Right
                .AutoSize = False
                .AutoToolTip = False
                .DisplayStyle = ToolStripItemDisplayStyle.Text
                .DoubleClickEnabled = False
                .Name = "tsiDirty"
                .ToolTipText = "Shows whether a change has been made on the form"
                .Visible = True
                .Width = 20
            End With

            AddMessagePanelHandlers()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Attached in code rather than with Handles because the message panel is created at run time
    ''' by the status strip manager.
    ''' </summary>
    Private Sub AddMessagePanelHandlers()
        Try
            AddHandler _SSManager.MessagePanel.Click, AddressOf MessagePanel_Click
            AddHandler _SSManager.MessagePanel.MouseUp, AddressOf MessagePanel_MouseUp
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows the full status message in a box, turning each period followed by two spaces into a
    ''' line break, so "Saved.  Reloaded" appears on two lines. An empty message shows nothing.
    ''' </summary>
    Private Sub MessagePanel_Click(sender As Object, e As EventArgs)
        Try
            Dim StatusMsg As String
            'grab a copy of the current status message
            StatusMsg = _SSManager.getStatusMessage
            If StatusMsg = "" Then
                Exit Sub
            End If
            MessageBox.Show(Replace(StatusMsg, ".  ", Chr(13) + Chr(10)), "Status Message (Press Ctrl+C to Copy)",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information,
                            MessageBoxDefaultButton.Button1,
                            "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore",
                            0, Nothing, ContentAlignment.TopLeft)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub MessagePanel_MouseUp(sender As Object, e As MouseEventArgs)
        Try
            ' Only the right mouse button opens the shared message-panel context menu.
            If e.Button = MouseButtons.Right Then
                ContextMenuStrip_MessagePanel.Show(_SSManager.UpperStatusStrip, e.Location)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ContextMenuStrip_MessagePanel_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip_MessagePanel.Opening
        'use this to disable menu items in certain conditions.
        'Use only one menu for all forms
    End Sub

    Private Sub cmsMessagePanel_Clear_Click(sender As Object, e As EventArgs) Handles cmsMessagePanel_Clear.Click
        Try
            If Me.SSManager Is Nothing Then
                Exit Sub
            End If
            Me.SSManager.clearStatusMessage()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmsMessagePanel_Copy_Click(sender As Object, e As EventArgs) Handles cmsMessagePanel_Copy.Click

    End Sub

    ''' <summary>
    ''' Replaces the grid contents with the accounts returned by GetM_ACCOUNT. _SkipValidation is
    ''' raised first so the clear and the adds do not mark the form dirty. The Finally block always
    ''' clears the dirty flag, lowers _SkipValidation and renumbers the rows, even on the early exit
    ''' when no accounts come back or when an exception is swallowed.
    ''' </summary>
    Private Sub PopulateAccounts()
        Dim AcctNo As String = ""
        Try
            DisplayStatus("getting accounts ...")
            _SkipValidation = True

            Dim Accounts() As GlobalServerCalls.M_ACCOUNT = GlobalServerCalls.GetM_ACCOUNT(EntryPoint._MySocketProxy, AcctNo)

            With qgDetails
                .Rows.Clear()
                'check if error message was returned
                If Accounts Is Nothing OrElse Accounts.Length = 0 Then
                    DisplayStatus("no accounts found")
                    Exit Sub
                End If

                ' Adds all blank rows in one call. The grid was just cleared, so they take indexes
                ' 0 to Length-1, which the counter x walks through while filling the three cells.
                .Rows.Add(Accounts.Length)
                Dim x As Integer = 0
                For Each Acct As GlobalServerCalls.M_ACCOUNT In Accounts
                    .Rows.Item(x).Cells("colAcctNo").Value = Acct.Ra_AcctNo
                    .Rows.Item(x).Cells("colName").Value = Acct.Ra_Name
                    .Rows.Item(x).Cells("colType").Value = Acct.Ra_AcctType
                    x += 1
                Next
                ' Chooses singular or plural wording, for example "1 account found" against "3
                ' accounts found".
                If Accounts.Length = 1 Then
                    DisplayStatus(Accounts.Length.ToString + " account found")
                Else
                    DisplayStatus(Accounts.Length.ToString + " accounts found")
                End If

                .AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
                .SortByColumn(.Columns("colAcctNo").Index, System.Windows.Forms.SortOrder.None)

            End With
        Catch ex As Exception

        Finally
            ClearDirtyFlag()
            _SkipValidation = False
            NumberRows()
        End Try
    End Sub

    ''' <summary>
    ''' Every toolbar button and menu item shares this handler. Mid(s.Name, 4) drops the first three
    ''' characters, so "tsbSaveAndStay" and "tsmSaveAndStay" both give "SaveAndStay". A new item
    ''' needs a three-character prefix and a matching Case to do anything.
    ''' </summary>
    Private Sub CentralClickHandler(sender As Object, e As EventArgs) Handles tsbClose.Click,
            tsmClose.Click, tsbSaveAndReturn.Click, tsmSaveAndReturn.Click, tsbSaveAndStay.Click, tsmSaveAndStay.Click, tsbClearForm.Click, tsmClearForm.Click,
            tsbDeleteAccount.Click, tsmDeleteAccount.Click, tsbUndoChanges.Click, tsmUndoChanges.Click, tsbPrintScreen.Click, tsmPrintScreen.Click,
            tsbGridOutput.Click, tsmGridOutput.Click, tsmShowStatus.Click,
            tsbAddAccount.Click, tsmAddAccount.Click

        If _Busy Then Exit Sub

        If sender Is Nothing Then Exit Sub

        Dim s As ToolStripItem = TryCast(sender, ToolStripItem)
        If s IsNot Nothing Then 'means sender is a ToolStripMenuItem or a ToolStripButton
            Dim ToolStripItem As String = Mid(s.Name, 4)
            Try
                Select Case ToolStripItem
                    Case "ShowStatus"
                        'shows whether data is being written to or read from the database
                        TELTANORGlobal.ShowStatus("Client server activity")
                    Case "Close"
                        CloseForm()
                    Case "SaveAndReturn"
                        ' The flag is raised before SaveData so a good save shows a confirmation
                        ' box instead of reloading. The form closes only when SaveData returns
                        ' True; on failure it stays open with the error in the status bar.
                        _SaveAndReturn = True
                        If SaveData() = True Then
                            _SaveAndReturn = False
                            CloseForm()
                        End If
                    Case "SaveAndStay"
                        SaveData()
                    Case "ClearForm"
                        ' Only empties the grid; nothing reaches the server until a save. Saving
                        ' an empty grid passes validation and sends an array with upper bound -1,
                        ' that is, no accounts.
                        qgDetails.Rows.Clear()
                    Case "DeleteAccount"
                        DeleteAccount()
                    Case "UndoChanges"
                        'for undo, _IsDirty must be set by SPT and values must be back filled, just like adding a record.
                        If _IsDirty AndAlso MessageBox.Show("Changes will be lost." + Chr(13) + Chr(10) + "Do you want to restore the initial values?",
                                        "Undo Changes",
                                        MessageBoxButtons.OKCancel,
                                        MessageBoxIcon.Question,
                                        MessageBoxDefaultButton.Button1,
                                        "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore",
                                        0, Nothing, ContentAlignment.TopLeft) = DialogResult.Cancel Then
                            Exit Sub
                        End If
                        'undo
                        PopulateAccounts()
                    Case "PrintScreen"
                        PrintForm(Me)
                    Case "GridOutput"
                        qgDetails.OutputGrid
                    Case "AddAccount"
                        AddAccount()
                End Select

            Catch ex As Exception

            Finally
                ' Resetting here also covers a failed or throwing save, so a later SaveAndStay
                ' does not act as if the form were closing.
                _SaveAndReturn = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Clears only the status message.
    ''' </summary>
    Public Sub ClearForm(Optional KeepWarrant As Boolean = False,
                         Optional KeepRange As Boolean = False)
        Try
            DisplayStatus("")

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Close raises FormClosing, which can still cancel the close when _IsDirty is True.
    ''' </summary>
    Public Sub CloseForm()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns False without calling the server when validation fails, because the function's
    ''' result keeps its default value. Otherwise every grid row is copied into an M_ACCOUNT, and
    ''' the whole array is sent in one UpdateM_ACCOUNT call. Any exception turns into False, with
    ''' its message shown in the status bar.
    ''' </summary>
    Private Function SaveData() As Boolean
        Try
            If ValidateData() Then
                DisplayStatus("saving ...")
                Dim Account As GlobalServerCalls.M_ACCOUNT
                ' Sized to the row count, so index i of the array matches grid row i; ValidateData
                ' has already filled and normalised each cell read below.
                Dim Accounts(qgDetails.Rows.Count - 1) As GlobalServerCalls.M_ACCOUNT
                For i As Integer = 0 To qgDetails.Rows.Count - 1
                    Account = New GlobalServerCalls.M_ACCOUNT
                    Account.Ra_AcctNo = qgDetails.Rows.Item(i).Cells("colAcctNo").Value.ToString
                    Account.Ra_Name = qgDetails.Rows.Item(i).Cells("colName").Value.ToString
                    Account.Ra_AcctType = qgDetails.Rows.Item(i).Cells("colType").Value.ToString
                    Accounts(i) = Account
                Next
                SaveData = GlobalServerCalls.UpdateM_ACCOUNT(EntryPoint._MySocketProxy, Accounts)
                If Not SaveData Then
                    DisplayStatus(GlobalServerCalls._UpdateM_ACCOUNTResultErrorMsg)
                Else
                    DisplayStatus("Save succeeded")
                    ClearDirtyFlag()
                    ' On a plain save the undo item is clicked in code. The dirty flag was just
                    ' cleared, so no prompt appears and the grid reloads from the server. The
                    ' status then joins both messages, for example "Save succeeded - 3 accounts
                    ' found".
                    If _SaveAndReturn = True Then
                        MessageBox.Show("Save succeeded", "Save",
                                        MessageBoxButtons.OK,
                                        MessageBoxIcon.Warning,
                                        MessageBoxDefaultButton.Button1,
                                        "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore",
                                        0, Nothing, ContentAlignment.TopLeft)
                    Else
                        Me.tsmUndoChanges.PerformClick()
                        DisplayStatus("Save succeeded" + " - " + Me.SSManager.getStatusMessage)
                    End If
                End If
            End If

        Catch ex As Exception
            SaveData = False
            DisplayStatus("Failed to Save: " + ex.Message)
        End Try
    End Function


    ''' <summary>
    ''' Checks and normalises every row in place: it rewrites account numbers, trims names and
    ''' upper-cases types. It stops at the first bad row, selects the offending cell and returns
    ''' False. The Do loop restarts from row 0 each time a row is removed, because removal shifts
    ''' the later indexes. Exit Do is reached only after a full pass with no removals.
    ''' </summary>
    Private Function ValidateData() As Boolean
        Dim rv As Boolean = True
        Dim AcctList As New List(Of String)
        Try
            qgDetails.EndEdit()
            DisplayStatus("validating ...")

            Do
                ' Each pass checks for duplicates afresh.
                AcctList.Clear()
                ' Checked on every pass. More than 40 rows fails at once, whereas AddAccount
                ' already refuses a new row once the grid holds 40.
                If (qgDetails.Rows.Count > 40) Then
                    DisplayStatus("Maximum of 40 accounts is allowed")
                    Return False
                End If

                ' A row missing its account number, or with a blank name, is dropped without a
                ' message instead of being reported.
                For i As Integer = 0 To qgDetails.Rows.Count - 1
                    'First make sure that name is entered if acct no is entered
                    If (qgDetails.Rows.Item(i).Cells("colAcctNo").Value Is Nothing OrElse
                            qgDetails.Rows.Item(i).Cells("colAcctNo").Value Is System.DBNull.Value OrElse
                            Trim(qgDetails.Rows.Item(i).Cells("colName").Value.ToString) = "") Then
                        qgDetails.RemoveRow(i)
                        Continue Do
                    End If
                    'make sure acct number is maximum of 6 digits numeric
                    If Not (IsNumeric(qgDetails.Rows.Item(i).Cells("colAcctNo").Value.ToString)) Then
                        rv = False
                        DisplayStatus("Account# must be a number up to 6 digits")
                        ' Clearing the current cell first and then setting it moves the cursor
                        ' onto the offending cell.
                        qgDetails.CurrentCell = Nothing
                        qgDetails.CurrentCell = qgDetails.Rows(i).Cells("colAcctNo")
                        qgDetails.Focus()
                        Return False
                    End If
                    'make sure acct number is maximum of 6 digits numeric
                    qgDetails.Rows.Item(i).Cells("colAcctNo").Value = GetFixedLengthString(CInt(Trim(qgDetails.Rows.Item(i).Cells("colAcctNo").Value.ToString)), 6, "0"c, False)
                    'Check for duplicate entries 
                    If AcctList.Contains(qgDetails.Rows.Item(i).Cells("colAcctNo").Value.ToString) Then
                        rv = False
                        DisplayStatus("Account# " + qgDetails.Rows.Item(i).Cells("colAcctNo").Value.ToString + "  already exists in the grid")
                        qgDetails.CurrentCell = Nothing
                        qgDetails.CurrentCell = qgDetails.Rows(i).Cells("colAcctNo")
                        qgDetails.Focus()
                        Return False
                    Else
                        AcctList.Add(qgDetails.Rows.Item(i).Cells("colAcctNo").Value.ToString)
                    End If
                    'make sure name is not blank
                    If (qgDetails.Rows.Item(i).Cells("colName").Value Is Nothing OrElse
                            qgDetails.Rows.Item(i).Cells("colName").Value Is System.DBNull.Value OrElse
                            Trim(qgDetails.Rows.Item(i).Cells("colName").Value.ToString) = "") Then
                        rv = False
                        DisplayStatus(qgDetails.Rows.Item(i).Cells("colAcctNo").Value.ToString + " needs a Name")
                        qgDetails.CurrentCell = Nothing
                        qgDetails.CurrentCell = qgDetails.Rows(i).Cells("colName")
                        qgDetails.Focus()
                        Return False
                    End If
                    qgDetails.Rows.Item(i).Cells("colName").Value = Trim(qgDetails.Rows.Item(i).Cells("colName").Value.ToString)

                    'make sure type is not blank or invalid
                    If qgDetails.Rows.Item(i).Cells("colType").Value Is Nothing OrElse
                            qgDetails.Rows.Item(i).Cells("colType").Value Is System.DBNull.Value OrElse
                            (Trim(qgDetails.Rows.Item(i).Cells("colType").Value.ToString).ToUpper <> "AP" AndAlso
                             Trim(qgDetails.Rows.Item(i).Cells("colType").Value.ToString).ToUpper <> "PY") Then
                        rv = False
                        DisplayStatus(qgDetails.Rows.Item(i).Cells("colAcctNo").Value.ToString +
                                      " Type must be 'AP' for accounts payable or 'PY' for payroll")
                        qgDetails.CurrentCell = Nothing
                        qgDetails.CurrentCell = qgDetails.Rows(i).Cells("colType")
                        qgDetails.Focus()
                        Return False
                    End If
                    ' Stores the type trimmed and upper-cased, so " ap " is saved as "AP".
                    qgDetails.Rows.Item(i).Cells("colType").Value = Trim(qgDetails.Rows.Item(i).Cells("colType").Value.ToString).ToUpper
                Next
                Exit Do
            Loop
            ' Clears the "validating ..." text on success, so SaveData's next message replaces it.
            DisplayStatus("")
        Catch ex As Exception
            rv = False
            DisplayStatus("Cannot validate the grid: " + ex.Message)
        End Try

        Return rv
    End Function
    ''' <summary>
    ''' Does nothing until SetUpStatusStrips has created the manager, and swallows any exception
    ''' thrown while the message is set.
    ''' </summary>
    Private Sub DisplayStatus(msg As String)
        Try
            If Me.SSManager Is Nothing Then
                Exit Sub
            End If
            'Send message to upper status panel
            'to show in lower ToolstripLabel, use Me.SSManager.setToolStripStatusLabelText("lower_Status_Panel", msg)
            Me.SSManager.setStatusMessage(msg)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Marks a change only after loading has finished, once a mode has been set, while the form is
    ''' not closing and when no code-driven fill is under way. This keeps loading and reloading from
    ''' leaving the form dirty.
    ''' </summary>
    Public Sub SetDirtyFlag()
        If _FormLoaded AndAlso
                _mode <> DATA_FORM_MODE.frmModeUndefined AndAlso
                Not _FormIsClosing AndAlso
                Not _SkipValidation Then
            _IsDirty = True
            If Me.SSManager IsNot Nothing AndAlso
                    Me.SSManager.UpperStatusStrip.Items.ContainsKey("tsiDirty") Then
                Me.SSManager.UpperStatusStrip.Items("tsiDirty").Text = "*"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs unconditionally, unlike SetDirtyFlag, so a reload or a good save always clears the
    ''' marker.
    ''' </summary>
    Public Sub ClearDirtyFlag()
        _IsDirty = False
        If Me.SSManager IsNot Nothing AndAlso
                Me.SSManager.UpperStatusStrip.Items.ContainsKey("tsiDirty") Then
            Me.SSManager.UpperStatusStrip.Items("tsiDirty").Text = ""
        End If
    End Sub

    ''' <summary>
    ''' With a single selected cell, its row is removed unless it is the new-row placeholder. With
    ''' several cells selected, the distinct account numbers of their rows are collected first, then
    ''' each row is found again by number. Removing by index inside the first loop would not do,
    ''' because each removal shifts the later rows. Rows are renumbered afterwards, even after an
    ''' error.
    ''' </summary>
    Private Sub DeleteAccount()
        'Deleting the last row in the datagrid generates validation errors if we only do .Remove(row)
        Try
            DisplayStatus("")
            'This code works for one row or multiple rows
            If (qgDetails.SelectedCells.Count = 1) Then
                'deleting one record using the delete toolbar button
                If Not qgDetails.Rows(qgDetails.SelectedCells.Item(0).RowIndex).IsNewRow Then
                    qgDetails.RemoveRow(qgDetails.SelectedCells.Item(0).RowIndex)
                End If
            ElseIf (qgDetails.SelectedCells.Count > 1) Then
                'more than one row was selected
                Dim rowsToBeDeleted As String = ""
                Dim rstr() As String
                Dim rowtext As String
                'find out what rows are to be deleted
                For i As Integer = 0 To qgDetails.SelectedCells.Count - 1

                    If Not qgDetails.Rows(qgDetails.SelectedCells.Item(i).RowIndex).IsNewRow Then
                        rowtext = qgDetails.Rows.Item(qgDetails.SelectedCells.Item(i).RowIndex).Cells("colAcctNo").Value.ToString
                        If Not rowsToBeDeleted.Contains(rowtext + "|") Then
                            ' Builds a list like "000012|000034|"; Split then yields a trailing
                            ' empty entry, which the empty-string check below skips.
                            rowsToBeDeleted += rowtext + "|"
                        End If
                    End If
                Next
                'now, delete the rows
                rstr = Split(rowsToBeDeleted, "|")
                For i As Integer = rstr.GetLowerBound(0) To rstr.GetUpperBound(0)
                    If rstr(i) <> "" Then
                        For j As Integer = 0 To qgDetails.Rows.Count - 1
                            If rstr(i) = qgDetails.Rows.Item(j).Cells("colAcctNo").Value.ToString Then
                                qgDetails.RemoveRow(j)
                                ' Only the first row holding that number is removed, which is
                                ' enough because AddAccount and ValidateData keep account numbers
                                ' unique.
                                Exit For
                            End If
                        Next
                    End If
                Next

            End If

        Catch ex As Exception

        Finally
            NumberRows()
        End Try
    End Sub

    ''' <summary>
    ''' Negative indexes belong to header cells, which are not data changes.
    ''' </summary>
    Private Sub qgDetails_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles qgDetails.CellValueChanged
        'sender is qgDetails, e.rowIndex is the affected row#. e.ColomnIndex is affected column#
        'no rows were deleted or added
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            SetDirtyFlag()
        End If
    End Sub

    Private Sub qgDetails_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles qgDetails.RowsAdded
        Try
            ' Guards against rows being added before the account column exists.
            If qgDetails.Columns("colAcctNo") Is Nothing Then
                Exit Sub
            End If
            SetDirtyFlag()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub qgDetails_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles qgDetails.RowsRemoved
        SetDirtyFlag()
    End Sub

    ''' <summary>
    ''' Adds a row from the entry controls after checking the 40-row limit, a numeric account number
    ''' and a non-blank name. The type is the first two characters of the combo text, so each combo
    ''' item must begin with its two-letter code. The account number is rewritten to fixed length
    ''' before the duplicate scan, so the scan compares it in the same form the grid shows.
    ''' </summary>
    Private Sub AddAccount()
        Try
            DisplayStatus("")
            If (qgDetails.Rows.Count >= 40) Then
                DisplayStatus("Maximum of 40 Accounts has been reached")
                Exit Sub
            End If

            Dim AcctNo As String = Trim(qtbAcctNo.Text)
            Dim AcctName As String = Trim(qtbName.Text)
            Dim AcctType As String = TeltanorComboBox1.Text.Substring(0, 2)

            If Not IsNumeric(AcctNo) Then
                qtbAcctNo.Focus()
                qtbAcctNo.SelectAll()
                DisplayStatus("Account# is required")
                Exit Sub
            End If
            'make sure acct number is maximum of 6 digits numeric
            AcctNo = GetFixedLengthString(AcctNo, 6, "0"c, False)
            qtbAcctNo.Text = AcctNo
            qtbAcctNo.SelectAll()
            qtbName.Text = AcctName
            If AcctName = "" Then
                qtbName.Focus()
                qtbAcctNo.SelectAll()
                DisplayStatus("Name is required")
                Exit Sub
            End If

            With qgDetails
                Dim i As Integer
                ' If an account no has already been entered in the datarow, don't add the account no again
                For i = 0 To .Rows.Count - 1
                    If (.Rows.Item(i).Cells("colAcctNo").Value.ToString = AcctNo) Then
                        DisplayStatus("Account#" + AcctNo + " is already in the grid")
                        .CurrentCell = .Rows.Item(i).Cells("colAcctNo")
                        Exit Sub
                    End If
                Next
                ' Rows.Add returns the new row's index, used to move the cursor to it; the
                ' RowsAdded event marks the form dirty.
                i = .Rows.Add(AcctNo, AcctName, AcctType)
                .CurrentCell = .Rows(i).Cells("colAcctNo")
            End With
        Catch ex As Exception

        Finally
            NumberRows()
        End Try
    End Sub

    Private Sub frmREC010_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            Me.Focus()
            Me.BringToFront()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shared by both entry boxes, so entering either one selects its whole text for overtyping.
    ''' </summary>
    Private Sub qtbAcctNo_Enter(sender As Object, e As EventArgs) Handles qtbAcctNo.Enter, qtbName.Enter
        Dim txt As TELTANORTextBox = sender
        txt.SelectAll()
    End Sub

    ''' <summary>
    ''' Rewrites a numeric entry to fixed length when focus leaves the box. A number too large for
    ''' an Integer, such as "9999999999", makes CInt throw OverflowException, and the text is left
    ''' as typed.
    ''' </summary>
    Private Sub qtbAcctNo_Validated(sender As Object, e As EventArgs) Handles qtbAcctNo.Validated
        Dim txt As TELTANORTextBox = sender
        If IsNumeric(txt.Text) Then
            Try
                txt.Text = GetFixedLengthString(CInt(txt.Text), 6, "0"c, False)
            Catch ex As OverflowException

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Writes 1-based numbers into the row headers, skipping rows whose header already holds the
    ''' right value. After row 2 of 4 is deleted, the former rows 3 and 4 are relabelled "2" and
    ''' "3".
    ''' </summary>
    Private Sub NumberRows()
        'Number rows starting at 1 in row header cell= ((i + 1)).ToString)
        Try
            For i As Integer = 0 To qgDetails.Rows.Count - 1
                'This code could be inserted in a routine that gets called by all row selection events
                If qgDetails.Rows.Item(i).HeaderCell.Value IsNot Nothing AndAlso
                       qgDetails.Rows.Item(i).HeaderCell.Value.ToString = (i + 1).ToString Then Continue For
                qgDetails.Rows.Item(i).HeaderCell.Value = ((i + 1).ToString)
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only starts the timer, so the form is brought forward later on the UI thread's tick rather
    ''' than during the call.
    ''' </summary>
    Public Sub BringFormToFront()
        Try
            tmrBringToFront.Enabled = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tmrBringToFront_Tick(sender As Object, e As EventArgs) Handles tmrBringToFront.Tick
        ' The timer is disabled first, so each call to BringFormToFront brings the form forward
        ' once.
        tmrBringToFront.Enabled = False 'so it only happens once
        Me.BringToFront()
    End Sub

End Class
