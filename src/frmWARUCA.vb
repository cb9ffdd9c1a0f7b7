' Shows one accounts-payable warrant with its vendor address and account distribution lines, and
' lets a permitted user uncancel it while its status is "C". The constructors store the caller,
' district, fiscal year and warrant record; setting the record also refreshes the online-image
' buttons. DisplayData clears the form and recomputes the mode and the uncancel button. It then
' fetches the district, the warrant address and the account lines through the socket proxy and
' fills the text boxes and grid. All toolbar buttons and menu items share one click handler that
' dispatches on the control name, and button enabled changes are copied to the matching menu
' items. After a successful uncancel the warrant is fetched again and redisplayed.
Imports System.Text
Imports GlobalServerCalls
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Databases.GLDSYS
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports WarrantManager

''' <summary>
''' Implements IDataForm so the host can drive the form through a common contract: show, display,
''' mode, status and close calls all arrive through these members.
''' </summary>
Public Class frmWARUCA
    Implements IDataForm
#Region "  Form, class-level Variable Declarations"
    ''' <summary>
    ''' Backing store for CurrWarrantRecord; assign through the property so the online-image buttons
    ''' follow the record. Nothing means no warrant, which forces read-only mode and disables
    ''' uncancel.
    ''' </summary>
    Private _currWarrantRecord As WarrantRecord
    ''' <summary>
    ''' Filled by DisplayData from the APY accounts search; each entry becomes one grid row.
    ''' </summary>
    Private _currAPYAccountsRecords As APYAccountsRecords
    ''' <summary>
    ''' Filled by DisplayData; supplies the vendor address number and the address text, and may be
    ''' Nothing when the lookup finds none.
    ''' </summary>
    Private _currDWarrantAddressRecord As D_WARRANT_ADDRRecord
    ''' <summary>
    ''' District object fetched in DisplayData; its name goes into the district box, its account
    ''' title heads grid column 2, and it configures acctDummy for account formatting.
    ''' </summary>
    Private _currGLDSYSDistObject As GLDSYSDistrict
    ''' <summary>
    ''' Created in PeformStartupChores after the toolbar setup; DisplayStatus and SetFormMode check
    ''' it for Nothing before using it.
    ''' </summary>
    Private _SSManager As TELTANORStatusStripManager
    Private _isDirty As Boolean
    ''' <summary>
    ''' The initializer bypasses the Mode setter, so the status panel and uncancel button are not
    ''' updated until Mode is assigned.
    ''' </summary>
    Private _mode As TELTANOREnumerations.DATA_FORM_MODE = TELTANOREnumerations.DATA_FORM_MODE.ReadOnlyMode
    Private _currCaller As Object
    Private _currCallingForm As Form
    ''' <summary>
    ''' District and fiscal year as passed in by the caller; both are sent to the address and
    ''' accounts searches, and CurrFY is expanded with getFullYear for the district lookup and
    ''' display.
    ''' </summary>
    Private _currDist As String
    Private _currFY As String
    ''' <summary>
    ''' Captured from the main form's selected node at construction; its SecurityFlag must be "W"
    ''' for edit mode and its Name replaces the fixed caption.
    ''' </summary>
    Public Property MyLinkNode As LinkNode
#End Region

#Region " constructor/startup routines"
    ''' <summary>
    ''' InitializeComponent must run first because the startup chores touch toolbar items and grid
    ''' columns. MyLinkNode must be set before PeformStartupChores because the startup reads its
    ''' SecurityFlag.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        MyLinkNode = EntryPoint._mainForm.SelectedNode
        PeformStartupChores()
    End Sub

    ''' <summary>
    ''' Chains to the parameterless constructor, then stores the context. Assigning
    ''' CurrWarrantRecord already checks for an online image, but nothing is shown until DisplayData
    ''' runs.
    ''' </summary>
    Public Sub New(ByVal caller As Object, _
                   ByVal dist As String, _
                   ByVal fy As String, _
                   ByVal warrantRec As WarrantRecord)
        Me.New()
        Me.CurrCaller = caller
        Me.CurrDist = dist
        Me.CurrFY = fy
        Me.CurrWarrantRecord = warrantRec
        ' acctDummy is used in DisplayData to turn an account class into display text, so lookups
        ' on it are switched off.
        acctDummy.AllowLookUp = False
    End Sub
#End Region

#Region " form-level event handlers"
    Private Sub frmWARUCA_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Persists grid column widths and form location/size into the same settings that
        ' frmWARUCA_Load reads back on the next open.
        modGlobal.SaveColumnWidthsLocSize(Me, Me.grdDetails, __frmWARUCAColWidths, __frmWARUCALocSize, Nothing, Nothing)
    End Sub

    Private Sub frmWARUCA_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Failures restoring size or headers are swallowed so the form still opens with designer
        ' defaults.
        Try
            modGlobal.SetupFormLocSize(Me, __frmWARUCALocSize, False)
            modGlobal.SetupGridColumnHeaders(Me.grdDetails)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmWARUCA_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Rebuilt on every paint so the caption follows txtWarrantNo. When MyLinkNode exists, its
        ' name replaces the fixed title, giving for example "<node name> (Warrant #000123)".
        Dim caption As String = "Un-Cancel Accounts Payable Warrant (WARUCA)"

        Dim numString As String = " (Warrant #" & Me.txtWarrantNo.Text & ")"
        caption = caption & numString
        If MyLinkNode IsNot Nothing Then
            caption = MyLinkNode.Name & " (Warrant #" & Me.txtWarrantNo.Text & ")"
        End If

        CoreRoutines.SetupFormCaption(Me, _
                                      caption, _
                                      modGlobal.GetDistrictString, _
                                      "TELTANOR/OASIS")
    End Sub
#End Region

#Region "   M E T H O D S"
    ''' <summary>
    ''' Checks run in order and the first failing one forces read-only; all must pass for edit mode.
    ''' For example, a user with full rights viewing a warrant whose status is "P" gets read-only.
    ''' EnableUnCancel runs last, so its result overrides the enabled state the Mode setter put on
    ''' the uncancel button.
    ''' </summary>
    Private Sub SetApplicableMode()
        If UserSecurityManager.USERSEC_WARAPC.IsReadonly Then
            Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.ReadOnlyMode
        ElseIf Not UserSecurityManager.USERSEC_WARAPC.CanUncancelWarrant Then
            Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.ReadOnlyMode
        ElseIf Me.CurrWarrantRecord Is Nothing OrElse Me.MyLinkNode.SecurityFlag <> "W" Then
            Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.ReadOnlyMode
        ElseIf Me.CurrWarrantRecord.Value.Status <> "C" Then
            Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.ReadOnlyMode
        Else
            Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.EditMode
        End If
        EnableUnCancel()
    End Sub

    Private Sub PeformStartupChores()
        ' Icons and tooltips are set before the status strip manager exists; the Mode assignment
        ' further down relies on the manager being created first so its panel text is updated.
        SetupToolbarAndMenus()
        Me._SSManager = New TELTANORStatusStripManager(Me)
        modGlobal.ChangeDatePickerStyle(Me, TELTANOREnumerations.TELTANORDatePickerStyle.CalendarMode)
        Me._SSManager.SetUpStatusStrips(True, True, True, False, True, False, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.Full, TELTANOREnumerations.DATA_FORM_MODE.EditMode)
        modGlobal.ClearDatesOnForm(Me)
        ' Column 3 holds the dollar amounts written by DisplayData, so its header is right-aligned
        ' with no padding to sit over the figures.
        Me.grdDetails.Columns(3).HeaderCell.Style.Padding = DirectCast(New PaddingConverter().ConvertFromString("0,0,0,0"), Padding)
        Me.grdDetails.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Gives an early read-only state from the menu node's flag; DisplayData recomputes the
        ' mode later through SetApplicableMode.
        If Me.MyLinkNode.SecurityFlag <> "W" Then
            Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.ReadOnlyMode
        End If
        ' Both online-image items start hidden at startup.
        Me.tsbViewWarrantOnlineImage.Visible = False
        Me.tsmViewWarrantOnlineImage.Visible = False
    End Sub
#End Region

#Region " toolstrip/menustrip/toolbar routines"
    Private Sub SetupToolbarAndMenus()
        ' Each menu item gets its icon and the matching toolbar button shares the bitmap. The
        ' tooltip is the menu text with the "&" accelerator removed plus the shortcut in brackets,
        ' e.g. "E&xit" with "Ctrl+Q" becomes "Exit [Ctrl+Q]".
        Me.tsmExit.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        Me.tsbExit.Image = Me.tsmExit.Image
        Me.tsbExit.ToolTipText = Replace(Me.tsmExit.Text, "&", "") & " [" & Me.tsmExit.ShortcutKeyDisplayString & "]"

        Me.tsmUncancelWarrant.Image = TELTANORGlobal.GetTELTANORIcon("icoUNDELETE24").ToBitmap
        Me.tsbUncancelWarrant.Image = Me.tsmUncancelWarrant.Image
        Me.tsbUncancelWarrant.ToolTipText = Replace(Me.tsmUncancelWarrant.Text, "&", "") & " [" & Me.tsmUncancelWarrant.ShortcutKeyDisplayString & "]"

        Me.tsmPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        Me.tsbPrintScreen.Image = Me.tsmPrintScreen.Image
        Me.tsbPrintScreen.ToolTipText = Replace(Me.tsmPrintScreen.Text, "&", "") & " [" & Me.tsmPrintScreen.ShortcutKeyDisplayString & "]"

        Me.tsmGridOutput.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap
        Me.tsbGridOutput.Image = Me.tsmGridOutput.Image
        Me.tsbGridOutput.ToolTipText = Replace(Me.tsmGridOutput.Text, "&", "") & " [" & Me.tsmGridOutput.ShortcutKeyDisplayString & "]"

        Me.tsmViewWarrantOnlineImage.Image = TELTANORGlobal.GetTELTANORIcon("icoDOC24").ToBitmap
        Me.tsbViewWarrantOnlineImage.Image = Me.tsmViewWarrantOnlineImage.Image
        Me.tsbViewWarrantOnlineImage.ToolTipText = Replace(Me.tsmViewWarrantOnlineImage.Text, "&", "") & " [" & Me.tsmViewWarrantOnlineImage.ShortcutKeyDisplayString & "]"

    End Sub

    ''' <summary>
    ''' The first matching reason becomes the tooltip so the user sees why uncancel is unavailable.
    ''' bOKtoEnable stays False unless every check passes, and the menu item and button are always
    ''' set together.
    ''' </summary>
    Private Sub EnableUnCancel()
        Dim bOKtoEnable As Boolean
        If CurrWarrantRecord Is Nothing Then
            Me.tsbUncancelWarrant.ToolTipText = "No Warrant"
        ElseIf Me.CurrWarrantRecord.Value.Status <> "C" Then
            Me.tsbUncancelWarrant.ToolTipText = "Warrant status is not 'C - Canceled'"
        ElseIf UserSecurityManager.USERSEC_WARAPC.IsReadonly Then
            Me.tsbUncancelWarrant.ToolTipText = "You do not have permission to edit a warrant"
        ElseIf Not UserSecurityManager.USERSEC_WARAPC.CanUncancelWarrant Then
            Me.tsbUncancelWarrant.ToolTipText = "You do not have permission to uncancel a warrant"
        Else
            Me.tsbUncancelWarrant.ToolTipText = Replace(Me.tsmUncancelWarrant.Text, "&", "") & " [" & Me.tsmUncancelWarrant.ShortcutKeyDisplayString & "]"
            bOKtoEnable = True
        End If
        Me.tsmUncancelWarrant.Enabled = bOKtoEnable
        Me.tsbUncancelWarrant.Enabled = bOKtoEnable
    End Sub

    ''' <summary>
    ''' Every menu item and toolbar button is routed into one dispatcher; tsmShowStatus has no
    ''' toolbar counterpart.
    ''' </summary>
    Private Sub CentralMenuClickHandler(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles tsmPrintScreen.Click, _
            tsmGridOutput.Click, _
            tsmShowStatus.Click, _
            tsmUncancelWarrant.Click, _
            tsmExit.Click, tsmViewWarrantOnlineImage.Click, _
            tsbPrintScreen.Click, _
            tsbGridOutput.Click, _
            tsbUncancelWarrant.Click, _
            tsbExit.Click, tsbViewWarrantOnlineImage.Click

        HandleMenuItemClick(sender, e)
    End Sub

    ''' <summary>
    ''' Dispatch relies on substrings of the control name, so renaming a control changes which
    ''' action runs. The tsm and tsb twins reach the same branch, and a sender that is not a
    ''' ToolStripItem is ignored.
    ''' </summary>
    Private Sub HandleMenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender Is Nothing Then Exit Sub
        Dim menuItem As ToolStripItem = TryCast(sender, ToolStripItem)
        If menuItem IsNot Nothing Then
            Dim whatAmI As String = menuItem.Name

            If whatAmI.Contains("PrintScreen") Then
                PrintForm(Me)
            ElseIf whatAmI.Contains("GridOutput") Then
                Me.grdDetails.OutputGrid()
            ElseIf whatAmI.Contains("Status") Then
                TELTANORGlobal.ShowStatus("Client server activity")
            ElseIf whatAmI.Contains("UncancelWarrant") Then
                UncancelWarrant()
            ElseIf whatAmI.Contains("ViewWarrant") Then
                ViewWarrant()
            ElseIf whatAmI.Contains("Exit") Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub ViewWarrant()
        ' Online image viewing is controlled globally; when it is off the action does nothing.
        If EntryPoint.__CanViewWarrantOnlineImage = False Then
            Exit Sub
        End If
        If Me.CurrWarrantRecord Is Nothing = False Then
            Dim strDivCode As String = Me.CurrWarrantRecord.Value.DiNo
            Dim strVendorNo As String = Me.CurrWarrantRecord.Value.VeNo
            Dim strWarrantNo As String = Me.CurrWarrantRecord.Value.No
            Dim formNamePhysicalPath As String = ""
            ' Sends division, vendor and warrant numbers plus the form handle; whatever
            ' formNamePhysicalPath holds after the call is shown in the status strip.
            WarrantManager.ViewAPYWarrant(strDivCode, strVendorNo, strWarrantNo, Me.Handle, formNamePhysicalPath)
            DisplayStatus(formNamePhysicalPath)
        End If

    End Sub

    Private Sub UncancelWarrant()
        ' The status is checked again here because the action can be invoked through the shortcut
        ' path regardless of tooltip state.
        If Me.CurrWarrantRecord Is Nothing Then Exit Sub
        If Me.CurrWarrantRecord.Value.Status <> "C" Then
            MessageBox.Show("Warrant status is not 'C - Canceled'", "", MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft)
            Exit Sub
        End If
        ' Only an explicit No stops the operation; the warrant number comes from the text box
        ' filled by DisplayData.
        If MessageBox.Show("Are you sure you want to uncancel warrant #" & Me.txtWarrantNo.Text & "?", "Un-Cancel", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft) = Windows.Forms.DialogResult.No Then Exit Sub
        Dim parms As New UncancelWarrantParms()
        parms.LogonDist = CurrWarrantRecord.Value.DiNo
        ' The year sent is derived from the fiscal year of the warrant's paid date, not from
        ' CurrFY.
        parms.LogonYear = getFullYear(GetFiscalYear(CurrWarrantRecord.Value.DatePaid))
        parms.WarrantNo = CurrWarrantRecord.Value.No
        Dim ucwr As UncancelWarrantResponse = WarrantManager.UncancelWarrant(EntryPoint._MySocketProxy, parms)
        ' The response text is shown whatever the outcome, so a failure message reaches the status
        ' strip too.
        Dim msg As String = ucwr.ToString
        DisplayStatus(msg)

        If ucwr.IsOK Then
            ' On success the warrant is re-read by number, district and year so the form shows the
            ' new status. DisplayData runs ClearForm, which blanks the status, so the message is
            ' displayed again afterwards.
            Dim war2Get As WarrantRecord = EntryPoint._mainForm.CtrlWarrantUncancelSearch.GetOneWarrant(CurrWarrantRecord.Value.No, CurrWarrantRecord.Value.DiNo, CurrWarrantRecord.Value.YrNo)
            Me.CurrWarrantRecord = war2Get
            DisplayData()
            DisplayStatus(msg)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors each toolbar button's Enabled onto the menu item named "tsm" plus the rest of its
    ''' name, e.g. tsbExit to tsmExit. Every top-level item of msMain is searched.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles tsbPrintScreen.EnabledChanged, _
        tsbUncancelWarrant.EnabledChanged, _
        tsbGridOutput.EnabledChanged, _
        tsbExit.EnabledChanged
        If sender Is Nothing Then Exit Sub
        ' Only ToolStripButtons are wired to this handler, so the direct cast holds.
        Dim toolButton As ToolStripButton = CType(sender, ToolStripButton)
        Dim menuName As String = "tsm" & toolButton.Name.Substring(3)
        Dim foundMenuItem As ToolStripMenuItem = Nothing
        For u As Integer = 0 To Me.msMain.Items.Count - 1
            Try
                ' A top-level item that is not a ToolStripMenuItem throws on the cast and is
                ' skipped; a drop-down without that name returns Nothing, so nothing is set for
                ' it.
                foundMenuItem = CType(CType(Me.msMain.Items(u), ToolStripMenuItem).DropDownItems(menuName), System.Windows.Forms.ToolStripMenuItem)
            Catch ex As Exception
                Continue For
            End Try
            If foundMenuItem Is Nothing = False Then
                foundMenuItem.Enabled = toolButton.Enabled
            End If
        Next
    End Sub
#End Region

#Region " properties"
    Public ReadOnly Property SSManager() As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
        Get
            Return _SSManager
        End Get
    End Property

    Public Property CurrWarrantRecord() As WarrantRecord
        Get
            Return Me._currWarrantRecord
        End Get
        Set(ByVal Value As WarrantRecord)
            ' The field is stored before the image checks, which read it back through the
            ' property.
            Me._currWarrantRecord = Value
            ' With the feature off, both image items are hidden and the enabled checks are
            ' skipped.
            If EntryPoint.__CanViewWarrantOnlineImage = False Then
                Me.tsmViewWarrantOnlineImage.Visible = False
                Me.tsbViewWarrantOnlineImage.Visible = False
                Exit Property
            End If
            Dim desc As String = ""
            ' A missing record or an empty warrant number disables the image items without
            ' querying the server.
            If Me._currWarrantRecord Is Nothing OrElse Format(Me._currWarrantRecord.Value.No, "") = "" Then
                Me.tsmViewWarrantOnlineImage.Enabled = False
                Me.tsbViewWarrantOnlineImage.Enabled = Me.tsmViewWarrantOnlineImage.Enabled
            Else
                ' Both image items are enabled only when an online image exists for this division
                ' and warrant number.
                If DoesAPYWarrantOnlineImageExist(CurrWarrantRecord.Value.DiNo, CurrWarrantRecord.Value.No, desc) Then
                    Me.tsmViewWarrantOnlineImage.Enabled = True
                    Me.tsbViewWarrantOnlineImage.Enabled = True
                Else
                    Me.tsmViewWarrantOnlineImage.Enabled = False
                    Me.tsbViewWarrantOnlineImage.Enabled = False
                End If
            End If
        End Set
    End Property

    Public Property CurrAPYAccountsRecords() As APYAccountsRecords
        Get
            Return Me._currAPYAccountsRecords
        End Get
        Set(ByVal Value As APYAccountsRecords)
            Me._currAPYAccountsRecords = Value
        End Set
    End Property

    Public Property CurrCaller() As Object
        Get
            Return Me._currCaller
        End Get
        Set(ByVal Value As Object)
            Me._currCaller = Value
        End Set
    End Property

    Public Property CurrDist() As String
        Get
            Return _currDist
        End Get
        Set(ByVal value As String)
            _currDist = value
        End Set
    End Property

    Public Property CurrFY() As String
        Get
            Return _currFY
        End Get
        Set(ByVal value As String)
            _currFY = value
        End Set
    End Property

    Public Property CurrGLDSYSDISTObject() As GLDSYSDistrict
        Get
            Return Me._currGLDSYSDistObject
        End Get
        Private Set(ByVal Value As GLDSYSDistrict)
            Me._currGLDSYSDistObject = Value
        End Set
    End Property

    Public Property CurrDWarrantAddressRecord() As D_WARRANT_ADDRRecord
        Get
            Return Me._currDWarrantAddressRecord
        End Get
        Set(ByVal Value As D_WARRANT_ADDRRecord)
            Me._currDWarrantAddressRecord = Value
        End Set
    End Property

    Public Property CurrCallingForm() As Form
        Get
            Return Me._currCallingForm
        End Get
        Private Set(ByVal Value As Form)
            Me._currCallingForm = Value
        End Set
    End Property
#End Region

#Region " IDataForm implementation"
#Region " IDataForm events"
    'IDataForm events
    Public Event DataFormClosed(ByVal obj As IDataForm) Implements IDataForm.DataFormClosed
    Public Event DataFormClosing(ByVal obj As IDataForm) Implements IDataForm.DataFormClosing
    Public Event DataFormShown(ByVal obj As IDataForm) Implements IDataForm.DataFormShown
    Public Event DataObjectChanged(ByVal obj As IDataForm, ByVal theData As Object) Implements IDataForm.DataObjectChanged
#End Region

#Region " IDataForm procedures"
    'IDataForm procedures
    Public Sub ClearDirtyFlag() Implements IDataForm.ClearDirtyFlag
        Me.IsDirty = False
    End Sub

    ''' <summary>
    ''' DisplayData calls this before refilling, so every field, grid row and the status message
    ''' start empty for each display.
    ''' </summary>
    Public Sub ClearForm() Implements IDataForm.ClearForm
        Me.txtAmount.Clear()
        Me.txtDate.Clear()
        Me.txtDistrict.Clear()
        Me.txtName.Clear()
        Me.txtStatus.Clear()
        Me.txtVendorNo.Clear()
        Me.txtWarrantNo.Clear()
        Me.txtAddress.Clear()
        Me.txtFY.Clear()
        Me.txtActionDate.Clear()
        Me.txtActionDesc.Clear()

        Me.grdDetails.ClearGrid()
        DisplayStatus(Nothing)
    End Sub

    Public Sub CloseForm() Implements IDataForm.CloseForm
        Me.Close()
    End Sub

    Public Sub CloseForm(ByVal caller As Object) Implements IDataForm.CloseForm
        CloseForm()
    End Sub

    Public ReadOnly Property CurrDataObject() As Object Implements IDataForm.CurrDataObject
        Get
            ' The hosting contract sees the warrant record as this form's data object.
            Return Me.CurrWarrantRecord
        End Get
    End Property

    Public Function DeleteData() As Boolean Implements IDataForm.DeleteData
    End Function

    Public Function DeleteData(ByVal data As Object) As Boolean Implements IDataForm.DeleteData
    End Function

    ''' <summary>
    ''' Clears the form and recomputes the mode first. When a warrant is set, it shows a wait dialog
    ''' while three server lookups run: district, address and accounts. It then fills the header
    ''' fields and builds one grid row per account line.
    ''' </summary>
    Public Sub DisplayData() Implements IDataForm.DisplayData
        ClearForm()
        Me.lblAuditInfo.Text = ""
        SetApplicableMode()
        If CurrWarrantRecord Is Nothing = False Then
            frmWait.WaitMessage = "Retrieving district information..."
            Try
                ' Showing the wait dialog is best effort; failure does not stop the display.
                If frmWait.Visible = False Then frmWait.Show()
            Catch ex As Exception

            End Try
            ' The district code is turned into a fixed three-character form padded with '0' and
            ' paired with the expanded fiscal year for the lookup.
            CurrGLDSYSDISTObject = GetGLDSYSDistrictObject(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(CurrDist, 3, "0"c, False), getFullYear(CurrFY))

            frmWait.WaitMessage = "Retrieving warrant address information..."
            Dim parms As New D_WARRANT_ADDRESSSearchParms(Me.CurrDist, Me.CurrFY, Me.CurrWarrantRecord.Value.No)
            Me.CurrDWarrantAddressRecord = GetD_WARRANT_ADDR(EntryPoint._MySocketProxy, parms)

            frmWait.WaitMessage = "Retrieving APY accounts information..."
            Dim APYParms As New APYAccountsSearchParms(Me.CurrDist, Me.CurrFY, Me.CurrWarrantRecord.Value.No)
            Me.CurrAPYAccountsRecords = GetAPYAccounts(EntryPoint._MySocketProxy, APYParms)
            DisplayAuditInfo()
            Me.txtWarrantNo.Text = CurrWarrantRecord.Value.No

            ' The vendor field reads "VeNo/VeAddrNo", e.g. "12345/02"; with no address record it
            ' falls back to "12345/00".
            Dim padded As String = CurrWarrantRecord.Value.VeNo
            If CurrDWarrantAddressRecord Is Nothing = False Then
                padded = padded & "/" & CurrDWarrantAddressRecord.Value.VeAddrNo
            Else
                padded = padded & "/00"
            End If
            Me.txtVendorNo.Text = padded
            Me.txtName.Text = Trim(CurrWarrantRecord.Value.Name)
            Me.txtAddress.Text = getVendorAddressFromDwarrantAddress()

            ' The district field reads "DiNo-Name", or "DiNo-<Name not available>" when the
            ' district lookup returned Nothing.
            padded = CurrWarrantRecord.Value.DiNo

            If CurrGLDSYSDISTObject Is Nothing = False Then
                padded = padded & "-" & Trim(CurrGLDSYSDISTObject.Value.Name)
            Else
                padded = padded & "-" & "<Name not available>"
            End If
            Me.txtDistrict.Text = padded
            Me.txtFY.Text = getFullYear(CurrFY)
            Me.txtDate.Text = GetDateInStandardTELTANORFomat(CurrWarrantRecord.Value.DatePaid)
            Me.txtActionDate.Text = GetDateInStandardTELTANORFomat(CurrWarrantRecord.Value.DateStamp)
            Me.txtStatus.Text = ucWarrantSearch.GetStatusDescFromCode(CurrWarrantRecord.Value.Status)
            Me.txtActionDesc.Text = Trim(CurrWarrantRecord.Value.Desc)

            ' Formatted with the pattern #,##0.00 and a leading dollar sign, e.g. 1234.5 becomes
            ' "$1,234.50".
            Me.txtAmount.Text = "$" & FormatNumericString(CurrWarrantRecord.Value.Amount, "#,##0.00")
            Me.Text = "Cancel APY Warrants (Warrant #" & Me.txtWarrantNo.Text & ")"
            Try
                frmWait.Close()
            Catch ex As Exception

            End Try

            ' Wrapped because CurrGLDSYSDISTObject can be Nothing; the header then keeps its
            ' previous text.
            Try
                Me.grdDetails.Columns(2).HeaderText = CurrGLDSYSDISTObject.Value.AcctTitle
            Catch ex As Exception

            End Try
            ' Rows are added only when the accounts result, its array and at least one entry are
            ' all present.
            If Not CurrAPYAccountsRecords Is Nothing AndAlso Not CurrAPYAccountsRecords.APYAccounts Is Nothing AndAlso CurrAPYAccountsRecords.APYAccounts.Length >= 1 Then
                ' acctDummy takes the district's account layout so that assigning ClipText yields
                ' the formatted account text copied into column 2.
                If CurrGLDSYSDISTObject IsNot Nothing Then SetUpAccountClass(acctDummy, CurrGLDSYSDISTObject.Value, True)
                Me.acctDummy.AllowLookUp = False
                ' rowIndex counts from 0 in step with AddRow, relying on ClearForm having emptied
                ' the grid first.
                Dim rowIndex As Integer = 0
                For Each record As APYAccountsRecord In CurrAPYAccountsRecords.APYAccounts
                    Me.grdDetails.AddRow()
                    padded = record.Value.RefType & Space(1) & record.Value.RefNo
                    Me.grdDetails.SetCellValue(0, rowIndex, record.Value.RefType)    'ref type
                    Me.grdDetails.SetCellValue(1, rowIndex, record.Value.RefNo)    'ref no
                    With Me.acctDummy
                        .ClipText = record.Value.Acctclass
                        Me.grdDetails.SetCellValue(2, rowIndex, .Text)
                    End With

                    padded = "$" & FormatNumericString(record.Value.Amount, "#,##0.00")
                    Me.grdDetails.SetCellValue(3, rowIndex, padded)    'amount
                    Me.grdDetails.SetCellValue(4, rowIndex, record.Value.InvNo)    'invoice no
                    Me.grdDetails.SetCellValue(5, rowIndex, GetDateInStandardTELTANORFomat(record.Value.DatePaid))   'inv date
                    Me.grdDetails.SetCellValue(6, rowIndex, record.Value.LiabFlag)    'liab flag
                    Me.grdDetails.SetCellValue(7, rowIndex, record.Value.UtFlag)    'ut flag
                    Me.grdDetails.SetCellValue(8, rowIndex, record.Value.Aa1099Flag)    '1099 flag

                    rowIndex += 1
                Next

            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns Nothing without an address record. Non-blank address lines each end with a line
    ''' break, then comes "City, State Zip", e.g. "Salem, OR 97301".
    ''' </summary>
    Private Function getVendorAddressFromDwarrantAddress() As String
        Dim sb As New StringBuilder
        With sb
            If Me.CurrDWarrantAddressRecord Is Nothing Then Return Nothing
            If String.IsNullOrEmpty(Trim(Me.CurrDWarrantAddressRecord.Value.VeAddr1)) = False Then .AppendLine(Me.CurrDWarrantAddressRecord.Value.VeAddr1.Trim)
            If String.IsNullOrEmpty(Trim(Me.CurrDWarrantAddressRecord.Value.VeAddr2)) = False Then .AppendLine(Me.CurrDWarrantAddressRecord.Value.VeAddr2.Trim)
            If String.IsNullOrEmpty(Trim(Me.CurrDWarrantAddressRecord.Value.VeAddr3)) = False Then .AppendLine(Me.CurrDWarrantAddressRecord.Value.VeAddr3.Trim)
            If String.IsNullOrEmpty(Trim(Me.CurrDWarrantAddressRecord.Value.VeCity)) = False Then .Append(Me.CurrDWarrantAddressRecord.Value.VeCity.Trim) : .Append(", ")
            If String.IsNullOrEmpty(Trim(Me.CurrDWarrantAddressRecord.Value.VeState)) = False Then
                .Append(Me.CurrDWarrantAddressRecord.Value.VeState.Trim) : .Append(" ")
            Else
                Try
                    .Remove(.Length - 2, 2)
                    .Append(" ")
                Catch ex As Exception

                End Try
            End If
            If String.IsNullOrEmpty(Trim(Me.CurrDWarrantAddressRecord.Value.VeZip)) = False Then .Append(Me.CurrDWarrantAddressRecord.Value.VeZip.Trim)
        End With
        Return sb.ToString
    End Function

    ''' <summary>
    ''' The data argument is ignored; the form always displays CurrWarrantRecord.
    ''' </summary>
    Public Sub DisplayData(ByVal data As Object) Implements IDataForm.DisplayData
        DisplayData()
    End Sub

    Public Sub DisplayData(ByVal data As Object, ByVal mode As TELTANOREnumerations.DATA_FORM_MODE) Implements IDataForm.DisplayData
        ' DisplayData runs SetApplicableMode, so the mode passed in here is replaced by the one
        ' the security and status checks give.
        Me.Mode = mode
        DisplayData()
    End Sub

    Public Sub DisplayStatus(ByVal msg As String) Implements IDataForm.DisplayStatus
        ' Status messages before the status strip manager exists are dropped.
        If Me._SSManager Is Nothing = False Then
            Me.SSManager.setStatusMessage(msg)
        End If
    End Sub

    Public Sub GetData() Implements IDataForm.GetData
    End Sub

    Public Sub GetData(ByVal parms As Object) Implements IDataForm.GetData
    End Sub

    Public Property HatchColor() As System.Drawing.Color Implements IDataForm.HatchColor
        Get
        End Get
        Set(ByVal Value As System.Drawing.Color)
        End Set
    End Property

    Public ReadOnly Property ID() As String Implements IDataForm.ID
        Get
            ' The ID is the warrant number; it reads through CurrWarrantRecord.
            Return Me.CurrWarrantRecord.Value.No
        End Get
    End Property

    Public Property IsDirty() As Boolean Implements IDataForm.IsDirty
        Get
            Return Me._isDirty
        End Get
        Set(ByVal Value As Boolean)
            Me._isDirty = Value
        End Set
    End Property

    Public Property Mode() As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE Implements IDataForm.Mode
        Get
            Return Me._mode
        End Get
        Set(ByVal Value As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
            ' Every assignment is pushed to SetFormMode so the status panel and uncancel button
            ' follow the new mode.
            Me._mode = Value
            Me.SetFormMode(Value)
        End Set
    End Property

    Public Function SaveData() As Boolean Implements IDataForm.SaveData
    End Function

    Public Function SaveData(ByVal data As Object) As Boolean Implements IDataForm.SaveData
    End Function

    Public Sub SetDirtyFlag() Implements IDataForm.SetDirtyFlag
        Me.IsDirty = True
    End Sub

    Public Sub SetFormMode() Implements IDataForm.SetFormMode
        SetFormMode(Me.Mode)
    End Sub

    Public Sub SetFormMode(ByVal theMode As TELTANOREnumerations.DATA_FORM_MODE) Implements IDataForm.SetFormMode
        If Me._SSManager Is Nothing = False Then
            ' The panel shows the enum name without "Mode", e.g. EditMode becomes "Edit".
            Me.SSManager.DataAccessModePanel.Text = Replace(theMode.ToString, "Mode", "")
        End If
        ' The button is enabled whenever the mode's underlying value is nonzero; SetApplicableMode
        ' later lets EnableUnCancel decide.
        Me.tsbUncancelWarrant.Enabled = CBool(theMode)

    End Sub

    Public Sub ShowForm(ByVal caller As Object) Implements IDataForm.ShowForm
        ' A Form caller becomes the owner of the modal dialog and is kept as CurrCallingForm; any
        ' other caller gets an unowned dialog.
        Dim frm As Form = TryCast(caller, Form)
        If frm Is Nothing = False Then
            Me.CurrCallingForm = frm
            ShowDialog(frm)
        Else
            Me.CurrCallingForm = Nothing
            ShowDialog()

        End If
    End Sub

    ''' <summary>
    ''' Unlike the single-argument overload, this one shows the form modelessly and records the
    ''' caller and mode first.
    ''' </summary>
    Public Sub ShowForm(ByVal caller As Object, ByVal mode As TELTANOREnumerations.DATA_FORM_MODE) Implements IDataForm.ShowForm
        Me.CurrCaller = caller
        Me.Mode = mode
        Me.Show()
    End Sub

    Public Function ValidateData() As Boolean Implements IDataForm.ValidateData
    End Function

    Public Function ValidateData(ByVal data As Object) As Boolean Implements IDataForm.ValidateData
    End Function
#End Region
#End Region

#Region " control event handlers"

    Private Sub pnlLower_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlLower.Resize
        ' Repaints the grid after the lower panel changes size.
        Me.grdDetails.Invalidate()
    End Sub

    Private Sub frmWARUCA_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        ' Repaints the grid once the user finishes resizing the form.
        Me.grdDetails.Invalidate()
    End Sub

#End Region

#Region " supplemental routines"
    ''' <summary>
    ''' Status "O" shows "no audit information". Any other status shows "By: &lt;id&gt; &lt;date&gt;
    ''' &lt;time&gt;", with the time rendered as HH:mm:ss. The label is assigned only at the end, so
    ''' an exception while building leaves it empty.
    ''' </summary>
    Private Sub DisplayAuditInfo()
        Me.lblAuditInfo.Text = ""
        If CurrWarrantRecord Is Nothing Then Exit Sub
        Try
            With CurrWarrantRecord.Value
                Select Case .Status
                    Case "O"
                        Me.lblAuditInfo.Text = "no audit information"
                        Exit Sub
                End Select
                Dim sb As New StringBuilder(30)
                sb.Append("By: ")
                sb.Append(Trim(.AuditId))
                sb.Append(" ")
                sb.Append(GetDateInStandardTELTANORFomat(.AuditDate))
                sb.Append(" ")
                sb.Append(HPTimetoStrMulti(.AuditTime, "HH:mm:ss"))
                Me.lblAuditInfo.Text = sb.ToString
            End With
        Catch ex As Exception

        End Try

    End Sub
#End Region

End Class
