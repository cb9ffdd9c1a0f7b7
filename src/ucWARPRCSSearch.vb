' Lets a user find pay warrants either by warrant number and date range or by employee, show them
' in a grid, and open cancel, uncancel, reissue or identical-reissue dialogs on the selected row.
' On load the grid columns, district and fiscal-year dropdowns and date pickers are set up, and
' action buttons are enabled from the user's security settings. PerformSearch picks the warrant or
' employee search by the selected tab, builds WarrantSearchParms from that tab's fields, and
' passes the result to DisplayWarrants. Each grid row's Tag holds its WarrantRecord, which
' SelectedWarrant reads back for EnableDisableFields and the action dialogs. After a dialog
' reports a save, the search is rerun and the same row index is reselected.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase

Public Class ucWARPRCSSearch

    ''' <summary>
    ''' Grid column indexes used by DisplayWarrants; they must match the order in which
    ''' FormatMainGrid adds the columns (WarrantNumber, DatePaid, PerEnd, Status, Amount, Comment).
    ''' </summary>
    Private Const CWarrantNumber As Integer = 0
    Private Const CDatePaid As Integer = 1
    Private Const CPeriodEnd As Integer = 2
    Private Const CStatus As Integer = 3
    Private Const CAmount As Integer = 4
    Private Const CComment As Integer = 5

#Region " Constructor "

    Public Sub New()
        Me.InitializeComponent()
        Me.Dock = DockStyle.Fill

    End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' Starts as the logged-on user's district when the control is constructed.
    ''' </summary>
    Private _currDist As String = TELTANORClass.UserDiNo
    Public Property CurrDist() As String
        Get
            Return _currDist
        End Get
        Set(value As String)
            _currDist = value
        End Set
    End Property

    ''' <summary>
    ''' Starts as the logged-on user's year when the control is constructed.
    ''' </summary>
    Private _currFY As String = TELTANORClass.UserYear
    Public Property CurrFY() As String
        Get
            Return _currFY
        End Get
        Set(value As String)
            _currFY = value
        End Set
    End Property

    ''' <summary>
    ''' Results of the last employee lookup; EmpSearchEmployeeSelected replaces it with a
    ''' single-element array holding the chosen employee.
    ''' </summary>
    Dim _Employees() As Employee.EMP_DATA

    Dim _IsSearching As Boolean

    Private _currWarrant As WarrantManager.WarrantRecord
    Public Property CurrWarrant() As WarrantManager.WarrantRecord
        Get
            Return _currWarrant
        End Get
        Set(value As WarrantManager.WarrantRecord)
            _currWarrant = value
        End Set
    End Property

    ''' <summary>
    ''' Reads the WarrantRecord that DisplayWarrants stored in the current row's Tag. Any exception,
    ''' such as an empty grid, yields Nothing, and EnableDisableFields relies on Nothing to turn off
    ''' every warrant action.
    ''' </summary>
    Public ReadOnly Property SelectedWarrant() As WarrantManager.WarrantRecord
        Get
            Try
                Return grdSearchResults.Rows(Me.grdSearchResults.GetCurrentRow).Tag
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    Dim _ssn As String = ""
    Dim _KeepMsg As Boolean
#End Region

#Region " Form Events "

    ''' <summary>
    ''' FormatMainGrid must run before ClearResultsGrid so the columns exist, and
    ''' EnableDisableFields runs last so button states reflect the empty grid and the user's rights.
    ''' </summary>
    Private Sub ucWARPRCSSearch_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.BtnEmpSearch.Image = TELTANORGlobal.GetTELTANORIcon("icoQSSPERPAYQUERY24").ToBitmap
        Me.ToolTip1.SetToolTip(Me.BtnEmpSearch, "Search for Employee")

        FormatMainGrid()
        PopulateDropdowns()
        ResetDates()
        ClearResultsGrid()
        EnableDisableFields()
    End Sub

#End Region

    Private Sub CmnuCancel_Click(sender As Object, e As EventArgs) Handles CmnuCancel.Click, TsbCancel.Click
        Try
            ' The flag is cleared before the dialog opens, so a True value afterwards means a save
            ' happened during this dialog. Only then is the search rerun and the cursor returned
            ' to the same row index, so the row's new status shows without losing the user's
            ' place.
            __SaveWasCompleted = False
            Using frm As New FrmWarrCancel(DATA_FORM_MODE.DisplayMode, Me.SelectedWarrant, FrmWarrCancel.FormMode.Cancel)
                frm.ShowDialog(Me)
            End Using
            If __SaveWasCompleted = True Then
                Try
                    Dim idx As Integer = grdSearchResults.GetCurrentRow
                    Me.PerformSearch()
                    grdSearchResults.GoToRow(idx)
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
        Finally
            ' Runs whether or not the dialog saved, so button states follow whatever row is now
            ' current.
            Me.EnableDisableFields()
        End Try
    End Sub

    Private Sub CmnuUncancel_Click(sender As Object, e As EventArgs) Handles CmnuUncancel.Click, TsbUncancel.Click
        Try
            ' Same flow as cancel, but opens the dialog in Uncancel mode for a warrant that has a
            ' pending cancel.
            __SaveWasCompleted = False
            Using frm As New FrmWarrCancel(DATA_FORM_MODE.DisplayMode, Me.SelectedWarrant, FrmWarrCancel.FormMode.Uncancel)
                frm.ShowDialog(Me)
            End Using
            If __SaveWasCompleted = True Then
                Try
                    Dim idx As Integer = grdSearchResults.GetCurrentRow
                    Me.PerformSearch()
                    grdSearchResults.GoToRow(idx)
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
        Finally
            Me.EnableDisableFields()
        End Try
    End Sub

    Private Sub CmnuReissue_Click(sender As Object, e As EventArgs) Handles CmnuReissue.Click, TsbReissue.Click
        Try
            ' Same flow as cancel, but opens the dialog in Reissue mode; a successful save reruns
            ' the search and restores the row position.
            __SaveWasCompleted = False
            Using frm As New FrmWarrCancel(DATA_FORM_MODE.DisplayMode, Me.SelectedWarrant, FrmWarrCancel.FormMode.Reissue)
                frm.ShowDialog(Me)
            End Using

            If __SaveWasCompleted = True Then
                Try
                    Dim idx As Integer = grdSearchResults.GetCurrentRow
                    Me.PerformSearch()
                    grdSearchResults.GoToRow(idx)
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception

        Finally
            Me.EnableDisableFields()
        End Try
    End Sub

    Private Sub CmnuReissueIdentical_Click(sender As Object, e As EventArgs) Handles CmnuReissueIdentical.Click, TsbReissueIdentical.Click
        Try
            ' Same flow as the other actions, but opens the dialog in ReissueIdentical mode.
            __SaveWasCompleted = False
            Dim frm As New FrmWarrCancel(DATA_FORM_MODE.DisplayMode, Me.SelectedWarrant, FrmWarrCancel.FormMode.ReissueIdentical)
            frm.ShowDialog(Me)

            If __SaveWasCompleted = True Then
                Try
                    Dim idx As Integer = grdSearchResults.GetCurrentRow
                    Me.PerformSearch()
                    grdSearchResults.GoToRow(idx)
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception

        Finally
            Me.EnableDisableFields()
        End Try
    End Sub

    Private Sub grdSearchResults_MouseDown(sender As Object, e As MouseEventArgs) Handles grdSearchResults.MouseDown
        Try
            ' A single right-click selects the row under the pointer, so the context menu acts on
            ' that row and not the previously current one.
            If ((e.Button = Windows.Forms.MouseButtons.Right) AndAlso (e.Clicks = 1)) Then
                Try
                    Dim d As New SetCorrectRow(AddressOf SetCorrectRow_grdSearchResults)
                    ' BeginInvoke queues the row change to run after the grid finishes its own
                    ' mouse-down handling, which could otherwise override the selection.
                    grdSearchResults.BeginInvoke(d, New Object() {grdSearchResults.HitTest(e.X, e.Y)})
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub grdSearchResults_CurrentCellChanged(sender As Object, e As EventArgs) Handles grdSearchResults.CurrentCellChanged
        ' Each change of current cell can change SelectedWarrant, so the action buttons are
        ' recomputed.
        EnableDisableFields()
    End Sub

    Private Sub btnEmpSearch_Click(sender As Object, e As EventArgs) Handles BtnEmpSearch.Click
        Try

            ' The employee search form is one shared instance, so the handler is removed first to
            ' avoid a double subscription, and removed again after the dialog so later selections
            ' made for other screens do not reach this control.
            RemoveHandler EntryPoint.EmpSearchForm.EmployeeSelected, AddressOf EmpSearchEmployeeSelected
            AddHandler EntryPoint.EmpSearchForm.EmployeeSelected, AddressOf EmpSearchEmployeeSelected

            ' The search form is limited to the district chosen on the employee tab; ActiveOnly
            ' False lets terminated employees be found as well.
            EntryPoint.EmpSearchForm.CurrDistrict = Me.CboEmpDist.SelectedValue.ToString
            EntryPoint.EmpSearchForm.ActiveOnly = False

            EntryPoint.EmpSearchForm.ShowDialog()

            RemoveHandler EntryPoint.EmpSearchForm.EmployeeSelected, AddressOf EmpSearchEmployeeSelected
        Catch ex As Exception

        End Try
    End Sub

    Delegate Sub SetCorrectRow(hti As DataGridView.HitTestInfo)
    ''' <summary>
    ''' Clears the selection only when a cell was hit, then moves to the hit row; a hit outside any
    ''' row can make GoToRow fail, which the empty Catch absorbs.
    ''' </summary>
    Private Sub SetCorrectRow_grdSearchResults(hti As DataGridView.HitTestInfo)
        If (hti.Type = DataGridViewHitTestType.Cell) Then
            grdSearchResults.ClearSelection()
        End If

        Try
            grdSearchResults.GoToRow(hti.RowIndex)
            EnableDisableFields()
        Catch ex As Exception
        End Try
    End Sub

#Region " Search "

    ''' <summary>
    ''' Returns True unconditionally, so PerformSearch always proceeds past the validation step.
    ''' </summary>
    Private Function ValidateSearchParms() As Boolean
        Return True
    End Function

#End Region

#Region " DisplayStatus "

    ''' <summary>
    ''' Routes status text to the main form's status area.
    ''' </summary>
    Private Sub DisplayStatusInMainForm(msg As String)
        EntryPoint._mainForm.DisplayStatus(msg)
    End Sub

#End Region

    Private Sub EnableDisableFields()

        Try
            ' District dropdowns are editable only for users allowed to change district;
            ' fiscal-year dropdowns are locked when the user is restricted to the logon year.
            CboWarrDist.Editable = UserSecurityManager.USERSEC_WARPAY.CanChangeDistrict
            CboEmpDist.Editable = UserSecurityManager.USERSEC_WARPAY.CanChangeDistrict

            CboWarrFY.Editable = Not UserSecurityManager.USERSEC_WARPYC.RestrictToLogonYear
            CboEmpFY.Editable = Not UserSecurityManager.USERSEC_WARPYC.RestrictToLogonYear

            If IsNothing(SelectedWarrant) Then
                CmnuCancel.Enabled = False
                TsbCancel.Enabled = False
            Else
                ' Cancel is offered only for a warrant with no cancel pending and a user with
                ' cancel rights.
                If (SelectedWarrant.CancelPending = False AndAlso UserSecurityManager.USERSEC_WARPAY.AllowCancel) Then
                    CmnuCancel.Enabled = True
                    TsbCancel.Enabled = True
                Else
                    CmnuCancel.Enabled = False
                    TsbCancel.Enabled = False
                End If
            End If

            If IsNothing(SelectedWarrant) Then
                CmnuUncancel.Enabled = False
                TsbUncancel.Enabled = False
            Else
                ' Uncancel is the opposite case: it needs a pending cancel, and its right comes
                ' from the WARPYC security record rather than WARPAY.
                If (SelectedWarrant.CancelPending AndAlso UserSecurityManager.USERSEC_WARPYC.AllowUncancel) Then
                    CmnuUncancel.Enabled = True
                    TsbUncancel.Enabled = True
                Else
                    CmnuUncancel.Enabled = False
                    TsbUncancel.Enabled = False
                End If
            End If

            If IsNothing(SelectedWarrant) Then
                CmnuReissue.Enabled = False
                TsbReissue.Enabled = False
                CmnuReissueIdentical.Enabled = False
                TsbReissueIdentical.Enabled = False
            Else
                ' Both reissue actions need a pending cancel, no pending reissue and reissue
                ' rights; the two reissue buttons are always enabled or disabled together.
                If (SelectedWarrant.CancelPending AndAlso _
                 SelectedWarrant.ReissuePending = False AndAlso _
                 UserSecurityManager.USERSEC_WARPAY.AllowReissue) Then
                    If SelectedWarrant.ReissuePending Then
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
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Puts all four date pickers in plain date-picker style with no date, so an empty From date
    ''' and empty To date reach the searches as zero dates.
    ''' </summary>
    Private Sub ResetDates()

        With DtpWarrFromDate
            .Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.DatePicker
            .ClearDate()
        End With
        With DtpWarrToDate
            .Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.DatePicker
            .ClearDate()
        End With

        With DtpEmpFromDate
            .Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.DatePicker
            .ClearDate()
        End With
        With DtpEmpToDate
            .Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.DatePicker
            .ClearDate()
        End With
    End Sub

    Private Sub PopulateDropdowns()

        Try
            ' Each district dropdown is filled in its own Try so a failure on one does not leave
            ' the other empty; both default to the user's district.
            Me.CboWarrDist.DataSource = DistrictRecords.DistrictDropdown(TELTANORClass.UserYear, False, False)
            Me.CboWarrDist.DisplayMember = "Display"
            Me.CboWarrDist.ValueMember = "No"
            Me.CboWarrDist.SelectedValue = TELTANORClass.UserDiNo
        Catch ex As Exception
        End Try
        Try
            Me.CboEmpDist.DataSource = DistrictRecords.DistrictDropdown(TELTANORClass.UserYear, False, False)
            Me.CboEmpDist.DisplayMember = "Display"
            Me.CboEmpDist.ValueMember = "No"
            Me.CboEmpDist.SelectedValue = TELTANORClass.UserDiNo
        Catch ex As Exception
        End Try

        ' Builds a fiscal-year list of 51 years centred on the user's year. If getFullYear returns
        ' 2024, TempYear starts at 1999 and the loop adds 1999 through 2049, each as both key and
        ' description.
        Dim DtTempFY As New DataTable
        With DtTempFY
            .Clear()
            .Columns.Add("Key", System.Type.GetType("System.String"))
            .Columns.Add("Description", System.Type.GetType("System.String"))
            Dim TempYear As Integer = CInt(getFullYear(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear)) - 25
            Dim drY As DataRow
            For i As Integer = 0 To 50
                drY = .NewRow
                drY("Key") = TempYear.ToString
                drY("Description") = TempYear.ToString
                .Rows.Add(drY)
                TempYear += 1
            Next
        End With

        With Me.CboWarrFY
            .Clear()
            .DataSource = DtTempFY
            .ValueMember = "Key"
            .DisplayMember = "Description"
            .SelectedValue = getFullYear(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear)
        End With

        With Me.CboEmpFY
            .Clear()
            ' The second dropdown gets a copy because two controls bound to the same DataTable
            ' share one currency position, and choosing a year on one tab would then move the
            ' other.
            .DataSource = DtTempFY.Copy
            .ValueMember = "Key"
            .DisplayMember = "Description"
            .SelectedValue = getFullYear(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear)
        End With
    End Sub

#Region " Employee Search Events "

    ''' <summary>
    ''' Looks up employees by a value and category in the employee-tab district and fiscal year,
    ''' sorting the matches by name. When ShowSearchForm is True and more than one employee matches,
    ''' the shared search form is opened with the same criteria so the user can pick one.
    ''' </summary>
    Private Sub InvokeEmployeeSearch(searchValue As String, search_category As Employee.EMP_SEARCH_CATEGORY, Optional ShowSearchForm As Boolean = False)
        Try
            Dim ess As Employee.EMPLOYEE_SEARCH_SPEC

            ess = New Employee.EMPLOYEE_SEARCH_SPEC

            ' Both dropdowns must hold numeric values before a search is built; otherwise the
            ' method returns with no search.
            If Not IsNumeric(Me.CboEmpDist.SelectedValue.ToString) Then Return
            If Not IsNumeric(Me.CboEmpFY.SelectedValue.ToString) Then Return

            ess.District = Me.CboEmpDist.SelectedValue.ToString
            ' The employee search takes a two-digit year: a selected value of 2024 gives 24.
            ess.FiscalYear = Mid(Me.CboEmpFY.SelectedValue.ToString, 3, 2)
            ess.SearchCategory = search_category
            ess.SearchCoverage = Employee.EMP_SEARCH_COVERAGE.Employees
            ess.SearchType = Employee.EMP_SEARCH_TYPE.Simple
            ess.TermFlag = Employee.EMP_TERM_FLAG.Both
            ess.Value = searchValue
            ' Marks the span during which the employee search call is running.
            _IsSearching = True

            _Employees = Employee.Search(EntryPoint._HRSocketProxy, ess)
            If Not _Employees Is Nothing Then
                Array.Sort(_Employees, New Employee.EmployeeSorterByName)
            End If
            _IsSearching = False

            If (Not ShowSearchForm) Then Return

            If _Employees IsNot Nothing Then
                If _Employees.Length > 1 Then

                    EntryPoint.EmpSearchForm.tsmName.PerformClick()
                    EntryPoint.EmpSearchForm.txtName.Text = searchValue
                    EntryPoint.EmpSearchForm.InvokeSearch(Me, ess)
                    AddHandler EntryPoint.EmpSearchForm.EmployeeSelected, AddressOf EmpSearchEmployeeSelected
                    EntryPoint.EmpSearchForm.ShowDialog()
                    RemoveHandler EntryPoint.EmpSearchForm.EmployeeSelected, AddressOf EmpSearchEmployeeSelected
                Else
                    Application.DoEvents()
                    TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Received records. Preparing to display..", 86, True, False, 0)

                End If
            End If
        Catch ex As Exception
        Finally
            ' Runs on every exit path, including the early returns, so a progress window opened
            ' here is closed.
            TELTANORGlobal.CloseProgress()
        End Try
    End Sub

    ''' <summary>
    ''' Makes the chosen employee the only entry in _Employees and puts the SSN into TxtEmployeeID,
    ''' which PerformEmployeeSearch reads on the next search.
    ''' </summary>
    Private Sub EmpSearchEmployeeSelected(SelectedEmployee As Employee.EMP_DATA)
        Try
            ReDim _Employees(0)
            _Employees(0) = SelectedEmployee
            Me.TxtEmployeeID.Text = SelectedEmployee.SSN
            _ssn = SelectedEmployee.SSN
        Catch ex As Exception

        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Entry point for a search; the selected tab decides whether warrant or employee criteria are
    ''' used.
    ''' </summary>
    Friend Sub PerformSearch()

        ' The screen is refused entirely when the user's payroll-control immediate flag is N.
        If UserSecurityManager.USERSEC_PAYCTL.ImmediateFlag = "N" Then
            MessageBox.Show("You cannot use this screen unless you are in Immediate mode for warrants", "Search", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft)
            Exit Sub
        End If

        '-------------------------------------------
        ' Validate Search Parameters
        '-------------------------------------------
        _KeepMsg = True
        DisplayStatusInMainForm("Validating search parameters ...")
        If Not Me.ValidateSearchParms Then
            _KeepMsg = False
            Exit Sub
        End If
        _KeepMsg = False

        '-------------------------------------------
        ' Invoke Search
        '-------------------------------------------
        If TabControl1.SelectedTab Is TabWarrant Then
            PerformWarrantSearch()
        Else
            PerformEmployeeSearch()
        End If
        _KeepMsg = False

    End Sub

    ''' <summary>
    ''' Builds criteria for a PAY warrant search from the warrant tab and shows the results.
    ''' </summary>
    Private Sub PerformWarrantSearch()

        Dim ws As New WarrantManager.WarrantSearchParms
        With ws
            .WarrantType = "PAY"
            .Dist = Me.CboWarrDist.SelectedValue.ToString
            .FY = Me.CboWarrFY.SelectedValue.ToString
            .WarrantFrom = Me.TxtWarrantFrom.Text
            ' An empty From number becomes eight spaces; otherwise it is made eight characters
            ' long with 0 as the fill character.
            If String.IsNullOrEmpty(.WarrantFrom) Then
                .WarrantFrom = Space(8)
            Else
                .WarrantFrom = GetFixedLengthString(.WarrantFrom, 8, "0"c, False)
            End If

            .WarrantTo = Me.TxtWarrantTo.Text
            ' A To value that is not numeric, including a blank one, takes the already formatted
            ' From value, so entering only a From number searches for that single warrant.
            If Not IsNumeric(.WarrantTo) Then .WarrantTo = .WarrantFrom

            If String.IsNullOrEmpty(.WarrantTo) Then
                .WarrantTo = Space(8)
            Else
                .WarrantTo = GetFixedLengthString(.WarrantTo, 8, "0"c, False)
            End If
            .DateFrom = Me.DtpWarrFromDate.DateOnScreen
            .DateTo = Me.DtpWarrToDate.DateOnScreen
            ' With no To date the range collapses to the From date alone, giving a one-day search.
            If isZeroDate(.DateTo) Then
                .DateTo = .DateFrom
            End If
            ' The warrant search has no employee filter, so the SSN field is nine blanks and the
            ' hand-warrant flag a blank.
            .ssn_empid = Space(9)
            .HandWarrantFlag = " "
            .Status = "A"
        End With

        DisplayStatusInMainForm("Searching ...")
        Dim WarrRecs As WarrantManager.WarrantRecords = WarrantManager.SearchDeferredWarrants(EntryPoint._MySocketProxy, ws)
        If Not WarrRecs Is Nothing Then
            If Not WarrRecs.Warrants Is Nothing Then
                Dim s As String = ""
                ' Adds "(s)" for any count other than one: 3 results show "3 warrant record(s)
                ' found", 1 shows "1 warrant record found".
                If WarrRecs.Warrants.Length <> 1 Then
                    s = "(s)"
                End If
                DisplayStatusInMainForm(WarrRecs.Warrants.Length.ToString + " warrant record" + s + " found")
            Else
                DisplayStatusInMainForm("No warrant records found")
            End If
        Else
            DisplayStatusInMainForm("No warrant records found")
        End If

        ' Called even when nothing was found, so the previous results are always cleared.
        DisplayWarrants(WarrRecs)

    End Sub

    ''' <summary>
    ''' Builds criteria for a search by employee from the employee tab, with no warrant-number
    ''' range, and shows the results.
    ''' </summary>
    Private Sub PerformEmployeeSearch()

        Dim ws As New WarrantManager.WarrantSearchParms
        With ws
            .WarrantType = "1  "
            .Dist = Me.CboEmpDist.SelectedValue.ToString
            .FY = Me.CboEmpFY.SelectedValue.ToString
            .WarrantFrom = Space(8)
            .WarrantTo = Space(8)
            .DateFrom = Me.DtpEmpFromDate.DateOnScreen
            .DateTo = Me.DtpEmpToDate.DateOnScreen
            If isZeroDate(.DateTo) Then
                .DateTo = .DateFrom
            End If
            ' A numeric ID is left-padded with zeros to nine characters: 12345678 becomes
            ' 012345678. Anything else becomes nine blanks.
            If IsNumeric(Me.TxtEmployeeID.Text) Then ' this should be the SSN
                .ssn_empid = Me.TxtEmployeeID.Text.PadLeft(9, "0"c)
            Else
                .ssn_empid = Space(9)
            End If

            .Status = "A"
            .HandWarrantFlag = " "
        End With

        DisplayStatusInMainForm("Searching ...")
        ' Uses the SSN search rather than the deferred-warrant search used by the warrant tab.
        Dim WarrRecs As WarrantManager.WarrantRecords = WarrantManager.SearchWarrantsBySSN(EntryPoint._MySocketProxy, ws)
        If Not WarrRecs Is Nothing Then
            If Not WarrRecs.Warrants Is Nothing Then
                Dim s As String = ""
                If WarrRecs.Warrants.Length <> 1 Then
                    s = "(s)"
                End If
                DisplayStatusInMainForm(WarrRecs.Warrants.Length.ToString + " warrant record" + s + " found")
            Else
                DisplayStatusInMainForm("No warrant records found")
            End If
        Else
            DisplayStatusInMainForm("No warrant records found")
        End If

        DisplayWarrants(WarrRecs)

    End Sub

#Region " Display Warrants "

    ''' <summary>
    ''' Clears the grid first so empty or missing results leave it blank, then adds one row per
    ''' warrant and returns with the first row current.
    ''' </summary>
    Friend Sub DisplayWarrants(warrants As WarrantManager.WarrantRecords)

        With grdSearchResults
            .ClearGrid()
            If warrants Is Nothing OrElse warrants.Warrants Is Nothing OrElse warrants.Warrants.Length < 1 Then
                Exit Sub
            End If

            ' i is the row index for the cells and Tag; it only advances when a whole row is
            ' filled without error.
            Dim i As Integer = 0
            For Each Warrant As WarrantManager.WarrantRecord In warrants.Warrants

                Try
                    .AddRow()
                    .SetCellValue(CWarrantNumber, i, Warrant.Value.No)
                    .SetCellValue(CDatePaid, i, GetDateInStandardTELTANORFomat(Warrant.Value.DatePaid))
                    .SetCellValue(CStatus, i, Warrant.Value.Status)
                    ' With the pattern #,##0.00 an amount of 1234.5 is shown as $1,234.50.
                    .SetCellValue(CAmount, i, "$" + FormatNumericString(Warrant.Value.Amount, "#,##0.00"))
                    ' A zero period-end date leaves that cell blank rather than showing a
                    ' placeholder date.
                    If Not isZeroDate(Warrant.PeriodEnd) Then
                        .SetCellValue(CPeriodEnd, i, Warrant.PeriodEnd.ToShortDateString)
                    End If
                    .SetCellValue(CComment, i, Warrant.Comment)
                    ' The record stored here is what SelectedWarrant returns and what the action
                    ' dialogs receive.
                    .Rows(i).Tag = Warrant
                    i += 1
                Catch ex As Exception
                End Try

            Next
            .SortByColumn(0, SortOrder.None)
            If .Rows.Count >= 1 Then
                ' Selecting the first row makes a warrant current, so the action buttons can be
                ' enabled right after a search.
                .GoToRow(0)
            End If

        End With

    End Sub

#End Region

#Region " FormatMainGrid "

    ''' <summary>
    ''' Defines the six grid columns by hand; their order must stay in step with the column-index
    ''' constants at the top.
    ''' </summary>
    Private Sub FormatMainGrid()
        With grdSearchResults
            .AutoGenerateColumns = False
            ' Auto-tabbing past read-only cells is left off while a debugger is attached.
            If Not System.Diagnostics.Debugger.IsAttached Then
                .AutoTabInReadOnlyCell = True
            End If

            ' A fixed-width font keeps warrant numbers and amounts aligned from row to row.
            .GridFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .HeaderFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

            ' The grid is marked editable, but every column is set read-only below, so no cell can
            ' be changed by the user.
            .Editable = True
            .ReadOnly = False
            .AllowUserToOrderColumns = True
            .RowHeadersWidth = 25
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing


            .Columns.Add("WarrantNumber", "WarrantNumber")
            .Columns("WarrantNumber").HeaderText = "Warrant"
            .Columns("WarrantNumber").Width = 90
            .Columns("WarrantNumber").ReadOnly = True
            .Columns("WarrantNumber").Visible = True
            .Columns("WarrantNumber").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("WarrantNumber").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("WarrantNumber").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("WarrantNumber").DataPropertyName = "colWarrantNumber"

            .Columns.Add("DatePaid", "DatePaid")
            .Columns("DatePaid").HeaderText = "Date Paid"
            .Columns("DatePaid").Width = 90
            .Columns("DatePaid").ReadOnly = True
            .Columns("DatePaid").Visible = True
            .Columns("DatePaid").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("DatePaid").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("DatePaid").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("DatePaid").DataPropertyName = "colDatePaid"

            .Columns.Add("PerEnd", "PerEnd")
            .Columns("PerEnd").HeaderText = "Per End"
            .Columns("PerEnd").Width = 90
            .Columns("PerEnd").ReadOnly = True
            .Columns("PerEnd").Visible = True
            .Columns("PerEnd").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("PerEnd").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("PerEnd").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("PerEnd").DataPropertyName = "colPerEnd"

            .Columns.Add("Status", "Status")
            .Columns("Status").HeaderText = "Status"
            .Columns("Status").Width = 70
            .Columns("Status").ReadOnly = True
            .Columns("Status").Visible = True
            .Columns("Status").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("Status").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Status").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Status").DataPropertyName = "colStatus"

            .Columns.Add("Amount", "Amount")
            .Columns("Amount").HeaderText = "Amount"
            .Columns("Amount").Width = 100
            .Columns("Amount").ReadOnly = True
            .Columns("Amount").Visible = True
            .Columns("Amount").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("Amount").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("Amount").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Amount").DataPropertyName = "colAmount"

            .Columns.Add("Comment", "Comment")
            .Columns("Comment").HeaderText = "Comment"
            .Columns("Comment").Width = 263
            .Columns("Comment").ReadOnly = True
            .Columns("Comment").Visible = True
            .Columns("Comment").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("Comment").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Comment").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Comment").DataPropertyName = "colComment"

        End With
    End Sub

#End Region

#Region " Clear Search Parms & Results "

    ''' <summary>
    ''' Restores both tabs to the user's district and year, and empties every date and text field.
    ''' </summary>
    Friend Sub ClearSearchPanel()
        With Me
            .CboWarrDist.SelectedValue = TELTANORClass.UserDiNo
            .CboEmpDist.SelectedValue = TELTANORClass.UserDiNo
            .CboWarrFY.SelectedValue = getFullYear(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear)
            .CboEmpFY.SelectedValue = getFullYear(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear)

            .DtpWarrFromDate.ClearDate()
            .DtpWarrToDate.ClearDate()
            .DtpEmpFromDate.ClearDate()
            .DtpEmpToDate.ClearDate()
            .TxtEmployeeID.Clear()
            .TxtWarrantFrom.Clear()
            .TxtWarrantTo.Clear()
        End With
    End Sub
    Friend Sub ClearResultsGrid()
        grdSearchResults.ClearGrid()
    End Sub
    ''' <summary>
    ''' Resets the search fields and then empties the results grid.
    ''' </summary>
    Friend Sub ClearAll()
        ClearSearchPanel()
        ClearResultsGrid()
    End Sub

#End Region

End Class
