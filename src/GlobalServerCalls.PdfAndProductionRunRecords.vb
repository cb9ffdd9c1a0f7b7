' Fixed-width text records exchanged with the server for warrant PDF documents and PDF production
' runs, with each class either building a request string or reading a reply. Request classes (the
' Parms types) keep raw setter values and format them only when read, so AsString joins each
' getter's padded field in a fixed order that is the record layout. Reply classes decode with
' FromString, slicing the string with 1-based Mid positions that advance by each field's width, so
' field order and widths must match the sender exactly. Document replies keep a short text header
' with file type and size beside a separate character array holding the file contents.
Option Strict Off
Option Explicit On
Imports System.Text
Imports TELTANORSystem.TELTANORNetBase
Partial Public NotInheritable Class GlobalServerCalls
  Partial Public Class WarrantAPYPDFListParms
    ''' <summary>
    ''' Setters keep the raw value, and the getter trims it and passes it to
    ''' CoreRoutines.GetFixedLengthString with width 8, pad '0' and False. This file uses that
    ''' pattern for numeric-looking fields, and a space pad with True for text fields.
    ''' </summary>
    Public Property WarrantNumber As String
      Set(ByVal Value As String)
        _WarrantNumber = Value
      End Set
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_WarrantNumber), 8, "0"c, False)
      End Get
    End Property
    ''' <summary>
    ''' Both paid-date bounds use the numeric rule, width 8 with '0' padding. The production-run
    ''' requests build their dates differently, as 10-character MM/dd/yyyy strings.
    ''' </summary>
    Public Property FromDatePaid As String
      Set(ByVal Value As String)
        _FromDatePaid = Value
      End Set
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_FromDatePaid), 8, "0"c, False)
      End Get
    End Property
    Public Property ToDatePaid As String
      Set(ByVal Value As String)
        _ToDatePaid = Value
      End Set
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_ToDatePaid), 8, "0"c, False)
      End Get
    End Property
    ''' <summary>
    ''' ListFormat follows the text rule with width 2, space padding and True.
    ''' </summary>
    Public Property ListFormat As String
      Set(ByVal Value As String)
        _ListFormat = Value
      End Set
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_ListFormat), 2, " "c, True)
      End Get
    End Property
    Public Property RFU As String
      Set(ByVal Value As String)
        _RFU = Value
      End Set
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_RFU), _C_RFU_LEN, " "c, True)
      End Get
    End Property
    ''' <summary>
    ''' Builds the request by appending District and Vendor, then warrant number, the paid-date
    ''' range, list format and RFU. The append order is the record layout, so reordering these lines
    ''' changes what the server reads in each position.
    ''' </summary>
    Public Function AsString() As String
      Dim objRetStr As New StringBuilder
      objRetStr.Append(District)
      objRetStr.Append(Vendor)
      objRetStr.Append(WarrantNumber)
      objRetStr.Append(FromDatePaid)
      objRetStr.Append(ToDatePaid)
      objRetStr.Append(ListFormat)
      objRetStr.Append(RFU)
      Return objRetStr.ToString
    End Function
  End Class

  ''' <summary>
  ''' One row of the warrant PDF list reply, decoded by FromString from a 270-character record into
  ''' sixteen fields.
  ''' </summary>
  Public Class WarrantAPYPDFList
    Private Const _C_WARRANTNUMBER_LEN As Integer = 8
    Private Const _C_DOCUMENTID_LEN As Integer = 9
    Private Const _C_DOCUMENTDATE_LEN As Integer = 10
    Private Const _C_DOCUMENTDESCRIPTION_LEN As Integer = 60
    Private Const _C_FILETYPE_LEN As Integer = 4
    Private Const _C_DOCUMENTUPLOADDATE_LEN As Integer = 10
    Private Const _C_VIEWEDCOUNT_LEN As Integer = 4
    Private Const _C_REMOTEUSERID_LEN As Integer = 30
    Private Const _C_DATELASTVIEWED_LEN As Integer = 10
    Private Const _C_TIMELASTVIEWED_LEN As Integer = 5
    Private Const _C_WARRANTSTATUS_LEN As Integer = 1
    Private Const _C_WARRANTDATE_LEN As Integer = 10
    Private Const _C_RFU_LEN As Integer = 9
    Private Const _C_WARRANTNAME_LEN As Integer = 30
    Private Const _C_FORMATTEDWARRANTTOTALAMOUNT_LEN As Integer = 18
    Private Const _C_RFU2_LEN As Integer = 52
    ''' <summary>
    ''' Equals the sum of the sixteen field widths FromString uses:
    ''' 8+9+10+60+4+10+4+30+10+5+1+10+9+30+18+52 = 270.
    ''' </summary>
    Private Const _C_LENGTH As Integer = 270

    Private _WarrantNumber As String = ""
    Private _DocumentID As String = ""
    Private _DocumentDate As String = ""
    Private _DocumentDescription As String = ""
    Private _FileType As String = ""
    Private _DocumentUploadDate As String = ""
    Private _ViewedCount As String = ""
    Private _RemoteUserID As String = ""
    Private _DateLastViewed As String = ""
    Private _TimeLastViewed As String = ""
    Private _WarrantStatus As String = ""
    Private _WarrantDate As String = ""
    Private _RFU As String = ""
    Private _WarrantName As String = ""
    Private _FormattedWarrantTotalAmount As String = ""
    Private _RFU2 As String = ""
    Private _Length As Integer
    Public Property WarrantNumber As String
      Set(ByVal Value As String)
        _WarrantNumber = Value
      End Set
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_WarrantNumber), 8, "0"c, False)
      End Get
    End Property
    Public Property DocumentID As String
      Set(ByVal Value As String)
        _DocumentID = Value
      End Set
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_DocumentID), 9, "0"c, False)
      End Get
    End Property
    Public Property DocumentDate As String
      Set(ByVal Value As String)
        _DocumentDate = Value
      End Set
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_DocumentDate), 10, " "c, True)
      End Get
    End Property
    Public Property DocumentDescription As String
      Set(ByVal Value As String)
        _DocumentDescription = Value
      End Set
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_DocumentDescription), _C_DOCUMENTDESCRIPTION_LEN, " "c, True)
      End Get
    End Property
    Public Property FileType As String
      Set(ByVal Value As String)
        _FileType = Value
      End Set
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_FileType), 4, " "c, True)
      End Get
    End Property
    Public Property DocumentUploadDate As String
      Set(ByVal Value As String)
        _DocumentUploadDate = Value
      End Set
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_DocumentUploadDate), 10, " "c, True)
      End Get
    End Property
    ''' <summary>
    ''' ViewedCount is zero-padded to 4 with the numeric rule, so a view count of 3 read back
    ''' through this getter is passed as "3" with '0' padding.
    ''' </summary>
    Public Property ViewedCount As String
      Set(ByVal Value As String)
        _ViewedCount = Value
      End Set
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_ViewedCount), 4, "0"c, False)
      End Get
    End Property
    Public Property RemoteUserID As String
      Set(ByVal Value As String)
        _RemoteUserID = Value
      End Set
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_RemoteUserID), 30, " "c, True)
      End Get
    End Property
    Public Property DateLastViewed As String
      Set(ByVal Value As String)
        _DateLastViewed = Value
      End Set
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_DateLastViewed), 10, " "c, True)
      End Get
    End Property
    Public Property TimeLastViewed As String
      Set(ByVal Value As String)
        _TimeLastViewed = Value
      End Set
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_TimeLastViewed), 5, " "c, True)
      End Get
    End Property
    Public Property WarrantStatus As String
      Set(ByVal Value As String)
        _WarrantStatus = Value
      End Set
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_WarrantStatus), 1, " "c, True)
      End Get
    End Property
    Public Property WarrantDate As String
      Set(ByVal Value As String)
        _WarrantDate = Value
      End Set
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_WarrantDate), 10, " "c, True)
      End Get
    End Property
    Public Property RFU As String
      Set(ByVal Value As String)
        _RFU = Value
      End Set
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_RFU), 9, " "c, True)
      End Get
    End Property
    Public Property WarrantName As String
      Set(ByVal Value As String)
        _WarrantName = Value
      End Set
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_WarrantName), 30, " "c, True)
      End Get
    End Property
    Public Property FormattedWarrantTotalAmount As String
      Set(ByVal Value As String)
        _FormattedWarrantTotalAmount = Value
      End Set
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_FormattedWarrantTotalAmount), _C_FORMATTEDWARRANTTOTALAMOUNT_LEN, " "c, True)
      End Get
    End Property
    Public Property RFU2 As String
      Set(ByVal Value As String)
        _RFU2 = Value
      End Set
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_RFU2), _C_RFU2_LEN, " "c, True)
      End Get
    End Property
    ''' <summary>
    ''' Returns the constant 270, which FromString uses for its padding. It does not read the
    ''' _Length field.
    ''' </summary>
    Public ReadOnly Property Length As Integer
      Get
        Return _C_LENGTH
      End Get
    End Property
    ''' <summary>
    ''' Decodes a reply row into this instance and returns Me, so a caller can write New
    ''' WarrantAPYPDFList().FromString(row).
    ''' </summary>
    Public Function FromString(ByVal s As String) As WarrantAPYPDFList
      ' A Nothing row becomes 270 spaces, so every field decodes as blanks instead of the code
      ' failing on s.Length.
      If (s Is Nothing) Then s = Space(Length)
      ' Short rows are right-padded to 270 so each Mid call below gets a full-width slice. Longer
      ' rows are accepted, and characters past position 270 are ignored.
      If s.Length < Length Then
        s = s.PadRight(Length)
      End If
      ' position is 1-based because Mid is. After each field it moves forward by that field's
      ' width, so the description starts at 28 (1+8+9+10) and ends at 87.
      Dim position As Integer = 1
      ' Slices go through the setters untrimmed, and trimming and padding happen only when the
      ' getters are read. A slice of all spaces therefore reads back as padding only.
      Me.WarrantNumber = Mid(s, position, 8)
      position += 8
      Me.DocumentID = Mid(s, position, 9)
      position += 9
      Me.DocumentDate = Mid(s, position, 10)
      position += 10
      Me.DocumentDescription = Mid(s, position, _C_DOCUMENTDESCRIPTION_LEN)
      position += _C_DOCUMENTDESCRIPTION_LEN
      ' FileType is characters 88-91, the upload date 92-101, the view count 102-105 and the
      ' remote user ID 106-135.
      Me.FileType = Mid(s, position, 4)
      position += 4
      Me.DocumentUploadDate = Mid(s, position, 10)
      position += 10
      Me.ViewedCount = Mid(s, position, 4)
      position += 4
      Me.RemoteUserID = Mid(s, position, 30)
      position += 30
      Me.DateLastViewed = Mid(s, position, 10)
      position += 10
      Me.TimeLastViewed = Mid(s, position, 5)
      position += 5
      ' WarrantStatus is the single character at position 151, between the last-viewed time
      ' (146-150) and the warrant date (152-161).
      Me.WarrantStatus = Mid(s, position, 1)
      position += 1
      Me.WarrantDate = Mid(s, position, 10)
      position += 10
      Me.RFU = Mid(s, position, 9)
      position += 9
      Me.WarrantName = Mid(s, position, 30)
      position += 30
      ' The amount occupies 201-218 and is kept as already-formatted text. Nothing here parses it
      ' as a number.
      Me.FormattedWarrantTotalAmount = Mid(s, position, _C_FORMATTEDWARRANTTOTALAMOUNT_LEN)
      position += _C_FORMATTEDWARRANTTOTALAMOUNT_LEN
      ' RFU2 covers positions 219 through 270 and is the last field, so its end matches the
      ' 270-character length.
      Me.RFU2 = Mid(s, position, _C_RFU2_LEN)
      position += _C_RFU2_LEN
      Return Me
    End Function
  End Class

  ''' <summary>
  ''' Request that identifies one warrant PDF. AsString concatenates district, document ID, warrant
  ''' number and vendor number, requesting widths 3, 9, 8 and 6, all with '0' padding and False.
  ''' </summary>
  Public Class WarrantAPYPDFParms
    Private Const _C_DISTRICT_LEN As Integer = 3
    Private Const _C_DOCUMENTID_LEN As Integer = 9
    Private Const _C_WARRANTNUMBER_LEN As Integer = 8
    Private Const _C_VENDORNUMBER_LEN As Integer = 6
    Private _District As String = ""
    Private _DocumentID As String = ""
    Private _WarrantNumber As String = ""
    Private _VendorNumber As String = ""
    Public Property District As String
      Set(ByVal Value As String)
        _District = Value
      End Set
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_District), 3, "0"c, False)
      End Get
    End Property
    Public Property DocumentID As String
      Set(ByVal Value As String)
        _DocumentID = Value
      End Set
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_DocumentID), 9, "0"c, False)
      End Get
    End Property
    Public Property WarrantNumber As String
      Set(ByVal Value As String)
        _WarrantNumber = Value
      End Set
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_WarrantNumber), 8, "0"c, False)
      End Get
    End Property
    Public Property VendorNumber As String
      Set(ByVal Value As String)
        _VendorNumber = Value
      End Set
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_VendorNumber), 6, "0"c, False)
      End Get
    End Property
    ''' <summary>
    ''' The order of these four appends is the request layout. District comes first and occupies the
    ''' first three requested characters.
    ''' </summary>
    Public Function AsString() As String
      Dim objRetStr As New StringBuilder
      objRetStr.Append(District)
      objRetStr.Append(DocumentID)
      objRetStr.Append(WarrantNumber)
      objRetStr.Append(VendorNumber)
      Return objRetStr.ToString
    End Function
  End Class

  ''' <summary>
  ''' Reply holding one warrant PDF: a 13-character text header read by FromString, plus the file
  ''' contents supplied separately as a character array.
  ''' </summary>
  Public Class WarrantAPYPDF
    Private Const _C_FILETYPE_LEN As Integer = 4
    Private Const _C_FILESIZE_LEN As Integer = 9
    Private _FileType As String = ""
    Private _FileSize As String = ""
    Private _FileContents() As Char
    Private _Length As Integer
    ''' <summary>
    ''' FromString sets this to header length plus content length. Because it has a public setter,
    ''' callers can also overwrite it afterwards.
    ''' </summary>
    Public Property Length As Integer
      Set(ByVal Value As Integer)
        _Length = Value
      End Set
      Get
        Return _Length
      End Get
    End Property
    Public Property FileType As String
      Set(ByVal Value As String)
        _FileType = Value
      End Set
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_FileType), 4, " "c, True)
      End Get
    End Property
    Public Property FileSize As String
      Set(ByVal Value As String)
        _FileSize = Value
      End Set
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_FileSize), 9, "0"c, False)
      End Get
    End Property
    Public Property FileContents As Char()
      Set(ByVal Value As Char())
        _FileContents = Value
      End Set
      Get
        Return _FileContents
      End Get
    End Property
    ''' <summary>
    ''' s is the text header and C is the file contents. A Nothing header returns Nothing and leaves
    ''' this instance unchanged.
    ''' </summary>
    Public Function FromString(ByVal s As String, ByVal C() As Char) As WarrantAPYPDF
      If (s Is Nothing) Then Return Nothing
      Dim position As Integer = 1
      ' Length counts both parts, so a 13-character header with 5000 content characters gives
      ' 5013.
      Me.Length = s.Length + C.Length
      ' FileType is characters 1-4 and FileSize is characters 5-13. FileSize stays a string here
      ' and is never compared with C.Length.
      Me.FileType = Mid(s, position, 4)
      position += 4
      Me.FileSize = Mid(s, position, 9)
      position += 9
      Me.FileContents = C
      Return Me
    End Function
  End Class

  ''' <summary>
  ''' Request for the list of PAY PDF production runs. AsString emits district, from and to dates,
  ''' save ID, run type, module type and reserved filler, in that order.
  ''' </summary>
  Public Class WarrantPAYPDFProductionRunListParms
    Public Const LENGTH As Integer = 53

    Private Const _C_DISTRICT_LEN As Integer = 3
    Private Const _C_FROMDATE_LEN As Integer = 10
    Private Const _C_TODATE_LEN As Integer = 10
    Private Const _C_SAVEID_LEN As Integer = 8
    Private Const _C_RUNTYPE_LEN As Integer = 4
    Private Const _C_MODULETYPE_LEN As Integer = 6
    Private Const _C_RFU_LEN As Integer = 14
    Private _District As String = ""
    Private _FromDate As DateTime
    Private _ToDate As DateTime
    Private _SaveID As String = ""
    Private _RunType As String = ""
    Private _ModuleType As String = ""
    Private _RFU As String = ""
    ''' <summary>
    ''' District ignores _District and always returns three '0' characters, so every request from
    ''' this class carries the same district value.
    ''' </summary>
    Public ReadOnly Property District As String
      Get
        Return New String("0"c, _C_DISTRICT_LEN)
      End Get
    End Property
    Public Property FromDate As DateTime
      Set(ByVal Value As DateTime)
        _FromDate = Value
      End Set
      Get
        Return _FromDate
      End Get
    End Property
    Public Property ToDate As DateTime
      Set(ByVal Value As DateTime)
        _ToDate = Value
      End Set
      Get
        Return _ToDate
      End Get
    End Property
    Public Property SaveID As String
      Set(ByVal Value As String)
        _SaveID = Value
      End Set
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_SaveID), 8, " "c, True)
      End Get
    End Property
    Public Property RunType As String
      Set(ByVal Value As String)
        _RunType = Value
      End Set
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_RunType), 4, " "c, True)
      End Get
    End Property
    Public Property ModuleType As String
      Set(ByVal Value As String)
        _ModuleType = Value
      End Set
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_ModuleType), 6, " "c, True)
      End Get
    End Property
    ''' <summary>
    ''' RFU is always 14 spaces, whatever _RFU holds.
    ''' </summary>
    Public ReadOnly Property RFU As String
      Get
        Return Space(_C_RFU_LEN)
      End Get
    End Property
    ''' <summary>
    ''' A date that isZeroDate reports as zero becomes 10 spaces. Any other date goes through Format
    ''' with MM/dd/yyyy, giving a two-digit month, a two-digit day and a four-digit year. In .NET
    ''' date formats the '/' stands for the current culture's date separator.
    ''' </summary>
    Private Function FromDateFormatted() As String
      If isZeroDate(_FromDate) Then
        Return Space(_C_FROMDATE_LEN)
      Else
        Return Format(_FromDate, "MM/dd/yyyy")
      End If
    End Function
    ''' <summary>
    ''' Applies the same rule as FromDateFormatted to the upper bound, so either end of the range
    ''' can be left blank on its own.
    ''' </summary>
    Private Function ToDateFormatted() As String
      If isZeroDate(_ToDate) Then
        Return Space(_C_TODATE_LEN)
      Else
        Return Format(_ToDate, "MM/dd/yyyy")
      End If
    End Function
    ''' <summary>
    ''' Fixed zeros for district come first, then the two formatted dates, then the padded save ID,
    ''' run type and module type, and finally the 14 spaces of RFU.
    ''' </summary>
    Public Function AsString() As String
      Dim objRetStr As New StringBuilder
      objRetStr.Append(Me.District)
      objRetStr.Append(FromDateFormatted())
      objRetStr.Append(ToDateFormatted())
      objRetStr.Append(SaveID)
      objRetStr.Append(RunType)
      objRetStr.Append(ModuleType)
      objRetStr.Append(RFU)
      Return objRetStr.ToString
    End Function

  End Class

  ''' <summary>
  ''' One row of the PAY production run list reply, decoded by FromString only from a string of
  ''' exactly LENGTH characters.
  ''' </summary>
  Public Class WarrantPAYPDFProductionRun
    ''' <summary>
    ''' The field widths below add up to 173 of these 174 characters, and the final character is not
    ''' assigned to any field.
    ''' </summary>
    Public Const LENGTH As Integer = 174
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
    ''' <summary>
    ''' Every property here is a read-only view of a field that FromString fills. Each getter trims
    ''' and pads with spaces and True, including DocumentID and ViewCount, which the APY list row
    ''' pads with '0'.
    ''' </summary>
    Public ReadOnly Property SaveID As String
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_SaveID), 8, " "c, True)
      End Get
    End Property

    Public ReadOnly Property RunType As String
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_RunType), 4, " "c, True)
      End Get
    End Property

    Public ReadOnly Property DocumentID As String
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_DocumentID), 9, " "c, True)
      End Get
    End Property

    Public ReadOnly Property DocumentDate As String
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_DocumentDate), _C_DOCUMENTDATE_LEN, " "c, True)
      End Get
    End Property

    Public ReadOnly Property DocumentDescription As String
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_DocumentDescription), _C_DOCUMENTDESCRIPTION_LEN, " "c, True)
      End Get
    End Property

    Public ReadOnly Property FileType As String
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_FileType), _C_FILETYPE_LEN, " "c, True)
      End Get
    End Property

    Public ReadOnly Property FileUploadDate As String
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_FileUploadDate), _C_FILEUPLOADDATE_LEN, " "c, True)
      End Get
    End Property

    Public ReadOnly Property ViewCount As String
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_ViewCount), _C_VIEWCOUNT_LEN, " "c, True)
      End Get
    End Property

    Public ReadOnly Property LastViewUser As String
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_LastViewUser), _C_LASTVIEWUSER_LEN, " "c, True)
      End Get
    End Property
    Public ReadOnly Property LastViewDate As String
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_LastViewDate), _C_LASTVIEWDATE_LEN, " "c, True)
      End Get
    End Property
    Public ReadOnly Property LastViewTime As String
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_LastViewTime), _C_LASTVIEWTIME_LEN, " "c, True)
      End Get
    End Property
    Public ReadOnly Property RFU As String
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_RFU), _C_RFU_LEN, " "c, True)
      End Get
    End Property
    ''' <summary>
    ''' Unlike the APY list row, this parser returns Nothing for any length other than 174, and it
    ''' leaves any earlier field values in place when it does. A Nothing input becomes 174 spaces
    ''' and so decodes to blank fields.
    ''' </summary>
    Public Function FromString(ByVal s As String) As WarrantPAYPDFProductionRun
      If (s Is Nothing) Then s = Space(WarrantPAYPDFProductionRun.LENGTH)
      If s.Length <> WarrantPAYPDFProductionRun.LENGTH Then
        Return Nothing
      End If
      Dim position As Integer = 1
      ' Assigns backing fields directly because the properties have no setters. The positions are
      ' SaveID 1-8, RunType 9-12, DocumentID 13-21, DocumentDate 22-31 and description 32-91.
      _SaveID = Mid(s, position, _C_SAVEID_LEN)
      position += _C_SAVEID_LEN
      _RunType = Mid(s, position, _C_RUNTYPE_LEN)
      position += _C_RUNTYPE_LEN
      _DocumentID = Mid(s, position, _C_DOCUMENTID_LEN)
      position += _C_DOCUMENTID_LEN
      _DocumentDate = Mid(s, position, _C_DOCUMENTDATE_LEN)
      position += _C_DOCUMENTDATE_LEN
      _DocumentDescription = Mid(s, position, _C_DOCUMENTDESCRIPTION_LEN)
      position += _C_DOCUMENTDESCRIPTION_LEN
      ' FileType is 92-95, upload date 96-105, view count 106-109, last viewer 110-139, last view
      ' date 140-149, last view time 150-154 and RFU 155-173.
      _FileType = Mid(s, position, _C_FILETYPE_LEN)
      position += _C_FILETYPE_LEN
      _FileUploadDate = Mid(s, position, _C_FILEUPLOADDATE_LEN)
      position += _C_FILEUPLOADDATE_LEN
      _ViewCount = Mid(s, position, _C_VIEWCOUNT_LEN)
      position += _C_VIEWCOUNT_LEN
      _LastViewUser = Mid(s, position, _C_LASTVIEWUSER_LEN)
      position += _C_LASTVIEWUSER_LEN
      _LastViewDate = Mid(s, position, _C_LASTVIEWDATE_LEN)
      position += _C_LASTVIEWDATE_LEN
      _LastViewTime = Mid(s, position, _C_LASTVIEWTIME_LEN)
      position += _C_LASTVIEWTIME_LEN
      _RFU = Mid(s, position, _C_RFU_LEN)
      position += _C_RFU_LEN
      Return Me
    End Function

  End Class

  ''' <summary>
  ''' Request for one production-run document. LENGTH 42 is 3+9+2+8+20, the widths AsString requests
  ''' for its five fields.
  ''' </summary>
  Public Class WarrantPAYPDFProductionRunDocParms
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

    ''' <summary>
    ''' No member assigns _DistrictNumber, so this getter always formats the field's initial value,
    ''' padded with '0' to width 3.
    ''' </summary>
    Public ReadOnly Property DistrictNumber As String
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_DistrictNumber), 3, "0"c, False)
      End Get
    End Property


    ''' <summary>
    ''' DocumentID is space-padded with True here, while WarrantAPYPDFParms zero-pads its DocumentID
    ''' to the same width of 9.
    ''' </summary>
    Public Property DocumentID As String
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_DocumentID), 9, " "c, True)
      End Get
      Set(ByVal Value As String)
        _DocumentID = Value
      End Set
    End Property

    ''' <summary>
    ''' RunType is 2 characters in this request, while the production run record and the list
    ''' requests use 4.
    ''' </summary>
    Public Property RunType As String
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_RunType), 2, " "c, True)
      End Get
      Set(ByVal Value As String)
        _RunType = Value
      End Set
    End Property

    Public Property SaveID As String
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_SaveID), 8, " "c, True)
      End Get
      Set(ByVal Value As String)
        _SaveID = Value
      End Set
    End Property

    ''' <summary>
    ''' _RFU is never assigned in this class, so RFU always formats its initial value to 20
    ''' characters.
    ''' </summary>
    Public ReadOnly Property RFU As String
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_RFU), _C_RFU_LEN, " "c, True)
      End Get
    End Property

    ''' <summary>
    ''' Appends district, document ID, run type, save ID and RFU in layout order, giving the 42
    ''' characters counted by LENGTH.
    ''' </summary>
    Public Function AsString() As String
      Dim objRetStr As New StringBuilder
      objRetStr.Append(DistrictNumber)
      objRetStr.Append(DocumentID)
      objRetStr.Append(RunType)
      objRetStr.Append(SaveID)
      objRetStr.Append(RFU)
      Return objRetStr.ToString
    End Function
  End Class

  ''' <summary>
  ''' Reply carrying a production-run document. It has the same structure as WarrantAPYPDF: a
  ''' 13-character header plus contents held in a separate array.
  ''' </summary>
  Public Class WarrantPAYPDFProductionRunDoc
    Private Const _C_FILETYPE_LEN As Integer = 4
    Private Const _C_FILESIZE_LEN As Integer = 9
    Private _FileType As String = ""
    Private _FileSize As String = ""
    Private _FileContents() As Char
    Private _Length As Integer

    Public Property Length As Integer
      Get
        Return _Length
      End Get
      Set(ByVal Value As Integer)
        _Length = Value
      End Set
    End Property
    Public Property FileType As String
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_FileType), _C_FILETYPE_LEN, " "c, True)
      End Get
      Set(ByVal Value As String)
        _FileType = Value
      End Set
    End Property
    Public Property FileSize As String
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_FileSize), _C_FILESIZE_LEN, "0"c, False)
      End Get
      Set(ByVal Value As String)
        _FileSize = Value
      End Set
    End Property
    Public Property FileContents As Char()
      Get
        Return _FileContents
      End Get
      Set(ByVal Value As Char())
        _FileContents = Value
      End Set
    End Property

    ''' <summary>
    ''' Returns Nothing for a Nothing header. Otherwise it reads FileType from characters 1-4 and
    ''' FileSize from 5-13, and stores C as the contents.
    ''' </summary>
    Public Function FromString(ByVal s As String, ByVal C() As Char) As WarrantPAYPDFProductionRunDoc
      If s Is Nothing Then
        Return Nothing
      End If
      Dim position As Integer = 1
      ' Length is the header length plus the contents length, the same sum
      ' WarrantAPYPDF.FromString computes.
      Me.Length = s.Length + C.Length
      Me.FileType = Mid(s, position, _C_FILETYPE_LEN)
      position += _C_FILETYPE_LEN
      Me.FileSize = Mid(s, position, _C_FILESIZE_LEN)
      position += _C_FILESIZE_LEN
      Me.FileContents = C
      Return Me
    End Function
  End Class

  ''' <summary>
  ''' APY counterpart of WarrantPAYPDFProductionRunListParms with the same field order and widths,
  ''' except that District can be set by the caller.
  ''' </summary>
  Public Class WarrantAPYPDFProductionRunListParms
    Public Const LENGTH As Integer = 53

    Private Const _C_DISTRICT_LEN As Integer = 3
    Private Const _C_FROMDATE_LEN As Integer = 10
    Private Const _C_TODATE_LEN As Integer = 10
    Private Const _C_SAVEID_LEN As Integer = 8
    Private Const _C_RUNTYPE_LEN As Integer = 4
    Private Const _C_MODULETYPE_LEN As Integer = 6
    Private Const _C_RFU_LEN As Integer = 14
    Private _District As String = ""
    Private _FromDate As DateTime
    Private _ToDate As DateTime
    Private _SaveID As String = ""
    Private _RunType As String = ""
    Private _ModuleType As String = ""
    Private _RFU As String = ""
    ''' <summary>
    ''' District is left-padded with '0' but not trimmed or shortened, so "7" gives "007". A
    ''' four-character value stays four characters and shifts every later field one position to the
    ''' right.
    ''' </summary>
    Public Property District As String
      Get
        Return _District.PadLeft(3, "0"c)
      End Get
      Set(ByVal Value As String)
        _District = Value
      End Set
    End Property
    Public Property FromDate As DateTime
      Set(ByVal Value As DateTime)
        _FromDate = Value
      End Set
      Get
        Return _FromDate
      End Get
    End Property
    Public Property ToDate As DateTime
      Set(ByVal Value As DateTime)
        _ToDate = Value
      End Set
      Get
        Return _ToDate
      End Get
    End Property
    Public Property SaveID As String
      Set(ByVal Value As String)
        _SaveID = Value
      End Set
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_SaveID), 8, " "c, True)
      End Get
    End Property
    Public Property RunType As String
      Set(ByVal Value As String)
        _RunType = Value
      End Set
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_RunType), 4, " "c, True)
      End Get
    End Property
    Public Property ModuleType As String
      Set(ByVal Value As String)
        _ModuleType = Value
      End Set
      Get
        Return CoreRoutines.GetFixedLengthString(Trim(_ModuleType), 6, " "c, True)
      End Get
    End Property
    Public ReadOnly Property RFU As String
      Get
        Return Space(_C_RFU_LEN)
      End Get
    End Property
    ''' <summary>
    ''' Returns 10 spaces for a date isZeroDate reports as zero, and MM/dd/yyyy text otherwise,
    ''' matching the PAY request's rule.
    ''' </summary>
    Private Function FromDateFormatted() As String
      If isZeroDate(_FromDate) Then
        Return Space(_C_FROMDATE_LEN)
      Else
        Return Format(_FromDate, "MM/dd/yyyy")
      End If
    End Function
    Private Function ToDateFormatted() As String
      If isZeroDate(_ToDate) Then
        Return Space(_C_TODATE_LEN)
      Else
        Return Format(_ToDate, "MM/dd/yyyy")
      End If
    End Function
    ''' <summary>
    ''' Uses the same field order as the PAY list request but starts with the caller's district
    ''' instead of fixed zeros.
    ''' </summary>
    Public Function AsString() As String
      Dim objRetStr As New StringBuilder
      objRetStr.Append(District)
      objRetStr.Append(FromDateFormatted())
      objRetStr.Append(ToDateFormatted())
      objRetStr.Append(SaveID)
      objRetStr.Append(RunType)
      objRetStr.Append(ModuleType)
      objRetStr.Append(RFU)
      Return objRetStr.ToString
    End Function


  End Class
End Class
