' Provides a Windows form for looking up, adding, changing and deleting a reconciliation record
' keyed by bank control date and warrant number, talking to the server through GlobalServerCalls
' over EntryPoint._MySocketProxy. Every toolbar and menu click goes through CentralClickHandler,
' which dispatches to GetWarrant, SaveData, Add, Change, Delete or Inspect. The current mode in
' _mode, set through SetFormMode, decides which fields are editable, which commands are enabled
' and which action flag ValidateData and SaveData send. _currec holds the record last loaded by
' GetWarrant and is Nothing whenever no record is shown, while a dirty flag tracks unsaved edits
' and is cleared on every mode change. The status strip manager must exist before SetFormMode
' runs, since it writes to the mode panel without a check.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Public Class frmRECUPD
    Inherits Form

    Private Description As String = "Update / Inspect Recon Batch (RECUPD)"

#Region " SubForm Routines "

#Region " Variable and Object Declarations "

    ''' <summary>
    ''' The object that opened this form; in this class it is only stored and handed back through
    ''' the Caller property.
    ''' </summary>
    Private _caller As Object
    ''' <summary>
    ''' Optional node whose Name, when present, replaces the window text and the caption drawn in
    ''' the Paint handler.
    ''' </summary>
    Private _referenceNode As LinkNode
    Private _SSManager As TELTANORStatusStripManager
    ''' <summary>
    ''' Checked first by CentralClickHandler; while True every toolbar and menu click is ignored.
    ''' </summary>
    Private _Busy As Boolean

#End Region

#Region " Private Routines "

    ''' <summary>
    ''' Passes each menu item, its matching toolbar button and an icon name to SetupMenuAndButton.
    ''' An exception is swallowed, so one failing call also skips the rest of the list without
    ''' stopping the form from loading.
    ''' </summary>
    Private Sub SetupIcons()
        Try
            SetupMenuAndButton(Me.tsmSaveAndReturn, Me.tsbSaveAndReturn, "icoFLOPPY_RETURN24", "",
                Nothing)
            SetupMenuAndButton(Me.tsmSaveAndStay, Me.tsbSaveAndStay, "icoDISJ24", "",
                Nothing)
            SetupMenuAndButton(Me.tsmSearch, Me.tsbSearch, "icoBINOCULR24", "",
                Nothing)
            SetupMenuAndButton(Me.tsmClose, Me.tsbClose, "icoCANCEL24", "",
                Nothing)
            SetupMenuAndButton(Me.tsmClearForm, Me.tsbClearForm, "icoERASE24", "",
                Nothing)
            SetupMenuAndButton(Me.tsmAdd, Me.tsbAdd, "icoCREATE24", "",
                Nothing)
            SetupMenuAndButton(Me.tsmDelete, Me.tsbDelete, "icoDELETE24", "",
                Nothing)
            SetupMenuAndButton(Me.tsmChange, Me.tsbChange, "icoUP24", "",
                Nothing)
            SetupMenuAndButton(Me.tsmInspect, Me.tsbInspect, "icoSEARCH224", "",
                Nothing)
            SetupMenuAndButton(Me.tsmUndoChanges, Me.tsbUndoChanges, "icoUNDO24", "",
                Nothing)
            SetupMenuAndButton(Me.tsmPrintScreen, Me.tsbPrintScreen, "icoPRINTSCREEN24", "",
                Nothing)
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region " New Routines "

    ''' <summary>
    ''' Used when the form is opened from a navigation node; the node's Name becomes the window
    ''' text, and the Paint handler uses it again for the caption.
    ''' </summary>
    Sub New(ByVal caller As Object, ByVal referenceNode As LinkNode)
        InitializeComponent()
        _caller = caller
        _referenceNode = referenceNode
        If _referenceNode IsNot Nothing Then
            Text = _referenceNode.Name
        End If

    End Sub

    ''' <summary>
    ''' Opens the form without a reference node, so the Paint handler falls back to the fixed
    ''' description for the caption.
    ''' </summary>
    Sub New(ByVal caller As Object)
        InitializeComponent()
        _caller = caller
    End Sub

#End Region

#End Region

#Region " Properties "

    Public Property Caller() As Object
        Get
            Return _caller
        End Get
        Private Set(ByVal value As Object)
            _caller = value
        End Set
    End Property
    ''' <summary>
    ''' Exposes the status strip manager created in SetUpStatusStrips; it stays Nothing until the
    ''' form has started loading.
    ''' </summary>
    Public ReadOnly Property SSManager() As TELTANORStatusStripManager
        Get
            Return _SSManager
        End Get
    End Property

#End Region

#Region " Form routines "

#Region " Initialization routines "

#Region " Form closing "

    ''' <summary>
    ''' With unsaved edits the user must confirm; choosing Cancel sets e.Cancel so the form stays
    ''' open and its location is not saved. Otherwise the current location and size are stored in
    ''' __frmRECUPDLocSize, which SetupFormLocSize reads back on the next load.
    ''' </summary>
    Private Sub frmRECUPD_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If _IsDirty Then
            If MessageBox.Show("Changes have been made." & ControlChars.CrLf & "Do you want to lose the changes, and close this form?", "Form Closing", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, "Close", "Yes", "No", "Stay here", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft) _
            = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        SaveFormLocSize(Me, __frmRECUPDLocSize)
    End Sub

#End Region

#Region "Form loading"

    ''' <summary>
    ''' The startup chores create the status strip manager that SetFormMode writes to, so they must
    ''' come first; the details group is then hidden until a record is loaded. _FormLoaded is set in
    ''' Finally, so SetDirtyFlag and the bank control date handler only start reacting after
    ''' loading, even if a step failed.
    ''' </summary>
    Private Sub frmRECUPD_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            PerformStartupChores()
            SetFormMode(DATA_FORM_MODE.Inspect)
            Me.grpDetails.Visible = False
            SetupFormLocSize(Me, __frmRECUPDLocSize, False)
        Catch ex As Exception
        Finally
            _FormLoaded = True
        End Try
    End Sub

    ''' <summary>
    ''' SetUpStatusStrips must run first: PopulateAccounts, ClearForm and SetFormMode all report
    ''' through _SSManager, and SetFormMode dereferences it without a check. One exception silently
    ''' ends the remaining steps.
    ''' </summary>
    Private Sub PerformStartupChores()
        Try
            SetUpStatusStrips()
            SetupIcons()
            PopulateAccounts()
            ClearForm()
            SetFormMode(DATA_FORM_MODE.Inspect)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub SetUpStatusStrips()
        Try
            _SSManager = New TELTANORStatusStripManager(Me)
            _SSManager.SetUpStatusStrips(True, True, True, False, True, True, True, True, True, TELTANORStatusStripMode.NoRecord, DATA_FORM_MODE.Modify)

            Dim tsl As ToolStripLabel
            ' The extra label, named tsiDirty, shows "*" while the form has unsaved changes and is
            ' blank otherwise; SetDirtyFlag and ClearDirtyFlag find it by that name.
            tsl = CType(_SSManager.UpperStatusStrip.Items.Add(""), ToolStripLabel)
            With tsl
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

            ' Hooks the message panel so a click shows the full status text and a right click
            ' opens its context menu.
            AddMessagePanelHandlers()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Inspect: only the key fields (bank control date and warrant number) are editable, saving is
    ''' off, and Change, Delete and the details group depend on whether _currec holds a record. Add:
    ''' every field is editable and Add, Change and Delete are off. Modify: the keys are locked so
    ''' the record being changed cannot be switched, while date paid, amount and account stay
    ''' editable. Any other mode still sets _mode but changes no control.
    ''' </summary>
    Private Sub SetFormMode(ByVal themode As DATA_FORM_MODE)
        _mode = themode
        Select Case themode
            Case DATA_FORM_MODE.Add
                _SSManager.DataAccessModePanel.Text = "Add"
                tsmSaveAndReturn.Enabled = True
                tsbSaveAndReturn.Enabled = True
                tsmSaveAndStay.Enabled = True
                tsbSaveAndStay.Enabled = True
                tsmSearch.Enabled = True
                tsbSearch.Enabled = True
                tsmAdd.Enabled = False
                tsbAdd.Enabled = False
                tsmChange.Enabled = False
                tsbChange.Enabled = False
                tsmDelete.Enabled = False
                tsbDelete.Enabled = False
                tsmInspect.Enabled = True
                tsbInspect.Enabled = True
                grpDetails.Visible = True

                qdpBankControlDate.Editable = True
                qtbWarrantNo.Editable = True
                qdpDatePaid.Editable = True
                qmbAmount.Editable = True
                qcbAccts.Editable = True

            Case DATA_FORM_MODE.Modify
                _SSManager.DataAccessModePanel.Text = "Change"
                tsmSaveAndReturn.Enabled = True
                tsbSaveAndReturn.Enabled = True
                tsmSaveAndStay.Enabled = True
                tsbSaveAndStay.Enabled = True
                tsmSearch.Enabled = True
                tsbSearch.Enabled = True
                tsmAdd.Enabled = True
                tsbAdd.Enabled = True
                tsmChange.Enabled = False
                tsbChange.Enabled = False
                tsmDelete.Enabled = _currec IsNot Nothing
                tsbDelete.Enabled = _currec IsNot Nothing
                tsmInspect.Enabled = True
                tsbInspect.Enabled = True
                grpDetails.Visible = True

                qdpBankControlDate.Editable = False
                qtbWarrantNo.Editable = False
                qdpDatePaid.Editable = True
                qmbAmount.Editable = True
                qcbAccts.Editable = True


            Case DATA_FORM_MODE.Inspect
                _SSManager.DataAccessModePanel.Text = "Inspect"
                tsmSaveAndReturn.Enabled = False
                tsbSaveAndReturn.Enabled = False
                tsmSaveAndStay.Enabled = False
                tsbSaveAndStay.Enabled = False
                tsmSearch.Enabled = True
                tsbSearch.Enabled = True
                tsmAdd.Enabled = True
                tsbAdd.Enabled = True
                tsmChange.Enabled = _currec IsNot Nothing
                tsbChange.Enabled = _currec IsNot Nothing
                tsmDelete.Enabled = _currec IsNot Nothing
                tsbDelete.Enabled = _currec IsNot Nothing
                tsmInspect.Enabled = False
                tsbInspect.Enabled = False
                grpDetails.Visible = _currec IsNot Nothing

                qdpBankControlDate.Editable = True
                qtbWarrantNo.Editable = True
                qdpDatePaid.Editable = False
                qmbAmount.Editable = False
                qcbAccts.Editable = False


            Case Else

        End Select

        ' Every mode switch discards the dirty flag, so edits are tracked only from the moment the
        ' new mode is entered.
        ClearDirtyFlag()

    End Sub

    Private Sub AddMessagePanelHandlers()
        Try
            AddHandler _SSManager.MessagePanel.Click, AddressOf MessagePanel_Click
            AddHandler _SSManager.MessagePanel.MouseUp, AddressOf MessagePanel_MouseUp

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' An empty message shows nothing. Otherwise each period followed by two spaces becomes a line
    ''' break, matching how SaveData chains its messages: "Date paid is required.  Amount is
    ''' required.  " is shown as "Date paid is required" and "Amount is required" on separate lines.
    ''' </summary>
    Private Sub MessagePanel_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim msg As String = _SSManager.getStatusMessage()
            If msg = "" Then
                Exit Try
            End If
            MessageBox.Show(Replace(msg, ".  ", ControlChars.CrLf), "Status Message (Press Ctrl+C to Copy)", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub MessagePanel_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            ' Only the right button opens the menu, placed over the upper status strip at the
            ' mouse event's location.
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ContextMenuStrip_MessagePanel.Show(_SSManager.UpperStatusStrip, e.Location)
            End If

        Catch ex As Exception

        End Try
    End Sub
    Private Sub ContextMenuStrip_MessagePanel_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip_MessagePanel.Opening

    End Sub
    Private Sub cmsMessagePanel_Clear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsMessagePanel_Clear.Click
        Try
            ' Returns quietly when the status strip manager was never created.
            If _SSManager Is Nothing Then
                Exit Sub
            End If
            _SSManager.clearStatusMessage()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmsMessagePanel_Copy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsMessagePanel_Copy.Click

    End Sub

    ''' <summary>
    ''' Fills _dtAccounts from the server; it backs the account combo box, whose value is the
    ''' account number and whose display text is the combined description. _SkipValidation is raised
    ''' during the fill so SetDirtyFlag ignores the changes it causes. Finally lowers it again,
    ''' clears the dirty flag and blanks the status line on every path, including the exit when no
    ''' accounts come back.
    ''' </summary>
    Private Sub PopulateAccounts()
        Dim acct As String = ""
        Dim accts() As GlobalServerCalls.M_ACCOUNT
        Try
            CreateAccountsTable()
            DisplayStatus("getting accounts ...")
            _SkipValidation = True
            accts = GlobalServerCalls.GetM_ACCOUNT(EntryPoint._MySocketProxy, acct)
            With qcbAccts
                .DataSource = _dtAccounts
                .DisplayMember = "colDescription"
                .ValueMember = "colAcctNo"

            End With

            Dim dr As DataRow
            With _dtAccounts
                If accts Is Nothing Then
                    DisplayStatus("no accounts found")
                    Exit Try
                End If
                For Each m_acct As GlobalServerCalls.M_ACCOUNT In accts
                    dr = .NewRow()
                    dr("colAcctNo") = m_acct.Ra_AcctNo
                    dr("colName") = m_acct.Ra_Name
                    dr("colType") = m_acct.Ra_AcctType
                    ' Example: account number 1010, name "PAYROLL   " and type C give "1010 -
                    ' PAYROLL (C)"; only the name is trimmed.
                    dr("colDescription") = m_acct.Ra_AcctNo & " - " & Trim(m_acct.Ra_Name) & " (" & m_acct.Ra_AcctType & ")"
                    .Rows.Add(dr)
                Next

            End With

            ' Passes the description column to SetDroppedWidth for the drop-down list, then sizes
            ' the details group to end 20 pixels past the combo box's right edge.
            SetDroppedWidth(qcbAccts, "colDescription", 0, True, Nothing)
            grpDetails.Width = qcbAccts.Left + qcbAccts.Width + 20

        Catch ex As Exception
            ' Any failure, including the server call, is reported in a warning box; the form still
            ' opens with an empty or partial account list.
            MessageBox.Show("Cannot get the accounts: " & ex.Message, "Accounts", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft)
        Finally
            ClearDirtyFlag()
            _SkipValidation = False
            DisplayStatus("")

        End Try

    End Sub
#End Region

#Region " Central click handler "

    ''' <summary>
    ''' Menu items and toolbar buttons share one handler. Their names carry a three-letter prefix,
    ''' so Mid from the fourth character maps both tsmSaveAndStay and tsbSaveAndStay to
    ''' "SaveAndStay". An item whose remaining name matches no case does nothing.
    ''' </summary>
    Private Sub CentralClickHandler(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles tsmShowStatus.Click,
    tsmClose.Click, tsmSaveAndReturn.Click, tsmSaveAndStay.Click, tsmSearch.Click, tsmClearForm.Click, tsmAdd.Click, tsmDelete.Click, tsmChange.Click, tsmInspect.Click, tsmUndoChanges.Click, tsmPrintScreen.Click,
     tsbSaveAndReturn.Click, tsbSaveAndStay.Click, tsbSearch.Click, tsbClose.Click, tsbClearForm.Click, tsbAdd.Click, tsbDelete.Click, tsbChange.Click, tsbInspect.Click, tsbUndoChanges.Click, tsbPrintScreen.Click

        If _Busy Then Exit Sub
        If sender Is Nothing Then Exit Sub
        Dim sentFrom As ToolStripItem = TryCast(sender, ToolStripItem)
        If sentFrom Is Nothing Then Exit Sub
        Dim methodname As String = Mid(sentFrom.Name, 4)
        Try
            Select Case methodname
                Case "ShowStatus"
                    ShowStatus("Client server activity")
                Case "SaveAndReturn"
                    ' The flag tells SaveData to confirm with a message box instead of reloading
                    ' the record. When the save fails the form stays open, and Finally clears the
                    ' flag on every path.
                    _SaveAndReturn = True
                    If Not SaveData() Then
                        Exit Try
                    End If
                    _SaveAndReturn = False
                    CloseForm()
                Case "SaveAndStay"
                    SaveData()
                Case "Search"
                    ' Loads the record for the keys on screen and leaves the form in Inspect mode.
                    GetWarrant()

                Case "Close"
                    CloseForm()
                Case "ClearForm"
                    ClearForm()
                Case "Add"
                    Add()
                Case "Change"
                    Change()
                Case "Delete"
                    Delete()
                Case "Inspect"
                    Inspect()
                Case "UndoChanges"
                    ' Undo reloads the stored record from the server; the prompt appears only with
                    ' unsaved edits, and Cancel keeps them.
                    If _IsDirty Then
                        If MessageBox.Show("Changes will be lost." & ControlChars.CrLf & "Do you want to restore the initial values?", "Undo Changes", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft) =
                    Windows.Forms.DialogResult.Cancel Then
                            Exit Try
                        End If
                    End If
                    GetWarrant()
                Case "PrintScreen"
                    PrintForm(Me)

                Case Else
            End Select
        Catch ex As Exception
        Finally
            _SaveAndReturn = False
        End Try

    End Sub

#End Region

#Region " ClearForm "
    ''' <summary>
    ''' Empties the five input controls but leaves the mode and the commands alone. In Inspect mode,
    ''' clearing a non-empty warrant number raises its TextChanged handler, which also drops _currec
    ''' and refreshes the commands.
    ''' </summary>
    Public Sub ClearForm(Optional ByVal KeepWarrant As Boolean = False, Optional ByVal KeepRange As Boolean = False)
        Try
            DisplayStatus("")

            qdpBankControlDate.ClearDate()
            qdpDatePaid.ClearDate()
            qtbWarrantNo.Clear()
            qmbAmount.Clear()
            qcbAccts.SelectedIndex = -1

        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region " Close"
    Public Sub CloseForm()
        Me.Close()
    End Sub
#End Region

#Region " Save "

    ''' <summary>
    ''' Returns True only when the server accepted the update. ValidateData runs first against the
    ''' server. Add and Modify then also require a date paid, a numeric amount and an account,
    ''' collecting one sentence per missing value into a single status message. The record sent is
    ''' built from the screen, with the bank control date as Rd_Date, and the action flag is I, A or
    ''' U by mode.
    ''' </summary>
    Private Function SaveData() As Boolean
        SaveData = False
        Try
            If Not ValidateData() Then
                Exit Try
            End If
            Dim updparms As New GlobalServerCalls.RD_RECORD_UpdateParms
            DisplayStatus("saving ...")
            With updparms
                Select Case _mode
                    Case DATA_FORM_MODE.Inspect
                        .ActionFlag = "I"
                    Case DATA_FORM_MODE.Add
                        Dim msg As String = ""
                        .ActionFlag = "A"
                        If isZeroDate(qdpDatePaid.DateOnScreen) Then
                            msg &= "Date paid is required.  "
                            FocusDateControl(Me, qdpDatePaid)
                        End If
                        If Not IsNumeric(qmbAmount.Text) Then
                            msg &= "Amount is required.  "
                            qmbAmount.Focus()
                        End If
                        If qcbAccts.SelectedValue Is Nothing Then
                            msg &= "Account is required.  "
                            qcbAccts.Focus()
                        End If
                        If msg <> "" Then
                            DisplayStatus(msg)
                            ' Exit Function returns False because SaveData was set to False on
                            ' entry, so nothing is sent to the server.
                            Exit Function
                        End If
                    Case DATA_FORM_MODE.Modify
                        Dim msg As String = ""
                        .ActionFlag = "U"
                        If isZeroDate(qdpDatePaid.DateOnScreen) Then
                            msg &= "Date paid is required.  "
                            FocusDateControl(Me, qdpDatePaid)
                        End If
                        If Not IsNumeric(qmbAmount.Text) Then
                            msg &= "Amount is required.  "
                            qmbAmount.Focus()
                        End If
                        If qcbAccts.SelectedValue Is Nothing Then
                            msg &= "Account is required.  "
                            qcbAccts.Focus()
                        End If
                        If msg <> "" Then
                            DisplayStatus(msg)
                            Exit Function
                        End If


                    Case Else
                End Select
                Dim updrd As New GlobalServerCalls.RD_RECORD
                updrd.Rd_AcctNo = qcbAccts.SelectedValue.ToString()
                updrd.Rd_Amount = CDbl(qmbAmount.FormattedValue)
                updrd.Rd_Date = qdpBankControlDate.DateOnScreen
                updrd.Rd_DatePaid = qdpDatePaid.DateOnScreen
                updrd.Rd_WrNo = qtbWarrantNo.Text
                .RDRec = updrd

            End With
            SaveData = GlobalServerCalls.UpdateRD_RECORD(EntryPoint._MySocketProxy, updparms)
            If Not SaveData Then
                DisplayStatus(GlobalServerCalls._UpdateRD_RECORDResultErrorMsg)
                Exit Try
            End If
            DisplayStatus("Save succeeded")
            ClearDirtyFlag()
            ' For Save and Return the success box is shown, then CentralClickHandler closes the
            ' form. For Save and Stay, a click on Undo Changes goes through CentralClickHandler to
            ' GetWarrant, with no prompt because the dirty flag was just cleared, and returns the
            ' form to Inspect mode. Any message that reload left is kept after "Save succeeded -
            ' ".
            If _SaveAndReturn Then
                MessageBox.Show("Save succeeded", "Save", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft)
            Else
                tsmUndoChanges.PerformClick()
                If Trim(SSManager.getStatusMessage()) = "" Then
                    DisplayStatus("Save succeeded")
                Else
                    DisplayStatus("Save succeeded - " & SSManager.getStatusMessage())

                End If
                ClearDirtyFlag()
            End If
        Catch ex As Exception
            SaveData = False
            DisplayStatus("Failed to Save: " & ex.Message)
        End Try
    End Function

#End Region

#Region " ValidateData "

    ''' <summary>
    ''' Returns True when the keys on screen suit the current mode. The warrant number must be
    ''' numeric and is rewritten through GetFixedLengthString with length 8 and fill '0', the bank
    ''' control date must be set, and the amount must lie within the control's MinAmount and
    ''' MaxAmount. The server is then asked for the record: for Inspect (I) and Modify (C) it must
    ''' exist, and for Add (A) it must not.
    ''' </summary>
    Private Function ValidateData() As Boolean
        Dim retval As Boolean = True
        Try
            DisplayStatus("")
            Dim srchparms As New GlobalServerCalls.RD_RECORDSearchParms
            Dim rdrec As GlobalServerCalls.RD_RECORD
            Dim wrno As String = qtbWarrantNo.Text
            If IsNumeric(wrno) Then
                ' A numeric entry outside the Integer range makes CInt throw, which the Catch
                ' reports as "Cannot validate the data".
                wrno = GetFixedLengthString(CInt(wrno), 8, "0"c, False)
                qtbWarrantNo.Text = wrno
                qtbWarrantNo.Focus()
                qtbWarrantNo.SelectAll()
            Else
                DisplayStatus("Please enter the Warrant number")
                qtbWarrantNo.Focus()
                qtbWarrantNo.SelectAll()
                Return False
            End If
            Dim bankcontrol_date As DateTime = qdpBankControlDate.DateOnScreen
            If isZeroDate(bankcontrol_date) Then
                DisplayStatus("Please enter the Bank control date")
                Return False
            End If
            If qmbAmount.FormattedValue = "" Then
                DisplayStatus("Please enter an amount between -99,999,999.99 and +99,999,999.99")
                qmbAmount.Focus()
                Return False
            End If
            Dim amt As Decimal
            ' When the text does not parse, TryParse leaves amt at 0, which then passes the range
            ' test whenever the limits include zero.
            Decimal.TryParse(qmbAmount.FormattedValue, amt)
            If amt > CDec(qmbAmount.MaxAmount) OrElse amt < CDec(qmbAmount.MinAmount) Then
                DisplayStatus("Please enter an amount between -99,999,999.99 and +99,999,999.99")
                qmbAmount.Focus()
                Return False
            End If

            With srchparms
                Select Case _mode
                    Case DATA_FORM_MODE.Inspect
                        .ActionFlag = "I"
                    Case DATA_FORM_MODE.Modify
                        .ActionFlag = "C"
                        ' Only Modify checks the account here; Add checks it later in SaveData.
                        If qcbAccts.SelectedValue Is Nothing Then
                            DisplayStatus("Please choose an account")
                            Return False
                        End If

                    Case DATA_FORM_MODE.Add
                        .ActionFlag = "A"
                    Case Else
                End Select
                .ControlDate = getCCYYMMDDStringFromDate(bankcontrol_date)
                .WrNo = wrno
            End With

            rdrec = GlobalServerCalls.GetRD_RECORD(EntryPoint._MySocketProxy, srchparms)
            ' A record counts as missing when none came back or its Rd_Date is a zero date. For
            ' Add, a missing record is accepted only when the server left no error message, so a
            ' failed lookup is not taken as permission to add.
            If rdrec Is Nothing OrElse isZeroDate(rdrec.Rd_Date) Then
                Select Case srchparms.ActionFlag
                    Case "I"
                        DisplayStatus(GlobalServerCalls._GetRD_RECORDResultErrorMsg)
                        retval = False
                    Case "C"
                        DisplayStatus(GlobalServerCalls._GetRD_RECORDResultErrorMsg)
                        retval = False
                    Case "A"
                        retval = GlobalServerCalls._GetRD_RECORDResultErrorMsg = ""
                        If retval Then
                        Else
                            DisplayStatus(GlobalServerCalls._GetRD_RECORDResultErrorMsg)
                        End If
                    Case Else
                        retval = False
                End Select
            Else
                ' A record exists: Inspect and Modify pass with the status cleared, Add is
                ' rejected as a duplicate, and any other flag passes.
                Select Case srchparms.ActionFlag
                    Case "I"
                        DisplayStatus("")
                        retval = True
                    Case "C"
                        DisplayStatus("")
                        retval = True
                    Case "A"
                        DisplayStatus("A record for this control date and warrant already exists")
                        retval = False
                    Case Else
                        retval = True
                End Select
            End If
        Catch ex As Exception
            retval = False
            DisplayStatus("Cannot validate the data: " & ex.Message)
        End Try
        Return retval
    End Function

#End Region

#Region " DisplayStatus "
    ''' <summary>
    ''' Does nothing before the status strip manager exists, so it can be called during startup.
    ''' </summary>
    Private Sub DisplayStatus(ByVal msg As String)
        Try
            If _SSManager Is Nothing Then
                Exit Sub
            End If
            _SSManager.setStatusMessage(msg)
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region " Dirty Flag "

    ''' <summary>
    ''' True once a tracked field has been edited outside Inspect mode; FormClosing and Undo Changes
    ''' check it before discarding edits.
    ''' </summary>
    Private _IsDirty As Boolean
    Private _FormLoaded As Boolean
    Private _FormIsClosing As Boolean
    ''' <summary>
    ''' Raised by PopulateAccounts while it fills the account list, so SetDirtyFlag ignores the
    ''' resulting changes.
    ''' </summary>
    Private _SkipValidation As Boolean
    ''' <summary>
    ''' Marks unsaved changes and shows "*" in the tsiDirty label. Changes made before loading ends,
    ''' in Inspect mode, while closing or while the account list is being filled are ignored.
    ''' </summary>
    Public Sub SetDirtyFlag()
        If Not _FormLoaded Then Exit Sub
        If _mode = DATA_FORM_MODE.Inspect Then Exit Sub
        If _FormIsClosing Then Exit Sub
        If _SkipValidation Then Exit Sub

        _IsDirty = True
        If _SSManager IsNot Nothing Then
            If _SSManager.UpperStatusStrip.Items.ContainsKey("tsiDirty") Then
                _SSManager.UpperStatusStrip.Items("tsiDirty").Text = "*"
            End If
        End If


    End Sub

    ''' <summary>
    ''' Resets the unsaved-change state and blanks the tsiDirty label; before the status strip
    ''' exists, only the flag is reset.
    ''' </summary>
    Public Sub ClearDirtyFlag()
        _IsDirty = False
        If _SSManager IsNot Nothing Then
            If _SSManager.UpperStatusStrip.Items.ContainsKey("tsiDirty") Then
                _SSManager.UpperStatusStrip.Items("tsiDirty").Text = ""
            End If
        End If

    End Sub

#End Region

#Region " Run Cycle Functions "


    ''' <summary>
    ''' Current mode. SaveData and ValidateData read it to choose action flags, and SetDirtyFlag and
    ''' the warrant handler read it to decide whether edits count.
    ''' </summary>
    Private _mode As DATA_FORM_MODE
    Private _SaveAndReturn As Boolean
    Dim _dtAccounts As DataTable
    ''' <summary>
    ''' Record last loaded by GetWarrant; Nothing when no record is shown, which in Inspect mode
    ''' disables Change and Delete and hides the details.
    ''' </summary>
    Dim _currec As GlobalServerCalls.RD_RECORD

#Region "DELETE procedure"
    ''' <summary>
    ''' Validates the keys in the current mode, fetches the record again with action flag D, and
    ''' sends that server copy back with the D update flag, so the deletion uses the server's field
    ''' values rather than the screen's. After success GetWarrant reloads the keys; when nothing is
    ''' found, "Record Deleted" replaces the lookup error that GetWarrant displayed.
    ''' </summary>
    Private Sub Delete()
        Try

            DisplayStatus("")
            If Not ValidateData() Then
                Exit Try
            End If
            DisplayStatus("Verifying warrant ...")
            Dim srchparms As New GlobalServerCalls.RD_RECORDSearchParms
            srchparms.ActionFlag = "D"
            srchparms.ControlDate = getCCYYMMDDStringFromDate(qdpBankControlDate.DateOnScreen)
            srchparms.WrNo = qtbWarrantNo.Text

            Dim existing_rdrec As GlobalServerCalls.RD_RECORD
            existing_rdrec = GlobalServerCalls.GetRD_RECORD(EntryPoint._MySocketProxy, srchparms)

            If existing_rdrec Is Nothing Then
                DisplayStatus(GlobalServerCalls._GetRD_RECORDResultErrorMsg)
                Exit Try
            End If

            DisplayStatus("Deleting warrant ...")
            Dim updparms As New GlobalServerCalls.RD_RECORD_UpdateParms

            updparms.ActionFlag = "D"
            updparms.RDRec = existing_rdrec

            If GlobalServerCalls.UpdateRD_RECORD(EntryPoint._MySocketProxy, updparms) Then
                DisplayStatus("Record Deleted")
                GetWarrant()
                If _currec Is Nothing Then
                    DisplayStatus("Record Deleted")
                End If

            Else
                DisplayStatus(GlobalServerCalls._UpdateRD_RECORDResultErrorMsg)
            End If

        Catch ex As Exception
            DisplayStatus("Failed to delete: " & ex.Message)
        End Try
    End Sub
#End Region

#Region " ADD"
    ''' <summary>
    ''' Switches to Add mode first, so clearing the warrant number does not run the Inspect-mode
    ''' reset. The bank control date is always kept. The warrant number is kept only when no record
    ''' is loaded, so a number that found nothing can be added directly.
    ''' </summary>
    Private Sub Add()
        Try
            SetFormMode(DATA_FORM_MODE.Add)
            DisplayStatus("")
            If _currec IsNot Nothing Then
                qtbWarrantNo.Clear()
            End If
            qdpDatePaid.ClearDate()
            qmbAmount.Clear()
            qcbAccts.SelectedIndex = -1

            qtbWarrantNo.Focus()
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "CHANGE"
    ''' <summary>
    ''' Modify locks the keys of the loaded record, so only date paid, amount and account can change
    ''' before saving.
    ''' </summary>
    Private Sub Change()
        Try
            SetFormMode(DATA_FORM_MODE.Modify)
            FocusDateControl(Me, qdpDatePaid)


        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Inspect"
    ''' <summary>
    ''' Returns to Inspect mode and reloads the record for the keys on screen, dropping any unsaved
    ''' edits.
    ''' </summary>
    Private Sub Inspect()
        Try
            SetFormMode(DATA_FORM_MODE.Inspect)

            GetWarrant()

            ClearDirtyFlag()

        Catch ex As Exception

        End Try
    End Sub
#End Region


#End Region

#End Region

#Region " Form Events "

    ''' <summary>
    ''' Recomputed on every paint; the reference node's name takes the place of the fixed
    ''' description.
    ''' </summary>
    Private Sub frmRECUPD_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim caption As String = "Update / Inspect Recon Batch (RECUPD)"
        If _referenceNode IsNot Nothing Then
            caption = _referenceNode.Name
        End If
        SetupFormCaption(Me, caption, GetDistrictString(), "TELTANOR/OASIS")
    End Sub
    Private Sub frmRECUPD_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            Me.Focus()
            Me.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub qtbWarrantNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbWarrantNo.Enter
        ' Selecting everything on entry lets a new warrant number be typed over the old one.
        DirectCast(sender, TELTANORTextBox).SelectAll()
    End Sub

    ''' <summary>
    ''' In Inspect mode any change to a key means the shown record no longer matches it, so the
    ''' details and _currec are cleared and SetFormMode refreshes which commands are enabled. In Add
    ''' and Modify the other fields are left alone.
    ''' </summary>
    Private Sub qtbWarrantNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbWarrantNo.TextChanged
        Select Case _mode
            Case DATA_FORM_MODE.Inspect
                qdpDatePaid.ClearDate()
                qmbAmount.Clear()
                qcbAccts.SelectedIndex = -1
                _currec = Nothing
                SetFormMode(_mode)
        End Select
    End Sub
    ''' <summary>
    ''' Once the user leaves the field, a numeric entry is rewritten through GetFixedLengthString
    ''' with length 8 and fill '0', the same form that GetWarrant and ValidateData send to the
    ''' server.
    ''' </summary>
    Private Sub qtbWarrantNo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbWarrantNo.Validated
        With DirectCast(sender, TELTANORTextBox)
            If IsNumeric(.Text) Then
                .Text = GetFixedLengthString(CInt(.Text), 8, "0"c, False)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Builds the four string columns once; when the table already has columns it is kept as is, so
    ''' repeated calls do not drop loaded accounts.
    ''' </summary>
    Private Sub CreateAccountsTable()
        If _dtAccounts IsNot Nothing Then
            If _dtAccounts.Columns.Count > 0 Then
                Exit Sub
            End If
        End If
        _dtAccounts = New DataTable()
        Dim datcol1 As New DataColumn("colAcctNo", Type.GetType("System.String"))
        Dim datcol2 As New DataColumn("colName", Type.GetType("System.String"))
        Dim datcol3 As New DataColumn("colType", Type.GetType("System.String"))
        Dim datcol4 As New DataColumn("colDescription", Type.GetType("System.String"))
        _dtAccounts.Columns.Add(datcol1)
        _dtAccounts.Columns.Add(datcol2)
        _dtAccounts.Columns.Add(datcol3)
        _dtAccounts.Columns.Add(datcol4)

        _dtAccounts.AcceptChanges()

        With qcbAccts
            .DataSource = _dtAccounts
            .DisplayMember = "colDescription"
            .ValueMember = "colAcctNo"

        End With

    End Sub

    ''' <summary>
    ''' Loads the record for the bank control date and warrant number on screen, using action flag
    ''' I. The date control's typed text is settled first, and both keys are read before the fields
    ''' are cleared. Finally always puts the form into Inspect mode, which also clears any dirty
    ''' flag raised while filling the fields, so Change, Delete and the details group follow whether
    ''' a record was found.
    ''' </summary>
    Private Sub GetWarrant()
        DateControlEndEdit(qdpBankControlDate)
        Dim bankcontrol_date As DateTime = qdpBankControlDate.DateOnScreen
        Dim wrno As String = qtbWarrantNo.Text
        Try
            DisplayStatus("")
            _currec = Nothing
            qdpDatePaid.ClearDate()
            qmbAmount.Clear()
            ClearDirtyFlag()
            If isZeroDate(bankcontrol_date) Then
                DisplayStatus("Please enter the Bank control date")
                FocusDateControl(Me, qdpBankControlDate)
                Exit Try
            End If
            If IsNumeric(wrno) Then
                wrno = GetFixedLengthString(CInt(wrno), 8, "0"c, False)
                ' Writing the padded number back can raise TextChanged; the fields that handler
                ' clears are already empty, and the dirty flag is reset again.
                qtbWarrantNo.Text = wrno
                ClearDirtyFlag()
            Else
                DisplayStatus("Please enter the Warrant number")
                qtbWarrantNo.Focus()
                qtbWarrantNo.SelectAll()
                Exit Try
            End If

            Dim srchparms As New GlobalServerCalls.RD_RECORDSearchParms
            Dim currec As GlobalServerCalls.RD_RECORD

            With srchparms
                .ActionFlag = "I"

                .ControlDate = getCCYYMMDDStringFromDate(bankcontrol_date)
                .WrNo = wrno
            End With
            DisplayStatus("Getting warrant ...")
            currec = GlobalServerCalls.GetRD_RECORD(EntryPoint._MySocketProxy, srchparms)
            If currec Is Nothing Then
                DisplayStatus(GlobalServerCalls._GetRD_RECORDResultErrorMsg)
            Else
                DisplayStatus("")
                _currec = currec
                qdpDatePaid.Value = currec.Rd_DatePaid
                qmbAmount.ClipText = currec.Rd_Amount.ToString()
                ' A record whose account number is not in the list leaves the selection empty;
                ' this is reported but does not stop the load.
                qcbAccts.SelectedValue = currec.Rd_AcctNo
                If qcbAccts.SelectedValue Is Nothing Then
                    DisplayStatus("Account# " & currec.Rd_AcctNo & " is not a valid account")
                End If

            End If

        Catch ex As Exception
            DisplayStatus("Cannot get the warrant: " & ex.Message)
        Finally
            SetFormMode(DATA_FORM_MODE.Inspect)
        End Try

    End Sub

#End Region

#Region " Control routines "

#Region " Local Controls "
    ''' <summary>
    ''' Handles changes to all three fields; the warrant number's changes, and the bank control
    ''' date's changes in Inspect mode, are also handled elsewhere.
    ''' </summary>
    Private Sub qdpDatePaid_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles qdpDatePaid.ValueChanged, qmbAmount.TextChanged, qdpBankControlDate.ValueChanged
        ' SetDirtyFlag itself ignores these changes in Inspect mode and during loading.
        SetDirtyFlag()
    End Sub
    ''' <summary>
    ''' Changing the bank control date in Inspect mode clears the shown record just as a warrant
    ''' number change does; the change is ignored until the form has loaded.
    ''' </summary>
    Private Sub qdpBankControlDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles qdpBankControlDate.ValueChanged
        If Not _FormLoaded Then Exit Sub
        qtbWarrantNo_TextChanged(sender, e)
    End Sub
    ''' <summary>
    ''' When the text on screen differs from the formatted Value and parses as a date expression,
    ''' passes it together with Value to ValidateAndFormatDateString before callers read the date;
    ''' exceptions are swallowed.
    ''' </summary>
    Private Sub DateControlEndEdit(ByVal qdp As TELTANORDateTimePicker2)
        Try
            With qdp
                If Format(.Value, "") <> .ValueOnScreen AndAlso
                .IsDateExpressionParsable(.ValueOnScreen) Then
                    TELTANORDateTimePicker2.ValidateAndFormatDateString(.ValueOnScreen, .Value, "")
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

#End Region

#End Region

#End Region


    ''' <summary>
    ''' Hands the bring-to-front step to the timer, so it happens on a later tick instead of during
    ''' this call.
    ''' </summary>
    Public Sub BringFormToFront()
        Try
            tmrBringToFront.Enabled = True

        Catch ex As Exception
        End Try
    End Sub

    Private Sub tmrBringToFront_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrBringToFront.Tick
        ' The timer disables itself before acting, so each call to BringFormToFront brings the
        ' form forward once.
        tmrBringToFront.Enabled = False
        Me.BringToFront()
    End Sub
End Class
