' Stand-in server: AP requests of the hand-warrant screen, answered from the GLDSYS tables: vendors,
' their hold messages and extra addresses, account classes and pseudo codes, program options, the
' software date, and the hand-warrant add and delete (GLD/WARR 17.04-17.06).
Imports TELTANORSystem.Databases
Imports TELTANORSystem.TELTANORNetBase

Namespace TELTANORSystem.StandIn
    Partial Public Class Server

        Private Function AccountRow(ByVal dist As String, ByVal fy As String, ByVal account As String) As Dictionary(Of String, String)
            Return Table("GLDSYS.ACCOUNT_CLASS").Rows.FirstOrDefault(Function(r) SameNumber(r("DiNo"), dist) AndAlso SameYear(r("YrNo"), fy) AndAlso r("Acctclass") = Trim(account))
        End Function

        Private Sub RegisterAP()
            ' 18.03 pseudo code: district 2, year 2, code 12 -> status 00, info = request (padded to 27) & account class
            Answer("GLD.GLD.GENERAL.18.03",
                   Function(r)
                       Dim row = Table("GLDSYS.PSEUDO_CODE").Rows.FirstOrDefault(Function(p) SameNumber(p("DiNo"), r.Field(1, 2)) AndAlso SameYear(p("YrNo"), r.Field(3, 2)) AndAlso p("Code") = r.Field(5, 12))
                       If row Is Nothing Then Return Reply.Fail("Pseudo code " & r.Field(5, 12) & " is not defined")
                       Return New Reply With {.Status = "00", .Info = r.Data.PadRight(27) & row("Acctclass")}
                   End Function)
            ' 10.06 account class check for a record type: district 2, year 2, type 2, account 50, flag 1
            Answer("GLD.AP.GENERAL.10.06",
                   Function(r)
                       Dim row = AccountRow(r.Field(1, 2), r.Field(3, 2), r.Field(7, 50))
                       If row Is Nothing Then Return Reply.Fail("Account " & r.Field(7, 50) & " is not in the account list")
                       If row("Active") <> "Y" Then Return Reply.Fail("Account " & r.Field(7, 50) & " is inactive")
                       Return Reply.Done()
                   End Function)
            ' 36.01 software date of a fiscal year (2 digits): FY, current date, from date, to date
            Answer("GLD.GLD.GENERAL.36.01",
                   Function(r)
                       Dim fy As Integer = CInt(FullYear(r.Field(1, 2)))
                       Dim first As New Date(fy - 1, 7, 1), last As New Date(fy, 6, 30)
                       Dim today As Date = If(Date.Today < first, first, If(Date.Today > last, last, Date.Today))
                       Return Reply.Done(r.Field(1, 2).PadLeft(2, "0"c) & today.ToString("yyyyMMdd") & first.ToString("yyyyMMdd") & last.ToString("yyyyMMdd"))
                   End Function)
            ' 09.04 program option: district & option name
            Answer("GLD.GLD.GENERAL.09.04",
                   Function(r)
                       Dim found = RecordsOf(Of GLDSYS.PROGRAM_OPTION)("GLDSYS.PROGRAM_OPTION", Function(row) row("DiNo") & row("Option") = Trim(r.Data))
                       Return Reply.Records(found.Select(Function(p) p.AsString("")))
                   End Function)
            Answer("GLD.AP.GENERAL.10.03", Function(r) Reply.Records(RecordsOf(Of GLDSYS.CSSF_OPTION)("GLDSYS.CSSF_OPTION").Select(Function(c) c.AsString(""))))
            ' 50.21 vendor: district 2, vendor 6
            Answer("GLD.GLD.GENERAL.50.21", Function(r) Reply.Records(RecordsOf(Of GLDSYS.VENDOR)("GLDSYS.VENDOR", Function(row) SameNumber(row("DiNo"), r.Field(1, 2)) AndAlso SameNumber(row("No"), r.Field(3, 6))).Select(Function(v) v.AsString(""))))
            ' 52.11 vendor hold messages of a district and year (status 00, the 407-character text in info)
            Answer("GLD.GLD.GENERAL.52.11",
                   Function(r)
                       Dim row = Table("GLDSYS.VENDOR_HOLD").Rows.FirstOrDefault(Function(h) SameNumber(h("DiNo"), r.Field(1, 2)) AndAlso SameYear(h("YrNo"), r.Field(3, 2)))
                       If row Is Nothing Then Return Reply.Fail("No vendor hold messages for district " & r.Field(1, 2))
                       Dim messages = String.Concat(row("Messages").Split(";"c).Select(Function(m) CoreRoutines.GetFixedLengthString(m, 30)))
                       Return New Reply With {.Status = "00", .Info = r.Field(1, 2).PadLeft(2, "0"c) & r.Field(3, 2).PadLeft(2, "0"c) &
                           CoreRoutines.GetFixedLengthString(row("SecurityFlags"), 31) & CoreRoutines.GetFixedLengthString(row("Stuff1099"), 18) &
                           CoreRoutines.GetFixedLengthString(row("DefaultMessage"), 30) & CoreRoutines.GetFixedLengthString(messages, 300) & CoreRoutines.GetFixedLengthString(row("ObjectStuff"), 24)}
                   End Function)
            ' 50.04 vendor extra addresses: district 2, vendor 6, address number 2 (blank: all) -> 282-character records
            Answer("GLD.GLD.GENERAL.50.04",
                   Function(r)
                       Dim rows = Table("GLDSYS.VENDOR_ADDR").Where(Function(a) SameNumber(a("DiNo"), r.Field(1, 2)) AndAlso SameNumber(a("VendorNumber"), r.Field(3, 6)) AndAlso (r.Field(9, 2) = "" OrElse SameNumber(a("AddrNo"), r.Field(9, 2))))
                       Dim f = Function(v As String, n As Integer) CoreRoutines.GetFixedLengthString(v, n)
                       Return Reply.Records(rows.Select(Function(a) f(a("DiNo"), 2) & f(a("VendorNumber"), 6) & f(a("AddrNo"), 2) & f(a("Name"), 30) & f(a("Addr1"), 30) & f(a("Addr2"), 30) & f(a("Addr3"), 30) &
                                                                    f(a("City"), 18) & f(a("State"), 2) & f(a("Zip"), 10) & f(a("Comment"), 50) & f(a("Type"), 2) & f(a("ParmData"), 50) &
                                                                    f(a("AuditDate"), 8) & f(a("AuditId"), 4) & CoreRoutines.GetFixedLengthString(a("AuditTime"), 8, "0"c, False)), 282)
                   End Function)

            ' 17.04 add hand warrant: WARRANT record, then the address (address no 2, remit name 30, 3 lines of 30, city 20, state 2, zip 10)
            Answer("GLD.WARR.GENERAL.17.04",
                   Function(r)
                       Dim size As Integer = GLDSYS.WARRANT.GetSize("")
                       Dim w = New GLDSYS.WARRANT(Nothing).FromString(Mid(r.Data, 1, size), "")
                       If FindWarrant(w.DiNo, w.YrNo, w.No) IsNot Nothing Then Return Reply.Fail("Warrant " & w.No & " already exists")
                       Dim row = Table(WARRANTS).NewRow()
                       RecordCodec.ToRow(w, row)
                       row("WarrantType") = "APY" : row("HandWarrant") = "Y" : row("CancelPending") = "N" : row("ReissuePending") = "N"
                       Audit(row)
                       Table(WARRANTS).Rows.Add(row)
                       Table(WARRANTS).Save()
                       Dim a As String = Mid(r.Data, size + 1).PadRight(154)
                       Dim addr = Table("GLDSYS.D_WARRANT_ADDR")
                       Dim arow = addr.NewRow()
                       arow("DiNo") = w.DiNo : arow("YrNo") = w.YrNo : arow("No") = w.No : arow("VeAddrNo") = a.Substring(0, 2).Trim
                       arow("VeAddr1") = a.Substring(2, 30).Trim : arow("VeAddr2") = a.Substring(32, 30).Trim
                       arow("VeAddr3") = Trim(a.Substring(62, 30).Trim & " " & a.Substring(92, 30).Trim)
                       arow("VeCity") = a.Substring(122, 20).Trim : arow("VeState") = a.Substring(142, 2).Trim : arow("VeZip") = a.Substring(144, 10).Trim
                       addr.Rows.Add(arow)
                       addr.Save()
                       Return Reply.Done("Hand warrant " & w.No & " added")
                   End Function)
            ' 17.05 hand warrant accounts: warrant key 15, then lines of account 30, description 15, payment 14, liability 1, use-tax flag 1, use tax 14, 1099 flag 1, PO line 4, PO number 10
            Answer("GLD.WARR.GENERAL.17.05",
                   Function(r)
                       Dim w = FindWarrant(r.Field(1, 3), r.Field(4, 4), r.Field(8, 8))
                       If w Is Nothing Then Return Reply.Fail("Warrant " & r.Field(8, 8) & " not found")
                       Dim accounts = Table("GLDSYS.D_APY_ACCOUNT")
                       Dim lines = Mid(r.Data, 16)
                       For i As Integer = 0 To lines.Length \ 90 - 1
                           Dim l As String = lines.Substring(i * 90, 90)
                           Dim acct As String = l.Substring(0, 30).Trim
                           Dim known = AccountRow(w("DiNo"), w("YrNo"), acct)
                           If known Is Nothing OrElse known("Active") <> "Y" Then Return Reply.Fail("Account " & acct & " is not valid for district " & w("DiNo"))
                       Next
                       For i As Integer = 0 To lines.Length \ 90 - 1
                           Dim l As String = lines.Substring(i * 90, 90)
                           Dim row = accounts.NewRow()
                           row("DiNo") = w("DiNo") : row("YrNo") = w("YrNo") : row("No") = w("No")
                           row("Acctclass") = l.Substring(0, 30).Trim : row("InvNo") = l.Substring(30, 15).Trim : row("Amount") = l.Substring(45, 14).Trim
                           row("LiabFlag") = l.Substring(59, 1) : row("UtFlag") = l.Substring(60, 1) : row("Aa1099Flag") = l.Substring(75, 1)
                           row("RefNo") = l.Substring(80, 10).Trim : row("RefType") = If(row("RefNo") = "", "", "PO") : row("DatePaid") = w("DatePaid")
                           accounts.Rows.Add(row)
                       Next
                       accounts.Save()
                       Return Reply.Done((lines.Length \ 90).ToString & " account lines added to warrant " & w("No"))
                   End Function)
            ' 17.06 delete hand warrant: warrant key 15
            Answer("GLD.WARR.GENERAL.17.06",
                   Function(r)
                       Dim w = FindWarrant(r.Field(1, 3), r.Field(4, 4), r.Field(8, 8))
                       If w Is Nothing Then Return Reply.Fail("Warrant " & r.Field(8, 8) & " not found")
                       If w("HandWarrant") <> "Y" Then Return Reply.Fail("Warrant " & w("No") & " is not a hand warrant")
                       Table(WARRANTS).Rows.Remove(w)
                       Table(WARRANTS).Save()
                       For Each t In {"GLDSYS.D_APY_ACCOUNT", "GLDSYS.D_WARRANT_ADDR"}
                           Table(t).Rows.RemoveAll(Function(x) SameNumber(x("DiNo"), w("DiNo")) AndAlso SameYear(x("YrNo"), w("YrNo")) AndAlso SameNumber(x("No"), w("No")))
                           Table(t).Save()
                       Next
                       Return Reply.Done("Hand warrant " & w("No") & " deleted")
                   End Function)
        End Sub
    End Class
End Namespace
