' Stand-in for the application server, XDS settings service and USERSEC store the program talks to.
' It runs in process and answers each request from plain-text tables in the data folder (one table a
' file: a header line of column names, then one row a line, columns separated by "|"). Changes are
' written back to the table files.
Imports System.IO
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.Databases

Namespace TELTANORSystem.StandIn

    Public Class Request
        Public ReadOnly App, ModuleName, Task, Cmd, Opt, Flag3, Flag4, Data, DatabaseName, RecordName, NumberOfRecords As String
        Public Sub New(ByVal ti As ServerTaskInfo, ByVal ci As ServerCommandInfo)
            App = Trim(ti.Task_App) : ModuleName = Trim(ti.Task_Module) : Task = Trim(ti.Task_Task)
            Cmd = ci.Command : Opt = ci.CmdOption : Flag3 = ci.Flag3 : Flag4 = ci.Flag4
            Data = If(ci.Data, "") : DatabaseName = ci.DatabaseName : RecordName = ci.RecordName : NumberOfRecords = ci.NumberOfRecords
        End Sub
        Public ReadOnly Property Key As String
            Get
                Return App & "." & ModuleName & "." & Task & "." & Cmd & "." & Opt
            End Get
        End Property
        ''' <summary>Characters of the request data, 1-based, trimmed.</summary>
        Public Function Field(ByVal start As Integer, ByVal length As Integer) As String
            If Data.Length < start Then Return ""
            Return Mid(Data, start, length).Trim
        End Function
    End Class

    Public Class Reply
        Public Status As String = "03"
        Public Info As String = ""
        Public RecSize As Integer
        Public Blocks As New List(Of String)
        ''' <summary>Blocks go out as separate 02 messages, then the final status as a message of its own.</summary>
        Public Stream As Boolean
        Public Shared Function Messages(ByVal blocks As IEnumerable(Of String), Optional ByVal recSize As Integer = 0) As Reply
            Dim r As New Reply With {.Stream = True, .RecSize = recSize}
            r.Blocks.AddRange(blocks)
            Return r
        End Function
        Public Shared Function Records(ByVal recs As IEnumerable(Of String), Optional ByVal size As Integer = -1) As Reply
            Dim r As New Reply
            r.Blocks.AddRange(recs)
            r.RecSize = If(size >= 0, size, If(r.Blocks.Count > 0, r.Blocks(0).Length, 0))
            Return r
        End Function
        Public Shared Function Fail(ByVal message As String, Optional ByVal status As String = "04") As Reply
            Return New Reply With {.Status = status, .Info = message}
        End Function
        Public Shared Function Done(Optional ByVal info As String = "") As Reply
            Return New Reply With {.Info = info}
        End Function
    End Class

    Public Class Table
        Public ReadOnly FilePath As String
        Public ReadOnly Columns As New List(Of String)
        Public ReadOnly Rows As New List(Of Dictionary(Of String, String))

        Public Sub New(ByVal filePath As String)
            Me.FilePath = filePath
            If Not File.Exists(filePath) Then Return
            Dim lines = File.ReadAllLines(filePath)
            If lines.Length = 0 Then Return
            Columns.AddRange(lines(0).Split("|"c))
            For Each line In lines.Skip(1)
                If line.Trim = "" Then Continue For
                Dim parts = line.Split("|"c)
                Dim row As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                For i As Integer = 0 To Columns.Count - 1
                    row(Columns(i)) = If(i < parts.Length, parts(i), "")
                Next
                Rows.Add(row)
            Next
        End Sub

        Public Function NewRow() As Dictionary(Of String, String)
            Dim row As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each c In Columns
                row(c) = ""
            Next
            Return row
        End Function

        Public Sub Save()
            Dim lines As New List(Of String) From {String.Join("|", Columns)}
            For Each row In Rows
                lines.Add(String.Join("|", Columns.Select(Function(c) If(row.ContainsKey(c), row(c), "").Replace("|", "/").Replace(vbCr, " ").Replace(vbLf, " "))))
            Next
            File.WriteAllLines(FilePath, lines)
        End Sub

        Public Function Where(ByVal test As Func(Of Dictionary(Of String, String), Boolean)) As List(Of Dictionary(Of String, String))
            Return Rows.Where(test).ToList()
        End Function
    End Class

    Partial Public Class Server
        Private Shared _current As Server
        Public Shared Property Current As Server
            Get
                If _current Is Nothing Then _current = New Server(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data"))
                Return _current
            End Get
            Set(ByVal value As Server)
                _current = value
            End Set
        End Property

        Public ReadOnly DataFolder As String
        Private ReadOnly _tables As New Dictionary(Of String, Table)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly _handlers As New Dictionary(Of String, Func(Of Request, Reply))

        Public Sub New(ByVal dataFolder As String)
            Me.DataFolder = dataFolder
            For Each m In GetType(Server).GetMethods(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Where(Function(x) x.Name.StartsWith("Register"))
                m.Invoke(Me, Nothing)
            Next
        End Sub

        Public Function Table(ByVal name As String) As Table
            If Not _tables.ContainsKey(name) Then _tables(name) = New Table(Path.Combine(DataFolder, name & ".txt"))
            Return _tables(name)
        End Function

        Protected Sub Answer(ByVal key As String, ByVal handler As Func(Of Request, Reply))
            _handlers(key) = handler
        End Sub

        Public Function Handle(ByVal req As Request) As Reply
            Dim h As Func(Of Request, Reply) = Nothing
            If Not _handlers.TryGetValue(req.Key, h) Then Return Reply.Fail("No service for request " & req.Key, "05")
            Return h(req)
        End Function

        ''' <summary>Rows of a table as records of type T, in table order.</summary>
        Public Function RecordsOf(Of T)(ByVal tableName As String, Optional ByVal test As Func(Of Dictionary(Of String, String), Boolean) = Nothing) As List(Of T)
            Return Table(tableName).Rows.Where(Function(r) test Is Nothing OrElse test(r)).Select(Function(r) CType(RecordCodec.FromRow(GetType(T), r), T)).ToList()
        End Function

        Public Function SignOnDefault(ByVal key As String) As String
            Dim row = Table("signon").Rows.FirstOrDefault(Function(r) String.Equals(r("Key"), key, StringComparison.OrdinalIgnoreCase))
            Return If(row Is Nothing, "", row("Value"))
        End Function

        Public Function UserSecurity(ByVal user As String, ByVal name As String) As String
            Dim row = Table("usersec").Rows.FirstOrDefault(Function(r) String.Equals(r("User"), user, StringComparison.OrdinalIgnoreCase) AndAlso String.Equals(r("Name"), name, StringComparison.OrdinalIgnoreCase))
            Return If(row Is Nothing, "", row("Value"))
        End Function

        Public Function MenuSecurity(ByVal user As String, ByVal screen As String) As String
            Dim row = Table("menu").Rows.FirstOrDefault(Function(r) String.Equals(r("User"), user, StringComparison.OrdinalIgnoreCase) AndAlso String.Equals(r("Name"), screen, StringComparison.OrdinalIgnoreCase))
            Return If(row Is Nothing, "R", row("SecurityFlag"))
        End Function

        ''' <summary>Two-digit district numbers compare as numbers ("5" = "05" = "005").</summary>
        Public Shared Function SameNumber(ByVal a As String, ByVal b As String) As Boolean
            Dim x, y As Long
            If Long.TryParse(Trim(a), x) AndAlso Long.TryParse(Trim(b), y) Then Return x = y
            Return String.Equals(Trim(a), Trim(b), StringComparison.OrdinalIgnoreCase)
        End Function

        ''' <summary>"2026" and "26" name the same fiscal year.</summary>
        Public Shared Function SameYear(ByVal a As String, ByVal b As String) As Boolean
            a = Trim(a) : b = Trim(b)
            If a.Length = 4 Then a = a.Substring(2)
            If b.Length = 4 Then b = b.Substring(2)
            Return SameNumber(a, b)
        End Function

        Public Shared Function FullYear(ByVal yy As String) As String
            yy = Trim(yy)
            If yy.Length >= 4 Then Return yy.Substring(0, 4)
            Return (2000 + CInt(Val(yy))).ToString()
        End Function

        ' ---- districts (GLD.GLD.GENERAL 04.01 / 04.06, GLD.WARR.GENERAL 10.05) ----
        Private Sub RegisterDistricts()
            Answer("GLD.GLD.GENERAL.04.01", Function(r) Reply.Records(RecordsOf(Of GLDSYS.DISTRICT)("GLDSYS.DISTRICT").Select(Function(d) d.AsString(""))))
            Answer("GLD.WARR.GENERAL.10.05", Function(r) Reply.Records(RecordsOf(Of GLDSYS.DISTRICT)("GLDSYS.DISTRICT").Select(Function(d) d.No.PadLeft(3, "0"c) & FullYear(d.YrNo) & d.AsString(""))))
            Answer("GLD.GLD.GENERAL.04.06",
                   Function(r)
                       Dim found = RecordsOf(Of GLDSYS.DISTRICT)("GLDSYS.DISTRICT", Function(row) SameNumber(row("No"), r.Field(1, 3)) AndAlso SameYear(row("YrNo"), r.Field(4, 4)))
                       If found.Count = 0 Then Return Reply.Fail("District " & r.Field(1, 3) & " year " & r.Field(4, 4) & " not found")
                       Return Reply.Records({found(0).AsString("")})
                   End Function)
        End Sub
    End Class
End Namespace
