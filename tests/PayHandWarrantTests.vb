Imports TELTANORSystem.StandIn
''' <summary>PAY hand warrants (WARPRCS, WARPRHS, WARPYH): cancel, uncancel, reissue and reissue identical through FrmWarrCancel,
''' each action pressed only when the panel offers it.</summary>
Public Class PayHandWarrantTests
    ''' <summary>Opens WARPRCS and searches warrant warrantNo of district 05, year 2026.</summary>
    Friend Shared Function Search(ByVal main As frmMain, ByVal warrantNo As String, Optional ByVal district As String = "05") As ucWARPRCSSearch
        ' OpenScreen puts the search panel first in pnlRight, which the cast below relies on.
        main.OpenScreen("WARPRCS")
        Dim panel = CType(main.pnlRight.Controls(0), ucWARPRCSSearch)
        ' District and fiscal year are set before the warrant number. The search itself runs from
        ' the main form's Search menu item, not from a panel button.
        panel.CboWarrDist.SelectedValue = district
        panel.CboWarrFY.SelectedValue = "2026"
        panel.TxtWarrantFrom.Text = warrantNo
        main.mnuSearch.PerformClick()
        Return panel
    End Function

    ''' <summary>Which of Cancel, Uncancel, Reissue and Reissue Identical the toolbar, then the context menu, offer.</summary>
    Private Shared Function Actions(ByVal p As ucWARPRCSSearch) As String
        ' Each half is Offered over Cancel, Uncancel, Reissue and Reissue Identical in that order.
        ' The asserts read it as one Y or N per action, toolbar before the slash and context menu
        ' after, for example "YNNN/YNNN" for an open warrant.
        Return Offered(p.TsbCancel, p.TsbUncancel, p.TsbReissue, p.TsbReissueIdentical) & "/" & Offered(p.CmnuCancel, p.CmnuUncancel, p.CmnuReissue, p.CmnuReissueIdentical)
    End Function

    Private Shared Function Actions(ByVal p As ucWARPRHSSearch) As String
        ' Same shape for the history panel, so results from both panels are compared against the
        ' same strings.
        Return Offered(p.TsbCancel, p.TsbUncancel, p.TsbReissue, p.TsbReissueIdentical) & "/" & Offered(p.CmnuCancel, p.CmnuUncancel, p.CmnuReissue, p.CmnuReissueIdentical)
    End Function

    ''' <summary>Presses an employee search button and picks the first employee the name search finds.</summary>
    Friend Shared Sub PickEmployee(ByVal button As Button, ByVal name As String)
        ' Registered before the click because the employee search opens during it. Select takes
        ' whichever row the name search puts first.
        WhenOpen(Of frmEmpSearch)(Sub(e)
                                      e.txtName.Text = name
                                      e.btnSearch.PerformClick()
                                      e.btnSelect.PerformClick()
                                  End Sub)
        button.PerformClick()
    End Sub

    ''' <summary>Fills the cancel form and saves; returns its status text.</summary>
    Private Shared Function Save(ByVal f As FrmWarrCancel, ByVal cancelDate As String, ByVal reason As String, ByVal fy As String, ByVal effYear As String, ByVal quarter As String) As String
        ' The fields are filled and then saved; a refused save leaves its message in the status
        ' text this returns.
        f.DtpCancelDate.Text = cancelDate
        f.TxtReason.Text = reason
        f.TxtCancelFY.Text = fy
        f.TxtEffectiveYear.Text = effYear
        f.TxtEffectiveQtr.Text = quarter
        f.tsbSave.PerformClick()
        Return StatusText(f)
    End Function

    ''' <summary>Cancels the selected warrant through the cancel form (the Cancel button must be offered); given the
    ''' Reissue button, it reissues it the same way.</summary>
    Private Shared Function CancelWith(ByVal cancelButton As ToolStripItem, ByVal reason As String) As Boolean
        WhenOpen(Of FrmWarrCancel)(Sub(f)
                                       ' The date, fiscal year, effective year and quarter are the
                                       ' same for every caller; only the reason differs.
                                       Save(f, "03/15/2026", reason, "26", "26", "3")
                                       f.Close()
                                   End Sub)
        ' The handler is registered before the press, since the cancel form opens during it.
        ' Press's Boolean is returned for callers to assert.
        Return Press(cancelButton)
    End Function

    ''' <summary>Starts the program, presses Reissue on the seeded cancel-pending 300003 in WARPRCS and runs action on
    ''' the cancel form; returns whether Reissue was offered.</summary>
    Friend Shared Function OnReissueForm(ByVal action As Action(Of FrmWarrCancel)) As Boolean
        Dim pressed As Boolean
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            Dim panel = Search(main, "300003")
                                            ' action is registered before Reissue is pressed,
                                            ' because the cancel form opens while the button is
                                            ' being pressed.
                                            WhenOpen(Of FrmWarrCancel)(action)
                                            pressed = Press(panel.TsbReissue)
                                        End Sub)
        Return pressed
    End Function

    ''' <summary>Opens the deduction editor from the cancel form: edit runs on the first deduction shown, the second one shown is closed.</summary>
    Friend Shared Sub OnFirstDeduction(ByVal f As FrmWarrCancel, ByVal edit As Action(Of FrmWarrDedEdit))
        ' Two handlers are queued for the same form type: the first runs edit, and the second
        ' closes the next editor that opens.
        WhenOpen(Of FrmWarrDedEdit)(edit)
        WhenOpen(Of FrmWarrDedEdit)(Sub(d) d.Close())
        ' Both handlers must be in place before this click, which opens the editors.
        f.TsbDeductions.PerformClick()
    End Sub

    ''' <summary>Reissues 300003 with this reason; edit runs on the cancel form before it saves.</summary>
    Private Shared Function Reissue(ByVal reason As String, ByVal edit As Action(Of FrmWarrCancel)) As Boolean
        Return OnReissueForm(Sub(f)
                                 ' edit runs first, so any child form it opens and saves is
                                 ' finished before the cancel form's own save.
                                 edit(f)
                                 Save(f, "03/15/2026", reason, "26", "26", "3")
                                 f.Close()
                             End Sub)
    End Function

    <Fact>
    Public Sub CancelThenUncancelFromTheHandWarrantPanel()
        Dim states As New List(Of String)
        Dim canceled, uncanceled As Boolean
        Dim status As String = Nothing
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            ' 300001 starts open, so only Cancel is offered:
                                            ' "YNNN/YNNN".
                                            Dim panel = Search(main, "300001")
                                            states.Add(Actions(panel))
                                            canceled = CancelWith(panel.TsbCancel, "LOST IN MAIL")
                                            states.Add(Actions(panel))
                                            ' Read after the cancel from the grid's first row; it
                                            ' is expected to be "C".
                                            status = CStr(panel.grdSearchResults.Rows(0).Cells("Status").Value)
                                            ' Uncancel opens the same cancel form; saving it with
                                            ' no field changed is enough.
                                            WhenOpen(Of FrmWarrCancel)(Sub(f)
                                                                           f.tsbSave.PerformClick()
                                                                           f.Close()
                                                                       End Sub)
                                            ' Pressed from the context menu, so that route is
                                            ' covered as well as the toolbar.
                                            uncanceled = Press(panel.CmnuUncancel)
                                            states.Add(Actions(panel))
                                        End Sub)
        Assert.True(canceled And uncanceled)
        Assert.Equal({"YNNN/YNNN", "NYYY/NYYY", "YNNN/YNNN"}, states)
        Assert.Equal("C", status)
        ' After the uncancel, the stored status is back to O and the description the cancel wrote
        ' is cleared.
        Assert.Equal("O", Row("GLDSYS.WARRANT", "No", "00300001")("Status"))
        Assert.Equal("", Row("GLDSYS.WARRANT", "No", "00300001")("Desc"))
    End Sub

    <Fact>
    Public Sub HandWarrantHistoryCancelThenReissueSavesTheDetail()
        Dim found As New List(Of String)
        Dim states As New List(Of String)
        Dim canceled, reissued As Boolean
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            main.OpenScreen("WARPRHS")
                                            Dim panel = CType(main.pnlRight.Controls(0), ucWARPRHSSearch)
                                            panel.CboEmpDist.SelectedValue = "05"
                                            panel.CboEmpFY.SelectedValue = "2026"
                                            panel.TxtEmployeeID.Text = "123456789"
                                            ' The date range narrows the employee's warrants to
                                            ' one, whose amount is asserted below.
                                            panel.DtpEmpFromDate.Text = "09/01/2025"
                                            panel.DtpEmpToDate.Text = "09/30/2025"
                                            main.mnuSearch.PerformClick()
                                            found.AddRange(panel.grdSearchResults.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Amount").Value)))
                                            states.Add(Actions(panel))
                                            canceled = CancelWith(panel.TsbCancel, "REISSUE NEW ADDRESS")
                                            ' Searches again, so the grid and the action states
                                            ' reflect the cancel.
                                            main.mnuSearch.PerformClick()
                                            states.Add(Actions(panel))
                                            WhenOpen(Of FrmWarrCancel)(Sub(f)
                                                                           Save(f, "03/15/2026", "REISSUE NEW ADDRESS", "26", "26", "3")
                                                                           f.Close()
                                                                       End Sub)
                                            ' Reissue from the history panel opens the cancel form
                                            ' again, which is saved with the same values.
                                            reissued = Press(panel.TsbReissue)
                                        End Sub)
        Assert.Equal({"$2,315.40"}, found)
        Assert.Equal({"YNNN/YNNN", "NYYY/NYYY"}, states)
        Assert.True(canceled And reissued)
        Assert.Equal("REISSUE NEW ADDRESS", Row("GLDSYS.CANNED_WARRANT", "No", "00300001")("Description"))
        ' One detail row is written per record, in order. In the other tests the PPM row holds W4
        ' data, PPP a pay line and PD a deduction; this warrant yields two account and two
        ' deduction rows.
        Dim detail = Server.Current.Table("PERPAY.HW_DETAIL").Rows.Select(Function(r) r("Type")).ToList
        Assert.Equal({"WR", "PPM", "PPP", "PPA", "PPA", "PD", "PD", "PPO"}, detail)
        ' The warrant's DateStamp becomes the cancel date in yyyyMMdd form.
        Assert.Equal("20260315", Row("GLDSYS.WARRANT", "No", "00300001")("DateStamp"))
    End Sub

    <Fact>
    Public Sub ReissueOfAWarrantWithoutDeductionsOrSecondLineAccountsSavesItsDetail()
        Dim reissued As Boolean
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            ' Searches district 12 instead of the default 05.
                                            Dim panel = Search(main, "400001", "12")
                                            ' The first call cancels. The second passes Reissue,
                                            ' so the same helper reissues with the same values,
                                            ' and only its result is asserted.
                                            CancelWith(panel.TsbCancel, "REPLACE DAMAGED")
                                            reissued = CancelWith(panel.TsbReissue, "REPLACE DAMAGED")
                                        End Sub)
        Assert.True(reissued)
        ' With no deductions there are no PD rows, and the second pay line brings no account rows.
        Assert.Equal({"WR", "PPM", "PPP", "PPA", "PPP"}, Server.Current.Table("PERPAY.HW_DETAIL").Rows.Select(Function(r) r("Type")))
    End Sub

    <Fact>
    Public Sub HandWarrantPanelsSearchOnlyInImmediateMode()
        Dim found As New List(Of Integer)
        ' ImmediateFlag is shared static state. Finally puts it back to Y, so tests run after this
        ' one still see Immediate mode.
        UserSecurityManager.USERSEC_PAYCTL.ImmediateFlag = "N"
        Try
            StartProgram({"USER=WARRUSER"}, Sub(main)
                                                ' Each panel refuses its search, leaving zero rows
                                                ' and one message each: two messages in all.
                                                found.Add(Search(main, "300001").grdSearchResults.RowCount)
                                                main.OpenScreen("WARPRHS")
                                                Dim panel = CType(main.pnlRight.Controls(0), ucWARPRHSSearch)
                                                panel.CboEmpDist.SelectedValue = "05"
                                                panel.CboEmpFY.SelectedValue = "2026"
                                                panel.TxtEmployeeID.Text = "123456789"
                                                main.mnuSearch.PerformClick()
                                                found.Add(panel.grdSearchResults.RowCount)
                                            End Sub)
        Finally
            UserSecurityManager.USERSEC_PAYCTL.ImmediateFlag = "Y"
        End Try
        Assert.Equal({0, 0}, found)
        Assert.Equal(2, Messages.Where(Function(m) m.StartsWith("You cannot use this screen unless you are in Immediate mode")).Count)
    End Sub

    <Fact>
    Public Sub HandWarrantWindowFindsAnEmployeeCancelsAndReissuesIdentical()
        Dim picked As String = Nothing
        Dim canceled, reissued As Boolean
        Dim states As New List(Of String)
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            main.OpenScreen("WARPYH")
                                            Dim window = EntryPoint.frmWARPYH
                                            Dim panel = window.ctrlSearch
                                            ' OnKeyDown is protected, so it is invoked on the
                                            ' window through reflection to deliver an F5 press. It
                                            ' is used to rerun the search after the pick and again
                                            ' after the cancel.
                                            Dim pressF5 = Sub() GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(window, {New KeyEventArgs(Keys.F5)})
                                            panel.CboEmpDist.SelectedValue = "12"
                                            panel.CboEmpFY.SelectedValue = "2026"
                                            ' The name search must find the employee whose ID is
                                            ' asserted below.
                                            PickEmployee(panel.btnEmpSearch, "JOHN")
                                            picked = panel.TxtEmployeeID.Text
                                            pressF5()
                                            ' This time the cancel goes through the context menu.
                                            canceled = CancelWith(panel.CmnuCancel, "REPLACE DAMAGED")
                                            pressF5()
                                            states.Add(Actions(panel))
                                            WhenOpen(Of FrmWarrCancel)(Sub(f)
                                                                           Save(f, "03/15/2026", "REPLACE DAMAGED", "26", "26", "3")
                                                                           f.Close()
                                                                       End Sub)
                                            ' Reissue Identical writes an HW_IDENTICAL row, whose
                                            ' net pay and name are asserted below.
                                            reissued = Press(panel.TsbReissueIdentical)
                                            ' Once the window is closed, __frmWARPYHLocSize is
                                            ' expected to hold a value.
                                            window.Close()
                                        End Sub)
        Assert.Equal("456789012", picked)
        Assert.True(canceled And reissued)
        Assert.Equal({"NYYY/NYYY"}, states)
        Dim identical = Row("PERPAY.HW_IDENTICAL", "No", "00400001")
        Assert.Equal("2050.00", identical("NetPay"))
        Assert.Equal("JOHNSON, LISA", identical("Name"))
        Assert.NotNull(Row("GLDSYS.CANNED_WARRANT", "No", "00400001"))
        Assert.NotEqual("", __frmWARPYHLocSize)
    End Sub

    <Fact>
    Public Sub ReissueWithAnEditedPayLine()
        Dim shown, exGross, rows As String
        Assert.True(Reissue("REISSUE NEW RATE", Sub(f)
                                      WhenOpen(Of FrmWarrPaylines)(Sub(p)
                                                                       ' Values shown on opening: gross 2,315.20, split as
                                                                       ' 1736.40 and 578.80, three quarters and one
                                                                       ' quarter.
                                                                       shown = p.txtExGross.Text
                                                                       rows = p.grdAccounts.GetCellValue(6, 0) & "+" & p.grdAccounts.GetCellValue(6, 1)
                                                                       p.cboPayType.SelectedValue = "OT1 "
                                                                       p.txtRate.Text = "12.35"
                                                                       p.txtUnits.Text = "8"
                                                                       ' Leaving units for rate recomputes the gross. For
                                                                       ' OT1, 12.35 at rate and a half is 18.525, rounded
                                                                       ' to 18.53 first, so 8 units give 148.24 rather than
                                                                       ' 148.20.
                                                                       p.txtUnits.Focus()
                                                                       p.txtRate.Focus()
                                                                       exGross = p.txtExGross.Text
                                                                       p.tsbSave.PerformClick()
                                                                       ' The save may already have closed the form, so
                                                                       ' Close is called only if it is still showing.
                                                                       If p.Visible Then p.Close()
                                                                   End Sub)
                                      f.TsbPaylines.PerformClick()
                                  End Sub))
        Assert.Equal("2,315.20", shown)
        Assert.Equal("1736.40+578.80", rows)
        Assert.Equal("148.24", exGross)
        ' The saved pay-line record holds the new pay type, and the rate written to four decimals
        ' between spaces.
        Dim ppp = Row("PERPAY.HW_DETAIL", "Type", "PPP")("Record")
        Assert.Contains("OT1", ppp)
        Assert.Contains(" 12.3500 ", ppp)
    End Sub

    <Fact>
    Public Sub ReissueWithAnEditedDeduction()
        Dim code, plan, amount As String
        Assert.True(Reissue("REISSUE NEW DEDUCTION", Sub(f)
                                      OnFirstDeduction(f, Sub(d)
                                                              ' Resorting the lists keeps the deduction shown.
                                                              d.tsbSortByName.PerformClick()
                                                              d.tsbSortByCode.PerformClick()
                                                              ' Read after both resorts; the first deduction shows
                                                              ' code 0410, plan DELT and 125.00.
                                                              code = CStr(d.cboCode.SelectedValue)
                                                              plan = CStr(d.cboPlan.SelectedValue)
                                                              amount = d.txtEmployee.Text
                                                              d.txtEmployee.Text = "130.00"
                                                              ' Verify and then Commit, before closing; the
                                                              ' committed amount appears in the saved PD record.
                                                              d.tsbVerify.PerformClick()
                                                              d.tsbCommit.PerformClick()
                                                              d.Close()
                                                          End Sub)
                                  End Sub))
        Assert.Equal("0410", code)
        Assert.Equal("DELT", plan)
        Assert.Equal("125.00", amount)
        Dim pd = Row("PERPAY.HW_DETAIL", "Type", "PD")("Record")
        Assert.Contains(" 130.00 ", pd)
    End Sub

    <Fact>
    Public Sub ReissueWithAnEditedW4()
        Dim status, exemptions, additional, lists As String
        Assert.True(Reissue("REISSUE NEW W4", Sub(f)
                                      WhenOpen(Of FrmWarrW4)(Sub(w)
                                                                 ' The federal status is read by item tag, not
                                                                 ' display text; the W4 opens as M, with exemptions
                                                                 ' 02 and additional 25.00.
                                                                 status = CStr(GetSelectedListItemTag(w.cmbStatusFederal))
                                                                 ' Item counts of the federal status, federal tax and
                                                                 ' state status combos, expected as 3/2/3.
                                                                 lists = w.cmbStatusFederal.Items.Count & "/" & w.cmbTaxCCFederal.Items.Count & "/" & w.cmbStatusState.Items.Count
                                                                 exemptions = w.txtExemptions1Federal.Text
                                                                 additional = w.txtAdditionalFederal.Text
                                                                 ' Changes status to S, exemptions to 04 and
                                                                 ' additional to 40.00 before saving.
                                                                 SelectItemByTag(w.cmbStatusFederal, "S")
                                                                 w.txtExemptions1Federal.Text = "04"
                                                                 w.txtAdditionalFederal.Text = "40.00"
                                                                 w.tsbSave.PerformClick()
                                                                 If w.Visible Then w.Close()
                                                             End Sub)
                                      f.TsbW4.PerformClick()
                                  End Sub))
        Assert.Equal("M", status)
        Assert.Equal("3/2/3", lists)
        Assert.Equal("02", exemptions)
        Assert.Equal("25.00", additional)
        ' The saved PPM record starts with the new federal values and holds the new additional
        ' amount between spaces.
        Dim ppm = Row("PERPAY.HW_DETAIL", "Type", "PPM")("Record")
        Assert.StartsWith("SM 4 2", ppm)
        Assert.Contains(" 40.00 ", ppm)
    End Sub

    <Fact>
    Public Sub FindAnEmployeesWarrantsThroughTheEmployeePicker()
        Dim picked As String = Nothing
        Dim found As New List(Of String)
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            main.OpenScreen("WARPRCS")
                                            Dim panel = CType(main.pnlRight.Controls(0), ucWARPRCSSearch)
                                            ' Switches to the employee tab, whose district, year
                                            ' and employee ID drive this search.
                                            panel.TabControl1.SelectedTab = panel.TabEmployee
                                            panel.CboEmpDist.SelectedValue = "05"
                                            panel.CboEmpFY.SelectedValue = "2026"
                                            PickEmployee(panel.BtnEmpSearch, "GAR")
                                            picked = panel.TxtEmployeeID.Text
                                            main.mnuSearch.PerformClick()
                                            ' The picked employee is expected to have two
                                            ' warrants, listed by WarrantNumber.
                                            found.AddRange(panel.grdSearchResults.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("WarrantNumber").Value)))
                                        End Sub)
        Assert.Equal("123456789", picked)
        Assert.Equal({"00300001", "00300003"}, found)
    End Sub
End Class
