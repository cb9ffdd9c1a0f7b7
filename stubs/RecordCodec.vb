' Stand-in for the vendor framework's record layer: every database record of the stand-in is a
' Structure whose fields carry <Fld(width)>; this codec reads and writes them in one fixed-width text
' layout (the "QDBI" server data type): text left-justified, numbers right-justified with their sign
' and decimals written out, dates yyyyMMdd, booleans Y/N.
Imports System.Globalization
Imports System.Reflection

Namespace TELTANORSystem.Databases
    <AttributeUsage(AttributeTargets.Field)>
    Public NotInheritable Class FldAttribute
        Inherits Attribute
        Public ReadOnly Width As Integer
        Public ReadOnly Count As Integer
        Public ReadOnly Decimals As Integer
        Public Sub New(ByVal width As Integer, Optional ByVal count As Integer = 1, Optional ByVal decimals As Integer = 0)
            Me.Width = width
            Me.Count = count
            Me.Decimals = decimals
        End Sub
    End Class

    Public NotInheritable Class RecordCodec
        Public Shared ReadOnly ZERO_DATE As Date = Date.MinValue

        Private Shared Function Fields(ByVal t As Type) As IEnumerable(Of FieldInfo)
            Return t.GetFields(BindingFlags.Public Or BindingFlags.Instance).Where(Function(f) f.GetCustomAttribute(Of FldAttribute)() IsNot Nothing).OrderBy(Function(f) f.MetadataToken)
        End Function

        Public Shared Function Size(ByVal t As Type) As Integer
            Return Fields(t).Sum(Function(f) f.GetCustomAttribute(Of FldAttribute)().Width * f.GetCustomAttribute(Of FldAttribute)().Count)
        End Function

        ''' <summary>A record with every array allocated and every text field blank.</summary>
        Public Shared Function Blank(ByVal t As Type) As Object
            Return Parse(t, "")
        End Function

        Public Shared Function Parse(ByVal t As Type, ByVal s As String) As Object
            Dim rec As ValueType = CType(Activator.CreateInstance(t), ValueType)
            s = If(s, "").PadRight(Size(t))
            Dim pos As Integer = 0
            For Each f In Fields(t)
                Dim a = f.GetCustomAttribute(Of FldAttribute)()
                Dim ft As Type = If(f.FieldType.IsArray, f.FieldType.GetElementType(), f.FieldType)
                If f.FieldType.IsArray Then
                    Dim arr = Array.CreateInstance(ft, a.Count)
                    For i As Integer = 0 To a.Count - 1
                        arr.SetValue(FromText(ft, s.Substring(pos, a.Width), a.Decimals), i)
                        pos += a.Width
                    Next
                    f.SetValue(rec, arr)
                Else
                    f.SetValue(rec, FromText(ft, s.Substring(pos, a.Width), a.Decimals))
                    pos += a.Width
                End If
            Next
            Return rec
        End Function

        Public Shared Function FormatRecord(ByVal rec As Object) As String
            Dim sb As New System.Text.StringBuilder
            For Each f In Fields(rec.GetType())
                Dim a = f.GetCustomAttribute(Of FldAttribute)()
                Dim v As Object = f.GetValue(rec)
                If f.FieldType.IsArray Then
                    Dim arr = CType(v, Array)
                    For i As Integer = 0 To a.Count - 1
                        sb.Append(ToText(If(arr IsNot Nothing AndAlso i < arr.Length, arr.GetValue(i), Nothing), f.FieldType.GetElementType(), a))
                    Next
                Else
                    sb.Append(ToText(v, f.FieldType, a))
                End If
            Next
            Return sb.ToString()
        End Function

        ''' <summary>A record from a stand-in table row: each field takes the column of its own name.</summary>
        Public Shared Function FromRow(ByVal t As Type, ByVal row As IDictionary(Of String, String)) As Object
            Dim rec As ValueType = CType(Blank(t), ValueType)
            For Each f In Fields(t)
                Dim a = f.GetCustomAttribute(Of FldAttribute)()
                Dim v As String = Nothing
                If Not row.TryGetValue(f.Name, v) Then Continue For
                If f.FieldType.IsArray Then
                    Dim arr = CType(f.GetValue(rec), Array)
                    Dim parts = v.Split(";"c)
                    For i As Integer = 0 To Math.Min(parts.Length, a.Count) - 1
                        arr.SetValue(FromValue(f.FieldType.GetElementType(), parts(i)), i)
                    Next
                Else
                    f.SetValue(rec, FromValue(f.FieldType, v))
                End If
            Next
            Return rec
        End Function

        ''' <summary>Writes a record's fields back into a table row, one column a field.</summary>
        Public Shared Sub ToRow(ByVal rec As Object, ByVal row As IDictionary(Of String, String))
            For Each f In Fields(rec.GetType())
                Dim v As Object = f.GetValue(rec)
                If f.FieldType.IsArray Then
                    Dim parts As New List(Of String)
                    For Each x In CType(v, Array)
                        parts.Add(ToValue(x))
                    Next
                    row(f.Name) = String.Join(";", parts)
                Else
                    row(f.Name) = ToValue(v)
                End If
            Next
        End Sub

        Private Shared Function FromValue(ByVal t As Type, ByVal v As String) As Object
            v = If(v, "")
            If t Is GetType(String) Then Return v
            If t Is GetType(Date) Then Return If(v.Trim = "" OrElse v.Trim.Trim("0"c) = "", ZERO_DATE, Date.ParseExact(v.Trim, "yyyyMMdd", CultureInfo.InvariantCulture))
            If t Is GetType(Boolean) Then Return v.Trim.ToUpper.StartsWith("Y") OrElse v.Trim.ToUpper = "TRUE"
            If v.Trim = "" Then Return Convert.ChangeType(0, t)
            Return Convert.ChangeType(Decimal.Parse(v.Trim, CultureInfo.InvariantCulture), t)
        End Function

        Private Shared Function ToValue(ByVal v As Object) As String
            If v Is Nothing Then Return ""
            If TypeOf v Is Date Then Return If(CDate(v) = ZERO_DATE, "", CDate(v).ToString("yyyyMMdd"))
            If TypeOf v Is Boolean Then Return If(CBool(v), "Y", "N")
            Return Convert.ToString(v, CultureInfo.InvariantCulture)
        End Function

        Private Shared Function FromText(ByVal t As Type, ByVal s As String, ByVal decimals As Integer) As Object
            If t Is GetType(String) Then Return s.TrimEnd()
            Return FromValue(t, s)
        End Function

        Private Shared Function ToText(ByVal v As Object, ByVal t As Type, ByVal a As FldAttribute) As String
            Dim s As String
            If t Is GetType(String) Then
                s = If(CStr(v), "")
                Return If(s.Length > a.Width, s.Substring(0, a.Width), s.PadRight(a.Width))
            ElseIf t Is GetType(Date) Then
                s = If(v Is Nothing OrElse CDate(v) = ZERO_DATE, "00000000", CDate(v).ToString("yyyyMMdd"))
            ElseIf t Is GetType(Boolean) Then
                s = If(v IsNot Nothing AndAlso CBool(v), "Y", "N")
            ElseIf t Is GetType(Decimal) OrElse t Is GetType(Double) OrElse t Is GetType(Single) Then
                s = Convert.ToDecimal(If(v, 0)).ToString("0." & New String("0"c, Math.Max(a.Decimals, 2)), CultureInfo.InvariantCulture)
            Else
                s = Convert.ToInt64(If(v, 0)).ToString(CultureInfo.InvariantCulture)
            End If
            Return s.PadLeft(a.Width)
        End Function
    End Class
End Namespace
