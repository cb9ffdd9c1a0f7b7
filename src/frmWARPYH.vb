''' <summary>
''' PAY hand-warrant window (WARPYH): the PAY hand-warrant search panel in a window of its own,
''' keeping its place and the grid's column widths in __frmWARPYHLocSize / __frmWARPYHColWidths;
''' F5 searches.
''' </summary>
Public Class frmWARPYH
    Inherits System.Windows.Forms.Form

    Friend ReadOnly ctrlSearch As New ucWARPRHSSearch With {.Dock = DockStyle.Fill}

    Public Sub New()
        Me.Name = "frmWARPYH"
        Me.Text = "PAY Hand Warrants"
        Me.ClientSize = New Size(900, 560)
        Me.Icon = TELTANORGlobal.GetTELTANORIcon("icoQSSPERPAYQUERY24")
        Me.Controls.Add(ctrlSearch)
        Me.KeyPreview = True
    End Sub

    ''' <summary>F5 searches, as Search in the main window does.</summary>
    Private Sub frmWARPYH_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F5 Then ctrlSearch.PerformSearch()
    End Sub

    Private Sub frmWARPYH_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        SetupColumnsLocSize(Me, ctrlSearch.grdSearchResults, __frmWARPYHColWidths, __frmWARPYHLocSize)
    End Sub

    Private Sub frmWARPYH_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        SaveColumnWidthsLocSize(Me, ctrlSearch.grdSearchResults, __frmWARPYHColWidths, __frmWARPYHLocSize)
    End Sub

End Class
