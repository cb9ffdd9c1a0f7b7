' Handles the accounts grid of the warrant paylines form: it validates edits to the account cell
' (column 3) and the percent-or-units cell (column 1), recomputes the per-row pay (column 6) and
' the totals in the last grid row, and copies the form's controls back into the payline selected
' by _CurrentTabIndex in _HandWarrantManager. The flag _gridCellValidating is shared state that
' stops validation and the text-changed handler from re-running while grid values are being
' rewritten. _InitialLoad and _ClearingAcctTable likewise make the write-back and dirty marking do
' nothing while the form is being filled or cleared. UpdateCurrentData always writes the payment
' record before the account records. The file also sets up the grid's account mask from the
' current district layout, and has small helpers for date pickers and for forcing a layout pass.
Option Strict Off
Option Explicit On

Imports TELTANORSystem
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls
Imports NorvaTor.GlobalServerCalls
Imports System.Windows.Forms
Imports TELTANORSystem.Databases.PERPAY


Partial Public Class FrmWarrPaylines
    Inherits System.Windows.Forms.Form


#Region "--- Private Subs for Internal Processing Only --------------------------------------------------"

#Region "--- Private Subs on Form for Internal Processing Only ------------------------------------------"

#End Region

#Region "--- Private Subs on tlpAccounts for Internal Processing Only ------------------------------------"
    ''' <summary>
    ''' Validates a cell after an edit and pushes the result into the stored payline.
    ''' _gridCellValidating works as a reentrancy guard, because EndEdit, SetCellValue and
    ''' tlpAccounts_TextChanged can each raise validation again. Each normal exit resets the flag so
    ''' the next edit is processed. Column 3 holds the account, column 1 the percent or units,
    ''' column 6 the computed pay, and the last grid row is the totals row.
    ''' </summary>
    Private Sub ValidateCellValueChange(ByVal sender As Object, ByVal rowIdx As Int32, ByVal colIdx As Int32, ByVal e As Windows.Forms.DataGridViewCellValidatingEventArgs)
        Try
            ' A nested validation raised by this method's own grid updates returns here without
            ' doing anything.
            If _gridCellValidating Then Exit Sub

            ' A negative row or column index (for example a header cell) has nothing to validate.
            If rowIdx < 0 Then
                _gridCellValidating = False
                Exit Sub
            ElseIf colIdx < 0 Then
                _gridCellValidating = False
                Exit Sub
            End If

            ' The flag is set before any grid value is changed, so that the changes made below
            ' cannot start a second validation pass.
            _gridCellValidating = True

            Dim intRowCount As Int32 = grdAccounts.RowCount
            Dim sVal As String = String.Empty

            Dim cell As DataGridViewCell = grdAccounts(colIdx, rowIdx)

            ' if this is the last row clicked, then exit out - don't allow editing of this row
            If rowIdx = intRowCount - 1 Then
                _gridCellValidating = False
                Exit Sub
            End If


            If colIdx = 3 Then
                'Account
                If grdAccounts.ReadOnly = True Then
                    _gridCellValidating = False
                    Exit Sub
                End If
                ' EndEdit commits the editor text so that GetCellValue reads the newly typed value
                ' and not the previous one.
                grdAccounts.EndEdit()

                Dim CurVal As String = grdAccounts.GetCellValue(colIdx, rowIdx)
                Dim NewVal As String = Nothing

                Try
                    ' The accountClass property of the acct control can change if different account length for teacher remaining time.
                    internalAcctControl.ClipText = _HandWarrantManager.UpdatePaylines(_CurrentTabIndex).Accounts(rowIdx).PpaAcctclass
                    NewVal = internalAcctControl.FormattedText

                    ' If the account is the same as the current account for this row, then don't need to process this again, just set the value and exit out
                    If CurVal = NewVal Then
                        _gridCellValidating = False
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try

                Dim Acct As String = ""

                If Not cell.FormattedValue Is Nothing Then
                    sVal = cell.FormattedValue.ToString
                End If

                ' if is null or empty, then there is nothing to validate, so just leave this sub
                If String.IsNullOrEmpty(Trim(sVal)) Then
                    _gridCellValidating = False
                    Exit Sub
                End If


                With grdAccounts

                    ' IMPORTANT - this resolves the account uniquely if it is a pseduo code or resides in a remaining time code range for a teacher.
                    ' No extra code needed here other than extra step of getting uniquely resolved code
                    If sVal.Length > 0 Then
                        With CType(grdAccounts.EditingControl, TELTANORAccountClassEditingControl)

                            ' When the editor is not in pseudo mode, an empty editor text that
                            ' differs from the trimmed blank mask sends the code to UseAcct to
                            ' clear the account. In every other case the typed account is kept,
                            ' and only the dirty state is refreshed before leaving.
                            If CType(grdAccounts.EditingControl, TELTANORAccountClass).PseudoMode = False Then
                                ' this takes out ? or whatever. If it is '', then we must begin to process to resolve it
                                If .Text = "" Then
                                    Dim strTest As String

                                    ' this just makes a masked acct with default character ? in the format of the account
                                    strTest = CType(grdAccounts.EditingControl, TELTANORAccountClass).FormatAcct("")

                                    If .Text <> Trim(strTest) Then
                                        Acct = ""
                                        GoTo UseAcct
                                    End If
                                End If
                                _gridCellValidating = False

                                Try
                                    If grdAccounts.ReadOnly = True Then
                                        Exit Sub
                                    End If

                                    tlpAccounts_TextChanged(sender, System.EventArgs.Empty)
                                Catch ex As Exception
                                End Try
                                Exit Sub
                            Else
                                ' Pseudo mode: the error flag is cleared first, so that it reports
                                ' only the result of this resolution attempt.
                                _ErrorOnPseduoCode = False

                                ' take out any spaces before we check for acct existence
                                Dim AcctClass As String = Trim(.Text)

                                If String.IsNullOrEmpty(AcctClass) Then
                                    Acct = ""
                                Else
                                    ' we have a unique pseudo code, so unique it
                                    Acct = GetResolvedAcctClassFromPseudoCode(EntryPoint._MySocketProxy, _HandWarrantManager.District.PadLeft(3, "0"c), _HandWarrantManager.Year, AcctClass)

                                    ' throw error if code cannot be resolved to a unique code
                                    If String.IsNullOrEmpty(Acct) Then
                                        MsgBox("That pseudo-code could not be resolved", vbCritical, "Pseudo code resolution failed")

                                        Try
                                            Try
                                                _ErrorOnPseduoCode = True
                                                ' Cancelling the validating event keeps the user in
                                                ' the cell. _ErrorOnPseduoCode records the failed
                                                ' resolution, and the editor gets focus back.
                                                e.Cancel = True
                                            Catch ex As Exception
                                            End Try
                                            .Focus()
                                        Catch ex As Exception
                                        End Try

                                        _gridCellValidating = False
                                        Exit Sub
                                    Else
                                        ' we have a uniquely resolved name, so no further editing is required here
                                    End If
                                End If
                            End If
                        End With

' The editor is switched out of its current account mode and given the resolved account (or an
' empty string), then committed to the cell.
UseAcct:
                        With CType(grdAccounts.EditingControl, TELTANORAccountClass)
                            .ToggleAccountMode()
                            CType(grdAccounts.EditingControl, ComboBox).Text = Acct
                        End With

                        grdAccounts.EndEdit()

                        _gridCellValidating = False

                        Try
                            If grdAccounts.ReadOnly = True Then
                                Exit Sub
                            End If

                            ' Marks the form dirty unless the grid is read-only. The flag was
                            ' cleared just before so that the handler does not return early.
                            tlpAccounts_TextChanged(sender, System.EventArgs.Empty)
                        Catch ex As Exception
                        End Try
                    End If
                End With
            ElseIf colIdx = 1 Then
                'Percentage or Units
                With grdAccounts

                    Dim dblValue As Double = 0

                    .EndEdit()

                    Dim sPercent As String = grdAccounts.GetCellValue(colIdx, rowIdx)

                    ' A value that fails to parse stays 0, so "abc" is shown as "0.00", and "12.5"
                    ' is rewritten as "12.50".
                    Double.TryParse(sPercent, dblValue)

                    sPercent = dblValue.ToString("##0.00")

                    grdAccounts.SetCellValue(colIdx, rowIdx, sPercent)
                    grdAccounts.EndEdit()


                    'This is a Setup for Units
                    If Trim(cboSplit.SelectedValue.ToString()) = "U" Then

                        Dim acct As Integer = 0
                        Dim Units As Decimal = 0

                        'need to take a value here for once all the values are done for loading the Units textbox
                        For acct = 0 To intRowCount - 2
                            Try
                                Dim strValue As String = grdAccounts.GetCellValue(1, acct)

                                If String.IsNullOrEmpty(Trim(strValue)) Then
                                    Continue For
                                Else
                                    Dim dValue As Decimal = 0
                                    Decimal.TryParse(strValue, dValue)
                                    Units = Units + dValue
                                End If
                            Catch ex As Exception
                            End Try
                        Next

                        grdAccounts.EndEdit()

                        Dim currTotal As String = grdAccounts.GetCellValue(1, intRowCount - 1)
                        Dim tmp = Units.ToString("##0.00")
                        Dim isSame = currTotal <> tmp

                        txtUnits.Text = Units.ToString("##0.00")

                        Dim old = _gridCellValidating
                        If isSame Then
                            _gridCellValidating = False
                            ' if the totals are not the same, this triggers the cell validating loop again.
                            ' which then would in turn force UpdateCurrentData to execute twice.
                            ' So only force an update if the values on screen dont match. So add this flag to prevent double calls to to the UpdateCurrentData() sub
                            _gridCellValidating = old
                        End If

                        ' The write-back runs only when validation came from the grid itself, not
                        ' when another control forwarded the call.
                        If sender Is grdAccounts Then UpdateCurrentData()

                        old = _gridCellValidating
                        _gridCellValidating = old

                    Else
                        'Percentage
                        Dim i As Int32 = 0

                        'Account
                        Dim Acct As Decimal = 0
                        Dim Rate As Decimal = 0
                        Dim Pay As Decimal = 0

                        'Percentage
                        Decimal.TryParse(txtExGross.Text, Rate)

                        Dim Total As Decimal = 0
                        Dim TotalPay As Decimal = 0

                        'Individual Record Values
                        Dim _Pay As Decimal = 0
                        Dim _Rate As Decimal = 0

                        Dim sTotal As String
                        Dim isSame As Boolean

                        'need to take a value here for once all the values are done for loading the Units textbox
                        For i = 0 To intRowCount - 2
                            Try
                                Dim strValue As String = grdAccounts.GetCellValue(1, i)

                                If String.IsNullOrEmpty(Trim(strValue)) Then
                                    grdAccounts.SetCellValue(6, i, String.Empty)
                                    Continue For
                                Else
                                    Decimal.TryParse(strValue, Acct)
                                    _Pay = (Rate * Acct) / 100
                                    _Rate = (Pay * Acct) / 100

                                    _Pay += _Rate

                                    Total += Acct
                                    TotalPay = TotalPay + _Pay
                                    grdAccounts.SetCellValue(6, i, _Pay.ToString("##0.00"))
                                End If
                            Catch ex As Exception
                            End Try
                        Next

                        grdAccounts.EndEdit()

                        ' The totals row receives the summed percents and pays. For example, rows
                        ' of 60 and 40 with a gross of 1000 give totals of "100.00" and "1000.00".
                        sTotal = grdAccounts.GetCellValue(1, intRowCount - 1)
                        Dim tmp = Total.ToString("##0.00")
                        isSame = sTotal <> tmp

                        grdAccounts.SetCellValue(1, intRowCount - 1, Total.ToString("##0.00"))
                        grdAccounts.SetCellValue(6, intRowCount - 1, TotalPay.ToString("##0.00"))

                        Dim old = _gridCellValidating
                        If isSame Then
                            _gridCellValidating = False
                            _gridCellValidating = old
                        End If

                        If sender Is grdAccounts Then UpdateCurrentData()

                        old = _gridCellValidating
                        _gridCellValidating = old
                    End If
                End With
            End If
            ' Copies the header controls and the grid rows into the selected payline.
            If sender Is grdAccounts Then UpdateCurrentData()

            _gridCellValidating = False
        Catch ex As Exception
            ' Any exception still clears the guard, so that later edits keep being validated.
            _gridCellValidating = False
        End Try
    End Sub

    ''' <summary>
    ''' Skipped during the initial load, so that filling the controls does not write half-loaded
    ''' values back. The payment record is written first and the account rows second.
    ''' </summary>
    Private Sub UpdateCurrentData()
        If _InitialLoad Then Exit Sub
        UpdatePaymentAndPositionFromControls()
        UpdatePayAccountsFromControls()

    End Sub

    ''' <summary>
    ''' Copies the header controls into the payment record of the payline at _CurrentTabIndex. A
    ''' negative index, or a payline with no payment record, leaves everything unchanged.
    ''' </summary>
    Private Sub UpdatePaymentAndPositionFromControls()
        Dim idx As Integer = _CurrentTabIndex
        If idx < 0 Then Exit Sub 'nothing selected
        If IsNothing(_HandWarrantManager.UpdatePaylines(idx).PayPaymentRecord) Then Exit Sub

        Dim payment As D_PAY_PAYMENT = _HandWarrantManager.UpdatePaylines(idx).PayPaymentRecord

        With payment

            Try
                ' A position code that is blank or not numeric is stored as 0.
                .PppPosition = CInt(txtPositionCode.Text)
            Catch ex As Exception
                .PppPosition = 0
            End Try

            .PppRetBase = StringToDouble(txtRetBase.Text)
            .PppRate = StringToDouble(txtRate.Text)
            .PppUnits = StringToDouble(txtUnits.Text)

            Try
                If cboDisposition.SelectedValue IsNot Nothing Then
                    .PppActive = cboDisposition.SelectedValue.ToString().PadRight(1, " "c)
                Else
                    .PppActive = cboDisposition.SelectedValue.ToString().PadRight(1, " "c)
                End If

            Catch ex As Exception
                .PppActive = " "
            End Try

            Try
                ' The rate-type combo value holds two characters: the first is the rate type and
                ' the second is the unit type. It is padded to two characters so that a
                ' one-character value such as "H" gives rate "H" and unit " ".
                Dim s As String = cboRateType.SelectedValue.ToString().PadRight(2, " "c)
                .PppRateType = Mid(s, 1, 1)
                .PppUnitType = Mid(s, 2, 1)
            Catch ex As Exception
                .PppRateType = " "
                .PppUnitType = " "
            End Try

            ' A blank rate type defaults to "L".
            If Trim(.PppRateType) = "" Then .PppRateType = "L"

            Try
                .PppPU = cboSplit.SelectedValue.ToString()
            Catch ex As Exception
                .PppPU = " "
            End Try

            Try
                ' Pay type, state deduction profile and pay schedule are padded with spaces to
                ' fixed widths of 4, 6 and 6. A failure stores all spaces of the same width.
                .PppPayType = cboPayType.SelectedValue.ToString().PadRight(4, " "c)
            Catch ex As Exception
                .PppPayType = "    "
            End Try

            Try
                .PppStaDedProfile = cboStDed.SelectedValue.ToString().PadRight(6, " "c)
            Catch ex As Exception
                .PppStaDedProfile = "      "
            End Try

            Try
                .PppPaySchedule = cmbPaySchedule.SelectedValue.ToString().PadRight(6, " "c)
            Catch ex As Exception
                .PppPaySchedule = "      "
            End Try

            .PppPayrollBeg = txtSP.Text
            .PppPayrollEnd = txtEP.Text

            ' Builds the retirement codes as AC-P-C. AC is space-padded and P and C are
            ' zero-padded to two characters, so "5", "3" and "12" become " 5-03-12".
            .PppRetCodes = txtAC.Text.PadLeft(2, " "c) & "-" & txtP.Text.PadLeft(2, "0"c) & "-" & txtC.Text.PadLeft(2, "0"c)

            If Trim(txtWSC.Text) = "" Then
                .PppWorkSched = ""
            Else
                ' The work schedule is zero-padded to four characters, so "75" becomes "0075". A
                ' blank work schedule is stored as an empty string.
                .PppWorkSched = txtWSC.Text.ToString().PadLeft(4, "0"c)
            End If

            .PppSui = txtS.Text
            .PppBen = txtB.Text

            'notes
            .PppMf = CoreRoutines.GetFixedLengthString(.PppMf, 8, " "c, True)
            .PppMf = .PppMf.Substring(0, 1) & CoreRoutines.GetFixedLengthString(txtSCT.Text, 7, " "c, True)

            .PppDateBegin = StringToDate(dtpStartPay.ValueOnScreen)
            .PppDateEnd = StringToDate(dtpEndPay.ValueOnScreen)

            .PppUserField = txtUser.Text

            .PppContractPay = StringToDouble(txtAnnContract.Text)
            .PppControlCtrl = StringToInteger(txtContractControl.Text)

        End With

        ' Assigns the edited record back to the payline.
        _HandWarrantManager.UpdatePaylines(idx).PayPaymentRecord = payment

    End Sub

    ''' <summary>
    ''' For each stored account of the selected payline, finds its grid row by the sequence number
    ''' in column 0. It then copies the percent or units, the unformatted account and the credit
    ''' indicators from that row into the account. Errors end the loop silently.
    ''' </summary>
    Private Sub UpdatePayAccountsFromControls()

        'if a newly added record resides in the grid currently, then we need to check for this.

        Try
            Dim idx As Integer = _CurrentTabIndex
            If idx < 0 Then Exit Sub 'nothing selected

            grdAccounts.EndEdit()

            Try
                For i As Integer = 0 To UBound(_HandWarrantManager.UpdatePaylines(idx).Accounts)
                    Dim iRow As Int32 = -1
                    Dim accountSeqNo = _HandWarrantManager.UpdatePaylines(idx).Accounts(i).PpaAcctSeqNo.ToString
                    iRow = GetAccountRowNoInGridBySeqNo(accountSeqNo)

                    Dim dblTemp As Double = 0
                    Double.TryParse(grdAccounts.GetCellValue(1, iRow), dblTemp) 'percent or units col
                    ' Rows whose percent or units value is negative are left unchanged.
                    If dblTemp < 0 Then Continue For

                    Dim strAcct As String = grdAccounts.GetCellValue(3, iRow) 'account text
                    With _HandWarrantManager.UpdatePaylines(idx).Accounts(i)
                        'General

                        Try
                            .PpaType = cboSplit.SelectedValue.ToString()
                        Catch ex As Exception
                            .PpaType = "P"
                        End Try

                        ' A split type that is missing or blank defaults to percentage ("P").
                        If Trim(.PpaType) = "" Then .PpaType = "P"

                        Dim dblUnitsOrPercent As Double = dblTemp
                        ' Only one of the two fields holds the value. For example, split "P" with
                        ' 50 stores PpaPercent 50 and PpaUnits 0.
                        If .PpaType = "U" Then
                            .PpaPercent = 0
                            .PpaUnits = dblUnitsOrPercent
                        Else
                            .PpaPercent = dblUnitsOrPercent
                            .PpaUnits = 0
                        End If

                        ' The hidden account control turns the grid's formatted account text into
                        ' the unformatted form that is stored.
                        internalAcctControl.Text = strAcct
                        .PpaAcctclass = internalAcctControl.GetAccountText(TELTANORAccountClass.AcctLayout.Unformatted)

                        'Credit Indicators
                        Dim st As String

                        ' Column 5 holds the credit indicators. Dots become spaces, and the first
                        ' three characters are the SUI, benefit and twin flags, so "Y.N" gives
                        ' "Y", " " and "N".
                        st = CoreRoutines.GetFixedLengthString(grdAccounts.GetCellValue(5, iRow), 5, " "c, True)
                        st = st.Replace(".", " ")
                        .PpaSui = st.Substring(0, 1)
                        .PpaBen = st.Substring(1, 1)
                        .PpaTwin = st.Substring(2, 1)

                    End With
                Next
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' True only for an in-range row whose Tag is "totals". A negative index, an index that is too
    ''' large, another tag or an exception all give the function's default, False.
    ''' </summary>
    Private Function IsRowTotalsRow(ByVal idx As Int32) As Boolean
        Try
            If idx < 0 Then Return False

            With grdAccounts
                If .RowCount <= 0 Then Return False
                If idx >= .RowCount Then Return False
                Dim row As DataGridViewRow = CType(.Rows(idx), DataGridViewRow)
                If Not row.Tag Is Nothing AndAlso CStr(row.Tag) = "totals" Then Return True
            End With
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Searches column 0 of every row except the last (totals) row, and the first match wins. A
    ''' grid with fewer than two rows, or a sequence number that is not found, returns -1.
    ''' </summary>
    Private Function GetAccountRowNoInGridBySeqNo(ByVal seqNo As String) As Int32
        Dim Row As Int32 = -1
        Try
            With grdAccounts

                Dim lastRow As Int32 = .Rows.Count
                If lastRow < 2 Then Exit Try
                Dim rowCount As Int32 = lastRow - 1

                For i As Int32 = 0 To rowCount - 1
                    If .GetCellValue(0, i) = seqNo Then
                        Row = i
                        Exit For
                    End If
                Next
            End With
        Catch ex As Exception
        End Try

        Return Row
    End Function


    ''' <summary>
    ''' Marks the form dirty and refreshes which fields are enabled. This is ignored while the
    ''' account table is being cleared, while a cell is being validated, or during the initial load.
    ''' </summary>
    Private Sub tlpAccounts_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If _ClearingAcctTable = True Then Exit Sub
        If _gridCellValidating Then Exit Sub
        If _InitialLoad Then Exit Sub

        Dirty = True

        EnableDisableFields()

    End Sub

    ''' <summary>
    ''' Returns one account's gross pay. The rate is read from txtRate and rounded to 2 places, then
    ''' multiplied by 1.5 for OT1 and 2 for OT2. In units mode the result is rate × units. Otherwise
    ''' it is rate × txtUnits × percent / 100. For example, rate 20 with OT1 gives 30.00; 8 units
    ''' give 240.00, and 25% of 40 units give 300.00.
    ''' </summary>
    Public Function CalculateGrossAcct(ByVal accountUnitsOrPercentage As Double, ByVal PU As String, ByVal PayType As String) As Double
        Dim Val As Double = 0

        Dim Rate As Decimal = 0

        PayType = CoreRoutines.GetFixedLengthString(Trim(PayType), 4, " "c, True)
        ' Only the first three characters of the pay type select the case, so a code such as
        ' "OT1X" is treated as OT1.
        PayType = PayType.Substring(0, 3)
        If PU = "U" Then
            'Units Value

            Select Case PayType
                Case "OT1"
                    'Overtime 1
                    Decimal.TryParse(txtRate.Text, Rate)
                    Rate = Math.Round(CDec(Rate * 1.5), 2, MidpointRounding.AwayFromZero)
                    Val = Rate * accountUnitsOrPercentage
                Case "OT2"
                    'Overtime 2
                    Decimal.TryParse(txtRate.Text, Rate)
                    Rate = Math.Round(CDec(Rate * 2.0), 2, MidpointRounding.AwayFromZero)
                    Val = Rate * accountUnitsOrPercentage
                Case Else
                    Decimal.TryParse(txtRate.Text, Rate)
                    Rate = Math.Round(Rate, 2, MidpointRounding.AwayFromZero)
                    Val = Math.Round(CDec(Rate * accountUnitsOrPercentage), 2, MidpointRounding.AwayFromZero)
            End Select

        Else
            'Percent Value
            Select Case PayType
                Case "OT1"
                    'Overtime 1
                    Decimal.TryParse(txtRate.Text, Rate)
                    Rate = Math.Round(CDec(Rate * 1.5), 2, MidpointRounding.AwayFromZero)
                    Val = Rate * (StringToDouble(txtUnits.Text) * (accountUnitsOrPercentage / 100))
                Case "OT2"
                    'Overtime 2
                    Decimal.TryParse(txtRate.Text, Rate)
                    Rate = Math.Round(CDec(Rate * 2.0), 2, MidpointRounding.AwayFromZero)
                    Val = Rate * (StringToDouble(txtUnits.Text) * (accountUnitsOrPercentage / 100))
                Case Else
                    Decimal.TryParse(txtRate.Text, Rate)
                    Rate = Math.Round(Rate, 2, MidpointRounding.AwayFromZero)
                    Val = Rate * StringToDouble(txtUnits.Text) * (accountUnitsOrPercentage / 100)
                    Val = Math.Round(CDec(Val), 2, MidpointRounding.AwayFromZero)
            End Select
        End If

        ' Every path is rounded to two places away from zero, so 12.345 becomes 12.35.
        Val = Math.Round(CDec(Val), 2, MidpointRounding.AwayFromZero)

        Return Val
    End Function

    ''' <summary>
    ''' Configures the grid's shared account mask from the current district's layout: field count,
    ''' each field's length and delimiter, a '?' fill character, and numeric unless the field type
    ''' is "A". On Error Resume Next makes a failing statement fall through to the next one. An
    ''' empty district number leaves only the cleared class and its lookup flags.
    ''' </summary>
    Friend Sub SetupGridAcct(ByRef Grid As TELTANORSystem.GUI.Controls.TELTANORGridNET)
        On Error Resume Next

        Grid.GlobalAccountClass.ClearAcctInfo()
        Grid.GlobalAccountClass.AllowQuestionMark = True
        Grid.GlobalAccountClass.AllowLookUp = False
        Grid.GlobalAccountClass.AllowDropList = False

        If _CurrGLDSYSDistrict.GlDiNo = String.Empty Then Exit Sub
        Grid.GlobalAccountClass.FldCount = _CurrGLDSYSDistrict.AcNoFields

        With _CurrGLDSYSDistrict
            For j As Integer = 0 To .AcNoFields
                Grid.GlobalAccountClass.FldLen(j) = .AcFieldLen(j)
                Grid.GlobalAccountClass.FldDelimiter(j) = CChar(.AcFieldDelim(j))
                Grid.GlobalAccountClass.FldDefaultFillChar(j) = "?"c
                Grid.GlobalAccountClass.FldNumeric(j) = UCase(.AcFieldType(j)) <> "A"
            Next
        End With

        'Added in case multiple districts are used - Bug 5624
        'Also the Presetting of FLD is possible now through the global accountclass.
        Dim x1 As String
        x1 = ""
        ' The preset covers every field with spaces, one for each character of the district's
        ' account class length.
        x1 = x1.PadRight(_CurrGLDSYSDistrict.AcctclassLen, " "c)
        Grid.GlobalAccountClass.FldPresetAllFields = x1

        ' Setup is called after all field properties are assigned, and then the district is
        ' attached to the grid for lookups.
        Grid.GlobalAccountClass.Setup()
        Grid.GlobalGLDSYSDistrict = CType(_CurrGLDSYSDistrict, IMasterfileRetriever)
    End Sub


    ''' <summary>
    ''' An empty string, or a date that parses to the picker's ZERO_DATE, clears the picker instead
    ''' of setting a value.
    ''' </summary>
    Private Sub SetDateValueToDTP(ByVal dtpControl As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker, ByVal sDate As String)
        If sDate = String.Empty Then
            dtpControl.ClearDate()
        Else
            Dim datePPP = CType(StringToDate(CStr(sDate)), DateTime)
            If datePPP <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE Then
                dtpControl.Value = datePPP
            Else
                dtpControl.ClearDate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule for a DateTime value: a zero date, as judged by isZeroDate, clears the picker.
    ''' </summary>
    Private Sub SetDateValueToDTP(ByVal dtpControl As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker, ByVal dDate As System.DateTime)
        If Not isZeroDate(dDate) Then
            dtpControl.Value = (dDate)
        Else
            dtpControl.ClearDate()
        End If
    End Sub

    ''' <summary>
    ''' Growing and then shrinking the height by one pixel forces a layout pass while leaving the
    ''' form's size unchanged. Any error is ignored.
    ''' </summary>
    Private Sub ForceFormResize()
        Try
            Me.Height = Me.Height + 1
            Me.Height = Me.Height - 1
        Catch ex As Exception
            'just ignore
        End Try
    End Sub


#End Region

#End Region

End Class
