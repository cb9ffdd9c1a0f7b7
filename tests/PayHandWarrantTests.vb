Imports TELTANORSystem.StandIn
''' <summary>PAY hand warrants (WARPRCS, WARPRHS, WARPYH): cancel, uncancel, reissue and reissue identical through FrmWarrCancel.</summary>
Public Class PayHandWarrantTests
    ''' <summary>Opens WARPRCS and searches warrant warrantNo of district 05, year 2026.</summary>
    Friend Shared Function Search(ByVal main As frmMain, ByVal warrantNo As String) As ucWARPRCSSearch
        main.OpenScreen("WARPRCS")
        Dim panel = CType(main.pnlRight.Controls(0), ucWARPRCSSearch)
        panel.CboWarrDist.SelectedValue = "05"
        panel.CboWarrFY.SelectedValue = "2026"
        panel.TxtWarrantFrom.Text = warrantNo
        main.mnuSearch.PerformClick()
        Return panel
    End Function

    ''' <summary>Fills the cancel form and saves; returns its status text.</summary>
    Private Shared Function Save(ByVal f As FrmWarrCancel, ByVal cancelDate As String, ByVal reason As String, ByVal fy As String, ByVal effYear As String, ByVal quarter As String) As String
        f.DtpCancelDate.Text = cancelDate
        f.TxtReason.Text = reason
        f.TxtCancelFY.Text = fy
        f.TxtEffectiveYear.Text = effYear
        f.TxtEffectiveQtr.Text = quarter
        f.tsbSave.PerformClick()
        Return StatusText(f)
    End Function

    ''' <summary>Reissues warrantNo from WARPRCS with this reason; edit runs on the cancel form before it saves.</summary>
    Private Shared Sub Reissue(ByVal warrantNo As String, ByVal reason As String, ByVal edit As Action(Of FrmWarrCancel))
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            Dim panel = Search(main, warrantNo)
                                            WhenOpen(Of FrmWarrCancel)(Sub(f)
                                                                           edit(f)
                                                                           Save(f, "03/15/2026", reason, "26", "26", "3")
                                                                           f.Close()
                                                                       End Sub)
                                            panel.TsbReissue.PerformClick()
                                        End Sub)
    End Sub

    <Fact>
    Public Sub CancelAPayWarrantFromTheHandWarrantPanel()
        Dim status As String = Nothing
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            Dim panel = Search(main, "300002")
                                            WhenOpen(Of FrmWarrCancel)(Sub(f)
                                                                           Save(f, "03/15/2026", "LOST IN MAIL", "26", "26", "3")
                                                                           f.Close()
                                                                       End Sub)
                                            panel.TsbCancel.PerformClick()
                                            status = CStr(panel.grdSearchResults.Rows(0).Cells("Status").Value)
                                        End Sub)
        Assert.Equal("C", Row("GLDSYS.WARRANT", "No", "00300002")("Status"))
        Assert.Equal("LOST IN MAIL", Row("GLDSYS.WARRANT", "No", "00300002")("Desc"))
        Assert.Contains("C", status)
    End Sub

    <Fact>
    Public Sub UncancelAPayWarrant()
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            Dim panel = Search(main, "300003")
                                            WhenOpen(Of FrmWarrCancel)(Sub(f)
                                                                           f.tsbSave.PerformClick()
                                                                           f.Close()
                                                                       End Sub)
                                            panel.TsbUncancel.PerformClick()
                                        End Sub)
        Assert.Equal("O", Row("GLDSYS.WARRANT", "No", "00300003")("Status"))
    End Sub

    <Fact>
    Public Sub ReissueSavesTheDetailAndACannedWarrant()
        Reissue("300001", "REISSUE NEW ADDRESS", Sub(f)
                                  End Sub)
        Dim canned = Row("GLDSYS.CANNED_WARRANT", "No", "00300001")
        Assert.Equal("REISSUE NEW ADDRESS", canned("Description"))
        Dim detail = Server.Current.Table("PERPAY.HW_DETAIL").Rows.Select(Function(r) r("Type")).ToList
        Assert.Equal({"WR", "PPM", "PPP", "PPA", "PPA", "PD", "PD", "PPO"}, detail)
        Assert.Equal("20260315", Row("GLDSYS.WARRANT", "No", "00300001")("DateStamp"))
    End Sub

    <Fact>
    Public Sub ReissueIdenticalRecordsTheOriginalPay()
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            Dim panel = Search(main, "300002")
                                            WhenOpen(Of FrmWarrCancel)(Sub(f)
                                                                           Save(f, "03/15/2026", "REPLACE DAMAGED", "26", "26", "3")
                                                                           f.Close()
                                                                       End Sub)
                                            panel.TsbReissueIdentical.PerformClick()
                                        End Sub)
        Dim identical = Row("PERPAY.HW_IDENTICAL", "No", "00300002")
        Assert.Equal("1875.10", identical("NetPay"))
        Assert.Equal("NGUYEN, DAVID", identical("Name"))
        Assert.NotNull(Row("GLDSYS.CANNED_WARRANT", "No", "00300002"))
    End Sub

    <Fact>
    Public Sub ReissueWithAnEditedPayLine()
        Dim shown, exGross, rows As String
        Reissue("300001", "REISSUE NEW RATE", Sub(f)
                                      WhenOpen(Of FrmWarrPaylines)(Sub(p)
                                                                       shown = p.txtExGross.Text
                                                                       rows = p.grdAccounts.GetCellValue(6, 0) & "+" & p.grdAccounts.GetCellValue(6, 1)
                                                                       p.cboPayType.SelectedValue = "OT1 "
                                                                       p.txtRate.Text = "12.35"
                                                                       p.txtUnits.Text = "8"
                                                                       p.txtUnits.Focus()
                                                                       p.txtRate.Focus()
                                                                       exGross = p.txtExGross.Text
                                                                       p.tsbSave.PerformClick()
                                                                       If p.Visible Then p.Close()
                                                                   End Sub)
                                      f.TsbPaylines.PerformClick()
                                  End Sub)
        Assert.Equal("2,315.20", shown)
        Assert.Equal("1736.40+578.80", rows)
        Assert.Equal("148.24", exGross)
        Dim ppp = Row("PERPAY.HW_DETAIL", "Type", "PPP")("Record")
        Assert.Contains("OT1", ppp)
        Assert.Contains(" 12.3500 ", ppp)
    End Sub

    <Fact>
    Public Sub ReissueWithAnEditedDeduction()
        Dim code, plan, amount As String
        Reissue("300001", "REISSUE NEW DEDUCTION", Sub(f)
                                      WhenOpen(Of FrmWarrDedEdit)(Sub(d)
                                                                      code = CStr(d.cboCode.SelectedValue)
                                                                      plan = CStr(d.cboPlan.SelectedValue)
                                                                      amount = d.txtEmployee.Text
                                                                      d.txtEmployee.Text = "130.00"
                                                                      d.tsbVerify.PerformClick()
                                                                      d.tsbCommit.PerformClick()
                                                                      d.Close()
                                                                  End Sub)
                                      WhenOpen(Of FrmWarrDedEdit)(Sub(d) d.Close())
                                      f.TsbDeductions.PerformClick()
                                  End Sub)
        Assert.Equal("0410", code)
        Assert.Equal("DELT", plan)
        Assert.Equal("125.00", amount)
        Dim pd = Row("PERPAY.HW_DETAIL", "Type", "PD")("Record")
        Assert.Contains(" 130.00 ", pd)
    End Sub

    <Fact>
    Public Sub ReissueWithAnEditedW4()
        Dim status, exemptions, additional, lists As String
        Reissue("300001", "REISSUE NEW W4", Sub(f)
                                      WhenOpen(Of FrmWarrW4)(Sub(w)
                                                                 status = CStr(GetSelectedListItemTag(w.cmbStatusFederal))
                                                                 lists = w.cmbStatusFederal.Items.Count & "/" & w.cmbTaxCCFederal.Items.Count & "/" & w.cmbStatusState.Items.Count
                                                                 exemptions = w.txtExemptions1Federal.Text
                                                                 additional = w.txtAdditionalFederal.Text
                                                                 SelectItemByTag(w.cmbStatusFederal, "S")
                                                                 w.txtExemptions1Federal.Text = "04"
                                                                 w.txtAdditionalFederal.Text = "40.00"
                                                                 w.tsbSave.PerformClick()
                                                                 If w.Visible Then w.Close()
                                                             End Sub)
                                      f.TsbW4.PerformClick()
                                  End Sub)
        Assert.Equal("M", status)
        Assert.Equal("3/2/3", lists)
        Assert.Equal("02", exemptions)
        Assert.Equal("25.00", additional)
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
                                            panel.TabControl1.SelectedTab = panel.TabEmployee
                                            panel.CboEmpDist.SelectedValue = "05"
                                            panel.CboEmpFY.SelectedValue = "2026"
                                            WhenOpen(Of frmEmpSearch)(Sub(e)
                                                                          e.txtName.Text = "GAR"
                                                                          e.btnSearch.PerformClick()
                                                                          e.btnSelect.PerformClick()
                                                                      End Sub)
                                            panel.BtnEmpSearch.PerformClick()
                                            picked = panel.TxtEmployeeID.Text
                                            main.mnuSearch.PerformClick()
                                            found.AddRange(panel.grdSearchResults.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("WarrantNumber").Value)))
                                        End Sub)
        Assert.Equal("123456789", picked)
        Assert.Equal({"00300001", "00300003"}, found)
    End Sub

    <Fact>
    Public Sub HandWarrantHistoryByEmployeeAndDatePaidAndItsOwnWindow()
        Dim found As New List(Of String)
        Dim windowShown As Boolean
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            main.OpenScreen("WARPRHS")
                                            Dim panel = CType(main.pnlRight.Controls(0), ucWARPRHSSearch)
                                            panel.CboEmpDist.SelectedValue = "05"
                                            panel.CboEmpFY.SelectedValue = "2026"
                                            panel.TxtEmployeeID.Text = "123456789"
                                            panel.DtpEmpFromDate.Text = "10/01/2025"
                                            panel.DtpEmpToDate.Text = "10/31/2025"
                                            main.mnuSearch.PerformClick()
                                            found.AddRange(panel.grdSearchResults.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Amount").Value)))
                                            main.OpenScreen("WARPYH")
                                            windowShown = EntryPoint.frmWARPYH.Visible AndAlso EntryPoint.frmWARPYH.ctrlSearch IsNot Nothing
                                            EntryPoint.frmWARPYH.Close()
                                        End Sub)
        Assert.Equal({"$2,315.40"}, found)
        Assert.True(windowShown)
        Assert.NotEqual("", __frmWARPYHLocSize)
    End Sub
End Class
