Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.Databases.GLDSYS
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy

Imports System.Text
Imports System.Windows.Forms


''' <summary>
'''   All calls to servers (AS400/HRMS) go in this class.  
'''   No other object should make a direct call to a server, i.e. use 
'''   the routines in this class.
'''   The purpose in putting all server calls in this class is that
'''   server calls are (a) resource expensive, and (b) time expensive.  By 
'''   putting them all in the same place, it will be easier to be sure that
'''   we don't have duplicative server calls.
''' </summary>
Partial Public NotInheritable Class GlobalServerCalls

    '========================================================================
    ' Warrants Search and Update calls to the AS400 GLD/WARR
    '========================================================================

#Region "GetM_ACCOUNT calls"


    ''' <summary>
    '''   Call the server for account Search.  The called routine should 
    '''   wait until _IsSearching is false before allowing anyone else to gain
    '''   access to this routine.
    ''' </summary>
    ''' <param name="SearchSocket"></param>
    ''' <param name="AcctNo"></param>
    ''' <returns></returns>
    Public Shared Function GetM_ACCOUNT(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy,
                                  ByVal AcctNo As String) As M_ACCOUNT()

        ' Only one account call may be outstanding at a time, because search and update share
        ' _SCB, the two flags and the call status. A caller arriving while busy gets Nothing
        ' straight away and no message is set.
        If _IsProcessing = True Or _IsSearching = True Then Return Nothing

        _M_ACCOUNTCallStatus = "GetM_ACCOUNT"
        Try
            ' build the appropriate search key for the socket
            Dim SearchKey As String

            ' A numeric account number is converted with CInt and zero-filled to the six-character
            ' key. Anything non-numeric is sent as six spaces.
            If IsNumeric(AcctNo) Then
                SearchKey = GetFixedLengthString(CInt(AcctNo), 6, "0"c, False)
            Else
                SearchKey = Space(6)
            End If

            ' prepare the callback
            _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            ' Cleared so that _SCB.Records holds only this request's reply records.
            _SCB.ResetRecords()
            _SCB.SuppressStatus = True
            ' Remove then Add keeps exactly one subscription, so repeated calls do not make
            ' ProcessGetM_ACCOUNT run several times for one reply.
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetM_ACCOUNT
            AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetM_ACCOUNT

            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            '  see ProcessGetGLDSYSDistrict() for why I set these values as I do
            _IsProcessing = False
            ' Raised before SendCommand, so a reply that arrives quickly cannot clear the flag
            ' before it is set. If it did, the wait loop below would keep spinning.
            _IsSearching = True
            ' Cleared here so that a status 04 reply, an unexpected status or a throw in the
            ' handler returns Nothing rather than the previous call's records.
            _GetM_ACCOUNTResults = Nothing
            _GetM_ACCOUNTResultsErrorMsg = ""

            ' send the search command
            Dim tskI As ServerTaskInfo = New ServerTaskInfo("GLD", "WARR", "GENERAL")
            ' This differs from the update command only in the third argument and the payload.
            ' Search passes STR_01 with the account key; update passes STR_02 with the packed
            ' records.
            Dim ScmdI As ServerCommandInfo = New ServerCommandInfo(tskI, "09", STR_02, STR_01, "N", SearchKey)
            ScmdI.DatabaseName = "GLDSYS"
            ScmdI.RecordName = "RECNAME"
            SearchSocket.SendCommand(tskI, ScmdI)

            ' wait for the return
            Do While _IsSearching
                ' DoEvents keeps the form processing messages while waiting. The loop ends only
                ' when a reply handler clears _IsSearching.
                Application.DoEvents()       ' give the thread control so other threads can process
            Loop

            ' wait for processing to end
            Do While _IsProcessing
                Application.DoEvents()       ' give the thread control so other threads can process
            Loop

        Catch ex As Exception
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetM_ACCOUNT
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            _IsSearching = False
            _GetM_ACCOUNTResults = Nothing
            _GetM_ACCOUNTResultsErrorMsg = ex.Message
        End Try

        ' Nothing means the call was busy, the server replied with status 04 (text in
        ' _GetM_ACCOUNTResultsErrorMsg) or it replied with another status. Otherwise there is one
        ' M_ACCOUNT per returned record.
        Return _GetM_ACCOUNTResults
    End Function

    ''' <summary>
    ''' write out the results from the GetM_ACCOUNT call.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="MH"></param>
    ''' <param name="strInfo"></param>
    ''' <param name="ServerReqStatus"></param>
    ''' <remarks></remarks>
    Private Shared Sub ProcessGetM_ACCOUNT(ByVal sender As Object,
                                     ByRef MH As MessageHeaderNET,
                                     ByVal strInfo As String,
                                     ByVal ServerReqStatus As ServerRequestStatus)

        Const TC As String = "GLD.WARR.GENERAL.09.02"

        Dim strCompare As String
        strCompare = MH.strTask_App.Trim & "." & MH.strTask_Module.Trim & "." & MH.strTask_Task.Trim & "." & _
            MH.strCmd & "." & MH.strOption
        If strCompare <> TC Then Exit Sub
        ' Search and update replies both carry the task code GLD.WARR.GENERAL.09.02. This check on
        ' the call status is what stops an update reply from being read as search results.
        If _M_ACCOUNTCallStatus <> "GetM_ACCOUNT" Then Exit Sub

        Try
            '  when we come in here, _GetM_ACCOUNTResults should be the only 
            '  thread that can modify _GetM_ACCOUNTResults.  Signify that we are
            '  processing so no other thread can touch _GetM_ACCOUNTResults
            _IsProcessing = True
            _IsSearching = False

            ' remove the callback so we won't have this routine executed again
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetM_ACCOUNT
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            ' read the results
            Dim recs() As String = _SCB.Records

            Select Case MH.strStatus
                Case Is = STR_03    ' Server returned one or more records
                    ' Records are split at MH.strRec_Size and sorted on their full text. Results
                    ' therefore come back ordered by their leading characters, not in the order
                    ' the server sent them.
                    Dim Rs As String() = SplitRecords(recs, MH.strRec_Size)
                    Array.Sort(Rs)
                    ' A status 03 reply with no records gives an empty array (upper bound -1), not
                    ' Nothing.
                    ReDim _GetM_ACCOUNTResults(Rs.Length - 1)
                    For i As Integer = 0 To Rs.Length - 1
                        _GetM_ACCOUNTResults(i) = New M_ACCOUNT()
                        _GetM_ACCOUNTResults(i) = _GetM_ACCOUNTResults(i).FromString(Rs(i))
                    Next
                Case Is = STR_04    ' Server had problems
                    _GetM_ACCOUNTResultsErrorMsg = strInfo
                ' Any other status leaves the results Nothing and sets no message.
                Case Else

            End Select

        Catch ex As Exception

        Finally
            ' set IsProcessing to false in order to tell anyone waiting for 
            ' output data that they can move in.  (e.g. see GetGLDSYSDistrict())
            _IsProcessing = False
        End Try
    End Sub

    Public Shared Function UpdateM_ACCOUNT(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy,
                                           ByVal Accts() As M_ACCOUNT) As Boolean

        ' Return Nothing from a Boolean function yields False. A caller therefore cannot tell a
        ' busy refusal from a rejected update, and _UpdateM_ACCOUNTResultErrorMsg still holds the
        ' previous call's text.
        If _IsProcessing = True Or _IsSearching = True Then Return Nothing

        _M_ACCOUNTCallStatus = "UpdateM_ACCOUNT"
        Try
            ' build the appropriate update string...
            Dim tsb As New StringBuilder(Accts.Length * 38)     ' M_ACCOUNT is 38 bytes long
            For r As Integer = 0 To Accts.Length - 1
                tsb.Append(Accts(r).AsString)
            Next r
            Dim UpdateString As String = tsb.ToString()

            ' prepare the callback
            _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            _SCB.ResetRecords()
            _SCB.SuppressStatus = True
            ' Remove then Add keeps exactly one subscription, so ProcessUpdateM_ACCOUNT runs once
            ' per reply.
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateM_ACCOUNT
            AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateM_ACCOUNT

            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            '  see ProcessGetGLDSYSDistrict() for why I set these values as I do
            _IsProcessing = False
            _IsSearching = True
            _UpdateM_ACCOUNTResult = False
            _UpdateM_ACCOUNTResultErrorMsg = ""

            ' send the search command
            Dim tskI As ServerTaskInfo = New ServerTaskInfo("GLD", "WARR", "GENERAL")
            Dim ScmdI As ServerCommandInfo = New ServerCommandInfo(tskI, "09", STR_02, STR_02, "N", UpdateString.ToString)
            ScmdI.DatabaseName = "GLDSYS"
            ScmdI.RecordName = "RECNAME"
            ' The number of accounts sent, zero-filled to four characters.
            ScmdI.NumberOfRecords = GetFixedLengthString(Accts.Length, 4, "0"c, False)
            SearchSocket.SendCommand(tskI, ScmdI)

            ' wait for the return
            Do While _IsSearching
                Application.DoEvents()       ' give the thread control so other threads can process
            Loop

            ' wait for processing to end
            Do While _IsProcessing
                Application.DoEvents()       ' give the thread control so other threads can process
            Loop
        Catch ex As Exception
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateM_ACCOUNT
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            _IsSearching = False
            _UpdateM_ACCOUNTResult = False
            _UpdateM_ACCOUNTResultErrorMsg = ex.Message
        End Try

        ' Set True only by a status 03 reply in ProcessUpdateM_ACCOUNT.
        Return _UpdateM_ACCOUNTResult
    End Function

    ''' <summary>
    ''' verify that the update worked.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="MH"></param>
    ''' <param name="strInfo"></param>
    ''' <param name="ServerReqStatus"></param>
    ''' <remarks></remarks>
    Private Shared Sub ProcessUpdateM_ACCOUNT(ByVal sender As Object,
                                     ByRef MH As MessageHeaderNET,
                                     ByVal strInfo As String,
                                     ByVal ServerReqStatus As ServerRequestStatus)

        '
        ' When a request to update is sent to the server, the reply is that
        ' either the update was successful (status = 03) or invalid data (status = 04)
        ' was found.  In the case that invalid data is found, the exact records
        ' that contain the invalid data are not identified, just that there was invalid
        ' data.  This means that one typically has to verify that each record
        ' has unique 
        '
        Const TC As String = "GLD.WARR.GENERAL.09.02"

        Dim strCompare As String
        strCompare = MH.strTask_App.Trim & "." & MH.strTask_Module.Trim & "." & MH.strTask_Task.Trim & "." & _
            MH.strCmd & "." & MH.strOption
        If strCompare <> TC Then Exit Sub
        ' Search and update replies both carry the same task code. This check stops a search reply
        ' from being taken as the result of an update.
        If _M_ACCOUNTCallStatus <> "UpdateM_ACCOUNT" Then Exit Sub

        Try
            '  when we come in here, _M_ACCOUNTResult should be the only 
            '  thread that can modify _M_ACCOUNTResult.  Signify that we are
            '  processing so no other thread can touch _M_ACCOUNTResult
            _IsProcessing = True
            _IsSearching = False

            ' remove the callback so we won't have this routine executed again
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateM_ACCOUNT
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            '  read the results
            '  The update server call does not return any records from the routine,
            '  so there is now point wasting time on trying to read it.  All we
            '  really need is the status.
            Dim recs() As String = _SCB.Records

            Select Case MH.strStatus
                Case Is = STR_03    ' Server returned one or more records
                    _UpdateM_ACCOUNTResult = True    ' everything worked.
                Case Is = STR_04    ' Server had problems
                    ' possibilities include invalid data, e.g. duplicate key or 
                    ' a key greater than 9999999.  Since that's all you can pass to
                    ' the server, any information about why the call failed
                    ' is returned in the strInfo field.
                    _UpdateM_ACCOUNTResult = False
                    ' strInfo is the only detail the server gives. Which record was rejected is
                    ' not reported.
                    _UpdateM_ACCOUNTResultErrorMsg = strInfo
                Case Else

            End Select

        Catch ex As Exception

        Finally
            ' set IsProcessing to false in order to tell anyone waiting for 
            ' output data that they can move in.  (e.g. see GetGLDSYSDistrict())
            _IsProcessing = False
        End Try
    End Sub

#End Region

#Region "Handle Timeout"

    ''' <summary>
    ''' remove all socket CallBacks to prevent this routine from being called again.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <remarks></remarks>
    Private Shared Sub HandleTimeout(ByVal sender As Object)

        Try
            ' remove the callback so we won't have this routine executed again
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetGLDSYSDistrict
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetGLDSYSDistrictsDictionary
            RemoveHandler _HRSCB.NotifyReceiveComplete, AddressOf ProcessCallForPayCodes
            RemoveHandler _HRSCB.NotifyReceiveComplete, AddressOf ProcessCallForPaySchedules
            RemoveHandler _HRSCB.NotifyReceiveComplete, AddressOf ProcessCallForVolDeds
            RemoveHandler _HRSCB.NotifyReceiveComplete, AddressOf ProcessCallForPayTypes

            ' GLD/WARR77
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetWROUTL
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateWROUTL

            ' GLD/WARR account search and update
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetM_ACCOUNT
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateM_ACCOUNT

            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout


        Catch ex As Exception

        End Try
        ' Ends the wait loop of the request that timed out.
        _IsProcessing = False : _IsSearching = False
    End Sub

#End Region

    ''' <summary>
    ''' Warehouse GLD-SYS Districts
    ''' </summary>
    ''' <remarks></remarks>
    Public Class GLDSYSDistrict
        Implements ICloneable

        Private _distNo As String = Nothing
        Property DistNo() As String
            Get
                Return Me._distNo
            End Get
            Set(ByVal value As String)
                Me._distNo = value
            End Set
        End Property

        Private _FY As String = Nothing
        Property FY() As String
            Get
                Return _FY
            End Get
            Set(ByVal value As String)
                _FY = value
            End Set
        End Property

        Private _value As New DISTRICT(Nothing)
        Public Property Value() As DISTRICT
            Get
                Return _value
            End Get
            Set(ByVal value As DISTRICT)
                _value = value
            End Set
        End Property

        ''' <summary>
        ''' The first 3 characters go into DistNo, the next 4 into FY, then DLLRECSIZE characters
        ''' into Value, so SIZE is the whole record. Exceptions are swallowed, so a short or Nothing
        ''' string returns an object holding only the fields read before the failure.
        ''' </summary>
        Public Shared Function Parse(ByVal theString As String) As GLDSYSDistrict
            Dim gsdI As New GLDSYSDistrict
            Try
                gsdI.DistNo = theString.Substring(0, 3)
                gsdI.FY = theString.Substring(3, 4)
                gsdI.Value = gsdI.Value.FromString(theString.Substring(
                    7, DLLRECSIZE), _MySocketProxy.ServerDataType)
            Catch ex As Exception

            End Try


            Return gsdI
        End Function

        ''' <summary>
        ''' Computed once, when the class is first used, from the server data type at that moment. A
        ''' later change of data type is not reflected.
        ''' </summary>
        Public Shared ReadOnly DLLRECSIZE As Integer = _
            DISTRICT.GetSize(_MySocketProxy.ServerDataType)

        ''' <summary>
        ''' This must stay declared after DLLRECSIZE. Shared initializers run in textual order, so
        ''' reading DLLRECSIZE before it is set would give 0 and make SIZE 7.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = _
                                   DLLRECSIZE + _
                                   7

#Region "ICloneable Support"

        ''' <summary>
        ''' Make a deep copy of the current object
        ''' </summary>
        ''' <returns>A copy of the object, to which the caller casts.</returns>
        ''' <remarks>Delegation added because inheritance is not 
        ''' automatic in this case.</remarks>
        Public Function Clone() As Object _
          Implements System.ICloneable.Clone

            Return Me.MemberwiseClone()

        End Function

#End Region

    End Class


#Region "WarrantPAYPDFList"
    ' The warrantPAY PDF ListParms data class
    Public Class WarrantPAYPDFListParms

        ''' <summary>
        ''' Request field widths in AsString order: 3+9+8+8+8+2+18 = 56 characters.
        ''' </summary>
        Private Const _C_DISTRICT_LEN As Integer = 3
        Private Const _C_EMPLOYEESSN_LEN As Integer = 9
        Private Const _C_WARRANTNUMBER_LEN As Integer = 8
        Private Const _C_FROMDATEPAID_LEN As Integer = 8
        Private Const _C_TODATEPAID_LEN As Integer = 8
        Private Const _C_LISTFORMAT_LEN As Integer = 2
        Private Const _C_RFU_LEN As Integer = 18

        Private _District As String = ""
        ''' <summary>
        ''' Setters store the raw value. Trimming and padding to width happen on every read, so
        ''' AsString always gets fixed-width fields.
        ''' </summary>
        Public Property District() As String
            Get
                Return GetFixedLengthString(Trim(_District), _C_DISTRICT_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _District = Value
            End Set
        End Property

        Private _EmployeeSSN As String = ""
        Public Property EmployeeSSN() As String
            Get
                Return GetFixedLengthString(Trim(_EmployeeSSN), _C_EMPLOYEESSN_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _EmployeeSSN = Value
            End Set
        End Property

        Private _WarrantNumber As String = ""
        Public Property WarrantNumber() As String
            Get
                Return GetFixedLengthString(Trim(_WarrantNumber), _C_WARRANTNUMBER_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _WarrantNumber = Value
            End Set
        End Property

        Private _FromDatePaid As String = ""
        Public Property FromDatePaid() As String
            Get
                Return GetFixedLengthString(Trim(_FromDatePaid), _C_FROMDATEPAID_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _FromDatePaid = Value
            End Set
        End Property

        Private _ToDatePaid As String = ""
        Public Property ToDatePaid() As String
            Get
                Return GetFixedLengthString(Trim(_ToDatePaid), _C_TODATEPAID_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _ToDatePaid = Value
            End Set
        End Property

        Private _ListFormat As String = ""
        Public Property ListFormat() As String
            Get
                Return GetFixedLengthString(Trim(_ListFormat), _C_LISTFORMAT_LEN, " "c, True)
            End Get
            Set(ByVal Value As String)
                _ListFormat = Value
            End Set
        End Property

        Private _RFU As String = ""
        Public Property RFU() As String
            Get
                Return GetFixedLengthString(Trim(_RFU), _C_RFU_LEN, " "c, True)
            End Get
            Set(ByVal Value As String)
                _RFU = Value
            End Set
        End Property

        ''' <summary>
        ''' The order of the Appends fixes each field's position in the string. Reordering them
        ''' shifts every field after the change.
        ''' </summary>
        Public Function AsString() As String
            Dim tsb As New StringBuilder()
            tsb.Append(District)
            tsb.Append(EmployeeSSN)
            tsb.Append(WarrantNumber)
            tsb.Append(FromDatePaid)
            tsb.Append(ToDatePaid)
            tsb.Append(ListFormat)
            tsb.Append(RFU)
            Return tsb.ToString()
        End Function

    End Class

    ' The warrantPAY PDF List data class
    Public Class WarrantPAYPDFList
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
        ''' The sixteen widths above add up to this: 8+9+10+60+4+10+4+30+10+5+1+10+9+30+18+52 = 270.
        ''' Changing any width means changing this too.
        ''' </summary>
        Private Const _C_LENGTH As Integer = 270

        Private _WarrantNumber As String = ""
        Public Property WarrantNumber() As String
            Get
                Return GetFixedLengthString(Trim(_WarrantNumber), _C_WARRANTNUMBER_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _WarrantNumber = Value
            End Set
        End Property

        Private _DocumentID As String = ""
        Public Property DocumentID() As String
            Get
                Return GetFixedLengthString(Trim(_DocumentID), _C_DOCUMENTID_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _DocumentID = Value
            End Set
        End Property

        Private _DocumentDate As String = ""
        Public Property DocumentDate() As String
            Get
                Return GetFixedLengthString(Trim(_DocumentDate), _C_DOCUMENTDATE_LEN, " "c, True)
            End Get
            Set(ByVal Value As String)
                _DocumentDate = Value
            End Set
        End Property

        Private _DocumentDescription As String = ""
        Public Property DocumentDescription() As String
            Get
                Return GetFixedLengthString(Trim(_DocumentDescription), _C_DOCUMENTDESCRIPTION_LEN, " "c, True)
            End Get
            Set(ByVal Value As String)
                _DocumentDescription = Value
            End Set
        End Property

        Private _FileType As String = ""
        Public Property FileType() As String
            Get
                Return GetFixedLengthString(Trim(_FileType), _C_FILETYPE_LEN, " "c, True)
            End Get
            Set(ByVal Value As String)
                _FileType = Value
            End Set
        End Property

        Private _DocumentUploadDate As String = ""
        Public Property DocumentUploadDate() As String
            Get
                Return GetFixedLengthString(Trim(_DocumentUploadDate), _C_DOCUMENTUPLOADDATE_LEN, " "c, True)
            End Get
            Set(ByVal Value As String)
                _DocumentUploadDate = Value
            End Set
        End Property

        Private _ViewedCount As String = ""
        Public Property ViewedCount() As String
            Get
                Return GetFixedLengthString(Trim(_ViewedCount), _C_VIEWEDCOUNT_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _ViewedCount = Value
            End Set
        End Property

        Private _RemoteUserID As String = ""
        Public Property RemoteUserID() As String
            Get
                Return GetFixedLengthString(Trim(_RemoteUserID), _C_REMOTEUSERID_LEN, " "c, True)
            End Get
            Set(ByVal Value As String)
                _RemoteUserID = Value
            End Set
        End Property

        Private _DateLastViewed As String = ""
        Public Property DateLastViewed() As String
            Get
                Return GetFixedLengthString(Trim(_DateLastViewed), _C_DATELASTVIEWED_LEN, " "c, True)
            End Get
            Set(ByVal Value As String)
                _DateLastViewed = Value
            End Set
        End Property

        Private _TimeLastViewed As String = ""
        Public Property TimeLastViewed() As String
            Get
                Return GetFixedLengthString(Trim(_TimeLastViewed), _C_TIMELASTVIEWED_LEN, " "c, True)
            End Get
            Set(ByVal Value As String)
                _TimeLastViewed = Value
            End Set
        End Property

        Private _WarrantStatus As String = ""
        Public Property WarrantStatus() As String
            Get
                Return GetFixedLengthString(Trim(_WarrantStatus), _C_WARRANTSTATUS_LEN, " "c, True)
            End Get
            Set(ByVal Value As String)
                _WarrantStatus = Value
            End Set
        End Property

        Private _WarrantDate As String = ""
        Public Property WarrantDate() As String
            Get
                Return GetFixedLengthString(Trim(_WarrantDate), _C_WARRANTDATE_LEN, " "c, True)
            End Get
            Set(ByVal Value As String)
                _WarrantDate = Value
            End Set
        End Property

        Private _RFU As String = ""
        Public Property RFU() As String
            Get
                Return GetFixedLengthString(Trim(_RFU), _C_RFU_LEN, " "c, True)
            End Get
            Set(ByVal Value As String)
                _RFU = Value
            End Set
        End Property

        Private _WarrantName As String = ""
        Public Property WarrantName() As String
            Get
                Return GetFixedLengthString(Trim(_WarrantName), _C_WARRANTNAME_LEN, " "c, True)
            End Get
            Set(ByVal Value As String)
                _WarrantName = Value
            End Set
        End Property

        Private _FormattedWarrantTotalAmount As String = ""
        Public Property FormattedWarrantTotalAmount() As String
            Get
                Return GetFixedLengthString(Trim(_FormattedWarrantTotalAmount), _C_FORMATTEDWARRANTTOTALAMOUNT_LEN, " "c, True)
            End Get
            Set(ByVal Value As String)
                _FormattedWarrantTotalAmount = Value
            End Set
        End Property

        Private _RFU2 As String = ""
        Public Property RFU2() As String
            Get
                Return GetFixedLengthString(Trim(_RFU2), _C_RFU2_LEN, " "c, True)
            End Get
            Set(ByVal Value As String)
                _RFU2 = Value
            End Set
        End Property

        Public ReadOnly Property Length() As Integer
            Get
                Return _C_LENGTH
            End Get
        End Property

        Public Function FromString(ByVal s As String) As WarrantPAYPDFList
            ' Nothing becomes 270 spaces and a short record is padded to 270, so every field is
            ' read at full width. Characters past 270 are ignored.
            If s Is Nothing Then s = Space(Length)
            If s.Length < Length Then s = s.PadRight(Length)

            ' Mid is 1-based, so pos starts at 1. For example, DocumentID starts at 9,
            ' DocumentDescription at 28, FileType at 88 and RFU2 at 219.
            Dim pos As Integer = 1

            WarrantNumber = Mid(s, pos, _C_WARRANTNUMBER_LEN)
            pos += _C_WARRANTNUMBER_LEN
            DocumentID = Mid(s, pos, _C_DOCUMENTID_LEN)
            pos += _C_DOCUMENTID_LEN
            DocumentDate = Mid(s, pos, _C_DOCUMENTDATE_LEN)
            pos += _C_DOCUMENTDATE_LEN
            DocumentDescription = Mid(s, pos, _C_DOCUMENTDESCRIPTION_LEN)
            pos += _C_DOCUMENTDESCRIPTION_LEN
            FileType = Mid(s, pos, _C_FILETYPE_LEN)
            pos += _C_FILETYPE_LEN
            DocumentUploadDate = Mid(s, pos, _C_DOCUMENTUPLOADDATE_LEN)
            pos += _C_DOCUMENTUPLOADDATE_LEN
            ViewedCount = Mid(s, pos, _C_VIEWEDCOUNT_LEN)
            pos += _C_VIEWEDCOUNT_LEN
            RemoteUserID = Mid(s, pos, _C_REMOTEUSERID_LEN)
            pos += _C_REMOTEUSERID_LEN
            DateLastViewed = Mid(s, pos, _C_DATELASTVIEWED_LEN)
            pos += _C_DATELASTVIEWED_LEN
            TimeLastViewed = Mid(s, pos, _C_TIMELASTVIEWED_LEN)
            pos += _C_TIMELASTVIEWED_LEN
            WarrantStatus = Mid(s, pos, _C_WARRANTSTATUS_LEN)
            pos += _C_WARRANTSTATUS_LEN
            WarrantDate = Mid(s, pos, _C_WARRANTDATE_LEN)
            pos += _C_WARRANTDATE_LEN
            RFU = Mid(s, pos, _C_RFU_LEN)
            pos += _C_RFU_LEN
            WarrantName = Mid(s, pos, _C_WARRANTNAME_LEN)
            pos += _C_WARRANTNAME_LEN
            FormattedWarrantTotalAmount = Mid(s, pos, _C_FORMATTEDWARRANTTOTALAMOUNT_LEN)
            pos += _C_FORMATTEDWARRANTTOTALAMOUNT_LEN
            RFU2 = Mid(s, pos, _C_RFU2_LEN)
            ' pos ends at 271, one past the record.
            pos += _C_RFU2_LEN

            Return Me
        End Function

    End Class

#End Region

#Region "WarrantPAYPDF"
    ' The warrantPAY PDF Parms data class
    Public Class WarrantPAYPDFParms
        Private Const _C_DISTRICT_LEN As Integer = 3
        Private Const _C_DOCUMENTID_LEN As Integer = 9
        Private Const _C_WARRANTNUMBER_LEN As Integer = 8
        Private Const _C_EMPLOYEESSN_LEN As Integer = 9

        Private _District As String = ""
        Public Property District() As String
            Get
                Return GetFixedLengthString(Trim(_District), _C_DISTRICT_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _District = Value
            End Set
        End Property

        Private _DocumentID As String = ""
        Public Property DocumentID() As String
            Get
                Return GetFixedLengthString(Trim(_DocumentID), _C_DOCUMENTID_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _DocumentID = Value
            End Set
        End Property

        Private _WarrantNumber As String = ""
        Public Property WarrantNumber() As String
            Get
                Return GetFixedLengthString(Trim(_WarrantNumber), _C_WARRANTNUMBER_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _WarrantNumber = Value
            End Set
        End Property

        Private _EmployeeSSN As String = ""
        Public Property EmployeeSSN() As String
            Get
                Return GetFixedLengthString(Trim(_EmployeeSSN), _C_EMPLOYEESSN_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _EmployeeSSN = Value
            End Set
        End Property

        ''' <summary>
        ''' Request layout in this order: 3+9+8+9 = 29 characters.
        ''' </summary>
        Public Function AsString() As String
            Dim tsb As New StringBuilder()
            tsb.Append(District)
            tsb.Append(DocumentID)
            tsb.Append(WarrantNumber)
            tsb.Append(EmployeeSSN)
            Return tsb.ToString()
        End Function

    End Class

    ' The warrantPAY PDF data class
    Public Class WarrantPAYPDF
        Private Const _C_FILETYPE_LEN As Integer = 4
        Private Const _C_FILESIZE_LEN As Integer = 9

        Private _FileType As String = ""
        Public Property FileType() As String
            Get
                Return GetFixedLengthString(Trim(_FileType), _C_FILETYPE_LEN, " "c, True)
            End Get
            Set(ByVal Value As String)
                _FileType = Value
            End Set
        End Property

        Private _FileSize As String = ""
        Public Property FileSize() As String
            Get
                Return GetFixedLengthString(Trim(_FileSize), _C_FILESIZE_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _FileSize = Value
            End Set
        End Property

        Private _FileContents() As Char
        Public Property FileContents() As Char()
            Get
                Return _FileContents
            End Get
            Set(ByVal Value() As Char)
                _FileContents = Value
            End Set
        End Property

        Private _Length As Integer
        Public Property Length() As Integer
            Get
                Return _Length
            End Get
            Set(ByVal value As Integer)
                _Length = value
            End Set
        End Property

        ''' <summary>
        ''' s holds only the 13-character header, 4 for the file type and 9 for the size. The file
        ''' body comes separately in c, which must not be Nothing because c.Length is read without a
        ''' check.
        ''' </summary>
        Public Function FromString(ByVal s As String, ByVal c() As Char) As WarrantPAYPDF
            If s Is Nothing Then Return Nothing

            Dim pos As Integer = 1

            ' Header and body are counted together, so a 13-character header with 2,000 characters
            ' of content gives 2013.
            Length = s.Length + c.Length
            FileType = Mid(s, pos, _C_FILETYPE_LEN)
            pos += _C_FILETYPE_LEN
            ' FileSize is kept as text and is not compared with c.Length.
            FileSize = Mid(s, pos, _C_FILESIZE_LEN)
            pos += _C_FILESIZE_LEN

            FileContents = c

            Return Me
        End Function

    End Class

#End Region

#Region "WarrantAPYPDFList"

    ' The warrantAPY PDF ListParms data class
    Partial Public Class WarrantAPYPDFListParms
        ''' <summary>
        ''' Same widths as the PAY list parameters, except Vendor is 6 characters where EmployeeSSN
        ''' there is 9.
        ''' </summary>
        Private Const _C_DISTRICT_LEN As Integer = 3
        Private Const _C_VENDOR_LEN As Integer = 6
        Private Const _C_WARRANTNUMBER_LEN As Integer = 8
        Private Const _C_FROMDATEPAID_LEN As Integer = 8
        Private Const _C_TODATEPAID_LEN As Integer = 8
        Private Const _C_LISTFORMAT_LEN As Integer = 2
        Private Const _C_RFU_LEN As Integer = 18

        Private _WarrantNumber As String = ""
        Private _FromDatePaid As String = ""
        Private _ToDatePaid As String = ""
        Private _ListFormat As String = ""
        Private _RFU As String = ""

        Private _District As String = ""
        Public Property District() As String
            Get
                Return GetFixedLengthString(Trim(_District), _C_DISTRICT_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _District = Value
            End Set
        End Property

        Private _Vendor As String = ""
        Public Property Vendor() As String
            Get
                Return GetFixedLengthString(Trim(_Vendor), _C_VENDOR_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _Vendor = Value
            End Set
        End Property

    End Class
#End Region

End Class
