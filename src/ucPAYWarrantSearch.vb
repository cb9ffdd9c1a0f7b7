''' <summary>
''' The PAY warrant search panel (WARPYC): the criteria and grid of the PAY uncancel search, over
''' warrants of every status; the selected warrant opens in frmWARPYC.
''' </summary>
Public Class ucPAYWarrantSearch
    Inherits ucPAYWarrantUncancelSearch

    Private _frmWARPYC As frmWARPYC

    Public Sub New()
        MyBase.New(WarrantPresets.DefaultWarrantPresets.WARPYC, "A")
    End Sub

    Protected Overrides Sub ShowSelectedWarrant()
        Try
            CurrWarrant = CType(grdSearchResults.Rows(grdSearchResults.GetCurrentRow()).Tag, WarrantManager.WarrantRecord)
        Catch ex As Exception
            Return
        End Try
        If CurrWarrant Is Nothing OrElse CurrWarrant.Value.DiNo = "00" Then Return

        If _frmWARPYC Is Nothing OrElse _frmWARPYC.IsDisposed Then
            _frmWARPYC = New frmWARPYC(Me, CurrWarrant.Value.DiNo, CurrWarrant.Value.YrNo, CurrWarrant)
        Else
            _frmWARPYC.CurrDist = CurrWarrant.Value.DiNo
            _frmWARPYC.CurrFY = CurrWarrant.Value.YrNo
            _frmWARPYC.CurrWarrantRecord = CurrWarrant
        End If
        _frmWARPYC.DisplayData()
        _frmWARPYC.ShowForm(EntryPoint._mainForm)
    End Sub
End Class
