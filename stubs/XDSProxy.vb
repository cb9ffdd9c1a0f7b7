' Stand-in for the vendor framework's settings and master-file service (XDS) client, QSSXDSProxy.
' Settings live in the stand-in's "settings" table (User|Section|Key|Value); master files are the
' stand-in's tables of the same name.
Imports TELTANORSystem.Databases


Namespace TELTANORSystem.TELTANORNetBase
    Public Class QSSXDSProxy
        Public Class SettingsEntryNET
            Public Section As String
            Public Key As String
            Public Value As String
        End Class

        Private Shared _user As String = ""
        Friend Shared ReadOnly Entries As New List(Of SettingsEntryNET)

        Friend Shared Sub LoadSettings(ByVal user As String, ByVal app As String, ByVal product As String)
            _user = If(user, "")
            Entries.Clear()
            For Each row In StandIn.Server.Current.Table("settings").Rows
                If String.Equals(row("User"), _user, StringComparison.OrdinalIgnoreCase) Then
                    Entries.Add(New SettingsEntryNET With {.Section = row("Section"), .Key = row("Key"), .Value = row("Value")})
                End If
            Next
        End Sub

        Public Shared Function SettingValue(ByVal section As String, ByVal key As String, ByVal defaultValue As String) As String
            Dim e = Entries.FirstOrDefault(Function(x) String.Equals(x.Section, section, StringComparison.OrdinalIgnoreCase) AndAlso String.Equals(x.Key, key, StringComparison.OrdinalIgnoreCase))
            Return If(e Is Nothing, defaultValue, e.Value)
        End Function

        ''' <summary>Keeps the value and saves it for the user at once; the next GetSettings returns it.</summary>
        Public Shared Sub AddSettingsUpdate(ByVal section As String, ByVal key As String, ByVal value As String, ByVal name As String, ByVal flag As Boolean)
            Dim e = Entries.FirstOrDefault(Function(x) String.Equals(x.Section, section, StringComparison.OrdinalIgnoreCase) AndAlso String.Equals(x.Key, key, StringComparison.OrdinalIgnoreCase))
            If e Is Nothing Then
                e = New SettingsEntryNET With {.Section = section, .Key = key}
                Entries.Add(e)
            End If
            e.Value = If(value, "")
            Dim t = StandIn.Server.Current.Table("settings")
            Dim row = t.Rows.FirstOrDefault(Function(r) String.Equals(r("User"), _user, StringComparison.OrdinalIgnoreCase) AndAlso String.Equals(r("Section"), section, StringComparison.OrdinalIgnoreCase) AndAlso String.Equals(r("Key"), key, StringComparison.OrdinalIgnoreCase))
            If row Is Nothing Then
                row = t.NewRow()
                row("User") = _user : row("Section") = section : row("Key") = key
                t.Rows.Add(row)
            End If
            row("Value") = e.Value
            t.Save()
        End Sub

        ''' <summary>Every master file is served whole by ReturnMFAsObjectDictionary, so nothing is queued.</summary>
        Public Shared Sub ADDMF(ByVal name As String, ByVal key As String)
        End Sub

        ''' <summary>Tells the XDS callback, through the message loop, that the requested master files are in.</summary>
        Public Shared Sub GetRequestedMF()
            Dim cb = TELTANORGlobal.XDSCallBack
            StandIn.MessagePump.Post(Sub() If cb IsNot Nothing Then cb.MasterfilesReceived())
        End Sub

        Public Shared Function SetListDisplay(ByVal ParamArray parts() As Object) As String
            Return String.Join(",", parts.Select(Function(p) Convert.ToString(p)))
        End Function

        ''' <summary>Names the master file and its key field for ReturnMFAsObjectDictionary.</summary>
        Public Shared Sub SetupMF(ByVal mfName As String, ByVal listName As String, ByVal fldSet As Dictionary(Of String, Object), ByVal keyField As String, ByVal ParamArray options() As Object)
            fldSet("MFName") = mfName
            fldSet("MFKey") = keyField
        End Sub

        ''' <summary>Every row of the master file as a record of the sample's type, keyed by its key field.</summary>
        Public Shared Function ReturnMFAsObjectDictionary(ByVal fldSet As Dictionary(Of String, Object), ByVal sample As Object, ByVal dataType As String) As Dictionary(Of String, Object)
            Dim result As New Dictionary(Of String, Object)
            Dim keyField As String = CStr(fldSet("MFKey"))
            For Each row In StandIn.Server.Current.Table(CStr(fldSet("MFName"))).Rows
                result(row(keyField)) = RecordCodec.FromRow(sample.GetType(), row)
            Next
            Return result
        End Function
    End Class
End Namespace
