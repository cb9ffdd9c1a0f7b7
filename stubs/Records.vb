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

    Public Structure D_PAY_WARRANT_ACCOUNT
        <Fld(30)> Public Acctclass As String
        <Fld(14)> Public Amount As Double
        <Fld(1)> Public LiabFlag As String
        <Fld(8)> Public DatePaid As Date
        <Fld(8)> Public ActualDatePaid As Date
        <Fld(8)> Public DateUsed As Date
        Public Sub New(ByVal init As Object)
            If init Is Nothing Then Return
            Dim b As D_PAY_WARRANT_ACCOUNT = CType(RecordCodec.Blank(GetType(D_PAY_WARRANT_ACCOUNT)), D_PAY_WARRANT_ACCOUNT)
            Acctclass = b.Acctclass
            Amount = b.Amount
            LiabFlag = b.LiabFlag
            DatePaid = b.DatePaid
            ActualDatePaid = b.ActualDatePaid
            DateUsed = b.DateUsed
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(D_PAY_WARRANT_ACCOUNT))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As D_PAY_WARRANT_ACCOUNT
            Return CType(RecordCodec.Parse(GetType(D_PAY_WARRANT_ACCOUNT), s), D_PAY_WARRANT_ACCOUNT)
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
        <Fld(4)> Public Code As String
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
        <Fld(6)> Public Code As String
        <Fld(30)> Public Name As String
        <Fld(2)> Public Periods As Integer
        Public Sub New(ByVal init As Object)
            If init Is Nothing Then Return
            Dim b As M_PAY_SCHEDULE = CType(RecordCodec.Blank(GetType(M_PAY_SCHEDULE)), M_PAY_SCHEDULE)
            Code = b.Code
            Name = b.Name
            Periods = b.Periods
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

    Public Structure D_PAY_PAYMENT
        <Fld(2)> Public PppDiSsn As String
        <Fld(9)> Public PppSsn As Integer
        <Fld(1)> Public PppSsn0 As String
        <Fld(2)> Public PppYrNo As String
        <Fld(2)> Public PppSeqNo As Integer
        <Fld(6)> Public PppPosition As Integer
        <Fld(2)> Public PppContractType As String
        <Fld(6)> Public PppContractNum As String
        <Fld(2)> Public PppContractEvent As String
        <Fld(12, 1, 4)> Public PppRate As Double
        <Fld(10)> Public PppUnits As Double
        <Fld(1)> Public PppRateType As String
        <Fld(1)> Public PppUnitType As String
        <Fld(4)> Public PppPayType As String
        <Fld(6)> Public PppStaDedProfile As String
        <Fld(6)> Public PppPaySchedule As String
        <Fld(2)> Public PppPayrollBeg As String
        <Fld(2)> Public PppPayrollEnd As String
        <Fld(12)> Public PppRetBase As Double
        <Fld(8)> Public PppRetCodes As String
        <Fld(8)> Public PppDateBegin As Date
        <Fld(8)> Public PppDateEnd As Date
        <Fld(12)> Public PppContractPay As Double
        <Fld(4)> Public PppControlCtrl As Integer
        <Fld(1)> Public PppContractAdj As String
        <Fld(4)> Public PppWorkSched As String
        <Fld(10)> Public PppUserField As String
        <Fld(1)> Public PppActive As String
        <Fld(1)> Public PppDisposition As String
        <Fld(1)> Public PppSui As String
        <Fld(1)> Public PppBen As String
        <Fld(1)> Public PppFicaGroup As String
        <Fld(1)> Public PppPosFlag As String
        <Fld(1)> Public PppOvertimeType As String
        <Fld(1)> Public PppPU As String
        <Fld(1)> Public PppSource As String
        <Fld(1)> Public PppCopied As String
        <Fld(1)> Public PppRetOverAdj As String
        <Fld(1)> Public PppPppcalcOverride As String
        <Fld(8)> Public PppMf As String
        <Fld(12)> Public PppFtdAccruedAmount As Double
        <Fld(12)> Public PppFtdEarnedAmount As Double
        <Fld(10)> Public PppOvertimeRate1 As Double
        <Fld(10)> Public PppOvertimeRate2 As Double
        <Fld(12)> Public PppStateMinSalary As Double
        <Fld(8)> Public PppAuditId As String
        <Fld(8)> Public PppAuditDate As Date
        <Fld(6)> Public PppAuditTime As Integer
        Public Sub New(ByVal init As Object)
            If init Is Nothing Then Return
            Dim b As D_PAY_PAYMENT = CType(RecordCodec.Blank(GetType(D_PAY_PAYMENT)), D_PAY_PAYMENT)
            PppDiSsn = b.PppDiSsn
            PppSsn = b.PppSsn
            PppSsn0 = b.PppSsn0
            PppYrNo = b.PppYrNo
            PppSeqNo = b.PppSeqNo
            PppPosition = b.PppPosition
            PppContractType = b.PppContractType
            PppContractNum = b.PppContractNum
            PppContractEvent = b.PppContractEvent
            PppRate = b.PppRate
            PppUnits = b.PppUnits
            PppRateType = b.PppRateType
            PppUnitType = b.PppUnitType
            PppPayType = b.PppPayType
            PppStaDedProfile = b.PppStaDedProfile
            PppPaySchedule = b.PppPaySchedule
            PppPayrollBeg = b.PppPayrollBeg
            PppPayrollEnd = b.PppPayrollEnd
            PppRetBase = b.PppRetBase
            PppRetCodes = b.PppRetCodes
            PppDateBegin = b.PppDateBegin
            PppDateEnd = b.PppDateEnd
            PppContractPay = b.PppContractPay
            PppControlCtrl = b.PppControlCtrl
            PppContractAdj = b.PppContractAdj
            PppWorkSched = b.PppWorkSched
            PppUserField = b.PppUserField
            PppActive = b.PppActive
            PppDisposition = b.PppDisposition
            PppSui = b.PppSui
            PppBen = b.PppBen
            PppFicaGroup = b.PppFicaGroup
            PppPosFlag = b.PppPosFlag
            PppOvertimeType = b.PppOvertimeType
            PppPU = b.PppPU
            PppSource = b.PppSource
            PppCopied = b.PppCopied
            PppRetOverAdj = b.PppRetOverAdj
            PppPppcalcOverride = b.PppPppcalcOverride
            PppMf = b.PppMf
            PppFtdAccruedAmount = b.PppFtdAccruedAmount
            PppFtdEarnedAmount = b.PppFtdEarnedAmount
            PppOvertimeRate1 = b.PppOvertimeRate1
            PppOvertimeRate2 = b.PppOvertimeRate2
            PppStateMinSalary = b.PppStateMinSalary
            PppAuditId = b.PppAuditId
            PppAuditDate = b.PppAuditDate
            PppAuditTime = b.PppAuditTime
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(D_PAY_PAYMENT))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As D_PAY_PAYMENT
            Return CType(RecordCodec.Parse(GetType(D_PAY_PAYMENT), s), D_PAY_PAYMENT)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.FormatRecord(Me)
        End Function
    End Structure

    Public Structure D_PAY_ACCOUNT
        <Fld(2)> Public PpaDiSsn As String
        <Fld(9)> Public PpaSsn As Integer
        <Fld(1)> Public PpaSsn0 As String
        <Fld(2)> Public PpaYrNo As String
        <Fld(2)> Public PpaSeqNo As Integer
        <Fld(3)> Public PpaAcctSeqNo As Integer
        <Fld(46)> Public PpaAcctclass As String
        <Fld(8)> Public PpaPercent As Double
        <Fld(10)> Public PpaUnits As Double
        <Fld(12)> Public PpaFtdPaid As Double
        <Fld(10)> Public PpaFtdUnits As Double
        <Fld(1)> Public PpaActive As String
        <Fld(1)> Public PpaType As String
        <Fld(1)> Public PpaSui As String
        <Fld(1)> Public PpaBen As String
        <Fld(1)> Public PpaFicaGroup As String
        <Fld(1)> Public PpaAdj As String
        <Fld(1)> Public PpaTwin As String
        <Fld(1)> Public PpaSource As String
        <Fld(8)> Public PpaMf As String
        <Fld(8)> Public PpaAuditId As String
        <Fld(8)> Public PpaAuditDate As Date
        <Fld(6)> Public PpaAuditTime As Integer
        Public Sub New(ByVal init As Object)
            If init Is Nothing Then Return
            Dim b As D_PAY_ACCOUNT = CType(RecordCodec.Blank(GetType(D_PAY_ACCOUNT)), D_PAY_ACCOUNT)
            PpaDiSsn = b.PpaDiSsn
            PpaSsn = b.PpaSsn
            PpaSsn0 = b.PpaSsn0
            PpaYrNo = b.PpaYrNo
            PpaSeqNo = b.PpaSeqNo
            PpaAcctSeqNo = b.PpaAcctSeqNo
            PpaAcctclass = b.PpaAcctclass
            PpaPercent = b.PpaPercent
            PpaUnits = b.PpaUnits
            PpaFtdPaid = b.PpaFtdPaid
            PpaFtdUnits = b.PpaFtdUnits
            PpaActive = b.PpaActive
            PpaType = b.PpaType
            PpaSui = b.PpaSui
            PpaBen = b.PpaBen
            PpaFicaGroup = b.PpaFicaGroup
            PpaAdj = b.PpaAdj
            PpaTwin = b.PpaTwin
            PpaSource = b.PpaSource
            PpaMf = b.PpaMf
            PpaAuditId = b.PpaAuditId
            PpaAuditDate = b.PpaAuditDate
            PpaAuditTime = b.PpaAuditTime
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

    Public Structure D_PAY_POSITION
        <Fld(2)> Public PpoDiSsn As String
        <Fld(9)> Public PpoSsn As Integer
        <Fld(1)> Public PpoSsn0 As String
        <Fld(2)> Public PpoYrNo As String
        <Fld(2)> Public PpoSeqNo As Integer
        <Fld(2)> Public PpoPosSeqNo As Integer
        <Fld(1)> Public PpoActive As String
        <Fld(6)> Public PpoJobCode As String
        <Fld(4)> Public PpoSched As String
        <Fld(4)> Public PpoRange As String
        <Fld(2)> Public PpoStep As String
        <Fld(8)> Public PpoDaysYear As Double
        <Fld(6)> Public PpoHoursDay As Double
        <Fld(6)> Public PpoMonthsYear As Double
        <Fld(8)> Public PpoFte As Double
        <Fld(1)> Public PpoFteCode As String
        <Fld(4)> Public PpoWorkCalendar As String
        <Fld(4)> Public PpoWorkLocation As String
        <Fld(4)> Public PpoBuNo As String
        <Fld(4)> Public PpoClass As String
        <Fld(8)> Public PpoLinkage As String
        <Fld(8)> Public PpoDateStart As Date
        <Fld(8)> Public PpoDateEnd As Date
        <Fld(12)> Public PpoPayBase As Double
        <Fld(12)> Public PpoRetBase As Double
        <Fld(1)> Public PpoPayBaseOver As String
        <Fld(1)> Public PpoRetBaseOver As String
        <Fld(12)> Public PpoPayBonus As Double
        <Fld(12)> Public PpoRetBonus As Double
        <Fld(12)> Public PpoPayBonusAddtl As Double
        <Fld(12)> Public PpoRetBonusAddtl As Double
        <Fld(8)> Public PpoPayBonusPercent As Double
        <Fld(12)> Public PpoPayBonusPercentAmt As Double
        <Fld(12)> Public PpoRetBonusPercentAmt As Double
        <Fld(4)> Public PpoBonusCode As String
        <Fld(12)> Public PpoBonusPay As Double
        <Fld(1)> Public PpoBonusRateType As String
        <Fld(12)> Public PpoBonusRet As Double
        <Fld(1)> Public PpoCellType As String
        <Fld(10)> Public PpoCellValue As String
        <Fld(2)> Public PpoContractEvent As String
        <Fld(6)> Public PpoContractNo As String
        <Fld(2)> Public PpoContractRev As String
        <Fld(2)> Public PpoContractType As String
        <Fld(1)> Public PpoManualCompute As String
        <Fld(6)> Public PpoPositNoDoNotUse As String
        <Fld(12)> Public PpoRateDa As Double
        <Fld(12)> Public PpoRateHr As Double
        <Fld(10)> Public PpoRfu As String
        <Fld(10)> Public PpoRfuFlags As String
        <Fld(8)> Public PpoAuditId As String
        <Fld(8)> Public PpoAuditDate As Date
        <Fld(6)> Public PpoAuditTime As Integer
        Public Sub New(ByVal init As Object)
            If init Is Nothing Then Return
            Dim b As D_PAY_POSITION = CType(RecordCodec.Blank(GetType(D_PAY_POSITION)), D_PAY_POSITION)
            PpoDiSsn = b.PpoDiSsn
            PpoSsn = b.PpoSsn
            PpoSsn0 = b.PpoSsn0
            PpoYrNo = b.PpoYrNo
            PpoSeqNo = b.PpoSeqNo
            PpoPosSeqNo = b.PpoPosSeqNo
            PpoActive = b.PpoActive
            PpoJobCode = b.PpoJobCode
            PpoSched = b.PpoSched
            PpoRange = b.PpoRange
            PpoStep = b.PpoStep
            PpoDaysYear = b.PpoDaysYear
            PpoHoursDay = b.PpoHoursDay
            PpoMonthsYear = b.PpoMonthsYear
            PpoFte = b.PpoFte
            PpoFteCode = b.PpoFteCode
            PpoWorkCalendar = b.PpoWorkCalendar
            PpoWorkLocation = b.PpoWorkLocation
            PpoBuNo = b.PpoBuNo
            PpoClass = b.PpoClass
            PpoLinkage = b.PpoLinkage
            PpoDateStart = b.PpoDateStart
            PpoDateEnd = b.PpoDateEnd
            PpoPayBase = b.PpoPayBase
            PpoRetBase = b.PpoRetBase
            PpoPayBaseOver = b.PpoPayBaseOver
            PpoRetBaseOver = b.PpoRetBaseOver
            PpoPayBonus = b.PpoPayBonus
            PpoRetBonus = b.PpoRetBonus
            PpoPayBonusAddtl = b.PpoPayBonusAddtl
            PpoRetBonusAddtl = b.PpoRetBonusAddtl
            PpoPayBonusPercent = b.PpoPayBonusPercent
            PpoPayBonusPercentAmt = b.PpoPayBonusPercentAmt
            PpoRetBonusPercentAmt = b.PpoRetBonusPercentAmt
            PpoBonusCode = b.PpoBonusCode
            PpoBonusPay = b.PpoBonusPay
            PpoBonusRateType = b.PpoBonusRateType
            PpoBonusRet = b.PpoBonusRet
            PpoCellType = b.PpoCellType
            PpoCellValue = b.PpoCellValue
            PpoContractEvent = b.PpoContractEvent
            PpoContractNo = b.PpoContractNo
            PpoContractRev = b.PpoContractRev
            PpoContractType = b.PpoContractType
            PpoManualCompute = b.PpoManualCompute
            PpoPositNoDoNotUse = b.PpoPositNoDoNotUse
            PpoRateDa = b.PpoRateDa
            PpoRateHr = b.PpoRateHr
            PpoRfu = b.PpoRfu
            PpoRfuFlags = b.PpoRfuFlags
            PpoAuditId = b.PpoAuditId
            PpoAuditDate = b.PpoAuditDate
            PpoAuditTime = b.PpoAuditTime
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(D_PAY_POSITION))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As D_PAY_POSITION
            Return CType(RecordCodec.Parse(GetType(D_PAY_POSITION), s), D_PAY_POSITION)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.FormatRecord(Me)
        End Function
    End Structure

    Public Structure PAY_DEDUCTIONS
        <Fld(2)> Public DiNo As String
        <Fld(2)> Public DiSsn As String
        <Fld(9)> Public Ssn As Integer
        <Fld(1)> Public Freq As String
        <Fld(4)> Public VdNo As String
        <Fld(12)> Public EmpeAmount As Double
        <Fld(12)> Public EmprAmount As Double
        <Fld(20)> Public IdentNo As String
        <Fld(1)> Public Subjectivity As String
        <Fld(12)> Public LimitAmount As Double
        <Fld(1)> Public Kind As String
        <Fld(1)> Public Flag As String
        <Fld(12)> Public BalAmount As Double
        <Fld(1)> Public Rule As String
        <Fld(1)> Public DecBal As String
        <Fld(1)> Public FlagRfu As String
        <Fld(12)> Public MinAmount As Double
        <Fld(12)> Public MaxAmount As Double
        <Fld(4)> Public Plan As String
        <Fld(8)> Public DateStart As Date
        <Fld(8)> Public DateEnd As Date
        Public Sub New(ByVal init As Object)
            If init Is Nothing Then Return
            Dim b As PAY_DEDUCTIONS = CType(RecordCodec.Blank(GetType(PAY_DEDUCTIONS)), PAY_DEDUCTIONS)
            DiNo = b.DiNo
            DiSsn = b.DiSsn
            Ssn = b.Ssn
            Freq = b.Freq
            VdNo = b.VdNo
            EmpeAmount = b.EmpeAmount
            EmprAmount = b.EmprAmount
            IdentNo = b.IdentNo
            Subjectivity = b.Subjectivity
            LimitAmount = b.LimitAmount
            Kind = b.Kind
            Flag = b.Flag
            BalAmount = b.BalAmount
            Rule = b.Rule
            DecBal = b.DecBal
            FlagRfu = b.FlagRfu
            MinAmount = b.MinAmount
            MaxAmount = b.MaxAmount
            Plan = b.Plan
            DateStart = b.DateStart
            DateEnd = b.DateEnd
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(PAY_DEDUCTIONS))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As PAY_DEDUCTIONS
            Return CType(RecordCodec.Parse(GetType(PAY_DEDUCTIONS), s), PAY_DEDUCTIONS)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.FormatRecord(Me)
        End Function
    End Structure

    Public Structure PCAREC
        <Fld(8)> Public PcaDatePerEnd As Date
        <Fld(4)> Public PcaPayLoc As Integer
        <Fld(12)> Public PcaNetPay As Double
        Public Sub New(ByVal init As Object)
            If init Is Nothing Then Return
            Dim b As PCAREC = CType(RecordCodec.Blank(GetType(PCAREC)), PCAREC)
            PcaDatePerEnd = b.PcaDatePerEnd
            PcaPayLoc = b.PcaPayLoc
            PcaNetPay = b.PcaNetPay
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(PCAREC))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As PCAREC
            Return CType(RecordCodec.Parse(GetType(PCAREC), s), PCAREC)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.FormatRecord(Me)
        End Function
    End Structure

    Public Structure PCBREC
        <Fld(2)> Public PcbSeqNo As Integer
        <Fld(6)> Public PcbPosition As Integer
        <Fld(2)> Public PcbContractType As String
        <Fld(6)> Public PcbContractNum As String
        <Fld(2)> Public PcbContractEvent As String
        <Fld(12, 1, 4)> Public PcbRate As Double
        <Fld(10)> Public PcbUnits As Double
        <Fld(1)> Public PcbRateType As String
        <Fld(1)> Public PcbUnitType As String
        <Fld(4)> Public PcbPayType As String
        <Fld(6)> Public PcbStaDedProfile As String
        <Fld(6)> Public PcbPaySchedule As String
        <Fld(2)> Public PcbPayrollBeg As String
        <Fld(2)> Public PcbPayrollEnd As String
        <Fld(12)> Public PcbRetBase As Double
        <Fld(8)> Public PcbRetCodes As String
        <Fld(8)> Public PcbDateBeginMdcy As Date
        <Fld(8)> Public PcbDateEndMdcy As Date
        <Fld(12)> Public PcbContractPay As Double
        <Fld(4)> Public PcbContractCtrl As Integer
        <Fld(1)> Public PcbContractAdj As String
        <Fld(4)> Public PcbWorkSched As String
        <Fld(10)> Public PcbUserField As String
        <Fld(1)> Public PcbActive As String
        <Fld(1)> Public PcbDisposition As String
        <Fld(1)> Public PcbSui As String
        <Fld(1)> Public PcbBen As String
        <Fld(1)> Public PcbFicaGroup As String
        <Fld(1)> Public PcbPosFlag As String
        <Fld(1)> Public PcbOvertimeType As String
        <Fld(1)> Public PcbPU As String
        <Fld(1)> Public PcbSource As String
        <Fld(1)> Public PcbCopied As String
        <Fld(1)> Public PcbRetOverAdj As String
        <Fld(1)> Public PcbPppcalcOverride As String
        <Fld(8)> Public PcbMf As String
        Public Sub New(ByVal init As Object)
            If init Is Nothing Then Return
            Dim b As PCBREC = CType(RecordCodec.Blank(GetType(PCBREC)), PCBREC)
            PcbSeqNo = b.PcbSeqNo
            PcbPosition = b.PcbPosition
            PcbContractType = b.PcbContractType
            PcbContractNum = b.PcbContractNum
            PcbContractEvent = b.PcbContractEvent
            PcbRate = b.PcbRate
            PcbUnits = b.PcbUnits
            PcbRateType = b.PcbRateType
            PcbUnitType = b.PcbUnitType
            PcbPayType = b.PcbPayType
            PcbStaDedProfile = b.PcbStaDedProfile
            PcbPaySchedule = b.PcbPaySchedule
            PcbPayrollBeg = b.PcbPayrollBeg
            PcbPayrollEnd = b.PcbPayrollEnd
            PcbRetBase = b.PcbRetBase
            PcbRetCodes = b.PcbRetCodes
            PcbDateBeginMdcy = b.PcbDateBeginMdcy
            PcbDateEndMdcy = b.PcbDateEndMdcy
            PcbContractPay = b.PcbContractPay
            PcbContractCtrl = b.PcbContractCtrl
            PcbContractAdj = b.PcbContractAdj
            PcbWorkSched = b.PcbWorkSched
            PcbUserField = b.PcbUserField
            PcbActive = b.PcbActive
            PcbDisposition = b.PcbDisposition
            PcbSui = b.PcbSui
            PcbBen = b.PcbBen
            PcbFicaGroup = b.PcbFicaGroup
            PcbPosFlag = b.PcbPosFlag
            PcbOvertimeType = b.PcbOvertimeType
            PcbPU = b.PcbPU
            PcbSource = b.PcbSource
            PcbCopied = b.PcbCopied
            PcbRetOverAdj = b.PcbRetOverAdj
            PcbPppcalcOverride = b.PcbPppcalcOverride
            PcbMf = b.PcbMf
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(PCBREC))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As PCBREC
            Return CType(RecordCodec.Parse(GetType(PCBREC), s), PCBREC)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.FormatRecord(Me)
        End Function
    End Structure

    Public Structure PCCREC
        <Fld(2)> Public PccSeqNo As Integer
        <Fld(3)> Public PccAcctSeqNo As Integer
        <Fld(46)> Public PccAcctclass As String
        <Fld(8)> Public PccPercent As Double
        <Fld(10)> Public PccUnits As Double
        <Fld(12)> Public PccFtdPaid As Double
        <Fld(10)> Public PccFtdUnits As Double
        <Fld(1)> Public PccActive As String
        <Fld(1)> Public PccType As String
        <Fld(1)> Public PccSui As String
        <Fld(1)> Public PccBen As String
        <Fld(1)> Public PccFicaGroup As String
        <Fld(1)> Public PccAdj As String
        <Fld(1)> Public PccTwin As String
        <Fld(8)> Public PccMf As String
        Public Sub New(ByVal init As Object)
            If init Is Nothing Then Return
            Dim b As PCCREC = CType(RecordCodec.Blank(GetType(PCCREC)), PCCREC)
            PccSeqNo = b.PccSeqNo
            PccAcctSeqNo = b.PccAcctSeqNo
            PccAcctclass = b.PccAcctclass
            PccPercent = b.PccPercent
            PccUnits = b.PccUnits
            PccFtdPaid = b.PccFtdPaid
            PccFtdUnits = b.PccFtdUnits
            PccActive = b.PccActive
            PccType = b.PccType
            PccSui = b.PccSui
            PccBen = b.PccBen
            PccFicaGroup = b.PccFicaGroup
            PccAdj = b.PccAdj
            PccTwin = b.PccTwin
            PccMf = b.PccMf
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(PCCREC))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As PCCREC
            Return CType(RecordCodec.Parse(GetType(PCCREC), s), PCCREC)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.FormatRecord(Me)
        End Function
    End Structure

    Public Structure PCDREC
        <Fld(1)> Public PcdVdCount As Integer
        <Fld(1)> Public PcdFreq_1 As String
        <Fld(4)> Public PcdVdNo_1 As String
        <Fld(12)> Public PcdEmpeAmount_1 As Double
        <Fld(12)> Public PcdEmprAmount_1 As Double
        <Fld(20)> Public PcdIdentNo_1 As String
        <Fld(1)> Public PcdSubjectivity_1 As String
        <Fld(12)> Public PcdLimitAmount_1 As Double
        <Fld(1)> Public PcdType_1 As String
        <Fld(1)> Public PcdFlag_1 As String
        <Fld(12)> Public PcdBalAmount_1 As Double
        <Fld(1)> Public PcdRule_1 As String
        <Fld(1)> Public PcdDecBal_1 As String
        <Fld(1)> Public PcdFlagRfu_1 As String
        <Fld(12)> Public PcdMinAmount_1 As Double
        <Fld(12)> Public PcdMaxAmount_1 As Double
        <Fld(4)> Public PcdPlan_1 As String
        <Fld(8)> Public PcdDateStart_1 As Date
        <Fld(8)> Public PcdDateEnd_1 As Date
        <Fld(1)> Public PcdFreq_2 As String
        <Fld(4)> Public PcdVdNo_2 As String
        <Fld(12)> Public PcdEmpeAmount_2 As Double
        <Fld(12)> Public PcdEmprAmount_2 As Double
        <Fld(20)> Public PcdIdentNo_2 As String
        <Fld(1)> Public PcdSubjectivity_2 As String
        <Fld(12)> Public PcdLimitAmount_2 As Double
        <Fld(1)> Public PcdType_2 As String
        <Fld(1)> Public PcdFlag_2 As String
        <Fld(12)> Public PcdBalAmount_2 As Double
        <Fld(1)> Public PcdRule_2 As String
        <Fld(1)> Public PcdDecBal_2 As String
        <Fld(1)> Public PcdFlagRfu_2 As String
        <Fld(12)> Public PcdMinAmount_2 As Double
        <Fld(12)> Public PcdMaxAmount_2 As Double
        <Fld(4)> Public PcdPlan_2 As String
        <Fld(8)> Public PcdDateStart_2 As Date
        <Fld(8)> Public PcdDateEnd_2 As Date
        <Fld(1)> Public PcdFreq_3 As String
        <Fld(4)> Public PcdVdNo_3 As String
        <Fld(12)> Public PcdEmpeAmount_3 As Double
        <Fld(12)> Public PcdEmprAmount_3 As Double
        <Fld(20)> Public PcdIdentNo_3 As String
        <Fld(1)> Public PcdSubjectivity_3 As String
        <Fld(12)> Public PcdLimitAmount_3 As Double
        <Fld(1)> Public PcdType_3 As String
        <Fld(1)> Public PcdFlag_3 As String
        <Fld(12)> Public PcdBalAmount_3 As Double
        <Fld(1)> Public PcdRule_3 As String
        <Fld(1)> Public PcdDecBal_3 As String
        <Fld(1)> Public PcdFlagRfu_3 As String
        <Fld(12)> Public PcdMinAmount_3 As Double
        <Fld(12)> Public PcdMaxAmount_3 As Double
        <Fld(4)> Public PcdPlan_3 As String
        <Fld(8)> Public PcdDateStart_3 As Date
        <Fld(8)> Public PcdDateEnd_3 As Date
        Public Sub New(ByVal init As Object)
            If init Is Nothing Then Return
            Dim b As PCDREC = CType(RecordCodec.Blank(GetType(PCDREC)), PCDREC)
            PcdVdCount = b.PcdVdCount
            PcdFreq_1 = b.PcdFreq_1
            PcdVdNo_1 = b.PcdVdNo_1
            PcdEmpeAmount_1 = b.PcdEmpeAmount_1
            PcdEmprAmount_1 = b.PcdEmprAmount_1
            PcdIdentNo_1 = b.PcdIdentNo_1
            PcdSubjectivity_1 = b.PcdSubjectivity_1
            PcdLimitAmount_1 = b.PcdLimitAmount_1
            PcdType_1 = b.PcdType_1
            PcdFlag_1 = b.PcdFlag_1
            PcdBalAmount_1 = b.PcdBalAmount_1
            PcdRule_1 = b.PcdRule_1
            PcdDecBal_1 = b.PcdDecBal_1
            PcdFlagRfu_1 = b.PcdFlagRfu_1
            PcdMinAmount_1 = b.PcdMinAmount_1
            PcdMaxAmount_1 = b.PcdMaxAmount_1
            PcdPlan_1 = b.PcdPlan_1
            PcdDateStart_1 = b.PcdDateStart_1
            PcdDateEnd_1 = b.PcdDateEnd_1
            PcdFreq_2 = b.PcdFreq_2
            PcdVdNo_2 = b.PcdVdNo_2
            PcdEmpeAmount_2 = b.PcdEmpeAmount_2
            PcdEmprAmount_2 = b.PcdEmprAmount_2
            PcdIdentNo_2 = b.PcdIdentNo_2
            PcdSubjectivity_2 = b.PcdSubjectivity_2
            PcdLimitAmount_2 = b.PcdLimitAmount_2
            PcdType_2 = b.PcdType_2
            PcdFlag_2 = b.PcdFlag_2
            PcdBalAmount_2 = b.PcdBalAmount_2
            PcdRule_2 = b.PcdRule_2
            PcdDecBal_2 = b.PcdDecBal_2
            PcdFlagRfu_2 = b.PcdFlagRfu_2
            PcdMinAmount_2 = b.PcdMinAmount_2
            PcdMaxAmount_2 = b.PcdMaxAmount_2
            PcdPlan_2 = b.PcdPlan_2
            PcdDateStart_2 = b.PcdDateStart_2
            PcdDateEnd_2 = b.PcdDateEnd_2
            PcdFreq_3 = b.PcdFreq_3
            PcdVdNo_3 = b.PcdVdNo_3
            PcdEmpeAmount_3 = b.PcdEmpeAmount_3
            PcdEmprAmount_3 = b.PcdEmprAmount_3
            PcdIdentNo_3 = b.PcdIdentNo_3
            PcdSubjectivity_3 = b.PcdSubjectivity_3
            PcdLimitAmount_3 = b.PcdLimitAmount_3
            PcdType_3 = b.PcdType_3
            PcdFlag_3 = b.PcdFlag_3
            PcdBalAmount_3 = b.PcdBalAmount_3
            PcdRule_3 = b.PcdRule_3
            PcdDecBal_3 = b.PcdDecBal_3
            PcdFlagRfu_3 = b.PcdFlagRfu_3
            PcdMinAmount_3 = b.PcdMinAmount_3
            PcdMaxAmount_3 = b.PcdMaxAmount_3
            PcdPlan_3 = b.PcdPlan_3
            PcdDateStart_3 = b.PcdDateStart_3
            PcdDateEnd_3 = b.PcdDateEnd_3
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(PCDREC))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As PCDREC
            Return CType(RecordCodec.Parse(GetType(PCDREC), s), PCDREC)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.FormatRecord(Me)
        End Function
    End Structure

    Public Structure PCFREC
        <Fld(2)> Public PcfSeqNo As Integer
        <Fld(2)> Public PcfPosSeqNo As Integer
        <Fld(6)> Public PcfJobCode As String
        <Fld(4)> Public PcfSched As String
        <Fld(4)> Public PcfRange As String
        <Fld(2)> Public PcfStep As Integer
        <Fld(8)> Public PcfDaysYear As Double
        <Fld(6)> Public PcfHoursDay As Double
        <Fld(6)> Public PcfMonthsYear As Double
        <Fld(8)> Public PcfFte As Double
        <Fld(4)> Public PcfWorkCalendar As Integer
        <Fld(4)> Public PcfWorkLocation As Integer
        <Fld(4)> Public PcfBuNo As String
        <Fld(4)> Public PcfClass As String
        <Fld(8)> Public PcfLinkage As String
        <Fld(8)> Public PcfDateStart As Date
        <Fld(8)> Public PcfDateEnd As Date
        <Fld(12)> Public PcfPayBase As Double
        <Fld(12)> Public PcfRetBase As Double
        <Fld(12)> Public PcfPayBonus As Double
        <Fld(12)> Public PcfRetBonus As Double
        <Fld(12)> Public PcfPayBonusAddtl As Double
        <Fld(12)> Public PcfRetBonusAddtl As Double
        <Fld(8)> Public PcfPayBonusPercent As Double
        <Fld(12)> Public PcfPayBonusPctAmt As Double
        <Fld(12)> Public PcfRetBonusPctAmt As Double
        Public Sub New(ByVal init As Object)
            If init Is Nothing Then Return
            Dim b As PCFREC = CType(RecordCodec.Blank(GetType(PCFREC)), PCFREC)
            PcfSeqNo = b.PcfSeqNo
            PcfPosSeqNo = b.PcfPosSeqNo
            PcfJobCode = b.PcfJobCode
            PcfSched = b.PcfSched
            PcfRange = b.PcfRange
            PcfStep = b.PcfStep
            PcfDaysYear = b.PcfDaysYear
            PcfHoursDay = b.PcfHoursDay
            PcfMonthsYear = b.PcfMonthsYear
            PcfFte = b.PcfFte
            PcfWorkCalendar = b.PcfWorkCalendar
            PcfWorkLocation = b.PcfWorkLocation
            PcfBuNo = b.PcfBuNo
            PcfClass = b.PcfClass
            PcfLinkage = b.PcfLinkage
            PcfDateStart = b.PcfDateStart
            PcfDateEnd = b.PcfDateEnd
            PcfPayBase = b.PcfPayBase
            PcfRetBase = b.PcfRetBase
            PcfPayBonus = b.PcfPayBonus
            PcfRetBonus = b.PcfRetBonus
            PcfPayBonusAddtl = b.PcfPayBonusAddtl
            PcfRetBonusAddtl = b.PcfRetBonusAddtl
            PcfPayBonusPercent = b.PcfPayBonusPercent
            PcfPayBonusPctAmt = b.PcfPayBonusPctAmt
            PcfRetBonusPctAmt = b.PcfRetBonusPctAmt
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(PCFREC))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As PCFREC
            Return CType(RecordCodec.Parse(GetType(PCFREC), s), PCFREC)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.FormatRecord(Me)
        End Function
    End Structure

    Public Structure M_STA_DEDUCTIONS
        <Fld(4, 10)> Public MsdStaDedCode() As String
        <Fld(4, 10)> Public MsdStaDedRefNo() As Integer
        Public Sub New(ByVal init As Object)
            If init Is Nothing Then Return
            Dim b As M_STA_DEDUCTIONS = CType(RecordCodec.Blank(GetType(M_STA_DEDUCTIONS)), M_STA_DEDUCTIONS)
            MsdStaDedCode = b.MsdStaDedCode
            MsdStaDedRefNo = b.MsdStaDedRefNo
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(M_STA_DEDUCTIONS))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As M_STA_DEDUCTIONS
            Return CType(RecordCodec.Parse(GetType(M_STA_DEDUCTIONS), s), M_STA_DEDUCTIONS)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.FormatRecord(Me)
        End Function
    End Structure

    Public Structure M_STA_DED_PROFLE
        <Fld(6)> Public MspCode As String
        <Fld(30)> Public MspName As String
        <Fld(4, 10)> Public MspStaDedCode() As String
        <Fld(1, 10)> Public MspOption() As String
        Public Sub New(ByVal init As Object)
            If init Is Nothing Then Return
            Dim b As M_STA_DED_PROFLE = CType(RecordCodec.Blank(GetType(M_STA_DED_PROFLE)), M_STA_DED_PROFLE)
            MspCode = b.MspCode
            MspName = b.MspName
            MspStaDedCode = b.MspStaDedCode
            MspOption = b.MspOption
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(M_STA_DED_PROFLE))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As M_STA_DED_PROFLE
            Return CType(RecordCodec.Parse(GetType(M_STA_DED_PROFLE), s), M_STA_DED_PROFLE)
        End Function
        Public Function AsString(ByVal dataType As String) As String
            Return RecordCodec.FormatRecord(Me)
        End Function
    End Structure

    Public Structure RET_EDITS
        <Fld(2)> Public Rs As String
        <Fld(2)> Public Ac As String
        <Fld(2)> Public Pc As String
        <Fld(2)> Public Cc As String
        <Fld(4, 5)> Public Sd() As String
        Public Sub New(ByVal init As Object)
            If init Is Nothing Then Return
            Dim b As RET_EDITS = CType(RecordCodec.Blank(GetType(RET_EDITS)), RET_EDITS)
            Rs = b.Rs
            Ac = b.Ac
            Pc = b.Pc
            Cc = b.Cc
            Sd = b.Sd
        End Sub
        Public Shared Function GetSize(ByVal dataType As String) As Integer
            Return RecordCodec.Size(GetType(RET_EDITS))
        End Function
        Public Function FromString(ByVal s As String, ByVal dataType As String) As RET_EDITS
            Return CType(RecordCodec.Parse(GetType(RET_EDITS), s), RET_EDITS)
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
        <Fld(30)> Public PpmName As String
        <Fld(2)> Public PpmRetSystem As Integer
        <Fld(59)> Public PpmRfu As String
        <Fld(1, 2)> Public PpmMStat() As String
        <Fld(2, 2)> Public PpmExem() As Integer
        <Fld(2, 2)> Public PpmExemA() As Integer
        <Fld(2, 2)> Public PpmTaxCc() As String
        <Fld(1, 2)> Public PpmExempt() As String
        <Fld(2, 2)> Public PpmSpecRule() As String
        <Fld(10, 2, 2)> Public PpmSpecAmt() As Double
        <Fld(10, 2, 2)> Public PpmAtaxAmt() As Double
        <Fld(2, 2)> Public PpmAtaxDs() As String
        <Fld(71)> Public PpmRfu2 As String
        Public Sub New(ByVal init As Object)
            If init Is Nothing Then Return
            Dim b As M_PAYROLL_MASTER = CType(RecordCodec.Blank(GetType(M_PAYROLL_MASTER)), M_PAYROLL_MASTER)
            PpmSsn = b.PpmSsn
            PpmName = b.PpmName
            PpmRetSystem = b.PpmRetSystem
            PpmRfu = b.PpmRfu
            PpmMStat = b.PpmMStat
            PpmExem = b.PpmExem
            PpmExemA = b.PpmExemA
            PpmTaxCc = b.PpmTaxCc
            PpmExempt = b.PpmExempt
            PpmSpecRule = b.PpmSpecRule
            PpmSpecAmt = b.PpmSpecAmt
            PpmAtaxAmt = b.PpmAtaxAmt
            PpmAtaxDs = b.PpmAtaxDs
            PpmRfu2 = b.PpmRfu2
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
