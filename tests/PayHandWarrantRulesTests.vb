Imports TELTANORSystem.StandIn

''' <summary>The rules the PAY hand-warrant jobs rest on: the cancel form's checks, pay-line arithmetic,
''' account numbering, deduction limits and the request layouts of HandWarrantManager.</summary>
Public Class PayHandWarrantRulesTests
    <Fact>
    Public Sub CancelFormChecksEachFieldAndSavesNothing()
        PayHandWarrantTests.OnReissueForm(Sub(f)
                                              ' Eleven value sets, each in the order cancel date,
                                              ' reason, cancel FY, effective year, effective
                                              ' quarter. Each set changes one field from the valid
                                              ' values, so each save is refused for one reason and
                                              ' the messages line up one to one with the expected
                                              ' list.
                                              For Each values In {({"", "X", "26", "26", "3"}), ({"08/01/2026", "X", "26", "26", "3"}), ({"03/15/2026", "", "26", "26", "3"}),
                                                                  ({"03/15/2026", "X", "", "26", "3"}), ({"03/15/2026", "X", "24", "26", "3"}), ({"03/15/2026", "X", "27", "26", "3"}),
                                                                  ({"03/15/2026", "X", "26", "", "3"}), ({"03/15/2026", "X", "26", "23", "3"}), ({"03/15/2026", "X", "26", "27", "3"}),
                                                                  ({"03/15/2026", "X", "26", "26", ""}), ({"03/15/2026", "X", "26", "26", "5"})}
                                                  ' All five fields are refilled on every pass, so a
                                                  ' bad value from one pass never carries into the
                                                  ' next.
                                                  f.DtpCancelDate.Text = values(0)
                                                  f.TxtReason.Text = values(1)
                                                  f.TxtCancelFY.Text = values(2)
                                                  f.TxtEffectiveYear.Text = values(3)
                                                  f.TxtEffectiveQtr.Text = values(4)
                                                  ' Each refused save adds its message to Messages,
                                                  ' which the assertion below reads.
                                                  f.tsbSave.PerformClick()
                                              Next
                                              f.Close()
                                          End Sub)
        ' The year bounds put the warrant's paid year at 25. Cancel FY 24 is before it, 27 is more
        ' than 25 + 1 and 26 passes. Effective year 23 is below 25 - 1. Prompts starting "You have
        ' unsaved" come from closing the form and are filtered out.
        Assert.Equal({"Invalid Date", "Date is not in the current fiscal year", "The Reason field is required", "The Cancel FY field is required",
                      "Cancellation year cannot be before date paid year", "Cancellation year cannot be more than date paid year + 1",
                      "The Effective Year field is required", "Effective year cannot be less than date paid year - 1",
                      "Effective year cannot be more than date paid year + 1", "The Effective Qtr field is required", "The Effective Qtr must be between 1 and 4"},
                     Messages.Where(Function(m) Not m.StartsWith("You have unsaved")).ToArray)
        ' No canned-warrant row and no hand-warrant detail rows show that none of the refused
        ' saves wrote anything.
        Assert.Null(Row("GLDSYS.CANNED_WARRANT", "No", "00300003"))
        Assert.Empty(Server.Current.Table("PERPAY.HW_DETAIL").Rows)
    End Sub

    <Fact>
    Public Sub ARefusedUncancelKeepsTheCancelFormOpen()
        Dim stillOpen As Boolean
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            Dim panel = PayHandWarrantTests.Search(main, "300003")
                                            ' The stored status is changed to O after the search,
                                            ' so the panel still offers Uncancel but the save
                                            ' finds the warrant not canceled.
                                            Row("GLDSYS.WARRANT", "No", "00300003")("Status") = "O"
                                            WhenOpen(Of FrmWarrCancel)(Sub(f)
                                                                           f.tsbSave.PerformClick()
                                                                           ' Visible is read right after the refused save; the
                                                                           ' form must still be showing.
                                                                           stillOpen = f.Visible
                                                                           f.Close()
                                                                       End Sub)
                                            Press(panel.TsbUncancel)
                                        End Sub)
        Assert.True(stillOpen)
        Assert.Contains(Messages, Function(m) m.Contains("is not canceled"))
    End Sub

    <Fact>
    Public Sub PayLineGrossRoundsTheRateFirstAndSplitsPercentLines()
        Dim results As New List(Of String)
        PayHandWarrantTests.OnReissueForm(Sub(f)
                                              WhenOpen(Of FrmWarrPaylines)(Sub(p)
                                                                               ' Each triple is pay type, rate and units; the pay
                                                                               ' type codes are padded to four characters, as the
                                                                               ' combo's values are.
                                                                               For Each line In {({"NML ", "10.005", "3"}), ({"OT2 ", "12.35", "8"}), ({"NML ", "20", "80"})}
                                                                                   p.cboPayType.SelectedValue = line(0)
                                                                                   p.txtRate.Text = line(1)
                                                                                   p.txtUnits.Text = line(2)
                                                                                   ' Moving the focus from units to rate makes the form
                                                                                   ' recompute the extended gross.
                                                                                   p.txtUnits.Focus()
                                                                                   p.txtRate.Focus()
                                                                                   ' Expected values: 10.005 rounds to 10.01 before
                                                                                   ' multiplying, so 3 units give 30.03, not 30.02. OT2
                                                                                   ' at 12.35 for 8 units gives 197.60, twice 98.80. A
                                                                                   ' rate of 20 for 80 units gives 1,600.00.
                                                                                   results.Add(p.txtExGross.Text)
                                                                               Next
                                                                               ' Column 6 of the first two account rows. The last
                                                                               ' gross of 1,600.00 splits as 1,200.00 and 400.00,
                                                                               ' three quarters and one quarter.
                                                                               results.Add(p.grdAccounts.GetCellValue(6, 0) & "+" & p.grdAccounts.GetCellValue(6, 1))
                                                                               ' A percent left blank clears that line's pay and keeps its indicators.
                                                                               Dim indicators = p.grdAccounts.GetCellValue(5, 1)
                                                                               ' Blanks the percent cell in column 1 of the second
                                                                               ' row. Moving the current cell to the first row and
                                                                               ' running an edit commits the blank.
                                                                               p.grdAccounts.SetCellValue(1, 1, "")
                                                                               p.grdAccounts.CurrentCell = p.grdAccounts(1, 0)
                                                                               p.grdAccounts.BeginEdit(False)
                                                                               p.grdAccounts.EndEdit()
                                                                               ' Indicators before, indicators after, and the
                                                                               ' second row's pay, which must now be empty:
                                                                               ' "1Y.|1Y.|".
                                                                               results.Add(indicators & "|" & p.grdAccounts.GetCellValue(5, 1) & "|" & p.grdAccounts.GetCellValue(6, 1))
                                                                               AnswerWith = DialogResult.No
                                                                               p.Close()
                                                                           End Sub)
                                              f.TsbPaylines.PerformClick()
                                              f.Close()
                                          End Sub)
        Assert.Equal({"30.03", "197.60", "1,600.00", "1,200.00+400.00", "1Y.|1Y.|"}, results)
    End Sub

    <Fact>
    Public Sub PayLineChecksListTheirMessagesAndKeepTheFormOpen()
        Dim shown As New List(Of String)
        PayHandWarrantTests.OnReissueForm(Sub(f)
                                              WhenOpen(Of FrmWarrPaylines)(Sub(p)
                                                                               ' A blank pay type of four spaces and empty S and SP
                                                                               ' fields should make one save report three separate
                                                                               ' failures.
                                                                               p.cboPayType.SelectedValue = "    "
                                                                               p.txtS.Text = ""
                                                                               p.txtSP.Text = ""
                                                                               p.tsbSave.PerformClick()
                                                                               ' The messages are the texts of the controls in the
                                                                               ' flow panel. Contains is used below, so other
                                                                               ' messages may also appear.
                                                                               shown.AddRange(p.flpMessages.Controls.Cast(Of Control).Select(Function(c) c.Text))
                                                                               AnswerWith = DialogResult.No
                                                                               p.Close()
                                                                           End Sub)
                                              f.TsbPaylines.PerformClick()
                                              f.Close()
                                          End Sub)
        Assert.Contains("Tab 1: Required field (SUI) is missing.", shown)
        Assert.Contains("Tab 1: You must enter a valid pay type.", shown)
        Assert.Contains("Tab 1: SP must be specified", shown)
    End Sub

    <Fact>
    Public Sub AccountsAreNumberedFromOneAfterAddAndDelete()
        ' Built directly, without a form, so only the manager's numbering is exercised.
        Dim line As New HandWarrantManager.Payline
        ' The pay line's PppSeqNo of 1 is what a newly added account is expected to carry as its
        ' PpaSeqNo.
        line.PayPaymentRecord = New TELTANORSystem.Databases.PERPAY.D_PAY_PAYMENT("") With {.PppSeqNo = 1}
        line.Accounts = {New TELTANORSystem.Databases.PERPAY.D_PAY_ACCOUNT("") With {.PpaAcctSeqNo = 1, .PpaAcctclass = "A"},
                         New TELTANORSystem.Databases.PERPAY.D_PAY_ACCOUNT("") With {.PpaAcctSeqNo = 2, .PpaAcctclass = "B"},
                         New TELTANORSystem.Databases.PERPAY.D_PAY_ACCOUNT("") With {.PpaAcctSeqNo = 3, .PpaAcctclass = "C"}}
        ' Deleting index 1 removes account B, and the rest are renumbered from one, so C goes from
        ' 3 to 2.
        line.DeleteAnAccount(1)
        ' The added account goes last with the next number, 3, and an empty class, hence "3" with
        ' nothing in front.
        line.AddAnAccount()
        Assert.Equal({"A1", "C2", "3"}, line.Accounts.Select(Function(a) a.PpaAcctclass & a.PpaAcctSeqNo).ToArray)
        Assert.Equal(1, line.Accounts(2).PpaSeqNo)
    End Sub

    <Fact>
    Public Sub DeductionAmountsOutsideTheirLimitsAreRefused()
        PayHandWarrantTests.OnReissueForm(Sub(f)
                                              PayHandWarrantTests.OnFirstDeduction(f, Sub(d)
                                                                                          ' 100000 is above the 99,999.99 limit.
                                                                                          ' ValidateChildren runs the field's validation, so
                                                                                          ' the message comes without the focus leaving the
                                                                                          ' field.
                                                                                          d.txtEmployee.Text = "100000"
                                                                                          d.ValidateChildren()
                                                                                          d.txtEmployee.Text = "-100000"
                                                                                          d.ValidateChildren()
                                                                                          ' The editor is left holding an amount inside both
                                                                                          ' limits before it closes.
                                                                                          d.txtEmployee.Text = "125.00"
                                                                                          d.Close()
                                                                                      End Sub)
                                              f.Close()
                                          End Sub)
        Assert.Contains("The amount cannot be greater than 99,999.99.", Messages)
        Assert.Contains("The amount cannot be less than -99,999.99.", Messages)
    End Sub

    <Fact>
    Public Sub RequestLayoutsOfTheHandWarrantCalls()
        Dim canned, identical, spep As String
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            ' District, year and warrant number are strings here
                                            ' but numbers in the identical request; both layouts
                                            ' still come out zero-padded.
                                            canned = New HandWarrantManager.AddCannedWarrantParms With {.District = "5", .Year = "26", .WarrNumber = "300001", .CancelDate = #3/15/2026#,
                                                .Description = "LOST", .CancelFY = "26", .EffectiveYear = "26", .EffectiveQtr = "3"}.ToString
                                            identical = New HandWarrantManager.AddHWDetialReissueIdenticalParms With {.District = 5, .Year = 26, .WarrNumber = 300002, .SSN = 234567890,
                                                .Name = "NGUYEN, DAVID", .SeqNo = 1, .DatePerEnd = #10/31/2025#, .Description = "", .Location = 110, .PcaNetPay = 1875.1}.ToString
                                            spep = New HandWarrantManager.SPEPValidationRequest("5", "26", "MNTHLY", "1", "12").ToString
                                        End Sub)
        ' Fixed-width fields: district to 3 digits, two-digit years widened to four, warrant
        ' number to 8, cancel date as yyyyMMdd and description padded to 30. Then come cancel FY,
        ' effective year, quarter, another four-digit year, the district again and one trailing
        ' space.
        Assert.Equal("005" & "2026" & "00300001" & "20260315" & "LOST".PadRight(30) & "2026" & "2026" & "3" & "2026" & "005" & " ", canned)
        ' Sequence number pads to 2 and location to 4. Net pay becomes a sign followed by nine
        ' digits of cents, so 1875.1 gives +000187510.
        Assert.Equal("005" & "2026" & "00300002" & "234567890" & "NGUYEN, DAVID".PadRight(30) & "01" & "20251031" & Space(30) & "0110" & "+000187510", identical)
        ' The fourth argument "1" is right-aligned in two places as " 1", and the request ends in
        ' 18 spaces.
        Assert.Equal("005" & "2026" & "MNTHLY" & " 1" & "12" & Space(18), spep)
    End Sub
End Class
