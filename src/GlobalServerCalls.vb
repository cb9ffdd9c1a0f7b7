' Sends lookup commands to a server through a socket proxy and blocks the caller until a callback
' on the shared _SCB object delivers the reply. Each public function builds a fixed-width search
' string, sets _SCB to cache records and clears its cache, attaches its own receive handler plus
' HandleTimeout, sets _IsProcessing, sends the command, then spins Application.DoEvents until the
' handler clears _IsProcessing. The handler checks the reply header, detaches itself or leaves
' that to the caller, parses strStatus and the records into a shared result field, and the
' function returns that field. All requests share _SCB, _IsProcessing and the result fields, so
' calls must not overlap; among the shown functions only GetDistrictRecords waits for an earlier
' request to finish before starting.
Imports TELTANORSystem
Imports TELTANORSystem.Databases

Partial Public NotInheritable Class GlobalServerCalls
    ''' <summary>
    ''' Two-digit codes used as the command, option and status fields of requests and replies; the
    ''' handlers treat status "03" as a reply that carries records and "04" as an empty one.
    ''' </summary>
    Private Const STR_01 As String = "01"
    Private Const STR_02 As String = "02"
    Private Const STR_03 As String = "03"
    Private Const STR_10 As String = "10"
    Private Const STR_04 As String = "04"
    Private Const STR_05 As String = "05"
    Private Const STR_06 As String = "06"

    ''' <summary>
    ''' Shared, per-request result slots; each call of a given kind overwrites its slot, so a value
    ''' stays meaningful only until the next call of that kind from any caller.
    ''' </summary>
    Private Shared _GetWarrantPAYPDFListResult As WarrantPAYPDFList
    Private Shared _GetWarrantPAYPDFListResults As WarrantPAYPDFList()
    Public Shared _GetWarrantPAYPDFListResultErrorMsg As String
    Private Shared _GetWarrantPAYPDFResult As WarrantPAYPDF
    Private Shared _GetWarrantPAYPDFResults As WarrantPAYPDF()
    Public Shared _GetWarrantPAYPDFResultErrorMsg As String
    Private Shared _GetWarrantPAYPDFProductionRunResult As WarrantPAYPDFProductionRun
    Private Shared _GetWarrantPAYPDFProductionRunResults As WarrantPAYPDFProductionRun()
    Public Shared _GetWarrantPAYPDFProductionRunResultErrorMsg As String
    Private Shared _GetWarrantPAYPDFProductionRunDocResult As WarrantPAYPDFProductionRunDoc
    Private Shared _GetWarrantPAYPDFProductionRunDocResults As WarrantPAYPDFProductionRunDoc()
    Public Shared _GetWarrantPAYPDFProductionRunDocResultErrorMsg As String
    Private Shared _GetWarrantAPYPDFListResult As WarrantAPYPDFList
    Private Shared _GetWarrantAPYPDFListResults As WarrantAPYPDFList()
    Public Shared _GetWarrantAPYPDFListResultErrorMsg As String
    Private Shared _GetWarrantAPYPDFResult As WarrantAPYPDF
    Private Shared _GetWarrantAPYPDFResults As WarrantAPYPDF()
    Public Shared _GetWarrantAPYPDFResultErrorMsg As String
    Private Shared _GetWarrantAPYPDFProductionRunResult As WarrantAPYPDFProductionRun
    Private Shared _GetWarrantAPYPDFProductionRunResults As WarrantAPYPDFProductionRun()
    Public Shared _GetWarrantAPYPDFProductionRunResultErrorMsg As String
    Private Shared _GetWarrantAPYPDFProductionRunDocResult As WarrantAPYPDFProductionRunDoc
    Private Shared _GetWarrantAPYPDFProductionRunDocResults As WarrantAPYPDFProductionRunDoc()
    Public Shared _GetWarrantAPYPDFProductionRunDocResultErrorMsg As String
    Private Shared _Program_Option As GLDSYS.PROGRAM_OPTION
    Private Shared _GetVendorRecordResult As VendorRecord
    Private Shared _GetVendorHoldMessageInfoResult As VendorHoldMessageInfo
    Private Shared _VendorHoldMsgInfo As VendorHoldMessageInfo
    Private Shared _getCSSFOptionRecordResult As CSSFOptionRecord
    Private Shared _GetAdditionalAcctClassValidationInfoResult As AdditionalAcctClassValidationInfo
    Private Shared _HRMFMN_Setup As Boolean
    Private Shared mySocket As TELTANORNetBase.TELTANORSocketProxy
    Private Shared _GetWROUTLResult As WROUTL
    Public Shared _GetWROUTLResultErrorMsg As String
    Private Shared _GetWROUTLSResults As WROUTL()
    Public Shared _GetWROUTLSResultsErrorMsg As String
    Private Shared _UpdateWROUTLResult As Boolean
    Public Shared _UpdateWROUTLResultErrorMsg As String
    Private Shared _GetWRSTOPSResult As WRSTOPS
    Public Shared _GetWRSTOPSResultErrorMsg As String
    Private Shared _GetWRSTOPSSResults As WRSTOPS()
    Public Shared _GetWRSTOPSSResultsErrorMsg As String
    Private Shared _UpdateWRSTOPSResult As Boolean
    Public Shared _UpdateWRSTOPSResultErrorMsg As String
    Private Shared _GetWRSTOPRResult As WRSTOPR
    Public Shared _GetWRSTOPRResultErrorMsg As String
    Private Shared _GetWRSTOPRSResults As WRSTOPR()
    Public Shared _GetWRSTOPRSResultsErrorMsg As String
    Private Shared _UpdateWRSTOPRResult As Boolean
    Public Shared _UpdateWRSTOPRResultErrorMsg As String
    Private Shared _ValidatePayAccountResult As ValidatePayAccount
    Private Shared _GetPayrollMasterResult As PERPAY.M_PAYROLL_MASTER
    Public Shared _GetPayrollMasterResultErrorMsg As String
    Private Shared _GetPERPAYResult As PERPAY.PER_PAY
    Public Shared _GetPERPAYResultErrorMsg As String
    Private Shared _PaySchedules As PERPAY.M_PAY_SCHEDULE()
    Private Shared _GetPayScheduleCodeResult As PayScheduleCode
    Private Shared _GetPayScheduleCodeResults As PayScheduleCode()
    Public Shared _GetPayScheduleCodeResultErrorMsg As String
    Private Shared _PayCodes As PERPAY.M_PAY_CODE()
    Private Shared _VolDeds As VolDed()
    Private Shared _PayTypes As PERPAY.M_PAY_TYPE()
    Private Shared _M_ACCOUNTCallStatus As String
    Private Shared _GetM_ACCOUNTResults As M_ACCOUNT()
    Public Shared _GetM_ACCOUNTResultsErrorMsg As String
    Private Shared _UpdateM_ACCOUNTResult As Boolean
    Public Shared _UpdateM_ACCOUNTResultErrorMsg As String
    ''' <summary>
    ''' Created when the type loads, so readers get an empty dictionary rather than Nothing before
    ''' anything fills it.
    ''' </summary>
    Private Shared _GetVendorAddtlAddressRecordsResult As Dictionary(Of String, VendorAddtlAddressRecord) = New Dictionary(Of String, VendorAddtlAddressRecord)
    Private Shared _VendorHoldMsgLoaded As Boolean = False
    Private Shared _getDefaultDiscountPercentageResult As Double = 0
    ''' <summary>
    ''' Stays Nothing, and _LocationDist stays empty, until some caller assigns them.
    ''' </summary>
    Public Shared _Locations As PERPAY.LOCATION() = Nothing
    Public Shared _LocationDist As String = ""

#Region " GETRESOLVEDACCTCLASSFROMPSEUDOCODE "

    ''' <summary>
    ''' Result slot for GetResolvedAcctClassFromPseudoCode; it remains Nothing unless a successful
    ''' reply arrives.
    ''' </summary>
    Private Shared _getResolvedAcctClassFromPseudoCodeResult As String
    Public Shared Function GetResolvedAcctClassFromPseudoCode(ByRef SearchSocket As TELTANORNetBase.TELTANORSocketProxy,
                                                              ByVal dist As String, ByVal Fullfy As String, ByVal pseudoCode As String) As String
        ' The key is 16 characters: the district fixed to 2 characters padded with '0', then
        ' characters 3-4 of the full year (for "2024" that is "24"), then the pseudo code fixed to
        ' 12 characters padded with spaces. Substring(2, 2) needs getFullYear to return at least 4
        ' characters.
        Dim searchString As String = TELTANORNetBase.CoreRoutines.GetFixedLengthString(dist, 2, "0"c, False) & getFullYear(Fullfy).Substring(2, 2) & TELTANORNetBase.CoreRoutines.GetFixedLengthString(pseudoCode, 12, " "c, True)
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetResolvedAcctClassFromPseudoCode
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        ' Cleared before sending, so a reply that fails the status or length check makes the
        ' function return Nothing rather than an earlier call's value.
        _getResolvedAcctClassFromPseudoCodeResult = Nothing
        ' Claims the shared busy flag without first waiting for a request already in flight.
        _IsProcessing = True
        Dim taskInfo As New ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("GLD", "GLD", "GENERAL")
        SearchSocket.SendCommand(taskInfo, New ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(taskInfo, "18", STR_03, "00", "N", searchString))

        ' Pumping the message loop lets the socket callback run on this thread; the function
        ' returns only after a handler clears _IsProcessing.
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        Return _getResolvedAcctClassFromPseudoCodeResult
    End Function
    Private Shared Sub ProcessGetResolvedAcctClassFromPseudoCode(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Dim taskKey As String = "GLD.GLD.GENERAL.18.03"
        ' The reply must match both the dotted task key and the command/option pair. Replies for
        ' other tasks leave this handler attached and the caller waiting.
        If Trim(MH.strTask_App) & "." & Trim(MH.strTask_Module) & "." & Trim(MH.strTask_Task) & "." & MH.strCmd & "." & MH.strOption = taskKey AndAlso (MH.strCmd = "18" And MH.strOption = STR_03) Then
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetResolvedAcctClassFromPseudoCode
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            ' A usable reply has status "00" and at least 28 characters. That length keeps
            ' Substring(27) in range for the QDBI layout, where the value starts at offset 27;
            ' other data types start at offset 24. For example, a 40-character reply yields its
            ' last 13 characters under QDBI and its last 16 otherwise, trimmed.
            If MH.strStatus = "00" AndAlso Not String.IsNullOrEmpty(strInfo) AndAlso strInfo.Length >= 28 Then
                If _MySocketProxy.ServerDataType = "QDBI" Then
                    _getResolvedAcctClassFromPseudoCodeResult = Trim(strInfo.Substring(27))
                Else
                    _getResolvedAcctClassFromPseudoCodeResult = Trim(strInfo.Substring(24))
                End If
            End If
            ' Cleared for every matching reply, whatever its status, so the waiting function
            ' always returns once its reply arrives.
            _IsProcessing = False
        End If
    End Sub

#End Region

#Region " GETDISTRICTRECORDS "

    ''' <summary>
    ''' Holds the list built for GetDistrictRecords.
    ''' </summary>
    Private Shared _Districts As GLDSYS.DISTRICT()
    Friend Shared Function GetDistrictRecords() As GLDSYS.DISTRICT()
        ' An empty result is a one-element array of a default DISTRICT, not a zero-length array,
        ' so callers cannot test for emptiness by length alone.
        _Districts = New GLDSYS.DISTRICT(0) {}
        Dim searchString As String = ""
        ' Waits out any request already in flight before claiming the shared flag, because the
        ' handlers read _SCB.Records, which ResetRecords below would clear.
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        _IsProcessing = True
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetDistrictRecords
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        ' Sends on the shared _MySocketProxy, kept in mySocket, rather than on a caller-supplied
        ' socket.
        mySocket = _MySocketProxy
        Dim taskInfo As New ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("GLD", "GLD", "GENERAL")
        mySocket.SendCommand(taskInfo, New ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(taskInfo, STR_04, STR_01, "00", "N", searchString))

        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        ' Unlike the other requests, this one detaches its handlers here after the wait, not
        ' inside the handler. Each removal sits in its own Try so that the second still runs if
        ' the first throws.
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetDistrictRecords
        Catch ex As Exception
        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        Return _Districts
    End Function
    Private Shared Sub ProcessGetDistrictRecords(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        ' Matches only on command and option, not on app, module or task, so any reply carrying
        ' "04"/"01" is taken as this one.
        If MH.strCmd = STR_04 And MH.strOption = STR_01 Then
            Dim records() As String = _SCB.Records
            ' No cached records, or an empty first slot, ends the request with the one-element
            ' default array.
            If records Is Nothing OrElse records(LBound(records)) Is Nothing Then
                _Districts = New GLDSYS.DISTRICT(0) {}
                _IsProcessing = False
                Exit Sub
            End If
            ' Cuts the cached records into chunks of the record size given in the reply header.
            ' This call sits outside the Try below.
            Dim splitRecs() As String = EntryPoint.SplitRecords(records, CInt(MH.strRec_Size))
            Try
                Select Case MH.strStatus
                    Case STR_03
                        ' Each chunk is cut back to the DISTRICT size for the server's data type.
                        ' For example, a 200-character chunk with a record size of 150 is parsed
                        ' from its first 150 characters.
                        Dim recSize As Integer = GLDSYS.DISTRICT.GetSize(_MySocketProxy.ServerDataType)
                        ' One element for each chunk: UBound + 1 entries.
                        _Districts = New GLDSYS.DISTRICT(UBound(splitRecs)) {}
                        Dim i As Integer
                        For i = 0 To UBound(splitRecs)
                            Dim district As GLDSYS.DISTRICT = Nothing
                            ' The local variable only serves as the receiver for FromString; the
                            ' parsed record it returns is what gets stored.
                            district = district.FromString(Mid(splitRecs(i), 1, recSize), _MySocketProxy.ServerDataType)
                            _Districts(i) = district
                        Next
                    Case STR_04
                        _Districts = New GLDSYS.DISTRICT(0) {}
                    ' Status "05" and any other status leave _Districts as it already was, which
                    ' on this path is the one-element default set by the caller.
                    Case STR_05
                    Case Else
                End Select
            Catch ex As Exception
                ' A parsing failure throws away any partly built array and falls back to the
                ' one-element default.
                _Districts = New GLDSYS.DISTRICT(0) {}
            End Try
            _IsProcessing = False
        End If
    End Sub

#End Region

#Region " GETGSLDSYSDISTRICTDICTIONARY "

    Private Shared _IsSearching As Boolean = False
    ''' <summary>
    ''' The busy flag that every request and handler in this class shares.
    ''' </summary>
    Private Shared _IsProcessing As Boolean = False
    Private Shared _GetGLDSYSDistrictsDictionaryResult As Dictionary(Of String, GLDSYSDistrict)
    ''' <summary>
    ''' Fetches every district and fiscal-year row with an empty search string under task
    ''' GLD/WARR/GENERAL, command "10", option "05".
    ''' </summary>
    Public Shared Function GetGLDSYSDistrictsDictionary(ByRef SearchSocket As TELTANORNetBase.TELTANORSocketProxy) As Dictionary(Of String, GLDSYSDistrict)

        Dim searchString As String = ""
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetGLDSYSDistrictsDictionary
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = True
        ' Starts as an empty dictionary, so a reply with no records returns an empty dictionary
        ' rather than Nothing.
        _GetGLDSYSDistrictsDictionaryResult = New Dictionary(Of String, GLDSYSDistrict)

        Dim taskInfo As New ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("GLD", "WARR", "GENERAL")
        SearchSocket.SendCommand(taskInfo, New ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(taskInfo, STR_10, STR_05, "00", "N", searchString))

        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        Return _GetGLDSYSDistrictsDictionaryResult
    End Function
    Private Shared Sub ProcessGetGLDSYSDistrictsDictionary(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Dim taskKey As String = "GLD.WARR.GENERAL.10.05"
        If Trim(MH.strTask_App) & "." & Trim(MH.strTask_Module) & "." & Trim(MH.strTask_Task) & "." & MH.strCmd & "." & MH.strOption = taskKey AndAlso (MH.strCmd = STR_10 And MH.strOption = STR_05) Then
            Try
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetGLDSYSDistrictsDictionary
                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

                Select Case MH.strStatus
                    Case STR_03
                        Dim records() As String = _SCB.Records
                        If records Is Nothing Then
                            _IsProcessing = False
                            Exit Sub
                        ElseIf records(LBound(records)) Is Nothing Then
                            _IsProcessing = False
                            Exit Sub
                        End If
                        Dim recordCount As Integer = records.Length

                        ' Cuts records by the fixed GLDSYSDistrict.SIZE, not by the record size in
                        ' the reply header.
                        Dim splitRecs() As String = modGlobal.SplitRecords(records, GLDSYSDistrict.SIZE)
                        Dim i As Integer
                        _GetGLDSYSDistrictsDictionaryResult = New Dictionary(Of String, GLDSYSDistrict)

                        For i = 0 To splitRecs.Length - 1
                            Dim newDistFyDB As GLDSYSDistrict = GLDSYSDistrict.Parse(splitRecs(i))
                            ' The key is the district number followed by the fiscal year, so
                            ' DistNo "001" with FY "2024" gives "0012024". A repeated key makes
                            ' Add throw; the empty Catch below absorbs it, and the dictionary
                            ' keeps the entries added before the repeat.
                            Dim dictKey As String = newDistFyDB.DistNo & newDistFyDB.FY
                            _GetGLDSYSDistrictsDictionaryResult.Add(dictKey, newDistFyDB)
                        Next
                        _IsProcessing = False
                    Case STR_04
                        _IsProcessing = False
                        Exit Sub
                    Case Else
                        ' Do Nothing.
                End Select
            Catch ex As Exception
            Finally
                ' Finally clears the flag on every path, including the Exit Sub statements inside
                ' the Try and any exception.
                _IsProcessing = False
            End Try
        End If
    End Sub

#End Region

#Region " GETGSLDSYSDISTRICT "

    Private Shared _GetGLDSYSDistrictResult As GLDSYSDistrict
    Public Shared Function GetGLDSYSDistrict(ByRef SearchSocket As TELTANORNetBase.TELTANORSocketProxy,
                                             ByVal distNo As String, ByVal fy As String) As GLDSYSDistrict
        ' The district is fixed to 3 characters padded with '0', and the year is expanded to its
        ' full form; together they form the search key.
        distNo = TELTANORNetBase.CoreRoutines.GetFixedLengthString(distNo, 3, "0"c, False)
        fy = getFullYear(fy)
        Dim searchString As String = distNo & fy
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetGLDSYSDistrict
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = True
        ' Seeded with the requested keys, so a status other than "03" or "04" returns a record
        ' that holds only DistNo and FY.
        _GetGLDSYSDistrictResult = New GLDSYSDistrict
        _GetGLDSYSDistrictResult.DistNo = distNo
        _GetGLDSYSDistrictResult.FY = fy
        Dim taskInfo As New ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("GLD", "GLD", "GENERAL")
        SearchSocket.SendCommand(taskInfo, New ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(taskInfo, STR_04, STR_06, "00", "N", searchString))

        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        Return _GetGLDSYSDistrictResult
    End Function
    Private Shared Sub ProcessGetGLDSYSDistrict(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Dim taskKey As String = "GLD.GLD.GENERAL.04.06"
        If Trim(MH.strTask_App) & "." & Trim(MH.strTask_Module) & "." & Trim(MH.strTask_Task) & "." & MH.strCmd & "." & MH.strOption = taskKey AndAlso (MH.strCmd = STR_04 And MH.strOption = STR_06) Then
            Try
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetGLDSYSDistrict
                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

                Select Case MH.strStatus
                    Case STR_03
                        Dim records() As String = _SCB.Records
                        If records Is Nothing Then
                            _IsProcessing = False
                            Exit Sub
                        ElseIf records(LBound(records)) Is Nothing Then
                            _IsProcessing = False
                            Exit Sub
                        End If
                        Dim recordCount As Integer = records.Length
                        ' Records are cut by DLLRECSIZE, and only the first chunk is parsed into
                        ' Value; any further chunks are ignored.
                        Dim splitRecs() As String = modGlobal.SplitRecords(records, GLDSYSDistrict.DLLRECSIZE)

                        _GetGLDSYSDistrictResult.Value = _GetGLDSYSDistrictResult.Value.FromString(splitRecs(0), _MySocketProxy.ServerDataType)
                        _IsProcessing = False
                    Case STR_04
                        ' Nothing signals "not found" to the caller, unlike the seeded record
                        ' returned for unhandled statuses.
                        _GetGLDSYSDistrictResult = Nothing
                        _IsProcessing = False
                        Exit Sub
                    Case Else
                        ' Do Nothing.
                End Select
            Catch ex As Exception
            Finally
                _IsProcessing = False
            End Try
        End If
    End Sub
#End Region

#Region " GETSOFTWAREDATE "

    ''' <summary>
    ''' Two parallel sets of software dates, one for login and one general. GettingLoginDate decides
    ''' which set a reply fills and which one GetSoftwareDate returns.
    ''' </summary>
    Private Shared _getLoginSoftwareDateResult As DateTime
    Private Shared _getLoginSoftwareDateResultFrom As DateTime
    Private Shared _getLoginSoftwareDateResultTo As DateTime
    Private Shared _LoginFY As String
    Private Shared _getSoftwareDateResult As DateTime
    Private Shared _getSoftwareDateResultFrom As DateTime
    Private Shared _getSoftwareDateResultTo As DateTime
    Private Shared _FY As String
    Private Shared GettingLoginDate As Boolean

    ''' <summary>
    ''' These properties expose only the general set, never the login set.
    ''' </summary>
    Public Shared ReadOnly Property GlobalSoftwareDate() As DateTime
        Get
            Return _getSoftwareDateResult
        End Get
    End Property
    Public Shared ReadOnly Property GlobalSoftwareDateFrom() As DateTime
        Get
            Return _getSoftwareDateResultFrom
        End Get
    End Property
    Public Shared ReadOnly Property GlobalSoftwareDateTo() As DateTime
        Get
            Return _getSoftwareDateResultTo
        End Get
    End Property
    ''' <summary>
    ''' Asks for the software date and its from/to range for a fiscal year, using command "36",
    ''' option "01" and the "Y" flag on the shared _MySocketProxy.
    ''' </summary>
    Friend Shared Function GetSoftwareDate(ByVal FY As String) As DateTime
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetSoftwareDate
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = True
        ' Only the general date is reset to ZERO_DATE; the login date keeps whatever a previous
        ' call stored.
        _getSoftwareDateResult = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2.ZERO_DATE

        Dim fiscalYear As String = FY
        ' Keeps only the last two characters, so "2024" becomes "24" while "24" is sent unchanged.
        If fiscalYear.Length > 2 Then
            fiscalYear = Microsoft.VisualBasic.Right(fiscalYear, 2)
        End If

        Dim taskInfo As New ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("GLD", "GLD", "GENERAL")
        _MySocketProxy.SendCommand(taskInfo, New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(taskInfo, "36", STR_01, "00", "Y", fiscalYear))

        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        ' Returns the login date or the general date according to the same flag the handler used
        ' when it stored the reply.
        If GettingLoginDate Then
            Return _getLoginSoftwareDateResult
        Else
            Return _getSoftwareDateResult
        End If
    End Function
    Private Shared Sub ProcessGetSoftwareDate(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Dim taskKey As String = "GLD.GLD.GENERAL.36.01"
        If Trim(MH.strTask_App) & "." & Trim(MH.strTask_Module) & "." & Trim(MH.strTask_Task) & "." & MH.strCmd & "." & MH.strOption = taskKey AndAlso (MH.strCmd = "36" And MH.strOption = STR_01) Then
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetSoftwareDate
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            _IsProcessing = True
            Dim records() As String = _SCB.Records
            Try
                ' The reply is read by position, whatever MH.strStatus is: characters 1-2 hold the
                ' fiscal year, then three CCYYMMDD dates at 3-10, 11-18 and 19-26 (the date, its
                ' from and its to). Mid is 1-based and returns shorter or empty text for a short
                ' reply instead of throwing.
                Dim fy As String = Mid(strInfo, 1, 2)
                Dim swdate As DateTime = getDateFromCCYYMMDDString(Mid(strInfo, 3, 8))
                Dim swDateFromDate As DateTime = getDateFromCCYYMMDDString(Mid(strInfo, 11, 8))
                Dim swDateToDate As DateTime = getDateFromCCYYMMDDString(Mid(strInfo, 19, 8))
                ' All four conversions run before any field is assigned, so if one throws, that
                ' whole set keeps its earlier values; the general date then stays ZERO_DATE.
                If GettingLoginDate Then
                    _getLoginSoftwareDateResult = swdate
                    _getLoginSoftwareDateResultFrom = swDateFromDate
                    _getLoginSoftwareDateResultTo = swDateToDate
                    _LoginFY = fy
                Else
                    _getSoftwareDateResult = swdate
                    _getSoftwareDateResultFrom = swDateFromDate
                    _getSoftwareDateResultTo = swDateToDate
                    _FY = fy
                End If
            Catch ex As Exception
            End Try
            ' Cleared after parsing, whether or not it succeeded, so GetSoftwareDate always
            ' returns once its reply arrives.
            _IsProcessing = False
        End If
    End Sub

#End Region


End Class
