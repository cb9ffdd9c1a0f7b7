Imports System.IO
Imports TELTANORSystem.TELTANORNetBase

''' <summary>Warrant PDF images (WARPYV, WARAPV), opened from the main window's tree: the file handed to the
''' reader is the server's document byte for byte.</summary>
Public Class PdfViewerTests
    Private Shared Function Written(ByVal documentId As String) As Byte()
        ' The viewer writes each opened document into the user's temp folder as the document ID
        ' plus ".PDF".
        Dim file As String = Path.Combine(TELTANORGlobal.TELTANORPathDataQCCUser, "temp", documentId & ".PDF")
        ' A missing file yields Nothing, so the byte comparison fails as an assertion instead of
        ' throwing.
        Return If(IO.File.Exists(file), IO.File.ReadAllBytes(file), Nothing)
    End Function

    Private Shared Function Served(ByVal documentId As String) As Byte()
        ' This is the document as the server holds it, stored in its data folder as "doc-" plus
        ' the ID plus ".pdf".
        Return File.ReadAllBytes(Path.Combine(TELTANORSystem.StandIn.Server.Current.DataFolder, "doc-" & documentId & ".pdf"))
    End Function

    Private Shared Sub Forget(ByVal documentId As String)
        ' Each test deletes the temp copy first, so a file left from an earlier run cannot satisfy
        ' the comparison.
        IO.File.Delete(Path.Combine(TELTANORGlobal.TELTANORPathDataQCCUser, "temp", documentId & ".PDF"))
    End Sub

    ''' <summary>Each row of a grid, its cells joined by spaces.</summary>
    Private Shared Function Listed(ByVal grid As DataGridView) As String()
        ' Null cell values become empty strings through Convert.ToString, so each row joins into
        ' one searchable line.
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(" ", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) Convert.ToString(c.Value)))).ToArray
    End Function

    Private Shared Sub OpenFirst(ByVal grid As DataGridView, ByVal view As ToolStripItem)
        ' DataGridView does not allow a hidden cell as the current cell, so the first visible
        ' column of row 0 is chosen.
        grid.CurrentCell = grid.Rows(0).Cells(grid.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index)
        view.PerformClick()
    End Sub

    <Fact>
    Public Sub ListPayWarrantDocumentsOfAnEmployeeAndOpenOne()
        Forget("000000101")
        Dim docs As String() = Nothing
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            main.OpenScreen("WARPYV")
                                            Dim f = Application.OpenForms.OfType(Of frmViewWarrantPAYPdf)().First()
                                            SelectItemByTag(f.cboDistricts, "05")
                                            f.qtbSSN.Text = "123456789"
                                            f.tsmNextFormat.PerformClick()
                                            f.tsbGetList.PerformClick()
                                            docs = Listed(f.qgDocs)
                                            OpenFirst(f.qgDocs, f.tsbViewWarrant)
                                            f.Close()
                                        End Sub)
        Assert.Single(docs)
        Assert.Contains("00300001", docs(0))
        ' The joined row text must hold the warrant number, date, name and amount. Each check is a
        ' substring match.
        Assert.Contains("09/30/2025", docs(0))
        Assert.Contains("GARCIA, MARIA", docs(0))
        Assert.Contains("2,315.40", docs(0))
        ' The served file must hold at least one byte of 0x80 or above. The exact comparison below
        ' then shows that such bytes reach the written file unchanged.
        Assert.Contains(Served("000000101"), Function(b) b >= &H80)
        Assert.Equal(Served("000000101"), Written("000000101"))
    End Sub

    <Fact>
    Public Sub ListApWarrantDocumentsOfAVendorAndOpenOne()
        Forget("000000202")
        Dim docs As String() = Nothing
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            main.OpenScreen("WARAPV")
                                            Dim f = Application.OpenForms.OfType(Of frmViewWarrantAPYPdf)().First()
                                            SelectItemByTag(f.cboDistricts, "05")
                                            f.qtbVendorNumber.Text = "2345"
                                            f.tsmNextFormat.PerformClick()
                                            f.tsbGetList.PerformClick()
                                            docs = Listed(f.qgDocs)
                                            OpenFirst(f.qgDocs, f.tsbViewWarrant)
                                            f.Close()
                                        End Sub)
        Assert.Single(docs)
        Assert.Contains("VALLEY BUS SERVICE", docs(0))
        Assert.Contains("8,400.00", docs(0))
        ' Equal byte arrays show the written copy matches the server's document exactly.
        Assert.Equal(Served("000000202"), Written("000000202"))
    End Sub

    <Fact>
    Public Sub ProductionRunsBySaveIdAndByRunTypeOpen()
        Forget("000000301")
        Forget("000000303")
        Dim payRuns, apRuns As String()
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            main.OpenScreen("WARPYV")
                                            Dim p = Application.OpenForms.OfType(Of frmViewWarrantPAYPdf)().First()
                                            SelectItemByTag(p.cboDistricts, "05")
                                            ' The production-run mode lists runs within the date
                                            ' range instead of documents. Here the PAY screen
                                            ' narrows that list by save ID.
                                            p.rdoProductionRun.Checked = True
                                            p.qdpFrom.Text = "10/01/2025"
                                            p.qdpTo.Text = "10/31/2025"
                                            p.qtbSaveID.Text = "RUN00001"
                                            p.tsbGetList.PerformClick()
                                            payRuns = Listed(p.qgRuns)
                                            OpenFirst(p.qgRuns, p.tsbViewWarrant)
                                            p.Close()
                                            main.OpenScreen("WARAPV")
                                            Dim a = Application.OpenForms.OfType(Of frmViewWarrantAPYPdf)().First()
                                            SelectItemByTag(a.cboDistricts, "05")
                                            a.rdoProductionRun.Checked = True
                                            a.qdpFrom.Text = "10/01/2025"
                                            a.qdpTo.Text = "10/31/2025"
                                            ' The AP screen narrows runs by run type instead.
                                            ' Index 1 picks the second entry, which yields
                                            ' RUN00003.
                                            a.qcbProductionRunType.SelectedIndex = 1
                                            a.tsbGetList.PerformClick()
                                            apRuns = Listed(a.qgRuns)
                                            OpenFirst(a.qgRuns, a.tsbViewWarrant)
                                            a.Close()
                                        End Sub)
        Assert.Single(payRuns)
        Assert.Contains("RUN00001", payRuns(0))
        Assert.Single(apRuns)
        Assert.Contains("RUN00003", apRuns(0))
        ' Each run opened its own document, so each written copy is compared with its served
        ' counterpart.
        Assert.Equal(Served("000000301"), Written("000000301"))
        Assert.Equal(Served("000000303"), Written("000000303"))
    End Sub
End Class
