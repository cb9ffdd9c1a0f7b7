' Shows one payroll warrant with its payee, district and per-account lines, and lets a permitted
' user cancel it through the warrant server. A warrant record drives everything: assigning it
' re-evaluates the cancel permissions and whether an online image can be viewed. DisplayData then
' fetches the district, warrant address and account rows over socket proxies and fills the text
' boxes and grid. Cancelling collects parameters from a separate dialog and sends them to the
' server, then writes the canceled status into the held record and into the current row of the
' main form's warrant search grid. All toolbar and menu items share one click handler that
' dispatches on item names, and toolbar enabled states are mirrored onto menu items with matching
' names.
Imports TELTANORSystem
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Public Class frmWARPYC : Implements IDataForm

#Region "Private variables"

    ''' <summary>
    ''' The warrant being shown; its property setter re-runs the permission and online-image checks,
    ''' and CancelPAYWarrant writes the canceled status back into it.
    ''' </summary>
    Private _currWarrantRecord As WarrantManager.WarrantRecord
    Private _currPAYAccountsRecords As WarrantManager.PAYAccountsRecords
    Private _currDWarrantAddressRecord As WarrantManager.D_WARRANT_ADDRRecord
    Private _currGLDSYSDistObject As GlobalServerCalls.GLDSYSDistrict
    Private _SSManager As TELTANORStatusStripManager
    Private _isDirty As Boolean
    ''' <summary>
    ''' Starts at NoMode; assignments go through the Mode property so the status strip mode panel is
    ''' refreshed and, for any mode but NoMode, GetUsersec runs again.
    ''' </summary>
    Private _mode As DATA_FORM_MODE = DATA_FORM_MODE.NoMode
    Private _currCaller As Object
    Private _currCallingForm As Form
    ''' <summary>
    ''' District and year strings used as keys for the district, warrant address and account
    ''' queries; a blank CurrFY makes the displayed year fall back to the warrant's own year.
    ''' </summary>
    Private _currDist As String
    Private _currFY As String

    'grid columns
    Private cAcctTitle As Integer
    Private cAmount As Integer
    Private cLiabFlag As Integer
    Private cDatePaid As Integer
    Private cActualDataPaid As Integer
    Private cDateUsed As Integer

    ''' <summary>
    ''' Taken from the main form's selected node at construction; a SecurityFlag of "W" is needed
    ''' for any mode other than NoMode, and its Name replaces the default caption.
    ''' </summary>
    Public Property MyLinkNode As LinkNode

#End Region

#Region "Public events"
    Public Event DataFormClosed As IDataForm.DataFormClosedEventHandler Implements IDataForm.DataFormClosed
    Public Event DataFormClosing As IDataForm.DataFormClosingEventHandler Implements IDataForm.DataFormClosing
    Public Event DataFormShown As IDataForm.DataFormShownEventHandler Implements IDataForm.DataFormShown
    Public Event DataObjectChanged As IDataForm.DataObjectChangedEventHandler Implements IDataForm.DataObjectChanged
#End Region

#Region "Constructors"
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' PeformStartupChores reads SecurityFlag from this node, so it is assigned before that
        ' call.
        MyLinkNode = EntryPoint._mainForm.SelectedNode
        ' Add any initialization after the InitializeComponent() call.
        PeformStartupChores()

    End Sub

    ''' <summary>
    ''' Runs the default constructor first, so startup chores and a first permission check happen
    ''' with no warrant. The record is assigned last, through its property, so the setter re-runs
    ''' GetUsersec and the online-image lookup with a warrant present.
    ''' </summary>
    Public Sub New(caller As Object, dist As String, fy As String, warrantRec As WarrantManager.WarrantRecord)
        Me.New
        Me.CurrCaller = caller
        Me.CurrDist = dist
        Me.CurrFY = fy
        Me.CurrWarrantRecord = warrantRec
    End Sub
#End Region

#Region "Public event handlers"

    Private Sub frmWARPYC_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Persists the grid column widths and the form location and size into the same settings
        ' that SetupColumnsLocSize reads on load.
        SaveColumnWidthsLocSize(Me, Me.grdDetails, __frmWARPYCColWidths, __frmWARPYCLocSize)
    End Sub

    Private Sub frmWARPYC_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' Any failure while restoring the saved layout or headers is swallowed, so loading
        ' continues.
        Try

            SetupColumnsLocSize(Me, Me.grdDetails, __frmWARPYCColWidths, __frmWARPYCLocSize)
            SetupGridColumnHeaders(Me.grdDetails)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub frmWARPYC_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Rebuilt on every paint, so the caption follows the warrant number box once DisplayData
        ' fills it.
        Dim cap As String = "Payroll Warrant Cancel (WARPYC)" & " (Warrant #" & txtWarrantNo.Text & ")"
        If MyLinkNode IsNot Nothing Then
            cap = MyLinkNode.Name & " (Warrant #" & txtWarrantNo.Text & ")"
        End If
        TELTANORSystem.TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, cap, GetDistrictString(), "TELTANOR/OASIS")
    End Sub

    Private Sub frmWARPYC_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' make sure there's always access to the WARPAY form's usersecs
        Me.GetUsersec()
        ' Labelling the button here arms the SSN toggle; before this its text is blank, and a
        ' click on it would only re-mask the SSN.
        btnShowHideSSN.Text = "Show SSN"
    End Sub
#End Region

#Region "Private methods"

    Private Sub SetApplicableMode()
        ' Chooses the mode. Only a "W" security flag allows one: status "O" or "S" gives ViewMode,
        ' and "V" gives ViewMode only when a paid date is set. Anything else, including "C", gives
        ' NoMode.
        If CurrWarrantRecord Is Nothing OrElse MyLinkNode.SecurityFlag <> "W" Then
            Me.Mode = DATA_FORM_MODE.NoMode
        ElseIf "OS".Contains(CurrWarrantRecord.Value.Status) Then
            Me.Mode = DATA_FORM_MODE.ViewMode
        ElseIf "V".Contains(CurrWarrantRecord.Value.Status) AndAlso Not isZeroDate(CurrWarrantRecord.Value.DatePaid) Then
            Me.Mode = DATA_FORM_MODE.ViewMode
        Else
            Me.Mode = DATA_FORM_MODE.NoMode
        End If
    End Sub

    Private Sub PeformStartupChores()
        Me.SetupToolbarAndMenus()
        ' The status strip manager must exist before GetUsersec and DisplayUsersec, because
        ' DisplayStatus and SetFormMode do nothing to the strip while it is Nothing.
        _SSManager = New TELTANORStatusStripManager(Me)
        btnShowHideSSN.Text = ""
        GetUsersec()
        DisplayUsersec()
        ChangeDatePickerStyle(Me, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.YYYYMMDD)
        SSManager.SetUpStatusStrips(True, True, True, False, True, False, True, True, True, TELTANORStatusStripMode.ButtonsAndMenus, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.ViewMode)
        ClearDatesOnForm(Me)

        ' Column indexes are resolved by name once here, and every later SetCellValue uses them. A
        ' renamed designer column makes this lookup throw at startup.
        With Me.grdDetails
            cAcctTitle = .Columns("colAcctTitle").Index
            cAmount = .Columns("colAmount").Index
            cLiabFlag = .Columns("colLiabFlag").Index
            cDatePaid = .Columns("colDatePaid").Index
            cActualDataPaid = .Columns("colActualDatePaid").Index
            cDateUsed = .Columns("colDateUsed").Index
        End With

        ' This only forces NoMode; with a "W" flag, Mode stays at its NoMode default until
        ' DisplayData runs SetApplicableMode.
        If MyLinkNode.SecurityFlag <> "W" Then
            Me.Mode = DATA_FORM_MODE.NoMode
        End If

        ' can't see warrants until they've been gathered (WARGTH).  WARGTH is really an exapanded version of WARPAY.  
        ' the gather program delivers downloads from the HR server to the local database .  The WARPAY programs manipulates
        ' whatever has been downloaded to the local machine
        ' There will never be a view warrant online image here
        tsbViewWarrantOnlineImage.Visible = False
        tsmViewWarrantOnlineImage.Visible = False
    End Sub

    Private Sub SetupToolbarAndMenus()
        tsmExit.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        tsbExit.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap


        tsbCancelWarrant.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap
        tsbCancelWarrant.ToolTipText = "Cancel Warrant [Ctrl+F8]"
        tsmCancelWarrant.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap

        tsbPrintScreen.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsbPrintScreen.ToolTipText = "Print screen [F11]"
        tsmPrintScreen.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

        tsmGridOutput.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap
        tsbGridOutput.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap

        tsmViewWarrantOnlineImage.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDOC24").ToBitmap
        tsbViewWarrantOnlineImage.Image = tsmViewWarrantOnlineImage.Image
        ' The toolbar tooltip is built from the menu item's text and shortcut string, so both
        ' follow the designer settings.
        tsbViewWarrantOnlineImage.ToolTipText = tsmViewWarrantOnlineImage.Text & " [" & tsmViewWarrantOnlineImage.ShortcutKeyDisplayString & "]"

    End Sub

    Private Sub DisplayUsersec()
        ' Shows the PAYCTL usersec string in the status strip, or does nothing before the manager
        ' exists.
        If _SSManager IsNot Nothing Then _SSManager.setUsersecString(USERSEC_PAYCTL.UsersecString)
    End Sub

    ''' <summary>
    ''' Recomputes whether cancel is allowed, and its tooltip, from the held warrant and the WARPYC
    ''' and WARPAY usersecs. It then sets the negative-mode, immediate/schedule and show-SSN
    ''' controls from usersec values. It runs at startup, on each record assignment, on Shown, and
    ''' on every mode change other than NoMode.
    ''' </summary>
    Private Sub GetUsersec()
        Dim msg As String = ""

        ' With no record, only the menu item is disabled; the toolbar button and both tooltips
        ' keep their current state.
        If CurrWarrantRecord Is Nothing Then
            tsmCancelWarrant.Enabled = False
        Else
            '--- disable cancel record menu when status = "C" (canceled) ---
            If CurrWarrantRecord.Value.Status = "C" Then
                ' A canceled warrant forces NoMode. The Mode setter skips GetUsersec for NoMode,
                ' so this assignment does not recurse.
                Me.Mode = DATA_FORM_MODE.NoMode
                tsmCancelWarrant.Enabled = False
                msg = "This warrant has already been canceled"
                DisplayStatus(msg)
            Else
                ' Reasons are appended to msg so several can show at once. With
                ' RestrictToLogonYear set, a logon year that differs from YrNo, and AllowCancel
                ' off, the tooltip names both usersecs.
                If USERSEC_WARPYC.RestrictToLogonYear Then
                    If TELTANORClass.UserYear = CurrWarrantRecord.Value.YrNo Then
                        tsmCancelWarrant.Enabled = True
                    Else
                        tsmCancelWarrant.Enabled = False
                        msg &= "Cannot cancel prior year warrant (WARPYC usersec).  "
                    End If
                Else
                    tsmCancelWarrant.Enabled = True
                End If

                ' The WARPAY check comes last and overrides an enable granted by the year check.
                If Not USERSEC_WARPAY.AllowCancel Then
                    tsmCancelWarrant.Enabled = False
                    msg &= "Cancel not allowed (WARPAY usersec).  "
                End If
            End If

            ' The button copies the menu item's state; the EnabledChanged handler then mirrors
            ' that button back onto the matching tsm items.
            tsbCancelWarrant.Enabled = tsmCancelWarrant.Enabled
            If Not tsmCancelWarrant.Enabled Then
                tsmCancelWarrant.ToolTipText = msg
                tsbCancelWarrant.ToolTipText = msg
            Else
                tsmCancelWarrant.ToolTipText = ""
                tsbCancelWarrant.ToolTipText = "Cancel Warrant [Ctrl+F8]"
            End If
        End If

        '--- negative mode ---
        chkNegativeMode.Checked = (USERSEC_PAYCTL.NegativeMode = "Y")

        '--- immediate mode ---
        If USERSEC_PAYCTL.ImmediateFlag = "Y" Then
            optSchedule.Checked = False
            optImmediate.Checked = True
        Else
            optImmediate.Checked = False
            optSchedule.Checked = True
        End If

        ' Revealing the SSN depends only on the WARPYC usersec, separate from the cancel
        ' permission.
        btnShowHideSSN.Enabled = USERSEC_WARPYC.AllowShowSSN

    End Sub

    ''' <summary>
    ''' The single entry point for every toolbar and menu command. The wait cursor doubles as a busy
    ''' flag, so a click while a command is running is ignored. Any exception is shown in the status
    ''' strip and in a message box instead of leaving the event.
    ''' </summary>
    Private Sub CentralMenuClickHandler(sender As Object, e As System.EventArgs) Handles tsbCancelWarrant.Click, tsmCancelWarrant.Click,
                                                                        tsmExit.Click, tsbExit.Click, tsmShowStatus.Click,
                                                                        tsmPrintScreen.Click, tsbViewWarrantOnlineImage.Click, tsmViewWarrantOnlineImage.Click,
                                                                        tsmGridOutput.Click, tsbPrintScreen.Click, tsbGridOutput.Click,
                                                                        tsbFindByEmployee.Click, tsmFindByEmployee.Click
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            Call HandleMenuItemClick(sender, e)
        Catch ex As Exception
            Me.DisplayStatus(ex.Message)
            MessageBox.Show(ex.Message, "Payroll Warrant Cancel", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Restored in Finally, so the busy guard clears even when the command throws.
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Dispatches on substrings of the item name, so each tsb/tsm pair reaches the same action and
    ''' the first matching test wins. Names that match none of the tests, such as the
    ''' find-by-employee items, do nothing here.
    ''' </summary>
    Private Sub HandleMenuItemClick(sender As Object, e As System.EventArgs)
        If sender Is Nothing Then Exit Sub
        Dim item As ToolStripItem = TryCast(sender, ToolStripItem)
        If item Is Nothing Then Exit Sub

        Dim s As String = item.Name
        If s.Contains("PrintScreen") Then
            PrintForm(Me)
            Exit Sub
        End If

        If s.Contains("GridOutput") Then
            Me.grdDetails.OutputGrid()
            Exit Sub
        End If

        If s.Contains("Status") Then
            TELTANORNetBase.TELTANORGlobal.ShowStatus("Client server activity")
            Exit Sub
        End If

        If s.Contains("CancelWarrant") Then
            CancelPAYWarrant()
            Exit Sub
        End If

        If s.Contains("ViewWarrant") Then
            ViewWarrant()
            Exit Sub
        End If

        If s.Contains("Exit") Then
            Me.Close()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Runs only when the entry point allows online images and a record is held; any error text
    ''' from the viewer call goes to the status strip.
    ''' </summary>
    Private Sub ViewWarrant()
        If EntryPoint.__CanViewWarrantOnlineImage AndAlso CurrWarrantRecord IsNot Nothing Then
            Dim errMsg As String = ""
            WarrantManager.ViewPAYWarrant(CurrWarrantRecord.Value.DiNo, CurrWarrantRecord.Value.VeNo, CurrWarrantRecord.Value.No, Me.Handle, errMsg)
            Me.DisplayStatus(errMsg)
        End If
    End Sub

    ''' <summary>
    ''' Cancels the warrant. It builds the cancel parameters with all years widened by getFullYear
    ''' and lets the user supply the cancel date and description through the cancel dialog. It then
    ''' sends the request and, on success, updates the held record, the caller's grid row and this
    ''' form.
    ''' </summary>
    Private Sub CancelPAYWarrant()
        If CurrWarrantRecord Is Nothing Then Exit Sub
        Dim msg As String = ""
        Dim userRec As New WarrantManager.CancelPAYWarrantParms
        With userRec
            .FiscalYear = getFullYear(CurrFY)
            .PAYWarrantDate = CurrWarrantRecord.Value.DatePaid
            .WarrantYear = getFullYear(CurrWarrantRecord.Value.YrNo)

            ' If CancelDateDate is still a zero date after the dialog call, nothing is sent.
            frmCancelPAYWarrantInfo.GetCancelPAYWarrantParms(userRec)
            If isZeroDate(.CancelDateDate) Then
                Exit Sub
            Else
                .WarrantDistrict = CurrDist
                .WarrantNo = CurrWarrantRecord.Value.No
                .LogonDistrict = TELTANORClass.UserDiNo
                .LogonYear = getFullYear(TELTANORClass.UserYear)
                .CancelFlag = "I"
            End If
        End With

        ' The payroll master lookup uses the last nine SSN characters. A zero PpmSsn only adds a
        ' note to the message, and the cancel still goes ahead.
        Dim hrRec = GlobalServerCalls.GetPayrollMaster(EntryPoint._HRSocketProxy, CurrDist, Strings.Right(CurrWarrantRecord.Value.Ssn, 9))
        If hrRec.PpmSsn = 0 Then
            msg = "ssn not found in the payroll master file.  "
            Me.DisplayStatus("SSN not found in the payroll master file; save is continuing ...")
        End If

        ' The server response text is appended after any payroll-master note, so one message
        ' carries both.
        Dim resp As WarrantManager.CancelPAYWarrantResponse = WarrantManager.CancelPAYWarrant(EntryPoint._MySocketProxy, userRec)
        msg &= resp.ToString

        DisplayStatus(msg)
        If resp.IsOK Then
            MessageBox.Show(msg, "Cancel PAY Warrant", MessageBoxButtons.OK, MessageBoxIcon.Information)
            'update current record
            Dim warrant As TELTANORSystem.Databases.GLDSYS.WARRANT = CurrWarrantRecord.Value
            warrant.DateStamp = userRec.CancelDateDate
            warrant.Desc = userRec.Description
            warrant.Status = "C"
            CurrWarrantRecord.Value = warrant

            'update row in caller grid
            Dim rowToUpdate As Integer = EntryPoint._mainForm.CtrlPAYWarrantSearch.grdSearchResults.GetCurrentRow
            If rowToUpdate >= 0 Then
                With EntryPoint._mainForm.CtrlPAYWarrantSearch.grdSearchResults
                    ' The updated record goes into the row Tag along with the three visible cells,
                    ' so the row's stored data matches what it shows.
                    .Rows(rowToUpdate).Tag = CurrWarrantRecord
                    Dim colStatus As Integer = .Columns("colStatus").Index
                    Dim colCancelDate As Integer = .Columns("colCancelDate").Index
                    Dim colDescription As Integer = .Columns("colDescription").Index
                    .SetCellValue(colStatus, rowToUpdate, "C")  '"Canceled"
                    .SetCellValue(colCancelDate, rowToUpdate, GetDateInStandardTELTANORFomat(userRec.CancelDateDate))
                    .SetCellValue(colDescription, rowToUpdate, userRec.Description)
                End With
            End If

            Dim msg2 As String = "This warrant has been canceled"
            ' This overload ignores its argument and reloads the whole form from the updated
            ' record. ClearForm inside it clears the status message. SetApplicableMode then yields
            ' NoMode for status "C", which skips GetUsersec, so the cancel items are disabled
            ' explicitly below.
            DisplayData(msg2)

            '--- disable cancel record menu when status = "C" (canceled) ---
            tsbCancelWarrant.Enabled = False
            tsmCancelWarrant.Enabled = False
            tsmCancelWarrant.ToolTipText = msg2
            tsbCancelWarrant.ToolTipText = msg2
        Else
            ' On failure the cancel items keep their enabled state, and their tooltips go back to
            ' the defaults.
            MessageBox.Show(msg, "Cancel PAY Warrant", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            tsmCancelWarrant.ToolTipText = ""
            tsbCancelWarrant.ToolTipText = "Cancel Warrant [Ctrl+F8]"
        End If
    End Sub

    ''' <summary>
    ''' Keeps menu items in step with their toolbar buttons by searching each top-level menu's
    ''' dropdown for the menu item with the matching name and copying Enabled to it. A top-level
    ''' item that is not a ToolStripMenuItem fails the cast and is skipped. A name that is not found
    ''' gives Nothing and is skipped too.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(sender As Object, e As System.EventArgs) Handles tsbCancelWarrant.EnabledChanged,
                                                        tsbExit.EnabledChanged, tsbPrintScreen.EnabledChanged, tsbGridOutput.EnabledChanged

        If sender Is Nothing Then Exit Sub

        Dim tsb As ToolStripButton = DirectCast(sender, ToolStripButton)
        ' Example: tsbCancelWarrant becomes tsmCancelWarrant by swapping the three-character
        ' prefix.
        Dim tsmName As String = "tsm" & tsb.Name.Substring(3)
        Dim tsm As ToolStripMenuItem = Nothing

        For i As Integer = 0 To Me.msMain.Items.Count - 1
            Try
                tsm = DirectCast(DirectCast(Me.msMain.Items(i), ToolStripMenuItem).DropDownItems(tsmName), ToolStripMenuItem)
            Catch ex As Exception
                Continue For
            End Try
            If tsm IsNot Nothing Then tsm.Enabled = tsb.Enabled
        Next

    End Sub

#End Region

#Region "Public routines"

#End Region

#Region "Public properties"

    Public ReadOnly Property SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
        Get
            Return _SSManager
        End Get
    End Property


#End Region

#Region "Public properties"

    ''' <summary>
    ''' Assigning a record re-runs the permission check, then decides whether the online-image
    ''' commands can be used. When the entry point disallows online images, those commands are
    ''' hidden and the rest of the setter is skipped.
    ''' </summary>
    Public Property CurrWarrantRecord As WarrantManager.WarrantRecord
        Get
            Return _currWarrantRecord
        End Get
        Set(value As WarrantManager.WarrantRecord)
            _currWarrantRecord = value
            GetUsersec()
            If Not EntryPoint.__CanViewWarrantOnlineImage Then
                tsmViewWarrantOnlineImage.Visible = False
                tsbViewWarrantOnlineImage.Visible = False
                Exit Property
            End If

            ' A missing record or a blank warrant number disables the commands without a server
            ' call. Otherwise they are enabled only if DoesPAYWarrantOnlineImageExist reports an
            ' image for the district and number.
            If _currWarrantRecord Is Nothing OrElse Format(_currWarrantRecord.Value.No, "") = "" Then
                tsmViewWarrantOnlineImage.Enabled = False
                tsbViewWarrantOnlineImage.Enabled = tsmViewWarrantOnlineImage.Enabled
            Else
                Dim errMsg As String = ""
                If WarrantManager.DoesPAYWarrantOnlineImageExist(CurrWarrantRecord.Value.DiNo, CurrWarrantRecord.Value.No, errMsg) Then
                    tsmViewWarrantOnlineImage.Enabled = True
                    tsbViewWarrantOnlineImage.Enabled = True
                Else
                    tsmViewWarrantOnlineImage.Enabled = False
                    tsbViewWarrantOnlineImage.Enabled = False
                End If
            End If
        End Set
    End Property

    Public Property CurrPAYAccountsRecords As WarrantManager.PAYAccountsRecords
        Get
            Return _currPAYAccountsRecords
        End Get
        Set(value As WarrantManager.PAYAccountsRecords)
            _currPAYAccountsRecords = value
        End Set
    End Property

    Public Property CurrCaller As Object
        Get
            Return _currCaller
        End Get
        Set(value As Object)
            _currCaller = value
        End Set
    End Property

    Public Property CurrDist As String
        Get
            Return _currDist
        End Get
        Set(value As String)
            _currDist = value
        End Set
    End Property

    Public Property CurrFY As String
        Get
            Return _currFY
        End Get
        Set(value As String)
            _currFY = value
        End Set
    End Property


    ''' <summary>
    ''' Set only by DisplayData. Every assignment re-initialises the grid's account class and the
    ''' title header styling. When a district is supplied, it is handed to the grid and to
    ''' acctDummy, and its account title becomes the first column header. Assigning Nothing keeps
    ''' the previous header text.
    ''' </summary>
    Public Property CurrGLDSYSDISTObject As GlobalServerCalls.GLDSYSDistrict
        Get
            Return _currGLDSYSDistObject
        End Get
        Private Set(value As GlobalServerCalls.GLDSYSDistrict)
            _currGLDSYSDistObject = value
            Me.grdDetails.GlobalAccountClass.Setup()

            With Me.grdDetails
                .Columns(cAcctTitle).HeaderCell.Style.Font = New Font("Courier New", 9, FontStyle.Regular)
                .Columns(cAcctTitle).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns(cAcctTitle).HeaderCell.Style.Padding = New PaddingConverter().ConvertFromString("0,0,0,0")
            End With

            If value IsNot Nothing Then
                Me.grdDetails.GlobalGLDSYSDistrict = value.Value
                SetUpAccountClass(Me.acctDummy, value.Value, False)
                Me.grdDetails.Columns(cAcctTitle).HeaderText = value.Value.AcctTitle
            End If

        End Set
    End Property

    Public Property CurrDWarrantAddressRecord As WarrantManager.D_WARRANT_ADDRRecord
        Get
            Return _currDWarrantAddressRecord
        End Get
        Set(value As WarrantManager.D_WARRANT_ADDRRecord)
            _currDWarrantAddressRecord = value
        End Set
    End Property

    Public Property CurrCallingForm As Form
        Get
            Return Me._currCallingForm
        End Get
        Private Set(value As Form)
            _currCallingForm = value
        End Set
    End Property

#End Region

#Region "Public methods"

    Public Sub ClearDirtyFlag() Implements IDataForm.ClearDirtyFlag
        Me.IsDirty = False

    End Sub

    ''' <summary>
    ''' Clears the main boxes, the grid and the status message; the SSN label gets an empty dash
    ''' pattern. The address, fiscal year and action boxes are not cleared here, but DisplayData
    ''' overwrites them when a record is held.
    ''' </summary>
    Public Sub ClearForm() Implements IDataForm.ClearForm
        txtAmount.Clear()
        txtDate.Clear()
        txtDistrict.Clear()
        txtName.Clear()
        txtStatus.Clear()
        txtWarrantNo.Clear()
        qlSSN.Text = "   -  -    "
        Me.grdDetails.ClearGrid()
        Me.DisplayStatus(Nothing)
    End Sub

    Public Sub CloseForm() Implements IDataForm.CloseForm
        Me.Close()
    End Sub

    Public Sub CloseForm(caller As Object) Implements IDataForm.CloseForm
        Me.CloseForm()
    End Sub

    Public ReadOnly Property CurrDataObject As Object Implements IDataForm.CurrDataObject
        Get
            Return CurrWarrantRecord
        End Get
    End Property

    ''' <summary>
    ''' Returns False because the body assigns no value; the same holds for every other empty
    ''' DeleteData, SaveData and ValidateData member.
    ''' </summary>
    Public Function DeleteData() As Boolean Implements IDataForm.DeleteData

    End Function

    Public Function DeleteData(data As Object) As Boolean Implements IDataForm.DeleteData

    End Function

    ''' <summary>
    ''' Clears the form and picks the mode from the held record and security flag. If a record is
    ''' held, it fetches district, address and account data under a wait window, then fills the
    ''' boxes and grid. The district is fetched first because its setter prepares the account
    ''' formatting that the grid rows use.
    ''' </summary>
    Public Sub DisplayData() Implements IDataForm.DisplayData
        Me.ClearForm()  '--- clear screen ---
        Me.SetApplicableMode()

        If CurrWarrantRecord IsNot Nothing Then
            frmWait.WaitMessage = "Retrieving district information..."
            Try
                ' Showing the wait window is best effort; a failure here does not stop the load.
                If Not frmWait.Visible Then frmWait.Show()
            Catch ex As Exception
            End Try
            ' The district code is made three characters long, padded with '0', and the year is
            ' widened before the lookup.
            Me.CurrGLDSYSDISTObject = modGlobal.GetGLDSYSDistrictObject(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(CurrDist, 3, "0"c, False), getFullYear(CurrFY))

            frmWait.WaitMessage = "Retrieving warrant address information..."
            Me.CurrDWarrantAddressRecord = WarrantManager.GetD_WARRANT_ADDR(EntryPoint._MySocketProxy, New WarrantManager.D_WARRANT_ADDRESSSearchParms(CurrDist, CurrFY, Me.CurrWarrantRecord.Value.No))

            frmWait.WaitMessage = "Retrieving PAY accounts information..."
            Me.CurrPAYAccountsRecords = WarrantManager.GetPAYAccounts(EntryPoint._MySocketProxy, New WarrantManager.PAYAccountsSearchParms(CurrDist, CurrFY, Me.CurrWarrantRecord.Value.No))

            txtWarrantNo.Text = CurrWarrantRecord.Value.No
            ' The SSN is shown masked by default; only the toggle button shows it in full.
            qlSSN.Text = FormatSSN(GetMaskedSSN(CurrWarrantRecord.Value.Ssn))
            Dim fullDisp As String = CurrWarrantRecord.Value.VeNo
            txtName.Text = Trim(CurrWarrantRecord.Value.Name)
            txtAddress.Text = getVendorAddressFromDwarrantAddress()

            fullDisp = CurrWarrantRecord.Value.DiNo
            If CurrGLDSYSDISTObject IsNot Nothing Then
                fullDisp &= "-" & Trim(CurrGLDSYSDISTObject.Value.Name)
            Else
                fullDisp &= "-" & "<Name not available>"
            End If
            txtDistrict.Text = fullDisp

            If Trim(CurrFY) = "" Then
                txtFY.Text = getFullYear(CurrWarrantRecord.Value.YrNo)
            Else
                txtFY.Text = getFullYear(CurrFY)
            End If

            txtDate.Text = GetDateInStandardTELTANORFomat(CurrWarrantRecord.Value.DatePaid)
            txtActionDate.Text = GetDateInStandardTELTANORFomat(CurrWarrantRecord.Value.DateStamp)
            txtStatus.Text = ucWarrantSearch.GetStatusDescFromCode(CurrWarrantRecord.Value.Status)
            txtActionDesc.Text = Trim(CurrWarrantRecord.Value.Desc)
            txtAmount.Text = "$" & modGlobal.FormatNumericString(CurrWarrantRecord.Value.Amount, "#,##0.00")
            ' set window title
            Me.Text = "Cancel PAY Warrants (Warrant #" & txtWarrantNo.Text & ")"

            Try
                frmWait.Close()
            Catch ex As Exception
            End Try

            'grid
            If CurrPAYAccountsRecords IsNot Nothing AndAlso
                CurrPAYAccountsRecords.PAYAccounts IsNot Nothing AndAlso
                CurrPAYAccountsRecords.PAYAccounts.Length >= 1 Then

                If Me.CurrGLDSYSDISTObject IsNot Nothing Then SetUpAccountClass(Me.acctDummy, Me.CurrGLDSYSDISTObject.Value, False)
                With Me.grdDetails
                    ' With no grid columns the method returns here, leaving the text boxes filled
                    ' and the grid empty.
                    If .ColumnCount = 0 Then : Exit Sub : End If
                    Dim amountStr As String = ""
                    ' i tracks the rows added by AddRow, so the grid must have been emptied by
                    ' ClearForm for the first new row to be index 0.
                    Dim i As Integer = 0
                    For Each rec In CurrPAYAccountsRecords.PAYAccounts
                        .AddRow()
                        ' Each raw account class goes through acctDummy: ClipText is set, and the
                        ' formatted Text, shaped by the district layout applied above, goes into
                        ' the title column.
                        Me.acctDummy.ClipText = rec.Value.Acctclass
                        .SetCellValue(cAcctTitle, i, Me.acctDummy.Text)
                        amountStr = "$" & modGlobal.FormatNumericString(rec.Value.Amount, "#,##0.00")
                        .SetCellValue(cAmount, i, amountStr)
                        .SetCellValue(cLiabFlag, i, rec.Value.LiabFlag)
                        .SetCellValue(cDatePaid, i, rec.Value.DatePaid.ToShortDateString)
                        .SetCellValue(cActualDataPaid, i, rec.Value.ActualDatePaid.ToShortDateString)
                        .SetCellValue(cDateUsed, i, rec.Value.DateUsed.ToShortDateString)
                        i += 1
                    Next
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the address text: each non-blank address line on its own line, then a final line of
    ''' city, state and zip. Returns Nothing when no address record is held, which leaves the
    ''' address box empty.
    ''' </summary>
    Private Function getVendorAddressFromDwarrantAddress() As String
        Dim sb As Text.StringBuilder = New Text.StringBuilder
        With sb
            If CurrDWarrantAddressRecord Is Nothing Then Return Nothing

            If Not String.IsNullOrEmpty(Trim(CurrDWarrantAddressRecord.Value.VeAddr1)) Then
                .AppendLine(CurrDWarrantAddressRecord.Value.VeAddr1.Trim)
            End If
            If Not String.IsNullOrEmpty(Trim(CurrDWarrantAddressRecord.Value.VeAddr2)) Then
                .AppendLine(CurrDWarrantAddressRecord.Value.VeAddr2.Trim)
            End If
            If Not String.IsNullOrEmpty(Trim(CurrDWarrantAddressRecord.Value.VeAddr3)) Then
                .AppendLine(CurrDWarrantAddressRecord.Value.VeAddr3.Trim)
            End If
            If Not String.IsNullOrEmpty(Trim(CurrDWarrantAddressRecord.Value.VeCity)) Then
                .Append(CurrDWarrantAddressRecord.Value.VeCity.Trim)
                .Append(", ")
            End If
            ' Without a state, the last two characters appended are replaced by one space: city
            ' "Salem" gives "Salem, " and then "Salem ". If the city was blank too, the two
            ' characters removed are the line break AppendLine added. On an empty builder, Remove
            ' throws and the exception is ignored.
            If Not String.IsNullOrEmpty(Trim(CurrDWarrantAddressRecord.Value.VeState)) Then
                .Append(CurrDWarrantAddressRecord.Value.VeState.Trim)
                .Append(" ")
            Else
                Try
                    .Remove(.Length - 2, 2)
                    .Append(" ")
                Catch ex As Exception
                End Try
            End If
            If Not String.IsNullOrEmpty(Trim(CurrDWarrantAddressRecord.Value.VeZip)) Then
                .Append(CurrDWarrantAddressRecord.Value.VeZip.Trim)
            End If

        End With

        Return sb.ToString

        End Function

    Public Sub DisplayData(data As Object) Implements IDataForm.DisplayData
        Me.DisplayData()
    End Sub

    ''' <summary>
    ''' The mode set here does not last: DisplayData calls SetApplicableMode, which replaces it with
    ''' the mode derived from the record and security flag.
    ''' </summary>
    Public Sub DisplayData(data As Object, mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE) Implements IDataForm.DisplayData
        Me.Mode = mode
        Me.DisplayData()

    End Sub

    ''' <summary>
    ''' Does nothing until PeformStartupChores has created the status strip manager.
    ''' </summary>
    Public Sub DisplayStatus(msg As String) Implements IDataForm.DisplayStatus
        If _SSManager Is Nothing Then
            Exit Sub
        Else
            SSManager.setStatusMessage(msg)
        End If
    End Sub

    Public Sub GetData() Implements IDataForm.GetData

    End Sub

    Public Sub GetData(parms As Object) Implements IDataForm.GetData

    End Sub

    ''' <summary>
    ''' The getter returns the default Color value and the setter discards its value.
    ''' </summary>
    Public Property HatchColor As System.Drawing.Color Implements IDataForm.HatchColor
        Get
        End Get
        Set(value As System.Drawing.Color)
        End Set
    End Property

    ''' <summary>
    ''' Reads the number from the held record, so a record must be assigned before ID is used.
    ''' </summary>
    Public ReadOnly Property ID As String Implements IDataForm.ID
        Get
            Return CurrWarrantRecord.Value.No
        End Get
    End Property

    Public Property IsDirty As Boolean Implements IDataForm.IsDirty
        Get
            Return _isDirty
        End Get
        Set(value As Boolean)
            _isDirty = value
        End Set
    End Property


    ''' <summary>
    ''' Every assignment, even of the current value, updates the mode panel and, unless the mode is
    ''' NoMode, re-runs GetUsersec.
    ''' </summary>
    Public Property Mode As DATA_FORM_MODE Implements IDataForm.Mode
        Get
            Return _mode
        End Get
        Set(value As DATA_FORM_MODE)
            _mode = value
            SetFormMode(value)
        End Set
    End Property

    Public Function SaveData() As Boolean Implements IDataForm.SaveData

    End Function

    Public Function SaveData(data As Object) As Boolean Implements IDataForm.SaveData

    End Function

    Public Sub SetDirtyFlag() Implements IDataForm.SetDirtyFlag
        Me.IsDirty = True
    End Sub

    Public Sub SetFormMode() Implements IDataForm.SetFormMode
        Me.SetFormMode(Me.Mode)
    End Sub

    Public Sub SetFormMode(theMode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE) Implements IDataForm.SetFormMode
        If _SSManager IsNot Nothing Then
            ' Example: ViewMode is shown as "View" and NoMode as "No".
            _SSManager.DataAccessModePanel.Text = Replace(theMode.ToString, "Mode", "")
        End If
        If theMode <> DATA_FORM_MODE.NoMode Then
            GetUsersec()
        End If
    End Sub

    ''' <summary>
    ''' Shows the form modally, owned by the caller when the caller is a Form; CurrCallingForm
    ''' records that owner, or Nothing.
    ''' </summary>
    Public Sub ShowForm(caller As Object) Implements IDataForm.ShowForm
        Dim form As Form = TryCast(caller, Form)
        If form IsNot Nothing Then
            Me.CurrCallingForm = form
            Me.ShowDialog(form)
        Else
            Me.CurrCallingForm = Nothing
            Me.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the single-argument overload, this one shows the form modelessly and leaves
    ''' CurrCallingForm unchanged.
    ''' </summary>
    Public Sub ShowForm(caller As Object, mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE) Implements IDataForm.ShowForm
        Me.CurrCaller = caller
        Me.Mode = mode
        Me.Show()
    End Sub

    Public Function ValidateData() As Boolean Implements IDataForm.ValidateData

    End Function

    Public Function ValidateData(data As Object) As Boolean Implements IDataForm.ValidateData

    End Function

    ''' <summary>
    ''' Toggles on the button's current text: "Show SSN" reveals the full value and relabels the
    ''' button. Any other text, including the blank set at startup, re-masks the SSN.
    ''' </summary>
    Private Sub btnShowHideSSN_Click(sender As System.Object, e As System.EventArgs) Handles btnShowHideSSN.Click
        If btnShowHideSSN.Text = "Show SSN" Then
            qlSSN.Text = FormatSSN(CurrWarrantRecord.Value.Ssn)
            btnShowHideSSN.Text = "Hide SSN"
        Else
            qlSSN.Text = FormatSSN(GetMaskedSSN(CurrWarrantRecord.Value.Ssn))
            btnShowHideSSN.Text = "Show SSN"
        End If

    End Sub

    ''' <summary>
    ''' Replaces the first USERSEC_WARPYC.SSNMaskChars characters of a nine-character SSN with
    ''' asterisks; a longer value first loses its leading character.
    ''' </summary>
    Private Function GetMaskedSSN(theSSN As String) As String
        Dim masked As String = ""
        If theSSN.Length > 9 Then
            'This is working with a SSN that has 10 characters so we don't want the first character
            theSSN = Mid(theSSN, 2, 9)
        End If
        Try
            Dim numOfStars As Integer = USERSEC_WARPYC.SSNMaskChars
            ' Example: with 5 mask characters, "123456789" gives five asterisks plus Mid from
            ' position 6 for 4 characters, "*****6789". A count of 0 returns the SSN unchanged.
            If numOfStars = 0 Then
                masked = theSSN
            Else
                masked = New String("*"c, numOfStars)
                masked = masked & Mid(theSSN, numOfStars + 1, 9 - numOfStars)
            End If
        Catch ex As Exception
        End Try

        Return masked

    End Function

#End Region

End Class
