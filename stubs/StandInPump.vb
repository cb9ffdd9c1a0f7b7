' Stand-in plumbing: posts the stand-in server's replies through the calling thread's message loop, so
' that they arrive after the request call has returned, when the caller runs Application.DoEvents.
Namespace TELTANORSystem.StandIn
    Public NotInheritable Class MessagePump
        <ThreadStatic> Private Shared _target As Control

        Public Shared Sub Post(ByVal action As Action)
            If _target Is Nothing OrElse _target.IsDisposed Then
                _target = New Control()
                _target.CreateControl()
                Dim h As IntPtr = _target.Handle
            End If
            _target.BeginInvoke(action)
        End Sub
    End Class
End Namespace
