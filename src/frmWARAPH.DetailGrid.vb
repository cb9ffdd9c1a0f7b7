' Edits and reads the detail grid of the Accounts Payable hand warrant form: normalizing payment
' entries, computing use tax per row, totalling payments and use tax, validating account numbers,
' checking that a new warrant number is not already in use, and adding, removing and numbering
' grid rows. After a payment or use-tax flag cell is edited, CellEndEdit reformats the payment,
' then calls ComputeUTaxAmount and UpdatePaymentTotal, in that order. GetAccounts turns the grid
' into _tempAccountsRecords by running AccountLineHasData, ValidAccount and GetAccount on each
' row. All three use the qacAccount control to turn a formatted account into its clip text, which
' overwrites whatever that control was showing.
Option Strict Off
Option Explicit On

Imports QSSSystem.Strings
Imports QSSSystem.QSSNetBase.CoreRoutines
Imports QSSSystem.Databases
Imports QSSSystem.QSSNetBase
Imports QSSSystem.ConstantsAndStructures

Partial Public Class frmWARAPH
    Inherits System.Windows.Forms.Form

    Implements IDataForm
    ''' <summary>
    ''' Grid column name for the line description; GetAccount reads it into each account record.
    ''' </summary>
    Private Const DESCRIPTION As String = "colDesc"

    ' These are for the records to be filed

    Private Sub grdDetails_CellEndEdit(sender As Object, _
                                ByVal e As DataGridViewCellEventArgs) Handles grdDetails.CellEndEdit
        ' Clears any earlier status message so that only a message from this edit stays visible.
        DisplayStatus("")

        ' Only the payment and use-tax flag columns trigger this work, and only while the grid
        ' accepts input.
        If grdDetails.Editable AndAlso grdDetails.Enabled Then
            If e.ColumnIndex = grdDetails.Columns(PAYMENT).Index OrElse _
                e.ColumnIndex = grdDetails.Columns(UTFLAG).Index Then
                If e.ColumnIndex = grdDetails.Columns(PAYMENT).Index Then
                    Try
                        Dim dTmp As Decimal
                        ' Turns the cell value into text and removes "$" signs and spaces, so "$1
                        ' 234.50" becomes "1234.50" before it is tested.
                        Dim amtstr As String = Trim(Replace(Replace(Format(grdDetails.GetCellValue(e.ColumnIndex, e.RowIndex), ""), "$", ""), " ", ""))
                        ' Text that is not numeric, including an empty cell, is replaced with
                        ' "0.00" rather than rejected.
                        If Not IsNumeric(amtstr) Then
                            grdDetails.SetCellValue(e.ColumnIndex, e.RowIndex, "0.00")
                        ElseIf Not Decimal.TryParse(amtstr, dTmp) Then
                            grdDetails.CurrentCell = grdDetails.Rows(e.RowIndex).Cells(e.ColumnIndex)
                            grdDetails.Focus()
                            grdDetails.BeginEdit(True)
                            grdDetails.EditingControl.Select()
                            Me.DisplayStatus("Payment must be numeric in line " & (e.RowIndex + 1).ToString)
                            Exit Sub
                        Else
                            ' Writes the amount back in display form, for example 1234.5 becomes
                            ' "1,234.50".
                            grdDetails.SetCellValue(e.ColumnIndex, e.RowIndex, FormatNumericString(dTmp, "#,##0.00"))
                        End If
                    Catch ex As Exception
                    End Try
                End If

                ' Runs for both payment and flag edits, so changing a row's use-tax flag also
                ' refreshes its tax amount and the totals.
                Try
                    ComputeUTaxAmount(e.RowIndex)
                    UpdatePaymentTotal()
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub
    Private Sub frmWARAPH_FormClosed(sender As Object, _
                             ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' Marks the form as no longer showing once it has closed.
        _FormIsShowing = False
    End Sub

    Private Sub frmWARAPH_FormClosing(sender As Object, _
                                ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Saves the column widths, location and size into the same fields that Load restores
            ' from. Any failure is ignored so the form can still close.
            SaveColumnWidthsLocSize(Me, grdDetails, __frmWARAPHColWidths, __frmWARAPHLocSize)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmWARAPH_Load(sender As Object, _
                         ByVal e As EventArgs) Handles MyBase.Load
        Cursor = Cursors.Default

        Try
            ' Column headers are set up before the saved widths are applied to those columns.
            SetupGridColumnHeaders(grdDetails)
            SetupColumnsLocSize(Me, grdDetails, __frmWARAPHColWidths, __frmWARAPHLocSize)
        Catch ex As Exception
        End Try


        ReloadAccountClassCombo(qacAccount)

    End Sub

    Private Sub frmWARAPH_Paint(sender As Object, _
                                    ByVal e As PaintEventArgs) Handles Me.Paint
        ' A default caption; the linked node's name replaces it when a node is present.
        Dim sTitleText As String = "Accounts Payable Hand Warrants (WARAPH)"

        If MyLinkNode IsNot Nothing Then
            sTitleText = MyLinkNode.Name
        End If

        SetupFormCaption(Me, sTitleText, GetDistrictString, "QSS/OASIS")
    End Sub

    ''' <summary>
    ''' Builds the use-tax fields on a local copy of DR.Value and assigns it back at the end, so DR
    ''' only changes through that final assignment. Rate, amount and both object codes are reset
    ''' first, so flag "N", or any flag other than "Y", "1" or "2", leaves them zero and "00000000".
    ''' </summary>
    Private Sub ComputeUTax(ByRef DR As GlobalServerCalls.APDetailRecord)
        Dim detail As GLDSYS.D_AP_DETAIL = DR.Value
        With detail
            .ApdtUTrate = 0
            .ApdtUAmount = 0
            .ApdtUOb2 = "00000000"
            .ApdtUOb4 = "00000000"
            If .ApdtUFlag <> "N" Then
                ' The district's default percentage is fetched for every flag except "N". It
                ' becomes the rate for "Y" and is also used in the back-out formula for "1" and
                ' "2".
                Dim dtmp As Double = GlobalServerCalls.GetDefaultDiscountPercentage(EntryPoint._MySocketProxy, QSSClass.UserDiNo)
                If .ApdtUFlag = "Y" Then
                    .ApdtUTrate = dtmp    'percent
                    ' Simple percentage of the line amount. For example, rate 7.25 on 200.00 gives
                    ' 14.50.
                    .ApdtUAmount = (.ApdtUTrate * .ApdtAmount) / 100
                    Dim cdr As GlobalServerCalls.CSSFOptionRecord = GlobalServerCalls.GetCSSFOptionRecord(EntryPoint._MySocketProxy)
                    Try
                        ' If the option record cannot be read, the codes stay "00000000".
                        .ApdtUOb4 = cdr.Value.UtLiabOb
                        .ApdtUOb2 = cdr.Value.UtLiabSo
                    Catch ex As Exception
                    End Try
                ' Flags "1" and "2" start at rate 0 with the option record's codes. The vendor's
                ' first or second tax rate, together with that slot's object codes, replaces these
                ' only when that rate is nonzero.
                ElseIf .ApdtUFlag = "1" OrElse .ApdtUFlag = "2" Then
                    .ApdtUTrate = 0  '0.00%
                    Dim cdr As GlobalServerCalls.CSSFOptionRecord = GlobalServerCalls.GetCSSFOptionRecord(EntryPoint._MySocketProxy)
                    Try
                        .ApdtUOb4 = cdr.Value.UtLiabOb
                        .ApdtUOb2 = cdr.Value.UtLiabSo
                    Catch ex As Exception
                    End Try
                    If UcVendorDisplay1.CurrVendorRecord IsNot Nothing Then
                        If .ApdtUFlag = "1" And UcVendorDisplay1.CurrVendorRecord.Value.UTaxRate(0) <> 0 Then
                            .ApdtUTrate = UcVendorDisplay1.CurrVendorRecord.Value.UTaxRate(0)
                            .ApdtUOb4 = UcVendorDisplay1.CurrVendorRecord.Value.UTOb1
                            .ApdtUOb2 = UcVendorDisplay1.CurrVendorRecord.Value.UTSo1
                        ElseIf .ApdtUFlag = "2" And UcVendorDisplay1.CurrVendorRecord.Value.UTaxRate(1) <> 0 Then
                            .ApdtUTrate = UcVendorDisplay1.CurrVendorRecord.Value.UTaxRate(1)
                            .ApdtUOb4 = UcVendorDisplay1.CurrVendorRecord.Value.UTOb2
                            .ApdtUOb2 = UcVendorDisplay1.CurrVendorRecord.Value.UTSo2
                        End If
                    End If

                    If UserSecurityManager.USERSEC_APYUTX.APYUTXSwitch Then
                        .ApdtUAmount = (.ApdtUTrate * .ApdtAmount) / 100
                    Else
                        ' Backs the tax out of an amount that already includes the default rate.
                        ' For example, default 8, rate 6, amount 102: 0.06 × 102 / (1 + 2/100) =
                        ' 6.00.
                        .ApdtUAmount = ((.ApdtUTrate / 100) * (.ApdtAmount / (1 + (dtmp - .ApdtUTrate) / 100)))
                    End If
                End If
            End If
        End With
        DR.Value = detail
    End Sub

    Private Sub ComputeUTaxAmount(rowindex As Integer)
        Try
            ' Commits any pending edit so the cell values read below are current.
            grdDetails.EndEdit()

            Dim icol As Integer
            Dim irow As Integer
            Dim nonCommittedText As String = ""
            Dim utFlag As String

            If grdDetails.CurrentCell IsNot Nothing Then
                icol = grdDetails.CurrentCell.ColumnIndex
                irow = grdDetails.CurrentCell.RowIndex
                ' If the current cell is still in edit mode, its uncommitted combo box text is
                ' used in place of the stored flag. If the editing control is not a combo box, the
                ' method returns and leaves the row unchanged.
                If grdDetails.Rows(irow).Cells(icol).IsInEditMode Then
                    Dim cb As DataGridViewComboBoxEditingControl
                    cb = TryCast(grdDetails.EditingControl, DataGridViewComboBoxEditingControl)
                    If cb Is Nothing Then Return
                    nonCommittedText = cb.Text
                End If
            End If

            Dim dr As New GlobalServerCalls.APDetailRecord
            With dr.Value
                ' The flag cell of the given row supplies the rate text. Pending combo text
                ' overrides it only when the two differ.
                utFlag = Format(grdDetails.GetCellValue(grdDetails.Columns(UTFLAG).Index, rowindex), "")
                If nonCommittedText <> "" AndAlso utFlag <> nonCommittedText Then
                    utFlag = nonCommittedText
                End If

                ' Keeps only the text from the fifth character on and reads it as a percentage.
                ' Remaining text "7.25" gives a rate of 0.0725.
                utFlag = Mid(utFlag, 5)
                Dim uTaxRate As Decimal
                If IsNumeric(utFlag) AndAlso CDec(utFlag) <> 0 Then
                    uTaxRate = CDec(utFlag)
                    uTaxRate = uTaxRate / 100

                    Dim amtstr As String = Format(grdDetails.GetCellValue(grdDetails.Columns(PAYMENT).Index, rowindex), "")
                    If IsNumeric(amtstr) AndAlso CDec(amtstr) <> 0 Then
                        ' Tax is payment times rate, for example 200.00 × 0.0725 = 14.50, written
                        ' as "14.50".
                        Dim uTaxAmount As Decimal = CDec(amtstr) * uTaxRate
                        grdDetails.SetCellValue(grdDetails.Columns(UTAMT).Index, _
                                                rowindex, _
                                                FormatNumericString(uTaxAmount, "#,##0.00"))
                    Else
                        ' A payment that is blank, non-numeric or zero leaves the use-tax cell
                        ' empty. A zero or non-numeric rate does the same.
                        grdDetails.SetCellValue(grdDetails.Columns(UTAMT).Index, rowindex, "")
                    End If
                Else
                    grdDetails.SetCellValue(grdDetails.Columns(UTAMT).Index, rowindex, "")
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub grdDetails_CellEnter(sender As Object, _
                              ByVal e As DataGridViewCellEventArgs) Handles grdDetails.CellEnter
    End Sub

    ''' <summary>
    ''' Keeps focus in the account cell while a row holding account data fails validation.
    ''' ValidAccount has already put the reason in the status bar.
    ''' </summary>
    Private Sub grdDetails_CellValidating(sender As Object, _
                                          ByVal e As DataGridViewCellValidatingEventArgs) Handles grdDetails.CellValidating
        Try
            If Not grdDetails.Editable Then Exit Sub

            grdDetails.EndEdit()

            e.Cancel = e.ColumnIndex = grdDetails.Columns(ACCTNUM).Index AndAlso _
                AccountLineHasData(e.RowIndex) AndAlso _
                Not ValidAccount(e.RowIndex)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub grdDetails_DataError(sender As Object, _
                              ByVal e As DataGridViewDataErrorEventArgs) Handles grdDetails.DataError
    End Sub

    ''' <summary>
    ''' Sums the payment and use-tax columns over every row and shows both totals with a leading
    ''' "$". The payment total is returned, or 0 if an exception is swallowed.
    ''' </summary>
    Private Function UpdatePaymentTotal() As Decimal
        Try
            grdDetails.EndEdit()

            Dim currTotal As Decimal
            Dim amt As Decimal
            Dim utaxTotal As Decimal

            For i As Integer = 0 To grdDetails.Rows.Count - 1
                ' "$" is removed and parentheses mean a negative value, so "(12.50)" is read as
                ' -12.50. Cells that are Nothing or cannot be parsed add nothing.
                If grdDetails.GetCellValue(grdDetails.Columns(PAYMENT).Index, i) IsNot Nothing AndAlso
                    Decimal.TryParse(grdDetails.GetCellValue(grdDetails.Columns(PAYMENT).Index, i).ToString.Replace("$", "").Replace(")", "").Replace("(", "-"), amt) Then
                    currTotal += amt
                End If
                If grdDetails.GetCellValue(grdDetails.Columns(UTAMT).Index, i) IsNot Nothing AndAlso
                    Decimal.TryParse(grdDetails.GetCellValue(grdDetails.Columns(UTAMT).Index, i).ToString.Replace("$", "").Replace(")", "").Replace("(", "-"), amt) Then
                    utaxTotal += amt
                End If
            Next
            txtTotalPayment.Text = "$" & FormatNumericString(currTotal, "#,##0.00")
            txtTotalUseTax.Text = "$" & FormatNumericString(utaxTotal, "#,##0.00")
            Return currTotal
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Creates the warrant record only if there is none yet, so an existing record is never
    ''' replaced.
    ''' </summary>
    Private Sub InitCurrWarrantRecord()
        If CurrWarrantRecord Is Nothing Then
            CurrWarrantRecord = New WarrantManager.WarrantRecord
            Dim wr As New GLDSYS.WARRANT("")
            ' Fills the record from a string of spaces as long as the server's warrant layout. The
            ' fields below are then set explicitly.
            wr = CType(wr.FromString(Space(GLDSYS.WARRANT.GetSize(EntryPoint._MySocketProxy.ServerDataType)), EntryPoint._MySocketProxy.ServerDataType), GLDSYS.WARRANT)
            With wr
                .AuditTime = 0
                .ProcessTime = 0
                .Amount = 0
                .DiNo = CurrDist
                .YrNo = CurrFY
            End With
            CurrWarrantRecord.Value = wr
        End If
    End Sub

    Private Sub txtWarrantNo_Validating(sender As Object, _
                                     ByVal e As System.ComponentModel.CancelEventArgs) Handles txtWarrantNo.Validating
        DisplayStatus("")

        ' The existence check runs only when a warrant is being added.
        If Mode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.ADD_MODE Then
            Dim wrno As String = Trim(txtWarrantNo.Text)
            If wrno <> "" Then
                ' Brings the number to a fixed 8 characters with "0" fill and shows that form in
                ' the box, so the search and the user see the same value.
                wrno = GetFixedLengthString(wrno, 8, "0"c, False)
                txtWarrantNo.Text = wrno

                If WarrantExists(wrno) Then
                    DisplayStatus("Warrant Number " & wrno & " already exists")
                    ' Cancelling keeps focus in the warrant number box until a number not already
                    ' in use is entered.
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks for active ("A") hand warrants of type "APY" in the selected district and fiscal year
    ''' whose number range is exactly this number. The search is limited to the software date range.
    ''' </summary>
    Private Function WarrantExists(wrno As String) As Boolean
        Dim wrp As New WarrantManager.HANDWarrantSearchParms
        With wrp
            .WarrantType = "APY"
            .Dist = GetSelectedListItemTagString(cmbDistrict)
            .FY = CurrFY2
            .WarrantFrom = wrno
            .WarrantTo = wrno
            ' Loads the software date range first if it has not been set yet.
            If isZeroDate(GlobalServerCalls.GlobalSoftwareDate) Then
                GlobalServerCalls.GetSoftwareDate(CurrFY2)
            End If
            .DateFrom = GlobalServerCalls.GlobalSoftwareDateFrom
            .DateTo = GlobalServerCalls.GlobalSoftwareDateTo
            .Status = "A"
        End With
        Dim wrs As WarrantManager.WarrantRecords = GetWarrants(wrp)
        ' Counts as existing only if the first result actually carries a warrant number.
        If wrs IsNot Nothing AndAlso wrs.Warrants IsNot Nothing AndAlso wrs.Warrants.Length > 0 AndAlso wrs.Warrants(0).Value.No IsNot Nothing Then
            Return True
        End If
        Return False
    End Function

    Friend Function GetWarrants(parms As WarrantManager.HANDWarrantSearchParms) As WarrantManager.WarrantRecords
        Return WarrantManager.SearchHANDWarrants(EntryPoint._MySocketProxy, parms)
    End Function

    ''' <summary>
    ''' Makes two passes over the grid. The first counts rows with account data to size the array;
    ''' the second fills it only from rows that also pass ValidAccount. For example, with three rows
    ''' of data and one invalid, the array has three slots and the last stays Nothing. With no data
    ''' rows, _tempAccountsRecords stays Nothing.
    ''' </summary>
    Private Sub GetAccounts()
        ' Retrieve account information from the grid
        Dim n As Integer ' Number of account lines with data
        _tempAccountsRecords = Nothing
        ' A fresh address record is created on every call, discarding any earlier one.
        _tempHandWarrantAddressRecord = New WarrantManager.AddHANDWarrantAddressRecord
        With grdDetails
            For i As Integer = 0 To .RowCount - 1
                If AccountLineHasData(i) Then
                    n += 1
                End If
            Next i
            If n <> 0 Then
                ReDim _tempAccountsRecords(n - 1)
                n = 0
                For i As Integer = 0 To .RowCount - 1
                    If AccountLineHasData(i) AndAlso ValidAccount(i) Then
                        _tempAccountsRecords(n) = GetAccount(i)
                        n += 1
                    End If
                Next i
            End If
        End With
    End Sub
    Private Function AccountLineHasData(ByVal irow As Integer) As Boolean
        ' Returns True if there is enough information here to suggest that the user 
        ' was trying to enter an account in this row.
        Dim sTmp As String
        With grdDetails
            sTmp = Format$(.GetCellValue(grdDetails.Columns(ACCTNUM).Index, irow), "")
            If sTmp = "" Then
                AccountLineHasData = False
                Exit Function
            End If
            ' Uses qacAccount to strip formatting. A row counts as having data only if the clip
            ' text is not blank, so text made only of format characters counts as empty.
            qacAccount.FormattedText = sTmp
            sTmp = qacAccount.ClipText
            If Trim$(sTmp) = "" Then
                AccountLineHasData = False
            Else
                AccountLineHasData = True
            End If
        End With
    End Function
    ''' <summary>
    ''' Runs three checks in order and stops at the first failure, naming the 1-based line in the
    ''' status bar. The checks are a non-blank account, the general account check, and the server's
    ''' additional class check for "HW" with the CO record check.
    ''' </summary>
    Private Function ValidAccount(ByVal irow As Integer) As Boolean
        ' Returns true if the account specified is acceptable.
        ' It may or may not be complete.
        Dim sTmp As String = ""
        Dim ss As String
        With grdDetails
            ss = Format$(.GetCellValue(grdDetails.Columns(ACCTNUM).Index, irow), "")
            If ss = "" Then
                ValidAccount = False
                Exit Function
            End If
            qacAccount.FormattedText = ss
            sTmp = qacAccount.ClipText
            If Trim$(sTmp) = "" Then
                ValidAccount = False
                Exit Function
            End If
            ValidateAccount.z(CurrDist, CurrFY2, sTmp, False)
            If Not ValidateAccount.ValidAccount Then
                Dim errmessage As String = ValidateAccount.ErrorMessage
                DisplayStatus("Account in Line " & (irow + 1).ToString & " is not valid:  " & errmessage)
                ValidAccount = False
                Exit Function
            End If
            Dim cr As GlobalServerCalls.AdditionalAcctClassValidationInfo = GlobalServerCalls.GetAdditionalAcctClassValidationInfo(EntryPoint._MySocketProxy, _
                                                                                                 New GlobalServerCalls.AdditionalAcctClassValidationRequestBuffer(CurrDist, _
                                                                                                 CurrFY2, _
                                                                                                 "HW", _
                                                                                                 sTmp, _
                                                                                                 GlobalServerCalls.AdditionalAcctClassValidationRequestBuffer.CheckFlagEnum.CheckCoRecord))
            If Not cr.Success Then
                ' Line breaks in the server's error text become ", " so the message fits on one
                ' status line.
                Dim errmessage As String = Replace(Trim$(cr.ErrorMessage), vbCrLf, ", ")
                DisplayStatus("Account in Line " & (irow + 1).ToString & " is not valid:  " & errmessage)
                ValidAccount = False
                Exit Function
            End If
            ' Called only after every check has passed, with the formatted account text.
            PopulateAccountClassCombo(qacAccount, ss, False)
        End With
        ValidAccount = True
    End Function
    ''' <summary>
    ''' Returns Nothing for a blank account, otherwise a record built from the row's cells. Amounts
    ''' are stored as text produced from the parsed decimals.
    ''' </summary>
    Private Function GetAccount(ByVal irow As Integer) As WarrantManager.AddHandWarrantAccount
        Dim sTmp As String
        With grdDetails
            'Account as used
            sTmp = Format$(.GetCellValue(grdDetails.Columns(ACCTNUM).Index, irow), "")
            If sTmp = "" Then
                GetAccount = Nothing
                Exit Function
            End If
            qacAccount.FormattedText = sTmp
            sTmp = qacAccount.ClipText
            If Trim$(sTmp) = "" Then
                GetAccount = Nothing
                Exit Function
            End If
            Dim a As New WarrantManager.AddHandWarrantAccount
            With a
                .AcctClass = sTmp
                .Description = Format$(grdDetails.GetCellValue(grdDetails.Columns(DESCRIPTION).Index, irow), "")
                ' The helper strips "$" and reads parentheses as negative; text that cannot be
                ' parsed becomes "0".
                Dim tmp As Decimal = GetDetailPaymentAmount(irow)
                .Payment = tmp.ToString
                .LiabFlag = Format$(grdDetails.GetCellValue(grdDetails.Columns(LIABFLAG).Index, irow), "")
                ' Blank liability, use-tax and 1099 flags are stored as "N".
                If Trim(.LiabFlag) = "" Then .LiabFlag = "N"
                .UTFlag = Format$(grdDetails.GetCellValue(grdDetails.Columns(UTFLAG).Index, irow), "")
                If Trim(.UTFlag) = "" Then .UTFlag = "N"
                tmp = GetDetailUseTaxAmount(irow)
                .UTAmt = tmp.ToString
                .Ten99Flag = Format$(grdDetails.GetCellValue(grdDetails.Columns(TEN99FLAG).Index, irow), "")
                If Trim(.Ten99Flag) = "" Then .Ten99Flag = "N"

                .POLine = Format$(grdDetails.GetCellValue(grdDetails.Columns(POLINE).Index, irow), "")
                .PONumber = Format$(grdDetails.GetCellValue(grdDetails.Columns(PONUMBER).Index, irow), "")

            End With
            Return a
        End With
    End Function
    ''' <summary>
    ''' Returns 0 for a row index outside the grid, an empty cell, text that cannot be parsed, or
    ''' any exception. Otherwise it returns the parsed payment, with "(5.00)" read as -5.00.
    ''' </summary>
    Private Function GetDetailPaymentAmount(ByVal irow As Integer) As Decimal
        Try
            If irow < 0 OrElse irow > grdDetails.Rows.Count - 1 Then Return 0
            If grdDetails.GetCellValue(grdDetails.Columns(PAYMENT).Index, irow) Is Nothing Then Return 0
            Dim amt As Decimal
            If Decimal.TryParse(grdDetails.GetCellValue(
                                grdDetails.Columns(PAYMENT).Index,
                                irow).ToString.Replace("$", "").Replace(")", "").Replace("(", "-"),
                                amt) Then Return amt
        Catch ex As Exception
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Uses the same parsing and fallbacks as GetDetailPaymentAmount, applied to the use-tax amount
    ''' column.
    ''' </summary>
    Private Function GetDetailUseTaxAmount(ByVal irow As Integer) As Decimal
        Try
            If irow < 0 OrElse irow > grdDetails.Rows.Count - 1 Then Return 0
            If grdDetails.GetCellValue(grdDetails.Columns(UTAMT).Index, irow) Is Nothing Then Return 0
            Dim amt As Decimal
            If Decimal.TryParse(grdDetails.GetCellValue(
                                grdDetails.Columns(UTAMT).Index,
                                irow).ToString.Replace("$", "").Replace(")", "").Replace("(", "-"),
                                amt) Then Return amt
        Catch ex As Exception
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Changes the district only while the combo accepts input. It then updates the current
    ''' district, the district name label and the vendor display's district together.
    ''' </summary>
    Private Sub cmbDistrict_SelectionChangeCommitted(sender As Object, _
                                        ByVal e As EventArgs) Handles cmbDistrict.SelectionChangeCommitted
        Try
            If Not cmbDistrict.Editable Then Exit Sub

            Dim s As String = GetSelectedListItemTagString(cmbDistrict)
            CurrDist = s
            qlDistrictName.Text = GetDistrictName(s)
            UcVendorDisplay1.DiNo = s
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ClearAccounts()
        ' Renumbering after clearing keeps the header and read-only state logic in one place.
        grdDetails.Rows.Clear()
        RenumberLines()
    End Sub
    Private Sub AddAccountRow()
        With grdDetails
            ' Limited to 80 rows, the same bound RenumberLines uses for editable rows.
            If .RowCount >= 80 Then
                DisplayStatus("Cannot add more than 80 rows")
                Exit Sub
            End If

            .AddRow()
            RenumberLines()
        End With
    End Sub
    Private Sub RemoveSelectedAccountRow()
        Try
            With grdDetails
                If .CurrentCell Is Nothing Then Exit Sub

                ' Removes the row holding the current cell, then renumbers so the headers stay
                ' sequential.
                .RemoveRow(.CurrentCell.RowIndex)
                RenumberLines()
            End With
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Row headers show 1-based line numbers, the same numbers used in status messages. Any row
    ''' past the 80th gets a blank header and is made read-only.
    ''' </summary>
    Private Sub RenumberLines()
        Try
            With grdDetails
                For i As Integer = 0 To .Rows.Count - 1
                    'Only the first 80 rows are acceptable for data entry
                    If i < 80 Then
                        .Rows(i).HeaderCell.Value = (i + 1).ToString
                        .Rows(i).ReadOnly = False
                    Else
                        .Rows(i).HeaderCell.Value = ""
                        .Rows(i).ReadOnly = True
                    End If
                Next
            End With
        Catch ex As Exception
        End Try
    End Sub
End Class
