''' <summary>The "please wait" pop-up, used through its default instance.</summary>
Public Class frmWait
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the whole client area with the text centred, so the message sits in the middle of the
    ''' window.
    ''' </summary>
    Private ReadOnly lblMessage As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}

    Public Sub New()
        Me.FormBorderStyle = FormBorderStyle.FixedToolWindow
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ShowInTaskbar = False
        Me.ClientSize = New Size(320, 80)
        Me.Text = "Please wait"
        Me.Controls.Add(lblMessage)
    End Sub

    Public Property WaitMessage As String
        Get
            Return lblMessage.Text
        End Get
        Set(ByVal value As String)
            lblMessage.Text = value
            ' Refresh repaints the label at once, so a changed message shows even while the UI
            ' thread stays busy and paint messages wait.
            lblMessage.Refresh()
        End Set
    End Property
End Class
