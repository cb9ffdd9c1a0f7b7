' Shows one warrant record with its district, vendor address and account lines, and lets the user
' delete or refresh it. The DisplayData overloads set Mode and CurrWarrantRecord, then the
' parameterless DisplayData clears the form and recomputes the mode. It then fetches the district,
' the address and the account lines through WarrantManager and fills the text boxes and the grid.
' Every toolbar and menu click goes through one dispatcher keyed on the item name, and enabled
' changes on toolbar buttons are copied to the matching menu items. PeformStartupChores must run
' first: it builds the status strip and sets Mode from security before GetUserSec reads it.
#Region " Imports "

Imports TELTANORSystem.AcctStructures
Imports TELTANORSystem.Constants
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.CoreRoutines
Imports TELTANORSystem.Databases
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports WarrantManager
Imports GlobalServerCalls
Imports UserSecurityManager

#End Region

Partial Public Class frmWARAPH
    Inherits Form
    Implements IDataForm

#Region " IDataForm Implementation "

#Region " Public Properties "

    ''' <summary>
    ''' Holds Nothing until PeformStartupChores creates the status strip manager.
    ''' </summary>
    Public ReadOnly Property SSManager As TELTANORStatusStripManager
		Get
			Return _SSManager
		End Get
	End Property

	Public Property CurrWarrantRecord() As WarrantRecord
		Get
			Return _currWarrantRecord
		End Get
		Set(value As WarrantRecord)
			_currWarrantRecord = value
		End Set
	End Property

	Public ReadOnly Property CurrDataObject() As Object Implements IDataForm.CurrDataObject
		Get
			' Gives IDataForm callers the warrant record, so it is Nothing until a record is
			' displayed and again after a successful delete.
			Return CurrWarrantRecord
		End Get
	End Property

	Public Property CurrAPYAccountsRecords() As APYAccountsRecords
		Get
			Return _currAPYAccountsRecords
		End Get
		Set(value As APYAccountsRecords)
			_currAPYAccountsRecords = value
		End Set
	End Property

	Public Property CurrCaller() As Object
		Get
			Return _currCaller
		End Get
		Set(value As Object)
			_currCaller = value
		End Set
	End Property

	Public Property CurrDist() As String
		Get
			Return _currDist
		End Get
		Set(value As String)
			' An empty or Nothing assignment stores the user's district number instead.
			If String.IsNullOrEmpty(value) Then value = TELTANORClass.UserDiNo
			_currDist = value
		End Set
	End Property

	Public Property CurrFY() As String
		Get
			Return _currFY
		End Get
		Set(value As String)
			' An empty or Nothing assignment stores the user's year, passed through getFullYear.
			If String.IsNullOrEmpty(value) Then value = getFullYear(TELTANORClass.UserYear)
			_currFY = value
		End Set
	End Property

	Public ReadOnly Property CurrFY2() As String
		Get
			' Mid is 1-based, so this takes the third and fourth characters of the stored year;
			' "2024" gives "24".
			Return Mid(_currFY, 3, 2)
		End Get
	End Property

	Public Property CurrGLDSYSDISTObject() As GLDSYSDistrict
		Get
			Return _currGLDSYSDistObject
		End Get
		Private Set(value As GLDSYSDistrict)
			_currGLDSYSDistObject = value

			' Besides storing the district, this setter points the grid and the account control at
			' it and puts the district's account title in the account column header. Assigning
			' Nothing leaves the earlier setup in place.
			If value Is Nothing = False Then
                grdDetails.GlobalGLDSYSDistrict = value.Value

                SetUpAccountClass(qacAccount, value.Value, True)

				'Set up header display in grid
				grdDetails.Columns(ACCTNUM).HeaderCell.Style.Font = New Font("Courier New", 9.0, FontStyle.Regular)
				grdDetails.Columns(ACCTNUM).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                grdDetails.Columns(ACCTNUM).HeaderText = value.Value.AcctTitle
			End If
		End Set
	End Property

	Public Property CurrDWarrantAddressRecord() As D_WARRANT_ADDRRecord
		Get
			Return _currDWarrantAddressRecord
		End Get
		Set(value As D_WARRANT_ADDRRecord)
			_currDWarrantAddressRecord = value
		End Set
	End Property

	Public Property CurrCallingForm() As Form
		Get
			Return _currCallingForm
		End Get
		Private Set(value As Form)
			_currCallingForm = value
		End Set
	End Property
#End Region

#Region " Public Methods "
	Public Sub ClearDirtyFlag() Implements IDataForm.ClearDirtyFlag
		' Only the flag is reset; field contents are left as they are.
		IsDirty = False
	End Sub

	Public Sub ClearForm() Implements IDataForm.ClearForm
		'This method is different from PrepareForNewRecord in that it
		'clears stuff but does not prepare the form for a new record
		'necessarily.

		'Sort of an partial-form-reset
		txtAmount.Clear()
		txtEnteredDate.Clear()
		txtDistrict.Clear()
		txtName.Clear()
		txtStatus.Clear()
		txtVendorNo.Clear()
		txtWarrantNo.Clear()
		txtTotalPayment.Clear()

		' txtActionDate, txtActionDesc, txtAddress and txtFY are not cleared here; DisplayData
		' overwrites or clears each of them when a record is shown.
		grdDetails.Rows.Clear()

		qdpDatePaid.ClearDate()

		' An empty vendor number resets the vendor display control.
		UcVendorDisplay1.VendorNumber = ""

        DisplayStatus(Nothing)
	End Sub

    Public Sub CloseForm() Implements IDataForm.CloseForm
        Me.Close()
    End Sub

    Public Sub CloseForm(ByVal caller As Object) Implements IDataForm.CloseForm
        ' The caller argument is not used; this just closes the form.
        Me.CloseForm()
    End Sub

    'Don't THINK this needs to do anything. We're supposed to select rows in a datagridview
    'to modify/delete them; not get just one.
	Public Function DeleteData() As Boolean Implements IDataForm.DeleteData

    End Function

    'Just forward it to the parameterless version of the method
	Public Function DeleteData(ByVal data As Object) As Boolean Implements IDataForm.DeleteData
        Return DeleteData()
	End Function

	''' <summary>
	''' All work below runs only when a warrant record is set; with none, the form is only cleared
	''' and the mode recomputed.
	''' </summary>
	Public Sub DisplayData() Implements IDataForm.DisplayData

        ClearForm()

		' The mode must be settled before the fields are filled, because the ADD_MODE branch below
		' shows a different set of values.
		SetApplicableMode()

		If CurrWarrantRecord Is Nothing = False Then
			'Ensure that these tasks can be done when transferring to another page.
			frmWait.WaitMessage = "Retrieving district information..."
			' A failure to show the wait dialog is swallowed so that it cannot stop the display.
			Try
				If frmWait.Visible = False Then frmWait.Show()
			Catch ex As Exception
				'do nothing
			End Try

            ' The district is forced to three characters padded with "0" before the lookup. The
            ' result goes through the CurrGLDSYSDISTObject setter, which also sets up the account
            ' control and the grid header.
            CurrGLDSYSDISTObject = GetGLDSYSDistrictObject(CoreRoutines.GetFixedLengthString(CurrDist, 3, "0"), getFullYear(CurrFY))

			frmWait.WaitMessage = "Retrieving warrant address information..."
			' The result may be Nothing; the vendor address code below then falls back to "00".
			CurrDWarrantAddressRecord = WarrantManager.GetD_WARRANT_ADDR(EntryPoint._MySocketProxy,
				New D_WARRANT_ADDRESSSearchParms(CurrDist, CurrFY, CurrWarrantRecord.Value.No))

			'Get details (but only if not autowarrant nnnnnnnn)
			If IsNumeric(CurrWarrantRecord.Value.No) Then
				frmWait.WaitMessage = "Retrieving APY accounts information..."
				CurrAPYAccountsRecords = WarrantManager.GetAPYAccounts(EntryPoint._MySocketProxy,
					New APYAccountsSearchParms(CurrDist, CurrFY, CurrWarrantRecord.Value.No))
			Else
				CurrAPYAccountsRecords = Nothing
			End If

            ' In ADD_MODE the paid date is kept but the number and dates are blanked and the
            ' status reads "New"; a deleted record (status "D") also loses its description.
            If Mode = DATA_FORM_MODE.ADD_MODE Then
                txtWarrantNo.Clear()
                qdpDatePaid.Value = CurrWarrantRecord.Value.DatePaid

                txtEnteredDate.Clear()
                txtActionDate.Clear()

                txtStatus.Text = "New"

                If CurrWarrantRecord.Value.Status = "D" Then
                    txtActionDesc.Clear()
                Else
                    txtActionDesc.Text = Trim(CurrWarrantRecord.Value.Desc)
                End If
            Else
                ' In other modes the stored number, dates, status description and description are
                ' shown.
                txtWarrantNo.Text = CurrWarrantRecord.Value.No

                qdpDatePaid.Value = CurrWarrantRecord.Value.DatePaid
                txtEnteredDate.Text = GetDateInStandardTELTANORFomat(CurrWarrantRecord.Value.DatePaid)

                txtActionDate.Text = GetDateInStandardTELTANORFomat(CurrWarrantRecord.Value.AuditDate)

                txtStatus.Text = ucHandWarrantSearch.GetStatusDescFromCode(CurrWarrantRecord.Value.Status)

                txtActionDesc.Text = Trim(CurrWarrantRecord.Value.Desc)
			End If

			' The vendor is shown as "VeNo/VeAddrNo", for example "1234" with address "01" gives
			' "1234/01"; with no address record the suffix is "/00".
			Dim vendorNo = CurrWarrantRecord.Value.VeNo

			Dim vendorAddrNo = "00"
			If CurrDWarrantAddressRecord Is Nothing = False Then
                vendorNo &= "/" & CurrDWarrantAddressRecord.Value.VeAddrNo
				vendorAddrNo = CurrDWarrantAddressRecord.Value.VeAddrNo
			Else
                vendorNo &= "/00"
			End If

			txtVendorNo.Text = vendorNo
			txtName.Text = Trim(CurrWarrantRecord.Value.Name)
			txtAddress.Text = getVendorAddressFromDwarrantAddress()

			UcVendorDisplay1.VendorNumber = CurrWarrantRecord.Value.VeNo
            UcVendorDisplay1.VendorAddress = vendorAddrNo

			' The district is shown as "DiNo-Name", with a placeholder name when the district
			' lookup returned Nothing.
			Dim dist = CurrWarrantRecord.Value.DiNo
            If CurrGLDSYSDISTObject Is Nothing = False Then
                dist &= "-" & Trim(CurrGLDSYSDISTObject.Value.Name)
            Else
                dist &= "-" & "<Name not available>"
            End If

            txtDistrict.Text = dist
            txtFY.Text = getFullYear(CurrFY)
            txtAmount.Text = FormatNumericString(CurrWarrantRecord.Value.Amount)

			' The title reads txtWarrantNo, which is empty in ADD_MODE, so the title then ends
			' "(Warrant #)".
			Me.Text = "Delete PAY Warrants (Warrant #" & txtWarrantNo.Text & ")"

			'Do the administrivia regardless of Mode
			Try
				' The wait dialog is closed before the flag lists and the grid are loaded.
				frmWait.Close()
			Catch ex As Exception
				'do nothing...
			End Try

            ' These lists are reloaded on each display. Any exception skips the rest of the block
            ' silently; for example, a failure in PopulateLiabilityFlags leaves qlDistrictName
            ' unset.
            Try
                PopulateLiabilityFlags()
                Populate1099Flags()
                PopulateUseTaxFlags()
                LoadDistrictDropdown(cmbDistrict)
                qlDistrictName.Text = GetDistrictName(CurrDist)
            Catch ex As Exception
				'do nothing...
			End Try

            If CurrAPYAccountsRecords Is Nothing = False Then

                If CurrAPYAccountsRecords.APYAccounts Is Nothing = False AndAlso CurrAPYAccountsRecords.APYAccounts.Length >= 1 Then

                    ' Lookup on the account control is switched off before ClipText is written for
                    ' each row.
                    qacAccount.AllowLookUp = False
                    Dim row = 0
                    ' The previous menu and toolbar states are saved and both are disabled,
                    ' because DoEvents in the loop lets queued clicks run. The Finally block
                    ' restores the saved states even if filling fails.
                    Dim msWasEnabled = msMain.Enabled
                    Dim tsWasEnabled = tsMain.Enabled
                    msMain.Enabled = False
                    tsMain.Enabled = False
                    Try
                        grdDetails.Rows.Clear()
                        ' All rows are created and numbered up front, so the row counter in the
                        ' loop follows the order of the APYAccounts array, starting at 0.
                        grdDetails.AddRow(CurrAPYAccountsRecords.APYAccounts.Length)
                        Me.RenumberLines()

                        For Each APYRec In CurrAPYAccountsRecords.APYAccounts

                            ' The account control receives each account class before FormatAcct
                            ' formats that value for the account column.
                            qacAccount.ClipText = APYRec.Value.Acctclass

                            grdDetails.SetCellValue(grdDetails.Columns(ACCTNUM).Index, row,
                                                    qacAccount.FormatAcct(APYRec.Value.Acctclass))

                            Dim amount = FormatNumericString(APYRec.Value.Amount)
                            grdDetails.SetCellValue(grdDetails.Columns(PAYMENT).Index, row, amount)

                            grdDetails.SetCellValue(grdDetails.Columns(DESCRIPTION).Index, row, APYRec.Value.InvNo)
                            grdDetails.SetCellValue(grdDetails.Columns(LIABFLAG).Index, row, APYRec.Value.LiabFlag)
                            grdDetails.SetCellValue(grdDetails.Columns(UTFLAG).Index, row, APYRec.Value.UtFlag)
                            grdDetails.SetCellValue(grdDetails.Columns(TEN99FLAG).Index, row, APYRec.Value.Aa1099Flag)
                            grdDetails.EndEdit()
                            Application.DoEvents()
                            row += 1

                        Next

                        Application.DoEvents()

                        ' The total is recomputed once, after every row has been filled.
                        UpdatePaymentTotal()
                        Application.DoEvents()
                    Finally
                        msMain.Enabled = msWasEnabled
                        tsMain.Enabled = tsWasEnabled
                    End Try
                End If
            End If
		End If

	End Sub

	''' <summary>
	''' Mode is forced to NOEDIT_MODE here, but SetApplicableMode can still change it to ADD_MODE
	''' for a write user whose record is unnumbered or deleted.
	''' </summary>
	Public Sub DisplayData(data As Object) Implements IDataForm.DisplayData
		'Linkages so other display methods work

		Mode = TELTANOREnumerations.DATA_FORM_MODE.NOEDIT_MODE

		' Nothing keeps the record already set. Data that is not a WarrantRecord makes TryCast set
		' the record to Nothing, so only the form clear runs.
		If data Is Nothing = False Then
			'Unless data has value, use CurrApyRecord provided by Central Menu
			CurrWarrantRecord = TryCast(data, WarrantRecord)
		End If

		DisplayData()
    End Sub

	''' <summary>
	''' The caller's mode still passes through SetApplicableMode. For example, EDIT_MODE for a write
	''' user with a numbered, non-deleted record ends as NOEDIT_MODE.
	''' </summary>
	Public Sub DisplayData(data As Object, formMode As TELTANOREnumerations.DATA_FORM_MODE) Implements IDataForm.DisplayData
		'Linkages so other display methods work
		Me.Mode = formMode

		If data Is Nothing = False Then
			'Unless data has value, use CurrApyRecord provided by Central Menu
            CurrWarrantRecord = TryCast(data, WarrantRecord)
		End If

		DisplayData()
    End Sub

#End Region

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' We shouldn't be adding at all. This is just a warrant deletion screen.
    ''' Save appears to kind of work for us, but not really.
    ''' Only Clear, Exit, PrintScreen, GridOutput and Refresh seem pertinent
    ''' </summary>
	Private Sub SetApplicableMode()
        ' Any security flag other than "W" gives NOEDIT_MODE. For "W", ADD_MODE is kept; otherwise
        ' a missing record, an empty number or status "D" gives ADD_MODE, and everything else
        ' gives NOEDIT_MODE, so EDIT_MODE never survives this method.
        If MyLinkNode.SecurityFlag <> "W" Then
            Mode = DATA_FORM_MODE.NOEDIT_MODE
        ElseIf Mode <> DATA_FORM_MODE.ADD_MODE Then
            If CurrWarrantRecord Is Nothing OrElse
                    Format(CurrWarrantRecord.Value.No, "") = "" OrElse
                    Format(CurrWarrantRecord.Value.Status, "") = "D" Then
                Mode = DATA_FORM_MODE.ADD_MODE
            Else
                Mode = DATA_FORM_MODE.NOEDIT_MODE
            End If
        End If
	End Sub

    Private Sub PeformStartupChores()

        Me.SetupToolbarAndMenus()

        ' The status strip is built after the toolbar and menus have their images.
        _SSManager = New TELTANORNetBase.TELTANORStatusStripManager(Me)
        ChangeDatePickerStyle(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, True, False, True, True, True, _
                                           TELTANOREnumerations.TELTANORStatusStripMode.REAL_TIME_MODE, TELTANOREnumerations.DATA_FORM_MODE.EDIT_MODE)

        'State Agnostic
        ClearDatesOnForm(Me)
        ' Mode is set before GetUserSec, which reads Mode to decide whether the district combo is
        ' editable.
        If (MyLinkNode.SecurityFlag <> "W") Then    'IF NOT WRITE, DONT LET EM SAVE or Change
            Mode = DATA_FORM_MODE.NOEDIT_MODE
        End If
        PopulateDistricts()
        PopulateLiabilityFlags()
        PopulateUseTaxFlags()
        GetProgramOption()
        GetUserSec()
        qlDistrictName.Text = ""

    End Sub

    Private Sub SetupToolbarAndMenus()

        tsmSaveAndReturn.Image = TELTANORGlobal.GetTELTANORIcon("icoFLOPPY_RETURN24").ToBitmap()
        tsbSaveAndReturn.Image = tsmSaveAndReturn.Image
        tsbSaveAndReturn.ToolTipText = tsmSaveAndReturn.Text & " [" & tsmSaveAndReturn.ShortcutKeyDisplayString & "]"

        tsmSaveAndStay.Image = TELTANORGlobal.GetTELTANORIcon("icoFLOPPY24").ToBitmap()
        tsbSaveAndStay.Image = tsmSaveAndStay.Image
        tsbSaveAndStay.ToolTipText = tsmSaveAndStay.Text & " [" & tsmSaveAndStay.ShortcutKeyDisplayString & "]"

		tsmClear.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap()
		tsbClear.Image = tsmClear.Image
		tsbClear.ToolTipText = tsmClear.Text & " [" & tsmClear.ShortcutKeyDisplayString & "]"

		tsmExit.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap()
		tsbExit.Image = tsmExit.Image
		tsbExit.ToolTipText = "Close" & " [" & tsmExit.ShortcutKeyDisplayString & "]"

		tsmDeleteWarrant.Image = TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap()
		tsbDeleteWarrant.Image = tsmDeleteWarrant.Image
		tsbDeleteWarrant.ToolTipText = tsmDeleteWarrant.Text & " [" & tsmDeleteWarrant.ShortcutKeyDisplayString & "]"

		tsmAdd.Image = TELTANORGlobal.GetTELTANORIcon("icoCREATE24").ToBitmap()
		tsbAdd.Image = tsmAdd.Image
		tsbAdd.ToolTipText = tsmAdd.Text & " [" & tsmAdd.ShortcutKeyDisplayString & "]"

		tsmClearAccounts.Image = TELTANORGlobal.GetTELTANORIcon("icoWIZARD24").ToBitmap()
		tsbClearAccounts.Image = tsmClearAccounts.Image
		tsbClearAccounts.ToolTipText = tsmClearAccounts.Text & " [" & tsmClearAccounts.ShortcutKeyDisplayString & "]"

		tsmRemoveSelectedAccountRow.Image = TELTANORGlobal.GetTELTANORIcon("icoREMOVEROW16").ToBitmap()
		tsbRemoveSelectedAccountRow.Image = tsmRemoveSelectedAccountRow.Image
		tsbRemoveSelectedAccountRow.ToolTipText = tsmRemoveSelectedAccountRow.Text & " [" & tsmRemoveSelectedAccountRow.ShortcutKeyDisplayString & "]"

		tsmAddAccountRow.Image = TELTANORGlobal.GetTELTANORIcon("icoADDROW24").ToBitmap()
		tsbAddAccountRow.Image = tsmAddAccountRow.Image
		tsbAddAccountRow.ToolTipText = tsmAddAccountRow.Text & " [" & tsmAddAccountRow.ShortcutKeyDisplayString & "]"

		tsmPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap()
		tsbPrintScreen.Image = tsmPrintScreen.Image
		tsbPrintScreen.ToolTipText = "Print Screen" & " [" & tsmPrintScreen.ShortcutKeyDisplayString & "]"

		tsmGridOutput.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap()
		tsbGridOutput.Image = tsmGridOutput.Image
		tsbGridOutput.ToolTipText = tsmGridOutput.Text & " [" & tsmGridOutput.ShortcutKeyDisplayString & "]"
	End Sub

    Private Sub GetProgramOption()
        Dim strData As String
        ' First Try the user's DiNo

        _AllowNegativeOrZeroTotal = False


        ' The option is looked up for the user's district first and then for "00". Only a first
        ' character of "Y" enables _AllowNegativeOrZeroTotal; "YN" gives True, and no data from
        ' either lookup leaves it False.
        Dim PROGRAM_OPTION As GLDSYS.PROGRAM_OPTION = GlobalServerCalls.GetProgramOption(TELTANORClass.UserDiNo, "WARAPH")


        If PROGRAM_OPTION.Data Is Nothing Then
            PROGRAM_OPTION = GlobalServerCalls.GetProgramOption("00", "WARAPH")
        End If

        If PROGRAM_OPTION.Data Is Nothing = False Then
            strData = PROGRAM_OPTION.Data
            _AllowNegativeOrZeroTotal = (Mid(strData, 1, 1) = "Y")
        End If

    End Sub

	Private Sub GetUserSec()
        ' The district combo is editable only in ADD_MODE, and only when the user can change
        ' districts and is not read-only.
        If Mode = DATA_FORM_MODE.ADD_MODE Then
            'Only allow editing of district IF we CAN actually change the district 
            '(and of course there is no reason to put in a warrant for a district you can't affect)
            cmbDistrict.Editable = USERSEC_WARAPH.CanChangeDistrict AndAlso (Not USERSEC_WARAPH.IsReadOnly)
        Else
            cmbDistrict.Editable = False
        End If

        'Check
        If USERSEC_WARAPH.IsReadOnly Then grdDetails.Editable = False
    End Sub

    Private Sub PopulateDistricts()
        ' This is the startup load with explicit options; DisplayData calls LoadDistrictDropdown
        ' again on the same combo with no further arguments.
        LoadDistrictDropdown(cmbDistrict, True, False, "  ", False, False)
    End Sub

#End Region

#Region " Event Handlers "

	'Toolbar/Menu Related
	''' <summary>
	''' Returns if no menu item found to handle click.
	''' 
	''' Doesn't do any menu validation since we're only interested in getting
	''' input and if their choice has some problem the necessary sub should do the verifying
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub CentralMenuClickHandler(sender As System.Object, e As System.EventArgs) _
		Handles tsmExit.Click, tsbExit.Click, _
			tsmAdd.Click, tsbAdd.Click, _
			tsmSaveAndReturn.Click, tsbSaveAndReturn.Click, _
			tsmSaveAndStay.Click, tsbSaveAndStay.Click, _
			tsmClear.Click, tsbClear.Click, _
			tsmShowStatus.Click, _
			tsmClearAccounts.Click, tsbClearAccounts.Click, _
			tsmRemoveSelectedAccountRow.Click, tsbRemoveSelectedAccountRow.Click, _
			tsmAddAccountRow.Click, tsbAddAccountRow.Click, _
			tsmPrintScreen.Click, tsbPrintScreen.Click, _
			tsmDeleteWarrant.Click, tsbDeleteWarrant.Click, _
			tsmGridOutput.Click, tsbGridOutput.Click, _
			tsmRefresh.Click

		' Every listed toolbar button and menu item reaches the same dispatcher.
		HandleMenuItemClick(sender, e)
	End Sub

	Private Sub HandleMenuItemClick(sender As Object, e As EventArgs)
		If sender Is Nothing = False Then
			Dim menuItem As ToolStripItem = TryCast(sender, ToolStripItem)

			If menuItem Is Nothing = False Then
				Me.Cursor = Cursors.WaitCursor

				' Mid from position 4 drops the three-letter prefix, so "tsmAdd" and "tsbAdd" both
				' select "Add". A new item must follow this naming to be dispatched, and a name
				' with no matching case does nothing.
				Select Case Mid(menuItem.Name, 4)
					Case "Exit"
						Me.Close()

                    Case "DeleteWarrant"
                        DeleteWarrant()

                    Case "Add"
                        ' Add only clears the number and switches the mode; the other fields keep
                        ' what they show.
                        txtWarrantNo.Clear()
                        Mode = DATA_FORM_MODE.ADD_MODE
                        txtWarrantNo.Enabled = False
                        txtWarrantNo.Enabled = True

                        txtWarrantNo.Focus()

                    Case "SaveAndReturn"
                        ' The menu and toolbar are disabled during the save to block repeat
                        ' clicks, then set back to True rather than to their earlier states.
                        msMain.Enabled = False
                        tsMain.Enabled = False

                        SaveAndReturn()

                        msMain.Enabled = True
                        tsMain.Enabled = True

                    Case "SaveAndStay"
                        msMain.Enabled = False
                        tsMain.Enabled = False

                        SaveAndStay()

                        msMain.Enabled = True
                        tsMain.Enabled = True

                    Case "Clear"
                        ClearForm()

                    Case "ClearAccounts"
                        ClearAccounts()

                    Case "RemoveSelectedAccountRow"
                        RemoveSelectedAccountRow()

                    Case "AddAccountRow"
                        AddAccountRow()

                    Case "PrintScreen"
                        PrintForm(Me)

                    Case "GridOutput"
                        grdDetails.OutputGrid()

                    Case "ShowStatus"
                        TELTANORGlobal.ShowStatus("Client server activity")

                    Case "Refresh"
                        RefreshData()

                End Select

				Me.Cursor = Cursors.Default
			End If
        End If
    End Sub

    Private Sub RefreshData()
        ' Refresh runs only for a numeric warrant number. The search uses the district selected in
        ' cmbDistrict rather than CurrDist, and the two-digit year.
        If CurrWarrantRecord Is Nothing = False AndAlso IsNumeric(CurrWarrantRecord.Value.No) Then
            Dim searchParms As HANDWarrantSearchParms = New HANDWarrantSearchParms()

            Dim WarrantNo = CurrWarrantRecord.Value.No

            Try 'attempt lookup
                searchParms.WarrantType = "APY"
                ' The same number is both ends of the range and both dates are ZERO_DATE, so the
                ' search asks for just this one APY warrant.
                searchParms = New WarrantManager.HANDWarrantSearchParms(searchParms.WarrantType, GetSelectedListItemTagString(cmbDistrict), _
                                    CurrFY2, WarrantNo, WarrantNo, TELTANORDateTimePicker2.ZERO_DATE, TELTANORDateTimePicker2.ZERO_DATE, "A")

                Dim warrantArray = GetWarrants(searchParms)

                ' The guards are checked left to right; the first warrant with a non-Nothing
                ' number replaces the record and is redisplayed.
                If warrantArray Is Nothing = False AndAlso warrantArray.Warrants Is Nothing = False AndAlso
                            warrantArray.Warrants.Length > 0 AndAlso warrantArray.Warrants(0).Value.No Is Nothing = False Then

                    CurrWarrantRecord = warrantArray.Warrants(0)
                    DisplayData()
                Else
                    Dim message = "Could not retrieve warrant #" & WarrantNo

                    MessageBox.Show(message, "Refresh Data", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1,
                                    "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft)
                End If

            Catch ex As Exception
                ' Any exception from the lookup or the redisplay is reported with its message
                ' instead of propagating.
                MessageBox.Show("Could not refresh warrant #" & WarrantNo & ": " & ex.Message, "Refresh Data", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1,
                                "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Nothing happens without a record.
    ''' </summary>
    Private Sub DeleteWarrant()

        If Not CurrWarrantRecord Is Nothing Then

            Dim parms As New DeleteHandWarrantParms

            ' The full year and the district as stored are sent to the delete call.
            parms.Year4 = CurrFY
            parms.DiNo = CurrDist
            parms.WarrantNo = CurrWarrantRecord.Value.No

            Dim response = WarrantManager.DeleteWarrant(EntryPoint._MySocketProxy, parms)

            ' The response text is shown whether or not the delete succeeded.
            DisplayStatus(response.ToString())

            If (response.IsOK) Then

                ' On success the record is dropped and the form switches to ADD_MODE, but the
                ' fields on screen are not cleared here.
                CurrWarrantRecord = Nothing
                Mode = DATA_FORM_MODE.ADD_MODE

                Try
                    ' A failure to update the main form's search results is ignored, so it cannot
                    ' mask a delete that has already succeeded.
                    EntryPoint._mainForm.UpdateSearchHandWarrantResultsDeleted(parms.WarrantNo)
                Catch ex As Exception
                    'do nothing
                End Try
            End If
        End If
    End Sub

	''' <summary>
	''' Copies a toolbar button's enabled state to the menu item with the same suffix, for example
	''' "tsbAdd" to "tsmAdd".
	''' </summary>
	Private Sub CentralEnabledChangedHandler(sender As System.Object, e As System.EventArgs) _
		Handles tsbAdd.EnabledChanged, tsbSaveAndStay.EnabledChanged,
				tsbSaveAndReturn.EnabledChanged, tsbClear.EnabledChanged,
				tsbRemoveSelectedAccountRow.EnabledChanged, tsbPrintScreen.EnabledChanged,
				tsbGridOutput.EnabledChanged,
				tsbClearAccounts.EnabledChanged, tsbExit.EnabledChanged,
				tsbDeleteWarrant.EnabledChanged

		If sender Is Nothing = False Then
			' CType would throw for anything but a ToolStripButton; every event listed above comes
			' from one.
			Dim toolbarItem As ToolStripButton = CType(sender, ToolStripButton)

			Dim menuItemName As String = "tsm" & toolbarItem.Name.Substring(3)

			Dim menuItem As ToolStripMenuItem = Nothing

			'Loop through all MenuItems of first level of for security and link menuItems
			For i As Integer = 0 To msMain.Items.Count - 1
				' Each top-level menu is searched; a top-level item that is not a
				' ToolStripMenuItem throws on the cast and is skipped. Any top-level menu that
				' contains the name has that item updated.
				Try
					menuItem = CType(CType(msMain.Items.Item(i), ToolStripMenuItem).DropDownItems.Item(menuItemName), ToolStripMenuItem)
				Catch ex As Exception
					'do nothing...Expected
					Continue For
                End Try

                ' The name lookup yields Nothing when a menu lacks the item, so only found items
                ' are changed.
                If menuItem Is Nothing = False Then
                    menuItem.Enabled = toolbarItem.Enabled
                End If
            Next
        End If
    End Sub

#End Region

End Class
