' Stand-in server: the warrant requests (GLD/WARR/GENERAL 16.xx reads, 17.xx changes) on the
' GLDSYS.WARRANT table (one row a warrant, AP and PAY) and its address and account-line tables.
Imports TELTANORSystem.Databases

Namespace TELTANORSystem.StandIn
    Partial Public Class Server

        Private Const WARRANTS As String = "GLDSYS.WARRANT"

        ''' <summary>The warrant row of district, fiscal year (any, when blank) and number (type, when given).</summary>
        Public Function FindWarrant(ByVal dist As String, ByVal fy As String, ByVal no As String, Optional ByVal warrantType As String = "") As Dictionary(Of String, String)
            Return Table(WARRANTS).Rows.FirstOrDefault(Function(r) SameNumber(r("DiNo"), dist) AndAlso (fy = "" OrElse SameYear(r("YrNo"), fy)) AndAlso SameNumber(r("No"), no) AndAlso (warrantType = "" OrElse r("WarrantType") = warrantType))
        End Function

        ''' <summary>A search reply record: WARRANT, period end, cancel and reissue pending flags, comment.</summary>
        Public Function WarrantSearchRecord(ByVal row As Dictionary(Of String, String)) As String
            Dim w = CType(RecordCodec.FromRow(GetType(GLDSYS.WARRANT), row), GLDSYS.WARRANT)
            Return w.AsString("") & If(row("PeriodEnd") = "", "00000000", row("PeriodEnd")) & If(row("CancelPending") = "Y", "Y", "N") &
                   If(row("ReissuePending") = "Y", "Y", "N") & TELTANORNetBase.CoreRoutines.GetFixedLengthString(row("Comment"), 30)
        End Function

        Private Shared Function InRange(ByVal value As String, ByVal low As String, ByVal high As String) As Boolean
            Return Val(value) >= Val(low) AndAlso Val(value) <= Val(high)
        End Function

        ''' <summary>Rows of the table keyed by a request's district (1-3), year (4-7) and warrant (8-15).</summary>
        Private Function RowsForWarrant(ByVal tableName As String, ByVal r As Request) As List(Of Dictionary(Of String, String))
            Return Table(tableName).Where(Function(row) SameNumber(row("DiNo"), r.Field(1, 3)) AndAlso SameYear(row("YrNo"), r.Field(4, 4)) AndAlso SameNumber(row("No"), r.Field(8, 8)))
        End Function

        Private Sub RegisterWarrants()
            ' 16.01 search: type 3, district 3, year 4, warrant from 8, to 8, paid from 8, to 8, status 1, SSN 9, hand flag 1
            Answer("GLD.WARR.GENERAL.16.01",
                   Function(r)
                       Dim found = Table(WARRANTS).Where(Function(row) row("WarrantType") = r.Field(1, 3) AndAlso
                           (r.Field(4, 3) = "" OrElse SameNumber(row("DiNo"), r.Field(4, 3))) AndAlso
                           (r.Field(7, 4) = "" OrElse SameYear(row("YrNo"), r.Field(7, 4))) AndAlso
                           (r.Field(11, 8) = "" OrElse InRange(row("No"), r.Field(11, 8), If(r.Field(19, 8) = "", r.Field(11, 8), r.Field(19, 8)))) AndAlso
                           (Val(r.Field(27, 8)) = 0 OrElse InRange(row("DatePaid"), r.Field(27, 8), If(Val(r.Field(35, 8)) = 0, r.Field(27, 8), r.Field(35, 8)))) AndAlso
                           (r.Field(43, 1) = "A" OrElse r.Field(43, 1) = "" OrElse row("Status") = r.Field(43, 1)) AndAlso
                           (r.Field(44, 9) = "" OrElse SameNumber(row("Ssn"), r.Field(44, 9))) AndAlso
                           (r.Field(53, 1) = "" OrElse row("HandWarrant") = r.Field(53, 1)))
                       Return Reply.Records(found.OrderBy(Function(row) Val(row("No"))).Select(Function(row) WarrantSearchRecord(row)))
                   End Function)
            Answer("GLD.WARR.GENERAL.16.03",
                   Function(r)
                       Dim rows = RowsForWarrant("GLDSYS.D_WARRANT_ADDR", r)
                       If rows.Count = 0 Then Return Reply.Fail("No address for warrant " & r.Field(8, 8))
                       Return Reply.Records({CType(RecordCodec.FromRow(GetType(GLDSYS.D_WARRANT_ADDR), rows(0)), GLDSYS.D_WARRANT_ADDR).AsString("")})
                   End Function)
            Answer("GLD.WARR.GENERAL.16.04", Function(r) Reply.Records(RowsForWarrant("GLDSYS.D_APY_ACCOUNT", r).Select(Function(row) CType(RecordCodec.FromRow(GetType(GLDSYS.D_APY_ACCOUNT), row), GLDSYS.D_APY_ACCOUNT).AsString(""))))
            Answer("GLD.WARR.GENERAL.16.05", Function(r) Reply.Records(RowsForWarrant("GLDSYS.D_PAY_WARRANT_ACCOUNT", r).Select(Function(row) CType(RecordCodec.FromRow(GetType(GLDSYS.D_PAY_WARRANT_ACCOUNT), row), GLDSYS.D_PAY_WARRANT_ACCOUNT).AsString(""))))

            ' 17.01 cancel: warrant key 15, cancel date 8, reason 30, cash transfer 1, warrant date 8, logon year 4, logon district 3
            Answer("GLD.WARR.GENERAL.17.01",
                   Function(r)
                       Dim w = FindWarrant(r.Field(1, 3), r.Field(4, 4), r.Field(8, 8))
                       If w Is Nothing Then Return Reply.Fail("Warrant " & r.Field(8, 8) & " not found")
                       If w("Status") = "C" Then Return Reply.Fail("Warrant " & w("No") & " is already canceled")
                       w("Status") = "C" : w("DateStamp") = r.Field(16, 8) : w("Desc") = r.Field(24, 30)
                       Audit(w)
                       Table(WARRANTS).Save()
                       Return Reply.Done("Warrant " & w("No") & " canceled")
                   End Function)
            ' 17.03 PAY cancel: warrant key 15, cancel date 8, reason 30, cancel FY 4, effective year 4, quarter 1, ...
            Answer("GLD.WARR.GENERAL.17.03",
                   Function(r)
                       Dim w = FindWarrant(r.Field(1, 3), r.Field(4, 4), r.Field(8, 8), "PAY")
                       If w Is Nothing Then Return Reply.Fail("PAY warrant " & r.Field(8, 8) & " not found")
                       If w("Status") = "C" Then Return Reply.Fail("Warrant " & w("No") & " is already canceled")
                       w("Status") = "C" : w("DateStamp") = r.Field(16, 8) : w("Desc") = r.Field(24, 30) : w("CancelPending") = "Y"
                       Audit(w)
                       Table(WARRANTS).Save()
                       Return Reply.Done("PAY warrant " & w("No") & " canceled for FY " & r.Field(54, 4) & ", effective " & r.Field(58, 4) & " quarter " & r.Field(62, 1))
                   End Function)
            ' 13.02 PAY uncancel: district 3, year 4, warrant number
            Answer("GLD.WARR.GENERAL.13.02",
                   Function(r)
                       Dim w = FindWarrant(r.Field(1, 3), r.Field(4, 4), Mid(r.Data, 8).Trim, "PAY")
                       If w Is Nothing Then Return Reply.Fail("PAY warrant " & Mid(r.Data, 8).Trim & " not found")
                       If w("Status") <> "C" Then Return Reply.Fail("Warrant " & w("No") & " is not canceled")
                       w("Status") = "O" : w("DateStamp") = "" : w("Desc") = "" : w("CancelPending") = "N" : w("ReissuePending") = "N"
                       Audit(w)
                       Table(WARRANTS).Save()
                       Dim answer = Reply.Records({"Warrant " & w("No") & " " & w("Name") & " is outstanding again"})
                       answer.Info = "PAY warrant " & w("No") & " uncanceled"
                       Return answer
                   End Function)
            ' 17.02 uncancel: warrant key 15
            Answer("GLD.WARR.GENERAL.17.02",
                   Function(r)
                       Dim w = FindWarrant(r.Field(1, 3), r.Field(4, 4), r.Field(8, 8))
                       If w Is Nothing Then Return Reply.Fail("Warrant " & r.Field(8, 8) & " not found")
                       If w("Status") <> "C" Then Return Reply.Fail("Warrant " & w("No") & " is not canceled")
                       w("Status") = "O" : w("DateStamp") = "" : w("Desc") = ""
                       Audit(w)
                       Table(WARRANTS).Save()
                       Return Reply.Done("Warrant " & w("No") & " uncanceled")
                   End Function)
        End Sub

        ''' <summary>Stamps a changed row with the signed-on user, today and now.</summary>
        Private Shared Sub Audit(ByVal row As Dictionary(Of String, String))
            row("AuditId") = TELTANORNetBase.TELTANORClass.UserName
            row("AuditDate") = Now.ToString("yyyyMMdd")
            row("AuditTime") = Now.ToString("HHmmss")
        End Sub
    End Class
End Namespace
