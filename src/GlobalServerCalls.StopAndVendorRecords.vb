' Maps fixed-width text records to typed properties and back, for warrant stop and resume requests
' and results and for vendor, vendor hold-message, vendor additional-address and CSSF option
' lookups. Request classes build their outgoing buffer in AsString or ToString by joining their
' properties in a set order, and each piece is formatted to a set width. Response classes slice an
' incoming string at fixed offsets in FromString or Parse. In the WRSTOP classes, setters store
' the raw text and getters trim and refit it on every read. VendorRecord, CSSFOptionRecord and
' APDetailRecord defer their layout and size to the data type reported by
' EntryPoint._MySocketProxy.ServerDataType.
Option Strict Off
Option Explicit On

Imports TELTANORSystem
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.GLDSYS
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines

Partial Public NotInheritable Class GlobalServerCalls


    Partial Public Class WRSTOPS

#Region " Data "

        ''' <summary>
        ''' The setters in this class store the raw text, and each getter trims it and refits it to
        ''' the field width on every read. A value is normalised when it is read, not when it is
        ''' assigned.
        ''' </summary>
        Public Property RFU() As String
            Get
                Return TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_RFU), _C_RFU_LEN)
            End Get
            Set(ByVal Value As String)
                _RFU = Value
            End Set
        End Property


        Public Property Name() As String
            Get
                ' vbNullChar is removed before trimming because Trim only strips spaces. A name
                ' slot padded with NUL characters would otherwise not come out blank.
                Return TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(Replace(_Name, vbNullChar, "")), 30)
            End Get
            Set(ByVal Value As String)
                _Name = Value
            End Set
        End Property

        Public Property ID() As String
            Get
                Return TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_ID), 9)
            End Get
            Set(ByVal Value As String)
                _ID = Value
            End Set
        End Property

        Public Property DistrictNumber() As String
            Get
                ' Numeric slots such as this one are refitted with '0' as the fill character, so a
                ' short district number keeps its three-character width.
                Return TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_DistrictNumber), 3, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _DistrictNumber = Value
            End Set
        End Property

        Public Property DistrictName() As String
            Get
                Return TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_DistrictName), 30)
            End Get
            Set(ByVal Value As String)
                _DistrictName = Value
            End Set
        End Property

        Public Property WarrantAmount() As String
            Get
                ' The amount is kept as text and is refitted with '0' fill to
                ' _C_WARRANTAMOUNT_LEN. Nothing here converts it to a number.
                Return TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_WarrantAmount), _C_WARRANTAMOUNT_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _WarrantAmount = Value
            End Set
        End Property

        Public Property DatePaid() As String
            Get
                Return TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_DatePaid), _C_DATEPAID_LEN)
            End Get
            Set(ByVal Value As String)
                _DatePaid = Value
            End Set
        End Property

        Public Property WarrantStatusText() As String
            Get
                Return TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_WarrantStatusText), _C_WARRANTSTATUSTEXT_LEN)
            End Get
            Set(ByVal Value As String)
                _WarrantStatusText = Value
            End Set
        End Property

#End Region

        ''' <summary>
        ''' Fills this instance from one record string and returns Me, so a call can be chained
        ''' after construction. Fields are read in layout order with 1-based Mid, and pos advances
        ''' by each field's width. Reordering or resizing any step shifts every field after it.
        ''' </summary>
        Public Function FromString(ByVal s As String) As WRSTOPS
            ' A Nothing input becomes an all-space record, so each field parses as blank instead
            ' of failing.
            If s Is Nothing Then
                s = Space(LENGTH)
            End If
            ' Short input is padded with spaces up to LENGTH so the Mid calls have text to read.
            ' Longer input is left as it is, because PadRight never shortens a string, so
            ' characters past the last field are ignored.
            If s.Length <> LENGTH Then
                s = s.PadRight(LENGTH)
            End If

            Dim pos As Integer = 1
            Flag = Mid(s, pos, 1)
            pos += 1
            CancelDateFlag = Mid(s, pos, 1)
            pos += 1
            RFU = Mid(s, pos, _C_RFU_LEN)
            pos += _C_RFU_LEN
            WarrantNumber = Mid(s, pos, 8)
            pos += 8
            Name = Mid(s, pos, 30)
            pos += 30
            ID = Mid(s, pos, 9)
            pos += 9
            DistrictNumber = Mid(s, pos, 3)
            pos += 3
            DistrictName = Mid(s, pos, 30)
            pos += 30
            WarrantAmount = Mid(s, pos, _C_WARRANTAMOUNT_LEN)
            pos += _C_WARRANTAMOUNT_LEN
            DatePaid = Mid(s, pos, _C_DATEPAID_LEN)
            pos += _C_DATEPAID_LEN
            WarrantStatusText = Mid(s, pos, _C_WARRANTSTATUSTEXT_LEN)
            pos += _C_WARRANTSTATUSTEXT_LEN
            WarrantFY = Mid(s, pos, 4)
            pos += 4
            Return Me
        End Function
    End Class

#Region "Parms record for Warrant Stop Update"
    ''' <summary>
    ''' Builds the outgoing parameter buffer for a stop update. Properties are set first, and then
    ''' AsString joins them into one fixed-width string.
    ''' </summary>
    Public Class WRSTOPSUpdateParms
        ''' <summary>
        ''' The width constants add up to this length: 3 + 4 + 8 + 8 + 1 = 24.
        ''' </summary>
        Public Const LENGTH As Integer = 24

        Private Const _C_WARRANTDISTRICT_LEN As Integer = 3
        Private Const _C_WARRANTYEAR_LEN As Integer = 4
        Private Const _C_WARRANTNUMBER_LEN As Integer = 8
        Private Const _C_STOPDATE_LEN As Integer = 8
        Private Const _C_ACTIONFLAG_LEN As Integer = 1

#Region " Data "
        Private _WarrantDistrict As String = ""
        Public Property WarrantDistrict As String
            Get
                Return TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_WarrantDistrict), _C_WARRANTDISTRICT_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _WarrantDistrict = Value
            End Set
        End Property

        Private _WarrantYear As String = ""
        Public Property WarrantYear As String
            Get
                ' The year goes through getFullYear and not GetFixedLengthString. The width of
                ' this piece is whatever getFullYear returns, and the 24-character total holds
                ' only when it returns four characters.
                Return getFullYear(Trim(_WarrantYear))
            End Get
            Set(ByVal Value As String)
                _WarrantYear = Value
            End Set
        End Property

        Private _WarrantNumber As String = ""
        Public Property WarrantNumber As String
            Get
                Return TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_WarrantNumber), _C_WARRANTNUMBER_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _WarrantNumber = Value
            End Set
        End Property

        Private _StopDate As String = ""
        Public Property StopDate As String
            Get
                ' StopDate is refitted to eight characters with no fill character given, so the
                ' caller must supply date text already laid out for the eight-character slot.
                Return TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_StopDate), _C_STOPDATE_LEN)
            End Get
            Set(ByVal Value As String)
                _StopDate = Value
            End Set
        End Property

        Private _ActionFlag As String = "S"
        Public ReadOnly Property ActionFlag() As String
            Get
                ' Returns the literal "S" for every instance, so a stop update always carries
                ' action S.
                Return "S"
            End Get
        End Property

#End Region

        ''' <summary>
        ''' Joins district, year, warrant number, stop date and action flag in that order. The
        ''' receiver reads the buffer by position, so this order is the layout.
        ''' </summary>
        Public Function AsString() As String
            Dim sb As New Text.StringBuilder

            sb.Append(WarrantDistrict)
            sb.Append(WarrantYear)
            sb.Append(WarrantNumber)
            sb.Append(StopDate)
            sb.Append(ActionFlag)
            Return sb.ToString()
        End Function
    End Class
#End Region

#Region "Parms record for SEARCH REGULAR "
    ''' <summary>
    ''' Builds the buffer for a search by warrant number. It has the same 24-character shape as the
    ''' update parameters, but an eight-character RFU slot takes the place of the date and the
    ''' action flag is "R".
    ''' </summary>
    Public Class WRSTOPRSearchParms
        Public Const LENGTH As Integer = 24

        Private Const _C_WARRANTDISTRICT_LEN As Integer = 3
        Private Const _C_WARRANTYEAR_LEN As Integer = 4
        Private Const _C_WARRANTNUMBER_LEN As Integer = 8
        Private Const _C_RFU_LEN As Integer = 8
        Private Const _C_ACTIONFLAG_LEN As Integer = 1

#Region " Data "
        Private _WarrantDistrict As String = ""
        Public Property WarrantDistrict As String
            Get
                ' In a VB property Get, assigning to the property name sets the value that is
                ' returned. A numeric district such as "7" is refitted with '0' fill to three
                ' characters. A blank or non-numeric value, including the initial "", gives three
                ' spaces, because IsNumeric("") is False.
                If IsNumeric(_WarrantDistrict) Then
                    WarrantDistrict = TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_WarrantDistrict), _C_WARRANTDISTRICT_LEN, "0"c, False)
                Else
                    WarrantDistrict = Space(_C_WARRANTDISTRICT_LEN)
                End If
            End Get
            Set(ByVal Value As String)
                _WarrantDistrict = Value
            End Set
        End Property

        Private _WarrantYear As String = ""
        Public Property WarrantYear As String
            Get
                ' Uses the same rule as the district: a numeric year goes through getFullYear, and
                ' anything else becomes four spaces.
                If IsNumeric(_WarrantYear) Then
                    WarrantYear = getFullYear(Trim(_WarrantYear))
                Else
                    WarrantYear = Space(_C_WARRANTYEAR_LEN)
                End If
            End Get
            Set(ByVal Value As String)
                _WarrantYear = Value
            End Set
        End Property

        Private _WarrantNumber As String = ""
        Public Property WarrantNumber As String
            Get
                Return TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_WarrantNumber), _C_WARRANTNUMBER_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _WarrantNumber = Value
            End Set
        End Property

        Private _RFU As String = ""
        Public Property RFU As String
            Get
                ' RFU fills eight characters between the warrant number and the flag. It is blank
                ' unless a caller sets it.
                Return TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_RFU), _C_RFU_LEN)
            End Get
            Set(ByVal Value As String)
                _RFU = Value
            End Set
        End Property

        Private _ActionFlag As String = "R"
        Public ReadOnly Property ActionFlag() As String
            Get
                Return "R"
            End Get
        End Property

#End Region

        ''' <summary>
        ''' The pieces are joined as district, year, warrant number, RFU and flag. That is 3 + 4 + 8
        ''' + 8 + 1 = 24 when the year piece is four characters.
        ''' </summary>
        Public Function AsString() As String
            Dim sb As New Text.StringBuilder

            sb.Append(WarrantDistrict)
            sb.Append(WarrantYear)
            sb.Append(WarrantNumber)
            sb.Append(RFU)
            sb.Append(ActionFlag)
            Return sb.ToString()
        End Function
    End Class
#End Region

#Region "Parms record for SEARCH RANGE "
    ''' <summary>
    ''' Builds the buffer for a search over a date range. DateFrom and DateTo replace the warrant
    ''' number and RFU slots of the regular search, and the flag is still "R".
    ''' </summary>
    Public Class WRSTOPRRangeParms
        Public Const LENGTH As Integer = 24

        Private Const _C_WARRANTDISTRICT_LEN As Integer = 3
        Private Const _C_WARRANTYEAR_LEN As Integer = 4
        Private Const _C_DATEFROM_LEN As Integer = 8
        Private Const _C_DATETO_LEN As Integer = 8
        Private Const _C_ACTIONFLAG_LEN As Integer = 1

#Region " Data "
        Private _WarrantDistrict As String = ""
        Public Property WarrantDistrict As String
            Get
                If IsNumeric(_WarrantDistrict) Then
                    WarrantDistrict = TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_WarrantDistrict), _C_WARRANTDISTRICT_LEN, "0"c, False)
                Else
                    WarrantDistrict = Space(_C_WARRANTDISTRICT_LEN)
                End If
            End Get
            Set(ByVal Value As String)
                _WarrantDistrict = Value
            End Set
        End Property

        Private _WarrantYear As String = ""
        Public Property WarrantYear As String
            Get
                If IsNumeric(_WarrantYear) Then
                    WarrantYear = getFullYear(Trim(_WarrantYear))
                Else
                    WarrantYear = Space(_C_WARRANTYEAR_LEN)
                End If
            End Get
            Set(ByVal Value As String)
                _WarrantYear = Value
            End Set
        End Property

        ''' <summary>
        ''' The range dates are held as Date values, not text. A date that is never set keeps Date's
        ''' default value and is formatted the same way as any other date.
        ''' </summary>
        Private _DateFrom As Date
        Public Property DateFrom As Date
            Get
                Return _DateFrom
            End Get
            Set(ByVal Value As Date)
                _DateFrom = Value
            End Set
        End Property

        Private _DateTo As Date
        Public Property DateTo As Date
            Get
                Return _DateTo
            End Get
            Set(ByVal Value As Date)
                _DateTo = Value
            End Set
        End Property

        Private _ActionFlag As String = "R"
        Public ReadOnly Property ActionFlag() As String
            Get
                Return "R"
            End Get
        End Property

#End Region

        Public Function AsString() As String
            Dim sb As New Text.StringBuilder

            sb.Append(WarrantDistrict)
            sb.Append(WarrantYear)
            ' Each date is converted by getCCYYMMDDStringFromDate into one eight-character slot.
            ' Together with district, year and flag this gives 3 + 4 + 8 + 8 + 1 = 24.
            sb.Append(getCCYYMMDDStringFromDate(_DateFrom))
            sb.Append(getCCYYMMDDStringFromDate(_DateTo))
            sb.Append(ActionFlag)
            Return sb.ToString()
        End Function
    End Class
#End Region

    ''' <summary>
    ''' One warrant stop result record, parsed by FromString. The getters return each field trimmed
    ''' and refitted to its width, so what is read back has the same widths that were sliced.
    ''' </summary>
    Public Class WRSTOPR
        ''' <summary>
        ''' The field widths add up to this length: 1 + 1 + 12 + 8 + 30 + 9 + 3 + 30 + 18 + 10 + 20
        ''' + 4 = 146.
        ''' </summary>
        Public Const LENGTH As Integer = 146

        Private Const _C_FLAG_LEN As Integer = 1
        Private Const _C_CANCELDATEFLAG_LEN As Integer = 1
        Private Const _C_WARRANTNUMBER_LEN As Integer = 8
        Private Const _C_RFU_LEN As Integer = 12
        Private Const _C_NAME_LEN As Integer = 30
        Private Const _C_ID_LEN As Integer = 9
        Private Const _C_DISTRICTNUMBER_LEN As Integer = 3
        Private Const _C_DISTRICTNAME_LEN As Integer = 30
        Private Const _C_WARRANTAMOUNT_LEN As Integer = 18
        Private Const _C_DATEPAID_LEN As Integer = 10
        Private Const _C_WARRANTSTATUSTEXT_LEN As Integer = 20
        Private Const _C_WARRANTFY_LEN As Integer = 4

#Region " Data "
        Private _Flag As String = ""
        Public Property Flag As String
            Get
                Return TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_Flag), _C_FLAG_LEN)
            End Get
            Set(ByVal Value As String)
                _Flag = Value
            End Set
        End Property


        Private _CancelDateFlag As String = ""
        Public Property CancelDateFlag As String
            Get
                Return TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_CancelDateFlag), _C_CANCELDATEFLAG_LEN)
            End Get
            Set(ByVal Value As String)
                _CancelDateFlag = Value
            End Set
        End Property

        Private _RFU As String = ""
        Public Property RFU As String
            Get
                Return TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_RFU), _C_RFU_LEN)
            End Get
            Set(ByVal Value As String)
                _RFU = Value
            End Set
        End Property


        Private _Name As String = ""
        Public Property Name As String
            Get
                ' NUL characters are stripped before the name is trimmed and refitted to 30
                ' characters.
                Return TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(Replace(_Name, vbNullChar, "")), 30)
            End Get
            Set(ByVal Value As String)
                _Name = Value
            End Set
        End Property

        Private _ID As String = ""
        Public Property ID As String
            Get
                Return TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_ID), 9)
            End Get
            Set(ByVal Value As String)
                _ID = Value
            End Set
        End Property

        Private _DistrictNumber As String = ""
        Public Property DistrictNumber As String
            Get
                Return TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_DistrictNumber), _C_DISTRICTNUMBER_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _DistrictNumber = Value
            End Set
        End Property

        Private _DistrictName As String = ""
        Public Property DistrictName As String
            Get
                Return TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_DistrictName), _C_DISTRICTNAME_LEN)
            End Get
            Set(ByVal Value As String)
                _DistrictName = Value
            End Set
        End Property

        Private _WarrantAmount As String = ""
        Public Property WarrantAmount As String
            Get
                Return TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_WarrantAmount), _C_WARRANTAMOUNT_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _WarrantAmount = Value
            End Set
        End Property

        Private _DatePaid As String = ""
        Public Property DatePaid As String
            Get
                Return TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_DatePaid), _C_DATEPAID_LEN)
            End Get
            Set(ByVal Value As String)
                _DatePaid = Value
            End Set
        End Property

        Private _WarrantStatusText As String = ""
        Public Property WarrantStatusText As String
            Get
                Return TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_WarrantStatusText), _C_WARRANTSTATUSTEXT_LEN)
            End Get
            Set(ByVal Value As String)
                _WarrantStatusText = Value
            End Set
        End Property

        Private _WarrantNumber As String = ""
        Public Property WarrantNumber As String
            Get
                Return TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_WarrantNumber), _C_WARRANTNUMBER_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _WarrantNumber = Value
            End Set
        End Property

        Private _WarrantFY As String = ""
        Public Property WarrantFY As String
            Get
                Return TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_WarrantFY), _C_WARRANTFY_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _WarrantFY = Value
            End Set
        End Property

#End Region

        ''' <summary>
        ''' Walks a 1-based cursor through the record. Flag is at 1 and CancelDateFlag at 2. RFU
        ''' covers 3–14, WarrantNumber 15–22 and Name 23–52. ID covers 53–61, DistrictNumber 62–64
        ''' and DistrictName 65–94. WarrantAmount covers 95–112, DatePaid 113–122, WarrantStatusText
        ''' 123–142 and WarrantFY 143–146. The method returns Me after overwriting every property.
        ''' </summary>
        Public Function FromString(ByVal s As String) As WRSTOPR
            If s Is Nothing Then
                s = Space(LENGTH)
            End If
            ' Short input is padded to 146 characters. Longer input is kept, and anything past
            ' position 146 is never read.
            If s.Length <> LENGTH Then
                s = s.PadRight(LENGTH)
            End If

            Dim pos As Integer = 1
            Flag = Mid(s, pos, 1)
            pos += 1
            CancelDateFlag = Mid(s, pos, 1)
            pos += 1
            RFU = Mid(s, pos, _C_RFU_LEN)
            pos += _C_RFU_LEN
            WarrantNumber = Mid(s, pos, 8)
            pos += 8
            Name = Mid(s, pos, 30)
            pos += 30
            ID = Mid(s, pos, 9)
            pos += 9
            DistrictNumber = Mid(s, pos, 3)
            pos += 3
            DistrictName = Mid(s, pos, 30)
            pos += 30
            WarrantAmount = Mid(s, pos, _C_WARRANTAMOUNT_LEN)
            pos += _C_WARRANTAMOUNT_LEN
            DatePaid = Mid(s, pos, _C_DATEPAID_LEN)
            pos += _C_DATEPAID_LEN
            WarrantStatusText = Mid(s, pos, _C_WARRANTSTATUSTEXT_LEN)
            pos += _C_WARRANTSTATUSTEXT_LEN
            ' WarrantFY takes the last four characters, 143–146, which ends exactly at LENGTH.
            WarrantFY = Mid(s, pos, 4)
            pos += 4
            Return Me
        End Function

    End Class

#Region "Parms record for Warrant Stop Resume Update"
    ''' <summary>
    ''' Builds the buffer for a resume update. Its layout matches the stop update, but the date slot
    ''' is left blank and the flag is "R".
    ''' </summary>
    Public Class WRSTOPRUpdateParms
        Public Const LENGTH As Integer = 24
        Private Const _C_WARRANTDISTRICT_LEN As Integer = 3
        Private Const _C_WARRANTYEAR_LEN As Integer = 4
        Private Const _C_WARRANTNUMBER_LEN As Integer = 8
        Private Const _C_RESUMEDATE_LEN As Integer = 8
        Private Const _C_ACTIONFLAG_LEN As Integer = 1

#Region " Data "
        Private _WarrantDistrict As String = ""
        Public Property WarrantDistrict As String
            Get
                Return TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_WarrantDistrict), _C_WARRANTDISTRICT_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _WarrantDistrict = Value
            End Set
        End Property
        Private _WarrantYear As String = ""
        Public Property WarrantYear As String
            Get
                Return getFullYear(Trim(_WarrantYear))
            End Get
            Set(ByVal Value As String)
                _WarrantYear = Value
            End Set
        End Property
        Private _WarrantNumber As String = ""
        Public Property WarrantNumber As String
            Get
                Return TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_WarrantNumber), _C_WARRANTNUMBER_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _WarrantNumber = Value
            End Set
        End Property
        Private _ResumeDate As String = ""
        Public ReadOnly Property ResumeDate As String
            Get
                ' Returns eight spaces whatever has been set, so the resume buffer carries no date
                ' in that slot.
                Return Space(_C_RESUMEDATE_LEN)
            End Get
        End Property
        Private _ActionFlag As String = "R"
        Public ReadOnly Property ActionFlag As String
            Get
                Return "R"
            End Get
        End Property
#End Region
        ''' <summary>
        ''' The flag is appended from the _ActionFlag field, which starts as "R", the same value the
        ''' ActionFlag property returns. The total is 3 + 4 + 8 + 8 + 1 = 24 when the year piece is
        ''' four characters.
        ''' </summary>
        Public Function AsString() As String
            Dim sb As New Text.StringBuilder

            sb.Append(WarrantDistrict)
            sb.Append(WarrantYear)
            sb.Append(WarrantNumber)
            sb.Append(ResumeDate)
            sb.Append(_ActionFlag)
            Return sb.ToString()
        End Function
    End Class
#End Region


#Region "Vendor Records"
    ''' <summary>
    ''' Wraps a VENDOR value and parses it with the data type reported by the socket proxy.
    ''' HoldMessage is carried next to the parsed value.
    ''' </summary>
    Public Class VendorRecord
        Private _value As VENDOR

        Public Sub New()
            ' Starts from a VENDOR built with Nothing, so _value exists before FromString calls a
            ' method on it.
            _value = New VENDOR(Nothing)
        End Sub

        Public Sub New(theString As String)
            ' Chains to the parameterless constructor first so _value is created before FromString
            ' uses it.
            Me.New()
            FromString(theString)
        End Sub

        Private _holdMessage As String = Nothing
        ''' <summary>
        ''' Not a field in the record; filled in separately as the Vendor record is being processed/parsed.
        ''' </summary>
        Public Property HoldMessage As String
            Get
                Return _holdMessage
            End Get
            Set
                _holdMessage = Value
            End Set
        End Property

        Public ReadOnly Property Value As VENDOR
            Get
                Return _value
            End Get
        End Property

        ''' <summary>
        ''' Read again on every access, so the size follows the proxy's current ServerDataType and
        ''' matches the type FromString parses with.
        ''' </summary>
        Public Shared ReadOnly Property SIZE As Integer
            Get
                Return VENDOR.GetSize(EntryPoint._MySocketProxy.ServerDataType)
            End Get
        End Property

        Public Sub FromString(theString As String)
            ' Replaces _value with the instance returned by VENDOR.FromString, so the parsed
            ' result is the one the Value property exposes.
            _value = _value.FromString(theString, EntryPoint._MySocketProxy.ServerDataType)
        End Sub
    End Class

    ''' <summary>
    ''' Builds the eight-character key for a vendor lookup: a two-character district followed by a
    ''' six-character vendor number.
    ''' </summary>
    Public Class GetVendorRecordParms
        Private _district As String
        Private _vendorNumber As String

        Public Shared ReadOnly SIZE As Int32 = 8

        Public Sub New(dist As String, ipVendorNumber As String)
            _district = dist
            _vendorNumber = ipVendorNumber
        End Sub

        ''' <summary>
        ''' Each part is refitted with '0' fill, so the output is 2 + 6 = 8 characters, equal to
        ''' SIZE. SIZE is also passed as the builder's starting capacity.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim retval As New Text.StringBuilder(SIZE)

            retval.Append(GetFixedLengthString(Me.District, 2, "0"c, False))
            retval.Append(GetFixedLengthString(Me.VendorNumber, 6, "0"c, False))

            Return retval.ToString()
        End Function

        Public ReadOnly Property District As String
            Get
                Return _district
            End Get
        End Property

        Public ReadOnly Property VendorNumber As String
            Get
                Return _vendorNumber
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Holds the parts of one vendor hold-message record that Parse slices out of a 407-character
    ''' string. The fields are read-only after parsing.
    ''' </summary>
    Public Class VendorHoldMessageInfo
        Private _district As String
        Private _year As String

        Private _securityFlags As String
        Private _1099Stuff As String
        Private _defaultMessage As String
        Private _progOptionMessages() As String
        Private _objectStuff As String

        ''' <summary>
        ''' The slices in Parse cover 2 + 2 + 31 + 18 + 30 + 300 + 24 = 407 characters.
        ''' </summary>
        Public Shared ReadOnly SIZE As Int32 = 407

        Public Sub New()

        End Sub

        ''' <summary>
        ''' Returns Nothing for blank input. Any other input is sliced at fixed zero-based offsets.
        ''' The 300-character block at offset 83 is handed to SplitStringIntoFixedSizeStringArray
        ''' with a piece size of 30.
        ''' </summary>
        Public Shared Function Parse(str As String) As VendorHoldMessageInfo
            ' VB's Trim returns an empty string for Nothing, so null, empty and all-space input
            ' all lead to Nothing here.
            If String.IsNullOrEmpty(Trim(str)) Then
                Return Nothing
            End If

            ' Short input is fitted to SIZE through GetFixedLengthString so the last slice, which
            ' ends at 383 + 24 = 407, has characters to read. Longer input is sliced as it is.
            If str.Length < VendorHoldMessageInfo.SIZE Then
                str = GetFixedLengthString(str, VendorHoldMessageInfo.SIZE)
            End If

            Dim retval As New VendorHoldMessageInfo With {
                ._district = str.Substring(0, 2),
                ._year = str.Substring(2, 2),
                ._securityFlags = str.Substring(4, 31),
                ._1099Stuff = str.Substring(35, 18),
                ._defaultMessage = str.Substring(53, 30),
                ._progOptionMessages = SplitStringIntoFixedSizeStringArray(str.Substring(83, 300), 30),
                ._objectStuff = str.Substring(383, 24)
            }

            Return retval
        End Function

        Public ReadOnly Property DefaultMessage As String
            Get
                Return _defaultMessage
            End Get
        End Property
        Public ReadOnly Property ObjectStuff As String
            Get
                Return _objectStuff
            End Get
        End Property
        Public ReadOnly Property ProgOptionMessages As String()
            Get
                Return _progOptionMessages
            End Get
        End Property
        Public ReadOnly Property The1099Stuff As String
            Get
                Return _1099Stuff
            End Get
        End Property
        Public ReadOnly Property District As String
            Get
                Return _district
            End Get
        End Property
        Public ReadOnly Property SecurityFlags As String
            Get
                Return _securityFlags
            End Get
        End Property
        Public ReadOnly Property Year As String
            Get
                Return _year
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Builds the four-character request for hold-message info: the district and the year, each
    ''' refitted to two characters with '0' fill.
    ''' </summary>
    Public Class VendorHoldMessageInfoRequestBuffer

        Private _district As String
        Private _year As String

        Public Sub New(dist As String, year As String)
            _district = dist
            _year = year
        End Sub

        Public Overrides Function ToString() As String
            Dim sb As New Text.StringBuilder

            sb.Append(GetFixedLengthString(_district, 2, "0"c, False))
            sb.Append(GetFixedLengthString(_year, 2, "0"c, False))

            Return sb.ToString()
        End Function
    End Class

    Partial Public NotInheritable Class APDetailRecord
        Private _value As D_AP_DETAIL

        ''' <summary>
        ''' A Shared ReadOnly field is set once, when the type is initialised. This size reflects
        ''' the ServerDataType in effect at that moment, unlike VendorRecord.SIZE, which is read
        ''' again on each access.
        ''' </summary>
        Public Shared ReadOnly SIZE As Int32 = D_AP_DETAIL.GetSize(EntryPoint._MySocketProxy.ServerDataType)
    End Class

    ''' <summary>
    ''' One vendor additional-address record, created by FromString from a 282-character string. The
    ''' fields keep the raw, untrimmed slice text. ToString trims it when it formats a mailing
    ''' block.
    ''' </summary>
    Public Class VendorAddtlAddressRecord
        Private _diNo As String
        Private _vendorNumber As String
        Private _vendorAddressNumber As String

        Private _vendorName As String
        Private _vendorAddress1 As String
        Private _vendorAddress2 As String
        Private _vendorAddress3 As String
        Private _vendorCity As String
        Private _vendorState As String
        Private _vendorZIP As String
        Private _comment As String
        Private _type As String
        Private _parmData As String
        Private _auditDate As Date
        Private _auditID As String
        Private _auditTime As String

        ''' <summary>
        ''' The slices in FromString cover 2 + 6 + 2 + 30 × 4 + 18 + 2 + 10 + 50 + 2 + 50 + 8 + 4 +
        ''' 8 = 282 characters.
        ''' </summary>
        Public Shared ReadOnly SIZE As Int32 = 282

        Public Sub New()

        End Sub

        ''' <summary>
        ''' Returns Nothing for empty input or input shorter than SIZE. Unlike
        ''' VendorHoldMessageInfo.Parse, it does not pad.
        ''' </summary>
        Public Shared Function FromString(theString As String) As VendorAddtlAddressRecord
            If String.IsNullOrEmpty(theString) Then
                Return Nothing
            End If

            If theString.Length < VendorAddtlAddressRecord.SIZE Then
                Return Nothing
            End If

            ' Offsets are zero-based and contiguous. Name and the three address lines start at 10,
            ' 40, 70 and 100. City is at 130, state at 148 and ZIP at 150. Comment is at 160, type
            ' at 210 and parm data at 212. The audit date is at 262 and is read as CCYYMMDD. The
            ' audit ID is at 270.
            Dim retval As New VendorAddtlAddressRecord With {
                ._diNo = theString.Substring(0, 2),
                ._vendorNumber = theString.Substring(2, 6),
                ._vendorAddressNumber = theString.Substring(8, 2),
                ._vendorName = theString.Substring(10, 30),
                ._vendorAddress1 = theString.Substring(40, 30),
                ._vendorAddress2 = theString.Substring(70, 30),
                ._vendorAddress3 = theString.Substring(100, 30),
                ._vendorCity = theString.Substring(130, 18),
                ._vendorState = theString.Substring(148, 2),
                ._vendorZIP = theString.Substring(150, 10),
                ._comment = theString.Substring(160, 50),
                ._type = theString.Substring(210, 2),
                ._parmData = theString.Substring(212, 50),
                ._auditDate = getDateFromCCYYMMDDString(theString.Substring(262, 8)),
                ._auditID = theString.Substring(270, 4)
            }
            ' The last eight characters are parsed as an integer time value. When TryParse fails,
            ' hptm stays 0, and that 0 is still passed to HPTimetoStrMulti for HH:mm:ss
            ' formatting.
            Dim hptm As Int32
            Int32.TryParse(theString.Substring(274, 8), hptm)
            retval._auditTime = HPTimetoStrMulti(hptm, "HH:mm:ss")

            Return retval
        End Function

        ''' <summary>
        ''' Formats a mailing block. The name goes on the first line, then each non-blank address
        ''' line, then city, state and ZIP on one line. For example, city "City", state "ST" and ZIP
        ''' "12345" produce "City, ST 12345".
        ''' </summary>
        Public Overrides Function ToString() As String
            With New Text.StringBuilder

                ' AppendLine returns the same StringBuilder, so the inner With block still targets
                ' the outer builder.
                With .AppendLine(Trim(Me.VendorName))
                    If Not String.IsNullOrEmpty(Trim(Me.VendorAddress1)) Then
                        .AppendLine(Me.VendorAddress1.Trim())
                    End If
                    If Not String.IsNullOrEmpty(Trim(Me.VendorAddress2)) Then
                        .AppendLine(Me.VendorAddress2.Trim())
                    End If
                    If Not String.IsNullOrEmpty(Trim(Me.VendorAddress3)) Then
                        .AppendLine(Me.VendorAddress3.Trim())
                    End If
                    ' The city is followed by ", " on the assumption that a state comes next. The
                    ' state branch below either keeps that separator or takes it back.
                    If Not String.IsNullOrEmpty(Trim(Me.VendorCity)) Then
                        .Append(Me.VendorCity.Trim())
                        .Append(", ")
                    End If
                    If (Not String.IsNullOrEmpty(Trim(Me.VendorState))) Then
                        .Append(Me.VendorState.Trim())
                        .Append(" ")
                    Else
                        ' With no state, the last two characters are removed to drop the ", "
                        ' after the city, and one space is added in its place. For example, "City,
                        ' " becomes "City " before the ZIP is added.
                        Try
                            .Remove(.Length - 2, 2)
                            .Append(" ")
                        Catch ex As Exception

                        End Try
                    End If
                    If Not String.IsNullOrEmpty(Trim(Me.VendorZIP)) Then
                        .Append(Me.VendorZIP.Trim())
                    End If
                End With

                Return .ToString()
            End With
        End Function

        Public ReadOnly Property AuditDate As Date
            Get
                Return _auditDate
            End Get
        End Property
        Public ReadOnly Property AuditID As String
            Get
                Return _auditID
            End Get
        End Property
        Public ReadOnly Property AuditTime As String
            Get
                Return _auditTime
            End Get
        End Property
        Public ReadOnly Property Comment As String
            Get
                Return _comment
            End Get
        End Property
        Public ReadOnly Property DiNo As String
            Get
                Return _diNo
            End Get
        End Property
        Public ReadOnly Property ParmData As String
            Get
                Return _parmData
            End Get
        End Property
        Public ReadOnly Property Type As String
            Get
                Return _type
            End Get
        End Property
        Public ReadOnly Property VendorAddress1 As String
            Get
                Return _vendorAddress1
            End Get
        End Property
        Public ReadOnly Property VendorAddress2 As String
            Get
                Return _vendorAddress2
            End Get
        End Property
        Public ReadOnly Property VendorAddress3 As String
            Get
                Return _vendorAddress3
            End Get
        End Property
        Public ReadOnly Property VendorAddressNumber As String
            Get
                Return _vendorAddressNumber
            End Get
        End Property
        Public ReadOnly Property VendorCity As String
            Get
                Return _vendorCity
            End Get
        End Property
        Public ReadOnly Property VendorName As String
            Get
                Return _vendorName
            End Get
        End Property
        Public ReadOnly Property VendorNumber As String
            Get
                Return _vendorNumber
            End Get
        End Property
        Public ReadOnly Property VendorState As String
            Get
                Return _vendorState
            End Get
        End Property
        Public ReadOnly Property VendorZIP As String
            Get
                Return _vendorZIP
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Builds the ten-character key for an additional-address lookup: district (2), vendor number
    ''' (6) and address number (2).
    ''' </summary>
    Public Class GetVendorAddtlAddressRecordParms
        Private _district As String
        Private _vendorNumber As String
        Private _vendorAddressNumber As String

        Public Shared ReadOnly SIZE As Int32 = 10

        Public Sub New(ipDist As String, ipVendorNumber As String, ipVendorAddressNumber As String)
            _district = ipDist
            _vendorNumber = ipVendorNumber
            _vendorAddressNumber = ipVendorAddressNumber
        End Sub

        Public Overrides Function ToString() As String
            Dim retval As New Text.StringBuilder(SIZE)
            With retval
                .Append(GetFixedLengthString(Me.District, 2, "0"c, False))
                .Append(GetFixedLengthString(Me.VendorNumber, 6, "0"c, False))
                ' A blank address number is sent as two spaces, not refitted with '0' fill. This
                ' keeps the key at ten characters either way.
                If Not String.IsNullOrEmpty(Trim(Me.VendorAddressNumber)) Then
                    .Append(GetFixedLengthString(Me.VendorAddressNumber, 2, "0"c, False))
                Else
                    .Append(Space(2))
                End If
            End With

            Return retval.ToString()
        End Function

        Public ReadOnly Property District As String
            Get
                Return _district
            End Get
        End Property
        Public ReadOnly Property VendorAddressNumber As String
            Get
                Return _vendorAddressNumber
            End Get
        End Property
        Public ReadOnly Property VendorNumber As String
            Get
                Return _vendorNumber
            End Get
        End Property
    End Class

#End Region

#Region "CSSF Option record"
    ''' <summary>
    ''' Wraps a CSSF_OPTION value. It follows the same pattern as VendorRecord: a default instance
    ''' is built first, and then FromString replaces it with the parsed value.
    ''' </summary>
    Public Class CSSFOptionRecord
        Private _value As CSSF_OPTION

        Public Sub New()
            ' Builds the default CSSF_OPTION so FromString has an instance to call into.
            _value = New CSSF_OPTION(Nothing)
        End Sub

        Public Sub New(theString As String)
            Me.New()
            FromString(theString)
        End Sub

        Public Shared ReadOnly Property SIZE As Integer
            Get
                ' Read again on each access from the proxy's current ServerDataType, the same type
                ' FromString parses with.
                Return CSSF_OPTION.GetSize(EntryPoint._MySocketProxy.ServerDataType)
            End Get
        End Property

        Public Sub FromString(theString As String)
            ' Replaces _value with the instance returned by CSSF_OPTION.FromString, so Value
            ' returns the parsed record.
            _value = _value.FromString(theString, EntryPoint._MySocketProxy.ServerDataType)
        End Sub

        Public ReadOnly Property Value As CSSF_OPTION
            Get
                Return _value
            End Get
        End Property
    End Class

#End Region


End Class
