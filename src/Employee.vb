Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

''' <summary>
''' Employees on the HR side: the employee search the employee picker and the PAY hand-warrant
''' panels run (HRE/HRPPMN 04/31), and the employee data they read.
''' </summary>
Public Class Employee

    Public Enum EMP_SEARCH_CATEGORY
        Name
        SSN
    End Enum

    Public Enum EMP_SEARCH_COVERAGE
        Employees
    End Enum

    Public Enum EMP_SEARCH_TYPE
        Simple
    End Enum

    Public Enum EMP_TERM_FLAG
        Both
        ActiveOnly
    End Enum

    Public Structure EMPLOYEE_SEARCH_SPEC
        Public District As String
        Public FiscalYear As String
        Public SearchCategory As EMP_SEARCH_CATEGORY
        Public SearchCoverage As EMP_SEARCH_COVERAGE
        Public SearchType As EMP_SEARCH_TYPE
        Public TermFlag As EMP_TERM_FLAG
        Public Value As String

        ''' <summary>District 2, year 2, category ("N" name, "S" SSN), "A" active only or blank, value 30.</summary>
        Public Overrides Function ToString() As String
            Return GetFixedLengthString(Trim(District), 2, "0"c, False) & GetFixedLengthString(Trim(FiscalYear), 2, "0"c, False) &
                If(SearchCategory = EMP_SEARCH_CATEGORY.SSN, "S", "N") & If(TermFlag = EMP_TERM_FLAG.ActiveOnly, "A", " ") &
                GetFixedLengthString(Trim(Value), 30, " "c, True)
        End Function
    End Structure

    ''' <summary>One employee found: SSN 9, name 30, status 1 ("A" active, "T" terminated).</summary>
    Public Structure EMP_DATA
        Public SSN As String
        Public Name As String
        Public Status As String

        Public Shared Function FromString(ByVal s As String) As EMP_DATA
            s = s.PadRight(40)
            Return New EMP_DATA With {.SSN = s.Substring(0, 9), .Name = s.Substring(9, 30).Trim, .Status = s.Substring(39, 1)}
        End Function
    End Structure

    Public Structure EMPLOYEE_NAME_HISTORY
        Public Name As String
    End Structure

    Public Property TerminationDate As Date

    Public Class EmployeeSorterByName
        Implements IComparer(Of EMP_DATA)
        Public Function Compare(ByVal x As EMP_DATA, ByVal y As EMP_DATA) As Integer Implements IComparer(Of EMP_DATA).Compare
            Return String.Compare(x.Name, y.Name, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    ''' <summary>The employees matching the spec, or Nothing when the search finds none or fails.</summary>
    Public Shared Function Search(ByVal SearchSocket As TELTANORSocketProxy, ByVal spec As EMPLOYEE_SEARCH_SPEC) As EMP_DATA()
        Dim status As String = WarrantManager.SendRequest(SearchSocket, EntryPoint._HRSCB, New ServerTaskInfo("HRE", "HRPPMN", "GENERAL"), "04", "31", spec.ToString)
        If status <> "03" OrElse WarrantManager.ReplyRecords.Length = 0 Then Return Nothing
        Return WarrantManager.ReplyRecords.Select(Function(r) EMP_DATA.FromString(r)).ToArray
    End Function

End Class
