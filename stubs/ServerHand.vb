' Stand-in server: the PAY hand-warrant requests (GLD/WARR 14.xx and 15.xx) and the HR payroll requests
' behind the pay-line, deduction and W-4 screens and the employee search (HRE/HRPPMN), answered from the
' PERPAY tables. The employee's current pay set-up is kept as the reissue work records (PCB/PCC/PCD/PCF
' tables); saved hand-warrant detail is kept as record text in PERPAY.HW_DETAIL.
Imports TELTANORSystem.Databases
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines

Namespace TELTANORSystem.StandIn
    Partial Public Class Server
        Private _hwPendingKey As String()
        Private _hwPending As List(Of String())

        Private Shared Function Frame(ByVal type As String, ByVal body As String) As String
            Return type.PadRight(4) & body.Length.ToString("0000") & body
        End Function

        Private Shared Function AsRecord(Of T)(ByVal row As Dictionary(Of String, String)) As String
            Return RecordCodec.FormatRecord(RecordCodec.FromRow(GetType(T), row))
        End Function

        Private Function EmployeeRows(ByVal table As String, ByVal dist As String, ByVal ssn As String, Optional ByVal ssnColumn As String = "Ssn") As List(Of Dictionary(Of String, String))
            Return Me.Table(table).Where(Function(row) SameNumber(row("DiNo"), dist) AndAlso SameNumber(row(ssnColumn), ssn))
        End Function

        ''' <summary>The employee's payroll master text, with its W-4 slice (101-235) replaced when given.</summary>
        Private Function PayrollMasterText(ByVal dist As String, ByVal ssn As String, Optional ByVal w4 As String = Nothing) As String
            Dim rows = EmployeeRows("PERPAY.M_PAYROLL_MASTER", dist, ssn, "PpmSsn")
            Dim full As String = If(rows.Count > 0, AsRecord(Of PERPAY.M_PAYROLL_MASTER)(rows(0)), New PERPAY.M_PAYROLL_MASTER("").AsString(""))
            If w4 Is Nothing Then Return full
            Return full.Substring(0, 100) & w4.PadRight(135).Substring(0, 135) & full.Substring(235)
        End Function

        Private Function HandDetailRows(ByVal r As Request) As List(Of Dictionary(Of String, String))
            Return Table("PERPAY.HW_DETAIL").Where(Function(row) SameNumber(row("DiNo"), r.Field(1, 3)) AndAlso SameYear(row("YrNo"), r.Field(4, 4)) AndAlso SameNumber(row("No"), r.Field(8, 8)))
        End Function

        Private Sub RegisterHandWarrants()
            ' 14.04 mode and sequence: K24 (district 3, year 4, warrant 8, SSN 9). Reply: the key's first 15, 3 blanks,
            ' sequence 2 (19-20), SSN 9, 6 blanks, inspect flag (36), mode (37): "C" once detail is saved, else "A".
            Answer("GLD.WARR.GENERAL.14.04",
                   Function(r)
                       If FindWarrant(r.Field(1, 3), r.Field(4, 4), r.Field(8, 8), "PAY") Is Nothing Then Return Reply.Fail("PAY warrant " & r.Field(8, 8) & " not found")
                       Dim saved = HandDetailRows(r)
                       Dim seq As Integer = If(saved.Count > 0, CInt(Val(saved(0)("SeqNo"))), 1)
                       Return Reply.Records({Left(r.Data, 15) & Space(3) & seq.ToString("00") & r.Field(16, 9).PadLeft(9, "0"c) & Space(6) & " " & If(saved.Count > 0, "C", "A")})
                   End Function)
            ' 14.02 reissue work records of the warrant's employee: PPM, PCA, then each PCB with its PCC and PCF, then PCD.
            Answer("GLD.WARR.GENERAL.14.02",
                   Function(r)
                       Dim dist = r.Field(1, 3), ssn = r.Field(16, 9)
                       Dim w = FindWarrant(dist, r.Field(4, 4), r.Field(8, 8), "PAY")
                       If w Is Nothing Then Return Reply.Fail("PAY warrant " & r.Field(8, 8) & " not found")
                       Dim ppm = EmployeeRows("PERPAY.M_PAYROLL_MASTER", dist, ssn, "PpmSsn")
                       If ppm.Count = 0 Then Return Reply.Fail("SSN " & ssn & " is not in the payroll master of district " & dist)
                       Dim pca As New PERPAY.PCAREC("")
                       pca.PcaDatePerEnd = If(w("PeriodEnd") = "", RecordCodec.ZERO_DATE, Date.ParseExact(w("PeriodEnd"), "yyyyMMdd", Globalization.CultureInfo.InvariantCulture))
                       pca.PcaPayLoc = CInt(Val(ppm(0)("PayLoc")))
                       pca.PcaNetPay = Val(w("Amount"))
                       Dim body As New Text.StringBuilder(Frame("PPM", PayrollMasterText(dist, ssn)) & Frame("PCA", pca.AsString("")))
                       For Each pcb In EmployeeRows("PERPAY.PCBREC", dist, ssn)
                           body.Append(Frame("PCB", AsRecord(Of PERPAY.PCBREC)(pcb)))
                           For Each pcc In EmployeeRows("PERPAY.PCCREC", dist, ssn).Where(Function(x) x("PccSeqNo") = pcb("PcbSeqNo"))
                               body.Append(Frame("PCC", AsRecord(Of PERPAY.PCCREC)(pcc)))
                           Next
                           For Each pcf In EmployeeRows("PERPAY.PCFREC", dist, ssn).Where(Function(x) x("PcfSeqNo") = pcb("PcbSeqNo"))
                               body.Append(Frame("PCF", AsRecord(Of PERPAY.PCFREC)(pcf)))
                           Next
                       Next
                       For Each pcd In EmployeeRows("PERPAY.PCDREC", dist, ssn)
                           body.Append(Frame("PCD", AsRecord(Of PERPAY.PCDREC)(pcd)))
                       Next
                       Return Reply.Messages({body.ToString})
                   End Function)
            ' 15.04 saved detail (K26): the stored frames, the PPM rebuilt around its saved W-4 slice.
            Answer("GLD.WARR.GENERAL.15.04",
                   Function(r)
                       Dim saved = HandDetailRows(r)
                       If saved.Count = 0 Then Return Reply.Fail("No hand warrant detail for warrant " & r.Field(8, 8))
                       Return Reply.Messages({String.Concat(saved.Select(Function(row) Frame(row("Type"), If(row("Type") = "PPM", PayrollMasterText(r.Field(1, 3), r.Field(16, 9), row("Record")), row("Record")))))})
                   End Function)
            ' 14.01 add canned warrant / 15.05 change it: district 3, year 4, warrant 8, cancel date 8, reason 30,
            ' cancel FY 4, effective year 4, quarter 1, user year 4, user district 3. The warrant is canceled for reissue.
            Answer("GLD.WARR.GENERAL.14.01", Function(r) SaveCanned(r, True))
            Answer("GLD.WARR.GENERAL.15.05", Function(r) SaveCanned(r, False))
            ' 15.01 begin (K26), 15.02 one record (type 4, length 4, record), 15.03 end: the records replace the saved detail.
            Answer("GLD.WARR.GENERAL.15.01",
                   Function(r)
                       _hwPendingKey = {r.Field(1, 3), r.Field(4, 4), r.Field(8, 8), r.Field(16, 9), r.Field(25, 2)}
                       _hwPending = New List(Of String())
                       Return Reply.Done()
                   End Function)
            Answer("GLD.WARR.GENERAL.15.02",
                   Function(r)
                       If _hwPending Is Nothing Then Return Reply.Fail("No hand warrant detail update has begun")
                       _hwPending.Add({r.Field(1, 4), Mid(r.Data, 9, CInt(Val(Mid(r.Data, 5, 4))))})
                       Return Reply.Done()
                   End Function)
            Answer("GLD.WARR.GENERAL.15.03",
                   Function(r)
                       If _hwPending Is Nothing Then Return Reply.Fail("No hand warrant detail update has begun")
                       Dim k = _hwPendingKey
                       Dim t = Table("PERPAY.HW_DETAIL")
                       t.Rows.RemoveAll(Function(row) SameNumber(row("DiNo"), k(0)) AndAlso SameYear(row("YrNo"), k(1)) AndAlso SameNumber(row("No"), k(2)))
                       For Each rec In _hwPending
                           Dim row = t.NewRow()
                           row("DiNo") = k(0) : row("YrNo") = k(1) : row("No") = k(2) : row("Ssn") = k(3) : row("SeqNo") = k(4) : row("Type") = rec(0) : row("Record") = rec(1)
                           t.Rows.Add(row)
                       Next
                       t.Save()
                       _hwPending = Nothing
                       Return Reply.Done("Hand warrant detail saved for warrant " & k(2))
                   End Function)
            ' 15.06 delete the saved detail (K26).
            Answer("GLD.WARR.GENERAL.15.06",
                   Function(r)
                       Dim t = Table("PERPAY.HW_DETAIL")
                       Dim gone = HandDetailRows(r)
                       t.Rows.RemoveAll(Function(row) gone.Contains(row))
                       t.Save()
                       Return Reply.Done(gone.Count & " hand warrant detail records deleted")
                   End Function)
            ' 14.03 reissue identical: district 3, year 4, warrant 8, SSN 9, name 30, sequence 2, period end 8,
            ' description 30, location 4, net pay (sign and 9 digits, 2 implied decimals).
            Answer("GLD.WARR.GENERAL.14.03",
                   Function(r)
                       If FindWarrant(r.Field(1, 3), r.Field(4, 4), r.Field(8, 8), "PAY") Is Nothing Then Return Reply.Fail("PAY warrant " & r.Field(8, 8) & " not found")
                       Dim t = Table("PERPAY.HW_IDENTICAL")
                       Dim row = t.NewRow()
                       row("DiNo") = r.Field(1, 3) : row("YrNo") = r.Field(4, 4) : row("No") = r.Field(8, 8) : row("Ssn") = r.Field(16, 9) : row("Name") = r.Field(25, 30)
                       row("SeqNo") = r.Field(55, 2) : row("DatePerEnd") = r.Field(57, 8) : row("Description") = r.Field(65, 30) : row("Location") = r.Field(95, 4)
                       row("NetPay") = (Val(Mid(r.Data, 100, 10)) / 100).ToString("0.00", Globalization.CultureInfo.InvariantCulture)
                       t.Rows.Add(row)
                       t.Save()
                       Return Reply.Done("Identical reissue recorded for warrant " & r.Field(8, 8))
                   End Function)
        End Sub

        Private Function SaveCanned(ByVal r As Request, ByVal add As Boolean) As Reply
            Dim w = FindWarrant(r.Field(1, 3), r.Field(4, 4), r.Field(8, 8), "PAY")
            If w Is Nothing Then Return Reply.Fail("PAY warrant " & r.Field(8, 8) & " not found")
            Dim t = Table("GLDSYS.CANNED_WARRANT")
            Dim row = t.Rows.FirstOrDefault(Function(x) SameNumber(x("DiNo"), w("DiNo")) AndAlso SameYear(x("YrNo"), w("YrNo")) AndAlso SameNumber(x("No"), w("No")))
            If add AndAlso row IsNot Nothing Then Return Reply.Fail("Warrant " & w("No") & " already has a canned warrant")
            If Not add AndAlso row Is Nothing Then Return Reply.Fail("Warrant " & w("No") & " has no canned warrant")
            If add Then
                row = t.NewRow()
                row("DiNo") = w("DiNo") : row("YrNo") = w("YrNo") : row("No") = w("No")
                t.Rows.Add(row)
            End If
            row("CancelDate") = r.Field(16, 8) : row("Description") = r.Field(24, 30) : row("CancelFY") = r.Field(54, 4)
            row("EffectiveYear") = r.Field(58, 4) : row("EffectiveQtr") = r.Field(62, 1) : row("UserYear") = r.Field(63, 4) : row("UserDiNo") = r.Field(67, 3)
            t.Save()
            w("Status") = "C" : w("DateStamp") = r.Field(16, 8) : w("Desc") = r.Field(24, 30) : w("ReissuePending") = "Y"
            Table(WARRANTS).Save()
            Return Reply.Done("Canned warrant " & If(add, "added", "changed") & " for warrant " & w("No"))
        End Function
    End Class
End Namespace
