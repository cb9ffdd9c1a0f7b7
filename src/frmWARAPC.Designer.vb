Imports TELTANORSystem.GUI.Controls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWARAPC
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWARAPC))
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
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbCancelWarrant = New System.Windows.Forms.ToolStripButton()
        Me.tsbViewWarrantOnlineImage = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintScreen = New System.Windows.Forms.ToolStripButton()
        Me.tsbGridOutput = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.msMain = New System.Windows.Forms.MenuStrip()
        Me.tsmFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmShowStatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmCancelWarrant = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmViewWarrantOnlineImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmPrintScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmGridOutput = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlLower = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.grdDetails = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.colRefType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRefNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAcctTitle = New TELTANORSystem.GUI.Controls.TELTANORAccountClassColumn()
        Me.colAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colInvNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colInvDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLiabFlag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUTFlag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col1099Flag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlUpper = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.lblAuditInfo = New System.Windows.Forms.Label()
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
        Me.txtVendorNo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtWarrantNo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.acctDummy = New TELTANORSystem.GUI.Controls.TELTANORAccountClass()
        Me.tsbUncancelWarrant = New System.Windows.Forms.ToolStripButton()
        Me.tsmUncancelWarrant = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsMain.SuspendLayout()
        Me.msMain.SuspendLayout()
        Me.pnlLower.SuspendLayout()
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlUpper.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMain
        '
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbExit, Me.ToolStripSeparator1, Me.tsbCancelWarrant, Me.tsbUncancelWarrant, Me.tsbViewWarrantOnlineImage, Me.ToolStripSeparator5, Me.tsbPrintScreen, Me.tsbGridOutput, Me.ToolStripSeparator3})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(682, 31)
        Me.tsMain.TabIndex = 9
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'tsbCancelWarrant
        '
        Me.tsbCancelWarrant.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCancelWarrant.Image = CType(resources.GetObject("tsbCancelWarrant.Image"), System.Drawing.Image)
        Me.tsbCancelWarrant.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancelWarrant.Name = "tsbCancelWarrant"
        Me.tsbCancelWarrant.Size = New System.Drawing.Size(28, 28)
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
        'msMain
        '
        Me.msMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.tsmOptions})
        Me.msMain.Location = New System.Drawing.Point(0, 0)
        Me.msMain.Name = "msMain"
        Me.msMain.Size = New System.Drawing.Size(682, 24)
        Me.msMain.TabIndex = 8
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
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator7, Me.tsmCancelWarrant, Me.tsmUncancelWarrant, Me.tsmViewWarrantOnlineImage, Me.ToolStripSeparator6, Me.tsmPrintScreen, Me.tsmGridOutput})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmOptions.Text = "&Options"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(260, 6)
        '
        'tsmCancelWarrant
        '
        Me.tsmCancelWarrant.Name = "tsmCancelWarrant"
        Me.tsmCancelWarrant.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.tsmCancelWarrant.Size = New System.Drawing.Size(263, 22)
        Me.tsmCancelWarrant.Text = "Cancel &warrant"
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
        'pnlLower
        '
        Me.pnlLower.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlLower.BackColor = System.Drawing.Color.DarkGray
        Me.pnlLower.BorderColor = System.Drawing.Color.Black
        Me.pnlLower.Controls.Add(Me.grdDetails)
        Me.pnlLower.Curvature = 10
        Me.pnlLower.Location = New System.Drawing.Point(12, 374)
        Me.pnlLower.Name = "pnlLower"
        Me.pnlLower.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlLower.Size = New System.Drawing.Size(657, 89)
        Me.pnlLower.TabIndex = 10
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
        Me.grdDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colRefType, Me.colRefNo, Me.colAcctTitle, Me.colAmount, Me.colInvNo, Me.colInvDate, Me.colLiabFlag, Me.colUTFlag, Me.col1099Flag})
        Me.grdDetails.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.RegularColumn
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
        Me.grdDetails.ImportColumns = 0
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
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDetails.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdDetails.RowHeadersVisible = False
        Me.grdDetails.RowHeight = 22
        Me.grdDetails.Size = New System.Drawing.Size(637, 69)
        Me.grdDetails.SmartCombo = False
        Me.grdDetails.TabIndex = 1
        Me.grdDetails.WordWrap = True
        '
        'colRefType
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colRefType.DefaultCellStyle = DataGridViewCellStyle5
        Me.colRefType.HeaderText = "Ref Type"
        Me.colRefType.Name = "colRefType"
        Me.colRefType.ReadOnly = True
        Me.colRefType.Width = 40
        '
        'colRefNo
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colRefNo.DefaultCellStyle = DataGridViewCellStyle6
        Me.colRefNo.HeaderText = "Ref No"
        Me.colRefNo.Name = "colRefNo"
        Me.colRefNo.Width = 50
        '
        'colAcctTitle
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colAcctTitle.DefaultCellStyle = DataGridViewCellStyle7
        Me.colAcctTitle.HeaderText = "Account class"
        Me.colAcctTitle.Name = "colAcctTitle"
        Me.colAcctTitle.ReadOnly = True
        Me.colAcctTitle.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colAcctTitle.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colAcctTitle.Width = 300
        '
        'colAmount
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colAmount.DefaultCellStyle = DataGridViewCellStyle8
        Me.colAmount.HeaderText = "Amount"
        Me.colAmount.Name = "colAmount"
        Me.colAmount.ReadOnly = True
        '
        'colInvNo
        '
        Me.colInvNo.FillWeight = 130.0!
        Me.colInvNo.HeaderText = "Invoice No"
        Me.colInvNo.Name = "colInvNo"
        Me.colInvNo.ReadOnly = True
        '
        'colInvDate
        '
        Me.colInvDate.HeaderText = "Invoice Date "
        Me.colInvDate.Name = "colInvDate"
        Me.colInvDate.ReadOnly = True
        '
        'colLiabFlag
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colLiabFlag.DefaultCellStyle = DataGridViewCellStyle9
        Me.colLiabFlag.HeaderText = "Liab flag"
        Me.colLiabFlag.Name = "colLiabFlag"
        Me.colLiabFlag.ReadOnly = True
        Me.colLiabFlag.Width = 50
        '
        'colUTFlag
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colUTFlag.DefaultCellStyle = DataGridViewCellStyle10
        Me.colUTFlag.HeaderText = "UT flag"
        Me.colUTFlag.Name = "colUTFlag"
        Me.colUTFlag.ReadOnly = True
        Me.colUTFlag.Width = 41
        '
        'col1099Flag
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.col1099Flag.DefaultCellStyle = DataGridViewCellStyle11
        Me.col1099Flag.HeaderText = "1099"
        Me.col1099Flag.Name = "col1099Flag"
        Me.col1099Flag.ReadOnly = True
        Me.col1099Flag.Width = 40
        '
        'pnlUpper
        '
        Me.pnlUpper.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlUpper.BackColor = System.Drawing.Color.DarkGray
        Me.pnlUpper.BorderColor = System.Drawing.Color.Black
        Me.pnlUpper.Controls.Add(Me.lblAuditInfo)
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
        Me.pnlUpper.Controls.Add(Me.txtVendorNo)
        Me.pnlUpper.Controls.Add(Me.Label1)
        Me.pnlUpper.Controls.Add(Me.txtWarrantNo)
        Me.pnlUpper.Controls.Add(Me.Label3)
        Me.pnlUpper.Controls.Add(Me.acctDummy)
        Me.pnlUpper.Curvature = 10
        Me.pnlUpper.Location = New System.Drawing.Point(12, 90)
        Me.pnlUpper.Name = "pnlUpper"
        Me.pnlUpper.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlUpper.Size = New System.Drawing.Size(657, 278)
        Me.pnlUpper.TabIndex = 1
        '
        'lblAuditInfo
        '
        Me.lblAuditInfo.BackColor = System.Drawing.Color.Cyan
        Me.lblAuditInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAuditInfo.Location = New System.Drawing.Point(386, 242)
        Me.lblAuditInfo.Name = "lblAuditInfo"
        Me.lblAuditInfo.Size = New System.Drawing.Size(230, 21)
        Me.lblAuditInfo.TabIndex = 38
        Me.lblAuditInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtActionDesc
        '
        Me.txtActionDesc.AllowNegativeNumbers = False
        Me.txtActionDesc.AssociateLabel = Nothing
        Me.txtActionDesc.AssociateLabelAutoSize = False
        Me.txtActionDesc.AssociateLabelHighlightOnFocus = False
        Me.txtActionDesc.AssociateLabelPadding = 0
        Me.txtActionDesc.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtActionDesc.AssociateLabelText = Nothing
        Me.txtActionDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtActionDesc.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtActionDesc.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtActionDesc.ChangeBackColorOnFocus = True
        Me.txtActionDesc.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Anything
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
        Me.txtActionDesc.TabIndex = 32
        Me.txtActionDesc.TabStop = False
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(9, 246)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(86, 13)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "Reason:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtActionDate
        '
        Me.txtActionDate.AllowNegativeNumbers = False
        Me.txtActionDate.AssociateLabel = Nothing
        Me.txtActionDate.AssociateLabelAutoSize = False
        Me.txtActionDate.AssociateLabelHighlightOnFocus = False
        Me.txtActionDate.AssociateLabelPadding = 0
        Me.txtActionDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtActionDate.AssociateLabelText = Nothing
        Me.txtActionDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtActionDate.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtActionDate.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtActionDate.ChangeBackColorOnFocus = True
        Me.txtActionDate.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Anything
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
        Me.txtActionDate.TabIndex = 29
        Me.txtActionDate.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(265, 215)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 13)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "Action date:"
        '
        'txtFY
        '
        Me.txtFY.AllowNegativeNumbers = False
        Me.txtFY.AssociateLabel = Nothing
        Me.txtFY.AssociateLabelAutoSize = False
        Me.txtFY.AssociateLabelHighlightOnFocus = False
        Me.txtFY.AssociateLabelPadding = 0
        Me.txtFY.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtFY.AssociateLabelText = Nothing
        Me.txtFY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFY.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFY.ChangeBackColorOnFocus = True
        Me.txtFY.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Anything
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
        Me.txtFY.TabIndex = 27
        Me.txtFY.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(173, 29)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(23, 13)
        Me.Label9.TabIndex = 28
        Me.Label9.Text = "FY:"
        '
        'txtAddress
        '
        Me.txtAddress.AllowNegativeNumbers = False
        Me.txtAddress.AssociateLabel = Nothing
        Me.txtAddress.AssociateLabelAutoSize = False
        Me.txtAddress.AssociateLabelHighlightOnFocus = False
        Me.txtAddress.AssociateLabelPadding = 0
        Me.txtAddress.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtAddress.AssociateLabelText = Nothing
        Me.txtAddress.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAddress.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAddress.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAddress.ChangeBackColorOnFocus = True
        Me.txtAddress.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Anything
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
        Me.txtAddress.Size = New System.Drawing.Size(264, 70)
        Me.txtAddress.StripTabsAndNewlinesFromClipboardText = False
        Me.txtAddress.StripTabsFromClipboardText = True
        Me.txtAddress.TabIndex = 22
        Me.txtAddress.TabStop = False
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(9, 127)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(86, 13)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Address:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtAmount
        '
        Me.txtAmount.AllowNegativeNumbers = False
        Me.txtAmount.AssociateLabel = Nothing
        Me.txtAmount.AssociateLabelAutoSize = False
        Me.txtAmount.AssociateLabelHighlightOnFocus = False
        Me.txtAmount.AssociateLabelPadding = 0
        Me.txtAmount.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtAmount.AssociateLabelText = Nothing
        Me.txtAmount.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAmount.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAmount.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAmount.ChangeBackColorOnFocus = True
        Me.txtAmount.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Anything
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
        Me.txtAmount.TabIndex = 17
        Me.txtAmount.TabStop = False
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(396, 29)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Amount:"
        '
        'txtStatus
        '
        Me.txtStatus.AllowNegativeNumbers = False
        Me.txtStatus.AssociateLabel = Nothing
        Me.txtStatus.AssociateLabelAutoSize = False
        Me.txtStatus.AssociateLabelHighlightOnFocus = False
        Me.txtStatus.AssociateLabelPadding = 0
        Me.txtStatus.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStatus.AssociateLabelText = Nothing
        Me.txtStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStatus.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStatus.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStatus.ChangeBackColorOnFocus = True
        Me.txtStatus.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Anything
        Me.txtStatus.Editable = False
        Me.txtStatus.EnforceLowerCase = False
        Me.txtStatus.EnforceNormalCase = False
        Me.txtStatus.EnforceUpperCase = False
        Me.txtStatus.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatus.HasAssociateLabel = False
        Me.txtStatus.Location = New System.Drawing.Point(101, 211)
        Me.txtStatus.MaxLength = 1000
        Me.txtStatus.MoneyPrecision = 2
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.ReadOnly = True
        Me.txtStatus.Size = New System.Drawing.Size(148, 21)
        Me.txtStatus.StripTabsAndNewlinesFromClipboardText = False
        Me.txtStatus.StripTabsFromClipboardText = True
        Me.txtStatus.TabIndex = 15
        Me.txtStatus.TabStop = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(9, 215)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Status:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtDate
        '
        Me.txtDate.AllowNegativeNumbers = False
        Me.txtDate.AssociateLabel = Nothing
        Me.txtDate.AssociateLabelAutoSize = False
        Me.txtDate.AssociateLabelHighlightOnFocus = False
        Me.txtDate.AssociateLabelPadding = 0
        Me.txtDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtDate.AssociateLabelText = Nothing
        Me.txtDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDate.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDate.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDate.ChangeBackColorOnFocus = True
        Me.txtDate.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Anything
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
        Me.txtDate.TabIndex = 13
        Me.txtDate.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(253, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Date:"
        '
        'txtDistrict
        '
        Me.txtDistrict.AllowNegativeNumbers = False
        Me.txtDistrict.AssociateLabel = Nothing
        Me.txtDistrict.AssociateLabelAutoSize = False
        Me.txtDistrict.AssociateLabelHighlightOnFocus = False
        Me.txtDistrict.AssociateLabelPadding = 0
        Me.txtDistrict.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtDistrict.AssociateLabelText = Nothing
        Me.txtDistrict.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDistrict.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDistrict.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDistrict.ChangeBackColorOnFocus = True
        Me.txtDistrict.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Anything
        Me.txtDistrict.Editable = False
        Me.txtDistrict.EnforceLowerCase = False
        Me.txtDistrict.EnforceNormalCase = False
        Me.txtDistrict.EnforceUpperCase = False
        Me.txtDistrict.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDistrict.HasAssociateLabel = False
        Me.txtDistrict.Location = New System.Drawing.Point(101, 96)
        Me.txtDistrict.MaxLength = 1000
        Me.txtDistrict.MoneyPrecision = 2
        Me.txtDistrict.Name = "txtDistrict"
        Me.txtDistrict.ReadOnly = True
        Me.txtDistrict.Size = New System.Drawing.Size(264, 21)
        Me.txtDistrict.StripTabsAndNewlinesFromClipboardText = False
        Me.txtDistrict.StripTabsFromClipboardText = True
        Me.txtDistrict.TabIndex = 11
        Me.txtDistrict.TabStop = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(9, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "District:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtName
        '
        Me.txtName.AllowNegativeNumbers = False
        Me.txtName.AssociateLabel = Nothing
        Me.txtName.AssociateLabelAutoSize = False
        Me.txtName.AssociateLabelHighlightOnFocus = False
        Me.txtName.AssociateLabelPadding = 0
        Me.txtName.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtName.AssociateLabelText = Nothing
        Me.txtName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtName.ChangeBackColorOnFocus = True
        Me.txtName.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Anything
        Me.txtName.Editable = False
        Me.txtName.EnforceLowerCase = False
        Me.txtName.EnforceNormalCase = False
        Me.txtName.EnforceUpperCase = False
        Me.txtName.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.HasAssociateLabel = False
        Me.txtName.Location = New System.Drawing.Point(223, 60)
        Me.txtName.MaxLength = 30
        Me.txtName.MoneyPrecision = 2
        Me.txtName.Name = "txtName"
        Me.txtName.ReadOnly = True
        Me.txtName.Size = New System.Drawing.Size(264, 21)
        Me.txtName.StripTabsAndNewlinesFromClipboardText = False
        Me.txtName.StripTabsFromClipboardText = True
        Me.txtName.TabIndex = 9
        Me.txtName.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(179, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Name:"
        '
        'txtVendorNo
        '
        Me.txtVendorNo.AllowNegativeNumbers = False
        Me.txtVendorNo.AssociateLabel = Nothing
        Me.txtVendorNo.AssociateLabelAutoSize = False
        Me.txtVendorNo.AssociateLabelHighlightOnFocus = False
        Me.txtVendorNo.AssociateLabelPadding = 0
        Me.txtVendorNo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtVendorNo.AssociateLabelText = Nothing
        Me.txtVendorNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtVendorNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtVendorNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtVendorNo.ChangeBackColorOnFocus = True
        Me.txtVendorNo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Anything
        Me.txtVendorNo.Editable = False
        Me.txtVendorNo.EnforceLowerCase = False
        Me.txtVendorNo.EnforceNormalCase = False
        Me.txtVendorNo.EnforceUpperCase = False
        Me.txtVendorNo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVendorNo.HasAssociateLabel = False
        Me.txtVendorNo.Location = New System.Drawing.Point(101, 60)
        Me.txtVendorNo.MaxLength = 9
        Me.txtVendorNo.MoneyPrecision = 2
        Me.txtVendorNo.Name = "txtVendorNo"
        Me.txtVendorNo.ReadOnly = True
        Me.txtVendorNo.Size = New System.Drawing.Size(72, 21)
        Me.txtVendorNo.StripTabsAndNewlinesFromClipboardText = False
        Me.txtVendorNo.StripTabsFromClipboardText = True
        Me.txtVendorNo.TabIndex = 7
        Me.txtVendorNo.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(9, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Vendor number:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtWarrantNo
        '
        Me.txtWarrantNo.AllowNegativeNumbers = False
        Me.txtWarrantNo.AssociateLabel = Nothing
        Me.txtWarrantNo.AssociateLabelAutoSize = False
        Me.txtWarrantNo.AssociateLabelHighlightOnFocus = False
        Me.txtWarrantNo.AssociateLabelPadding = 0
        Me.txtWarrantNo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtWarrantNo.AssociateLabelText = Nothing
        Me.txtWarrantNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWarrantNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWarrantNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWarrantNo.ChangeBackColorOnFocus = True
        Me.txtWarrantNo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Integer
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
        Me.txtWarrantNo.TabIndex = 2
        Me.txtWarrantNo.TabStop = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(9, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Warrant number:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        Me.acctDummy.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.acctDummy.AssociateLabelText = "Set Fields"
        Me.acctDummy.BackColor = System.Drawing.Color.White
        Me.acctDummy.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.acctDummy.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.acctDummy.ChangeBackColorOnFocus = True
        Me.acctDummy.ClipText = ""
        Me.acctDummy.DataName = "Account"
        Me.acctDummy.Editable = True
        Me.acctDummy.FldCount = 0
        Me.acctDummy.FldPresetAllFields = ""
        Me.acctDummy.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.acctDummy.FormattedText = ""
        Me.acctDummy.FormattingEnabled = True
        Me.acctDummy.GrowOnGotFocus = False
        Me.acctDummy.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.GrowToRight
        Me.acctDummy.HasAssociateLabel = False
        Me.acctDummy.HeaderToolTip = "([Shift]+F1 for Help)"
        Me.acctDummy.IsMasterFile = False
        Me.acctDummy.Location = New System.Drawing.Point(448, 212)
        Me.acctDummy.Name = "acctDummy"
        Me.acctDummy.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.acctDummy.PseudoMode = False
        Me.acctDummy.SelLength = 0
        Me.acctDummy.SelStart = 0
        Me.acctDummy.Size = New System.Drawing.Size(88, 22)
        Me.acctDummy.TabIndex = 20
        Me.acctDummy.Visible = False
        '
        'tsbUncancelWarrant
        '
        Me.tsbUncancelWarrant.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbUncancelWarrant.Image = CType(resources.GetObject("tsbUncancelWarrant.Image"), System.Drawing.Image)
        Me.tsbUncancelWarrant.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUncancelWarrant.Name = "tsbUncancelWarrant"
        Me.tsbUncancelWarrant.Size = New System.Drawing.Size(28, 28)
        Me.tsbUncancelWarrant.Text = "ToolStripButton1"
        '
        'tsmUncancelWarrant
        '
        Me.tsmUncancelWarrant.Name = "tsmUncancelWarrant"
        Me.tsmUncancelWarrant.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.tsmUncancelWarrant.Size = New System.Drawing.Size(263, 22)
        Me.tsmUncancelWarrant.Text = "&Uncancel warrant"
        '
        'frmWARAPC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(682, 511)
        Me.Controls.Add(Me.pnlLower)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.msMain)
        Me.Controls.Add(Me.pnlUpper)
        Me.MinimumSize = New System.Drawing.Size(698, 549)
        Me.Name = "frmWARAPC"
        Me.Text = "Accounts Payable Warrant Cancel (WARAPC)"
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.msMain.ResumeLayout(False)
        Me.msMain.PerformLayout()
        Me.pnlLower.ResumeLayout(False)
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlUpper.ResumeLayout(False)
        Me.pnlUpper.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pnlUpper As TELTANORPanel
    Friend WithEvents txtWarrantNo As TELTANORTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbPrintScreen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbCancelWarrant As System.Windows.Forms.ToolStripButton
    Friend WithEvents msMain As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmShowStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmPrintScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmCancelWarrant As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtVendorNo As TELTANORTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtName As TELTANORTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDistrict As TELTANORTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDate As TELTANORTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtStatus As TELTANORTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtAmount As TELTANORTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pnlLower As TELTANORPanel
    Friend WithEvents grdDetails As TELTANORGridNET
    Friend WithEvents acctDummy As TELTANORAccountClass
    Friend WithEvents txtAddress As TELTANORTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tsbGridOutput As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmGridOutput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtFY As TELTANORTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtActionDate As TELTANORTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtActionDesc As TELTANORTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tsbViewWarrantOnlineImage As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmViewWarrantOnlineImage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblAuditInfo As System.Windows.Forms.Label
    Friend WithEvents colRefType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRefNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAcctTitle As TELTANORSystem.GUI.Controls.TELTANORAccountClassColumn
    Friend WithEvents colAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colInvNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colInvDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLiabFlag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUTFlag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col1099Flag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tsbUncancelWarrant As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmUncancelWarrant As System.Windows.Forms.ToolStripMenuItem
End Class
