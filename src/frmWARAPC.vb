#Region "Option Statements"
Option Explicit On
Option Strict On
Option Infer Off
#End Region

Imports System.Text
Imports NorvaTor.EntryPoint
Imports NorvaTor.modGlobal
Imports TELTANORSystem
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.GLDSYS

Partial Public Class frmWARAPC
    Implements IDataForm
    
#Region "Declarations"

    Public Event DataFormClosed As IDataForm.DataFormClosedEventHandler Implements IDataForm.DataFormClosed
    Public Event DataFormClosing As IDataForm.DataFormClosingEventHandler Implements IDataForm.DataFormClosing
    Public Event DataFormShown As IDataForm.DataFormShownEventHandler Implements IDataForm.DataFormShown
    Public Event DataObjectChanged As IDataForm.DataObjectChangedEventHandler Implements IDataForm.DataObjectChanged
    Private _currWarrantRecord As WarrantManager.WarrantRecord
    Private _currAPYAccountsRecords As WarrantManager.APYAccountsRecords
    Private _currDWarrantAddressRecord As WarrantManager.D_WARRANT_ADDRRecord
    Private _currGLDSYSDistObject As GlobalServerCalls.GLDSYSDistrict
    Private _SSManager As TELTANORStatusStripManager
    Private _isDirty As Boolean
    Private _mode As TELTANOREnumerations.DATA_FORM_MODE = TELTANOREnumerations.DATA_FORM_MODE.Browse

    Private _currCaller As Object
    Private _currCallingForm As Form
    Private _currDist As String
    Private _currFY As String
    Private _MyLinkNode As LinkNode

#End Region

    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property

#Region "Constructors"
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        MyLinkNode = _mainForm.SelectedNode
        PeformStartupChores()
    End Sub

    Public Sub New(caller As Object, dist As String, fy As String, warrantRec As WarrantManager.WarrantRecord)

        ' Me.New runs InitializeComponent and the startup chores first. The record is assigned
        ' last because its setter changes the view-image toolbar items.
        Me.New()

        ' Add any initialization after the InitializeComponent() call.
        CurrCaller = caller
        CurrDist = dist
        CurrFY = fy
        ' Assigning the record checks whether an online image exists and enables the view items to
        ' match.
        CurrWarrantRecord = warrantRec

        ' Lookup stays off because the account control is only used to format account classes for
        ' display.
        acctDummy.AllowLookUp = False

    End Sub
#End Region

#Region "Form Processing"

    ''' <summary>
    ''' Handles the Form's Closing Event.
    ''' </summary>
    ''' <param name="sender">The sender object.</param>
    ''' <param name="e">The <c>FormClosingEventArgs</c> instance containing the event data.</param>
    Private Sub frmWARAPC_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Saves the grid column widths and the form's location and size, which SetupFormLocSize
        ' restores on the next load.
        SaveColumnWidthsLocSize(Me, grdDetails, __frmWARAPCColWidths, __frmWARAPCLocSize, Nothing, Nothing)

    End Sub

    Private Sub frmWARAPC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A failure to restore the layout or headers is ignored so that the form still opens.
        Try
            SetupFormLocSize(Me, __frmWARAPCLocSize, False)
            SetupGridColumnHeaders(grdDetails)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmWARAPC_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' Runs on every repaint, so the caption picks up the warrant number once DisplayData fills
        ' txtWarrantNo. The link node's name replaces the default title when a node is set.
        Dim Caption As String = "Accounts Payable Warrant Cancel (WARAPC)" & " (Warrant #" & txtWarrantNo.Text & ")"

        If Not MyLinkNode Is Nothing Then
            Caption = MyLinkNode.Name & " (Warrant #" & txtWarrantNo.Text & ")"
        End If

        CoreRoutines.SetupFormCaption(Me, Caption, GetDistrictString(), "TELTANOR/OASIS")
    End Sub

    ''' <summary>
    ''' Sets the data form mode appropriate for the current warrant.
    ''' </summary>
    Private Sub SetApplicableMode()

        ' Read-only users always get Browse, before any record or link-node check.
        If USERSEC_WARAPC.IsReadonly Then
            Mode = TELTANOREnumerations.DATA_FORM_MODE.Browse
            Exit Sub

        ElseIf (CurrWarrantRecord Is Nothing) OrElse (MyLinkNode.SecurityFlag <> "W") Then
            Mode = TELTANOREnumerations.DATA_FORM_MODE.Browse

        Else

            ' O and S statuses can be edited. V can be edited only with a non-zero DatePaid. Any
            ' other status, C included, leaves the form in Browse.
            If "OS".Contains(CurrWarrantRecord.Value.Status) Then
                Mode = TELTANOREnumerations.DATA_FORM_MODE.Edit

            ElseIf "V".Contains(CurrWarrantRecord.Value.Status) AndAlso Not isZeroDate(CurrWarrantRecord.Value.DatePaid) Then
                Mode = TELTANOREnumerations.DATA_FORM_MODE.Edit

            Else
                Mode = TELTANOREnumerations.DATA_FORM_MODE.Browse
            End If

            If Mode <> TELTANOREnumerations.DATA_FORM_MODE.Browse Then
                If Not USERSEC_WARAPC.CanChangeFY Then
                    ' Without CanChangeFY, the fiscal year taken from DatePaid must equal the
                    ' logon year.
                    If GetFiscalYear(CurrWarrantRecord.Value.DatePaid) <> UserYear Then
                        Mode = TELTANOREnumerations.DATA_FORM_MODE.Browse
                    End If
                Else
                    ' With CanChangeFY, earlier fiscal years stay editable and only later ones are
                    ' blocked. For example, a logon year of 2024 keeps a warrant paid in FY 2023
                    ' editable but not one paid in FY 2025. Both sides go through getFullYear so
                    ' they compare in the same form.
                    If USERSEC_WARAPC.CanChangeFY AndAlso getFullYear(GetFiscalYear(CurrWarrantRecord.Value.DatePaid)) > _
                                                   getFullYear(UserYear) Then
                        Mode = TELTANOREnumerations.DATA_FORM_MODE.Browse
                    End If
                End If
            End If
        End If

        ' Must run after the Mode assignments above. Setting Mode already enables tsbCancelWarrant
        ' for any mode other than Browse, and this call overrides that with the record and
        ' fiscal-year checks.
        EnableCancel()

    End Sub

    Public ReadOnly Property SSManager() As TELTANORStatusStripManager
        Get
            Return _SSManager
        End Get
    End Property

    ''' <summary>
    ''' Things I do all the time at startup: assign status strips, set datepickers
    ''' </summary>
    Private Sub PeformStartupChores()
        SetupToolbarAndMenus()

        ' DisplayStatus and SetFormMode both skip the status strip while this manager is Nothing.
        _SSManager = New TELTANORStatusStripManager(CType(Me, Form))
        ChangeDatePickerStyle(CType(Me, Form), TELTANOREnumerations.TELTANORDatePickerStyle.TextBoxStyle)

        _SSManager.SetUpStatusStrips(True, _
                                     True, _
                                     True, _
                                     False, _
                                     True, _
                                     False, _
                                     True, _
                                     True, _
                                     True, _
                                     TELTANOREnumerations.TELTANORStatusStripMode.DataFormMode, _
                                     TELTANOREnumerations.DATA_FORM_MODE.Edit)

        ClearDatesOnForm(CType(Me, Form))

        ' Amount column
        grdDetails.Columns(3).HeaderCell.Style.Padding = _
            CType(New PaddingConverter().ConvertFromString("0,0,0,0"), Padding)
        ' The Amount header is right-aligned with no padding so it lines up with its right-aligned
        ' cells.
        grdDetails.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

        ' Without the W security flag on the link node, the form starts in Browse.
        If MyLinkNode.SecurityFlag <> "W" Then
            Mode = TELTANOREnumerations.DATA_FORM_MODE.Browse
        End If

        ' Hidden at startup. From then on the CurrWarrantRecord setter changes only Enabled when
        ' viewing is allowed, and it hides the items otherwise.
        tsbViewWarrantOnlineImage.Visible = False
        tsmViewWarrantOnlineImage.Visible = False

    End Sub

    ''' <summary>
    ''' Set up the toolbar and menus.
    ''' </summary>
    Private Sub SetupToolbarAndMenus()

        tsmExit.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        tsbExit.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap

        tsbCancelWarrant.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap
        tsbCancelWarrant.ToolTipText = "Cancel Warrant [Ctrl+F8]"
        tsmCancelWarrant.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap

        tsbUncancelWarrant.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoUNDELETE24").ToBitmap
        tsbUncancelWarrant.ToolTipText = "Uncancel Warrant [Ctrl+Shift+F8]"
        tsmUncancelWarrant.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoUNDELETE24").ToBitmap


        tsbPrintScreen.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsbPrintScreen.ToolTipText = "Print screen [F11]"
        tsmPrintScreen.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

        tsmGridOutput.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap
        tsbGridOutput.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap

        tsmViewWarrantOnlineImage.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDOC24").ToBitmap
        tsbViewWarrantOnlineImage.Image = tsmViewWarrantOnlineImage.Image
        ' For example, "View Warrant Online Image [Ctrl+W]".
        tsbViewWarrantOnlineImage.ToolTipText = tsmViewWarrantOnlineImage.Text & " [" & _
                                                tsmViewWarrantOnlineImage.ShortcutKeyDisplayString & "]"

    End Sub

    Private Sub EnableCancel()

        If CurrWarrantRecord Is Nothing Then
            tsbCancelWarrant.Enabled = False
            Exit Sub
        End If

        If (Mode = TELTANOREnumerations.DATA_FORM_MODE.Browse) Then
            tsbCancelWarrant.Enabled = False
            Exit Sub
        End If

        ' CanChangeFY skips the fiscal-year test here, because SetApplicableMode has already sent
        ' later years to Browse.
        If USERSEC_WARAPC.CanChangeFY Then
            tsbCancelWarrant.Enabled = True
            Exit Sub
        End If

        ' Without CanChangeFY, the fiscal year of DatePaid must equal the logon year.
        If GetFiscalYear(CurrWarrantRecord.Value.DatePaid) = UserYear Then
            tsbCancelWarrant.Enabled = True
        Else
            tsbCancelWarrant.Enabled = False
        End If

    End Sub

    Private Sub CentralMenuClickHandler(sender As Object, e As System.EventArgs) _
        Handles tsmExit.Click, tsbExit.Click, _
                tsmPrintScreen.Click, tsbPrintScreen.Click, _
                tsmCancelWarrant.Click, tsbCancelWarrant.Click, _
                tsmUncancelWarrant.Click, tsbUncancelWarrant.Click, _
                tsmShowStatus.Click, _
                tsmGridOutput.Click, tsbGridOutput.Click, _
                tsmViewWarrantOnlineImage.Click, tsbViewWarrantOnlineImage.Click

        ' A click or shortcut that arrives while the wait cursor is up is ignored, so actions do
        ' not re-enter. Exceptions from actions are shown in a message box, and the cursor is reset
        ' in every case.
        If Me.Cursor = Cursors.WaitCursor Then
            Exit Sub
        End If
        Try
            Me.Cursor = Cursors.WaitCursor
            HandleMenuItemClick(sender, e)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub HandleMenuItemClick(sender As Object, e As System.EventArgs)

        If sender Is Nothing Then Exit Sub

        Dim theMenuItem As ToolStripItem = TryCast(sender, ToolStripItem)

        If theMenuItem IsNot Nothing Then

            Dim theName As String = theMenuItem.Name

            ' Each menu item and its toolbar button share the same name after their prefix, so one
            ' branch serves both. The first matching branch wins, so a longer name must come
            ' before any shorter name it contains.
            If theName.Contains("PrintScreen") Then
                PrintForm(CType(Me, Form))

            ElseIf theName.Contains("GridOutput") Then
                grdDetails.OutputGrid()
            ElseIf theName.Contains("Status") Then
                TELTANORGlobal.ShowStatus("Client server activity")

            ElseIf theName.Contains("CancelWarrant") Then
                CancelWarrant()

            ElseIf theName.Contains("UncancelWarrant") Then
                UncancelWarrant()

            ElseIf theName.Contains("ViewWarrant") Then
                ViewWarrant()

            ElseIf theName.Contains("Exit") Then
                Me.Close()

            End If

        End If

    End Sub

    Private Sub ViewWarrant()

        If Not __CanViewWarrantOnlineImage Then Exit Sub
        If CurrWarrantRecord Is Nothing Then Exit Sub

        Dim theMessage As String = ""

        ' Handle is passed as the owner window, and any message returned is shown in the status
        ' strip.
        WarrantManager.ViewAPYWarrant(CurrWarrantRecord.Value.DiNo, _
                                              CurrWarrantRecord.Value.VeNo, _
                                              CurrWarrantRecord.Value.No, _
                                              Handle, theMessage)

        DisplayStatus(theMessage)

    End Sub

    Private Sub CancelWarrant()

        If CurrWarrantRecord Is Nothing Then Exit Sub

        Dim cancelWarrantParms As New WarrantManager.CancelWarrantParms
        Dim theResponse As WarrantManager.CancelWarrantResponse
        Dim theMessage As String

        With cancelWarrantParms
            .LogonDist = UserDiNo
            .LogonYear = getFullYear(UserYear)
            .FY = CurrFY
            .WarrantDate = CurrWarrantRecord.Value.DatePaid

            Dim caption As String
            caption = MyLinkNode.Name & " - " & txtWarrantNo.Text
            frmCancelWarrantInfo.GetCancelWarrantParms(cancelWarrantParms, caption)

            ' A zero cancel date means the dialog gave no cancellation; nothing is sent to the
            ' server.
            If isZeroDate(.CancelDate) Then
                Exit Sub
            End If

            ' Set after the dialog returns, so the request always carries this form's district and
            ' this warrant's number.
            .Dist = CurrDist
            .WarrantNo = CurrWarrantRecord.Value.No
            .CashTransferFlag = False
        End With

        theResponse = WarrantManager.CancelWarrant(_MySocketProxy, cancelWarrantParms)
        theMessage = theResponse.ToString
        DisplayStatus(theMessage)

        If theResponse.IsOK Then

            ' The local record is updated instead of re-read: status C, the cancel date into
            ' DateStamp and the reason into Desc. The edited WARRANT is written back through Value
            ' so that DisplayData and the search row's Tag see the change.
            Dim theWarrant As WARRANT = CurrWarrantRecord.Value
            theWarrant.DateStamp = cancelWarrantParms.CancelDate
            theWarrant.Desc = cancelWarrantParms.CancelDesc
            theWarrant.Status = "C"
            CurrWarrantRecord.Value = theWarrant


            Dim currSearchRow As Integer
            ' Assumes the main search grid's current row is the row this warrant was opened from.
            ' A negative row index skips the grid update.
            currSearchRow = _mainForm.CtrlWarrantSearch.grdSearchResults.GetCurrentRow()

            If currSearchRow >= 0 Then
                With _mainForm.CtrlWarrantSearch.grdSearchResults
                    .Rows(currSearchRow).Tag = CurrWarrantRecord
                    ' Columns are found by name, so the search grid must keep colStatus,
                    ' colCancelDate and colDescription.
                    Dim statusColIndex As Integer = .Columns("colStatus").Index
                    Dim cancelDateColIndex As Integer = .Columns("colCancelDate").Index
                    Dim descColIndex As Integer = .Columns("colDescription").Index
                    .SetCellValue(statusColIndex, currSearchRow, "C")
                    .SetCellValue(cancelDateColIndex, currSearchRow, GetDateInStandardTELTANORFomat(cancelWarrantParms.CancelDate))
                    .SetCellValue(descColIndex, currSearchRow, cancelWarrantParms.CancelDesc)
                End With
            End If
            DisplayData()
            ' Shown again because DisplayData begins with ClearForm, which clears the status strip
            ' and would otherwise wipe the server's reply.
            DisplayStatus(theMessage)
        End If

    End Sub

    Private Sub UncancelWarrant()

        If CurrWarrantRecord Is Nothing Then Exit Sub
        ' These checks, in this order, mirror the uncancel tooltip rules in DisplayData; keep both
        ' lists in step.
        If CurrWarrantRecord.Value.Status <> "C" Then
            MessageBox.Show("Warrant status is not 'C - Canceled'")
            Exit Sub
        End If

        If USERSEC_WARAPC.IsReadonly Then
            MessageBox.Show("You do not have permission to edit a warrant")
            Exit Sub
        End If

        If Not USERSEC_WARAPC.CanUncancelWarrant Then
            MessageBox.Show("You do not have permission to uncancel a warrant")
            Exit Sub
        End If

        If CurrWarrantRecord.Value.DiNo <> UserDiNo Then
            MessageBox.Show("Warrant to be Uncanceled must be in the logon District'")
            Exit Sub
        End If

        If CurrWarrantRecord.Value.YrNo <> UserYear Then
            MessageBox.Show("Warrant to be Uncanceled must be in the logon year'")
            Exit Sub
        End If

        If MessageBox.Show("Are you sure you want to uncancel warrant #" & txtWarrantNo.Text & "?", "Un-Cancel",
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim uncancelWarrantParms As New WarrantManager.UncancelWarrantParms
        Dim theResponse As WarrantManager.UncancelWarrantResponse
        Dim theMessage As String

        With uncancelWarrantParms
            .LogonDist = UserDiNo
            ' The server receives the logon year through getFullYear, while the check above
            ' compares YrNo with UserYear as it stands.
            .LogonYear = getFullYear(UserYear)
            .WarrantNo = CurrWarrantRecord.Value.No
        End With

        theResponse = WarrantManager.UncancelWarrant(_MySocketProxy, uncancelWarrantParms)
        theMessage = theResponse.ToString

        DisplayStatus(theMessage)

        If theResponse.IsOK Then

            Dim theWarrant As WARRANT = CurrWarrantRecord.Value
            ' Reverses the cancellation locally: no DateStamp, status O, and "not available" as
            ' the reason, which is also what the search row shows.
            theWarrant.DateStamp = Nothing
            theWarrant.Desc = "not available"
            theWarrant.Status = "O"
            CurrWarrantRecord.Value = theWarrant

            Dim currSearchRow As Integer
            currSearchRow = _mainForm.CtrlWarrantSearch.grdSearchResults.GetCurrentRow()

            If currSearchRow >= 0 Then
                With _mainForm.CtrlWarrantSearch.grdSearchResults
                    .Rows(currSearchRow).Tag = CurrWarrantRecord
                    Dim statusColIndex As Integer = .Columns("colStatus").Index
                    Dim cancelDateColIndex As Integer = .Columns("colCancelDate").Index
                    Dim descColIndex As Integer = .Columns("colDescription").Index
                    .SetCellValue(statusColIndex, currSearchRow, "O")
                    .ChangeARowsBackColor(currSearchRow, Color.LightPink)
                    .SetCellValue(cancelDateColIndex, currSearchRow, "")
                    .SetCellValue(descColIndex, currSearchRow, theWarrant.Desc)
                End With
            End If

            DisplayData()

            ' Shown again because DisplayData clears the status strip through ClearForm.
            DisplayStatus(theMessage)
        End If

    End Sub

    ''' <summary>
    ''' Keeps each menu item's Enabled in step with its toolbar button, so other code only has to
    ''' set the button. Only the buttons listed in Handles are mirrored.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(sender As Object, e As EventArgs) _
        Handles tsbExit.EnabledChanged, _
                tsbPrintScreen.EnabledChanged, _
                tsbCancelWarrant.EnabledChanged, tsbUncancelWarrant.EnabledChanged, _
                tsbGridOutput.EnabledChanged

        If sender Is Nothing Then Exit Sub

        Dim theToolButton As ToolStripButton = CType(sender, ToolStripButton)

        ' cross camel case naming assumed for toolstrip and toolstripmenuitem names

        Dim theMenuItemName As String
        ' Relies on each toolbar button and its menu item sharing the name after the three-letter
        ' prefix, e.g. tsbCancelWarrant drives tsmCancelWarrant. A top-level item that is not a
        ' ToolStripMenuItem throws and is skipped. A name not found in a drop-down gives Nothing
        ' and is skipped.
        theMenuItemName = "tsm" & theToolButton.Name.Substring(3)

        Dim theMenuItem As ToolStripMenuItem
        theMenuItem = Nothing

        For counter As Integer = 0 To msMain.Items.Count - 1

            Try
                theMenuItem = CType(CType(msMain.Items(counter), ToolStripMenuItem).DropDownItems(theMenuItemName), ToolStripMenuItem)

            Catch ex As Exception
                Continue For
            End Try

            If theMenuItem Is Nothing Then Continue For

            theMenuItem.Enabled = theToolButton.Enabled

        Next

    End Sub

    ''' <summary>
    ''' I am the backing for the current warrant record.
    ''' </summary>
    ''' <value>Sets the warrant record to display and enables the online image options accordingly.</value>
    ''' <returns>Me.CurrWarrantRecord</returns>
    ''' <remarks></remarks>
    Public Property CurrWarrantRecord() As WarrantManager.WarrantRecord
        Get
            Return _currWarrantRecord
        End Get
        Set(ByVal value As WarrantManager.WarrantRecord)
            _currWarrantRecord = value

            ' When image viewing is not allowed, the items are hidden and no existence check is
            ' made.
            If Not __CanViewWarrantOnlineImage Then
                tsmViewWarrantOnlineImage.Visible = False
                tsbViewWarrantOnlineImage.Visible = False

                Exit Property
            End If

            ' An empty warrant number counts as no warrant.
            If _currWarrantRecord Is Nothing OrElse Format(_currWarrantRecord.Value.No, "") = "" Then
                tsmViewWarrantOnlineImage.Enabled = False
                tsbViewWarrantOnlineImage.Enabled = tsmViewWarrantOnlineImage.Enabled
                Exit Property
            End If

            Dim currWarrantImageFileName As String = ""
            Dim theResult As Boolean = _
                WarrantManager.DoesAPYWarrantOnlineImageExist(CurrWarrantRecord.Value.DiNo, CurrWarrantRecord.Value.No, currWarrantImageFileName)

            If theResult Then
                tsmViewWarrantOnlineImage.Enabled = True
                tsbViewWarrantOnlineImage.Enabled = True
            Else
                tsmViewWarrantOnlineImage.Enabled = False
                tsbViewWarrantOnlineImage.Enabled = False
            End If

        End Set
    End Property

    ''' <summary>
    ''' I am the backing for the APY accounts records of the current warrant.
    ''' </summary>
    ''' <value>Gets or sets the APY accounts records.</value>
    ''' <returns>The APY accounts records.</returns>
    ''' <remarks></remarks>
    Public Property CurrAPYAccountsRecords() As WarrantManager.APYAccountsRecords
        Get
            Return _currAPYAccountsRecords
        End Get
        Set(ByVal value As WarrantManager.APYAccountsRecords)
            _currAPYAccountsRecords = value
        End Set
    End Property

    ''' <summary>
    ''' I am the backing value for the caller object of the form in which I reside
    ''' </summary>
    ''' <value>Gets me what form uses Me and how I am called</value>
    ''' <returns>Gets me what form uses Me and how I am called</returns>
    ''' <remarks></remarks>
    Public Property CurrCaller() As Object
        Get
            Return _currCaller
        End Get
        Set(ByVal value As Object)
            _currCaller = value
        End Set
    End Property

    ''' <summary>
    ''' I am the backing for the current CC district.
    ''' </summary>
    ''' <value>Gets or sets the Current District.</value>
    ''' <returns>Current District.</returns>
    ''' <remarks></remarks>
    Public Property CurrDist() As String
        Get
            Return _currDist
        End Get
        Set(ByVal value As String)
            _currDist = value
        End Set
    End Property

    ''' <summary>
    ''' I am the backing for the current fiscal year.
    ''' </summary>
    ''' <value>Gets or sets the Current fiscal year.</value>
    ''' <returns>Current fiscal year.</returns>
    ''' <remarks></remarks>
    Public Property CurrFY() As String
        Get
            Return _currFY
        End Get
        Set(ByVal value As String)
            _currFY = value
        End Set
    End Property

    ''' <summary>
    ''' I am the backing for the GLDSYSDist object
    ''' </summary>
    ''' <value>Gets or sets the GLDSYSDistrict object</value>
    ''' <returns>The current GLDSYSDistrict object</returns>
    ''' <remarks></remarks>
    Public Property CurrGLDSYSDISTObject() As GlobalServerCalls.GLDSYSDistrict
        Get
            Return _currGLDSYSDistObject
        End Get
        Private Set(ByVal value As GlobalServerCalls.GLDSYSDistrict)
            _currGLDSYSDistObject = value
        End Set
    End Property


    ''' <summary>
    ''' I am the backing for the D_WARRANT_ADDR object for the current search result warrant.
    ''' </summary>
    ''' <value>The D_WARRANT_ADDR object.</value>
    ''' <returns>The D_WARRANT_ADDR object.</returns>
    ''' <remarks></remarks>
    Public Property CurrDWarrantAddressRecord() As WarrantManager.D_WARRANT_ADDRRecord
        Get
            Return _currDWarrantAddressRecord
        End Get
        Set(ByVal value As WarrantManager.D_WARRANT_ADDRRecord)
            _currDWarrantAddressRecord = value
        End Set
    End Property

    ''' <summary>
    ''' The form that presently calls me.
    ''' </summary>
    ''' <value>The form that presently calls me.</value>
    ''' <returns>The form that presently calls me.</returns>
    ''' <remarks></remarks>
    Public Property CurrCallingForm() As Form
        Get
            Return _currCallingForm
        End Get
        Private Set(ByVal value As Form)
            _currCallingForm = value
        End Set
    End Property

#End Region

#Region "IDataForm"

    ''' <summary>Allow no confusion by coordinating the terminology on clearing the dirty flag.</summary>
    Public Sub ClearDirtyFlag() Implements IDataForm.ClearDirtyFlag
        IsDirty = False
    End Sub

    ''' <summary>
    ''' Clear the contents of the form.
    ''' </summary>
    Public Sub ClearForm() Implements IDataForm.ClearForm

        txtAmount.Clear()
        txtDate.Clear()
        txtDistrict.Clear()
        txtName.Clear()
        txtStatus.Clear()
        txtVendorNo.Clear()
        txtWarrantNo.Clear()

        grdDetails.ClearGrid()

        DisplayStatus(Nothing)

    End Sub

    ''' <summary>
    ''' Closes me.
    ''' </summary>
    Public Sub CloseForm() Implements IDataForm.CloseForm
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes me.
    ''' </summary>
    ''' <param name="caller">Unused caller object.</param>
    Public Sub CloseForm(caller As Object) Implements IDataForm.CloseForm
        CloseForm()
    End Sub

    ''' <summary>
    ''' I am the currently displayed data object within me.
    ''' </summary>
    ''' <value>The currently displayed data object within me.</value>
    ''' <returns>The currently displayed data object within me.</returns>
    Public ReadOnly Property CurrDataObject() As Object Implements IDataForm.CurrDataObject
        Get
            Return CurrWarrantRecord
        End Get
    End Property

    ''' <summary>
    ''' Deletes the currently displayed data object within me.
    ''' </summary>
    ''' <returns>Deletion result: True is successful. False if unsuccessful.</returns>
    ''' <remarks>In this case, I do not delete. I just return False.</remarks>
    Public Function DeleteData() As Boolean Implements IDataForm.DeleteData

    End Function

    ''' <summary>
    ''' Deletes the specified data object within me.
    ''' </summary>
    ''' <param name="data">The data object to delete. If it is the current data object, and it is successfully deleted,
    ''' it is replaced by Nothing.</param>
    ''' <returns>Deletion result: True is successful. False if unsuccessful.</returns>
    ''' <remarks>In this case, I do not delete. I just return False.</remarks>
    Public Function DeleteData(data As Object) As Boolean Implements IDataForm.DeleteData

    End Function

    ''' <summary>
    ''' Research the current data object and display its contents on the form.
    ''' </summary>
    ''' <remarks>ClearForm() is always called before DisplayData(). If CurrDataObject is Nothing, then nothing displays.</remarks>
    ''' <seealso cref="DataObjectChanged">DataObjectChanged event</seealso>
    Public Sub DisplayData() Implements IDataForm.DisplayData

        ClearForm()
        Me.lblAuditInfo.Text = ""

        ' Runs before the record check so that the mode and buttons are reset even when there is
        ' no warrant to show.
        SetApplicableMode()

        If CurrWarrantRecord Is Nothing Then
            Exit Sub
        End If


        ' The wait form stays up during the three server lookups. A failure to show or close it is
        ' ignored.
        frmWait.WaitMessage = "Retrieving district information..."

        Try
            If Not My.Forms.frmWait.Visible Then
                My.Forms.frmWait.Show()
            End If
        Catch ex As Exception
        End Try

        ' The district number is padded to three characters with '0' before the lookup, and the
        ' fiscal year is passed as a full year.
        Me.CurrGLDSYSDISTObject = _
            GetGLDSYSDistrictObject(CoreRoutines.GetFixedLengthString(CurrDist, 3, "0"c, False), getFullYear(CurrFY))

        frmWait.WaitMessage = "Retrieving warrant address information..."

        ' Retrieve d_warrant_addr
        Me.CurrDWarrantAddressRecord = _
            WarrantManager.GetD_WARRANT_ADDR(_MySocketProxy, _
                                             New WarrantManager.D_WARRANT_ADDRESSSearchParms(CurrDist, CurrFY, CurrWarrantRecord.Value.No))

        ' Retrieve apy accounts
        frmWait.WaitMessage = "Retrieving APY accounts information..."

        Me.CurrAPYAccountsRecords = _
            WarrantManager.GetAPYAccounts(_MySocketProxy, _
                                          New WarrantManager.APYAccountsSearchParms(CurrDist, CurrFY, CurrWarrantRecord.Value.No))

        DisplayAuditInfo()

        Dim theString As String

        ' warrant number
        txtWarrantNo.Text = CurrWarrantRecord.Value.No

        ' Vendor Number & Address Number
        theString = CurrWarrantRecord.Value.VeNo
        If Not CurrDWarrantAddressRecord Is Nothing Then
            ' For example, vendor 12345 with address number 01 shows as "12345/01".
            theString &= "/" & CurrDWarrantAddressRecord.Value.VeAddrNo
        Else
            ' Without an address record the vendor field shows address number 00, e.g. "12345/00".
            theString = theString & "/00"
        End If
        txtVendorNo.Text = theString

        ' Name   
        txtName.Text = Trim(CurrWarrantRecord.Value.Name)

        ' Address
        txtAddress.Text = getVendorAddressFromDwarrantAddress()

        ' District
        theString = CurrWarrantRecord.Value.DiNo
        If Not CurrGLDSYSDISTObject Is Nothing Then
            theString &= "-" & Trim(CurrGLDSYSDISTObject.Value.Name)
        Else
            ' The district number is still shown when its name cannot be looked up.
            theString &= "-" & "<Name not available>"
        End If
        txtDistrict.Text = theString

        ' FY
        txtFY.Text = getFullYear(CurrFY)

        ' Dates
        txtDate.Text = GetDateInStandardTELTANORFomat(CurrWarrantRecord.Value.DatePaid)
        txtActionDate.Text = GetDateInStandardTELTANORFomat(CurrWarrantRecord.Value.DateStamp)

        ' Status
        txtStatus.Text = ucWarrantSearch.GetStatusDescFromCode(CurrWarrantRecord.Value.Status)

        ' Reason
        txtActionDesc.Text = Trim(CurrWarrantRecord.Value.Desc)

        ' Amount
        txtAmount.Text = "$" & modGlobal.FormatNumericString(CurrWarrantRecord.Value.Amount, "#,##0.00")

        ' The Paint handler rebuilds the caption on every repaint, so this text can be replaced.
        Me.Text = "Cancel APY Warrants" & " (Warrant #" & txtWarrantNo.Text & ")"

        ' Starts as False; only the last branch enables Uncancel. The button and the menu item are
        ' both set directly below.
        Dim OKToUncancel As Boolean

        If CurrWarrantRecord Is Nothing Then
            tsbUncancelWarrant.ToolTipText = "No Warrant"

        ElseIf CurrWarrantRecord.Value.Status <> "C" Then
            tsbUncancelWarrant.ToolTipText = "Warrant status is not 'C - Canceled'"

        ElseIf USERSEC_WARAPC.IsReadonly Then
            tsbUncancelWarrant.ToolTipText = "You do not have permission to edit a warrant"

        ElseIf Not USERSEC_WARAPC.CanUncancelWarrant Then
            tsbUncancelWarrant.ToolTipText = "You do not have permission to uncancel a warrant"

        ElseIf CurrWarrantRecord.Value.DiNo <> UserDiNo Then
            tsbUncancelWarrant.ToolTipText = "Warrant to be Uncanceled must be in the logon District'"

        ElseIf CurrWarrantRecord.Value.YrNo <> UserYear Then
            tsbUncancelWarrant.ToolTipText = "Warrant to be Uncanceled must be in the logon year'"

        Else
            tsbUncancelWarrant.ToolTipText = "Uncancel Warrant [Ctrl+Shift+F8]"
            OKToUncancel = True
        End If

        tsmUncancelWarrant.Enabled = OKToUncancel
        tsbUncancelWarrant.Enabled = OKToUncancel

        Try
            My.Forms.frmWait.Close()
        Catch ex As Exception
        End Try

        'Update column Header that contains the Account title with the Account Title designation in the Local District file
        Try
            ' The account column header takes the district's own account-title designation. If the
            ' district object is missing or the read fails, the header keeps its previous text.
            grdDetails.Columns(2).HeaderText = Me.CurrGLDSYSDISTObject.Value.AcctTitle

        Catch ex As Exception
            'if fy does not fit into the records year range. An exception may occur

        End Try


        ' With no account lines the method exits here, and the grid stays empty from ClearForm.
        If Me.CurrAPYAccountsRecords Is Nothing OrElse Me.CurrAPYAccountsRecords.APYAccounts Is Nothing OrElse _
           Me.CurrAPYAccountsRecords.APYAccounts.Length < 1 Then
            Exit Sub
        End If

        If CurrGLDSYSDISTObject IsNot Nothing Then
            SetUpAccountClass(acctDummy, CurrGLDSYSDISTObject.Value, True)
        End If
        ' Set again after SetUpAccountClass so that lookup stays off on the formatter.
        acctDummy.AllowLookUp = False

        ' APY Accounts
        Dim i As Integer = 0

        For Each currAPYAccountRecord As WarrantManager.APYAccountsRecord In CurrAPYAccountsRecords.APYAccounts

            ' Row i is the row just added; this holds because ClearForm emptied the grid first.
            ' Column indices 0 to 8 follow the designer order, colRefType through col1099Flag.
            grdDetails.AddRow()
            theString = currAPYAccountRecord.Value.RefType & Space(1) & currAPYAccountRecord.Value.RefNo


            ' Ref Type
            grdDetails.SetCellValue(0, i, currAPYAccountRecord.Value.RefType)
            ' Ref No
            grdDetails.SetCellValue(1, i, currAPYAccountRecord.Value.RefNo)

            ' acct title
            acctDummy.ClipText = currAPYAccountRecord.Value.Acctclass
            grdDetails.SetCellValue(2, i, acctDummy.Text)

            ' Amount
            theString = "$" & modGlobal.FormatNumericString(currAPYAccountRecord.Value.Amount, "#,##0.00")
            grdDetails.SetCellValue(3, i, theString)

            ' Invoice No
            grdDetails.SetCellValue(4, i, currAPYAccountRecord.Value.InvNo)
            ' Invoice Date
            grdDetails.SetCellValue(5, i, GetDateInStandardTELTANORFomat(currAPYAccountRecord.Value.DatePaid))

            ' Liability flag
            grdDetails.SetCellValue(6, i, currAPYAccountRecord.Value.LiabFlag)

            ' Undetermined Transaction flag
            grdDetails.SetCellValue(7, i, currAPYAccountRecord.Value.UtFlag)

            ' 1099 Flag
            grdDetails.SetCellValue(8, i, currAPYAccountRecord.Value.Aa1099Flag)

            i += 1

        Next

    End Sub

    Private Function getVendorAddressFromDwarrantAddress() As String
        Dim theBuffer As New StringBuilder

        With theBuffer
            If CurrDWarrantAddressRecord Is Nothing Then
                ' With no address record this returns Nothing, and txtAddress shows nothing.
                Return Nothing
            End If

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

            If Not String.IsNullOrEmpty(Trim(CurrDWarrantAddressRecord.Value.VeState)) Then
                .Append(CurrDWarrantAddressRecord.Value.VeState.Trim)
                .Append(" ")
            Else
                Try
                    ' With no state, the last two characters are dropped. That is the ", " after
                    ' the city, or, when there is no city either, the line break ending the last
                    ' address line, so the zip follows on that line after a space. A buffer
                    ' shorter than two characters throws, and the error is ignored. Example: city
                    ' "Springfield" and zip "62701" give "Springfield 62701"; adding state "IL"
                    ' gives "Springfield, IL 62701".
                    theBuffer.Remove(.Length - 2, 2)
                    .Append(" ")
                Catch ex As Exception
                    ' ignore errors
                End Try
            End If

            If Not String.IsNullOrEmpty(Trim(CurrDWarrantAddressRecord.Value.VeZip)) Then
                .Append(CurrDWarrantAddressRecord.Value.VeZip.Trim)
            End If


        End With

        Return theBuffer.ToString

    End Function

    ''' <summary>
    ''' Adds the supplied data object as a current data object, research it, and display its contents on the form.
    ''' </summary>
    ''' <param name="data">Data object to add as CurrDataObject and research and display on the form.</param>
    ''' <remarks>
    ''' <para>ClearForm() is always called before DisplayData(). If CurrDataObject is Nothing, then nothing displays.</para>
    ''' <para>For IMasterFile data objects, if data is not a instance of the DataName, nothing should be done. Illegal
    ''' instances should never become CurrDataObjects.</para> 
    ''' </remarks>
    ''' <seealso cref="DataObjectChanged">DataObjectChanged event</seealso>
    Public Sub DisplayData(data As Object) Implements IDataForm.DisplayData
        ' The data argument is not used; the form always shows CurrWarrantRecord.
        DisplayData()
    End Sub

    ''' <summary>
    ''' Adds the supplied data object as a current data object, research it, and display its contents on the form in the
    ''' desired mode.
    ''' </summary>
    ''' <param name="data">Data object to add as CurrDataObject, research and display on the form.</param>
    ''' <param name="mode">The display mode. DATA_FORM_MODE instances are Browse, Edit, and New.</param>
    ''' <remarks>
    ''' <para>ClearForm() is always called before DisplayData(). If CurrDataObject is Nothing, then nothing displays.</para>
    ''' <para>For IMasterFile data objects, if data is not a instance of the DataName, nothing should be done. Illegal
    ''' instances should never become CurrDataObjects.</para> 
    ''' </remarks>
    ''' <seealso cref="DataObjectChanged">DataObjectChanged event</seealso>
    Public Sub DisplayData(data As Object, mode As TELTANOREnumerations.DATA_FORM_MODE) Implements IDataForm.DisplayData
        ' The mode set here is replaced by SetApplicableMode inside DisplayData. The data argument
        ' is not used.
        Me.Mode = mode
        DisplayData()
    End Sub

    ''' <summary>
    ''' Sets up text in the form's StatusStrip.
    ''' </summary>
    ''' <param name="msg">The text to be displayed.</param>
    Public Sub DisplayStatus(msg As String) Implements IDataForm.DisplayStatus
        If _SSManager IsNot Nothing Then
            SSManager.setStatusMessage(msg)
        End If
    End Sub

    ''' <summary>
    ''' Gets the current object's data according to what's on the data form.
    ''' </summary>
    ''' <remarks>GetData() is meant to create a data object set on the form so I can set CurrDataObject with it. Naithn else.</remarks>
    Public Sub GetData() Implements IDataForm.GetData


    End Sub

    ''' <summary>
    ''' Gets another data object based on the search parms.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub GetData(parms As Object) Implements IDataForm.GetData

    End Sub

    ''' <summary>
    ''' Inspects the current glowing color.
    ''' </summary>
    ''' <remarks>Not used by this form.</remarks>
    Public Property HatchColor() As System.Drawing.Color Implements IDataForm.HatchColor
        Get
        End Get
        Set(ByVal value As System.Drawing.Color)
        End Set
    End Property

    ''' <summary>
    ''' Suggestion: return only the bare minimum you need to do research. In this case, I return the warrant number.
    ''' </summary>
    ''' <returns>Suggestion: return only the bare minimum you need to do research. In this case, I return the warrant number.
    ''' </returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ID() As String Implements IDataForm.ID
        Get
            ' Requires a current warrant record.
            Return CurrWarrantRecord.Value.No
        End Get

    End Property

    ''' <summary>
    ''' Determines whether the data form object within me has been marked as dirty or not.
    ''' </summary>
    ''' <value>If set to True, then this data form object is dirty. If set to No, then this data form object is not dirty.</value>
    ''' <returns> A Boolean, True if Me's data form object is dirty, False otherwise.</returns>
    ''' <remarks></remarks>
    Public Property IsDirty() As Boolean Implements IDataForm.IsDirty
        Get
            Return _isDirty
        End Get
        Set(ByVal value As Boolean)
            _isDirty = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the data form mode for Me.
    ''' </summary>
    ''' <value>DataAdd, DataRead, DataModeEdit, DataModeBrowse.</value>
    ''' <returns>Returns the data form mode for Me.</returns>
    ''' <remarks></remarks>
    Public Property Mode() As TELTANOREnumerations.DATA_FORM_MODE Implements IDataForm.Mode
        Get
            Return _mode
        End Get
        Set(ByVal value As TELTANOREnumerations.DATA_FORM_MODE)
            _mode = value
            SetFormMode(value)
        End Set
    End Property

    ''' <summary>
    ''' Save the current data object.
    ''' </summary>
    ''' <returns>Save result: True is successful. False if unsuccessful.</returns>
    ''' <remarks>In this case, I do not save. I just return False.</remarks>
    Public Function SaveData() As Boolean Implements IDataForm.SaveData

    End Function

    ''' <summary>
    ''' Save the data object.
    ''' </summary>
    ''' <returns> Save result: True is successful. False if unsuccessful.</returns>
    ''' <param name="data">The data object to be saved. Though still displayed by the data form, data does not directly
    ''' change the CurrDataObject. And if it is the CurrDataObject, setting IsDirty = False has to be done manually.</param>
    ''' <remarks>For now, in this case, I do not save. I just return False</remarks>
    Public Function SaveData(data As Object) As Boolean Implements IDataForm.SaveData

    End Function

    ''' <summary>
    ''' Allow no confusion by coordinating the terminology on setting the dirty flag.
    ''' </summary>
    Public Sub SetDirtyFlag() Implements IDataForm.SetDirtyFlag
        IsDirty = True
    End Sub

    ''' <summary>
    ''' Handles the form's DataFormMode and its its user interface relative to the DataFormMode.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetFormMode() Implements IDataForm.SetFormMode

        SetFormMode(Mode)

    End Sub

    ''' <summary>
    ''' Handles the form's the user interface relative to the DataFormMode.
    ''' </summary>
    ''' <param name="theMode">DATA_FORM_MODE to set.</param>
    ''' <remarks></remarks>
    Public Sub SetFormMode(theMode As TELTANOREnumerations.DATA_FORM_MODE) Implements IDataForm.SetFormMode
        ' Status Strip mode label
        If _SSManager IsNot Nothing Then
            ' Any "Mode" in the enum name is dropped from the status label text.
            SSManager.DataAccessModePanel.Text = Replace(theMode.ToString, "Mode", "")
        End If
        ' Menu and Toolbar items
        tsbCancelWarrant.Enabled = Not (theMode = TELTANOREnumerations.DATA_FORM_MODE.Browse)
    End Sub

    ''' <summary>
    ''' Shows the form.
    ''' </summary>
    ''' <param name="caller">The form displaying me or Nothing.</param>
    ''' <remarks></remarks>
    Public Sub ShowForm(caller As Object) Implements IDataForm.ShowForm
        Dim callerform As Form = TryCast(caller, Form)
        If callerform IsNot Nothing Then
            CurrCallingForm = callerform
            ' Shown modally over the caller when the caller is a form. The two-argument overload
            ' shows the form modeless instead.
            ShowDialog(callerform)
        Else
            CurrCallingForm = Nothing
            ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Shows the form in the specified display mode.
    ''' </summary>
    ''' <param name="caller">The form displaying me or Nothing.</param>
    ''' <param name="mode">The display mode. <c>DATA_FORM_MODE</c> are Browse, Edit, and AddMode.</param>
    ''' <remarks></remarks>
    Public Sub ShowForm(caller As Object, mode As TELTANOREnumerations.DATA_FORM_MODE) _
        Implements IDataForm.ShowForm

        CurrCaller = caller
        Me.Mode = mode
        ' Shown modeless, unlike ShowForm(caller).
        Show()

    End Sub

    ''' <summary>
    ''' Ensure that the current object's data according to what's on the data form.
    ''' </summary>
    Public Function ValidateData() As Boolean Implements IDataForm.ValidateData

    End Function

    ''' <summary>
    ''' Ensures that the supplied data object as a current data object, or the current object is the current data object.
    ''' </summary>
    ''' <param name="data">Data object to add as CurrDataObject and research and display on the form.</param>
    Public Function ValidateData(data As Object) As Boolean Implements IDataForm.ValidateData

    End Function

#End Region

#Region "Form Area Routines"


    Private Sub pnlLower_Resize(sender As Object, e As EventArgs) Handles pnlLower.Resize
        ' Forces the grid to redraw after its panel is resized.
        grdDetails.Invalidate()
    End Sub

    Private Sub frmWARAPC_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        grdDetails.Invalidate()
    End Sub

    ''' <summary>
    ''' Displays the cancel information in the label.
    ''' </summary>
    Private Sub DisplayAuditInfo()

        lblAuditInfo.Text = ""

        If CurrWarrantRecord Is Nothing Then Exit Sub

        Dim currWarrant As WARRANT

        Try
            currWarrant = CurrWarrantRecord.Value

            Select Case currWarrant.Status

                ' Only an open warrant has no audit line. Every other status shows "By: <audit id>
                ' <date> <HH:mm:ss time>". Any error leaves the label empty.
                Case "O"
                    lblAuditInfo.Text = "no audit information"

                Case Else
                    Dim theAuditInfo As New StringBuilder(30)
                    theAuditInfo.Append("By: ")
                    theAuditInfo.Append(Trim(currWarrant.AuditId))
                    theAuditInfo.Append(" ")
                    theAuditInfo.Append(GetDateInStandardTELTANORFomat(currWarrant.AuditDate))
                    theAuditInfo.Append(" ")
                    theAuditInfo.Append(HPTimetoStrMulti(currWarrant.AuditTime, "HH:mm:ss"))

                    lblAuditInfo.Text = theAuditInfo.ToString

            End Select

            currWarrant = Nothing

        Catch ex As Exception
        End Try

    End Sub

#End Region


End Class
