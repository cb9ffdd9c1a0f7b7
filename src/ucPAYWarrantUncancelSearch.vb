' Provides a docked search panel for canceled pay warrants: the user picks a district, fiscal
' year, warrant number range, date range and optionally an employee ID or SSN, and the matching
' warrants fill a results grid. PerformSearch runs ValidateSearchParms, saves the accepted
' criteria into the presets object, builds WarrantSearchParms for warrant type "PAY" with the
' panel's status, and passes them through GetWarrants to WarrantManager.SearchWarrants.
' DisplayWarrants fills the grid and tags each row with its WarrantRecord. A double-click,
' Ctrl+Enter or a search with exactly one result hands that record to a frmWARUCP form that is
' kept in a field and reused. GetOneWarrant re-reads a single warrant and refreshes its row
' through UpdateWarrantInGrid.
#Region "Imports clauses"
Option Strict On
Option Explicit On


Imports System.ComponentModel
Imports System.Data.SqlTypes
Imports System.Runtime.InteropServices
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.QSSNETGUIs

Imports System.Windows.Forms.DataGridViewColumn
#End Region

Public Class ucPAYWarrantUncancelSearch

    ''' <summary>
    ''' Shared by every instance of the control, so the code table is filled once by the shared
    ''' constructor rather than once per panel.
    ''' </summary>
    Private Shared _statusDictionary As Dictionary(Of String, String) = New Dictionary(Of String, String)

    ''' <summary>
    ''' Holds the status codes and their descriptions in a dictionary for easy look up given a status code
    ''' </summary>
    Public Shared Property StatusDictionary As Dictionary(Of String, String)
        Get
            Return _statusDictionary
        End Get
        Private Set(ByVal value As Dictionary(Of String, String))
            _statusDictionary = value
        End Set
    End Property

    ''' <summary>
    ''' Initializes the statuas dictionary with the allowed status codes and their descriptions.
    ''' This is done only once - for the control class
    ''' </summary>
    Private Shared Sub InitStatusDictionary()
        ' "C" is the only code registered, and it matches the default value of _searchStatus.
        StatusDictionary.Add("C", "Canceled")
    End Sub

    ''' <summary>
    ''' Control class constructor - inintializes status dictionary
    ''' </summary>
    Shared Sub New()
        InitStatusDictionary()
    End Sub

    ''' <summary>
    ''' Returns the description of a status code, or Nothing if the code is blank or unknown
    ''' </summary>
    Public Shared Function GetStatusDescFromCode(ByVal code As String) As String
        ' Blank or whitespace-only input returns Nothing before the dictionary is touched.
        If String.IsNullOrEmpty(Trim(code)) Then
            Return Nothing
        Else
            Dim desc As String = Nothing
            ' The lookup uses the code as given, untrimmed and case-sensitive, so " C" or "c"
            ' returns Nothing.
            If StatusDictionary.ContainsKey(code) Then desc = StatusDictionary(code)
            Return desc
        End If
    End Function

    ''' <summary>
    ''' Raised by PerformSearch instead of searching; the argument is WarrantTo minus WarrantFrom,
    ''' for example 150 for 100 to 250.
    ''' </summary>
    Public Event SearchRangeTooWide(searchcount As Integer)

    ''' <summary>
    ''' Starts at the logged-on user's district; DistFYSelectionChanged later overwrites it with the
    ''' district combo's selected tag.
    ''' </summary>
    Private _currDist As String = TELTANORClass.UserDiNo

    Public Property CurrDist() As String
        Get
            Return _currDist
        End Get
        Set(ByVal Value As String)
            _currDist = Value
        End Set
    End Property

    ''' <summary>
    ''' Starts at the logged-on user's year; it follows the year combo's selected tag in the same
    ''' way.
    ''' </summary>
    Private _currFY As String = TELTANORClass.UserYear

    Public Property CurrFY() As String
        Get
            Return _currFY
        End Get
        Set(ByVal Value As String)
            _currFY = Value
        End Set
    End Property

    Private _SSNFormat As String


    ''' <summary>
    ''' Assigned again by the protected constructor. PerformSearch writes the accepted criteria into
    ''' this object, and the Load handler reads them back to prefill the panel.
    ''' </summary>
    Private ReadOnly _currPresets As WarrantPresets.WARUCPPresets = WarrantPresets.DefaultWarrantPresets.WARUCP
    ''' <summary>
    ''' Sent as the Status of every search this panel runs; a subclass can supply a different value
    ''' through the protected constructor.
    ''' </summary>
    Private ReadOnly _searchStatus As String = "C"

    Friend ReadOnly Property CurrPresets() As WarrantPresets.WARUCPPresets
        Get
            Return _currPresets
        End Get
    End Property

    Private _ssn As String = ""

    Private _KeepMsg As Boolean

    ''' <summary>
    ''' Holds the record from the last row opened, taken from that grid row's Tag.
    ''' </summary>
    Private _currWarrant As WarrantManager.WarrantRecord

    Public Property CurrWarrant() As WarrantManager.WarrantRecord
        Get
            Return _currWarrant
        End Get
        Set(ByVal Value As WarrantManager.WarrantRecord)
            _currWarrant = Value
        End Set
    End Property

    ''' <summary>
    ''' Kept across selections so that one detail form is reused; it is recreated only when it is
    ''' missing or has been disposed.
    ''' </summary>
    Private _frmWARUCP As frmWARUCP

    Private _selectBlank As Boolean

    Private zerodate As Date = TELTANORDateTimePicker2.ZERO_DATE

    ''' <summary>
    ''' True while a district or year list is open; it stops the Enter key that picks a list item
    ''' from also starting a search.
    ''' </summary>
    Private _cmdDropped As Boolean

    ''' <summary>
    ''' InitializeComponent must run first, because the drop-down handlers and the startup chores
    ''' both use the designer-created combos, grid and pickers.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddDropDownHandler()
        Me.Dock = DockStyle.Fill
        PerformStartupChores()
    End Sub

    ''' <summary>For a search panel of the same criteria and grid: its own presets and status searched.</summary>
    Protected Sub New(ByVal presets As WarrantPresets.WARUCPPresets, ByVal searchStatus As String)
        ' Chaining to the public constructor runs all of the startup chores first. The new presets
        ' take effect because the Load handler reads them later.
        Me.New()
        _currPresets = presets
        _searchStatus = searchStatus
    End Sub

    Protected Overridable Sub ShowSelectedWarrant()
        Try
            ' The current row's Tag holds the WarrantRecord stored by DisplayWarrants or
            ' UpdateWarrantInGrid. If there is no usable row, the cast or index throws and the
            ' method quietly returns.
            CurrWarrant = CType(grdSearchResults.Rows(grdSearchResults.GetCurrentRow()).Tag, WarrantManager.WarrantRecord)
        Catch ex As Exception
            Return
        End Try

        ' A record whose district is "00" is never opened.
        If CurrWarrant IsNot Nothing AndAlso CurrWarrant.Value.DiNo <> "00" Then

            If (_frmWARUCP Is Nothing) OrElse (_frmWARUCP.IsDisposed) Then
                ' The form is built with the warrant's own district and year, not the panel's, so
                ' a search across all districts still opens the correct one.
                _frmWARUCP = New frmWARUCP(Me, CurrWarrant.Value.DiNo, CurrWarrant.Value.YrNo, CurrWarrant)
            Else
                With _frmWARUCP
                    .CurrDist = CurrWarrant.Value.DiNo
                    .CurrFY = CurrWarrant.Value.YrNo
                    .CurrWarrantRecord = CurrWarrant
                End With
            End If

            ' The form's fields are refreshed before it is shown, so a reused form never shows the
            ' previous warrant.
            _frmWARUCP.DisplayData()

            Try
                _frmWARUCP.ShowForm(_mainForm)

            Catch ex As InvalidOperationException
                ' If ShowForm throws InvalidOperationException, the form is hidden and shown once
                ' more; any other exception is ignored and the form stays as it is.
                _frmWARUCP.Visible = False
                _frmWARUCP.ShowForm(_mainForm)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Validates search parameters. Note that if the dist is blank or "00",
    ''' warrant number must be given. If the fy is blank, then the dist must be given
    ''' </summary>
    Private Function ValidateSearchParms() As Boolean

        ' Every failure path below leaves its own message in the main form's status bar; success
        ' clears it.
        DisplayStatusInMainForm("Validating entries ...")

        ' The number boxes are normalized first, so the IsNumeric tests below see the same text
        ' that the search will use.
        FormatNumericFields()

        'validate combinations
        If Trim(CurrDist) <> "" AndAlso CurrDist <> "00" Then
            If Trim(CurrFY) <> "" Then
                'dist and year specified - this is what we accept for a search - all ok, no need to validate warrant nos..
            Else
                'dist spec'd but year not spec'd - don't accept
            End If
        End If

        'dist is blank, or year is not numeric, then warrant no or range must be specd
        If (Trim(CurrDist) = "") OrElse Not (IsNumeric(cmbFY.Text)) Then 'dist and year not both entered

            'warrant no must be spec'd
            If Not IsNumeric(txtWarrantFrom.Text) Then
                DisplayStatusInMainForm("A search in all districts or all years must be limited by warrant number (individual or range)")
                Return False
            End If

        End If

        ' A specific district and year must exist as a district object. The district is passed
        ' padded with '0' to three characters, and the year is expanded by getFullYear.
        If Trim(CurrDist) <> "" AndAlso CurrDist <> "00" AndAlso Trim(CurrFY) <> "" _
            AndAlso GetGLDSYSDistrictObject(CoreRoutines.GetFixedLengthString(CurrDist, 3, "0"c, False), getFullYear(CurrFY)) Is Nothing Then

            DisplayStatusInMainForm("The selected Dist/FY information is not available")
            Return False
        End If

        'warrant no validation
        If Not IsNumeric(txtWarrantFrom.Text) Then
            If Not IsNumeric(txtWarrantTo.Text) Then
                'that's ok - no warrnt range input
            Else
                DisplayStatusInMainForm("Please enter the 'Warrant from' value")
                txtWarrantTo.Focus()
                Return False
            End If
        Else
            If IsNumeric(txtWarrantTo.Text) Then
                ' The range bounds are compared as integers, not text; Warrant from 120 with
                ' Warrant to 100 is rejected.
                If CInt(Trim(txtWarrantTo.Text)) < CInt(Trim(txtWarrantFrom.Text)) Then
                    DisplayStatusInMainForm("'Warrant from' value should be less/equal to 'Warrant to'")
                    txtWarrantTo.Focus()
                    Return False
                End If
            End If
        End If

        'date range validation
        If Not isZeroDate(qdtEndDate.DateOnScreen) AndAlso qdtEndDate.DateOnScreen < qdtStartDate.DateOnScreen Then
            DisplayStatusInMainForm("'Date from' value should be less/equal to 'Date to'")

            qdtStartDate.Focus()
            Return False
        End If

        ' The employee ID box becomes a nine-character _ssn. Non-numeric text becomes nine spaces,
        ' and text equal to the last _ssn is kept as it is.
        If Not IsNumeric(txtEmployeeID.Text) Then
            txtEmployeeID.Text = ""
            _ssn = Space(9)
        ElseIf txtEmployeeID.Text <> _ssn Then
            If txtEmployeeID.Text.Length <= 6 Then
                ' Up to six characters are treated as an employee ID: they are padded with '0' to
                ' six characters and then with spaces to nine, so "1234" becomes "001234" followed
                ' by three spaces.
                _ssn = CoreRoutines.GetFixedLengthString(CoreRoutines.GetFixedLengthString(Trim(txtEmployeeID.Text), 6, "0"c, False), 9, " "c, True)
            ElseIf txtEmployeeID.Text.Length = 9 Then
                _ssn = txtEmployeeID.Text
            Else
                ' Lengths seven and eight fit neither format and are dropped as nine spaces, which
                ' then do not count as an ID below.
                _ssn = Space(9)
            End If
        End If

        ' The box shows the value without its trailing padding, while _ssn keeps the padded form
        ' for PerformSearch.
        txtEmployeeID.Text = _ssn.TrimEnd
        If IsNumeric(_ssn) Then
            ' Searching by employee ID or SSN requires one specific district; blank and "00" are
            ' both refused.
            If Trim(CurrDist) = "" OrElse CurrDist = "00" Then
                DisplayStatusInMainForm("To search by Employee ID or SSN, a District must be selected")
                cmbDistrict.Focus()
                Return False
            End If
        End If

        DisplayStatusInMainForm("")  'clear the display 
        Return True

    End Function

    Private Sub DisplayStatusInMainForm(ByVal msg As String)
        _mainForm.DisplayStatus(msg)
    End Sub

    Private Sub FormatNumericFields()
        ' Each call uses a new CancelEventArgs that nothing reads, so these calls only reformat
        ' the text and never block focus changes.
        HandleNumericFieldsValidating(Me.txtWarrantFrom, New CancelEventArgs())
        HandleNumericFieldsValidating(Me.txtWarrantTo, New CancelEventArgs())

        ' The employee ID box gets the same formatting, even though its Validating event is not
        ' wired to the handler.
        HandleNumericFieldsValidating(Me.txtEmployeeID, New CancelEventArgs())

    End Sub


    Private Sub PerformStartupChores()

        btnEmpSearch.Image = TELTANORGlobal.GetTELTANORIcon("icoQSSPERPAYQUERY24").ToBitmap
        Me.ToolTip1.SetToolTip(Me.btnEmpSearch, "Search for Employee")

        ' The order matters. CurrDist and CurrFY are set before the combos are loaded, and the
        ' year list exists before its selection is made.
        SetDistFY()
        LoadDistrictDropdown(cmbDistrict, True, True, "  ", False, False)
        PopulateFiscalYears()
        ResetDates()
        Me.ClearResultsGrid()
        Me.EnableDisableDistFYChange()
        ' Only the header alignment is set here; the amount cell alignment comes from the
        ' designer.
        grdSearchResults.Columns("colAmount").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub

    Private Sub EnableDisableDistFYChange()

        ' Security settings decide whether the user may move off their district or logon year; the
        ' Load handler checks the same Editable flags before restoring presets.
        cmbDistrict.Editable = UserSecurityManager.USERSEC_WARPAY.CanChangeDistrict
        cmbFY.Editable = Not UserSecurityManager.USERSEC_WARPYC.RestrictToLogonYear

    End Sub

    Private Sub ResetDates()

        With qdtStartDate
            ' Both pickers are reset to the standard style with no date, which PerformSearch and
            ' validation treat as the zero date.
            .Style = TELTANORDatePickerStyle.standard
            .ClearDate()
        End With

        With qdtEndDate
            .Style = TELTANORDatePickerStyle.standard
            .ClearDate()
        End With

    End Sub

    Private Sub PopulateFiscalYears()

        With cmbFY
            .Items.Clear()
            ' The blank first entry, at index 0, stands for all years; the Load handler selects it
            ' when the saved year is not numeric.
            .AddItem("", "")
            ' The list holds 100 years, 1950 through 2049, each with the same text and tag.
            Dim i As Integer : For i = 1950 To 2049
                .AddItem(i.ToString, i.ToString)
            Next
            ' The user's year is passed through getFullYear so that it matches the four-digit tags
            ' added above.
            SelectItemByString(Me.cmbFY, getFullYear(TELTANORClass.UserYear), True, True, -1)
        End With
    End Sub

    ' The district and year checks read CurrDist and CurrFY, so they follow the combos.
    Private Sub DistFYSelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbDistrict.SelectedIndexChanged, cmbFY.SelectedIndexChanged
        ' Both values come from item tags, not display text, so a blank item gives a blank
        ' district or year.
        CurrDist = GetSelectedListItemTagString(cmbDistrict)
        CurrFY = GetSelectedListItemTagString(cmbFY)
        ' A non-numeric district, such as the blank item, is labelled "all districts" instead of
        ' being looked up.
        qlDistrictName.Text = If(IsNumeric(CurrDist), GetDistrictName(CurrDist), "all districts")
    End Sub

    ' The employee picker searches the chosen district; the picked employee's SSN fills the box.
    Private Sub btnEmpSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEmpSearch.Click
        Try
            ' The handler is removed before it is added so that repeated clicks never attach it
            ' twice to the same picker form.
            RemoveHandler EntryPoint.EmpSearchForm.EmployeeSelected, AddressOf EmpSearchEmployeeSelected
            AddHandler EntryPoint.EmpSearchForm.EmployeeSelected, AddressOf EmpSearchEmployeeSelected
            EntryPoint.EmpSearchForm.CurrDistrict = CurrDist
            EntryPoint.EmpSearchForm.ActiveOnly = False
            EntryPoint.EmpSearchForm.ShowDialog()
            ' The handler is detached again after the modal dialog closes, so later picks made by
            ' other callers do not reach this control.
            RemoveHandler EntryPoint.EmpSearchForm.EmployeeSelected, AddressOf EmpSearchEmployeeSelected
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EmpSearchEmployeeSelected(ByVal SelectedEmployee As Employee.EMP_DATA)
        ' Only the SSN is copied; ValidateSearchParms normalizes it when the next search runs.
        txtEmployeeID.Text = SelectedEmployee.SSN
    End Sub

    Private Sub SetDistFY()
        CurrFY = TELTANORClass.UserYear

        CurrDist = TELTANORClass.UserDiNo

        ' The combos get text here, but the Load handler later selects matching items by string,
        ' which is what fires DistFYSelectionChanged.
        cmbDistrict.Text = CurrDist
        cmbFY.Text = CurrFY

        qlDistrictName.Text = GetDistrictName(CurrDist)

    End Sub

    Private Sub ucWarrantUncancelSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'should we restore the last used criteria?
        Try
            'restore last used defaults

            If cmbDistrict.Enabled AndAlso cmbDistrict.Editable Then SelectItemByString(Me.cmbDistrict, _currPresets.di, True, True, -1) Else SelectItemByString(Me.cmbDistrict, _currDist, True, True, -1)


            If cmbFY.Enabled AndAlso cmbFY.Editable Then
                ' A saved year that is not numeric selects the blank all-years item.
                If IsNumeric(_currPresets.fy) Then
                    SelectItemByString(Me.cmbFY, getFullYear(_currPresets.fy), True, True, -1)
                Else
                    cmbFY.SelectedIndex = 0
                End If
            Else
                SelectItemByString(Me.cmbFY, _currFY, True, True, -1)
            End If

            Me.txtWarrantFrom.Text = _currPresets.WarrantFrom
            Me.txtWarrantTo.Text = _currPresets.WarrantTo
            ' Any exception while restoring presets leaves the panel with whatever was set so far.
            SetupGridColumnHeaders(grdSearchResults)


        Catch ex As Exception
            Return
        End Try
    End Sub

    Private Sub ucWarrantUncancelSearch_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Stretches the results panel to stay 11 pixels above the control's bottom edge.
        pnlSearchResults.Height = Me.Height - pnlSearchResults.Top - 11

    End Sub

#Region "Methods"

    ''' <summary>
    ''' Joins the drop down handlers of the combo boxes
    ''' </summary>
    Private Sub AddDropDownHandler()
        Try
            'disable enter key to cycle thru combo box selctions
            Dim cmb As ComboBox = cmbDistrict
            ' The same two handlers serve both combos and share the single _cmdDropped flag.
            AddHandler cmb.DropDown, AddressOf cmb_DropDown
            AddHandler cmb.DropDownClosed, AddressOf cmb_DropDownClosed

            cmb = cmbFY
            AddHandler cmb.DropDown, AddressOf cmb_DropDown
            AddHandler cmb.DropDownClosed, AddressOf cmb_DropDownClosed

        Catch ex As Exception
            Return
        End Try



    End Sub


    Private Sub txtWarrantFrom_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEmployeeID.KeyUp, txtWarrantTo.KeyUp, txtWarrantFrom.KeyUp
        ' Only a plain Enter, with no Ctrl, Alt or Shift, starts a search from the warrant or
        ' employee boxes.
        If e.KeyCode = Keys.Enter AndAlso Not e.Control AndAlso Not e.Alt AndAlso Not e.Shift Then PerformSearch()
    End Sub

    Private Sub cmb_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbDistrict.KeyUp, cmbFY.KeyUp
        ' In the combos, Enter searches only when no list is open or closing, as the timer below
        ' controls.
        If Not _cmdDropped AndAlso e.KeyCode = Keys.Enter AndAlso Not e.Control AndAlso Not e.Alt AndAlso Not e.Shift Then _
            PerformSearch()
    End Sub

    'Disable the enter key from activating search button when rolling thru a dropdown combo box, by setting keyhandled to the enter key

    Private Sub cmb_DropDown(ByVal sender As Object, ByVal e As System.EventArgs)
        _cmdDropped = True
    End Sub

    Private Sub cmb_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The flag is not cleared directly. The timer clears it a tick later, after the key-up of
        ' the Enter that closed the list has been checked and ignored.
        tmrDropClosed.Start()
    End Sub

    Private Sub tmrDropClosed_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrDropClosed.Tick
        _cmdDropped = False
        ' The timer is stopped after one tick, so each closing of a list gives exactly one delay.
        tmrDropClosed.Stop()
    End Sub

    ''' <summary>
    ''' Performs entry validation and then a search; displays the
    ''' results in the grid
    ''' </summary>
    Friend Sub PerformSearch()
        Dim searchParms As WarrantManager.WarrantSearchParms
        Dim wrs As WarrantManager.WarrantRecords

        _KeepMsg = True

        DisplayStatusInMainForm("Validating search parameters ...")

        'validate
        If Not ValidateSearchParms() Then
            _KeepMsg = False
            Return
        End If
        _KeepMsg = False
        ' The presets are saved after validation but before the range-width check, so a range that
        ' is too wide is still remembered.
        With CurrPresets
            .di = Format(GetSelectedListItemTagString(Me.cmbDistrict), "")
            .fy = Format(GetSelectedListItemTag(Me.cmbFY), "")
            .WarrantFrom = txtWarrantFrom.Text
            .WarrantTo = txtWarrantTo.Text
            .DateFrom = qdtStartDate.DateOnScreen
            .DateTo = qdtEndDate.DateOnScreen
            .status = _searchStatus

        End With

        'search
        searchParms = New WarrantManager.WarrantSearchParms

        With searchParms
            .WarrantType = "PAY"
            .Dist = GetSelectedListItemTagString(Me.cmbDistrict)
            .FY = CType(GetSelectedListItemTag(Me.cmbFY), String)
            .WarrantFrom = txtWarrantFrom.Text
            If String.IsNullOrEmpty(.WarrantFrom) Then
                ' A blank starting number becomes eight spaces; otherwise it is padded with '0' to
                ' eight characters, so "123" becomes "00000123".
                .WarrantFrom = Space(8)
            Else
                .WarrantFrom = CoreRoutines.GetFixedLengthString(.WarrantFrom, 8, "0"c, False)
            End If
            .WarrantTo = txtWarrantTo.Text
            ' A missing or non-numeric end number makes the range a single warrant, or stays blank
            ' when the start is blank too.
            If Not IsNumeric(.WarrantTo) Then .WarrantTo = .WarrantFrom
            .DateFrom = qdtStartDate.DateOnScreen
            .DateTo = qdtEndDate.DateOnScreen
            If _
                isZeroDate(.DateTo) _
                Then .DateTo = .DateFrom

            .Status = _searchStatus
            If IsNumeric(_ssn) Then
                .ssn_empid = CoreRoutines.GetFixedLengthString(Trim(_ssn), 9, " "c, True)
            Else
                ' Nine spaces mean no employee filter; the value from ValidateSearchParms is
                ' passed only when it is numeric.
                .ssn_empid = Space(9)
            End If
            .HandWarrantFlag = " "

            Dim no1 As Integer, no2 As Integer
            ' TryParse leaves 0 for blank values, so a search without warrant numbers gives a span
            ' of 0 and passes.
            Int32.TryParse(.WarrantFrom, no1)
            Int32.TryParse(.WarrantTo, no2)
            ' The span is tested, not the count of warrants found. From 100 to 250 gives 150,
            ' which raises SearchRangeTooWide and skips the search; from 100 to 200 gives exactly
            ' 100 and is allowed.
            If no2 - no1 > 100 Then
                _KeepMsg = False
                RaiseEvent SearchRangeTooWide(no2 - no1)
                Return
            End If
        End With

        DisplayStatusInMainForm("Searching ...")

        wrs = GetWarrants(searchParms)
        If wrs IsNot Nothing Then
            If wrs.Warrants IsNot Nothing Then
                Dim plural As String = ""
                ' Any count other than 1, including an empty array, gets "(s)", as in "0 warrant
                ' record(s) found".
                If wrs.Warrants.Length <> 1 Then plural = "(s)"
                DisplayStatusInMainForm(wrs.Warrants.Length.ToString & " warrant record" & plural & " found")
            Else
                DisplayStatusInMainForm("No warrant records found")
            End If
        Else
            DisplayStatusInMainForm("No warrant records found")
        End If

        ' Called even when nothing was found, so an empty or failed search still clears the old
        ' rows.
        DisplayWarrants(wrs)

        _KeepMsg = False

    End Sub


    ''' <summary>
    ''' Displays warrant records passed in into the grid
    ''' </summary>
    ''' <param name="warrants"></param>
    Friend Sub DisplayWarrants(ByVal warrants As WarrantManager.WarrantRecords)

        ' Columns are found by name, so the designer can reorder them without breaking this fill.
        Dim colWarrantNumber As Integer = grdSearchResults.Columns.Item("colWarrantNumber").Index
        Dim colDistrict As Integer = grdSearchResults.Columns.Item("colDistrict").Index
        Dim colYear As Integer = grdSearchResults.Columns.Item("colYear").Index
        Dim colDatePaid As Integer = grdSearchResults.Columns.Item("colDatePaid").Index
        Dim colStatus As Integer = grdSearchResults.Columns.Item("colStatus").Index
        Dim colFlag As Integer = grdSearchResults.Columns.Item("colFlag").Index
        Dim colCancelDate As Integer = grdSearchResults.Columns.Item("colCancelDate").Index
        Dim colVendor As Integer = grdSearchResults.Columns.Item("colVendor").Index
        Dim colSSN As Integer = grdSearchResults.Columns.Item("colSSN").Index
        Dim colName As Integer = grdSearchResults.Columns.Item("colName").Index
        Dim colAmount As Integer = grdSearchResults.Columns.Item("colAmount").Index
        Dim colDescription As Integer = grdSearchResults.Columns.Item("colDescription").Index
        Dim colReissueNo As Integer = grdSearchResults.Columns.Item("colReissueNo").Index
        Dim colProcessDate As Integer = grdSearchResults.Columns.Item("colProcessDate").Index
        Dim colProcessID As Integer = grdSearchResults.Columns.Item("colProcessID").Index
        Dim colProcessTime As Integer = grdSearchResults.Columns.Item("colProcessTime").Index
        Dim colRefType As Integer = grdSearchResults.Columns.Item("colRefType").Index
        Dim colRefNo As Integer = grdSearchResults.Columns.Item("colRefNo").Index
        Dim colPerEnd As Integer = grdSearchResults.Columns.Item("colPerEnd").Index
        Dim colComment As Integer = grdSearchResults.Columns.Item("colComment").Index

        With grdSearchResults
            ' The grid is cleared first, so with no warrants the method leaves an empty grid.
            .ClearGrid()

            If warrants IsNot Nothing AndAlso warrants.Warrants IsNot Nothing AndAlso warrants.Warrants.Length >= 1 Then

                Dim iRow As Integer = 0
                Dim w As WarrantManager.WarrantRecord
                For Each w In warrants.Warrants
                    .AddRow()
                    ' Rows are addressed by iRow, which assumes AddRow appends each new row at the
                    ' end, starting from 0 after ClearGrid.
                    .SetCellValue(colWarrantNumber, iRow, w.Value.No)
                    .SetCellValue(colDistrict, iRow, w.Value.DiNo)
                    .SetCellValue(colYear, iRow, getFullYear(w.Value.YrNo))
                    .SetCellValue(colDatePaid, iRow, GetDateInStandardTELTANORFomat(w.Value.DatePaid))
                    .SetCellValue(colStatus, iRow, w.Value.Status)

                    Dim s As String = w.Value.Flag
                    ' A flag of "X" shows as "Y"; any other value shows as "N".
                    s = CType(IIf(s = "X", "Y", "N"), String)
                    .SetCellValue(colFlag, iRow, s)

                    .SetCellValue(colCancelDate, iRow, GetDateInStandardTELTANORFomat(w.Value.DateStamp))

                    .SetCellValue(colVendor, iRow, w.Value.VeNo)
                    'mask ssn if not emp warrant
                    s = w.Value.Ssn
                    ' The first character is skipped and the other nine are compared with zeros. A
                    ' non-employee warrant stored as all zeros leaves the cell empty; any other
                    ' value shows the masked SSN.
                    If s.Substring(1) <> "000000000" Then .SetCellValue(colSSN, iRow, GetMaskedSSN_GETEMX(w))
                    ' Embedded null characters become spaces before trimming, so padded names
                    ' display cleanly.
                    .SetCellValue(colName, iRow, Trim(Replace(w.Value.Name, Chr(0), " ")))
                    .SetCellValue(colAmount, iRow, "$" & FormatNumericString(w.Value.Amount, "#,##0.00"))
                    .SetCellValue(colDescription, iRow, w.Value.Desc)

                    If IsNumeric(w.Value.ReissueNo) Then
                        .SetCellValue(colReissueNo, iRow, w.Value.ReissueNo)
                    Else
                        .SetCellValue(colReissueNo, iRow, "")
                    End If

                    .SetCellValue(colProcessDate, iRow, GetDateInStandardTELTANORFomat(w.Value.ProcessDate))
                    .SetCellValue(colProcessID, iRow, w.Value.ProcessId)
                    ' A process time is shown only for a warrant that has a real process date;
                    ' otherwise the cell is blank.
                    If Not isZeroDate(w.Value.ProcessDate) Then _
                        .SetCellValue(colProcessTime, iRow, HPTimetoStrMulti(w.Value.ProcessTime, "HH:mm:ss")) _
                    Else : .SetCellValue(colProcessTime, iRow, "")
                    s = w.Value.RefType

                    .SetCellValue(colRefType, iRow, s)
                    ' The reference number is shown only when there is a reference type to go with
                    ' it.
                    If Not String.IsNullOrEmpty(Trim(s)) Then .SetCellValue(colRefNo, iRow, w.Value.RefNo)

                    If Not isZeroDate(w.PeriodEnd) Then .SetCellValue(colPerEnd, iRow, w.PeriodEnd.ToShortDateString)
                    .SetCellValue(colComment, iRow, w.Comment)
                    ' The tag carries the whole record; ShowSelectedWarrant reads it back, and
                    ' UpdateWarrantInGrid replaces it.
                    .Rows(iRow).Tag = w
                    iRow += 1
                Next

                .SortByColumn(0, SortOrder.None)

                If .Rows.Count >= 1 Then
                    .GoToRow(0)
                    ' A single result is opened straight away, without waiting for a double-click.
                    If .Rows.Count = 1 Then ShowSelectedWarrant()
                End If

            End If
        End With
    End Sub

    Friend Function GetWarrants(ByVal parms As WarrantManager.WarrantSearchParms) As WarrantManager.WarrantRecords
        Return WarrantManager.SearchWarrants(_MySocketProxy, parms)
    End Function

    ''' <summary>
    ''' Gets a single specified warrant and pupulates the fields with it's info
    ''' </summary>
    ''' <param name="Wrno"></param>
    ''' <param name="Dino"></param>
    ''' <param name="Yrno"></param>
    ''' <returns>The Warrant record retrieved, if one is found. Else, nothing is returned.
    ''' </returns>
    Friend Function GetOneWarrant(ByVal Wrno As String, ByVal Dino As String, ByVal Yrno As String) As WarrantManager.WarrantRecord
        Dim ThisWarrant As WarrantManager.WarrantRecord = Nothing   'init ret value

        Try
            Dim searchParms As New WarrantManager.WarrantSearchParms

            With searchParms
                .WarrantType = "APY"
                .Dist = Dino
                .FY = Yrno
                .WarrantFrom = Wrno
                .WarrantTo = Wrno
                .Status = "A"
                .ssn_empid = "0"
                .HandWarrantFlag = " "

                ' The parameters are rebuilt through the constructor using the same field values;
                ' DateFrom and DateTo keep whatever the new object started with.
                searchParms = New WarrantManager.WarrantSearchParms(.WarrantType, .Dist, .FY, .WarrantFrom, .WarrantTo, .DateFrom, .DateTo, .Status, .ssn_empid, .HandWarrantFlag)
            End With

            Dim wrs As WarrantManager.WarrantRecords

            wrs = GetWarrants(searchParms)

            ' A row is refreshed only when exactly one warrant matches; zero or several matches
            ' return Nothing.
            If wrs IsNot Nothing AndAlso wrs.Warrants IsNot Nothing AndAlso
                   wrs.Warrants.Length = 1 Then

                ThisWarrant = wrs.Warrants(0)
                UpdateWarrantInGrid(ThisWarrant)
            End If

        Catch ex As Exception
            ' Any failure is reported in the status bar, and the method then returns Nothing.
            DisplayStatusInMainForm(ex.Message)
        End Try

        Return ThisWarrant

    End Function

    ''' <summary>
    ''' update the row in grid with passed in warrant - called after update DB to show the updated contents
    ''' </summary>
    ''' <param name="warrant"></param>
    Private Sub UpdateWarrantInGrid(ByVal warrant As WarrantManager.WarrantRecord)
        Try
            With grdSearchResults
                For Each r As DataGridViewRow In .Rows
                    ' Rows are matched on the first three cells by position, compared as text
                    ' against the warrant number, district and four-digit year, so those columns
                    ' must stay first in that order.
                    If r.Cells(0).Value.ToString = warrant.Value.No AndAlso
                          r.Cells(1).Value.ToString = warrant.Value.DiNo AndAlso
                          r.Cells(2).Value.ToString = getFullYear(warrant.Value.YrNo) Then

                        'found row for warrant
                        'Update displayed data
                        With warrant

                            r.Cells("colDatePaid").Value = GetDateInStandardTELTANORFomat(.Value.DatePaid)
                            r.Cells("colStatus").Value = .Value.Status
                            Dim s As String = .Value.Flag
                            s = CType(IIf(s = "X", "Y", "N"), String)
                            r.Cells("colFlag").Value = s
                            r.Cells("colCancelDate").Value = GetDateInStandardTELTANORFomat(.Value.DateStamp)
                            r.Cells("colVendor").Value = .Value.VeNo
                            r.Cells("colName").Value = Trim(Replace(.Value.Name, Chr(0), " "))
                            r.Cells("colAmount").Value = "$" & FormatNumericString(.Value.Amount, "#,##0.00")
                            r.Cells("colDescription").Value = .Value.Desc
                            If IsNumeric(.Value.ReissueNo) Then
                                r.Cells("colReissueNo").Value = .Value.ReissueNo
                            Else
                                r.Cells("colReissueNo").Value = ""
                            End If
                            r.Cells("colProcessDate").Value = GetDateInStandardTELTANORFomat(.Value.ProcessDate)
                            r.Cells("colProcessID").Value = .Value.ProcessId
                            If Not isZeroDate(.Value.ProcessDate) Then _
                                r.Cells("colProcessTime").Value = HPTimetoStrMulti(.Value.ProcessTime, "HH:mm:ss") _
                            Else : r.Cells("colProcessTime").Value = ""
                            s = .Value.RefType

                            r.Cells("colRefType").Value = s
                            If Not String.IsNullOrEmpty(Trim(s)) Then r.Cells("colRefNo").Value = .Value.RefNo

                            ' The tag is updated too, so opening the row again uses the refreshed
                            ' record.
                            r.Tag = warrant

                            ' Only the first matching row is updated.
                            Exit For
                        End With
                    End If
                Next

            End With

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Clear values from search panel
    ''' The clearing of value is sensitive to the user security setting or identity of the user for employee security
    ''' </summary>
    Friend Sub ClearSearchPanel()

        txtWarrantFrom.Clear()
        txtWarrantTo.Clear()


        ' Only the warrant range boxes and the saved presets are cleared; district, year, dates
        ' and employee ID keep their values.
        If _currPresets IsNot Nothing Then
            _currPresets.ClearPreset()
        End If

    End Sub

    ''' <summary>
    ''' clear results grid
    ''' </summary>
    Friend Sub ClearResultsGrid()
        grdSearchResults.ClearGrid()
    End Sub

    ''' <summary>
    ''' clear search panel and results grid
    ''' </summary>
    Friend Sub ClearAll()
        Me.ClearSearchPanel()
        Me.ClearResultsGrid()
    End Sub

    ''' <summary>
    ''' select a row in grid - to manipulate warrant
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub grdSearchResults_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSearchResults.CellDoubleClick
        ' A row index of -1 is the header row, which does not open a warrant.
        If e.RowIndex <> -1 Then
            ShowSelectedWarrant()
        End If

    End Sub


    ''' <summary>
    ''' select a row in grid - to manipulate warrant
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub grdSearchResults_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdSearchResults.KeyUp
        Try
            ' Ctrl+Enter opens the current row, when there is one, and marks the key as handled.
            If e.Control And e.KeyCode = Keys.Enter Then
                If grdSearchResults.GetCurrentRow() >= 0 Then
                    e.Handled = True
                    ShowSelectedWarrant()
                End If
            End If
        Catch ex As Exception
            _mainForm.DisplayStatus(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears a blank numeric text box, or formats the number it holds
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub HandleNumericFieldsValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtWarrantTo.Validating, txtWarrantFrom.Validating
        If sender IsNot Nothing Then

            With CType(sender, TELTANORTextBox)

                ' Whitespace-only text is cleared. Anything else is reformatted by
                ' GetFormattedNumericValue with arguments 0 and 8, matching the eight-character
                ' warrant numbers used in PerformSearch.
                If String.IsNullOrEmpty(Trim(.Text)) Then
                    .Clear()
                Else
                    .Text = GetFormattedNumericValue(.Text, 0, 8)

                End If


            End With
        End If
    End Sub

#End Region

End Class
