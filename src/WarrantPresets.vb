''' <summary>
''' Holds each search screen's last criteria, loaded from the settings after they arrive.
''' </summary>
Public Class WarrantPresets

    Public Class DefaultWarrantPresets
        Public Shared Sub GetPresets()
        End Sub
    End Class

End Class
