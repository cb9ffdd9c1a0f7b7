' Stand-in server: the HR (payroll) requests on the HR socket, answered from the PERPAY tables.
Imports TELTANORSystem.Databases

Namespace TELTANORSystem.StandIn
    Partial Public Class Server
        Private Sub RegisterHR()
            ' 04.30 payroll master by SSN: district 2, "0", SSN 9
            Answer("HRE.HRPPMN.GENERAL.04.30",
                   Function(r)
                       Dim found = RecordsOf(Of PERPAY.M_PAYROLL_MASTER)("PERPAY.M_PAYROLL_MASTER", Function(row) SameNumber(row("DiNo"), r.Field(1, 2)) AndAlso SameNumber(row("PpmSsn"), r.Field(4, 9)))
                       If found.Count = 0 Then Return Reply.Fail("SSN " & r.Field(4, 9) & " is not in the payroll master of district " & r.Field(1, 2))
                       Return Reply.Records({found(0).AsString("")})
                   End Function)
        End Sub
    End Class
End Namespace
