' Sends lookup requests to remote servers through socket proxies and waits for the replies, so
' each call returns its answer directly to the caller. Each request function sets a shared
' callback object (_HRSCB or _SCB) to cache records, attaches its own Process handler plus
' HandleTimeout, and sends a command built from ServerTaskInfo and ServerCommandInfo. It then
' loops on Application.DoEvents until the shared flags _IsProcessing or _IsSearching are cleared.
' The handler rebuilds a dotted response ID from the message header and ignores any reply that
' does not match. On a match it detaches itself, parses the cached records by status code, stores
' the result in a shared field and clears the flag. Because flags and results are shared fields,
' only one request can be in flight at a time.
Option Compare Binary
Option Explicit On
Option Strict On

Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.Databases.PERPAY
Imports TELTANORSystem.TELTANORNetBase

Partial Public NotInheritable Class GlobalServerCalls


    ''' <summary>
    ''' Handles replies to command 02 or 03, option 01. Every status branch is empty, so any
    ''' matching reply simply clears _IsProcessing.
    ''' </summary>
    Private Shared Sub ProcessSetupHRServer(ByVal sender As Object,
                                            ByRef MH As TELTANORSocketProxy.MessageHeaderNET,
                                            ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Const ServerResponseIDCheck As String = "HRE.HRMFMN2.GENERAL.02.01"
        Const ServerResponseIDCheck2 As String = "HRE.HRMFMN2.GENERAL.03.01"

        Dim strResponseID As String
        ' The app, module and task names are trimmed but the command and option are not, so "HRE",
        ' "HRMFMN2 ", "GENERAL", "02", "01" gives "HRE.HRMFMN2.GENERAL.02.01".
        strResponseID = Trim(MH.strTask_App) & "." &
                        Trim(MH.strTask_Module) & "." &
                        Trim(MH.strTask_Task) & "." & MH.strCmd & "." & MH.strOption
        If strResponseID = ServerResponseIDCheck OrElse strResponseID = ServerResponseIDCheck2 Then
            'Check to see if the message is SUCCESS
            Select Case MH.strStatus
                Case STR_01 'STR_PEND_START
                    'We can start sending commands now
                Case STR_02 'STR_PEND_NOT_START
                    'We can not start sending commands yet
                Case STR_03 'STR_SUCCESS
                Case STR_04 'STR_FAIL_LOGIC
                Case STR_05 'STR_FAIL_OTHER
                    'We have an unknown error
            End Select
            _IsProcessing = False

        End If
    End Sub

#Region "Initial Functions"


    ''' <summary>
    ''' Looks up location records for a district and, optionally, a single location code. The result
    ''' is the shared _Locations array; when no data arrives or the request fails, it is a
    ''' one-element array holding the default value.
    ''' </summary>
    Friend Shared Function GetLocationRecords(ByRef HRSearchSocket As TELTANORSocketProxy,
                                              District As String,
                                              Optional Location As String = "") As LOCATION()
        SetupHRServer()
        ' Records are cached so that ProcessLocationRecord can read them from _HRSCB.Records once
        ' the reply is complete.
        _HRSCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _HRSCB.ResetRecords()
        _HRSCB.SuppressStatus = True
        ' This is the value returned if the handler exits before filling the array.
        ReDim _Locations(0)

        '02|10the location table is district + location code in a 4 character string) - 
        Dim strFind As String = "" 'a = spaces
        ' The key is 8 characters, all spaces until filled in.
        strFind = strFind.PadRight(8, " "c) 'Start building the Find string
        ' Any exception while filling the key is swallowed, and the untouched positions stay as
        ' spaces.
        Try 'b = district
            ' The Mid statement writes at most 2 characters, so district "5" becomes "05" and
            ' "123" becomes "12".
            Mid(strFind, 1, 2) = District.PadLeft(2, "0"c)
            If Location.Trim <> "" Then 'c = location code  (3 to 4)  (Optional) 
                ' At most 4 characters are written, and never more than the location holds.
                ' District "5" with location "12" gives "0512" followed by four spaces.
                Mid(strFind, 3, 4) = Location
            End If
        Catch ex As Exception

        End Try
        _LocationDist = District.PadLeft(2, "0"c)

        AddHandler _HRSCB.NotifyReceiveComplete, AddressOf ProcessLocationRecord
        AddHandler _HRSCB.NotifyServerTimeout, AddressOf HandleTimeout


        ' The flag is raised before sending, so the handler's later reset is not undone by this
        ' function.
        _IsProcessing = True

        Dim STI As New ServerTaskInfo("HRE", "HRMFMN2", "GENERAL")
        ' Command 12, option 14. ProcessLocationRecord accepts only "HRE.HRMFMN2.GENERAL.12.14".
        HRSearchSocket.SendCommand(STI,
                                   New ServerCommandInfo(STI,
                                                         "12",
                                                         "14",
                                                         "00",
                                                         "N",
                                                         strFind))
        ' The loop ends only when a handler clears _IsProcessing.
        Do While _IsProcessing
            Application.DoEvents()
        Loop
        Return (_Locations)
    End Function
    Private Shared Sub ProcessLocationRecord(ByVal sender As Object,
                                             ByRef MH As TELTANORSocketProxy.MessageHeaderNET,
                                             ByVal strInfo As String,
                                             ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Const ServerResponseIDCheck As String = "HRE.HRMFMN2.GENERAL.12.14"
        Dim strResponseID As String
        strResponseID = Trim(MH.strTask_App) & "." &
                        Trim(MH.strTask_Module) & "." &
                        Trim(MH.strTask_Task) & "." & MH.strCmd & "." & MH.strOption
        ' Other replies on the shared callback are ignored, and this handler stays attached for
        ' the next one.
        If strResponseID <> ServerResponseIDCheck Then Exit Sub

        If MH.strCmd = "12" And MH.strOption = "14" Then
            'Ok, no real reason to keep listening now
            RemoveHandler _HRSCB.NotifyReceiveComplete, AddressOf ProcessLocationRecord
            ' Both handlers are detached before parsing, so later messages cannot re-enter this
            ' routine.
            RemoveHandler _HRSCB.NotifyServerTimeout, AddressOf HandleTimeout

            'Get the data
            Dim Records() As String 'Cache of all records that came in

            'Merge the Cache into an array of Strings
            Records = _HRSCB.Records

            'Handle no data possibility
            If Records(LBound(Records)) Is Nothing Then
                ' No cached data: the caller receives a one-element default array.
                ReDim _Locations(0)

                _IsProcessing = False

                Exit Sub
            End If
            'with a single company as the response,
            'there should only be a single row
            'and the row may have multiple records
            Dim aryRecords() As String 'position records by 22 byte records
            ' The cached rows are cut into records using the record size reported in the message
            ' header.
            aryRecords = SplitRecords(Records,
                                      CInt(MH.strRec_Size))
            Try
                Select Case MH.strStatus
                    Case STR_01 'STR_PEND_START
                        'We can start sending commands now
                    Case STR_02 'STR_PEND_NOT_START
                        'We can not start sending commands yet
                    Case STR_03 'STR_SUCCESS
                        ' Each record is cut to this size before parsing. With a size of 22, only
                        ' the first 22 characters of each piece are passed to FromString.
                        Dim lSize As Integer = LOCATION.GetSize(_MySocketProxy.ServerDataType)
                        ' The array is sized to hold exactly one entry per split record.
                        ReDim _Locations(UBound(aryRecords))
                        Dim i As Integer
                        For i = 0 To UBound(aryRecords)
                            Dim AcctClass As TELTANORSystem.Databases.PERPAY.LOCATION = Nothing

                            AcctClass = AcctClass.FromString(Mid(aryRecords(i), 1, lSize), _MySocketProxy.ServerDataType)

                            _Locations(i) = AcctClass
                        Next
                    Case STR_04 'STR_FAIL_LOGIC
                        ReDim _Locations(0)

                    ' This status leaves _Locations as the one-element array set by
                    ' GetLocationRecords.
                    Case STR_05 'STR_FAIL_OTHER
                        'We have an unknown error

                End Select
            Catch ex As Exception
                ' A parse error throws away any entries already filled in.
                ReDim _Locations(0)
            End Try
            ' The flag is cleared for every status, which ends the caller's wait loop.
            _IsProcessing = False
        End If
    End Sub

    ''' <summary>
    ''' Sends Spec.ToString to GLD/AP/GENERAL as command STR_10, option STR_06. The result is
    ''' Nothing unless a reply with status "03" or "04" arrives.
    ''' </summary>
    Friend Shared Function GetAdditionalAcctClassValidationInfo(ByRef SearchSocket As TELTANORSocketProxy,
                                                       ByVal Spec As AdditionalAcctClassValidationRequestBuffer) As AdditionalAcctClassValidationInfo
        Dim strFind As String = Spec.ToString

        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetAdditionalAcctClassValidationInfo
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = True

        ' Clearing the result first stops a previous call's answer from being returned.
        _GetAdditionalAcctClassValidationInfoResult = Nothing

        Dim STI As New ServerTaskInfo("GLD", "AP", "GENERAL")
        SearchSocket.SendCommand(STI,
                                   New ServerCommandInfo(STI,
                                                         STR_10,
                                                         STR_06,
                                                         "00",
                                                         "N",
                                                         strFind))

        Do While _IsProcessing
            Application.DoEvents()
        Loop
        Return (_GetAdditionalAcctClassValidationInfoResult)
    End Function

    ''' <summary>
    ''' On status "03" this stores a success result with no message. On "04" it stores a failure
    ''' result carrying the server text. Any other status leaves the result as Nothing.
    ''' </summary>
    Private Shared Sub ProcessGetAdditionalAcctClassValidationInfo(ByVal sender As Object,
                                                         ByRef MH As TELTANORSocketProxy.MessageHeaderNET,
                                                         ByVal strInfo As String,
                                                         ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Const ServerResponseIDCheck As String = "GLD.AP.GENERAL.10.06"
        Dim strResponseID As String
        strResponseID = Trim(MH.strTask_App) & "." &
                        Trim(MH.strTask_Module) & "." &
                        Trim(MH.strTask_Task) & "." & MH.strCmd & "." & MH.strOption
        If strResponseID <> ServerResponseIDCheck Then Exit Sub

        ' Both parts must match, and STR_10 and STR_06 must read "10" and "06" to have passed the
        ' ID check above.
        If MH.strCmd = STR_10 And MH.strOption = STR_06 Then
            'Ok, no real reason to keep listening now
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetAdditionalAcctClassValidationInfo
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            'Get the data
            Try
                Select Case MH.strStatus
                    Case "03"
                        _GetAdditionalAcctClassValidationInfoResult = New AdditionalAcctClassValidationInfo(Nothing, True)
                        _GetAdditionalAcctClassValidationInfoResult.Success = True
                        _IsProcessing = False
                    Case "04"
                        ' Null characters become spaces so Trim can remove them: "BAD ACCT"
                        ' followed by two nulls becomes "BAD ACCT", while ErrorMessage keeps the
                        ' untrimmed text.
                        If InStr(strInfo, vbNullChar) > 0 Then
                            strInfo = Replace(strInfo, vbNullChar, " ")
                        End If

                        _GetAdditionalAcctClassValidationInfoResult = New AdditionalAcctClassValidationInfo(Trim(strInfo), False)
                        _GetAdditionalAcctClassValidationInfoResult.Success = False
                        _GetAdditionalAcctClassValidationInfoResult.ErrorMessage = strInfo
                        _IsProcessing = False
                    Case Else
                End Select
            Catch ex As Exception
            Finally
                ' Placed in Finally so the wait loop ends even on an unknown status or an
                ' exception.
                _IsProcessing = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns Nothing at once if another request is already running. Otherwise it waits in two
    ''' phases: _IsSearching stays up until the reply arrives, then _IsProcessing stays up while the
    ''' handler stores the result.
    ''' </summary>
    Public Shared Function ValidatePayAcct(ByRef SearchSocket As TELTANORSocketProxy,
                  ByVal parms As ValidatePayAccountParms) As ValidatePayAccount
        If _IsProcessing Or _IsSearching Then
            Return (Nothing)
        End If
        Dim strFind As String = parms.AsString

        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

        ' Removing before adding keeps the handler attached only once, even if an earlier call
        ' left it in place, because RemoveHandler on a handler that is not attached does nothing.
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessValidatePayAccount
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessValidatePayAccount
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = False
        _IsSearching = True

        ' This default (failure, empty message) is returned unchanged when the status is neither
        ' STR_03 nor STR_04.
        _ValidatePayAccountResult = New ValidatePayAccount(False, "")

        Dim STI As New ServerTaskInfo("GLD", "WARR", "GENERAL")
        ' The handler accepts only "GLD.WARR.GENERAL.10.08", so this matches only if STR_10 reads
        ' "10".
        Dim SCI As New ServerCommandInfo(STI, STR_10, "08", "00", "N", strFind)
        SearchSocket.SendCommand(STI, SCI)

        ' The first loop waits for the reply; the second waits until the handler has finished
        ' storing the result.
        Do While _IsSearching
            Application.DoEvents()
        Loop
        Do While _IsProcessing
            Application.DoEvents()
        Loop
        Return (_ValidatePayAccountResult)
    End Function
    Private Shared Sub ProcessValidatePayAccount(ByVal sender As Object,
                                                 ByRef MH As TELTANORSocketProxy.MessageHeaderNET,
                                                 ByVal strInfo As String,
                                                 ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Const ServerResponseIDCheck As String = "GLD.WARR.GENERAL.10.08"
        Dim strResponseID As String
        strResponseID = Trim(MH.strTask_App) & "." &
                        Trim(MH.strTask_Module) & "." &
                        Trim(MH.strTask_Task) & "." & MH.strCmd & "." & MH.strOption
        If strResponseID <> ServerResponseIDCheck Then Exit Sub

        If MH.strCmd = STR_10 Or MH.strOption = "08" Then
            'We have a response!
            Try
                ' Processing is raised before searching is cleared, so both flags are never down
                ' before the result is stored.
                _IsProcessing = True
                _IsSearching = False
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessValidatePayAccount
                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

                Dim Records() As String = _SCB.Records

                Select Case MH.strStatus
                    Case STR_03
                        ' STR_03 counts as valid. STR_04 keeps the server's text as the message.
                        _ValidatePayAccountResult = New ValidatePayAccount(True, "")
                    Case STR_04
                        _ValidatePayAccountResult = New ValidatePayAccount(False, strInfo)
                End Select
            Catch ex As Exception
            Finally
                ' Runs for every outcome, which releases the caller's second wait loop.
                _IsProcessing = False
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Builds the key from DiNo (2 characters, "0" fill), a literal "0", and the last 9 characters
    ''' of ssn (space fill). It returns Nothing if another request is running, if the server reports
    ''' failure, or if parsing fails.
    ''' </summary>
    Public Shared Function GetPayrollMaster(ByRef HRSearchSocket As TELTANORSocketProxy,
                        ByVal DiNo As String,
                        ByVal ssn As String) As M_PAYROLL_MASTER
        If _IsProcessing Or _IsSearching Then
            Exit Function
        End If
        Dim strFind As String = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(DiNo, 2, "0"c, False) & "0"
        ' Right keeps the last 9 characters, so "AB123456789" gives "123456789".
        strFind = strFind & TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Microsoft.VisualBasic.Right(ssn, 9),
                                                                 9,
                                                                 " "c, True)

        _HRSCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _HRSCB.ResetRecords()
        _HRSCB.SuppressStatus = True

        RemoveHandler _HRSCB.NotifyReceiveComplete, AddressOf ProcessGetPayrollMaster
        AddHandler _HRSCB.NotifyReceiveComplete, AddressOf ProcessGetPayrollMaster
        RemoveHandler _HRSCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _HRSCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = False
        _IsSearching = True

        ' Resetting both fields stops stale values from an earlier lookup being returned.
        _GetPayrollMasterResult = Nothing
        _GetPayrollMasterResultErrorMsg = ""

        Dim STI As New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        ' The handler expects "HRE.HRPPMN.GENERAL.04.30", so this matches only if STR_04 reads
        ' "04".
        Dim SCI As New ServerCommandInfo(STI, STR_04, "30", "00", "N", strFind)
        HRSearchSocket.SendCommand(STI, SCI)

        Do While _IsSearching
            Application.DoEvents()
        Loop
        Do While _IsProcessing
            Application.DoEvents()
        Loop
        Return (_GetPayrollMasterResult)
    End Function

    ''' <summary>
    ''' On STR_03 the first cached record is parsed into _GetPayrollMasterResult. On STR_04 only the
    ''' error text is kept and the result stays Nothing.
    ''' </summary>
    Private Shared Sub ProcessGetPayrollMaster(ByVal sender As Object,
                                               ByRef MH As TELTANORSocketProxy.MessageHeaderNET,
                                               ByVal strInfo As String,
                                               ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Const ServerResponseIDCheck As String = "HRE.HRPPMN.GENERAL.04.30"
        Dim strResponseID As String
        strResponseID = Trim(MH.strTask_App) & "." &
                        Trim(MH.strTask_Module) & "." &
                        Trim(MH.strTask_Task) & "." & MH.strCmd & "." & MH.strOption
        If strResponseID <> ServerResponseIDCheck Then Exit Sub

        If MH.strCmd = STR_04 Or MH.strOption = "30" Then
            'We have a response!
            Try
                _IsProcessing = True
                _IsSearching = False
                RemoveHandler _HRSCB.NotifyReceiveComplete, AddressOf ProcessGetPayrollMaster
                RemoveHandler _HRSCB.NotifyServerTimeout, AddressOf HandleTimeout


                Dim Records() As String = _HRSCB.Records

                Select Case MH.strStatus
                    Case STR_03
                        _GetPayrollMasterResult = Nothing

                        ' Only Records(0) is parsed; any further cached entries are not read.
                        _GetPayrollMasterResult = _GetPayrollMasterResult.FromString(Records(0), _HRSocketProxy.ServerDataType)
                    Case STR_04
                        _GetPayrollMasterResultErrorMsg = strInfo
                    Case Else

                End Select
            Catch ex As Exception
            Finally
                ' Cleared in Finally, so the caller stops waiting even if FromString throws.
                _IsProcessing = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' An instance method, but it uses the same shared flags, callback and result fields as the
    ''' shared calls. The key is DiNo followed by the SSN or employee ID.
    ''' </summary>
    Public Function GetPERPAY(ByRef HRSearchSocket As TELTANORSocketProxy,
                    ByVal DiNo As String,
                    ByVal SsnOrEmpID As String) As PER_PAY
        'Used PER_PERPAY Area.  i.e. Record is DiNo and SSN  OR DiNo and EmpID
        If _IsProcessing Or _IsSearching Then
            Exit Function
        End If
        ' Padding happens only when the trimmed value is shorter than 3. A value such as " 123" is
        ' kept untrimmed, so the key grows by one character.
        If Trim(DiNo).Length < 3 Then DiNo = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(DiNo), 3, "0"c, False)
        ' The same rule applies with width 9: values whose trimmed length is 9 or more are used as
        ' given.
        If Trim(SsnOrEmpID).Length < 9 Then SsnOrEmpID = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(SsnOrEmpID), 9, " "c, True)
        Dim strFind As String = DiNo & SsnOrEmpID

        _HRSCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _HRSCB.ResetRecords()
        _HRSCB.SuppressStatus = True

        RemoveHandler _HRSCB.NotifyReceiveComplete, AddressOf ProcessGetPERPAY
        AddHandler _HRSCB.NotifyReceiveComplete, AddressOf ProcessGetPERPAY
        RemoveHandler _HRSCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _HRSCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = False
        _IsSearching = True

        _GetPERPAYResult = Nothing
        _GetPERPAYResultErrorMsg = ""

        Dim STI As New ServerTaskInfo("HRE", "HRSTT", "GENERAL")
        ' Command STR_10, option STR_02. The handler matches "HRE.HRSTT.GENERAL.10.02".
        Dim SCI As New ServerCommandInfo(STI, STR_10, STR_02, "00", "N", strFind)
        HRSearchSocket.SendCommand(STI, SCI)

        Do While _IsSearching
            Application.DoEvents()
        Loop
        Do While _IsProcessing
            Application.DoEvents()
        Loop
        Return (_GetPERPAYResult)
    End Function


    ''' <summary>
    ''' Same pattern as ProcessGetPayrollMaster: STR_03 parses Records(0) into _GetPERPAYResult,
    ''' STR_04 keeps strInfo as the error message, and the flag is cleared in Finally.
    ''' </summary>
    Private Sub ProcessGetPERPAY(ByVal sender As Object,
                                 ByRef MH As TELTANORSocketProxy.MessageHeaderNET,
                                 ByVal strInfo As String,
                                 ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Const ServerResponseIDCheck As String = "HRE.HRSTT.GENERAL.10.02"
        Dim strResponseID As String
        strResponseID = Trim(MH.strTask_App) & "." &
                        Trim(MH.strTask_Module) & "." &
                        Trim(MH.strTask_Task) & "." & MH.strCmd & "." & MH.strOption
        If strResponseID <> ServerResponseIDCheck Then Exit Sub 'Something is WRONG!!!!

        If MH.strCmd = STR_10 Or MH.strOption = STR_02 Then
            'We have a response!
            Try
                _IsProcessing = True
                _IsSearching = False
                RemoveHandler _HRSCB.NotifyReceiveComplete, AddressOf ProcessGetPERPAY
                RemoveHandler _HRSCB.NotifyServerTimeout, AddressOf HandleTimeout

                Dim Records() As String = _HRSCB.Records

                Select Case MH.strStatus
                    Case STR_03
                        _GetPERPAYResult = Nothing

                        ' The record is parsed with _HRSocketProxy's data type, regardless of
                        ' which socket sent the request.
                        _GetPERPAYResult = _GetPERPAYResult.FromString(Records(0), _HRSocketProxy.ServerDataType)

                    Case STR_04
                        _GetPERPAYResultErrorMsg = strInfo
                    Case Else
                        'We have an unknown error
                End Select
            Catch ex As Exception
            Finally
                _IsProcessing = False
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Asks for the pay schedules of a fiscal year, optionally limited to one schedule code. The
    ''' result is the shared _PaySchedules array, a one-element default array unless the server
    ''' reports success.
    ''' </summary>
    Public Shared Function CallForPaySchedules _
        (ByRef HRSearchSocket As TELTANORSocketProxy, _
         ByVal FY As String, _
         Optional ByVal PaySchedCode As String = "") As M_PAY_SCHEDULE()
        SetupHRServer()
        Dim strFind As String = ""
        _HRSCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _HRSCB.ResetRecords()

        RemoveHandler _HRSCB.NotifyReceiveComplete, AddressOf ProcessCallForPaySchedules
        AddHandler _HRSCB.NotifyReceiveComplete, AddressOf ProcessCallForPaySchedules
        AddHandler _HRSCB.NotifyServerTimeout, AddressOf HandleTimeout

        ' The year is expanded by getFullYear before it goes into the key.
        FY = getFullYear(FY)

        ' The code is trimmed and fixed to 6 characters with space fill, so an empty code still
        ' fills 6 positions.
        PaySchedCode = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(PaySchedCode.Trim, 6, " "c, True)


        strFind = FY & PaySchedCode
        ' This value is returned if the reply has no data or the request fails.
        ReDim _PaySchedules(0)

        Dim STI As New ServerTaskInfo("HRE", "HRMFMN2", "GENERAL")
        Dim SCI As New ServerCommandInfo(STI,
                                         "12",
                                         "21",
                                         "00",
                                         "N",
                                         strFind)
        ' Raised just before sending, so only the handler's reset ends the wait loop below.
        _IsProcessing = True

        HRSearchSocket.SendCommand(STI, SCI)
        Do While _IsProcessing
            Application.DoEvents()
        Loop
        Return (_PaySchedules)
    End Function
    Private Shared Sub ProcessCallForPaySchedules _
    (ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, _
     ByVal strInfo As String, _
     ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        Const ServerResponseIDCheck As String = "HRE.HRMFMN2.GENERAL.12.21"
        Dim strResponseID As String
        strResponseID = Trim(MH.strTask_App) & "." & _
                        Trim(MH.strTask_Module) & "." & _
                        Trim(MH.strTask_Task) & "." & MH.strCmd & "." & MH.strOption
        If strResponseID <> ServerResponseIDCheck Then Exit Sub
        ' The module is checked again after trimming, on top of the full response ID check.
        If MH.strCmd = "12" And MH.strOption = "21" And MH.strTask_Module.Trim = "HRMFMN2" Then
            'Ok, no real reason to keep listening now
            RemoveHandler _HRSCB.NotifyReceiveComplete, AddressOf ProcessCallForPaySchedules
            RemoveHandler _HRSCB.NotifyServerTimeout, AddressOf HandleTimeout

            'Get the data
            Dim Records() As String 'Cache of all records that came in

            'Merge the Cache into an array of Strings
            Records = _HRSCB.Records

            'Handle no data possibility
            If Records(LBound(Records)) Is Nothing Then
                ' No data leaves _PaySchedules as the one-element array set by
                ' CallForPaySchedules.
                _IsProcessing = False
                Exit Sub
            End If
            'with a single company as the response,
            'there should only be a single row
            'and the row may have multiple records
            Dim aryRecords() As String 'position records by 24 byte records
            ' The cached rows are cut into records using the header's record size.
            aryRecords = SplitRecords(Records, _
                                             CInt(MH.strRec_Size))
            Try
                Select Case MH.strStatus
                    Case STR_03 'STR_SUCCESS
                        ReDim _PaySchedules(UBound(aryRecords))
                        Dim i As Integer
                        For i = 0 To UBound(aryRecords)
                            Dim rP As M_PAY_SCHEDULE = Nothing
                            ' Unlike location records, each piece is passed to FromString whole,
                            ' without cutting it to a fixed size.
                            rP = rP.FromString(aryRecords(i), _MySocketProxy.ServerDataType)
                            _PaySchedules(i) = rP
                        Next

                    Case STR_04 'STR_FAIL_LOGIC
                        ReDim _PaySchedules(0)
                    ' STR_05 and unknown statuses keep the one-element default.
                    Case STR_05 'STR_FAIL_OTHER
                        'We have an unknown error
                    Case Else 'Unknown

                End Select
            Catch ex As Exception
                ' A parse error discards any schedules already filled in.
                ReDim _PaySchedules(0)
            End Try
            ' Cleared for every status, which ends the caller's wait.
            _IsProcessing = False

        End If


    End Sub

#End Region
End Class
