<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmWarrDedEdit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmWarrDedEdit))
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSortByCode = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSortByName = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbCommit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbVerify = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbReset = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSortByCode = New System.Windows.Forms.ToolStripButton()
        Me.tsbSortByName = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrintForm = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpBox = New System.Windows.Forms.GroupBox()
        Me.TeltanorLabel4 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtEmployee = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel3 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.cboDedSchedule = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.cboPlan = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel5 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel10 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtEmployer = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtMinimum = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel13 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.cboTransCode = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.TeltanorLabel11 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.lblLimit = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.cboRule = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.txtMaximum = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel6 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel14 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.cboCode = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.TeltanorLabel16 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.cboSubjectivity = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.TeltanorLabel12 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel9 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.chkBenefit = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.txtBalance = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtLimit = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtDefault = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel7 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.cboFlag = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.cboBalance = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.TeltanorLabel8 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.tsmCommit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOption = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmVerify = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmReset = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.tsmFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tslStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssStatus = New System.Windows.Forms.StatusStrip()
        Me.ToolStrip1.SuspendLayout()
        Me.grpBox.SuspendLayout()
        Me.mnuMain.SuspendLayout()
        Me.ssStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(198, 6)
        '
        'tsmSortByCode
        '
        Me.tsmSortByCode.Name = "tsmSortByCode"
        Me.tsmSortByCode.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.tsmSortByCode.Size = New System.Drawing.Size(201, 22)
        Me.tsmSortByCode.Text = "Sort by Code"
        '
        'tsmSortByName
        '
        Me.tsmSortByName.Name = "tsmSortByName"
        Me.tsmSortByName.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.tsmSortByName.Size = New System.Drawing.Size(201, 22)
        Me.tsmSortByName.Text = "Sort by Name"
        '
        'tsmPrint
        '
        Me.tsmPrint.Name = "tsmPrint"
        Me.tsmPrint.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrint.Size = New System.Drawing.Size(201, 22)
        Me.tsmPrint.Text = "Print.."
        Me.tsmPrint.ToolTipText = "Print this Form"
        '
        'tsbCommit
        '
        Me.tsbCommit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCommit.Name = "tsbCommit"
        Me.tsbCommit.Size = New System.Drawing.Size(55, 28)
        Me.tsbCommit.Text = "Commit"
        Me.tsbCommit.ToolTipText = "Commit Changes"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbCommit, Me.tsbVerify, Me.ToolStripSeparator5, Me.tsbReset, Me.ToolStripSeparator4, Me.tsbClose, Me.ToolStripSeparator1, Me.tsbSortByCode, Me.tsbSortByName, Me.tsbPrintForm})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(977, 31)
        Me.ToolStrip1.TabIndex = 37
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbVerify
        '
        Me.tsbVerify.Image = CType(resources.GetObject("tsbVerify.Image"), System.Drawing.Image)
        Me.tsbVerify.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbVerify.Name = "tsbVerify"
        Me.tsbVerify.Size = New System.Drawing.Size(91, 28)
        Me.tsbVerify.Text = "Verify Data"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 31)
        '
        'tsbReset
        '
        Me.tsbReset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbReset.Name = "tsbReset"
        Me.tsbReset.Size = New System.Drawing.Size(39, 28)
        Me.tsbReset.Text = "Reset"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 31)
        '
        'tsbClose
        '
        Me.tsbClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClose.Name = "tsbClose"
        Me.tsbClose.Size = New System.Drawing.Size(40, 28)
        Me.tsbClose.Text = "Close"
        Me.tsbClose.ToolTipText = "Close the form"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'tsbSortByCode
        '
        Me.tsbSortByCode.Image = CType(resources.GetObject("tsbSortByCode.Image"), System.Drawing.Image)
        Me.tsbSortByCode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSortByCode.Name = "tsbSortByCode"
        Me.tsbSortByCode.Size = New System.Drawing.Size(103, 28)
        Me.tsbSortByCode.Text = "Sort by Code"
        '
        'tsbSortByName
        '
        Me.tsbSortByName.Image = CType(resources.GetObject("tsbSortByName.Image"), System.Drawing.Image)
        Me.tsbSortByName.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSortByName.Name = "tsbSortByName"
        Me.tsbSortByName.Size = New System.Drawing.Size(107, 28)
        Me.tsbSortByName.Text = "Sort by Name"
        '
        'tsbPrintForm
        '
        Me.tsbPrintForm.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintForm.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintForm.Name = "tsbPrintForm"
        Me.tsbPrintForm.Size = New System.Drawing.Size(23, 28)
        Me.tsbPrintForm.Text = "Print this Form"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        Me.ToolTip1.ShowAlways = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "TELTANOR Employee Maintenance Assistant"
        '
        'grpBox
        '
        Me.grpBox.Controls.Add(Me.TeltanorLabel4)
        Me.grpBox.Controls.Add(Me.txtEmployee)
        Me.grpBox.Controls.Add(Me.TeltanorLabel3)
        Me.grpBox.Controls.Add(Me.TeltanorLabel1)
        Me.grpBox.Controls.Add(Me.cboDedSchedule)
        Me.grpBox.Controls.Add(Me.cboPlan)
        Me.grpBox.Controls.Add(Me.TeltanorLabel2)
        Me.grpBox.Controls.Add(Me.TeltanorLabel5)
        Me.grpBox.Controls.Add(Me.TeltanorLabel10)
        Me.grpBox.Controls.Add(Me.txtEmployer)
        Me.grpBox.Controls.Add(Me.txtMinimum)
        Me.grpBox.Controls.Add(Me.TeltanorLabel13)
        Me.grpBox.Controls.Add(Me.cboTransCode)
        Me.grpBox.Controls.Add(Me.TeltanorLabel11)
        Me.grpBox.Controls.Add(Me.lblLimit)
        Me.grpBox.Controls.Add(Me.cboRule)
        Me.grpBox.Controls.Add(Me.txtMaximum)
        Me.grpBox.Controls.Add(Me.TeltanorLabel6)
        Me.grpBox.Controls.Add(Me.TeltanorLabel14)
        Me.grpBox.Controls.Add(Me.cboCode)
        Me.grpBox.Controls.Add(Me.TeltanorLabel16)
        Me.grpBox.Controls.Add(Me.cboSubjectivity)
        Me.grpBox.Controls.Add(Me.TeltanorLabel12)
        Me.grpBox.Controls.Add(Me.TeltanorLabel9)
        Me.grpBox.Controls.Add(Me.chkBenefit)
        Me.grpBox.Controls.Add(Me.txtBalance)
        Me.grpBox.Controls.Add(Me.txtLimit)
        Me.grpBox.Controls.Add(Me.txtDefault)
        Me.grpBox.Controls.Add(Me.TeltanorLabel7)
        Me.grpBox.Controls.Add(Me.cboFlag)
        Me.grpBox.Controls.Add(Me.cboBalance)
        Me.grpBox.Controls.Add(Me.TeltanorLabel8)
        Me.grpBox.Location = New System.Drawing.Point(12, 104)
        Me.grpBox.Name = "grpBox"
        Me.grpBox.Size = New System.Drawing.Size(947, 157)
        Me.grpBox.TabIndex = 38
        Me.grpBox.TabStop = False
        '
        'TeltanorLabel4
        '
        Me.TeltanorLabel4.AutoSize = True
        Me.TeltanorLabel4.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel4.BorderWidth = 1.3!
        Me.TeltanorLabel4.Location = New System.Drawing.Point(170, 29)
        Me.TeltanorLabel4.Name = "TeltanorLabel4"
        Me.TeltanorLabel4.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.Size = New System.Drawing.Size(53, 13)
        Me.TeltanorLabel4.TabIndex = 10
        Me.TeltanorLabel4.Text = "Employee" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.TeltanorLabel4.WillDrawBorder = True
        '
        'txtEmployee
        '
        Me.txtEmployee.AllowNegativeNumbers = True
        Me.txtEmployee.AssociateLabel = Nothing
        Me.txtEmployee.AssociateLabelAutoSize = False
        Me.txtEmployee.AssociateLabelHighlightOnFocus = False
        Me.txtEmployee.AssociateLabelPadding = 0
        Me.txtEmployee.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtEmployee.AssociateLabelText = Nothing
        Me.txtEmployee.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtEmployee.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtEmployee.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtEmployee.ChangeBackColorOnFocus = True
        Me.txtEmployee.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Money
        Me.txtEmployee.Editable = True
        Me.txtEmployee.EnforceLowerCase = False
        Me.txtEmployee.EnforceNormalCase = False
        Me.txtEmployee.EnforceUpperCase = False
        Me.txtEmployee.HasAssociateLabel = False
        Me.txtEmployee.Location = New System.Drawing.Point(173, 48)
        Me.txtEmployee.MoneyPrecision = 2
        Me.txtEmployee.Name = "txtEmployee"
        Me.txtEmployee.Size = New System.Drawing.Size(98, 20)
        Me.txtEmployee.StripTabsAndNewlinesFromClipboardText = False
        Me.txtEmployee.StripTabsFromClipboardText = True
        Me.txtEmployee.TabIndex = 3
        Me.txtEmployee.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorLabel3
        '
        Me.TeltanorLabel3.AutoSize = True
        Me.TeltanorLabel3.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel3.BorderWidth = 1.3!
        Me.TeltanorLabel3.Location = New System.Drawing.Point(119, 29)
        Me.TeltanorLabel3.Name = "TeltanorLabel3"
        Me.TeltanorLabel3.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.Size = New System.Drawing.Size(28, 13)
        Me.TeltanorLabel3.TabIndex = 7
        Me.TeltanorLabel3.Text = "Plan"
        Me.TeltanorLabel3.WillDrawBorder = True
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.AutoSize = True
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = 1.3!
        Me.TeltanorLabel1.Location = New System.Drawing.Point(16, 29)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(22, 13)
        Me.TeltanorLabel1.TabIndex = 4
        Me.TeltanorLabel1.Text = "DS"
        Me.TeltanorLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TeltanorLabel1.WillDrawBorder = True
        '
        'cboDedSchedule
        '
        Me.cboDedSchedule.AssociateLabel = Nothing
        Me.cboDedSchedule.AssociateLabelAutoSize = False
        Me.cboDedSchedule.AssociateLabelHighlightOnFocus = False
        Me.cboDedSchedule.AssociateLabelPadding = 0
        Me.cboDedSchedule.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cboDedSchedule.AssociateLabelText = Nothing
        Me.cboDedSchedule.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboDedSchedule.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboDedSchedule.BackColor = System.Drawing.Color.White
        Me.cboDedSchedule.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cboDedSchedule.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDedSchedule.DropDownWidth = 300
        Me.cboDedSchedule.Editable = True
        Me.cboDedSchedule.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDedSchedule.FormattingEnabled = True
        Me.cboDedSchedule.GrowOnGotFocus = False
        Me.cboDedSchedule.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cboDedSchedule.HasAssociateLabel = False
        Me.cboDedSchedule.IsMasterFile = False
        Me.cboDedSchedule.Location = New System.Drawing.Point(19, 46)
        Me.cboDedSchedule.Name = "cboDedSchedule"
        Me.cboDedSchedule.Size = New System.Drawing.Size(38, 22)
        Me.cboDedSchedule.TabIndex = 0
        '
        'cboPlan
        '
        Me.cboPlan.AssociateLabel = Nothing
        Me.cboPlan.AssociateLabelAutoSize = False
        Me.cboPlan.AssociateLabelHighlightOnFocus = False
        Me.cboPlan.AssociateLabelPadding = 0
        Me.cboPlan.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cboPlan.AssociateLabelText = Nothing
        Me.cboPlan.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboPlan.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPlan.BackColor = System.Drawing.Color.White
        Me.cboPlan.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cboPlan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPlan.DropDownWidth = 50
        Me.cboPlan.Editable = True
        Me.cboPlan.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPlan.FormattingEnabled = True
        Me.cboPlan.GrowOnGotFocus = False
        Me.cboPlan.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cboPlan.HasAssociateLabel = False
        Me.cboPlan.IsMasterFile = False
        Me.cboPlan.Location = New System.Drawing.Point(122, 46)
        Me.cboPlan.Name = "cboPlan"
        Me.cboPlan.Size = New System.Drawing.Size(45, 22)
        Me.cboPlan.TabIndex = 2
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.AutoSize = True
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = 1.3!
        Me.TeltanorLabel2.Location = New System.Drawing.Point(60, 29)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(32, 13)
        Me.TeltanorLabel2.TabIndex = 5
        Me.TeltanorLabel2.Text = "Code"
        Me.TeltanorLabel2.WillDrawBorder = True
        '
        'TeltanorLabel5
        '
        Me.TeltanorLabel5.AutoSize = True
        Me.TeltanorLabel5.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel5.BorderWidth = 1.3!
        Me.TeltanorLabel5.Location = New System.Drawing.Point(274, 29)
        Me.TeltanorLabel5.Name = "TeltanorLabel5"
        Me.TeltanorLabel5.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.Size = New System.Drawing.Size(50, 13)
        Me.TeltanorLabel5.TabIndex = 11
        Me.TeltanorLabel5.Text = "Employer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.TeltanorLabel5.WillDrawBorder = True
        '
        'TeltanorLabel10
        '
        Me.TeltanorLabel10.AutoSize = True
        Me.TeltanorLabel10.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel10.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel10.BorderWidth = 1.3!
        Me.TeltanorLabel10.Location = New System.Drawing.Point(536, 29)
        Me.TeltanorLabel10.Name = "TeltanorLabel10"
        Me.TeltanorLabel10.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel10.Size = New System.Drawing.Size(26, 13)
        Me.TeltanorLabel10.TabIndex = 21
        Me.TeltanorLabel10.Text = "Sub"
        Me.TeltanorLabel10.WillDrawBorder = True
        '
        'txtEmployer
        '
        Me.txtEmployer.AllowNegativeNumbers = True
        Me.txtEmployer.AssociateLabel = Nothing
        Me.txtEmployer.AssociateLabelAutoSize = False
        Me.txtEmployer.AssociateLabelHighlightOnFocus = False
        Me.txtEmployer.AssociateLabelPadding = 0
        Me.txtEmployer.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtEmployer.AssociateLabelText = Nothing
        Me.txtEmployer.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtEmployer.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtEmployer.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtEmployer.ChangeBackColorOnFocus = True
        Me.txtEmployer.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Money
        Me.txtEmployer.Editable = True
        Me.txtEmployer.EnforceLowerCase = False
        Me.txtEmployer.EnforceNormalCase = False
        Me.txtEmployer.EnforceUpperCase = False
        Me.txtEmployer.HasAssociateLabel = False
        Me.txtEmployer.Location = New System.Drawing.Point(277, 48)
        Me.txtEmployer.MoneyPrecision = 2
        Me.txtEmployer.Name = "txtEmployer"
        Me.txtEmployer.Size = New System.Drawing.Size(98, 20)
        Me.txtEmployer.StripTabsAndNewlinesFromClipboardText = False
        Me.txtEmployer.StripTabsFromClipboardText = True
        Me.txtEmployer.TabIndex = 4
        Me.txtEmployer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMinimum
        '
        Me.txtMinimum.AllowNegativeNumbers = True
        Me.txtMinimum.AssociateLabel = Nothing
        Me.txtMinimum.AssociateLabelAutoSize = False
        Me.txtMinimum.AssociateLabelHighlightOnFocus = False
        Me.txtMinimum.AssociateLabelPadding = 0
        Me.txtMinimum.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtMinimum.AssociateLabelText = Nothing
        Me.txtMinimum.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMinimum.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMinimum.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtMinimum.ChangeBackColorOnFocus = True
        Me.txtMinimum.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Money
        Me.txtMinimum.Editable = True
        Me.txtMinimum.EnforceLowerCase = False
        Me.txtMinimum.EnforceNormalCase = False
        Me.txtMinimum.EnforceUpperCase = False
        Me.txtMinimum.HasAssociateLabel = False
        Me.txtMinimum.Location = New System.Drawing.Point(621, 48)
        Me.txtMinimum.MoneyPrecision = 2
        Me.txtMinimum.Name = "txtMinimum"
        Me.txtMinimum.Size = New System.Drawing.Size(98, 20)
        Me.txtMinimum.StripTabsAndNewlinesFromClipboardText = False
        Me.txtMinimum.StripTabsFromClipboardText = True
        Me.txtMinimum.TabIndex = 12
        Me.txtMinimum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorLabel13
        '
        Me.TeltanorLabel13.AutoSize = True
        Me.TeltanorLabel13.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel13.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel13.BorderWidth = 1.3!
        Me.TeltanorLabel13.Location = New System.Drawing.Point(722, 29)
        Me.TeltanorLabel13.Name = "TeltanorLabel13"
        Me.TeltanorLabel13.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel13.Size = New System.Drawing.Size(51, 13)
        Me.TeltanorLabel13.TabIndex = 30
        Me.TeltanorLabel13.Text = "Maximum"
        Me.TeltanorLabel13.WillDrawBorder = True
        '
        'cboTransCode
        '
        Me.cboTransCode.AssociateLabel = Nothing
        Me.cboTransCode.AssociateLabelAutoSize = False
        Me.cboTransCode.AssociateLabelHighlightOnFocus = False
        Me.cboTransCode.AssociateLabelPadding = 0
        Me.cboTransCode.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cboTransCode.AssociateLabelText = Nothing
        Me.cboTransCode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboTransCode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTransCode.BackColor = System.Drawing.Color.White
        Me.cboTransCode.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cboTransCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTransCode.DropDownWidth = 275
        Me.cboTransCode.Editable = True
        Me.cboTransCode.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTransCode.FormattingEnabled = True
        Me.cboTransCode.GrowOnGotFocus = False
        Me.cboTransCode.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cboTransCode.HasAssociateLabel = False
        Me.cboTransCode.IsMasterFile = False
        Me.cboTransCode.Location = New System.Drawing.Point(381, 46)
        Me.cboTransCode.Name = "cboTransCode"
        Me.cboTransCode.Size = New System.Drawing.Size(32, 22)
        Me.cboTransCode.TabIndex = 5
        '
        'TeltanorLabel11
        '
        Me.TeltanorLabel11.AutoSize = True
        Me.TeltanorLabel11.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel11.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel11.BorderWidth = 1.3!
        Me.TeltanorLabel11.Location = New System.Drawing.Point(574, 29)
        Me.TeltanorLabel11.Name = "TeltanorLabel11"
        Me.TeltanorLabel11.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel11.Size = New System.Drawing.Size(13, 13)
        Me.TeltanorLabel11.TabIndex = 23
        Me.TeltanorLabel11.Text = "v"
        Me.TeltanorLabel11.WillDrawBorder = True
        '
        'lblLimit
        '
        Me.lblLimit.AutoSize = True
        Me.lblLimit.BorderColor = System.Drawing.Color.Blue
        Me.lblLimit.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.lblLimit.BorderWidth = 1.3!
        Me.lblLimit.Location = New System.Drawing.Point(616, 81)
        Me.lblLimit.Name = "lblLimit"
        Me.lblLimit.OnFocusForeColor = System.Drawing.Color.Blue
        Me.lblLimit.Size = New System.Drawing.Size(28, 13)
        Me.lblLimit.TabIndex = 34
        Me.lblLimit.Text = "Limit"
        Me.lblLimit.WillDrawBorder = True
        '
        'cboRule
        '
        Me.cboRule.AssociateLabel = Nothing
        Me.cboRule.AssociateLabelAutoSize = False
        Me.cboRule.AssociateLabelHighlightOnFocus = False
        Me.cboRule.AssociateLabelPadding = 0
        Me.cboRule.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cboRule.AssociateLabelText = Nothing
        Me.cboRule.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboRule.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRule.BackColor = System.Drawing.Color.White
        Me.cboRule.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cboRule.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRule.DropDownWidth = 250
        Me.cboRule.Editable = True
        Me.cboRule.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRule.FormattingEnabled = True
        Me.cboRule.GrowOnGotFocus = False
        Me.cboRule.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cboRule.HasAssociateLabel = False
        Me.cboRule.IsMasterFile = False
        Me.cboRule.Location = New System.Drawing.Point(419, 46)
        Me.cboRule.Name = "cboRule"
        Me.cboRule.Size = New System.Drawing.Size(38, 22)
        Me.cboRule.TabIndex = 6
        '
        'txtMaximum
        '
        Me.txtMaximum.AllowNegativeNumbers = True
        Me.txtMaximum.AssociateLabel = Nothing
        Me.txtMaximum.AssociateLabelAutoSize = False
        Me.txtMaximum.AssociateLabelHighlightOnFocus = False
        Me.txtMaximum.AssociateLabelPadding = 0
        Me.txtMaximum.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtMaximum.AssociateLabelText = Nothing
        Me.txtMaximum.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMaximum.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMaximum.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtMaximum.ChangeBackColorOnFocus = True
        Me.txtMaximum.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Money
        Me.txtMaximum.Editable = True
        Me.txtMaximum.EnforceLowerCase = False
        Me.txtMaximum.EnforceNormalCase = False
        Me.txtMaximum.EnforceUpperCase = False
        Me.txtMaximum.HasAssociateLabel = False
        Me.txtMaximum.Location = New System.Drawing.Point(725, 48)
        Me.txtMaximum.MoneyPrecision = 2
        Me.txtMaximum.Name = "txtMaximum"
        Me.txtMaximum.Size = New System.Drawing.Size(98, 20)
        Me.txtMaximum.StripTabsAndNewlinesFromClipboardText = False
        Me.txtMaximum.StripTabsFromClipboardText = True
        Me.txtMaximum.TabIndex = 13
        Me.txtMaximum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorLabel6
        '
        Me.TeltanorLabel6.AutoSize = True
        Me.TeltanorLabel6.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel6.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel6.BorderWidth = 1.3!
        Me.TeltanorLabel6.Location = New System.Drawing.Point(378, 29)
        Me.TeltanorLabel6.Name = "TeltanorLabel6"
        Me.TeltanorLabel6.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel6.Size = New System.Drawing.Size(21, 13)
        Me.TeltanorLabel6.TabIndex = 13
        Me.TeltanorLabel6.Text = "TC"
        Me.TeltanorLabel6.WillDrawBorder = True
        '
        'TeltanorLabel14
        '
        Me.TeltanorLabel14.AutoSize = True
        Me.TeltanorLabel14.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel14.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel14.BorderWidth = 1.3!
        Me.TeltanorLabel14.Location = New System.Drawing.Point(618, 29)
        Me.TeltanorLabel14.Name = "TeltanorLabel14"
        Me.TeltanorLabel14.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel14.Size = New System.Drawing.Size(48, 13)
        Me.TeltanorLabel14.TabIndex = 29
        Me.TeltanorLabel14.Text = "Minimum"
        Me.TeltanorLabel14.WillDrawBorder = True
        '
        'cboCode
        '
        Me.cboCode.AssociateLabel = Nothing
        Me.cboCode.AssociateLabelAutoSize = False
        Me.cboCode.AssociateLabelHighlightOnFocus = False
        Me.cboCode.AssociateLabelPadding = 0
        Me.cboCode.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cboCode.AssociateLabelText = Nothing
        Me.cboCode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboCode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCode.BackColor = System.Drawing.Color.White
        Me.cboCode.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cboCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCode.DropDownWidth = 300
        Me.cboCode.Editable = True
        Me.cboCode.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCode.FormattingEnabled = True
        Me.cboCode.GrowOnGotFocus = False
        Me.cboCode.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cboCode.HasAssociateLabel = False
        Me.cboCode.IsMasterFile = False
        Me.cboCode.Location = New System.Drawing.Point(63, 46)
        Me.cboCode.Name = "cboCode"
        Me.cboCode.Size = New System.Drawing.Size(53, 22)
        Me.cboCode.TabIndex = 1
        '
        'TeltanorLabel16
        '
        Me.TeltanorLabel16.AutoSize = True
        Me.TeltanorLabel16.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel16.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel16.BorderWidth = 1.3!
        Me.TeltanorLabel16.Location = New System.Drawing.Point(826, 29)
        Me.TeltanorLabel16.Name = "TeltanorLabel16"
        Me.TeltanorLabel16.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel16.Size = New System.Drawing.Size(46, 13)
        Me.TeltanorLabel16.TabIndex = 33
        Me.TeltanorLabel16.Text = "Balance"
        Me.TeltanorLabel16.WillDrawBorder = True
        '
        'cboSubjectivity
        '
        Me.cboSubjectivity.AssociateLabel = Nothing
        Me.cboSubjectivity.AssociateLabelAutoSize = False
        Me.cboSubjectivity.AssociateLabelHighlightOnFocus = False
        Me.cboSubjectivity.AssociateLabelPadding = 0
        Me.cboSubjectivity.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cboSubjectivity.AssociateLabelText = Nothing
        Me.cboSubjectivity.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboSubjectivity.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSubjectivity.BackColor = System.Drawing.Color.White
        Me.cboSubjectivity.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cboSubjectivity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSubjectivity.Editable = True
        Me.cboSubjectivity.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSubjectivity.FormattingEnabled = True
        Me.cboSubjectivity.GrowOnGotFocus = False
        Me.cboSubjectivity.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cboSubjectivity.HasAssociateLabel = False
        Me.cboSubjectivity.IsMasterFile = False
        Me.cboSubjectivity.Location = New System.Drawing.Point(539, 46)
        Me.cboSubjectivity.Name = "cboSubjectivity"
        Me.cboSubjectivity.Size = New System.Drawing.Size(32, 22)
        Me.cboSubjectivity.TabIndex = 9
        '
        'TeltanorLabel12
        '
        Me.TeltanorLabel12.AutoSize = True
        Me.TeltanorLabel12.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel12.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel12.BorderWidth = 1.3!
        Me.TeltanorLabel12.Location = New System.Drawing.Point(597, 29)
        Me.TeltanorLabel12.Name = "TeltanorLabel12"
        Me.TeltanorLabel12.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel12.Size = New System.Drawing.Size(13, 13)
        Me.TeltanorLabel12.TabIndex = 25
        Me.TeltanorLabel12.Text = "b"
        Me.TeltanorLabel12.WillDrawBorder = True
        '
        'TeltanorLabel9
        '
        Me.TeltanorLabel9.AutoSize = True
        Me.TeltanorLabel9.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel9.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel9.BorderWidth = 1.3!
        Me.TeltanorLabel9.Location = New System.Drawing.Point(498, 29)
        Me.TeltanorLabel9.Name = "TeltanorLabel9"
        Me.TeltanorLabel9.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel9.Size = New System.Drawing.Size(27, 13)
        Me.TeltanorLabel9.TabIndex = 19
        Me.TeltanorLabel9.Text = "Flag"
        Me.TeltanorLabel9.WillDrawBorder = True
        '
        'chkBenefit
        '
        Me.chkBenefit.AutoSize = True
        Me.chkBenefit.Editable = False
        Me.chkBenefit.Location = New System.Drawing.Point(600, 50)
        Me.chkBenefit.Name = "chkBenefit"
        Me.chkBenefit.Size = New System.Drawing.Size(15, 14)
        Me.chkBenefit.TabIndex = 11
        Me.chkBenefit.TabStop = False
        Me.chkBenefit.UseVisualStyleBackColor = True
        '
        'txtBalance
        '
        Me.txtBalance.AllowNegativeNumbers = False
        Me.txtBalance.AssociateLabel = Nothing
        Me.txtBalance.AssociateLabelAutoSize = False
        Me.txtBalance.AssociateLabelHighlightOnFocus = False
        Me.txtBalance.AssociateLabelPadding = 0
        Me.txtBalance.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtBalance.AssociateLabelText = Nothing
        Me.txtBalance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBalance.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBalance.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtBalance.ChangeBackColorOnFocus = True
        Me.txtBalance.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Money
        Me.txtBalance.Editable = True
        Me.txtBalance.EnforceLowerCase = False
        Me.txtBalance.EnforceNormalCase = False
        Me.txtBalance.EnforceUpperCase = False
        Me.txtBalance.HasAssociateLabel = False
        Me.txtBalance.Location = New System.Drawing.Point(829, 48)
        Me.txtBalance.MoneyPrecision = 2
        Me.txtBalance.Name = "txtBalance"
        Me.txtBalance.Size = New System.Drawing.Size(98, 20)
        Me.txtBalance.StripTabsAndNewlinesFromClipboardText = False
        Me.txtBalance.StripTabsFromClipboardText = True
        Me.txtBalance.TabIndex = 14
        Me.txtBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLimit
        '
        Me.txtLimit.AllowNegativeNumbers = False
        Me.txtLimit.AssociateLabel = Nothing
        Me.txtLimit.AssociateLabelAutoSize = False
        Me.txtLimit.AssociateLabelHighlightOnFocus = False
        Me.txtLimit.AssociateLabelPadding = 0
        Me.txtLimit.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtLimit.AssociateLabelText = Nothing
        Me.txtLimit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtLimit.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtLimit.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtLimit.ChangeBackColorOnFocus = True
        Me.txtLimit.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Money
        Me.txtLimit.Editable = True
        Me.txtLimit.EnforceLowerCase = False
        Me.txtLimit.EnforceNormalCase = False
        Me.txtLimit.EnforceUpperCase = False
        Me.txtLimit.HasAssociateLabel = False
        Me.txtLimit.Location = New System.Drawing.Point(619, 100)
        Me.txtLimit.MoneyPrecision = 2
        Me.txtLimit.Name = "txtLimit"
        Me.txtLimit.Size = New System.Drawing.Size(98, 20)
        Me.txtLimit.StripTabsAndNewlinesFromClipboardText = False
        Me.txtLimit.StripTabsFromClipboardText = True
        Me.txtLimit.TabIndex = 15
        Me.txtLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDefault
        '
        Me.txtDefault.AllowNegativeNumbers = False
        Me.txtDefault.AssociateLabel = Nothing
        Me.txtDefault.AssociateLabelAutoSize = False
        Me.txtDefault.AssociateLabelHighlightOnFocus = False
        Me.txtDefault.AssociateLabelPadding = 0
        Me.txtDefault.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtDefault.AssociateLabelText = Nothing
        Me.txtDefault.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDefault.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDefault.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDefault.ChangeBackColorOnFocus = True
        Me.txtDefault.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.UpperA
        Me.txtDefault.Editable = False
        Me.txtDefault.EnforceLowerCase = False
        Me.txtDefault.EnforceNormalCase = False
        Me.txtDefault.EnforceUpperCase = False
        Me.txtDefault.HasAssociateLabel = False
        Me.txtDefault.Location = New System.Drawing.Point(577, 48)
        Me.txtDefault.MaxLength = 1
        Me.txtDefault.MoneyPrecision = 2
        Me.txtDefault.Name = "txtDefault"
        Me.txtDefault.ReadOnly = True
        Me.txtDefault.Size = New System.Drawing.Size(17, 20)
        Me.txtDefault.StripTabsAndNewlinesFromClipboardText = False
        Me.txtDefault.StripTabsFromClipboardText = True
        Me.txtDefault.TabIndex = 10
        Me.txtDefault.TabStop = False
        '
        'TeltanorLabel7
        '
        Me.TeltanorLabel7.AutoSize = True
        Me.TeltanorLabel7.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel7.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel7.BorderWidth = 1.3!
        Me.TeltanorLabel7.Location = New System.Drawing.Point(416, 29)
        Me.TeltanorLabel7.Name = "TeltanorLabel7"
        Me.TeltanorLabel7.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel7.Size = New System.Drawing.Size(29, 13)
        Me.TeltanorLabel7.TabIndex = 15
        Me.TeltanorLabel7.Text = "Rule"
        Me.TeltanorLabel7.WillDrawBorder = True
        '
        'cboFlag
        '
        Me.cboFlag.AssociateLabel = Nothing
        Me.cboFlag.AssociateLabelAutoSize = False
        Me.cboFlag.AssociateLabelHighlightOnFocus = False
        Me.cboFlag.AssociateLabelPadding = 0
        Me.cboFlag.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cboFlag.AssociateLabelText = Nothing
        Me.cboFlag.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboFlag.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFlag.BackColor = System.Drawing.Color.White
        Me.cboFlag.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cboFlag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFlag.DropDownWidth = 150
        Me.cboFlag.Editable = True
        Me.cboFlag.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFlag.FormattingEnabled = True
        Me.cboFlag.GrowOnGotFocus = False
        Me.cboFlag.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cboFlag.HasAssociateLabel = False
        Me.cboFlag.IsMasterFile = False
        Me.cboFlag.Location = New System.Drawing.Point(501, 46)
        Me.cboFlag.Name = "cboFlag"
        Me.cboFlag.Size = New System.Drawing.Size(32, 22)
        Me.cboFlag.TabIndex = 8
        '
        'cboBalance
        '
        Me.cboBalance.AssociateLabel = Nothing
        Me.cboBalance.AssociateLabelAutoSize = False
        Me.cboBalance.AssociateLabelHighlightOnFocus = False
        Me.cboBalance.AssociateLabelPadding = 0
        Me.cboBalance.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cboBalance.AssociateLabelText = Nothing
        Me.cboBalance.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboBalance.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboBalance.BackColor = System.Drawing.Color.White
        Me.cboBalance.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cboBalance.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBalance.DropDownWidth = 250
        Me.cboBalance.Editable = True
        Me.cboBalance.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBalance.FormattingEnabled = True
        Me.cboBalance.GrowOnGotFocus = False
        Me.cboBalance.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cboBalance.HasAssociateLabel = False
        Me.cboBalance.IsMasterFile = False
        Me.cboBalance.Location = New System.Drawing.Point(463, 46)
        Me.cboBalance.Name = "cboBalance"
        Me.cboBalance.Size = New System.Drawing.Size(32, 22)
        Me.cboBalance.TabIndex = 7
        '
        'TeltanorLabel8
        '
        Me.TeltanorLabel8.AutoSize = True
        Me.TeltanorLabel8.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel8.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel8.BorderWidth = 1.3!
        Me.TeltanorLabel8.Location = New System.Drawing.Point(460, 29)
        Me.TeltanorLabel8.Name = "TeltanorLabel8"
        Me.TeltanorLabel8.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel8.Size = New System.Drawing.Size(22, 13)
        Me.TeltanorLabel8.TabIndex = 17
        Me.TeltanorLabel8.Text = "Bal"
        Me.TeltanorLabel8.WillDrawBorder = True
        '
        'tsmCommit
        '
        Me.tsmCommit.Name = "tsmCommit"
        Me.tsmCommit.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.tsmCommit.Size = New System.Drawing.Size(201, 22)
        Me.tsmCommit.Text = "Commit"
        Me.tsmCommit.ToolTipText = "Save this Form"
        '
        'mnuOption
        '
        Me.mnuOption.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmCommit, Me.tsmVerify, Me.tsmReset, Me.ToolStripSeparator3, Me.tsmSortByCode, Me.tsmSortByName, Me.ToolStripSeparator6, Me.tsmPrint})
        Me.mnuOption.Name = "mnuOption"
        Me.mnuOption.Size = New System.Drawing.Size(56, 20)
        Me.mnuOption.Text = "&Option"
        '
        'tsmVerify
        '
        Me.tsmVerify.Name = "tsmVerify"
        Me.tsmVerify.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.tsmVerify.Size = New System.Drawing.Size(201, 22)
        Me.tsmVerify.Text = "Verify Data"
        '
        'tsmReset
        '
        Me.tsmReset.Name = "tsmReset"
        Me.tsmReset.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.tsmReset.Size = New System.Drawing.Size(201, 22)
        Me.tsmReset.Text = "&Reset Deduction"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(198, 6)
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.mnuOption})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
        Me.mnuMain.Size = New System.Drawing.Size(977, 24)
        Me.mnuMain.TabIndex = 36
        Me.mnuMain.Text = "MenuStrip1"
        '
        'tsmFile
        '
        Me.tsmFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmClose})
        Me.tsmFile.Name = "tsmFile"
        Me.tsmFile.Size = New System.Drawing.Size(37, 20)
        Me.tsmFile.Text = "&File"
        '
        'tsmClose
        '
        Me.tsmClose.Name = "tsmClose"
        Me.tsmClose.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.tsmClose.Size = New System.Drawing.Size(128, 22)
        Me.tsmClose.Text = "Close"
        Me.tsmClose.ToolTipText = "Close this Form"
        '
        'tslStatus
        '
        Me.tslStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tslStatus.Name = "tslStatus"
        Me.tslStatus.Size = New System.Drawing.Size(960, 17)
        Me.tslStatus.Spring = True
        Me.tslStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ssStatus
        '
        Me.ssStatus.Dock = System.Windows.Forms.DockStyle.Top
        Me.ssStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslStatus})
        Me.ssStatus.Location = New System.Drawing.Point(0, 55)
        Me.ssStatus.Name = "ssStatus"
        Me.ssStatus.Padding = New System.Windows.Forms.Padding(1, 0, 16, 0)
        Me.ssStatus.Size = New System.Drawing.Size(977, 22)
        Me.ssStatus.TabIndex = 39
        Me.ssStatus.Text = "StatusStrip1"
        '
        'FrmWarrDedEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(977, 289)
        Me.Controls.Add(Me.ssStatus)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.grpBox)
        Me.Controls.Add(Me.mnuMain)
        Me.Name = "FrmWarrDedEdit"
        Me.Text = "FrmWarrDedEdit"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.grpBox.ResumeLayout(False)
        Me.grpBox.PerformLayout()
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.ssStatus.ResumeLayout(False)
        Me.ssStatus.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmSortByCode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSortByName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbCommit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbVerify As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSortByCode As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSortByName As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrintForm As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents grpBox As System.Windows.Forms.GroupBox
    Friend WithEvents TeltanorLabel4 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtEmployee As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel3 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents cboDedSchedule As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents cboPlan As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents TeltanorLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel5 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel10 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtEmployer As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtMinimum As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel13 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents cboTransCode As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents TeltanorLabel11 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents lblLimit As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents cboRule As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents txtMaximum As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel6 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel14 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents cboCode As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents TeltanorLabel16 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents cboSubjectivity As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents TeltanorLabel12 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel9 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents chkBenefit As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents txtBalance As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtLimit As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtDefault As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel7 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents cboFlag As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents cboBalance As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents TeltanorLabel8 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents tsmCommit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmVerify As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmReset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tslStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ssStatus As System.Windows.Forms.StatusStrip
End Class
