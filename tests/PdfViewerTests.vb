Imports System.IO
Imports TELTANORSystem.TELTANORNetBase

''' <summary>Warrant PDF images (WARPYV, WARAPV), opened from the main window's tree.</summary>
Public Class PdfViewerTests
    Private Shared Function Written(ByVal documentId As String) As String
        Dim file As String = Path.Combine(TELTANORGlobal.TELTANORPathDataQCCUser, "temp", documentId & ".PDF")
        Return If(IO.File.Exists(file), IO.File.ReadAllText(file), Nothing)
    End Function

    Private Shared Sub Forget(ByVal documentId As String)
        IO.File.Delete(Path.Combine(TELTANORGlobal.TELTANORPathDataQCCUser, "temp", documentId & ".PDF"))
    End Sub

    <Fact>
    Public Sub ListPayWarrantDocumentsOfAnEmployeeAndOpenOne()
        Forget("000000101")
        Dim listed As String() = Nothing
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            main.OpenScreen("WARPYV")
                                            Dim f = Application.OpenForms.OfType(Of frmViewWarrantPAYPdf)().First()
                                            SelectItemByTag(f.cboDistricts, "05")
                                            f.qtbSSN.Text = "123456789"
                                            f.tsbGetList.PerformClick()
                                            listed = f.qgDocs.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(" ", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) Convert.ToString(c.Value)))).ToArray
                                            f.qgDocs.CurrentCell = f.qgDocs.Rows(0).Cells(f.qgDocs.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index)
                                            f.tsbViewWarrant.PerformClick()
                                            f.Close()
                                        End Sub)
        Assert.Single(listed)
        Assert.Contains("00300001", listed(0))
        Assert.Equal(File.ReadAllText(Path.Combine(TELTANORSystem.StandIn.Server.Current.DataFolder, "doc-000000101.pdf")), Written("000000101"))
    End Sub

    <Fact>
    Public Sub ListApWarrantDocumentsOfAVendorAndOpenOne()
        Forget("000000202")
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            main.OpenScreen("WARAPV")
                                            Dim f = Application.OpenForms.OfType(Of frmViewWarrantAPYPdf)().First()
                                            SelectItemByTag(f.cboDistricts, "05")
                                            f.qtbVendorNumber.Text = "2345"
                                            f.tsbGetList.PerformClick()
                                            Assert.Equal(1, f.qgDocs.Rows.Count)
                                            f.qgDocs.CurrentCell = f.qgDocs.Rows(0).Cells(f.qgDocs.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index)
                                            f.tsbViewWarrant.PerformClick()
                                            f.Close()
                                        End Sub)
        Assert.StartsWith("%PDF-1.4", Written("000000202"))
    End Sub
End Class
