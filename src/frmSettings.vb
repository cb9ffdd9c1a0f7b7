''' <summary>
''' Edits the program-wide background gradient: two colours and a direction mode, held in shared
''' fields that other code reads and sets through string helpers. When the form loads, it copies the
''' shared values into private working fields. The colour buttons and mode radio buttons change only
''' that working copy, and DisplayColors previews it on TeltanorPanel1. SaveColors writes it back
''' only when OK is clicked; Cancel drops it. SetGradientModeAndColors and the Get functions convert
''' the shared values to and from strings.
''' </summary>
Public Class frmSettings
    ''' <summary>
    ''' These shared values outlive any form instance. Silver, Window and None are the starting
    ''' values, and GetColor1 and GetColor2 treat the colour defaults as "nothing to report".
    ''' </summary>
    Public Shared BackColor1 As Color = Color.Silver
    Public Shared BackColor2 As Color = SystemColors.Window
    Public Shared GradientMode As TELTANORSystem.GUI.Controls.LinearGradientMode = TELTANORSystem.GUI.Controls.LinearGradientMode.None
    ''' <summary>
    ''' This is the working copy for one open form. It reaches the shared fields only through
    ''' SaveColors.
    ''' </summary>
    Private _BackColor1 As Color = Color.Silver
    Private _BackColor2 As Color = SystemColors.Window
    Private _GradientMode As TELTANORSystem.GUI.Controls.LinearGradientMode = TELTANORSystem.GUI.Controls.LinearGradientMode.None
    ''' <summary>
    ''' Mode codes "0" to "3" select a direction, and any other text, including empty, gives None.
    ''' Colours are signed ARGB integers written as text. For example, "1", "-65536", "x" gives
    ''' Vertical, opaque red, and leaves BackColor2 unchanged.
    ''' </summary>
    Public Shared Sub SetGradientModeAndColors(ByVal sGradientMode As String, ByVal Color1 As String, ByVal Color2 As String)
        Select Case sGradientMode
            Case "0"
                GradientMode = TELTANORSystem.GUI.Controls.LinearGradientMode.Horizontal           ' Gradient starts at left and goes to right
            Case "1"
                GradientMode = TELTANORSystem.GUI.Controls.LinearGradientMode.Vertical             ' Gradient starts at top and goes to bottom
            Case "2"
                GradientMode = TELTANORSystem.GUI.Controls.LinearGradientMode.ForwardDiagonal      ' Gradient starts at top left and goes down in / direction
            Case "3"
                GradientMode = TELTANORSystem.GUI.Controls.LinearGradientMode.BackwardDiagonal     ' Gradient starts at top right and goes down in \ direction
            Case Else
                GradientMode = TELTANORSystem.GUI.Controls.LinearGradientMode.None
        End Select
        ' Non-numeric text keeps the current colour. A numeric value outside the Integer range
        ' makes CInt throw.
        If IsNumeric(Color1) Then
            BackColor1 = System.Drawing.Color.FromArgb(CInt(Color1))
        End If
        If IsNumeric(Color2) Then
            BackColor2 = System.Drawing.Color.FromArgb(CInt(Color2))
        End If
    End Sub
    ''' <summary>
    ''' This is the inverse of the mode codes. None returns "", which SetGradientModeAndColors maps
    ''' back to None, so all five modes survive a round trip.
    ''' </summary>
    Public Shared Function GetGradientMode() As String
        Dim ModeAsString As String = ""
        Select Case GradientMode
            Case TELTANORSystem.GUI.Controls.LinearGradientMode.Horizontal           ' Gradient starts at left and goes to right
                ModeAsString = "0"
            Case TELTANORSystem.GUI.Controls.LinearGradientMode.Vertical             ' Gradient starts at top and goes to bottom
                ModeAsString = "1"
            Case TELTANORSystem.GUI.Controls.LinearGradientMode.ForwardDiagonal      ' Gradient starts at top left and goes down in / direction
                ModeAsString = "2"
            Case TELTANORSystem.GUI.Controls.LinearGradientMode.BackwardDiagonal     ' Gradient starts at top right and goes down in \ direction
                ModeAsString = "3"
            Case Else
                ModeAsString = ""
        End Select
        Return ModeAsString

    End Function

    ''' <summary>
    ''' The Silver default returns "", and passing "" back to SetGradientModeAndColors keeps
    ''' whatever BackColor1 holds instead of resetting it.
    ''' </summary>
    Public Shared Function GetColor1() As String
        Dim sColor As String = ""
        If BackColor1 = Color.Silver Then
            sColor = ""
        Else
            sColor = Format(BackColor1.ToArgb, "")
        End If
        Return sColor

    End Function
    ''' <summary>
    ''' Uses the same rule as GetColor1, with SystemColors.Window as the default that returns "".
    ''' </summary>
    Public Shared Function GetColor2() As String
        Dim sColor As String = ""
        If BackColor2 = SystemColors.Window Then
            sColor = ""
        Else
            sColor = Format(BackColor2.ToArgb, "")
        End If
        Return sColor

    End Function
    ''' <summary>
    ''' The dialog opens on the panel's current colour, which DisplayColors keeps equal to
    ''' _BackColor1. Only an OK result changes the working copy and the preview.
    ''' </summary>
    Private Sub btnChooseColor1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChooseColor1.Click
        Try
            With ColorDialog1
                .Color = TeltanorPanel1.BackColor
                .FullOpen = True
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    _BackColor1 = .Color
                    DisplayColors()
                End If
            End With
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Works like the first button but reads and sets the second gradient colour.
    ''' </summary>
    Private Sub btnChooseColor2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChooseColor2.Click
        Try
            With ColorDialog1
                .Color = TeltanorPanel1.BackColor2
                .FullOpen = True
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    _BackColor2 = .Color
                    DisplayColors()
                End If
            End With
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' One handler serves all five mode buttons, so any change rebuilds the mode from the buttons'
    ''' current states.
    ''' </summary>
    Private Sub rdoHorizontal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoHorizontal.CheckedChanged, rdoVertical.CheckedChanged, rdoForwardDiagonal.CheckedChanged, rdoBackwardDiagonal.CheckedChanged, rdoNone.CheckedChanged
        SetGradientMode()
    End Sub
    ''' <summary>
    ''' Select Case True takes the first checked button in the listed order. If none is checked,
    ''' Case Else gives None.
    ''' </summary>
    Private Sub SetGradientMode()
        Select Case True
            Case rdoNone.Checked
                _GradientMode = TELTANORSystem.GUI.Controls.LinearGradientMode.None
            Case rdoHorizontal.Checked
                _GradientMode = TELTANORSystem.GUI.Controls.LinearGradientMode.Horizontal
            Case rdoVertical.Checked
                _GradientMode = TELTANORSystem.GUI.Controls.LinearGradientMode.Vertical
            Case rdoForwardDiagonal.Checked
                _GradientMode = TELTANORSystem.GUI.Controls.LinearGradientMode.ForwardDiagonal
            Case rdoBackwardDiagonal.Checked
                _GradientMode = TELTANORSystem.GUI.Controls.LinearGradientMode.BackwardDiagonal
            Case Else
                _GradientMode = TELTANORSystem.GUI.Controls.LinearGradientMode.None
        End Select
        Call DisplayColors()
    End Sub
    ''' <summary>
    ''' Applies the working copy to the preview panel. Invalidate forces a repaint so the new
    ''' gradient shows at once.
    ''' </summary>
    Private Sub DisplayColors()
        Try
            With TeltanorPanel1
                .BackColor = _BackColor1
                .BackColor2 = _BackColor2
                .GradientMode = _GradientMode
                .Invalidate()
            End With
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' This is the only step that publishes the edits to the shared fields, and only the OK button
    ''' calls it.
    ''' </summary>
    Private Sub SaveColors()
        Try
            BackColor1 = _BackColor1
            BackColor2 = _BackColor2
            GradientMode = _GradientMode
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Starts editing from the current shared settings.
    ''' </summary>
    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _BackColor1 = BackColor1
        _BackColor2 = BackColor2
        _GradientMode = GradientMode
        ' The stored gradient's button is shown checked.
        rdoHorizontal.Checked = (_GradientMode = TELTANORSystem.GUI.Controls.LinearGradientMode.Horizontal)
        rdoVertical.Checked = (_GradientMode = TELTANORSystem.GUI.Controls.LinearGradientMode.Vertical)
        rdoForwardDiagonal.Checked = (_GradientMode = TELTANORSystem.GUI.Controls.LinearGradientMode.ForwardDiagonal)
        rdoBackwardDiagonal.Checked = (_GradientMode = TELTANORSystem.GUI.Controls.LinearGradientMode.BackwardDiagonal)
        Call DisplayColors()

    End Sub

    ''' <summary>
    ''' Closing without SaveColors discards the working copy and leaves the shared settings as they
    ''' were.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Commits before closing so that the shared fields hold the previewed values.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Call SaveColors()
        Me.Close()
        
    End Sub

End Class
