' Edits one deduction line of a hand warrant. The form copies the PDManager's RecordForScreen into
' dropdowns and amount boxes, lets the user change them, and writes them back through the same
' PDManager. The dropdowns are bound to DataTables that PDManager supplies, sorted by Code or by
' Name according to the shared SortByName flag, which is read from user settings in the
' constructor and saved on close. Each edit handler sets _IsDirty unless _InitialLoad is raised,
' and EnableDisableScreen turns that flag, the form mode and the payroll lock into the set of
' enabled commands. Verify and Commit both build a PassRecord from the controls and run
' PDManager.ValidData. Verify redisplays the validated record, while Commit stores it as
' RecordForScreen and raises ScreenUpdatedRecord for the caller.
Imports System.Drawing.Drawing2D
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases
Imports TELTANORSystem.QSSDL

Public Class FrmWarrDedEdit

#Region " Private Members "

   ''' <summary>
   ''' These tables are replaced by PDManager's tables in LoadDropDowns, BuildCodeDropDown and
   ''' BuildPlanDropDown, so the tables created here matter only until the first load.
   ''' </summary>
   Private _DedSchedDataSet As New DataTable("DedSchedDataSet")
   Private _CodeDataSet As New DataTable("CodeDataSet")
   Private _PlanDataSet As New DataTable("PlanDataSet")
   Private _TranCodeDataSet As New DataTable("TranCodeDataSet")
   Private _RuleDataSet As New DataTable("RuleDataSet")
   Private _BalanceDataSet As New DataTable("BalanceDataSet")
   Private _FlagDataSet As New DataTable("FlagDataSet")
   Private _SubjectivityDataSet As New DataTable("SubjectivityDataSet")
   ''' <summary>
   ''' Replaced by the PDManager passed to the constructor. The form reads the record to show from
   ''' it, and validation, dropdown data, default subjectivity and the payroll lock all come from
   ''' it.
   ''' </summary>
   Private _CurrRecs As New PDManager
   Private _DEmpNameHist() As Employee.EMPLOYEE_NAME_HISTORY
   Private _HandWarrantManager As HandWarrantManager
   Private _Mode As DATA_FORM_MODE
   ''' <summary>
   ''' Set by any edit handler outside loading, and cleared by LoadData and by a successful
   ''' CommitData. It decides whether closing prompts and whether Commit and Verify are enabled.
   ''' </summary>
   Private _IsDirty As Boolean = False
   Private _HatchColor As Color
   Private _DontRevertDates As Boolean
   Private _SSManager As TELTANORStatusStripManager
   Private Shared _SearchSocket As TELTANORSocketProxy
   Private _tslEmployee As ToolStripStatusLabel
   Private _ErrorOnSave As Boolean = False
   ''' <summary>
   ''' Raised while code fills the controls, so the change events it causes neither mark the form
   ''' dirty nor rebuild the plan list. The constructor sets it, Load clears it, and Reset and
   ''' SortDropLists raise it only for their own duration.
   ''' </summary>
   Private _InitialLoad As Boolean = False
   Private Shared _IsProcessing As Boolean
   Private _intRecordCount As Integer = -1
   Private _Save_Deduct_Data As PERPAY.PAY_DEDUCTIONS
   Private _ValidatingNewRecord As Boolean
   Private _DefaultSub As String = Nothing
   Private _DefaultSubFound As Boolean = False
   Private WithEvents _XDSCB As New MyXDSCallBack
   Private _ErrorOnValidate As Boolean
   Private _ErrorOnDups As Boolean = False
   ''' <summary>
   ''' Record number of the displayed deduction. It is copied unchanged into every PassRecord so
   ''' that PDManager can match the edit to its record.
   ''' </summary>
   Private _holdRecordNumber As String = ""
   ''' <summary>
   ''' Shared by all instances of this form in the process. It is loaded from the settings store in
   ''' the constructor, changed by the sort buttons and written back by SaveSettings.
   ''' </summary>
   Private Shared SortByName As Boolean
   ''' <summary>
   ''' Shared security settings, initialized again by each new form. AllowNegativePTypes decides
   ''' whether the Minimum and Maximum boxes accept negatives for transaction code P.
   ''' </summary>
   Private Shared _UsersecPP02PD As UserSecurityManager.USERSEC_PP02PD
   ''' <summary>
   ''' Screen name passed to SetupFormCaption whenever the message panel repaints.
   ''' </summary>
   Private _ScreenName As String = "Deductions"


#End Region

#Region " Public Properties "

   ''' <summary>
   ''' DataMember: HatchColor
   ''' <para></para>
   ''' Inherited: Yes
   ''' <para></para>
   ''' Overriden:
   ''' <para></para>
   ''' ShadowsParentClassProperty: Yes
   ''' </summary>
   Public Property HatchColor() As Color
      Get
         Return _HatchColor
      End Get
      Set(ByVal value As Color)
         _HatchColor = value
      End Set
   End Property

   ''' <summary>
   ''' DataMember: Mode
   ''' <para></para>
   ''' Inherited: Yes
   ''' <para></para>
   ''' Overriden: 
   ''' <para></para>
   ''' ShadowsParentClassProperty: Yes
   ''' </summary>
   Public Property Mode() As DATA_FORM_MODE
      Get
         Return _Mode
      End Get
      Set(ByVal value As DATA_FORM_MODE)
         ' The setter also calls SetFormMode, whose body is empty, so a new mode affects the
         ' controls only when EnableDisableScreen next reads it.
         _Mode = value

         SetFormMode(_Mode)
      End Set
   End Property

   ''' <summary>
   ''' DataMember: CurrentWarrant
   ''' <para></para>
   ''' Inherited: Yes
   ''' <para></para>
   ''' Overriden: 
   ''' <para></para>
   ''' ShadowsParentClassProperty: Yes
   ''' </summary>
   Public Property CurrentWarrant() As HandWarrantManager
      Get
         Return _HandWarrantManager
      End Get
      Set(ByVal value As HandWarrantManager)
         _HandWarrantManager = value
      End Set
   End Property

#End Region

#Region " Public Methods "

   ''' <summary>
   ''' Constructor
   ''' </summary>
   Public Sub New(ByVal warr As HandWarrantManager, ByVal mode As DATA_FORM_MODE, ByVal pCurrRecs As PDManager)

      ' Raised before InitializeComponent so that change events fired during designer setup and
      ' during the first LoadData do not mark the form dirty. Load lowers it again at its end.
      _InitialLoad = True

      'This call is required by the Windows Form Designer.
      InitializeComponent()

      'Add any initialization after the InitializeComponent() call
      Me.Mode = mode
      CurrentWarrant = warr
      Me.HatchColor = System.Drawing.Color.SkyBlue
      ' Takes the caller's PDManager. The form reads its record and writes results back into it,
      ' so the caller sees the outcome after the form closes.
      _CurrRecs = pCurrRecs
      ' Because the security field is Shared, this call reinitializes it for every open instance
      ' of the form.
      _UsersecPP02PD.Initialize()

      'GET PREVIOUS SETTINGS
      SaveCustomSettings.LoadFormSettings(Me, 985, 323, "")
      ' The setting is stored as the text "True" or "False", with "False" as the default. A value
      ' that CBool cannot convert would throw out of the constructor.
      SortByName = CBool(QSSXDSProxy.SettingValue("GENERAL", "FrmWarrDedEditSortByName", "False"))
   End Sub


#End Region

#Region " Events Consumed "

   ''' <summary>
   ''' Asks about unsaved changes. A Cancel answer, or a commit that leaves the form dirty, keeps
   ''' the form open. Settings are saved only when the close goes ahead.
   ''' </summary>
   Private Sub FrmWarrDedEdit_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
      Dim _answer As DialogResult

      ' When the form is not dirty, _answer keeps the default DialogResult value None, so neither
      ' branch below matches and the form closes without a prompt.
      If _IsDirty Then
         _answer = MessageBox.Show("You have unsaved changes in this form. Do you want to commit them before closing?", "PD Edit", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft)
      End If

      If _answer = Windows.Forms.DialogResult.Cancel Then
         e.Cancel = True
         Exit Sub
      ElseIf _answer = Windows.Forms.DialogResult.Yes Then
         CommitData()
         ' CommitData leaves _IsDirty set when validation fails or an exception occurs. Cancelling
         ' the close keeps the user's entries on screen so they can be corrected.
         If _IsDirty Then
            e.Cancel = True
            Exit Sub
         End If
      End If
      SaveSettings()
   End Sub

   Private Sub FrmWarrDedEdit_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
      ' The load order matters. Dropdowns must be bound before LoadData assigns SelectedValue, and
      ' EnableDisableScreen runs last so that it sees the clean state LoadData leaves.
      ChangeDatePickerStyle(Me, TELTANORDatePickerStyle.DatePicker)

      frmWait.WaitMessage = "Synchronizing masterfiles..."
      Try
         ' Any exception from showing the wait form is swallowed, so it cannot stop the load.
         If Not frmWait.Visible Then frmWait.Show(Me)
      Catch ex As Exception
      End Try

      ' Pumps window messages, with no timeout, until PDManager reports its initialization is
      ' done. The dropdown tables are read only after that point.
      Do Until _CurrRecs.InitializationDone
         Application.DoEvents()
      Loop
      LoadDropDowns()
      setUpStatusStrips()

      SetupMenuIcons()
      SetupToolTips()
      ssStatus.BringToFront()

      ' Runs while _InitialLoad is still raised, so filling the controls leaves _IsDirty false and
      ' Commit and Verify start disabled.
      LoadData()

      Try
         frmWait.Close()
      Catch ex As Exception
      End Try

      EnableDisableScreen()
      _InitialLoad = False
      Me.Enabled = True
   End Sub

   ''' <summary>
   ''' Builds the same PassRecord as CommitData, apart from the two dates, and runs ValidData. On
   ''' success it redisplays RecordToPass as PDManager holds it after validation, but it neither
   ''' commits nor closes. The redisplay runs with _InitialLoad lowered, so the change events mark
   ''' the form dirty and Commit stays available.
   ''' </summary>
   Private Sub tsmVerify_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmVerify.Click, tsbVerify.Click
      Me.Enabled = False
      Dim pRecord As PDManager.PassRecord
      Try
         With pRecord
            .District = CurrentWarrant.District
            .SSN = CurrentWarrant.SSN
            ' SelectedValue.ToString throws when a required combo has no selection. The outer
            ' Catch then swallows the exception silently, nothing is validated, and the form is
            ' only re-enabled.
            .DedSchedule = cboDedSchedule.SelectedValue.ToString
            .VdNo = cboCode.SelectedValue.ToString
            ' Plan is the one combo allowed to have no selection. In that case the Plan field of
            ' the record keeps its default value.
            If Not IsNothing(cboPlan.SelectedValue) Then
               .Plan = cboPlan.SelectedValue.ToString
            End If
            .TransCode = cboTransCode.SelectedValue.ToString
            .Flag = cboFlag.SelectedValue.ToString
            .Subjectivity = cboSubjectivity.SelectedValue.ToString
            ' Blank or non-numeric text becomes 0.0, which matches the display rule that shows a
            ' zero amount as a blank box.
            If IsNumeric(txtEmployee.Text) Then
               .EmpeAmount = CDbl(txtEmployee.Text)
            Else
               .EmpeAmount = 0.0
            End If
            If IsNumeric(txtEmployer.Text) Then
               .EmprAmount = CDbl(txtEmployer.Text)
            Else
               .EmprAmount = 0.0
            End If
            ' The benefit check box maps to IdentNo "*BM". Otherwise IdentNo is four spaces, and
            ' the redisplay below trims it before comparing.
            If chkBenefit.Checked Then
               .IdentNo = "*BM"
            Else
               .IdentNo = "    "
            End If
            .Rule = cboRule.SelectedValue.ToString
            .DecBal = cboBalance.SelectedValue.ToString
            If IsNumeric(txtMinimum.Text) Then
               .MinAmount = CDbl(txtMinimum.Text)
            Else
               .MinAmount = 0.0
            End If
            If IsNumeric(txtMaximum.Text) Then
               .MaxAmount = CDbl(txtMaximum.Text)
            Else
               .MaxAmount = 0.0
            End If
            If IsNumeric(txtBalance.Text) Then
               .Balance = CDbl(txtBalance.Text)
            Else
               .Balance = 0.0
            End If
            If IsNumeric(txtLimit.Text) Then
               .Limit = CDbl(txtLimit.Text)
            Else
               .Limit = 0.0
            End If
            .RecordNum = _holdRecordNumber
         End With

         _CurrRecs.RecordToPass = pRecord

         ' On failure the screen keeps what the user typed, and PDManager's ValidateError text is
         ' shown in a message box.
         If _CurrRecs.ValidData() Then
            ClearScreen()
            Try
               With _CurrRecs.RecordToPass
                  _holdRecordNumber = .RecordNum
                  cboDedSchedule.SelectedValue = .DedSchedule
                  cboCode.SelectedValue = .VdNo
                  ' The plan list depends on the deduction code. It must be rebuilt for the
                  ' validated code before Plan is assigned, or the plan value would not be found
                  ' in the list.
                  BuildPlanDropDown(.VdNo)
                  cboPlan.SelectedValue = .Plan
                  ' Zero amounts are shown blank and others with thousands separators and two
                  ' decimals. For example 0 becomes "" and 1234.5 becomes "1,234.50".
                  If .EmpeAmount = 0 Then
                     txtEmployee.Text = ""
                  Else
                     txtEmployee.Text = String.Format("{0:##,##0.00}", .EmpeAmount)
                  End If
                  If .EmprAmount = 0 Then
                     txtEmployer.Text = ""
                  Else
                     txtEmployer.Text = String.Format("{0:##,##0.00}", .EmprAmount)
                  End If
                  cboTransCode.SelectedValue = .TransCode
                  cboRule.SelectedValue = .Rule
                  cboBalance.SelectedValue = .DecBal
                  cboFlag.SelectedValue = .Flag
                  cboSubjectivity.SelectedValue = .Subjectivity
                  ' The default subjectivity is looked up only when a deduction code is present,
                  ' using that code and the record's district.
                  If .VdNo.Trim = "" Then
                     txtDefault.Text = ""
                  Else
                     txtDefault.Text = _CurrRecs.DefaultSubjectivity(.VdNo, .District)
                  End If
                  If .IdentNo.Trim = "*BM" Then
                     chkBenefit.Checked = True
                  Else
                     chkBenefit.Checked = False
                  End If
                  If .MinAmount = 0 Then
                     txtMinimum.Text = ""
                  Else
                     txtMinimum.Text = String.Format("{0:##,##0.00}", .MinAmount)
                  End If
                  If .MaxAmount = 0 Then
                     txtMaximum.Text = ""
                  Else
                     txtMaximum.Text = String.Format("{0:##,##0.00}", .MaxAmount)
                  End If
                  If .Balance = 0 Then
                     txtBalance.Text = ""
                  Else
                     txtBalance.Text = String.Format("{0:##,##0.00}", .Balance)
                  End If
                  If .Limit = 0 Then
                     txtLimit.Text = ""
                  Else
                     txtLimit.Text = String.Format("{0:##,##0.00}", .Limit)
                  End If
               End With
            Catch ex As Exception

            End Try
         Else
            DisplayStatus("Validation failed.")
            MsgBox(_CurrRecs.ValidateError, , "Payroll Deductions")
         End If

      Catch ex As Exception
      End Try
      ' Runs on every path, because all exceptions above are caught, so the form is never left
      ' disabled.
      Me.Enabled = True
   End Sub

   Private Sub tsmSortByCode_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmSortByCode.Click, tsbSortByCode.Click
      ' SortDropLists rebinds the lists while keeping the current selections, and
      ' EnableDisableScreen then disables the button for the order now in effect.
      SortByName = False
      SortDropLists()
      EnableDisableScreen()

   End Sub

   Private Sub tsmSortByName_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmSortByName.Click, tsbSortByName.Click
      SortByName = True
      SortDropLists()
      EnableDisableScreen()

   End Sub

   ''' <summary>
   ''' Each edit handler from here down follows one pattern. Outside loading it marks the form dirty
   ''' and refreshes the enabled commands, which turns Commit and Verify on after the first user
   ''' change.
   ''' </summary>
   Private Sub cboDedSchedule_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboDedSchedule.SelectedIndexChanged
      If Not _InitialLoad Then
         _IsDirty = True
         EnableDisableScreen()
      End If
   End Sub

   Private Sub cboCode_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboCode.SelectedIndexChanged
      If Not _InitialLoad Then
         ' Changing the deduction code rebinds the plan dropdown to that code's plans before the
         ' form is marked dirty.
         BuildPlanDropDown(cboCode.SelectedValue.ToString)
         _IsDirty = True
         EnableDisableScreen()
      End If
   End Sub

   Private Sub cboPlan_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboPlan.SelectedIndexChanged
      If Not _InitialLoad Then
         _IsDirty = True
         EnableDisableScreen()
      End If
   End Sub

   Private Sub txtEmployee_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmployee.TextChanged
      If Not _InitialLoad Then
         _IsDirty = True
         EnableDisableScreen()
      End If
   End Sub

   Private Sub txtEmployer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmployer.TextChanged
      If Not _InitialLoad Then
         _IsDirty = True
         EnableDisableScreen()
      End If
   End Sub

   Private Sub cboTransCode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTransCode.SelectedIndexChanged
      If Not _InitialLoad Then
         _IsDirty = True
         EnableDisableScreen()
      End If
   End Sub

   Private Sub cboRule_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRule.SelectedIndexChanged
      If Not _InitialLoad Then
         _IsDirty = True
         EnableDisableScreen()
      End If
   End Sub

   Private Sub cboBalance_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBalance.SelectedIndexChanged
      If Not _InitialLoad Then
         _IsDirty = True
         EnableDisableScreen()
      End If
   End Sub

   Private Sub cboFlag_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFlag.SelectedIndexChanged
      If Not _InitialLoad Then
         _IsDirty = True
         EnableDisableScreen()
      End If
   End Sub

   Private Sub cboSubjectivity_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSubjectivity.SelectedIndexChanged
      If Not _InitialLoad Then
         _IsDirty = True
         EnableDisableScreen()
      End If
   End Sub

   Private Sub txtMinimum_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMinimum.TextChanged
      If Not _InitialLoad Then
         _IsDirty = True
         EnableDisableScreen()
      End If
   End Sub

   Private Sub txtMaximum_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMaximum.TextChanged
      If Not _InitialLoad Then
         _IsDirty = True
         EnableDisableScreen()
      End If
   End Sub

   Private Sub txtBalance_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBalance.TextChanged
      If Not _InitialLoad Then
         _IsDirty = True
         EnableDisableScreen()
      End If
   End Sub

   Private Sub txtLimit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLimit.TextChanged
      If Not _InitialLoad Then
         _IsDirty = True
         EnableDisableScreen()
      End If
   End Sub

   ''' <summary>
   ''' Closes only when CommitData cleared _IsDirty, that is, when validation passed and no
   ''' exception occurred. Otherwise the form stays open with the user's entries.
   ''' </summary>
   Private Sub tsbCommit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmCommit.Click, tsbCommit.Click
      CommitData()

      If Not _IsDirty Then
         Me.Close()
      End If
   End Sub

   ''' <summary>
   ''' Reloads the controls from RecordForScreen with _InitialLoad raised, so the refill does not
   ''' count as an edit. After a successful commit, RecordForScreen is the committed record, so
   ''' Reset restores that record.
   ''' </summary>
   Private Sub tsbReset_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmReset.Click, tsbReset.Click
      Me.Enabled = False
      _InitialLoad = True
      LoadData()
      EnableDisableScreen()
      _InitialLoad = False
      Me.Enabled = True
   End Sub

   ''' <summary>
   ''' The upper limit is 99,999.99. The lower limit depends on the server data type: -99,999.99
   ''' when it is "QDBI", otherwise -9,999.99. For example, -12,000 passes only for "QDBI".
   ''' Cancelling keeps focus in the box.
   ''' </summary>
   Private Sub txtEmployee_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtEmployee.Validating
      Try
         ' CDbl throws on blank or non-numeric text. The Catch below swallows the exception, so
         ' such text is accepted here and later read as 0 through IsNumeric.
         If CDbl(txtEmployee.Text) > 99999.99 Then
            MessageBox.Show("The amount cannot be greater than 99,999.99.", "Pay Deduction", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft)
            e.Cancel = True
            Exit Sub
         End If
         If EntryPoint._MySocketProxy.ServerDataType.Trim = "QDBI" Then
            If CDbl(txtEmployee.Text) < -99999.99 Then
               MessageBox.Show("The amount cannot be less than -99,999.99.", "Pay Deduction", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft)
               e.Cancel = True
               Exit Sub
            End If
         Else
            If CDbl(txtEmployee.Text) < -9999.99 Then
               MessageBox.Show("The amount cannot be less than -9,999.99.", "Pay Deduction", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft)
               e.Cancel = True
               Exit Sub
            End If
         End If
         'CHECK TO SEE IF AMOUNT IS 0, IF IT IS, THEN LEAVE THE FIELD BLANK
         If CDbl(txtEmployee.Text) = 0 Then
            txtEmployee.Text = ""
         Else
            txtEmployee.Text = String.Format("{0:##,##0.00}", CDbl(txtEmployee.Text))
         End If
      Catch ex As Exception

      End Try
   End Sub

   ''' <summary>
   ''' Same limits and formatting as the Employee box: at most 99,999.99, and the negative floor
   ''' depends on the server data type.
   ''' </summary>
   Private Sub txtEmployer_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtEmployer.Validating
      Try
         If CDbl(txtEmployer.Text) > 99999.99 Then
            MessageBox.Show("The amount cannot be greater than 99,999.99.", "Pay Deduction", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft)
            e.Cancel = True
            Exit Sub
         End If
         If EntryPoint._MySocketProxy.ServerDataType.Trim = "QDBI" Then
            If CDbl(txtEmployer.Text) < -99999.99 Then
               MessageBox.Show("The amount cannot be less than -99,999.99.", "Pay Deduction", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft)
               e.Cancel = True
               Exit Sub
            End If
         Else
            If CDbl(txtEmployer.Text) < -9999.99 Then
               MessageBox.Show("The amount cannot be less than -9,999.99.", "Pay Deduction", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft)
               e.Cancel = True
               Exit Sub
            End If
         End If
         'CHECK TO SEE IF AMOUNT IS 0, IF IT IS, THEN LEAVE THE FIELD BLANK
         If CDbl(txtEmployer.Text) = 0 Then
            txtEmployer.Text = ""
         Else
            txtEmployer.Text = String.Format("{0:##,##0.00}", CDbl(txtEmployer.Text))
         End If
      Catch ex As Exception

      End Try
   End Sub

   ''' <summary>
   ''' The Balance box accepts only values from zero up to 99,999.99, with no negative case.
   ''' </summary>
   Private Sub txtBalance_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBalance.Validating
      Try
         If CDbl(txtBalance.Text) > 99999.99 Then
            MessageBox.Show("The amount cannot be greater than 99,999.99.", "Pay Deduction", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft)
            e.Cancel = True
            Exit Sub
         End If
         If CDbl(txtBalance.Text) < 0.0 Then
            MessageBox.Show("The amount cannot be less than zero.", "Pay Deduction", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft)
            e.Cancel = True
            Exit Sub
         End If
         'CHECK TO SEE IF AMOUNT IS 0, IF IT IS, THEN LEAVE THE FIELD BLANK
         If CDbl(txtBalance.Text) = 0 Then
            txtBalance.Text = ""
         Else
            txtBalance.Text = String.Format("{0:##,##0.00}", CDbl(txtBalance.Text))
         End If
      Catch ex As Exception

      End Try
   End Sub

   ''' <summary>
   ''' The Limit box follows the same zero to 99,999.99 rule as Balance.
   ''' </summary>
   Private Sub txtLimit_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtLimit.Validating
      Try
         If CDbl(txtLimit.Text) > 99999.99 Then
            MessageBox.Show("The amount cannot be greater than 99,999.99.", "Pay Deduction", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft)
            e.Cancel = True
            Exit Sub
         End If
         If CDbl(txtLimit.Text) < 0.0 Then
            MessageBox.Show("The amount cannot be less than zero.", "Pay Deduction", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft)
            e.Cancel = True
            Exit Sub
         End If
         'CHECK TO SEE IF AMOUNT IS 0, IF IT IS, THEN LEAVE THE FIELD BLANK
         If CDbl(txtLimit.Text) = 0 Then
            txtLimit.Text = ""
         Else
            txtLimit.Text = String.Format("{0:##,##0.00}", CDbl(txtLimit.Text))
         End If
      Catch ex As Exception

      End Try
   End Sub

   ''' <summary>
   ''' A negative maximum is allowed only when the transaction code is "P" and the user's security
   ''' allows negative P types. For example, -50 with code P and that permission passes and is shown
   ''' as "-50.00".
   ''' </summary>
   Private Sub txtMaximum_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMaximum.Validating
      Try
         If CDbl(txtMaximum.Text) > 99999.99 Then
            MessageBox.Show("The amount cannot be greater than 99,999.99.", "Pay Deduction", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft)
            e.Cancel = True
            Exit Sub
         End If
         If CDbl(txtMaximum.Text) < 0.0 Then
            ' If no transaction code is selected, this line throws and the Catch accepts the entry
            ' without a message.
            If cboTransCode.SelectedValue.ToString = "P" Then
               If Not _UsersecPP02PD.AllowNegativePTypes Then
                  MessageBox.Show("The amount cannot be less than zero.", "Pay Deduction", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft)
                  e.Cancel = True
                  Exit Sub
               End If
            Else
               MessageBox.Show("The amount cannot be less than zero.", "Pay Deduction", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft)
               e.Cancel = True
               Exit Sub
            End If
         End If
         'CHECK TO SEE IF AMOUNT IS 0, IF IT IS, THEN LEAVE THE FIELD BLANK
         If CDbl(txtMaximum.Text) = 0 Then
            txtMaximum.Text = ""
         Else
            txtMaximum.Text = String.Format("{0:##,##0.00}", CDbl(txtMaximum.Text))
         End If
      Catch ex As Exception

      End Try
   End Sub

   ''' <summary>
   ''' Same sign rule as the Maximum box: a negative minimum needs transaction code "P" and the
   ''' security permission.
   ''' </summary>
   Private Sub txtMinimum_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMinimum.Validating
      Try
         If CDbl(txtMinimum.Text) > 99999.99 Then
            MessageBox.Show("The amount cannot be greater than 99,999.99.", "Pay Deduction", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft)
            e.Cancel = True
            Exit Sub
         End If
         If CDbl(txtMinimum.Text) < 0.0 Then
            If cboTransCode.SelectedValue.ToString = "P" Then
               If Not _UsersecPP02PD.AllowNegativePTypes Then
                  MessageBox.Show("The amount cannot be less than zero.", "Pay Deduction", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft)
                  e.Cancel = True
                  Exit Sub
               End If
            Else
               MessageBox.Show("The amount cannot be less than zero.", "Pay Deduction", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft)
               e.Cancel = True
               Exit Sub
            End If
         End If
         'CHECK TO SEE IF AMOUNT IS 0, IF IT IS, THEN LEAVE THE FIELD BLANK
         If CDbl(txtMinimum.Text) = 0 Then
            txtMinimum.Text = ""
         Else
            txtMinimum.Text = String.Format("{0:##,##0.00}", CDbl(txtMinimum.Text))
         End If
      Catch ex As Exception

      End Try
   End Sub

   Private Sub tsbPrintForm_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmPrint.Click, tsbPrintForm.Click
      PrintForm()
   End Sub

   Private Sub tsmClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmClose.Click, tsbClose.Click
      ' Close raises FormClosing, which runs the unsaved-changes prompt and saves the settings.
      Me.Close()
   End Sub

#End Region

#Region " Private Methods "

   ''' <summary>
   ''' SortDropLists: Resorts the dropdowns based on what is set in the toolbar and stays on same record
   ''' </summary>
   Private Sub SortDropLists()
      Dim _cboDedSchedIndex As String = ""
      Dim _cboCodeIndex As String = ""
      Dim _cboPlanIndex As String = ""
      Dim _cboTCIndex As String = ""
      Dim _cboRuleIndex As String = ""
      Dim _cboBalIndex As String = ""
      Dim _cboFlagIndex As String = ""
      Dim _cboSubIndex As String = ""

      ' Raised so that rebinding and restoring the selections neither marks the form dirty nor
      ' lets the cboCode handler rebuild the plan list in between.
      _InitialLoad = True
      Try
         ' The captures share one Try block. A combo with no selection throws, and every capture
         ' after it keeps "", so those combos are restored to no match.
         _cboDedSchedIndex = cboDedSchedule.SelectedValue.ToString
         _cboCodeIndex = cboCode.SelectedValue.ToString
         _cboPlanIndex = cboPlan.SelectedValue.ToString
         _cboTCIndex = cboTransCode.SelectedValue.ToString
         _cboRuleIndex = cboRule.SelectedValue.ToString
         _cboBalIndex = cboBalance.SelectedValue.ToString
         _cboFlagIndex = cboFlag.SelectedValue.ToString
         _cboSubIndex = cboSubjectivity.SelectedValue.ToString
      Catch ex As Exception

      End Try

      ' Rebinds every list in the new sort order. The code and plan lists are rebuilt with empty
      ' filters and are corrected below from the saved code.
      LoadDropDowns()
      Try
         cboDedSchedule.SelectedValue = _cboDedSchedIndex
         cboCode.SelectedValue = _cboCodeIndex
         ' The plan list is rebuilt for the saved code before the plan is restored, because plans
         ' are loaded per code.
         BuildPlanDropDown(_cboCodeIndex)
         cboPlan.SelectedValue = _cboPlanIndex
         cboTransCode.SelectedValue = _cboTCIndex
         cboRule.SelectedValue = _cboRuleIndex
         cboBalance.SelectedValue = _cboBalIndex
         cboFlag.SelectedValue = _cboFlagIndex
         cboSubjectivity.SelectedValue = _cboSubIndex
      Catch ex As Exception

      End Try
      _InitialLoad = False
   End Sub

   ''' <summary>
   ''' Builds a PassRecord from the controls and validates it. On success it hands the record back
   ''' to PDManager and clears _IsDirty. On failure or exception it leaves _IsDirty set, which keeps
   ''' the form open in both tsbCommit_Click and FormClosing.
   ''' </summary>
   Private Sub CommitData()
      Me.Enabled = False
      Dim pRecord As PDManager.PassRecord
      Try
         With pRecord
            .District = CurrentWarrant.District
            .SSN = CurrentWarrant.SSN
            .DedSchedule = cboDedSchedule.SelectedValue.ToString
            .VdNo = cboCode.SelectedValue.ToString
            If Not IsNothing(cboPlan.SelectedValue) Then
               .Plan = cboPlan.SelectedValue.ToString
            End If
            .TransCode = cboTransCode.SelectedValue.ToString
            .Flag = cboFlag.SelectedValue.ToString
            .Subjectivity = cboSubjectivity.SelectedValue.ToString
            If IsNumeric(txtEmployee.Text) Then
               .EmpeAmount = CDbl(txtEmployee.Text)
            Else
               .EmpeAmount = 0.0
            End If
            If IsNumeric(txtEmployer.Text) Then
               .EmprAmount = CDbl(txtEmployer.Text)
            Else
               .EmprAmount = 0.0
            End If
            If chkBenefit.Checked Then
               .IdentNo = "*BM"
            Else
               .IdentNo = "    "
            End If
            .Rule = cboRule.SelectedValue.ToString
            .DecBal = cboBalance.SelectedValue.ToString
            If IsNumeric(txtMinimum.Text) Then
               .MinAmount = CDbl(txtMinimum.Text)
            Else
               .MinAmount = 0.0
            End If
            If IsNumeric(txtMaximum.Text) Then
               .MaxAmount = CDbl(txtMaximum.Text)
            Else
               .MaxAmount = 0.0
            End If
            If IsNumeric(txtBalance.Text) Then
               .Balance = CDbl(txtBalance.Text)
            Else
               .Balance = 0.0
            End If
            If IsNumeric(txtLimit.Text) Then
               .Limit = CDbl(txtLimit.Text)
            Else
               .Limit = 0.0
            End If
            ' Both dates are always set to the zero date, because no date control on this form
            ' feeds the record.
            .DateStart = TELTANORDateTimePicker.ZERO_DATE
            .DateEnd = TELTANORDateTimePicker.ZERO_DATE
            .RecordNum = _holdRecordNumber
         End With

         _CurrRecs.RecordToPass = pRecord

         If _CurrRecs.ValidData() Then
            ' The validated record becomes the one the caller reads, and ScreenUpdatedRecord tells
            ' the caller that the screen changed it.
            _CurrRecs.RecordForScreen = pRecord
            _CurrRecs.ScreenUpdatedRecord = True
            _IsDirty = False
         Else
            DisplayStatus("Validation failed.")
            MsgBox(_CurrRecs.ValidateError, , "Payroll Deductions")
         End If
      Catch ex As Exception
         ' Any exception while building or validating the record is reported with its message.
         ' _IsDirty stays set, so the caller treats the commit as not done.
         DisplayStatus("Commit failed.")
         MsgBox(ex.Message, , "Payroll Deductions")
      End Try
      Me.Enabled = True
   End Sub

   Private Sub SaveSettings()
      If SortByName Then
         ' The value is written as the text "True" or "False", the same form that the constructor
         ' reads back with CBool.
         QSSXDSProxy.AddSettingsUpdate("GENERAL", "FrmWarrDedEditSortByName", "True", "FrmWarrDedEditSortByName", False)
      Else
         QSSXDSProxy.AddSettingsUpdate("GENERAL", "FrmWarrDedEditSortByName", "False", "FrmWarrDedEditSortByName", False)
      End If
      ' Form settings are saved here, to be restored by LoadFormSettings in the constructor.
      SaveCustomSettings.SaveFormSettings(Me, "")
   End Sub

   ''' <summary>
   ''' Binds the schedule, transaction code, rule, balance, flag and subjectivity combos to
   ''' PDManager's tables, sorted by Name or Code. The code and plan combos are built through their
   ''' own helpers.
   ''' </summary>
   Private Sub LoadDropDowns()
      Dim _SortCriteria As String = ""
      Dim _SortDirection As String = " ASC"
      Dim _SortString As String = "{0} {1}"

      If SortByName Then
         _SortCriteria = "Name"
      Else
         _SortCriteria = "Code"
      End If

      With _CurrRecs

         _DedSchedDataSet = .DedSchedDataSet

         Try
            ' The format produces, for example, "Name  ASC". If the table has no such column, the
            ' exception is swallowed and the list keeps its stored order.
            _DedSchedDataSet.DefaultView.Sort = String.Format(_SortString, _SortCriteria, _SortDirection)
         Catch ex As Exception
         End Try

         With cboDedSchedule
            ' Binding a DataTable uses its DefaultView, so the sort set above applies. The visible
            ' text is always Code, even when the order follows Name.
            .DataSource = _DedSchedDataSet
            .DisplayMember = "Code"
            .ValueMember = "Value"
         End With

         ' Both helpers are called with empty keys here. LoadData and SortDropLists then rebuild
         ' the plan list for the actual code.
         BuildCodeDropDown("")
         BuildPlanDropDown("")

         _TranCodeDataSet = .TranCodeDataSet

         Try
            _TranCodeDataSet.DefaultView.Sort = String.Format(_SortString, _SortCriteria, _SortDirection)
         Catch ex As Exception
         End Try

         With cboTransCode
            .DataSource = _TranCodeDataSet
            .DisplayMember = "Code"
            .ValueMember = "Value"
         End With


         _RuleDataSet = .RuleDataSet

         Try
            _RuleDataSet.DefaultView.Sort = String.Format(_SortString, _SortCriteria, _SortDirection)
         Catch ex As Exception
         End Try

         With cboRule
            .DataSource = _RuleDataSet
            .DisplayMember = "Code"
            .ValueMember = "Value"
         End With


         _BalanceDataSet = .BalanceDataSet

         Try
            _BalanceDataSet.DefaultView.Sort = String.Format(_SortString, _SortCriteria, _SortDirection)
         Catch ex As Exception
         End Try

         With cboBalance
            .DataSource = _BalanceDataSet
            .DisplayMember = "Code"
            .ValueMember = "Value"
         End With


         _FlagDataSet = .FlagDataSet

         Try
            _FlagDataSet.DefaultView.Sort = String.Format(_SortString, _SortCriteria, _SortDirection)
         Catch ex As Exception
         End Try

         With cboFlag
            .DataSource = _FlagDataSet
            .DisplayMember = "Code"
            .ValueMember = "Value"
         End With

         _SubjectivityDataSet = .SubjectivityDataSet

         Try
            _SubjectivityDataSet.DefaultView.Sort = String.Format(_SortString, _SortCriteria, _SortDirection)
         Catch ex As Exception
         End Try

         With cboSubjectivity
            .DataSource = _SubjectivityDataSet
            .DisplayMember = "Code"
            .ValueMember = "Value"
         End With


      End With
   End Sub

   ''' <summary>
   ''' Loads the deduction code table from PDManager and binds cboCode, sorted by Name or Code. The
   ''' plan code passed to PDManager is always empty.
   ''' </summary>
   Private Sub BuildCodeDropDown(ByVal pHoldVDNo As String)
      Dim _PlanCode As String = ""

      _CurrRecs.LoadCodeTableDataSet(_PlanCode, pHoldVDNo)

      _CodeDataSet = _CurrRecs.CodeDataSet

      Dim _SortCriteria As String = "Code"
      If SortByName Then
         _SortCriteria = "Name"
      Else
         _SortCriteria = "Code"
      End If
      Dim _SortDirection As String = " ASC"
      Dim _SortString As String = "{0} {1}"

      Try
         _CodeDataSet.DefaultView.Sort = String.Format(_SortString, _SortCriteria, _SortDirection)
      Catch ex As Exception
      End Try

      With cboCode
         .DataSource = _CodeDataSet
         .DisplayMember = "Code"
         .ValueMember = "Value"
      End With

   End Sub

   ''' <summary>
   ''' Loads the plans for the given deduction code and binds cboPlan with the current sort. It
   ''' always returns "", and every caller ignores the result.
   ''' </summary>
   Private Function BuildPlanDropDown(ByVal pHoldVDNo As String) As String
      _CurrRecs.LoadPlanTableDataSet(pHoldVDNo)

      _PlanDataSet = _CurrRecs.PlanDataSet

      Dim _SortCriteria As String = "Code"
      If SortByName Then
         _SortCriteria = "Name"
      Else
         _SortCriteria = "Code"
      End If
      Dim _SortDirection As String = " ASC"
      Dim _SortString As String = "{0} {1}"

      Try
         _PlanDataSet.DefaultView.Sort = String.Format(_SortString, _SortCriteria, _SortDirection)
      Catch ex As Exception
      End Try

      With cboPlan
         .DataSource = _PlanDataSet
         .DisplayMember = "Code"
         .ValueMember = "Value"
      End With

      Return ""

   End Function

   Private Sub DisplayStatus(ByVal msg As String)
      tslStatus.Text = msg
   End Sub

   Private Sub ClearScreen()

      ' Resets only the controls inside grpBox. Exact type checks mean that subclasses of these
      ' control types are skipped.
      For Each ctrl As Control In grpBox.Controls
         If ctrl.GetType Is GetType(TELTANORCheckBox) Then
            CType(ctrl, TELTANORCheckBox).Checked = False
         ElseIf ctrl.GetType Is GetType(TELTANORComboBox) Then
            Try
               ' An empty list cannot take index 0, and the exception for that case is swallowed,
               ' leaving the combo empty.
               CType(ctrl, TELTANORComboBox).SelectedIndex = 0
            Catch ex As Exception

            End Try
         ElseIf ctrl.GetType Is GetType(TELTANORDateTimePicker) Then
            CType(ctrl, TELTANORDateTimePicker).ClearDate()
         ElseIf ctrl.GetType Is GetType(TELTANORTextBox) Then
            CType(ctrl, TELTANORTextBox).Clear()
         ElseIf ctrl.GetType Is GetType(MaskedTextBox) Then
            CType(ctrl, MaskedTextBox).Clear()
         End If
      Next

   End Sub

   ''' <summary>
   ''' Fills the controls from PDManager's RecordForScreen. All steps share one Try block, so an
   ''' exception stops the remaining fields, but _IsDirty is still cleared at the end.
   ''' </summary>
   Private Sub LoadData()
      ClearScreen()
      Try

         With _CurrRecs.RecordForScreen
            _holdRecordNumber = .RecordNum
            cboDedSchedule.SelectedValue = .DedSchedule
            ' The code must be selected, and its plans loaded, before the plan value is assigned.
            cboCode.SelectedValue = .VdNo
            BuildPlanDropDown(.VdNo)
            cboPlan.SelectedValue = .Plan
            If .EmpeAmount = 0 Then
               txtEmployee.Text = ""
            Else
               txtEmployee.Text = String.Format("{0:##,##0.00}", .EmpeAmount)
            End If
            If .EmprAmount = 0 Then
               txtEmployer.Text = ""
            Else
               txtEmployer.Text = String.Format("{0:##,##0.00}", .EmprAmount)
            End If
            cboTransCode.SelectedValue = .TransCode
            cboRule.SelectedValue = .Rule
            cboBalance.SelectedValue = .DecBal
            cboFlag.SelectedValue = .Flag
            cboSubjectivity.SelectedValue = .Subjectivity
            If .VdNo.Trim = "" Then
               txtDefault.Text = ""
            Else
               txtDefault.Text = _CurrRecs.DefaultSubjectivity(.VdNo, .District)
            End If
            If .IdentNo.Trim = "*BM" Then
               chkBenefit.Checked = True
            Else
               chkBenefit.Checked = False
            End If
            If .MinAmount = 0 Then
               txtMinimum.Text = ""
            Else
               txtMinimum.Text = String.Format("{0:##,##0.00}", .MinAmount)
            End If
            If .MaxAmount = 0 Then
               txtMaximum.Text = ""
            Else
               txtMaximum.Text = String.Format("{0:##,##0.00}", .MaxAmount)
            End If
            If .Balance = 0 Then
               txtBalance.Text = ""
            Else
               txtBalance.Text = String.Format("{0:##,##0.00}", .Balance)
            End If
            If .Limit = 0 Then
               txtLimit.Text = ""
            Else
               txtLimit.Text = String.Format("{0:##,##0.00}", .Limit)
            End If
         End With
      Catch ex As Exception

      End Try

      ' Cleared after the refill, so that change events raised while _InitialLoad was lowered do
      ' not leave the form dirty.
      _IsDirty = False
   End Sub

   Private Sub EnableDisableScreen()
      ' SYSTEM DEFINED CONDITIONS ... WHAT MODE ARE WE IN?
      Dim _IsFoundDataInvalid As Boolean = False
      ' The fields are locked when the form is not in edit or add mode or the payroll is locked. No
      ' branch here sets Editable back to True, so a lock lasts for the life of the form.
      If Mode <> DATA_FORM_MODE.EDIT_MODE AndAlso Mode <> DATA_FORM_MODE.ADD_MODE Then
         _IsFoundDataInvalid = True
      End If
      If _CurrRecs.PayrollLocked Then
         _IsFoundDataInvalid = True
      End If

      ' Should this form be disabled from any user updates?
      If _IsFoundDataInvalid Then
         For Each ctrl As Control In grpBox.Controls
            If ctrl.GetType Is GetType(TELTANORCheckBox) Then
               CType(ctrl, TELTANORCheckBox).Editable = False
            ElseIf ctrl.GetType Is GetType(TELTANORComboBox) Then
               CType(ctrl, TELTANORComboBox).Editable = False
            ElseIf ctrl.GetType Is GetType(TELTANORDateTimePicker) Then
               CType(ctrl, TELTANORDateTimePicker).Editable = False
            ElseIf ctrl.GetType Is GetType(TELTANORTextBox) Then
               CType(ctrl, TELTANORTextBox).Editable = False
            ElseIf ctrl.GetType Is GetType(CheckBox) Then
               ctrl.Enabled = False
            ElseIf ctrl.GetType Is GetType(MaskedTextBox) Then
               CType(ctrl, MaskedTextBox).ReadOnly = True
            End If
         Next
      End If
      ' The plan combo is locked whenever the user's PD security is not in plan mode, whatever the
      ' form mode or payroll lock.
      If Not _CurrRecs.UsersecPDMode.IsPlanMode Then
         cboPlan.Editable = False
      End If

      ' FORM BUTTONS ... I will set the buttons I need to work ( save and
      ' delete buttons are always dependent on valid data in the fields
      ' that are the key to the file.  this data ( key fields ) dictate
      ' whether the form can be saved or deleted...
      If _IsFoundDataInvalid Then
         ' With the fields locked, Reset, Commit and Verify are all disabled. Otherwise Reset
         ' stays on, and Commit and Verify follow _IsDirty.
         tsmReset.Enabled = False
         tsbReset.Enabled = False
         tsmCommit.Enabled = False
         tsbCommit.Enabled = False
         tsmVerify.Enabled = False
         tsbVerify.Enabled = False
      Else
         tsmReset.Enabled = True
         tsbReset.Enabled = True
         If _IsDirty Then
            tsmCommit.Enabled = True
            tsbCommit.Enabled = True
            tsmVerify.Enabled = True
            tsbVerify.Enabled = True
         Else
            tsmCommit.Enabled = False
            tsbCommit.Enabled = False
            tsmVerify.Enabled = False
            tsbVerify.Enabled = False
         End If
      End If

      ' The button for the order already in use is disabled, so only the other sort can be chosen.
      If SortByName Then
         tsmSortByName.Enabled = False
         tsbSortByName.Enabled = False
         tsmSortByCode.Enabled = True
         tsbSortByCode.Enabled = True
      Else
         tsmSortByName.Enabled = True
         tsbSortByName.Enabled = True
         tsmSortByCode.Enabled = False
         tsbSortByCode.Enabled = False
      End If
   End Sub

   ''' <summary>
   ''' Runs on every paint of the status strip's message panel and rebuilds the form caption each
   ''' time. If the district lookup throws, the caption falls back to the user's district number
   ''' followed by "NO NAME".
   ''' </summary>
   Private Sub PaintMessagePanel(ByVal sender As Object, ByVal e As PaintEventArgs)

      Try
         Dim _district As String = DistrictRecords.DisplayDistrict(CurrentWarrant.District, CurrentWarrant.Year)

         SetupFormCaption(Me, _ScreenName, _district, "TELTANOR/OASIS")
      Catch ex As Exception
         SetupFormCaption(Me, _ScreenName, TELTANORClass.UserDiNo & " - NO NAME", "TELTANOR/OASIS")
      End Try

   End Sub

   ''' <summary>
   ''' Returns "" when the termination date is the default DateTime value (1/1/0001). Otherwise it
   ''' returns "Terminated: " followed by the short date in the current culture.
   ''' </summary>
   Private Function GetTerminationString(ByVal theEmp As Employee) As String
      Dim _tempString As New System.Text.StringBuilder

      If Not theEmp.TerminationDate = CDate("1/1/0001") Then
         With _tempString
            .Append("Terminated: ")
            .Append(theEmp.TerminationDate.ToShortDateString)
         End With
      End If

      Return _tempString.ToString

   End Function

   Private Sub setUpStatusStrips()
      ' The manager builds the status strips for the current Mode. Its message panel then repaints
      ' through PaintMessagePanel, which keeps the caption up to date.
      _SSManager = New TELTANORStatusStripManager(Me)
      _SSManager.SetUpStatusStrips(True, True, True, _
                                           False, True, True, _
                                           True, True, True, _
                                           TELTANORStatusStripMode.CommandsPrevious, Mode)

      _tslEmployee = _SSManager.MessagePanel
      AddHandler _tslEmployee.Paint, AddressOf PaintMessagePanel

      'bring my toolstrip below the status bar, and just above the body
      Me.Controls.SetChildIndex(mnuMain, 5)
      ' These child indexes are set after the status strips are added, because docking order
      ' follows each control's position in the Controls collection.
      Me.Controls.SetChildIndex(ToolStrip1, 4)
   End Sub

#Region " Mode Setter Methods "

   ''' <summary>
   ''' Called from the Mode setter. Its body is empty, so mode-based locking is done only by
   ''' EnableDisableScreen.
   ''' </summary>
   Private Sub SetFormMode(ByVal formMode As DATA_FORM_MODE)


   End Sub

#End Region

#Region "Tooltips and Menu and Toolbar Icons"
   Private Sub SetupToolTips()
      ' Hover help for each entry field. The Balance and Limit tips list the transaction types
      ' that use those amounts.
      ToolTip1.SetToolTip(cboDedSchedule, _
                          "Select a Vol-Ded Frequency Code or Deduction Schedule to specify the payrolls " & _
                          "on which to take the Voluntary Deduction.")
      ToolTip1.SetToolTip(cboCode, "Select the 4-digit number for the voluntary deduction Code.")
      ToolTip1.SetToolTip(cboPlan, _
                          "FOR DEDUCTION TABLES IN PLAN MODE ONLY!  This field is " & _
                          "for Deduction Tables.")
      ToolTip1.SetToolTip(txtEmployee, "Enter the Employee deduction.")
      ToolTip1.SetToolTip(txtEmployer, "Enter the Employer contribution.")
      ToolTip1.SetToolTip(cboTransCode, "Select a Transaction Code.")
      ToolTip1.SetToolTip(cboRule, _
                          "Select a Pay Deduction Rule Code to determine which pay is subject to the " & _
                          "Voluntary Deduction.")
      ToolTip1.SetToolTip(cboBalance, "Select a code to make this Voluntary Deduction a declining balance deduction.")
      ToolTip1.SetToolTip(cboFlag, "Select a flag to hold or ignore the Voluntary Deduction.")
      ToolTip1.SetToolTip(cboSubjectivity, "Override the default subjectivity.")
      ToolTip1.SetToolTip(txtDefault, "The default subjectivity for Section 125.")
      ToolTip1.SetToolTip(chkBenefit, "Checked if the deduction was created in the Benefits Management Module.")
      ToolTip1.SetToolTip(txtMinimum, "Enter the Minimum amount for the deduction per pay period.")
      ToolTip1.SetToolTip(txtMaximum, "Enter the Maximum amount for the deduction per pay period.")
      ToolTip1.SetToolTip(txtBalance, "Enter the Balance amount, with a Transaction Type code of B, C, D, or P only.")
      ToolTip1.SetToolTip(txtLimit, "Enter the Limit amount, for Transaction Type codes C, D, M, P, and X only.")
   End Sub

   ''' <summary>
   ''' SetupMenu: Set the corresponding icons for the menu items
   ''' </summary>
   Private Sub SetupMenuIcons()
      Me.Icon = TELTANORGlobal.GetTELTANORIcon("icoQSSPERSONNEL24")

      'ADD COMMIT ICON
      tsmCommit.ToolTipText = "Commit [F8]"
      ' Each menu item and its toolbar button get the same icon. The toolbar tooltips also show
      ' the shortcut key text.
      tsmCommit.Image = GetTELTANORIcon("icoFOLDER24").ToBitmap
      tsbCommit.ToolTipText = "Commit [F8]"
      tsbCommit.Image = GetTELTANORIcon("icoFOLDER24").ToBitmap

      'ADD PRINT ICON
      tsmPrint.ToolTipText = "Print this Form"
      tsmPrint.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
      tsbPrintForm.ToolTipText = "Print this Form [F11]"
      tsbPrintForm.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

      'ADD EXIT ICON
      tsmClose.ToolTipText = "Close this Form"
      tsmClose.Image = GetTELTANORIcon("icoEXITS24").ToBitmap
      tsbClose.ToolTipText = "Close [F12]"
      tsbClose.Image = GetTELTANORIcon("icoEXITS24").ToBitmap

      'ADD RESET ICON
      tsmReset.ToolTipText = "Reset current deduction"
      tsmReset.Image = GetTELTANORIcon("icoUNDO24").ToBitmap
      tsbReset.ToolTipText = "Reset current deduction [Ctrl + R]"
      tsbReset.Image = GetTELTANORIcon("icoUNDO24").ToBitmap

      'ADD SORT BY CODE ICON
      tsmSortByCode.Image = GetTELTANORIcon("icoORDERAS24").ToBitmap
      tsmSortByCode.ToolTipText = "Sort by Code"
      tsbSortByCode.Image = GetTELTANORIcon("icoORDERAS24").ToBitmap
      tsbSortByCode.ToolTipText = "Sort by Code [Ctrl + D]"

      'ADD SORT BY NAME ICON
      tsmSortByName.Image = GetTELTANORIcon("icoFONTSML24").ToBitmap
      tsmSortByName.ToolTipText = "Sort by Name"
      tsbSortByName.Image = GetTELTANORIcon("icoFONTSML24").ToBitmap
      tsbSortByName.ToolTipText = "Sort by Name [Ctrl + N]"

      'ADD VERIFY ICON
      tsmVerify.ToolTipText = "Verify Data [F3]"
      tsmVerify.Image = GetTELTANORIcon("icoCONFIG24").ToBitmap
      tsbVerify.ToolTipText = "Verify Data [F3]"
      tsbVerify.Image = GetTELTANORIcon("icoCONFIG24").ToBitmap

   End Sub

#End Region

   Private Sub PrintForm()
      ' Printing is delegated to the shared PrintForm routine in modGlobal, which receives this
      ' form.
      Call modGlobal.PrintForm(Me)
   End Sub

#End Region

End Class
