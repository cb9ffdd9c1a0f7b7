<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmViewWarrantPAYPdf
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmViewWarrantPAYPdf))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tmrCloseProgress = New System.Windows.Forms.Timer(Me.components)
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbGetList = New System.Windows.Forms.ToolStripButton()
        Me.tsbViewWarrant = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSearch = New System.Windows.Forms.ToolStripButton()
        Me.tcboFormats = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbReset = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrintScreen = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.tsmFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmShowStatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmGetList = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmViewWarrant = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPrevFormat = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNextFormat = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmReset = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPrintScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrSearchFocus = New System.Windows.Forms.Timer(Me.components)
        Me.qtbSSN = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qlSSN = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.cboDistricts = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.qgDocs = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.colWarrant = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDocID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDocDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFileType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUpload = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colViewedCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRemoteUserID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLastViewed = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWarrantStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWarrantDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWarrantName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWarrantAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qdpFrom = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.qdpTo = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.TeltanorLabel4 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel5 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlWarrant = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qtbWarrant = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.tmrBringToFront = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.qgRuns = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.colPR_SaveID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPR_RunType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPR_DocumentID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPR_DocumentDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPR_Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPR_FileType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPR_FileUploadDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPR_ViewCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPR_LastViewUser = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPR_LastViewDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPR_LastViewTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rdoWarrant = New System.Windows.Forms.RadioButton()
        Me.rdoProductionRun = New System.Windows.Forms.RadioButton()
        Me.qcbProductionRunType = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.qtbSaveID = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qlSaveID = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlProductionRunType = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.tsMain.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.qgDocs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.qgRuns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tmrCloseProgress
        '
        Me.tmrCloseProgress.Interval = 250
        '
        'tsMain
        '
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbGetList, Me.tsbViewWarrant, Me.ToolStripSeparator6, Me.tsbClose, Me.ToolStripSeparator4, Me.tsbSearch, Me.tcboFormats, Me.ToolStripSeparator8, Me.tsbReset, Me.tsbPrintScreen})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(958, 31)
        Me.tsMain.TabIndex = 19
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbGetList
        '
        Me.tsbGetList.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbGetList.Image = CType(resources.GetObject("tsbGetList.Image"), System.Drawing.Image)
        Me.tsbGetList.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGetList.Name = "tsbGetList"
        Me.tsbGetList.Size = New System.Drawing.Size(28, 28)
        Me.tsbGetList.Text = "ToolStripButton1"
        '
        'tsbViewWarrant
        '
        Me.tsbViewWarrant.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbViewWarrant.Image = CType(resources.GetObject("tsbViewWarrant.Image"), System.Drawing.Image)
        Me.tsbViewWarrant.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbViewWarrant.Name = "tsbViewWarrant"
        Me.tsbViewWarrant.Size = New System.Drawing.Size(28, 28)
        Me.tsbViewWarrant.Text = "ToolStripButton1"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 31)
        '
        'tsbClose
        '
        Me.tsbClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbClose.Image = CType(resources.GetObject("tsbClose.Image"), System.Drawing.Image)
        Me.tsbClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClose.Name = "tsbClose"
        Me.tsbClose.Size = New System.Drawing.Size(28, 28)
        Me.tsbClose.Text = "ToolStripButton1"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 31)
        '
        'tsbSearch
        '
        Me.tsbSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSearch.Image = CType(resources.GetObject("tsbSearch.Image"), System.Drawing.Image)
        Me.tsbSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSearch.Name = "tsbSearch"
        Me.tsbSearch.Size = New System.Drawing.Size(28, 28)
        Me.tsbSearch.Text = "ToolStripButton1"
        Me.tsbSearch.Visible = False
        '
        'tcboFormats
        '
        Me.tcboFormats.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tcboFormats.DropDownWidth = 200
        Me.tcboFormats.Items.AddRange(New Object() {"Normal", "X1 - include Name and Amount"})
        Me.tcboFormats.Name = "tcboFormats"
        Me.tcboFormats.Size = New System.Drawing.Size(180, 31)
        Me.tcboFormats.ToolTipText = "Format Choices"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 31)
        Me.ToolStripSeparator8.Visible = False
        '
        'tsbReset
        '
        Me.tsbReset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbReset.Image = CType(resources.GetObject("tsbReset.Image"), System.Drawing.Image)
        Me.tsbReset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbReset.Name = "tsbReset"
        Me.tsbReset.Size = New System.Drawing.Size(28, 28)
        Me.tsbReset.Text = "ToolStripButton5"
        '
        'tsbPrintScreen
        '
        Me.tsbPrintScreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintScreen.Image = CType(resources.GetObject("tsbPrintScreen.Image"), System.Drawing.Image)
        Me.tsbPrintScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintScreen.Name = "tsbPrintScreen"
        Me.tsbPrintScreen.Size = New System.Drawing.Size(28, 28)
        Me.tsbPrintScreen.Text = "ToolStripButton3"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.tsmOptions})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(958, 24)
        Me.MenuStrip1.TabIndex = 18
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'tsmFile
        '
        Me.tsmFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmShowStatus, Me.ToolStripSeparator1, Me.tsmClose})
        Me.tsmFile.Name = "tsmFile"
        Me.tsmFile.Size = New System.Drawing.Size(37, 20)
        Me.tsmFile.Text = "&File"
        '
        'tsmShowStatus
        '
        Me.tsmShowStatus.Name = "tsmShowStatus"
        Me.tsmShowStatus.ShortcutKeyDisplayString = "Ctrl+F12"
        Me.tsmShowStatus.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys)
        Me.tsmShowStatus.Size = New System.Drawing.Size(190, 22)
        Me.tsmShowStatus.Text = "&Show Status"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(187, 6)
        '
        'tsmClose
        '
        Me.tsmClose.Name = "tsmClose"
        Me.tsmClose.ShortcutKeyDisplayString = "F12"
        Me.tsmClose.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.tsmClose.Size = New System.Drawing.Size(190, 22)
        Me.tsmClose.Text = "&Close"
        '
        'tsmOptions
        '
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSearch, Me.tsmGetList, Me.tsmViewWarrant, Me.tsmPrevFormat, Me.tsmNextFormat, Me.ToolStripSeparator3, Me.tsmReset, Me.tsmPrintScreen})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmOptions.Text = "&Options"
        '
        'tsmSearch
        '
        Me.tsmSearch.Name = "tsmSearch"
        Me.tsmSearch.ShortcutKeyDisplayString = ""
        Me.tsmSearch.Size = New System.Drawing.Size(248, 22)
        Me.tsmSearch.Text = "Searc&h for Employee"
        Me.tsmSearch.Visible = False
        '
        'tsmGetList
        '
        Me.tsmGetList.Name = "tsmGetList"
        Me.tsmGetList.ShortcutKeyDisplayString = "F3"
        Me.tsmGetList.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.tsmGetList.Size = New System.Drawing.Size(248, 22)
        Me.tsmGetList.Text = "Get List of Warrants"
        '
        'tsmViewWarrant
        '
        Me.tsmViewWarrant.Name = "tsmViewWarrant"
        Me.tsmViewWarrant.ShortcutKeyDisplayString = "Ctrl+W"
        Me.tsmViewWarrant.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.tsmViewWarrant.Size = New System.Drawing.Size(248, 22)
        Me.tsmViewWarrant.Text = "View Warrant Document"
        '
        'tsmPrevFormat
        '
        Me.tsmPrevFormat.Name = "tsmPrevFormat"
        Me.tsmPrevFormat.ShortcutKeyDisplayString = "F5"
        Me.tsmPrevFormat.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.tsmPrevFormat.Size = New System.Drawing.Size(248, 22)
        Me.tsmPrevFormat.Text = "Previous Format"
        '
        'tsmNextFormat
        '
        Me.tsmNextFormat.Name = "tsmNextFormat"
        Me.tsmNextFormat.ShortcutKeyDisplayString = "F6"
        Me.tsmNextFormat.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.tsmNextFormat.Size = New System.Drawing.Size(248, 22)
        Me.tsmNextFormat.Text = "Next Format"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(245, 6)
        '
        'tsmReset
        '
        Me.tsmReset.Name = "tsmReset"
        Me.tsmReset.ShortcutKeyDisplayString = "Ctrl+R"
        Me.tsmReset.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.tsmReset.Size = New System.Drawing.Size(248, 22)
        Me.tsmReset.Text = "Cl&ear Screen"
        '
        'tsmPrintScreen
        '
        Me.tsmPrintScreen.Name = "tsmPrintScreen"
        Me.tsmPrintScreen.ShortcutKeyDisplayString = "F11"
        Me.tsmPrintScreen.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrintScreen.Size = New System.Drawing.Size(248, 22)
        Me.tsmPrintScreen.Text = "&Print Screen"
        '
        'tmrSearchFocus
        '
        Me.tmrSearchFocus.Enabled = True
        Me.tmrSearchFocus.Interval = 1
        '
        'qtbSSN
        '
        Me.qtbSSN.AllowNegativeNumbers = False
        Me.qtbSSN.AssociateLabel = Nothing
        Me.qtbSSN.AssociateLabelAutoSize = False
        Me.qtbSSN.AssociateLabelHighlightOnFocus = False
        Me.qtbSSN.AssociateLabelPadding = 0
        Me.qtbSSN.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbSSN.AssociateLabelText = Nothing
        Me.qtbSSN.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbSSN.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbSSN.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbSSN.ChangeBackColorOnFocus = True
        Me.qtbSSN.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.qtbSSN.Editable = True
        Me.qtbSSN.EnforceLowerCase = False
        Me.qtbSSN.EnforceNormalCase = False
        Me.qtbSSN.EnforceUpperCase = False
        Me.qtbSSN.HasAssociateLabel = False
        Me.qtbSSN.Location = New System.Drawing.Point(234, 146)
        Me.qtbSSN.MaxLength = 9
        Me.qtbSSN.MoneyPrecision = 2
        Me.qtbSSN.Name = "qtbSSN"
        Me.qtbSSN.Size = New System.Drawing.Size(95, 20)
        Me.qtbSSN.TabIndex = 9
        '
        'qlSSN
        '
        Me.qlSSN.AutoSize = True
        Me.qlSSN.BorderColor = System.Drawing.Color.Blue
        Me.qlSSN.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlSSN.BorderWidth = CType(1.3!, Single)
        Me.qlSSN.Location = New System.Drawing.Point(234, 127)
        Me.qlSSN.Name = "qlSSN"
        Me.qlSSN.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlSSN.Size = New System.Drawing.Size(78, 13)
        Me.qlSSN.TabIndex = 8
        Me.qlSSN.Text = "Employee SSN"
        Me.qlSSN.WillDrawBorder = True
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.AutoSize = True
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel1.Location = New System.Drawing.Point(72, 127)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(39, 13)
        Me.TeltanorLabel1.TabIndex = 2
        Me.TeltanorLabel1.Text = "District"
        Me.TeltanorLabel1.WillDrawBorder = True
        '
        'cboDistricts
        '
        Me.cboDistricts.AssociateLabel = Nothing
        Me.cboDistricts.AssociateLabelAutoSize = False
        Me.cboDistricts.AssociateLabelHighlightOnFocus = False
        Me.cboDistricts.AssociateLabelPadding = 0
        Me.cboDistricts.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cboDistricts.AssociateLabelText = Nothing
        Me.cboDistricts.BackColor = System.Drawing.Color.White
        Me.cboDistricts.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cboDistricts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDistricts.Editable = True
        Me.cboDistricts.FormattingEnabled = True
        Me.cboDistricts.GrowOnGotFocus = False
        Me.cboDistricts.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.Current
        Me.cboDistricts.HasAssociateLabel = False
        Me.cboDistricts.IsMasterFile = False
        Me.cboDistricts.Location = New System.Drawing.Point(72, 146)
        Me.cboDistricts.Name = "cboDistricts"
        Me.cboDistricts.Size = New System.Drawing.Size(39, 21)
        Me.cboDistricts.TabIndex = 3
        '
        'qgDocs
        '
        Me.qgDocs.AllowAddNew = False
        Me.qgDocs.AllowUserToAddRows = False
        Me.qgDocs.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qgDocs.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.qgDocs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.qgDocs.AutoTabInReadOnlyCell = True
        Me.qgDocs.ChangeCellOnRightClick = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgDocs.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.qgDocs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.qgDocs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colWarrant, Me.colDocID, Me.colDocDate, Me.colDesc, Me.colFileType, Me.colUpload, Me.colViewedCount, Me.colRemoteUserID, Me.colLastViewed, Me.colWarrantStatus, Me.colWarrantDate, Me.colWarrantName, Me.colWarrantAmount})
        Me.qgDocs.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.NoControl
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgDocs.DefaultCellStyle = DataGridViewCellStyle3
        Me.qgDocs.Editable = False
        Me.qgDocs.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.qgDocs.FileSaveLocation = ""
        Me.qgDocs.GlobalGLDSYSDistrict = Nothing
        Me.qgDocs.GridBold = False
        Me.qgDocs.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgDocs.GrowingCombo = False
        Me.qgDocs.HeaderBold = False
        Me.qgDocs.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgDocs.ImportAllowFixedLengthFile = False
        Me.qgDocs.ImportAppendData = True
        Me.qgDocs.ImportBypassRowsWithDuplicateData = False
        Me.qgDocs.ImportColumns = 0
        Me.qgDocs.ImportFileLocation = Nothing
        Me.qgDocs.ImportFixedLengthFileFilter = ""
        Me.qgDocs.ImportFixedLengthFileFilterCol = -1
        Me.qgDocs.ImportMaximumRows = 10000
        Me.qgDocs.ImportProcessEveryAcctLine = False
        Me.qgDocs.ImportRemoveHeader = True
        Me.qgDocs.ImportReturnFixedLengthFileRow = False
        Me.qgDocs.InterceptTabs = True
        Me.qgDocs.JustCalculateNoOfPages = False
        Me.qgDocs.Location = New System.Drawing.Point(27, 187)
        Me.qgDocs.MultiSelect = False
        Me.qgDocs.Name = "qgDocs"
        Me.qgDocs.Persistence = False
        Me.qgDocs.PresetNewAccountClassColumnWithWildCards = False
        Me.qgDocs.ProcessBackTabKeyPressed = False
        Me.qgDocs.ReadOnly = True
        Me.qgDocs.RowHeight = 22
        Me.qgDocs.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.qgDocs.Size = New System.Drawing.Size(903, 316)
        Me.qgDocs.SmartCombo = False
        Me.qgDocs.StandardTab = True
        Me.qgDocs.TabIndex = 16
        Me.qgDocs.WordWrap = True
        '
        'colWarrant
        '
        Me.colWarrant.HeaderText = "Warrant #"
        Me.colWarrant.Name = "colWarrant"
        Me.colWarrant.ReadOnly = True
        '
        'colDocID
        '
        Me.colDocID.HeaderText = "Document ID"
        Me.colDocID.Name = "colDocID"
        Me.colDocID.ReadOnly = True
        '
        'colDocDate
        '
        Me.colDocDate.HeaderText = "Document Date"
        Me.colDocDate.Name = "colDocDate"
        Me.colDocDate.ReadOnly = True
        Me.colDocDate.Width = 120
        '
        'colDesc
        '
        Me.colDesc.HeaderText = "Description"
        Me.colDesc.Name = "colDesc"
        Me.colDesc.ReadOnly = True
        Me.colDesc.Width = 200
        '
        'colFileType
        '
        Me.colFileType.HeaderText = "File Type"
        Me.colFileType.Name = "colFileType"
        Me.colFileType.ReadOnly = True
        Me.colFileType.Width = 75
        '
        'colUpload
        '
        Me.colUpload.HeaderText = "Upload"
        Me.colUpload.Name = "colUpload"
        Me.colUpload.ReadOnly = True
        '
        'colViewedCount
        '
        Me.colViewedCount.HeaderText = "Viewed Count"
        Me.colViewedCount.Name = "colViewedCount"
        Me.colViewedCount.ReadOnly = True
        Me.colViewedCount.Width = 105
        '
        'colRemoteUserID
        '
        Me.colRemoteUserID.HeaderText = "Remote User ID"
        Me.colRemoteUserID.Name = "colRemoteUserID"
        Me.colRemoteUserID.ReadOnly = True
        Me.colRemoteUserID.Width = 110
        '
        'colLastViewed
        '
        Me.colLastViewed.HeaderText = "Last Viewed"
        Me.colLastViewed.Name = "colLastViewed"
        Me.colLastViewed.ReadOnly = True
        Me.colLastViewed.Width = 120
        '
        'colWarrantStatus
        '
        Me.colWarrantStatus.HeaderText = "Warrant Status"
        Me.colWarrantStatus.Name = "colWarrantStatus"
        Me.colWarrantStatus.ReadOnly = True
        '
        'colWarrantDate
        '
        Me.colWarrantDate.HeaderText = "Action Date"
        Me.colWarrantDate.Name = "colWarrantDate"
        Me.colWarrantDate.ReadOnly = True
        '
        'colWarrantName
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colWarrantName.DefaultCellStyle = DataGridViewCellStyle4
        Me.colWarrantName.HeaderText = "Warrant Name"
        Me.colWarrantName.Name = "colWarrantName"
        Me.colWarrantName.ReadOnly = True
        '
        'colWarrantAmount
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.colWarrantAmount.DefaultCellStyle = DataGridViewCellStyle5
        Me.colWarrantAmount.HeaderText = "Warrant Amount"
        Me.colWarrantAmount.Name = "colWarrantAmount"
        Me.colWarrantAmount.ReadOnly = True
        '
        'qdpFrom
        '
        Me.qdpFrom.AssociateLabel = Nothing
        Me.qdpFrom.AssociateLabelAutoSize = False
        Me.qdpFrom.AssociateLabelHighlightOnFocus = False
        Me.qdpFrom.AssociateLabelPadding = 0
        Me.qdpFrom.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qdpFrom.AssociateLabelText = Nothing
        Me.qdpFrom.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdpFrom.ChangeBackColorOnFocus = True
        Me.qdpFrom.CustomFormat = "MM/dd/yyyy"
        Me.qdpFrom.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.CurrentDateAsDefault
        Me.qdpFrom.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.A
        Me.qdpFrom.Editable = True
        Me.qdpFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdpFrom.HasAssociateLabel = False
        Me.qdpFrom.Location = New System.Drawing.Point(345, 146)
        Me.qdpFrom.Name = "qdpFrom"
        Me.qdpFrom.Size = New System.Drawing.Size(94, 20)
        Me.qdpFrom.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.TELTANOR1
        Me.qdpFrom.TabIndex = 11
        Me.qdpFrom.TabStop = False
        Me.qdpFrom.Value = New Date(2010, 2, 3, 0, 0, 0, 0)
        '
        'qdpTo
        '
        Me.qdpTo.AssociateLabel = Nothing
        Me.qdpTo.AssociateLabelAutoSize = False
        Me.qdpTo.AssociateLabelHighlightOnFocus = False
        Me.qdpTo.AssociateLabelPadding = 0
        Me.qdpTo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qdpTo.AssociateLabelText = Nothing
        Me.qdpTo.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdpTo.ChangeBackColorOnFocus = True
        Me.qdpTo.CustomFormat = "MM/dd/yyyy"
        Me.qdpTo.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.CurrentDateAsDefault
        Me.qdpTo.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.A
        Me.qdpTo.Editable = True
        Me.qdpTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdpTo.HasAssociateLabel = False
        Me.qdpTo.Location = New System.Drawing.Point(456, 146)
        Me.qdpTo.Name = "qdpTo"
        Me.qdpTo.Size = New System.Drawing.Size(94, 20)
        Me.qdpTo.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.TELTANOR1
        Me.qdpTo.TabIndex = 13
        Me.qdpTo.TabStop = False
        Me.qdpTo.Value = New Date(2010, 2, 3, 0, 0, 0, 0)
        '
        'TeltanorLabel4
        '
        Me.TeltanorLabel4.AutoSize = True
        Me.TeltanorLabel4.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel4.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel4.Location = New System.Drawing.Point(345, 127)
        Me.TeltanorLabel4.Name = "TeltanorLabel4"
        Me.TeltanorLabel4.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.Size = New System.Drawing.Size(30, 13)
        Me.TeltanorLabel4.TabIndex = 10
        Me.TeltanorLabel4.Text = "From"
        Me.TeltanorLabel4.WillDrawBorder = True
        '
        'TeltanorLabel5
        '
        Me.TeltanorLabel5.AutoSize = True
        Me.TeltanorLabel5.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel5.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel5.Location = New System.Drawing.Point(456, 127)
        Me.TeltanorLabel5.Name = "TeltanorLabel5"
        Me.TeltanorLabel5.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.Size = New System.Drawing.Size(20, 13)
        Me.TeltanorLabel5.TabIndex = 12
        Me.TeltanorLabel5.Text = "To"
        Me.TeltanorLabel5.WillDrawBorder = True
        '
        'qlWarrant
        '
        Me.qlWarrant.AutoSize = True
        Me.qlWarrant.BorderColor = System.Drawing.Color.Blue
        Me.qlWarrant.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlWarrant.BorderWidth = CType(1.3!, Single)
        Me.qlWarrant.Location = New System.Drawing.Point(123, 127)
        Me.qlWarrant.Name = "qlWarrant"
        Me.qlWarrant.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlWarrant.Size = New System.Drawing.Size(55, 13)
        Me.qlWarrant.TabIndex = 4
        Me.qlWarrant.Text = "Warrant #"
        Me.qlWarrant.WillDrawBorder = True
        '
        'qtbWarrant
        '
        Me.qtbWarrant.AllowNegativeNumbers = False
        Me.qtbWarrant.AssociateLabel = Nothing
        Me.qtbWarrant.AssociateLabelAutoSize = False
        Me.qtbWarrant.AssociateLabelHighlightOnFocus = False
        Me.qtbWarrant.AssociateLabelPadding = 0
        Me.qtbWarrant.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbWarrant.AssociateLabelText = Nothing
        Me.qtbWarrant.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbWarrant.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbWarrant.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbWarrant.ChangeBackColorOnFocus = True
        Me.qtbWarrant.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.qtbWarrant.Editable = True
        Me.qtbWarrant.EnforceLowerCase = False
        Me.qtbWarrant.EnforceNormalCase = False
        Me.qtbWarrant.EnforceUpperCase = False
        Me.qtbWarrant.HasAssociateLabel = False
        Me.qtbWarrant.Location = New System.Drawing.Point(123, 146)
        Me.qtbWarrant.MaxLength = 8
        Me.qtbWarrant.MoneyPrecision = 2
        Me.qtbWarrant.Name = "qtbWarrant"
        Me.qtbWarrant.Size = New System.Drawing.Size(95, 20)
        Me.qtbWarrant.TabIndex = 5
        '
        'qgRuns
        '
        Me.qgRuns.AllowAddNew = False
        Me.qgRuns.AllowUserToAddRows = False
        Me.qgRuns.AllowUserToDeleteRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qgRuns.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.qgRuns.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.qgRuns.AutoTabInReadOnlyCell = True
        Me.qgRuns.ChangeCellOnRightClick = False
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgRuns.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.qgRuns.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.qgRuns.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colPR_SaveID, Me.colPR_RunType, Me.colPR_DocumentID, Me.colPR_DocumentDate, Me.colPR_Description, Me.colPR_FileType, Me.colPR_FileUploadDate, Me.colPR_ViewCount, Me.colPR_LastViewUser, Me.colPR_LastViewDate, Me.colPR_LastViewTime})
        Me.qgRuns.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.NoControl
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgRuns.DefaultCellStyle = DataGridViewCellStyle8
        Me.qgRuns.Editable = False
        Me.qgRuns.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.qgRuns.FileSaveLocation = Nothing
        Me.qgRuns.GlobalGLDSYSDistrict = Nothing
        Me.qgRuns.GridBold = False
        Me.qgRuns.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgRuns.GrowingCombo = False
        Me.qgRuns.HeaderBold = False
        Me.qgRuns.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgRuns.ImportAllowFixedLengthFile = False
        Me.qgRuns.ImportAppendData = True
        Me.qgRuns.ImportBypassRowsWithDuplicateData = False
        Me.qgRuns.ImportColumns = 0
        Me.qgRuns.ImportFileLocation = Nothing
        Me.qgRuns.ImportFixedLengthFileFilter = ""
        Me.qgRuns.ImportFixedLengthFileFilterCol = -1
        Me.qgRuns.ImportMaximumRows = 10000
        Me.qgRuns.ImportProcessEveryAcctLine = False
        Me.qgRuns.ImportRemoveHeader = True
        Me.qgRuns.ImportReturnFixedLengthFileRow = False
        Me.qgRuns.InterceptTabs = True
        Me.qgRuns.JustCalculateNoOfPages = False
        Me.qgRuns.Location = New System.Drawing.Point(27, 509)
        Me.qgRuns.MultiSelect = False
        Me.qgRuns.Name = "qgRuns"
        Me.qgRuns.Persistence = False
        Me.qgRuns.PresetNewAccountClassColumnWithWildCards = False
        Me.qgRuns.ProcessBackTabKeyPressed = False
        Me.qgRuns.ReadOnly = True
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgRuns.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.qgRuns.RowHeight = 22
        Me.qgRuns.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.qgRuns.Size = New System.Drawing.Size(903, 316)
        Me.qgRuns.SmartCombo = False
        Me.qgRuns.StandardTab = True
        Me.qgRuns.TabIndex = 17
        Me.qgRuns.WordWrap = True
        '
        'colPR_SaveID
        '
        Me.colPR_SaveID.DataPropertyName = "colPR_SaveID"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colPR_SaveID.DefaultCellStyle = DataGridViewCellStyle10
        Me.colPR_SaveID.HeaderText = "Save ID"
        Me.colPR_SaveID.Name = "colPR_SaveID"
        Me.colPR_SaveID.ReadOnly = True
        Me.colPR_SaveID.Width = 66
        '
        'colPR_RunType
        '
        Me.colPR_RunType.DataPropertyName = "colPR_RunType"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colPR_RunType.DefaultCellStyle = DataGridViewCellStyle11
        Me.colPR_RunType.HeaderText = "Run Type"
        Me.colPR_RunType.Name = "colPR_RunType"
        Me.colPR_RunType.ReadOnly = True
        Me.colPR_RunType.Width = 73
        '
        'colPR_DocumentID
        '
        Me.colPR_DocumentID.DataPropertyName = "colPR_DocumentID"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colPR_DocumentID.DefaultCellStyle = DataGridViewCellStyle12
        Me.colPR_DocumentID.HeaderText = "Document ID"
        Me.colPR_DocumentID.Name = "colPR_DocumentID"
        Me.colPR_DocumentID.ReadOnly = True
        Me.colPR_DocumentID.Width = 88
        '
        'colPR_DocumentDate
        '
        Me.colPR_DocumentDate.DataPropertyName = "colPR_DocumentDate"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colPR_DocumentDate.DefaultCellStyle = DataGridViewCellStyle13
        Me.colPR_DocumentDate.HeaderText = "Document Date"
        Me.colPR_DocumentDate.Name = "colPR_DocumentDate"
        Me.colPR_DocumentDate.ReadOnly = True
        Me.colPR_DocumentDate.Width = 98
        '
        'colPR_Description
        '
        Me.colPR_Description.DataPropertyName = "colPR_Description"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colPR_Description.DefaultCellStyle = DataGridViewCellStyle14
        Me.colPR_Description.HeaderText = "Description"
        Me.colPR_Description.Name = "colPR_Description"
        Me.colPR_Description.ReadOnly = True
        Me.colPR_Description.Width = 283
        '
        'colPR_FileType
        '
        Me.colPR_FileType.DataPropertyName = "colPR_FileType"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colPR_FileType.DefaultCellStyle = DataGridViewCellStyle15
        Me.colPR_FileType.HeaderText = "File Type"
        Me.colPR_FileType.Name = "colPR_FileType"
        Me.colPR_FileType.ReadOnly = True
        Me.colPR_FileType.Width = 70
        '
        'colPR_FileUploadDate
        '
        Me.colPR_FileUploadDate.DataPropertyName = "colPR_FileUploadDate"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colPR_FileUploadDate.DefaultCellStyle = DataGridViewCellStyle16
        Me.colPR_FileUploadDate.HeaderText = "File Upload Date"
        Me.colPR_FileUploadDate.Name = "colPR_FileUploadDate"
        Me.colPR_FileUploadDate.ReadOnly = True
        Me.colPR_FileUploadDate.Width = 102
        '
        'colPR_ViewCount
        '
        Me.colPR_ViewCount.DataPropertyName = "colPR_ViewCount"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.colPR_ViewCount.DefaultCellStyle = DataGridViewCellStyle17
        Me.colPR_ViewCount.HeaderText = "Viewed Count"
        Me.colPR_ViewCount.Name = "colPR_ViewCount"
        Me.colPR_ViewCount.ReadOnly = True
        Me.colPR_ViewCount.Width = 79
        '
        'colPR_LastViewUser
        '
        Me.colPR_LastViewUser.DataPropertyName = "colPR_LastViewUser"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colPR_LastViewUser.DefaultCellStyle = DataGridViewCellStyle18
        Me.colPR_LastViewUser.HeaderText = "Last View User"
        Me.colPR_LastViewUser.Name = "colPR_LastViewUser"
        Me.colPR_LastViewUser.ReadOnly = True
        Me.colPR_LastViewUser.Width = 125
        '
        'colPR_LastViewDate
        '
        Me.colPR_LastViewDate.DataPropertyName = "colPR_LastViewDate"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colPR_LastViewDate.DefaultCellStyle = DataGridViewCellStyle19
        Me.colPR_LastViewDate.HeaderText = "Last View Date"
        Me.colPR_LastViewDate.Name = "colPR_LastViewDate"
        Me.colPR_LastViewDate.ReadOnly = True
        Me.colPR_LastViewDate.Width = 96
        '
        'colPR_LastViewTime
        '
        Me.colPR_LastViewTime.DataPropertyName = "colPR_LastViewTime"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colPR_LastViewTime.DefaultCellStyle = DataGridViewCellStyle20
        Me.colPR_LastViewTime.HeaderText = "Last View Time"
        Me.colPR_LastViewTime.Name = "colPR_LastViewTime"
        Me.colPR_LastViewTime.ReadOnly = True
        Me.colPR_LastViewTime.Width = 96
        '
        'rdoWarrant
        '
        Me.rdoWarrant.AutoSize = True
        Me.rdoWarrant.Checked = True
        Me.rdoWarrant.Location = New System.Drawing.Point(121, 91)
        Me.rdoWarrant.Name = "rdoWarrant"
        Me.rdoWarrant.Size = New System.Drawing.Size(63, 17)
        Me.rdoWarrant.TabIndex = 0
        Me.rdoWarrant.TabStop = True
        Me.rdoWarrant.Text = "&Warrant"
        Me.rdoWarrant.UseVisualStyleBackColor = True
        '
        'rdoProductionRun
        '
        Me.rdoProductionRun.AutoSize = True
        Me.rdoProductionRun.Location = New System.Drawing.Point(232, 91)
        Me.rdoProductionRun.Name = "rdoProductionRun"
        Me.rdoProductionRun.Size = New System.Drawing.Size(99, 17)
        Me.rdoProductionRun.TabIndex = 1
        Me.rdoProductionRun.Text = "&Production Run"
        Me.rdoProductionRun.UseVisualStyleBackColor = True
        '
        'qcbProductionRunType
        '
        Me.qcbProductionRunType.AssociateLabel = Nothing
        Me.qcbProductionRunType.AssociateLabelAutoSize = False
        Me.qcbProductionRunType.AssociateLabelHighlightOnFocus = False
        Me.qcbProductionRunType.AssociateLabelPadding = 0
        Me.qcbProductionRunType.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcbProductionRunType.AssociateLabelText = Nothing
        Me.qcbProductionRunType.BackColor = System.Drawing.Color.White
        Me.qcbProductionRunType.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbProductionRunType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbProductionRunType.Editable = True
        Me.qcbProductionRunType.FormattingEnabled = True
        Me.qcbProductionRunType.GrowOnGotFocus = False
        Me.qcbProductionRunType.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.Current
        Me.qcbProductionRunType.HasAssociateLabel = False
        Me.qcbProductionRunType.IsMasterFile = False
        Me.qcbProductionRunType.Items.AddRange(New Object() {" ", "WR - Warrants", "DD - Direct Deposit Statements"})
        Me.qcbProductionRunType.Location = New System.Drawing.Point(567, 146)
        Me.qcbProductionRunType.Name = "qcbProductionRunType"
        Me.qcbProductionRunType.Size = New System.Drawing.Size(142, 21)
        Me.qcbProductionRunType.TabIndex = 15
        '
        'qtbSaveID
        '
        Me.qtbSaveID.AllowNegativeNumbers = False
        Me.qtbSaveID.AssociateLabel = Nothing
        Me.qtbSaveID.AssociateLabelAutoSize = False
        Me.qtbSaveID.AssociateLabelHighlightOnFocus = False
        Me.qtbSaveID.AssociateLabelPadding = 0
        Me.qtbSaveID.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbSaveID.AssociateLabelText = Nothing
        Me.qtbSaveID.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbSaveID.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbSaveID.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbSaveID.ChangeBackColorOnFocus = True
        Me.qtbSaveID.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.qtbSaveID.Editable = True
        Me.qtbSaveID.EnforceLowerCase = False
        Me.qtbSaveID.EnforceNormalCase = False
        Me.qtbSaveID.EnforceUpperCase = False
        Me.qtbSaveID.HasAssociateLabel = False
        Me.qtbSaveID.Location = New System.Drawing.Point(716, 146)
        Me.qtbSaveID.MaxLength = 8
        Me.qtbSaveID.MoneyPrecision = 2
        Me.qtbSaveID.Name = "qtbSaveID"
        Me.qtbSaveID.Size = New System.Drawing.Size(95, 20)
        Me.qtbSaveID.TabIndex = 7
        '
        'qlSaveID
        '
        Me.qlSaveID.AutoSize = True
        Me.qlSaveID.BorderColor = System.Drawing.Color.Blue
        Me.qlSaveID.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlSaveID.BorderWidth = CType(1.3!, Single)
        Me.qlSaveID.Location = New System.Drawing.Point(716, 127)
        Me.qlSaveID.Name = "qlSaveID"
        Me.qlSaveID.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlSaveID.Size = New System.Drawing.Size(46, 13)
        Me.qlSaveID.TabIndex = 6
        Me.qlSaveID.Text = "Save ID"
        Me.qlSaveID.WillDrawBorder = True
        '
        'qlProductionRunType
        '
        Me.qlProductionRunType.AutoSize = True
        Me.qlProductionRunType.BorderColor = System.Drawing.Color.Blue
        Me.qlProductionRunType.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlProductionRunType.BorderWidth = CType(1.3!, Single)
        Me.qlProductionRunType.Location = New System.Drawing.Point(567, 127)
        Me.qlProductionRunType.Name = "qlProductionRunType"
        Me.qlProductionRunType.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlProductionRunType.Size = New System.Drawing.Size(108, 13)
        Me.qlProductionRunType.TabIndex = 14
        Me.qlProductionRunType.Text = "Production Run Type"
        Me.qlProductionRunType.WillDrawBorder = True
        '
        'frmViewWarrantPAYPdf
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(958, 579)
        Me.Controls.Add(Me.qcbProductionRunType)
        Me.Controls.Add(Me.qtbSaveID)
        Me.Controls.Add(Me.qlSaveID)
        Me.Controls.Add(Me.qlProductionRunType)
        Me.Controls.Add(Me.rdoWarrant)
        Me.Controls.Add(Me.rdoProductionRun)
        Me.Controls.Add(Me.qgRuns)
        Me.Controls.Add(Me.qgDocs)
        Me.Controls.Add(Me.qdpTo)
        Me.Controls.Add(Me.qdpFrom)
        Me.Controls.Add(Me.qtbSSN)
        Me.Controls.Add(Me.qtbWarrant)
        Me.Controls.Add(Me.qlSSN)
        Me.Controls.Add(Me.TeltanorLabel1)
        Me.Controls.Add(Me.TeltanorLabel4)
        Me.Controls.Add(Me.qlWarrant)
        Me.Controls.Add(Me.cboDistricts)
        Me.Controls.Add(Me.TeltanorLabel5)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Name = "frmViewWarrantPAYPdf"
        Me.Text = "View PAY Warrant/DD On-line Image (WARPYV)"
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.qgDocs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.qgRuns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tmrCloseProgress As System.Windows.Forms.Timer
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbViewWarrant As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrintScreen As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmShowStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmViewWarrant As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmReset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmPrintScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrSearchFocus As System.Windows.Forms.Timer
    Friend WithEvents cboDistricts As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlSSN As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbSSN As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qgDocs As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents tsbGetList As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmGetList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents qdpFrom As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents qdpTo As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents TeltanorLabel4 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel5 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlWarrant As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbWarrant As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents tmrBringToFront As System.Windows.Forms.Timer
    Friend WithEvents tsmPrevFormat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNextFormat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tcboFormats As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents colWarrant As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDocID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDocDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFileType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUpload As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colViewedCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRemoteUserID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLastViewed As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWarrantStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWarrantDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWarrantName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWarrantAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents qgRuns As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents colPR_SaveID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPR_RunType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPR_DocumentID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPR_DocumentDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPR_Description As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPR_FileType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPR_FileUploadDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPR_ViewCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPR_LastViewUser As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPR_LastViewDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPR_LastViewTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rdoWarrant As System.Windows.Forms.RadioButton
    Friend WithEvents rdoProductionRun As System.Windows.Forms.RadioButton
    Friend WithEvents qcbProductionRunType As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qtbSaveID As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qlSaveID As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlProductionRunType As TELTANORSystem.GUI.Controls.TELTANORLabel
End Class
