' Builds one tab per payline held in _HandWarrantManager.UpdatePaylines and, when a tab is chosen,
' fills the form's text boxes, combos, dates and account grid from that payline. LoadData resets
' the controls and fetches the paylines, then SetupPayLineTabs rebuilds the tabs and EditMode
' shows payline 0. Display goes DisplayPayLine, then PopulateControls, then the ex-gross
' calculation, then PopulateAccountTable. IgnorePaylineTabChanged mutes both tab handlers whenever
' code changes the tabs, and _InitialLoad is raised during loads. _CurrentTabIndex tells the
' calculations which payline is shown, and each filler puts Dirty back to its earlier value.
Option Strict Off
Option Explicit On
Imports NorvaTor.modGlobal
Imports System.Math
Imports NorvaTor.HandWarrantManager
Imports TELTANORSystem.Databases
Imports TELTANORSystem.TELTANORNetBase

Imports TELTANORSystem.GUI.Controls

Partial Public Class FrmWarrPaylines
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Selecting fires before the tab switches, so UpdateCurrentData runs while the controls still
    ''' hold the payline being left. Any exception is swallowed and e.Cancel is never set, so the
    ''' switch always goes ahead.
    ''' </summary>
    Private Sub TabControl1_Selecting(sender As Object, e As System.Windows.Forms.TabControlCancelEventArgs) _
Handles TabControl1.Selecting
        ' Skipped while SetupPayLineTabs or EditMode change the tabs in code.
        If Not IgnorePaylineTabChanged Then
            Try
                ' https://github.com/dotnet/winforms/issues/1585
                UpdateCurrentData()
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shows the newly selected payline, then puts the caret back where the user can keep typing.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As System.EventArgs) _
    Handles TabControl1.SelectedIndexChanged

        If Not IgnorePaylineTabChanged Then

            ' Static keeps this flag per form across calls. A nested call returns at once while an
            ' earlier call is running, so two tab loads never interleave.
            Static MessageLoopBusy As Boolean = False

            If MessageLoopBusy Then
                Exit Sub
            End If

            MessageLoopBusy = True

            ' The form stays disabled while the payline loads. Exceptions are caught just below,
            ' so the flag reset and re-enable after the Try always run.
            Me.Enabled = False
            Try
                If TabControl1.SelectedTab IsNot Nothing Then
                    ' Tab positions match payline array indices, because SetupPayLineTabs adds one
                    ' tab per element in order.
                    Dim newIndex As Integer = TabControl1.SelectedIndex

                    DisplayPayLine(newIndex)
                    Dim payLine = _HandWarrantManager.UpdatePaylines(newIndex)

                    ' Passes the handler's own sender and e straight through.
                    Call ScrollUpAccountPanel(sender, e)
                End If
            Catch ex As Exception

            End Try

            MessageLoopBusy = False
            Me.Enabled = True

            ' If focus is in an account grid, editing restarts on row 0, column 1 of the new
            ' payline's table; a focused text box gets its text selected instead.
            Try
                Dim Ctrl As Control = Me.ActiveControl
                If Ctrl IsNot Nothing Then
                    ' This compares exact types, so a class derived from the editing control falls
                    ' to the TextBox branch below.
                    If Ctrl.GetType Is GetType(DataGridViewTextBoxEditingControl) Then
                        ' If the editing grid is not a TELTANORGridNET, CType throws and the outer
                        ' Catch ends the focus handling.
                        Dim grid As TELTANORGridNET = CType(CType(Ctrl, DataGridViewTextBoxEditingControl).EditingControlDataGridView, TELTANORGridNET)
                        If grid IsNot Nothing Then
                            Dim cellFirstColumn As DataGridViewCell
                            ' The grid indexer takes the column first, then the row. An empty grid
                            ' throws here, and the Catch absorbs it.
                            cellFirstColumn = grid(1, 0)
                            If cellFirstColumn.ReadOnly = False Then
                                With grid
                                    .ClearSelection()
                                    ' Clearing CurrentCell first ends any running edit, and it
                                    ' makes the next assignment a real change even if cell (1,0)
                                    ' was already current.
                                    .CurrentCell = Nothing
                                    .CurrentCell = cellFirstColumn
                                    ' BeginEdit(True) selects the whole cell text, so typing
                                    ' replaces it.
                                    .BeginEdit(True)
                                End With
                            End If
                        End If
                    ElseIf Ctrl.GetType Is GetType(TELTANORGridNET) Then
                        Dim grid As TELTANORGridNET = CType(Ctrl, TELTANORGridNET)
                        If grid IsNot Nothing Then
                            grid.Focus()
                            Dim cellFirstColumn As DataGridViewCell
                            cellFirstColumn = grid(1, 0)
                            If cellFirstColumn.ReadOnly = False Then
                                With grid
                                    .CurrentCell = Nothing
                                    .CurrentCell = cellFirstColumn
                                    .BeginEdit(True)
                                End With
                            End If
                        End If
                    Else
                        Dim txt As TextBox = TryCast(Ctrl, TextBox)
                        If txt IsNot Nothing Then
                            txt.SelectAll()
                        End If
                    End If
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

#Region " Events "
    ''' <summary>
    ''' _SavedClicked blocks a second save from the button or the menu while SaveData runs. It is
    ''' cleared in Finally, so after a failed or rejected save the user can try again. The form
    ''' closes only when SaveData returns True.
    ''' </summary>
    Private Sub tsbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSave.Click, mnuSave.Click

        If _SavedClicked Then Exit Sub

        _SavedClicked = True

        Try
            If SaveData() Then
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            _SavedClicked = False
        End Try

    End Sub

    Private Sub tsbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExit.Click, mnuExit.Click
        Me.Close()
    End Sub

    Private Sub tsbPrintScreen_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles tsbPrintScreen.Click, mnuPrint.Click

        TELTANORFormPrinter.PrintForm(Me, True, True)

    End Sub
#End Region

#Region " Form Methods "
    ''' <summary>
    ''' _CurrentTabIndex is -1 until SetupPayLineTabs sets it to 0, so nothing is displayed before
    ''' the tabs exist. EnableDisableFields runs only after _InitialLoad is lowered.
    ''' </summary>
    Private Sub LoadData()
        ClearDates()
        ClearTexts()
        ClearAccountTable()

        _InitialLoad = True
        _CurrentTabIndex = -1

        ' Each array shrinks to one element; DisplayPayLine later resizes them to the payline
        ' count.
        ReDim CurrLockedStatusArray(0)
        ReDim CurrLockOverrideStatusArray(0)

        GetCurrentPayLines()

        SetupPayLineTabs()

        _InitialLoad = False
        EnableDisableFields()
    End Sub
    ''' <summary>
    ''' Always returns an empty string. It saves the caller's _InitialLoad and restores it at the
    ''' end. Tab captions are 1-based: the second payline, with sequence 12, pay type REG and
    ''' PppActive "I", gets the caption "2 / 12 - REG -i".
    ''' </summary>
    Private Function SetupPayLineTabs() As String

        ' This sub sets up the Tabbed Payline display control.

        Dim tp As TabPage
        Dim tpCountIndex As Integer
        Dim tpIndex As Integer, tpCount As Integer

        Dim tpName As String

        Dim CurrOrigInitialLoadState As Boolean
        CurrOrigInitialLoadState = _InitialLoad
        _InitialLoad = True

        Try
            'set to visible
            TabControl1.Visible = True

            ' set counters
            tpCountIndex = 0
            ' tpCount starts at 1 and runs alongside the 0-based tpIndex, so both the caption
            ' number and tpPayLineN names begin at 1.
            tpCount = 1

            ' Suppresses both tab handlers while the pages are rebuilt, so nothing is saved or
            ' displayed for a tab being removed or added.
            IgnorePaylineTabChanged = True

            'remove the current tabs
            TabControl1.TabPages.Clear()

            ' With no payline array, no tabs are added, but the steps after the loop still run.
            If _HandWarrantManager.UpdatePaylines IsNot Nothing Then

                ' add the new tabs
                For tpIndex = 0 To UBound(_HandWarrantManager.UpdatePaylines)
                    Dim TabPageCurrentData = _HandWarrantManager.UpdatePaylines(tpIndex).PayPaymentRecord

                    tp = New TabPage

                    tp.Name = "tpPayLine" & tpCount.ToString

                    Try
                        ' A trimmed PppActive of "I" adds the " -i" suffix. If a field cannot be
                        ' read, the caption falls back to the bare counter.
                        If Trim(_HandWarrantManager. _
                        UpdatePaylines(tpIndex).PayPaymentRecord.PppActive) = "I" Then
                            tpName = tpCount.ToString & " / " _
                            & _HandWarrantManager. _
                                UpdatePaylines(tpIndex). _
                                PayPaymentRecord.PppSeqNo _
                            & " - " & _HandWarrantManager. _
                                UpdatePaylines(tpIndex). _
                                PayPaymentRecord.PppPayType & " -i"
                        Else
                            tpName = tpCount.ToString & " / " _
                            & _HandWarrantManager. _
                                UpdatePaylines(tpIndex). _
                                PayPaymentRecord.PppSeqNo _
                            & " - " & _HandWarrantManager. _
                                UpdatePaylines(tpIndex). _
                                PayPaymentRecord.PppPayType
                        End If
                    Catch ex As Exception
                        tpName = tpCount.ToString
                    End Try

                    tp.Text = tpName
                    ' The tooltip reads the same record captured at the top of the loop.
                    tp.ToolTipText = "Sequence#: " & TabPageCurrentData.PppSeqNo.ToString

                    TabControl1.TabPages.Add(tp)

                    tpCount += 1

                Next

            End If

            ' Resets the rate box to "0.00" and stores the same text in its Tag before payline 0
            ' is shown.
            txtRate.Text = String.Format("{0:##0.00}", 0)
            txtRate.Tag = txtRate.Text

            ' The tab handlers are still muted here, so clearing the selection triggers no load.
            ' EditMode then selects tab 0 itself.
            TabControl1.SelectedIndex = -1
            IgnorePaylineTabChanged = False
            _CurrentTabIndex = 0

            EditMode()

        Catch ex As Exception

        End Try

        _InitialLoad = CurrOrigInitialLoadState
        Return ""

    End Function

    ''' <summary>
    ''' Displays _CurrentTabIndex directly, then selects the matching tab with the handlers muted.
    ''' This keeps DisplayPayLine from running twice and keeps UpdateCurrentData from running for a
    ''' tab switch made in code.
    ''' </summary>
    Private Sub EditMode()
        TabControl1.Visible = True

        ' First, display the current pay line information of the 
        '   current pay line, with total.
        DisplayPayLine(_CurrentTabIndex)
        ' Finally, set the focus to the currently selected tab.
        IgnorePaylineTabChanged = True
        TabControl1.SelectedIndex = _CurrentTabIndex
        IgnorePaylineTabChanged = False
    End Sub

    ''' <summary>
    ''' A negative index, such as LoadData's -1 or an empty selection, leaves the screen as it is.
    ''' Storing the index in _CurrentTabIndex is what the ex-gross calculations later read.
    ''' _InitialLoad is lowered in Finally, even if the display throws.
    ''' </summary>
    Private Sub DisplayPayLine(ByVal index As Integer)
        If index < 0 Then Exit Sub
        Try
            _InitialLoad = True

            _CurrentTabIndex = index

            Dim NumberOfPaylines As Integer = 0

            Try
                ' Locked Status Array:  input record locked, locked by override.
                'Get the number of payline records
                '----------------------------------
                NumberOfPaylines = _HandWarrantManager. _
                    UpdatePaylines.Length()
                ' Preserve keeps existing lock flags while matching the array length to the
                ' payline count; for example, 3 paylines give indices 0 to 2. Zero paylines give
                ' empty arrays. A missing payline array throws on Length, which is caught, and the
                ' sizes stay unchanged.
                ReDim Preserve CurrLockedStatusArray(NumberOfPaylines - 1)
                ReDim Preserve CurrLockOverrideStatusArray(NumberOfPaylines - 1)
            Catch ex As Exception
            End Try

            Call PopulateControls(_CurrentTabIndex, True)
            Call ForceFormResize()

            _InitialLoad = False
        Catch ex As Exception
        Finally
            _InitialLoad = False
        End Try
    End Sub
    ''' <summary>
    ''' With clearScreen, the status text and all controls are reset before the record at index is
    ''' copied in. A negative index stops after the clearing.
    ''' </summary>
    Private Sub PopulateControls(ByVal index As Integer, ByVal clearScreen As Boolean)

        If clearScreen = True Then SetFormDisplayStatus(Me, "")

        If clearScreen Then
            ClearDates()
            ClearTexts()
            ClearAccountTable()
        End If

        If index < 0 Then Exit Sub

        Dim CurrentTabdata = _HandWarrantManager.UpdatePaylines(index).PayPaymentRecord

        With CurrentTabdata
            ' Zero-fills the position to six digits, so 42 becomes "000042".
            txtPositionCode.Text = .PppPosition.ToString.PadLeft(6, "0")
            txtRetBase.Text = FormatNumericString(.PppRetBase, "#,##0.00")
            txtRate.Text = FormatNumericString(.PppRate, "#,##0.00")
            txtUnits.Text = FormatNumericString(.PppUnits, "#,##0.00")
            cboDisposition.SelectedValue = CStr(.PppActive)

            ' Rate Type and Unit type go together in the database in a single field.
            Dim xRateUnit As String = ""
            ' PadLeft(1) only turns an empty value into one space and never shortens. Rate "H"
            ' with an empty unit type gives the key "H ".
            xRateUnit = xRateUnit + .PppRateType.PadLeft(1, " ")
            xRateUnit = xRateUnit + .PppUnitType.PadLeft(1, " ")

            cboRateType.SelectedValue = xRateUnit

            ' The combo keys are right-padded to fixed widths of 1, 4, 6 and 6, so "REG" becomes
            ' "REG ". Longer values are left as they are.
            cboSplit.SelectedValue = CStr(.PppPU.ToString.PadRight(1, " "))
            cboPayType.SelectedValue = CStr(.PppPayType.ToString.PadRight(4, " "))
            cmbPaySchedule.SelectedValue = CStr(.PppPaySchedule.ToString.PadRight(6, " "))
            cboStDed.SelectedValue = CStr(.PppStaDedProfile.PadRight(6, " "))

            txtSP.Text = .PppPayrollBeg
            txtEP.Text = .PppPayrollEnd

            'Format the numbers in the string....
            Dim BadZ As String
            ' Split always returns at least one part. "X-05-1" fills all three boxes, and a string
            ' with fewer dashes leaves the later boxes empty. Parts two and three go through
            ' StringToInteger before they are shown.
            BadZ = CStr(.PppRetCodes)
            Dim ListZ As String()
            ListZ = BadZ.Split("-"c)

            txtAC.Text = ""
            txtP.Text = ""
            txtC.Text = ""

            If ListZ.Length > 0 Then
                txtAC.Text = CStr(ListZ(0))
            End If
            If ListZ.Length > 1 Then
                txtP.Text = CStr(StringToInteger(CStr(ListZ(1))))
            End If
            If ListZ.Length > 2 Then
                txtC.Text = CStr(StringToInteger(CStr(ListZ(2))))
            End If

            'WorkScheduleCode.
            txtWSC.Text = ""
            ' Left-padding to four and taking characters 1 to 3 shows the last three of a
            ' four-character code, so "12" becomes " 12". A longer value is not padded, so "ABCDE"
            ' shows "BCD".
            If Not String.IsNullOrEmpty(Trim(.PppWorkSched)) Then
                Dim tmpWSC As String
                tmpWSC = .PppWorkSched.PadLeft(4, " ")
                txtWSC.Text = tmpWSC.Substring(1, 3)
            End If

            txtS.Text = .PppSui
            txtB.Text = .PppBen

            ' The shared helper brings PppMf to eight characters. Its second to fourth characters,
            ' trimmed, go into txtSCT.
            Dim ACC As String = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(.PppMf, 8, " ", True)
            Dim tmpStr As String

            tmpStr = ACC.Substring(1, 3)

            txtSCT.Text = Trim(tmpStr)

            SetDateValueToDTP(dtpStartPay, .PppDateBegin)
            SetDateValueToDTP(dtpEndPay, .PppDateEnd)

            txtUser.Text = .PppUserField
            txtAnnContract.Text = FormatNumericString(.PppContractPay, "#,##0.00")
            ' Zero-fills to two digits, so 5 becomes "05".
            txtContractControl.Text = CStr(.PppControlCtrl.ToString.PadLeft(2, "0"))

            ' The line's ex-gross comes first: the account rows and their rounding adjustment use it.
            CalculateExGrossAndAdjustment()

            ' With accounts present, PopulateAccountTable also builds the totals row. Without
            ' them, the check below only writes the ex-gross into a last row tagged "totals", if
            ' one remains after clearing.
            If Not IsNothing(_HandWarrantManager.UpdatePaylines(index).Accounts) Then
                PopulateAccountTable(index)
            Else
                ClearAccountTable()
            End If

            ' then, set the grid totals row gross value
            If IsNothing(_HandWarrantManager.UpdatePaylines(index).Accounts) Then
                With grdAccounts
                    If .RowCount > 0 AndAlso .Rows(.RowCount - 1).Tag IsNot Nothing AndAlso
                        CStr(.Rows(.RowCount - 1).Tag) = "totals" Then
                        .SetCellValue(6, .Rows(.RowCount - 1).Index, txtExGross.Text)
                    End If
                End With
            End If

            EnableDisableFields()

        End With
    End Sub
    ''' <summary>
    ''' In PppPU "U" mode, the work goes to the units variant, which totals the account rows.
    ''' Otherwise ex-gross is rate times units, each rounded to cents away from zero, and an
    ''' exception in the mode check falls through to this path. Rate 20.33 on OT1 becomes 30.495,
    ''' then 30.50; with 8 units that gives 244.00.
    ''' </summary>
    Private Sub CalculateExGrossAndAdjustment()

        Try
            Dim tabIndex As Integer = _CurrentTabIndex
            If tabIndex < 0 Then
                Exit Sub
            End If
            If _HandWarrantManager.UpdatePaylines Is Nothing Then
                Exit Sub
            End If
            If _HandWarrantManager.UpdatePaylines(tabIndex).PayPaymentRecord.PppPU = "U" Then
                CalculateExGrossAndAdjustmentForUnitsMode()
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        Dim exGross As Double = 0
        Dim payCode As String = Nothing
        ' Dirty is set back to this value at the end, so the recalculation alone leaves the form's
        ' dirty state unchanged.
        Dim wasDirty As Boolean = _IsDirty
        Try
            ' https://github.com/dotnet/winforms/issues/2737
            payCode = cboPayType.SelectedValue.ToString
        Catch ex As Exception
        End Try
        If payCode Is Nothing Then
            Exit Sub
        End If
        Dim LwRt As Decimal = Nothing
        Dim Unts As Double = Nothing

        ' Padding to four first keeps Substring safe for short codes, since "OT" becomes "OT ".
        ' Only the first three characters matter, so "OT1A" matches OT1.
        payCode = Trim(payCode).PadRight(4)
        payCode = payCode.Substring(0, 3)

        Select Case payCode
            Case "OT1"
                ' TryParse sets the result to zero on failure, so a blank or non-numeric rate or
                ' unit count gives an ex-gross of 0.00.
                Decimal.TryParse(txtRate.Text, LwRt)
                LwRt = Round(CType(LwRt * 1.5, Decimal), 2, MidpointRounding.AwayFromZero)
                Double.TryParse(txtUnits.Text, Unts)
                exGross = Round(CType(LwRt * Unts, Decimal), 2, MidpointRounding.AwayFromZero)
                Decimal.TryParse(txtRate.Text, LwRt)
                LwRt = Round(CType(LwRt * 1.5, Decimal), 2, MidpointRounding.AwayFromZero)
            Case "OT2"
                Decimal.TryParse(txtRate.Text, LwRt)
                ' Double time: the rate is doubled and rounded to cents before the units are
                ' applied.
                LwRt = Round(CType(LwRt * 2.0, Decimal), 2, MidpointRounding.AwayFromZero)
                Double.TryParse(txtUnits.Text, Unts)
                exGross = Round(CType(LwRt * Unts, Decimal), 2, MidpointRounding.AwayFromZero)
                Decimal.TryParse(txtRate.Text, LwRt)
                LwRt = Round(CType(LwRt * 2.0, Decimal), 2, MidpointRounding.AwayFromZero)
            Case Else
                Decimal.TryParse(txtRate.Text, LwRt)
                LwRt = Round(LwRt, 2, MidpointRounding.AwayFromZero)
                Double.TryParse(txtUnits.Text, Unts)
                exGross = Round(CType(LwRt * Unts, Decimal), 2, MidpointRounding.AwayFromZero)

        End Select

        txtExGross.Text = FormatNumericString(exGross, "#,##0.00")
        Dirty = wasDirty
    End Sub
    ''' <summary>
    ''' Sums each account's PpaUnits into txtUnits and each account's CalculateGrossAcct result into
    ''' txtExGross. An empty account array shows 0.00 units. A missing array leaves txtUnits
    ''' untouched but still sets ex-gross to 0.00.
    ''' </summary>
    Private Sub CalculateExGrossAndAdjustmentForUnitsMode()

        Try
            Dim tabIndex As Integer = _CurrentTabIndex
            If tabIndex < 0 Then
                Exit Sub
            End If

            Dim tabRecord As Payline = _HandWarrantManager.UpdatePaylines(tabIndex)
            Dim accts As PERPAY.D_PAY_ACCOUNT() = tabRecord.Accounts

            Dim payCode As String = Nothing
            Try
                ' https://github.com/dotnet/winforms/issues/2737
                payCode = cboPayType.SelectedValue.ToString
            Catch ex As Exception
            End Try

            If payCode Is Nothing Then
                Exit Sub
            End If

            Dim exGross As Double = 0
            Dim acctUnits As Double = 0
            Dim adjustment As Double = 0
            Dim lPU As String = tabRecord.PayPaymentRecord.PppPU
            Dim wasDirty As Boolean = _IsDirty
            Dim unitsSum As Double = 0
            If Not accts Is Nothing AndAlso accts.Length > 0 Then
                For Each accountRecord As PERPAY.D_PAY_ACCOUNT In accts
                    acctUnits = accountRecord.PpaUnits
                    unitsSum += acctUnits
                    exGross += CalculateGrossAcct(acctUnits, lPU, payCode)
                Next
                txtUnits.Text = FormatNumericString(unitsSum, "#,##0.00")
            ElseIf Not accts Is Nothing Then
                txtUnits.Text = FormatNumericString(acctUnits, "#,##0.00")
            End If
            txtExGross.Text = FormatNumericString(exGross, "#,##0.00")
            CalculateGrossAcct(adjustment, lPU, payCode)

            Dirty = wasDirty
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' One row per account whose PpaActive is not "D", then a totals row tagged "totals". While
    ''' _gridCellValidating is set, the grid is neither cleared nor extended, so existing rows are
    ''' overwritten in place, and the row-count check skips accounts beyond them.
    ''' </summary>
    Friend Sub PopulateAccountTable(ByVal record As Integer)
        Dim acctIndex As Integer = 0
        Dim rowIndex As Integer = 0
        Dim wasDirty As Boolean = _IsDirty
        Try
            If Not _gridCellValidating Then
                ClearAccountTable()
                SetupGridAcct(grdAccounts)
            End If

            Dim grossTotal As Decimal = 0
            Dim largestGross As Decimal = Decimal.MinValue
            Dim largestRow As Integer = 0
            Dim ftdPaidTotal As Decimal = 0
            Dim unitsTotal As Decimal = 0
            Dim acctGross As Decimal = 0
            Dim payCode As String = Nothing
            Dim hasPercent As Boolean = False

            ' The FTD box shows 0.00 until the loop finishes, then gets the real total near the
            ' end.
            txtFTDPaid.Text = String.Format("{0:###,##0.00}", ftdPaidTotal)

            Try
                ' Column layout: 0 sequence, 1 units or percent, 2 "L", 3 account class, 4 hidden,
                ' 5 flags, 6 gross, 7 FTD paid.
                grdAccounts.AutoTabInReadOnlyCell = True
                grdAccounts.Columns(2).ReadOnly = True
                grdAccounts.Columns(4).Visible = False
                grdAccounts.Columns(6).ReadOnly = True
                grdAccounts.Columns(7).ReadOnly = True
            Catch ex As Exception
            End Try

            If _HandWarrantManager.UpdatePaylines(record).Accounts IsNot Nothing Then
                For acctIndex = 0 To UBound(_HandWarrantManager.UpdatePaylines(record).Accounts)
                    With _HandWarrantManager.UpdatePaylines(record).Accounts(acctIndex)
                        If .PpaActive <> "D" Then
                            Dim acctSeqNo As String = .PpaAcctSeqNo.ToString
                            If Not _gridCellValidating Then
                                grdAccounts.AddRow()
                            End If
                            If rowIndex <= grdAccounts.Rows.Count - 1 Then
                                Try
                                    If rowIndex <= grdAccounts.Rows.Count - 1 Then
                                        grdAccounts.Rows(rowIndex).HeaderCell.Value = (rowIndex + 1).ToString
                                    End If
                                Catch ex As Exception
                                End Try

                                grdAccounts.SetCellValue(0, rowIndex, acctSeqNo)
                                If .PpaType = "U" Then
                                    grdAccounts.SetCellValue(1, rowIndex, .PpaUnits.ToString("##0.00"))
                                Else
                                    grdAccounts.SetCellValue(1, rowIndex, .PpaPercent.ToString("##0.00"))
                                End If
                                grdAccounts.SetCellValue(2, rowIndex, "L")
                                If Not String.IsNullOrEmpty(.PpaAcctclass) Then
                                    SetUpAccountClass(internalAcctControl, _CurrGLDSYSDistrict, True)
                                    internalAcctControl.ClipText = .PpaAcctclass
                                    grdAccounts.SetCellValue(3, rowIndex, internalAcctControl.FormattedText)
                                End If

                                Dim suiBenTwin As String = Nothing
                                Try
                                    ' Each of the SUI, benefit and twin flags is fixed at one
                                    ' character with '.' as fill, giving a three-character code.
                                    ' If that fails, the cell gets Nothing.
                                    Dim sui As String = CoreRoutines.GetFixedLengthString(Trim(.PpaSui), 1, "."c, False)
                                    Dim ben As String = CoreRoutines.GetFixedLengthString(Trim(.PpaBen), 1, "."c, False)
                                    Dim twin As String = CoreRoutines.GetFixedLengthString(Trim(.PpaTwin), 1, "."c, False)
                                    suiBenTwin = sui & ben & twin
                                Catch ex As Exception
                                End Try
                                grdAccounts.SetCellValue(5, rowIndex, suiBenTwin)

                                Try
                                    payCode = cboPayType.SelectedValue.ToString
                                Catch ex As Exception
                                End Try

                                If .PpaType = "U" Then
                                    ' A "U" account's gross comes from its units; any other type
                                    ' uses its percent and turns on the rounding correction below.
                                    acctGross = CDec(CalculateGrossAcct(.PpaUnits, _HandWarrantManager.UpdatePaylines(record).PayPaymentRecord.PppPU, payCode))
                                Else
                                    acctGross = CDec(CalculateGrossAcct(.PpaPercent, _HandWarrantManager.UpdatePaylines(record).PayPaymentRecord.PppPU, payCode))
                                    hasPercent = True
                                End If
                                grdAccounts.SetCellValue(6, rowIndex, acctGross.ToString("#,##0.00"))
                                grdAccounts.SetCellValue(7, rowIndex, .PpaFtdPaid.ToString("#,##0.00"))

                                grossTotal += acctGross
                                ' The strict comparison keeps the first row when grosses tie.
                                If largestGross < acctGross Then
                                    largestGross = acctGross
                                    largestRow = rowIndex
                                End If

                                ' Column 1's total adds units and percents together, matching what
                                ' the rows display.
                                ftdPaidTotal = CDec(ftdPaidTotal + .PpaFtdPaid)
                                If .PpaType = "U" Then
                                    unitsTotal = CDec(unitsTotal + .PpaUnits)
                                Else
                                    unitsTotal = CDec(unitsTotal + .PpaPercent)
                                End If

                                grdAccounts.Rows(rowIndex).Cells(6).ReadOnly = True
                                grdAccounts.Rows(rowIndex).Cells(7).ReadOnly = True
                                rowIndex += 1
                            End If
                        End If
                    End With
                Next
            End If

            ' add the totals row
            If Not _gridCellValidating Then
                ' Columns 2 and 3 of the totals row get plain text cells, whatever cell type those
                ' columns use, so "**Totals**" can be written there.
                grdAccounts.AddRow()
                With grdAccounts
                    Dim totalsRow As DataGridViewRow = .Rows(.RowCount - 1)
                    totalsRow.Tag = "totals"
                    For colIndex As Integer = 0 To .ColumnCount - 1
                        If colIndex = 2 OrElse colIndex = 3 Then
                            totalsRow.Cells(colIndex) = New DataGridViewTextBoxCell
                        End If
                        totalsRow.Cells(colIndex).ReadOnly = True
                    Next
                End With
            End If

            grdAccounts.Columns(6).ReadOnly = True
            grdAccounts.Columns(7).ReadOnly = True

            ' During cell validation no totals row was added, so this points at the grid's
            ' existing last row.
            rowIndex = grdAccounts.RowCount - 1
            grdAccounts.SetCellValue(1, rowIndex, String.Format("{0:###,##0.00}", unitsTotal))
            grdAccounts.SetCellValue(3, rowIndex, "**Totals**")

            ' put any rounding difference on the account with the largest gross
            If hasPercent Then
                Dim exGross As Decimal = 0
                Dim adjustment As Decimal = 0
                Decimal.TryParse(txtExGross.Text, exGross)
                exGross += adjustment
                Dim difference As Decimal = grossTotal - exGross
                If difference <> 0 Then
                    grossTotal = exGross
                    largestGross -= difference
                    grdAccounts.SetCellValue(6, largestRow, largestGross.ToString("#,##0.00"))
                End If
            End If

            grdAccounts.SetCellValue(6, rowIndex, String.Format("{0:###,##0.00}", grossTotal))
            grdAccounts.SetCellValue(7, rowIndex, String.Format("{0:###,##0.00}", ftdPaidTotal))
            grdAccounts.Rows(rowIndex).HeaderCell.Value = String.Empty
            grdAccounts.Rows(rowIndex).ReadOnly = True

            txtFTDPaid.Text = String.Format("{0:###,##0.00}", ftdPaidTotal)

            grdAccounts.EndEdit()
            ' The cell check on row 0, column 1 runs only after a full rebuild that left at least
            ' one account row above the totals row.
            If grdAccounts.RowCount > 1 AndAlso Not _gridCellValidating Then
                ValidateCellValueChange(Me, 0, 1, Nothing)
            End If
        Catch ex As Exception
        Finally
            ' Runs even on error, so filling the grid alone never leaves the form marked dirty.
            Dirty = wasDirty
        End Try
    End Sub

#End Region

End Class
