' Stand-in server: stop payments (GLD/WARR 07.01-07.03) on the warrant table, and the reconciliation
' account master and records (GLD/WARR 09.02 and 09.01, database GLDSYS) on their tables.
Imports TELTANORSystem.TELTANORNetBase

Namespace TELTANORSystem.StandIn
    Partial Public Class Server

        ''' <summary>A warrant as the 146-character stop-payment record.</summary>
        Private Function WRSTOPSRecord(ByVal w As Dictionary(Of String, String)) As String
            Dim f = Function(v As String, n As Integer) CoreRoutines.GetFixedLengthString(v, n)
            Dim district = Table("GLDSYS.DISTRICT").Rows.FirstOrDefault(Function(d) SameNumber(d("No"), w("DiNo")) AndAlso SameYear(d("YrNo"), w("YrNo")))
            Dim vendor As Boolean = w("WarrantType") = "APY"
            Dim paid As Date = Date.ParseExact(w("DatePaid"), "yyyyMMdd", Globalization.CultureInfo.InvariantCulture)
            Return If(vendor, "V", "E") & If(w("Status") = "O", "Y", "N") & Space(12) & f(w("No"), 8) & f(w("Name"), 30) &
                   f(If(vendor, Right(w("VeNo"), 9), Right(w("Ssn"), 9)), 9) & w("DiNo").PadLeft(3, "0"c) & f(If(district Is Nothing, "", district("Name")), 30) &
                   CDec(Val(w("Amount"))).ToString("0.00", Globalization.CultureInfo.InvariantCulture).PadLeft(18, "0"c) &
                   paid.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & f(If(w("Status") = "O", "OUTSTANDING", w("Status")), 20) & FullYear(w("YrNo"))
        End Function

        Private Sub RegisterRecon()
            ' 07.01 one outstanding warrant: district 3, year 4 (blank: any), warrant 8, RFU 8, action 1
            Answer("GLD.WARR.GENERAL.07.01",
                   Function(r)
                       Dim w = Table(WARRANTS).Rows.FirstOrDefault(Function(x) SameNumber(x("No"), r.Field(8, 8)) AndAlso (r.Field(1, 3) = "" OrElse SameNumber(x("DiNo"), r.Field(1, 3))) AndAlso (r.Field(4, 4) = "" OrElse SameYear(x("YrNo"), r.Field(4, 4))) AndAlso x("Status") = "O")
                       If w Is Nothing Then Return Reply.Fail("Warrant " & r.Field(8, 8) & " is not outstanding")
                       Return Reply.Records({WRSTOPSRecord(w)})
                   End Function)
            ' 07.03 outstanding warrants of a district and year paid between two dates (CCYYMMDD)
            Answer("GLD.WARR.GENERAL.07.03",
                   Function(r)
                       Dim found = Table(WARRANTS).Where(Function(x) x("Status") = "O" AndAlso SameNumber(x("DiNo"), r.Field(1, 3)) AndAlso SameYear(x("YrNo"), r.Field(4, 4)) AndAlso x("DatePaid") >= r.Field(8, 8) AndAlso x("DatePaid") <= r.Field(16, 8))
                       Return Reply.Records(found.OrderBy(Function(x) x("No")).Select(Function(x) WRSTOPSRecord(x)), 146)
                   End Function)
            ' 07.02 stop: district 3, year 4, warrant 8, stop date 8
            Answer("GLD.WARR.GENERAL.07.02",
                   Function(r)
                       Dim w = FindWarrant(r.Field(1, 3), r.Field(4, 4), r.Field(8, 8))
                       If w Is Nothing Then Return Reply.Fail("Warrant " & r.Field(8, 8) & " not found")
                       If w("Status") <> "O" Then Return Reply.Fail("Warrant " & w("No") & " is not outstanding")
                       w("Status") = "S" : w("DateStamp") = r.Field(16, 8) : w("Desc") = "STOP PAYMENT"
                       Audit(w)
                       Table(WARRANTS).Save()
                       Return Reply.Done("Warrant " & w("No") & " stopped")
                   End Function)

            ' 09.02 account master: 01 reads all (38-character records), 02 replaces the list with the records sent
            Answer("GLD.WARR.GENERAL.09.02",
                   Function(r)
                       Dim t = Table("GLDSYS.M_ACCOUNT")
                       If r.Flag3 = "02" Then
                           Dim count As Integer = CInt(Val(r.NumberOfRecords))
                           If r.Data.Length < count * 38 Then Return Reply.Fail("Expected " & count & " account records")
                           t.Rows.Clear()
                           For i As Integer = 0 To count - 1
                               Dim rec = r.Data.Substring(i * 38, 38)
                               Dim row = t.NewRow()
                               row("Ra_AcctNo") = rec.Substring(0, 6) : row("Ra_Name") = rec.Substring(6, 30).Trim : row("Ra_AcctType") = rec.Substring(36, 2)
                               t.Rows.Add(row)
                           Next
                           t.Save()
                           Return Reply.Done(count & " accounts saved")
                       End If
                       Dim key As String = r.Field(1, 6)
                       Return Reply.Records(t.Rows.Where(Function(x) key = "" OrElse x("Ra_AcctNo") = key).Select(Function(x) CoreRoutines.GetFixedLengthString(x("Ra_AcctNo"), 6, "0"c, False) & CoreRoutines.GetFixedLengthString(x("Ra_Name"), 30) & CoreRoutines.GetFixedLengthString(x("Ra_AcctType"), 2)), 38)
                   End Function)

            ' 09.01 reconciliation records: 01 reads (control date 8, warrant 8, action 1), 02 changes (action 1 + 42-character record)
            Answer("GLD.WARR.GENERAL.09.01",
                   Function(r)
                       Dim t = Table("GLDSYS.RD_RECORD")
                       Dim f = Function(x As Dictionary(Of String, String)) x("Rd_Date") & x("Rd_WrNo").PadLeft(8, "0"c) & x("Rd_Amount") & x("Rd_DatePaid") & x("Rd_AcctNo")
                       If r.Flag3 = "01" Then
                           Dim found = t.Rows.FirstOrDefault(Function(x) x("Rd_Date") = r.Field(1, 8) AndAlso SameNumber(x("Rd_WrNo"), r.Field(9, 8)))
                           If found Is Nothing Then Return If(r.Field(17, 1) = "A", New Reply With {.Status = "05"}, Reply.Fail("No record for control date " & r.Field(1, 8) & " and warrant " & r.Field(9, 8)))
                           Return Reply.Records({f(found)})
                       End If
                       Dim rec As String = Mid(r.Data, 2).PadRight(42)
                       Dim existing = t.Rows.FirstOrDefault(Function(x) x("Rd_Date") = rec.Substring(0, 8) AndAlso SameNumber(x("Rd_WrNo"), rec.Substring(8, 8)))
                       Select Case r.Field(1, 1)
                           Case "A"
                               If existing IsNot Nothing Then Return Reply.Fail("A record for that control date and warrant already exists")
                               existing = t.NewRow()
                               t.Rows.Add(existing)
                           Case "U"
                               If existing Is Nothing Then Return Reply.Fail("No record to change")
                           Case "D"
                               If existing Is Nothing Then Return Reply.Fail("No record to delete")
                               t.Rows.Remove(existing)
                               t.Save()
                               Return Reply.Done("Record deleted")
                           Case Else
                               Return Reply.Fail("Unknown action " & r.Field(1, 1))
                       End Select
                       existing("Rd_Date") = rec.Substring(0, 8) : existing("Rd_WrNo") = rec.Substring(8, 8) : existing("Rd_Amount") = rec.Substring(16, 12)
                       existing("Rd_DatePaid") = rec.Substring(28, 8) : existing("Rd_AcctNo") = rec.Substring(36, 6)
                       t.Save()
                       Return Reply.Records({f(existing)})
                   End Function)
        End Sub
    End Class
End Namespace
