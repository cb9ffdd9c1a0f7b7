<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmWarrCancel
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.inpMain = New TELTANORSystem.TELTANORInstaPrint()
        Me._AccountsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TeltanorLabel3 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TxtWarrNum = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel6 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TxtEmployeeName = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.grpGrid = New System.Windows.Forms.GroupBox()
        Me.grdMain = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsbDeductions = New System.Windows.Forms.ToolStripButton()
        Me.TsbPaylines = New System.Windows.Forms.ToolStripButton()
        Me.TsbW4 = New System.Windows.Forms.ToolStripButton()
        Me.tsbGridOutput = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrintScreen = New System.Windows.Forms.ToolStripButton()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuDeductions = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuPaylines = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuW4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGridOutput = New System.Windows.Forms.ToolStripMenuItem()
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TxtSSN = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TxtNetPay = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.CboDistrict = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TeltanorLabel4 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TxtDatePaid = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel5 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TxtStatus = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.DtpCancelDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.TeltanorLabel8 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel7 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TxtReason = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel9 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TxtCancelFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel10 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TxtEffectiveYear = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TxtEffectiveQtr = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorPanel1 = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        CType(Me._AccountsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpGrid.SuspendLayout()
        CType(Me.grdMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsMain.SuspendLayout()
        Me.mnuMain.SuspendLayout()
        Me.TeltanorPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'inpMain
        '
        Me.inpMain.Caption = Nothing
        Me.inpMain.FileSaveLocation = Nothing
        Me.inpMain.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpMain.FormHeight = 0
        Me.inpMain.FormLeft = 0
        Me.inpMain.FormTop = 0
        Me.inpMain.FormWidth = 0
        Me.inpMain.Location = New System.Drawing.Point(462, 297)
        Me.inpMain.Name = "inpMain"
        Me.inpMain.Size = New System.Drawing.Size(10, 10)
        Me.inpMain.TabIndex = 268
        Me.inpMain.Visible = False
        '
        'TeltanorLabel3
        '
        Me.TeltanorLabel3.AutoSize = True
        Me.TeltanorLabel3.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel3.BorderWidth = 1.3!
        Me.TeltanorLabel3.Location = New System.Drawing.Point(50, 114)
        Me.TeltanorLabel3.Name = "TeltanorLabel3"
        Me.TeltanorLabel3.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.Size = New System.Drawing.Size(88, 13)
        Me.TeltanorLabel3.TabIndex = 267
        Me.TeltanorLabel3.Text = "Warrant Number:"
        Me.TeltanorLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel3.WillDrawBorder = True
        '
        'TxtWarrNum
        '
        Me.TxtWarrNum.AcceptsTab = True
        Me.TxtWarrNum.AllowNegativeNumbers = False
        Me.TxtWarrNum.AssociateLabel = Nothing
        Me.TxtWarrNum.AssociateLabelAutoSize = False
        Me.TxtWarrNum.AssociateLabelHighlightOnFocus = False
        Me.TxtWarrNum.AssociateLabelPadding = 0
        Me.TxtWarrNum.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.TxtWarrNum.AssociateLabelText = Nothing
        Me.TxtWarrNum.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TxtWarrNum.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtWarrNum.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TxtWarrNum.ChangeBackColorOnFocus = True
        Me.TxtWarrNum.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AllCharacters
        Me.TxtWarrNum.Editable = False
        Me.TxtWarrNum.EnforceLowerCase = False
        Me.TxtWarrNum.EnforceNormalCase = False
        Me.TxtWarrNum.EnforceUpperCase = False
        Me.TxtWarrNum.HasAssociateLabel = False
        Me.TxtWarrNum.Location = New System.Drawing.Point(144, 111)
        Me.TxtWarrNum.MaxLength = 6
        Me.TxtWarrNum.MoneyPrecision = 2
        Me.TxtWarrNum.Name = "TxtWarrNum"
        Me.TxtWarrNum.ReadOnly = True
        Me.TxtWarrNum.Size = New System.Drawing.Size(93, 20)
        Me.TxtWarrNum.StripTabsAndNewlinesFromClipboardText = False
        Me.TxtWarrNum.StripTabsFromClipboardText = True
        Me.TxtWarrNum.TabIndex = 0
        Me.TxtWarrNum.TabStop = False
        '
        'TeltanorLabel6
        '
        Me.TeltanorLabel6.AutoSize = True
        Me.TeltanorLabel6.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel6.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel6.BorderWidth = 1.3!
        Me.TeltanorLabel6.Location = New System.Drawing.Point(240, 143)
        Me.TeltanorLabel6.Name = "TeltanorLabel6"
        Me.TeltanorLabel6.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel6.Size = New System.Drawing.Size(87, 13)
        Me.TeltanorLabel6.TabIndex = 261
        Me.TeltanorLabel6.Text = "Employee Name:"
        Me.TeltanorLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel6.WillDrawBorder = True
        '
        'TxtEmployeeName
        '
        Me.TxtEmployeeName.AllowNegativeNumbers = False
        Me.TxtEmployeeName.AssociateLabel = Nothing
        Me.TxtEmployeeName.AssociateLabelAutoSize = False
        Me.TxtEmployeeName.AssociateLabelHighlightOnFocus = False
        Me.TxtEmployeeName.AssociateLabelPadding = 0
        Me.TxtEmployeeName.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.TxtEmployeeName.AssociateLabelText = Nothing
        Me.TxtEmployeeName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TxtEmployeeName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtEmployeeName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TxtEmployeeName.ChangeBackColorOnFocus = True
        Me.TxtEmployeeName.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AllCharacters
        Me.TxtEmployeeName.Editable = False
        Me.TxtEmployeeName.EnforceLowerCase = False
        Me.TxtEmployeeName.EnforceNormalCase = False
        Me.TxtEmployeeName.EnforceUpperCase = False
        Me.TxtEmployeeName.HasAssociateLabel = False
        Me.TxtEmployeeName.Location = New System.Drawing.Point(334, 140)
        Me.TxtEmployeeName.MaxLength = 30
        Me.TxtEmployeeName.MoneyPrecision = 2
        Me.TxtEmployeeName.Name = "TxtEmployeeName"
        Me.TxtEmployeeName.ReadOnly = True
        Me.TxtEmployeeName.Size = New System.Drawing.Size(258, 20)
        Me.TxtEmployeeName.StripTabsAndNewlinesFromClipboardText = False
        Me.TxtEmployeeName.StripTabsFromClipboardText = True
        Me.TxtEmployeeName.TabIndex = 3
        Me.TxtEmployeeName.TabStop = False
        '
        'grpGrid
        '
        Me.grpGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGrid.Controls.Add(Me.grdMain)
        Me.grpGrid.Location = New System.Drawing.Point(30, 197)
        Me.grpGrid.Margin = New System.Windows.Forms.Padding(0)
        Me.grpGrid.Name = "grpGrid"
        Me.grpGrid.Padding = New System.Windows.Forms.Padding(0)
        Me.grpGrid.Size = New System.Drawing.Size(582, 239)
        Me.grpGrid.TabIndex = 256
        Me.grpGrid.TabStop = False
        Me.grpGrid.Text = "Accounts"
        '
        'grdMain
        '
        Me.grdMain.AllowAddNew = False
        Me.grdMain.AllowUserToAddRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdMain.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMain.AutoTabInReadOnlyCell = False
        Me.grdMain.BackgroundColor = System.Drawing.SystemColors.Control
        Me.grdMain.ChangeCellOnRightClick = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMain.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdMain.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdMain.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.SearchResults
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMain.DefaultCellStyle = DataGridViewCellStyle3
        Me.grdMain.Editable = False
        Me.grdMain.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdMain.FileSaveLocation = ""
        Me.grdMain.GlobalGLDSYSDistrict = Nothing
        Me.grdMain.GridBold = False
        Me.grdMain.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdMain.GrowingCombo = False
        Me.grdMain.HeaderBold = False
        Me.grdMain.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdMain.ImportAllowFixedLengthFile = False
        Me.grdMain.ImportAppendData = True
        Me.grdMain.ImportBypassRowsWithDuplicateData = False
        Me.grdMain.ImportColumns = 0
        Me.grdMain.ImportFileLocation = Nothing
        Me.grdMain.ImportFixedLengthFileFilter = ""
        Me.grdMain.ImportFixedLengthFileFilterCol = -1
        Me.grdMain.ImportMaximumRows = 10000
        Me.grdMain.ImportProcessEveryAcctLine = False
        Me.grdMain.ImportRemoveHeader = True
        Me.grdMain.ImportReturnFixedLengthFileRow = False
        Me.grdMain.InterceptTabs = True
        Me.grdMain.JustCalculateNoOfPages = False
        Me.grdMain.Location = New System.Drawing.Point(10, 16)
        Me.grdMain.MultiSelect = False
        Me.grdMain.Name = "grdMain"
        Me.grdMain.Persistence = False
        Me.grdMain.PresetNewAccountClassColumnWithWildCards = False
        Me.grdMain.ProcessBackTabKeyPressed = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMain.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdMain.RowHeight = 22
        Me.grdMain.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdMain.Size = New System.Drawing.Size(562, 220)
        Me.grdMain.SmartCombo = False
        Me.grdMain.TabIndex = 0
        Me.grdMain.TabStop = False
        Me.grdMain.WordWrap = True
        '
        'tsMain
        '
        Me.tsMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSave, Me.tsbExit, Me.ToolStripSeparator2, Me.TsbDeductions, Me.TsbPaylines, Me.TsbW4, Me.ToolStripSeparator1, Me.tsbGridOutput, Me.tsbPrintScreen})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(642, 25)
        Me.tsMain.TabIndex = 258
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
        'TsbDeductions
        '
        Me.TsbDeductions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbDeductions.Name = "TsbDeductions"
        Me.TsbDeductions.Size = New System.Drawing.Size(71, 22)
        Me.TsbDeductions.Text = "Deductions"
        '
        'TsbPaylines
        '
        Me.TsbPaylines.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbPaylines.Name = "TsbPaylines"
        Me.TsbPaylines.Size = New System.Drawing.Size(54, 22)
        Me.TsbPaylines.Text = "Paylines"
        '
        'TsbW4
        '
        Me.TsbW4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbW4.Name = "TsbW4"
        Me.TsbW4.Size = New System.Drawing.Size(28, 22)
        Me.TsbW4.Text = "W4"
        '
        'tsbGridOutput
        '
        Me.tsbGridOutput.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbGridOutput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGridOutput.Name = "tsbGridOutput"
        Me.tsbGridOutput.Size = New System.Drawing.Size(23, 22)
        Me.tsbGridOutput.ToolTipText = "Print Screen [F11]"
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
        Me.mnuPrint.Size = New System.Drawing.Size(194, 22)
        Me.mnuPrint.Text = "&Print Screen"
        Me.mnuPrint.ToolTipText = "Print the Screen"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(191, 6)
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuOptions})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(642, 24)
        Me.mnuMain.TabIndex = 257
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
        Me.mnuOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSave, Me.ToolStripSeparator8, Me.MnuDeductions, Me.MnuPaylines, Me.MnuW4, Me.mnuGridOutput, Me.mnuPrint})
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(61, 20)
        Me.mnuOptions.Text = "&Options"
        '
        'mnuSave
        '
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.mnuSave.Size = New System.Drawing.Size(194, 22)
        Me.mnuSave.Text = "Save"
        Me.mnuSave.ToolTipText = "Save this Form"
        '
        'MnuDeductions
        '
        Me.MnuDeductions.Name = "MnuDeductions"
        Me.MnuDeductions.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.MnuDeductions.Size = New System.Drawing.Size(194, 22)
        Me.MnuDeductions.Text = "Deductions"
        Me.MnuDeductions.ToolTipText = "Save this Form"
        '
        'MnuPaylines
        '
        Me.MnuPaylines.Name = "MnuPaylines"
        Me.MnuPaylines.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.MnuPaylines.Size = New System.Drawing.Size(194, 22)
        Me.MnuPaylines.Text = "Paylines"
        Me.MnuPaylines.ToolTipText = "Save this Form"
        '
        'MnuW4
        '
        Me.MnuW4.Name = "MnuW4"
        Me.MnuW4.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.MnuW4.Size = New System.Drawing.Size(194, 22)
        Me.MnuW4.Text = "W4"
        Me.MnuW4.ToolTipText = "Save this Form"
        '
        'mnuGridOutput
        '
        Me.mnuGridOutput.Name = "mnuGridOutput"
        Me.mnuGridOutput.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.mnuGridOutput.Size = New System.Drawing.Size(194, 22)
        Me.mnuGridOutput.Text = "Grid Output"
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.AutoSize = True
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = 1.3!
        Me.TeltanorLabel1.Location = New System.Drawing.Point(106, 143)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(32, 13)
        Me.TeltanorLabel1.TabIndex = 270
        Me.TeltanorLabel1.Text = "SSN:"
        Me.TeltanorLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel1.WillDrawBorder = True
        '
        'TxtSSN
        '
        Me.TxtSSN.AllowNegativeNumbers = False
        Me.TxtSSN.AssociateLabel = Nothing
        Me.TxtSSN.AssociateLabelAutoSize = False
        Me.TxtSSN.AssociateLabelHighlightOnFocus = False
        Me.TxtSSN.AssociateLabelPadding = 0
        Me.TxtSSN.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.TxtSSN.AssociateLabelText = Nothing
        Me.TxtSSN.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TxtSSN.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtSSN.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TxtSSN.ChangeBackColorOnFocus = True
        Me.TxtSSN.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AllCharacters
        Me.TxtSSN.Editable = False
        Me.TxtSSN.EnforceLowerCase = False
        Me.TxtSSN.EnforceNormalCase = False
        Me.TxtSSN.EnforceUpperCase = False
        Me.TxtSSN.HasAssociateLabel = False
        Me.TxtSSN.Location = New System.Drawing.Point(144, 140)
        Me.TxtSSN.MaxLength = 30
        Me.TxtSSN.MoneyPrecision = 2
        Me.TxtSSN.Name = "TxtSSN"
        Me.TxtSSN.ReadOnly = True
        Me.TxtSSN.Size = New System.Drawing.Size(92, 20)
        Me.TxtSSN.StripTabsAndNewlinesFromClipboardText = False
        Me.TxtSSN.StripTabsFromClipboardText = True
        Me.TxtSSN.TabIndex = 2
        Me.TxtSSN.TabStop = False
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.AutoSize = True
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = 1.3!
        Me.TeltanorLabel2.Location = New System.Drawing.Point(280, 169)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(48, 13)
        Me.TeltanorLabel2.TabIndex = 272
        Me.TeltanorLabel2.Text = "Net Pay:"
        Me.TeltanorLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel2.WillDrawBorder = True
        '
        'TxtNetPay
        '
        Me.TxtNetPay.AllowNegativeNumbers = False
        Me.TxtNetPay.AssociateLabel = Nothing
        Me.TxtNetPay.AssociateLabelAutoSize = False
        Me.TxtNetPay.AssociateLabelHighlightOnFocus = False
        Me.TxtNetPay.AssociateLabelPadding = 0
        Me.TxtNetPay.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.TxtNetPay.AssociateLabelText = Nothing
        Me.TxtNetPay.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TxtNetPay.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtNetPay.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TxtNetPay.ChangeBackColorOnFocus = True
        Me.TxtNetPay.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AllCharacters
        Me.TxtNetPay.Editable = False
        Me.TxtNetPay.EnforceLowerCase = False
        Me.TxtNetPay.EnforceNormalCase = False
        Me.TxtNetPay.EnforceUpperCase = False
        Me.TxtNetPay.HasAssociateLabel = False
        Me.TxtNetPay.Location = New System.Drawing.Point(334, 166)
        Me.TxtNetPay.MaxLength = 30
        Me.TxtNetPay.MoneyPrecision = 2
        Me.TxtNetPay.Name = "TxtNetPay"
        Me.TxtNetPay.ReadOnly = True
        Me.TxtNetPay.Size = New System.Drawing.Size(92, 20)
        Me.TxtNetPay.StripTabsAndNewlinesFromClipboardText = False
        Me.TxtNetPay.StripTabsFromClipboardText = True
        Me.TxtNetPay.TabIndex = 5
        Me.TxtNetPay.TabStop = False
        '
        'CboDistrict
        '
        Me.CboDistrict.AssociateLabel = Nothing
        Me.CboDistrict.AssociateLabelAutoSize = False
        Me.CboDistrict.AssociateLabelHighlightOnFocus = False
        Me.CboDistrict.AssociateLabelPadding = 0
        Me.CboDistrict.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.CboDistrict.AssociateLabelText = Nothing
        Me.CboDistrict.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CboDistrict.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboDistrict.BackColor = System.Drawing.Color.LemonChiffon
        Me.CboDistrict.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.CboDistrict.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboDistrict.DropDownWidth = 300
        Me.CboDistrict.Editable = False
        Me.CboDistrict.FormattingEnabled = True
        Me.CboDistrict.GrowOnGotFocus = False
        Me.CboDistrict.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.CboDistrict.HasAssociateLabel = False
        Me.CboDistrict.IsMasterFile = False
        Me.CboDistrict.Location = New System.Drawing.Point(334, 111)
        Me.CboDistrict.Name = "CboDistrict"
        Me.CboDistrict.Size = New System.Drawing.Size(258, 21)
        Me.CboDistrict.TabIndex = 1
        Me.CboDistrict.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(283, 114)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 274
        Me.Label1.Text = "District :"
        '
        'TeltanorLabel4
        '
        Me.TeltanorLabel4.AutoSize = True
        Me.TeltanorLabel4.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel4.BorderWidth = 1.3!
        Me.TeltanorLabel4.Location = New System.Drawing.Point(437, 169)
        Me.TeltanorLabel4.Name = "TeltanorLabel4"
        Me.TeltanorLabel4.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.Size = New System.Drawing.Size(57, 13)
        Me.TeltanorLabel4.TabIndex = 276
        Me.TeltanorLabel4.Text = "Date Paid:"
        Me.TeltanorLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel4.WillDrawBorder = True
        '
        'TxtDatePaid
        '
        Me.TxtDatePaid.AllowNegativeNumbers = False
        Me.TxtDatePaid.AssociateLabel = Nothing
        Me.TxtDatePaid.AssociateLabelAutoSize = False
        Me.TxtDatePaid.AssociateLabelHighlightOnFocus = False
        Me.TxtDatePaid.AssociateLabelPadding = 0
        Me.TxtDatePaid.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.TxtDatePaid.AssociateLabelText = Nothing
        Me.TxtDatePaid.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TxtDatePaid.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtDatePaid.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TxtDatePaid.ChangeBackColorOnFocus = True
        Me.TxtDatePaid.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AllCharacters
        Me.TxtDatePaid.Editable = False
        Me.TxtDatePaid.EnforceLowerCase = False
        Me.TxtDatePaid.EnforceNormalCase = False
        Me.TxtDatePaid.EnforceUpperCase = False
        Me.TxtDatePaid.HasAssociateLabel = False
        Me.TxtDatePaid.Location = New System.Drawing.Point(500, 166)
        Me.TxtDatePaid.MaxLength = 30
        Me.TxtDatePaid.MoneyPrecision = 2
        Me.TxtDatePaid.Name = "TxtDatePaid"
        Me.TxtDatePaid.ReadOnly = True
        Me.TxtDatePaid.Size = New System.Drawing.Size(92, 20)
        Me.TxtDatePaid.StripTabsAndNewlinesFromClipboardText = False
        Me.TxtDatePaid.StripTabsFromClipboardText = True
        Me.TxtDatePaid.TabIndex = 6
        Me.TxtDatePaid.TabStop = False
        '
        'TeltanorLabel5
        '
        Me.TeltanorLabel5.AutoSize = True
        Me.TeltanorLabel5.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel5.BorderWidth = 1.3!
        Me.TeltanorLabel5.Location = New System.Drawing.Point(90, 169)
        Me.TeltanorLabel5.Name = "TeltanorLabel5"
        Me.TeltanorLabel5.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.Size = New System.Drawing.Size(40, 13)
        Me.TeltanorLabel5.TabIndex = 278
        Me.TeltanorLabel5.Text = "Status:"
        Me.TeltanorLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel5.WillDrawBorder = True
        '
        'TxtStatus
        '
        Me.TxtStatus.AllowNegativeNumbers = False
        Me.TxtStatus.AssociateLabel = Nothing
        Me.TxtStatus.AssociateLabelAutoSize = False
        Me.TxtStatus.AssociateLabelHighlightOnFocus = False
        Me.TxtStatus.AssociateLabelPadding = 0
        Me.TxtStatus.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.TxtStatus.AssociateLabelText = Nothing
        Me.TxtStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TxtStatus.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtStatus.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TxtStatus.ChangeBackColorOnFocus = True
        Me.TxtStatus.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AllCharacters
        Me.TxtStatus.Editable = False
        Me.TxtStatus.EnforceLowerCase = False
        Me.TxtStatus.EnforceNormalCase = False
        Me.TxtStatus.EnforceUpperCase = False
        Me.TxtStatus.HasAssociateLabel = False
        Me.TxtStatus.Location = New System.Drawing.Point(144, 166)
        Me.TxtStatus.MaxLength = 30
        Me.TxtStatus.MoneyPrecision = 2
        Me.TxtStatus.Name = "TxtStatus"
        Me.TxtStatus.ReadOnly = True
        Me.TxtStatus.Size = New System.Drawing.Size(92, 20)
        Me.TxtStatus.StripTabsAndNewlinesFromClipboardText = False
        Me.TxtStatus.StripTabsFromClipboardText = True
        Me.TxtStatus.TabIndex = 4
        Me.TxtStatus.TabStop = False
        '
        'DtpCancelDate
        '
        Me.DtpCancelDate.AssociateLabel = Nothing
        Me.DtpCancelDate.AssociateLabelAutoSize = False
        Me.DtpCancelDate.AssociateLabelHighlightOnFocus = False
        Me.DtpCancelDate.AssociateLabelPadding = 0
        Me.DtpCancelDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.DtpCancelDate.AssociateLabelText = Nothing
        Me.DtpCancelDate.BackColorOnUnEditable = System.Drawing.Color.LightGoldenrodYellow
        Me.DtpCancelDate.ChangeBackColorOnFocus = True
        Me.DtpCancelDate.CustomFormat = "MM/dd/yyyy"
        Me.DtpCancelDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.ShowErrorExit
        Me.DtpCancelDate.DateOnScreen = New Date(2018, 5, 16, 0, 0, 0, 0)
        Me.DtpCancelDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.YYYYMMDD
        Me.DtpCancelDate.Editable = True
        Me.DtpCancelDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpCancelDate.HasAssociateLabel = False
        Me.DtpCancelDate.Location = New System.Drawing.Point(128, 21)
        Me.DtpCancelDate.Name = "DtpCancelDate"
        Me.DtpCancelDate.Size = New System.Drawing.Size(93, 20)
        Me.DtpCancelDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.defaultStyle
        Me.DtpCancelDate.TabIndex = 0
        Me.DtpCancelDate.TabStop = False
        Me.DtpCancelDate.Value = New Date(2018, 5, 16, 0, 0, 0, 0)
        '
        'TeltanorLabel8
        '
        Me.TeltanorLabel8.AutoSize = True
        Me.TeltanorLabel8.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel8.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel8.BorderWidth = 1.3!
        Me.TeltanorLabel8.Location = New System.Drawing.Point(53, 24)
        Me.TeltanorLabel8.Name = "TeltanorLabel8"
        Me.TeltanorLabel8.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel8.Size = New System.Drawing.Size(69, 13)
        Me.TeltanorLabel8.TabIndex = 280
        Me.TeltanorLabel8.Text = "Cancel Date:"
        Me.TeltanorLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel8.WillDrawBorder = True
        '
        'TeltanorLabel7
        '
        Me.TeltanorLabel7.AutoSize = True
        Me.TeltanorLabel7.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel7.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel7.BorderWidth = 1.3!
        Me.TeltanorLabel7.Location = New System.Drawing.Point(264, 23)
        Me.TeltanorLabel7.Name = "TeltanorLabel7"
        Me.TeltanorLabel7.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel7.Size = New System.Drawing.Size(47, 13)
        Me.TeltanorLabel7.TabIndex = 282
        Me.TeltanorLabel7.Text = "Reason:"
        Me.TeltanorLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel7.WillDrawBorder = True
        '
        'TxtReason
        '
        Me.TxtReason.AllowNegativeNumbers = False
        Me.TxtReason.AssociateLabel = Nothing
        Me.TxtReason.AssociateLabelAutoSize = False
        Me.TxtReason.AssociateLabelHighlightOnFocus = False
        Me.TxtReason.AssociateLabelPadding = 0
        Me.TxtReason.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.TxtReason.AssociateLabelText = Nothing
        Me.TxtReason.BackColor = System.Drawing.Color.White
        Me.TxtReason.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtReason.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TxtReason.ChangeBackColorOnFocus = True
        Me.TxtReason.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AllCharacters
        Me.TxtReason.Cursor = System.Windows.Forms.Cursors.Default
        Me.TxtReason.Editable = True
        Me.TxtReason.EnforceLowerCase = False
        Me.TxtReason.EnforceNormalCase = False
        Me.TxtReason.EnforceUpperCase = False
        Me.TxtReason.HasAssociateLabel = False
        Me.TxtReason.Location = New System.Drawing.Point(318, 20)
        Me.TxtReason.MaxLength = 30
        Me.TxtReason.MoneyPrecision = 2
        Me.TxtReason.Name = "TxtReason"
        Me.TxtReason.Size = New System.Drawing.Size(214, 20)
        Me.TxtReason.StripTabsAndNewlinesFromClipboardText = False
        Me.TxtReason.StripTabsFromClipboardText = True
        Me.TxtReason.TabIndex = 1
        '
        'TeltanorLabel9
        '
        Me.TeltanorLabel9.AutoSize = True
        Me.TeltanorLabel9.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel9.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel9.BorderWidth = 1.3!
        Me.TeltanorLabel9.Location = New System.Drawing.Point(63, 49)
        Me.TeltanorLabel9.Name = "TeltanorLabel9"
        Me.TeltanorLabel9.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel9.Size = New System.Drawing.Size(59, 13)
        Me.TeltanorLabel9.TabIndex = 284
        Me.TeltanorLabel9.Text = "Cancel FY:"
        Me.TeltanorLabel9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel9.WillDrawBorder = True
        '
        'TxtCancelFY
        '
        Me.TxtCancelFY.AllowNegativeNumbers = False
        Me.TxtCancelFY.AssociateLabel = Nothing
        Me.TxtCancelFY.AssociateLabelAutoSize = False
        Me.TxtCancelFY.AssociateLabelHighlightOnFocus = False
        Me.TxtCancelFY.AssociateLabelPadding = 0
        Me.TxtCancelFY.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.TxtCancelFY.AssociateLabelText = Nothing
        Me.TxtCancelFY.BackColor = System.Drawing.Color.White
        Me.TxtCancelFY.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtCancelFY.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TxtCancelFY.ChangeBackColorOnFocus = True
        Me.TxtCancelFY.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.PositiveInteger
        Me.TxtCancelFY.Cursor = System.Windows.Forms.Cursors.Default
        Me.TxtCancelFY.Editable = True
        Me.TxtCancelFY.EnforceLowerCase = False
        Me.TxtCancelFY.EnforceNormalCase = False
        Me.TxtCancelFY.EnforceUpperCase = False
        Me.TxtCancelFY.HasAssociateLabel = False
        Me.TxtCancelFY.Location = New System.Drawing.Point(128, 47)
        Me.TxtCancelFY.MaxLength = 2
        Me.TxtCancelFY.MoneyPrecision = 2
        Me.TxtCancelFY.Name = "TxtCancelFY"
        Me.TxtCancelFY.Size = New System.Drawing.Size(27, 20)
        Me.TxtCancelFY.StripTabsAndNewlinesFromClipboardText = False
        Me.TxtCancelFY.StripTabsFromClipboardText = True
        Me.TxtCancelFY.TabIndex = 2
        '
        'TeltanorLabel10
        '
        Me.TeltanorLabel10.AutoSize = True
        Me.TeltanorLabel10.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel10.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel10.BorderWidth = 1.3!
        Me.TeltanorLabel10.Location = New System.Drawing.Point(216, 50)
        Me.TeltanorLabel10.Name = "TeltanorLabel10"
        Me.TeltanorLabel10.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel10.Size = New System.Drawing.Size(96, 13)
        Me.TeltanorLabel10.TabIndex = 286
        Me.TeltanorLabel10.Text = "Effective Year/Qtr:"
        Me.TeltanorLabel10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel10.WillDrawBorder = True
        '
        'TxtEffectiveYear
        '
        Me.TxtEffectiveYear.AllowNegativeNumbers = False
        Me.TxtEffectiveYear.AssociateLabel = Nothing
        Me.TxtEffectiveYear.AssociateLabelAutoSize = False
        Me.TxtEffectiveYear.AssociateLabelHighlightOnFocus = False
        Me.TxtEffectiveYear.AssociateLabelPadding = 0
        Me.TxtEffectiveYear.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.TxtEffectiveYear.AssociateLabelText = Nothing
        Me.TxtEffectiveYear.BackColor = System.Drawing.Color.White
        Me.TxtEffectiveYear.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtEffectiveYear.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TxtEffectiveYear.ChangeBackColorOnFocus = True
        Me.TxtEffectiveYear.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.PositiveInteger
        Me.TxtEffectiveYear.Cursor = System.Windows.Forms.Cursors.Default
        Me.TxtEffectiveYear.Editable = True
        Me.TxtEffectiveYear.EnforceLowerCase = False
        Me.TxtEffectiveYear.EnforceNormalCase = False
        Me.TxtEffectiveYear.EnforceUpperCase = False
        Me.TxtEffectiveYear.HasAssociateLabel = False
        Me.TxtEffectiveYear.Location = New System.Drawing.Point(318, 47)
        Me.TxtEffectiveYear.MaxLength = 2
        Me.TxtEffectiveYear.MoneyPrecision = 2
        Me.TxtEffectiveYear.Name = "TxtEffectiveYear"
        Me.TxtEffectiveYear.Size = New System.Drawing.Size(26, 20)
        Me.TxtEffectiveYear.StripTabsAndNewlinesFromClipboardText = False
        Me.TxtEffectiveYear.StripTabsFromClipboardText = True
        Me.TxtEffectiveYear.TabIndex = 3
        '
        'TxtEffectiveQtr
        '
        Me.TxtEffectiveQtr.AllowNegativeNumbers = False
        Me.TxtEffectiveQtr.AssociateLabel = Nothing
        Me.TxtEffectiveQtr.AssociateLabelAutoSize = False
        Me.TxtEffectiveQtr.AssociateLabelHighlightOnFocus = False
        Me.TxtEffectiveQtr.AssociateLabelPadding = 0
        Me.TxtEffectiveQtr.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.TxtEffectiveQtr.AssociateLabelText = Nothing
        Me.TxtEffectiveQtr.BackColor = System.Drawing.Color.White
        Me.TxtEffectiveQtr.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtEffectiveQtr.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TxtEffectiveQtr.ChangeBackColorOnFocus = True
        Me.TxtEffectiveQtr.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.PositiveInteger
        Me.TxtEffectiveQtr.Cursor = System.Windows.Forms.Cursors.Default
        Me.TxtEffectiveQtr.Editable = True
        Me.TxtEffectiveQtr.EnforceLowerCase = False
        Me.TxtEffectiveQtr.EnforceNormalCase = False
        Me.TxtEffectiveQtr.EnforceUpperCase = False
        Me.TxtEffectiveQtr.HasAssociateLabel = False
        Me.TxtEffectiveQtr.Location = New System.Drawing.Point(350, 47)
        Me.TxtEffectiveQtr.MaxLength = 1
        Me.TxtEffectiveQtr.MoneyPrecision = 2
        Me.TxtEffectiveQtr.Name = "TxtEffectiveQtr"
        Me.TxtEffectiveQtr.Size = New System.Drawing.Size(20, 20)
        Me.TxtEffectiveQtr.StripTabsAndNewlinesFromClipboardText = False
        Me.TxtEffectiveQtr.StripTabsFromClipboardText = True
        Me.TxtEffectiveQtr.TabIndex = 4
        '
        'TeltanorPanel1
        '
        Me.TeltanorPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TeltanorPanel1.BackColor = System.Drawing.Color.Silver
        Me.TeltanorPanel1.BorderColor = System.Drawing.Color.Black
        Me.TeltanorPanel1.Controls.Add(Me.TxtEffectiveQtr)
        Me.TeltanorPanel1.Controls.Add(Me.TxtReason)
        Me.TeltanorPanel1.Controls.Add(Me.TeltanorLabel10)
        Me.TeltanorPanel1.Controls.Add(Me.TeltanorLabel8)
        Me.TeltanorPanel1.Controls.Add(Me.TxtEffectiveYear)
        Me.TeltanorPanel1.Controls.Add(Me.DtpCancelDate)
        Me.TeltanorPanel1.Controls.Add(Me.TeltanorLabel9)
        Me.TeltanorPanel1.Controls.Add(Me.TeltanorLabel7)
        Me.TeltanorPanel1.Controls.Add(Me.TxtCancelFY)
        Me.TeltanorPanel1.Curvature = 10
        Me.TeltanorPanel1.Location = New System.Drawing.Point(30, 449)
        Me.TeltanorPanel1.Name = "TeltanorPanel1"
        Me.TeltanorPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.TeltanorPanel1.Size = New System.Drawing.Size(582, 82)
        Me.TeltanorPanel1.TabIndex = 288
        '
        'FrmWarrCancel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(642, 577)
        Me.Controls.Add(Me.TeltanorPanel1)
        Me.Controls.Add(Me.TeltanorLabel5)
        Me.Controls.Add(Me.TxtStatus)
        Me.Controls.Add(Me.TeltanorLabel4)
        Me.Controls.Add(Me.TxtDatePaid)
        Me.Controls.Add(Me.CboDistrict)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TeltanorLabel2)
        Me.Controls.Add(Me.TxtNetPay)
        Me.Controls.Add(Me.TeltanorLabel1)
        Me.Controls.Add(Me.TxtSSN)
        Me.Controls.Add(Me.inpMain)
        Me.Controls.Add(Me.TeltanorLabel3)
        Me.Controls.Add(Me.TxtWarrNum)
        Me.Controls.Add(Me.TeltanorLabel6)
        Me.Controls.Add(Me.TxtEmployeeName)
        Me.Controls.Add(Me.grpGrid)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.mnuMain)
        Me.Name = "FrmWarrCancel"
        Me.Text = "FrmWarrCancel"
        CType(Me._AccountsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpGrid.ResumeLayout(False)
        CType(Me.grdMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.TeltanorPanel1.ResumeLayout(False)
        Me.TeltanorPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents inpMain As TELTANORSystem.TELTANORInstaPrint
    Friend WithEvents _AccountsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents TeltanorLabel3 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TxtWarrNum As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel6 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TxtEmployeeName As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents grpGrid As System.Windows.Forms.GroupBox
    Friend WithEvents grdMain As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbGridOutput As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrintScreen As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGridOutput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TxtSSN As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TxtNetPay As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents CboDistrict As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TeltanorLabel4 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TxtDatePaid As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel5 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TxtStatus As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents DtpCancelDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents TeltanorLabel8 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel7 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TxtReason As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel9 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TxtCancelFY As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel10 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TxtEffectiveYear As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TxtEffectiveQtr As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorPanel1 As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsbW4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents MnuW4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsbDeductions As System.Windows.Forms.ToolStripButton
    Friend WithEvents MnuDeductions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsbPaylines As System.Windows.Forms.ToolStripButton
    Friend WithEvents MnuPaylines As System.Windows.Forms.ToolStripMenuItem
End Class
