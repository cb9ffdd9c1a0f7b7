Imports TELTANORSystem.Databases
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

''' <summary>
''' Payroll deductions of a warrant's employee: the drop-down tables of the deduction screen
''' (deduction codes from CallForVolDeds, the other lists from HRE/HRPPMN 12/11), the district's
''' PP0002 options, and the record the deduction screen shows, validates and hands back into the
''' warrant's PDRecords.
''' </summary>
Public Class PDManager

    ''' <summary>
    ''' Each deduction field in one value-type record. RecordToPass and RecordForScreen are
    ''' properties of this structure type, so a caller changes a field by copying the record,
    ''' editing the copy and assigning it back.
    ''' </summary>
    Public Structure PassRecord
        Public District, SSN, DedSchedule, VdNo, Plan, TransCode, Flag, Subjectivity, IdentNo, Rule, DecBal, RecordNum As String
        Public EmpeAmount, EmprAmount, MinAmount, MaxAmount, Balance, Limit As Double
        Public DateStart, DateEnd As Date
    End Structure

    ''' <summary>
    ''' UseDSFlag holds the second character of the district's PP0002 data.
    ''' </summary>
    Public Class PP0002_GLOBALS
        Public UseDSFlag As String = ""
    End Class

    Private ReadOnly _Warrant As HandWarrantManager
    ''' <summary>
    ''' Starts as an empty array, so before a successful 12/11 reply every list built by Table holds
    ''' only its blank row. A later Initialize whose reply is not "03" keeps the tables already
    ''' loaded.
    ''' </summary>
    Private _Tables As String() = New String() {}

    Public Property InitializationDone As Boolean
    Public Property PP0002Globals As New PP0002_GLOBALS
    Public Property DedSchedDataSet As DataTable
    Public Property TranCodeDataSet As DataTable
    Public Property RuleDataSet As DataTable
    Public Property BalanceDataSet As DataTable
    Public Property FlagDataSet As DataTable
    Public Property SubjectivityDataSet As DataTable
    Public Property CodeDataSet As DataTable
    Public Property PlanDataSet As DataTable
    Public Property RecordToPass As PassRecord
    ''' <summary>
    ''' The constructor fills this record from the warrant. Setting ScreenUpdatedRecord to True
    ''' copies it back. ValidData checks RecordToPass instead.
    ''' </summary>
    Public Property RecordForScreen As PassRecord
    Public Property ValidateError As String = ""
    Public Property PayrollLocked As Boolean
    Friend UsersecPDMode As UserSecurityManager.USERSEC_PDMODE

    ''' <summary>
    ''' With no warrant, setting ScreenUpdatedRecord to True writes nothing back.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>Shows deduction recordNum of the warrant; a committed record goes back into its PDRecords.</summary>
    Public Sub New(ByVal warr As HandWarrantManager, ByVal recordNum As Integer)
        ' RecordNum keeps the index as text so the ScreenUpdatedRecord setter can find the same
        ' PDRecords entry again.
        _Warrant = warr
        Dim pd As PERPAY.PAY_DEDUCTIONS = warr.PDRecords(recordNum)
        RecordForScreen = New PassRecord With {.District = warr.District, .SSN = warr.SSN, .DedSchedule = "", .VdNo = pd.VdNo, .Plan = pd.Plan,
            .TransCode = pd.Kind, .Flag = pd.Flag, .Subjectivity = pd.Subjectivity, .IdentNo = pd.IdentNo, .Rule = pd.Rule, .DecBal = pd.DecBal,
            .RecordNum = recordNum.ToString, .EmpeAmount = pd.EmpeAmount, .EmprAmount = pd.EmprAmount, .MinAmount = pd.MinAmount,
            .MaxAmount = pd.MaxAmount, .Balance = pd.BalAmount, .Limit = pd.LimitAmount, .DateStart = pd.DateStart, .DateEnd = pd.DateEnd}
        ' This runs after RecordForScreen is set, because LoadCodeTableDataSet reads
        ' RecordForScreen.District.
        Initialize(warr.District)
    End Sub

    Private _ScreenUpdatedRecord As Boolean
    Public Property ScreenUpdatedRecord As Boolean
        Get
            Return _ScreenUpdatedRecord
        End Get
        Set(ByVal value As Boolean)
            _ScreenUpdatedRecord = value
            ' Only setting True writes back; setting False just stores the flag. District, SSN,
            ' DedSchedule and the two dates are not copied into the deduction.
            If value AndAlso _Warrant IsNot Nothing Then
                Dim i As Integer = CInt(RecordForScreen.RecordNum)
                Dim pd As PERPAY.PAY_DEDUCTIONS = _Warrant.PDRecords(i)
                With RecordForScreen
                    pd.VdNo = .VdNo : pd.Plan = .Plan : pd.Kind = .TransCode : pd.Flag = .Flag : pd.Subjectivity = .Subjectivity
                    pd.IdentNo = .IdentNo : pd.Rule = .Rule : pd.DecBal = .DecBal : pd.EmpeAmount = .EmpeAmount : pd.EmprAmount = .EmprAmount
                    pd.MinAmount = .MinAmount : pd.MaxAmount = .MaxAmount : pd.BalAmount = .Balance : pd.LimitAmount = .Limit
                End With
                _Warrant.PDRecords(i) = pd
            End If
        End Set
    End Property

    ''' <summary>Loads the district's lists and PP0002 options; synchronous.</summary>
    Public Sub Initialize(ByVal district As String)
        ' The flag stays False until every list is loaded, so an exception part way leaves it
        ' False.
        InitializationDone = False
        UsersecPDMode.Initialize()
        PP0002Globals.UseDSFlag = Mid(ProgramOptionManager.PP0002Data(district), 2, 1)
        ' Status "03" means the reply carries records. Any other status skips the assignment to
        ' _Tables.
        If WarrantManager.SendRequest(EntryPoint._HRSocketProxy, EntryPoint._HRSCB, New ServerTaskInfo("HRE", "HRPPMN", "GENERAL"), "12", "11", GetFixedLengthString(Trim(district), 2, "0"c, False)) = "03" Then
            _Tables = WarrantManager.ReplyRecords
        End If
        DedSchedDataSet = Table("DSCH")
        TranCodeDataSet = Table("TRAN")
        RuleDataSet = Table("RULE")
        BalanceDataSet = Table("BAL")
        FlagDataSet = Table("FLAG")
        SubjectivityDataSet = Table("SUBJ")
        LoadCodeTableDataSet("", "")
        LoadPlanTableDataSet("")
        InitializationDone = True
    End Sub

    ''' <summary>Rows of one list in the 12/11 reply: list 4, value 4, name 30, deduction code 4.</summary>
    Private Function Table(ByVal name As String, Optional ByVal vdNo As String = Nothing) As DataTable
        Dim dt As DataTable = NewList()
        For Each r As String In _Tables
            ' Padding to 42 characters keeps the fixed-position Substring calls from throwing on
            ' short rows. Columns 0-3 hold the list name, 4-7 the value, 8-37 the name and 38-41
            ' the deduction code.
            r = r.PadRight(42)
            ' A vdNo of Nothing takes every row of the list. An empty vdNo is still compared, so
            ' it matches only rows whose code field is blank.
            If r.Substring(0, 4).Trim = name AndAlso (vdNo Is Nothing OrElse r.Substring(38, 4).Trim = vdNo.Trim) Then
                ' For example, value "A1" and name "BASIC" give the Code text "A1 - BASIC".
                dt.Rows.Add(r.Substring(4, 4).Trim & " - " & r.Substring(8, 30).Trim, r.Substring(4, 4).Trim, r.Substring(8, 30).Trim)
            End If
        Next
        Return dt
    End Function

    ''' <summary>A list for a combo: Code (shown), Value and Name (sort), starting with a blank entry.</summary>
    Private Shared Function NewList() As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("Code") : dt.Columns.Add("Value") : dt.Columns.Add("Name")
        ' The blank first row lets a combo show no selection. It also means no list is ever empty.
        dt.Rows.Add("", "", "")
        Return dt
    End Function

    Public Sub LoadCodeTableDataSet(ByVal planCode As String, ByVal vdNo As String)
        Dim dt As DataTable = NewList()
        Dim deds As GlobalServerCalls.VolDed() = GlobalServerCalls.CallForVolDeds(EntryPoint._HRSocketProxy, GetFixedLengthString(Trim(RecordForScreen.District), 2, "0"c, False))
        ' Nothing entries and a Nothing reply are skipped, so the list can be just the blank row.
        If deds IsNot Nothing Then
            For Each d As GlobalServerCalls.VolDed In deds.Where(Function(x) x IsNot Nothing)
                dt.Rows.Add(d.Code & " - " & Trim(d.Name), d.Code, Trim(d.Name))
            Next
        End If
        CodeDataSet = dt
    End Sub

    Public Sub LoadPlanTableDataSet(ByVal vdNo As String)
        ' At Initialize this is called with an empty code, so only plan rows with a blank code
        ' field are listed.
        PlanDataSet = Table("PLAN", vdNo)
    End Sub

    ''' <summary>The deduction code's default subjectivity (list "DSUB": value = code, name = subjectivity).</summary>
    Public Function DefaultSubjectivity(ByVal vdNo As String, ByVal district As String) As String
        ' The DSUB rows are rebuilt from _Tables on each call. The first matching row wins, and
        ' vdNo must not be Nothing because Trim is called on it.
        For Each r As DataRow In Table("DSUB").Rows
            If CStr(r("Value")) = vdNo.Trim Then Return Strings.Left(CStr(r("Name")), 1)
        Next
        Return ""
    End Function

    ''' <summary>Checks RecordToPass; ValidateError tells the first problem.</summary>
    Public Function ValidData() As Boolean
        ValidateError = ""
        With RecordToPass
            If Trim(.VdNo) = "" Then
                ValidateError = "A deduction code is required."
            ' The checks run in order and only the first failure is reported. A zero maximum or
            ' limit means no bound, so a minimum of 50 with a maximum of 0 passes, but a maximum
            ' of 40 fails.
            ElseIf .MaxAmount <> 0 AndAlso .MinAmount > .MaxAmount Then
                ValidateError = "The minimum amount cannot be more than the maximum amount."
            ElseIf .Limit <> 0 AndAlso .Balance > .Limit Then
                ValidateError = "The balance cannot be more than the limit."
            End If
        End With
        Return ValidateError = ""
    End Function

End Class
