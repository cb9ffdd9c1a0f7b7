' Stand-in for the vendor framework's client socket (TELTANORSocketProxy) and its request structures.
' No network: each request goes to the in-process stand-in server (StandIn.Server), and the reply is
' delivered to the socket's callback later, through the message loop, as the real socket does.
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

Namespace TELTANORSystem.ConstantsAndStructures
    Public Class TELTANORDataStructures
        Public Structure ServerTaskInfo
            Public Task_App As String
            Public Task_Module As String
            Public Task_Task As String
            Public Sub New(ByVal app As String, ByVal moduleName As String, ByVal task As String)
                Task_App = app
                Task_Module = moduleName
                Task_Task = task
            End Sub
        End Structure

        Public Class ServerCommandInfo
            Public TaskInfo As ServerTaskInfo
            Public Command As String = ""
            Public CmdOption As String = ""
            Public Flag3 As String = ""
            Public Flag4 As String = ""
            Public Data As String = ""
            Public DatabaseName As String = ""
            Public RecordName As String = ""
            Public NumberOfRecords As String = ""
            Public Sub New()
            End Sub
            Public Sub New(ByVal task As ServerTaskInfo, ByVal cmd As String, ByVal opt As String, ByVal f3 As String, ByVal f4 As String, ByVal data As String)
                TaskInfo = task
                Command = cmd
                CmdOption = opt
                Flag3 = f3
                Flag4 = f4
                Me.Data = If(data, "")
            End Sub
        End Class
    End Class
End Namespace

Namespace TELTANORSystem.TELTANORNetBase
    Public Class TELTANORSocketProxy
        Public Structure MessageHeaderNET
            Public strTask_App As String
            Public strTask_Module As String
            Public strTask_Task As String
            Public strCmd As String
            Public strOption As String
            Public strStatus As String
            Public strRec_Size As String
            Public strNum_Recs As String
        End Structure

        Public Enum ServerRequestStatus
            Complete = 0
            Failed = 1
        End Enum

        Public ReadOnly Name As String
        Public Property TaskInfo As ServerTaskInfo
        Public Property CommandInfo As ServerCommandInfo
        Public Property Callback As ISocketCallback
        Public Property ServerDataType As String = "QDBI"

        Public Sub New(ByVal name As String, ByVal task As ServerTaskInfo, ByVal cb As ISocketCallback)
            Me.Name = name
            TaskInfo = task
            Callback = cb
        End Sub

        Public Shared Function GetAdditionalSocket(ByVal name As String, ByVal task As ServerTaskInfo, ByVal ip As String, ByVal port As String, ByVal cb As ISocketCallback) As TELTANORSocketProxy
            Return New TELTANORSocketProxy(name, task, cb)
        End Function

        ''' <summary>Sends the request; the reply arrives later on this thread's message loop.</summary>
        Public Sub SendCommand(ByVal task As ServerTaskInfo, ByVal cmd As ServerCommandInfo)
            Dim cb As ISocketCallback = Callback
            Dim req As New StandIn.Request(task, cmd)
            StandIn.MessagePump.Post(Sub() Deliver(cb, req))
        End Sub

        Public Sub SendCommand(ByVal cmd As ServerCommandInfo)
            SendCommand(cmd.TaskInfo, cmd)
        End Sub

        Private Shared Sub Deliver(ByVal cb As ISocketCallback, ByVal req As StandIn.Request)
            Dim reply As StandIn.Reply
            Try
                reply = StandIn.Server.Current.Handle(req)
            Catch ex As Exception
                Console.Error.WriteLine("Stand-in server: " & req.Key & ": " & ex.ToString())
                reply = StandIn.Reply.Fail(ex.Message, "05")
            End Try
            Dim MH As New MessageHeaderNET
            MH.strTask_App = req.App
            MH.strTask_Module = req.ModuleName
            MH.strTask_Task = req.Task
            MH.strCmd = req.Cmd
            MH.strOption = req.Opt
            MH.strStatus = reply.Status
            MH.strRec_Size = reply.RecSize.ToString("0000")
            MH.strNum_Recs = reply.Blocks.Count.ToString("0000")
            If cb Is Nothing Then Return
            If reply.Stream Then
                ' Each block is a message of its own with status 02 (its records of RecSize, or one
                ' record of its whole length); the final status comes as one more message.
                For Each block As String In reply.Blocks
                    Dim part As MessageHeaderNET = MH
                    part.strStatus = "02"
                    part.strRec_Size = If(reply.RecSize > 0, reply.RecSize, block.Length).ToString("0000")
                    part.strNum_Recs = If(reply.RecSize > 0, block.Length \ reply.RecSize, 1).ToString("0000")
                    cb.DataReceived(part, block)
                Next
                MH.strRec_Size = "0000" : MH.strNum_Recs = "0000"
                cb.DataReceived(MH, reply.Info)
            Else
                For Each block As String In reply.Blocks
                    cb.DataReceived(MH, block)
                Next
            End If
            cb.ReceiveComplete(MH, reply.Info, If(reply.Status = "03" OrElse reply.Status = "00", ServerRequestStatus.Complete, ServerRequestStatus.Failed))
        End Sub
    End Class
End Namespace
