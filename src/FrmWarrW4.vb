' Shows a hand warrant's federal and state W-4 withholding settings from its payroll master record
' and lets the user edit them. The shared constructor loads the tax-CC and marital-status table
' once, and each instance fills its status and tax-CC dropdowns from it in the constructor. The
' Load event sets up icons, settings, caption and status strip, then LoadData clears the form,
' builds the deduction-schedule combos and copies the record's values into the controls, with
' index 0 holding federal values and index 1 holding state values. SaveData writes the controls
' back into the same PayrollMaster through the same indexes. PopulateDeductionSchedules fills
' DistrictUseDSMappingDic, which LoadData and SaveData then read, so it must run before either of
' them.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.GUI
Imports TELTANORSystem.Databases

Imports TELTANORSystem.TELTANORNetBase.CoreRoutines

Public Class FrmWarrW4

#Region "Private Variables"

    Private _Mode As DATA_FORM_MODE
    Private _IsDirty As Boolean = False
    Private _HandWarrantManager As HandWarrantManager
    Private _SSManager As TELTANORStatusStripManager
    Private _InitialLoad As Boolean = False
    ''' <summary>
    ''' Re-entrancy guard for tsbSave_Click, so a second Save click or menu click is ignored while a
    ''' save is running.
    ''' </summary>
    Private _SavedClicked As Boolean = False
    ''' <summary>
    ''' The constructor replaces this value before the Load event builds the caption from it, so the
    ''' caption shows the constructor's value.
    ''' </summary>
    Private _ScreenName As String = "Cancel Warrant"
    Private _FormMode As FrmWarrCancel.FormMode
    ''' <summary>
    ''' Holds Taxation Methods
    ''' </summary>
    ''' <remarks></remarks>
    Private Shared _TaxCCMaritalStatusTable As W4Manager.TAX_CC_MS_TABLE
    ''' <summary>
    ''' Caches, per district code, whether that district uses deduction-schedule lists, so
    ''' PDM.Initialize runs at most once per district for each form instance.
    ''' </summary>
    Private DistrictUseDSMappingDic As New Generic.Dictionary(Of String, Boolean)
    Private PDM As New PDManager

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' EnableDisableFields reads this value and disables saving when it is ViewValidated.
    ''' </summary>
    Public Property Mode() As DATA_FORM_MODE
        Get
            Return _Mode
        End Get
        Set(ByVal Value As DATA_FORM_MODE)
            _Mode = Value
            Try
                ' Inside the constructor _SSManager is still Nothing, so this call throws and the
                ' Catch ignores it. FrmWarrW4_Load creates the manager and sets up the strips itself.
                _SSManager.SetUpStatusStrips(True, True, True, False, True, True, True, True, _
                                             True, TELTANORStatusStripMode.sbSimple, Mode)

            Catch ex As Exception

            End Try
        End Set
    End Property

#End Region

#Region "New - Load - Other Routines"

    ''' <summary>
    ''' Runs once, before the first instance is created, and the table it loads is shared by every
    ''' instance of the form.
    ''' </summary>
    Shared Sub New()
        _TaxCCMaritalStatusTable = W4Manager.GetTaxCCMaritalStatusTable(_HRSocketProxy, Nothing)
    End Sub

    ''' <summary>
    ''' The combos are filled here, before Load runs, so the default tax-CC selections already exist
    ''' when LoadData later overrides them with the record's values.
    ''' </summary>
    Public Sub New(ByVal pmode As DATA_FORM_MODE, ByRef pWarrantRecord As HandWarrantManager, ByVal pFormMode As FrmWarrCancel.FormMode)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Mode = pmode
        _HandWarrantManager = pWarrantRecord
        _FormMode = pFormMode
        ' setupFormCaption, called from the Load event, uses this value for the caption.
        _ScreenName = "W4 Information"


        ' prepare martial status dropdowns
        PopulateMaritalStatusTaxCCDropdowns()

        ' Also runs at the end of LoadData and SaveData, so the save buttons always reflect the
        ' current Mode.
        EnableDisableFields()

    End Sub
    Private Sub FrmWarrW4_KeyPress _
      (ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
      Handles Me.KeyPress

        ' Any keystroke on the form clears the status text shown by SetFormDisplayStatus.
        modGlobal.SetFormDisplayStatus(Me, "")

    End Sub
    ''' <summary>
    ''' Despite its name, this handler is attached to MouseMove, so the status text is cleared
    ''' whenever the pointer moves over the form.
    ''' </summary>
    Private Sub FrmWarrW4_MouseClick _
             (ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles Me.MouseMove

        modGlobal.SetFormDisplayStatus(Me, "")

    End Sub

    ''' <summary>
    ''' The status strip manager is created here, so the call made earlier from the Mode setter in
    ''' the constructor did nothing and the strips are set up at this point instead.
    ''' </summary>
    Private Sub FrmWarrW4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' set up icons
        SetupIcons()
        ' load form properties
        LoadSettings()
        ' setup form caption
        setupFormCaption()

        ' set up status strip
        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, True, True, True, True, _
                                     True, TELTANORStatusStripMode.sbSimple, Mode)

        _IsDirty = False
        ' _InitialLoad is True only while LoadData runs.
        _InitialLoad = True

        ' load UI data
        LoadData()

        _InitialLoad = False

    End Sub
    ''' <summary>
    ''' If the user picks Cancel, the form stays open. If the user picks Yes and SaveData returns
    ''' False, the close is also cancelled. Picking No, a successful save, or having no unsaved
    ''' changes all reach SaveSettings and let the form close.
    ''' </summary>
    Private Sub FrmWarrW4_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' save if dirty
        If _IsDirty Then
            Select Case MessageBox.Show _
                    ("You have unsaved changes on this item. " _
                    & "Do you want to save them before closing?", _
                     "Save Dialog", _
                     MessageBoxButtons.YesNoCancel, _
                     MessageBoxIcon.Question, _
                     MessageBoxDefaultButton.Button1, _
                     "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", _
                     0, Nothing, ContentAlignment.TopLeft)

                Case DialogResult.Cancel
                    e.Cancel = True
                    Exit Sub
                Case DialogResult.Yes
                    If Not SaveData() Then
                        e.Cancel = True
                        Exit Sub
                    End If

            End Select
        End If
        ' save form properties
        SaveSettings()

    End Sub

    ''' <summary>
    ''' Serves both the toolbar and the menu Save. On success it clears _IsDirty before calling
    ''' Close, so FormClosing does not prompt again. On failure or an exception the form stays open.
    ''' </summary>
    Private Sub tsbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSave.Click, mnuSave.Click
        If _SavedClicked Then Exit Sub
        _SavedClicked = True

        Try
            If SaveData() Then
                _IsDirty = False
                Me.Close()
                Exit Sub
            End If
        Catch ex As Exception

        Finally
            ' Finally runs even after the Exit Sub on success, so the guard is always reset.
            _SavedClicked = False
        End Try
    End Sub

    Private Sub tsbClose_Click _
      (ByVal sender As Object, ByVal e As System.EventArgs) _
       Handles tsbExit.Click, mnuExit.Click

        Me.Close()

    End Sub

    Private Sub tsbPrintScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrintScreen.Click, mnuPrint.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub
    ''' <summary>
    ''' Pass 1 fills the Federal combos and pass 2 the State combos, and the pass number is also the
    ''' table's lookup key. The combos are found by name inside grp1, so renaming a control makes
    ''' the lookup return Nothing. The Clear call then throws into the outer Catch, which silently
    ''' skips everything after it, including the defaults.
    ''' </summary>
    Private Sub PopulateMaritalStatusTaxCCDropdowns()
        Try
            Dim taxCCMaritalStatusCodes() As String = Nothing
            Dim prefix As String = Nothing
            For i As Integer = 1 To 2
                If i = 1 Then
                    prefix = "Federal"
                ElseIf i = 2 Then
                    prefix = "State"
                End If
                Dim cmbName As String = "cmbStatus" & prefix
                Dim cmbtemp As TELTANORComboBox = Me.grp1.Controls(cmbName)
                cmbtemp.Clear()
                taxCCMaritalStatusCodes = _TaxCCMaritalStatusTable.GetMaritalStatusCodes(CInt(i))
                If taxCCMaritalStatusCodes IsNot Nothing Then
                    For Each marits As String In taxCCMaritalStatusCodes
                        cmbtemp.AddItem(marits, marits)
                    Next
                End If
                cmbtemp = Nothing
                cmbName = Nothing

                'prepare the tax-cc
                cmbName = "cmbTaxCC" & prefix
                Dim cmbTempTaxCC As TELTANORComboBox = Me.grp1.Controls(cmbName)
                cmbTempTaxCC.Clear()
                taxCCMaritalStatusCodes = _TaxCCMaritalStatusTable.GetTaxCCCodes(CInt(i))
                ' The tax-CC list is filled only if the first code is present, while the
                ' marital-status list needs only a non-null array.
                If taxCCMaritalStatusCodes IsNot Nothing AndAlso taxCCMaritalStatusCodes.Length > 0 AndAlso taxCCMaritalStatusCodes(0) IsNot Nothing Then
                    For Each taxC As String In taxCCMaritalStatusCodes
                        cmbTempTaxCC.AddItem(taxC, taxC)
                    Next
                End If
                cmbTempTaxCC = Nothing
                cmbName = Nothing
            Next

            ' Each default selection has its own Try, so a failure on the federal default does not
            ' stop the state default from being selected.
            Try

                SelectItemByTag(Me.cmbTaxCCFederal, _TaxCCMaritalStatusTable.TaxCCDefaults.DefaultFederalTaxCCCode)
            Catch ex As Exception
            End Try
            Try
                SelectItemByTag(Me.cmbTaxCCState, _TaxCCMaritalStatusTable.TaxCCDefaults.DefaultStateTaxCCCode)
            Catch ex As Exception
            End Try
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Builds the schedule list shared by the federal and state combos and decides whether they act
    ''' as pick lists or as two-character text fields. Any exception aborts the method silently. If
    ''' the abort happens before the district is cached, LoadData and SaveData find no entry and
    ''' fall back to text mode.
    ''' </summary>
    Private Sub PopulateDeductionSchedules()

        Try

            Dim dist As String = _HandWarrantManager.District
            Dim DsRBuff As New W4Manager.DEDUCTION_SCHEDULES_REQUEST_BUFFER(dist, UserYear, _
                                                                            True, Space(2))
            Dim uResponse As String = String.Empty
            Dim dsrecs() As W4Manager.DEDUCTION_SCHEDULES_RECORD = W4Manager.GetLinkedDeductionSchedules(_HRSocketProxy, DsRBuff, uResponse)

            ' The columns are code, name and code-plus-name. The combos show codename and store
            ' code.
            Dim DSDT As New DataTable
            With DSDT
                .Columns.Add("code", GetType(System.String))
                .Columns.Add("name", GetType(System.String))
                .Columns.Add("codename", GetType(System.String))


                'add a blank one
                .Rows.Add(Space(2), String.Empty)

                If dsrecs IsNot Nothing Then
                    For Each DSrec As W4Manager.DEDUCTION_SCHEDULES_RECORD In dsrecs

                        Dim lnDsNo As String = DSrec.DedScheduleNumber
                        Dim lnDSName As String = Trim(DSrec.DedScheduleName)

                        Dim lnCodeName As String = String.Empty


                        ' A record with schedule 05 and name "  UNION  " becomes "05 - UNION". A
                        ' record with a blank number keeps an empty codename and so shows as
                        ' blank.
                        If Not String.IsNullOrEmpty(Trim(lnDsNo)) Then
                            lnCodeName = lnDsNo & " - " & lnDSName
                        End If

                        .Rows.Add(lnDsNo, _
                                  lnDSName, lnCodeName)

                    Next
                End If

            End With

            Dim _USEDSM As Boolean = False

            With DistrictUseDSMappingDic
                If .ContainsKey(dist) Then
                    _USEDSM = (.Item(dist))
                Else
                    ' On a cache miss, the flag comes from PDM's district globals, and only "Y"
                    ' turns list mode on.
                    Me.PDM.Initialize(dist)
                    _USEDSM = (Me.PDM.PP0002Globals.UseDSFlag = "Y")
                    .Add(dist, _USEDSM)
                End If
            End With

            With Me.cmbDSFederal
                If _USEDSM Then
                    ' Each combo gets its own copy of the table. Two combos bound to the same
                    ' DataTable on one form share a currency manager, so picking a schedule in one
                    ' would change the other.
                    .DataSource = DSDT.Copy
                    .DisplayMember = "codename"
                    .ValueMember = "code"
                    .AutoCompleteSource = AutoCompleteSource.ListItems
                    .AutoCompleteMode = AutoCompleteMode.Suggest
                    .DropDownStyle = ComboBoxStyle.DropDownList

                Else
                    ' In text mode the binding is removed and the combo becomes a free-text box
                    ' limited to 2 characters.
                    .DataSource = Nothing
                    .Clear()
                    .DropDownStyle = ComboBoxStyle.Simple
                    .MaxLength = 2
                End If
            End With
            With Me.cmbDSState
                If _USEDSM Then
                    .DataSource = DSDT.Copy
                    .DisplayMember = "codename"
                    .ValueMember = "code"
                    .AutoCompleteSource = AutoCompleteSource.ListItems
                    .AutoCompleteMode = AutoCompleteMode.Suggest
                    .DropDownStyle = ComboBoxStyle.DropDownList

                Else
                    .DataSource = Nothing
                    .Clear()
                    .DropDownStyle = ComboBoxStyle.Simple
                    .MaxLength = 2
                End If
            End With


        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The order is needed: ClearForm resets the controls, then PopulateDeductionSchedules rebuilds
    ''' the schedule combos and caches the district flag that the schedule code below depends on.
    ''' The whole copy runs in one Try, so an exception, for example from SelectEX, silently leaves
    ''' the remaining fields, often all the state values, blank.
    ''' </summary>
    Private Sub LoadData()

        ' reset controls
        ClearForm(Me)

        ' load deduction schedules 
        PopulateDeductionSchedules()

        'fill-up from master
        Try
            With _HandWarrantManager.PayrollMaster


                ' FEDERAL
                ' status
                SelectItemByTag(Me.cmbStatusFederal, .PpmMStat(0))
                cmbStatusFederal.SelectedValue = .PpmMStat(0)

                ' exempt
                txtExemptions1Federal.Text = Format(.PpmExem(0), "00")
                txtExemptions2Federal.Text = Format(.PpmExemA(0), "00")
                SelectItemByTag(Me.cmbTaxCCFederal, .PpmTaxCc(0))

                ' special
                Me.SelectEX("Federal", .PpmExempt(0))
                ' tax rules
                txtSpecialFederal.Text = .PpmSpecRule(0)
                txtTaxRulesFederal.Text = Format(.PpmSpecAmt(0), "0.00")
                txtAdditionalFederal.Text = Format(.PpmAtaxAmt(0), "0.00")
                ' sched
                SelectItemByTag(Me.cmbDSFederal, .PpmAtaxDs(0))


                Dim ldDsString As String = String.Empty
                Dim luse As Boolean = False
                ' This reads the flag PopulateDeductionSchedules just cached. A missing entry
                ' means text mode.
                If DistrictUseDSMappingDic.ContainsKey(_HandWarrantManager.District) Then
                    luse = DistrictUseDSMappingDic.Item(_HandWarrantManager.District)

                End If
                ' The stored code is brought to the fixed two-character form used in the code
                ' column, so it can match a list row.
                ldDsString = GetFixedLengthString(.PpmAtaxDs(0), 2, " "c, True)

                ' In list mode the row is selected by code. In text mode the code is simply shown
                ' as typed text.
                If luse Then
                    cmbDSFederal.SelectedValue = ldDsString
                Else
                    cmbDSFederal.Text = ldDsString

                End If


                cmbDSFederal.SelectedValue = GetFixedLengthString(.PpmAtaxDs(0), 2, " "c, True)

                ' STATE
                ' status
                SelectItemByTag(Me.cmbStatusState, .PpmMStat(1))

                ' exempt
                txtExemptions1State.Text = Format(.PpmExem(1), "00")
                txtExemptions2State.Text = Format(.PpmExemA(1), "00")
                SelectItemByTag(Me.cmbTaxCCState, .PpmTaxCc(1))
                ' special
                Me.SelectEX("State", .PpmExempt(1))
                ' tax rules
                txtSpecialState.Text = .PpmSpecRule(1)
                txtTaxRulesState.Text = Format(.PpmSpecAmt(1), "0.00")
                txtAdditionalState.Text = Format(.PpmAtaxAmt(1), "0.00")
                ' sched


                ldDsString = GetFixedLengthString(.PpmAtaxDs(1), 2, " "c, True)

                If luse Then
                    cmbDSState.SelectedValue = ldDsString
                Else
                    cmbDSState.Text = ldDsString

                End If
            End With

        Catch ex As Exception

        End Try

        ' enable disable
        EnableDisableFields()

    End Sub

    ''' <summary>
    ''' A blank or unknown value maps to "N", and "y" or "a" are accepted in any case. For example,
    ''' ("State", "a") checks optStateA inside pnlState in grp1. A missing panel or radio button
    ''' throws to the caller.
    ''' </summary>
    Private Sub SelectEX(ByVal thePrefix As String, ByVal theEX As String)
        Dim toSelect As String = Nothing
        If String.IsNullOrEmpty(Trim(theEX)) Then
            toSelect = "N"
        ElseIf theEX.ToUpper() = "Y" Then
            toSelect = "Y"
        ElseIf theEX.ToUpper() = "A" Then
            toSelect = "A"
        Else
            toSelect = "N"
        End If

        Dim pnlName As String = "pnl" & thePrefix
        Dim optName As String = "opt" & thePrefix & toSelect
        CType(CType(Me.grp1.Controls(pnlName), Panel).Controls(optName), RadioButton).Checked = True
    End Sub
    ''' <summary>
    ''' Each field is parsed in its own Try, so bad input falls back to a default instead of failing
    ''' the save: a blank status of one space, a blank tax CC of two spaces, or 0 for numbers. For
    ''' example, "abc" in an exemptions box saves as 0. The function returns True whenever ValidData
    ''' passes, even if the outer Catch swallowed an error partway through.
    ''' </summary>
    Private Function SaveData() As Boolean
        If Not ValidData() Then
            Return (False)
        End If
        Try
            With _HandWarrantManager.PayrollMaster
                ' Federal

                Try
                    ' The value saved is the selected item's tag, not its display text. If reading
                    ' the tag throws, for example when nothing is selected, the status is saved as
                    ' one space.
                    .PpmMStat(0) = CStr(Me.cmbStatusFederal.ListItemTag(Me.cmbStatusFederal.SelectedIndex))
                Catch ex As Exception
                    .PpmMStat(0) = Space(1)
                End Try
                Try
                    .PpmExem(0) = CInt(txtExemptions1Federal.Text)
                Catch ex As Exception
                    .PpmExem(0) = 0
                End Try
                Try
                    .PpmExemA(0) = CInt(txtExemptions2Federal.Text)
                Catch ex As Exception
                    .PpmExemA(0) = 0
                End Try

                Try
                    .PpmTaxCc(0) = CStr(Me.cmbTaxCCFederal.ListItemTag(Me.cmbTaxCCFederal.SelectedIndex))
                Catch ex As Exception
                    .PpmTaxCc(0) = Space(2)
                End Try


                ' The radio buttons are checked in the order Y, then A. If neither is checked, the
                ' field is saved as "N".
                If optFederalY.Checked = True Then
                    .PpmExempt(0) = "Y"
                ElseIf optFederalA.Checked = True Then
                    .PpmExempt(0) = "A"
                Else
                    .PpmExempt(0) = "N"
                End If
                .PpmSpecRule(0) = txtSpecialFederal.Text.ToString()
                Try
                    .PpmSpecAmt(0) = CDbl(txtTaxRulesFederal.Text)
                Catch ex As Exception
                    .PpmSpecAmt(0) = 0
                End Try
                Try
                    .PpmAtaxAmt(0) = CDbl(txtAdditionalFederal.Text)
                Catch ex As Exception
                    .PpmAtaxAmt(0) = 0
                End Try

                Dim luse As Boolean = False
                Dim dist As String = _HandWarrantManager.District
                If DistrictUseDSMappingDic.ContainsKey(dist) Then
                    luse = DistrictUseDSMappingDic.Item(dist)
                End If

                ' In list mode, a combo with no selected value leaves the stored schedule
                ' unchanged. In text mode, the typed text is saved in its two-character form.
                If luse Then
                    If Me.cmbDSFederal.SelectedValue IsNot Nothing Then
                        .PpmAtaxDs(0) = Me.cmbDSFederal.SelectedValue.ToString
                    End If
                Else
                    .PpmAtaxDs(0) = GetFixedLengthString(Me.cmbDSFederal.Text, 2, " "c, True)

                End If



                ' STATE


                Try
                    .PpmMStat(1) = CStr(Me.cmbStatusState.ListItemTag(Me.cmbStatusState.SelectedIndex))
                Catch ex As Exception
                    .PpmMStat(1) = Space(1)
                End Try
                Try
                    .PpmExem(1) = CInt(txtExemptions1State.Text)
                Catch ex As Exception
                    .PpmExem(1) = 0
                End Try
                Try
                    .PpmExemA(1) = CInt(txtExemptions2State.Text)
                Catch ex As Exception
                    .PpmExemA(1) = 0
                End Try


                Try
                    .PpmTaxCc(1) = CStr(Me.cmbTaxCCState.ListItemTag(Me.cmbTaxCCState.SelectedIndex))
                Catch ex As Exception
                    .PpmTaxCc(1) = Space(2)
                End Try

                If optStateY.Checked = True Then
                    .PpmExempt(1) = "Y"
                ElseIf optStateA.Checked = True Then
                    .PpmExempt(1) = "A"
                Else
                    .PpmExempt(1) = "N"
                End If
                .PpmSpecRule(1) = txtSpecialState.Text.ToString()
                Try
                    .PpmSpecAmt(1) = CDbl(txtTaxRulesState.Text)
                Catch ex As Exception
                    .PpmSpecAmt(1) = 0
                End Try
                Try
                    .PpmAtaxAmt(1) = CDbl(txtAdditionalState.Text)
                Catch ex As Exception
                    .PpmAtaxAmt(1) = 0
                End Try

                If luse Then
                    If Me.cmbDSState.SelectedValue IsNot Nothing Then
                        .PpmAtaxDs(1) = Me.cmbDSState.SelectedValue.ToString
                    End If
                Else
                    .PpmAtaxDs(1) = GetFixedLengthString(Me.cmbDSState.Text, 2, " "c, True)
                End If


            End With
        Catch ex As Exception

        End Try
        EnableDisableFields()
        Return (True)
    End Function

    ''' <summary>
    ''' This always returns True, so SaveData's validation branch never rejects.
    ''' </summary>
    Private Function ValidData() As Boolean
        Return (True)
    End Function

    ''' <summary>
    ''' Only the Save menu item and the Save toolbar button depend on Mode.
    ''' </summary>
    Private Sub EnableDisableFields()

        ' mnu and tbr save
        If Mode = DATA_FORM_MODE.ViewValidated Then
            mnuSave.Enabled = False
            tsbSave.Enabled = False
        Else
            mnuSave.Enabled = True
            tsbSave.Enabled = True
        End If
    End Sub
    Private Sub LoadSettings()
        TELTANORSystem.TELTANORNetBase.SaveCustomSettings.LoadFormSettings(Me, 880, 325, "")

    End Sub
    Private Sub SaveSettings()
        TELTANORSystem.TELTANORNetBase.SaveCustomSettings.SaveFormSettings(Me, "")

    End Sub
    ''' <summary>
    ''' If building the district display throws, the caption falls back to UserDiNo followed by " -
    ''' NO NAME".
    ''' </summary>
    Private Sub setupFormCaption()

        Try

            Dim displayDistrict As String = DistrictRecords.DisplayDistrict(_HandWarrantManager.District, _
                                                                            _HandWarrantManager.Year)
            TELTANORSystem.TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, _ScreenName, displayDistrict, "TELTANOR/OASIS")
        Catch ex As Exception
            TELTANORSystem.TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, _ScreenName, UserDiNo & " - NO NAME", "TELTANOR/OASIS")
        End Try
    End Sub
    ''' <summary>
    ''' The menu items and toolbar buttons use the same icon for each action.
    ''' </summary>
    Private Sub SetupIcons()

        Me.mnuSave.ToolTipText = "Save"
        Me.mnuSave.Image = GetTELTANORIcon("icoDISJ24").ToBitmap()


        Me.mnuExit.ToolTipText = "Close" & " [F12]"
        Me.mnuExit.Image = GetTELTANORIcon("icoEXITS24").ToBitmap()

        Me.mnuPrint.ToolTipText = "Print this Form" & " [F11]"
        Me.mnuPrint.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap()

        ' TOOl STRIP
        Me.tsbSave.ToolTipText = "Save" & " [F9]"
        Me.tsbSave.Image = GetTELTANORIcon("icoDISJ24").ToBitmap()

        Me.tsbExit.ToolTipText = "Close" & " [F12]"
        Me.tsbExit.Image = GetTELTANORIcon("icoEXITS24").ToBitmap()

        Me.tsbPrintScreen.ToolTipText = "Print this Form" & " [F11]"
        Me.tsbPrintScreen.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap()

        'Form ICON
        Me.Icon = GetTELTANORIcon("icoGLAPPLICATION24")


    End Sub

#End Region

End Class
