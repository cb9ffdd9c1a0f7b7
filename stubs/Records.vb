' Stand-in for the vendor framework's database records (generated layout, see RecordCodec):
' the fields the program touches, in the stand-in's one fixed-width layout. New X(Nothing) leaves
' every field unset; New X(anything else) gives blank fields.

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
            If init Is Nothing Then Return
            Dim b As DISTRICT = CType(RecordCodec.Blank(GetType(DISTRICT)), DISTRICT)
            No = b.No
            YrNo = b.YrNo
            Name = b.Name
            GlDiNo = b.GlDiNo
            AcctTitle = b.AcctTitle
            Status1 = b.Status1
            AcNoFields = b.AcNoFields
            AcctclassLen = b.AcctclassLen
            AcFieldId = b.AcFieldId
            AcFieldLen = b.AcFieldLen
            AcFieldDelim = b.AcFieldDelim
            AcFieldType = b.AcFieldType
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(DISTRICT))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As DISTRICT
            Return CType(RecordCodec.Parse(GetType(DISTRICT), s), DISTRICT)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.FormatRecord(Me)
        End Function
    End Structure

    Public Structure M_FIELD_MASTER
        <Fld(4)> Public FieldId As String
        <Fld(4)> Public FieldMnemonic As String
        <Fld(30)> Public FieldName As String
        Public Sub New(ByVal init As Object)
            If init Is Nothing Then Return
            Dim b As M_FIELD_MASTER = CType(RecordCodec.Blank(GetType(M_FIELD_MASTER)), M_FIELD_MASTER)
            FieldId = b.FieldId
            FieldMnemonic = b.FieldMnemonic
            FieldName = b.FieldName
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(M_FIELD_MASTER))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As M_FIELD_MASTER
            Return CType(RecordCodec.Parse(GetType(M_FIELD_MASTER), s), M_FIELD_MASTER)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.FormatRecord(Me)
        End Function
    End Structure

    Public Structure PROGRAM_OPTION
        <Fld(100)> Public Data As String
        Public Sub New(ByVal init As Object)
            If init Is Nothing Then Return
            Dim b As PROGRAM_OPTION = CType(RecordCodec.Blank(GetType(PROGRAM_OPTION)), PROGRAM_OPTION)
            Data = b.Data
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(PROGRAM_OPTION))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As PROGRAM_OPTION
            Return CType(RecordCodec.Parse(GetType(PROGRAM_OPTION), s), PROGRAM_OPTION)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.FormatRecord(Me)
        End Function
    End Structure

    Public Structure CSSF_OPTION
        <Fld(8)> Public UtLiabOb As String
        <Fld(8)> Public UtLiabSo As String
        Public Sub New(ByVal init As Object)
            If init Is Nothing Then Return
            Dim b As CSSF_OPTION = CType(RecordCodec.Blank(GetType(CSSF_OPTION)), CSSF_OPTION)
            UtLiabOb = b.UtLiabOb
            UtLiabSo = b.UtLiabSo
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(CSSF_OPTION))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As CSSF_OPTION
            Return CType(RecordCodec.Parse(GetType(CSSF_OPTION), s), CSSF_OPTION)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.FormatRecord(Me)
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
            If init Is Nothing Then Return
            Dim b As D_AP_DETAIL = CType(RecordCodec.Blank(GetType(D_AP_DETAIL)), D_AP_DETAIL)
            ApdtAmount = b.ApdtAmount
            ApdtUAmount = b.ApdtUAmount
            ApdtUTrate = b.ApdtUTrate
            ApdtUFlag = b.ApdtUFlag
            ApdtUOb2 = b.ApdtUOb2
            ApdtUOb4 = b.ApdtUOb4
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(D_AP_DETAIL))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As D_AP_DETAIL
            Return CType(RecordCodec.Parse(GetType(D_AP_DETAIL), s), D_AP_DETAIL)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.FormatRecord(Me)
        End Function
    End Structure

    Public Structure VENDOR
        <Fld(6)> Public No As String
        <Fld(30)> Public Name As String
        <Fld(30)> Public Addr1 As String
        <Fld(30)> Public Addr2 As String
        <Fld(30)> Public Addr3 As String
        <Fld(20)> Public City As String
        <Fld(2)> Public State As String
        <Fld(10)> Public Zip As String
        <Fld(30)> Public Rname As String
        <Fld(30)> Public Raddr1 As String
        <Fld(30)> Public Raddr2 As String
        <Fld(30)> Public Raddr3 As String
        <Fld(20)> Public Rcity As String
        <Fld(2)> Public Rstate As String
        <Fld(10)> Public Rzip As String
        <Fld(1)> Public MsgFlag As String
        <Fld(8, 2, 4)> Public UTaxRate() As Double
        <Fld(8)> Public UTOb1 As String
        <Fld(8)> Public UTSo1 As String
        <Fld(8)> Public UTOb2 As String
        <Fld(8)> Public UTSo2 As String
        Public Sub New(ByVal init As Object)
            If init Is Nothing Then Return
            Dim b As VENDOR = CType(RecordCodec.Blank(GetType(VENDOR)), VENDOR)
            No = b.No
            Name = b.Name
            Addr1 = b.Addr1
            Addr2 = b.Addr2
            Addr3 = b.Addr3
            City = b.City
            State = b.State
            Zip = b.Zip
            Rname = b.Rname
            Raddr1 = b.Raddr1
            Raddr2 = b.Raddr2
            Raddr3 = b.Raddr3
            Rcity = b.Rcity
            Rstate = b.Rstate
            Rzip = b.Rzip
            MsgFlag = b.MsgFlag
            UTaxRate = b.UTaxRate
            UTOb1 = b.UTOb1
            UTSo1 = b.UTSo1
            UTOb2 = b.UTOb2
            UTSo2 = b.UTSo2
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(VENDOR))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As VENDOR
            Return CType(RecordCodec.Parse(GetType(VENDOR), s), VENDOR)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.FormatRecord(Me)
        End Function
    End Structure

    Public Structure WARRANT
        <Fld(8)> Public No As String
        <Fld(2)> Public DiNo As String
        <Fld(2)> Public YrNo As String
        <Fld(8)> Public VeNo As String
        <Fld(10)> Public Ssn As String
        <Fld(30)> Public Name As String
        <Fld(14)> Public Amount As Double
        <Fld(8)> Public DatePaid As Date
        <Fld(1)> Public Status As String
        <Fld(8)> Public DateStamp As Date
        <Fld(30)> Public Desc As String
        <Fld(1)> Public Flag As String
        <Fld(8)> Public ReissueNo As String
        <Fld(8)> Public ProcessDate As Date
        <Fld(8)> Public ProcessId As String
        <Fld(6)> Public ProcessTime As Integer
        <Fld(3)> Public RefType As String
        <Fld(10)> Public RefNo As String
        <Fld(2)> Public RefDi As String
        <Fld(4)> Public RefYr As String
        <Fld(8)> Public AuditId As String
        <Fld(8)> Public AuditDate As Date
        <Fld(6)> Public AuditTime As Integer
        Public Sub New(ByVal init As Object)
            If init Is Nothing Then Return
            Dim b As WARRANT = CType(RecordCodec.Blank(GetType(WARRANT)), WARRANT)
            No = b.No
            DiNo = b.DiNo
            YrNo = b.YrNo
            VeNo = b.VeNo
            Ssn = b.Ssn
            Name = b.Name
            Amount = b.Amount
            DatePaid = b.DatePaid
            Status = b.Status
            DateStamp = b.DateStamp
            Desc = b.Desc
            Flag = b.Flag
            ReissueNo = b.ReissueNo
            ProcessDate = b.ProcessDate
            ProcessId = b.ProcessId
            ProcessTime = b.ProcessTime
            RefType = b.RefType
            RefNo = b.RefNo
            RefDi = b.RefDi
            RefYr = b.RefYr
            AuditId = b.AuditId
            AuditDate = b.AuditDate
            AuditTime = b.AuditTime
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(WARRANT))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As WARRANT
            Return CType(RecordCodec.Parse(GetType(WARRANT), s), WARRANT)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.FormatRecord(Me)
        End Function
    End Structure

    Public Structure D_WARRANT_ADDR
        <Fld(2)> Public VeAddrNo As String
        <Fld(30)> Public VeAddr1 As String
        <Fld(30)> Public VeAddr2 As String
        <Fld(30)> Public VeAddr3 As String
        <Fld(20)> Public VeCity As String
        <Fld(2)> Public VeState As String
        <Fld(10)> Public VeZip As String
        Public Sub New(ByVal init As Object)
            If init Is Nothing Then Return
            Dim b As D_WARRANT_ADDR = CType(RecordCodec.Blank(GetType(D_WARRANT_ADDR)), D_WARRANT_ADDR)
            VeAddrNo = b.VeAddrNo
            VeAddr1 = b.VeAddr1
            VeAddr2 = b.VeAddr2
            VeAddr3 = b.VeAddr3
            VeCity = b.VeCity
            VeState = b.VeState
            VeZip = b.VeZip
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(D_WARRANT_ADDR))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As D_WARRANT_ADDR
            Return CType(RecordCodec.Parse(GetType(D_WARRANT_ADDR), s), D_WARRANT_ADDR)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.FormatRecord(Me)
        End Function
    End Structure

    Public Structure D_APY_ACCOUNT
        <Fld(3)> Public RefType As String
        <Fld(10)> Public RefNo As String
        <Fld(30)> Public Acctclass As String
        <Fld(14)> Public Amount As Double
        <Fld(15)> Public InvNo As String
        <Fld(8)> Public DatePaid As Date
        <Fld(1)> Public LiabFlag As String
        <Fld(1)> Public UtFlag As String
        <Fld(1)> Public Aa1099Flag As String
        Public Sub New(ByVal init As Object)
            If init Is Nothing Then Return
            Dim b As D_APY_ACCOUNT = CType(RecordCodec.Blank(GetType(D_APY_ACCOUNT)), D_APY_ACCOUNT)
            RefType = b.RefType
            RefNo = b.RefNo
            Acctclass = b.Acctclass
            Amount = b.Amount
            InvNo = b.InvNo
            DatePaid = b.DatePaid
            LiabFlag = b.LiabFlag
            UtFlag = b.UtFlag
            Aa1099Flag = b.Aa1099Flag
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(D_APY_ACCOUNT))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As D_APY_ACCOUNT
            Return CType(RecordCodec.Parse(GetType(D_APY_ACCOUNT), s), D_APY_ACCOUNT)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.FormatRecord(Me)
        End Function
    End Structure

    Public Structure D_PAY_ACCOUNT
        <Fld(30)> Public Acctclass As String
        <Fld(14)> Public Amount As Double
        <Fld(1)> Public LiabFlag As String
        <Fld(8)> Public DatePaid As Date
        <Fld(8)> Public ActualDatePaid As Date
        <Fld(8)> Public DateUsed As Date
        Public Sub New(ByVal init As Object)
            If init Is Nothing Then Return
            Dim b As D_PAY_ACCOUNT = CType(RecordCodec.Blank(GetType(D_PAY_ACCOUNT)), D_PAY_ACCOUNT)
            Acctclass = b.Acctclass
            Amount = b.Amount
            LiabFlag = b.LiabFlag
            DatePaid = b.DatePaid
            ActualDatePaid = b.ActualDatePaid
            DateUsed = b.DateUsed
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(D_PAY_ACCOUNT))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As D_PAY_ACCOUNT
            Return CType(RecordCodec.Parse(GetType(D_PAY_ACCOUNT), s), D_PAY_ACCOUNT)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.FormatRecord(Me)
        End Function
    End Structure

End Namespace

Namespace TELTANORSystem.Databases.PERPAY
    Public Structure DISTRICT
        <Fld(2)> Public No As String
        <Fld(30)> Public Name As String
        Public Sub New(ByVal init As Object)
            If init Is Nothing Then Return
            Dim b As DISTRICT = CType(RecordCodec.Blank(GetType(DISTRICT)), DISTRICT)
            No = b.No
            Name = b.Name
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(DISTRICT))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As DISTRICT
            Return CType(RecordCodec.Parse(GetType(DISTRICT), s), DISTRICT)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.FormatRecord(Me)
        End Function
    End Structure

    Public Structure LOCATION
        <Fld(4)> Public Code As String
        <Fld(30)> Public Name As String
        Public Sub New(ByVal init As Object)
            If init Is Nothing Then Return
            Dim b As LOCATION = CType(RecordCodec.Blank(GetType(LOCATION)), LOCATION)
            Code = b.Code
            Name = b.Name
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(LOCATION))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As LOCATION
            Return CType(RecordCodec.Parse(GetType(LOCATION), s), LOCATION)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.FormatRecord(Me)
        End Function
    End Structure

    Public Structure M_PAY_CODE
        <Fld(4)> Public Code As String
        <Fld(30)> Public Name As String
        Public Sub New(ByVal init As Object)
            If init Is Nothing Then Return
            Dim b As M_PAY_CODE = CType(RecordCodec.Blank(GetType(M_PAY_CODE)), M_PAY_CODE)
            Code = b.Code
            Name = b.Name
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(M_PAY_CODE))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As M_PAY_CODE
            Return CType(RecordCodec.Parse(GetType(M_PAY_CODE), s), M_PAY_CODE)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.FormatRecord(Me)
        End Function
    End Structure

    Public Structure M_PAY_TYPE
        <Fld(2)> Public Code As String
        <Fld(30)> Public Name As String
        <Fld(10)> Public NameAbbr As String
        <Fld(8)> Public AuditDate As Date
        <Fld(8)> Public AuditId As String
        Public Sub New(ByVal init As Object)
            If init Is Nothing Then Return
            Dim b As M_PAY_TYPE = CType(RecordCodec.Blank(GetType(M_PAY_TYPE)), M_PAY_TYPE)
            Code = b.Code
            Name = b.Name
            NameAbbr = b.NameAbbr
            AuditDate = b.AuditDate
            AuditId = b.AuditId
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(M_PAY_TYPE))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As M_PAY_TYPE
            Return CType(RecordCodec.Parse(GetType(M_PAY_TYPE), s), M_PAY_TYPE)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.FormatRecord(Me)
        End Function
    End Structure

    Public Structure M_PAY_SCHEDULE
        <Fld(2)> Public Code As String
        <Fld(30)> Public Name As String
        Public Sub New(ByVal init As Object)
            If init Is Nothing Then Return
            Dim b As M_PAY_SCHEDULE = CType(RecordCodec.Blank(GetType(M_PAY_SCHEDULE)), M_PAY_SCHEDULE)
            Code = b.Code
            Name = b.Name
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(M_PAY_SCHEDULE))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As M_PAY_SCHEDULE
            Return CType(RecordCodec.Parse(GetType(M_PAY_SCHEDULE), s), M_PAY_SCHEDULE)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.FormatRecord(Me)
        End Function
    End Structure

    Public Structure PER_PAY
        <Fld(9)> Public Ssn As String
        Public Sub New(ByVal init As Object)
            If init Is Nothing Then Return
            Dim b As PER_PAY = CType(RecordCodec.Blank(GetType(PER_PAY)), PER_PAY)
            Ssn = b.Ssn
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(PER_PAY))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As PER_PAY
            Return CType(RecordCodec.Parse(GetType(PER_PAY), s), PER_PAY)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.FormatRecord(Me)
        End Function
    End Structure

    Public Structure M_PAYROLL_MASTER
        <Fld(9)> Public PpmSsn As Long
        Public Sub New(ByVal init As Object)
            If init Is Nothing Then Return
            Dim b As M_PAYROLL_MASTER = CType(RecordCodec.Blank(GetType(M_PAYROLL_MASTER)), M_PAYROLL_MASTER)
            PpmSsn = b.PpmSsn
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(M_PAYROLL_MASTER))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As M_PAYROLL_MASTER
            Return CType(RecordCodec.Parse(GetType(M_PAYROLL_MASTER), s), M_PAYROLL_MASTER)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.FormatRecord(Me)
        End Function
    End Structure

End Namespace
