Imports NorvaTor.WarrantManager

''' <summary>
''' The AP hand-warrant search panel (WARAPH): the criteria and grid of the AP warrant search, over
''' hand warrants of every status; a found warrant, or a new one, opens in frmWARAPH.
''' </summary>
Public Class ucHandWarrantSearch
    Inherits ucWarrantUncancelSearch

    Private _frmWARAPH As frmWARAPH
    Private _refreshing As Boolean

    Public Sub New()
        MyBase.New(WarrantPresets.DefaultWarrantPresets.WARAPH, "A", "Y")
    End Sub

    Public Shared Shadows Function GetStatusDescFromCode(ByVal code As String) As String
        Return ucWarrantSearch.GetStatusDescFromCode(code)
    End Function

    Protected Overrides Sub ShowSelectedWarrant()
        If _refreshing Then Return
        Try
            CurrWarrant = CType(grdSearchResults.Rows(grdSearchResults.GetCurrentRow()).Tag, WarrantRecord)
        Catch ex As Exception
            Exit Sub
        End Try
        If CurrWarrant Is Nothing OrElse CurrWarrant.Value.DiNo = "00" Then Exit Sub
        OpenWarrant(CurrWarrant.Value.DiNo, CurrWarrant.Value.YrNo, CurrWarrant)
    End Sub

    ''' <summary>Opens frmWARAPH on a new hand warrant of the logon district and year.</summary>
    Friend Sub NewWarrant()
        OpenWarrant(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo, TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear, Nothing)
    End Sub

    Private Sub OpenWarrant(ByVal dist As String, ByVal fy As String, ByVal warrant As WarrantRecord)
        If _frmWARAPH IsNot Nothing AndAlso Not _frmWARAPH.IsDisposed Then _frmWARAPH.Dispose()
        _frmWARAPH = New frmWARAPH(Me, dist, fy, warrant)
        _frmWARAPH.DisplayData()
        _frmWARAPH.ShowForm(EntryPoint._mainForm)
    End Sub

    ''' <summary>Shows the hand warrants of a search (after a save) without opening one.</summary>
    Friend Sub ShowSearchResults(ByVal parms As HANDWarrantSearchParms)
        _refreshing = True
        Try
            DisplayWarrants(SearchHANDWarrants(EntryPoint._MySocketProxy, parms))
        Finally
            _refreshing = False
        End Try
    End Sub

    ''' <summary>Drops a deleted warrant's rows from the results.</summary>
    Friend Sub RemoveWarrant(ByVal warrantNo As String)
        For Each row In grdSearchResults.Rows.Cast(Of DataGridViewRow).Where(Function(r) Trim(CStr(r.Cells(0).Value)) = Trim(warrantNo)).ToList
            grdSearchResults.Rows.Remove(row)
        Next
    End Sub
End Class
