' Stand-in for the vendor framework's WinForms controls (TELTANORSystem.GUI.Controls): thin subclasses
' of the WinForms controls with the extra members the program sets or calls.
Imports System.Drawing.Drawing2D

Namespace TELTANORSystem.GUI.Controls

    Public Enum LinearGradientMode
        None = -1
        Horizontal = Drawing2D.LinearGradientMode.Horizontal
        Vertical = Drawing2D.LinearGradientMode.Vertical
        ForwardDiagonal = Drawing2D.LinearGradientMode.ForwardDiagonal
        BackwardDiagonal = Drawing2D.LinearGradientMode.BackwardDiagonal
    End Enum

    Public Enum CornerCurveMode
        AllCorners
        NorthEastAndSouthWest
    End Enum

    ''' <summary>A panel painted with a gradient from BackColor to BackColor2 and a rounded border.</summary>
    Public Class TELTANORPanel
        Inherits Panel
        Private _backColor2 As Color = Color.White
        Private _gradientMode As LinearGradientMode = LinearGradientMode.None
        Public Property BorderColor As Color = Color.Black
        Public Property Curvature As Integer
        Public Property CurveMode As CornerCurveMode = CornerCurveMode.AllCorners

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        End Sub

        Public Property BackColor2 As Color
            Get
                Return _backColor2
            End Get
            Set(ByVal value As Color)
                _backColor2 = value
                Invalidate()
            End Set
        End Property

        Public Property GradientMode As LinearGradientMode
            Get
                Return _gradientMode
            End Get
            Set(ByVal value As LinearGradientMode)
                _gradientMode = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            If _gradientMode = LinearGradientMode.None OrElse ClientRectangle.Width = 0 OrElse ClientRectangle.Height = 0 Then
                MyBase.OnPaintBackground(e)
            Else
                Using b As New LinearGradientBrush(ClientRectangle, BackColor, _backColor2, CType(_gradientMode, Drawing2D.LinearGradientMode))
                    e.Graphics.FillRectangle(b, ClientRectangle)
                End Using
            End If
            Using p As New Pen(BorderColor)
                e.Graphics.DrawRectangle(p, 0, 0, Width - 1, Height - 1)
            End Using
        End Sub
    End Class

    Public Class TELTANORLabel
        Inherits Label
        Public Property BorderColor As Color = Color.Black
        Public Property BorderDashStyle As DashStyle = DashStyle.Solid
        Public Property BorderWidth As Single = 1
        Public Property OnFocusForeColor As Color = Color.Black
        Public Property WillDrawBorder As Boolean
    End Class

End Namespace

Namespace TELTANORSystem
    Public Class DataEntryManager
        Public Enum DataEntryEditEnforcementType
            NoChecking
            Warning
            HardError
        End Enum
    End Class
End Namespace

Namespace TELTANORSystem.GUI.Controls
    Public Class TELTANORDateTimePicker2
        Inherits UserControl
        Public Shared ReadOnly ZERO_DATE As Date = TELTANORSystem.Databases.RecordCodec.ZERO_DATE
    End Class
End Namespace
