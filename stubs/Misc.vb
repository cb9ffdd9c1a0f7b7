' Stand-in for small vendor framework pieces: the second (QSS) names of the sign-on and string
' routines, the data-form interface, the About box and the PDF reader.
Imports TELTANORSystem.TELTANORNetBase

Namespace TELTANORSystem.QSSNETBase
    Public Class TELTANORClass
        Public Shared Function ProcessRequestForUSERSEC(ByVal name As String, ByVal start As Integer, ByVal length As Integer) As String
            Return TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC(name, start, length)
        End Function
        Public Shared ReadOnly Property UserDiNo As String
            Get
                Return TELTANORNetBase.TELTANORClass.UserDiNo
            End Get
        End Property
        Public Shared ReadOnly Property UserYear As String
            Get
                Return TELTANORNetBase.TELTANORClass.UserYear
            End Get
        End Property
    End Class

    Public Class CoreRoutines
        Public Shared Function GetFixedLengthString(ByVal value As String, ByVal length As Integer, Optional ByVal fill As Char = " "c, Optional ByVal padRight As Boolean = True) As String
            Return TELTANORNetBase.CoreRoutines.GetFixedLengthString(value, length, fill, padRight)
        End Function
    End Class
End Namespace

Namespace TELTANORSystem.QSSNetBase
    Public Class QSSClass
        Public Shared ReadOnly Property UserDiNo As String
            Get
                Return TELTANORNetBase.TELTANORClass.UserDiNo
            End Get
        End Property
        Public Shared ReadOnly Property UserYear As String
            Get
                Return TELTANORNetBase.TELTANORClass.UserYear
            End Get
        End Property
    End Class
End Namespace

Namespace TELTANORSystem.GUI.GlobalDialogs
    ''' <summary>Plain About box.</summary>
    Public Class TELTANORAbout
        Public Shared Sub LaunchAbout()
            Dim asm = Reflection.Assembly.GetEntryAssembly()
            Dim name As String = If(asm Is Nothing, TELTANORGlobal.ApplicationFriendlyName, asm.GetName().Name & " " & asm.GetName().Version.ToString())
            MessageBox.Show(TELTANORGlobal.ApplicationFriendlyName & vbNewLine & name, "About " & TELTANORGlobal.ApplicationFriendlyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Sub
    End Class
End Namespace

Namespace TELTANORSystem
    ''' <summary>Hands a PDF file to the desktop's PDF viewer (xdg-open) and nothing more.</summary>
    Public Class QSSPDFReader
        Public Sub ShowPDFFile(ByVal fileName As String)
            Try
                Process.Start(New ProcessStartInfo("xdg-open", """" & fileName & """") With {.UseShellExecute = False})
            Catch ex As Exception
            End Try
        End Sub
    End Class
End Namespace

Namespace TELTANORSystem.QSSNETControls.WinForm
    Public Interface IDataForm
    End Interface
End Namespace
