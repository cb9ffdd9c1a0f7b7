' Defines the fixed-width text records and parameter blocks that are passed to and from the server
' as plain strings, all nested in GlobalServerCalls. Setters store the raw text. Getters trim it
' and pass it through CoreRoutines.GetFixedLengthString with a set width and pad character, so
' every read returns the field in its on-the-wire form. AsString and ToString join those getters
' in a fixed order. FromString walks a 1-based offset with Mid to cut an incoming string back into
' fields. APDetailRecord and RD_RECORD read the shared _MySocketProxy.ServerDataType to choose the
' layout, so the same object can serialise differently depending on which server is connected.
Option Strict Off
Option Explicit On

Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.GLDSYS
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.FileFormats.FormatManagement

Partial Public NotInheritable Class GlobalServerCalls


#Region "APPARTvD (AP_DETAIL)"

    Partial Public NotInheritable Class APDetailRecord

        ''' <summary>
        ''' Starts with a D_AP_DETAIL built from Nothing, so Value is never Nothing on a fresh
        ''' instance and Parse can call FromString on it at once.
        ''' </summary>
        Public Sub New()
            Me.Value = New D_AP_DETAIL(Nothing)
        End Sub

        ''' <summary>
        ''' Returns Nothing instead of throwing when the text cannot be read, so every caller must
        ''' check for Nothing before using the result.
        ''' </summary>
        Public Shared Function Parse(theString As String) As APDetailRecord
            Dim rec As New APDetailRecord
            Try
                ' FromString returns a new D_AP_DETAIL, and that result replaces the placeholder
                ' made in the constructor. The layout used depends on the current server data
                ' type, so the same string can parse differently on another connection.
                rec.Value = rec.Value.FromString(theString, _MySocketProxy.ServerDataType)
            Catch ex As Exception
                Return Nothing
            End Try
            Return rec
        End Function

        Property Value As D_AP_DETAIL
            Get
                Return Me._value
            End Get
            Set(value As D_AP_DETAIL)
                Me._value = value
            End Set
        End Property

    End Class

#End Region


    ''' <summary>
    ''' Holds the outcome of an account-class check. The private parameterless constructor forces
    ''' callers to supply both the message and the success flag.
    ''' </summary>
    Public Class AdditionalAcctClassValidationInfo
        Private _errorMessage As String = Nothing
        Private _success As Boolean = False

        Private Sub New()

        End Sub

        Public Sub New(errMsg As String, ok As Boolean)
            _errorMessage = errMsg
            _success = ok
        End Sub

        Property ErrorMessage As String
            Get
                Return Me._errorMessage
            End Get
            Set(value As String)
                Me._errorMessage = value
            End Set
        End Property

        Property Success As Boolean
            Get
                Return Me._success
            End Get
            Set(value As Boolean)
                Me._success = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Builds the 57-character request for an account-class validation call. All fields are fixed
    ''' when the object is constructed and can only be read afterwards.
    ''' </summary>
    Public Class AdditionalAcctClassValidationRequestBuffer

        ''' <summary>
        ''' Each member maps to a one-character flag in the constructor: CheckAll gives a space,
        ''' CheckUsersec gives "A" and CheckCoRecord gives "B".
        ''' </summary>
        Public Enum CheckFlagEnum
            CheckAll = 0
            CheckUsersec = 1
            CheckCoRecord = 2
        End Enum

        Dim _district As String
        Dim _year As String
        Dim _APRecordType As String
        Dim _UnformattedAcctClassNumber As String
        Dim _CheckFlag As String
        ''' <summary>
        ''' Equals the widths written by ToString: 2 + 2 + 2 + 50 + 1.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = 57

        Private Sub New()

        End Sub



        Public Sub New(dist As String, ipYear As String, _recordType As String, unformattedAcctNo As String, check As CheckFlagEnum)
            _district = dist
            _year = ipYear
            _APRecordType = _recordType
            _UnformattedAcctClassNumber = unformattedAcctNo
            ' Any value outside the three members matches no case and leaves _CheckFlag as
            ' Nothing.
            Select Case check
                Case CheckFlagEnum.CheckAll : _CheckFlag = Space(1)
                Case CheckFlagEnum.CheckCoRecord : _CheckFlag = "B"
                Case CheckFlagEnum.CheckUsersec : _CheckFlag = "A"
            End Select

        End Sub

        ''' <summary>
        ''' District and Year use "0" as the pad character, while the record type and account class
        ''' use spaces, each with its own width. The capacity is preset to SIZE, which is the length
        ''' of the finished string.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(SIZE)
            With sb
                .Append(CoreRoutines.GetFixedLengthString(District, 2, "0", False))
                .Append(CoreRoutines.GetFixedLengthString(Year, 2, "0", False))
                .Append(CoreRoutines.GetFixedLengthString(APRecordType, 2, " ", True))
                .Append(CoreRoutines.GetFixedLengthString(UnformattedAcctClassNumber, 50, " ", True))
                ' The last character is taken from APRecordType rather than from CheckFlag. "EP"
                ' writes "A" and every other type writes a space.
                If APRecordType = "EP" Then .Append("A") Else .Append(" ")
            End With
            Return sb.ToString()
        End Function

        ReadOnly Property APRecordType As String
            Get
                Return _APRecordType
            End Get
        End Property

        ReadOnly Property District As String
            Get
                Return _district
            End Get
        End Property

        ReadOnly Property UnformattedAcctClassNumber As String
            Get
                Return _UnformattedAcctClassNumber
            End Get
        End Property

        ReadOnly Property Year As String
            Get
                Return _year
            End Get
        End Property

        ReadOnly Property CheckFlag As String
            Get
                Return _CheckFlag
            End Get
        End Property


    End Class


    ''' <summary>
    ''' Parameter block for a pay-account validation request. Each field has its own width constant,
    ''' and AsString joins them into one fixed-width string.
    ''' </summary>
    Public Class ValidatePayAccountParms

        Private Const _C_ACCTCLASS_LEN As Integer = 50
        Private Const _C_RATE_LEN As Integer = 11
        Private Const _C_RATETYPE_LEN As Integer = 1
        Private Const _C_UNITS_LEN As Integer = 6
        Private Const _C_PAYTYPE_LEN As Integer = 4
        Private Const _C_STADED_LEN As Integer = 6
        Private Const _C_PAYSCHED_LEN As Integer = 6

        Private Const _C_RETBASE_LEN As Integer = 13
        Private Const _C_AC_LEN As Integer = 2
        Private Const _C_PC_LEN As Integer = 2
        Private Const _C_CC_LEN As Integer = 2
        Private Const _C_RPTMO_LEN As Integer = 2
        Private Const _C_RPTYR_LEN As Integer = 2
        Private Const _C_SSN_LEN As Integer = 9
        Private Const _C_CREATERETFLAG_LEN As Integer = 1

        Private _AcctClass As String = ""
        Private _Rate As String = ""
        Private _RateType As String = ""
        Private _Units As String = ""
        Private _PayType As String = ""
        Private _StaDed As String = ""
        Private _PaySched As String = ""

        Private _RetBase As String = ""
        Private _AC As String = ""
        Private _PC As String = ""
        Private _CC As String = ""
        Private _RptMo As String = ""
        Private _RptYr As String = ""
        Private _SSN As String = ""
        Private _CreateRetFlag As String = ""
        ''' <summary>
        ''' 117 is the sum of all fifteen width constants (50 + 11 + 1 + 6 + 4 + 6 + 6 + 13 + 2 + 2
        ''' + 2 + 2 + 2 + 9 + 1). AsString uses it only as the StringBuilder capacity.
        ''' </summary>
        Private _Length As Integer = 117

        Property Length() As Integer
            Get
                Return Me._Length
            End Get
            Set(ByVal value As Integer)
                Me._Length = value
            End Set
        End Property

        ''' <summary>
        ''' Text fields in this class pass True with a space pad, while numeric fields such as Rate,
        ''' Units and RetBase pass False. Formatting happens on every read, so the stored value
        ''' stays as the caller set it.
        ''' </summary>
        Property AcctClass() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(Me._AcctClass), Me._C_ACCTCLASS_LEN, " ", True)
            End Get
            Set(ByVal value As String)
                Me._AcctClass = value
            End Set
        End Property

        Property Rate() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(Me._Rate), Me._C_RATE_LEN, " ", False)
            End Get
            Set(ByVal value As String)
                Me._Rate = value
            End Set
        End Property

        Property RateType() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(Me._RateType), Me._C_RATETYPE_LEN, " ", True)
            End Get
            Set(ByVal value As String)
                Me._RateType = value
            End Set
        End Property

        Property Units() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(Me._Units), Me._C_UNITS_LEN, " ", False)
            End Get
            Set(ByVal value As String)
                Me._Units = value
            End Set
        End Property

        Property PayType() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(Me._PayType), Me._C_PAYTYPE_LEN, " ", True)
            End Get
            Set(ByVal value As String)
                Me._PayType = value
            End Set
        End Property

        Property StaDed() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(Me._StaDed), Me._C_STADED_LEN, " ", True)
            End Get
            Set(ByVal value As String)
                Me._StaDed = value
            End Set
        End Property

        Property PaySched() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(Me._PaySched), Me._C_PAYSCHED_LEN, " ", True)
            End Get
            Set(ByVal value As String)
                Me._PaySched = value
            End Set
        End Property


        Property RetBase() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(Me._RetBase), Me._C_RETBASE_LEN, " ", False)
            End Get
            Set(ByVal value As String)
                Me._RetBase = value
            End Set
        End Property

        Property AC() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(Me._AC), Me._C_AC_LEN, " ", True)
            End Get
            Set(ByVal value As String)
                Me._AC = value
            End Set
        End Property

        Property PC() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(Me._PC), Me._C_PC_LEN, " ", True)
            End Get
            Set(ByVal value As String)
                Me._PC = value
            End Set
        End Property

        Property CC() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(Me._CC), Me._C_CC_LEN, " ", True)
            End Get
            Set(ByVal value As String)
                Me._CC = value
            End Set
        End Property

        Property RptMo() As String
            Get
                ' IsNumeric is tested on the untrimmed stored value. Empty or non-numeric input,
                ' such as "" or "AB", yields two spaces instead of a padded value.
                If IsNumeric(Me._RptMo) Then
                    Return CoreRoutines.GetFixedLengthString(Trim(Me._RptMo), Me._C_RPTMO_LEN, "0", False)
                Else
                    Return Space(Me._C_RPTMO_LEN)
                End If
            End Get
            Set(ByVal value As String)
                Me._RptMo = value
            End Set
        End Property

        Property RptYr() As String
            Get
                ' Same rule as RptMo: a non-numeric year is sent as two spaces.
                If IsNumeric(Me._RptYr) Then
                    Return CoreRoutines.GetFixedLengthString(Trim(Me._RptYr), Me._C_RPTYR_LEN, "0", False)
                Else
                    Return Space(Me._C_RPTYR_LEN)
                End If
            End Get
            Set(ByVal value As String)
                Me._RptYr = value
            End Set
        End Property

        Property SSN() As String
            Get
                ' A non-numeric SSN, including an empty one, is sent as nine spaces. A numeric one
                ' is space-padded rather than zero-padded.
                If IsNumeric(Me._SSN) Then
                    Return CoreRoutines.GetFixedLengthString(Trim(Me._SSN), Me._C_SSN_LEN, " ", True)
                Else
                    Return Space(Me._C_SSN_LEN)
                End If
            End Get
            Set(ByVal value As String)
                Me._SSN = value
            End Set
        End Property

        Property CreateRetFlag() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(Me._CreateRetFlag), Me._C_CREATERETFLAG_LEN, " ", True)
            End Get
            Set(ByVal value As String)
                Me._CreateRetFlag = value
            End Set
        End Property


        ''' <summary>
        ''' Field order here is the wire order and must match what the server expects. Changing the
        ''' order or any width shifts every later field.
        ''' </summary>
        Public Function AsString() As String
            Dim sb As New System.Text.StringBuilder(Me.Length)
            With sb
                .Append(Me.AcctClass)
                .Append(Me.Rate)
                .Append(Me.RateType)
                .Append(Me.Units)
                .Append(Me.PayType)
                .Append(Me.StaDed)
                .Append(Me.PaySched)
                .Append(Me.RetBase)
                .Append(Me.AC)
                .Append(Me.PC)
                .Append(Me.CC)
                ' Year is written before month, which is the reverse of the order the properties
                ' are declared in.
                .Append(Me.RptYr)
                .Append(Me.RptMo)
                .Append(Me.SSN)
                .Append(Me.CreateRetFlag)
            End With
            Return sb.ToString

        End Function


    End Class


    ''' <summary>
    ''' Result of a pay-account validation. The message defaults to an empty string when only the
    ''' flag is given.
    ''' </summary>
    Public Class ValidatePayAccount

        Private _IsValid As Boolean
        Private _ErrorMessage As String = ""

        Sub New(valid As Boolean, Optional ByVal msg As String = "")
            Me.IsValid = valid
            Me.ErrorMessage = msg
        End Sub

        Property IsValid() As Boolean
            Get
                Return Me._IsValid
            End Get
            Set(ByVal value As Boolean)
                Me._IsValid = value
            End Set
        End Property

        Property ErrorMessage() As String
            Get
                Return Me._ErrorMessage
            End Get
            Set(ByVal value As String)
                Me._ErrorMessage = value
            End Set
        End Property


    End Class

  
    ''' <summary>
    ''' One pay schedule entry read from a 48-character string: 2 + 6 + 30 + 10.
    ''' </summary>
    Public Class PayScheduleCode
        Private Const _C_FY_LEN As Integer = 2
        Private Const _C_CODE_LEN As Integer = 6
        Private Const _C_NAME_LEN = 30
        Private Const _C_RFU_LEN As Integer = 10


        Private _FY As String = ""
        Private _Code As String = ""
        Private _Name As String = ""
        Private _rfu As String = ""
        ''' <summary>
        ''' Length is settable, and FromString compares the input against it. Changing it without
        ''' changing the field widths makes FromString reject every well-formed record.
        ''' </summary>
        Private _Length As Integer = 48

        Property Length() As Integer
            Get
                Return Me._Length
            End Get
            Set(ByVal value As Integer)
                Me._Length = value
            End Set
        End Property

        Property FY() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(Me._FY), _C_FY_LEN, " ", True)
            End Get
            Set(ByVal value As String)
                Me._FY = value
            End Set
        End Property

        Property Code() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(Me._Code), _C_CODE_LEN, " ", True)
            End Get
            Set(ByVal value As String)
                Me._Code = value
            End Set
        End Property

        Property Name() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(Me._Name), _C_NAME_LEN, " ", True)
            End Get
            Set(ByVal value As String)
                Me._Name = value
            End Set
        End Property

        Property rfu() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(Me._rfu), _C_RFU_LEN, " ", True)
            End Get
            Set(ByVal value As String)
                Me._rfu = value
            End Set
        End Property

        ''' <summary>
        ''' Fills this instance in place and returns Me, so the call can be chained after New.
        ''' Nothing is treated as an all-blank record.
        ''' </summary>
        Function FromString(ByVal s As String) As PayScheduleCode
            If s Is Nothing Then
                s = Space(Me.Length)
            End If
            ' Only an exact length is accepted. For example, a 47- or 49-character string returns
            ' Nothing and leaves the fields unchanged.
            If s.Length <> Me.Length Then
                Return Nothing
            End If
            Dim nextCh As Integer = 1
            FY = Mid(s, nextCh, _C_FY_LEN)
            nextCh += _C_FY_LEN
            Code = Mid(s, nextCh, _C_CODE_LEN)
            nextCh += _C_CODE_LEN
            Name = Mid(s, nextCh, _C_NAME_LEN)
            nextCh += _C_NAME_LEN
            rfu = Mid(s, nextCh, _C_RFU_LEN)
            nextCh += _C_RFU_LEN
            Return Me
        End Function

    End Class


    ''' <summary>
    ''' Voluntary deduction entry parsed from a 42-character string: 4-character code, 30-character
    ''' name, 8-character abbreviation.
    ''' </summary>
    Public Class VolDed
        Private Const _C_CODE_LEN As Integer = 4
        Private Const _C_NAME_LEN = 30
        Private Const _C_ABBR_LEN = 8

        Private _Code As String = ""
        Private _Name As String = ""
        Private _Abbr As String = ""
        Private _Length As Integer = 42

        Property Length() As Integer
            Get
                Return Me._Length
            End Get
            Set(ByVal value As Integer)
                Me._Length = value
            End Set
        End Property

        Property Code() As String
            Get
                ' Code is the only field here read with a "0" pad and False, unlike the
                ' space-padded text fields.
                Return CoreRoutines.GetFixedLengthString(Trim(Me._Code), _C_CODE_LEN, "0", False)
            End Get
            Set(ByVal value As String)
                Me._Code = value
            End Set
        End Property

        Property Name() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(Me._Name), _C_NAME_LEN, " ", True)
            End Get
            Set(ByVal value As String)
                Me._Name = value
            End Set
        End Property

        Property Abbr() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(Me._Abbr), _C_ABBR_LEN, " ", True)
            End Get
            Set(ByVal value As String)
                Me._Abbr = value
            End Set
        End Property


        ''' <summary>
        ''' Works like PayScheduleCode.FromString: Nothing becomes blanks, any length other than
        ''' Length returns Nothing, and on success the fields are set on Me.
        ''' </summary>
        Function FromString(ByVal s As String) As VolDed
            If s Is Nothing Then
                s = Space(Me.Length)
            End If
            If s.Length <> Me.Length Then
                Return Nothing
            End If
            Dim nextCh As Integer = 1
            Code = Mid(s, nextCh, _C_CODE_LEN)
            nextCh += _C_CODE_LEN
            Name = Mid(s, nextCh, _C_NAME_LEN)
            nextCh += _C_NAME_LEN
            Abbr = Mid(s, nextCh, _C_ABBR_LEN)
            nextCh += _C_ABBR_LEN
            Return Me
        End Function

    End Class



    ''' <summary>
    ''' Search key for RD records. Its parts add up to 17 characters: 8 for the control date, 8 for
    ''' the number and 1 for the flag.
    ''' </summary>
    Public Class RD_RECORDSearchParms
        Public Const LENGTH As Integer = 17
        Private Const _C_CONTROLDATE_LEN As Integer = 8
        Private Const _C_WRNO_LEN As Integer = 8
        Private Const _C_ACTIONFLAG_LEN As Integer = 1


        Private _ControlDate As String = ""
        Private _WrNo As String = ""
        Private _ActionFlag As String = ""

        Public Sub New()

        End Sub

        Property ControlDate() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(Me._ControlDate), _C_CONTROLDATE_LEN, " ", True)
            End Get
            Set(ByVal value As String)
                Me._ControlDate = value
            End Set
        End Property

        Property WrNo() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(Me._WrNo), _C_WRNO_LEN, "0", False)
            End Get
            Set(ByVal value As String)
                Me._WrNo = value
            End Set
        End Property

        Property ActionFlag() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(Me._ActionFlag), _C_ACTIONFLAG_LEN, " ", True)
            End Get
            Set(ByVal value As String)
                Me._ActionFlag = value
            End Set
        End Property

        ''' <summary>
        ''' WrNo is sent zero-padded and the other two fields space-padded, in the order date,
        ''' number, flag.
        ''' </summary>
        Function AsString() As String
            Dim sb As New System.Text.StringBuilder
            With sb
                .Append(Me.ControlDate)
                .Append(Me.WrNo)
                .Append(Me.ActionFlag)
            End With
            Return sb.ToString
        End Function


    End Class


    ''' <summary>
    ''' One RD record with two wire layouts chosen by ServerDataType. The default layout is 28
    ''' characters, with dates and amount converted by QSSHPNET helpers. The "QDBI" layout is 42
    ''' characters of readable text.
    ''' </summary>
    Public Class RD_RECORD
        Public Const LENGTH As Integer = 28
        Private Const _C_RD_DATE_LEN As Integer = 4
        Private Const _C_RD_WRNO_LEN As Integer = 8
        Private Const _C_RD_AMOUNT_LEN As Integer = 6
        Private Const _C_RD_DATEPAID_LEN As Integer = 4
        Private Const _C_RD_ACCTNO_LEN As Integer = 6

        ' Added for QDBI
        Public Const LENGTHQDBI As Integer = 42
        ''' <summary>
        ''' The QDBI widths add up to 42: an 8-character date, 8-character number, 12-character
        ''' signed amount, 8-character paid date and 6-character account.
        ''' </summary>
        Private Const _C_RD_DATE_LENQDBI As Integer = 8
        Private Const _C_RD_WRNO_LENQDBI As Integer = 8
        Private Const _C_RD_AMOUNT_LENQDBI As Integer = 12
        Private Const _C_RD_DATEPAID_LENQDBI As Integer = 8
        Private Const _C_RD_ACCTNO_LENQDBI As Integer = 6

        ''' <summary>
        ''' Dates and amount are kept as typed values rather than strings, and they are converted
        ''' only inside FromString and AsString.
        ''' </summary>
        Private _Rd_Date As Date
        Private _Rd_WrNo As String = ""
        Private _Rd_Amount As Double
        Private _Rd_DatePaid As Date
        Private _Rd_AcctNo As String = ""

        Public Sub New()

        End Sub

        Property Rd_Date() As Date
            Get
                Return Me._Rd_Date
            End Get
            Set(ByVal value As Date)
                Me._Rd_Date = value
            End Set
        End Property

        Property Rd_WrNo() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(Me._Rd_WrNo), _C_RD_WRNO_LEN, "0", False)
            End Get
            Set(ByVal value As String)
                Me._Rd_WrNo = value
            End Set
        End Property

        Property Rd_Amount() As Double
            Get
                Return Me._Rd_Amount
            End Get
            Set(ByVal value As Double)
                Me._Rd_Amount = value
            End Set
        End Property

        Property Rd_DatePaid() As Date
            Get
                Return Me._Rd_DatePaid
            End Get
            Set(ByVal value As Date)
                Me._Rd_DatePaid = value
            End Set
        End Property

        Property Rd_AcctNo() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(Me._Rd_AcctNo), _C_RD_ACCTNO_LEN, " ", True)
            End Get
            Set(ByVal value As String)
                Me._Rd_AcctNo = value
            End Set
        End Property

        ''' <summary>
        ''' Both branches treat Nothing as a blank record and right-pad short input with spaces, so
        ''' Mid never runs past the end. Any text beyond the layout length is ignored.
        ''' </summary>
        Function FromString(ByVal s As String) As RD_RECORD
            If _MySocketProxy.ServerDataType = "QDBI" Then
                ' Added for QDBI
                Dim nextCh As Integer

                If s Is Nothing Then
                    s = Space(Me.LENGTHQDBI)
                End If

                If s.Length < Me.LENGTHQDBI Then
                    s = s.PadRight(Me.LENGTHQDBI)
                End If

                nextCh = 1
                Dim mystr = Mid(s, nextCh, _C_RD_DATE_LENQDBI)
                ' The eight characters are passed to getDateFromCCYYMMDDString, which turns them
                ' into the Date.
                Rd_Date = getDateFromCCYYMMDDString(mystr)
                nextCh += _C_RD_DATE_LENQDBI
                Rd_WrNo = Mid(s, nextCh, _C_RD_WRNO_LENQDBI)
                nextCh += _C_RD_WRNO_LENQDBI

                Dim decTemp As Decimal
                ' The return value of TryParse is ignored, so a blank or unparsable amount leaves
                ' decTemp at zero. A leading "+" or "-" is accepted.
                Decimal.TryParse(Mid(s, nextCh, _C_RD_AMOUNT_LENQDBI), decTemp)

                ' The text holds whole cents. For example, "-00000001234" parses to -1234 and is
                ' stored as -12.34.
                Rd_Amount = decTemp / 100

                nextCh += Me._C_RD_AMOUNT_LENQDBI

                mystr = Mid(s, nextCh, _C_RD_DATEPAID_LENQDBI)
                Rd_DatePaid = getDateFromCCYYMMDDString(mystr)
                nextCh += _C_RD_DATEPAID_LENQDBI
                Rd_AcctNo = Mid(s, nextCh, _C_RD_ACCTNO_LENQDBI)
                nextCh += _C_RD_ACCTNO_LENQDBI
            Else
                Dim nextCh As Integer

                If s Is Nothing Then
                    s = Space(Me.LENGTH)
                End If

                ' The 28-character layout is read at the same 1-based offsets: 1, 5, 13, 19 and
                ' 23.
                If s.Length < Me.LENGTH Then
                    s = s.PadRight(Me.LENGTH)
                End If

                nextCh = 1
                Dim str1 = Mid(s, nextCh, _C_RD_DATE_LEN)
                ' The first four characters are converted by QSSHPNET.COMPToVBDate rather than
                ' read as text.
                Rd_Date = QSSHPNET.COMPToVBDate(str1)
                nextCh += _C_RD_DATE_LEN
                Rd_WrNo = Mid(s, nextCh, _C_RD_WRNO_LEN)
                nextCh += _C_RD_WRNO_LEN
                Dim str2 = Mid(s, nextCh, _C_RD_AMOUNT_LEN)
                ' The six amount characters are decoded by QSSHPNET.COMP3ToVar with the arguments
                ' 9 and 2.
                Rd_Amount = QSSHPNET.COMP3ToVar(str2, 9, 2)
                nextCh += _C_RD_AMOUNT_LEN
                Dim str3 = Mid(s, nextCh, _C_RD_DATEPAID_LEN)
                Rd_DatePaid = QSSHPNET.COMPToVBDate(str3)
                nextCh += _C_RD_DATEPAID_LEN
                Rd_AcctNo = Mid(s, nextCh, _C_RD_ACCTNO_LEN)
                nextCh += _C_RD_ACCTNO_LEN
            End If

            Return Me
        End Function

        ''' <summary>
        ''' Writes the same layout that FromString reads for the current ServerDataType. Both
        ''' branches swallow exceptions, and the method then returns an empty string.
        ''' </summary>
        Function AsString() As String
            Dim s = ""
            If _MySocketProxy.ServerDataType = "QDBI" Then
                ' Amount is a real value but must be converted to a string
                Try
                    Dim sbStr As New System.Text.StringBuilder(Me.LENGTHQDBI)
                    Dim rdDateCCYYMMDD = getCCYYMMDDStringFromDate(Rd_Date)
                    Dim rdDatePaidCCYYMMDD = getCCYYMMDDStringFromDate(Rd_DatePaid)

                    ' The amount is turned into cents through Decimal. CLng rounds halves to even,
                    ' so 0.125 becomes 12. Right keeps only the low 11 digits, so for -12.34 the
                    ' result is "00000001234".
                    Dim rdAmtStr As String = Right("00000000000" & Math.Abs(CLng(CDec(Rd_Amount) * 100)), 11)


                    ' A sign is always prepended, which makes the amount exactly 12 characters,
                    ' matching _C_RD_AMOUNT_LENQDBI. Zero gets "+".
                    If Rd_Amount < 0 Then
                        rdAmtStr = "-" & rdAmtStr
                    Else
                        rdAmtStr = "+" & rdAmtStr
                    End If

                    sbStr.Append(rdDateCCYYMMDD)
                    sbStr.Append(Me.Rd_WrNo)
                    sbStr.Append(rdAmtStr)
                    sbStr.Append(rdDatePaidCCYYMMDD)
                    sbStr.Append(Me.Rd_AcctNo)

                    s = sbStr.ToString
                Catch ex As Exception

                End Try
            Else
                ' The default layout is built from the QSSHPNET converters for the dates and the
                ' amount. The number and account go in as the fixed-width strings their getters
                ' return.
                Try
                    Dim sb As New System.Text.StringBuilder(Me.LENGTH)
                    Dim str1 = New String(QSSHPNET.VBDateToCOMP(Rd_Date))
                    Dim str2 = QSSHPNET.VarToCOMP3(Me.Rd_Amount, 9, 2)
                    With sb
                        .Append(str1)
                        .Append(Me.Rd_WrNo)
                        .Append(str2)
                        Dim str3 = New String(QSSHPNET.VBDateToCOMP(Me.Rd_DatePaid))
                        .Append(str3)
                        .Append(Me.Rd_AcctNo)
                        s = .ToString
                    End With
                Catch ex As Exception

                End Try

            End If
            Return s
        End Function


    End Class

    ''' <summary>
    ''' Update request made of a one-character action flag followed by the serialised RD record.
    ''' </summary>
    Public Class RD_RECORD_UpdateParms
        ''' <summary>
        ''' 29 is 1 plus the 28-character default RD layout. Under QDBI the record part is 42
        ''' characters.
        ''' </summary>
        Public Const LENGTH As Integer = 29
        Private Const _C_ACTIONFLAG_LEN As Integer = 1

        Private _RDREC_LEN As Integer = 28
        Private _ActionFlag As String = ""
        Private _RDRec As RD_RECORD

        Public Sub New()


        End Sub

        Property ActionFlag() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(Me._ActionFlag), _C_ACTIONFLAG_LEN, " ", True)
            End Get
            Set(ByVal value As String)
                Me._ActionFlag = value
            End Set
        End Property

        Property RDRec() As RD_RECORD
            Get
                Return Me._RDRec
            End Get
            Set(ByVal value As RD_RECORD)
                Me._RDRec = value
            End Set
        End Property

        ''' <summary>
        ''' RDRec must be set before this is called, because a Nothing record throws when its
        ''' AsString is reached.
        ''' </summary>
        Function AsString() As String
            Dim sb As New System.Text.StringBuilder
            With sb
                .Append(Me.ActionFlag)
                .Append(Me.RDRec.AsString)
            End With
            Return sb.ToString()
        End Function

    End Class


    ''' <summary>
    ''' Account entry of 38 characters: a 6-character zero-padded number, a 30-character name and a
    ''' 2-character type.
    ''' </summary>
    Public Class M_ACCOUNT

        Public Const LENGTH As Integer = 38
        Private Const _C_RA_ACCTNO_LEN As Integer = 6
        Private Const _C_RA_NAME_LEN As Integer = 30
        Private Const _C_RA_ACCTTYPE_LEN As Integer = 2

        Private _Ra_AcctNo As String = ""
        Private _Ra_Name As String = ""
        Private _Ra_AcctType As String = ""

        Public Sub New()

        End Sub

        Property Ra_AcctNo() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(Me._Ra_AcctNo), _C_RA_ACCTNO_LEN, "0", False)
            End Get
            Set(ByVal value As String)
                Me._Ra_AcctNo = value
            End Set
        End Property

        Property Ra_Name() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(Me._Ra_Name), _C_RA_NAME_LEN, " ", True)
            End Get
            Set(ByVal value As String)
                Me._Ra_Name = value
            End Set
        End Property

        Property Ra_AcctType() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(Me._Ra_AcctType), _C_RA_ACCTTYPE_LEN, " ", True)
            End Get
            Set(ByVal value As String)
                Me._Ra_AcctType = value
            End Set
        End Property

        ''' <summary>
        ''' Unlike PayScheduleCode and VolDed, short input is padded rather than rejected, and
        ''' Nothing becomes all spaces. The fields are set on Me, which is returned.
        ''' </summary>
        Function FromString(ByVal s As String) As M_ACCOUNT
            Dim nextCh As Integer = 1
            If s Is Nothing Then
                s = Space(Me.LENGTH)
            End If

            If s.Length < Me.LENGTH Then
                s = s.PadRight(Me.LENGTH)
            End If

            Ra_AcctNo = Mid(s, nextCh, _C_RA_ACCTNO_LEN)
            nextCh += _C_RA_ACCTNO_LEN
            Ra_Name = Mid(s, nextCh, _C_RA_NAME_LEN)
            nextCh += _C_RA_NAME_LEN
            Ra_AcctType = Mid(s, nextCh, _C_RA_ACCTTYPE_LEN)
            nextCh += _C_RA_ACCTTYPE_LEN
            Return Me
        End Function

        ''' <summary>
        ''' Produces the same 38-character layout that FromString reads, so a record read and then
        ''' written keeps its field positions.
        ''' </summary>
        Function AsString() As String
            Dim sb As New System.Text.StringBuilder
            With sb
                .Append(Me.Ra_AcctNo)
                .Append(Me.Ra_Name)
                .Append(Me.Ra_AcctType)
            End With
            Return sb.ToString()
        End Function

    End Class


End Class
