Imports TELTANORSystem.GUI.Controls

''' <summary>AP warrants (WARAPC) and AP uncancel (WARUCA), opened from the main window's tree.</summary>
Public Class ApWarrantTests
    ''' <summary>Searches the panel of a screen for one warrant of district 05; the single result opens.</summary>
    Friend Shared Sub SearchOne(ByVal main As frmMain, ByVal screen As String, ByVal warrantNo As String)
        main.OpenScreen(screen)
        ' The cast expects the screen just opened to have put its search panel first in pnlRight;
        ' any other control there throws InvalidCastException, for WARAPC as well as WARUCA.
        Dim panel = CType(main.pnlRight.Controls(0), ucWarrantUncancelSearch)
        ' The district is picked by its tag value, not its shown text; every warrant these tests
        ' search for lies under district 05.
        SelectItemByTag(panel.cmbDistrict, "05")
        panel.txtWarrantFrom.Text = warrantNo
        ' Clearing the upper bound leaves only the typed number as the search's criterion, so the
        ' search is meant to match that single warrant.
        panel.txtWarrantTo.Text = ""
        ' A single result opens the warrant's form during this click, so every caller registers
        ' its WhenOpen handler before calling SearchOne; a handler registered afterwards would
        ' miss the form.
        main.mnuSearch.PerformClick()
    End Sub

    <Fact>
    Public Sub CancelAnOutstandingWarrant()
        ' shown is read before the cancel click and status after it, so the pair proves the click
        ' moved the warrant from Outstanding to Canceled; both are asserted only after
        ' StartProgram returns.
        Dim status As String = Nothing, shown As String = Nothing
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            WhenOpen(Of frmWARAPC)(Sub(f)
                                                                       ' The dialog handler is registered inside the form
                                                                       ' handler, ahead of the tsbCancelWarrant click,
                                                                       ' because that click is what opens
                                                                       ' frmCancelWarrantInfo.
                                                                       WhenOpen(Of frmCancelWarrantInfo)(Sub(d)
                                                                                                             d.qdtCancelDate.Text = "03/15/2026"
                                                                                                             d.txtCancelDesc.Text = "LOST IN MAIL"
                                                                                                             d.btnOK.PerformClick()
                                                                                                         End Sub)
                                                                       shown = f.txtStatus.Text
                                                                       f.tsbCancelWarrant.PerformClick()
                                                                       status = f.txtStatus.Text
                                                                       f.Close()
                                                                   End Sub)
                                            ' The number is typed with six digits, 100001, but
                                            ' stored zero-padded to eight, 00100001, which is the
                                            ' key Row uses below.
                                            SearchOne(main, "WARAPC", "100001")
                                            Dim grid = main.CtrlWarrantSearch.grdSearchResults
                                            ' By now the form has closed, and the search grid is
                                            ' expected to show status C and the reason typed into
                                            ' the dialog.
                                            Assert.Equal("C", grid.Rows(0).Cells("colStatus").Value)
                                            Assert.Equal("LOST IN MAIL", grid.Rows(0).Cells("colDescription").Value)
                                        End Sub)
        Assert.Equal("Outstanding", shown)
        Assert.Equal("Canceled", status)
        Dim w = Row("GLDSYS.WARRANT", "No", "00100001")
        Assert.Equal("C", w("Status"))
        ' The cancel date, typed as 03/15/2026, is stored in yyyyMMdd form as 20260315.
        Assert.Equal("20260315", w("DateStamp"))
    End Sub

    <Fact>
    Public Sub CancelDialogChecksDateAndReasonAndSendsNothingOnCancel()
        Dim messages As New List(Of String)
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            WhenOpen(Of frmWARAPC)(Sub(f)
                                                                       WhenOpen(Of frmCancelWarrantInfo)(Sub(d)
                                                                                                             ' Each entry is tried in turn and the dialog's
                                                                                                             ' status text recorded: empty gives the missing-date
                                                                                                             ' message, 08/01/2026 falls outside FY 2026,
                                                                                                             ' 09/01/2025 passes the year check but is before
                                                                                                             ' warrant 100001's date, and 10/01/2025 passes both
                                                                                                             ' date checks, so the empty reason is reported. The
                                                                                                             ' third case shows FY 2026 takes in September 2025.
                                                                                                             For Each entry In {"", "08/01/2026", "09/01/2025", "10/01/2025"}
                                                                                                                 d.qdtCancelDate.Text = entry
                                                                                                                 d.btnOK.PerformClick()
                                                                                                                 messages.Add(StatusText(d))
                                                                                                             Next
                                                                                                             ' Leaving with btnCancel after four refused attempts
                                                                                                             ' must send nothing, which the check below for
                                                                                                             ' status O confirms.
                                                                                                             d.btnCancel.PerformClick()
                                                                                                         End Sub)
                                                                       f.tsbCancelWarrant.PerformClick()
                                                                       f.Close()
                                                                   End Sub)
                                            SearchOne(main, "WARAPC", "100001")
                                        End Sub)
        Assert.Equal({"Please enter 'Date'", "Please enter a cancelation date in FY 2026", "'Date' must not be earlier than the warrant date", "Please enter the reason"}, messages)
        Assert.Equal("O", Row("GLDSYS.WARRANT", "No", "00100001")("Status"))
    End Sub

    <Fact>
    Public Sub CancelIsOfferedOnlyForOutstandingWarrantsOnAWriteNode()
        Dim redeemed, outstanding, readOnlyNode As Boolean
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            WhenOpen(Of frmWARAPC)(Sub(f)
                                                                       redeemed = f.tsbCancelWarrant.Enabled
                                                                       f.Close()
                                                                   End Sub)
                                            ' Each WhenOpen is registered just before the search
                                            ' that opens its warrant, so the first handler reads
                                            ' warrant 100005, which is not outstanding, and the
                                            ' second reads outstanding warrant 100002.
                                            SearchOne(main, "WARAPC", "100005")
                                            WhenOpen(Of frmWARAPC)(Sub(f)
                                                                       outstanding = f.tsbCancelWarrant.Enabled
                                                                       f.Close()
                                                                   End Sub)
                                            SearchOne(main, "WARAPC", "100002")
                                        End Sub)
        ' A second run as VIEWUSER opens the same outstanding warrant 100002; only the user
        ' differs from the enabled case, and here the button must stay disabled.
        StartProgram({"USER=VIEWUSER"}, Sub(main)
                                            WhenOpen(Of frmWARAPC)(Sub(f)
                                                                       readOnlyNode = f.tsbCancelWarrant.Enabled
                                                                       f.Close()
                                                                   End Sub)
                                            SearchOne(main, "WARAPC", "100002")
                                        End Sub)
        Assert.False(redeemed)
        Assert.True(outstanding)
        Assert.False(readOnlyNode)
    End Sub

    <Fact>
    Public Sub UncancelFromTheCancelScreenAfterConfirming()
        Dim status As String = Nothing
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            WhenOpen(Of frmWARAPC)(Sub(f)
                                                                       ' AnswerWith is set before the click so the
                                                                       ' confirmation raised by uncancel is answered Yes;
                                                                       ' its text, with the padded number 00100003, lands
                                                                       ' in Messages and is checked below.
                                                                       AnswerWith = DialogResult.Yes
                                                                       f.tsbUncancelWarrant.PerformClick()
                                                                       status = f.txtStatus.Text
                                                                       f.Close()
                                                                   End Sub)
                                            SearchOne(main, "WARAPC", "100003")
                                        End Sub)
        Assert.Contains("Are you sure you want to uncancel warrant #00100003?", Messages)
        Assert.Equal("Outstanding", status)
        Assert.Equal("O", Row("GLDSYS.WARRANT", "No", "00100003")("Status"))
    End Sub

    <Fact>
    Public Sub UncancelScreenFindsOnlyCanceledWarrantsAndUncancelsOne()
        Dim found As String() = Nothing
        Dim status As String = Nothing
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            main.OpenScreen("WARUCA")
                                            Dim panel = main.CtrlWarrantUncancelSearch
                                            SelectItemByTag(panel.cmbDistrict, "05")
                                            ' With district 05 and no number range the search is
                                            ' expected to list only the canceled warrants 00100003
                                            ' and 00100006; with two results no form opens, which
                                            ' is why the WhenOpen handler is registered only after
                                            ' this search.
                                            main.mnuSearch.PerformClick()
                                            found = panel.grdSearchResults.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToArray
                                            WhenOpen(Of frmWARUCA)(Sub(f)
                                                                       AnswerWith = DialogResult.Yes
                                                                       f.tsbUncancelWarrant.PerformClick()
                                                                       status = f.txtStatus.Text
                                                                       f.Close()
                                                                   End Sub)
                                            ' Setting the from-number to 100006 is expected to
                                            ' give a single result, which opens frmWARUCA into the
                                            ' handler above, where it is uncanceled.
                                            panel.txtWarrantFrom.Text = "100006"
                                            main.mnuSearch.PerformClick()
                                        End Sub)
        Assert.Equal({"00100003", "00100006"}, found)
        Assert.Equal("O", Row("GLDSYS.WARRANT", "No", "00100006")("Status"))
        Assert.Equal("Outstanding", status)
    End Sub

    <Fact>
    Public Sub UncancelSearchChecksTheNumberRangeAndKeepsItsCriteria()
        Dim statuses As New List(Of String)
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            main.OpenScreen("WARUCA")
                                            Dim panel = main.CtrlWarrantUncancelSearch
                                            ' A from-number of 200 above a to-number of 100 is
                                            ' refused with the range message; the status bar text
                                            ' is recorded after each of the three searches.
                                            panel.txtWarrantFrom.Text = "200" : panel.txtWarrantTo.Text = "100"
                                            main.mnuSearch.PerformClick()
                                            statuses.Add(main.tslStatus.Text)
                                            ' With the from-number empty and only the to-number
                                            ' filled, the search is refused for the missing
                                            ' from-number.
                                            panel.txtWarrantFrom.Text = "" : panel.txtWarrantTo.Text = "100"
                                            main.mnuSearch.PerformClick()
                                            statuses.Add(main.tslStatus.Text)
                                            SelectItemByTag(panel.cmbDistrict, "12")
                                            panel.txtWarrantFrom.Text = "200001" : panel.txtWarrantTo.Text = "200002"
                                            ' The third search, district 12 from 200001 to 200002,
                                            ' finds one warrant, so its form opens and this
                                            ' handler closes it at once.
                                            WhenOpen(Of frmWARUCA)(Sub(f) f.Close())
                                            main.mnuSearch.PerformClick()
                                            statuses.Add(main.tslStatus.Text)
                                        End Sub)
        Assert.Equal({"'Warrant from' value should be less/equal to 'Warrant to'", "Please enter the 'Warrant from' value", "1 warrant record found"}, statuses)
        ' After ClearPreset, GetPresets must bring back district 12 and the padded from-number
        ' 00200001, so the last search's criteria have to be saved as settings, not only held in
        ' the preset object.
        WarrantPresets.DefaultWarrantPresets.WARUCA.ClearPreset()
        WarrantPresets.DefaultWarrantPresets.GetPresets()
        Assert.Equal("12", WarrantPresets.DefaultWarrantPresets.WARUCA.di)
        Assert.Equal("00200001", WarrantPresets.DefaultWarrantPresets.WARUCA.WarrantFrom)
    End Sub
End Class
