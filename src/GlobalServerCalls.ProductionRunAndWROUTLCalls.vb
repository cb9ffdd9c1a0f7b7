' Sends warrant production-run and WROUTL requests to the server over a socket proxy and turns
' each reply into typed objects for the caller. Each public Get function follows the same steps.
' It refuses to start while the shared _IsSearching or _IsProcessing flag is set, then points the
' shared EntryPoint._SCB callback at its own private Process handler and sends the command. It
' then pumps Windows Forms events until the handler clears both flags. The handler accepts only a
' reply whose header matches its expected key, detaches itself, parses the cached records into a
' shared result field, and the Get function returns that field.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures

Partial Public NotInheritable Class GlobalServerCalls



#Region "Get WROUTL Data"


#End Region

    ''' <summary>
    ''' Returns Nothing at once if another request is still running. It also returns Nothing when
    ''' the reply is not a success, its first length field is not numeric, or parsing throws. A
    ''' failure status leaves the server text in _GetWarrantPAYPDFProductionRunDocResultErrorMsg.
    ''' </summary>
    Public Shared Function GetWarrantPAYPDFProductionRunDocs(ByRef SearchSocket As TELTANORSocketProxy, parms As WarrantPAYPDFProductionRunDocParms) As WarrantPAYPDFProductionRunDoc()
        ' The two flags act as a single busy lock shared by every request in this class, so only
        ' one server round trip can be in flight at a time.
        If _IsProcessing Or _IsSearching Then
            Return Nothing
        End If
        Dim strParms As String = parms.AsString()
        ' The handler reads the reply from _SCB.Records, so caching must be on and any earlier
        ' records must be cleared before the command goes out.
        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True
        ' Removing before adding keeps the handler attached exactly once. RemoveHandler on a
        ' delegate that is not attached does nothing, and a double subscription would parse the
        ' same reply twice.
        RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetWarrantPAYPDFProductionRunDoc
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetWarrantPAYPDFProductionRunDoc
        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        ' Set before sending so the wait loop below cannot pass before the reply has been handled.
        _IsSearching = True
        _GetWarrantPAYPDFProductionRunDocResult = New WarrantPAYPDFProductionRunDoc()
        ' Reset to Nothing so that a failed or non-matching reply cannot hand back the results of
        ' an earlier call.
        _GetWarrantPAYPDFProductionRunDocResults = Nothing
        _GetWarrantPAYPDFProductionRunDocResultErrorMsg = ""
        Dim taskInfo As New TELTANORDataStructures.ServerTaskInfo("GL01", "WARR", "GENERAL")
        ' The reply handler accepts only a header that reads "GL01.WARR.GENERAL.12.05". The APY
        ' document call sends the same command, so that reply is recognised by whichever of the
        ' two document handlers is attached.
        Dim commandInfo As New TELTANORDataStructures.ServerCommandInfo(taskInfo, "12", STR_05, "00", "N", strParms)
        SearchSocket.SendCommand(taskInfo, commandInfo)
        ' Blocks the caller while keeping the UI thread pumping messages. The loop ends only when
        ' something clears _IsSearching, which the matching Process handler does first.
        Do While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        Loop
        ' The handler clears _IsSearching before it parses, so this second wait keeps the function
        ' from reading the results while parsing is still under way.
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        Return _GetWarrantPAYPDFProductionRunDocResults
    End Function

    ''' <summary>
    ''' Runs for every receive notification on the shared callback. Replies meant for other requests
    ''' fail the key test and leave this handler attached. The Finally block makes sure
    ''' _IsProcessing is cleared even on an early Return or an exception, which releases the
    ''' caller's wait loop.
    ''' </summary>
    Private Shared Sub ProcessGetWarrantPAYPDFProductionRunDoc(sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, strInfo As String, ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Dim strExpected As String = "GL01.WARR.GENERAL.12.05"
        ' The key is built from the trimmed task fields plus the untrimmed command and option,
        ' joined with dots, and must equal strExpected exactly.
        If (Trim(MH.strTask_App) & "." & Trim(MH.strTask_Module) & "." & Trim(MH.strTask_Task) & "." & MH.strCmd & "." & MH.strOption = strExpected) AndAlso (MH.strCmd = "12" Or MH.strOption = STR_05) Then
            Try
                ' Set before _IsSearching is cleared, so the caller moves straight into its second
                ' wait loop instead of returning early.
                _IsProcessing = True
                _IsSearching = False
                ' Detaching here makes later notifications on the shared callback skip this
                ' handler until the next Get call attaches it again.
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetWarrantPAYPDFProductionRunDoc
                RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
                Dim records As String() = EntryPoint._SCB.Records
                Dim status As String = MH.strStatus
                ' Only the success status (STR_03) fills results and only STR_04 stores an error
                ' message. Any other status leaves the results Nothing.
                Select Case status
                    Case STR_03
                        Dim docHeaders As String()
                        ' The cached records are joined into one string and read as a chain of
                        ' documents. Each document has a 13-character header, and characters 5 to
                        ' 13 of that header hold the length of the body that follows.
                        Dim data As String = Join(records, "")
                        Dim headerLength As Integer = 13
                        Dim totalLength As Integer = data.Length
                        Dim dataLength As Integer
                        ' For example, a header whose characters 5 to 13 read "000000100" gives
                        ' dataLength 100, and the body is characters 14 to 113 of the joined
                        ' string.
                        If IsNumeric(Mid(data, 5, 9)) Then
                            dataLength = CInt(Mid(data, 5, 9))
                        Else
                            _IsProcessing = False
                            ' The Finally block still runs here. The results stay Nothing, so the
                            ' caller gets Nothing back.
                            Return
                        End If
                        docHeaders = New String(0) {}
                        Dim docData As New List(Of Char())
                        ' ToCharArray throws if fewer than dataLength characters follow the
                        ' header. The outer Catch swallows that, and the results stay Nothing.
                        Dim chars As Char() = data.ToCharArray(headerLength, dataLength)
                        Try
                            docData.Add(chars)
                        Catch ex As Exception
                        End Try
                        docHeaders(0) = Mid(data, 1, headerLength)
                        ' Sized to match docHeaders, and grown in step with it for each further
                        ' document.
                        _GetWarrantPAYPDFProductionRunDocResults = New WarrantPAYPDFProductionRunDoc(docHeaders.Length - 1) {}
                        ' totalLength is the length of the whole joined string and is never
                        ' reduced. Take two bodies of 100 and 50 characters, for a total of 176.
                        ' After the second document 176 > 63 still holds, the next Mid starts past
                        ' the end and returns an empty string, and the non-numeric check ends the
                        ' loop.
                        Do While totalLength > dataLength + headerLength
                            ' Drops the current header and body, so characters 5 to 13 of the
                            ' remainder are the next document's length field.
                            data = Mid(data, dataLength + headerLength + 1)
                            If IsNumeric(Mid(data, 5, 9)) Then
                                dataLength = CInt(Mid(data, 5, 9))
                            Else
                                _IsProcessing = False
                                Exit Do
                            End If
                            ' Raises the upper bound to the old length, which adds one slot while
                            ' keeping the existing headers. The results array gets the same size
                            ' on the next line.
                            ReDim Preserve docHeaders(docHeaders.Length)
                            ReDim Preserve _GetWarrantPAYPDFProductionRunDocResults(docHeaders.Length - 1)
                            docHeaders(docHeaders.Length - 1) = Mid(data, 1, headerLength)
                            chars = data.ToCharArray(headerLength, dataLength)
                            Try
                                docData.Add(chars)
                            Catch ex As Exception
                            End Try
                        Loop
                        ' Pairs each header with the body captured in the same order. This works
                        ' because every header slot added above is followed by a docData.Add.
                        For index As Integer = 0 To docHeaders.Length - 1
                            _GetWarrantPAYPDFProductionRunDocResult = New WarrantPAYPDFProductionRunDoc()
                            _GetWarrantPAYPDFProductionRunDocResult = _GetWarrantPAYPDFProductionRunDocResult.FromString(docHeaders(index), docData(index))
                            _GetWarrantPAYPDFProductionRunDocResults(index) = _GetWarrantPAYPDFProductionRunDocResult
                        Next
                        _IsProcessing = False
                    ' The error text is kept only in the shared message field. The caller still
                    ' gets the Nothing set before sending.
                    Case STR_04
                        _GetWarrantPAYPDFProductionRunDocResultErrorMsg = strInfo
                        _IsProcessing = False
                End Select
            Catch ex As Exception
            Finally
                _IsProcessing = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns an array of production runs, or Nothing when busy, on a non-success status, or when
    ''' parsing throws. A failure status stores the server text in
    ''' _GetWarrantAPYPDFProductionRunResultErrorMsg.
    ''' </summary>
    Public Shared Function GetWarrantAPYPDFProductionRuns(ByRef SearchSocket As TELTANORSocketProxy, parms As WarrantAPYPDFProductionRunListParms) As WarrantAPYPDFProductionRun()
        If _IsProcessing Or _IsSearching Then
            Return Nothing
        End If
        Dim strParms As String = parms.AsString()
        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True
        RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetWarrantAPYPDFProductionRun
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetWarrantAPYPDFProductionRun
        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _IsSearching = True
        _GetWarrantAPYPDFProductionRunResult = New WarrantAPYPDFProductionRun()
        _GetWarrantAPYPDFProductionRunResults = Nothing
        _GetWarrantAPYPDFProductionRunResultErrorMsg = ""
        Dim taskInfo As New TELTANORDataStructures.ServerTaskInfo("GL01", "WARR", "GENERAL")
        ' Differs from the document calls only in the option (STR_04), and the handler expects the
        ' key "GL01.WARR.GENERAL.12.04" to match it.
        Dim commandInfo As New TELTANORDataStructures.ServerCommandInfo(taskInfo, "12", STR_04, "00", "N", strParms)
        SearchSocket.SendCommand(taskInfo, commandInfo)
        Do While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        Loop
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        Return _GetWarrantAPYPDFProductionRunResults
    End Function

    ''' <summary>
    ''' Follows the same match, detach, parse and clear steps as the document handler. The reply
    ''' here is fixed-size records instead of length-prefixed documents.
    ''' </summary>
    Private Shared Sub ProcessGetWarrantAPYPDFProductionRun(sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, strInfo As String, ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Dim strExpected As String = "GL01.WARR.GENERAL.12.04"
        If (Trim(MH.strTask_App) & "." & Trim(MH.strTask_Module) & "." & Trim(MH.strTask_Task) & "." & MH.strCmd & "." & MH.strOption = strExpected) AndAlso (MH.strCmd = "12" Or MH.strOption = STR_04) Then
            Try
                _IsProcessing = True
                _IsSearching = False
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetWarrantAPYPDFProductionRun
                RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
                Dim records As String() = EntryPoint._SCB.Records
                Dim status As String = MH.strStatus
                Select Case status
                    Case STR_03
                        ' The record size comes from the reply header, so a non-numeric
                        ' strRec_Size throws in CInt. The Catch then leaves the results Nothing.
                        Dim splitRecords As String() = modGlobal.SplitRecords(records, CInt(MH.strRec_Size))
                        ' One result is made per split record, each parsed by FromString in order.
                        _GetWarrantAPYPDFProductionRunResults = New WarrantAPYPDFProductionRun(splitRecords.Length - 1) {}
                        For index As Integer = 0 To splitRecords.Length - 1
                            _GetWarrantAPYPDFProductionRunResult = New WarrantAPYPDFProductionRun()
                            _GetWarrantAPYPDFProductionRunResult = _GetWarrantAPYPDFProductionRunResult.FromString(splitRecords(index))
                            _GetWarrantAPYPDFProductionRunResults(index) = _GetWarrantAPYPDFProductionRunResult
                        Next
                        _IsProcessing = False
                    Case STR_04
                        _GetWarrantAPYPDFProductionRunResultErrorMsg = strInfo
                        _IsProcessing = False
                End Select
            Catch ex As Exception
            Finally
                _IsProcessing = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns the APY production-run documents, or Nothing on any of the same conditions as the
    ''' PAY document call. A failure status fills _GetWarrantAPYPDFProductionRunDocResultErrorMsg.
    ''' </summary>
    Public Shared Function GetWarrantAPYPDFProductionRunDocs(ByRef SearchSocket As TELTANORSocketProxy, parms As WarrantAPYPDFProductionRunDocParms) As WarrantAPYPDFProductionRunDoc()
        If _IsProcessing Or _IsSearching Then
            Return Nothing
        End If
        Dim strParms As String = parms.AsString()
        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True
        RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetWarrantAPYPDFProductionRunDoc
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetWarrantAPYPDFProductionRunDoc
        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _IsSearching = True
        _GetWarrantAPYPDFProductionRunDocResult = New WarrantAPYPDFProductionRunDoc()
        _GetWarrantAPYPDFProductionRunDocResults = Nothing
        _GetWarrantAPYPDFProductionRunDocResultErrorMsg = ""
        Dim taskInfo As New TELTANORDataStructures.ServerTaskInfo("GL01", "WARR", "GENERAL")
        Dim commandInfo As New TELTANORDataStructures.ServerCommandInfo(taskInfo, "12", STR_05, "00", "N", strParms)
        SearchSocket.SendCommand(taskInfo, commandInfo)
        Do While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        Loop
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        Return _GetWarrantAPYPDFProductionRunDocResults
    End Function

    ''' <summary>
    ''' Parses the same length-prefixed document chain as the PAY document handler. Only the result
    ''' type and its fields differ.
    ''' </summary>
    Private Shared Sub ProcessGetWarrantAPYPDFProductionRunDoc(sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, strInfo As String, ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Dim strExpected As String = "GL01.WARR.GENERAL.12.05"
        If (Trim(MH.strTask_App) & "." & Trim(MH.strTask_Module) & "." & Trim(MH.strTask_Task) & "." & MH.strCmd & "." & MH.strOption = strExpected) AndAlso (MH.strCmd = "12" Or MH.strOption = STR_05) Then
            Try
                _IsProcessing = True
                _IsSearching = False
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetWarrantAPYPDFProductionRunDoc
                RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
                Dim records As String() = EntryPoint._SCB.Records
                Dim status As String = MH.strStatus
                Select Case status
                    Case STR_03
                        Dim docHeaders As String()
                        ' The layout is a 13-character header with a 9-digit body length at
                        ' positions 5 to 13, and any change to that layout must be made in both
                        ' document handlers.
                        Dim data As String = Join(records, "")
                        Dim headerLength As Integer = 13
                        Dim totalLength As Integer = data.Length
                        Dim dataLength As Integer
                        If IsNumeric(Mid(data, 5, 9)) Then
                            dataLength = CInt(Mid(data, 5, 9))
                        Else
                            _IsProcessing = False
                            Return
                        End If
                        docHeaders = New String(0) {}
                        Dim docData As New List(Of Char())
                        Dim chars As Char() = data.ToCharArray(headerLength, dataLength)
                        Try
                            docData.Add(chars)
                        Catch ex As Exception
                        End Try
                        docHeaders(0) = Mid(data, 1, headerLength)
                        _GetWarrantAPYPDFProductionRunDocResults = New WarrantAPYPDFProductionRunDoc(docHeaders.Length - 1) {}
                        Do While totalLength > dataLength + headerLength
                            data = Mid(data, dataLength + headerLength + 1)
                            If IsNumeric(Mid(data, 5, 9)) Then
                                dataLength = CInt(Mid(data, 5, 9))
                            Else
                                _IsProcessing = False
                                Exit Do
                            End If
                            ReDim Preserve docHeaders(docHeaders.Length)
                            ReDim Preserve _GetWarrantAPYPDFProductionRunDocResults(docHeaders.Length - 1)
                            docHeaders(docHeaders.Length - 1) = Mid(data, 1, headerLength)
                            chars = data.ToCharArray(headerLength, dataLength)
                            Try
                                docData.Add(chars)
                            Catch ex As Exception
                            End Try
                        Loop
                        For index As Integer = 0 To docHeaders.Length - 1
                            _GetWarrantAPYPDFProductionRunDocResult = New WarrantAPYPDFProductionRunDoc()
                            _GetWarrantAPYPDFProductionRunDocResult = _GetWarrantAPYPDFProductionRunDocResult.FromString(docHeaders(index), docData(index))
                            _GetWarrantAPYPDFProductionRunDocResults(index) = _GetWarrantAPYPDFProductionRunDocResult
                        Next
                        _IsProcessing = False
                    Case STR_04
                        _GetWarrantAPYPDFProductionRunDocResultErrorMsg = strInfo
                        _IsProcessing = False
                End Select
            Catch ex As Exception
            Finally
                _IsProcessing = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Fetches one WROUTL. It returns Nothing when busy or when setup or sending throws, and in
    ''' that case the exception message goes into _GetWROUTLResultErrorMsg. Otherwise it returns
    ''' _GetWROUTLResult, which starts as an empty WROUTL, so a failure reply gives back an empty
    ''' object rather than Nothing.
    ''' </summary>
    Public Shared Function GetWROUTL(ByRef SearchSocket As TELTANORSocketProxy, parms As WROUTLSearchParms) As WROUTL
        If _IsProcessing Or _IsSearching Then
            Return Nothing
        End If
        Try
            Dim strParms As String = parms.AsString()
            EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            EntryPoint._SCB.ResetRecords()
            EntryPoint._SCB.SuppressStatus = True
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetWROUTL
            AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetWROUTL
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
            ' The busy check above already ensures this is False, so the wait loops rely only on
            ' the handler to set and clear it.
            _IsProcessing = False
            _IsSearching = True
            _GetWROUTLResult = New WROUTL()
            _GetWROUTLResultErrorMsg = ""
            Dim taskInfo As New TELTANORDataStructures.ServerTaskInfo("GLD", "WARR", "GENERAL")
            ' Uses application "GLD", command "08" and STR_01 for both of the next two arguments.
            ' This must produce a reply key of "GLD.WARR.GENERAL.08.01".
            Dim commandInfo As New TELTANORDataStructures.ServerCommandInfo(taskInfo, "08", STR_01, STR_01, "N", strParms)
            ' Only this request names a database explicitly on the command.
            commandInfo.DatabaseName = "GLDSYS"
            SearchSocket.SendCommand(taskInfo, commandInfo)
            Do While _IsSearching
                System.Windows.Forms.Application.DoEvents()
            Loop
            Do While _IsProcessing
                System.Windows.Forms.Application.DoEvents()
            Loop
        Catch ex As Exception
            ' Cleared so that the busy check does not block later calls after a failed send.
            _IsSearching = False
            _GetWROUTLResultErrorMsg = ex.Message
            Return Nothing
        End Try
        Return _GetWROUTLResult
    End Function

    ''' <summary>
    ''' Uses a stricter key test than the production-run handlers, with the plain comparison and no
    ''' extra command or option check.
    ''' </summary>
    Private Shared Sub ProcessGetWROUTL(sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, strInfo As String, ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Dim strExpected As String = "GLD.WARR.GENERAL.08.01"
        If MH.strTask_App.Trim() & "." & MH.strTask_Module.Trim() & "." & MH.strTask_Task.Trim() & "." & MH.strCmd & "." & MH.strOption = strExpected Then
            Try
                _IsProcessing = True
                _IsSearching = False
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetWROUTL
                RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
                Dim records As String() = EntryPoint._SCB.Records
                Dim status As String = MH.strStatus
                Select Case status
                    Case STR_03
                        _GetWROUTLResult = New WROUTL()
                        ' Only the first cached record is parsed. If Records is Nothing or empty,
                        ' the exception is swallowed and the caller gets the empty WROUTL made
                        ' before sending.
                        _GetWROUTLResult = _GetWROUTLResult.FromString(records(0))
                    Case STR_04
                        ' A failure status leaves _GetWROUTLResult as the empty object made in
                        ' GetWROUTL.
                        _GetWROUTLResultErrorMsg = strInfo
                End Select
            Catch ex As Exception
            Finally
                _IsProcessing = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Fetches a range of WROUTL records. Any exception during setup or sending is swallowed and
    ''' the function returns whatever _GetWROUTLSResults holds, which is Nothing unless a reply was
    ''' parsed.
    ''' </summary>
    Public Shared Function GetWROUTLS(ByRef SearchSocket As TELTANORSocketProxy, parms As WROUTLRangeParms) As WROUTL()
        If _IsProcessing Or _IsSearching Then
            Return Nothing
        End If
        Try
            Dim strParms As String = parms.AsString()
            EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            EntryPoint._SCB.ResetRecords()
            EntryPoint._SCB.SuppressStatus = True
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetWROUTLS
            AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetWROUTLS
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
            _IsProcessing = False
            _IsSearching = True
            _GetWROUTLSResults = Nothing
            _GetWROUTLSResultsErrorMsg = ""
            Dim taskInfo As New TELTANORDataStructures.ServerTaskInfo("GLD", "WARR", "GENERAL")
            ' Option STR_03 with "00" as the third argument, and no database name set. The handler
            ' expects the key "GLD.WARR.GENERAL.08.03".
            Dim commandInfo As New TELTANORDataStructures.ServerCommandInfo(taskInfo, "08", STR_03, "00", "N", strParms)
            SearchSocket.SendCommand(taskInfo, commandInfo)
            Do While _IsSearching
                System.Windows.Forms.Application.DoEvents()
            Loop
            Do While _IsProcessing
                System.Windows.Forms.Application.DoEvents()
            Loop
        Catch ex As Exception
        End Try
        Return _GetWROUTLSResults
    End Function

    ''' <summary>
    ''' Unlike the other success branches, this one checks for an empty reply before splitting.
    ''' Results therefore stay Nothing both for no records and for a failure status, and only the
    ''' message field tells the two apart.
    ''' </summary>
    Private Shared Sub ProcessGetWROUTLS(sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, strInfo As String, ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Dim strExpected As String = "GLD.WARR.GENERAL.08.03"
        If MH.strTask_App.Trim() & "." & MH.strTask_Module.Trim() & "." & MH.strTask_Task.Trim() & "." & MH.strCmd & "." & MH.strOption = strExpected Then
            Try
                _IsProcessing = True
                _IsSearching = False
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetWROUTLS
                RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
                Dim records As String() = EntryPoint._SCB.Records
                Dim status As String = MH.strStatus
                Select Case status
                    Case STR_03
                        ' An empty reply still counts as success. The message goes to
                        ' _GetWROUTLSResultsErrorMsg, and the results stay Nothing.
                        If records Is Nothing OrElse records(0) Is Nothing Then
                            _GetWROUTLSResultsErrorMsg = "No records found"
                        Else
                            ' As in the production-run list, the record size comes from the reply
                            ' header and splitting is done by modGlobal.SplitRecords.
                            Dim splitRecords As String() = modGlobal.SplitRecords(records, CInt(MH.strRec_Size))
                            _GetWROUTLSResults = New WROUTL(splitRecords.Length - 1) {}
                            Dim outline As WROUTL
                            For index As Integer = 0 To splitRecords.Length - 1
                                outline = New WROUTL()
                                ' A fresh WROUTL is created for each record, and the array keeps
                                ' whatever FromString returns for it.
                                _GetWROUTLSResults(index) = outline.FromString(splitRecords(index))
                            Next
                        End If
                    Case STR_04
                        _GetWROUTLSResultsErrorMsg = strInfo
                End Select
            Catch ex As Exception
            Finally
                ' Clearing the flag here ends the caller's second wait loop, after which
                ' GetWROUTLS returns the shared results array.
                _IsProcessing = False
            End Try
        End If
    End Sub

End Class
