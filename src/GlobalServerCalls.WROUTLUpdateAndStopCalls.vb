' Turns asynchronous server replies into blocking calls. Each public function builds a command
' from its parameter object, sends it through the given socket proxy, and pumps the Windows
' message loop until its paired private handler has consumed a matching reply. The shared flags
' _IsSearching and _IsProcessing carry the handshake: the caller sets searching before sending,
' the handler switches to processing when a matching reply arrives, and the handler's Finally
' clears processing to release the caller. Results and error text come back through shared
' per-operation fields that the caller resets before sending and returns afterwards. Because the
' flags and EntryPoint._SCB are shared, the guard refuses overlapping calls.
Option Strict Off
Option Explicit On

Partial Public NotInheritable Class GlobalServerCalls

#Region "WROUTL OPR"
    ''' <summary>
    ''' Blocks until ProcessUpdateWROUTL has handled the reply to command 08, then returns the flag
    ''' that handler set: True only for status STR_03.
    ''' </summary>
    Public Shared Function UpdateWROUTL(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal parms As WROUTLUpdateParms) As Boolean
        ' Both flags are checked because a pending exchange is in one of two phases: waiting for
        ' its reply (searching) or running its handler (processing).
        If _IsProcessing Or _IsSearching Then Return False
        Try
            Dim strSearchString As String = parms.AsString()

            '  set caching
            EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            ' Records cached by an earlier exchange are cleared so that the handler sees only this
            ' reply's records.
            EntryPoint._SCB.ResetRecords()
            EntryPoint._SCB.SuppressStatus = True

            '  wire the events ...
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessUpdateWROUTL
            AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessUpdateWROUTL
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

            ' The flags and result fields are reset before the send, so a reply handled during the
            ' wait writes onto fresh state. With these defaults, a reply whose status is neither
            ' STR_03 nor STR_04 leaves the result False and the message empty.
            _IsProcessing = False
            _IsSearching = True
            _UpdateWROUTLResult = False
            _UpdateWROUTLResultErrorMsg = ""

            ' These three names, once trimmed, must equal the first three parts of the code the
            ' handler checks, "GLD.WARR.GENERAL".
            Dim six As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("GLD", "WARR", "GENERAL")
            ' The handler accepts only a header whose command and option read 08 and 02, so the
            ' command and option sent here must produce that echo.
            Dim scm As TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(six, "08", STR_02, STR_01, "N", strSearchString)
            SearchSocket.SendCommand(six, scm)

            ' DoEvents keeps the UI responsive while waiting. This loop ends only when
            ' _IsSearching is cleared, which the handler does on a matching reply.
            Do While _IsSearching
                'wait for the response ...
                System.Windows.Forms.Application.DoEvents()
            Loop

            ' The second wait holds the caller while a handler that has taken the reply is still
            ' filling in the result; the handler's Finally clears _IsProcessing.
            Do While _IsProcessing
                'wait for the response ...
                System.Windows.Forms.Application.DoEvents()
            Loop
        Catch ex As Exception
            ' Unwiring and clearing both flags returns the shared state to idle, so the guard does
            ' not refuse later calls after an exception.
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessUpdateWROUTL
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
            _IsSearching = False
            _IsProcessing = False
            _UpdateWROUTLResultErrorMsg = ex.Message
        End Try
        ' Exceptions are swallowed, so False can mean a refusal, an exception or a call blocked by
        ' another pending request. A refusal or an exception sets the message field.
        Return _UpdateWROUTLResult
    End Function
    ''' <summary>
    ''' Runs for each completed receive while it is wired, but acts only on replies whose header
    ''' identifies GLD.WARR.GENERAL command 08, option 02.
    ''' </summary>
    Private Shared Sub ProcessUpdateWROUTL(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Dim strOptionCode As String
        strOptionCode = "GLD.WARR.GENERAL.08.02"

        ' The task parts are trimmed, but command and option are compared as received. Example:
        ' fields "GLD  ", "WARR", "GENERAL", "08", "02" join to "GLD.WARR.GENERAL.08.02" and
        ' match. A mismatch exits without touching the flags, so the caller keeps waiting.
        If MH.strTask_App.Trim & "." & MH.strTask_Module.Trim & "." & MH.strTask_Task.Trim & "." & MH.strCmd & "." & MH.strOption <> strOptionCode Then Exit Sub

        Try
            ' Processing is set before searching is cleared, so the two flags are never both
            ' False. A caller on another thread therefore cannot pass both waits before the result
            ' is written.
            _IsProcessing = True
            _IsSearching = False

            '  unwire the events ...
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessUpdateWROUTL
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

            Dim strRecords() As String = EntryPoint._SCB.Records

            ' Status STR_04 carries the server's message in strInfo. Any other status keeps the
            ' defaults the caller set before sending.
            Select Case MH.strStatus
                Case STR_03  ' "03" Display
                    _UpdateWROUTLResult = True
                Case STR_04  ' "04"
                    _UpdateWROUTLResult = False
                    _UpdateWROUTLResultErrorMsg = strInfo
            End Select
        Catch ex As Exception
        Finally
            ' Runs on every path past the match check, including exceptions swallowed above, so a
            ' matching reply always releases the caller.
            _IsProcessing = False
        End Try
    End Sub
#End Region

#Region "WRSTOPS OPR"
    ''' <summary>
    ''' Returns Nothing only when the guard refuses the call. Otherwise it returns either the
    ''' instance parsed by the handler or the empty WRSTOPS created before sending, with any reason
    ''' in _GetWRSTOPSResultErrorMsg.
    ''' </summary>
    Public Shared Function GetWRSTOPS(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal parms As WRSTOPSSearchParms) As WRSTOPS
        If _IsProcessing Or _IsSearching Then Return Nothing
        Try
            Dim strSearchString As String = parms.AsString()

            '  set caching
            EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            EntryPoint._SCB.ResetRecords()
            EntryPoint._SCB.SuppressStatus = True

            '  wire the events ...
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetWRSTOPS
            AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetWRSTOPS
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

            _IsProcessing = False
            _IsSearching = True
            ' Starting from an empty instance means a failed lookup still returns an object; the
            ' error message field is what marks the failure.
            _GetWRSTOPSResult = New WRSTOPS
            _GetWRSTOPSResultErrorMsg = ""

            Dim six As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("GLD", "WARR", "GENERAL")
            ' The handler matches this reply as "07.01". GetWRSTOPR uses the same code, so which
            ' handler consumes the reply depends only on which one is wired at the time.
            Dim scm As TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(six, "07", STR_01, "00", "N", strSearchString)
            SearchSocket.SendCommand(six, scm)

            Do While _IsSearching
                'wait for the response ...
                System.Windows.Forms.Application.DoEvents()
            Loop

            Do While _IsProcessing
                'wait for the response ...
                System.Windows.Forms.Application.DoEvents()
            Loop
        Catch ex As Exception
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetWRSTOPS
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
            ' Clearing both flags here keeps a failed send or wait from blocking later calls at
            ' the guard.
            _IsSearching = False
            _IsProcessing = False
            _GetWRSTOPSResultErrorMsg = ex.Message
        End Try
        Return _GetWRSTOPSResult
    End Function
    ''' <summary>
    ''' Handles only "07.01" replies and parses a single record from the cache.
    ''' </summary>
    Private Shared Sub ProcessGetWRSTOPS(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Dim strOptionCode As String
        strOptionCode = "GLD.WARR.GENERAL.07.01"

        If MH.strTask_App.Trim & "." & MH.strTask_Module.Trim & "." & MH.strTask_Task.Trim & "." & MH.strCmd & "." & MH.strOption <> strOptionCode Then Exit Sub

        Try
            _IsProcessing = True
            _IsSearching = False

            '  unwire the events ...
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetWRSTOPS
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

            Dim strRecords() As String = EntryPoint._SCB.Records

            Select Case MH.strStatus
                Case STR_03  ' "03" Display
                    _GetWRSTOPSResult = New WRSTOPS
                    ' Only the first cached record is read, and the value FromString returns
                    ' becomes the result. If strRecords is Nothing or empty, this line throws, the
                    ' empty Catch swallows it, and the result stays the empty instance from the
                    ' line above.
                    _GetWRSTOPSResult = _GetWRSTOPSResult.FromString(strRecords(0))
                Case STR_04  ' "04"
                    ' On STR_04 the result remains the empty instance set before sending; only the
                    ' message changes.
                    _GetWRSTOPSResultErrorMsg = strInfo
            End Select
        Catch ex As Exception
        Finally
            _IsProcessing = False
        End Try
    End Sub

    ''' <summary>
    ''' Returns Nothing when the guard refuses, on status STR_04, or when no records came back.
    ''' Otherwise it returns one WRSTOPS per part split out of the cached reply.
    ''' </summary>
    Public Shared Function GetWRSTOPSS(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal parms As WRSTOPSRangeParms) As WRSTOPS()
        If _IsProcessing Or _IsSearching Then Return Nothing
        Try
            Dim strSearchString As String = parms.AsString()

            '  set caching
            EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            EntryPoint._SCB.ResetRecords()
            EntryPoint._SCB.SuppressStatus = True

            '  wire the events ...
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetWRSTOPSS
            AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetWRSTOPSS
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

            _IsProcessing = False
            _IsSearching = True
            ' Here Nothing is the no-result value, unlike the single lookup, which starts from an
            ' empty instance.
            _GetWRSTOPSSResults = Nothing
            _GetWRSTOPSSResultsErrorMsg = ""

            Dim six As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("GLD", "WARR", "GENERAL")
            ' Option STR_03 with command 07 is answered as "07.03", the code ProcessGetWRSTOPSS
            ' checks.
            Dim scm As TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(six, "07", STR_03, "00", "N", strSearchString)
            SearchSocket.SendCommand(six, scm)

            Do While _IsSearching
                'wait for the response ...
                System.Windows.Forms.Application.DoEvents()
            Loop
            Do While _IsProcessing
                'wait for the response ...
                System.Windows.Forms.Application.DoEvents()
            Loop
        Catch ex As Exception
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetWRSTOPSS
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
            _IsSearching = False
            _IsProcessing = False
            _GetWRSTOPSSResultsErrorMsg = ex.Message
        End Try
        Return _GetWRSTOPSSResults
    End Function
    ''' <summary>
    ''' Handles only "07.03" replies and turns every cached record into an array entry.
    ''' </summary>
    Private Shared Sub ProcessGetWRSTOPSS(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Dim strOptionCode As String
        strOptionCode = "GLD.WARR.GENERAL.07.03"

        If MH.strTask_App.Trim & "." & MH.strTask_Module.Trim & "." & MH.strTask_Task.Trim & "." & MH.strCmd & "." & MH.strOption <> strOptionCode Then Exit Sub

        Try
            _IsProcessing = True
            _IsSearching = False

            '  unwire the events ...
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetWRSTOPSS
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

            Dim strRecords() As String = EntryPoint._SCB.Records

            Select Case MH.strStatus
                Case STR_03  ' "03" Display
                    ' OrElse reads strRecords(0) only when the array exists. Exit Sub still runs
                    ' the Finally, so the caller is released with Nothing and "No records found".
                    ' A zero-length array throws at strRecords(0) instead, leaving Nothing with no
                    ' message.
                    If strRecords Is Nothing OrElse strRecords(0) Is Nothing Then
                        _GetWRSTOPSSResultsErrorMsg = "No records found"
                        Exit Sub
                    End If
                    ' The header's record size goes to modGlobal.SplitRecords with the cached
                    ' records, and each returned part is parsed as one WRSTOPS. A non-numeric size
                    ' makes CInt throw before the array exists, so the result stays Nothing.
                    Dim strParts() As String = modGlobal.SplitRecords(strRecords, CInt(MH.strRec_Size))
                    ' One slot per part: three parts give indices 0 to 2. If FromString throws
                    ' partway, the later slots stay Nothing and the partly filled array is
                    ' returned.
                    ReDim _GetWRSTOPSSResults(strParts.Length - 1)
                    For i As Integer = 0 To strParts.Length - 1
                        Dim x As New WRSTOPS
                        _GetWRSTOPSSResults(i) = x.FromString(strParts(i))
                    Next
                Case STR_04  ' "04"
                    _GetWRSTOPSSResultsErrorMsg = strInfo
                    ' Exiting early still runs the Finally, which clears _IsProcessing.
                    Exit Sub
            End Select
        Catch ex As Exception
        Finally
            _IsProcessing = False
        End Try
    End Sub
    ''' <summary>
    ''' Same exchange pattern as UpdateWROUTL, for the "07.02" reply. Its Catch records no
    ''' ex.Message and does not clear the flags or unwire the handlers.
    ''' </summary>
    Public Shared Function UpdateWRSTOPS(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal parms As WRSTOPSUpdateParms) As Boolean
        If _IsProcessing Or _IsSearching Then Return False
        Try
            Dim strSearchString As String = parms.AsString()

            '  set caching
            EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            EntryPoint._SCB.ResetRecords()
            EntryPoint._SCB.SuppressStatus = True

            '  wire the events ...
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessUpdateWRSTOPS
            AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessUpdateWRSTOPS
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

            _IsProcessing = False
            _IsSearching = True
            _UpdateWRSTOPSResult = False
            _UpdateWRSTOPSResultErrorMsg = ""

            Dim six As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("GLD", "WARR", "GENERAL")
            ' The handler expects this reply back as "07.02", the same code ProcessUpdateWRSTOPR
            ' checks.
            Dim scm As TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(six, "07", STR_02, "00", "N", strSearchString)
            SearchSocket.SendCommand(six, scm)

            Do While _IsSearching
                'wait for the response ...
                System.Windows.Forms.Application.DoEvents()
            Loop

            Do While _IsProcessing
                'wait for the response ...
                System.Windows.Forms.Application.DoEvents()
            Loop
        Catch ex As Exception
        End Try
        ' True only if ProcessUpdateWRSTOPS saw status STR_03. False with a non-empty message
        ' means the server sent STR_04.
        Return _UpdateWRSTOPSResult
    End Function
    ''' <summary>
    ''' One-shot handler for "07.02" replies. It records success or the server's message; any cached
    ''' records are not parsed.
    ''' </summary>
    Private Shared Sub ProcessUpdateWRSTOPS(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Dim strOptionCode As String
        strOptionCode = "GLD.WARR.GENERAL.07.02"

        If MH.strTask_App.Trim & "." & MH.strTask_Module.Trim & "." & MH.strTask_Task.Trim & "." & MH.strCmd & "." & MH.strOption <> strOptionCode Then Exit Sub

        Try
            _IsProcessing = True
            _IsSearching = False

            '  unwire the events ...
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessUpdateWRSTOPS
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

            Dim strRecords() As String = EntryPoint._SCB.Records

            ' A status other than STR_03 or STR_04 leaves the result False and the message empty,
            ' as reset by the caller.
            Select Case MH.strStatus
                Case STR_03  ' "03" Display
                    _UpdateWRSTOPSResult = True
                Case STR_04  ' "04"
                    _UpdateWRSTOPSResult = False
                    _UpdateWRSTOPSResultErrorMsg = strInfo
            End Select
        Catch ex As Exception
        Finally
            _IsProcessing = False
        End Try
    End Sub
#End Region

#Region "WRSTOPR OPR"
    ''' <summary>
    ''' Single-record lookup with the same shape as GetWRSTOPS, yielding a WRSTOPR. It returns
    ''' Nothing only when refused, and otherwise the parsed or the empty instance.
    ''' </summary>
    Public Shared Function GetWRSTOPR(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal parms As WRSTOPRSearchParms) As WRSTOPR
        If _IsProcessing Or _IsSearching Then Return Nothing
        Try
            Dim strSearchString As String = parms.AsString()

            '  set caching
            EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            EntryPoint._SCB.ResetRecords()
            EntryPoint._SCB.SuppressStatus = True

            '  wire the events ...
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetWRSTOPR
            AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetWRSTOPR
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

            _IsProcessing = False
            _IsSearching = True
            ' A failed lookup therefore still returns an object, and _GetWRSTOPRResultErrorMsg
            ' marks the failure.
            _GetWRSTOPRResult = New WRSTOPR
            _GetWRSTOPRResultErrorMsg = ""

            Dim six As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("GLD", "WARR", "GENERAL")
            ' Same command and option as GetWRSTOPS, matched as "07.01" by whichever of the two
            ' handlers is wired.
            Dim scm As TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(six, "07", STR_01, "00", "N", strSearchString)
            SearchSocket.SendCommand(six, scm)

            Do While _IsSearching
                'wait for the response ...
                System.Windows.Forms.Application.DoEvents()
            Loop

            Do While _IsProcessing
                'wait for the response ...
                System.Windows.Forms.Application.DoEvents()
            Loop
        Catch ex As Exception
        End Try
        Return _GetWRSTOPRResult
    End Function
    ''' <summary>
    ''' Handles only "07.01" replies, reading the first cached record.
    ''' </summary>
    Private Shared Sub ProcessGetWRSTOPR(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Dim strOptionCode As String
        strOptionCode = "GLD.WARR.GENERAL.07.01"

        If MH.strTask_App.Trim & "." & MH.strTask_Module.Trim & "." & MH.strTask_Task.Trim & "." & MH.strCmd & "." & MH.strOption <> strOptionCode Then Exit Sub

        Try
            _IsProcessing = True
            _IsSearching = False

            '  unwire the events ...
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetWRSTOPR
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

            Dim strRecords() As String = EntryPoint._SCB.Records

            Select Case MH.strStatus
                Case STR_03  ' "03" Display
                    _GetWRSTOPRResult = New WRSTOPR
                    ' The value FromString returns replaces the fresh instance. If the cache holds
                    ' no record, the indexing throws and the swallowed exception leaves the empty
                    ' instance.
                    _GetWRSTOPRResult = _GetWRSTOPRResult.FromString(strRecords(0))
                Case STR_04  ' "04"
                    _GetWRSTOPRResultErrorMsg = strInfo
            End Select
        Catch ex As Exception
        Finally
            _IsProcessing = False
        End Try
    End Sub

    ''' <summary>
    ''' Range lookup with the same shape as GetWRSTOPSS, yielding WRSTOPR entries. It returns
    ''' Nothing when refused, on STR_04, or when no records came back.
    ''' </summary>
    Public Shared Function GetWRSTOPRS(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal parms As WRSTOPRRangeParms) As WRSTOPR()
        If _IsProcessing Or _IsSearching Then Return Nothing
        Try
            Dim strSearchString As String = parms.AsString()

            '  set caching
            EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            EntryPoint._SCB.ResetRecords()
            EntryPoint._SCB.SuppressStatus = True

            '  wire the events ...
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetWRSTOPRS
            AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetWRSTOPRS
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

            _IsProcessing = False
            _IsSearching = True
            _GetWRSTOPRSResults = Nothing
            _GetWRSTOPRSResultsErrorMsg = ""

            Dim six As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("GLD", "WARR", "GENERAL")
            ' Option STR_03 is answered as "07.03", the code ProcessGetWRSTOPRS checks.
            Dim scm As TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(six, "07", STR_03, "00", "N", strSearchString)
            SearchSocket.SendCommand(six, scm)

            Do While _IsSearching
                'wait for the response ...
                System.Windows.Forms.Application.DoEvents()
            Loop
            Do While _IsProcessing
                'wait for the response ...
                System.Windows.Forms.Application.DoEvents()
            Loop
        Catch ex As Exception
        End Try
        Return _GetWRSTOPRSResults
    End Function
    ''' <summary>
    ''' Handles only "07.03" replies and builds one WRSTOPR per record split from the cache.
    ''' </summary>
    Private Shared Sub ProcessGetWRSTOPRS(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Dim strOptionCode As String
        strOptionCode = "GLD.WARR.GENERAL.07.03"

        If MH.strTask_App.Trim & "." & MH.strTask_Module.Trim & "." & MH.strTask_Task.Trim & "." & MH.strCmd & "." & MH.strOption <> strOptionCode Then Exit Sub

        Try
            _IsProcessing = True
            _IsSearching = False

            '  unwire the events ...
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetWRSTOPRS
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

            Dim strRecords() As String = EntryPoint._SCB.Records

            Select Case MH.strStatus
                Case STR_03  ' "03" Display
                    ' Exit Sub here still runs the Finally, releasing the caller with a Nothing
                    ' result and "No records found".
                    If strRecords Is Nothing OrElse strRecords(0) Is Nothing Then
                        _GetWRSTOPRSResultsErrorMsg = "No records found"
                        Exit Sub
                    End If
                    ' A non-numeric record size makes CInt throw before any array is allocated, so
                    ' the result stays Nothing.
                    Dim strParts() As String = modGlobal.SplitRecords(strRecords, CInt(MH.strRec_Size))
                    ' One slot per split part. A FromString failure partway leaves the remaining
                    ' slots Nothing.
                    ReDim _GetWRSTOPRSResults(strParts.Length - 1)
                    For i As Integer = 0 To strParts.Length - 1
                        Dim x As New WRSTOPR
                        _GetWRSTOPRSResults(i) = x.FromString(strParts(i))
                    Next
                Case STR_04  ' "04"
                    _GetWRSTOPRSResultsErrorMsg = strInfo
                    Exit Sub
            End Select
        Catch ex As Exception
        Finally
            _IsProcessing = False
        End Try
    End Sub
    ''' <summary>
    ''' Update exchange answered as "07.02"; it returns True only when ProcessUpdateWRSTOPR sees
    ''' status STR_03.
    ''' </summary>
    Public Shared Function UpdateWRSTOPR(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal parms As WRSTOPRUpdateParms) As Boolean
        If _IsProcessing Or _IsSearching Then Return False
        Try
            Dim strSearchString As String = parms.AsString()

            '  set caching
            EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            EntryPoint._SCB.ResetRecords()
            EntryPoint._SCB.SuppressStatus = True

            '  wire the events ...
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessUpdateWRSTOPR
            AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessUpdateWRSTOPR
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

            _IsProcessing = False
            _IsSearching = True
            _UpdateWRSTOPRResult = False
            _UpdateWRSTOPRResultErrorMsg = ""

            Dim six As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("GLD", "WARR", "GENERAL")
            ' Differs from UpdateWRSTOPS only in sending STR_01 instead of "00" in the fourth
            ' position, yet both handlers match "07.02".
            Dim scm As TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(six, "07", STR_02, STR_01, "N", strSearchString)
            SearchSocket.SendCommand(six, scm)

            Do While _IsSearching
                'wait for the response ...
                System.Windows.Forms.Application.DoEvents()
            Loop

            Do While _IsProcessing
                'wait for the response ...
                System.Windows.Forms.Application.DoEvents()
            Loop
        Catch ex As Exception
        End Try
        ' False with a non-empty message means the server sent STR_04. False with an empty message
        ' means the guard refused the call, the status was unrecognised, or an exception was
        ' swallowed.
        Return _UpdateWRSTOPRResult
    End Function
    ''' <summary>
    ''' One-shot handler for "07.02" replies. It records success or the server's message.
    ''' </summary>
    Private Shared Sub ProcessUpdateWRSTOPR(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Dim strOptionCode As String
        strOptionCode = "GLD.WARR.GENERAL.07.02"

        If MH.strTask_App.Trim & "." & MH.strTask_Module.Trim & "." & MH.strTask_Task.Trim & "." & MH.strCmd & "." & MH.strOption <> strOptionCode Then Exit Sub

        Try
            _IsProcessing = True
            _IsSearching = False

            '  unwire the events ...
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessUpdateWRSTOPR
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

            Dim strRecords() As String = EntryPoint._SCB.Records

            ' Any other status keeps the False result and the empty message set before sending.
            Select Case MH.strStatus
                Case STR_03  ' "03" Display
                    _UpdateWRSTOPRResult = True
                Case STR_04  ' "04"
                    _UpdateWRSTOPRResult = False
                    _UpdateWRSTOPRResultErrorMsg = strInfo
            End Select
        Catch ex As Exception
        Finally
            ' Runs even if something above throws, so a matching reply always ends the caller's
            ' second wait.
            _IsProcessing = False
        End Try
    End Sub
#End Region
End Class
