''' <summary>
''' Employee picker: searches the district's employees by name or SSN on the HR side and hands the
''' chosen one to the panel that opened it (EmployeeSelected).
''' </summary>
Public Class frmEmpSearch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Raised with the chosen employee just before the form sets its DialogResult and closes.
    ''' </summary>
    Public Event EmployeeSelected(ByVal SelectedEmployee As Employee.EMP_DATA)

    ''' <summary>
    ''' The opener sets this before searching. It is copied into the search spec each time Search is
    ''' clicked.
    ''' </summary>
    Public Property CurrDistrict As String = ""
    ''' <summary>
    ''' When True, the search asks for active employees only; otherwise it asks for both.
    ''' </summary>
    Public Property ActiveOnly As Boolean

    ''' <summary>
    ''' Name search is the default. The Click handler keeps this item and tsmSSN as a pair with
    ''' exactly one checked.
    ''' </summary>
    Friend WithEvents tsmName As New ToolStripMenuItem("By &Name") With {.Checked = True}
    Friend WithEvents tsmSSN As New ToolStripMenuItem("By &SSN")
    Friend ReadOnly txtName As New TextBox With {.Dock = DockStyle.Fill, .MaxLength = 30}
    Friend WithEvents btnSearch As New Button With {.Text = "&Search", .Dock = DockStyle.Right}
    Friend WithEvents btnSelect As New Button With {.Text = "&Select", .Dock = DockStyle.Right, .DialogResult = DialogResult.OK}
    Friend WithEvents grdEmployees As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
        .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False, .RowHeadersVisible = False}
    ''' <summary>
    ''' This array is kept parallel to the grid, so row i shows _Employees(i). It starts empty, so
    ''' selecting before any search does nothing.
    ''' </summary>
    Private _Employees As Employee.EMP_DATA() = New Employee.EMP_DATA() {}

    Public Sub New()
        Me.Text = "Employee Search"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(480, 320)
        ' Pressing Enter runs the search, not the selection.
        Me.AcceptButton = btnSearch
        grdEmployees.Columns.Add("colSSN", "SSN")
        grdEmployees.Columns.Add("colName", "Name")
        grdEmployees.Columns.Add("colStatus", "Status")
        grdEmployees.Columns("colName").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Dim menu As New MenuStrip
        menu.Items.Add(New ToolStripMenuItem("Search &By", Nothing, tsmName, tsmSSN))
        Dim top As New Panel With {.Dock = DockStyle.Top, .Height = 26}
        top.Controls.AddRange(New Control() {txtName, btnSearch})
        Dim bottom As New Panel With {.Dock = DockStyle.Bottom, .Height = 28}
        bottom.Controls.Add(btnSelect)
        ' The grid is added first so that it fills the space left after the menu and the two
        ' panels have docked.
        Controls.AddRange(New Control() {grdEmployees, bottom, top, menu})
        MainMenuStrip = menu
    End Sub

    ''' <summary>
    ''' Both menu items share this handler. The sender decides which one ends up checked, and the
    ''' other is always unchecked.
    ''' </summary>
    Private Sub tsmName_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmName.Click, tsmSSN.Click
        tsmName.Checked = (sender Is tsmName)
        tsmSSN.Checked = Not tsmName.Checked
    End Sub

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click
        Dim spec As New Employee.EMPLOYEE_SEARCH_SPEC
        spec.District = CurrDistrict
        spec.FiscalYear = TELTANORClass.UserYear
        ' The SSN item's check state alone chooses the category; otherwise the search is by name.
        spec.SearchCategory = If(tsmSSN.Checked, Employee.EMP_SEARCH_CATEGORY.SSN, Employee.EMP_SEARCH_CATEGORY.Name)
        spec.TermFlag = If(ActiveOnly, Employee.EMP_TERM_FLAG.ActiveOnly, Employee.EMP_TERM_FLAG.Both)
        spec.Value = txtName.Text
        InvokeSearch(Me, spec)
    End Sub

    ''' <summary>Runs the search and lists the employees found.</summary>
    Public Sub InvokeSearch(ByVal caller As Object, ByVal spec As Employee.EMPLOYEE_SEARCH_SPEC)
        ' A Nothing result becomes an empty array, so the sort, the loop and the count below still
        ' work and show 0 found.
        _Employees = If(Employee.Search(EntryPoint._HRSocketProxy, spec), New Employee.EMP_DATA() {})
        ' The array is sorted before any rows are added, so each row's index matches its position
        ' in the array.
        Array.Sort(_Employees, New Employee.EmployeeSorterByName)
        grdEmployees.Rows.Clear()
        For Each emp In _Employees
            grdEmployees.Rows.Add(emp.SSN, emp.Name, emp.Status)
        Next
        ' For example, three matches give the title "Employee Search - 3 found".
        Me.Text = "Employee Search - " & _Employees.Length & " found"
    End Sub

    Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelect.Click, grdEmployees.CellDoubleClick
        ' Nothing happens when no row is current or the row has no matching array entry.
        If grdEmployees.CurrentRow Is Nothing OrElse grdEmployees.CurrentRow.Index >= _Employees.Length Then Return
        RaiseEvent EmployeeSelected(_Employees(grdEmployees.CurrentRow.Index))
        ' Setting DialogResult here lets ShowDialog callers see OK for a double-click as well, not
        ' only for the Select button.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
