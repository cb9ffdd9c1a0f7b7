Partial Class FrmWarrPaylines
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmWarrPaylines))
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
        Me.grp2 = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.pnl3 = New System.Windows.Forms.Panel()
        Me.grdAccounts = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column3 = New TELTANORSystem.GUI.Controls.TELTANORAccountClassColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New TELTANORSystem.GUI.Controls.TELTANORDataGridViewMaskedTextColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.tsbAddAccount = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeleteAccount = New System.Windows.Forms.ToolStripButton()
        Me.pnl2 = New System.Windows.Forms.Panel()
        Me.txtSCT = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPositionCode = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.lblPositionCode = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.cboSplit = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.cboRateType = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.cboDisposition = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.txtAC = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtSP = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtP = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtEP = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtC = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel26 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel38 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel51 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel50 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel14 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtRetBase = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.cboStDed = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.TeltanorLabel12 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel19 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.cboPayType = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.txtExGross = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtUnits = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtRate = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtWSC = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnl2_A = New System.Windows.Forms.Panel()
        Me.TeltanorLabel41 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtAnnContract = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtB = New TELTANORSystem.GUI.Controls.TELTANORTextBoxList()
        Me.txtContractControl = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtHrDay2 = New TELTANORSystem.GUI.Controls.TELTANORMoneyTextBoxControl()
        Me.txtS = New TELTANORSystem.GUI.Controls.TELTANORTextBoxList()
        Me.TeltanorLabel36 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel52 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.cmbPaySchedule = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.dtpStartPay = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.dtpEndPay = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.txtUser = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtFTDPaid = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel34 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel44 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel35 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel40 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel42 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel45 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel43 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel25 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel23 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel10 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel8 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel13 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel18 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel20 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel39 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.pnlTabLine = New System.Windows.Forms.Panel()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.grp1 = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.lblNoOfWarnings = New System.Windows.Forms.Label()
        Me.lblNoOfErrors = New System.Windows.Forms.Label()
        Me.pnlTopMessages = New System.Windows.Forms.Panel()
        Me.flpMessages = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblSSN = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.tsMain.SuspendLayout()
        Me.mnuMain.SuspendLayout()
        Me.grp2.SuspendLayout()
        Me.pnl3.SuspendLayout()
        CType(Me.grdAccounts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip3.SuspendLayout()
        Me.pnl2.SuspendLayout()
        Me.pnl2_A.SuspendLayout()
        Me.grp1.SuspendLayout()
        Me.pnlTopMessages.SuspendLayout()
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
        Me.tsMain.Size = New System.Drawing.Size(1056, 25)
        Me.tsMain.TabIndex = 301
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
        Me.mnuMain.Size = New System.Drawing.Size(1056, 24)
        Me.mnuMain.TabIndex = 300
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
        'grp2
        '
        Me.grp2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.grp2.BorderColor = System.Drawing.Color.DimGray
        Me.grp2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.grp2.Controls.Add(Me.grp1)
        Me.grp2.Controls.Add(Me.pnl3)
        Me.grp2.Controls.Add(Me.pnl2)
        Me.grp2.Controls.Add(Me.TabControl1)
        Me.grp2.Controls.Add(Me.pnlTabLine)
        Me.grp2.Curvature = 5
        Me.grp2.CurveMode = TELTANORSystem.GUI.Controls.CornerCurveMode.AllCorners
        Me.grp2.GradientMode = TELTANORSystem.GUI.Controls.LinearGradientMode.Vertical
        Me.grp2.Location = New System.Drawing.Point(12, 75)
        Me.grp2.Name = "grp2"
        Me.grp2.Padding = New System.Windows.Forms.Padding(10)
        Me.grp2.Size = New System.Drawing.Size(1032, 442)
        Me.grp2.TabIndex = 302
        '
        'pnl3
        '
        Me.pnl3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnl3.Controls.Add(Me.grdAccounts)
        Me.pnl3.Controls.Add(Me.ToolStrip3)
        Me.pnl3.Location = New System.Drawing.Point(5, 202)
        Me.pnl3.Name = "pnl3"
        Me.pnl3.Size = New System.Drawing.Size(1017, 267)
        Me.pnl3.TabIndex = 194
        '
        'grdAccounts
        '
        Me.grdAccounts.AllowAddNew = False
        Me.grdAccounts.AllowUserToAddRows = False
        Me.grdAccounts.AllowUserToDeleteRows = False
        Me.grdAccounts.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdAccounts.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdAccounts.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.grdAccounts.AutoTabInReadOnlyCell = True
        Me.grdAccounts.ChangeCellOnRightClick = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdAccounts.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdAccounts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdAccounts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column7, Me.Column3, Me.Column8, Me.Column4, Me.Column5, Me.Column6})
        Me.grdAccounts.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.Accounting
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdAccounts.DefaultCellStyle = DataGridViewCellStyle3
        Me.grdAccounts.Dock = System.Windows.Forms.DockStyle.Left
        Me.grdAccounts.Editable = True
        Me.grdAccounts.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grdAccounts.FileSaveLocation = Nothing
        Me.grdAccounts.GlobalGLDSYSDistrict = Nothing
        Me.grdAccounts.GridBold = False
        Me.grdAccounts.GridFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdAccounts.GrowingCombo = False
        Me.grdAccounts.HeaderBold = False
        Me.grdAccounts.HeaderFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdAccounts.ImportAllowFixedLengthFile = False
        Me.grdAccounts.ImportAppendData = True
        Me.grdAccounts.ImportBypassRowsWithDuplicateData = False
        Me.grdAccounts.ImportColumns = 0
        Me.grdAccounts.ImportFileLocation = Nothing
        Me.grdAccounts.ImportFixedLengthFileFilter = ""
        Me.grdAccounts.ImportFixedLengthFileFilterCol = -1
        Me.grdAccounts.ImportMaximumRows = 10000
        Me.grdAccounts.ImportProcessEveryAcctLine = False
        Me.grdAccounts.ImportRemoveHeader = True
        Me.grdAccounts.ImportReturnFixedLengthFileRow = False
        Me.grdAccounts.InterceptTabs = True
        Me.grdAccounts.JustCalculateNoOfPages = False
        Me.grdAccounts.Location = New System.Drawing.Point(0, 25)
        Me.grdAccounts.Name = "grdAccounts"
        Me.grdAccounts.Persistence = False
        Me.grdAccounts.PresetNewAccountClassColumnWithWildCards = False
        Me.grdAccounts.ProcessBackTabKeyPressed = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdAccounts.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdAccounts.RowHeight = 22
        Me.grdAccounts.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdAccounts.Size = New System.Drawing.Size(1012, 242)
        Me.grdAccounts.SmartCombo = False
        Me.grdAccounts.TabIndex = 192
        Me.grdAccounts.WordWrap = True
        '
        'Column1
        '
        Me.Column1.HeaderText = "Ln"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Visible = False
        Me.Column1.Width = 40
        '
        'Column2
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column2.HeaderText = "Prcnt"
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column7
        '
        Me.Column7.HeaderText = ""
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Text = "L"
        Me.Column7.Width = 30
        '
        'Column3
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column3.HeaderText = "Account Class"
        Me.Column3.Name = "Column3"
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column3.Width = 400
        '
        'Column8
        '
        Me.Column8.HeaderText = "Pseudocode"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Width = 150
        '
        'Column4
        '
        Me.Column4.AllowPromptAsInput = True
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column4.HeaderText = "SBT"
        Me.Column4.Mask = ">9??"
        Me.Column4.Name = "Column4"
        Me.Column4.PromptChar = Global.Microsoft.VisualBasic.ChrW(46)
        Me.Column4.ResetOnPrompt = True
        Me.Column4.ResetOnSpace = True
        Me.Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column5
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column5.HeaderText = "Ex-Gross"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column6
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column6.HeaderText = "FTD Paid"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAddAccount, Me.tsbDeleteAccount})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(1017, 25)
        Me.ToolStrip3.TabIndex = 193
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'tsbAddAccount
        '
        Me.tsbAddAccount.Image = CType(resources.GetObject("tsbAddAccount.Image"), System.Drawing.Image)
        Me.tsbAddAccount.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAddAccount.Name = "tsbAddAccount"
        Me.tsbAddAccount.Size = New System.Drawing.Size(49, 22)
        Me.tsbAddAccount.Text = "Add"
        '
        'tsbDeleteAccount
        '
        Me.tsbDeleteAccount.Image = CType(resources.GetObject("tsbDeleteAccount.Image"), System.Drawing.Image)
        Me.tsbDeleteAccount.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeleteAccount.Name = "tsbDeleteAccount"
        Me.tsbDeleteAccount.Size = New System.Drawing.Size(60, 22)
        Me.tsbDeleteAccount.Text = "Delete"
        '
        'pnl2
        '
        Me.pnl2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnl2.Controls.Add(Me.txtSCT)
        Me.pnl2.Controls.Add(Me.txtPositionCode)
        Me.pnl2.Controls.Add(Me.lblPositionCode)
        Me.pnl2.Controls.Add(Me.cboSplit)
        Me.pnl2.Controls.Add(Me.cboRateType)
        Me.pnl2.Controls.Add(Me.cboDisposition)
        Me.pnl2.Controls.Add(Me.txtAC)
        Me.pnl2.Controls.Add(Me.txtSP)
        Me.pnl2.Controls.Add(Me.txtP)
        Me.pnl2.Controls.Add(Me.txtEP)
        Me.pnl2.Controls.Add(Me.txtC)
        Me.pnl2.Controls.Add(Me.TeltanorLabel26)
        Me.pnl2.Controls.Add(Me.TeltanorLabel38)
        Me.pnl2.Controls.Add(Me.TeltanorLabel51)
        Me.pnl2.Controls.Add(Me.TeltanorLabel50)
        Me.pnl2.Controls.Add(Me.TeltanorLabel14)
        Me.pnl2.Controls.Add(Me.txtRetBase)
        Me.pnl2.Controls.Add(Me.cboStDed)
        Me.pnl2.Controls.Add(Me.TeltanorLabel12)
        Me.pnl2.Controls.Add(Me.TeltanorLabel19)
        Me.pnl2.Controls.Add(Me.cboPayType)
        Me.pnl2.Controls.Add(Me.txtExGross)
        Me.pnl2.Controls.Add(Me.txtUnits)
        Me.pnl2.Controls.Add(Me.txtRate)
        Me.pnl2.Controls.Add(Me.txtWSC)
        Me.pnl2.Controls.Add(Me.Panel1)
        Me.pnl2.Controls.Add(Me.pnl2_A)
        Me.pnl2.Controls.Add(Me.TeltanorLabel25)
        Me.pnl2.Controls.Add(Me.TeltanorLabel23)
        Me.pnl2.Controls.Add(Me.TeltanorLabel10)
        Me.pnl2.Controls.Add(Me.TeltanorLabel8)
        Me.pnl2.Controls.Add(Me.TeltanorLabel13)
        Me.pnl2.Controls.Add(Me.TeltanorLabel18)
        Me.pnl2.Controls.Add(Me.TeltanorLabel20)
        Me.pnl2.Controls.Add(Me.TeltanorLabel39)
        Me.pnl2.Controls.Add(Me.TeltanorLabel2)
        Me.pnl2.Location = New System.Drawing.Point(5, 87)
        Me.pnl2.Name = "pnl2"
        Me.pnl2.Size = New System.Drawing.Size(1017, 109)
        Me.pnl2.TabIndex = 50
        '
        'txtSCT
        '
        Me.txtSCT.AllowNegativeNumbers = False
        Me.txtSCT.AssociateLabel = Nothing
        Me.txtSCT.AssociateLabelAutoSize = False
        Me.txtSCT.AssociateLabelHighlightOnFocus = False
        Me.txtSCT.AssociateLabelPadding = 0
        Me.txtSCT.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.txtSCT.AssociateLabelText = Nothing
        Me.txtSCT.BackColor = System.Drawing.Color.White
        Me.txtSCT.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSCT.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSCT.ChangeBackColorOnFocus = True
        Me.txtSCT.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.txtSCT.Editable = True
        Me.txtSCT.EnforceLowerCase = False
        Me.txtSCT.EnforceNormalCase = False
        Me.txtSCT.EnforceUpperCase = False
        Me.txtSCT.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSCT.HasAssociateLabel = False
        Me.txtSCT.Location = New System.Drawing.Point(905, 21)
        Me.txtSCT.MaxLength = 3
        Me.txtSCT.MoneyPrecision = 2
        Me.txtSCT.Name = "txtSCT"
        Me.txtSCT.Size = New System.Drawing.Size(28, 21)
        Me.txtSCT.StripTabsAndNewlinesFromClipboardText = False
        Me.txtSCT.StripTabsFromClipboardText = True
        Me.txtSCT.TabIndex = 15
        Me.txtSCT.Tag = ""
        '
        'txtPositionCode
        '
        Me.txtPositionCode.AllowNegativeNumbers = False
        Me.txtPositionCode.AssociateLabel = Nothing
        Me.txtPositionCode.AssociateLabelAutoSize = False
        Me.txtPositionCode.AssociateLabelHighlightOnFocus = False
        Me.txtPositionCode.AssociateLabelPadding = 0
        Me.txtPositionCode.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.txtPositionCode.AssociateLabelText = Nothing
        Me.txtPositionCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPositionCode.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPositionCode.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPositionCode.ChangeBackColorOnFocus = True
        Me.txtPositionCode.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.txtPositionCode.Editable = True
        Me.txtPositionCode.EnforceLowerCase = False
        Me.txtPositionCode.EnforceNormalCase = False
        Me.txtPositionCode.EnforceUpperCase = False
        Me.txtPositionCode.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPositionCode.HasAssociateLabel = False
        Me.txtPositionCode.Location = New System.Drawing.Point(67, 21)
        Me.txtPositionCode.MaxLength = 6
        Me.txtPositionCode.MoneyPrecision = 2
        Me.txtPositionCode.Name = "txtPositionCode"
        Me.txtPositionCode.Size = New System.Drawing.Size(49, 21)
        Me.txtPositionCode.StripTabsAndNewlinesFromClipboardText = False
        Me.txtPositionCode.StripTabsFromClipboardText = True
        Me.txtPositionCode.TabIndex = 237
        Me.txtPositionCode.Text = "123456"
        '
        'lblPositionCode
        '
        Me.lblPositionCode.AutoSize = True
        Me.lblPositionCode.BorderColor = System.Drawing.Color.Blue
        Me.lblPositionCode.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.lblPositionCode.BorderWidth = 1.3!
        Me.lblPositionCode.Location = New System.Drawing.Point(65, 5)
        Me.lblPositionCode.Name = "lblPositionCode"
        Me.lblPositionCode.OnFocusForeColor = System.Drawing.Color.Blue
        Me.lblPositionCode.Size = New System.Drawing.Size(53, 13)
        Me.lblPositionCode.TabIndex = 236
        Me.lblPositionCode.Tag = "Enter position code."
        Me.lblPositionCode.Text = "Pos Code"
        Me.lblPositionCode.WillDrawBorder = True
        '
        'cboSplit
        '
        Me.cboSplit.AssociateLabel = Nothing
        Me.cboSplit.AssociateLabelAutoSize = False
        Me.cboSplit.AssociateLabelHighlightOnFocus = False
        Me.cboSplit.AssociateLabelPadding = 0
        Me.cboSplit.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.cboSplit.AssociateLabelText = Nothing
        Me.cboSplit.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboSplit.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSplit.BackColor = System.Drawing.Color.White
        Me.cboSplit.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cboSplit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSplit.DropDownWidth = 300
        Me.cboSplit.Editable = True
        Me.cboSplit.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSplit.FormattingEnabled = True
        Me.cboSplit.GrowOnGotFocus = False
        Me.cboSplit.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cboSplit.HasAssociateLabel = False
        Me.cboSplit.IsMasterFile = False
        Me.cboSplit.Location = New System.Drawing.Point(370, 21)
        Me.cboSplit.Name = "cboSplit"
        Me.cboSplit.Size = New System.Drawing.Size(33, 23)
        Me.cboSplit.TabIndex = 4
        '
        'cboRateType
        '
        Me.cboRateType.AssociateLabel = Nothing
        Me.cboRateType.AssociateLabelAutoSize = False
        Me.cboRateType.AssociateLabelHighlightOnFocus = False
        Me.cboRateType.AssociateLabelPadding = 0
        Me.cboRateType.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.cboRateType.AssociateLabelText = Nothing
        Me.cboRateType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboRateType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRateType.BackColor = System.Drawing.Color.White
        Me.cboRateType.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cboRateType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRateType.DropDownWidth = 300
        Me.cboRateType.Editable = True
        Me.cboRateType.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRateType.FormattingEnabled = True
        Me.cboRateType.GrowOnGotFocus = False
        Me.cboRateType.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cboRateType.HasAssociateLabel = False
        Me.cboRateType.IsMasterFile = False
        Me.cboRateType.Location = New System.Drawing.Point(326, 21)
        Me.cboRateType.Name = "cboRateType"
        Me.cboRateType.Size = New System.Drawing.Size(38, 23)
        Me.cboRateType.TabIndex = 3
        '
        'cboDisposition
        '
        Me.cboDisposition.AssociateLabel = Nothing
        Me.cboDisposition.AssociateLabelAutoSize = False
        Me.cboDisposition.AssociateLabelHighlightOnFocus = False
        Me.cboDisposition.AssociateLabelPadding = 0
        Me.cboDisposition.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.cboDisposition.AssociateLabelText = Nothing
        Me.cboDisposition.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboDisposition.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboDisposition.BackColor = System.Drawing.Color.White
        Me.cboDisposition.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cboDisposition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDisposition.DropDownWidth = 300
        Me.cboDisposition.Editable = True
        Me.cboDisposition.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDisposition.FormattingEnabled = True
        Me.cboDisposition.GrowOnGotFocus = False
        Me.cboDisposition.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cboDisposition.HasAssociateLabel = False
        Me.cboDisposition.IsMasterFile = False
        Me.cboDisposition.Location = New System.Drawing.Point(130, 21)
        Me.cboDisposition.Name = "cboDisposition"
        Me.cboDisposition.Size = New System.Drawing.Size(33, 23)
        Me.cboDisposition.TabIndex = 0
        '
        'txtAC
        '
        Me.txtAC.AllowNegativeNumbers = False
        Me.txtAC.AssociateLabel = Nothing
        Me.txtAC.AssociateLabelAutoSize = False
        Me.txtAC.AssociateLabelHighlightOnFocus = False
        Me.txtAC.AssociateLabelPadding = 0
        Me.txtAC.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.txtAC.AssociateLabelText = Nothing
        Me.txtAC.BackColor = System.Drawing.Color.White
        Me.txtAC.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAC.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAC.ChangeBackColorOnFocus = True
        Me.txtAC.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtAC.Editable = True
        Me.txtAC.EnforceLowerCase = False
        Me.txtAC.EnforceNormalCase = False
        Me.txtAC.EnforceUpperCase = False
        Me.txtAC.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAC.HasAssociateLabel = False
        Me.txtAC.Location = New System.Drawing.Point(795, 21)
        Me.txtAC.MaxLength = 2
        Me.txtAC.MoneyPrecision = 2
        Me.txtAC.Name = "txtAC"
        Me.txtAC.Size = New System.Drawing.Size(21, 21)
        Me.txtAC.StripTabsAndNewlinesFromClipboardText = False
        Me.txtAC.StripTabsFromClipboardText = True
        Me.txtAC.TabIndex = 11
        Me.txtAC.Tag = ""
        Me.txtAC.Text = "AC"
        '
        'txtSP
        '
        Me.txtSP.AllowNegativeNumbers = False
        Me.txtSP.AssociateLabel = Nothing
        Me.txtSP.AssociateLabelAutoSize = False
        Me.txtSP.AssociateLabelHighlightOnFocus = False
        Me.txtSP.AssociateLabelPadding = 0
        Me.txtSP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.txtSP.AssociateLabelText = Nothing
        Me.txtSP.BackColor = System.Drawing.Color.White
        Me.txtSP.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSP.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSP.ChangeBackColorOnFocus = True
        Me.txtSP.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtSP.Editable = True
        Me.txtSP.EnforceLowerCase = False
        Me.txtSP.EnforceNormalCase = False
        Me.txtSP.EnforceUpperCase = False
        Me.txtSP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSP.HasAssociateLabel = False
        Me.txtSP.Location = New System.Drawing.Point(639, 21)
        Me.txtSP.MaxLength = 2
        Me.txtSP.MoneyPrecision = 2
        Me.txtSP.Name = "txtSP"
        Me.txtSP.Size = New System.Drawing.Size(21, 21)
        Me.txtSP.StripTabsAndNewlinesFromClipboardText = False
        Me.txtSP.StripTabsFromClipboardText = True
        Me.txtSP.TabIndex = 8
        Me.txtSP.Tag = ""
        Me.txtSP.Text = "00"
        '
        'txtP
        '
        Me.txtP.AllowNegativeNumbers = False
        Me.txtP.AssociateLabel = Nothing
        Me.txtP.AssociateLabelAutoSize = False
        Me.txtP.AssociateLabelHighlightOnFocus = False
        Me.txtP.AssociateLabelPadding = 0
        Me.txtP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.txtP.AssociateLabelText = Nothing
        Me.txtP.BackColor = System.Drawing.Color.White
        Me.txtP.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtP.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtP.ChangeBackColorOnFocus = True
        Me.txtP.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.txtP.Editable = True
        Me.txtP.EnforceLowerCase = False
        Me.txtP.EnforceNormalCase = False
        Me.txtP.EnforceUpperCase = False
        Me.txtP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP.HasAssociateLabel = False
        Me.txtP.Location = New System.Drawing.Point(822, 21)
        Me.txtP.MaxLength = 1
        Me.txtP.MoneyPrecision = 2
        Me.txtP.Name = "txtP"
        Me.txtP.Size = New System.Drawing.Size(14, 21)
        Me.txtP.StripTabsAndNewlinesFromClipboardText = False
        Me.txtP.StripTabsFromClipboardText = True
        Me.txtP.TabIndex = 12
        Me.txtP.Tag = ""
        Me.txtP.Text = "P"
        Me.txtP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtEP
        '
        Me.txtEP.AllowNegativeNumbers = False
        Me.txtEP.AssociateLabel = Nothing
        Me.txtEP.AssociateLabelAutoSize = False
        Me.txtEP.AssociateLabelHighlightOnFocus = False
        Me.txtEP.AssociateLabelPadding = 0
        Me.txtEP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.txtEP.AssociateLabelText = Nothing
        Me.txtEP.BackColor = System.Drawing.Color.White
        Me.txtEP.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtEP.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtEP.ChangeBackColorOnFocus = True
        Me.txtEP.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtEP.Editable = True
        Me.txtEP.EnforceLowerCase = False
        Me.txtEP.EnforceNormalCase = False
        Me.txtEP.EnforceUpperCase = False
        Me.txtEP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEP.HasAssociateLabel = False
        Me.txtEP.Location = New System.Drawing.Point(665, 21)
        Me.txtEP.MaxLength = 2
        Me.txtEP.MoneyPrecision = 2
        Me.txtEP.Name = "txtEP"
        Me.txtEP.Size = New System.Drawing.Size(21, 21)
        Me.txtEP.StripTabsAndNewlinesFromClipboardText = False
        Me.txtEP.StripTabsFromClipboardText = True
        Me.txtEP.TabIndex = 9
        Me.txtEP.Tag = ""
        Me.txtEP.Text = "00"
        '
        'txtC
        '
        Me.txtC.AllowNegativeNumbers = False
        Me.txtC.AssociateLabel = Nothing
        Me.txtC.AssociateLabelAutoSize = False
        Me.txtC.AssociateLabelHighlightOnFocus = False
        Me.txtC.AssociateLabelPadding = 0
        Me.txtC.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.txtC.AssociateLabelText = Nothing
        Me.txtC.BackColor = System.Drawing.Color.White
        Me.txtC.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtC.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtC.ChangeBackColorOnFocus = True
        Me.txtC.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.txtC.Editable = True
        Me.txtC.EnforceLowerCase = False
        Me.txtC.EnforceNormalCase = False
        Me.txtC.EnforceUpperCase = False
        Me.txtC.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC.HasAssociateLabel = False
        Me.txtC.Location = New System.Drawing.Point(842, 21)
        Me.txtC.MaxLength = 1
        Me.txtC.MoneyPrecision = 2
        Me.txtC.Name = "txtC"
        Me.txtC.Size = New System.Drawing.Size(14, 21)
        Me.txtC.StripTabsAndNewlinesFromClipboardText = False
        Me.txtC.StripTabsFromClipboardText = True
        Me.txtC.TabIndex = 13
        Me.txtC.Tag = ""
        Me.txtC.Text = "C"
        Me.txtC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TeltanorLabel26
        '
        Me.TeltanorLabel26.AutoSize = True
        Me.TeltanorLabel26.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel26.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel26.BorderWidth = 1.3!
        Me.TeltanorLabel26.Location = New System.Drawing.Point(663, 5)
        Me.TeltanorLabel26.Name = "TeltanorLabel26"
        Me.TeltanorLabel26.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel26.Size = New System.Drawing.Size(21, 13)
        Me.TeltanorLabel26.TabIndex = 186
        Me.TeltanorLabel26.Text = "EP"
        Me.TeltanorLabel26.WillDrawBorder = True
        '
        'TeltanorLabel38
        '
        Me.TeltanorLabel38.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel38.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel38.BorderWidth = 1.3!
        Me.TeltanorLabel38.Location = New System.Drawing.Point(796, 5)
        Me.TeltanorLabel38.Name = "TeltanorLabel38"
        Me.TeltanorLabel38.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel38.Size = New System.Drawing.Size(21, 13)
        Me.TeltanorLabel38.TabIndex = 229
        Me.TeltanorLabel38.Text = "AC"
        Me.TeltanorLabel38.WillDrawBorder = True
        '
        'TeltanorLabel51
        '
        Me.TeltanorLabel51.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel51.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel51.BorderWidth = 1.3!
        Me.TeltanorLabel51.Location = New System.Drawing.Point(840, 5)
        Me.TeltanorLabel51.Name = "TeltanorLabel51"
        Me.TeltanorLabel51.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel51.Size = New System.Drawing.Size(11, 13)
        Me.TeltanorLabel51.TabIndex = 233
        Me.TeltanorLabel51.Text = "C"
        Me.TeltanorLabel51.WillDrawBorder = True
        '
        'TeltanorLabel50
        '
        Me.TeltanorLabel50.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel50.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel50.BorderWidth = 1.3!
        Me.TeltanorLabel50.Location = New System.Drawing.Point(822, 5)
        Me.TeltanorLabel50.Name = "TeltanorLabel50"
        Me.TeltanorLabel50.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel50.Size = New System.Drawing.Size(12, 13)
        Me.TeltanorLabel50.TabIndex = 232
        Me.TeltanorLabel50.Text = "P"
        Me.TeltanorLabel50.WillDrawBorder = True
        '
        'TeltanorLabel14
        '
        Me.TeltanorLabel14.AutoSize = True
        Me.TeltanorLabel14.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel14.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel14.BorderWidth = 1.3!
        Me.TeltanorLabel14.Location = New System.Drawing.Point(639, 5)
        Me.TeltanorLabel14.Name = "TeltanorLabel14"
        Me.TeltanorLabel14.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel14.Size = New System.Drawing.Size(21, 13)
        Me.TeltanorLabel14.TabIndex = 65
        Me.TeltanorLabel14.Text = "SP"
        Me.TeltanorLabel14.WillDrawBorder = True
        '
        'txtRetBase
        '
        Me.txtRetBase.AllowNegativeNumbers = False
        Me.txtRetBase.AssociateLabel = Nothing
        Me.txtRetBase.AssociateLabelAutoSize = False
        Me.txtRetBase.AssociateLabelHighlightOnFocus = False
        Me.txtRetBase.AssociateLabelPadding = 0
        Me.txtRetBase.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.txtRetBase.AssociateLabelText = Nothing
        Me.txtRetBase.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRetBase.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRetBase.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRetBase.ChangeBackColorOnFocus = True
        Me.txtRetBase.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Money
        Me.txtRetBase.Editable = True
        Me.txtRetBase.EnforceLowerCase = False
        Me.txtRetBase.EnforceNormalCase = False
        Me.txtRetBase.EnforceUpperCase = False
        Me.txtRetBase.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRetBase.HasAssociateLabel = False
        Me.txtRetBase.Location = New System.Drawing.Point(700, 21)
        Me.txtRetBase.MaxLength = 10
        Me.txtRetBase.MoneyPrecision = 2
        Me.txtRetBase.Name = "txtRetBase"
        Me.txtRetBase.Size = New System.Drawing.Size(86, 21)
        Me.txtRetBase.StripTabsAndNewlinesFromClipboardText = False
        Me.txtRetBase.StripTabsFromClipboardText = True
        Me.txtRetBase.TabIndex = 10
        Me.txtRetBase.Text = "0000000.00"
        Me.txtRetBase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboStDed
        '
        Me.cboStDed.AssociateLabel = Nothing
        Me.cboStDed.AssociateLabelAutoSize = False
        Me.cboStDed.AssociateLabelHighlightOnFocus = False
        Me.cboStDed.AssociateLabelPadding = 0
        Me.cboStDed.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.cboStDed.AssociateLabelText = Nothing
        Me.cboStDed.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboStDed.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboStDed.BackColor = System.Drawing.Color.White
        Me.cboStDed.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cboStDed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStDed.DropDownWidth = 350
        Me.cboStDed.Editable = True
        Me.cboStDed.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboStDed.FormattingEnabled = True
        Me.cboStDed.GrowOnGotFocus = False
        Me.cboStDed.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cboStDed.HasAssociateLabel = False
        Me.cboStDed.IsMasterFile = False
        Me.cboStDed.Location = New System.Drawing.Point(568, 21)
        Me.cboStDed.Name = "cboStDed"
        Me.cboStDed.Size = New System.Drawing.Size(65, 23)
        Me.cboStDed.TabIndex = 7
        Me.cboStDed.Tag = ""
        '
        'TeltanorLabel12
        '
        Me.TeltanorLabel12.AutoSize = True
        Me.TeltanorLabel12.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel12.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel12.BorderWidth = 1.3!
        Me.TeltanorLabel12.Location = New System.Drawing.Point(326, 5)
        Me.TeltanorLabel12.Name = "TeltanorLabel12"
        Me.TeltanorLabel12.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel12.Size = New System.Drawing.Size(22, 13)
        Me.TeltanorLabel12.TabIndex = 178
        Me.TeltanorLabel12.Text = "RT"
        Me.TeltanorLabel12.WillDrawBorder = True
        '
        'TeltanorLabel19
        '
        Me.TeltanorLabel19.AutoSize = True
        Me.TeltanorLabel19.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel19.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel19.BorderWidth = 1.3!
        Me.TeltanorLabel19.Location = New System.Drawing.Point(369, 5)
        Me.TeltanorLabel19.Name = "TeltanorLabel19"
        Me.TeltanorLabel19.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel19.Size = New System.Drawing.Size(14, 13)
        Me.TeltanorLabel19.TabIndex = 228
        Me.TeltanorLabel19.Text = "S"
        Me.TeltanorLabel19.WillDrawBorder = True
        '
        'cboPayType
        '
        Me.cboPayType.AssociateLabel = Nothing
        Me.cboPayType.AssociateLabelAutoSize = False
        Me.cboPayType.AssociateLabelHighlightOnFocus = False
        Me.cboPayType.AssociateLabelPadding = 0
        Me.cboPayType.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.cboPayType.AssociateLabelText = Nothing
        Me.cboPayType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboPayType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPayType.BackColor = System.Drawing.Color.White
        Me.cboPayType.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cboPayType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPayType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPayType.DropDownWidth = 350
        Me.cboPayType.Editable = True
        Me.cboPayType.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPayType.FormattingEnabled = True
        Me.cboPayType.GrowOnGotFocus = False
        Me.cboPayType.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cboPayType.HasAssociateLabel = False
        Me.cboPayType.IsMasterFile = False
        Me.cboPayType.Location = New System.Drawing.Point(509, 21)
        Me.cboPayType.Name = "cboPayType"
        Me.cboPayType.Size = New System.Drawing.Size(52, 23)
        Me.cboPayType.TabIndex = 6
        Me.cboPayType.Tag = ""
        '
        'txtExGross
        '
        Me.txtExGross.AllowNegativeNumbers = False
        Me.txtExGross.AssociateLabel = Nothing
        Me.txtExGross.AssociateLabelAutoSize = False
        Me.txtExGross.AssociateLabelHighlightOnFocus = False
        Me.txtExGross.AssociateLabelPadding = 0
        Me.txtExGross.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.txtExGross.AssociateLabelText = Nothing
        Me.txtExGross.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtExGross.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtExGross.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtExGross.ChangeBackColorOnFocus = True
        Me.txtExGross.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Money
        Me.txtExGross.Editable = False
        Me.txtExGross.EnforceLowerCase = False
        Me.txtExGross.EnforceNormalCase = False
        Me.txtExGross.EnforceUpperCase = False
        Me.txtExGross.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExGross.HasAssociateLabel = False
        Me.txtExGross.Location = New System.Drawing.Point(416, 21)
        Me.txtExGross.MaxLength = 10
        Me.txtExGross.MoneyPrecision = 2
        Me.txtExGross.Name = "txtExGross"
        Me.txtExGross.ReadOnly = True
        Me.txtExGross.Size = New System.Drawing.Size(86, 21)
        Me.txtExGross.StripTabsAndNewlinesFromClipboardText = False
        Me.txtExGross.StripTabsFromClipboardText = True
        Me.txtExGross.TabIndex = 5
        Me.txtExGross.TabStop = False
        Me.txtExGross.Text = "0000000.00"
        Me.txtExGross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtUnits
        '
        Me.txtUnits.AllowNegativeNumbers = False
        Me.txtUnits.AssociateLabel = Nothing
        Me.txtUnits.AssociateLabelAutoSize = False
        Me.txtUnits.AssociateLabelHighlightOnFocus = False
        Me.txtUnits.AssociateLabelPadding = 0
        Me.txtUnits.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.txtUnits.AssociateLabelText = Nothing
        Me.txtUnits.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtUnits.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtUnits.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtUnits.ChangeBackColorOnFocus = True
        Me.txtUnits.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Money
        Me.txtUnits.Editable = True
        Me.txtUnits.EnforceLowerCase = False
        Me.txtUnits.EnforceNormalCase = False
        Me.txtUnits.EnforceUpperCase = False
        Me.txtUnits.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnits.HasAssociateLabel = False
        Me.txtUnits.Location = New System.Drawing.Point(264, 21)
        Me.txtUnits.MaxLength = 6
        Me.txtUnits.MoneyPrecision = 2
        Me.txtUnits.Name = "txtUnits"
        Me.txtUnits.Size = New System.Drawing.Size(52, 21)
        Me.txtUnits.StripTabsAndNewlinesFromClipboardText = False
        Me.txtUnits.StripTabsFromClipboardText = True
        Me.txtUnits.TabIndex = 2
        Me.txtUnits.Text = "000.00"
        Me.txtUnits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRate
        '
        Me.txtRate.AllowNegativeNumbers = True
        Me.txtRate.AssociateLabel = Nothing
        Me.txtRate.AssociateLabelAutoSize = False
        Me.txtRate.AssociateLabelHighlightOnFocus = False
        Me.txtRate.AssociateLabelPadding = 0
        Me.txtRate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.txtRate.AssociateLabelText = Nothing
        Me.txtRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRate.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRate.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRate.ChangeBackColorOnFocus = True
        Me.txtRate.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Money
        Me.txtRate.Editable = True
        Me.txtRate.EnforceLowerCase = False
        Me.txtRate.EnforceNormalCase = False
        Me.txtRate.EnforceUpperCase = False
        Me.txtRate.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRate.HasAssociateLabel = False
        Me.txtRate.Location = New System.Drawing.Point(171, 21)
        Me.txtRate.MaxLength = 10
        Me.txtRate.MoneyPrecision = 2
        Me.txtRate.Name = "txtRate"
        Me.txtRate.Size = New System.Drawing.Size(86, 21)
        Me.txtRate.StripTabsAndNewlinesFromClipboardText = False
        Me.txtRate.StripTabsFromClipboardText = True
        Me.txtRate.TabIndex = 1
        Me.txtRate.Text = "0000000.00"
        Me.txtRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtWSC
        '
        Me.txtWSC.AllowNegativeNumbers = False
        Me.txtWSC.AssociateLabel = Nothing
        Me.txtWSC.AssociateLabelAutoSize = False
        Me.txtWSC.AssociateLabelHighlightOnFocus = False
        Me.txtWSC.AssociateLabelPadding = 0
        Me.txtWSC.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.txtWSC.AssociateLabelText = Nothing
        Me.txtWSC.BackColor = System.Drawing.Color.White
        Me.txtWSC.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWSC.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWSC.ChangeBackColorOnFocus = True
        Me.txtWSC.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtWSC.Editable = True
        Me.txtWSC.EnforceLowerCase = False
        Me.txtWSC.EnforceNormalCase = False
        Me.txtWSC.EnforceUpperCase = False
        Me.txtWSC.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWSC.HasAssociateLabel = False
        Me.txtWSC.Location = New System.Drawing.Point(867, 21)
        Me.txtWSC.MaxLength = 3
        Me.txtWSC.MoneyPrecision = 2
        Me.txtWSC.Name = "txtWSC"
        Me.txtWSC.Size = New System.Drawing.Size(28, 21)
        Me.txtWSC.StripTabsAndNewlinesFromClipboardText = False
        Me.txtWSC.StripTabsFromClipboardText = True
        Me.txtWSC.TabIndex = 14
        Me.txtWSC.Tag = ""
        Me.txtWSC.Text = "WWW"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Gray
        Me.Panel1.Location = New System.Drawing.Point(2, -26)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1017, 28)
        Me.Panel1.TabIndex = 182
        '
        'pnl2_A
        '
        Me.pnl2_A.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnl2_A.Controls.Add(Me.TeltanorLabel41)
        Me.pnl2_A.Controls.Add(Me.txtAnnContract)
        Me.pnl2_A.Controls.Add(Me.txtB)
        Me.pnl2_A.Controls.Add(Me.txtContractControl)
        Me.pnl2_A.Controls.Add(Me.txtHrDay2)
        Me.pnl2_A.Controls.Add(Me.txtS)
        Me.pnl2_A.Controls.Add(Me.TeltanorLabel36)
        Me.pnl2_A.Controls.Add(Me.TeltanorLabel52)
        Me.pnl2_A.Controls.Add(Me.cmbPaySchedule)
        Me.pnl2_A.Controls.Add(Me.dtpStartPay)
        Me.pnl2_A.Controls.Add(Me.dtpEndPay)
        Me.pnl2_A.Controls.Add(Me.txtUser)
        Me.pnl2_A.Controls.Add(Me.txtFTDPaid)
        Me.pnl2_A.Controls.Add(Me.TeltanorLabel34)
        Me.pnl2_A.Controls.Add(Me.TeltanorLabel44)
        Me.pnl2_A.Controls.Add(Me.TeltanorLabel35)
        Me.pnl2_A.Controls.Add(Me.TeltanorLabel40)
        Me.pnl2_A.Controls.Add(Me.TeltanorLabel42)
        Me.pnl2_A.Controls.Add(Me.TeltanorLabel45)
        Me.pnl2_A.Controls.Add(Me.TeltanorLabel43)
        Me.pnl2_A.Location = New System.Drawing.Point(0, 50)
        Me.pnl2_A.Name = "pnl2_A"
        Me.pnl2_A.Size = New System.Drawing.Size(1012, 51)
        Me.pnl2_A.TabIndex = 226
        '
        'TeltanorLabel41
        '
        Me.TeltanorLabel41.AutoSize = True
        Me.TeltanorLabel41.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel41.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel41.BorderWidth = 1.3!
        Me.TeltanorLabel41.Location = New System.Drawing.Point(492, 8)
        Me.TeltanorLabel41.Name = "TeltanorLabel41"
        Me.TeltanorLabel41.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel41.Size = New System.Drawing.Size(26, 13)
        Me.TeltanorLabel41.TabIndex = 204
        Me.TeltanorLabel41.Text = "End"
        Me.TeltanorLabel41.WillDrawBorder = True
        '
        'txtAnnContract
        '
        Me.txtAnnContract.AllowNegativeNumbers = False
        Me.txtAnnContract.AssociateLabel = Nothing
        Me.txtAnnContract.AssociateLabelAutoSize = False
        Me.txtAnnContract.AssociateLabelHighlightOnFocus = False
        Me.txtAnnContract.AssociateLabelPadding = 0
        Me.txtAnnContract.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.txtAnnContract.AssociateLabelText = Nothing
        Me.txtAnnContract.BackColor = System.Drawing.Color.White
        Me.txtAnnContract.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAnnContract.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAnnContract.ChangeBackColorOnFocus = True
        Me.txtAnnContract.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Money
        Me.txtAnnContract.Editable = True
        Me.txtAnnContract.EnforceLowerCase = False
        Me.txtAnnContract.EnforceNormalCase = False
        Me.txtAnnContract.EnforceUpperCase = False
        Me.txtAnnContract.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnnContract.HasAssociateLabel = False
        Me.txtAnnContract.Location = New System.Drawing.Point(644, 24)
        Me.txtAnnContract.MaxLength = 9
        Me.txtAnnContract.MoneyPrecision = 2
        Me.txtAnnContract.Name = "txtAnnContract"
        Me.txtAnnContract.Size = New System.Drawing.Size(70, 21)
        Me.txtAnnContract.StripTabsAndNewlinesFromClipboardText = False
        Me.txtAnnContract.StripTabsFromClipboardText = True
        Me.txtAnnContract.TabIndex = 10
        Me.txtAnnContract.Tag = ""
        Me.txtAnnContract.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtB
        '
        Me.txtB.AllowNegativeNumbers = False
        Me.txtB.AssociateLabel = Nothing
        Me.txtB.AssociateLabelAutoSize = False
        Me.txtB.AssociateLabelHighlightOnFocus = False
        Me.txtB.AssociateLabelPadding = 0
        Me.txtB.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.txtB.AssociateLabelText = Nothing
        Me.txtB.AssociatePanel = Nothing
        Me.txtB.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtB.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtB.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtB.ChangeBackColorOnFocus = True
        Me.txtB.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.txtB.DefaultTextValue = ""
        Me.txtB.DisplayOption = TELTANORSystem.GUI.Controls.TELTANORTextBoxList.DisplayOptions.CodeOnly
        Me.txtB.DropDownHeader1 = "Code"
        Me.txtB.DropDownHeader2 = "Benefit Flag"
        Me.txtB.DropDownItemHiColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.txtB.Editable = True
        Me.txtB.EnforceLowerCase = False
        Me.txtB.EnforceNormalCase = False
        Me.txtB.EnforceUpperCase = True
        Me.txtB.HasAssociateLabel = False
        Me.txtB.Items = New String() {" ~<blank> Pay benefits on the Pay Line if it is an NML Pay Type. Distribute the cost of employer-" &
        "paid Health and Welfare benefits to the financial accounts on this Pay Line if the" &
        " pay type is NML.", "X~Exclude benefits on an NML Pay Line. Exclude this NML Pay Line from the code distributi" &
        "on of employer-paid Health and Welfare benefits."}
        Me.txtB.ListBackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.txtB.ListHeightAuto = True
        Me.txtB.ListSize = New System.Drawing.Size(400, 165)
        Me.txtB.Location = New System.Drawing.Point(359, 24)
        Me.txtB.MaxLength = 1
        Me.txtB.MoneyPrecision = 2
        Me.txtB.Name = "txtB"
        Me.txtB.OffsetLocation = New System.Drawing.Point(-2, -2)
        Me.txtB.SelectedIndex = -1
        Me.txtB.ShowListOnFocus = False
        Me.txtB.Size = New System.Drawing.Size(14, 20)
        Me.txtB.StripTabsAndNewlinesFromClipboardText = False
        Me.txtB.StripTabsFromClipboardText = True
        Me.txtB.TabIndex = 5
        Me.txtB.ValidateCode = True
        '
        'txtContractControl
        '
        Me.txtContractControl.AllowNegativeNumbers = False
        Me.txtContractControl.AssociateLabel = Nothing
        Me.txtContractControl.AssociateLabelAutoSize = False
        Me.txtContractControl.AssociateLabelHighlightOnFocus = False
        Me.txtContractControl.AssociateLabelPadding = 0
        Me.txtContractControl.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.txtContractControl.AssociateLabelText = Nothing
        Me.txtContractControl.BackColor = System.Drawing.Color.White
        Me.txtContractControl.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtContractControl.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtContractControl.ChangeBackColorOnFocus = True
        Me.txtContractControl.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtContractControl.Editable = True
        Me.txtContractControl.EnforceLowerCase = False
        Me.txtContractControl.EnforceNormalCase = False
        Me.txtContractControl.EnforceUpperCase = False
        Me.txtContractControl.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContractControl.HasAssociateLabel = False
        Me.txtContractControl.Location = New System.Drawing.Point(722, 24)
        Me.txtContractControl.MaxLength = 2
        Me.txtContractControl.MoneyPrecision = 2
        Me.txtContractControl.Name = "txtContractControl"
        Me.txtContractControl.Size = New System.Drawing.Size(21, 21)
        Me.txtContractControl.StripTabsAndNewlinesFromClipboardText = False
        Me.txtContractControl.StripTabsFromClipboardText = True
        Me.txtContractControl.TabIndex = 11
        Me.txtContractControl.Tag = ""
        Me.txtContractControl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHrDay2
        '
        Me.txtHrDay2.AutoCompleteCustomSource = False
        Me.txtHrDay2.AutoCompleteMode = False
        Me.txtHrDay2.AutoCompleteSource = False
        Me.txtHrDay2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtHrDay2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtHrDay2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtHrDay2.ChangeBackColorOnFocus = True
        Me.txtHrDay2.CharacterCasing = False
        Me.txtHrDay2.DisplayCommas = True
        Me.txtHrDay2.DisplayZeroWhenEmpty = True
        Me.txtHrDay2.Editable = True
        Me.txtHrDay2.FormattedValue = "0.00"
        Me.txtHrDay2.GridReturnUnformatted = False
        Me.txtHrDay2.HideSelection = False
        Me.txtHrDay2.Lines = False
        Me.txtHrDay2.Location = New System.Drawing.Point(279, 25)
        Me.txtHrDay2.MaxAmount = 24.0R
        Me.txtHrDay2.MaxLength = 5
        Me.txtHrDay2.MinAmount = 0R
        Me.txtHrDay2.Name = "txtHrDay2"
        Me.txtHrDay2.ScrollBars = False
        Me.txtHrDay2.Size = New System.Drawing.Size(46, 20)
        Me.txtHrDay2.StripTabsAndNewlinesFromClipboardText = False
        Me.txtHrDay2.StripTabsFromClipboardText = True
        Me.txtHrDay2.TabIndex = 2
        Me.txtHrDay2.Text = "0.00"
        Me.txtHrDay2.UnformattedLength = CType(4, Short)
        Me.txtHrDay2.UnformattedValue = "0000"
        Me.txtHrDay2.WordWrap = False
        '
        'txtS
        '
        Me.txtS.AllowNegativeNumbers = False
        Me.txtS.AssociateLabel = Nothing
        Me.txtS.AssociateLabelAutoSize = False
        Me.txtS.AssociateLabelHighlightOnFocus = False
        Me.txtS.AssociateLabelPadding = 0
        Me.txtS.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.txtS.AssociateLabelText = Nothing
        Me.txtS.AssociatePanel = Nothing
        Me.txtS.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtS.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtS.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtS.ChangeBackColorOnFocus = True
        Me.txtS.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.txtS.DefaultTextValue = ""
        Me.txtS.DisplayOption = TELTANORSystem.GUI.Controls.TELTANORTextBoxList.DisplayOptions.CodeOnly
        Me.txtS.DropDownHeader1 = "Code"
        Me.txtS.DropDownHeader2 = "State Unemployment Insurance (SUI)"
        Me.txtS.DropDownItemHiColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.txtS.Editable = True
        Me.txtS.EnforceLowerCase = False
        Me.txtS.EnforceNormalCase = False
        Me.txtS.EnforceUpperCase = True
        Me.txtS.HasAssociateLabel = False
        Me.txtS.Items = New String() {"0~Exempt from SUI", "1~Regular funding", "2~Federal funding (obsolete)", "3~CETA or other job sharing program (obsolete)"}
        Me.txtS.ListBackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.txtS.ListHeightAuto = True
        Me.txtS.ListSize = New System.Drawing.Size(300, 160)
        Me.txtS.Location = New System.Drawing.Point(340, 24)
        Me.txtS.MaxLength = 1
        Me.txtS.MoneyPrecision = 2
        Me.txtS.Name = "txtS"
        Me.txtS.OffsetLocation = New System.Drawing.Point(-2, -2)
        Me.txtS.SelectedIndex = -1
        Me.txtS.ShowListOnFocus = False
        Me.txtS.Size = New System.Drawing.Size(14, 20)
        Me.txtS.StripTabsAndNewlinesFromClipboardText = False
        Me.txtS.StripTabsFromClipboardText = True
        Me.txtS.TabIndex = 4
        Me.txtS.ValidateCode = True
        '
        'TeltanorLabel36
        '
        Me.TeltanorLabel36.AutoSize = True
        Me.TeltanorLabel36.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel36.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel36.BorderWidth = 1.3!
        Me.TeltanorLabel36.Location = New System.Drawing.Point(338, 8)
        Me.TeltanorLabel36.Name = "TeltanorLabel36"
        Me.TeltanorLabel36.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel36.Size = New System.Drawing.Size(14, 13)
        Me.TeltanorLabel36.TabIndex = 201
        Me.TeltanorLabel36.Text = "S"
        Me.TeltanorLabel36.WillDrawBorder = True
        '
        'TeltanorLabel52
        '
        Me.TeltanorLabel52.AutoSize = True
        Me.TeltanorLabel52.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel52.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel52.BorderWidth = 1.3!
        Me.TeltanorLabel52.Location = New System.Drawing.Point(359, 8)
        Me.TeltanorLabel52.Name = "TeltanorLabel52"
        Me.TeltanorLabel52.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel52.Size = New System.Drawing.Size(14, 13)
        Me.TeltanorLabel52.TabIndex = 216
        Me.TeltanorLabel52.Text = "B"
        Me.TeltanorLabel52.WillDrawBorder = True
        '
        'cmbPaySchedule
        '
        Me.cmbPaySchedule.AssociateLabel = Nothing
        Me.cmbPaySchedule.AssociateLabelAutoSize = False
        Me.cmbPaySchedule.AssociateLabelHighlightOnFocus = False
        Me.cmbPaySchedule.AssociateLabelPadding = 0
        Me.cmbPaySchedule.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.cmbPaySchedule.AssociateLabelText = Nothing
        Me.cmbPaySchedule.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbPaySchedule.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbPaySchedule.BackColor = System.Drawing.Color.White
        Me.cmbPaySchedule.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbPaySchedule.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPaySchedule.DropDownWidth = 350
        Me.cmbPaySchedule.Editable = True
        Me.cmbPaySchedule.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPaySchedule.FormattingEnabled = True
        Me.cmbPaySchedule.GrowOnGotFocus = False
        Me.cmbPaySchedule.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbPaySchedule.HasAssociateLabel = False
        Me.cmbPaySchedule.IsMasterFile = False
        Me.cmbPaySchedule.Location = New System.Drawing.Point(171, 24)
        Me.cmbPaySchedule.Name = "cmbPaySchedule"
        Me.cmbPaySchedule.Size = New System.Drawing.Size(68, 23)
        Me.cmbPaySchedule.TabIndex = 1
        Me.cmbPaySchedule.Tag = ""
        '
        'dtpStartPay
        '
        Me.dtpStartPay.AssociateLabel = Nothing
        Me.dtpStartPay.AssociateLabelAutoSize = False
        Me.dtpStartPay.AssociateLabelHighlightOnFocus = False
        Me.dtpStartPay.AssociateLabelPadding = 0
        Me.dtpStartPay.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.dtpStartPay.AssociateLabelText = Nothing
        Me.dtpStartPay.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpStartPay.CustomFormat = "MM/dd/yyyy"
        Me.dtpStartPay.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.Today
        Me.dtpStartPay.DateOnScreen = New Date(2007, 7, 23, 0, 0, 0, 0)
        Me.dtpStartPay.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.MonthDayYear4
        Me.dtpStartPay.Editable = True
        Me.dtpStartPay.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpStartPay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpStartPay.HasAssociateLabel = False
        Me.dtpStartPay.Location = New System.Drawing.Point(406, 24)
        Me.dtpStartPay.Name = "dtpStartPay"
        Me.dtpStartPay.Size = New System.Drawing.Size(84, 21)
        Me.dtpStartPay.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.TextBoxAndDropDown
        Me.dtpStartPay.TabIndex = 7
        Me.dtpStartPay.TabStop = False
        Me.dtpStartPay.Tag = ""
        Me.dtpStartPay.Value = New Date(2007, 7, 23, 0, 0, 0, 0)
        '
        'dtpEndPay
        '
        Me.dtpEndPay.AssociateLabel = Nothing
        Me.dtpEndPay.AssociateLabelAutoSize = False
        Me.dtpEndPay.AssociateLabelHighlightOnFocus = False
        Me.dtpEndPay.AssociateLabelPadding = 0
        Me.dtpEndPay.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.dtpEndPay.AssociateLabelText = Nothing
        Me.dtpEndPay.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpEndPay.CustomFormat = "MM/dd/yyyy"
        Me.dtpEndPay.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.Today
        Me.dtpEndPay.DateOnScreen = New Date(2007, 7, 23, 0, 0, 0, 0)
        Me.dtpEndPay.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.MonthDayYear4
        Me.dtpEndPay.Editable = True
        Me.dtpEndPay.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpEndPay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEndPay.HasAssociateLabel = False
        Me.dtpEndPay.Location = New System.Drawing.Point(497, 24)
        Me.dtpEndPay.Name = "dtpEndPay"
        Me.dtpEndPay.Size = New System.Drawing.Size(84, 21)
        Me.dtpEndPay.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.TextBoxAndDropDown
        Me.dtpEndPay.TabIndex = 8
        Me.dtpEndPay.TabStop = False
        Me.dtpEndPay.Tag = ""
        Me.dtpEndPay.Value = New Date(2007, 7, 23, 0, 0, 0, 0)
        '
        'txtUser
        '
        Me.txtUser.AllowNegativeNumbers = False
        Me.txtUser.AssociateLabel = Nothing
        Me.txtUser.AssociateLabelAutoSize = False
        Me.txtUser.AssociateLabelHighlightOnFocus = False
        Me.txtUser.AssociateLabelPadding = 0
        Me.txtUser.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.txtUser.AssociateLabelText = Nothing
        Me.txtUser.BackColor = System.Drawing.Color.White
        Me.txtUser.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtUser.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtUser.ChangeBackColorOnFocus = True
        Me.txtUser.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.txtUser.Editable = True
        Me.txtUser.EnforceLowerCase = False
        Me.txtUser.EnforceNormalCase = False
        Me.txtUser.EnforceUpperCase = False
        Me.txtUser.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUser.HasAssociateLabel = False
        Me.txtUser.Location = New System.Drawing.Point(588, 24)
        Me.txtUser.MaxLength = 6
        Me.txtUser.MoneyPrecision = 2
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(49, 21)
        Me.txtUser.StripTabsAndNewlinesFromClipboardText = False
        Me.txtUser.StripTabsFromClipboardText = True
        Me.txtUser.TabIndex = 9
        Me.txtUser.Tag = ""
        '
        'txtFTDPaid
        '
        Me.txtFTDPaid.AllowNegativeNumbers = False
        Me.txtFTDPaid.AssociateLabel = Nothing
        Me.txtFTDPaid.AssociateLabelAutoSize = False
        Me.txtFTDPaid.AssociateLabelHighlightOnFocus = False
        Me.txtFTDPaid.AssociateLabelPadding = 0
        Me.txtFTDPaid.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.txtFTDPaid.AssociateLabelText = Nothing
        Me.txtFTDPaid.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFTDPaid.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFTDPaid.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFTDPaid.ChangeBackColorOnFocus = True
        Me.txtFTDPaid.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Money
        Me.txtFTDPaid.Editable = False
        Me.txtFTDPaid.EnforceLowerCase = False
        Me.txtFTDPaid.EnforceNormalCase = False
        Me.txtFTDPaid.EnforceUpperCase = False
        Me.txtFTDPaid.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFTDPaid.HasAssociateLabel = False
        Me.txtFTDPaid.Location = New System.Drawing.Point(750, 24)
        Me.txtFTDPaid.MaxLength = 10
        Me.txtFTDPaid.MoneyPrecision = 2
        Me.txtFTDPaid.Name = "txtFTDPaid"
        Me.txtFTDPaid.ReadOnly = True
        Me.txtFTDPaid.Size = New System.Drawing.Size(86, 21)
        Me.txtFTDPaid.StripTabsAndNewlinesFromClipboardText = False
        Me.txtFTDPaid.StripTabsFromClipboardText = True
        Me.txtFTDPaid.TabIndex = 12
        Me.txtFTDPaid.TabStop = False
        Me.txtFTDPaid.Text = "0000000.00"
        Me.txtFTDPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorLabel34
        '
        Me.TeltanorLabel34.AutoSize = True
        Me.TeltanorLabel34.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel34.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel34.BorderWidth = 1.3!
        Me.TeltanorLabel34.Location = New System.Drawing.Point(167, 8)
        Me.TeltanorLabel34.Name = "TeltanorLabel34"
        Me.TeltanorLabel34.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel34.Size = New System.Drawing.Size(53, 13)
        Me.TeltanorLabel34.TabIndex = 196
        Me.TeltanorLabel34.Text = "Pay Schd"
        Me.TeltanorLabel34.WillDrawBorder = True
        '
        'TeltanorLabel44
        '
        Me.TeltanorLabel44.AutoSize = True
        Me.TeltanorLabel44.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel44.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel44.BorderWidth = 1.3!
        Me.TeltanorLabel44.Location = New System.Drawing.Point(712, 28)
        Me.TeltanorLabel44.Name = "TeltanorLabel44"
        Me.TeltanorLabel44.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel44.Size = New System.Drawing.Size(12, 13)
        Me.TeltanorLabel44.TabIndex = 13
        Me.TeltanorLabel44.Text = "/"
        Me.TeltanorLabel44.WillDrawBorder = True
        '
        'TeltanorLabel35
        '
        Me.TeltanorLabel35.AutoSize = True
        Me.TeltanorLabel35.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel35.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel35.BorderWidth = 1.3!
        Me.TeltanorLabel35.Location = New System.Drawing.Point(276, 8)
        Me.TeltanorLabel35.Name = "TeltanorLabel35"
        Me.TeltanorLabel35.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel35.Size = New System.Drawing.Size(50, 13)
        Me.TeltanorLabel35.TabIndex = 199
        Me.TeltanorLabel35.Text = "HR/DAY"
        Me.TeltanorLabel35.WillDrawBorder = True
        '
        'TeltanorLabel40
        '
        Me.TeltanorLabel40.AutoSize = True
        Me.TeltanorLabel40.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel40.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel40.BorderWidth = 1.3!
        Me.TeltanorLabel40.Location = New System.Drawing.Point(401, 8)
        Me.TeltanorLabel40.Name = "TeltanorLabel40"
        Me.TeltanorLabel40.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel40.Size = New System.Drawing.Size(29, 13)
        Me.TeltanorLabel40.TabIndex = 203
        Me.TeltanorLabel40.Text = "Start"
        Me.TeltanorLabel40.WillDrawBorder = True
        '
        'TeltanorLabel42
        '
        Me.TeltanorLabel42.AutoSize = True
        Me.TeltanorLabel42.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel42.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel42.BorderWidth = 1.3!
        Me.TeltanorLabel42.Location = New System.Drawing.Point(583, 8)
        Me.TeltanorLabel42.Name = "TeltanorLabel42"
        Me.TeltanorLabel42.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel42.Size = New System.Drawing.Size(29, 13)
        Me.TeltanorLabel42.TabIndex = 207
        Me.TeltanorLabel42.Text = "User"
        Me.TeltanorLabel42.WillDrawBorder = True
        '
        'TeltanorLabel45
        '
        Me.TeltanorLabel45.AutoSize = True
        Me.TeltanorLabel45.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel45.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel45.BorderWidth = 1.3!
        Me.TeltanorLabel45.Location = New System.Drawing.Point(745, 8)
        Me.TeltanorLabel45.Name = "TeltanorLabel45"
        Me.TeltanorLabel45.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel45.Size = New System.Drawing.Size(52, 13)
        Me.TeltanorLabel45.TabIndex = 213
        Me.TeltanorLabel45.Text = "FTD Paid"
        Me.TeltanorLabel45.WillDrawBorder = True
        '
        'TeltanorLabel43
        '
        Me.TeltanorLabel43.AutoSize = True
        Me.TeltanorLabel43.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel43.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel43.BorderWidth = 1.3!
        Me.TeltanorLabel43.Location = New System.Drawing.Point(641, 8)
        Me.TeltanorLabel43.Name = "TeltanorLabel43"
        Me.TeltanorLabel43.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel43.Size = New System.Drawing.Size(83, 13)
        Me.TeltanorLabel43.TabIndex = 209
        Me.TeltanorLabel43.Text = "Annual Contract"
        Me.TeltanorLabel43.WillDrawBorder = True
        '
        'TeltanorLabel25
        '
        Me.TeltanorLabel25.AutoSize = True
        Me.TeltanorLabel25.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel25.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel25.BorderWidth = 1.3!
        Me.TeltanorLabel25.Location = New System.Drawing.Point(563, 5)
        Me.TeltanorLabel25.Name = "TeltanorLabel25"
        Me.TeltanorLabel25.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel25.Size = New System.Drawing.Size(40, 13)
        Me.TeltanorLabel25.TabIndex = 184
        Me.TeltanorLabel25.Text = "St-Ded"
        Me.TeltanorLabel25.WillDrawBorder = True
        '
        'TeltanorLabel23
        '
        Me.TeltanorLabel23.AutoSize = True
        Me.TeltanorLabel23.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel23.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel23.BorderWidth = 1.3!
        Me.TeltanorLabel23.Location = New System.Drawing.Point(413, 5)
        Me.TeltanorLabel23.Name = "TeltanorLabel23"
        Me.TeltanorLabel23.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel23.Size = New System.Drawing.Size(49, 13)
        Me.TeltanorLabel23.TabIndex = 180
        Me.TeltanorLabel23.Text = "Ex-Gross"
        Me.TeltanorLabel23.WillDrawBorder = True
        '
        'TeltanorLabel10
        '
        Me.TeltanorLabel10.AutoSize = True
        Me.TeltanorLabel10.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel10.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel10.BorderWidth = 1.3!
        Me.TeltanorLabel10.Location = New System.Drawing.Point(260, 5)
        Me.TeltanorLabel10.Name = "TeltanorLabel10"
        Me.TeltanorLabel10.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel10.Size = New System.Drawing.Size(31, 13)
        Me.TeltanorLabel10.TabIndex = 171
        Me.TeltanorLabel10.Text = "Units"
        Me.TeltanorLabel10.WillDrawBorder = True
        '
        'TeltanorLabel8
        '
        Me.TeltanorLabel8.AutoSize = True
        Me.TeltanorLabel8.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel8.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel8.BorderWidth = 1.3!
        Me.TeltanorLabel8.Location = New System.Drawing.Point(130, 5)
        Me.TeltanorLabel8.Name = "TeltanorLabel8"
        Me.TeltanorLabel8.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel8.Size = New System.Drawing.Size(15, 13)
        Me.TeltanorLabel8.TabIndex = 16
        Me.TeltanorLabel8.Tag = "Enter position code."
        Me.TeltanorLabel8.Text = "D"
        Me.TeltanorLabel8.WillDrawBorder = True
        '
        'TeltanorLabel13
        '
        Me.TeltanorLabel13.AutoSize = True
        Me.TeltanorLabel13.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel13.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel13.BorderWidth = 1.3!
        Me.TeltanorLabel13.Location = New System.Drawing.Point(505, 5)
        Me.TeltanorLabel13.Name = "TeltanorLabel13"
        Me.TeltanorLabel13.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel13.Size = New System.Drawing.Size(52, 13)
        Me.TeltanorLabel13.TabIndex = 64
        Me.TeltanorLabel13.Text = "Pay Type"
        Me.TeltanorLabel13.WillDrawBorder = True
        '
        'TeltanorLabel18
        '
        Me.TeltanorLabel18.AutoSize = True
        Me.TeltanorLabel18.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel18.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel18.BorderWidth = 1.3!
        Me.TeltanorLabel18.Location = New System.Drawing.Point(696, 5)
        Me.TeltanorLabel18.Name = "TeltanorLabel18"
        Me.TeltanorLabel18.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel18.Size = New System.Drawing.Size(54, 13)
        Me.TeltanorLabel18.TabIndex = 66
        Me.TeltanorLabel18.Text = "Ret. Base"
        Me.TeltanorLabel18.WillDrawBorder = True
        '
        'TeltanorLabel20
        '
        Me.TeltanorLabel20.AutoSize = True
        Me.TeltanorLabel20.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel20.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel20.BorderWidth = 1.3!
        Me.TeltanorLabel20.Location = New System.Drawing.Point(168, 5)
        Me.TeltanorLabel20.Name = "TeltanorLabel20"
        Me.TeltanorLabel20.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel20.Size = New System.Drawing.Size(30, 13)
        Me.TeltanorLabel20.TabIndex = 69
        Me.TeltanorLabel20.Text = "Rate"
        Me.TeltanorLabel20.WillDrawBorder = True
        '
        'TeltanorLabel39
        '
        Me.TeltanorLabel39.AutoSize = True
        Me.TeltanorLabel39.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel39.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel39.BorderWidth = 1.3!
        Me.TeltanorLabel39.Location = New System.Drawing.Point(863, 5)
        Me.TeltanorLabel39.Name = "TeltanorLabel39"
        Me.TeltanorLabel39.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel39.Size = New System.Drawing.Size(32, 13)
        Me.TeltanorLabel39.TabIndex = 169
        Me.TeltanorLabel39.Text = "WSC"
        Me.TeltanorLabel39.WillDrawBorder = True
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.AutoSize = True
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = 1.3!
        Me.TeltanorLabel2.Location = New System.Drawing.Point(902, 5)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(28, 13)
        Me.TeltanorLabel2.TabIndex = 235
        Me.TeltanorLabel2.Text = "SCT"
        Me.TeltanorLabel2.WillDrawBorder = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Location = New System.Drawing.Point(12, 57)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(6, 6)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1007, 29)
        Me.TabControl1.TabIndex = 187
        Me.TabControl1.TabStop = False
        '
        'pnlTabLine
        '
        Me.pnlTabLine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTabLine.BackColor = System.Drawing.Color.Gray
        Me.pnlTabLine.Location = New System.Drawing.Point(5, 38)
        Me.pnlTabLine.Name = "pnlTabLine"
        Me.pnlTabLine.Size = New System.Drawing.Size(1022, 1)
        Me.pnlTabLine.TabIndex = 181
        '
        'grp1
        '
        Me.grp1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.grp1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.grp1.BorderColor = System.Drawing.Color.DimGray
        Me.grp1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.grp1.Controls.Add(Me.lblNoOfWarnings)
        Me.grp1.Controls.Add(Me.lblNoOfErrors)
        Me.grp1.Controls.Add(Me.pnlTopMessages)
        Me.grp1.Controls.Add(Me.lblSSN)
        Me.grp1.Curvature = 5
        Me.grp1.CurveMode = TELTANORSystem.GUI.Controls.CornerCurveMode.NorthEastAndSouthWest
        Me.grp1.Location = New System.Drawing.Point(5, 9)
        Me.grp1.Name = "grp1"
        Me.grp1.Padding = New System.Windows.Forms.Padding(10)
        Me.grp1.Size = New System.Drawing.Size(1027, 42)
        Me.grp1.TabIndex = 196
        '
        'lblNoOfWarnings
        '
        Me.lblNoOfWarnings.AutoSize = True
        Me.lblNoOfWarnings.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoOfWarnings.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblNoOfWarnings.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblNoOfWarnings.Location = New System.Drawing.Point(13, 6)
        Me.lblNoOfWarnings.Name = "lblNoOfWarnings"
        Me.lblNoOfWarnings.Size = New System.Drawing.Size(28, 14)
        Me.lblNoOfWarnings.TabIndex = 37
        Me.lblNoOfWarnings.Text = "W:0"
        Me.lblNoOfWarnings.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNoOfErrors
        '
        Me.lblNoOfErrors.AutoSize = True
        Me.lblNoOfErrors.BackColor = System.Drawing.Color.Transparent
        Me.lblNoOfErrors.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoOfErrors.ForeColor = System.Drawing.Color.DarkRed
        Me.lblNoOfErrors.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblNoOfErrors.Location = New System.Drawing.Point(13, 23)
        Me.lblNoOfErrors.Name = "lblNoOfErrors"
        Me.lblNoOfErrors.Size = New System.Drawing.Size(28, 14)
        Me.lblNoOfErrors.TabIndex = 36
        Me.lblNoOfErrors.Text = "E:0"
        Me.lblNoOfErrors.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlTopMessages
        '
        Me.pnlTopMessages.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTopMessages.AutoScroll = True
        Me.pnlTopMessages.BackColor = System.Drawing.Color.White
        Me.pnlTopMessages.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTopMessages.Controls.Add(Me.flpMessages)
        Me.pnlTopMessages.Location = New System.Drawing.Point(47, 3)
        Me.pnlTopMessages.Name = "pnlTopMessages"
        Me.pnlTopMessages.Size = New System.Drawing.Size(965, 36)
        Me.pnlTopMessages.TabIndex = 31
        '
        'flpMessages
        '
        Me.flpMessages.AutoSize = True
        Me.flpMessages.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.flpMessages.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpMessages.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flpMessages.Location = New System.Drawing.Point(2, 4)
        Me.flpMessages.Name = "flpMessages"
        Me.flpMessages.Size = New System.Drawing.Size(0, 0)
        Me.flpMessages.TabIndex = 0
        '
        'lblSSN
        '
        Me.lblSSN.AutoSize = True
        Me.lblSSN.BorderColor = System.Drawing.Color.Blue
        Me.lblSSN.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.lblSSN.BorderWidth = 1.3!
        Me.lblSSN.Location = New System.Drawing.Point(686, 38)
        Me.lblSSN.Name = "lblSSN"
        Me.lblSSN.OnFocusForeColor = System.Drawing.Color.Blue
        Me.lblSSN.Size = New System.Drawing.Size(0, 13)
        Me.lblSSN.TabIndex = 14
        Me.lblSSN.WillDrawBorder = True
        '
        'FrmWarrPaylines
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1056, 538)
        Me.Controls.Add(Me.grp2)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.mnuMain)
        Me.MinimumSize = New System.Drawing.Size(1072, 516)
        Me.Name = "FrmWarrPaylines"
        Me.Text = "FrmWarrPaylines"
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.grp2.ResumeLayout(False)
        Me.pnl3.ResumeLayout(False)
        Me.pnl3.PerformLayout()
        CType(Me.grdAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.pnl2.ResumeLayout(False)
        Me.pnl2.PerformLayout()
        Me.pnl2_A.ResumeLayout(False)
        Me.pnl2_A.PerformLayout()
        Me.grp1.ResumeLayout(False)
        Me.grp1.PerformLayout()
        Me.pnlTopMessages.ResumeLayout(False)
        Me.pnlTopMessages.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
