Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

''' <summary>
''' Warrant requests on the main socket (GLD/WARR/GENERAL): searches, warrant addresses and account
''' lines, cancel and uncancel. Each call sends its request, waits with DoEvents for the reply whose
''' task key matches, and returns what the reply held.
''' </summary>
Partial Public NotInheritable Class WarrantManager
    ''' <summary>
    ''' Command "16" reads, "17" changes; reply status "03" is the only status treated as success
    ''' anywhere in this class.
    ''' </summary>
    Private Const CMD_READ As String = "16"
    Private Const CMD_CHANGE As String = "17"
    Private Const STR_03 As String = "03"

    ''' <summary>
    ''' Set while a request waits for its reply; it is shared by every caller of SendRequest,
    ''' including the HR lists in W4Manager, so only one request can be outstanding at a time.
    ''' </summary>
    Private Shared _IsProcessing As Boolean = False
    ''' <summary>
    ''' Reply state filled by ProcessReply; it describes the last request and is overwritten by the
    ''' next SendRequest.
    ''' </summary>
    Private Shared _replyKey As String
    Private Shared _replyStatus As String
    Private Shared _replyInfo As String
    Private Shared _replyRecords() As String

#Region " Request and reply "

    ''' <summary>Sends one request and waits for its reply; returns the reply status.</summary>
    Private Shared Function SendRequest(ByRef SearchSocket As TELTANORSocketProxy, ByVal cmd As String, ByVal opt As String, ByVal data As String) As String
        ' Uses the GLD.WARR.GENERAL task and the _SCB callback, so every warrant request below
        ' goes through the same wait and reply path.
        Return SendRequest(SearchSocket, _SCB, New ServerTaskInfo("GLD", "WARR", "GENERAL"), cmd, opt, data)
    End Function

    ''' <summary>
    ''' The callback of the pending request, kept so ProcessReply can read its cached records and
    ''' detach itself from it.
    ''' </summary>
    Private Shared _replyCallBack As MySocketCallBack

    ''' <summary>Sends one request on a socket and waits for its reply; returns the reply status (ReplyRecords holds its records).</summary>
    Friend Shared Function SendRequest(ByVal SearchSocket As TELTANORSocketProxy, ByVal callBack As MySocketCallBack, ByVal taskInfo As ServerTaskInfo, ByVal cmd As String, ByVal opt As String, ByVal data As String) As String
        ' A call made while another request is waiting, for example from an event run by DoEvents,
        ' returns "" at once; "" never equals "03", so callers treat it as failure.
        If _IsProcessing Then Return ""
        _replyCallBack = callBack
        ' Records are cached and cleared first so the reply's records, not those of an earlier
        ' reply, are read in ProcessReply.
        callBack.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        callBack.ResetRecords()
        callBack.SuppressStatus = True
        ' The handler is attached for this request only and removed by ProcessReply once the
        ' matching reply arrives.
        AddHandler callBack.NotifyReceiveComplete, AddressOf ProcessReply
        ' The reply is matched on this key, e.g. "GLD.WARR.GENERAL.16.01" for a warrant search.
        _replyKey = taskInfo.Task_App & "." & taskInfo.Task_Module & "." & taskInfo.Task_Task & "." & cmd & "." & opt
        ' Cleared before sending so a reply without records or info leaves empty values instead of
        ' the previous request's data.
        _replyStatus = ""
        _replyInfo = ""
        _replyRecords = New String() {}
        ' Set before the command is sent so the wait loop below starts in the pending state.
        _IsProcessing = True

        SearchSocket.SendCommand(taskInfo, New ServerCommandInfo(taskInfo, cmd, opt, "00", "N", data))

        ' Pumps Windows messages so the socket event can run; the loop ends only when ProcessReply
        ' clears the flag.
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        Return _replyStatus
    End Function

    Friend Shared ReadOnly Property ReplyRecords As String()
        Get
            Return _replyRecords
        End Get
    End Property

    Friend Shared ReadOnly Property ReplyInfo As String
        Get
            Return _replyInfo
        End Get
    End Property

    Private Shared Sub ProcessReply(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        ' Replies for other tasks, commands or options are ignored and leave the handler attached
        ' and the wait loop running.
        If Trim(MH.strTask_App) & "." & Trim(MH.strTask_Module) & "." & Trim(MH.strTask_Task) & "." & MH.strCmd & "." & MH.strOption <> _replyKey Then Exit Sub
        ' Detaching here means later replies on the same callback cannot overwrite this reply's
        ' state.
        RemoveHandler _replyCallBack.NotifyReceiveComplete, AddressOf ProcessReply
        Try
            _replyStatus = MH.strStatus
            _replyInfo = Trim(strInfo)
            Dim records() As String = _replyCallBack.Records
            ' Records are split only when the cache has a first element and the header gives a
            ' positive record size; otherwise the empty array set before sending remains.
            If records IsNot Nothing AndAlso records(LBound(records)) IsNot Nothing AndAlso CInt(MH.strRec_Size) > 0 Then
                ' The cached data is cut into records using the record size carried in the reply
                ' header.
                _replyRecords = modGlobal.SplitRecords(records, CInt(MH.strRec_Size))
            End If
        Catch ex As Exception
        Finally
            ' Clearing the flag in Finally ends the wait loop even when reading the reply throws;
            ' the status may already be set at that point.
            _IsProcessing = False
        End Try
    End Sub

    ''' <summary>District, fiscal year and warrant number as the server keys a warrant: 3 + 4 + 8.</summary>
    Private Shared Function WarrantKey(ByVal dist As String, ByVal fy As String, ByVal warrantNo As String) As String
        ' The 15-character warrant key: district fixed to 3 with '0' fill, getFullYear of the
        ' fiscal year, warrant number fixed to 8 with '0' fill.
        Return GetFixedLengthString(Trim(dist), 3, "0"c, False) & getFullYear(fy) & GetFixedLengthString(Trim(warrantNo), 8, "0"c, False)
    End Function

    Private Shared Function CCYYMMDD(ByVal d As Date) As String
        ' A zero date is sent as eight zeros; any other date in yyyyMMdd form.
        Return If(isZeroDate(d), "00000000", d.ToString("yyyyMMdd"))
    End Function

#End Region

#Region " Warrant records and search "

    Public Class WarrantRecord
        Public Property Value As GLDSYS.WARRANT
        Public Property PeriodEnd As Date
        Public Property CancelPending As Boolean
        Public Property ReissuePending As Boolean
        Public Property Comment As String = ""

        ''' <summary>A search reply record: the WARRANT record, then period end (CCYYMMDD), cancel and
        ''' reissue pending flags (Y/N) and a 30-character comment.</summary>
        Friend Shared Function Parse(ByVal s As String) As WarrantRecord
            ' The WARRANT length depends on the server data type of the shared _MySocketProxy, not
            ' of the socket the search went out on.
            Dim size As Integer = GLDSYS.WARRANT.GetSize(_MySocketProxy.ServerDataType)
            ' The 40 extra characters are the period end 8, the two flags and the comment 30;
            ' padding lets a short record parse, with missing flags reading as not pending and a
            ' blank comment.
            s = s.PadRight(size + 40)
            Dim r As New WarrantRecord
            r.Value = New GLDSYS.WARRANT(Nothing).FromString(s.Substring(0, size), _MySocketProxy.ServerDataType)
            r.PeriodEnd = getDateFromCCYYMMDDString(s.Substring(size, 8))
            r.CancelPending = s.Substring(size + 8, 1) = "Y"
            r.ReissuePending = s.Substring(size + 9, 1) = "Y"
            r.Comment = s.Substring(size + 10, 30).Trim
            Return r
        End Function
    End Class

    Public Class WarrantRecords
        Public Property Warrants As WarrantRecord()
    End Class

    Public Class WarrantSearchParms
        ''' <summary>
        ''' Defaults: APY warrants, status "A" for all, "0" for no SSN or employee id, and a blank
        ''' hand-warrant flag.
        ''' </summary>
        Public WarrantType As String = "APY"
        Public Dist As String = ""
        Public FY As String = ""
        Public WarrantFrom As String = ""
        Public WarrantTo As String = ""
        Public DateFrom As Date = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2.ZERO_DATE
        Public DateTo As Date = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2.ZERO_DATE
        Public Status As String = "A"
        Public ssn_empid As String = "0"
        Public HandWarrantFlag As String = " "

        Public Sub New()
        End Sub

        Public Sub New(ByVal warrantType As String, ByVal dist As String, ByVal fy As String, ByVal warrantFrom As String, ByVal warrantTo As String,
                       ByVal dateFrom As Date, ByVal dateTo As Date, ByVal status As String, ByVal ssn_empid As String, ByVal handWarrantFlag As String)
            Me.WarrantType = warrantType : Me.Dist = dist : Me.FY = fy : Me.WarrantFrom = warrantFrom : Me.WarrantTo = warrantTo
            Me.DateFrom = dateFrom : Me.DateTo = dateTo : Me.Status = status : Me.ssn_empid = ssn_empid : Me.HandWarrantFlag = handWarrantFlag
        End Sub

        ''' <summary>type 3, district 3 (spaces: all), year 4 (spaces: all), from 8, to 8 (spaces: any),
        ''' date from/to CCYYMMDD (zeros: none), status 1 ("A" all), SSN or employee id 9, hand flag 1.</summary>
        Public Function AsString() As String
            ' A numeric value is zero-filled to its width; anything else, including "", becomes
            ' spaces, which the layout reads as all or any.
            Dim numberOrBlank = Function(v As String, n As Integer) If(IsNumeric(v), GetFixedLengthString(Trim(v), n, "0"c, False), Space(n))
            ' The whole string is 53 characters; an ssn_empid of "0" is sent as blanks, the same
            ' as no filter.
            Return GetFixedLengthString(WarrantType, 3) & numberOrBlank(Dist, 3) & If(IsNumeric(FY), getFullYear(FY), Space(4)) &
                   numberOrBlank(WarrantFrom, 8) & numberOrBlank(WarrantTo, 8) & CCYYMMDD(DateFrom) & CCYYMMDD(DateTo) &
                   GetFixedLengthString(Status, 1) & GetFixedLengthString(If(Trim(ssn_empid) = "0", "", Trim(ssn_empid)), 9) & GetFixedLengthString(HandWarrantFlag, 1)
        End Function
    End Class

    Private Shared Function ToWarrantRecords(ByVal status As String) As WarrantRecords
        ' A failed request and a successful one without records both give Nothing, not an empty
        ' list.
        If status <> STR_03 OrElse _replyRecords.Length = 0 Then Return Nothing
        Return New WarrantRecords With {.Warrants = _replyRecords.Select(Function(r) WarrantRecord.Parse(r)).ToArray}
    End Function

    ''' <summary>Warrants of a type by district, year, number range, date-paid range and status.</summary>
    Public Shared Function SearchWarrants(ByRef SearchSocket As TELTANORSocketProxy, ByVal parms As WarrantSearchParms) As WarrantRecords
        Return ToWarrantRecords(SendRequest(SearchSocket, CMD_READ, "01", parms.AsString))
    End Function

    ''' <summary>PAY warrants by district, year, number range and date paid (the PAY hand-warrant panels).</summary>
    Public Shared Function SearchDeferredWarrants(ByRef SearchSocket As TELTANORSocketProxy, ByVal parms As WarrantSearchParms) As WarrantRecords
        ' Changes the caller's parms object, so its WarrantType stays "PAY" after the call.
        parms.WarrantType = "PAY"
        Return SearchWarrants(SearchSocket, parms)
    End Function

    ''' <summary>PAY warrants of an employee (SSN) by date paid.</summary>
    Public Shared Function SearchWarrantsBySSN(ByRef SearchSocket As TELTANORSocketProxy, ByVal parms As WarrantSearchParms) As WarrantRecords
        ' Same as SearchDeferredWarrants: the type is forced to "PAY" on the caller's object and
        ' the search is otherwise identical.
        parms.WarrantType = "PAY"
        Return SearchWarrants(SearchSocket, parms)
    End Function

#End Region

#Region " Warrant address and account lines "

    ''' <summary>The district, fiscal year and number of one warrant.</summary>
    Public Class WarrantKeyParms
        ''' <summary>
        ''' Read-only, so one key object always describes the same warrant.
        ''' </summary>
        Public ReadOnly Dist, FY, WarrantNo As String
        Public Sub New(ByVal dist As String, ByVal fy As String, ByVal warrantNo As String)
            Me.Dist = dist : Me.FY = fy : Me.WarrantNo = warrantNo
        End Sub
        Friend Function AsString() As String
            ' Gives the 15-character key built by WarrantKey.
            Return WarrantKey(Dist, FY, WarrantNo)
        End Function
    End Class

    Public Class D_WARRANT_ADDRESSSearchParms
        Inherits WarrantKeyParms
        Public Sub New(ByVal dist As String, ByVal fy As String, ByVal warrantNo As String)
            MyBase.New(dist, fy, warrantNo)
        End Sub
    End Class

    Public Class D_WARRANT_ADDRRecord
        Public Property Value As GLDSYS.D_WARRANT_ADDR
    End Class

    ''' <summary>The warrant's remit address, or Nothing.</summary>
    Public Shared Function GetD_WARRANT_ADDR(ByRef SearchSocket As TELTANORSocketProxy, ByVal parms As D_WARRANT_ADDRESSSearchParms) As D_WARRANT_ADDRRecord
        ' Only the first reply record is parsed; any further records are ignored.
        If SendRequest(SearchSocket, CMD_READ, "03", parms.AsString) <> STR_03 OrElse _replyRecords.Length = 0 Then Return Nothing
        Return New D_WARRANT_ADDRRecord With {.Value = New GLDSYS.D_WARRANT_ADDR(Nothing).FromString(_replyRecords(0), _MySocketProxy.ServerDataType)}
    End Function

    Public Class APYAccountsSearchParms
        Inherits WarrantKeyParms
        Public Sub New(ByVal dist As String, ByVal fy As String, ByVal warrantNo As String)
            MyBase.New(dist, fy, warrantNo)
        End Sub
    End Class

    Public Class APYAccountsRecord
        Public Property Value As GLDSYS.D_APY_ACCOUNT
    End Class

    Public Class APYAccountsRecords
        Public Property APYAccounts As APYAccountsRecord()
    End Class

    ''' <summary>The AP warrant's account lines, in server order (none: an empty list).</summary>
    Public Shared Function GetAPYAccounts(ByRef SearchSocket As TELTANORSocketProxy, ByVal parms As APYAccountsSearchParms) As APYAccountsRecords
        Dim status As String = SendRequest(SearchSocket, CMD_READ, "04", parms.AsString)
        ' Unlike the searches, a failed request gives an empty list rather than Nothing.
        Dim lines = If(status = STR_03, _replyRecords, New String() {})
        ' Each line is parsed with the server data type of the shared _MySocketProxy.
        Return New APYAccountsRecords With {.APYAccounts = lines.Select(Function(r) New APYAccountsRecord With {.Value = New GLDSYS.D_APY_ACCOUNT(Nothing).FromString(r, _MySocketProxy.ServerDataType)}).ToArray}
    End Function

#End Region

#Region " Cancel and uncancel "

    Public Class CancelWarrantParms
        Public Dist As String = ""
        Public FY As String = ""
        Public WarrantNo As String = ""
        Public CancelDesc As String = ""
        Public LogonDist As String = ""
        Public LogonYear As String = ""
        Public WarrantDate As Date = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2.ZERO_DATE
        Public CancelDate As Date = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2.ZERO_DATE
        Public CashTransferFlag As Boolean

        ''' <summary>warrant key 15, cancel date 8, reason 30, cash transfer Y/N, warrant date 8,
        ''' logon year 4, logon district 3.</summary>
        Public Function AsString() As String
            ' 69 characters: key 15, cancel date 8, reason 30, flag 1, warrant date 8, logon year
            ' 4, logon district 3.
            Return WarrantKey(Dist, FY, WarrantNo) & CCYYMMDD(CancelDate) & GetFixedLengthString(CancelDesc, 30) & If(CashTransferFlag, "Y", "N") &
                   CCYYMMDD(WarrantDate) & getFullYear(LogonYear) & GetFixedLengthString(Trim(LogonDist), 3, "0"c, False)
        End Function
    End Class

    ''' <summary>The outcome of a change request: OK on status 03; the server's message either way.</summary>
    Public Class ChangeResponse
        ''' <summary>
        ''' True only when the reply status was "03".
        ''' </summary>
        Public ReadOnly IsOK As Boolean
        Private ReadOnly _message As String
        Friend Sub New(ByVal ok As Boolean, ByVal message As String)
            IsOK = ok
            _message = message
        End Sub
        Public Overrides Function ToString() As String
            Return _message
        End Function
    End Class

    Public Class CancelWarrantResponse
        Inherits ChangeResponse
        Friend Sub New(ByVal ok As Boolean, ByVal message As String)
            MyBase.New(ok, message)
        End Sub
    End Class

    Public Class UncancelWarrantResponse
        Inherits ChangeResponse
        Friend Sub New(ByVal ok As Boolean, ByVal message As String)
            MyBase.New(ok, message)
        End Sub
    End Class

    Public Shared Function CancelWarrant(ByRef SearchSocket As TELTANORSocketProxy, ByVal parms As CancelWarrantParms) As CancelWarrantResponse
        Dim status As String = SendRequest(SearchSocket, CMD_CHANGE, "01", parms.AsString)
        ' The message is the trimmed info text of the reply, given whether the cancel worked or
        ' not.
        Return New CancelWarrantResponse(status = STR_03, _replyInfo)
    End Function

    Public Class UncancelWarrantParms
        Public LogonDist As String = ""
        Public LogonYear As String = ""
        Public WarrantNo As String = ""
    End Class

    ''' <summary>Uncancels the warrant of that district, year and number.</summary>
    Public Shared Function UncancelWarrant(ByRef SearchSocket As TELTANORSocketProxy, ByVal parms As UncancelWarrantParms) As UncancelWarrantResponse
        ' The LogonDist and LogonYear fields form the district and year of the warrant key.
        Dim status As String = SendRequest(SearchSocket, CMD_CHANGE, "02", WarrantKey(parms.LogonDist, parms.LogonYear, parms.WarrantNo))
        Return New UncancelWarrantResponse(status = STR_03, _replyInfo)
    End Function

#End Region

#Region " Online warrant images "

    ''' <summary>Online warrant images are not offered (the view items stay hidden); nothing is found.</summary>
    Public Shared Function DoesAPYWarrantOnlineImageExist(ByVal diNo As String, ByVal warrantNo As String, ByRef fileName As String) As Boolean
        ' Always reports no image and clears fileName.
        fileName = ""
        Return False
    End Function

    Public Shared Function ViewAPYWarrant(ByVal diNo As String, ByVal veNo As String, ByVal warrantNo As String, ByVal owner As IntPtr, ByRef message As String) As Boolean
        ' Always fails, with a message naming the trimmed warrant number.
        message = "No online image of warrant " & Trim(warrantNo)
        Return False
    End Function

#End Region

#Region " PAY warrants "

    Public Class PAYAccountsSearchParms
        Inherits WarrantKeyParms
        Public Sub New(ByVal dist As String, ByVal fy As String, ByVal warrantNo As String)
            MyBase.New(dist, fy, warrantNo)
        End Sub
    End Class

    Public Class PAYAccountsRecord
        Public Property Value As GLDSYS.D_PAY_WARRANT_ACCOUNT
    End Class

    Public Class PAYAccountsRecords
        Public Property PAYAccounts As PAYAccountsRecord()
    End Class

    ''' <summary>The PAY warrant's account lines, in server order (none: an empty list).</summary>
    Public Shared Function GetPAYAccounts(ByRef SearchSocket As TELTANORSocketProxy, ByVal parms As PAYAccountsSearchParms) As PAYAccountsRecords
        ' Same steps as GetAPYAccounts with read option "05" and PAY account records.
        Dim status As String = SendRequest(SearchSocket, CMD_READ, "05", parms.AsString)
        Dim lines = If(status = STR_03, _replyRecords, New String() {})
        Return New PAYAccountsRecords With {.PAYAccounts = lines.Select(Function(r) New PAYAccountsRecord With {.Value = New GLDSYS.D_PAY_WARRANT_ACCOUNT(Nothing).FromString(r, _MySocketProxy.ServerDataType)}).ToArray}
    End Function

    Public Class CancelPAYWarrantParms
        Public PAYWarrantDate As Date = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2.ZERO_DATE
        Public CancelDateDate As Date = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2.ZERO_DATE
        Public WarrantYear As String = ""
        Public FiscalYear As String = ""
        Public EffectiveYear As String = ""
        Public EffectiveQuarter As String = ""
        Public Description As String = ""
        Public WarrantDistrict As String = ""
        Public WarrantNo As String = ""
        Public LogonDistrict As String = ""
        Public LogonYear As String = ""
        Public CancelFlag As String = ""

        ''' <summary>warrant key 15, cancel date 8, reason 30, cancel FY 4, effective year 4, quarter 1,
        ''' logon year 4, logon district 3, cancel flag 1.</summary>
        Public Function AsString() As String
            ' 70 characters; unlike the logon year, FiscalYear and EffectiveYear are sent as
            ' given, fixed to 4 characters without getFullYear.
            Return WarrantKey(WarrantDistrict, WarrantYear, WarrantNo) & CCYYMMDD(CancelDateDate) & GetFixedLengthString(Description, 30) &
                   GetFixedLengthString(FiscalYear, 4) & GetFixedLengthString(EffectiveYear, 4) & GetFixedLengthString(EffectiveQuarter, 1) &
                   getFullYear(LogonYear) & GetFixedLengthString(Trim(LogonDistrict), 3, "0"c, False) & GetFixedLengthString(CancelFlag, 1)
        End Function
    End Class

    Public Class CancelPAYWarrantResponse
        Inherits ChangeResponse
        Friend Sub New(ByVal ok As Boolean, ByVal message As String)
            MyBase.New(ok, message)
        End Sub
    End Class

    Public Shared Function CancelPAYWarrant(ByRef SearchSocket As TELTANORSocketProxy, ByVal parms As CancelPAYWarrantParms) As CancelPAYWarrantResponse
        Dim status As String = SendRequest(SearchSocket, CMD_CHANGE, "03", parms.AsString)
        Return New CancelPAYWarrantResponse(status = STR_03, _replyInfo)
    End Function

    Public Class UncancelPayWarrantParms
        Public District As String = ""
        Public Year As String = ""
        Public WarrNumber As String = ""
        Public ErrorMessage As String = ""
    End Class

    ''' <summary>Uncancels a PAY warrant (13/02, as frmWARUCP sends it); the server's message, on success
    ''' followed by its record, goes to ErrorMessage.</summary>
    Public Shared Function UncancelPAYWarrant(ByRef SearchSocket As TELTANORSocketProxy, ByVal parms As UncancelPayWarrantParms) As Boolean
        ' District zero-filled on the left to at least 3 characters, then getFullYear of the year,
        ' then the warrant number exactly as given, without padding.
        Dim status As String = SendRequest(SearchSocket, "13", "02", Trim(parms.District).PadLeft(3, "0"c) & getFullYear(parms.Year) & parms.WarrNumber)
        ' On success with records, e.g. info "Done" and first record "X" gives "Done" + CRLF +
        ' "X"; otherwise only the info text.
        parms.ErrorMessage = _replyInfo & If(status = STR_03 AndAlso _replyRecords.Length > 0, vbCrLf & Trim(_replyRecords(0)), "")
        Return status = STR_03
    End Function

    Public Shared Function DoesPAYWarrantOnlineImageExist(ByVal diNo As String, ByVal warrantNo As String, ByRef fileName As String) As Boolean
        ' Delegates, so PAY warrants behave like AP warrants: no image and an empty fileName.
        Return DoesAPYWarrantOnlineImageExist(diNo, warrantNo, fileName)
    End Function

    Public Shared Function ViewPAYWarrant(ByVal diNo As String, ByVal veNo As String, ByVal warrantNo As String, ByVal owner As IntPtr, ByRef message As String) As Boolean
        ' Delegates to ViewAPYWarrant, which always fails with the same message.
        Return ViewAPYWarrant(diNo, veNo, warrantNo, owner, message)
    End Function

#End Region

#Region " Hand warrants "

    ''' <summary>Search criteria for hand warrants: a warrant search limited to hand warrants.</summary>
    Public Class HANDWarrantSearchParms
        Inherits WarrantSearchParms
        Public Sub New()
            ' Only the hand flag differs from the base defaults: APY type, status "A", no SSN.
            HandWarrantFlag = "Y"
        End Sub
        Public Sub New(ByVal warrantType As String, ByVal dist As String, ByVal fy As String, ByVal warrantFrom As String, ByVal warrantTo As String,
                       ByVal dateFrom As Date, ByVal dateTo As Date, ByVal status As String)
            ' SSN "0" is sent as blanks, so hand-warrant searches are never limited to one
            ' employee.
            MyBase.New(warrantType, dist, fy, warrantFrom, warrantTo, dateFrom, dateTo, status, "0", "Y")
        End Sub
    End Class

    Public Shared Function SearchHANDWarrants(ByRef SearchSocket As TELTANORSocketProxy, ByVal parms As HANDWarrantSearchParms) As WarrantRecords
        ' Runs the normal read 16/01 search; the "Y" hand flag in the criteria limits the result.
        Return SearchWarrants(SearchSocket, parms)
    End Function

    ''' <summary>One account line of a hand warrant, as the add sends it (90 characters).</summary>
    Public Class AddHandWarrantAccount
        Public AcctClass As String = ""
        Public Description As String = ""
        Public Payment As String = ""
        Public LiabFlag As String = ""
        Public UTFlag As String = ""
        Public UTAmt As String = ""
        Public Ten99Flag As String = ""
        Public POLine As String = ""
        Public PONumber As String = ""

        Public Function AsString() As String
            Return GetFixedLengthString(AcctClass, 30) & GetFixedLengthString(Description, 15) & GetFixedLengthString(Payment, 14) &
                   GetFixedLengthString(LiabFlag, 1) & GetFixedLengthString(UTFlag, 1) & GetFixedLengthString(UTAmt, 14) &
                   GetFixedLengthString(Ten99Flag, 1) & GetFixedLengthString(POLine, 4) & GetFixedLengthString(PONumber, 10)
        End Function
    End Class

    ''' <summary>The remit name and address printed on a hand warrant (154 characters).</summary>
    Public Class AddHANDWarrantAddressRecord
        Public VendorAddressNo As String = ""
        Public RemitName As String = ""
        Public WrAddress1 As String = ""
        Public WrAddress2 As String = ""
        Public WrAddress3 As String = ""
        Public WrCity As String = ""
        Public WrState As String = ""
        Public WrZip As String = ""

        Public Function AsString() As String
            ' 2 + 30 + 30 × 3 + 20 + 2 + 10 characters, in the order of the fields above.
            Return GetFixedLengthString(VendorAddressNo, 2) & GetFixedLengthString(RemitName, 30) & GetFixedLengthString(WrAddress1, 30) &
                   GetFixedLengthString(WrAddress2, 30) & GetFixedLengthString(WrAddress3, 30) & GetFixedLengthString(WrCity, 20) &
                   GetFixedLengthString(WrState, 2) & GetFixedLengthString(WrZip, 10)
        End Function
    End Class

    ''' <summary>
    ''' Outcome of the last AddHANDWarrant call, readable after it returns; each call overwrites all
    ''' four fields.
    ''' </summary>
    Public Shared _AddWarrantsResult As Boolean
    Public Shared _AddWarrantsFailedReason As String = ""
    Public Shared _AddWarrantAccountsResult As Boolean
    Public Shared _AddWarrantAccountsFailedReason As String = ""

    ''' <summary>Adds a hand warrant with its address (17.04), then its account lines (17.05).</summary>
    Public Shared Function AddHANDWarrant(ByRef SearchSocket As TELTANORSocketProxy, ByVal warrantRec As WarrantRecord, ByVal accounts() As AddHandWarrantAccount, ByVal address As AddHANDWarrantAddressRecord) As Boolean
        Dim warrant As GLDSYS.WARRANT = warrantRec.Value
        ' The warrant record is serialized with the socket's data type; a Nothing address is
        ' replaced by a new, empty address record so the layout keeps its length.
        _AddWarrantsResult = SendRequest(SearchSocket, CMD_CHANGE, "04", warrant.AsString(SearchSocket.ServerDataType) & If(address, New AddHANDWarrantAddressRecord).AsString) = STR_03
        _AddWarrantsFailedReason = If(_AddWarrantsResult, "", _replyInfo)
        ' Reset before the early return, so after a failed warrant add the account result is False
        ' with an empty reason.
        _AddWarrantAccountsResult = False
        _AddWarrantAccountsFailedReason = ""
        If Not _AddWarrantsResult Then Return False
        ' Nothing accounts and Nothing elements are skipped; the 90-character lines are joined
        ' with no separator, so n lines add 90 × n characters after the key.
        Dim lines As String = String.Concat(If(accounts, New AddHandWarrantAccount() {}).Where(Function(a) a IsNot Nothing).Select(Function(a) a.AsString))
        ' The key is rebuilt from the warrant record's own district, year and number, so the lines
        ' go to the warrant just added.
        _AddWarrantAccountsResult = SendRequest(SearchSocket, CMD_CHANGE, "05", WarrantKey(warrant.DiNo, warrant.YrNo, warrant.No) & lines) = STR_03
        _AddWarrantAccountsFailedReason = If(_AddWarrantAccountsResult, "", _replyInfo)
        Return _AddWarrantAccountsResult
    End Function

    Public Class DeleteHandWarrantParms
        Public Year4 As String = ""
        Public DiNo As String = ""
        Public WarrantNo As String = ""
    End Class

    Public Class DeleteWarrantResponse
        Inherits ChangeResponse
        Friend Sub New(ByVal ok As Boolean, ByVal message As String)
            MyBase.New(ok, message)
        End Sub
    End Class

    Public Shared Function DeleteWarrant(ByRef SearchSocket As TELTANORSocketProxy, ByVal parms As DeleteHandWarrantParms) As DeleteWarrantResponse
        ' The warrant key comes from DiNo, Year4 and WarrantNo; the result carries the server's
        ' info text either way.
        Dim status As String = SendRequest(SearchSocket, CMD_CHANGE, "06", WarrantKey(parms.DiNo, parms.Year4, parms.WarrantNo))
        Return New DeleteWarrantResponse(status = STR_03, _replyInfo)
    End Function

#End Region

End Class
