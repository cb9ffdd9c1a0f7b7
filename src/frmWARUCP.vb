' Shows one payroll warrant with its payee address, district and account lines, and lets a user
' with the right usersec send an uncancel request for it to the server. Construction captures the
' main form's selected node, builds the toolbar and status strip, and records the grid column
' indexes. Assigning CurrWarrantRecord then runs GetUsersec, which uses warrant status, logon year
' and the WARPYC and PAYCTL usersec to decide whether uncancel is enabled. DisplayData fetches
' district, address and account data and fills the text boxes and grid. Uncancel sends one server
' command, then spins a DoEvents loop on a shared busy flag until the reply or timeout handler
' clears it.
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass

Imports System.Text
''' <summary>
''' Implements IDataForm mainly for display: the save, delete and validate members return False and
''' the GetData members do nothing, so the only change this form makes to data is the uncancel
''' command.
''' </summary>
Public Class frmWARUCP
    Implements IDataForm

    ''' <summary>
    ''' Shared by all instances of the form, not per window; UncancelPAYWarrant sets it and loops
    ''' until ProcessUncancelPAYWarrant or HandleTimeout clears it.
    ''' </summary>
    Private Shared _IsProcessing As Boolean
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    Private _isDirty As Boolean
    ''' <summary>
    ''' Starts at qdmNONE; assigning through the Mode property rather than this field also updates
    ''' the status strip and, for other modes, reruns GetUsersec.
    ''' </summary>
    Private _mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE = DATA_FORM_MODE.qdmNONE
    ''' <summary>
    ''' Set by the second constructor and by ShowForm(caller, mode); the form itself only stores it.
    ''' </summary>
    Private _currCaller As Object
    Private _currCallingForm As Form
    ''' <summary>
    ''' District and fiscal year from the caller; DisplayData pads the district to three characters
    ''' for the district lookup, and passes both unchanged to the address and account searches.
    ''' </summary>
    Private _currDist As String
    Private _currFY As String

    ''' <summary>
    ''' Grid column positions, looked up by column name in PeformStartupChores and used by
    ''' DisplayData and the district setter to address cells; they hold 0 until that lookup runs.
    ''' </summary>
    Dim cAcctTitle As Integer
    Dim cAmount As Integer
    Dim cLiabFlag As Integer
    Dim cDatePaid As Integer
    Dim cActualDataPaid As Integer
    Dim cDateUsed As Integer


#Region "Property Variables"
    ''' <summary>
    ''' Backing fields for the records this form shows; only the warrant record's setter does extra
    ''' work (permissions and the online-image check), and the others are plain stores filled by
    ''' DisplayData.
    ''' </summary>
    Private _currWarrantRecord As WarrantRecord
    Private _currPAYAccountsRecords As PAYAccountsRecords
    Private _currDWarrantAddressRecord As D_WARRANT_ADDRRecord
    ''' <summary>
    ''' Assigned only through the private setter, which also restyles the account-title column of
    ''' grdDetails.
    ''' </summary>
    Private _currGLDSYSDistObject As GlobalServerCalls.GLDSYSDistrict
#Region "Forms Property Variables"
    ''' <summary>
    ''' Node selected on the main form when the form was built; its Name becomes the caption and its
    ''' SecurityFlag decides whether any mode other than qdmNONE is possible.
    ''' </summary>
    Private _MyLinkNode As LinkNode
#End Region
#End Region

#Region "IDataForm Event Declarations"
    Public Event DataFormClosed As IDataForm.DataFormClosedEventHandler Implements IDataForm.DataFormClosed
    Public Event DataFormClosing As IDataForm.DataFormClosingEventHandler Implements IDataForm.DataFormClosing
    Public Event DataFormShown As IDataForm.DataFormShownEventHandler Implements IDataForm.DataFormShown
    Public Event DataObjectChanged As IDataForm.DataObjectChangedEventHandler Implements IDataForm.DataObjectChanged
#End Region

#Region "Form-Specific Property Interfaces"
    Public Property MyLinkNode() As LinkNode
        Get
            MyLinkNode = _MyLinkNode
        End Get
        Set(value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Constructor.  Setup TELTANOR style.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' The designer controls must exist before the node, toolbar images and grid column indexes
        ' are touched below.
        Me.InitializeComponent()

        ' Taken once at construction from whatever node is selected on the main form at that
        ' moment.
        Me.MyLinkNode = _mainForm.SelectedNode
        Me.PeformStartupChores()
    End Sub

    ''' <summary>
    ''' Expose a constructor with all of our windowing elements that are
    ''' required to draw ourselves with.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal caller As Object, ByVal dist As String, ByVal fy As String, ByVal warrantRec As WarrantRecord)
        'This call is required by the Windows Form Designer.
        Me.New()

        'Add any initialization after the InitializeComponent() call

        'Set up the form defaults we are using for display
        Me.CurrCaller = caller
        Me.CurrDist = dist
        Me.CurrFY = fy
        ' Assigning through the property, not the field, runs GetUsersec and the online-image
        ' check for this warrant at once.
        Me.CurrWarrantRecord = warrantRec
    End Sub

    ''' <summary>
    ''' Persists grid column widths and the form's location and size to the same settings that the
    ''' Load handler reads back.
    ''' </summary>
    Private Sub frmWARPYC_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Save the column widths 
        Call modGlobal.SaveColumnWidthsLocSize(CType(Me, Form), grdDetails, __frmWARPYCColWidths, __frmWARPYCLocSize, Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Restores the saved column widths and form placement and sets the grid headers; any failure
    ''' is swallowed so the form still opens with its designer layout.
    ''' </summary>
    Private Sub frmWARPYC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            'Set up the grid columns
            Call modGlobal.SetupColumnsLocSize(CType(Me, Form), grdDetails, __frmWARPYCColWidths, __frmWARPYCLocSize, Nothing, Nothing)
            Call modGlobal.SetupGridColumnHeaders(grdDetails)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilt on every paint so the caption tracks the warrant number that DisplayData writes into
    ''' txtWarrantNo; the link node's name replaces the fixed title whenever a node is present.
    ''' </summary>
    Private Sub frmWARPYC_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        'Put this here so that it reflects the current district name selected and 
        'the current year logon value...
        Dim strText As String = _
            "Payroll Warrant Cancel (WARPYC)" & _
            " (Warrant #" & txtWarrantNo.Text & ")"

        If Me.MyLinkNode IsNot Nothing Then strText = _
            Me.MyLinkNode.Name & _
            " (Warrant #" & txtWarrantNo.Text & ")"
        SetupFormCaption(Me, strText, modGlobal.GetDistrictString, "TELTANOR/OASIS")
    End Sub

    ''' <summary>
    ''' Permissions are evaluated again once the form is visible, and the toggle is reset to Show
    ''' SSN so the button text matches the masked value DisplayData wrote.
    ''' </summary>
    Private Sub frmWARPYC_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Call GetUsersec()
        '[548622] Auto hide SSN
        btnShowHideSSN.Text = "Show SSN"
    End Sub

    ''' <summary>
    ''' Chooses the mode from the link node's security flag and the warrant status. Only a W flag
    ''' with status O or S, or status V with a non-zero paid date, yields qdmView; anything else,
    ''' including a missing record, yields qdmNONE. Because String.Contains returns True for an
    ''' empty argument, a blank status also lands in the O/S branch.
    ''' </summary>
    Private Sub SetApplicableMode()
        If CurrWarrantRecord Is Nothing OrElse _
              Me.MyLinkNode.SecurityFlag <> "W" Then
            'Security flag issue (read only).  Nothing allowed
            Mode = DATA_FORM_MODE.qdmNONE
        Else
            'Security flag is Write, determine mode
            If "OS".Contains(CurrWarrantRecord.Value.Status) Then
                Mode = DATA_FORM_MODE.qdmView
            ElseIf "V".Contains(CurrWarrantRecord.Value.Status) AndAlso Not isZeroDate(CurrWarrantRecord.Value.DatePaid) Then

                Mode = DATA_FORM_MODE.qdmView
            Else
                Mode = DATA_FORM_MODE.qdmNONE
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs once from the parameterless constructor: sets toolbar images, creates the status strip
    ''' manager before DisplayUsersec needs it, applies the month-year date picker style, and
    ''' records the grid column indexes that every later grid access depends on.
    ''' </summary>
    Private Sub PeformStartupChores()
        SetupToolbarAndMenus()
        _SSManager = New TELTANORStatusStripManager(CType(Me, Form))
        ' Blank until the Shown handler sets it to Show SSN; the click handler treats any text
        ' other than Show SSN as the unmasked state.
        btnShowHideSSN.Text = ""

        ' The warrant record has not been assigned yet when this runs from the constructor, so
        ' GetUsersec takes its Nothing branch: uncancel disabled, while the negative-mode,
        ' immediate/schedule and SSN controls are still set.
        Call GetUsersec()
        Call DisplayUsersec()

        modGlobal.ChangeDatePickerStyle(Me, TELTANORDatePickerStyle.MonthYear)
        _SSManager.SetUpStatusStrips( _
            True, _
            True, _
            True, _
            False, _
            True, _
            False, _
            True, _
            True, _
            True, _
            TELTANORStatusStripMode.teltanorOffline, DATA_FORM_MODE.qdmView)

        'We set the form to show the default values for those dates that haven't been set...
        ClearDatesOnForm(CType(Me, Form))

        'We want to just set the grid column indices here...
        With grdDetails
            'TELTANORGridNET Column Names (DO NOT CHANGE!)
            'colAcctTitle
            'colAmount          
            'colLiabFlag 
            'colDatePaid    
            'colActualDatePaid
            'colDateUsed

            'Make the columns associated with the integer values in the grid
            cAcctTitle = .Columns("colAcctTitle").Index
            cAmount = .Columns("colAmount").Index
            cLiabFlag = .Columns("colLiabFlag").Index
            cDatePaid = .Columns("colDatePaid").Index
            cActualDataPaid = .Columns("colActualDatePaid").Index
            cDateUsed = .Columns("colDateUsed").Index
        End With

        ' A non-W flag forces qdmNONE, which through the Mode setter only updates the status strip
        ' panel and does not run GetUsersec.
        If Me.MyLinkNode.SecurityFlag <> "W" Then
            Mode = DATA_FORM_MODE.qdmNONE
        End If

        ' The online-image items start hidden; the CurrWarrantRecord setter hides them again when
        ' online images are unavailable and otherwise changes only their Enabled state.
        tsbViewWarrantOnlineImage.Visible = False
        tsmViewWarrantOnlineImage.Visible = False

    End Sub

    ''' <summary>
    ''' Gives each menu item and its toolbar twin the same icon; the uncancel and view-image
    ''' tooltips are built from the menu text and its shortcut display string.
    ''' </summary>
    Private Sub SetupToolbarAndMenus()
        tsmExit.Image = GetTELTANORIcon("icoEXITS24").ToBitmap
        tsbExit.Image = GetTELTANORIcon("icoEXITS24").ToBitmap

        tsmUncancelWarrant.Image = GetTELTANORIcon("icoUNDELETE24").ToBitmap
        tsbUncancelWarrant.Image = tsmUncancelWarrant.Image

        ' Strips the & mnemonic marker, so a menu text such as &Uncancel Warrant with display
        ' string Ctrl+F8 becomes Uncancel Warrant [Ctrl+F8].
        tsbUncancelWarrant.ToolTipText = Replace(tsmUncancelWarrant.Text, "&", "") & _
            " [" & tsmUncancelWarrant.ShortcutKeyDisplayString & "]"

        tsbPrintScreen.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsbPrintScreen.ToolTipText = "Print screen [F11]"

        tsmPrintScreen.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsmGridOutput.Image = GetTELTANORIcon("icoTABLE24").ToBitmap
        tsbGridOutput.Image = GetTELTANORIcon("icoTABLE24").ToBitmap


        tsmViewWarrantOnlineImage.Image = GetTELTANORIcon("icoDOC24").ToBitmap
        tsbViewWarrantOnlineImage.Image = tsmViewWarrantOnlineImage.Image

        tsbViewWarrantOnlineImage.ToolTipText = tsmViewWarrantOnlineImage.Text & _
            " [" & tsmViewWarrantOnlineImage.ShortcutKeyDisplayString & "]"
    End Sub
    ''' <summary>
    ''' Shows the PAYCTL usersec string on the status strip; does nothing before the manager exists.
    ''' </summary>
    Private Sub DisplayUsersec()
        If _SSManager IsNot Nothing Then
            _SSManager.setUsersecString(USERSEC_PAYCTL.UsersecString)
        End If
    End Sub

    ''' <summary>
    ''' Decides whether uncancel is allowed and records why not. Tests run in order and later ones
    ''' override earlier ones: status, logon year, status again, the WARPYC AllowUncancel flag, then
    ''' the PAYCTL ImmediateFlag. The reason text only grows, and it becomes the tooltip only when
    ''' the toolbar button ends up disabled. On every call it also syncs negative mode, the
    ''' immediate/schedule options and the SSN button from usersec.
    ''' </summary>
    Private Sub GetUsersec()
        'Set the Usersec code that allows changing/undeleting the warrant
        If CurrWarrantRecord Is Nothing Then
            tsmUncancelWarrant.Enabled = False
            tsbUncancelWarrant.Enabled = False
        Else
            'Determine if we are allowed to uncancel the warrant
            Dim sReasonText As String = ""

            ' This is the only place in this method that assigns a mode, and it is always qdmNONE;
            ' because SetFormMode skips GetUsersec for qdmNONE, the Mode setter cannot call back
            ' into this method.
            If CurrWarrantRecord.Value.Status <> "C" Then
                Mode = DATA_FORM_MODE.qdmNONE
                tsmUncancelWarrant.Enabled = False
                tsbUncancelWarrant.Enabled = False
                sReasonText = "Only cancelled warrants can be uncancelled."
            End If

            ' With the year restriction on, a warrant whose YrNo equals the logon year re-enables
            ' the items, even if the status test above disabled them.
            If USERSEC_WARPYC.RestrictToLogonYear Then
                'Year check now...
                If UserYear = CurrWarrantRecord.Value.YrNo Then
                    'Current year warrant
                    tsmUncancelWarrant.Enabled = True
                    tsbUncancelWarrant.Enabled = True
                Else
                    'Prior year warrant
                    tsmUncancelWarrant.Enabled = False
                    tsbUncancelWarrant.Enabled = False
                    ' Reasons are appended, so a prior-year warrant with AllowUncancel off ends
                    ' with both the year message and the WARPYC uncancel message in one tooltip.
                    sReasonText &= "Cannot uncancel prior year warrant (WARPYC usersec).  "
                End If
            Else
                'Not restricted on warrant year
                tsmUncancelWarrant.Enabled = True
                tsbUncancelWarrant.Enabled = True
            End If

            ' Repeats the status test because either year branch above may have set Enabled back
            ' to True; without it a non-cancelled warrant could be left with uncancel enabled.
            If CurrWarrantRecord.Value.Status <> "C" Then
                tsmUncancelWarrant.Enabled = False
                tsbUncancelWarrant.Enabled = False
            End If

            If Not USERSEC_WARPYC.AllowUncancel Then
                tsmUncancelWarrant.Enabled = False
                tsbUncancelWarrant.Enabled = False
                sReasonText &= "Uncancel not allowed (WARPYC usersec).  "
            End If

            ' Only an ImmediateFlag of exactly N blocks uncancel; any other non-Y value still
            ' selects the Schedule option below but leaves uncancel as the earlier tests set it.
            If USERSEC_PAYCTL.ImmediateFlag = "N" Then
                tsmUncancelWarrant.Enabled = False
                tsbUncancelWarrant.Enabled = False
                sReasonText &= "Uncancel not allowed (PAYCTL usersec).  "
            End If

            ' The toolbar button's state decides both tooltips; each assignment in this method
            ' sets the menu item and the button together, so they agree.
            If Not tsbUncancelWarrant.Enabled Then
                tsmUncancelWarrant.ToolTipText = sReasonText
                tsbUncancelWarrant.ToolTipText = sReasonText
            Else
                tsmUncancelWarrant.ToolTipText = ""
                tsbUncancelWarrant.ToolTipText = "Uncancel Warrant [Ctrl+F8]"
            End If
        End If

        ' Runs whether or not a warrant is loaded, so these controls reflect PAYCTL and WARPYC
        ' usersec even on an empty form.
        chkNegativeMode.Checked = (USERSEC_PAYCTL.NegativeMode = "Y")

        If USERSEC_PAYCTL.ImmediateFlag = "Y" Then
            optSchedule.Checked = False
            optImmediate.Checked = True
        Else
            optImmediate.Checked = False
            optSchedule.Checked = True
        End If
        btnShowHideSSN.Enabled = USERSEC_WARPYC.AllowShowSSN


    End Sub


#Region "Event handling code"

#Region " Centralized data navigaton routines "
    ''' <summary>
    ''' Shared click entry for menu and toolbar items. The wait cursor doubles as a re-entry guard,
    ''' so a click arriving while one is being handled is ignored, and any exception is shown on the
    ''' status strip instead of propagating.
    ''' </summary>
    Private Sub CentralMenuClickHandler(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles tsmExit.Click, tsmGridOutput.Click, _
    tsmPrintScreen.Click, tsmShowStatus.Click, tsmViewWarrantOnlineImage.Click, _
    tsbGridOutput.Click, tsbExit.Click, _
    tsbViewWarrantOnlineImage.Click, _
    tsbPrintScreen.Click

        If Me.Cursor <> Cursors.WaitCursor Then
            Try
                Me.Cursor = Cursors.WaitCursor
                Me.HandleMenuItemClick(sender, e)
            Catch ex As Exception
                'Report the error on the status strip
                DisplayStatus(ex.Message)
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Dispatches on substrings of the item name, so a menu item and its toolbar twin (tsmX and
    ''' tsbX) run the same action; the first matching test wins, e.g. tsbGridOutput reaches
    ''' OutputGrid and tsmShowStatus reaches ShowStatus.
    ''' </summary>
    Private Sub HandleMenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender IsNot Nothing Then
            Dim TSI As ToolStripItem = TryCast(sender, ToolStripItem)
            If TSI IsNot Nothing Then
                Dim strName As String = TSI.Name
                If strName.Contains("PrintScreen") Then
                    PrintForm(Me)
                ElseIf strName.Contains("GridOutput") Then
                    grdDetails.OutputGrid()
                ElseIf strName.Contains("Status") Then
                    TELTANORGlobal.ShowStatus("Client server activity")
                ElseIf strName.Contains("ViewWarrant") Then
                    ViewWarrant()
                ElseIf strName.Contains("Exit") Then
                    Me.Close()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does nothing unless online images are enabled and a warrant is loaded; whatever message
    ''' ViewPAYWarrant returns in strMsg is then put on the status strip.
    ''' </summary>
    Private Sub ViewWarrant()
        If __CanViewWarrantOnlineImage Then
            If CurrWarrantRecord IsNot Nothing Then
                Dim _district As String = Me.CurrWarrantRecord.Value.DiNo
                Dim _vendor As String = Me.CurrWarrantRecord.Value.VeNo
                Dim _warrant As String = Me.CurrWarrantRecord.Value.No
                Dim strMsg As String = ""
                ViewPAYWarrant(_district, _vendor, _warrant, Me.Handle, strMsg)
                DisplayStatus(strMsg)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps each menu item's Enabled state in step with its toolbar button. The tsb prefix is
    ''' swapped for tsm (tsbExit becomes tsmExit) and each top-level menu's drop-down is searched
    ''' for that name; a top-level item that is not a ToolStripMenuItem throws on the cast and is
    ''' skipped.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles tsbExit.EnabledChanged, tsbPrintScreen.EnabledChanged, _
    tsbGridOutput.EnabledChanged

        If sender IsNot Nothing Then
            Dim TSB As System.Windows.Forms.ToolStripButton = CType(sender, System.Windows.Forms.ToolStripButton)
            Dim TSMName As String = "tsm" & TSB.Name.Substring(3)
            Dim TSM As System.Windows.Forms.ToolStripMenuItem = Nothing
            For Ndx As Integer = 0 To Me.msMain.Items.Count - 1
                Try
                    ' The string indexer of DropDownItems returns Nothing when no item has that
                    ' name, so a menu without the item yields Nothing and the Enabled copy is
                    ' skipped.
                    TSM = CType(CType(Me.msMain.Items(Ndx), ToolStripMenuItem).DropDownItems(TSMName), ToolStripMenuItem)
                Catch ex As Exception
                    'DO NOTHING
                    Continue For
                End Try
                If TSM IsNot Nothing Then
                    TSM.Enabled = TSB.Enabled
                End If
            Next
        End If

    End Sub

#End Region
#End Region

#Region "Property Overrides"

#Region "Interface-Specific Property Overrides"
    Public ReadOnly Property SSManager() As TELTANORStatusStripManager
        Get
            Return _SSManager
        End Get
    End Property
#End Region

#Region "Form-Specific Property Overrides"
    ''' <summary>
    ''' The setter is the main trigger for permissions: it reruns GetUsersec and then sets the
    ''' online-image items. With online images on, they are enabled only when the warrant has a
    ''' number and DoesPAYWarrantOnlineImageExist reports an image.
    ''' </summary>
    Public Property CurrWarrantRecord() As WarrantRecord
        Get
            CurrWarrantRecord = _currWarrantRecord
        End Get
        Set(ByVal value As WarrantRecord)
            _currWarrantRecord = value
            Call GetUsersec()

            If Not __CanViewWarrantOnlineImage Then
                tsmViewWarrantOnlineImage.Visible = False
                tsbViewWarrantOnlineImage.Visible = False
            Else
                ' A missing record or a warrant number that formats to empty text disables the
                ' items without calling the server.
                If _currWarrantRecord Is Nothing OrElse Format(_currWarrantRecord.Value.No, "") = "" Then
                    tsmViewWarrantOnlineImage.Enabled = False
                    tsbViewWarrantOnlineImage.Enabled = tsmViewWarrantOnlineImage.Enabled
                Else
                    Dim strMsg As String = ""
                    If DoesPAYWarrantOnlineImageExist(CurrWarrantRecord.Value.DiNo, CurrWarrantRecord.Value.No, strMsg) Then
                        tsmViewWarrantOnlineImage.Enabled = True
                        tsbViewWarrantOnlineImage.Enabled = True
                    Else
                        tsmViewWarrantOnlineImage.Enabled = False
                        tsbViewWarrantOnlineImage.Enabled = False
                    End If
                End If
            End If

        End Set
    End Property

    Public Property CurrPAYAccountsRecords() As PAYAccountsRecords
        Get
            CurrPAYAccountsRecords = _currPAYAccountsRecords
        End Get
        Set(ByVal Value As PAYAccountsRecords)
            _currPAYAccountsRecords = Value
        End Set
    End Property


    Public Property CurrCaller() As Object
        Get
            CurrCaller = _currCaller
        End Get
        Set(ByVal Value As Object)
            _currCaller = Value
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

    ''' <summary>
    ''' Private setter called from DisplayData. Every assignment reapplies the grid's account-class
    ''' setup and the account-title header style (Courier New 9, left-aligned, no padding). Only a
    ''' non-Nothing value pushes the district into the grid and acctDummy and supplies AcctTitle as
    ''' the header text. cAcctTitle must already hold the index found in PeformStartupChores.
    ''' </summary>
    Public Property CurrGLDSYSDISTObject() As GlobalServerCalls.GLDSYSDistrict
        Get
            Return _currGLDSYSDistObject
        End Get
        Private Set(ByVal value As GlobalServerCalls.GLDSYSDistrict)
            _currGLDSYSDistObject = value
            With grdDetails
                .GlobalAccountClass.Setup()
                .Columns(cAcctTitle).HeaderCell.Style.Font = New Font("Courier New", 9.0!, FontStyle.Regular)
                .Columns(cAcctTitle).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns(cAcctTitle).HeaderCell.Style.Padding = CType(New PaddingConverter().ConvertFromString("0,0,0,0"), Padding)


                If value IsNot Nothing Then
                    .GlobalGLDSYSDistrict = value.Value
                    Call modGlobal.SetUpAccountClass(Me.acctDummy, value.Value, False)
                    .Columns(cAcctTitle).HeaderText = value.Value.AcctTitle
                End If
            End With
        End Set
    End Property

    Public Property CurrDWarrantAddressRecord() As D_WARRANT_ADDRRecord
        Get
            CurrDWarrantAddressRecord = _currDWarrantAddressRecord
        End Get
        Set(ByVal Value As D_WARRANT_ADDRRecord)
            _currDWarrantAddressRecord = Value
        End Set
    End Property

    ''' <summary>
    ''' Set by ShowForm(caller) to the owner form, or Nothing when the caller is not a Form.
    ''' </summary>
    Public Property CurrCallingForm() As Form
        Get
            CurrCallingForm = _currCallingForm
        End Get
        Private Set(ByVal Value As Form)
            _currCallingForm = Value
        End Set
    End Property

#End Region


#End Region

#Region "Method Overrides"

#Region "Interface-Specific Method Overrides"
    Public Sub ClearDirtyFlag() Implements IDataForm.ClearDirtyFlag
        IsDirty = False
    End Sub

    ''' <summary>
    ''' Blanks the fields DisplayData fills, puts the empty SSN pattern into qlSSN, empties the grid
    ''' and clears the status message. The grid must be empty here because DisplayData adds rows
    ''' whose indexes start at 0.
    ''' </summary>
    Public Sub ClearForm() Implements IDataForm.ClearForm
        'Clear all form elements/controls in my data area 
        txtAmount.Clear()
        txtDate.Clear()
        txtDistrict.Clear()
        txtName.Clear()
        txtStatus.Clear()
        txtWarrantNo.Clear()
        qlSSN.Text = "   -  -    "
        grdDetails.ClearGrid()
        DisplayStatus(Nothing)

    End Sub

    Public Sub CloseForm() Implements IDataForm.CloseForm
        Me.Close()
    End Sub

    Public Sub CloseForm(ByVal caller As System.Object) Implements IDataForm.CloseForm
        'Close myself...
        Call Me.CloseForm()
    End Sub

    Public ReadOnly Property CurrDataObject As Object Implements IDataForm.CurrDataObject
        Get
            Return CurrWarrantRecord
        End Get
    End Property

    ''' <summary>
    ''' Deleting, saving and validating are not supported by this form; every overload of these
    ''' returns False.
    ''' </summary>
    Public Function DeleteData() As Boolean Implements IDataForm.DeleteData
        Return False
    End Function

    Public Function DeleteData(ByVal data As Object) As Boolean Implements IDataForm.DeleteData
        Return False
    End Function

    ''' <summary>
    ''' Main load sequence: clear, choose the mode, then, only when a warrant is set, fetch
    ''' district, address and account data while frmWait reports progress. It then fills the text
    ''' boxes, closes the wait form and fills the grid last. A missing district object shows
    ''' &lt;Name not available&gt;.
    ''' </summary>
    Public Sub DisplayData() Implements IDataForm.DisplayData
        Call Me.ClearForm()
        ' The mode is chosen before the data arrives; when it is not qdmNONE the Mode setter runs
        ' GetUsersec as well.
        Call Me.SetApplicableMode()

        If Not Me.CurrWarrantRecord Is Nothing Then

            frmWait.WaitMessage = "Retrieving district information..."
            ' Showing the wait form is best effort; errors are ignored so loading continues.
            Try
                'Activate the modeless form
                If Not frmWait.Visible Then frmWait.Show()
            Catch ex As Exception
                'Do nothing
            End Try
            ' The district is padded to three characters with leading zeros, so 7 becomes 007, and
            ' the FY is expanded with getFullYear before the lookup.
            Me.CurrGLDSYSDISTObject = GetGLDSYSDistrictObject(GetFixedLengthString(Me.CurrDist, 3, "0"c, False), getFullYear(Me.CurrFY))

            frmWait.WaitMessage = "Retrieving warrant address information..."
            Me.CurrDWarrantAddressRecord = GetD_WARRANT_ADDR(_MySocketProxy, _
                    New D_WARRANT_ADDRESSSearchParms(CurrDist, CurrFY, CurrWarrantRecord.Value.No))
            frmWait.WaitMessage = "Retrieving PAY accounts information..."
            Me.CurrPAYAccountsRecords = GetPAYAccounts(_MySocketProxy, _
                    New PAYAccountsSearchParms(CurrDist, CurrFY, CurrWarrantRecord.Value.No))

            Me.txtWarrantNo.Text = Me.CurrWarrantRecord.Value.No
            ' The SSN starts masked using the WARPYC mask count; the Show/Hide button reveals or
            ' re-masks it later.
            qlSSN.Text = FormatSSN(GetMaskedSSN(Me.CurrWarrantRecord.Value.Ssn))
            Dim strNumber As String = Me.CurrWarrantRecord.Value.VeNo
            Me.txtName.Text = Trim(Me.CurrWarrantRecord.Value.Name)
            Me.txtAddress.Text = getVendorAddressFromDwarrantAddress()
            ' The district box shows DiNo, a dash and the trimmed district name, or the
            ' placeholder when the district lookup returned Nothing.
            strNumber = Me.CurrWarrantRecord.Value.DiNo
            If CurrGLDSYSDISTObject IsNot Nothing Then
                strNumber &= ("-" & Trim(CurrGLDSYSDISTObject.Value.Name))
            Else
                strNumber &= ("-" & ("<Name not available>"))
            End If
            Me.txtDistrict.Text = strNumber
            ' A blank CurrFY falls back to the warrant's own YrNo for the displayed year.
            If Trim(Me.CurrFY) = "" Then
                Me.txtFY.Text = getFullYear(Me.CurrWarrantRecord.Value.YrNo)
            Else
                Me.txtFY.Text = getFullYear(Me.CurrFY)
            End If
            Me.txtDate.Text = GetDateInStandardTELTANORFomat(Me.CurrWarrantRecord.Value.DatePaid)
            Me.txtActionDate.Text = GetDateInStandardTELTANORFomat(Me.CurrWarrantRecord.Value.DateStamp)
            Me.txtStatus.Text = ucWarrantSearch.GetStatusDescFromCode(Me.CurrWarrantRecord.Value.Status)
            Me.txtActionDesc.Text = Trim(Me.CurrWarrantRecord.Value.Desc)
            Me.txtAmount.Text = "$" & FormatNumericString(Me.CurrWarrantRecord.Value.Amount, "#,##0.00")

            ' Sets the caption directly; the next Paint rebuilds it through SetupFormCaption.
            Me.Text = "Cancel PAY Warrants (Warrant #" & txtWarrantNo.Text & ")"
            Try
                frmWait.Close()
            Catch ex As Exception
                'Do nothing
            End Try

            ' The grid is filled only when at least one account row came back. The account-class
            ' setup below runs only when the district lookup returned an object.
            If CurrPAYAccountsRecords IsNot Nothing AndAlso _
                    CurrPAYAccountsRecords.PAYAccounts IsNot Nothing AndAlso _
                    CurrPAYAccountsRecords.PAYAccounts.Length >= 1 Then
                ' acctDummy serves as a converter in the loop below: each row's Acctclass goes
                ' into its ClipText and its Text is written to the account-title cell, using the
                ' district layout set up here.
                If CurrGLDSYSDISTObject IsNot Nothing Then Call modGlobal.SetUpAccountClass(acctDummy, CurrGLDSYSDISTObject.Value, False)
                With grdDetails
                    ' With no columns defined there is nowhere to write, so no rows are added.
                    If .ColumnCount <> 0 Then
                        Dim strTemp As String = ""
                        'Now add each value to the grid...
                        Dim numrows As Integer = 0
                        For Each rec In CurrPAYAccountsRecords.PAYAccounts
                            ' AddRow appends one row, and numrows tracks its index; the two match
                            ' only because ClearForm emptied the grid first.
                            .AddRow()
                            Me.acctDummy.ClipText = rec.Value.Acctclass
                            .SetCellValue(cAcctTitle, numrows, Me.acctDummy.Text)
                            strTemp = "$" & modGlobal.FormatNumericString(rec.Value.Amount, "#,##0.00")
                            .SetCellValue(cAmount, numrows, strTemp)
                            .SetCellValue(cLiabFlag, numrows, rec.Value.LiabFlag)
                            .SetCellValue(cDatePaid, numrows, rec.Value.DatePaid.ToShortDateString)
                            .SetCellValue(cActualDataPaid, numrows, rec.Value.ActualDatePaid.ToShortDateString)
                            .SetCellValue(cDateUsed, numrows, rec.Value.DateUsed.ToShortDateString)
                            numrows += 1
                        Next
                    End If
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a multi-line address: each non-blank address line on its own line, then City, State
    ''' Zip on the last line. When the state is blank, the comma and space after the city are
    ''' removed, so city X with zip Z gives X Z. Returns Nothing when there is no address record.
    ''' </summary>
    Private Function getVendorAddressFromDwarrantAddress() As String
        If CurrDWarrantAddressRecord Is Nothing Then
            Return Nothing
        Else
            Dim sb As New StringBuilder
            With sb
                If Not String.IsNullOrEmpty(Trim(CurrDWarrantAddressRecord.Value.VeAddr1)) Then .AppendLine(CurrDWarrantAddressRecord.Value.VeAddr1.Trim)
                If Not String.IsNullOrEmpty(Trim(CurrDWarrantAddressRecord.Value.VeAddr2)) Then .AppendLine(CurrDWarrantAddressRecord.Value.VeAddr2.Trim)
                If Not String.IsNullOrEmpty(Trim(CurrDWarrantAddressRecord.Value.VeAddr3)) Then .AppendLine(CurrDWarrantAddressRecord.Value.VeAddr3.Trim)
                If Not String.IsNullOrEmpty(Trim(CurrDWarrantAddressRecord.Value.VeCity)) Then
                    .Append(CurrDWarrantAddressRecord.Value.VeCity.Trim)
                    .Append(", ")
                End If

                If Not String.IsNullOrEmpty(Trim(CurrDWarrantAddressRecord.Value.VeState)) Then
                    .Append(CurrDWarrantAddressRecord.Value.VeState.Trim)
                    .Append(" ")
                Else
                    ' If the builder holds fewer than two characters here, Remove throws and the
                    ' error is swallowed, leaving the text as it was.
                    Try
                        'Remove the trailing ", "
                        .Remove(.Length - 2, 2)
                        .Append(" ")
                    Catch ex As Exception
                        'DO NOTHING
                    End Try
                End If

                If Not String.IsNullOrEmpty(Trim(CurrDWarrantAddressRecord.Value.VeZip)) Then .Append(CurrDWarrantAddressRecord.Value.VeZip.Trim)
            End With
            Return sb.ToString
        End If
    End Function

    ''' <summary>
    ''' The data argument is ignored; the form always displays CurrWarrantRecord.
    ''' </summary>
    Public Sub DisplayData(ByVal data As Object) Implements IDataForm.DisplayData
        Call Me.DisplayData()
    End Sub

    ''' <summary>
    ''' Sets the given mode first, but DisplayData then calls SetApplicableMode, which assigns the
    ''' mode again from the record and security flag.
    ''' </summary>
    Public Sub DisplayData(ByVal data As Object, ByVal mode As DATA_FORM_MODE) Implements IDataForm.DisplayData
        Me.Mode = mode
        Call Me.DisplayData()
    End Sub

    Public Sub DisplayStatus(ByVal msg As String) Implements IDataForm.DisplayStatus
        If _SSManager IsNot Nothing Then SSManager.setStatusMessage(msg)
    End Sub

    ''' <summary>
    ''' No retrieval happens here; data arrives through CurrWarrantRecord and DisplayData.
    ''' </summary>
    Public Sub GetData() Implements IDataForm.GetData
    End Sub

    Public Sub GetData(ByVal parms As Object) Implements IDataForm.GetData
    End Sub

    Public Property HatchColor() As System.Drawing.Color Implements IDataForm.HatchColor
        Get
            ' Nothing for a Color structure is its default value, Color.Empty.
            Return Nothing
        End Get
        Set(ByVal value As System.Drawing.Color)
        End Set
    End Property

    ''' <summary>
    ''' Requires CurrWarrantRecord to be set, since the warrant number is read through Value.
    ''' </summary>
    Public ReadOnly Property ID() As String Implements IDataForm.ID
        Get
            Return CurrWarrantRecord.Value.No
        End Get
    End Property

    Public Property IsDirty() As Boolean Implements IDataForm.IsDirty
        Get
            Return _isDirty
        End Get
        Set(ByVal Value As Boolean)
            _isDirty = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting the mode also refreshes the status strip and, for any mode other than qdmNONE,
    ''' reruns GetUsersec.
    ''' </summary>
    Public Property Mode() As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE Implements IDataForm.Mode
        Get
            Return _mode
        End Get
        Set(ByVal value As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
            _mode = value
            SetFormMode(value)
        End Set
    End Property

    Public Function SaveData() As Boolean Implements IDataForm.SaveData
        Return False
    End Function

    Public Function SaveData(ByVal data As Object) As Boolean Implements IDataForm.SaveData
        Return False
    End Function

    Public Sub SetDirtyFlag() Implements IDataForm.SetDirtyFlag
        IsDirty = True
    End Sub

    Public Sub SetFormMode() Implements IDataForm.SetFormMode
        SetFormMode(Mode)
    End Sub

    ''' <summary>
    ''' The panel text is the enum name with any Mode substring removed; names such as qdmView and
    ''' qdmNONE contain no Mode, so they appear unchanged.
    ''' </summary>
    Public Sub SetFormMode(ByVal theMode As DATA_FORM_MODE) Implements IDataForm.SetFormMode
        If _SSManager IsNot Nothing Then _SSManager.DataAccessModePanel.Text = Replace(theMode.ToString, "Mode", "")
        If theMode <> DATA_FORM_MODE.qdmNONE Then
            'Also change the other controls on the form...
            GetUsersec()
        End If
    End Sub

    ''' <summary>
    ''' Modal: owned by the caller when it is a Form, otherwise shown without an owner.
    ''' </summary>
    Public Sub ShowForm(ByVal caller As System.Object) Implements IDataForm.ShowForm
        Dim callingForm As Form = TryCast(caller, Form)
        If callingForm IsNot Nothing Then
            CurrCallingForm = callingForm
            Me.ShowDialog(callingForm)
        Else
            CurrCallingForm = Nothing
            Me.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Modeless, unlike the single-argument overload, and the mode is applied before showing.
    ''' </summary>
    Public Sub ShowForm(ByVal caller As Object, ByVal mode As DATA_FORM_MODE) Implements IDataForm.ShowForm
        Me.CurrCaller = caller
        Me.Mode = mode
        MyBase.Show()
    End Sub

    Public Function ValidateData() As Boolean Implements IDataForm.ValidateData
        Return False
    End Function

    Public Function ValidateData(ByVal data As Object) As Boolean Implements IDataForm.ValidateData
        Return False
    End Function
#End Region

#Region "Form-Specific Method Overrides"
    ''' <summary>
    ''' The button text is the only record of whether the full SSN is showing; Show SSN means the
    ''' masked value is displayed. A loaded warrant record is required.
    ''' </summary>
    Private Sub btnShowHideSSN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShowHideSSN.Click
        'Flip between the masked and the full SSN
        If btnShowHideSSN.Text = "Show SSN" Then
            'Was masked.  Show all 9 digits (formatted)
            qlSSN.Text = modGlobal.FormatSSN(CurrWarrantRecord.Value.Ssn)
            btnShowHideSSN.Text = "Hide SSN"
        Else
            'Was unmasked.  Show the SSN with its leading digits masked (formatted)
            qlSSN.Text = modGlobal.FormatSSN(GetMaskedSSN(CurrWarrantRecord.Value.Ssn))
            btnShowHideSSN.Text = "Show SSN"
        End If
    End Sub

    ''' <summary>
    ''' Takes characters 2 to 10 of an SSN longer than nine, then replaces the first SSNMaskChars
    ''' characters with asterisks: with 5 and 123456789 the result is *****6789, and with 0 the SSN
    ''' comes back unmasked. A count above 9 makes Mid throw after the asterisks are set, leaving
    ''' only asterisks; a negative count throws earlier and the empty string is returned.
    ''' </summary>
    Private Function GetMaskedSSN(ByVal theSSN As String) As String
        Dim strBuilder As String = ""
        If theSSN.Length > 9 Then theSSN = Mid(theSSN, 2, 9)

        'Give it a run...
        Try
            Dim SSNMaskChars As Integer = USERSEC_WARPYC.SSNMaskChars
            If SSNMaskChars = 0 Then
                strBuilder = theSSN
            Else
                'Can replace masking chars with variable length '*'s
                strBuilder = New String("*"c, SSNMaskChars)
                strBuilder &= Mid(theSSN, SSNMaskChars + 1, 9 - SSNMaskChars)
            End If
        Catch ex As Exception
            'do nothing
        End Try

        Return strBuilder
    End Function


    ''' <summary>
    ''' Sends the uncancel for the loaded warrant using the form's district and the warrant's own
    ''' year expanded by getFullYear; the call waits for the reply, and the result is shown only on
    ''' the status strip.
    ''' </summary>
    Private Sub tsmUncancelWarrant_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles tsmUncancelWarrant.Click, tsbUncancelWarrant.Click
        Call UncancelPAYWarrant(_MySocketProxy, CurrDist, getFullYear(CurrWarrantRecord.Value.YrNo), CurrWarrantRecord.Value.No)

    End Sub


    ''' <summary>
    ''' Sends command 13/02 to the GLD WARR GENERAL task, then blocks in a DoEvents loop until the
    ''' reply or a timeout clears _IsProcessing. Always returns an empty string; the outcome is
    ''' reported through DisplayStatus in ProcessUncancelPAYWarrant.
    ''' </summary>
    Protected Friend Function UncancelPAYWarrant( _
    ByRef SearchSocket As TELTANORSocketProxy, _
    ByVal _district As String, _
    ByVal _year As String, _
    ByVal _warrant As String) As String

        ' Key sent to the server: the district left-padded to three characters with zeros, then
        ' the year and warrant strings unchanged, e.g. district 7 becomes 007 before the year.
        Dim DVF As String = _district.PadLeft(3, "0"c) & _
                            _year & _
                            _warrant


        ' Record caching is switched on because the receive handler reads the reply fields from
        ' _SCB.Records.
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        ' Each handler is removed before it is added, so repeated uncancel clicks cannot leave two
        ' subscriptions that would each handle the same reply; removing a handler that is not
        ' attached does nothing.
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUncancelPAYWarrant
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUncancelPAYWarrant
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _
            _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        ' Set before sending: a reply processed during SendCommand clears it, and setting it
        ' afterwards would overwrite that and leave the loop waiting.
        _IsProcessing = True

        Dim objServerTaskInfo As New ServerTaskInfo( _
            "GLD", "WARR", "GENERAL")
        SearchSocket.SendCommand(objServerTaskInfo, _
            New ServerCommandInfo(objServerTaskInfo, "13", "02", "00", "N", DVF))

        ' DoEvents lets socket callbacks and other UI messages run; the loop ends only when a
        ' handler clears the shared flag.
        Do While _IsProcessing
            Application.DoEvents()
        Loop
        Return ""
    End Function

    ''' <summary>
    ''' Receive handler for the uncancel reply. It acts only on a header whose trimmed task, command
    ''' and option compose GLD.WARR.GENERAL.13.02, and it unsubscribes both handlers before reading
    ''' the status. Status 03 shows the info text plus the first cached record on a second line when
    ''' present, and 04 shows just the info text. The Finally clears _IsProcessing for every
    ''' matching reply, whatever the status, while other replies leave the wait running.
    ''' </summary>
    Private Sub ProcessUncancelPAYWarrant(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, _
        ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        Dim sString As String = "GLD" & "." & "WARR" & "." & "GENERAL" & "." & _
            "13" & "." & "02"
        Dim sTest As String = Trim(MH.strTask_App) & "." & _
                Trim(MH.strTask_Module) & "." & _
                Trim(MH.strTask_Task) & "." & _
                MH.strCmd & "." & _
                MH.strOption

        If sTest = sString Then

            If MH.strCmd = "13" And _
                    MH.strOption = "02" Then
                Try
                    RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUncancelPAYWarrant
                    RemoveHandler _
                        _SCB.NotifyServerTimeout, AddressOf HandleTimeout

                    Select Case MH.strStatus
                        Case "03"
                            ' If Records has no element 0, the index throws; the Catch swallows
                            ' it, the Finally still ends the wait, and no status is shown.
                            Dim strFields() As String = _SCB.Records
                            Dim strWork As String = ""
                            If strFields(0) IsNot Nothing Then
                                strWork = Trim(strInfo) & vbCrLf & Trim(strFields(0))
                            Else
                                strWork = Trim(strInfo)
                            End If
                            Call DisplayStatus(strWork)
                            _IsProcessing = False
                        Case "04"
                            Call DisplayStatus(Trim(strInfo))
                            _IsProcessing = False
                    End Select

                Catch ex As Exception
                Finally
                    _IsProcessing = False
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Timeout path: drops both subscriptions, each in its own Try so a failure on one still
    ''' attempts the other, then clears the shared flag so the loop in UncancelPAYWarrant returns
    ''' without any status message.
    ''' </summary>
    Private Sub HandleTimeout(sender As Object)
        Try
            RemoveHandler _
              _SCB.NotifyReceiveComplete, AddressOf ProcessUncancelPAYWarrant
        Catch ex As Exception
        End Try
        Try
            RemoveHandler _
                _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        _IsProcessing = False
    End Sub

#End Region

#End Region

End Class
