Imports NorvaTor.WarrantManager

''' <summary>
''' The AP warrant search panel (WARAPC): the criteria and grid of the uncancel search, over warrants
''' of every status; the selected warrant opens in frmWARAPC.
''' </summary>
Public Class ucWarrantSearch
    Inherits ucWarrantUncancelSearch

    Private Shared ReadOnly _statusDescriptions As New Dictionary(Of String, String) From {
        {"O", "Outstanding"}, {"C", "Canceled"}, {"S", "Stopped"}, {"R", "Redeemed"}, {"V", "Voided"}}
    Private _frmWARAPC As frmWARAPC

    Public Sub New()
        MyBase.New(WarrantPresets.DefaultWarrantPresets.WARAPC, "A")
    End Sub

    ''' <summary>The text of a warrant status code; Nothing for a blank or unknown code.</summary>
    Public Shared Shadows Function GetStatusDescFromCode(ByVal code As String) As String
        Dim desc As String = Nothing
        If Not String.IsNullOrEmpty(Trim(code)) Then _statusDescriptions.TryGetValue(code, desc)
        Return desc
    End Function

    Protected Overrides Sub ShowSelectedWarrant()
        Try
            CurrWarrant = CType(grdSearchResults.Rows(grdSearchResults.GetCurrentRow()).Tag, WarrantRecord)
        Catch ex As Exception
            Exit Sub
        End Try
        If CurrWarrant Is Nothing OrElse CurrWarrant.Value.DiNo = "00" Then Exit Sub

        If _frmWARAPC Is Nothing OrElse _frmWARAPC.IsDisposed Then
            _frmWARAPC = New frmWARAPC(Me, CurrWarrant.Value.DiNo, CurrWarrant.Value.YrNo, CurrWarrant)
        Else
            _frmWARAPC.CurrDist = CurrWarrant.Value.DiNo
            _frmWARAPC.CurrFY = CurrWarrant.Value.YrNo
            _frmWARAPC.CurrWarrantRecord = CurrWarrant
        End If
        _frmWARAPC.DisplayData()
        _frmWARAPC.ShowForm(EntryPoint._mainForm)
    End Sub
End Class
