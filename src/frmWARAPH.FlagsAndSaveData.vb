' Hand-warrant form logic that fills the grid's flag drop-downs, gathers the screen into a warrant
' record with its address, checks it and adds it through AddWarrant. SaveData drives the save in a
' fixed order: it commits the grid edit, then GetData builds _tempWarrantRecord and calls
' GetAccounts and GetWarrantAddresses. ValidateData then checks those records and stops at the
' first problem. Finally AddWarrant runs, and the outcome goes to DisplayStatus and a message box.
' SetFormMode switches toolbar buttons, grid columns and field editability between read-only and
' new-record modes, and the Mode property calls it on every assignment.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Utilities

Partial Public Class frmWARAPH
    Inherits System.Windows.Forms.Form
    Implements IDataForm

#Region "Private Constants"
    'Liability grid columns
    Private Const ACCTLOOKUP As String = "colAcctLookup"
    ''' <summary>
    ''' Payment cell of each account line; ValidateData moves the editor here when a line's amount
    ''' is missing or zero.
    ''' </summary>
    Private Const PAYMENT As String = "colPayment"
    ''' <summary>
    ''' Combo column whose items PopulateLiabilityFlags rebuilds as blank, N and Y.
    ''' </summary>
    Private Const LIABFLAG As String = "colLiabFlag"
    'extra UTax columns
    Private Const UTFLAG As String = "colUTFlag"
    ''' <summary>
    ''' Use tax amount column; both SetFormMode branches make it read-only, so it is not typed into
    ''' in either mode.
    ''' </summary>
    Private Const UTAMT As String = "colUTAmt"
    'variables for readability of code
    Private Const TEN99FLAG As String = "col1099"
    ''' <summary>
    ''' The PO number and PO line columns are hidden in both read-only and new-record modes.
    ''' </summary>
    Private Const PONUMBER As String = "colPONumber"
    Private Const POLINE As String = "colPOLine"
#End Region

#Region "Private Variables"
#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Rebuilds the liability flag choices from scratch so repeated calls do not pile up entries. A
    ''' single space comes first for no flag, then each visible character of "NY", and finally N and
    ''' Y only if still absent, giving blank, N, Y. Clearing is wrapped in Try so a failure there
    ''' does not stop the list being refilled.
    ''' </summary>
    Private Sub PopulateLiabilityFlags()
        'cell refers to a control embedded in the cell
        Dim liabflagCombo As DataGridViewComboBoxColumn = grdDetails.Columns(LIABFLAG)
        Try
            liabflagCombo.Items.Clear()
        Catch ex As Exception

        End Try
        liabflagCombo.Items.Add(Space(1))
        For Each c As Char In "NY"
            If c > Chr(32) Then
                liabflagCombo.Items.Add(c.ToString)
            End If
        Next
        If Not liabflagCombo.Items.Contains("N") Then
            liabflagCombo.Items.Add("N")
        End If
        If Not liabflagCombo.Items.Contains("Y") Then
            liabflagCombo.Items.Add("Y")
        End If
    End Sub

    ''' <summary>
    ''' Same scheme as the liability list, but the letters come from UcVendorDisplay1.The1099stuff,
    ''' skipping characters at or below space. N and Y are appended afterwards when that string
    ''' lacks them. For example a value of "Y 7" gives blank, Y, 7, N.
    ''' </summary>
    Private Sub Populate1099Flags()
        'cell refers to a control embedded in the cell
        Dim t99flagCombo As DataGridViewComboBoxColumn = grdDetails.Columns(TEN99FLAG)
        Try
            t99flagCombo.Items.Clear()
        Catch ex As Exception

        End Try
        t99flagCombo.Items.Add(Space(1))
        For Each c As Char In UcVendorDisplay1.The1099stuff.ToCharArray
            If c > Chr(32) Then
                t99flagCombo.Items.Add(c.ToString)
            End If
        Next
        If Not t99flagCombo.Items.Contains("N") Then
            t99flagCombo.Items.Add("N")
        End If
        If Not t99flagCombo.Items.Contains("Y") Then
            t99flagCombo.Items.Add("Y")
        End If
    End Sub

    ''' <summary>
    ''' Fills the use tax flag combo with N, plus each of Y, 1 and 2 whose computed rate is
    ''' positive, shown as the flag, a dash and the rate. Returns without touching the grid when it
    ''' has no columns or no use tax column, since the lookups below would fail.
    ''' </summary>
    Private Sub PopulateUseTaxFlags()
        If grdDetails.Columns.Count = 0 OrElse grdDetails.Columns(UTFLAG) Is Nothing Then
            Exit Sub
        End If
        ' The column is fetched by the index of the named column and taken as a
        ' DataGridViewComboBoxColumn, so that column has to be built as a combo.
        Dim utCombo As DataGridViewComboBoxColumn = grdDetails.Columns(grdDetails.Columns(UTFLAG).Index)
        ' One scratch detail record is reused for every flag; only ApdtUFlag changes between
        ' ComputeUTax calls.
        Dim utApDetail As New APDetailRecord
        Dim u() As String = {"N", "Y", "1", "2"}
        Try
            utCombo.Items.Clear()
        Catch ex As Exception

        End Try

        ' Index 0 (N) is added as is; the others are priced first. Example: if ComputeUTax sets a
        ' rate of 7.25 for Y, 0 for 1 and 8 for 2, the items are N, "Y - 7.25" and "2 - 8".
        For i As Integer = 0 To u.Length - 1 'per interface specs
            If i > 0 Then
                ' Value is read out, its flag changed and written back, so the new flag is what
                ' ComputeUTax sees whether or not Value hands back a copy.
                Dim utDetailValue As GLDSYS.D_AP_DETAIL = utApDetail.Value
                utDetailValue.ApdtUFlag = u(i)
                utApDetail.Value = utDetailValue
                ComputeUTax(utApDetail)
                If utApDetail.Value.ApdtUTrate > 0 Then
                    utCombo.Items.Add(utApDetail.Value.ApdtUFlag & " - " & utApDetail.Value.ApdtUTrate.ToString)
                End If
            Else
                utCombo.Items.Add(u(i))
            End If
        Next
        grdDetails.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    ''' <summary>
    ''' Resets the account number cell of the given row to an empty account. A string of spaces as
    ''' long as the account class length goes into qacAccount, and its formatted form is written to
    ''' the cell; a length of 12 gives twelve spaces passed through FormatAcct. Nothing happens when
    ''' no CurrGLDSYSDISTObject is loaded.
    ''' </summary>
    Private Sub SetAccountQ(ByVal row As Integer)
        If CurrGLDSYSDISTObject IsNot Nothing Then
            Dim clipLen As Integer = CurrGLDSYSDISTObject.Value.AcctclassLen
            Dim clipText As String = New String(" "c, clipLen)
            qacAccount.ClipText = clipText
            Me.grdDetails.SetCellValue(grdDetails.Columns(ACCTNUM).Index, row, qacAccount.FormatAcct(clipText))
        End If
    End Sub

#End Region

#Region "Private Methods in other Interfaces"
    ''' <summary>
    ''' Builds a fresh _tempHandWarrantAddressRecord on every call, so no address from an earlier
    ''' save carries over. With no current vendor record it stays as newly created.
    ''' </summary>
    Private Sub GetWarrantAddresses()
        'First compute and update 01089_WARRANT_ADDRESS based on Vendor Address Number and Vendor Main Record
        _tempHandWarrantAddressRecord = New WarrantManager.AddHANDWarrantAddressRecord()
        If UcVendorDisplay1.CurrVendorRecord Is Nothing = False Then
            With _tempHandWarrantAddressRecord
                .VendorAddressNo = UcVendorDisplay1.VendorAddress

                ' Address number 00 selects the vendor's main name and address; any other number
                ' selects the remit fields of the same vendor record.
                If .VendorAddressNo = "00" Then
                    .RemitName = UcVendorDisplay1.CurrVendorRecord.Value.Name
                    .WrAddress1 = UcVendorDisplay1.CurrVendorRecord.Value.Addr1
                    .WrAddress2 = UcVendorDisplay1.CurrVendorRecord.Value.Addr2
                    .WrAddress3 = UcVendorDisplay1.CurrVendorRecord.Value.Addr3
                    .WrCity = UcVendorDisplay1.CurrVendorRecord.Value.City
                    .WrState = UcVendorDisplay1.CurrVendorRecord.Value.State
                    .WrZip = UcVendorDisplay1.CurrVendorRecord.Value.Zip
                Else
                    ' The remit name is turned into text with Format and an empty format string,
                    ' then trimmed; the main-address branch copies the name untrimmed.
                    .RemitName = Trim(Format(UcVendorDisplay1.CurrVendorRecord.Value.Rname, ""))
                    .WrAddress1 = UcVendorDisplay1.CurrVendorRecord.Value.Raddr1
                    .WrAddress2 = UcVendorDisplay1.CurrVendorRecord.Value.Raddr2
                    .WrAddress3 = UcVendorDisplay1.CurrVendorRecord.Value.Raddr3
                    .WrCity = UcVendorDisplay1.CurrVendorRecord.Value.Rcity
                    .WrState = UcVendorDisplay1.CurrVendorRecord.Value.Rstate
                    .WrZip = UcVendorDisplay1.CurrVendorRecord.Value.Rzip
                End If

            End With
        End If
    End Sub
    ''' <summary>
    ''' Formats the current warrant address record as display text: each non-blank street line is
    ''' trimmed and put on its own line, then "City, State Zip" goes on the last line. Returns
    ''' Nothing when there is no record.
    ''' </summary>
    Private Function getVendorAddressFromDwarrantAddress() As String
        Dim sb As New Text.StringBuilder
        With sb
            If CurrDWarrantAddressRecord Is Nothing Then Return Nothing
            If Not String.IsNullOrEmpty(Trim(CurrDWarrantAddressRecord.Value.VeAddr1)) Then
                .AppendLine(CurrDWarrantAddressRecord.Value.VeAddr1.Trim)
            End If
            If Not String.IsNullOrEmpty(Trim(CurrDWarrantAddressRecord.Value.VeAddr2)) Then
                .AppendLine(CurrDWarrantAddressRecord.Value.VeAddr2.Trim)
            End If
            If Not String.IsNullOrEmpty(Trim(CurrDWarrantAddressRecord.Value.VeAddr3)) Then
                .AppendLine(CurrDWarrantAddressRecord.Value.VeAddr3.Trim)
            End If
            ' The comma and space after the city are only wanted when a state follows; the else
            ' branch below takes them off.
            If Not String.IsNullOrEmpty(Trim(CurrDWarrantAddressRecord.Value.VeCity)) Then
                .Append(CurrDWarrantAddressRecord.Value.VeCity.Trim)
                .Append(", ")
            End If
            If Not String.IsNullOrEmpty(Trim(CurrDWarrantAddressRecord.Value.VeState)) Then
                .Append(CurrDWarrantAddressRecord.Value.VeState.Trim)
                .Append(" ")
            Else
                ' With no state, the two characters just appended after the city are removed and a
                ' space put in their place. City Avon, no state and zip 12345 gives "Avon 12345"
                ' rather than "Avon, 12345". The Try keeps a builder shorter than two characters
                ' from raising.
                Try
                    .Remove(.Length - 2, 2) 'remove comma
                    .Append(" ")
                Catch ex As Exception

                End Try
            End If
            If Not String.IsNullOrEmpty(Trim(CurrDWarrantAddressRecord.Value.VeZip)) Then
                .Append(CurrDWarrantAddressRecord.Value.VeZip.Trim)
            End If
        End With
        Return sb.ToString
    End Function

#End Region


#Region " IDataForm Prop and Methods Implementation "

#Region " Public Properties and Methods "

    Public Sub DisplayStatus(ByVal msg As String) Implements IDataForm.DisplayStatus
        'if SSManager is nothing, that means that the form is being called from a GLDisplay form and we are using a hidden sbar on the underlying main form
        If SSManager IsNot Nothing Then
            SSManager.setStatusMessage(msg)
        End If
    End Sub

    ''' <summary>
    ''' Copies the screen into _tempWarrantRecord for ValidateData and the add, then fills the
    ''' accounts and the address. UpdatePaymentTotal runs first so txtTotalPayment reflects the
    ''' current grid lines before it is parsed.
    ''' </summary>
    Public Sub GetData() Implements IDataForm.GetData

        'get both UI code and code for Warrant and accounts Records
        'First Compute the warrant record and then the warrant accounts records
        _tempWarrantRecord = New WarrantManager.WarrantRecord()

        'ComputePaymentTotal
        UpdatePaymentTotal()

        ' The amount is the total text with the dollar sign removed, and TryParse leaves 0 when it
        ' does not parse. Audit, process and reference fields and the flag are left blank or zero,
        ' reissue number and SSN are zero-filled, and status is O.
        Dim newWarrant As New GLDSYS.WARRANT("")
        With newWarrant
            'WarrantRecord
            Double.TryParse(Replace(txtTotalPayment.Text, "$", ""), .Amount)
            .AuditId = ""
            .AuditTime = 0
            .DatePaid = qdpDatePaid.DateOnScreen
            .Desc = Trim(txtActionDesc.Text)
            .DiNo = GetSelectedListItemTagString(cmbDistrict)
            .Flag = ""


            ' The warrant name is the vendor's remit name when that is non-blank, otherwise the
            ' vendor name without address; with no vendor record it is empty.
            If UcVendorDisplay1.CurrVendorRecord Is Nothing Then
                .Name = ""
            Else
                If Trim(UcVendorDisplay1.CurrVendorRecord.Value.Rname) <> "" Then
                    .Name = Trim(UcVendorDisplay1.CurrVendorRecord.Value.Rname)
                Else
                    .Name = UcVendorDisplay1.VendorNameWithoutAddress
                End If
            End If

            Dim theWarrantNo As String
            theWarrantNo = Trim(txtWarrantNo.Text)
            ' A non-blank number is brought to a fixed length of 8 with '0' as fill; a blank
            ' number stays blank so ValidateData can reject it.
            If theWarrantNo <> "" Then theWarrantNo = CoreRoutines.GetFixedLengthString(theWarrantNo, 8, "0"c, False)
            .No = theWarrantNo
            .ProcessTime = 0
            .ProcessId = ""
            .RefDi = ""
            .RefNo = ""
            .RefType = ""
            .RefYr = ""
            .ReissueNo = "00000000"
            .Ssn = "000000000"
            .Status = "O"
            ' VeNo stays blank unless the vendor control reports a valid vendor, which makes
            ' ValidateData stop with "Vendor required".
            If UcVendorDisplay1.IsVendorValid = True Then
                .VeNo = UcVendorDisplay1.VendorNumber
            Else
                .VeNo = ""
            End If
            .YrNo = TELTANORClass.UserYear
            _tempWarrantRecord.Value = newWarrant

        End With

        'Accounts Records - Here we don't create a WarrantAccountsRecord
        GetAccounts()
        'Address
        GetWarrantAddresses()

    End Sub
    Public Sub GetData(ByVal parms As Object) Implements IDataForm.GetData

    End Sub

    ''' <summary>
    ''' Get always returns red.
    ''' </summary>
    Public Property HatchColor() As System.Drawing.Color Implements IDataForm.HatchColor
        Get
            Return Color.Red
        End Get
        Set(ByVal Value As System.Drawing.Color)

        End Set
    End Property

    ''' <summary>
    ''' Reads the number of CurrWarrantRecord, which SaveData sets to Nothing after a successful
    ''' add.
    ''' </summary>
    Public ReadOnly Property ID() As String Implements IDataForm.ID
        Get
            Return CurrWarrantRecord.Value.No
        End Get
    End Property

    Public Property IsDirty() As Boolean Implements IDataForm.IsDirty
        Get
            Return _isDirty
        End Get
        Set(ByVal Value As Boolean)
            _isDirty = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting Mode stores the value and applies it at once through SetFormMode, so toolbar and
    ''' field states follow every mode change.
    ''' </summary>
    Public Property Mode() As DATA_FORM_MODE Implements IDataForm.Mode
        Get
            Return _mode
        End Get
        Set(ByVal Value As DATA_FORM_MODE)
            _mode = Value
            SetFormMode(Value)
        End Set
    End Property

    ''' <summary>
    ''' Runs the whole save: commit the grid, GetData, ValidateData, then AddWarrant. _AddSucceeded
    ''' is reset first, so a failed validation or a thrown add returns False. Validation failures
    ''' appear only in the status bar, while add results are also shown in a message box.
    ''' </summary>
    Public Function SaveData() As Boolean Implements IDataForm.SaveData

        'get focus - data in a grid Cell does not get set until the cell loses focus
        Dim msg As String = ""
        _AddSucceeded = False 'set the status 

        ' EndEdit, moving focus to txtWarrantNo and pumping messages let the grid commit the cell
        ' being edited before GetData reads it.
        grdDetails.EndEdit()
        txtWarrantNo.Focus()
        Application.DoEvents()

        DisplayStatus("Getting Data ...")
        GetData()

        If ValidateData() Then
            DisplayStatus("Saving ...")
            Try
                'Perform Add
                AddWarrant() 'also sets the liability allocation flags
                ' The result comes from _AddSucceeded, then from WarrantManager's warrant and
                ' account results in that order, so a warrant failure is reported ahead of an
                ' account failure.
                If _AddSucceeded Then
                    msg = "Hand Warrant " & txtWarrantNo.Text & " was successfully added"
                ElseIf WarrantManager._AddWarrantsResult = False Then
                    msg = "Add Hand Warrant failed: " & WarrantManager._AddWarrantsFailedReason
                ElseIf WarrantManager._AddWarrantAccountsResult = False Then
                    msg = "Add Hand Warrant Account failed: " & WarrantManager._AddWarrantAccountsFailedReason
                End If
            Catch thrownException As Exception
                msg = "Add Hand Warrant failed: " & thrownException.Message
            End Try
            DisplayStatus(msg)
            MessageBox.Show(msg, "")

            'Deselect saved data from grid - we must call the search function so that the grid gets updated
            If _AddSucceeded Then 'use the Hand warrant Search Parms
                ' The message above and this search both use txtWarrantNo.Text, so the field is
                ' cleared only after them. The search covers just this warrant number with zero
                ' dates. An error in the refresh is swallowed and the method still returns True.
                Try
                    Dim hwsp As WarrantManager.HANDWarrantSearchParms
                    hwsp = New WarrantManager.HANDWarrantSearchParms( _
                                                      "APY", _
                                                      CurrDist, CurrFY, _
                                                      txtWarrantNo.Text, txtWarrantNo.Text, _
                                                      TELTANORDateTimePicker2.ZERO_DATE, TELTANORDateTimePicker2.ZERO_DATE, _
                                                      "A")
                    EntryPoint._mainForm.UpdateSearchHandWarrantResults(hwsp)
                    CurrWarrantRecord = Nothing 'So Refresh will access Add
                    ' The saved number now exists, so it is cleared for the next warrant.
                    txtWarrantNo.Clear()
                Catch ex As Exception

                End Try


            End If

        End If
        Return _AddSucceeded
    End Function


    Public Function SaveData(ByVal data As Object) As Boolean Implements IDataForm.SaveData

    End Function

    Public Sub SetDirtyFlag() Implements IDataForm.SetDirtyFlag

        Me.IsDirty = True

    End Sub
    ''' <summary>
    ''' Reapplies the stored mode without changing it.
    ''' </summary>
    Public Sub SetFormMode() Implements IDataForm.SetFormMode
        SetFormMode(Me.Mode)
    End Sub
    ''' <summary>
    ''' Sets toolbar, grid columns and field editability for read-only or new-record mode; any other
    ''' mode only updates the status panel. When a status manager exists, the panel shows the mode
    ''' name with "Mode" removed.
    ''' </summary>
    Public Sub SetFormMode(ByVal theMode As DATA_FORM_MODE) Implements IDataForm.SetFormMode
        If _SSManager Is Nothing = False Then
            _SSManager.DataAccessModePanel.Text = Replace(theMode.ToString, "Mode", "")
        End If

        ' In read-only mode, deleting needs a loaded warrant whose status is not D and a user
        ' without read-only rights. Add needs a writable application and a user who is not
        ' read-only. Save, clear and account-row buttons are off and every input is locked.
        If theMode = DATA_FORM_MODE.READ_ONLY_MODE Then
            If CurrWarrantRecord Is Nothing OrElse _
               CurrWarrantRecord.Value.Status = "D" OrElse _
               UserSecurityManager.USERSEC_WARAPH.IsReadOnly = True Then

                tsbDeleteWarrant.Enabled = False
            Else
                tsbDeleteWarrant.Enabled = True
            End If

            tsbAdd.Enabled = (SystemSecurityManager.IsApplicationWritable AndAlso Not UserSecurityManager.USERSEC_WARAPH.IsReadOnly)
            tsbSaveAndStay.Enabled = False 'changed to false per user
            tsbSaveAndReturn.Enabled = False 'changed to false per user
            tsbClear.Enabled = False 'changed from true so that we do not need exit and reenter to get the acct sum updated after adding a new warrant
            tsmRefresh.Enabled = True
            tsbClearAccounts.Enabled = False
            tsbAddAccountRow.Enabled = False
            tsbRemoveSelectedAccountRow.Enabled = False

            cmbDistrict.Editable = False

            'For all datagrid Cells
            grdDetails.Columns(ACCTLOOKUP).Visible = False
            grdDetails.Columns(PONUMBER).Visible = False
            grdDetails.Columns(POLINE).Visible = False
            grdDetails.Columns(UTAMT).ReadOnly = True

            UcVendorDisplay1.Editable = False
            txtTotalPayment.Editable = False
            txtTotalUseTax.Editable = False
            txtVendorNo.Editable = False
            txtActionDesc.Editable = False
            txtWarrantNo.Editable = False

            grdDetails.Editable = False

        ElseIf theMode = DATA_FORM_MODE.NEW_RECORD_MODE Then

            ' In new-record mode, delete and add are off. Save needs a writable application and a
            ' user who is not read-only, while the other editing buttons need only the user check.
            ' Refresh is on only when a warrant record is loaded.
            tsbDeleteWarrant.Enabled = False
            tsbAdd.Enabled = False
            tsbSaveAndStay.Enabled = (SystemSecurityManager.IsApplicationWritable AndAlso Not UserSecurityManager.USERSEC_WARAPH.IsReadOnly)
            tsbSaveAndReturn.Enabled = (SystemSecurityManager.IsApplicationWritable AndAlso Not UserSecurityManager.USERSEC_WARAPH.IsReadOnly)
            tsbClear.Enabled = (UserSecurityManager.USERSEC_WARAPH.IsReadOnly = False)
            tsmRefresh.Enabled = (CurrWarrantRecord Is Nothing = False)
            tsbClearAccounts.Enabled = (UserSecurityManager.USERSEC_WARAPH.IsReadOnly = False)
            tsbAddAccountRow.Enabled = (UserSecurityManager.USERSEC_WARAPH.IsReadOnly = False)
            tsbRemoveSelectedAccountRow.Enabled = (UserSecurityManager.USERSEC_WARAPH.IsReadOnly = False)

            ' The district can change only with the CanChangeDistrict right and without read-only
            ' rights.
            cmbDistrict.Editable = (UserSecurityManager.USERSEC_WARAPH.CanChangeDistrict AndAlso Not UserSecurityManager.USERSEC_WARAPH.IsReadOnly)

            'For all datagrid Cells
            grdDetails.Columns(ACCTLOOKUP).Visible = Not UserSecurityManager.USERSEC_WARAPH.IsReadOnly
            grdDetails.Columns(PONUMBER).Visible = False
            grdDetails.Columns(POLINE).Visible = False
            grdDetails.Columns(UTAMT).ReadOnly = True

            UcVendorDisplay1.Editable = (UserSecurityManager.USERSEC_WARAPH.IsReadOnly = False)
            txtTotalPayment.Editable = False
            txtTotalUseTax.Editable = False
            txtVendorNo.Editable = False

            txtActionDesc.Editable = (UserSecurityManager.USERSEC_WARAPH.IsReadOnly = False)
            txtWarrantNo.Editable = (UserSecurityManager.USERSEC_WARAPH.IsReadOnly = False)
            grdDetails.Editable = (UserSecurityManager.USERSEC_WARAPH.IsReadOnly = False)

            grdDetails.Enabled = True

            ' The warrant number is cleared only when no record is loaded, so a number shown for a
            ' loaded record is kept.
            If CurrWarrantRecord Is Nothing Then
                txtWarrantNo.Clear()
            End If

            txtStatus.Text = "New"
        End If

    End Sub
    ''' <summary>
    ''' Opens the form modally, owned by the caller when it is a Form. Later calls do nothing while
    ''' _FormIsShowing is set.
    ''' </summary>
    Public Sub ShowForm(ByVal caller As Object) Implements IDataForm.ShowForm
        'a user cannot open more than one instance of a form that is MDI and set as a single instance in the menu
        If _FormIsShowing = False Then
            _FormIsShowing = True
            Dim callingForm As Form = TryCast(caller, Form)
            If callingForm IsNot Nothing Then
                Me.CurrCallingForm = callingForm

                Me.ShowDialog(callingForm)
            Else
                Me.CurrCallingForm = Nothing
                Me.ShowDialog()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the form non-modally after recording the caller; setting Mode through the property
    ''' runs SetFormMode before the form appears.
    ''' </summary>
    Public Sub ShowForm(ByVal caller As Object, ByVal theMode As DATA_FORM_MODE) Implements IDataForm.ShowForm
        Me.CurrCaller = caller
        Me.Mode = theMode
        Me.Show()
    End Sub
    ''' <summary>
    ''' Works on _tempWarrantRecord as built by GetData, so GetData must run first. Checks stop at
    ''' the first failure, focus the offending control when possible and show the reason in the
    ''' status bar. The order is number, duplicate number, date in fiscal year, description, vendor,
    ''' first account line, each line's amount, then the total.
    ''' </summary>
    Public Function ValidateData() As Boolean Implements IDataForm.ValidateData
        DisplayStatus("Validating Data ...")
        If _tempWarrantRecord Is Nothing OrElse _tempWarrantRecord.Value.No Is Nothing Then
            DisplayStatus("A Warrant Number must be entered")
            Return False
        End If

        With _tempWarrantRecord.Value

            If Trim(.No) = "" Then 'can't just validate data w/ white space
                Try
                    txtWarrantNo.Focus()
                Catch ex As Exception

                End Try

                DisplayStatus("A Warrant Number must be entered")
                Return False
            End If

            If WarrantExists(.No) = True Then
                Try
                    txtWarrantNo.Focus()
                Catch ex As Exception

                End Try
                DisplayStatus("Warrant Number " & .No & " already exists")
                Return False
            End If
            If IsDateInFiscalYear(.YrNo, .DatePaid) = False Then
                Try
                    qdpDatePaid.MaskedTB.Focus()
                Catch ex As Exception

                End Try
                DisplayStatus("Date Paid must be in fiscal year")
                Return False
            End If
            ' Desc was trimmed in GetData, so a description of only spaces fails here as empty.
            If .Desc = "" Then
                Try
                    txtActionDesc.Focus()
                Catch ex As Exception

                End Try
                DisplayStatus("Description is required")
                Return False
            End If

            If .VeNo = "" Then
                Try
                    UcVendorDisplay1.Focus()
                Catch ex As Exception

                End Try
                DisplayStatus("Vendor required")
                Return False
            End If

            ' Only the first account record is checked for an account class. If it fails, a grid
            ' row is added when the grid is empty and the editor is opened on its account cell.
            If _tempAccountsRecords Is Nothing OrElse _
                _tempAccountsRecords.Length = 0 OrElse _
                _tempAccountsRecords(0) Is Nothing OrElse _
                Format(_tempAccountsRecords(0).AcctClass, "") = "" Then
                Try
                    If grdDetails.Rows.Count = 0 Then
                        grdDetails.AddRow()
                    End If

                    grdDetails.CurrentCell = grdDetails.Rows(0).Cells(ACCTNUM)
                    grdDetails.Focus()
                    grdDetails.BeginEdit(True)
                    grdDetails.EditingControl.Select()
                Catch ex As Exception

                End Try
                DisplayStatus("At least one valid account line is required")
                Return False

            Else
                ' Each line needs a parseable, non-zero payment, and a negative amount passes
                ' here. Grid row i is used as the row of account record i when focusing the cell.
                Dim vb0Payment As Decimal
                For i As Integer = 0 To _tempAccountsRecords.Length - 1
                    If (Decimal.TryParse(_tempAccountsRecords(i).Payment, vb0Payment) = False _
                        OrElse vb0Payment = 0) Then

                        Try
                            grdDetails.CurrentCell = grdDetails.Rows(i).Cells(PAYMENT)
                            grdDetails.Focus()
                            grdDetails.BeginEdit(True)
                            grdDetails.EditingControl.Select()
                        Catch ex As Exception

                        End Try
                        DisplayStatus("An amount is required in line " & (i + 1).ToString)
                        Return False
                    End If
                Next

            End If

            ' The total is recomputed from the grid and must be above zero unless
            ' _AllowNegativeOrZeroTotal is set. Lines of 50 and -50 pass the line check but total
            ' 0 and fail, while 100 and -30 total 70 and pass.
            Dim paymentTotal As Decimal = UpdatePaymentTotal()
            If _AllowNegativeOrZeroTotal = False AndAlso paymentTotal <= Decimal.Zero Then
                DisplayStatus("A total greater than zero is required")
                Return False
            End If

            Return True

        End With


    End Function
    Public Function ValidateData(ByVal data As Object) As Boolean Implements IDataForm.ValidateData

    End Function
#End Region


#End Region

#Region "Control Event Handlers"
    ''' <summary>
    ''' Acts only on a click in the account lookup column. It sets up GLLookupWrapper for this
    ''' session, district and year and opens the lookup seeded with the current row's account
    ''' number. It then starts BackgroundWorker1 only when it is idle, so one refresh runs at a
    ''' time.
    ''' </summary>
    Private Sub grdDetails_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetails.CellContentClick
        With grdDetails
            If .ColIndex = grdDetails.Columns(ACCTLOOKUP).Index Then
                Cursor.Current = Cursors.WaitCursor
                _SSManager.MessagePanel.Visible = True
                'Show status
                DisplayStatus("Loading account lookup")
                Application.DoEvents()

                GLLookupWrapper.DontReturnAcct = False
                GLLookupWrapper.SessionID = TELTANORClass.SessionID
                GLLookupWrapper.UserDI = CurrDist
                GLLookupWrapper.UserYR = CurrFY2
                GLLookupWrapper.UserSite = TELTANORClass.UserSite
                ' The lookup data name is AccountEntryList followed directly by the district and
                ' the year, with no separator.
                GLLookupWrapper.DATAName = "AccountEntryList" & CurrDist & CurrFY2

                Dim hr As Integer
                ' Any exception from InitLookup is mapped to 12321, the code handled below as a
                ' cancel, so a failed start is reported as a canceled lookup.
                Try
                    hr = GLLookupWrapper.InitLookup()
                Catch ex As Exception
                    hr = 12321
                End Try

                If hr = 12321 Then 'Don't proceed if they cancel the search
                    DisplayStatus("Account Lookup canceled")
                ElseIf hr <> 0 Then
                    MsgBox("QSSGLAccountLookup is currently in use - Please close the current QSSGLAccountLookup screen")
                Else
                    _SSManager.clearStatusMessage()
                    ' A DBNull account cell opens the lookup with no starting account; otherwise
                    ' the cell's value is passed as text.
                    If (.GetCellValue(grdDetails.Columns(ACCTNUM).Index, .GetCurrentRow)) Is DBNull.Value Then
                        GLLookupWrapper.ShowLookUp(Nothing)
                    Else
                        GLLookupWrapper.ShowLookUp(Format((.GetCellValue(grdDetails.Columns(ACCTNUM).Index, .GetCurrentRow)), ""))
                    End If


                    'update the #chart_of_accounts# table

                    If Me.BackgroundWorker1.IsBusy <> True Then
                        ' Start the asynchronous operation.
                        BackgroundWorker1.RunWorkerAsync()
                    End If

                    Cursor.Current = Cursors.Default
                End If
            End If
        End With
    End Sub

#End Region

End Class
