Imports TELTANORSystem.TELTANORNetBase

''' <summary>
''' Holds each search screen's last criteria, loaded from the settings after they arrive and saved
''' back when the main window closes.
''' </summary>
Public Class WarrantPresets

    ''' <summary>Criteria of the AP warrant searches (WARUCA, WARAPC).</summary>
    Public Class WARUCAPresets
        ''' <summary>
        ''' These four values are written and read by position in AsText and FromText, so their
        ''' order there must stay the same.
        ''' </summary>
        Public di As String = ""
        Public fy As String = ""
        Public WarrantFrom As String = ""
        Public WarrantTo As String = ""
        ''' <summary>
        ''' Key is the name under which this preset is stored in the GENERAL settings section. It is
        ''' fixed when the object is built, and each shared instance gets its own.
        ''' </summary>
        Friend ReadOnly Key As String

        Public Sub New(ByVal key As String)
            Me.Key = key
        End Sub

        Public Overridable Sub ClearPreset()
            di = "" : fy = "" : WarrantFrom = "" : WarrantTo = ""
        End Sub

        ''' <summary>
        ''' The values are joined with "|" and nothing is escaped, so a field is known only by its
        ''' position. For example, di "A", fy "B" and empty warrant bounds give "A|B||".
        ''' </summary>
        Friend Overridable Function AsText() As String
            Return String.Join("|", di, fy, WarrantFrom, WarrantTo)
        End Function

        ''' <summary>
        ''' Fields are read by index 0 to 3, so p must have at least four elements. GetPresets pads
        ''' the stored text to ensure this.
        ''' </summary>
        Friend Overridable Sub FromText(ByVal p() As String)
            di = p(0) : fy = p(1) : WarrantFrom = p(2) : WarrantTo = p(3)
        End Sub
    End Class

    ''' <summary>Criteria of the PAY warrant searches (WARUCP, WARPYC): the AP ones plus paid dates and status.</summary>
    Public Class WARUCPPresets
        Inherits WARUCAPresets
        ''' <summary>
        ''' ZERO_DATE stands for "no date chosen", both here and after ClearPreset.
        ''' </summary>
        Public DateFrom As Date = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2.ZERO_DATE
        Public DateTo As Date = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2.ZERO_DATE
        Public status As String = ""

        Public Sub New(ByVal key As String)
            MyBase.New(key)
        End Sub

        Public Overrides Sub ClearPreset()
            MyBase.ClearPreset()
            DateFrom = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2.ZERO_DATE
            DateTo = DateFrom
            status = ""
        End Sub

        Friend Overrides Function AsText() As String
            ' The base's four fields come first, then both dates as CCYYMMDD strings, then the
            ' status, giving seven fields in all.
            Return String.Join("|", MyBase.AsText, getCCYYMMDDStringFromDate(DateFrom), getCCYYMMDDStringFromDate(DateTo), status)
        End Function

        ''' <summary>
        ''' The base reads indexes 0 to 3, and this part reads 4 to 6, in the same order AsText
        ''' writes them.
        ''' </summary>
        Friend Overrides Sub FromText(ByVal p() As String)
            MyBase.FromText(p)
            DateFrom = getDateFromCCYYMMDDString(p(4))
            DateTo = getDateFromCCYYMMDDString(p(5))
            status = p(6)
        End Sub
    End Class

    Public Class DefaultWarrantPresets
        ''' <summary>
        ''' Each shared instance is created once and handed out by reference. Filling it in place
        ''' therefore also updates any panel already holding it.
        ''' </summary>
        Public Shared ReadOnly Property WARUCA As New WARUCAPresets("WARUCAPresets")
        Public Shared ReadOnly Property WARAPC As New WARUCAPresets("WARAPCPresets")
        Public Shared ReadOnly Property WARAPH As New WARUCAPresets("WARAPHPresets")
        Public Shared ReadOnly Property WARUCP As New WARUCPPresets("WARUCPPresets")
        Public Shared ReadOnly Property WARPYC As New WARUCPPresets("WARPYCPresets")

        ''' <summary>
        ''' GetPresets and SavePresets both go through this one list, so the presets that are loaded
        ''' and the presets that are saved are the same set.
        ''' </summary>
        Private Shared Function All() As WARUCAPresets()
            Return {WARUCA, WARAPC, WARAPH, WARUCP, WARPYC}
        End Function

        ''' <summary>Fills the existing preset objects from the settings (the panels may hold them already).</summary>
        Public Shared Sub GetPresets()
            For Each p In All()
                ' With an empty default, a missing setting leaves the preset's current values as
                ' they are.
                Dim text As String = QSSXDSProxy.SettingValue("GENERAL", p.Key, "")
                ' Seven extra separators guarantee at least eight parts after the split, so index
                ' 6 exists even for short or older text. For example, "A|B" becomes "A|B|||||||",
                ' which splits into nine parts.
                If text <> "" Then p.FromText((text & "|||||||").Split("|"c))
            Next
        End Sub

        Public Shared Sub SavePresets()
            For Each p In All()
                ' Each preset is queued under its own Key, whether or not it has any values.
                QSSXDSProxy.AddSettingsUpdate("GENERAL", p.Key, p.AsText, p.Key, False)
            Next
        End Sub
    End Class

End Class
