' Stand-in for more of the vendor framework: the status strips of a data form, the message box with
' button captions, form and grid layout saving, form printing (a device: the form is drawn to an image
' file instead), and the application's write access.
Imports System.IO
Imports TELTANORSystem.ConstantsAndStructures

Namespace TELTANORSystem.TELTANORNetBase

    ''' <summary>Adds an upper strip (mode, USERSEC) and a lower strip (message, progress) to a form.</summary>
    Public Class TELTANORStatusStripManager
        Private ReadOnly _form As Form
        Public ReadOnly Property UpperStatusStrip As New StatusStrip With {.Name = "UpperStatusStrip", .SizingGrip = False}
        Public ReadOnly Property LowerStatusStrip As New StatusStrip With {.Name = "LowerStatusStrip"}
        Public ReadOnly Property DataAccessModePanel As New ToolStripStatusLabel With {.Name = "DataAccessModePanel"}
        Public ReadOnly Property UsersecPanel As New ToolStripStatusLabel With {.Name = "UsersecPanel"}
        Public ReadOnly Property MessagePanel As New ToolStripStatusLabel With {.Name = "MessagePanel", .Spring = True, .TextAlign = ContentAlignment.MiddleLeft}
        Public ReadOnly Property ProgressbarPanel As New ToolStripProgressBar With {.Name = "ProgressbarPanel", .Visible = False}

        Public Sub New(ByVal f As Form)
            _form = f
            UpperStatusStrip.Items.AddRange(New ToolStripItem() {DataAccessModePanel, UsersecPanel})
            LowerStatusStrip.Items.AddRange(New ToolStripItem() {MessagePanel, ProgressbarPanel})
        End Sub

        Public Sub SetUpStatusStrips(ByVal showLowerStatusStrip As Boolean, ByVal showLowerMessagePanel As Boolean, ByVal showLowerAccountPanel As Boolean, ByVal showLowerModePanel As Boolean, ByVal showUpperStatusStrip As Boolean, ByVal showUpperUsersecPanel As Boolean, ByVal showUpperModePanel As Boolean, ByVal showUpperProgressBar As Boolean, ByVal showUpperMessagePanel As Boolean, ByVal statusMode As TELTANOREnumerations.TELTANORStatusStripMode, ByVal displayMode As TELTANOREnumerations.DATA_FORM_MODE)
            If Not _form.Controls.Contains(LowerStatusStrip) Then
                _form.Controls.Add(UpperStatusStrip)
                _form.Controls.Add(LowerStatusStrip)
                FitStrips()
                AddHandler UpperStatusStrip.SizeChanged, AddressOf StripSizeChanged
                AddHandler LowerStatusStrip.SizeChanged, AddressOf StripSizeChanged
            End If
            DataAccessModePanel.Text = {"", "Browse", "Read only", "Edit", "Add"}(CInt(displayMode))
        End Sub

        Public Sub setStatusMessage(ByVal msg As String)
            MessagePanel.Text = If(msg, "")
        End Sub
        Public Function getStatusMessage() As String
            Return MessagePanel.Text
        End Function
        Public Sub clearStatusMessage()
            MessagePanel.Text = ""
        End Sub
        Public Sub setUsersecString(ByVal s As String)
            UsersecPanel.Text = If(s, "")
        End Sub

        Private _heightAdded As Integer

        ''' <summary>The strips sit below the form's own controls (the lower one at the bottom): the form grows
        ''' or shrinks with their height (a longer message) and its controls keep their places.</summary>
        Private Sub FitStrips()
            Dim change As Integer = StripsHeight(_form) - _heightAdded
            If change = 0 Then Return
            Dim places = _form.Controls.Cast(Of Control)().Where(Function(c) c.Dock = DockStyle.None).ToDictionary(Function(c) c, Function(c) c.Bounds)
            _heightAdded += change
            _form.ClientSize = New Size(_form.ClientSize.Width, _form.ClientSize.Height + change)
            For Each p In places
                p.Key.Bounds = p.Value
            Next
        End Sub

        ''' <summary>A strip's new height is fitted once the layout that changed it is done.</summary>
        Private Sub StripSizeChanged(ByVal sender As Object, ByVal e As EventArgs)
            If _form.IsHandleCreated Then _form.BeginInvoke(New MethodInvoker(AddressOf FitStrips)) Else FitStrips()
        End Sub

        ''' <summary>The height the strips add to a form (0 before they are added).</summary>
        Friend Shared Function StripsHeight(ByVal f As Form) As Integer
            Return f.Controls.OfType(Of StatusStrip)().Where(Function(c) c.Name = "UpperStatusStrip" OrElse c.Name = "LowerStatusStrip").Sum(Function(c) c.Height)
        End Function
    End Class

    ''' <summary>Keeps a form's size and position, and a grid's column widths, in the user's settings. The height
    ''' kept leaves out the status strips, which grow the form when they are added. The default size never
    ''' shrinks a form below the size its font scaling gave it.</summary>
    Public Class SaveCustomSettings
        Public Shared Sub LoadFormSettings(ByVal f As Form, ByVal width As Integer, ByVal height As Integer, ByVal key As String)
            Dim p = Split(QSSXDSProxy.SettingValue("FORMS", f.Name & key, ""), ",")
            If p.Length = 4 AndAlso p.All(Function(x) IsNumeric(x)) Then
                f.StartPosition = FormStartPosition.Manual
                f.Bounds = New Rectangle(CInt(p(0)), CInt(p(1)), CInt(p(2)), CInt(p(3)) + TELTANORStatusStripManager.StripsHeight(f))
            Else
                f.Size = New Size(Math.Max(width, f.Width), Math.Max(height, f.Height))
            End If
        End Sub

        Public Shared Sub SaveFormSettings(ByVal f As Form, ByVal key As String)
            If f.WindowState <> FormWindowState.Normal Then Return
            QSSXDSProxy.AddSettingsUpdate("FORMS", f.Name & key, f.Left & "," & f.Top & "," & f.Width & "," & (f.Height - TELTANORStatusStripManager.StripsHeight(f)), f.Name, False)
        End Sub

        Public Shared Sub LoadGridSettings(ByVal grid As DataGridView, ByVal b1 As Boolean, ByVal b2 As Boolean, ByVal b3 As Boolean, ByVal key As String)
            Dim w = Split(QSSXDSProxy.SettingValue("FORMS", key, ""), ",")
            For i As Integer = 0 To Math.Min(w.Length, grid.Columns.Count) - 1
                If IsNumeric(w(i)) Then grid.Columns(i).Width = CInt(w(i))
            Next
        End Sub

        Public Shared Sub SaveGridSettings(ByVal grid As DataGridView, ByVal b1 As Boolean, ByVal b2 As Boolean, ByVal b3 As Boolean, ByVal key As String)
            QSSXDSProxy.AddSettingsUpdate("FORMS", key, String.Join(",", grid.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Width.ToString)), key, False)
        End Sub
    End Class

    ''' <summary>Printing stand-in: the form is drawn into a PNG file in the user's temp folder.</summary>
    Public Class TELTANORFormPrinter
        Public Shared Function PrintForm(ByVal f As Form, ByVal b1 As Boolean, ByVal b2 As Boolean) As String
            Dim file As String = Path.Combine(TELTANORGlobal.TELTANORPathDataQCCUser, "temp", f.Name & ".png")
            Using bmp As New Bitmap(Math.Max(f.Width, 1), Math.Max(f.Height, 1))
                f.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
                bmp.Save(file, Imaging.ImageFormat.Png)
            End Using
            Return file
        End Function
    End Class

    ''' <summary>Whether the application may write (the sign-on's WRITABLE value; writable unless "N").</summary>
    Public Class SystemSecurityManager
        Public Shared ReadOnly Property IsApplicationWritable As Boolean
            Get
                Return StandIn.Server.Current.SignOnDefault("WRITABLE") <> "N"
            End Get
        End Property
    End Class
End Namespace

Namespace TELTANORSystem
    ''' <summary>The print-screen component of a form (printing is a device: nothing is printed).</summary>
    Public Class TELTANORInstaPrint
        Inherits Control
        Public Property Caption As String
        Public Property FileSaveLocation As String
        Public Property FormHeight As Integer
        Public Property FormLeft As Integer
        Public Property FormTop As Integer
        Public Property FormWidth As Integer
    End Class
End Namespace

Namespace NorvaTor
    ''' <summary>
    ''' The framework's message box, which takes button captions as well: shown with the standard message
    ''' box (the standard captions). Declared in the program's namespace, where the program's files find it
    ''' before System.Windows.Forms.MessageBox.
    ''' </summary>
    Public Class MessageBox
        Public Shared Function Show(ByVal text As String) As DialogResult
            Return System.Windows.Forms.MessageBox.Show(text)
        End Function
        Public Shared Function Show(ByVal text As String, ByVal caption As String) As DialogResult
            Return System.Windows.Forms.MessageBox.Show(text, caption)
        End Function
        Public Shared Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons) As DialogResult
            Return System.Windows.Forms.MessageBox.Show(text, caption, buttons)
        End Function
        Public Shared Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
            Return System.Windows.Forms.MessageBox.Show(text, caption, buttons, icon)
        End Function
        Public Shared Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon, ByVal defaultButton As MessageBoxDefaultButton) As DialogResult
            Return System.Windows.Forms.MessageBox.Show(text, caption, buttons, icon, defaultButton)
        End Function
        Public Shared Function Show(ByVal owner As IWin32Window, ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
            Return System.Windows.Forms.MessageBox.Show(owner, text, caption, buttons, icon)
        End Function
        Public Shared Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon, ByVal defaultButton As MessageBoxDefaultButton,
                                    ByVal okText As String, ByVal yesText As String, ByVal noText As String, ByVal cancelText As String, ByVal abortText As String, ByVal retryText As String, ByVal ignoreText As String,
                                    ByVal timeout As Integer, ByVal owner As Object, ByVal align As ContentAlignment) As DialogResult
            Return System.Windows.Forms.MessageBox.Show(text, caption, buttons, icon, defaultButton)
        End Function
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
