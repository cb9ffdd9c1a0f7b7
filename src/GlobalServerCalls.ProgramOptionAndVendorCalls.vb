' Fetches program-option, vendor, vendor hold-message, additional-address, discount and option
' records from a remote server through socket commands, blocking the caller until a reply arrives.
' Each request method prepares the shared callback object _SCB (record caching on, records reset),
' attaches a reply handler and HandleTimeout, raises a shared busy flag, sends a command, then
' spins on Application.DoEvents until the handler clears the flag after storing its result in a
' shared field. Handlers ignore replies whose header, joined as App.Module.Task.Cmd.Option,
' differs from their own key, and detach themselves once matched. Because the flags, result fields
' and _SCB are shared, requests must not overlap.
Imports VB = Microsoft.VisualBasic
Imports System.Net.Sockets
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Databases

Partial Public NotInheritable Class GlobalServerCalls

    ''' <summary>
    ''' get the program options record (09.04).
    ''' </summary>
    Public Shared Function GetProgramOption(ByVal Dino As String, ByVal strProgramOpt As String) As TELTANORSystem.Databases.GLDSYS.PROGRAM_OPTION
        '

        Dim strSearchKey As String = Dino & strProgramOpt
        '
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        ' The search key is the two arguments joined with no separator, e.g. "AB" and "XY" give
        ' "ABXY". Resetting records first keeps rows from an earlier request out of _SCB.Records,
        ' which the handler reads.
        _SCB.ResetRecords()
        ' Removing before adding keeps exactly one subscription, so a reply does not run the
        ' handler twice if an earlier call left it attached; the timeout handler gets the same
        ' guard.
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessProgramOption
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessProgramOption
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        ' Set before the send: if the handler cleared the flag first and this line ran afterwards,
        ' the loop below would never end.
        _IsProcessing = True
        Dim oTask As New TELTANORDataStructures.ServerTaskInfo("GLD", "GLD", "GENERAL")
        ' Goes out on _MySocketProxy; the reply header must read GLD.GLD.GENERAL.09.04 for
        ' ProcessProgramOption to accept it.
        _MySocketProxy.SendCommand(oTask, New TELTANORDataStructures.ServerCommandInfo(oTask, "09", STR_04, "00", "y", strSearchKey))

        ' Only a handler clearing _IsProcessing ends this wait. DoEvents lets other queued UI work
        ' run meanwhile, and that work shares these flags and fields.
        While _IsProcessing
            Application.DoEvents()
        End While
        '
        Return _Program_Option

    End Function

    ''' <summary>
    ''' implementes the getprogramoption return (09.04) (with doevents)
    ''' </summary>
    Protected Friend Shared Sub ProcessProgramOption(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        ' ProcessGetDefaultDiscountPercentage matches the same key, so whichever of the two is
        ' attached consumes a 09.04 reply.
        Dim strSearchKeyMH As String = "GLD.GLD.GENERAL.09.04"
        '
        If VB.Trim(MH.strTask_App) & "." & VB.Trim(MH.strTask_Module) & "." & VB.Trim(MH.strTask_Task) & "." & MH.strCmd & "." & MH.strOption = strSearchKeyMH Then
            '***
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessProgramOption
            '***
            _IsProcessing = True
            '***
            Dim strRecs() As String = CType(_SCB.Records, String())
            '
            Dim oRet = New TELTANORSystem.Databases.GLDSYS.PROGRAM_OPTION(Nothing)
            ' With no first record the result is an empty PROGRAM_OPTION built from Nothing rather
            ' than Nothing, so callers get an object either way.
            If strRecs(0) IsNot Nothing Then
                oRet = oRet.FromString(strRecs(0), _MySocketProxy.ServerDataType)
            End If
            '***
            Application.DoEvents()
            '
            _Program_Option = oRet
            '
            _IsProcessing = False
        End If
    End Sub
    '

    ''' <summary>
    ''' finds a vendor record in the GLD database.
    ''' </summary>
    Friend Shared Function GetVendorRecord(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal Spec As GetVendorRecordParms) As VendorRecord
        ' Blocks in two phases: _IsSearching until the reply is matched, then _IsProcessing until
        ' it is parsed into _GetVendorRecordResult. The result is reset to Nothing before sending,
        ' so an empty reply returns Nothing.
        Dim strSearchKey As String = Spec.ToString
        '
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        '
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetVendorRecord
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        '
        _IsSearching = True
        '
        _GetVendorRecordResult = Nothing
        '
        Dim oTask As New TELTANORDataStructures.ServerTaskInfo("GLD", "GLD", "GENERAL")
        Dim oCmd = New TELTANORDataStructures.ServerCommandInfo(oTask, "50", "21", "00", "N", strSearchKey)
        ' Unlike GetProgramOption this sends on the socket passed in, while the handler still
        ' reads rows from the shared _SCB.
        SearchSocket.SendCommand(oTask, oCmd)

        While _IsSearching
            Application.DoEvents()
        End While
        '
        While _IsProcessing
            ' The handler raises _IsProcessing before it lowers _IsSearching, so this second wait
            ' cannot slip through before the record is stored.
            Application.DoEvents()
        End While
        '
        Return _GetVendorRecordResult
    End Function
    ''' <summary>
    ''' implementes the getvendorrecord return (50.21) (with doevents)
    ''' </summary>
    Private Shared Sub ProcessGetVendorRecord(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        ' Only GLD.GLD.GENERAL.50.21 replies are accepted; any other reply leaves the handler
        ' attached for a later one.
        Dim strSearchKeyMH As String = "GLD.GLD.GENERAL.50.21"
        '
        If VB.Trim(MH.strTask_App) & "." & VB.Trim(MH.strTask_Module) & "." & VB.Trim(MH.strTask_Task) & "." & MH.strCmd & "." & MH.strOption = strSearchKeyMH Then
            If MH.strCmd = "50" And MH.strOption = "21" Then
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetVendorRecord
                '
                _IsProcessing = True
                _IsSearching = False
                '
                Dim strRecs() As String = CType(_SCB.Records, String())

                ' An empty first slot means no vendor; the result stays the Nothing set before
                ' sending.
                If strRecs(LBound(strRecs)) Is Nothing Then
                    _IsProcessing = False
                    Return
                End If
                '
                Dim strInvRecs() As String = SplitRecords(strRecs, VendorRecord.SIZE)
                ' The cached rows are cut into VendorRecord.SIZE pieces and only the first becomes
                ' the result; any further pieces are dropped.
                _GetVendorRecordResult = New VendorRecord(strInvRecs(0))
                '
                _IsProcessing = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Retrives the vendor hold message for the specified vendorRecord.
    ''' </summary>
    Friend Overloads Shared Function GetVendorHoldMessage(ByVal V As VendorRecord) As String
        ' Hold messages come from info loaded at most once per process for UserDiNo and UserYear.
        ' If that load returned Nothing, every later call returns Nothing without retrying,
        ' because _VendorHoldMsgLoaded stays set.
        If (V Is Nothing) Then Return Nothing

        If Not _VendorHoldMsgLoaded Then
            _VendorHoldMsgInfo = GetVendorHoldMessageInfo(
                  _MySocketProxy,
                  New VendorHoldMessageInfoRequestBuffer(UserDiNo, UserYear))
            _VendorHoldMsgLoaded = True
        End If

        If _VendorHoldMsgInfo Is Nothing Then Return Nothing

        ' Worked path: a flag of "3" passes IsNumeric and TryParse, so entry 3 of
        ' ProgOptionMessages is returned; a flag such as "X" returns Nothing; a flag that
        ' HPYesNoToBoolean accepts returns the trimmed DefaultMessage.
        Dim MsgFlag As String = V.Value.MsgFlag

        If Not HPYesNoToBoolean(MsgFlag) Then
            ' The message flag is not yes or no. Is it numeric?
            If Not IsNumeric(MsgFlag) Then
                Return Nothing
            End If

            ' The message flag is numeric. Does it correspond to an
            ' available option?
            Dim option_value As Integer = 0

            ' IsNumeric accepts strings such as "1.5" that Integer.TryParse rejects, so this
            ' second check still returns Nothing for them.
            If Not Integer.TryParse(MsgFlag, option_value) Then
                Return Nothing
            End If

            Dim msg As String = Nothing
            ' Any exception from the lookup, such as an option number with no entry, is swallowed
            ' and Nothing is returned.
            Try
                msg = _VendorHoldMsgInfo.ProgOptionMessages(option_value)
            Catch ex As Exception
            End Try
            Return msg

        Else
            ' The message flag is Yes or No.
            Return VB.Trim(_VendorHoldMsgInfo.DefaultMessage)

        End If
    End Function
    ''' <summary>
    ''' Follows the same rules as the VendorRecord overload but starts from a bare flag string; a
    ''' Nothing, empty or blank flag returns Nothing before any server call is made.
    ''' </summary>
    Friend Overloads Shared Function GetVendorHoldMessage(ByVal VendorMsgFlag As String) As String
        If String.IsNullOrEmpty(VendorMsgFlag) OrElse BlankStringValue(VendorMsgFlag) Then Return Nothing

        If Not _VendorHoldMsgLoaded Then
            _VendorHoldMsgInfo = GetVendorHoldMessageInfo(
                  _MySocketProxy,
                  New VendorHoldMessageInfoRequestBuffer(UserDiNo, UserYear))
            _VendorHoldMsgLoaded = True
        End If

        If _VendorHoldMsgInfo Is Nothing Then Return Nothing

        Dim MsgFlag As String = VendorMsgFlag

        If Not HPYesNoToBoolean(MsgFlag) Then
            ' The message flag is not yes or no. Is it numeric?
            If Not IsNumeric(MsgFlag) Then
                Return Nothing
            End If

            ' The message flag is numeric. Does it correspond to an
            ' available option?
            Dim option_value As Integer = 0

            If Not Integer.TryParse(MsgFlag, option_value) Then
                Return Nothing
            End If

            Dim msg As String = Nothing
            Try
                msg = _VendorHoldMsgInfo.ProgOptionMessages(option_value)
            Catch ex As Exception
            End Try
            Return msg

        Else
            ' The message flag is Yes or No.
            Return VB.Trim(_VendorHoldMsgInfo.DefaultMessage)

        End If
    End Function

    ''' <summary>
    ''' Returns 1099 data for a fiscal year, or "" when none is found. An empty or non-numeric FY2
    ''' falls back to UserYear; the value is then run through GetFixedLengthString with length 2 and
    ''' fill '0' before it is compared with UserYear.
    ''' </summary>
    Friend Shared Function GetVendorHoldMessage1099Stuff(Optional FY2 As String = "") As String
        If String.IsNullOrEmpty(FY2) OrElse Not IsNumeric(FY2) Then
            FY2 = UserYear
        End If
        FY2 = GetFixedLengthString(FY2.Trim, 2, "0"c, False)

        ' The current year reuses the once-per-process cache; any other year sends its own
        ' request, whose result is not kept in _VendorHoldMsgInfo.
        If FY2 = UserYear Then
            If Not _VendorHoldMsgLoaded Then
                _VendorHoldMsgInfo = GetVendorHoldMessageInfo(
                      _MySocketProxy,
                      New VendorHoldMessageInfoRequestBuffer(UserDiNo, UserYear))
                _VendorHoldMsgLoaded = True
            End If

            If _VendorHoldMsgInfo IsNot Nothing Then
                If _VendorHoldMsgInfo.The1099Stuff IsNot Nothing Then
                    Return _VendorHoldMsgInfo.The1099Stuff
                End If
            End If
        Else
            ' Asking for the same other year twice in a row reaches the server once, since
            ' GetVendorHoldMessageInfo returns its last result for an unchanged key.
            Dim obj As GlobalServerCalls.VendorHoldMessageInfo = GetVendorHoldMessageInfo(_MySocketProxy,
                                                                                          New VendorHoldMessageInfoRequestBuffer(UserDiNo, FY2))
            If obj IsNot Nothing AndAlso obj.The1099Stuff IsNot Nothing Then
                Return obj.The1099Stuff
            End If
        End If

        Return ""
    End Function
    ''' <summary>
    ''' Only a reply with status "00" and info text yields a parsed result; every other reply leaves
    ''' Nothing, and the key check below then hands that Nothing back for repeated identical
    ''' requests.
    ''' </summary>
    Public Shared Function GetVendorHoldMessageInfo(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal Spec As VendorHoldMessageInfoRequestBuffer) As VendorHoldMessageInfo
        ' Static key: a request is sent only when Spec differs from the last request. A later
        ' call with the same Spec returns the last result, even Nothing.
        Static strLastKey As String = Nothing
        ' Make this static so that we only allow one call per Spec in a row.
        If Spec.ToString = strLastKey Then Return _GetVendorHoldMessageInfoResult
        ' The key is stored before sending, so even a failed or empty reply counts as done for
        ' this Spec.
        strLastKey = Spec.ToString
        '
        _GetVendorHoldMessageInfoResult = Nothing
        '
        Dim strSearchKey As String = Spec.ToString
        '
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        '
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetVendorHoldMessageInfo
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        '
        _IsProcessing = True
        '
        Dim oTask As New TELTANORDataStructures.ServerTaskInfo("GLD", "GLD", "GENERAL")
        ' The reply header must read GLD.GLD.GENERAL.52.11; the data arrives in the reply's info
        ' text, not in _SCB.Records.
        Dim oCmd = New TELTANORDataStructures.ServerCommandInfo(oTask, "52", "11", "00", "N", strSearchKey)
        SearchSocket.SendCommand(oTask, oCmd)

        While _IsProcessing
            Application.DoEvents()
        End While
        '
        Return _GetVendorHoldMessageInfoResult
    End Function
    ''' <summary>
    ''' implementes the getvendorholdmessageinfo (52.11) (with doevents)
    ''' </summary>
    Private Shared Sub ProcessGetVendorHoldMessageInfo(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Dim strSearchKeyMH As String = "GLD.GLD.GENERAL.52.11"
        '
        If VB.Trim(MH.strTask_App) & "." & VB.Trim(MH.strTask_Module) & "." & VB.Trim(MH.strTask_Task) & "." & MH.strCmd & "." & MH.strOption = strSearchKeyMH Then
            If MH.strCmd = "52" And MH.strOption = "11" Then
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetVendorHoldMessageInfo
                ' Status "00" with text is parsed by VendorHoldMessageInfo.Parse; STR_04 and any
                ' other status keep the Nothing set by the caller.
                Select Case MH.strStatus
                    Case "00"
                        If strInfo Is Nothing Then
                            _IsProcessing = False
                            Return
                        End If
                        _GetVendorHoldMessageInfoResult = GlobalServerCalls.VendorHoldMessageInfo.Parse(strInfo)
                    Case STR_04
                        _GetVendorHoldMessageInfoResult = Nothing
                        '
                End Select
                ' Cleared on every matched path, so the caller's wait ends even when nothing was
                ' parsed.
                _IsProcessing = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the shared _GetVendorAddtlAddressRecordsResult dictionary itself, keyed by
    ''' VendorAddressNumber. It is cleared at the start of each call, so a dictionary kept from an
    ''' earlier call is emptied and refilled by the next one. It uses the same two-phase wait as
    ''' GetVendorRecord.
    ''' </summary>
    Friend Shared Function GetVendorAddtlAddressRecords(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal Spec As GetVendorAddtlAddressRecordParms) As Generic.Dictionary(Of String, VendorAddtlAddressRecord)
        Dim strSearchKey As String = Spec.ToString
        '
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        '
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetVendorAddtlAddressRecords
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        '
        _IsSearching = True
        '
        _GetVendorAddtlAddressRecordsResult.Clear()
        '
        Dim oTask As New TELTANORDataStructures.ServerTaskInfo("GLD", "GLD", "GENERAL")
        Dim oCmd = New TELTANORDataStructures.ServerCommandInfo(oTask, "50", STR_04, "00", "N", strSearchKey)
        SearchSocket.SendCommand(oTask, oCmd)

        While _IsSearching
            Application.DoEvents()
        End While
        '
        While _IsProcessing
            Application.DoEvents()
        End While
        '
        Return _GetVendorAddtlAddressRecordsResult
    End Function
    ''' <summary>
    ''' implementes the getvendoraddtladdressrecords return (50.04) (with doevents)
    ''' </summary>
    Private Shared Sub ProcessGetVendorAddtlAddressRecords(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Dim strSearchKeyMH As String = "GLD.GLD.GENERAL.50.04"
        '
        If VB.Trim(MH.strTask_App) & "." & VB.Trim(MH.strTask_Module) & "." & VB.Trim(MH.strTask_Task) & "." & MH.strCmd & "." & MH.strOption = strSearchKeyMH Then
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetVendorAddtlAddressRecords
            '
            _IsProcessing = True
            ' _IsProcessing goes up before _IsSearching drops, so the caller's second loop waits
            ' until the dictionary is filled.
            _IsSearching = False
            '
            Dim strRecs() As String = CType(_SCB.Records, String())
            If strRecs(LBound(strRecs)) Is Nothing Then
                _IsProcessing = False
                Return
            End If
            '
            Dim AddtlVendorAddtlRecs() As String = SplitRecords(strRecs, VendorAddtlAddressRecord.SIZE)
            '
            Dim record As GlobalServerCalls.VendorAddtlAddressRecord = Nothing
            ' Each SIZE-wide piece is parsed and added. If parsing throws, record still holds the
            ' previous piece, whose key is normally already present, so the Add fails and is
            ' swallowed. A duplicate VendorAddressNumber also makes Add throw, so the first record
            ' for a key wins.
            For i As Integer = 0 To (AddtlVendorAddtlRecs.Length - 1)
                Try
                    record = VendorAddtlAddressRecord.FromString(AddtlVendorAddtlRecs(i))
                Catch ex As Exception
                End Try
                Try
                    _GetVendorAddtlAddressRecordsResult.Add(record.VendorAddressNumber, record)
                Catch ex As Exception
                End Try
            Next
            _IsProcessing = False
        End If
    End Sub

    ''' <summary>
    ''' Only the first call in the process queries the server. Later calls return the stored
    ''' percentage whatever dist they pass, and a failed first attempt is never retried. The search
    ''' key is dist followed by "PXENCM".
    ''' </summary>
    Public Shared Function GetDefaultDiscountPercentage(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal dist As String) As Double
        Static bProcessed As Boolean = False
        ' Make this static so that we only allow call per instance of the program.
        If bProcessed Then Return _getDefaultDiscountPercentageResult
        bProcessed = True
        '
        Dim strSearchKey As String = dist & "PXENCM"
        '
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        '
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetDefaultDiscountPercentage
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        '
        _IsProcessing = True
        '
        Dim oTask As New TELTANORDataStructures.ServerTaskInfo("GLD", "GLD", "GENERAL")
        ' Sent as a 09 program-option lookup, so the reply is matched on the same header key that
        ' ProcessProgramOption uses.
        Dim oCmd = New TELTANORDataStructures.ServerCommandInfo(oTask, "09", STR_04, "00", "N", strSearchKey)
        SearchSocket.SendCommand(oTask, oCmd)

        While _IsProcessing
            Application.DoEvents()
        End While
        '
        Return _getDefaultDiscountPercentageResult
    End Function
    Private Shared Sub ProcessGetDefaultDiscountPercentage(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Dim strSearchKeyMH As String = "GLD.GLD.GENERAL.09.04"
        '
        If VB.Trim(MH.strTask_App) & "." & VB.Trim(MH.strTask_Module) & "." & VB.Trim(MH.strTask_Task) & "." & MH.strCmd & "." & MH.strOption = strSearchKeyMH Then
            If MH.strCmd = "09" And MH.strOption = STR_04 Then
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetDefaultDiscountPercentage
                '
                _IsProcessing = True
                '
                Dim strRecs() As String = CType(_SCB.Records, String())
                If strRecs Is Nothing Then _IsProcessing = False : Return
                If strRecs(0) Is Nothing Then _IsProcessing = False : Return
                '
                Dim str As String = strRecs(0)

                Try
                    Dim oRet = New TELTANORSystem.Databases.GLDSYS.PROGRAM_OPTION(Nothing)
                    oRet = oRet.FromString(str, _MySocketProxy.ServerDataType)
                    Dim dec As String = oRet.Data

                    Dim decP As String = Nothing
                    Try
                        ' Characters 20–21 become the whole part and 22–25 four decimal places,
                        ' e.g. "051234" there gives "05.1234", or 5.1234. Data shorter than 26
                        ' characters makes Substring throw, which leaves decP Nothing.
                        decP = dec.Substring(20, 2) & "." & dec.Substring(22, 4)
                    Catch ex As Exception
                    End Try
                    ' Invariant culture makes "." the decimal point whatever the user's locale; on
                    ' failure, including a Nothing decP, TryParse writes 0 into the result field.
                    Double.TryParse(decP, System.Globalization.NumberStyles.Float Or System.Globalization.NumberStyles.AllowThousands, System.Globalization.CultureInfo.InvariantCulture, _getDefaultDiscountPercentageResult)
                Catch ex As Exception
                End Try
                _IsProcessing = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks the GLD.AP.GENERAL task once per process with an empty search key; later calls return
    ''' the stored record, which stays Nothing if the first attempt found none.
    ''' </summary>
    Public Shared Function GetCSSFOptionRecord(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy) As CSSFOptionRecord
        Static bProcessed As Boolean = False
        ' Make this static so that we only allow call per instance of the program.
        If bProcessed Then Return _getCSSFOptionRecordResult
        bProcessed = True
        '
        Dim strSearchKey As String = ""
        '
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        '
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetCSSFOptionRecord
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        '
        _IsProcessing = True
        '
        _getCSSFOptionRecordResult = Nothing
        '
        Dim oTask As New TELTANORDataStructures.ServerTaskInfo("GLD", "AP", "GENERAL")
        Dim oCmd = New TELTANORDataStructures.ServerCommandInfo(oTask, STR_10, STR_03, "00", "N", strSearchKey)
        SearchSocket.SendCommand(oTask, oCmd)

        While _IsProcessing
            Application.DoEvents()
        End While
        '
        Return _getCSSFOptionRecordResult
    End Function

    ''' <summary>
    ''' implementes the getCSSFOptionRecord(10.03)  (with doevents) 
    ''' </summary>
    Private Shared Sub ProcessGetCSSFOptionRecord(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Dim strSearchKeyMH As String = "GLD.AP.GENERAL.10.03"
        '
        If VB.Trim(MH.strTask_App) & "." & VB.Trim(MH.strTask_Module) & "." & VB.Trim(MH.strTask_Task) & "." & MH.strCmd & "." & MH.strOption = strSearchKeyMH Then
            If MH.strCmd = STR_10 And MH.strOption = STR_03 Then
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetCSSFOptionRecord
                ' This handler also detaches HandleTimeout once its reply is matched.
                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                '
                Try
                    ' On status STR_03 the first CSSFOptionRecord.SIZE piece of the cached rows
                    ' becomes the record; STR_04 and any other status leave the Nothing set before
                    ' sending.
                    Select Case MH.strStatus
                        Case STR_03
                            Dim strRecs() As String = CType(_SCB.Records, String())
                            If strRecs(LBound(strRecs)) Is Nothing Then
                                _IsProcessing = False
                                Return
                            End If
                            Dim SysOptInfos() As String = SplitRecords(strRecs, CSSFOptionRecord.SIZE)
                            _getCSSFOptionRecordResult = New CSSFOptionRecord(SysOptInfos(0))
                            _IsProcessing = False
                        Case STR_04
                            _IsProcessing = False
                    End Select
                Catch ex As Exception

                Finally
                    ' Finally runs on every path, including the early Return and any swallowed
                    ' exception, so the caller's wait always ends.
                    _IsProcessing = False
                End Try
            End If
        End If
    End Sub


    ''' <summary>
    ''' Performs a one-time two-step exchange on the separate _HRSocketProxy and _HRSCB. Two
    ''' commands with empty keys are sent in order, each waited on through the shared _IsProcessing
    ''' flag, and once _HRMFMN_Setup is set later calls do nothing.
    ''' </summary>
    Private Shared Sub SetupHRServer()
        If Not _HRMFMN_Setup Then
            '
            _HRSCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            _HRSCB.ResetRecords()
            _HRSCB.SuppressStatus = True
            RemoveHandler _HRSCB.NotifyReceiveComplete, AddressOf ProcessSetupHRServer
            AddHandler _HRSCB.NotifyReceiveComplete, AddressOf ProcessSetupHRServer
            RemoveHandler _HRSCB.NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler _HRSCB.NotifyServerTimeout, AddressOf HandleTimeout
            '
            Dim oTask As New TELTANORDataStructures.ServerTaskInfo("HRE", "HRMFMN2", "GENERAL")
            With _HRSocketProxy
                _IsProcessing = True
                .SendCommand(oTask, New TELTANORDataStructures.ServerCommandInfo(oTask, STR_02, STR_01, "00", "N", ""))
                While _IsProcessing
                    Application.DoEvents()
                End While
                '
                _IsProcessing = True
                ' The second command is sent only after the first reply has cleared the flag, so
                ' the two steps never overlap.
                .SendCommand(oTask, New TELTANORDataStructures.ServerCommandInfo(oTask, STR_03, STR_01, "00", "N", ""))
                While _IsProcessing
                    Application.DoEvents()
                End While
                '
            End With
            ' The handlers stay attached across both steps and are removed only after the second,
            ' so the same handler takes both replies.
            RemoveHandler _HRSCB.NotifyReceiveComplete, AddressOf ProcessSetupHRServer
            RemoveHandler _HRSCB.NotifyServerTimeout, AddressOf HandleTimeout
            '
            _HRMFMN_Setup = True
        End If
    End Sub

End Class
