Imports TELTANORSystem.TELTANORNetBase

''' <summary>
''' Receives a socket's replies: caches each data block while Caching is CACHE_RECORDS, then raises
''' NotifyReceiveComplete once the whole reply is in.
''' </summary>
Public Class MySocketCallBack
    Implements ISocketCallback

    Public Enum CACHING_MODE
        NO_CACHING
        CACHE_RECORDS
    End Enum

    ''' <summary>
    ''' Blocks are kept only if this is CACHE_RECORDS when DataReceived runs, so set it before the
    ''' request is sent.
    ''' </summary>
    Public Property Caching As CACHING_MODE = CACHING_MODE.NO_CACHING
    ''' <summary>
    ''' When True, ReceiveComplete shows no status text, but NotifyReceiveComplete is still raised.
    ''' </summary>
    Public Property SuppressStatus As Boolean

    ''' <summary>
    ''' Blocks build up across replies until ResetRecords clears them, so blocks from an earlier
    ''' reply stay unless it is called between requests.
    ''' </summary>
    Private ReadOnly _records As New List(Of String)

    ''' <summary>The cached blocks; one Nothing element when nothing was cached.</summary>
    Public ReadOnly Property Records As String()
        Get
            ' Length is 1 here, never 0, so a caller must test the element to see that nothing was
            ' cached.
            If _records.Count = 0 Then Return New String(0) {}
            ' ToArray returns a copy, so a later ResetRecords does not empty an array already
            ' handed out.
            Return _records.ToArray
        End Get
    End Property

    Public Sub ResetRecords()
        _records.Clear()
    End Sub

    ''' <summary>A progress text of a running search.</summary>
    Public Class SearchProgressReport
        Public Text As String = ""
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Public Event NotifyProcessCommand(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    Public Event NotifyReceiveComplete(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    Public Event NotifyErrorInfo(ByVal sender As Object, ByRef lngErrorNum As Integer, ByVal strErrorInformation As String)
    Public Event NotifyServerTimeout(ByVal sender As Object)

    ''' <summary>
    ''' The block is cached before the event is raised, so a NotifyProcessCommand handler already
    ''' finds it in Records. Each block is reported with status Complete, whatever the final status
    ''' of the reply.
    ''' </summary>
    Private Sub DataReceived(ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal block As String) Implements ISocketCallback.DataReceived
        If Caching = CACHING_MODE.CACHE_RECORDS Then _records.Add(block)
        RaiseEvent NotifyProcessCommand(Me, MH, block, TELTANORSocketProxy.ServerRequestStatus.Complete)
    End Sub

    Private Sub ReceiveComplete(ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal status As TELTANORSocketProxy.ServerRequestStatus) Implements ISocketCallback.ReceiveComplete
        ' An empty or Nothing strInfo is never displayed.
        If Not SuppressStatus AndAlso Not String.IsNullOrEmpty(strInfo) Then _mainForm.DisplayStatus(strInfo)
        RaiseEvent NotifyReceiveComplete(Me, MH, strInfo, status)
    End Sub
End Class

''' <summary>Raises DoneGettingSettings and DoneGettingMF when the settings service answers.</summary>
Public Class MyXDSCallBack
    Implements IXDSCallBack

    Public Event DoneGettingMF(ByVal sender As Object)
    Public Event DoneGettingSettings(ByVal sender As Object, ByVal settingsEntry() As QSSXDSProxy.SettingsEntryNET)

    ''' <summary>
    ''' The entries array is passed to DoneGettingSettings as received.
    ''' </summary>
    Private Sub SettingsReceived(ByVal entries() As QSSXDSProxy.SettingsEntryNET) Implements IXDSCallBack.SettingsReceived
        RaiseEvent DoneGettingSettings(Me, entries)
    End Sub

    Private Sub MasterfilesReceived() Implements IXDSCallBack.MasterfilesReceived
        RaiseEvent DoneGettingMF(Me)
    End Sub
End Class

Public Class MyServerTimerCallBack
    Implements IServerTimerCallBack
End Class

Public Class MyServerStatusCallBack
    Implements IServerStatus
End Class
