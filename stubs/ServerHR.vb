' Stand-in server: the HR (payroll) requests on the HR socket, answered from the PERPAY tables: payroll master,
' employee search, payroll edits, SP/EP, account classes, object ranges and the pay-line, deduction and W-4 lists.
Imports TELTANORSystem.Databases
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines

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
            ' 04.31 employee search: district 2, year 2, category ("N" name start, "S" SSN), "A" active only, value 30.
            ' Records: SSN 9, name 30, status 1.
            Answer("HRE.HRPPMN.GENERAL.04.31",
                   Function(r)
                       Dim value = r.Field(7, 30)
                       Dim found = Table("PERPAY.M_PAYROLL_MASTER").Where(Function(row) SameNumber(row("DiNo"), r.Field(1, 2)) AndAlso
                           (r.Field(6, 1) <> "A" OrElse row("Status") = "A") AndAlso
                           If(r.Field(5, 1) = "S", value = "" OrElse SameNumber(row("PpmSsn"), value), row("PpmName").StartsWith(value, StringComparison.OrdinalIgnoreCase)))
                       Return Reply.Records(found.Select(Function(row) row("PpmSsn").PadLeft(9, "0"c) & GetFixedLengthString(row("PpmName"), 30) & GetFixedLengthString(row("Status"), 1)))
                   End Function)
            ' 12.20 retirement state: one 02 message with the state.
            Answer("HRE.HRPPMN.GENERAL.12.20", Function(r) Reply.Messages(Table("PERPAY.RET_STATE").Rows.Select(Function(row) row("State"))))
            Answer("HRE.HRPPMN.GENERAL.04.56", Function(r) Reply.Records(RecordsOf(Of PERPAY.M_STA_DEDUCTIONS)("PERPAY.M_STA_DEDUCTIONS").Select(Function(x) x.AsString(""))))
            ' 13.04 payroll edits: district 2, year 2, "PL09", then rules of field id 4 and value 10. One 02 message:
            ' "No errors found", or 89-character entries (type 1, class 2, text 66, 20 blanks).
            Answer("HRE.HRPPMN.GENERAL.13.04",
                   Function(r)
                       Dim dist = r.Field(1, 2)
                       Dim rules As New Dictionary(Of String, String)
                       For pos As Integer = 9 To r.Data.Length - 13 Step 14
                           If Mid(r.Data, pos, 4).Trim <> "" Then rules(Mid(r.Data, pos, 4).Trim) = Mid(r.Data, pos + 4, 10).Trim
                       Next
                       Dim errors As New List(Of String)
                       Dim check = Sub(id As String, ok As Boolean, text As String)
                                       If rules.ContainsKey(id) AndAlso Not ok Then errors.Add("E" & GetFixedLengthString(id, 2) & GetFixedLengthString(text & " " & rules(id), 66) & Space(20))
                                   End Sub
                       Dim v = Function(id As String) If(rules.ContainsKey(id), rules(id), "")
                       check("PS", Table("PERPAY.M_PAY_SCHEDULE").Rows.Any(Function(x) x("Code") = v("PS")), "Invalid pay schedule")
                       check("PT", Table("PERPAY.M_PAY_TYPE").Rows.Any(Function(x) x("Code") = v("PT")), "Invalid pay type")
                       check("SD", Table("PERPAY.M_STA_DED_PROFLE").Rows.Any(Function(x) SameNumber(x("DiNo"), dist) AndAlso x("MspCode") = v("SD")), "Invalid stat ded profile")
                       check("RT", {"", "D", "H", "L"}.Contains(v("RT")), "Invalid rate type")
                       check("AC", Table("PERPAY.RET_EDITS").Rows.Any(Function(x) SameNumber(x("Rs"), v("RS")) AndAlso SameNumber(x("Ac"), v("AC")) AndAlso SameNumber(x("Pc"), v("PC")) AndAlso SameNumber(x("Cc"), v("CC"))), "Invalid AC-PC-CC for ret system " & v("RS") & ":")
                       If errors.Count = 0 Then Return Reply.Messages({"No errors found"})
                       Return Reply.Messages({String.Concat(errors)}, 89)
                   End Function)
            ' 11.29 SP/EP check: district 3, year 4, pay schedule 6, SP 2, EP 2. Record: those 17, error code 2, text 80, 20 blanks.
            Answer("HRE.HRPPMN.GENERAL.11.29",
                   Function(r)
                       Dim sched = Table("PERPAY.M_PAY_SCHEDULE").Rows.FirstOrDefault(Function(x) x("Code") = r.Field(8, 6))
                       Dim sp = Val(r.Field(14, 2)), ep = Val(r.Field(16, 2))
                       Dim code As String = "00", text As String = ""
                       If sched Is Nothing Then
                           code = "01" : text = "Pay schedule " & r.Field(8, 6) & " not found"
                       ElseIf sp < 1 OrElse ep < 1 OrElse sp > Val(sched("Periods")) OrElse ep > Val(sched("Periods")) Then
                           code = "02" : text = "SP and EP must be between 01 and " & sched("Periods")
                       ElseIf sp > ep Then
                           code = "03" : text = "SP cannot be after EP"
                       End If
                       Return Reply.Records({Left(r.Data.PadRight(17), 17) & code & GetFixedLengthString(text, 80) & Space(20)})
                   End Function)
            ' 03.02 payroll program options of a district: one 02 message, MDA flag at 18 and edit-FUOB flag at 20.
            Answer("HRE.HRPPMN.GENERAL.03.02",
                   Function(r)
                       Dim d = Table("PERPAY.DISTRICT").Rows.FirstOrDefault(Function(x) SameNumber(x("No"), r.Field(1, 2)))
                       If d Is Nothing Then Return Reply.Fail("District " & r.Field(1, 2) & " has no payroll options")
                       Return Reply.Messages({Space(17) & GetFixedLengthString(d("UseMDA"), 1) & " " & GetFixedLengthString(d("EditFUOB"), 1)})
                   End Function)
            ' 15.01 account classes: district 2, year 2, count 3, 130 header characters, then classes of 46.
            ' Records: class 46, error code 4, text 50, 20 blanks.
            Answer("HRE.HRPPMN.GENERAL.15.01",
                   Function(r)
                       Dim count As Integer = CInt(Val(r.Field(5, 3)))
                       Dim recs As New List(Of String)
                       For i As Integer = 0 To count - 1
                           Dim ac = Mid(r.Data, 138 + i * 46, 46)
                           Dim ok = Table("GLDSYS.ACCOUNT_CLASS").Rows.Any(Function(x) SameNumber(x("DiNo"), r.Field(1, 2)) AndAlso SameYear(x("YrNo"), r.Field(3, 2)) AndAlso x("Acctclass") = ac.Trim AndAlso x("Active") = "Y")
                           recs.Add(GetFixedLengthString(ac, 46) & If(ok, "0000" & Space(50), "0001" & GetFixedLengthString("Account class not found or inactive", 50)) & Space(20))
                       Next
                       Return Reply.Records(recs)
                   End Function)
            ' 11.25 object ranges of a district: pay objects begin 8, end 8, liability 8, 12 objects of 8, 10 pay types of 4,
            ' travel begin 8, end 8, 50 blanks.
            Answer("HRE.HRPPMN.GENERAL.11.25",
                   Function(r)
                       Dim d = Table("PERPAY.DISTRICT").Rows.FirstOrDefault(Function(x) SameNumber(x("No"), r.Field(1, 2)))
                       If d Is Nothing Then Return Reply.Fail("District " & r.Field(1, 2) & " has no object ranges")
                       Dim list = Function(col As String, n As Integer, w As Integer) String.Concat(Enumerable.Range(0, n).Select(Function(i) GetFixedLengthString(If(i < d(col).Split(";"c).Length, d(col).Split(";"c)(i), ""), w)))
                       Return Reply.Records({GetFixedLengthString(d("PayObjBegin"), 8) & GetFixedLengthString(d("PayObjEnd"), 8) & GetFixedLengthString(d("LiabObj"), 8) &
                                             list("PayObjects", 12, 8) & list("PayTypes", 10, 4) & GetFixedLengthString(d("TravelBegin"), 8) & GetFixedLengthString(d("TravelEnd"), 8) & Space(50)})
                   End Function)
            ' 04.57 stat-ded profiles of a district (district 2, year 2).
            Answer("HRE.HRPPMN.GENERAL.04.57", Function(r) Reply.Records(RecordsOf(Of PERPAY.M_STA_DED_PROFLE)("PERPAY.M_STA_DED_PROFLE", Function(row) SameNumber(row("DiNo"), r.Field(1, 2))).Select(Function(x) x.AsString(""))))
            ' 04.58 tax-CC and marital status codes: jurisdiction 1, kind 1, code 2.
            Answer("HRE.HRPPMN.GENERAL.04.58", Function(r) Reply.Records(Table("PERPAY.TAX_CC_MS").Rows.Select(Function(row) row("Jurisdiction") & row("Kind") & GetFixedLengthString(row("Code"), 2))))
            ' 04.59 deduction schedules of a district: number 2, name 30.
            Answer("HRE.HRPPMN.GENERAL.04.59", Function(r) Reply.Records(Table("PERPAY.DED_SCHEDULE").Where(Function(row) SameNumber(row("DiNo"), r.Field(1, 2))).Select(Function(row) GetFixedLengthString(row("No"), 2) & GetFixedLengthString(row("Name"), 30))))
            ' 12.05 pay schedules: year 2, code 6, name 30, 10 blanks.
            Answer("HRE.PCTSUB.GENERAL.12.05", Function(r) Reply.Records(Table("PERPAY.M_PAY_SCHEDULE").Rows.Select(Function(row) GetFixedLengthString(r.Field(1, 2), 2) & GetFixedLengthString(row("Code"), 6) & GetFixedLengthString(row("Name"), 30) & Space(10))))
            ' 12.10 voluntary deductions of a district: code 4, name 30, abbreviation 8.
            Answer("HRE.HRPPMN.GENERAL.12.10", Function(r) Reply.Records(Table("PERPAY.M_VOL_DED").Where(Function(row) SameNumber(row("DiNo"), r.Field(1, 2))).Select(Function(row) GetFixedLengthString(row("Code"), 4) & GetFixedLengthString(row("Name"), 30) & GetFixedLengthString(row("Abbr"), 8))))
            ' 12.11 the deduction screen's lists: list 4, value 4, name 30, deduction code 4.
            Answer("HRE.HRPPMN.GENERAL.12.11", Function(r) Reply.Records(Table("PERPAY.PD_TABLES").Rows.Select(Function(row) GetFixedLengthString(row("List"), 4) & GetFixedLengthString(row("Value"), 4) & GetFixedLengthString(row("Name"), 30) & GetFixedLengthString(row("VdNo"), 4))))
        End Sub
    End Class
End Namespace
