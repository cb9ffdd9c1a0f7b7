' Stand-in server: warrant PDF images (GL01/WARR 12.01-12.05): document lists of PAY and AP warrants,
' production runs, and the documents themselves, sent byte for byte (one byte one character) as
' "PDF " + a 9-digit length + the file, from the PDF files beside the tables.
Imports System.Globalization
Imports System.IO
Imports TELTANORSystem.TELTANORNetBase

Namespace TELTANORSystem.StandIn
    Partial Public Class Server

        Private Shared Function Fx(ByVal v As String, ByVal n As Integer) As String
            Return CoreRoutines.GetFixedLengthString(v, n)
        End Function

        Private Shared Function Shown(ByVal yyyymmdd As String) As String
            Dim d As Date
            If Not Date.TryParseExact(yyyymmdd, "yyyyMMdd", CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return ""
            Return d.ToString("MM/dd/yyyy", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>A 270-character document-list record; with format X1 also the warrant's name and amount.</summary>
        Private Function PdfListRecord(ByVal doc As Dictionary(Of String, String), ByVal format As String) As String
            Dim w = FindWarrant(doc("DiNo"), "", doc("No"), doc("DocType"))
            Dim x1 As Boolean = format = "X1" AndAlso w IsNot Nothing
            Return Fx(doc("No"), 8) & Fx(doc("DocumentID"), 9) & Fx(Shown(doc("DocumentDate")), 10) & Fx(doc("Description"), 60) & Fx(doc("FileType"), 4) &
                   Fx(Shown(doc("UploadDate")), 10) & Fx(doc("ViewCount"), 4) & Space(30) & Space(10) & Space(5) &
                   Fx(If(w Is Nothing, "", w("Status")), 1) & Fx(If(w Is Nothing, "", Shown(w("DatePaid"))), 10) & Space(9) &
                   Fx(If(x1, w("Name"), ""), 30) & Fx(If(x1, CDec(Val(w("Amount"))).ToString("#,##0.00", CultureInfo.InvariantCulture), ""), 18) & Space(52)
        End Function

        ''' <summary>The document reply: "PDF " + 9-digit length + the file's bytes as characters.</summary>
        Private Function PdfDocument(ByVal row As Dictionary(Of String, String)) As Reply
            Dim bytes = File.ReadAllBytes(Path.Combine(DataFolder, row("File")))
            Dim body As New String(bytes.Select(Function(b) ChrW(b)).ToArray)
            row("ViewCount") = (CInt(Val(row("ViewCount"))) + 1).ToString
            Return Reply.Records({Fx(row("FileType"), 4) & bytes.Length.ToString("000000000") & body})
        End Function

        Private Shared Function InDates(ByVal d As String, ByVal fromDate As String, ByVal toDate As String) As Boolean
            Return Val(fromDate) = 0 OrElse (d >= fromDate AndAlso d <= toDate)
        End Function

        Private Sub RegisterPDF()
            ' 12.01 PAY list: district 3, SSN 9, warrant 8, paid from 8, to 8, format 2
            Answer("GL01.WARR.GENERAL.12.01",
                   Function(r)
                       Dim docs = Table("GLDSYS.WARRANT_PDF").Where(Function(d) d("DocType") = "PAY" AndAlso SameNumber(d("DiNo"), r.Field(1, 3)) AndAlso
                           (Val(r.Field(4, 9)) = 0 OrElse Right(d("Ssn"), 9) = r.Field(4, 9)) AndAlso (Val(r.Field(13, 8)) = 0 OrElse SameNumber(d("No"), r.Field(13, 8))) AndAlso
                           InDates(d("DocumentDate"), r.Field(21, 8), r.Field(29, 8)))
                       If docs.Count = 0 Then Return Reply.Fail("No warrant documents found")
                       Return Reply.Records(docs.Select(Function(d) PdfListRecord(d, r.Field(37, 2))), 270)
                   End Function)
            ' 12.02 AP list: district 3, vendor 6, warrant 8, paid from 8, to 8, format 2
            Answer("GL01.WARR.GENERAL.12.02",
                   Function(r)
                       Dim docs = Table("GLDSYS.WARRANT_PDF").Where(Function(d) d("DocType") = "APY" AndAlso SameNumber(d("DiNo"), r.Field(1, 3)) AndAlso
                           (Val(r.Field(4, 6)) = 0 OrElse SameNumber(d("VeNo"), r.Field(4, 6))) AndAlso (Val(r.Field(10, 8)) = 0 OrElse SameNumber(d("No"), r.Field(10, 8))) AndAlso
                           InDates(d("DocumentDate"), r.Field(18, 8), r.Field(26, 8)))
                       If docs.Count = 0 Then Return Reply.Fail("No warrant documents found")
                       Return Reply.Records(docs.Select(Function(d) PdfListRecord(d, r.Field(34, 2))), 270)
                   End Function)
            ' 12.03 a document: district 3, document id 9, warrant 8, then SSN 9 (PAY) or vendor 6 (AP)
            Answer("GL01.WARR.GENERAL.12.03",
                   Function(r)
                       Dim doc = Table("GLDSYS.WARRANT_PDF").Rows.FirstOrDefault(Function(d) SameNumber(d("DocumentID"), r.Field(4, 9)) AndAlso SameNumber(d("No"), r.Field(13, 8)))
                       If doc Is Nothing Then Return Reply.Fail("Document " & r.Field(4, 9) & " not found")
                       Return PdfDocument(doc)
                   End Function)
            ' 12.04 production runs: district 3, from 10, to 10 (MM/dd/yyyy or blank), save id 8, run type 4, module 6
            Answer("GL01.WARR.GENERAL.12.04",
                   Function(r)
                       Dim asDate = Function(s As String) As String
                                        Dim d As Date
                                        Return If(Date.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.None, d), d.ToString("yyyyMMdd"), "")
                                    End Function
                       Dim fromDate = asDate(r.Field(4, 10)), toDate = asDate(r.Field(14, 10))
                       Dim runs = Table("GLDSYS.PDF_RUN").Where(Function(x) x("ModuleType") = r.Field(36, 6) AndAlso (r.Field(24, 8) = "" OrElse x("SaveID") = r.Field(24, 8)) AndAlso
                           (r.Field(32, 4) = "" OrElse x("RunType") = r.Field(32, 4)) AndAlso (fromDate = "" OrElse x("DocumentDate") >= fromDate) AndAlso (toDate = "" OrElse x("DocumentDate") <= toDate))
                       If runs.Count = 0 Then Return Reply.Fail("No production runs found")
                       Return Reply.Records(runs.Select(Function(x) Fx(x("SaveID"), 8) & Fx(x("RunType"), 4) & Fx(x("DocumentID"), 9) & Fx(Shown(x("DocumentDate")), 10) & Fx(x("Description"), 60) &
                                                                    Fx(x("FileType"), 4) & Fx(Shown(x("UploadDate")), 10) & Fx(x("ViewCount"), 4) & Space(30) & Space(10) & Space(5) & Space(20)), 174)
                   End Function)
            ' 12.05 a production-run document: district 3, document id 9, run type 2, save id 8
            Answer("GL01.WARR.GENERAL.12.05",
                   Function(r)
                       Dim run = Table("GLDSYS.PDF_RUN").Rows.FirstOrDefault(Function(x) x("DocumentID") = r.Field(4, 9) AndAlso (r.Field(15, 8) = "" OrElse x("SaveID") = r.Field(15, 8)))
                       If run Is Nothing Then Return Reply.Fail("Run document " & r.Field(4, 9) & " not found")
                       Return PdfDocument(run)
                   End Function)
        End Sub
    End Class
End Namespace
