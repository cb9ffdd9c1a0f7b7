''' <summary>AP hand warrants (WARAPH): add, show, delete, and the form's checks.</summary>
Public Class HandWarrantTests
    ''' <summary>Fills the new-warrant form; lines are (formatted account, payment).</summary>
    Private Shared Sub Fill(ByVal f As frmWARAPH, ByVal no As String, ByVal paid As String, ByVal desc As String, ByVal vendor As String, ByVal ParamArray lines()() As String)
        ' Each value goes straight into its control; the vendor is set through VendorNumber, which
        ' also fills the vendor display's hold label read by the add test.
        f.txtWarrantNo.Text = no
        f.qdpDatePaid.Text = paid
        f.txtActionDesc.Text = desc
        f.UcVendorDisplay1.VendorNumber = vendor
        ' The grid is cleared first so Fill can be called again on the same open form, as the
        ' validation test does; each line then gets a new row at index i from tsbAddAccountRow
        ' before its account and payment cells are set.
        f.grdDetails.ClearGrid()
        For i As Integer = 0 To lines.Length - 1
            f.tsbAddAccountRow.PerformClick()
            f.grdDetails.SetCellValue("colAcctNumber", i, lines(i)(0))
            f.grdDetails.SetCellValue("colPayment", i, lines(i)(1))
        Next
    End Sub

    <Fact>
    Public Sub AddAHandWarrantThenOpenAndDeleteIt()
        Dim shownAmount As String = Nothing, shownLines As Integer, hold As String = Nothing
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            main.OpenScreen("WARAPH")
                                            WhenOpen(Of frmWARAPH)(Sub(f)
                                                                       ' Two lines of 900.00 and 75.50 make a total of
                                                                       ' 975.50; vendor 3456 is entered only to read its
                                                                       ' hold text, then replaced by 2345 before saving, so
                                                                       ' the saved warrant carries vendor 2345.
                                                                       Fill(f, "500001", "03/10/2026", "EMERGENCY BUS REPAIR", "3456", {"01.7230.5800.110", "900.00"}, {"01.0000.4300.110", "75.50"})
                                                                       hold = f.UcVendorDisplay1.lblHold.Text
                                                                       f.UcVendorDisplay1.VendorNumber = "2345"
                                                                       f.tsbSaveAndStay.PerformClick()
                                                                       f.Close()
                                                                   End Sub)
                                            ' mnuNew opens the new-warrant form into the handler
                                            ' above; the asserts after it read the rows that
                                            ' handler saved, with the amount stored as 975.5 and
                                            ' the address line of vendor 2345.
                                            main.mnuNew.PerformClick()
                                            Assert.Equal("975.5", Row("GLDSYS.WARRANT", "No", "00500001")("Amount"))
                                            Assert.Equal("77 DEPOT ROAD", Row("GLDSYS.D_WARRANT_ADDR", "No", "00500001")("VeAddr2"))
                                            Dim panel = main.CtrlHandWarrantSearch
                                            ' The search panel is expected to list the new warrant
                                            ' first, under its padded number 00500001.
                                            Assert.Equal("00500001", panel.grdSearchResults.Rows(0).Cells(0).Value)
                                            ' Registered ahead of the search below, this handler
                                            ' reads the shown total, formatted as $975.50, and the
                                            ' two detail lines, then deletes the warrant.
                                            WhenOpen(Of frmWARAPH)(Sub(f)
                                                                       shownAmount = f.txtTotalPayment.Text
                                                                       shownLines = f.grdDetails.Rows.Count
                                                                       f.tsbDeleteWarrant.PerformClick()
                                                                       f.Close()
                                                                   End Sub)
                                            panel.grdSearchResults.CurrentCell = panel.grdSearchResults.Rows(0).Cells(0)
                                            SelectItemByTag(panel.cmbDistrict, "05")
                                            panel.txtWarrantFrom.Text = "500001"
                                            ' After the delete, the same search must find no rows;
                                            ' the final asserts check that both the warrant row
                                            ' and its account lines are gone.
                                            main.mnuSearch.PerformClick()
                                            Assert.Equal(0, panel.grdSearchResults.Rows.Count)
                                        End Sub)
        Assert.Equal("BANKRUPTCY - SEE CONTROLLER", hold)
        Assert.Contains("Hand Warrant 500001 was successfully added", Messages)
        Assert.Equal("$975.50", shownAmount)
        Assert.Equal(2, shownLines)
        Assert.Null(Row("GLDSYS.WARRANT", "No", "00500001"))
        Assert.Null(Row("GLDSYS.D_APY_ACCOUNT", "No", "00500001"))
    End Sub

    <Fact>
    Public Sub EachCheckOfTheFormGivesItsMessageAndSavesNothing()
        Dim messages As New List(Of String)
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            main.OpenScreen("WARAPH")
                                            WhenOpen(Of frmWARAPH)(Sub(f)
                                                                       ' attempt refills the one open form, clicks save and
                                                                       ' records the status text, so each case adds exactly
                                                                       ' one message, in order.
                                                                       Dim attempt = Sub(no As String, paid As String, desc As String, vendor As String, lines()() As String)
                                                                                         Fill(f, no, paid, desc, vendor, lines)
                                                                                         f.tsbSaveAndStay.PerformClick()
                                                                                         messages.Add(StatusText(f))
                                                                                     End Sub
                                                                       Dim good = {"01.0000.4300.110", "10.00"}
                                                                       ' Cases in order: empty number; 00500009, already on
                                                                       ' file; paid date 08/10/2026, outside the fiscal
                                                                       ' year; empty description; empty vendor; no lines at
                                                                       ' all; one line paying 0; 10.00 plus -10.00, a zero
                                                                       ' total; and account 01.0000.5800.999, which the
                                                                       ' server reports inactive, so no valid line remains.
                                                                       attempt("", "03/10/2026", "X", "1234", {good})
                                                                       attempt("00500009", "03/10/2026", "X", "1234", {good})
                                                                       attempt("500002", "08/10/2026", "X", "1234", {good})
                                                                       attempt("500002", "03/10/2026", "", "1234", {good})
                                                                       attempt("500002", "03/10/2026", "X", "", {good})
                                                                       attempt("500002", "03/10/2026", "X", "1234", New String()() {})
                                                                       attempt("500002", "03/10/2026", "X", "1234", {New String() {"01.0000.4300.110", "0"}})
                                                                       attempt("500002", "03/10/2026", "X", "1234", {good, New String() {"01.0000.4350.110", "-10.00"}})
                                                                       attempt("500002", "03/10/2026", "X", "1234", {New String() {"01.0000.5800.999", "10.00"}})
                                                                       f.Close()
                                                                   End Sub)
                                            main.mnuNew.PerformClick()
                                        End Sub)
        Assert.Equal({"A Warrant Number must be entered", "Warrant Number 00500009 already exists", "Date Paid must be in fiscal year",
                      "Description is required", "Vendor required", "At least one valid account line is required",
                      "An amount is required in line 1", "A total greater than zero is required",
                      "At least one valid account line is required"}, messages)
        ' None of the nine attempts may have saved warrant 500002.
        Assert.Null(Row("GLDSYS.WARRANT", "No", "00500002"))
    End Sub

    <Fact>
    Public Sub AnOpenedHandWarrantCloses()
        Dim closed As Boolean
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            main.OpenScreen("WARAPH")
                                            WhenOpen(Of frmWARAPH)(Sub(f)
                                                                       ' Focus sits in the warrant number box, so leaving
                                                                       ' through the exit item raises its validation; if
                                                                       ' that keeps the form open, the fallback turns off
                                                                       ' CausesValidation and closes it, so the test still
                                                                       ' ends while closed records the failure.
                                                                       f.txtWarrantNo.Focus()
                                                                       Press(f.tsmExit)
                                                                       closed = Not f.Visible
                                                                       If f.Visible Then
                                                                           f.txtWarrantNo.CausesValidation = False
                                                                           f.Close()
                                                                       End If
                                                                   End Sub)
                                            ' The handler above runs when this search for 500009
                                            ' in district 05 opens that existing warrant.
                                            Dim panel = main.CtrlHandWarrantSearch
                                            SelectItemByTag(panel.cmbDistrict, "05")
                                            panel.txtWarrantFrom.Text = "500009"
                                            main.mnuSearch.PerformClick()
                                        End Sub)
        Assert.True(closed)
    End Sub

    <Fact>
    Public Sub TheChosenVendorAddressIsSaved()
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            main.OpenScreen("WARAPH")
                                            WhenOpen(Of frmWARAPH)(Sub(f)
                                                                       Fill(f, "500002", "03/10/2026", "WEST BRANCH ORDER", "1234", {"01.0000.4300.110", "40.00"})
                                                                       ' VendorAddress 02 selects that address of vendor
                                                                       ' 1234; the saved address row must carry number 02
                                                                       ' and that address's name, street, city and zip.
                                                                       f.UcVendorDisplay1.VendorAddress = "02"
                                                                       f.tsbSaveAndStay.PerformClick()
                                                                       f.Close()
                                                                   End Sub)
                                            main.mnuNew.PerformClick()
                                        End Sub)
        Dim address = Row("GLDSYS.D_WARRANT_ADDR", "No", "00500002")
        Assert.Equal({"02", "ACME OFFICE SUPPLY WEST", "88 WEST AVENUE", "CLOVIS", "93612"}, {address("VeAddrNo"), address("VeAddr1"), address("VeAddr2"), address("VeCity"), address("VeZip")})
    End Sub

    ''' <summary>Adds warrant 500003 with one line whose account is typed on the keyboard, then Tab.</summary>
    Private Shared Sub AddWithTypedAccount(ByVal typed As String)
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            main.OpenScreen("WARAPH")
                                            WhenOpen(Of frmWARAPH)(Sub(f)
                                                                       ' The line starts with an empty account and a
                                                                       ' payment of 60.00; the account is then typed into
                                                                       ' the cell editor as real keystrokes with xdotool,
                                                                       ' so the grid's own key handling, not SetCellValue,
                                                                       ' resolves it.
                                                                       Fill(f, "500003", "03/10/2026", "OFFICE SUPPLIES", "1234", {"", "60.00"})
                                                                       f.grdDetails.Focus()
                                                                       f.grdDetails.CurrentCell = f.grdDetails.Rows(0).Cells("colAcctNumber")
                                                                       f.grdDetails.BeginEdit(True)
                                                                       Process.Start("xdotool", "type --delay 20 " & typed).WaitForExit()
                                                                       Process.Start("xdotool", "key Tab").WaitForExit()
                                                                       ' WaitFor stops once the cell leaves edit mode or a
                                                                       ' message appears, which is how a refused entry
                                                                       ' shows up; 3 is its limit.
                                                                       WaitFor(Function() Not f.grdDetails.IsCurrentCellInEditMode OrElse Messages.Count > 0, 3)
                                                                       f.tsbSaveAndStay.PerformClick()
                                                                       ' AnswerWith is set to No after the save so any
                                                                       ' question raised by Close is declined.
                                                                       AnswerWith = DialogResult.No
                                                                       f.Close()
                                                                   End Sub)
                                            main.mnuNew.PerformClick()
                                        End Sub)
    End Sub

    <Fact>
    Public Sub AnAccountEnteredAsAPseudoCodeIsSavedAsItsAccount()
        AddWithTypedAccount("SUPPLIES")
        ' The typed code SUPPLIES must be saved as account class 0100004300110, which is the
        ' dotted account 01.0000.4300.110 with its dots removed.
        Assert.Equal("0100004300110", Row("GLDSYS.D_APY_ACCOUNT", "No", "00500003")("Acctclass"))
    End Sub

    <Fact>
    Public Sub AnUnknownPseudoCodeIsRefused()
        AddWithTypedAccount("NOSUCH")
        ' The refused code must produce its message, and the save that follows must store no
        ' account line for 500003.
        Assert.Contains("That pseudo-code could not be resolved", Messages)
        Assert.Null(Row("GLDSYS.D_APY_ACCOUNT", "No", "00500003"))
    End Sub

    <Fact>
    Public Sub AccountClassRepliesOfTheServer()
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            ' check calls the server directly through the socket
                                            ' proxy with the fixed arguments 05, 26 and HW and the
                                            ' CheckCoRecord flag; the account class is passed in
                                            ' its 13-digit form without dots.
                                            Dim check = Function(acct As String) GlobalServerCalls.GetAdditionalAcctClassValidationInfo(EntryPoint._MySocketProxy,
                                                            New GlobalServerCalls.AdditionalAcctClassValidationRequestBuffer("05", "26", "HW", acct, GlobalServerCalls.AdditionalAcctClassValidationRequestBuffer.CheckFlagEnum.CheckCoRecord))
                                            Assert.True(check("0100004300110").Success)
                                            Dim inactive = check("0100005800999")
                                            Assert.False(inactive.Success)
                                            Assert.Contains("is inactive", inactive.ErrorMessage)
                                            ' A third account class, 0199999999999, is expected to
                                            ' fail as well.
                                            Assert.False(check("0199999999999").Success)
                                        End Sub)
    End Sub
End Class
