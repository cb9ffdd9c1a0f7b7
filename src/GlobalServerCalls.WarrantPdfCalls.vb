' Requests warrant PDF lists, PDF documents and production runs from a server through the shared
' callback object _SCB, and waits for the reply before returning. Each public function checks the
' shared busy flags, sets _SCB to cache records, attaches its own reply handler and HandleTimeout,
' clears its result fields, sends command 12 with its own option, then pumps messages until
' _IsSearching and then _IsProcessing are cleared. The matching Process handler detaches itself.
' It checks that the reply header names the same task, command and option, then either parses the
' cached records into the shared result array or stores the error text. List and production-run
' replies are cut at the record size in the reply header, while PDF replies are walked by a length
' field inside each record. Only one request can be in flight at a time, because all of them share
' _SCB and the two flags.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy


Partial Public NotInheritable Class GlobalServerCalls


    'GetWarrantPAYPDFLists
    ''' <summary>
    ''' Sends command 12 with option 01 and blocks until the reply has been handled. It returns
    ''' Nothing on an error reply, on an unmatched status or on a parse failure.
    ''' </summary>
    Public Shared Function GetWarrantPAYPDFLists(ByRef SearchSocket As TELTANORSocketProxy, ByVal parms As WarrantPAYPDFListParms) As WarrantPAYPDFList()
        ' If another request that uses these shared flags is still waiting or parsing, Nothing is
        ' returned before anything is sent. This keeps the single _SCB record cache from being
        ' reset under a reply that is still being read.
        If _IsProcessing Or _IsSearching Then
            Return Nothing
        End If
        Dim S As String = parms.AsString
        ' Caching records and resetting them first means that _SCB.Records, read by the handler,
        ' holds only what arrived for this request.
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

        ' Removing the handler before adding it keeps one subscription, so a handler left attached
        ' by an earlier call does not run twice on the same reply.
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetWarrantPAYPDFList
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetWarrantPAYPDFList

        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        ' _IsSearching is set before sending, so the first wait loop cannot see it false before
        ' the reply comes. Resetting the results to Nothing is what makes every path that never
        ' fills them return Nothing.
        _IsSearching = True
        _GetWarrantPAYPDFListResult = New WarrantPAYPDFList()
        _GetWarrantPAYPDFListResults = Nothing
        _GetWarrantPAYPDFListResultErrorMsg = ""

        ' The task triple, "12" and the option must agree with CmdTest in
        ' ProcessGetWarrantPAYPDFList. If only one side changes, the reply is ignored and this
        ' call keeps waiting.
        Dim TaskInfoX As New ServerTaskInfo("GL01", "WARR", "GENERAL")
        Dim CommandInfo As ServerCommandInfo = New ServerCommandInfo _
            (TaskInfoX, "12", STR_01, "00", "N", S)
        SearchSocket.SendCommand(TaskInfoX, CommandInfo)

        ' DoEvents keeps the message queue running while the code waits for the handler to clear
        ' _IsSearching.
        While _IsSearching
            Application.DoEvents()
        End While

        ' The second loop covers the gap between the handler taking the reply and the handler
        ' finishing the parse.
        While _IsProcessing
            Application.DoEvents()
        End While

        Return _GetWarrantPAYPDFListResults

    End Function
    Private Shared Sub ProcessGetWarrantPAYPDFList(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        Dim CmdTest As String = "GL01.WARR.GENERAL.12.01"
        ' The trimmed task parts are joined with the untrimmed command and option and must equal
        ' CmdTest exactly. A reply for any other command leaves the flags, results and handler
        ' subscription unchanged.
        If (Trim$(MH.strTask_App) + "." +
                Trim$(MH.strTask_Module) + "." +
                Trim$(MH.strTask_Task) + "." +
                MH.strCmd + "." +
                MH.strOption = CmdTest) AndAlso ((MH.strCmd = "12") Or
            (MH.strOption = STR_01)) Then

            Try
                ' _IsProcessing is raised before _IsSearching is cleared, so the caller never sees
                ' both flags false while the array is still being built.
                _IsProcessing = True
                _IsSearching = False

                ' Detaching at once means a second reply with the same header cannot re-enter and
                ' overwrite results the caller is about to read.
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetWarrantPAYPDFList
                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

                Dim Rec() As String = _SCB.Records
                Select Case MH.strStatus
                    Case STR_03

                        ' The record size comes from the reply header. A non-numeric size makes
                        ' CInt throw into the Catch, leaving the results Nothing.
                        Dim sRecs() As String = SplitRecords(Rec, CInt(MH.strRec_Size))
                        ' ReDim to Length - 1 sizes the array to the record count. Zero records
                        ' gives an empty array, not Nothing.
                        ReDim _GetWarrantPAYPDFListResults(sRecs.Length - 1)

                        For CtrX As Integer = 0 To sRecs.Length - 1
                            _GetWarrantPAYPDFListResult = New WarrantPAYPDFList()
                            ' FromString returns the parsed object, which replaces the blank
                            ' instance made on the line above. The shared single-result field ends
                            ' up holding the last record.
                            _GetWarrantPAYPDFListResult = _GetWarrantPAYPDFListResult.FromString(sRecs(CtrX))
                            _GetWarrantPAYPDFListResults(CtrX) = _GetWarrantPAYPDFListResult
                        Next
                        _IsProcessing = False

                    ' Only the server's message text is kept here. The results stay Nothing, so
                    ' callers that need the reason must read the shared error field.
                    Case STR_04
                        _GetWarrantPAYPDFListResultErrorMsg = strInfo
                        _IsProcessing = False

                End Select

            Catch ex As Exception
                _GetWarrantPAYPDFListResults = Nothing
                ' The exception text goes to the same error field that an error status uses.
                _GetWarrantPAYPDFListResultErrorMsg = ex.Message
            Finally
                ' Clearing the flag here always releases the caller's second wait loop, also
                ' after an exception, which leaves the results Nothing.
                _IsProcessing = False
            End Try

        End If

    End Sub

    'GetWarrantPAYPDFs
    ''' <summary>
    ''' Sends option 03. The data part of each record is split out by its own length header instead
    ''' of a fixed record size.
    ''' </summary>
    Public Shared Function GetWarrantPAYPDFs(ByRef SearchSocket As TELTANORSocketProxy, ByVal parms As WarrantPAYPDFParms) As WarrantPAYPDF()
        If _IsProcessing Or _IsSearching Then
            Return Nothing
        End If
        Dim S As String = parms.AsString

        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetWarrantPAYPDF
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetWarrantPAYPDF

        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        ' The setup is the same as for the list request. Only the option and the handler differ,
        ' and the handler below reads variable-length records.
        _IsSearching = True
        _GetWarrantPAYPDFResult = New WarrantPAYPDF()
        _GetWarrantPAYPDFResults = Nothing
        _GetWarrantPAYPDFResultErrorMsg = ""

        Dim TaskInfoX As New ServerTaskInfo("GL01", "WARR", "GENERAL")
        Dim CommandInfo As ServerCommandInfo = New ServerCommandInfo _
            (TaskInfoX, "12", STR_03, "00", "N", S)
        SearchSocket.SendCommand(TaskInfoX, CommandInfo)

        While _IsSearching
            Application.DoEvents()
        End While

        While _IsProcessing
            Application.DoEvents()
        End While


        Return _GetWarrantPAYPDFResults

    End Function
    Private Shared Sub ProcessGetWarrantPAYPDF(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        Dim CmdTest As String = "GL01.WARR.GENERAL.12.03"
        If (Trim$(MH.strTask_App) + "." +
                Trim$(MH.strTask_Module) + "." +
                Trim$(MH.strTask_Task) + "." +
                MH.strCmd + "." +
                MH.strOption = CmdTest) AndAlso ((MH.strCmd = "12") Or
            (MH.strOption = STR_03)) Then

            Try
                _IsProcessing = True
                _IsSearching = False

                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetWarrantPAYPDF
                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

                ' Records are read after the handler detaches, so the cache cannot change while it
                ' is being walked.
                Dim Rec() As String = _SCB.Records
                Select Case MH.strStatus
                    Case STR_03

                        Dim RecString As String

                        ' Joining the cached pieces removes their boundaries. From here on, only
                        ' the length field in each record header marks where one record ends.
                        RecString = Join(Rec, "")

                        ' Each record starts with a 13-character header. Characters 5 to 13
                        ' (1-based) hold the length of the data that follows.
                        Dim iEnd As Integer = 13
                        Dim iRecLen As Integer = RecString.Length
                        Dim iBegin As Integer

                        ' For example, a length field of "000000100" gives iBegin = 100. A
                        ' non-numeric first field leaves through Exit Sub, and Finally still runs,
                        ' so the results stay Nothing.
                        If IsNumeric(Mid(RecString, 5, 9)) Then
                            iBegin = CInt(Mid(RecString, 5, 9))
                        Else
                            _IsProcessing = False
                            Exit Sub
                        End If

                        Dim sRecs() As String
                        ' sRecs holds each record's header text and lstbytdata holds its data
                        ' characters. The two lists must keep the same index for the same record.
                        ReDim sRecs(0)

                        Dim lstbytdata As New List(Of Char())
                        Dim bytdata() As Char

                        ' ToCharArray starts at zero-based index 13, which is the first character
                        ' after the header. With iBegin = 100 it takes 1-based positions 14 to
                        ' 113. If the string is shorter than that, ToCharArray throws into the
                        ' outer Catch.
                        bytdata = RecString.ToCharArray(iEnd, iBegin)
                        Try
                            lstbytdata.Add(bytdata)
                        Catch ex As Exception

                        End Try

                        sRecs(0) = Mid(RecString, 1, iEnd)

                        ' The result array grows in step with sRecs, so both always have the same
                        ' length.
                        ReDim _GetWarrantPAYPDFResults(sRecs.Length - 1)

                        Do While iRecLen > iBegin + iEnd

                            ' The next record starts right after the current data. With iBegin =
                            ' 100 and iEnd = 13 that is position 114, and RecString now begins
                            ' there.
                            RecString = Mid(RecString, iBegin + iEnd + 1)

                            ' A non-numeric length ends the loop. So does an empty remainder,
                            ' because Mid past the end returns an empty string and IsNumeric of it
                            ' is False. The records collected so far are still converted below.
                            If IsNumeric(Mid(RecString, 5, 9)) Then
                                iBegin = CInt(Mid(RecString, 5, 9))
                            Else
                                _IsProcessing = False
                                Exit Do
                            End If

                            ' Each new record grows sRecs and the results by one. The header text
                            ' goes to the new last slot, and its data is appended to lstbytdata at
                            ' the same index.
                            ReDim Preserve sRecs(sRecs.Length)
                            ReDim Preserve _GetWarrantPAYPDFResults(sRecs.Length - 1)

                            sRecs(sRecs.Length - 1) = Mid(RecString, 1, iEnd)
                            ' If ToCharArray throws here, sRecs and the results have already
                            ' grown, so the filling loop never runs and the outer Catch sets the
                            ' results to Nothing.
                            bytdata = RecString.ToCharArray(iEnd, iBegin)
                            Try
                                lstbytdata.Add(bytdata)
                            Catch ex As Exception
                            End Try

                        Loop

                        ' Each header is paired with the data at the same index. A header without
                        ' data would make Item throw into the outer Catch, leaving Nothing.
                        For CtrX As Integer = 0 To sRecs.Length - 1
                            _GetWarrantPAYPDFResult = New WarrantPAYPDF()
                            _GetWarrantPAYPDFResult = _GetWarrantPAYPDFResult.FromString(sRecs(CtrX), lstbytdata.Item(CtrX))
                            _GetWarrantPAYPDFResults(CtrX) = _GetWarrantPAYPDFResult
                        Next
                        _IsProcessing = False

                    Case STR_04
                        ' As in the list handler, only the message text is kept on an error
                        ' status.
                        _GetWarrantPAYPDFResultErrorMsg = strInfo
                        _IsProcessing = False

                End Select

            Catch ex As Exception
                _GetWarrantPAYPDFResults = Nothing
                _GetWarrantPAYPDFResultErrorMsg = ex.Message
            Finally
                _IsProcessing = False
            End Try

        End If

    End Sub

    'GetWarrantAPYPDFLists
    Public Shared Function GetWarrantAPYPDFLists(ByRef SearchSocket As TELTANORSocketProxy, ByVal parms As WarrantAPYPDFListParms) As WarrantAPYPDFList()
        ' This is the same busy-flag guard as the other requests, since all of them share _SCB.
        If _IsProcessing Or _IsSearching Then
            Return Nothing
        End If
        Dim S As String = parms.AsString
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

        ' Only ProcessGetWarrantAPYPDFList is attached for replies, so an option 12.03 or 12.04
        ' reply arriving now would not be handled.
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetWarrantAPYPDFList
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetWarrantAPYPDFList

        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsSearching = True
        _GetWarrantAPYPDFListResult = New WarrantAPYPDFList()
        _GetWarrantAPYPDFListResults = Nothing
        _GetWarrantAPYPDFListResultErrorMsg = ""

        Dim TaskInfoX As New ServerTaskInfo("GL01", "WARR", "GENERAL")
        Dim CommandInfo As ServerCommandInfo = New ServerCommandInfo _
            (TaskInfoX, "12", STR_02, "00", "N", S)
        SearchSocket.SendCommand(TaskInfoX, CommandInfo)

        While _IsSearching
            Application.DoEvents()
        End While

        While _IsProcessing
            Application.DoEvents()
        End While

        Return _GetWarrantAPYPDFListResults

    End Function
    ''' <summary>
    ''' Parsing is the same as in ProcessGetWarrantPAYPDFList: fixed-size records from the header's
    ''' record size, one WarrantAPYPDFList per record.
    ''' </summary>
    Private Shared Sub ProcessGetWarrantAPYPDFList(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        Dim CmdTest As String = "GL01.WARR.GENERAL.12.02"
        If (Trim$(MH.strTask_App) + "." +
                Trim$(MH.strTask_Module) + "." +
                Trim$(MH.strTask_Task) + "." +
                MH.strCmd + "." +
                MH.strOption = CmdTest) AndAlso ((MH.strCmd = "12") Or
            (MH.strOption = STR_02)) Then

            ' The same flag order and self-detach as the other handlers apply. _IsProcessing goes
            ' up before _IsSearching comes down.
            Try
                _IsProcessing = True
                _IsSearching = False

                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetWarrantAPYPDFList
                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

                Dim Rec() As String = _SCB.Records
                Select Case MH.strStatus
                    Case STR_03

                        Dim sRecs() As String = SplitRecords(Rec, CInt(MH.strRec_Size))
                        ' Zero split records give an empty array. A non-numeric record size throws
                        ' and leaves Nothing.
                        ReDim _GetWarrantAPYPDFListResults(sRecs.Length - 1)

                        For CtrX As Integer = 0 To sRecs.Length - 1
                            _GetWarrantAPYPDFListResult = New WarrantAPYPDFList()
                            _GetWarrantAPYPDFListResult = _GetWarrantAPYPDFListResult.FromString(sRecs(CtrX))
                            _GetWarrantAPYPDFListResults(CtrX) = _GetWarrantAPYPDFListResult
                        Next
                        _IsProcessing = False

                    Case STR_04
                        ' An error status keeps strInfo, and the results stay Nothing.
                        _GetWarrantAPYPDFListResultErrorMsg = strInfo
                        _IsProcessing = False

                End Select

            Catch ex As Exception
                _GetWarrantAPYPDFListResults = Nothing
                _GetWarrantAPYPDFListResultErrorMsg = ex.Message
            Finally
                ' Clearing the flag in Finally releases the caller's second wait loop even after
                ' an exception.
                _IsProcessing = False
            End Try

        End If

    End Sub

    'GetWarrantAPYPDF
    ''' <summary>
    ''' This uses the same command and option as GetWarrantPAYPDFs, and its handler matches the same
    ''' reply text. Which result set is filled depends only on which handler is attached.
    ''' </summary>
    Public Shared Function GetWarrantAPYPDFs(ByRef SearchSocket As TELTANORSocketProxy, ByVal parms As WarrantAPYPDFParms) As WarrantAPYPDF()
        If _IsProcessing Or _IsSearching Then
            Return Nothing
        End If
        Dim S As String = parms.AsString

        ' The setup matches GetWarrantPAYPDFs. What decides which result array is filled is the
        ' handler attached just below.
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetWarrantAPYPDF
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetWarrantAPYPDF

        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsSearching = True
        _GetWarrantAPYPDFResult = New WarrantAPYPDF()
        _GetWarrantAPYPDFResults = Nothing
        _GetWarrantAPYPDFResultErrorMsg = ""

        Dim TaskInfoX As New ServerTaskInfo("GL01", "WARR", "GENERAL")
        Dim CommandInfo As ServerCommandInfo = New ServerCommandInfo _
            (TaskInfoX, "12", STR_03, "00", "N", S)
        SearchSocket.SendCommand(TaskInfoX, CommandInfo)

        While _IsSearching
            Application.DoEvents()
        End While

        While _IsProcessing
            Application.DoEvents()
        End While


        Return _GetWarrantAPYPDFResults

    End Function
    ''' <summary>
    ''' The parse here is the same length-field walk as in ProcessGetWarrantPAYPDF, with the results
    ''' typed as WarrantAPYPDF. Any change to the record layout must be made in both handlers.
    ''' </summary>
    Private Shared Sub ProcessGetWarrantAPYPDF(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        Dim CmdTest As String = "GL01.WARR.GENERAL.12.03"
        If (Trim$(MH.strTask_App) + "." +
                Trim$(MH.strTask_Module) + "." +
                Trim$(MH.strTask_Task) + "." +
                MH.strCmd + "." +
                MH.strOption = CmdTest) AndAlso ((MH.strCmd = "12") Or
            (MH.strOption = STR_03)) Then

            Try
                _IsProcessing = True
                _IsSearching = False

                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetWarrantAPYPDF
                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

                Dim Rec() As String = _SCB.Records
                Select Case MH.strStatus
                    Case STR_03

                        Dim RecString As String

                        RecString = Join(Rec, "")

                        ' The 13-character header holds a 9-digit data length at 1-based positions
                        ' 5 to 13.
                        Dim iEnd As Integer = 13
                        Dim iRecLen As Integer = RecString.Length
                        Dim iBegin As Integer

                        ' A non-numeric first length leaves through Exit Sub, and Finally clears
                        ' _IsProcessing with the results still Nothing.
                        If IsNumeric(Mid(RecString, 5, 9)) Then
                            iBegin = CInt(Mid(RecString, 5, 9))
                        Else
                            _IsProcessing = False
                            Exit Sub
                        End If

                        Dim sRecs() As String
                        ReDim sRecs(0)

                        Dim lstbytdata As New List(Of Char())
                        Dim bytdata() As Char

                        ' This takes the iBegin characters after the header. A length larger than
                        ' what remains throws into the outer Catch.
                        bytdata = RecString.ToCharArray(iEnd, iBegin)
                        Try
                            lstbytdata.Add(bytdata)
                        Catch ex As Exception

                        End Try

                        sRecs(0) = Mid(RecString, 1, iEnd)

                        ReDim _GetWarrantAPYPDFResults(sRecs.Length - 1)

                        Do While iRecLen > iBegin + iEnd

                            ' This skips past the current header and data. For example, with a
                            ' length of 250 the next record starts at position 264.
                            RecString = Mid(RecString, iBegin + iEnd + 1)

                            If IsNumeric(Mid(RecString, 5, 9)) Then
                                iBegin = CInt(Mid(RecString, 5, 9))
                            Else
                                _IsProcessing = False
                                Exit Do
                            End If

                            ' The header list and the result array grow together, so index CtrX
                            ' refers to the same record in sRecs, lstbytdata and the results.
                            ReDim Preserve sRecs(sRecs.Length)
                            ReDim Preserve _GetWarrantAPYPDFResults(sRecs.Length - 1)

                            sRecs(sRecs.Length - 1) = Mid(RecString, 1, iEnd)
                            bytdata = RecString.ToCharArray(iEnd, iBegin)
                            Try
                                lstbytdata.Add(bytdata)
                            Catch ex As Exception
                            End Try

                        Loop

                        ' Records collected before a non-numeric length field are still converted
                        ' and returned.
                        For CtrX As Integer = 0 To sRecs.Length - 1
                            _GetWarrantAPYPDFResult = New WarrantAPYPDF()
                            _GetWarrantAPYPDFResult = _GetWarrantAPYPDFResult.FromString(sRecs(CtrX), lstbytdata.Item(CtrX))
                            _GetWarrantAPYPDFResults(CtrX) = _GetWarrantAPYPDFResult
                        Next
                        _IsProcessing = False

                    Case STR_04
                        _GetWarrantAPYPDFResultErrorMsg = strInfo
                        _IsProcessing = False

                End Select

            Catch ex As Exception
                _GetWarrantAPYPDFResults = Nothing
                _GetWarrantAPYPDFResultErrorMsg = ex.Message
            Finally
                _IsProcessing = False
            End Try

        End If

    End Sub

    'GetWarrantPAYPDFProductionRuns

    Public Shared Function GetWarrantPAYPDFProductionRuns(ByRef SearchSocket As TELTANORSocketProxy, ByVal parms As WarrantPAYPDFProductionRunListParms) As WarrantPAYPDFProductionRun()
        If _IsProcessing Or _IsSearching Then
            Return Nothing
        End If
        Dim S As String = parms.AsString
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetWarrantPAYPDFProductionRun
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetWarrantPAYPDFProductionRun

        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsSearching = True
        _GetWarrantPAYPDFProductionRunResult = New WarrantPAYPDFProductionRun()
        _GetWarrantPAYPDFProductionRunResults = Nothing
        _GetWarrantPAYPDFProductionRunResultErrorMsg = ""

        Dim TaskInfoX As New ServerTaskInfo("GL01", "WARR", "GENERAL")
        ' STR_04 is used here as the option and in the handler as the error status. Changing that
        ' constant affects both.
        Dim CommandInfo As ServerCommandInfo = New ServerCommandInfo _
            (TaskInfoX, "12", STR_04, "00", "N", S)
        SearchSocket.SendCommand(TaskInfoX, CommandInfo)

        While _IsSearching
            Application.DoEvents()
        End While

        While _IsProcessing
            Application.DoEvents()
        End While

        Return _GetWarrantPAYPDFProductionRunResults

    End Function
    Private Shared Sub ProcessGetWarrantPAYPDFProductionRun(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        ' The expected reply key ends in ".12.04", which matches the option sent by
        ' GetWarrantPAYPDFProductionRuns.
        Dim CmdTest As String = "GL01.WARR.GENERAL.12.04"
        If (Trim$(MH.strTask_App) + "." +
                Trim$(MH.strTask_Module) + "." +
                Trim$(MH.strTask_Task) + "." +
                MH.strCmd + "." +
                MH.strOption = CmdTest) AndAlso ((MH.strCmd = "12") Or
            (MH.strOption = STR_04)) Then

            Try
                _IsProcessing = True
                _IsSearching = False

                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetWarrantPAYPDFProductionRun
                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

                Dim Rec() As String = _SCB.Records

                Select Case MH.strStatus
                    Case STR_03

                        ' Production runs are fixed-size records cut at the header's record size.
                        ' A non-numeric size throws into the Catch.
                        Dim sRecs() As String = SplitRecords(Rec, CInt(MH.strRec_Size))
                        ReDim _GetWarrantPAYPDFProductionRunResults(sRecs.Length - 1)

                        For CtrX As Integer = 0 To sRecs.Length - 1
                            _GetWarrantPAYPDFProductionRunResult = New WarrantPAYPDFProductionRun()
                            _GetWarrantPAYPDFProductionRunResult = _GetWarrantPAYPDFProductionRunResult.FromString(sRecs(CtrX))
                            ' Each parsed run fills the slot at the same index, so the array order
                            ' follows the order of records in the reply.
                            _GetWarrantPAYPDFProductionRunResults(CtrX) = _GetWarrantPAYPDFProductionRunResult
                        Next
                        _IsProcessing = False

                    Case STR_04
                        ' An error status keeps the server's text, and the caller gets Nothing.
                        _GetWarrantPAYPDFProductionRunResultErrorMsg = strInfo
                        _IsProcessing = False

                End Select

            Catch ex As Exception
                _GetWarrantPAYPDFProductionRunResults = Nothing
                _GetWarrantPAYPDFProductionRunResultErrorMsg = ex.Message
            Finally
                ' Finally clears _IsProcessing on every path through the handler, so the caller's
                ' second wait loop always ends once a matching reply has been taken.
                _IsProcessing = False
            End Try

        End If

    End Sub


End Class
