<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWARUCP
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWARUCP))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.msMain = New System.Windows.Forms.MenuStrip()
        Me.tsmFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmShowStatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmViewWarrantOnlineImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmPrintScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmGridOutput = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbViewWarrantOnlineImage = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintScreen = New System.Windows.Forms.ToolStripButton()
        Me.tsbGridOutput = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.pnlUpper = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.btnShowHideSSN = New System.Windows.Forms.Button()
        Me.grpMode = New System.Windows.Forms.GroupBox()
        Me.chkNegativeMode = New System.Windows.Forms.CheckBox()
        Me.optSchedule = New System.Windows.Forms.RadioButton()
        Me.optImmediate = New System.Windows.Forms.RadioButton()
        Me.txtActionDesc = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtActionDate = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtAddress = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtAmount = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtStatus = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDate = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDistrict = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtName = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtWarrantNo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.acctDummy = New TELTANORSystem.GUI.Controls.TELTANORAccountClass()
        Me.qlSSN = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.pnlLower = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.grdDetails = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.colAcctTitle = New TELTANORSystem.GUI.Controls.TELTANORAccountClassColumn()
        Me.colAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLiabFlag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDatePaid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colActualDatePaid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDateUsed = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tsbUncancelWarrant = New System.Windows.Forms.ToolStripButton()
        Me.tsmUncancelWarrant = New System.Windows.Forms.ToolStripMenuItem()
        Me.msMain.SuspendLayout()
        Me.tsMain.SuspendLayout()
        Me.pnlUpper.SuspendLayout()
        Me.grpMode.SuspendLayout()
        Me.pnlLower.SuspendLayout()
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'msMain
        '
        Me.msMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.tsmOptions})
        Me.msMain.Location = New System.Drawing.Point(0, 0)
        Me.msMain.Name = "msMain"
        Me.msMain.Size = New System.Drawing.Size(638, 24)
        Me.msMain.TabIndex = 5
        Me.msMain.Text = "MenuStrip1"
        '
        'tsmFile
        '
        Me.tsmFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmShowStatus, Me.ToolStripSeparator2, Me.tsmExit})
        Me.tsmFile.Name = "tsmFile"
        Me.tsmFile.Size = New System.Drawing.Size(37, 20)
        Me.tsmFile.Text = "&File"
        '
        'tsmShowStatus
        '
        Me.tsmShowStatus.Name = "tsmShowStatus"
        Me.tsmShowStatus.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys)
        Me.tsmShowStatus.Size = New System.Drawing.Size(189, 22)
        Me.tsmShowStatus.Text = "Show &status"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(186, 6)
        '
        'tsmExit
        '
        Me.tsmExit.Name = "tsmExit"
        Me.tsmExit.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.tsmExit.Size = New System.Drawing.Size(189, 22)
        Me.tsmExit.Text = "C&lose"
        '
        'tsmOptions
        '
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmUncancelWarrant, Me.tsmViewWarrantOnlineImage, Me.ToolStripSeparator6, Me.tsmPrintScreen, Me.tsmGridOutput})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmOptions.Text = "&Options"
        '
        'tsmViewWarrantOnlineImage
        '
        Me.tsmViewWarrantOnlineImage.Name = "tsmViewWarrantOnlineImage"
        Me.tsmViewWarrantOnlineImage.ShortcutKeyDisplayString = "Ctrl+W"
        Me.tsmViewWarrantOnlineImage.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.tsmViewWarrantOnlineImage.Size = New System.Drawing.Size(263, 22)
        Me.tsmViewWarrantOnlineImage.Text = "View Warrant Online Image"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(260, 6)
        '
        'tsmPrintScreen
        '
        Me.tsmPrintScreen.Name = "tsmPrintScreen"
        Me.tsmPrintScreen.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrintScreen.Size = New System.Drawing.Size(263, 22)
        Me.tsmPrintScreen.Text = "Print s&creen"
        '
        'tsmGridOutput
        '
        Me.tsmGridOutput.Name = "tsmGridOutput"
        Me.tsmGridOutput.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.tsmGridOutput.Size = New System.Drawing.Size(263, 22)
        Me.tsmGridOutput.Text = "Grid Output"
        '
        'tsMain
        '
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbExit, Me.ToolStripSeparator4, Me.ToolStripSeparator1, Me.tsbUncancelWarrant, Me.tsbViewWarrantOnlineImage, Me.ToolStripSeparator5, Me.tsbPrintScreen, Me.tsbGridOutput, Me.ToolStripSeparator3})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(638, 31)
        Me.tsMain.TabIndex = 6
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbExit
        '
        Me.tsbExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbExit.Image = CType(resources.GetObject("tsbExit.Image"), System.Drawing.Image)
        Me.tsbExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Size = New System.Drawing.Size(28, 28)
        Me.tsbExit.ToolTipText = "Close this form [F12]"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        Me.ToolStripSeparator1.Visible = False
        '
        'tsbViewWarrantOnlineImage
        '
        Me.tsbViewWarrantOnlineImage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbViewWarrantOnlineImage.Image = CType(resources.GetObject("tsbViewWarrantOnlineImage.Image"), System.Drawing.Image)
        Me.tsbViewWarrantOnlineImage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbViewWarrantOnlineImage.Name = "tsbViewWarrantOnlineImage"
        Me.tsbViewWarrantOnlineImage.Size = New System.Drawing.Size(28, 28)
        Me.tsbViewWarrantOnlineImage.Text = "ToolStripButton1"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 31)
        '
        'tsbPrintScreen
        '
        Me.tsbPrintScreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintScreen.Image = CType(resources.GetObject("tsbPrintScreen.Image"), System.Drawing.Image)
        Me.tsbPrintScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintScreen.Name = "tsbPrintScreen"
        Me.tsbPrintScreen.Size = New System.Drawing.Size(28, 28)
        '
        'tsbGridOutput
        '
        Me.tsbGridOutput.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbGridOutput.Image = CType(resources.GetObject("tsbGridOutput.Image"), System.Drawing.Image)
        Me.tsbGridOutput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGridOutput.Name = "tsbGridOutput"
        Me.tsbGridOutput.Size = New System.Drawing.Size(28, 28)
        Me.tsbGridOutput.Text = "GridOutput [Shift + F11]"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 31)
        '
        'pnlUpper
        '
        Me.pnlUpper.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlUpper.BackColor = System.Drawing.Color.DarkGray
        Me.pnlUpper.BorderColor = System.Drawing.Color.Black
        Me.pnlUpper.Controls.Add(Me.btnShowHideSSN)
        Me.pnlUpper.Controls.Add(Me.grpMode)
        Me.pnlUpper.Controls.Add(Me.txtActionDesc)
        Me.pnlUpper.Controls.Add(Me.Label11)
        Me.pnlUpper.Controls.Add(Me.txtActionDate)
        Me.pnlUpper.Controls.Add(Me.Label10)
        Me.pnlUpper.Controls.Add(Me.txtFY)
        Me.pnlUpper.Controls.Add(Me.Label9)
        Me.pnlUpper.Controls.Add(Me.txtAddress)
        Me.pnlUpper.Controls.Add(Me.Label8)
        Me.pnlUpper.Controls.Add(Me.txtAmount)
        Me.pnlUpper.Controls.Add(Me.Label7)
        Me.pnlUpper.Controls.Add(Me.txtStatus)
        Me.pnlUpper.Controls.Add(Me.Label6)
        Me.pnlUpper.Controls.Add(Me.txtDate)
        Me.pnlUpper.Controls.Add(Me.Label5)
        Me.pnlUpper.Controls.Add(Me.txtDistrict)
        Me.pnlUpper.Controls.Add(Me.Label4)
        Me.pnlUpper.Controls.Add(Me.txtName)
        Me.pnlUpper.Controls.Add(Me.Label2)
        Me.pnlUpper.Controls.Add(Me.txtWarrantNo)
        Me.pnlUpper.Controls.Add(Me.Label3)
        Me.pnlUpper.Controls.Add(Me.acctDummy)
        Me.pnlUpper.Controls.Add(Me.qlSSN)
        Me.pnlUpper.Curvature = 10
        Me.pnlUpper.Location = New System.Drawing.Point(12, 89)
        Me.pnlUpper.Name = "pnlUpper"
        Me.pnlUpper.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlUpper.Size = New System.Drawing.Size(609, 278)
        Me.pnlUpper.TabIndex = 7
        '
        'btnShowHideSSN
        '
        Me.btnShowHideSSN.Location = New System.Drawing.Point(7, 58)
        Me.btnShowHideSSN.Name = "btnShowHideSSN"
        Me.btnShowHideSSN.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.btnShowHideSSN.Size = New System.Drawing.Size(93, 24)
        Me.btnShowHideSSN.TabIndex = 12
        Me.btnShowHideSSN.Text = "Show SSN"
        Me.btnShowHideSSN.UseVisualStyleBackColor = True
        '
        'grpMode
        '
        Me.grpMode.BackColor = System.Drawing.Color.LemonChiffon
        Me.grpMode.Controls.Add(Me.chkNegativeMode)
        Me.grpMode.Controls.Add(Me.optSchedule)
        Me.grpMode.Controls.Add(Me.optImmediate)
        Me.grpMode.Enabled = False
        Me.grpMode.Location = New System.Drawing.Point(448, 96)
        Me.grpMode.Name = "grpMode"
        Me.grpMode.Size = New System.Drawing.Size(148, 97)
        Me.grpMode.TabIndex = 17
        Me.grpMode.TabStop = False
        Me.grpMode.Text = "Mode"
        '
        'chkNegativeMode
        '
        Me.chkNegativeMode.AutoSize = True
        Me.chkNegativeMode.Enabled = False
        Me.chkNegativeMode.Location = New System.Drawing.Point(15, 70)
        Me.chkNegativeMode.Name = "chkNegativeMode"
        Me.chkNegativeMode.Size = New System.Drawing.Size(99, 17)
        Me.chkNegativeMode.TabIndex = 2
        Me.chkNegativeMode.TabStop = False
        Me.chkNegativeMode.Text = "Negative Mode"
        Me.chkNegativeMode.UseVisualStyleBackColor = True
        '
        'optSchedule
        '
        Me.optSchedule.AutoSize = True
        Me.optSchedule.Enabled = False
        Me.optSchedule.Location = New System.Drawing.Point(15, 45)
        Me.optSchedule.Name = "optSchedule"
        Me.optSchedule.Size = New System.Drawing.Size(100, 17)
        Me.optSchedule.TabIndex = 1
        Me.optSchedule.Text = "Schedule Mode"
        Me.optSchedule.UseVisualStyleBackColor = True
        '
        'optImmediate
        '
        Me.optImmediate.AutoSize = True
        Me.optImmediate.Enabled = False
        Me.optImmediate.Location = New System.Drawing.Point(15, 20)
        Me.optImmediate.Name = "optImmediate"
        Me.optImmediate.Size = New System.Drawing.Size(103, 17)
        Me.optImmediate.TabIndex = 0
        Me.optImmediate.Text = "Immediate Mode"
        Me.optImmediate.UseVisualStyleBackColor = True
        '
        'txtActionDesc
        '
        Me.txtActionDesc.AllowNegativeNumbers = False
        Me.txtActionDesc.AssociateLabel = Nothing
        Me.txtActionDesc.AssociateLabelAutoSize = False
        Me.txtActionDesc.AssociateLabelHighlightOnFocus = False
        Me.txtActionDesc.AssociateLabelPadding = 0
        Me.txtActionDesc.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcpTOP
        Me.txtActionDesc.AssociateLabelText = Nothing
        Me.txtActionDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtActionDesc.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtActionDesc.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtActionDesc.ChangeBackColorOnFocus = True
        Me.txtActionDesc.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.qtsALL
        Me.txtActionDesc.Editable = False
        Me.txtActionDesc.EnforceLowerCase = False
        Me.txtActionDesc.EnforceNormalCase = False
        Me.txtActionDesc.EnforceUpperCase = False
        Me.txtActionDesc.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtActionDesc.HasAssociateLabel = False
        Me.txtActionDesc.Location = New System.Drawing.Point(101, 242)
        Me.txtActionDesc.MaxLength = 30
        Me.txtActionDesc.MoneyPrecision = 2
        Me.txtActionDesc.Name = "txtActionDesc"
        Me.txtActionDesc.ReadOnly = True
        Me.txtActionDesc.Size = New System.Drawing.Size(264, 21)
        Me.txtActionDesc.StripTabsAndNewlinesFromClipboardText = False
        Me.txtActionDesc.StripTabsFromClipboardText = True
        Me.txtActionDesc.TabIndex = 24
        Me.txtActionDesc.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(60, 246)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(35, 13)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Desc:"
        '
        'txtActionDate
        '
        Me.txtActionDate.AllowNegativeNumbers = False
        Me.txtActionDate.AssociateLabel = Nothing
        Me.txtActionDate.AssociateLabelAutoSize = False
        Me.txtActionDate.AssociateLabelHighlightOnFocus = False
        Me.txtActionDate.AssociateLabelPadding = 0
        Me.txtActionDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcpTOP
        Me.txtActionDate.AssociateLabelText = Nothing
        Me.txtActionDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtActionDate.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtActionDate.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtActionDate.ChangeBackColorOnFocus = True
        Me.txtActionDate.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.qtsALL
        Me.txtActionDate.Editable = False
        Me.txtActionDate.EnforceLowerCase = False
        Me.txtActionDate.EnforceNormalCase = False
        Me.txtActionDate.EnforceUpperCase = False
        Me.txtActionDate.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtActionDate.HasAssociateLabel = False
        Me.txtActionDate.Location = New System.Drawing.Point(335, 211)
        Me.txtActionDate.MaxLength = 8
        Me.txtActionDate.MoneyPrecision = 2
        Me.txtActionDate.Name = "txtActionDate"
        Me.txtActionDate.ReadOnly = True
        Me.txtActionDate.Size = New System.Drawing.Size(89, 21)
        Me.txtActionDate.StripTabsAndNewlinesFromClipboardText = False
        Me.txtActionDate.StripTabsFromClipboardText = True
        Me.txtActionDate.TabIndex = 21
        Me.txtActionDate.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(265, 215)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 13)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Action date:"
        '
        'txtFY
        '
        Me.txtFY.AllowNegativeNumbers = False
        Me.txtFY.AssociateLabel = Nothing
        Me.txtFY.AssociateLabelAutoSize = False
        Me.txtFY.AssociateLabelHighlightOnFocus = False
        Me.txtFY.AssociateLabelPadding = 0
        Me.txtFY.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcpTOP
        Me.txtFY.AssociateLabelText = Nothing
        Me.txtFY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFY.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFY.ChangeBackColorOnFocus = True
        Me.txtFY.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.qtsALL
        Me.txtFY.Editable = False
        Me.txtFY.EnforceLowerCase = False
        Me.txtFY.EnforceNormalCase = False
        Me.txtFY.EnforceUpperCase = False
        Me.txtFY.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFY.HasAssociateLabel = False
        Me.txtFY.Location = New System.Drawing.Point(202, 25)
        Me.txtFY.MaxLength = 8
        Me.txtFY.MoneyPrecision = 2
        Me.txtFY.Name = "txtFY"
        Me.txtFY.ReadOnly = True
        Me.txtFY.Size = New System.Drawing.Size(38, 21)
        Me.txtFY.StripTabsAndNewlinesFromClipboardText = False
        Me.txtFY.StripTabsFromClipboardText = True
        Me.txtFY.TabIndex = 3
        Me.txtFY.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(173, 29)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(23, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "FY:"
        '
        'txtAddress
        '
        Me.txtAddress.AllowNegativeNumbers = False
        Me.txtAddress.AssociateLabel = Nothing
        Me.txtAddress.AssociateLabelAutoSize = False
        Me.txtAddress.AssociateLabelHighlightOnFocus = False
        Me.txtAddress.AssociateLabelPadding = 0
        Me.txtAddress.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcpTOP
        Me.txtAddress.AssociateLabelText = Nothing
        Me.txtAddress.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAddress.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAddress.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAddress.ChangeBackColorOnFocus = True
        Me.txtAddress.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.qtsALL
        Me.txtAddress.Editable = False
        Me.txtAddress.EnforceLowerCase = False
        Me.txtAddress.EnforceNormalCase = False
        Me.txtAddress.EnforceUpperCase = False
        Me.txtAddress.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress.HasAssociateLabel = False
        Me.txtAddress.Location = New System.Drawing.Point(101, 123)
        Me.txtAddress.MaxLength = 30
        Me.txtAddress.MoneyPrecision = 2
        Me.txtAddress.Multiline = True
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.ReadOnly = True
        Me.txtAddress.Size = New System.Drawing.Size(323, 70)
        Me.txtAddress.StripTabsAndNewlinesFromClipboardText = False
        Me.txtAddress.StripTabsFromClipboardText = True
        Me.txtAddress.TabIndex = 16
        Me.txtAddress.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(47, 127)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Address:"
        '
        'txtAmount
        '
        Me.txtAmount.AllowNegativeNumbers = False
        Me.txtAmount.AssociateLabel = Nothing
        Me.txtAmount.AssociateLabelAutoSize = False
        Me.txtAmount.AssociateLabelHighlightOnFocus = False
        Me.txtAmount.AssociateLabelPadding = 0
        Me.txtAmount.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcpTOP
        Me.txtAmount.AssociateLabelText = Nothing
        Me.txtAmount.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAmount.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAmount.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAmount.ChangeBackColorOnFocus = True
        Me.txtAmount.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.qtsALL
        Me.txtAmount.Editable = False
        Me.txtAmount.EnforceLowerCase = False
        Me.txtAmount.EnforceNormalCase = False
        Me.txtAmount.EnforceUpperCase = False
        Me.txtAmount.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmount.HasAssociateLabel = False
        Me.txtAmount.Location = New System.Drawing.Point(448, 25)
        Me.txtAmount.MaxLength = 1000
        Me.txtAmount.MoneyPrecision = 2
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.ReadOnly = True
        Me.txtAmount.Size = New System.Drawing.Size(148, 21)
        Me.txtAmount.StripTabsAndNewlinesFromClipboardText = False
        Me.txtAmount.StripTabsFromClipboardText = True
        Me.txtAmount.TabIndex = 7
        Me.txtAmount.TabStop = False
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(396, 29)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Amount:"
        '
        'txtStatus
        '
        Me.txtStatus.AllowNegativeNumbers = False
        Me.txtStatus.AssociateLabel = Nothing
        Me.txtStatus.AssociateLabelAutoSize = False
        Me.txtStatus.AssociateLabelHighlightOnFocus = False
        Me.txtStatus.AssociateLabelPadding = 0
        Me.txtStatus.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcpTOP
        Me.txtStatus.AssociateLabelText = Nothing
        Me.txtStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStatus.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStatus.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStatus.ChangeBackColorOnFocus = True
        Me.txtStatus.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.qtsALL
        Me.txtStatus.Editable = False
        Me.txtStatus.EnforceLowerCase = False
        Me.txtStatus.EnforceNormalCase = False
        Me.txtStatus.EnforceUpperCase = False
        Me.txtStatus.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatus.HasAssociateLabel = False
        Me.txtStatus.Location = New System.Drawing.Point(102, 211)
        Me.txtStatus.MaxLength = 1000
        Me.txtStatus.MoneyPrecision = 2
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.ReadOnly = True
        Me.txtStatus.Size = New System.Drawing.Size(148, 21)
        Me.txtStatus.StripTabsAndNewlinesFromClipboardText = False
        Me.txtStatus.StripTabsFromClipboardText = True
        Me.txtStatus.TabIndex = 19
        Me.txtStatus.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(56, 215)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Status:"
        '
        'txtDate
        '
        Me.txtDate.AllowNegativeNumbers = False
        Me.txtDate.AssociateLabel = Nothing
        Me.txtDate.AssociateLabelAutoSize = False
        Me.txtDate.AssociateLabelHighlightOnFocus = False
        Me.txtDate.AssociateLabelPadding = 0
        Me.txtDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcpTOP
        Me.txtDate.AssociateLabelText = Nothing
        Me.txtDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDate.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDate.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDate.ChangeBackColorOnFocus = True
        Me.txtDate.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.qtsALL
        Me.txtDate.Editable = False
        Me.txtDate.EnforceLowerCase = False
        Me.txtDate.EnforceNormalCase = False
        Me.txtDate.EnforceUpperCase = False
        Me.txtDate.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDate.HasAssociateLabel = False
        Me.txtDate.Location = New System.Drawing.Point(292, 25)
        Me.txtDate.MaxLength = 8
        Me.txtDate.MoneyPrecision = 2
        Me.txtDate.Name = "txtDate"
        Me.txtDate.ReadOnly = True
        Me.txtDate.Size = New System.Drawing.Size(89, 21)
        Me.txtDate.StripTabsAndNewlinesFromClipboardText = False
        Me.txtDate.StripTabsFromClipboardText = True
        Me.txtDate.TabIndex = 5
        Me.txtDate.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(253, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Date:"
        '
        'txtDistrict
        '
        Me.txtDistrict.AllowNegativeNumbers = False
        Me.txtDistrict.AssociateLabel = Nothing
        Me.txtDistrict.AssociateLabelAutoSize = False
        Me.txtDistrict.AssociateLabelHighlightOnFocus = False
        Me.txtDistrict.AssociateLabelPadding = 0
        Me.txtDistrict.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcpTOP
        Me.txtDistrict.AssociateLabelText = Nothing
        Me.txtDistrict.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDistrict.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDistrict.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDistrict.ChangeBackColorOnFocus = True
        Me.txtDistrict.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.qtsALL
        Me.txtDistrict.Editable = False
        Me.txtDistrict.EnforceLowerCase = False
        Me.txtDistrict.EnforceNormalCase = False
        Me.txtDistrict.EnforceUpperCase = False
        Me.txtDistrict.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDistrict.HasAssociateLabel = False
        Me.txtDistrict.Location = New System.Drawing.Point(102, 96)
        Me.txtDistrict.MaxLength = 1000
        Me.txtDistrict.MoneyPrecision = 2
        Me.txtDistrict.Name = "txtDistrict"
        Me.txtDistrict.ReadOnly = True
        Me.txtDistrict.Size = New System.Drawing.Size(323, 21)
        Me.txtDistrict.StripTabsAndNewlinesFromClipboardText = False
        Me.txtDistrict.StripTabsFromClipboardText = True
        Me.txtDistrict.TabIndex = 14
        Me.txtDistrict.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(53, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "District:"
        '
        'txtName
        '
        Me.txtName.AllowNegativeNumbers = False
        Me.txtName.AssociateLabel = Nothing
        Me.txtName.AssociateLabelAutoSize = False
        Me.txtName.AssociateLabelHighlightOnFocus = False
        Me.txtName.AssociateLabelPadding = 0
        Me.txtName.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcpTOP
        Me.txtName.AssociateLabelText = Nothing
        Me.txtName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtName.ChangeBackColorOnFocus = True
        Me.txtName.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.qtsALL
        Me.txtName.Editable = False
        Me.txtName.EnforceLowerCase = False
        Me.txtName.EnforceNormalCase = False
        Me.txtName.EnforceUpperCase = False
        Me.txtName.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.HasAssociateLabel = False
        Me.txtName.Location = New System.Drawing.Point(292, 60)
        Me.txtName.MaxLength = 30
        Me.txtName.MoneyPrecision = 2
        Me.txtName.Name = "txtName"
        Me.txtName.ReadOnly = True
        Me.txtName.Size = New System.Drawing.Size(304, 21)
        Me.txtName.StripTabsAndNewlinesFromClipboardText = False
        Me.txtName.StripTabsFromClipboardText = True
        Me.txtName.TabIndex = 11
        Me.txtName.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(248, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Name:"
        '
        'txtWarrantNo
        '
        Me.txtWarrantNo.AllowNegativeNumbers = False
        Me.txtWarrantNo.AssociateLabel = Nothing
        Me.txtWarrantNo.AssociateLabelAutoSize = False
        Me.txtWarrantNo.AssociateLabelHighlightOnFocus = False
        Me.txtWarrantNo.AssociateLabelPadding = 0
        Me.txtWarrantNo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcpTOP
        Me.txtWarrantNo.AssociateLabelText = Nothing
        Me.txtWarrantNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWarrantNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWarrantNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWarrantNo.ChangeBackColorOnFocus = True
        Me.txtWarrantNo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.qtsNUMERIC
        Me.txtWarrantNo.Editable = False
        Me.txtWarrantNo.EnforceLowerCase = False
        Me.txtWarrantNo.EnforceNormalCase = False
        Me.txtWarrantNo.EnforceUpperCase = False
        Me.txtWarrantNo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWarrantNo.HasAssociateLabel = False
        Me.txtWarrantNo.Location = New System.Drawing.Point(101, 25)
        Me.txtWarrantNo.MaxLength = 8
        Me.txtWarrantNo.MoneyPrecision = 2
        Me.txtWarrantNo.Name = "txtWarrantNo"
        Me.txtWarrantNo.ReadOnly = True
        Me.txtWarrantNo.Size = New System.Drawing.Size(67, 21)
        Me.txtWarrantNo.StripTabsAndNewlinesFromClipboardText = False
        Me.txtWarrantNo.StripTabsFromClipboardText = True
        Me.txtWarrantNo.TabIndex = 1
        Me.txtWarrantNo.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Warrant number:"
        '
        'acctDummy
        '
        Me.acctDummy.AcctTitle = "Set Fields"
        Me.acctDummy.AllowDropList = True
        Me.acctDummy.AllowLookUp = False
        Me.acctDummy.AllowPseudo = True
        Me.acctDummy.AllowQuestionMark = True
        Me.acctDummy.AllowQuestionMarksHistory = False
        Me.acctDummy.AssociateLabelAutoSize = False
        Me.acctDummy.AssociateLabelHighlightOnFocus = True
        Me.acctDummy.AssociateLabelPadding = 5
        Me.acctDummy.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcpLEFT
        Me.acctDummy.AssociateLabelText = "Set Fields"
        Me.acctDummy.BackColor = System.Drawing.Color.White
        Me.acctDummy.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.acctDummy.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.acctDummy.ChangeBackColorOnFocus = True
        Me.acctDummy.ClipText = ""
        Me.acctDummy.DataName = "Account"
        Me.acctDummy.Editable = True
        Me.acctDummy.FldCount = CType(0, Short)
        Me.acctDummy.FldPresetAllFields = ""
        Me.acctDummy.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.acctDummy.FormattedText = ""
        Me.acctDummy.FormattingEnabled = True
        Me.acctDummy.GrowOnGotFocus = False
        Me.acctDummy.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.cgsNONE
        Me.acctDummy.HasAssociateLabel = False
        Me.acctDummy.HeaderToolTip = "([Shift]+F1 for Help)"
        Me.acctDummy.IsMasterFile = False
        Me.acctDummy.Location = New System.Drawing.Point(478, 212)
        Me.acctDummy.Name = "acctDummy"
        Me.acctDummy.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.acctDummy.PseudoMode = False
        Me.acctDummy.SelLength = CType(0, Short)
        Me.acctDummy.SelStart = CType(0, Short)
        Me.acctDummy.Size = New System.Drawing.Size(88, 22)
        Me.acctDummy.TabIndex = 22
        Me.acctDummy.Visible = False
        '
        'qlSSN
        '
        Me.qlSSN.AutoSize = True
        Me.qlSSN.BorderColor = System.Drawing.Color.Blue
        Me.qlSSN.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlSSN.BorderWidth = 1.3!
        Me.qlSSN.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qlSSN.Location = New System.Drawing.Point(106, 64)
        Me.qlSSN.Name = "qlSSN"
        Me.qlSSN.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlSSN.Size = New System.Drawing.Size(0, 14)
        Me.qlSSN.TabIndex = 25
        Me.qlSSN.WillDrawBorder = True
        '
        'pnlLower
        '
        Me.pnlLower.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlLower.BackColor = System.Drawing.Color.DarkGray
        Me.pnlLower.BorderColor = System.Drawing.Color.Black
        Me.pnlLower.Controls.Add(Me.grdDetails)
        Me.pnlLower.Curvature = 10
        Me.pnlLower.Location = New System.Drawing.Point(12, 373)
        Me.pnlLower.Name = "pnlLower"
        Me.pnlLower.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlLower.Size = New System.Drawing.Size(609, 122)
        Me.pnlLower.TabIndex = 8
        '
        'grdDetails
        '
        Me.grdDetails.AllowAddNew = False
        Me.grdDetails.AllowUserToAddRows = False
        Me.grdDetails.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdDetails.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdDetails.AutoTabInReadOnlyCell = False
        Me.grdDetails.ChangeCellOnRightClick = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colAcctTitle, Me.colAmount, Me.colLiabFlag, Me.colDatePaid, Me.colActualDatePaid, Me.colDateUsed})
        Me.grdDetails.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.gcIsText
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDetails.DefaultCellStyle = DataGridViewCellStyle3
        Me.grdDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdDetails.Editable = False
        Me.grdDetails.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdDetails.FileSaveLocation = ""
        Me.grdDetails.GlobalGLDSYSDistrict = Nothing
        Me.grdDetails.GridBold = False
        Me.grdDetails.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdDetails.GrowingCombo = False
        Me.grdDetails.HeaderBold = False
        Me.grdDetails.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdDetails.ImportAllowFixedLengthFile = False
        Me.grdDetails.ImportAppendData = True
        Me.grdDetails.ImportBypassRowsWithDuplicateData = False
        Me.grdDetails.ImportColumns = CType(0, Short)
        Me.grdDetails.ImportFileLocation = Nothing
        Me.grdDetails.ImportFixedLengthFileFilter = ""
        Me.grdDetails.ImportFixedLengthFileFilterCol = -1
        Me.grdDetails.ImportMaximumRows = 10000
        Me.grdDetails.ImportProcessEveryAcctLine = False
        Me.grdDetails.ImportRemoveHeader = True
        Me.grdDetails.ImportReturnFixedLengthFileRow = False
        Me.grdDetails.InterceptTabs = True
        Me.grdDetails.JustCalculateNoOfPages = False
        Me.grdDetails.Location = New System.Drawing.Point(10, 10)
        Me.grdDetails.Name = "grdDetails"
        Me.grdDetails.Persistence = False
        Me.grdDetails.PresetNewAccountClassColumnWithWildCards = False
        Me.grdDetails.ProcessBackTabKeyPressed = False
        Me.grdDetails.RowHeadersVisible = False
        Me.grdDetails.RowHeight = 22
        Me.grdDetails.Size = New System.Drawing.Size(589, 102)
        Me.grdDetails.SmartCombo = False
        Me.grdDetails.TabIndex = 0
        Me.grdDetails.WordWrap = True
        '
        'colAcctTitle
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colAcctTitle.DefaultCellStyle = DataGridViewCellStyle4
        Me.colAcctTitle.HeaderText = "Account class"
        Me.colAcctTitle.Name = "colAcctTitle"
        Me.colAcctTitle.ReadOnly = True
        Me.colAcctTitle.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colAcctTitle.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colAcctTitle.Width = 300
        '
        'colAmount
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colAmount.DefaultCellStyle = DataGridViewCellStyle5
        Me.colAmount.HeaderText = "Amount"
        Me.colAmount.Name = "colAmount"
        Me.colAmount.ReadOnly = True
        '
        'colLiabFlag
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colLiabFlag.DefaultCellStyle = DataGridViewCellStyle6
        Me.colLiabFlag.HeaderText = "Liab flag"
        Me.colLiabFlag.Name = "colLiabFlag"
        Me.colLiabFlag.ReadOnly = True
        Me.colLiabFlag.Width = 50
        '
        'colDatePaid
        '
        Me.colDatePaid.HeaderText = "Date Paid"
        Me.colDatePaid.Name = "colDatePaid"
        Me.colDatePaid.ReadOnly = True
        Me.colDatePaid.Width = 80
        '
        'colActualDatePaid
        '
        Me.colActualDatePaid.HeaderText = "Actual Date Paid"
        Me.colActualDatePaid.Name = "colActualDatePaid"
        Me.colActualDatePaid.ReadOnly = True
        Me.colActualDatePaid.Width = 80
        '
        'colDateUsed
        '
        Me.colDateUsed.HeaderText = "Date Used"
        Me.colDateUsed.Name = "colDateUsed"
        Me.colDateUsed.ReadOnly = True
        Me.colDateUsed.Width = 80
        '
        'tsbUncancelWarrant
        '
        Me.tsbUncancelWarrant.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbUncancelWarrant.Image = CType(resources.GetObject("tsbUncancelWarrant.Image"), System.Drawing.Image)
        Me.tsbUncancelWarrant.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUncancelWarrant.Name = "tsbUncancelWarrant"
        Me.tsbUncancelWarrant.Size = New System.Drawing.Size(28, 28)
        Me.tsbUncancelWarrant.ToolTipText = "- - - - - "
        '
        'tsmUncancelWarrant
        '
        Me.tsmUncancelWarrant.Name = "tsmUncancelWarrant"
        Me.tsmUncancelWarrant.ShortcutKeyDisplayString = "Ctrl+Shift+F8"
        Me.tsmUncancelWarrant.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.tsmUncancelWarrant.Size = New System.Drawing.Size(263, 22)
        Me.tsmUncancelWarrant.Text = "Un-Cancel &warrant"
        '
        'frmWARUCP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(638, 524)
        Me.Controls.Add(Me.pnlLower)
        Me.Controls.Add(Me.pnlUpper)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.msMain)
        Me.Name = "frmWARUCP"
        Me.Text = "Un-Cancel Payroll Warrant"
        Me.msMain.ResumeLayout(False)
        Me.msMain.PerformLayout()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.pnlUpper.ResumeLayout(False)
        Me.pnlUpper.PerformLayout()
        Me.grpMode.ResumeLayout(False)
        Me.grpMode.PerformLayout()
        Me.pnlLower.ResumeLayout(False)
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents msMain As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmShowStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmViewWarrantOnlineImage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmPrintScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmGridOutput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbViewWarrantOnlineImage As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrintScreen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbGridOutput As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pnlUpper As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents btnShowHideSSN As System.Windows.Forms.Button
    Friend WithEvents grpMode As System.Windows.Forms.GroupBox
    Friend WithEvents chkNegativeMode As System.Windows.Forms.CheckBox
    Friend WithEvents optSchedule As System.Windows.Forms.RadioButton
    Friend WithEvents optImmediate As System.Windows.Forms.RadioButton
    Friend WithEvents txtActionDesc As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtActionDate As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtFY As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtAddress As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtAmount As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtStatus As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDate As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDistrict As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtName As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtWarrantNo As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents acctDummy As TELTANORSystem.GUI.Controls.TELTANORAccountClass
    Friend WithEvents qlSSN As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents pnlLower As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents grdDetails As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents colAcctTitle As TELTANORSystem.GUI.Controls.TELTANORAccountClassColumn
    Friend WithEvents colAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLiabFlag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDatePaid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colActualDatePaid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDateUsed As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tsbUncancelWarrant As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmUncancelWarrant As System.Windows.Forms.ToolStripMenuItem
End Class
