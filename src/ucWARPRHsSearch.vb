' A user control for searching warrant records by district, fiscal year, date range and employee
' ID. It lists the matches in a grid and opens cancel, uncancel and reissue dialogs on the chosen
' warrant. Load builds the grid, fills the district and year dropdowns, clears the dates and
' results, and sets which actions are available. PerformSearch checks the user's warrant mode,
' builds a search from the panel, reports the count on the main form and fills the grid, storing
' each WarrantRecord in its row's Tag. SelectedWarrant reads that Tag back, and
' EnableDisableFields reruns after every dialog, cell change and right-click so the actions match
' the current row.
#Region "Imports"

Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls
Imports System.Timers

#End Region

Public Class ucWARPRHSSearch

    Public Sub New()
        InitializeComponent()

        ' Docking to Fill makes the control take the whole client area of whatever container hosts
        ' it.
        Me.Dock = DockStyle.Fill
    End Sub


    ''' <summary>
    ''' Both defaults are read from TELTANORClass when the control is created, not when it loads.
    ''' </summary>
    Private _currDist As String = TELTANORClass.UserDiNo
    Public Property CurrDist() As String
        Get
            Return _currDist
        End Get
        Set(ByVal value As String)
            _currDist = value
        End Set
    End Property

    Private _currFY As String = TELTANORClass.UserYear
    Public Property CurrFY() As String
        Get
            Return _currFY
        End Get
        Set(ByVal value As String)
            _currFY = value
        End Set
    End Property

    Private _currWarrant As WarrantManager.WarrantRecord

    Public Property CurrWarrant() As WarrantManager.WarrantRecord
        Get
            Return _currWarrant
        End Get
        Set(ByVal value As WarrantManager.WarrantRecord)
            _currWarrant = value
        End Set
    End Property

    ''' <summary>
    ''' Reads the WarrantRecord that DisplayWarrants stored in the current row's Tag. Any exception,
    ''' such as an empty grid with no current row, gives Nothing instead, so callers test IsNothing
    ''' rather than catching errors.
    ''' </summary>
    Public ReadOnly Property SelectedWarrant() As WarrantManager.WarrantRecord
        Get
            Dim retobj As WarrantManager.WarrantRecord
            Try
                retobj = grdSearchResults.Rows(grdSearchResults.GetCurrentRow).Tag
            Catch ex As Exception
                retobj = Nothing
            End Try
            Return retobj
        End Get
    End Property

    ''' <summary>
    ''' These indexes are passed to SetCellValue and must match the order in which FormatMainGrid
    ''' adds the columns: Seq, Description, PerEnd, Amount, Processed.
    ''' </summary>
    Private Const CSeq As Integer = 0
    Private Const CDescription As Integer = 1
    Private Const CPeriodEnd As Integer = 2
    Private Const CAmount As Integer = 3
    Private Const CProcessed As Integer = 4

    ''' <summary>
    ''' The grid is formatted before ClearResultsGrid runs, and EnableDisableFields comes last so
    ''' the action buttons start from the empty grid, where every action is disabled.
    ''' </summary>
    Private Sub ucWARPRHSSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btnEmpSearch.Image = TELTANORGlobal.GetTELTANORIcon("icoQSSPERPAYQUERY24").ToBitmap
        ToolTip1.SetToolTip(btnEmpSearch, "Search for Employee")

        FormatMainGrid()

        PopulateDropdowns()

        ResetDates()

        ClearResultsGrid()

        EnableDisableFields()
    End Sub

    ''' <summary>
    ''' Each action handler serves both a toolbar button and a context-menu item. It opens
    ''' FrmWarrCancel modally on SelectedWarrant in the matching mode and ignores any error. The
    ''' Finally block reapplies the enable rules, so the buttons reflect the record's pending flags
    ''' as they stand once the dialog closes.
    ''' </summary>
    Private Sub CmnuCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsbCancel.Click, CmnuCancel.Click
        Try
            Using frm As New FrmWarrCancel(DATA_FORM_MODE.ViewMode, SelectedWarrant, FrmWarrCancel.FormMode.Cancel)
                frm.ShowDialog(Me)
            End Using
        Catch ex As Exception
        Finally
            EnableDisableFields()
        End Try
    End Sub

    Private Sub CmnuUncancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsbUncancel.Click, CmnuUncancel.Click
        Try
            Using frm As New FrmWarrCancel(DATA_FORM_MODE.ViewMode, SelectedWarrant, FrmWarrCancel.FormMode.Uncancel)
                frm.ShowDialog(Me)
            End Using
        Catch ex As Exception
        Finally
            EnableDisableFields()
        End Try
    End Sub

    Private Sub CmnuReissue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsbReissue.Click, CmnuReissue.Click
        Try
            Using frm As New FrmWarrCancel(DATA_FORM_MODE.ViewMode, SelectedWarrant, FrmWarrCancel.FormMode.Reissue)
                frm.ShowDialog(Me)
            End Using
        Catch ex As Exception
        Finally
            EnableDisableFields()
        End Try
    End Sub

    ''' <summary>
    ''' Reissue Identical follows the same enable rule as Reissue, so both pairs of controls are
    ''' always switched together by EnableDisableFields.
    ''' </summary>
    Private Sub CmnuReissueIdentical_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsbReissueIdentical.Click, CmnuReissueIdentical.Click
        Try
            Using frm As New FrmWarrCancel(DATA_FORM_MODE.ViewMode, SelectedWarrant, FrmWarrCancel.FormMode.ReissueIdentical)
                frm.ShowDialog(Me)
            End Using
        Catch ex As Exception
        Finally
            EnableDisableFields()
        End Try
    End Sub

    ''' <summary>
    ''' The hit test is taken now, at the click position, but the row change is posted with
    ''' BeginInvoke. It then runs after the grid finishes its own mouse-down handling, so the
    ''' context menu acts on the row under the pointer. Only a single right click does this.
    ''' </summary>
    Private Sub grdSearchResults_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdSearchResults.MouseDown
        Try
            If e.Button = MouseButtons.Right AndAlso e.Clicks = 1 Then
                Try
                    Me.grdSearchResults.BeginInvoke(New SetCorrectRow(AddressOf Me.SetCorrectRow_grdSearchResults), Me.grdSearchResults.HitTest(e.X, e.Y))
                Catch ex As System.Exception
                    '//do nothing
                End Try
            End If

        Catch ex As System.Exception
            '//Do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Any move of the current cell, including the GoToRow at the end of DisplayWarrants, refreshes
    ''' which warrant actions are enabled.
    ''' </summary>
    Private Sub grdSearchResults_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdSearchResults.CurrentCellChanged
        EnableDisableFields()
    End Sub


    'Search for a single employee
    Private Sub btnEmpSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmpSearch.Click
        Try
            ' Removing the handler before adding it keeps it from being attached twice;
            ' RemoveHandler does nothing when the handler is not attached. The form lives on
            ' EntryPoint and is shared, so the handler is detached again once the dialog closes.
            RemoveHandler EntryPoint.EmpSearchForm.EmployeeSelected, AddressOf EmpSearchEmployeeSelected
            AddHandler EntryPoint.EmpSearchForm.EmployeeSelected, AddressOf EmpSearchEmployeeSelected
            ' If the district dropdown has no selected value, ToString throws here, the catch
            ' swallows it, and the search dialog is not shown.
            EntryPoint.EmpSearchForm.CurrDistrict = CboEmpDist.SelectedValue.ToString
            EntryPoint.EmpSearchForm.ActiveOnly = False
            EntryPoint.EmpSearchForm.ShowDialog()
            RemoveHandler EntryPoint.EmpSearchForm.EmployeeSelected, AddressOf EmpSearchEmployeeSelected
        Catch ex As System.Exception
        End Try
    End Sub

#Region "Delegates - used to set the correct cell when there is a right mouse click"

    ''' <summary>
    ''' Signature matches SetCorrectRow_grdSearchResults so the hit-test result can be posted to it
    ''' through BeginInvoke.
    ''' </summary>
    Delegate Sub SetCorrectRow(ByVal hti As System.Windows.Forms.DataGridView.HitTestInfo)

    ''' <summary>
    ''' A hit on a cell clears the existing selection first. GoToRow is tried for any hit type, and
    ''' for a hit outside the rows the resulting error is swallowed. The enable rules are then
    ''' reapplied for the new current row.
    ''' </summary>
    Private Sub SetCorrectRow_grdSearchResults(ByVal hti As System.Windows.Forms.DataGridView.HitTestInfo)
        'Select the row for which CtxtMenu needs to be invoked
        If hti.Type = DataGridViewHitTestType.Cell Then
            grdSearchResults.ClearSelection()
        Else
            'DoNothing
        End If

        Try
            grdSearchResults.GoToRow(hti.RowIndex)
            EnableDisableFields()
        Catch ex As System.Exception

        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Returns True for every input, so PerformSearch always continues into the warrant search.
    ''' </summary>
    Private Function ValidateSearchParms() As Boolean
        Return True
    End Function
    Private Sub DisplayStatusInMainForm(ByVal msg As String)
        EntryPoint._mainForm.DisplayStatus(msg)
    End Sub

    ''' <summary>
    ''' Cancel needs a selected warrant that is not cancel-pending and AllowCancel. Uncancel needs
    ''' cancel-pending and AllowUncancel, which comes from the WARPYC security set, not WARPAY. Both
    ''' reissue actions need cancel-pending, not reissue-pending, and AllowReissue. Example:
    ''' CancelPending True, ReissuePending False, AllowReissue True gives Cancel off and both
    ''' reissues on, with Uncancel on only if AllowUncancel. If an exception occurs, controls not
    ''' yet set keep their previous state.
    ''' </summary>
    Private Sub EnableDisableFields()
        Try
            ' District and year editability come from security settings, so a user restricted to
            ' the logon year cannot pick another fiscal year.
            CboEmpDist.Editable = UserSecurityManager.USERSEC_WARPAY.CanChangeDistrict
            CboEmpFY.Editable = Not (UserSecurityManager.USERSEC_WARPYC.RestrictToLogonYear)

            If (IsNothing(Me.SelectedWarrant)) Then
                CmnuCancel.Enabled = False
                TsbCancel.Enabled = False
            ElseIf (Me.SelectedWarrant.CancelPending = False) AndAlso (UserSecurityManager.USERSEC_WARPAY.AllowCancel) Then
                CmnuCancel.Enabled = True
                TsbCancel.Enabled = True
            Else
                CmnuCancel.Enabled = False
                TsbCancel.Enabled = False
            End If

            If (IsNothing(Me.SelectedWarrant)) Then
                CmnuUncancel.Enabled = False
                TsbUncancel.Enabled = False
            ElseIf (Me.SelectedWarrant.CancelPending = True AndAlso UserSecurityManager.USERSEC_WARPYC.AllowUncancel) Then
                CmnuUncancel.Enabled = True
                TsbUncancel.Enabled = True
            Else
                CmnuUncancel.Enabled = False
                TsbUncancel.Enabled = False
            End If


            If (IsNothing(Me.SelectedWarrant)) Then
                CmnuReissue.Enabled = False
                TsbReissue.Enabled = False

                CmnuReissueIdentical.Enabled = False
                TsbReissueIdentical.Enabled = False

            ElseIf Me.SelectedWarrant.CancelPending = True AndAlso Me.SelectedWarrant.ReissuePending = False AndAlso UserSecurityManager.USERSEC_WARPAY.AllowReissue Then
                If (Me.SelectedWarrant.ReissuePending) Then
                    CmnuReissue.Enabled = False
                    TsbReissue.Enabled = False

                    CmnuReissueIdentical.Enabled = False
                    TsbReissueIdentical.Enabled = False

                Else
                    CmnuReissue.Enabled = True
                    TsbReissue.Enabled = True

                    CmnuReissueIdentical.Enabled = True
                    TsbReissueIdentical.Enabled = True

                End If
            Else
                CmnuReissue.Enabled = False
                TsbReissue.Enabled = False

                CmnuReissueIdentical.Enabled = False
                TsbReissueIdentical.Enabled = False

            End If

        Catch ex As System.Exception
            '//do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Puts both date pickers in plain date-picker style with no date. An empty To date is later
    ''' replaced by the From date in PerformEmployeeSearch.
    ''' </summary>
    Private Sub ResetDates()
        With DtpEmpFromDate
            .Style = TELTANORDatePickerStyle.DatePicker
            .ClearDate()
        End With

        With DtpEmpToDate
            .Style = TELTANORDatePickerStyle.DatePicker
            .ClearDate()
        End With
    End Sub

    Private Sub PopulateDropdowns()
        Dim tbl As DataTable
        Try
            ' A failure to load districts is swallowed and leaves the district dropdown unfilled.
            CboEmpDist.DataSource = DistrictRecords.DistrictDropdown(TELTANORClass.UserYear, False, False)
            CboEmpDist.DisplayMember = "Display"
            CboEmpDist.ValueMember = "No"
            CboEmpDist.SelectedValue = TELTANORClass.UserDiNo
        Catch ex As Exception
        End Try

        tbl = New DataTable
        With tbl
            .Clear()
            .Columns.Add("Key", Type.GetType("System.String"))
            .Columns.Add("Description", Type.GetType("System.String"))

            Dim nrow As DataRow
            Dim i As Integer
            ' The year list holds 51 entries, from 25 years before the user's full year to 25
            ' years after. For example, if getFullYear gives 2024, the keys run from 1999 to 2049.
            ' Keys are strings, which matches the string that SelectedValue is later set to.
            i = CInt(getFullYear(TELTANORClass.UserYear)) - 25
            For j As Integer = 0 To 50
                nrow = .NewRow()
                nrow("Key") = i.ToString
                nrow("Description") = i.ToString
                .Rows.Add(nrow)
                i = i + 1
            Next

        End With

        With CboEmpFY
            .Clear()
            ' The dropdown is bound to a copy of the table, so the local table is not the bound
            ' source.
            .DataSource = tbl.Copy
            .ValueMember = "Key"
            .DisplayMember = "Description"
            .SelectedValue = getFullYear(TELTANORClass.UserYear)
        End With
    End Sub




#Region "Search for employee(s)"

    ''' <summary>
    ''' Holds the latest employee search results, sorted by name, or the single employee picked in
    ''' the search form.
    ''' </summary>
    Private _Employees() As Employee.EMP_DATA
    Private _IsSearching As Boolean

    ''' <summary>
    ''' Stops early, showing nothing, when the district or year value is not numeric. The fiscal
    ''' year sent is the two digits from position 3, so "2024" becomes "24". When ShowSearchForm is
    ''' True and more than one employee matches, the shared search form opens preloaded with the
    ''' name and spec. Otherwise a progress message is shown. The Finally block calls CloseProgress
    ''' on every path, including the early exits, because Exit Sub inside Try still runs Finally.
    ''' </summary>
    Private Sub InvokeEmployeeSearch(ByVal searchValue As String, ByVal search_category As Employee.EMP_SEARCH_CATEGORY, Optional ByVal ShowSearchForm As Boolean = False)
        Try
            Dim spec As Employee.EMPLOYEE_SEARCH_SPEC = Nothing

            If IsNumeric(CboEmpDist.SelectedValue.ToString) = False Then
                Exit Sub
            End If

            If IsNumeric(CboEmpFY.SelectedValue.ToString) = False Then
                Exit Sub
            End If

            spec.District = CboEmpDist.SelectedValue.ToString
            spec.FiscalYear = Mid(CboEmpFY.SelectedValue.ToString, 3, 2)

            spec.SearchCategory = search_category
            spec.SearchCoverage = Employee.EMP_SEARCH_COVERAGE.Employees
            spec.SearchType = Employee.EMP_SEARCH_TYPE.Simple
            spec.TermFlag = Employee.EMP_TERM_FLAG.Both
            spec.Value = searchValue

            _IsSearching = True
            _Employees = Employee.Search(EntryPoint._HRSocketProxy, spec)
            If _Employees IsNot Nothing Then
                Array.Sort(_Employees, New Employee.EmployeeSorterByName)
            End If

            _IsSearching = False
            If ShowSearchForm = False Then Exit Sub 'do not display real search form

            If _Employees IsNot Nothing Then
                If _Employees.Length > 1 Then
                    EntryPoint.EmpSearchForm.tsmName.PerformClick()
                    EntryPoint.EmpSearchForm.txtName.Text = searchValue
                    EntryPoint.EmpSearchForm.InvokeSearch(Me, spec)
                    AddHandler EntryPoint.EmpSearchForm.EmployeeSelected, AddressOf EmpSearchEmployeeSelected
                    EntryPoint.EmpSearchForm.ShowDialog()
                    RemoveHandler EntryPoint.EmpSearchForm.EmployeeSelected, AddressOf EmpSearchEmployeeSelected

                Else

                    System.Windows.Forms.Application.DoEvents()
                    TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Received records. Preparing to display..", 86, True, False, 0)

                End If
            End If

        Catch ex As Exception

        Finally
            TELTANORGlobal.CloseProgress()
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the search results with the one chosen employee and puts that SSN in the employee
    ''' ID box. PerformEmployeeSearch reads the box, not _ssn.
    ''' </summary>
    Private Sub EmpSearchEmployeeSelected(ByVal SelectedEmployee As Employee.EMP_DATA)
        Try

            ReDim _Employees(0)
            _Employees(0) = SelectedEmployee


            TxtEmployeeID.Text = SelectedEmployee.SSN
            _ssn = SelectedEmployee.SSN

        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Search for warrants"
    Private _KeepMsg As Boolean
    Friend Sub PerformSearch()

        ' A user whose immediate flag is "N" is refused before any status message or search.
        If UserSecurityManager.USERSEC_PAYCTL.ImmediateFlag = "N" Then
            MessageBox.Show("You cannot use this screen unless you are in Immediate mode for warrants", "Search", MessageBoxButtons.OK, _
                MessageBoxIcon.Hand, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft)
            Exit Sub
        End If

        ' _KeepMsg is True only while validation runs and is reset to False on every way out of
        ' this method.
        _KeepMsg = True
        DisplayStatusInMainForm("Validating search parameters ...")
        If (ValidateSearchParms() = False) Then
            _KeepMsg = False
            Exit Sub
        End If
        _KeepMsg = False


        PerformEmployeeSearch()

        _KeepMsg = False
    End Sub


    Private _ssn As String = ""
    ''' <summary>
    ''' The fields are fixed-width: the warrant type is three characters, both warrant-number bounds
    ''' are eight spaces, and the ID is nine characters. The year is sent as the full value, for
    ''' example "2024", unlike the two digits used in InvokeEmployeeSearch. A numeric ID is
    ''' zero-padded, so "12345" becomes "000012345". Anything else, including an empty box
    ''' (IsNumeric("") is False), becomes nine spaces.
    ''' </summary>
    Private Sub PerformEmployeeSearch()
        Dim parms As New WarrantManager.WarrantSearchParms
        Dim records As WarrantManager.WarrantRecords

        With parms
            .WarrantType = "2  "
            .Dist = CboEmpDist.SelectedValue.ToString
            .FY = CboEmpFY.SelectedValue.ToString
            .WarrantFrom = Space(8)
            .WarrantTo = Space(8)
            .DateFrom = DtpEmpFromDate.DateOnScreen
            .DateTo = DtpEmpToDate.DateOnScreen

            ' With no To date, the range collapses to start and end on the From date.
            If isZeroDate(.DateTo) Then
                .DateTo = .DateFrom
            End If

            If IsNumeric(TxtEmployeeID.Text) Then
                .ssn_empid = TxtEmployeeID.Text.PadLeft(9, "0"c)
            Else
                .ssn_empid = Space(9)
            End If

            .Status = "A" '//All
            .HandWarrantFlag = " "
        End With

        DisplayStatusInMainForm("Searching ...")

        records = WarrantManager.SearchWarrantsBySSN(EntryPoint._MySocketProxy, parms)
        If Not records Is Nothing Then
            If Not records.Warrants Is Nothing Then
                Dim s As String = ""
                ' Only exactly one record drops the plural: 1 gives "1 warrant record found",
                ' while 0 or 3 gives "0 warrant record(s) found" or "3 warrant record(s) found".
                If records.Warrants.Length <> 1 Then s = "(s)"
                DisplayStatusInMainForm(records.Warrants.Length.ToString & " warrant record" & s & " found")
            Else
                DisplayStatusInMainForm("No warrant records found")
            End If
        Else
            DisplayStatusInMainForm("No warrant records found")
        End If



        ' DisplayWarrants is called even when nothing was found, so the previous results are
        ' cleared from the grid.
        DisplayWarrants(records)

    End Sub

    ''' <summary>
    ''' Clears the grid, then exits when there is no result set or it is empty. Otherwise it appends
    ''' one row per warrant, with i tracking the row just added. The amount is shown with a dollar
    ''' sign and two decimals, so 1234.5 appears as "$1,234.50". Zero period-end and process dates
    ''' leave their cells blank.
    ''' </summary>
    Friend Sub DisplayWarrants(ByVal warrants As WarrantManager.WarrantRecords)
        With grdSearchResults
            .ClearGrid()

            If warrants Is Nothing OrElse warrants.Warrants Is Nothing OrElse warrants.Warrants.Length < 1 Then
                Exit Sub
            End If

            Dim i As Integer = 0
            For Each w As WarrantManager.WarrantRecord In warrants.Warrants
                Try
                    .AddRow()

                    .SetCellValue(CSeq, i, w.Value.DiNo)
                    .SetCellValue(CDescription, i, w.Value.Desc)
                    .SetCellValue(CAmount, i, "$" & FormatNumericString(w.Value.Amount, "#,##0.00"))

                    If Not isZeroDate(w.PeriodEnd) Then
                        .SetCellValue(CPeriodEnd, i, w.PeriodEnd.ToShortDateString)
                    End If

                    If Not isZeroDate(w.Value.ProcessDate) Then
                        .SetCellValue(CProcessed, i, w.Value.ProcessDate.ToShortDateString)
                    End If

                    ' store in tag, record object of current row
                    .Rows(i).Tag = w
                    i = i + 1

                Catch ex As Exception

                End Try
            Next

            .SortByColumn(CSeq, System.Windows.Forms.SortOrder.None)

            ' Making the first row current lets SelectedWarrant return a record straight after a
            ' search, so the actions can apply without a click.
            If .Rows.Count >= 1 Then .GoToRow(0)

        End With
    End Sub

#End Region

#Region "Grid set ups and population"

    ''' <summary>
    ''' Columns are added in the order the CSeq to CProcessed constants expect. The grid is marked
    ''' editable, but every column is read-only and none can be sorted by the user. Courier New is
    ''' fixed-width, so characters line up from row to row. AutoTabInReadOnlyCell is turned on only
    ''' when no debugger is attached.
    ''' </summary>
    Private Sub FormatMainGrid()
        With Me.grdSearchResults
            .AutoGenerateColumns = False

            If System.Diagnostics.Debugger.IsAttached = False Then
                .AutoTabInReadOnlyCell = True
            End If

            .GridFont = New Font("Courier New", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .HeaderFont = New Font("Courier New", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

            .Editable = True
            .ReadOnly = False

            .AllowUserToOrderColumns = True
            .RowHeadersWidth = 25
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing

            .Columns.Add("Seq", "Seq")
            .Columns("Seq").HeaderText = "Seq"
            .Columns("Seq").Width = 90
            .Columns("Seq").ReadOnly = True
            .Columns("Seq").Visible = True
            .Columns("Seq").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("Seq").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Seq").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Seq").DataPropertyName = "colSeq"

            .Columns.Add("Description", "Description")
            .Columns("Description").HeaderText = "Description"
            .Columns("Description").Width = 90
            .Columns("Description").ReadOnly = True
            .Columns("Description").Visible = True
            .Columns("Description").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("Description").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Description").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Description").DataPropertyName = "colDescription"

            .Columns.Add("PerEnd", "PerEnd")
            .Columns("PerEnd").HeaderText = "Per End"
            .Columns("PerEnd").Width = 90
            .Columns("PerEnd").ReadOnly = True
            .Columns("PerEnd").Visible = True
            .Columns("PerEnd").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("PerEnd").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("PerEnd").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("PerEnd").DataPropertyName = "colPerEnd"

            .Columns.Add("Amount", "Amount")
            .Columns("Amount").HeaderText = "Amount"
            .Columns("Amount").Width = 100
            .Columns("Amount").ReadOnly = True
            .Columns("Amount").Visible = True
            .Columns("Amount").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("Amount").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("Amount").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Amount").DataPropertyName = "colAmount"

            .Columns.Add("Processed", "Processed")
            .Columns("Processed").HeaderText = "Processed"
            .Columns("Processed").Width = 263
            .Columns("Processed").ReadOnly = True
            .Columns("Processed").Visible = True
            .Columns("Processed").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("Processed").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Processed").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Processed").DataPropertyName = "colProcessed"

        End With
    End Sub

#End Region

    ''' <summary>
    ''' Restores district and year to the logged-on user's defaults, as PopulateDropdowns does, and
    ''' clears the dates and employee ID. _ssn and _Employees keep their values.
    ''' </summary>
    Friend Sub ClearSearchPanel()
        CboEmpDist.SelectedValue = TELTANORClass.UserDiNo
        CboEmpFY.SelectedValue = getFullYear(TELTANORClass.UserYear)
        DtpEmpFromDate.ClearDate()
        DtpEmpToDate.ClearDate()
        Me.TxtEmployeeID.Clear()
    End Sub

    Friend Sub ClearResultsGrid()
        grdSearchResults.ClearGrid()
    End Sub

    ''' <summary>
    ''' Resets the search panel and then empties the results grid.
    ''' </summary>
    Friend Sub ClearAll()
        ClearSearchPanel()
        ClearResultsGrid()
    End Sub

End Class
