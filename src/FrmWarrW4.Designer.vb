<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmWarrW4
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
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintScreen = New System.Windows.Forms.ToolStripButton()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.grp1 = New System.Windows.Forms.GroupBox()
        Me.cmbDSState = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.cmbDSFederal = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.TeltanorLabel37 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel25 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.pnlState = New System.Windows.Forms.Panel()
        Me.optStateN = New System.Windows.Forms.RadioButton()
        Me.optStateA = New System.Windows.Forms.RadioButton()
        Me.optStateY = New System.Windows.Forms.RadioButton()
        Me.pnlFederal = New System.Windows.Forms.Panel()
        Me.optFederalN = New System.Windows.Forms.RadioButton()
        Me.optFederalA = New System.Windows.Forms.RadioButton()
        Me.optFederalY = New System.Windows.Forms.RadioButton()
        Me.TeltanorLabel14 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel12 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtAdditionalState = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTaxRulesState = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtSpecialState = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.cmbTaxCCState = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.txtExemptions2State = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtExemptions1State = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.cmbStatusState = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.txtAdditionalFederal = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTaxRulesFederal = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtSpecialFederal = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.cmbTaxCCFederal = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.txtExemptions2Federal = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtExemptions1Federal = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.cmbStatusFederal = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.TeltanorLabel8 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel7 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel6 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel5 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel4 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel3 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.tsMain.SuspendLayout()
        Me.mnuMain.SuspendLayout()
        Me.grp1.SuspendLayout()
        Me.pnlState.SuspendLayout()
        Me.pnlFederal.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuSave
        '
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.mnuSave.Size = New System.Drawing.Size(162, 22)
        Me.mnuSave.Text = "Save"
        Me.mnuSave.ToolTipText = "Save this Form"
        '
        'tsMain
        '
        Me.tsMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSave, Me.tsbExit, Me.ToolStripSeparator2, Me.tsbPrintScreen})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(864, 25)
        Me.tsMain.TabIndex = 298
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbSave
        '
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(35, 22)
        Me.tsbSave.Text = "Save"
        '
        'tsbExit
        '
        Me.tsbExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Size = New System.Drawing.Size(40, 22)
        Me.tsbExit.Text = "Close"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbPrintScreen
        '
        Me.tsbPrintScreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintScreen.Name = "tsbPrintScreen"
        Me.tsbPrintScreen.Size = New System.Drawing.Size(23, 22)
        Me.tsbPrintScreen.ToolTipText = "Print Screen [F11]"
        '
        'mnuPrint
        '
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.mnuPrint.Size = New System.Drawing.Size(162, 22)
        Me.mnuPrint.Text = "&Print Screen"
        Me.mnuPrint.ToolTipText = "Print the Screen"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(159, 6)
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuOptions})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(864, 24)
        Me.mnuMain.TabIndex = 297
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.mnuExit.Size = New System.Drawing.Size(128, 22)
        Me.mnuExit.Text = "Close"
        '
        'mnuOptions
        '
        Me.mnuOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSave, Me.ToolStripSeparator8, Me.mnuPrint})
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(61, 20)
        Me.mnuOptions.Text = "&Options"
        '
        'grp1
        '
        Me.grp1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp1.Controls.Add(Me.cmbDSState)
        Me.grp1.Controls.Add(Me.cmbDSFederal)
        Me.grp1.Controls.Add(Me.TeltanorLabel37)
        Me.grp1.Controls.Add(Me.TeltanorLabel25)
        Me.grp1.Controls.Add(Me.pnlState)
        Me.grp1.Controls.Add(Me.pnlFederal)
        Me.grp1.Controls.Add(Me.TeltanorLabel14)
        Me.grp1.Controls.Add(Me.TeltanorLabel12)
        Me.grp1.Controls.Add(Me.txtAdditionalState)
        Me.grp1.Controls.Add(Me.txtTaxRulesState)
        Me.grp1.Controls.Add(Me.txtSpecialState)
        Me.grp1.Controls.Add(Me.cmbTaxCCState)
        Me.grp1.Controls.Add(Me.txtExemptions2State)
        Me.grp1.Controls.Add(Me.txtExemptions1State)
        Me.grp1.Controls.Add(Me.cmbStatusState)
        Me.grp1.Controls.Add(Me.txtAdditionalFederal)
        Me.grp1.Controls.Add(Me.txtTaxRulesFederal)
        Me.grp1.Controls.Add(Me.txtSpecialFederal)
        Me.grp1.Controls.Add(Me.cmbTaxCCFederal)
        Me.grp1.Controls.Add(Me.txtExemptions2Federal)
        Me.grp1.Controls.Add(Me.txtExemptions1Federal)
        Me.grp1.Controls.Add(Me.cmbStatusFederal)
        Me.grp1.Controls.Add(Me.TeltanorLabel8)
        Me.grp1.Controls.Add(Me.TeltanorLabel7)
        Me.grp1.Controls.Add(Me.TeltanorLabel6)
        Me.grp1.Controls.Add(Me.TeltanorLabel5)
        Me.grp1.Controls.Add(Me.TeltanorLabel4)
        Me.grp1.Controls.Add(Me.TeltanorLabel3)
        Me.grp1.Controls.Add(Me.TeltanorLabel2)
        Me.grp1.Controls.Add(Me.TeltanorLabel1)
        Me.grp1.Location = New System.Drawing.Point(12, 94)
        Me.grp1.Name = "grp1"
        Me.grp1.Size = New System.Drawing.Size(840, 138)
        Me.grp1.TabIndex = 299
        Me.grp1.TabStop = False
        Me.grp1.Text = "W-4 Information"
        '
        'cmbDSState
        '
        Me.cmbDSState.AssociateLabel = Nothing
        Me.cmbDSState.AssociateLabelAutoSize = False
        Me.cmbDSState.AssociateLabelHighlightOnFocus = False
        Me.cmbDSState.AssociateLabelPadding = 0
        Me.cmbDSState.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.plLeft
        Me.cmbDSState.AssociateLabelText = Nothing
        Me.cmbDSState.BackColor = System.Drawing.Color.White
        Me.cmbDSState.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbDSState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDSState.Editable = True
        Me.cmbDSState.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDSState.FormattingEnabled = True
        Me.cmbDSState.GrowOnGotFocus = False
        Me.cmbDSState.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.gfNoGrowToFit
        Me.cmbDSState.HasAssociateLabel = False
        Me.cmbDSState.IsMasterFile = False
        Me.cmbDSState.Location = New System.Drawing.Point(608, 98)
        Me.cmbDSState.MaxLength = 2
        Me.cmbDSState.Name = "cmbDSState"
        Me.cmbDSState.Size = New System.Drawing.Size(208, 23)
        Me.cmbDSState.TabIndex = 46
        '
        'cmbDSFederal
        '
        Me.cmbDSFederal.AssociateLabel = Nothing
        Me.cmbDSFederal.AssociateLabelAutoSize = False
        Me.cmbDSFederal.AssociateLabelHighlightOnFocus = False
        Me.cmbDSFederal.AssociateLabelPadding = 0
        Me.cmbDSFederal.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.plLeft
        Me.cmbDSFederal.AssociateLabelText = Nothing
        Me.cmbDSFederal.BackColor = System.Drawing.Color.White
        Me.cmbDSFederal.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbDSFederal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDSFederal.Editable = True
        Me.cmbDSFederal.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDSFederal.FormattingEnabled = True
        Me.cmbDSFederal.GrowOnGotFocus = False
        Me.cmbDSFederal.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.gfNoGrowToFit
        Me.cmbDSFederal.HasAssociateLabel = False
        Me.cmbDSFederal.IsMasterFile = False
        Me.cmbDSFederal.Location = New System.Drawing.Point(608, 69)
        Me.cmbDSFederal.MaxLength = 2
        Me.cmbDSFederal.Name = "cmbDSFederal"
        Me.cmbDSFederal.Size = New System.Drawing.Size(208, 23)
        Me.cmbDSFederal.TabIndex = 45
        '
        'TeltanorLabel37
        '
        Me.TeltanorLabel37.AutoSize = True
        Me.TeltanorLabel37.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel37.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel37.BorderWidth = 1.3!
        Me.TeltanorLabel37.Location = New System.Drawing.Point(294, 18)
        Me.TeltanorLabel37.Name = "TeltanorLabel37"
        Me.TeltanorLabel37.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel37.Size = New System.Drawing.Size(81, 13)
        Me.TeltanorLabel37.TabIndex = 54
        Me.TeltanorLabel37.Text = "E  X  E  M  P  T"
        Me.TeltanorLabel37.WillDrawBorder = True
        '
        'TeltanorLabel25
        '
        Me.TeltanorLabel25.AutoSize = True
        Me.TeltanorLabel25.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel25.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel25.BorderWidth = 1.3!
        Me.TeltanorLabel25.Location = New System.Drawing.Point(665, 45)
        Me.TeltanorLabel25.Name = "TeltanorLabel25"
        Me.TeltanorLabel25.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel25.Size = New System.Drawing.Size(104, 13)
        Me.TeltanorLabel25.TabIndex = 50
        Me.TeltanorLabel25.Text = "Deduction Schedule"
        Me.TeltanorLabel25.WillDrawBorder = True
        '
        'pnlState
        '
        Me.pnlState.Controls.Add(Me.optStateN)
        Me.pnlState.Controls.Add(Me.optStateA)
        Me.pnlState.Controls.Add(Me.optStateY)
        Me.pnlState.Location = New System.Drawing.Point(306, 98)
        Me.pnlState.Name = "pnlState"
        Me.pnlState.Size = New System.Drawing.Size(80, 23)
        Me.pnlState.TabIndex = 12
        '
        'optStateN
        '
        Me.optStateN.AutoSize = True
        Me.optStateN.Location = New System.Drawing.Point(59, 5)
        Me.optStateN.Name = "optStateN"
        Me.optStateN.Size = New System.Drawing.Size(14, 13)
        Me.optStateN.TabIndex = 2
        Me.optStateN.TabStop = True
        Me.optStateN.UseVisualStyleBackColor = True
        '
        'optStateA
        '
        Me.optStateA.AutoSize = True
        Me.optStateA.Location = New System.Drawing.Point(35, 5)
        Me.optStateA.Name = "optStateA"
        Me.optStateA.Size = New System.Drawing.Size(14, 13)
        Me.optStateA.TabIndex = 1
        Me.optStateA.TabStop = True
        Me.optStateA.UseVisualStyleBackColor = True
        '
        'optStateY
        '
        Me.optStateY.AutoSize = True
        Me.optStateY.Location = New System.Drawing.Point(11, 5)
        Me.optStateY.Name = "optStateY"
        Me.optStateY.Size = New System.Drawing.Size(14, 13)
        Me.optStateY.TabIndex = 0
        Me.optStateY.TabStop = True
        Me.optStateY.UseVisualStyleBackColor = True
        '
        'pnlFederal
        '
        Me.pnlFederal.Controls.Add(Me.optFederalN)
        Me.pnlFederal.Controls.Add(Me.optFederalA)
        Me.pnlFederal.Controls.Add(Me.optFederalY)
        Me.pnlFederal.Location = New System.Drawing.Point(306, 67)
        Me.pnlFederal.Name = "pnlFederal"
        Me.pnlFederal.Size = New System.Drawing.Size(80, 23)
        Me.pnlFederal.TabIndex = 4
        '
        'optFederalN
        '
        Me.optFederalN.AutoSize = True
        Me.optFederalN.Location = New System.Drawing.Point(59, 3)
        Me.optFederalN.Name = "optFederalN"
        Me.optFederalN.Size = New System.Drawing.Size(14, 13)
        Me.optFederalN.TabIndex = 2
        Me.optFederalN.TabStop = True
        Me.optFederalN.UseVisualStyleBackColor = True
        '
        'optFederalA
        '
        Me.optFederalA.AutoSize = True
        Me.optFederalA.Location = New System.Drawing.Point(35, 3)
        Me.optFederalA.Name = "optFederalA"
        Me.optFederalA.Size = New System.Drawing.Size(14, 13)
        Me.optFederalA.TabIndex = 1
        Me.optFederalA.TabStop = True
        Me.optFederalA.UseVisualStyleBackColor = True
        '
        'optFederalY
        '
        Me.optFederalY.AutoSize = True
        Me.optFederalY.Location = New System.Drawing.Point(11, 3)
        Me.optFederalY.Name = "optFederalY"
        Me.optFederalY.Size = New System.Drawing.Size(14, 13)
        Me.optFederalY.TabIndex = 0
        Me.optFederalY.TabStop = True
        Me.optFederalY.UseVisualStyleBackColor = True
        '
        'TeltanorLabel14
        '
        Me.TeltanorLabel14.AutoSize = True
        Me.TeltanorLabel14.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel14.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel14.BorderWidth = 1.3!
        Me.TeltanorLabel14.Location = New System.Drawing.Point(362, 45)
        Me.TeltanorLabel14.Name = "TeltanorLabel14"
        Me.TeltanorLabel14.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel14.Size = New System.Drawing.Size(15, 13)
        Me.TeltanorLabel14.TabIndex = 41
        Me.TeltanorLabel14.Text = "N"
        Me.TeltanorLabel14.WillDrawBorder = True
        '
        'TeltanorLabel12
        '
        Me.TeltanorLabel12.AutoSize = True
        Me.TeltanorLabel12.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel12.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel12.BorderWidth = 1.3!
        Me.TeltanorLabel12.Location = New System.Drawing.Point(338, 45)
        Me.TeltanorLabel12.Name = "TeltanorLabel12"
        Me.TeltanorLabel12.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel12.Size = New System.Drawing.Size(14, 13)
        Me.TeltanorLabel12.TabIndex = 40
        Me.TeltanorLabel12.Text = "A"
        Me.TeltanorLabel12.WillDrawBorder = True
        '
        'txtAdditionalState
        '
        Me.txtAdditionalState.AllowNegativeNumbers = False
        Me.txtAdditionalState.AssociateLabel = Nothing
        Me.txtAdditionalState.AssociateLabelAutoSize = False
        Me.txtAdditionalState.AssociateLabelHighlightOnFocus = False
        Me.txtAdditionalState.AssociateLabelPadding = 0
        Me.txtAdditionalState.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.plLeft
        Me.txtAdditionalState.AssociateLabelText = Nothing
        Me.txtAdditionalState.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAdditionalState.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAdditionalState.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAdditionalState.ChangeBackColorOnFocus = True
        Me.txtAdditionalState.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.tsNumber
        Me.txtAdditionalState.Editable = True
        Me.txtAdditionalState.EnforceLowerCase = False
        Me.txtAdditionalState.EnforceNormalCase = False
        Me.txtAdditionalState.EnforceUpperCase = False
        Me.txtAdditionalState.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdditionalState.HasAssociateLabel = False
        Me.txtAdditionalState.Location = New System.Drawing.Point(532, 99)
        Me.txtAdditionalState.MaxLength = 8
        Me.txtAdditionalState.MoneyPrecision = 2
        Me.txtAdditionalState.Name = "txtAdditionalState"
        Me.txtAdditionalState.Size = New System.Drawing.Size(70, 21)
        Me.txtAdditionalState.StripTabsAndNewlinesFromClipboardText = False
        Me.txtAdditionalState.StripTabsFromClipboardText = True
        Me.txtAdditionalState.TabIndex = 15
        Me.txtAdditionalState.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTaxRulesState
        '
        Me.txtTaxRulesState.AllowNegativeNumbers = False
        Me.txtTaxRulesState.AssociateLabel = Nothing
        Me.txtTaxRulesState.AssociateLabelAutoSize = False
        Me.txtTaxRulesState.AssociateLabelHighlightOnFocus = False
        Me.txtTaxRulesState.AssociateLabelPadding = 0
        Me.txtTaxRulesState.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.plLeft
        Me.txtTaxRulesState.AssociateLabelText = Nothing
        Me.txtTaxRulesState.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTaxRulesState.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTaxRulesState.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTaxRulesState.ChangeBackColorOnFocus = True
        Me.txtTaxRulesState.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.tsNumber
        Me.txtTaxRulesState.Editable = True
        Me.txtTaxRulesState.EnforceLowerCase = False
        Me.txtTaxRulesState.EnforceNormalCase = False
        Me.txtTaxRulesState.EnforceUpperCase = False
        Me.txtTaxRulesState.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxRulesState.HasAssociateLabel = False
        Me.txtTaxRulesState.Location = New System.Drawing.Point(441, 99)
        Me.txtTaxRulesState.MaxLength = 8
        Me.txtTaxRulesState.MoneyPrecision = 2
        Me.txtTaxRulesState.Name = "txtTaxRulesState"
        Me.txtTaxRulesState.Size = New System.Drawing.Size(70, 21)
        Me.txtTaxRulesState.StripTabsAndNewlinesFromClipboardText = False
        Me.txtTaxRulesState.StripTabsFromClipboardText = True
        Me.txtTaxRulesState.TabIndex = 14
        Me.txtTaxRulesState.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSpecialState
        '
        Me.txtSpecialState.AllowNegativeNumbers = False
        Me.txtSpecialState.AssociateLabel = Nothing
        Me.txtSpecialState.AssociateLabelAutoSize = False
        Me.txtSpecialState.AssociateLabelHighlightOnFocus = False
        Me.txtSpecialState.AssociateLabelPadding = 0
        Me.txtSpecialState.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.plLeft
        Me.txtSpecialState.AssociateLabelText = Nothing
        Me.txtSpecialState.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSpecialState.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSpecialState.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSpecialState.ChangeBackColorOnFocus = True
        Me.txtSpecialState.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.tsAlpha
        Me.txtSpecialState.Editable = True
        Me.txtSpecialState.EnforceLowerCase = False
        Me.txtSpecialState.EnforceNormalCase = False
        Me.txtSpecialState.EnforceUpperCase = False
        Me.txtSpecialState.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSpecialState.HasAssociateLabel = False
        Me.txtSpecialState.Location = New System.Drawing.Point(413, 99)
        Me.txtSpecialState.MaxLength = 1
        Me.txtSpecialState.MoneyPrecision = 2
        Me.txtSpecialState.Name = "txtSpecialState"
        Me.txtSpecialState.Size = New System.Drawing.Size(22, 21)
        Me.txtSpecialState.StripTabsAndNewlinesFromClipboardText = False
        Me.txtSpecialState.StripTabsFromClipboardText = True
        Me.txtSpecialState.TabIndex = 13
        Me.txtSpecialState.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbTaxCCState
        '
        Me.cmbTaxCCState.AssociateLabel = Nothing
        Me.cmbTaxCCState.AssociateLabelAutoSize = False
        Me.cmbTaxCCState.AssociateLabelHighlightOnFocus = False
        Me.cmbTaxCCState.AssociateLabelPadding = 0
        Me.cmbTaxCCState.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.plLeft
        Me.cmbTaxCCState.AssociateLabelText = Nothing
        Me.cmbTaxCCState.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbTaxCCState.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTaxCCState.BackColor = System.Drawing.Color.White
        Me.cmbTaxCCState.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbTaxCCState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTaxCCState.Editable = True
        Me.cmbTaxCCState.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTaxCCState.FormattingEnabled = True
        Me.cmbTaxCCState.GrowOnGotFocus = False
        Me.cmbTaxCCState.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.gfNoGrowToFit
        Me.cmbTaxCCState.HasAssociateLabel = False
        Me.cmbTaxCCState.IsMasterFile = False
        Me.cmbTaxCCState.Location = New System.Drawing.Point(233, 98)
        Me.cmbTaxCCState.MaxLength = 2
        Me.cmbTaxCCState.Name = "cmbTaxCCState"
        Me.cmbTaxCCState.Size = New System.Drawing.Size(46, 23)
        Me.cmbTaxCCState.TabIndex = 11
        '
        'txtExemptions2State
        '
        Me.txtExemptions2State.AllowNegativeNumbers = False
        Me.txtExemptions2State.AssociateLabel = Nothing
        Me.txtExemptions2State.AssociateLabelAutoSize = False
        Me.txtExemptions2State.AssociateLabelHighlightOnFocus = False
        Me.txtExemptions2State.AssociateLabelPadding = 0
        Me.txtExemptions2State.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.plLeft
        Me.txtExemptions2State.AssociateLabelText = Nothing
        Me.txtExemptions2State.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtExemptions2State.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtExemptions2State.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtExemptions2State.ChangeBackColorOnFocus = True
        Me.txtExemptions2State.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.tsInteger
        Me.txtExemptions2State.Editable = True
        Me.txtExemptions2State.EnforceLowerCase = False
        Me.txtExemptions2State.EnforceNormalCase = False
        Me.txtExemptions2State.EnforceUpperCase = False
        Me.txtExemptions2State.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExemptions2State.HasAssociateLabel = False
        Me.txtExemptions2State.Location = New System.Drawing.Point(186, 99)
        Me.txtExemptions2State.MaxLength = 2
        Me.txtExemptions2State.MoneyPrecision = 2
        Me.txtExemptions2State.Name = "txtExemptions2State"
        Me.txtExemptions2State.Size = New System.Drawing.Size(20, 21)
        Me.txtExemptions2State.StripTabsAndNewlinesFromClipboardText = False
        Me.txtExemptions2State.StripTabsFromClipboardText = True
        Me.txtExemptions2State.TabIndex = 10
        Me.txtExemptions2State.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtExemptions1State
        '
        Me.txtExemptions1State.AllowNegativeNumbers = False
        Me.txtExemptions1State.AssociateLabel = Nothing
        Me.txtExemptions1State.AssociateLabelAutoSize = False
        Me.txtExemptions1State.AssociateLabelHighlightOnFocus = False
        Me.txtExemptions1State.AssociateLabelPadding = 0
        Me.txtExemptions1State.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.plLeft
        Me.txtExemptions1State.AssociateLabelText = Nothing
        Me.txtExemptions1State.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtExemptions1State.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtExemptions1State.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtExemptions1State.ChangeBackColorOnFocus = True
        Me.txtExemptions1State.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.tsInteger
        Me.txtExemptions1State.Editable = True
        Me.txtExemptions1State.EnforceLowerCase = False
        Me.txtExemptions1State.EnforceNormalCase = False
        Me.txtExemptions1State.EnforceUpperCase = False
        Me.txtExemptions1State.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExemptions1State.HasAssociateLabel = False
        Me.txtExemptions1State.Location = New System.Drawing.Point(150, 99)
        Me.txtExemptions1State.MaxLength = 2
        Me.txtExemptions1State.MoneyPrecision = 2
        Me.txtExemptions1State.Name = "txtExemptions1State"
        Me.txtExemptions1State.Size = New System.Drawing.Size(20, 21)
        Me.txtExemptions1State.StripTabsAndNewlinesFromClipboardText = False
        Me.txtExemptions1State.StripTabsFromClipboardText = True
        Me.txtExemptions1State.TabIndex = 9
        Me.txtExemptions1State.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbStatusState
        '
        Me.cmbStatusState.AssociateLabel = Nothing
        Me.cmbStatusState.AssociateLabelAutoSize = False
        Me.cmbStatusState.AssociateLabelHighlightOnFocus = False
        Me.cmbStatusState.AssociateLabelPadding = 0
        Me.cmbStatusState.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.plLeft
        Me.cmbStatusState.AssociateLabelText = Nothing
        Me.cmbStatusState.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbStatusState.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbStatusState.BackColor = System.Drawing.Color.White
        Me.cmbStatusState.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbStatusState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStatusState.Editable = True
        Me.cmbStatusState.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStatusState.FormattingEnabled = True
        Me.cmbStatusState.GrowOnGotFocus = False
        Me.cmbStatusState.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.gfNoGrowToFit
        Me.cmbStatusState.HasAssociateLabel = False
        Me.cmbStatusState.IsMasterFile = False
        Me.cmbStatusState.Location = New System.Drawing.Point(78, 98)
        Me.cmbStatusState.MaxLength = 1
        Me.cmbStatusState.Name = "cmbStatusState"
        Me.cmbStatusState.Size = New System.Drawing.Size(46, 23)
        Me.cmbStatusState.TabIndex = 8
        '
        'txtAdditionalFederal
        '
        Me.txtAdditionalFederal.AllowNegativeNumbers = False
        Me.txtAdditionalFederal.AssociateLabel = Nothing
        Me.txtAdditionalFederal.AssociateLabelAutoSize = False
        Me.txtAdditionalFederal.AssociateLabelHighlightOnFocus = False
        Me.txtAdditionalFederal.AssociateLabelPadding = 0
        Me.txtAdditionalFederal.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.plLeft
        Me.txtAdditionalFederal.AssociateLabelText = Nothing
        Me.txtAdditionalFederal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAdditionalFederal.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAdditionalFederal.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAdditionalFederal.ChangeBackColorOnFocus = True
        Me.txtAdditionalFederal.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.tsNumber
        Me.txtAdditionalFederal.Editable = True
        Me.txtAdditionalFederal.EnforceLowerCase = False
        Me.txtAdditionalFederal.EnforceNormalCase = False
        Me.txtAdditionalFederal.EnforceUpperCase = False
        Me.txtAdditionalFederal.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdditionalFederal.HasAssociateLabel = False
        Me.txtAdditionalFederal.Location = New System.Drawing.Point(532, 70)
        Me.txtAdditionalFederal.MaxLength = 8
        Me.txtAdditionalFederal.MoneyPrecision = 2
        Me.txtAdditionalFederal.Name = "txtAdditionalFederal"
        Me.txtAdditionalFederal.Size = New System.Drawing.Size(70, 21)
        Me.txtAdditionalFederal.StripTabsAndNewlinesFromClipboardText = False
        Me.txtAdditionalFederal.StripTabsFromClipboardText = True
        Me.txtAdditionalFederal.TabIndex = 7
        Me.txtAdditionalFederal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTaxRulesFederal
        '
        Me.txtTaxRulesFederal.AllowNegativeNumbers = False
        Me.txtTaxRulesFederal.AssociateLabel = Nothing
        Me.txtTaxRulesFederal.AssociateLabelAutoSize = False
        Me.txtTaxRulesFederal.AssociateLabelHighlightOnFocus = False
        Me.txtTaxRulesFederal.AssociateLabelPadding = 0
        Me.txtTaxRulesFederal.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.plLeft
        Me.txtTaxRulesFederal.AssociateLabelText = Nothing
        Me.txtTaxRulesFederal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTaxRulesFederal.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTaxRulesFederal.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTaxRulesFederal.ChangeBackColorOnFocus = True
        Me.txtTaxRulesFederal.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.tsNumber
        Me.txtTaxRulesFederal.Editable = True
        Me.txtTaxRulesFederal.EnforceLowerCase = False
        Me.txtTaxRulesFederal.EnforceNormalCase = False
        Me.txtTaxRulesFederal.EnforceUpperCase = False
        Me.txtTaxRulesFederal.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxRulesFederal.HasAssociateLabel = False
        Me.txtTaxRulesFederal.Location = New System.Drawing.Point(441, 70)
        Me.txtTaxRulesFederal.MaxLength = 8
        Me.txtTaxRulesFederal.MoneyPrecision = 2
        Me.txtTaxRulesFederal.Name = "txtTaxRulesFederal"
        Me.txtTaxRulesFederal.Size = New System.Drawing.Size(70, 21)
        Me.txtTaxRulesFederal.StripTabsAndNewlinesFromClipboardText = False
        Me.txtTaxRulesFederal.StripTabsFromClipboardText = True
        Me.txtTaxRulesFederal.TabIndex = 6
        Me.txtTaxRulesFederal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSpecialFederal
        '
        Me.txtSpecialFederal.AllowNegativeNumbers = False
        Me.txtSpecialFederal.AssociateLabel = Nothing
        Me.txtSpecialFederal.AssociateLabelAutoSize = False
        Me.txtSpecialFederal.AssociateLabelHighlightOnFocus = False
        Me.txtSpecialFederal.AssociateLabelPadding = 0
        Me.txtSpecialFederal.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.plLeft
        Me.txtSpecialFederal.AssociateLabelText = Nothing
        Me.txtSpecialFederal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSpecialFederal.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSpecialFederal.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSpecialFederal.ChangeBackColorOnFocus = True
        Me.txtSpecialFederal.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.tsAlpha
        Me.txtSpecialFederal.Editable = True
        Me.txtSpecialFederal.EnforceLowerCase = False
        Me.txtSpecialFederal.EnforceNormalCase = False
        Me.txtSpecialFederal.EnforceUpperCase = False
        Me.txtSpecialFederal.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSpecialFederal.HasAssociateLabel = False
        Me.txtSpecialFederal.Location = New System.Drawing.Point(413, 70)
        Me.txtSpecialFederal.MaxLength = 1
        Me.txtSpecialFederal.MoneyPrecision = 2
        Me.txtSpecialFederal.Name = "txtSpecialFederal"
        Me.txtSpecialFederal.Size = New System.Drawing.Size(22, 21)
        Me.txtSpecialFederal.StripTabsAndNewlinesFromClipboardText = False
        Me.txtSpecialFederal.StripTabsFromClipboardText = True
        Me.txtSpecialFederal.TabIndex = 5
        Me.txtSpecialFederal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbTaxCCFederal
        '
        Me.cmbTaxCCFederal.AssociateLabel = Nothing
        Me.cmbTaxCCFederal.AssociateLabelAutoSize = False
        Me.cmbTaxCCFederal.AssociateLabelHighlightOnFocus = False
        Me.cmbTaxCCFederal.AssociateLabelPadding = 0
        Me.cmbTaxCCFederal.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.plLeft
        Me.cmbTaxCCFederal.AssociateLabelText = Nothing
        Me.cmbTaxCCFederal.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbTaxCCFederal.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTaxCCFederal.BackColor = System.Drawing.Color.White
        Me.cmbTaxCCFederal.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbTaxCCFederal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTaxCCFederal.Editable = True
        Me.cmbTaxCCFederal.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTaxCCFederal.FormattingEnabled = True
        Me.cmbTaxCCFederal.GrowOnGotFocus = False
        Me.cmbTaxCCFederal.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.gfNoGrowToFit
        Me.cmbTaxCCFederal.HasAssociateLabel = False
        Me.cmbTaxCCFederal.IsMasterFile = False
        Me.cmbTaxCCFederal.Location = New System.Drawing.Point(233, 68)
        Me.cmbTaxCCFederal.MaxLength = 2
        Me.cmbTaxCCFederal.Name = "cmbTaxCCFederal"
        Me.cmbTaxCCFederal.Size = New System.Drawing.Size(46, 23)
        Me.cmbTaxCCFederal.TabIndex = 3
        '
        'txtExemptions2Federal
        '
        Me.txtExemptions2Federal.AllowNegativeNumbers = False
        Me.txtExemptions2Federal.AssociateLabel = Nothing
        Me.txtExemptions2Federal.AssociateLabelAutoSize = False
        Me.txtExemptions2Federal.AssociateLabelHighlightOnFocus = False
        Me.txtExemptions2Federal.AssociateLabelPadding = 0
        Me.txtExemptions2Federal.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.plLeft
        Me.txtExemptions2Federal.AssociateLabelText = Nothing
        Me.txtExemptions2Federal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtExemptions2Federal.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtExemptions2Federal.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtExemptions2Federal.ChangeBackColorOnFocus = True
        Me.txtExemptions2Federal.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.tsInteger
        Me.txtExemptions2Federal.Editable = True
        Me.txtExemptions2Federal.EnforceLowerCase = False
        Me.txtExemptions2Federal.EnforceNormalCase = False
        Me.txtExemptions2Federal.EnforceUpperCase = False
        Me.txtExemptions2Federal.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExemptions2Federal.HasAssociateLabel = False
        Me.txtExemptions2Federal.Location = New System.Drawing.Point(186, 69)
        Me.txtExemptions2Federal.MaxLength = 2
        Me.txtExemptions2Federal.MoneyPrecision = 2
        Me.txtExemptions2Federal.Name = "txtExemptions2Federal"
        Me.txtExemptions2Federal.Size = New System.Drawing.Size(20, 21)
        Me.txtExemptions2Federal.StripTabsAndNewlinesFromClipboardText = False
        Me.txtExemptions2Federal.StripTabsFromClipboardText = True
        Me.txtExemptions2Federal.TabIndex = 2
        Me.txtExemptions2Federal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtExemptions1Federal
        '
        Me.txtExemptions1Federal.AllowNegativeNumbers = False
        Me.txtExemptions1Federal.AssociateLabel = Nothing
        Me.txtExemptions1Federal.AssociateLabelAutoSize = False
        Me.txtExemptions1Federal.AssociateLabelHighlightOnFocus = False
        Me.txtExemptions1Federal.AssociateLabelPadding = 0
        Me.txtExemptions1Federal.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.plLeft
        Me.txtExemptions1Federal.AssociateLabelText = Nothing
        Me.txtExemptions1Federal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtExemptions1Federal.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtExemptions1Federal.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtExemptions1Federal.ChangeBackColorOnFocus = True
        Me.txtExemptions1Federal.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.tsInteger
        Me.txtExemptions1Federal.Editable = True
        Me.txtExemptions1Federal.EnforceLowerCase = False
        Me.txtExemptions1Federal.EnforceNormalCase = False
        Me.txtExemptions1Federal.EnforceUpperCase = False
        Me.txtExemptions1Federal.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExemptions1Federal.HasAssociateLabel = False
        Me.txtExemptions1Federal.Location = New System.Drawing.Point(150, 69)
        Me.txtExemptions1Federal.MaxLength = 2
        Me.txtExemptions1Federal.MoneyPrecision = 2
        Me.txtExemptions1Federal.Name = "txtExemptions1Federal"
        Me.txtExemptions1Federal.Size = New System.Drawing.Size(20, 21)
        Me.txtExemptions1Federal.StripTabsAndNewlinesFromClipboardText = False
        Me.txtExemptions1Federal.StripTabsFromClipboardText = True
        Me.txtExemptions1Federal.TabIndex = 1
        Me.txtExemptions1Federal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbStatusFederal
        '
        Me.cmbStatusFederal.AssociateLabel = Nothing
        Me.cmbStatusFederal.AssociateLabelAutoSize = False
        Me.cmbStatusFederal.AssociateLabelHighlightOnFocus = False
        Me.cmbStatusFederal.AssociateLabelPadding = 0
        Me.cmbStatusFederal.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.plLeft
        Me.cmbStatusFederal.AssociateLabelText = Nothing
        Me.cmbStatusFederal.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbStatusFederal.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbStatusFederal.BackColor = System.Drawing.Color.White
        Me.cmbStatusFederal.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbStatusFederal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStatusFederal.Editable = True
        Me.cmbStatusFederal.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStatusFederal.FormattingEnabled = True
        Me.cmbStatusFederal.GrowOnGotFocus = False
        Me.cmbStatusFederal.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.gfNoGrowToFit
        Me.cmbStatusFederal.HasAssociateLabel = False
        Me.cmbStatusFederal.IsMasterFile = False
        Me.cmbStatusFederal.Location = New System.Drawing.Point(78, 68)
        Me.cmbStatusFederal.MaxLength = 1
        Me.cmbStatusFederal.Name = "cmbStatusFederal"
        Me.cmbStatusFederal.Size = New System.Drawing.Size(46, 23)
        Me.cmbStatusFederal.TabIndex = 0
        '
        'TeltanorLabel8
        '
        Me.TeltanorLabel8.AutoSize = True
        Me.TeltanorLabel8.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel8.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel8.BorderWidth = 1.3!
        Me.TeltanorLabel8.Location = New System.Drawing.Point(34, 105)
        Me.TeltanorLabel8.Name = "TeltanorLabel8"
        Me.TeltanorLabel8.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel8.Size = New System.Drawing.Size(38, 13)
        Me.TeltanorLabel8.TabIndex = 19
        Me.TeltanorLabel8.Text = "State :"
        Me.TeltanorLabel8.WillDrawBorder = True
        '
        'TeltanorLabel7
        '
        Me.TeltanorLabel7.AutoSize = True
        Me.TeltanorLabel7.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel7.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel7.BorderWidth = 1.3!
        Me.TeltanorLabel7.Location = New System.Drawing.Point(24, 72)
        Me.TeltanorLabel7.Name = "TeltanorLabel7"
        Me.TeltanorLabel7.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel7.Size = New System.Drawing.Size(48, 13)
        Me.TeltanorLabel7.TabIndex = 18
        Me.TeltanorLabel7.Text = "Federal :"
        Me.TeltanorLabel7.WillDrawBorder = True
        '
        'TeltanorLabel6
        '
        Me.TeltanorLabel6.AutoSize = True
        Me.TeltanorLabel6.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel6.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel6.BorderWidth = 1.3!
        Me.TeltanorLabel6.Location = New System.Drawing.Point(539, 45)
        Me.TeltanorLabel6.Name = "TeltanorLabel6"
        Me.TeltanorLabel6.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel6.Size = New System.Drawing.Size(53, 13)
        Me.TeltanorLabel6.TabIndex = 17
        Me.TeltanorLabel6.Text = "Additional"
        Me.TeltanorLabel6.WillDrawBorder = True
        '
        'TeltanorLabel5
        '
        Me.TeltanorLabel5.AutoSize = True
        Me.TeltanorLabel5.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel5.BorderWidth = 1.3!
        Me.TeltanorLabel5.Location = New System.Drawing.Point(418, 45)
        Me.TeltanorLabel5.Name = "TeltanorLabel5"
        Me.TeltanorLabel5.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.Size = New System.Drawing.Size(93, 13)
        Me.TeltanorLabel5.TabIndex = 16
        Me.TeltanorLabel5.Text = "Special Tax Rules"
        Me.TeltanorLabel5.WillDrawBorder = True
        '
        'TeltanorLabel4
        '
        Me.TeltanorLabel4.AutoSize = True
        Me.TeltanorLabel4.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel4.BorderWidth = 1.3!
        Me.TeltanorLabel4.Location = New System.Drawing.Point(314, 45)
        Me.TeltanorLabel4.Name = "TeltanorLabel4"
        Me.TeltanorLabel4.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.Size = New System.Drawing.Size(14, 13)
        Me.TeltanorLabel4.TabIndex = 15
        Me.TeltanorLabel4.Text = "Y"
        Me.TeltanorLabel4.WillDrawBorder = True
        '
        'TeltanorLabel3
        '
        Me.TeltanorLabel3.AutoSize = True
        Me.TeltanorLabel3.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel3.BorderWidth = 1.3!
        Me.TeltanorLabel3.Location = New System.Drawing.Point(229, 45)
        Me.TeltanorLabel3.Name = "TeltanorLabel3"
        Me.TeltanorLabel3.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.Size = New System.Drawing.Size(42, 13)
        Me.TeltanorLabel3.TabIndex = 14
        Me.TeltanorLabel3.Text = "Tax-CC"
        Me.TeltanorLabel3.WillDrawBorder = True
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.AutoSize = True
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = 1.3!
        Me.TeltanorLabel2.Location = New System.Drawing.Point(153, 45)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(61, 13)
        Me.TeltanorLabel2.TabIndex = 13
        Me.TeltanorLabel2.Text = "Exemptions"
        Me.TeltanorLabel2.WillDrawBorder = True
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.AutoSize = True
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = 1.3!
        Me.TeltanorLabel1.Location = New System.Drawing.Point(75, 45)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(37, 13)
        Me.TeltanorLabel1.TabIndex = 12
        Me.TeltanorLabel1.Text = "Status"
        Me.TeltanorLabel1.WillDrawBorder = True
        '
        'FrmWarrW4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(864, 286)
        Me.Controls.Add(Me.grp1)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.mnuMain)
        Me.Name = "FrmWarrW4"
        Me.Text = "FrmWarrW4"
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.grp1.ResumeLayout(False)
        Me.grp1.PerformLayout()
        Me.pnlState.ResumeLayout(False)
        Me.pnlState.PerformLayout()
        Me.pnlFederal.ResumeLayout(False)
        Me.pnlFederal.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrintScreen As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grp1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbDSState As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents cmbDSFederal As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents TeltanorLabel37 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel25 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents pnlState As System.Windows.Forms.Panel
    Friend WithEvents optStateN As System.Windows.Forms.RadioButton
    Friend WithEvents optStateA As System.Windows.Forms.RadioButton
    Friend WithEvents optStateY As System.Windows.Forms.RadioButton
    Friend WithEvents pnlFederal As System.Windows.Forms.Panel
    Friend WithEvents optFederalN As System.Windows.Forms.RadioButton
    Friend WithEvents optFederalA As System.Windows.Forms.RadioButton
    Friend WithEvents optFederalY As System.Windows.Forms.RadioButton
    Friend WithEvents TeltanorLabel14 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel12 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtAdditionalState As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTaxRulesState As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSpecialState As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents cmbTaxCCState As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents txtExemptions2State As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtExemptions1State As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents cmbStatusState As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents txtAdditionalFederal As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtTaxRulesFederal As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSpecialFederal As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents cmbTaxCCFederal As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents txtExemptions2Federal As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtExemptions1Federal As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents cmbStatusFederal As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents TeltanorLabel8 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel7 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel6 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel5 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel4 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel3 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
End Class
