' Stand-in for the vendor framework's HP data conversions (QSSHPNET): packed decimal (COMP-3) and binary
' (COMP) dates, one byte a character.
Namespace TELTANORSystem.TELTANORNetBase
    Public Class QSSHPNET
        ''' <summary>A date as a 4-byte big-endian yyyyMMdd number.</summary>
        Public Shared Function VBDateToCOMP(ByVal d As Date) As Char()
            Dim n As Integer = If(d.Year <= 1900, 0, d.Year * 10000 + d.Month * 100 + d.Day)
            Return New Char() {ChrW((n >> 24) And 255), ChrW((n >> 16) And 255), ChrW((n >> 8) And 255), ChrW(n And 255)}
        End Function

        Public Shared Function COMPToVBDate(ByVal s As String) As Date
            Dim n As Integer = 0
            For Each c As Char In s
                n = (n << 8) Or (AscW(c) And 255)
            Next
            If n <= 0 Then Return RecordCodecZero()
            Return New Date(n \ 10000, (n \ 100) Mod 100, n Mod 100)
        End Function

        ''' <summary>Packed decimal of digits + decimals digits and a sign nibble (C plus, D minus).</summary>
        Public Shared Function VarToCOMP3(ByVal value As Decimal, ByVal digits As Integer, ByVal decimals As Integer) As String
            Dim n As Integer = digits + decimals
            Dim text As String = Math.Abs(Math.Round(value * CDec(10 ^ decimals))).ToString("0").PadLeft(n, "0"c)
            text = text.Substring(text.Length - n)
            Dim nibbles As New List(Of Integer)
            If (n + 1) Mod 2 = 1 Then nibbles.Add(0)
            For Each c As Char In text
                nibbles.Add(AscW(c) - 48)
            Next
            nibbles.Add(If(value < 0, &HD, &HC))
            Dim sb As New System.Text.StringBuilder
            For i As Integer = 0 To nibbles.Count - 1 Step 2
                sb.Append(ChrW(nibbles(i) * 16 + nibbles(i + 1)))
            Next
            Return sb.ToString
        End Function

        Public Shared Function COMP3ToVar(ByVal s As String, ByVal digits As Integer, ByVal decimals As Integer) As Decimal
            Dim v As Decimal = 0
            Dim negative As Boolean = False
            For i As Integer = 0 To s.Length - 1
                Dim b As Integer = AscW(s(i)) And 255
                v = v * 10 + (b >> 4)
                If i = s.Length - 1 Then
                    negative = (b And 15) = &HD
                Else
                    v = v * 10 + (b And 15)
                End If
            Next
            v = v / CDec(10 ^ decimals)
            Return If(negative, -v, v)
        End Function

        Private Shared Function RecordCodecZero() As Date
            Return TELTANORSystem.Databases.RecordCodec.ZERO_DATE
        End Function
    End Class
End Namespace
