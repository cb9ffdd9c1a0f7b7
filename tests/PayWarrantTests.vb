''' <summary>PAY warrants (WARPYC) and PAY uncancel (WARUCP), opened from the main window's tree.</summary>
Public Class PayWarrantTests
    ''' <summary>Searches the panel of a screen for one warrant of district 05, year 2026; the single result opens.</summary>
    Friend Shared Sub SearchOne(ByVal main As frmMain, ByVal screen As String, ByVal warrantNo As String)
        ' The panel is read as the first control of the right-hand pane, so it must be the one the
        ' screen just placed there. Every test that calls this registers its WhenOpen handler
        ' first, because the single search result opens its form.
        main.OpenScreen(screen)
        Dim panel = CType(main.pnlRight.Controls(0), ucPAYWarrantUncancelSearch)
        SelectItemByTag(panel.cmbDistrict, "05")
        SelectItemByTag(panel.cmbFY, "2026")
        panel.txtWarrantFrom.Text = warrantNo
        ' Clearing the upper bound limits the search to the one warrant number in the From box.
        panel.txtWarrantTo.Text = ""
        main.mnuSearch.PerformClick()
    End Sub

    ''' <summary>Fills the PAY cancel dialog and presses OK; returns its status message.</summary>
    Private Shared Function Fill(ByVal d As frmCancelPAYWarrantInfo, ByVal cancelDate As String, ByVal reason As String, ByVal fy As String, ByVal effYear As String, ByVal quarter As String) As String
        ' Fill is called repeatedly on one dialog in
        ' CancelDialogChecksEachFieldAndSendsNothingOnCancel. It reads each refusal back as the
        ' status text, so a failed check leaves the dialog open for the next try.
        d.qdtCancelDate.Text = cancelDate
        d.qtbCancelReason.Text = reason
        d.qtbFY.Text = fy
        d.qtbEffYr.Text = effYear
        d.qtbEffQtr.Text = quarter
        d.btnOK.PerformClick()
        Return StatusText(d)
    End Function

    <Fact>
    Public Sub OpenAPayWarrantAndCancelIt()
        ' These locals are filled inside the form handler and checked only after StartProgram
        ' returns, once the form has closed.
        Dim name, address, status As String
        Dim lines As Integer
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            WhenOpen(Of frmWARPYC)(Sub(f)
                                                                       name = f.txtName.Text
                                                                       address = f.txtAddress.Text
                                                                       lines = f.grdDetails.Rows.Count
                                                                       ' This handler must be registered before the cancel
                                                                       ' button is pressed, because pressing it opens the
                                                                       ' dialog. FY, effective year and quarter are left
                                                                       ' blank on purpose.
                                                                       WhenOpen(Of frmCancelPAYWarrantInfo)(Sub(d) Fill(d, "03/15/2026", "EMPLOYEE TERMINATED", "", "", ""))
                                                                       Press(f.tsbCancelWarrant)
                                                                       status = f.txtStatus.Text
                                                                       f.Close()
                                                                   End Sub)
                                            SearchOne(main, "WARPYC", "300001")
                                            ' By the time the search call returns, the form has
                                            ' closed, and the first row of the PAY search grid
                                            ' already shows the warrant as C.
                                            Assert.Equal("C", main.CtrlPAYWarrantSearch.grdSearchResults.Rows(0).Cells("colStatus").Value)
                                        End Sub)
        Assert.Equal("GARCIA, MARIA", Trim(name))
        Assert.Contains("415 OAK AVENUE", address)
        Assert.Equal(2, lines)
        Assert.Equal("Canceled", status)
        ' FY, effective year and quarter were all sent blank, yet the message reports FY 2026,
        ' effective 2025 quarter 1. The cancel path therefore fills these in itself. The warrant
        ' number is padded to eight digits: 300001 becomes 00300001.
        Assert.Contains(Messages, Function(m) m.StartsWith("PAY warrant 00300001 canceled for FY 2026, effective 2025 quarter 1"))
        ' Stored warrant records are keyed by the eight-digit padded number, not by the six digits
        ' typed into the search panel.
        Dim w = Row("GLDSYS.WARRANT", "No", "00300001")
        Assert.Equal("C", w("Status"))
        Assert.Equal("EMPLOYEE TERMINATED", w("Desc"))
    End Sub

    <Fact>
    Public Sub CancelDialogChecksEachFieldAndSendsNothingOnCancel()
        ' Each Fill call changes one input from a passing set, so each call trips one check.
        ' Together they give the order in which the dialog validates its fields.
        Dim messages As New List(Of String)
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            WhenOpen(Of frmWARPYC)(Sub(f)
                                                                       WhenOpen(Of frmCancelPAYWarrantInfo)(Sub(d)
                                                                                                                messages.Add(Fill(d, "", "X", "", "", ""))
                                                                                                                ' A cancel date of 08/01/2026 is refused as outside
                                                                                                                ' the current fiscal year, while 03/15/2026 passes
                                                                                                                ' in every other call.
                                                                                                                messages.Add(Fill(d, "08/01/2026", "X", "", "", ""))
                                                                                                                messages.Add(Fill(d, "03/15/2026", "", "", "", ""))
                                                                                                                ' With the date and reason valid, FY 24 is refused
                                                                                                                ' against the date-paid year, but FY 26 passes in
                                                                                                                ' the next two calls.
                                                                                                                messages.Add(Fill(d, "03/15/2026", "X", "24", "", ""))
                                                                                                                ' An effective year of 22 is refused as lower than
                                                                                                                ' the date-paid year minus one.
                                                                                                                messages.Add(Fill(d, "03/15/2026", "X", "26", "22", ""))
                                                                                                                ' Quarter 5 is refused; blank is accepted in every
                                                                                                                ' earlier call.
                                                                                                                messages.Add(Fill(d, "03/15/2026", "X", "26", "", "5"))
                                                                                                                ' Leaving through Cancel after six refusals must
                                                                                                                ' send nothing, which the final status check
                                                                                                                ' confirms.
                                                                                                                d.btnCancel.PerformClick()
                                                                                                            End Sub)
                                                                       f.tsbCancelWarrant.PerformClick()
                                                                       f.Close()
                                                                   End Sub)
                                            SearchOne(main, "WARPYC", "300002")
                                        End Sub)
        Assert.Equal({"Please enter the Cancel Date", "cancel date must be in the current fiscal year", "Please enter the Reason",
                      "Cancelation year cannot be before date paid year", "Effective year cannot be less than date paid year - 1",
                      "Effective quarter must be from 1 to 4 or left blank"}, messages)
        ' Warrant 300002 is still O, so neither the refused OKs nor the Cancel changed the stored
        ' record.
        Assert.Equal("O", Row("GLDSYS.WARRANT", "No", "00300002")("Status"))
    End Sub

    <Fact>
    Public Sub CancelInWARPYCThenUncancelInWARUCP()
        Dim canceled, uncanceled As Boolean
        Dim status As String = Nothing
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            WhenOpen(Of frmWARPYC)(Sub(f)
                                                                       WhenOpen(Of frmCancelPAYWarrantInfo)(Sub(d) Fill(d, "03/15/2026", "LOST IN MAIL", "", "", ""))
                                                                       ' Press returns whether the action went through. The
                                                                       ' result is kept so that both the cancel and the
                                                                       ' uncancel are checked together at the end.
                                                                       canceled = Press(f.tsbCancelWarrant)
                                                                       f.Close()
                                                                   End Sub)
                                            ' The WARPYC search opens the warrant's form, which
                                            ' triggers the cancel above before the WARUCP handler
                                            ' is needed.
                                            SearchOne(main, "WARPYC", "300002")
                                            WhenOpen(Of frmWARUCP)(Sub(f)
                                                                       uncanceled = Press(f.tsmUncancelWarrant)
                                                                       status = StatusText(f)
                                                                       f.Close()
                                                                   End Sub)
                                            ' The same warrant is now C, so the uncancel search
                                            ' finds it and opens frmWARUCP for the handler
                                            ' registered just before.
                                            SearchOne(main, "WARUCP", "300002")
                                        End Sub)
        Assert.True(canceled And uncanceled)
        Assert.StartsWith("PAY warrant 00300002 uncanceled", status)
        ' Cancel followed by uncancel returns the stored status to O.
        Assert.Equal("O", Row("GLDSYS.WARRANT", "No", "00300002")("Status"))
    End Sub

    <Fact>
    Public Sub TheReadOnlyUserIsNotOfferedUncancel()
        Dim offer, reason As String
        ' The rights are read once a run, so the read-only user's PAYCTL immediate flag (N) is set here.
        UserSecurityManager.USERSEC_PAYCTL.ImmediateFlag = "N"
        ' The flag is restored in Finally, so a failed assertion inside the run still leaves the
        ' shared security object as the other tests expect.
        Try
            StartProgram({"USER=VIEWUSER"}, Sub(main)
                                                WhenOpen(Of frmWARUCP)(Sub(f)
                                                                           ' Both the menu item and the toolbar button are
                                                                           ' checked. The expected "NN" means neither is
                                                                           ' offered to this user.
                                                                           offer = Offered(f.tsmUncancelWarrant, f.tsbUncancelWarrant)
                                                                           reason = f.tsbUncancelWarrant.ToolTipText
                                                                           f.Close()
                                                                       End Sub)
                                                SearchOne(main, "WARUCP", "300003")
                                            End Sub)
        Finally
            UserSecurityManager.USERSEC_PAYCTL.ImmediateFlag = "Y"
        End Try
        Assert.Equal("NN", offer)
        Assert.Contains("Uncancel not allowed (PAYCTL usersec).", reason)
        ' Warrant 300003 is still C afterwards, so the read-only user could not uncancel it.
        Assert.Equal("C", Row("GLDSYS.WARRANT", "No", "00300003")("Status"))
    End Sub

    <Fact>
    Public Sub FindAnEmployeesPayWarrantsThroughTheEmployeeButton()
        Dim found As New List(Of String)
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            main.OpenScreen("WARPYC")
                                            Dim panel = CType(main.pnlRight.Controls(0), ucPAYWarrantUncancelSearch)
                                            SelectItemByTag(panel.cmbDistrict, "05")
                                            SelectItemByTag(panel.cmbFY, "2026")
                                            ' With the warrant number left blank, the search is
                                            ' limited only by the employee picked next.
                                            panel.txtWarrantFrom.Text = ""
                                            PayHandWarrantTests.PickEmployee(panel.btnEmpSearch, "GAR")
                                            ' The first entry recorded is the employee ID the
                                            ' picker wrote into the panel, followed by the warrant
                                            ' numbers found.
                                            found.Add(panel.txtEmployeeID.Text)
                                            main.mnuSearch.PerformClick()
                                            ' The numbers are read in grid order, so the expected
                                            ' list also fixes the order of the two results.
                                            found.AddRange(panel.grdSearchResults.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("colWarrantNumber").Value)))
                                        End Sub)
        Assert.Equal({"123456789", "00300001", "00300003"}, found)
    End Sub

    <Fact>
    Public Sub UncancelSearchChecksTheChosenDistrictYearAndRanges()
        Dim statuses As New List(Of String)
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            main.OpenScreen("WARUCP")
                                            Dim panel = main.CtrlPAYWarrantUncancelSearch
                                            ' Each search records the main status bar text, so the
                                            ' final list holds one entry per search, in order.
                                            Dim search = Sub()
                                                             main.mnuSearch.PerformClick()
                                                             statuses.Add(main.tslStatus.Text)
                                                         End Sub
                                            ' A blank district tag means all districts. With no
                                            ' warrant number, this first search is refused.
                                            SelectItemByTag(panel.cmbDistrict, "  ")
                                            SelectItemByTag(panel.cmbFY, "2026")
                                            panel.txtWarrantFrom.Text = ""
                                            search()
                                            panel.txtWarrantFrom.Text = "300001"
                                            ' A warrant number is now given, but an employee ID
                                            ' without a chosen district is refused.
                                            panel.txtEmployeeID.Text = "123456789"
                                            search()
                                            SelectItemByTag(panel.cmbDistrict, "05")
                                            panel.txtEmployeeID.Text = ""
                                            ' With district 05 set, a start date after the end
                                            ' date is refused before any search runs.
                                            panel.qdtStartDate.Text = "03/01/2026" : panel.qdtEndDate.Text = "02/01/2026"
                                            search()
                                            panel.txtWarrantFrom.Text = ""
                                            ' Clearing the warrant number and the end date leaves
                                            ' an open-ended date search from 10/31/2025. It finds
                                            ' one record and opens its form.
                                            panel.qdtStartDate.Text = "10/31/2025" : panel.qdtEndDate.ClearDate()
                                            ' The single result opens frmWARUCP, so a handler that
                                            ' just closes it must be in place before this last
                                            ' search.
                                            WhenOpen(Of frmWARUCP)(Sub(f) f.Close())
                                            search()
                                        End Sub)
        Assert.Equal({"A search in all districts or all years must be limited by warrant number (individual or range)",
                      "To search by Employee ID or SSN, a District must be selected",
                      "'Date from' value should be less/equal to 'Date to'",
                      "1 warrant record found"}, statuses)
    End Sub

    <Fact>
    Public Sub CancelRefusedByTheServerShowsItsReason()
        Dim status As String = Nothing
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            WhenOpen(Of frmWARPYC)(Sub(f)
                                                                       ' The stored record is changed to C only after the
                                                                       ' form has loaded it as outstanding, so the server
                                                                       ' refuses the cancel that follows.
                                                                       Row("GLDSYS.WARRANT", "No", "00300002")("Status") = "C"
                                                                       WhenOpen(Of frmCancelPAYWarrantInfo)(Sub(d) Fill(d, "03/15/2026", "DUPLICATE", "", "", ""))
                                                                       Press(f.tsbCancelWarrant)
                                                                       status = f.txtStatus.Text
                                                                       f.Close()
                                                                   End Sub)
                                            SearchOne(main, "WARPYC", "300002")
                                        End Sub)
        ' The refusal text comes from the server and is shown as a message. The form keeps its
        ' earlier Outstanding status.
        Assert.Contains("Warrant 00300002 is already canceled", Messages)
        Assert.Equal("Outstanding", status)
    End Sub
End Class
