' Saves the form's data and manages editing in the details grid. SaveAndReturn closes the dialog
' only when SaveData returns True, while SaveAndStay keeps it open. When the grid shows an editing
' control, this code wires handlers onto it. Account-class editors get validation that turns a
' pseudo code into a formatted account. Combo editors in the UTFLAG column get a handler that
' commits the choice and recomputes use tax and the payment total. Row events number the lines,
' lock rows past 80, fill in a default account and renumber lines after rows are removed.
Option Explicit On

Imports System.ComponentModel

Imports TELTANORSystem
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORStrings
Imports System.Drawing.Point
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms.CheckState

Partial Public Class frmWARAPH
    Inherits System.Windows.Forms.Form


    ''' <summary>
    '''   Saves changes.
    ''' </summary>
    ''' <remarks>
    '''   Closes the dialog after changes are made.
    ''' </remarks>
    Private Sub SaveAndReturn()
        ' Exceptions from SaveData are shown in a critical message box and skip Me.Close, so a
        ' failed save leaves the dialog open.
        Try

            'Only close if successful
            If SaveData() Then
                Me.Close()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Save failed")
        End Try
    End Sub

    ''' <summary>
    '''   Saves changes.
    ''' </summary>
    ''' <remarks>
    '''   Ignores the result of save data, so if error then
    '''   data lost.
    ''' </remarks>
    Private Sub SaveAndStay()
        Try
            ' The Boolean result is discarded, so the form stays open whether SaveData reports
            ' success or failure; only exceptions are reported.
            SaveData()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Save failed")
        End Try
    End Sub

    Private Sub AddWarrant()
        ' The outcome is stored in _AddSucceeded rather than returned, so callers must read that
        ' field after calling; the form's temporary warrant, account and address records are sent
        ' through the shared socket proxy.
        _AddSucceeded = WarrantManager.AddHANDWarrant(EntryPoint._MySocketProxy, _tempWarrantRecord, _tempAccountsRecords, _tempHandWarrantAddressRecord)
    End Sub


    'Rewrote a lot of how the Grid would handle cell changes.
    'Also, a DataValidating event would cause problems.
    'Eliminated DataValidating and put it into the handle to cell changing.
    Private Sub grdDetails_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles grdDetails.EditingControlShowing
        ' The grid reuses editing controls between cells, so this event can fire many times for
        ' the same control instance.
        Dim ctlAcctClass As TELTANORAccountClassEditingControl = TryCast(e.Control, TELTANORAccountClassEditingControl)
        If (Not ctlAcctClass Is Nothing) Then
            Dim qac As TELTANORAccountClass = ctlAcctClass
            If (Not qac Is Nothing) Then
                Try
                    ' Removing before adding keeps exactly one subscription on a reused control;
                    ' without it, every showing of the editor would add another handler and
                    ' validation would run repeatedly. Removing a handler that was never added
                    ' does nothing.
                    RemoveHandler qac.Validating, AddressOf HandleAccountClassCellValidating
                Catch ex As Exception
                End Try

                Try
                    AddHandler qac.Validating, AddressOf HandleAccountClassCellValidating
                Catch ex As Exception
                End Try

                Try

                    With qac

                        ' Exit Sub leaves the whole event handler, but the validation handler is
                        ' already hooked by this point; with no MRU accounts, LoadList is simply
                        ' not called.
                        If __mruAccounts Is Nothing OrElse __mruAccounts.Length = 0 Then Exit Sub

                        .LoadList(__mruAccounts)

                    End With
                Catch ex As Exception
                End Try
            End If
        Else
            'Hook validation event for combo box edit controls
            Dim ctlCombo As DataGridViewComboBoxEditingControl = TryCast(e.Control, DataGridViewComboBoxEditingControl)
            If (Not ctlCombo Is Nothing) Then
                If Not e.Control.Parent Is Nothing Then
                    If Not grdDetails.CurrentCell Is Nothing Then
                        ' Only combo editors in the UTFLAG column get the selection handler; combo
                        ' editors in other columns are left unhooked.
                        Dim iColIndex As Integer = grdDetails.CurrentCell.ColumnIndex
                        Dim iRowIndex As Integer = grdDetails.CurrentCell.RowIndex

                        'Hook events for these edit controls
                        If (iColIndex = grdDetails.Columns(UTFLAG).Index) Then
                            'These removehandlers and addhandlers cause
                            'problems because the event gets raised again after
                            'doing the addhandler (AddHandler grdDetails.EditingControlShowing)
                            Try
                                ' This uses the same remove-then-add pattern as the account
                                ' editor, so a reused combo control carries a single
                                ' SelectedIndexChanged handler.
                                RemoveHandler ctlCombo.SelectedIndexChanged, AddressOf HandleComboBox_SelectedIndexChanged
                            Catch ex As Exception
                            End Try

                            Try
                                AddHandler ctlCombo.SelectedIndexChanged, AddressOf HandleComboBox_SelectedIndexChanged
                            Catch ex As Exception
                            End Try


                        End If
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Handles the account editing controls validating event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub HandleAccountClassCellValidating(ByVal sender As Object, _
        ByVal e As CancelEventArgs)

        ' In browse mode no pseudo-code lookup is attempted.
        If Mode = DATA_FORM_MODE.BROWSE_MODE Then Exit Sub

        Dim ctlAcctClass As TELTANORAccountClassEditingControl = _
            TryCast(sender, TELTANORAccountClassEditingControl)

        'Control should exist
        If ctlAcctClass Is Nothing Then
            Exit Sub
        End If

        ' Text is resolved only while the control is in pseudo mode; otherwise it is left to
        ' normal cell validation.
        If Not ctlAcctClass.PseudoMode Then
            Exit Sub
        End If

        'Grab the current pseudo code.
        Dim strCode As String = Trim(ctlAcctClass.Text)

        'Let validation handle it if empty
        If String.IsNullOrEmpty(strCode) Then
            Exit Sub
        End If

        ' The lookup is sent through the shared socket proxy together with TELTANORClass.UserDiNo
        ' and UserYear, so the result depends on those values as well as on the code.
        Dim strAcct As String = _
            GetResolvedAcctClassFromPseudoCode(EntryPoint._MySocketProxy, _
                TELTANORClass.UserDiNo, TELTANORClass.UserYear, strCode)

        ' This is reset on every lookup and set to the editing row only when resolution fails, so
        ' -1 afterwards means the last lookup succeeded or the row index could not be read.
        _CurrentGridRow = -1

        If String.IsNullOrEmpty(strAcct) Then
            MsgBox("That pseudo-code could not be resolved", _
                MsgBoxStyle.Critical, "Pseudo code resolution failed")

            Try
                _CurrentGridRow = ctlAcctClass.EditingControlRowIndex
            Catch ex As Exception

            End Try

        Else
            ' If FormatAcct returns empty, the cell and the control's mode are left unchanged.
            Dim strFormattedAcct As String = qacAccount.FormatAcct(strAcct)

            If Not String.IsNullOrEmpty(strFormattedAcct) Then

                Dim row As Integer = ctlAcctClass.EditingControlRowIndex
                ' The control is switched out of pseudo mode before the formatted account is
                ' written into column index 1 of the editing row.
                ctlAcctClass.ToggleAccountMode()
                grdDetails.SetCellValue(1, row, strFormattedAcct)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Handles the account editing controls cell value changed event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub HandleComboBox_SelectedIndexChanged(ByVal sender As Object, _
        ByVal e As EventArgs)

        ' The sender is the grid's combo editing control that was hooked for the UTFLAG column.
        Dim cbo As ComboBox = TryCast(sender, ComboBox)

        If cbo Is Nothing Then Exit Sub

        'Get all edit information from grid
        If grdDetails.CurrentCell Is Nothing Then
            Exit Sub
        End If

        ' The indexes are captured before EndEdit, which commits the new selection into the cell
        ' before the recalculations run.
        Dim iColIndex As Integer = grdDetails.CurrentCell.ColumnIndex
        Dim iRowIndex As Integer = grdDetails.CurrentCell.RowIndex

        'Commit
        grdDetails.EndEdit()

        If iColIndex = grdDetails.Columns(UTFLAG).Index Then
            ' The row's use tax is recomputed first, and the payment total is updated after it.
            Call ComputeUTaxAmount(iRowIndex)

            Call UpdatePaymentTotal()
        End If
    End Sub

    ''' <summary>
    ''' This handler has an empty body, so key releases in the grid trigger nothing here.
    ''' </summary>
    Private Sub grdDetails_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdDetails.KeyUp
    End Sub


    'Added a default first row value on next addition 
    Private Sub grdDetails_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetails.RowEnter

        With grdDetails

            Try
                ' Read-only rows, which are those past the limit set in RowsAdded, are skipped so
                ' they never get a default account. Any exception in this block is swallowed.
                If .Rows(e.RowIndex).ReadOnly Then Exit Sub
                ' SetAccountQ fills the row only when its account number cell is blank after
                ' formatting and trimming.
                If Trim(Strings.Format(.GetCellValue(.Columns(ACCTNUM).Index, e.RowIndex))) = "" Then
                    SetAccountQ(e.RowIndex)
                End If
            Catch ex As Exception
            End Try
        End With
    End Sub

    Private Delegate Sub UpdateAcctClassClipText(ByVal clipText As String)

    'Increased the lines allowed in AP Accrual.
    Private Sub grdDetails_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles grdDetails.RowsAdded
        Try
            ' Only the last row is adjusted. For example, when Rows.Count reaches 81, that row
            ' becomes read-only with a blank header; at 5 rows, the last header reads "5".
            With grdDetails
                'Only allow so many lines in this grid.
                If .Rows.Count > 80 Then
                    .Rows(.Rows.Count - 1).ReadOnly = True
                    .Rows(.Rows.Count - 1).HeaderCell.Value = ""
                Else
                    .Rows(.Rows.Count - 1).HeaderCell.Value = .Rows.Count.ToString
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub UcVendorDisplay1__VendorNumberChanged(VendorNumber As String, vendorType As String) Handles UcVendorDisplay1._VendorNumberChanged
        ' A vendor change reloads both the 1099 and the use-tax flags.
        Call Populate1099Flags()
        Call PopulateUseTaxFlags()
    End Sub

    Private Sub grdDetails_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles grdDetails.RowsRemoved
        ' Line numbers are rebuilt after any removal, so the headers stay sequential.
        Call RenumberLines()
    End Sub

    Private Sub qlDistrictName_Click(sender As Object, e As EventArgs) Handles qlDistrictName.Click
        'Needed for feature training tests
    End Sub

    ''' <summary>
    ''' This handler and the others below have empty bodies; their Handles clauses bind them to the
    ''' controls, but the events cause no action.
    ''' </summary>
    Private Sub Label13_Click(sender As Object, e As EventArgs) Handles Label13.Click

    End Sub

    Private Sub txtWarrantNo_TextChanged(sender As Object, e As EventArgs) Handles txtWarrantNo.TextChanged

    End Sub

    Private Sub Label7_Click(sender As Object, e As EventArgs) Handles Label7.Click

    End Sub

    Private Sub txtActionDate_TextChanged(sender As Object, e As EventArgs) Handles txtActionDate.TextChanged

    End Sub

    Private Sub cmbDistrict_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbDistrict.SelectedIndexChanged

    End Sub

    Private Sub qdpDatePaid_ValueChanged(sender As Object, e As EventArgs) Handles qdpDatePaid.ValueChanged

    End Sub
End Class
