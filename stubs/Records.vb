' Stand-in for the vendor framework's database records (generated layout, see RecordCodec):
' the fields the program touches, in the stand-in's one fixed-width layout.

Namespace TELTANORSystem.Databases.GLDSYS
    Public Structure DISTRICT
        <Fld(2)> Public No As String
        <Fld(2)> Public YrNo As String
        <Fld(30)> Public Name As String
        <Fld(2)> Public GlDiNo As String
        <Fld(40)> Public AcctTitle As String
        <Fld(1)> Public Status1 As String
        <Fld(2)> Public AcNoFields As Integer
        <Fld(2)> Public AcctclassLen As Integer
        <Fld(4, 16)> Public AcFieldId() As String
        <Fld(2, 16)> Public AcFieldLen() As Integer
        <Fld(1, 16)> Public AcFieldDelim() As String
        <Fld(1, 16)> Public AcFieldType() As String
        Public Sub New(ByVal init As Object)
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(DISTRICT))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As DISTRICT
            Return CType(RecordCodec.Parse(GetType(DISTRICT), s), DISTRICT)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.Format(Me)
        End Function
    End Structure

    Public Structure M_FIELD_MASTER
        <Fld(4)> Public FieldId As String
        <Fld(4)> Public FieldMnemonic As String
        <Fld(30)> Public FieldName As String
        Public Sub New(ByVal init As Object)
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(M_FIELD_MASTER))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As M_FIELD_MASTER
            Return CType(RecordCodec.Parse(GetType(M_FIELD_MASTER), s), M_FIELD_MASTER)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.Format(Me)
        End Function
    End Structure

    Public Structure PROGRAM_OPTION
        <Fld(100)> Public Data As String
        Public Sub New(ByVal init As Object)
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(PROGRAM_OPTION))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As PROGRAM_OPTION
            Return CType(RecordCodec.Parse(GetType(PROGRAM_OPTION), s), PROGRAM_OPTION)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.Format(Me)
        End Function
    End Structure

    Public Structure CSSF_OPTION
        <Fld(8)> Public UtLiabOb As String
        <Fld(8)> Public UtLiabSo As String
        Public Sub New(ByVal init As Object)
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(CSSF_OPTION))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As CSSF_OPTION
            Return CType(RecordCodec.Parse(GetType(CSSF_OPTION), s), CSSF_OPTION)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.Format(Me)
        End Function
    End Structure

    Public Structure D_AP_DETAIL
        <Fld(12)> Public ApdtAmount As Decimal
        <Fld(12)> Public ApdtUAmount As Decimal
        <Fld(8)> Public ApdtUTrate As Decimal
        <Fld(1)> Public ApdtUFlag As String
        <Fld(8)> Public ApdtUOb2 As String
        <Fld(8)> Public ApdtUOb4 As String
        Public Sub New(ByVal init As Object)
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(D_AP_DETAIL))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As D_AP_DETAIL
            Return CType(RecordCodec.Parse(GetType(D_AP_DETAIL), s), D_AP_DETAIL)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.Format(Me)
        End Function
    End Structure

    Public Structure VENDOR
        <Fld(1)> Public MsgFlag As String
        Public Sub New(ByVal init As Object)
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(VENDOR))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As VENDOR
            Return CType(RecordCodec.Parse(GetType(VENDOR), s), VENDOR)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.Format(Me)
        End Function
    End Structure

End Namespace

Namespace TELTANORSystem.Databases.PERPAY
    Public Structure DISTRICT
        <Fld(2)> Public No As String
        <Fld(30)> Public Name As String
        Public Sub New(ByVal init As Object)
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(DISTRICT))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As DISTRICT
            Return CType(RecordCodec.Parse(GetType(DISTRICT), s), DISTRICT)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.Format(Me)
        End Function
    End Structure

    Public Structure LOCATION
        <Fld(4)> Public Code As String
        <Fld(30)> Public Name As String
        Public Sub New(ByVal init As Object)
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(LOCATION))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As LOCATION
            Return CType(RecordCodec.Parse(GetType(LOCATION), s), LOCATION)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.Format(Me)
        End Function
    End Structure

    Public Structure M_PAY_CODE
        <Fld(4)> Public Code As String
        <Fld(30)> Public Name As String
        Public Sub New(ByVal init As Object)
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(M_PAY_CODE))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As M_PAY_CODE
            Return CType(RecordCodec.Parse(GetType(M_PAY_CODE), s), M_PAY_CODE)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.Format(Me)
        End Function
    End Structure

    Public Structure M_PAY_TYPE
        <Fld(2)> Public Code As String
        <Fld(30)> Public Name As String
        <Fld(10)> Public NameAbbr As String
        <Fld(8)> Public AuditDate As Date
        <Fld(8)> Public AuditId As String
        Public Sub New(ByVal init As Object)
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(M_PAY_TYPE))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As M_PAY_TYPE
            Return CType(RecordCodec.Parse(GetType(M_PAY_TYPE), s), M_PAY_TYPE)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.Format(Me)
        End Function
    End Structure

    Public Structure M_PAY_SCHEDULE
        <Fld(2)> Public Code As String
        <Fld(30)> Public Name As String
        Public Sub New(ByVal init As Object)
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(M_PAY_SCHEDULE))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As M_PAY_SCHEDULE
            Return CType(RecordCodec.Parse(GetType(M_PAY_SCHEDULE), s), M_PAY_SCHEDULE)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.Format(Me)
        End Function
    End Structure

    Public Structure PER_PAY
        <Fld(9)> Public Ssn As String
        Public Sub New(ByVal init As Object)
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(PER_PAY))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As PER_PAY
            Return CType(RecordCodec.Parse(GetType(PER_PAY), s), PER_PAY)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.Format(Me)
        End Function
    End Structure

    Public Structure M_PAYROLL_MASTER
        <Fld(9)> Public PpmSsn As Long
        Public Sub New(ByVal init As Object)
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(M_PAYROLL_MASTER))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As M_PAYROLL_MASTER
            Return CType(RecordCodec.Parse(GetType(M_PAYROLL_MASTER), s), M_PAYROLL_MASTER)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.Format(Me)
        End Function
    End Structure

End Namespace
