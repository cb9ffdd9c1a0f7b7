' Builds and reads the fixed-width text records that GlobalServerCalls exchanges for warrant PDF
' production runs, outlaw (WROUTL) lookups and stop (WRSTOPS) lookups. Request classes ending in
' Parms collect raw values through setters, and AsString joins the formatted getters in a fixed
' order, so each column's position comes only from the widths of the getters before it. Response
' classes parse a string with FromString: a 1-based position walks through Mid, each raw slice
' goes into a private field, and the same instance is returned. String getters trim the stored
' value and bring it to its field width, with spaces for text and zeros for numbers, so setters
' never check length.
Imports System.IO
Imports System.Text
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetShared
Imports TELTANORSystem.TELTANORNetBase.enumNetServerMethods
Imports TELTANORSystem.TELTANORNetDatabases
Imports TELTANORSystem.TELTANORNetShared.modGlobal

Partial Public NotInheritable Class GlobalServerCalls

#Region "Nested type: WarrantAPYPDFProductionRun"

    ''' <summary>
    ''' The class including warrant APY file header information.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class WarrantAPYPDFProductionRun
        ''' <summary>
        ''' The run header record. FromString reads SaveID at positions 1-8, RunType 9-12,
        ''' DocumentID 13-21, DocumentDate 22-31, DocumentDescription 32-91, FileType 92-95,
        ''' FileUploadDate 96-105, ViewCount 106-109, LastViewUser 110-139, LastViewDate 140-149,
        ''' LastViewTime 150-154 and RFU from 155. A response string of any other length than LENGTH
        ''' is rejected.
        ''' </summary>
        Public Const LENGTH As Integer = 174
        ''' <summary>
        ''' These width constants describe the layout, but several getters and FromString use
        ''' literal widths instead, so a width change has to be made in both places.
        ''' </summary>
        Private Const _C_SAVEID_LEN As Integer = 8
        Private Const _C_RUNTYPE_LEN As Integer = 4
        Private Const _C_DOCUMENTID_LEN As Integer = 9
        Private Const _C_DOCUMENTDATE_LEN As Integer = 10
        Private Const _C_DOCUMENTDESCRIPTION_LEN As Integer = 60
        Private Const _C_FILETYPE_LEN As Integer = 4
        Private Const _C_FILEUPLOADDATE_LEN As Integer = 10
        Private Const _C_VIEWCOUNT_LEN As Integer = 4
        Private Const _C_LASTVIEWUSER_LEN As Integer = 30
        Private Const _C_LASTVIEWDATE_LEN As Integer = 10
        Private Const _C_LASTVIEWTIME_LEN As Integer = 5
        Private Const _C_RFU_LEN As Integer = 19

        ''' <summary>
        ''' Each field holds the raw slice cut by FromString, padding included. The read-only
        ''' properties below are the only way out, and they trim and re-pad on every read without
        ''' changing the stored value.
        ''' </summary>
        Private _SaveID As String = ""
        Private _RunType As String = ""
        Private _DocumentID As String = ""
        Private _DocumentDate As String = ""
        Private _DocumentDescription As String = ""
        Private _FileType As String = ""
        Private _FileUploadDate As String = ""
        Private _ViewCount As String = ""
        Private _LastViewUser As String = ""
        Private _LastViewDate As String = ""
        Private _LastViewTime As String = ""
        Private _RFU As String = ""

        Public ReadOnly Property SaveID() As String
            Get
                ' Trims first so that padding from the record does not count, then brings the
                ' value back to the 8-character width. The other getters in this class follow the
                ' same pattern with their own widths.
                Return CoreRoutines.GetFixedLengthString(Trim(_SaveID), 8, " "c, True)
            End Get
        End Property

        Public ReadOnly Property RunType() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_RunType), 4, " "c, True)
            End Get
        End Property

        Public ReadOnly Property DocumentID() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_DocumentID), 9, " "c, True)
            End Get
        End Property

        Public ReadOnly Property DocumentDate() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_DocumentDate), 10, " "c, True)
            End Get
        End Property

        Public ReadOnly Property DocumentDescription() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_DocumentDescription), _C_DOCUMENTDESCRIPTION_LEN, " "c, True)
            End Get
        End Property

        Public ReadOnly Property FileType() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_FileType), 4, " "c, True)
            End Get
        End Property

        Public ReadOnly Property FileUploadDate() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_FileUploadDate), 10, " "c, True)
            End Get
        End Property

        Public ReadOnly Property ViewCount() As String
            Get
                ' ViewCount is kept as text and space-filled rather than zero-filled, so callers
                ' that convert it to a number must handle blanks.
                Return CoreRoutines.GetFixedLengthString(Trim(_ViewCount), 4, " "c, True)
            End Get
        End Property

        Public ReadOnly Property LastViewUser() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_LastViewUser), _C_LASTVIEWUSER_LEN, " "c, True)
            End Get
        End Property

        Public ReadOnly Property LastViewDate() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_LastViewDate), 10, " "c, True)
            End Get
        End Property

        Public ReadOnly Property LastViewTime() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_LastViewTime), 5, " "c, True)
            End Get
        End Property

        Public ReadOnly Property RFU() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_RFU), _C_RFU_LEN, " "c, True)
            End Get
        End Property

        ''' <summary>
        ''' Parses a run header response into this same instance and returns Me, so the caller's
        ''' object is overwritten and no new one is created. A Nothing input becomes LENGTH spaces,
        ''' which passes the length check and leaves every field blank.
        ''' </summary>
        Public Function FromString(ByVal s As String) As WarrantAPYPDFProductionRun
            If s Is Nothing Then
                s = Space(LENGTH)
            End If
            Dim result As WarrantAPYPDFProductionRun
            ' Any other length returns Nothing and leaves the fields as an earlier call set them,
            ' so callers must test the result for Nothing before reading the properties.
            If s.Length <> LENGTH Then
                result = Nothing
            Else
                ' Mid is 1-based, so pos starts at 1. Each increment adds exactly the width just
                ' read, so changing one width shifts every later field.
                Dim pos As Integer = 1
                _SaveID = Mid(s, pos, 8)
                pos += 8
                _RunType = Mid(s, pos, 4)
                pos += 4
                _DocumentID = Mid(s, pos, 9)
                pos += 9
                _DocumentDate = Mid(s, pos, 10)
                pos += 10
                ' Description is the widest field: 60 characters starting at position 32, because
                ' 8+4+9+10 = 31 characters come before it.
                _DocumentDescription = Mid(s, pos, _C_DOCUMENTDESCRIPTION_LEN)
                pos += _C_DOCUMENTDESCRIPTION_LEN
                _FileType = Mid(s, pos, 4)
                pos += 4
                _FileUploadDate = Mid(s, pos, 10)
                pos += 10
                _ViewCount = Mid(s, pos, 4)
                pos += 4
                _LastViewUser = Mid(s, pos, _C_LASTVIEWUSER_LEN)
                pos += _C_LASTVIEWUSER_LEN
                _LastViewDate = Mid(s, pos, 10)
                pos += 10
                _LastViewTime = Mid(s, pos, 5)
                pos += 5
                _RFU = Mid(s, pos, _C_RFU_LEN)
                pos += _C_RFU_LEN
                result = Me
            End If
            Return result
        End Function
    End Class

#End Region

#Region "Nested type: WarrantAPYPDFProductionRunDocParms"

    ''' <summary>
    ''' Class defines parms used to request a warrant PDF file based on Run and Sequence number within run.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class WarrantAPYPDFProductionRunDocParms
        ''' <summary>
        ''' Request for one document in a run: DistrictNumber at 1-3, DocumentID 4-12, RunType
        ''' 13-14, SaveID 15-22 and RFU 23-42, 42 characters in all. RunType is only 2 wide here,
        ''' while the run header record carries 4.
        ''' </summary>
        Public Const LENGTH As Integer = 42
        Private Const _C_DISTRICTNUMBER_LEN As Integer = 3
        Private Const _C_DOCUMENTID_LEN As Integer = 9
        Private Const _C_RUNTYPE_LEN As Integer = 2
        Private Const _C_SAVEID_LEN As Integer = 8
        Private Const _C_RFU_LEN As Integer = 20

        Private _DistrictNumber As String = ""
        Private _DocumentID As String = ""
        Private _RunType As String = ""
        Private _SaveID As String = ""
        Private _RFU As String = ""

        Public Property DistrictNumber() As String
            Get
                ' Zero-filled on the left, so "7" becomes "007". This getter does not trim, and
                ' PadLeft never shortens, so a value longer than 3 characters would push every
                ' later field right; callers must keep it to 3 digits.
                Return _DistrictNumber.PadLeft(3, "0"c)
            End Get
            Set(ByVal value As String)
                ' The setter stores the value unchanged and formatting happens only on read, so
                ' reading a property back can differ from what was set.
                _DistrictNumber = value
            End Set
        End Property

        Public Property DocumentID() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_DocumentID), 9, " "c, True)
            End Get
            Set(ByVal value As String)
                _DocumentID = value
            End Set
        End Property

        Public Property RunType() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_RunType), 2, " "c, True)
            End Get
            Set(ByVal value As String)
                _RunType = value
            End Set
        End Property

        Public Property SaveID() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_SaveID), 8, " "c, True)
            End Get
            Set(ByVal value As String)
                _SaveID = value
            End Set
        End Property

        ''' <summary>
        ''' _RFU has no setter and is never assigned, so this always gives the empty value padded to
        ''' 20 characters, which fills the reserved tail of the request.
        ''' </summary>
        Public ReadOnly Property RFU() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_RFU), _C_RFU_LEN, " "c, True)
            End Get
        End Property

        ''' <summary>
        ''' Appends through the property getters rather than the raw fields, so each part is already
        ''' at its fixed width, and the order here is the order on the wire.
        ''' </summary>
        Public Function AsString() As String
            Dim sb As New StringBuilder()
            sb.Append(DistrictNumber)
            sb.Append(DocumentID)
            sb.Append(RunType)
            sb.Append(SaveID)
            sb.Append(RFU)
            Return sb.ToString()
        End Function
    End Class

#End Region

#Region "Nested type: WarrantAPYPDFProductionRunDoc"

    ''' <summary>
    ''' Stores information about an uploaded document in production pdf run(s).  When clients request production run information, they get
    ''' the combination of Run header (WarrantAPYPDFProductionRun), Run document header (WarrantAPYPDFProductionRunDoc) and ultimately
    ''' the actual PDF file itself.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class WarrantAPYPDFProductionRunDoc
        ''' <summary>
        ''' Document header paired with the PDF content. The header string supplies FileType
        ''' (positions 1-4) and FileSize (5-13), while the file data arrives separately as a
        ''' character array.
        ''' </summary>
        Private Const _C_FILETYPE_LEN As Integer = 4
        Private Const _C_FILESIZE_LEN As Integer = 9

        Private _FileType As String = ""
        Private _FileSize As String = ""
        Private _FileContents As Char()
        ''' <summary>
        ''' Combined character count of the header string and the content array, set by FromString.
        ''' It is not derived from FileSize.
        ''' </summary>
        Private _Length As Integer

        Public Property Length() As Integer
            Get
                Return _Length
            End Get
            Set(ByVal value As Integer)
                _Length = value
            End Set
        End Property

        Public Property FileType() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_FileType), 4, " "c, True)
            End Get
            Set(ByVal value As String)
                _FileType = value
            End Set
        End Property

        Public Property FileSize() As String
            Get
                ' Zero-filled to 9 digits because the size is numeric, unlike FileType, which is
                ' space-filled.
                Return CoreRoutines.GetFixedLengthString(Trim(_FileSize), 9, "0"c, False)
            End Get
            Set(ByVal value As String)
                _FileSize = value
            End Set
        End Property

        Public Property FileContents() As Char()
            Get
                Return _FileContents
            End Get
            Set(ByVal value As Char())
                _FileContents = value
            End Set
        End Property

        ''' <summary>
        ''' Copies the header fields out of s, keeps C as the contents and returns Me. A Nothing
        ''' header returns Nothing without touching any field. Characters in s after position 13 are
        ''' not stored; if s is shorter, Mid returns only what exists and the getters re-pad the
        ''' result.
        ''' </summary>
        Public Function FromString(ByVal s As String, ByVal C As Char()) As WarrantAPYPDFProductionRunDoc
            Dim result As WarrantAPYPDFProductionRunDoc
            If s Is Nothing Then
                result = Nothing
            Else
                Dim pos As Integer = 1
                ' Example: a 13-character header with a 5000-character array gives a Length of
                ' 5013.
                Length = s.Length + C.Length
                FileType = Mid(s, pos, 4)
                pos += 4
                FileSize = Mid(s, pos, 9)
                pos += 9
                FileContents = C
                result = Me
            End If
            Return result
        End Function
    End Class

#End Region

#Region "Nested type: WROUTLSearchParms"

    ''' <summary>
    ''' Contains request parms for server based WROUTL data returned from PI026
    ''' </summary>
    ''' <remarks></remarks>
    Public Class WROUTLSearchParms
        ''' <summary>
        ''' Search request for a single outlaw warrant: WarrantDistrict at 1-3, WarrantYear 4-7 and
        ''' WarrantNumber 8-15, 15 characters in all.
        ''' </summary>
        Public Const LENGTH As Integer = 15
        Private Const _C_WARRANTDISTRICT_LEN As Integer = 3
        Private Const _C_WARRANTYEAR_LEN As Integer = 4
        Private Const _C_WARRANTNUMBER_LEN As Integer = 8

        Private _WarrantDistrict As String = ""
        Private _WarrantYear As String = ""
        Private _WarrantNumber As String = ""

        Public Property WarrantDistrict() As String
            Get
                Dim result As String
                ' IsNumeric fails on the empty default and on any non-digit text, so an unset or
                ' invalid district is sent as three spaces instead of a zero-filled number.
                If IsNumeric(_WarrantDistrict) Then
                    result = CoreRoutines.GetFixedLengthString(Trim(_WarrantDistrict), 3, "0"c, False)
                Else
                    result = Space(3)
                End If
                Return result
            End Get
            Set(ByVal value As String)
                _WarrantDistrict = value
            End Set
        End Property

        Public Property WarrantYear() As String
            Get
                Dim result As String
                If IsNumeric(_WarrantYear) Then
                    ' getFullYear receives the trimmed value only when it is numeric; otherwise
                    ' four spaces hold the year column.
                    result = modGlobal.getFullYear(Trim(_WarrantYear))
                Else
                    result = Space(4)
                End If
                Return result
            End Get
            Set(ByVal value As String)
                _WarrantYear = value
            End Set
        End Property

        Public Property WarrantNumber() As String
            Get
                ' There is no numeric check here, so the number always goes through zero-fill
                ' formatting to 8 characters, even when empty.
                Return CoreRoutines.GetFixedLengthString(Trim(_WarrantNumber), 8, "0"c, False)
            End Get
            Set(ByVal value As String)
                _WarrantNumber = value
            End Set
        End Property

        Public Function AsString() As String
            Dim sb As New StringBuilder()
            sb.Append(WarrantDistrict)
            sb.Append(WarrantYear)
            sb.Append(WarrantNumber)
            Return sb.ToString()
        End Function
    End Class

#End Region

#Region "Nested type: WROUTLRangeParms"

    ''' <summary>
    ''' Contains request parms for server based WROUTL data returned from PI027
    ''' </summary>
    ''' <remarks></remarks>
    Public Class WROUTLRangeParms
        ''' <summary>
        ''' Date-range request: WarrantDistrict at 1-3, WarrantYear 4-7, DateFrom 8-15 and DateTo
        ''' 16-23, followed by Rfu and Status, one character each.
        ''' </summary>
        Public Const LENGTH As Integer = 24
        Private Const _C_WARRANTDISTRICT_LEN As Integer = 3
        Private Const _C_WARRANTYEAR_LEN As Integer = 4
        Private Const _C_DATEFROM_LEN As Integer = 8
        Private Const _C_DATETO_LEN As Integer = 8
        Private Const _C_RFU_LEN As Integer = 1
        Private Const _C_STATUS_LEN As Integer = 1

        Private _WarrantDistrict As String = ""
        Private _WarrantYear As String = ""
        ''' <summary>
        ''' Unset dates keep the DateTime default value, and AsString still formats them, so callers
        ''' must assign both dates before building a request.
        ''' </summary>
        Private _DateFrom As DateTime
        Private _DateTo As DateTime
        Private _Rfu As String = ""
        Private _Status As String = ""

        Public Property WarrantDistrict() As String
            Get
                Dim result As String
                If IsNumeric(_WarrantDistrict) Then
                    result = CoreRoutines.GetFixedLengthString(Trim(_WarrantDistrict), 3, "0"c, False)
                Else
                    result = Space(3)
                End If
                Return result
            End Get
            Set(ByVal value As String)
                _WarrantDistrict = value
            End Set
        End Property

        Public Property WarrantYear() As String
            Get
                Dim result As String
                If IsNumeric(_WarrantYear) Then
                    result = modGlobal.getFullYear(Trim(_WarrantYear))
                Else
                    result = Space(4)
                End If
                Return result
            End Get
            Set(ByVal value As String)
                _WarrantYear = value
            End Set
        End Property

        Public Property DateFrom() As DateTime
            Get
                Return _DateFrom
            End Get
            Set(ByVal value As DateTime)
                _DateFrom = value
            End Set
        End Property

        Public Property DateTo() As DateTime
            Get
                Return _DateTo
            End Get
            Set(ByVal value As DateTime)
                _DateTo = value
            End Set
        End Property

        Public Property Rfu() As String
            Get
                ' Rfu and Status are single characters, space-filled, and take the last positions
                ' after the two dates.
                Return CoreRoutines.GetFixedLengthString(Trim(_Rfu), 1, " "c, True)
            End Get
            Set(ByVal value As String)
                _Rfu = value
            End Set
        End Property

        Public Property Status() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_Status), 1, " "c, True)
            End Get
            Set(ByVal value As String)
                _Status = value
            End Set
        End Property

        Public Function AsString() As String
            Dim sb As New StringBuilder()
            sb.Append(WarrantDistrict)
            sb.Append(WarrantYear)
            ' Dates are formatted only when the request is built, through
            ' getCCYYMMDDStringFromDate, which is why they are stored as DateTime rather than as
            ' padded strings.
            sb.Append(modGlobal.getCCYYMMDDStringFromDate(_DateFrom))
            sb.Append(modGlobal.getCCYYMMDDStringFromDate(_DateTo))
            sb.Append(Rfu)
            sb.Append(Status)
            Return sb.ToString()
        End Function
    End Class

#End Region

#Region "Nested type: WROUTL"

    ''' <summary>
    ''' Outlaw warrant response record of 146 characters: Flag 1, CancelDateFlag 2, RFU 3-14,
    ''' WarrantNumber 15-22, Name 23-52, ID 53-61, DistrictNumber 62-64, DistrictName 65-94,
    ''' WarrantAmount 95-112, DatePaid 113-122, WarrantStatusText 123-142 and WarrantFY 143-146.
    ''' Unlike the run header, every property here also has a setter.
    ''' </summary>
    Public Class WROUTL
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

        Private _Flag As String = ""
        Private _CancelDateFlag As String = ""
        Private _RFU As String = ""
        Private _Name As String = ""
        Private _ID As String = ""
        Private _DistrictNumber As String = ""
        Private _DistrictName As String = ""
        Private _WarrantAmount As String = ""
        Private _DatePaid As String = ""
        Private _WarrantStatusText As String = ""
        Private _WarrantNumber As String = ""
        Private _WarrantFY As String = ""

        Public Property Flag() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_Flag), 1, " "c, True)
            End Get
            Set(ByVal value As String)
                _Flag = value
            End Set
        End Property

        Public Property CancelDateFlag() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_CancelDateFlag), 1, " "c, True)
            End Get
            Set(ByVal value As String)
                _CancelDateFlag = value
            End Set
        End Property

        Public Property WarrantNumber() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_WarrantNumber), 8, "0"c, False)
            End Get
            Set(ByVal value As String)
                _WarrantNumber = value
            End Set
        End Property

        Public Property WarrantFY() As String
            Get
                Dim result As String
                ' As in the request classes, a non-numeric fiscal year becomes four spaces rather
                ' than zeros.
                If IsNumeric(_WarrantFY) Then
                    result = CoreRoutines.GetFixedLengthString(Trim(_WarrantFY), 4, "0"c, False)
                Else
                    result = Space(4)
                End If
                Return result
            End Get
            Set(ByVal value As String)
                _WarrantFY = value
            End Set
        End Property

        Public Property RFU() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_RFU), _C_RFU_LEN, " "c, True)
            End Get
            Set(ByVal value As String)
                _RFU = value
            End Set
        End Property

        Public Property Name() As String
            Get
                ' Null characters are removed before trimming, so they neither show in the name
                ' nor count toward its 30-character width.
                Return CoreRoutines.GetFixedLengthString(Trim(Replace(_Name, vbNullChar, "")), 30, " "c, True)
            End Get
            Set(ByVal value As String)
                _Name = value
            End Set
        End Property

        Public Property ID() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_ID), 9, " "c, True)
            End Get
            Set(ByVal value As String)
                _ID = value
            End Set
        End Property

        Public Property DistrictNumber() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_DistrictNumber), 3, "0"c, False)
            End Get
            Set(ByVal value As String)
                _DistrictNumber = value
            End Set
        End Property

        Public Property DistrictName() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_DistrictName), 30, " "c, True)
            End Get
            Set(ByVal value As String)
                _DistrictName = value
            End Set
        End Property

        Public Property WarrantAmount() As String
            Get
                ' The amount is kept as an 18-character zero-filled string; no numeric conversion
                ' happens here.
                Return CoreRoutines.GetFixedLengthString(Trim(_WarrantAmount), _C_WARRANTAMOUNT_LEN, "0"c, False)
            End Get
            Set(ByVal value As String)
                _WarrantAmount = value
            End Set
        End Property

        Public Property DatePaid() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_DatePaid), _C_DATEPAID_LEN, " "c, True)
            End Get
            Set(ByVal value As String)
                _DatePaid = value
            End Set
        End Property

        Public Property WarrantStatusText() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_WarrantStatusText), _C_WARRANTSTATUSTEXT_LEN, " "c, True)
            End Get
            Set(ByVal value As String)
                _WarrantStatusText = value
            End Set
        End Property

        ''' <summary>
        ''' Parses an outlaw record into this instance through the setters and always returns Me.
        ''' Unlike the run header parser, it never rejects input.
        ''' </summary>
        Public Function FromString(ByVal s As String) As WROUTL
            If s Is Nothing Then
                s = Space(LENGTH)
            End If
            ' A short string is padded with spaces to 146 so that every Mid below gets a
            ' full-width slice. PadRight never shortens, so a longer string is left as it is and
            ' characters after position 146 are ignored.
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
            ' The layout puts RFU before WarrantNumber even though the constants list the number
            ' first; this parse order is the column order that counts.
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

#End Region

#Region "Nested Type: WROUTLUpdateParms"

    ''' <summary>
    ''' Contains request parms to update outlaws for the current users DB
    ''' </summary>
    ''' <remarks></remarks>
    Public Class WROUTLUpdateParms
        ''' <summary>
        ''' Update request of 23 characters: WarrantDistrict at 1-3, WarrantYear 4-7, WarrantNumber
        ''' 8-15 and OutlawDate 16-23.
        ''' </summary>
        Public Const LENGTH As Integer = 23
        Private Const _C_WARRANTDISTRICT_LEN As Integer = 3
        Private Const _C_WARRANTYEAR_LEN As Integer = 4
        Private Const _C_WARRANTNUMBER_LEN As Integer = 8
        Private Const _C_OUTLAWDATE_LEN As Integer = 8

        Private _WarrantDistrict As String = ""
        Private _WarrantYear As String = ""
        Private _WarrantNumber As String = ""
        Private _OutlawDate As String = ""

        Public Property WarrantDistrict() As String
            Get
                ' Unlike the search and range requests, district and year are formatted without an
                ' IsNumeric check, so blank or non-numeric input goes straight to the formatting
                ' routines.
                Return CoreRoutines.GetFixedLengthString(Trim(_WarrantDistrict), 3, "0"c, False)
            End Get
            Set(ByVal value As String)
                _WarrantDistrict = value
            End Set
        End Property

        Public Property WarrantYear() As String
            Get
                ' The trimmed year is passed to getFullYear even when it is empty or non-numeric.
                Return modGlobal.getFullYear(Trim(_WarrantYear))
            End Get
            Set(ByVal value As String)
                _WarrantYear = value
            End Set
        End Property

        Public Property WarrantNumber() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_WarrantNumber), 8, "0"c, False)
            End Get
            Set(ByVal value As String)
                _WarrantNumber = value
            End Set
        End Property

        Public Property OutlawDate() As String
            Get
                ' OutlawDate is space-filled text of 8 characters. Nothing here converts a date,
                ' so callers must supply it already formatted.
                Return CoreRoutines.GetFixedLengthString(Trim(_OutlawDate), 8, " "c, True)
            End Get
            Set(ByVal value As String)
                _OutlawDate = value
            End Set
        End Property

        Public Function AsString() As String
            Dim sb As New StringBuilder()
            sb.Append(WarrantDistrict)
            sb.Append(WarrantYear)
            sb.Append(WarrantNumber)
            sb.Append(OutlawDate)
            Return sb.ToString()
        End Function
    End Class

#End Region

#Region "Nested type: WRSTOPSSearchParms"

    ''' <summary>
    ''' Stop search request: WarrantDistrict at 1-3, WarrantYear 4-7, WarrantNumber 8-15, RFU 16-23
    ''' and ActionFlag at 24, exactly LENGTH characters.
    ''' </summary>
    Public Class WRSTOPSSearchParms
        Public Const LENGTH As Integer = 24
        Private Const _C_WARRANTDISTRICT_LEN As Integer = 3
        Private Const _C_WARRANTYEAR_LEN As Integer = 4
        Private Const _C_WARRANTNUMBER_LEN As Integer = 8
        Private Const _C_RFU_LEN As Integer = 8
        Private Const _C_ACTIONFLAG_LEN As Integer = 1

        Private _WarrantDistrict As String = ""
        Private _WarrantYear As String = ""
        Private _WarrantNumber As String = ""
        Private _RFU As String = ""
        Private _ActionFlag As String = "S"

        Public Property WarrantDistrict() As String
            Get
                Dim result As String
                If IsNumeric(_WarrantDistrict) Then
                    result = CoreRoutines.GetFixedLengthString(Trim(_WarrantDistrict), 3, "0"c, False)
                Else
                    result = Space(3)
                End If
                Return result
            End Get
            Set(ByVal value As String)
                _WarrantDistrict = value
            End Set
        End Property

        Public Property WarrantYear() As String
            Get
                Dim result As String
                If IsNumeric(_WarrantYear) Then
                    result = modGlobal.getFullYear(Trim(_WarrantYear))
                Else
                    result = Space(4)
                End If
                Return result
            End Get
            Set(ByVal value As String)
                _WarrantYear = value
            End Set
        End Property

        Public Property WarrantNumber() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_WarrantNumber), 8, "0"c, False)
            End Get
            Set(ByVal value As String)
                _WarrantNumber = value
            End Set
        End Property

        Public Property RFU() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_RFU), 8, " "c, True)
            End Get
            Set(ByVal value As String)
                _RFU = value
            End Set
        End Property

        ''' <summary>
        ''' Always returns the literal "S". The _ActionFlag field is not read, so changing it has no
        ''' effect on the request.
        ''' </summary>
        Public ReadOnly Property ActionFlag() As String
            Get
                Return "S"
            End Get
        End Property

        ''' <summary>
        ''' Follows the same order as the layout, and the constant flag makes the last character of
        ''' every request "S".
        ''' </summary>
        Public Function AsString() As String
            Dim sb As New StringBuilder()
            sb.Append(WarrantDistrict)
            sb.Append(WarrantYear)
            sb.Append(WarrantNumber)
            sb.Append(RFU)
            sb.Append(ActionFlag)
            Return sb.ToString()
        End Function
    End Class

#End Region

#Region "Nested type: WRSTOPSRangeParms"

    ''' <summary>
    ''' Contains request parms for server based WRSTOPS data returned from PI043
    ''' </summary>
    ''' <remarks></remarks>
    Public Class WRSTOPSRangeParms
        ''' <summary>
        ''' Stop date-range request of 24 characters: WarrantDistrict at 1-3, WarrantYear 4-7,
        ''' DateFrom 8-15, DateTo 16-23 and ActionFlag "S" at 24. It mirrors WROUTLRangeParms but
        ''' has no Rfu or Status and ends with the action flag.
        ''' </summary>
        Public Const LENGTH As Integer = 24
        Private Const _C_WARRANTDISTRICT_LEN As Integer = 3
        Private Const _C_WARRANTYEAR_LEN As Integer = 4
        Private Const _C_DATEFROM_LEN As Integer = 8
        Private Const _C_DATETO_LEN As Integer = 8
        Private Const _C_ACTIONFLAG_LEN As Integer = 1

        Private _WarrantDistrict As String = ""
        Private _WarrantYear As String = ""
        Private _DateFrom As DateTime
        Private _DateTo As DateTime
        Private _ActionFlag As String = "S"

        Public Property WarrantDistrict() As String
            Get
                Dim result As String
                If IsNumeric(_WarrantDistrict) Then
                    result = CoreRoutines.GetFixedLengthString(Trim(_WarrantDistrict), 3, "0"c, False)
                Else
                    result = Space(3)
                End If
                Return result
            End Get
            Set(ByVal value As String)
                _WarrantDistrict = value
            End Set
        End Property

        Public Property WarrantYear() As String
            Get
                Dim result As String
                If IsNumeric(_WarrantYear) Then
                    result = modGlobal.getFullYear(Trim(_WarrantYear))
                Else
                    result = Space(4)
                End If
                Return result
            End Get
            Set(ByVal value As String)
                _WarrantYear = value
            End Set
        End Property

        Public Property DateFrom() As DateTime
            Get
                Return _DateFrom
            End Get
            Set(ByVal value As DateTime)
                _DateFrom = value
            End Set
        End Property

        Public Property DateTo() As DateTime
            Get
                Return _DateTo
            End Get
            Set(ByVal value As DateTime)
                _DateTo = value
            End Set
        End Property

        ''' <summary>
        ''' Fixed at "S" as in WRSTOPSSearchParms; _ActionFlag is never consulted.
        ''' </summary>
        Public ReadOnly Property ActionFlag() As String
            Get
                Return "S"
            End Get
        End Property

        Public Function AsString() As String
            Dim sb As New StringBuilder()
            sb.Append(WarrantDistrict)
            sb.Append(WarrantYear)
            sb.Append(modGlobal.getCCYYMMDDStringFromDate(_DateFrom))
            sb.Append(modGlobal.getCCYYMMDDStringFromDate(_DateTo))
            sb.Append(ActionFlag)
            Return sb.ToString()
        End Function
    End Class

#End Region

#Region "Nested type: WRSTOPS"

    Partial Public Class WRSTOPS
        ''' <summary>
        ''' Stop record with the same 146-character length and field widths as WROUTL, and its
        ''' properties format values the same way.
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

        Private _Flag As String = ""
        Private _CancelDateFlag As String = ""
        Private _RFU As String = ""
        Private _Name As String = ""
        Private _ID As String = ""
        Private _DistrictNumber As String = ""
        Private _DistrictName As String = ""
        Private _WarrantAmount As String = ""
        Private _DatePaid As String = ""
        Private _WarrantStatusText As String = ""
        Private _WarrantNumber As String = ""
        Private _WarrantFY As String = ""

        Public Property Flag() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_Flag), 1, " "c, True)
            End Get
            Set(ByVal value As String)
                _Flag = value
            End Set
        End Property

        Public Property CancelDateFlag() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_CancelDateFlag), 1, " "c, True)
            End Get
            Set(ByVal value As String)
                _CancelDateFlag = value
            End Set
        End Property

        Public Property WarrantNumber() As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_WarrantNumber), 8, "0"c, False)
            End Get
            Set(ByVal value As String)
                _WarrantNumber = value
            End Set
        End Property

        Public Property WarrantFY() As String
            Get
                ' Unlike WROUTL.WarrantFY, there is no IsNumeric check, so a blank or non-numeric
                ' year goes straight to zero-fill formatting instead of becoming four spaces.
                Return CoreRoutines.GetFixedLengthString(Trim(_WarrantFY), 4, "0"c, False)
            End Get
            Set(ByVal value As String)
                _WarrantFY = value
            End Set
        End Property
    End Class

#End Region

End Class
