''' <summary>Stop payment (WRSTOP) and reconciliation (REC010, RECUPD), opened from the main window's tree.</summary>
Public Class StopAndReconTests
    ''' <summary>
    ''' Returns the first open form of type T, so it must be called after the screen has been
    ''' opened; LINQ's First throws if no such form is open.
    ''' </summary>
    Private Shared Function Opened(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().First()
    End Function

    <Fact>
    Public Sub ListLookUpAndStopAnOutstandingWarrant()
        ' Values are captured inside the Shown callback and asserted only after StartProgram
        ' returns, once the main window has been closed.
        Dim listed As String() = Nothing, ready As String = Nothing, stopped As String = Nothing, rowStatus As Object = Nothing
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            main.OpenScreen("WRSTOP")
                                            Dim f = Opened(Of frmWRSTOPS)()
                                            f.qdpFrom.Text = "10/01/2025" : f.qdpTo.Text = "10/31/2025"
                                            f.tsbGetWarrantsByDateRange.PerformClick()
                                            ' Reads the warrant number from every row the
                                            ' date-range search put into the grid; the expected
                                            ' list shows numbers coming back padded to eight
                                            ' digits.
                                            listed = f.qgDetails.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("colWarrant").Value)).ToArray
                                            ' Typed as "100002"; the expected status text shows
                                            ' the screen looks it up and reports it as "00100002".
                                            f.qtbWarrant.Text = "100002"
                                            f.tsbGetWarrant.PerformClick()
                                            ready = StatusText(f)
                                            f.qdtStopDate.Text = "03/20/2026"
                                            f.tsbSaveAndStay.PerformClick()
                                            stopped = StatusText(f)
                                            ' Row 0 is read after the save; the test expects the
                                            ' grid to show "STOPPED" there while the table's
                                            ' Status holds "S".
                                            rowStatus = f.qgDetails.Rows(0).Cells("colStatus").Value
                                            f.Close()
                                        End Sub)
        Assert.Equal({"00100002", "00300002"}, listed)
        Assert.Equal("OK to Stop", ready)
        Assert.Equal("Warrant 00100002 has been Stopped.", stopped)
        Assert.Equal("STOPPED", rowStatus)
        Assert.Equal("S", Row("GLDSYS.WARRANT", "No", "00100002")("Status"))
    End Sub

    <Fact>
    Public Sub StopChecksNumberStatusDatesAndStopsNothing()
        ' Status messages are collected in the order the checks run, and the assertion compares
        ' the whole sequence.
        Dim messages As New List(Of String)
        Dim offered As Boolean
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            main.OpenScreen("WRSTOP")
                                            Dim f = Opened(Of frmWRSTOPS)()
                                            ' Each lookup types a warrant number, presses Get
                                            ' Warrant and records the resulting status text.
                                            Dim look = Sub(no As String)
                                                           f.qtbWarrant.Text = no
                                                           f.tsbGetWarrant.PerformClick()
                                                           messages.Add(StatusText(f))
                                                       End Sub
                                            ' An empty number is refused before any lookup, giving
                                            ' "Please enter a Warrant Number".
                                            look("")
                                            look("100003")
                                            ' Read right after the failed lookup of 100003; the
                                            ' test expects Save to be disabled then.
                                            offered = f.tsbSaveAndStay.Enabled
                                            ' 100001 is outstanding, so this lookup reports "OK to
                                            ' Stop" and the save that follows reaches the
                                            ' stop-date check.
                                            look("100001")
                                            f.qdtStopDate.Text = "08/01/2026"
                                            ' The stop date is refused as outside the current
                                            ' fiscal year, and the later assertion shows warrant
                                            ' 00100001 still has Status "O".
                                            f.tsbSaveAndStay.PerformClick()
                                            messages.Add(StatusText(f))
                                            ' Both dates blank must give "Date range is required
                                            ' for this search".
                                            f.qdpFrom.Text = "" : f.qdpTo.Text = ""
                                            f.tsbGetWarrantsByDateRange.PerformClick()
                                            messages.Add(StatusText(f))
                                            ' From later than To must give "Date To cannot be
                                            ' earlier than Date From".
                                            f.qdpFrom.Text = "11/01/2025" : f.qdpTo.Text = "10/01/2025"
                                            f.tsbGetWarrantsByDateRange.PerformClick()
                                            messages.Add(StatusText(f))
                                            f.Close()
                                        End Sub)
        Assert.Equal({"Please enter a Warrant Number", "Warrant 00100003 not found or is not Outstanding", "OK to Stop",
                      "Stop Date must be in the current fiscal year", "Date range is required for this search",
                      "Date To cannot be earlier than Date From"}, messages)
        Assert.False(offered)
        Assert.Equal("O", Row("GLDSYS.WARRANT", "No", "00100001")("Status"))
    End Sub

    <Fact>
    Public Sub AccountMasterListsAddsAndSavesTheWholeList()
        Dim listed As Integer
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            main.OpenScreen("REC010")
                                            Dim f = Opened(Of frmREC010)()
                                            listed = f.qgDetails.Rows.Count
                                            ' Entered as "301"; the assertion finds it stored as
                                            ' "000301", padded to six digits.
                                            f.qtbAcctNo.Text = "301"
                                            f.qtbName.Text = "LAKESIDE PAYROLL CLEARING"
                                            ' Index 1 of the type combo is stored as account type
                                            ' "PY".
                                            f.TeltanorComboBox1.SelectedIndex = 1
                                            f.tsbAddAccount.PerformClick()
                                            f.tsbSaveAndStay.PerformClick()
                                            f.Close()
                                        End Sub)
        Assert.Equal(3, listed)
        Dim added = Row("GLDSYS.M_ACCOUNT", "Ra_AcctNo", "000301")
        Assert.NotNull(added)
        Assert.Equal("PY", added("Ra_AcctType"))
        ' Three starting accounts plus the one added gives four rows, showing the save wrote the
        ' whole list without duplicating rows.
        Assert.Equal(4, TELTANORSystem.StandIn.Server.Current.Table("GLDSYS.M_ACCOUNT").Rows.Count)
    End Sub

    <Fact>
    Public Sub AnAccountWhoseNameIsClearedIsDroppedOnSave()
        Dim status As String = Nothing, rows As Integer
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            main.OpenScreen("REC010")
                                            Dim f = Opened(Of frmREC010)()
                                            ' Clearing the second row's name makes the save drop
                                            ' that account rather than store it.
                                            f.qgDetails.Rows(1).Cells("colName").Value = ""
                                            f.tsbSaveAndStay.PerformClick()
                                            status = StatusText(f)
                                            rows = f.qgDetails.Rows.Count
                                            f.Close()
                                        End Sub)
        ' The save must not be refused as a duplicate account, which would leave the table
        ' unchanged.
        Assert.DoesNotContain("already exists", status)
        Assert.Equal(2, rows)
        ' Account numbers are sorted so the comparison does not depend on the table's row order;
        ' 000101 and 000205 remain.
        Assert.Equal({"000101", "000205"}, TELTANORSystem.StandIn.Server.Current.Table("GLDSYS.M_ACCOUNT").Rows.Select(Function(r) r("Ra_AcctNo")).OrderBy(Function(n) n).ToArray)
    End Sub

    <Fact>
    Public Sub ReconRecordAddThenDuplicateAddIsRefused()
        Dim firstStatus As String = Nothing, secondStatus As String = Nothing
        Dim changeOffered As New List(Of Boolean)
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            main.OpenScreen("RECUPD")
                                            Dim f = Opened(Of frmRECUPD)()
                                            ' Each call starts a new record with Add, fills the
                                            ' same control date, warrant and account, saves and
                                            ' returns the status, so the second call repeats the
                                            ' first record's key.
                                            Dim add = Function() As String
                                                          f.tsbAdd.PerformClick()
                                                          f.qdpBankControlDate.Text = "11/30/2025"
                                                          f.qtbWarrantNo.Text = "100001"
                                                          ' "1250.75" is stored as "+00000125075": a sign,
                                                          ' then the amount in cents (125075) padded to eleven
                                                          ' digits.
                                                          f.qmbAmount.ClipText = "1250.75"
                                                          f.qdpDatePaid.Text = "09/15/2025"
                                                          f.qcbAccts.SelectedValue = "000101"
                                                          f.tsbSaveAndStay.PerformClick()
                                                          Return StatusText(f)
                                                      End Function
                                            firstStatus = add()
                                            secondStatus = add()
                                            ' Inspect mode with a search by control date
                                            ' 10/31/2025 and warrant 100002 finds that record, so
                                            ' Change becomes enabled.
                                            f.tsbInspect.PerformClick()
                                            f.qdpBankControlDate.Text = "10/31/2025"
                                            f.qtbWarrantNo.Text = "100002"
                                            f.tsbSearch.PerformClick()
                                            changeOffered.Add(f.tsbChange.Enabled)
                                            ' Set through Value rather than Text; moving the
                                            ' control date off the found record's date must
                                            ' disable Change.
                                            f.qdpBankControlDate.Value = New Date(2025, 11, 30)
                                            changeOffered.Add(f.tsbChange.Enabled)
                                            f.Close()
                                        End Sub)
        Dim rec = Row("GLDSYS.RD_RECORD", "Rd_WrNo", "00100001")
        ' firstStatus is passed as the failure message so a refused first add shows its reason.
        Assert.True(rec IsNot Nothing, firstStatus)
        Assert.Equal("+00000125075", rec("Rd_Amount"))
        Assert.Equal("A record for this control date and warrant already exists", secondStatus)
        ' Exactly one row for warrant 00100001 shows the refused second add wrote nothing.
        Assert.Equal(1, TELTANORSystem.StandIn.Server.Current.Table("GLDSYS.RD_RECORD").Rows.Where(Function(r) r("Rd_WrNo") = "00100001").Count)
        ' A record found by its control date and warrant is changed only under that key.
        Assert.Equal({True, False}, changeOffered)
    End Sub
End Class
