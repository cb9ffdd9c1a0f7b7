Partial Class frmWARAPH
	Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWARAPH))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlUpper = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.UcVendorDisplay1 = New ucVendorDisplay()
        Me.qdpDatePaid = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.qacAccount = New TELTANORSystem.GUI.Controls.TELTANORAccountClass()
        Me.txtActionDesc = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.cmbDistrict = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtAmount = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtAddress = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtActionDate = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtStatus = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtWarrantNo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtDistrict = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtEnteredDate = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtName = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.qlDistrictName = New System.Windows.Forms.Label()
        Me.txtVendorNo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbSaveAndReturn = New System.Windows.Forms.ToolStripButton()
        Me.tsbSaveAndStay = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbDeleteWarrant = New System.Windows.Forms.ToolStripButton()
        Me.tsbAdd = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbClear = New System.Windows.Forms.ToolStripButton()
        Me.tsbClearAccounts = New System.Windows.Forms.ToolStripButton()
        Me.tsbRemoveSelectedAccountRow = New System.Windows.Forms.ToolStripButton()
        Me.tsbAddAccountRow = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrintScreen = New System.Windows.Forms.ToolStripButton()
        Me.tsbGridOutput = New System.Windows.Forms.ToolStripButton()
        Me.msMain = New System.Windows.Forms.MenuStrip()
        Me.tsmFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmShowStatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmDeleteWarrant = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSaveAndReturn = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveAndStay = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClearAccounts = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAddAccountRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRemoveSelectedAccountRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmPrintScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmGridOutput = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlLower = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.grdDetails = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.colAcctLookup = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.colAcctNumber = New TELTANORSystem.GUI.Controls.TELTANORAccountClassColumn()
        Me.colPayment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLiabFlag = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colUTFlag = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colUTAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col1099 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colPONumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPOLine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtTotalPayment = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtTotalUseTax = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.pnlUpper.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tsMain.SuspendLayout()
        Me.msMain.SuspendLayout()
        Me.pnlLower.SuspendLayout()
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlUpper
        '
        Me.pnlUpper.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlUpper.BackColor = System.Drawing.SystemColors.Control
        Me.pnlUpper.BorderColor = System.Drawing.Color.Black
        Me.pnlUpper.Controls.Add(Me.UcVendorDisplay1)
        Me.pnlUpper.Controls.Add(Me.qdpDatePaid)
        Me.pnlUpper.Controls.Add(Me.Panel1)
        Me.pnlUpper.Controls.Add(Me.txtActionDesc)
        Me.pnlUpper.Controls.Add(Me.cmbDistrict)
        Me.pnlUpper.Controls.Add(Me.Label11)
        Me.pnlUpper.Controls.Add(Me.txtAmount)
        Me.pnlUpper.Controls.Add(Me.txtAddress)
        Me.pnlUpper.Controls.Add(Me.txtFY)
        Me.pnlUpper.Controls.Add(Me.Label8)
        Me.pnlUpper.Controls.Add(Me.txtActionDate)
        Me.pnlUpper.Controls.Add(Me.Label7)
        Me.pnlUpper.Controls.Add(Me.Label10)
        Me.pnlUpper.Controls.Add(Me.Label9)
        Me.pnlUpper.Controls.Add(Me.txtStatus)
        Me.pnlUpper.Controls.Add(Me.Label6)
        Me.pnlUpper.Controls.Add(Me.txtWarrantNo)
        Me.pnlUpper.Controls.Add(Me.txtDistrict)
        Me.pnlUpper.Controls.Add(Me.txtEnteredDate)
        Me.pnlUpper.Controls.Add(Me.txtName)
        Me.pnlUpper.Controls.Add(Me.Label5)
        Me.pnlUpper.Controls.Add(Me.Label14)
        Me.pnlUpper.Controls.Add(Me.Label4)
        Me.pnlUpper.Controls.Add(Me.Label2)
        Me.pnlUpper.Controls.Add(Me.Label13)
        Me.pnlUpper.Controls.Add(Me.qlDistrictName)
        Me.pnlUpper.Controls.Add(Me.txtVendorNo)
        Me.pnlUpper.Controls.Add(Me.Label1)
        Me.pnlUpper.Controls.Add(Me.Label3)
        Me.pnlUpper.Curvature = 10
        Me.pnlUpper.Location = New System.Drawing.Point(16, 111)
        Me.pnlUpper.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlUpper.Name = "pnlUpper"
        Me.pnlUpper.Padding = New System.Windows.Forms.Padding(13, 12, 13, 12)
        Me.pnlUpper.Size = New System.Drawing.Size(900, 292)
        Me.pnlUpper.TabIndex = 0
        '
        'UcVendorDisplay1
        '
        Me.UcVendorDisplay1.BackColor = System.Drawing.SystemColors.Control
        Me.UcVendorDisplay1.Location = New System.Drawing.Point(16, 114)
        Me.UcVendorDisplay1.Margin = New System.Windows.Forms.Padding(5)
        Me.UcVendorDisplay1.Name = "UcVendorDisplay1"
        Me.UcVendorDisplay1.Size = New System.Drawing.Size(828, 164)
        Me.UcVendorDisplay1.TabIndex = 13
        '
        'qdpDatePaid
        '
        Me.qdpDatePaid.AssociateLabel = Nothing
        Me.qdpDatePaid.AssociateLabelAutoSize = False
        Me.qdpDatePaid.AssociateLabelHighlightOnFocus = False
        Me.qdpDatePaid.AssociateLabelPadding = 0
        Me.qdpDatePaid.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcLeft
        Me.qdpDatePaid.AssociateLabelText = Nothing
        Me.qdpDatePaid.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdpDatePaid.ChangeBackColorOnFocus = True
        Me.qdpDatePaid.CustomFormat = "MM/dd/yyyy"
        Me.qdpDatePaid.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.qcNone
        Me.qdpDatePaid.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.qcDateOnly
        Me.qdpDatePaid.Editable = True
        Me.qdpDatePaid.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdpDatePaid.HasAssociateLabel = False
        Me.qdpDatePaid.Location = New System.Drawing.Point(327, 13)
        Me.qdpDatePaid.Margin = New System.Windows.Forms.Padding(4)
        Me.qdpDatePaid.Name = "qdpDatePaid"
        Me.qdpDatePaid.Size = New System.Drawing.Size(124, 22)
        Me.qdpDatePaid.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Styled
        Me.qdpDatePaid.TabIndex = 3
        Me.qdpDatePaid.TabStop = False
        Me.qdpDatePaid.Value = New Date(2010, 3, 10, 0, 0, 0, 0)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.qacAccount)
        Me.Panel1.Location = New System.Drawing.Point(865, 114)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(172, 78)
        Me.Panel1.TabIndex = 30
        Me.Panel1.Visible = False
        '
        'qacAccount
        '
        Me.qacAccount.AcctTitle = ""
        Me.qacAccount.AllowDropList = False
        Me.qacAccount.AllowLookUp = False
        Me.qacAccount.AllowPseudo = True
        Me.qacAccount.AllowQuestionMark = False
        Me.qacAccount.AllowQuestionMarksHistory = False
        Me.qacAccount.AssociateLabelAutoSize = False
        Me.qacAccount.AssociateLabelHighlightOnFocus = True
        Me.qacAccount.AssociateLabelPadding = 5
        Me.qacAccount.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcTop
        Me.qacAccount.AssociateLabelText = "Set Fields"
        Me.qacAccount.BackColor = System.Drawing.Color.White
        Me.qacAccount.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qacAccount.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qacAccount.ChangeBackColorOnFocus = True
        Me.qacAccount.ClipText = ""
        Me.qacAccount.DataName = "Account"
        Me.qacAccount.Editable = True
        Me.qacAccount.FldCount = 0
        Me.qacAccount.FldPresetAllFields = ""
        Me.qacAccount.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.qacAccount.FormattedText = ""
        Me.qacAccount.FormattingEnabled = True
        Me.qacAccount.GrowOnGotFocus = False
        Me.qacAccount.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.qcNoGrow
        Me.qacAccount.HasAssociateLabel = True
        Me.qacAccount.IsMasterFile = False
        Me.qacAccount.Location = New System.Drawing.Point(4, 39)
        Me.qacAccount.Margin = New System.Windows.Forms.Padding(4)
        Me.qacAccount.Name = "qacAccount"
        Me.qacAccount.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.qacAccount.PseudoMode = False
        Me.qacAccount.SelLength = 0
        Me.qacAccount.SelStart = 0
        Me.qacAccount.Size = New System.Drawing.Size(157, 25)
        Me.qacAccount.TabIndex = 28
        '
        'txtActionDesc
        '
        Me.txtActionDesc.AllowNegativeNumbers = False
        Me.txtActionDesc.AssociateLabel = Nothing
        Me.txtActionDesc.AssociateLabelAutoSize = False
        Me.txtActionDesc.AssociateLabelHighlightOnFocus = False
        Me.txtActionDesc.AssociateLabelPadding = 0
        Me.txtActionDesc.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcLeft
        Me.txtActionDesc.AssociateLabelText = Nothing
        Me.txtActionDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtActionDesc.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtActionDesc.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtActionDesc.ChangeBackColorOnFocus = True
        Me.txtActionDesc.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Unrestricted
        Me.txtActionDesc.Editable = False
        Me.txtActionDesc.EnforceLowerCase = False
        Me.txtActionDesc.EnforceNormalCase = False
        Me.txtActionDesc.EnforceUpperCase = False
        Me.txtActionDesc.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtActionDesc.HasAssociateLabel = False
        Me.txtActionDesc.Location = New System.Drawing.Point(135, 81)
        Me.txtActionDesc.Margin = New System.Windows.Forms.Padding(4)
        Me.txtActionDesc.MaxLength = 30
        Me.txtActionDesc.MoneyPrecision = 2
        Me.txtActionDesc.Name = "txtActionDesc"
        Me.txtActionDesc.ReadOnly = True
        Me.txtActionDesc.Size = New System.Drawing.Size(351, 24)
        Me.txtActionDesc.TabIndex = 10
        '
        'cmbDistrict
        '
        Me.cmbDistrict.AssociateLabel = Nothing
        Me.cmbDistrict.AssociateLabelAutoSize = False
        Me.cmbDistrict.AssociateLabelHighlightOnFocus = False
        Me.cmbDistrict.AssociateLabelPadding = 0
        Me.cmbDistrict.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcLeft
        Me.cmbDistrict.AssociateLabelText = Nothing
        Me.cmbDistrict.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbDistrict.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbDistrict.BackColor = System.Drawing.Color.White
        Me.cmbDistrict.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbDistrict.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDistrict.Editable = True
        Me.cmbDistrict.FormattingEnabled = True
        Me.cmbDistrict.GrowOnGotFocus = False
        Me.cmbDistrict.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.qcNoGrow
        Me.cmbDistrict.HasAssociateLabel = False
        Me.cmbDistrict.IsMasterFile = False
        Me.cmbDistrict.Location = New System.Drawing.Point(135, 45)
        Me.cmbDistrict.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbDistrict.Name = "cmbDistrict"
        Me.cmbDistrict.Size = New System.Drawing.Size(59, 24)
        Me.cmbDistrict.TabIndex = 7
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(60, 84)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 16)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Desc:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAmount
        '
        Me.txtAmount.AllowNegativeNumbers = False
        Me.txtAmount.AssociateLabel = Nothing
        Me.txtAmount.AssociateLabelAutoSize = False
        Me.txtAmount.AssociateLabelHighlightOnFocus = False
        Me.txtAmount.AssociateLabelPadding = 0
        Me.txtAmount.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcLeft
        Me.txtAmount.AssociateLabelText = Nothing
        Me.txtAmount.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAmount.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAmount.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAmount.ChangeBackColorOnFocus = True
        Me.txtAmount.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Unrestricted
        Me.txtAmount.Editable = False
        Me.txtAmount.EnforceLowerCase = False
        Me.txtAmount.EnforceNormalCase = False
        Me.txtAmount.EnforceUpperCase = False
        Me.txtAmount.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmount.HasAssociateLabel = False
        Me.txtAmount.Location = New System.Drawing.Point(767, 13)
        Me.txtAmount.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAmount.MaxLength = 1000
        Me.txtAmount.MoneyPrecision = 2
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.ReadOnly = True
        Me.txtAmount.Size = New System.Drawing.Size(117, 24)
        Me.txtAmount.TabIndex = 15
        Me.txtAmount.TabStop = False
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAddress
        '
        Me.txtAddress.AllowNegativeNumbers = False
        Me.txtAddress.AssociateLabel = Nothing
        Me.txtAddress.AssociateLabelAutoSize = False
        Me.txtAddress.AssociateLabelHighlightOnFocus = False
        Me.txtAddress.AssociateLabelPadding = 0
        Me.txtAddress.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcLeft
        Me.txtAddress.AssociateLabelText = Nothing
        Me.txtAddress.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAddress.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAddress.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAddress.ChangeBackColorOnFocus = True
        Me.txtAddress.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Unrestricted
        Me.txtAddress.Editable = False
        Me.txtAddress.EnforceLowerCase = False
        Me.txtAddress.EnforceNormalCase = False
        Me.txtAddress.EnforceUpperCase = False
        Me.txtAddress.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress.HasAssociateLabel = False
        Me.txtAddress.Location = New System.Drawing.Point(1133, 97)
        Me.txtAddress.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAddress.MaxLength = 30
        Me.txtAddress.MoneyPrecision = 2
        Me.txtAddress.Multiline = True
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.ReadOnly = True
        Me.txtAddress.Size = New System.Drawing.Size(31, 25)
        Me.txtAddress.TabIndex = 21
        Me.txtAddress.TabStop = False
        Me.txtAddress.Visible = False
        '
        'txtFY
        '
        Me.txtFY.AllowNegativeNumbers = False
        Me.txtFY.AssociateLabel = Nothing
        Me.txtFY.AssociateLabelAutoSize = False
        Me.txtFY.AssociateLabelHighlightOnFocus = False
        Me.txtFY.AssociateLabelPadding = 0
        Me.txtFY.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcLeft
        Me.txtFY.AssociateLabelText = Nothing
        Me.txtFY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFY.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFY.ChangeBackColorOnFocus = True
        Me.txtFY.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Unrestricted
        Me.txtFY.Editable = False
        Me.txtFY.EnforceLowerCase = False
        Me.txtFY.EnforceNormalCase = False
        Me.txtFY.EnforceUpperCase = False
        Me.txtFY.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFY.HasAssociateLabel = False
        Me.txtFY.Location = New System.Drawing.Point(1133, 164)
        Me.txtFY.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFY.MaxLength = 8
        Me.txtFY.MoneyPrecision = 2
        Me.txtFY.Name = "txtFY"
        Me.txtFY.ReadOnly = True
        Me.txtFY.Size = New System.Drawing.Size(31, 24)
        Me.txtFY.TabIndex = 25
        Me.txtFY.TabStop = False
        Me.txtFY.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(1061, 102)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 17)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Address:"
        Me.Label8.Visible = False
        '
        'txtActionDate
        '
        Me.txtActionDate.AllowNegativeNumbers = False
        Me.txtActionDate.AssociateLabel = Nothing
        Me.txtActionDate.AssociateLabelAutoSize = False
        Me.txtActionDate.AssociateLabelHighlightOnFocus = False
        Me.txtActionDate.AssociateLabelPadding = 0
        Me.txtActionDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcLeft
        Me.txtActionDate.AssociateLabelText = Nothing
        Me.txtActionDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtActionDate.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtActionDate.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtActionDate.ChangeBackColorOnFocus = True
        Me.txtActionDate.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Unrestricted
        Me.txtActionDate.Editable = False
        Me.txtActionDate.EnforceLowerCase = False
        Me.txtActionDate.EnforceNormalCase = False
        Me.txtActionDate.EnforceUpperCase = False
        Me.txtActionDate.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtActionDate.HasAssociateLabel = False
        Me.txtActionDate.Location = New System.Drawing.Point(561, 13)
        Me.txtActionDate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtActionDate.MaxLength = 8
        Me.txtActionDate.MoneyPrecision = 2
        Me.txtActionDate.Name = "txtActionDate"
        Me.txtActionDate.ReadOnly = True
        Me.txtActionDate.Size = New System.Drawing.Size(117, 24)
        Me.txtActionDate.TabIndex = 5
        Me.txtActionDate.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(697, 16)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 17)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Amount:"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(460, 16)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(99, 16)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Date Entered:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(1097, 169)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 16)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "FY:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label9.Visible = False
        '
        'txtStatus
        '
        Me.txtStatus.AllowNegativeNumbers = False
        Me.txtStatus.AssociateLabel = Nothing
        Me.txtStatus.AssociateLabelAutoSize = False
        Me.txtStatus.AssociateLabelHighlightOnFocus = False
        Me.txtStatus.AssociateLabelPadding = 0
        Me.txtStatus.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcLeft
        Me.txtStatus.AssociateLabelText = Nothing
        Me.txtStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStatus.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStatus.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStatus.ChangeBackColorOnFocus = True
        Me.txtStatus.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Unrestricted
        Me.txtStatus.Editable = False
        Me.txtStatus.EnforceLowerCase = False
        Me.txtStatus.EnforceNormalCase = False
        Me.txtStatus.EnforceUpperCase = False
        Me.txtStatus.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatus.HasAssociateLabel = False
        Me.txtStatus.Location = New System.Drawing.Point(572, 81)
        Me.txtStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.txtStatus.MaxLength = 1000
        Me.txtStatus.MoneyPrecision = 2
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.ReadOnly = True
        Me.txtStatus.Size = New System.Drawing.Size(196, 24)
        Me.txtStatus.TabIndex = 12
        Me.txtStatus.TabStop = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(507, 84)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 16)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Status:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtWarrantNo
        '
        Me.txtWarrantNo.AllowNegativeNumbers = False
        Me.txtWarrantNo.AssociateLabel = Nothing
        Me.txtWarrantNo.AssociateLabelAutoSize = False
        Me.txtWarrantNo.AssociateLabelHighlightOnFocus = False
        Me.txtWarrantNo.AssociateLabelPadding = 0
        Me.txtWarrantNo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcLeft
        Me.txtWarrantNo.AssociateLabelText = Nothing
        Me.txtWarrantNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWarrantNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWarrantNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWarrantNo.ChangeBackColorOnFocus = True
        Me.txtWarrantNo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtWarrantNo.Editable = False
        Me.txtWarrantNo.EnforceLowerCase = False
        Me.txtWarrantNo.EnforceNormalCase = False
        Me.txtWarrantNo.EnforceUpperCase = False
        Me.txtWarrantNo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWarrantNo.HasAssociateLabel = False
        Me.txtWarrantNo.Location = New System.Drawing.Point(135, 12)
        Me.txtWarrantNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtWarrantNo.MaxLength = 8
        Me.txtWarrantNo.MoneyPrecision = 2
        Me.txtWarrantNo.Name = "txtWarrantNo"
        Me.txtWarrantNo.ReadOnly = True
        Me.txtWarrantNo.Size = New System.Drawing.Size(88, 24)
        Me.txtWarrantNo.TabIndex = 1
        '
        'txtDistrict
        '
        Me.txtDistrict.AllowNegativeNumbers = False
        Me.txtDistrict.AssociateLabel = Nothing
        Me.txtDistrict.AssociateLabelAutoSize = False
        Me.txtDistrict.AssociateLabelHighlightOnFocus = False
        Me.txtDistrict.AssociateLabelPadding = 0
        Me.txtDistrict.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcLeft
        Me.txtDistrict.AssociateLabelText = Nothing
        Me.txtDistrict.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDistrict.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDistrict.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDistrict.ChangeBackColorOnFocus = True
        Me.txtDistrict.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Unrestricted
        Me.txtDistrict.Editable = False
        Me.txtDistrict.EnforceLowerCase = False
        Me.txtDistrict.EnforceNormalCase = False
        Me.txtDistrict.EnforceUpperCase = False
        Me.txtDistrict.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDistrict.HasAssociateLabel = False
        Me.txtDistrict.Location = New System.Drawing.Point(1133, 130)
        Me.txtDistrict.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDistrict.MaxLength = 1000
        Me.txtDistrict.MoneyPrecision = 2
        Me.txtDistrict.Name = "txtDistrict"
        Me.txtDistrict.ReadOnly = True
        Me.txtDistrict.Size = New System.Drawing.Size(31, 24)
        Me.txtDistrict.TabIndex = 23
        Me.txtDistrict.TabStop = False
        Me.txtDistrict.Visible = False
        '
        'txtEnteredDate
        '
        Me.txtEnteredDate.AllowNegativeNumbers = False
        Me.txtEnteredDate.AssociateLabel = Nothing
        Me.txtEnteredDate.AssociateLabelAutoSize = False
        Me.txtEnteredDate.AssociateLabelHighlightOnFocus = False
        Me.txtEnteredDate.AssociateLabelPadding = 0
        Me.txtEnteredDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcLeft
        Me.txtEnteredDate.AssociateLabelText = Nothing
        Me.txtEnteredDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtEnteredDate.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtEnteredDate.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtEnteredDate.ChangeBackColorOnFocus = True
        Me.txtEnteredDate.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Unrestricted
        Me.txtEnteredDate.Editable = False
        Me.txtEnteredDate.EnforceLowerCase = False
        Me.txtEnteredDate.EnforceNormalCase = False
        Me.txtEnteredDate.EnforceUpperCase = False
        Me.txtEnteredDate.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEnteredDate.HasAssociateLabel = False
        Me.txtEnteredDate.Location = New System.Drawing.Point(1133, 197)
        Me.txtEnteredDate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEnteredDate.MaxLength = 8
        Me.txtEnteredDate.MoneyPrecision = 2
        Me.txtEnteredDate.Name = "txtEnteredDate"
        Me.txtEnteredDate.ReadOnly = True
        Me.txtEnteredDate.Size = New System.Drawing.Size(31, 24)
        Me.txtEnteredDate.TabIndex = 27
        Me.txtEnteredDate.TabStop = False
        Me.txtEnteredDate.Visible = False
        '
        'txtName
        '
        Me.txtName.AllowNegativeNumbers = False
        Me.txtName.AssociateLabel = Nothing
        Me.txtName.AssociateLabelAutoSize = False
        Me.txtName.AssociateLabelHighlightOnFocus = False
        Me.txtName.AssociateLabelPadding = 0
        Me.txtName.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcLeft
        Me.txtName.AssociateLabelText = Nothing
        Me.txtName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtName.ChangeBackColorOnFocus = True
        Me.txtName.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Unrestricted
        Me.txtName.Editable = False
        Me.txtName.EnforceLowerCase = False
        Me.txtName.EnforceNormalCase = False
        Me.txtName.EnforceUpperCase = False
        Me.txtName.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.HasAssociateLabel = False
        Me.txtName.Location = New System.Drawing.Point(1133, 64)
        Me.txtName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtName.MaxLength = 30
        Me.txtName.MoneyPrecision = 2
        Me.txtName.Name = "txtName"
        Me.txtName.ReadOnly = True
        Me.txtName.Size = New System.Drawing.Size(31, 24)
        Me.txtName.TabIndex = 19
        Me.txtName.TabStop = False
        Me.txtName.Visible = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(244, 16)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 16)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Date Paid:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(1051, 202)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 16)
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "Date Paid:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label14.Visible = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(1063, 135)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 16)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "District:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(1075, 69)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 17)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Name:"
        Me.Label2.Visible = False
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(69, 49)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(63, 16)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "District:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'qlDistrictName
        '
        Me.qlDistrictName.AutoSize = True
        Me.qlDistrictName.Location = New System.Drawing.Point(203, 48)
        Me.qlDistrictName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.qlDistrictName.Name = "qlDistrictName"
        Me.qlDistrictName.Size = New System.Drawing.Size(92, 17)
        Me.qlDistrictName.TabIndex = 8
        Me.qlDistrictName.Text = "District Name"
        Me.qlDistrictName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVendorNo
        '
        Me.txtVendorNo.AllowNegativeNumbers = False
        Me.txtVendorNo.AssociateLabel = Nothing
        Me.txtVendorNo.AssociateLabelAutoSize = False
        Me.txtVendorNo.AssociateLabelHighlightOnFocus = False
        Me.txtVendorNo.AssociateLabelPadding = 0
        Me.txtVendorNo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcLeft
        Me.txtVendorNo.AssociateLabelText = Nothing
        Me.txtVendorNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtVendorNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtVendorNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtVendorNo.ChangeBackColorOnFocus = True
        Me.txtVendorNo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Unrestricted
        Me.txtVendorNo.Editable = False
        Me.txtVendorNo.EnforceLowerCase = False
        Me.txtVendorNo.EnforceNormalCase = False
        Me.txtVendorNo.EnforceUpperCase = False
        Me.txtVendorNo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVendorNo.HasAssociateLabel = False
        Me.txtVendorNo.Location = New System.Drawing.Point(1133, 34)
        Me.txtVendorNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtVendorNo.MaxLength = 9
        Me.txtVendorNo.MoneyPrecision = 2
        Me.txtVendorNo.Name = "txtVendorNo"
        Me.txtVendorNo.ReadOnly = True
        Me.txtVendorNo.Size = New System.Drawing.Size(31, 24)
        Me.txtVendorNo.TabIndex = 17
        Me.txtVendorNo.TabStop = False
        Me.txtVendorNo.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(1016, 39)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 17)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Vendor number:"
        Me.Label1.Visible = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(5, 16)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(127, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Warrant number:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tsMain
        '
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSaveAndReturn, Me.tsbSaveAndStay, Me.ToolStripSeparator1, Me.tsbDeleteWarrant, Me.tsbAdd, Me.ToolStripSeparator5, Me.tsbExit, Me.ToolStripSeparator3, Me.tsbClear, Me.tsbClearAccounts, Me.tsbRemoveSelectedAccountRow, Me.tsbAddAccountRow, Me.tsbPrintScreen, Me.tsbGridOutput})
        Me.tsMain.Location = New System.Drawing.Point(0, 28)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(932, 31)
        Me.tsMain.TabIndex = 7
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbSaveAndReturn
        '
        Me.tsbSaveAndReturn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSaveAndReturn.Image = CType(resources.GetObject("tsbSaveAndReturn.Image"), System.Drawing.Image)
        Me.tsbSaveAndReturn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveAndReturn.Name = "tsbSaveAndReturn"
        Me.tsbSaveAndReturn.Size = New System.Drawing.Size(28, 28)
        Me.tsbSaveAndReturn.Text = "ToolStripButton1"
        '
        'tsbSaveAndStay
        '
        Me.tsbSaveAndStay.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSaveAndStay.Image = CType(resources.GetObject("tsbSaveAndStay.Image"), System.Drawing.Image)
        Me.tsbSaveAndStay.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveAndStay.Name = "tsbSaveAndStay"
        Me.tsbSaveAndStay.Size = New System.Drawing.Size(28, 28)
        Me.tsbSaveAndStay.Text = "ToolStripButton1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'tsbDeleteWarrant
        '
        Me.tsbDeleteWarrant.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDeleteWarrant.Image = CType(resources.GetObject("tsbDeleteWarrant.Image"), System.Drawing.Image)
        Me.tsbDeleteWarrant.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeleteWarrant.Name = "tsbDeleteWarrant"
        Me.tsbDeleteWarrant.Size = New System.Drawing.Size(28, 28)
        '
        'tsbAdd
        '
        Me.tsbAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAdd.Image = CType(resources.GetObject("tsbAdd.Image"), System.Drawing.Image)
        Me.tsbAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAdd.Name = "tsbAdd"
        Me.tsbAdd.Size = New System.Drawing.Size(28, 28)
        Me.tsbAdd.Text = "ToolStripButton1"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 31)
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
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 31)
        '
        'tsbClear
        '
        Me.tsbClear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbClear.Image = CType(resources.GetObject("tsbClear.Image"), System.Drawing.Image)
        Me.tsbClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClear.Name = "tsbClear"
        Me.tsbClear.Size = New System.Drawing.Size(28, 28)
        Me.tsbClear.Text = "ToolStripButton1"
        '
        'tsbClearAccounts
        '
        Me.tsbClearAccounts.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbClearAccounts.Image = CType(resources.GetObject("tsbClearAccounts.Image"), System.Drawing.Image)
        Me.tsbClearAccounts.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClearAccounts.Name = "tsbClearAccounts"
        Me.tsbClearAccounts.Size = New System.Drawing.Size(28, 28)
        Me.tsbClearAccounts.Text = "Clear Accounts"
        '
        'tsbRemoveSelectedAccountRow
        '
        Me.tsbRemoveSelectedAccountRow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRemoveSelectedAccountRow.Image = CType(resources.GetObject("tsbRemoveSelectedAccountRow.Image"), System.Drawing.Image)
        Me.tsbRemoveSelectedAccountRow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRemoveSelectedAccountRow.Name = "tsbRemoveSelectedAccountRow"
        Me.tsbRemoveSelectedAccountRow.Size = New System.Drawing.Size(28, 28)
        Me.tsbRemoveSelectedAccountRow.Text = "Remove Selected Account Row"
        '
        'tsbAddAccountRow
        '
        Me.tsbAddAccountRow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAddAccountRow.Image = CType(resources.GetObject("tsbAddAccountRow.Image"), System.Drawing.Image)
        Me.tsbAddAccountRow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAddAccountRow.Name = "tsbAddAccountRow"
        Me.tsbAddAccountRow.Size = New System.Drawing.Size(28, 28)
        Me.tsbAddAccountRow.Text = "ToolStripButton1"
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
        'msMain
        '
        Me.msMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.tsmOptions})
        Me.msMain.Location = New System.Drawing.Point(0, 0)
        Me.msMain.Name = "msMain"
        Me.msMain.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.msMain.Size = New System.Drawing.Size(932, 28)
        Me.msMain.TabIndex = 6
        Me.msMain.Text = "MenuStrip1"
        '
        'tsmFile
        '
        Me.tsmFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmShowStatus, Me.ToolStripSeparator2, Me.tsmExit})
        Me.tsmFile.Name = "tsmFile"
        Me.tsmFile.Size = New System.Drawing.Size(44, 24)
        Me.tsmFile.Text = "&File"
        '
        'tsmShowStatus
        '
        Me.tsmShowStatus.Name = "tsmShowStatus"
        Me.tsmShowStatus.ShortcutKeyDisplayString = "Ctrl+F12"
        Me.tsmShowStatus.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys)
        Me.tsmShowStatus.Size = New System.Drawing.Size(221, 24)
        Me.tsmShowStatus.Text = "Show &status"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(218, 6)
        '
        'tsmExit
        '
        Me.tsmExit.Name = "tsmExit"
        Me.tsmExit.ShortcutKeyDisplayString = "F12"
        Me.tsmExit.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.tsmExit.Size = New System.Drawing.Size(221, 24)
        Me.tsmExit.Text = "C&lose"
        '
        'tsmOptions
        '
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator7, Me.tsmDeleteWarrant, Me.tsmAdd, Me.ToolStripSeparator6, Me.tsmSaveAndReturn, Me.tsmSaveAndStay, Me.ToolStripSeparator4, Me.tsmClear, Me.tsmClearAccounts, Me.tsmAddAccountRow, Me.tsmRemoveSelectedAccountRow, Me.ToolStripSeparator8, Me.tsmPrintScreen, Me.tsmGridOutput, Me.tsmRefresh})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(73, 24)
        Me.tsmOptions.Text = "&Options"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(305, 6)
        '
        'tsmDeleteWarrant
        '
        Me.tsmDeleteWarrant.Name = "tsmDeleteWarrant"
        Me.tsmDeleteWarrant.ShortcutKeyDisplayString = "Ctrl+F8"
        Me.tsmDeleteWarrant.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.tsmDeleteWarrant.Size = New System.Drawing.Size(308, 24)
        Me.tsmDeleteWarrant.Text = "Delete Warrant"
        '
        'tsmAdd
        '
        Me.tsmAdd.Name = "tsmAdd"
        Me.tsmAdd.ShortcutKeyDisplayString = "Ctrl+F6"
        Me.tsmAdd.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.tsmAdd.Size = New System.Drawing.Size(308, 24)
        Me.tsmAdd.Text = "Add Warrant"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(305, 6)
        '
        'tsmSaveAndReturn
        '
        Me.tsmSaveAndReturn.Name = "tsmSaveAndReturn"
        Me.tsmSaveAndReturn.ShortcutKeyDisplayString = "F2"
        Me.tsmSaveAndReturn.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.tsmSaveAndReturn.Size = New System.Drawing.Size(308, 24)
        Me.tsmSaveAndReturn.Text = "Save and Return"
        '
        'tsmSaveAndStay
        '
        Me.tsmSaveAndStay.Name = "tsmSaveAndStay"
        Me.tsmSaveAndStay.ShortcutKeyDisplayString = "F9"
        Me.tsmSaveAndStay.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.tsmSaveAndStay.Size = New System.Drawing.Size(308, 24)
        Me.tsmSaveAndStay.Text = "Save and Stay"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(305, 6)
        '
        'tsmClear
        '
        Me.tsmClear.Name = "tsmClear"
        Me.tsmClear.ShortcutKeyDisplayString = "Ctrl+F1"
        Me.tsmClear.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.tsmClear.Size = New System.Drawing.Size(308, 24)
        Me.tsmClear.Text = "Clear Screen"
        '
        'tsmClearAccounts
        '
        Me.tsmClearAccounts.Name = "tsmClearAccounts"
        Me.tsmClearAccounts.ShortcutKeyDisplayString = "Shift+F1"
        Me.tsmClearAccounts.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.tsmClearAccounts.Size = New System.Drawing.Size(308, 24)
        Me.tsmClearAccounts.Text = "Clear Accounts"
        '
        'tsmAddAccountRow
        '
        Me.tsmAddAccountRow.Name = "tsmAddAccountRow"
        Me.tsmAddAccountRow.ShortcutKeyDisplayString = "F6"
        Me.tsmAddAccountRow.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.tsmAddAccountRow.Size = New System.Drawing.Size(308, 24)
        Me.tsmAddAccountRow.Text = "Add Account Row"
        '
        'tsmRemoveSelectedAccountRow
        '
        Me.tsmRemoveSelectedAccountRow.Name = "tsmRemoveSelectedAccountRow"
        Me.tsmRemoveSelectedAccountRow.ShortcutKeyDisplayString = "F8"
        Me.tsmRemoveSelectedAccountRow.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.tsmRemoveSelectedAccountRow.Size = New System.Drawing.Size(308, 24)
        Me.tsmRemoveSelectedAccountRow.Text = "Remove Selected Account Row"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(305, 6)
        '
        'tsmPrintScreen
        '
        Me.tsmPrintScreen.Name = "tsmPrintScreen"
        Me.tsmPrintScreen.ShortcutKeyDisplayString = "F11"
        Me.tsmPrintScreen.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrintScreen.Size = New System.Drawing.Size(308, 24)
        Me.tsmPrintScreen.Text = "Print s&creen"
        '
        'tsmGridOutput
        '
        Me.tsmGridOutput.Name = "tsmGridOutput"
        Me.tsmGridOutput.ShortcutKeyDisplayString = "Shift+F11"
        Me.tsmGridOutput.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.tsmGridOutput.Size = New System.Drawing.Size(308, 24)
        Me.tsmGridOutput.Text = "Grid Output"
        '
        'tsmRefresh
        '
        Me.tsmRefresh.Name = "tsmRefresh"
        Me.tsmRefresh.ShortcutKeyDisplayString = "F5"
        Me.tsmRefresh.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.tsmRefresh.Size = New System.Drawing.Size(308, 24)
        Me.tsmRefresh.Text = "Refresh"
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
        Me.pnlLower.Location = New System.Drawing.Point(16, 410)
        Me.pnlLower.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlLower.Name = "pnlLower"
        Me.pnlLower.Padding = New System.Windows.Forms.Padding(13, 12, 13, 12)
        Me.pnlLower.Size = New System.Drawing.Size(900, 142)
        Me.pnlLower.TabIndex = 1
        '
        'grdDetails
        '
        Me.grdDetails.AllowAddNew = True
        Me.grdDetails.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdDetails.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdDetails.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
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
        Me.grdDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colAcctLookup, Me.colAcctNumber, Me.colPayment, Me.colDesc, Me.colLiabFlag, Me.colUTFlag, Me.colUTAmt, Me.col1099, Me.colPONumber, Me.colPOLine})
        Me.grdDetails.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.WarrantPayeeColumns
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
        Me.grdDetails.Location = New System.Drawing.Point(13, 12)
        Me.grdDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.grdDetails.Name = "grdDetails"
        Me.grdDetails.Persistence = False
        Me.grdDetails.PresetNewAccountClassColumnWithWildCards = False
        Me.grdDetails.ProcessBackTabKeyPressed = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.Format = "N0"
        DataGridViewCellStyle4.NullValue = Nothing
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDetails.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdDetails.RowHeadersWidth = 60
        Me.grdDetails.RowHeight = 22
        Me.grdDetails.Size = New System.Drawing.Size(874, 118)
        Me.grdDetails.SmartCombo = False
        Me.grdDetails.TabIndex = 0
        Me.grdDetails.WordWrap = True
        '
        'colAcctLookup
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.NullValue = "L"
        Me.colAcctLookup.DefaultCellStyle = DataGridViewCellStyle5
        Me.colAcctLookup.HeaderText = ""
        Me.colAcctLookup.Name = ACCTLOOKUP
        Me.colAcctLookup.Text = "L"
        Me.colAcctLookup.ToolTipText = "Account Lookup"
        Me.colAcctLookup.Width = 25
        '
        'colAcctNumber
        '
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colAcctNumber.DefaultCellStyle = DataGridViewCellStyle6
        Me.colAcctNumber.HeaderText = "Account class"
        Me.colAcctNumber.Name = ACCTNUM
        Me.colAcctNumber.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colAcctNumber.Width = 300
        '
        'colPayment
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colPayment.DefaultCellStyle = DataGridViewCellStyle7
        Me.colPayment.HeaderText = "Payment"
        Me.colPayment.Name = PAYMENT
        Me.colPayment.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colDesc
        '
        Me.colDesc.FillWeight = 130.0!
        Me.colDesc.HeaderText = "Description"
        Me.colDesc.MaxInputLength = 30
        Me.colDesc.Name = DESCRIPTION
        Me.colDesc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colLiabFlag
        '
        Me.colLiabFlag.HeaderText = "Liability Flag"
        Me.colLiabFlag.Name = LIABFLAG
        Me.colLiabFlag.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colLiabFlag.Width = 50
        '
        'colUTFlag
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colUTFlag.DefaultCellStyle = DataGridViewCellStyle8
        Me.colUTFlag.HeaderText = "Use Tax Flag"
        Me.colUTFlag.Name = UTFLAG
        Me.colUTFlag.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colUTFlag.Width = 75
        '
        'colUTAmt
        '
        Me.colUTAmt.HeaderText = "Use Tax"
        Me.colUTAmt.Name = UTAMT
        Me.colUTAmt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colUTAmt.Width = 50
        '
        'col1099
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.col1099.DefaultCellStyle = DataGridViewCellStyle9
        Me.col1099.HeaderText = "1099 Flag"
        Me.col1099.Name = TEN99FLAG
        Me.col1099.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.col1099.Width = 50
        '
        'colPONumber
        '
        Me.colPONumber.HeaderText = "PO #"
        Me.colPONumber.MaxInputLength = 6
        Me.colPONumber.Name = PONUMBER
        Me.colPONumber.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPONumber.Visible = False
        Me.colPONumber.Width = 50
        '
        'colPOLine
        '
        Me.colPOLine.HeaderText = "Line #"
        Me.colPOLine.MaxInputLength = 3
        Me.colPOLine.Name = POLINE
        Me.colPOLine.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPOLine.Visible = False
        Me.colPOLine.Width = 50
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label12.Location = New System.Drawing.Point(337, 564)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(133, 16)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Total Payment:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTotalPayment
        '
        Me.txtTotalPayment.AllowNegativeNumbers = False
        Me.txtTotalPayment.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotalPayment.AssociateLabel = Nothing
        Me.txtTotalPayment.AssociateLabelAutoSize = False
        Me.txtTotalPayment.AssociateLabelHighlightOnFocus = False
        Me.txtTotalPayment.AssociateLabelPadding = 0
        Me.txtTotalPayment.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcLeft
        Me.txtTotalPayment.AssociateLabelText = Nothing
        Me.txtTotalPayment.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTotalPayment.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalPayment.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTotalPayment.ChangeBackColorOnFocus = True
        Me.txtTotalPayment.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Unrestricted
        Me.txtTotalPayment.Editable = False
        Me.txtTotalPayment.EnforceLowerCase = False
        Me.txtTotalPayment.EnforceNormalCase = False
        Me.txtTotalPayment.EnforceUpperCase = False
        Me.txtTotalPayment.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalPayment.HasAssociateLabel = False
        Me.txtTotalPayment.Location = New System.Drawing.Point(479, 559)
        Me.txtTotalPayment.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalPayment.MaxLength = 8
        Me.txtTotalPayment.MoneyPrecision = 2
        Me.txtTotalPayment.Name = "txtTotalPayment"
        Me.txtTotalPayment.ReadOnly = True
        Me.txtTotalPayment.Size = New System.Drawing.Size(117, 24)
        Me.txtTotalPayment.TabIndex = 3
        Me.txtTotalPayment.TabStop = False
        Me.txtTotalPayment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label15.Location = New System.Drawing.Point(671, 564)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(133, 16)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Total Use Tax:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTotalUseTax
        '
        Me.txtTotalUseTax.AllowNegativeNumbers = False
        Me.txtTotalUseTax.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotalUseTax.AssociateLabel = Nothing
        Me.txtTotalUseTax.AssociateLabelAutoSize = False
        Me.txtTotalUseTax.AssociateLabelHighlightOnFocus = False
        Me.txtTotalUseTax.AssociateLabelPadding = 0
        Me.txtTotalUseTax.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcLeft
        Me.txtTotalUseTax.AssociateLabelText = Nothing
        Me.txtTotalUseTax.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTotalUseTax.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalUseTax.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTotalUseTax.ChangeBackColorOnFocus = True
        Me.txtTotalUseTax.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Unrestricted
        Me.txtTotalUseTax.Editable = False
        Me.txtTotalUseTax.EnforceLowerCase = False
        Me.txtTotalUseTax.EnforceNormalCase = False
        Me.txtTotalUseTax.EnforceUpperCase = False
        Me.txtTotalUseTax.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalUseTax.HasAssociateLabel = False
        Me.txtTotalUseTax.Location = New System.Drawing.Point(812, 559)
        Me.txtTotalUseTax.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalUseTax.MaxLength = 8
        Me.txtTotalUseTax.MoneyPrecision = 2
        Me.txtTotalUseTax.Name = "txtTotalUseTax"
        Me.txtTotalUseTax.ReadOnly = True
        Me.txtTotalUseTax.Size = New System.Drawing.Size(117, 24)
        Me.txtTotalUseTax.TabIndex = 5
        Me.txtTotalUseTax.TabStop = False
        Me.txtTotalUseTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmWARAPH
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(932, 622)
        Me.Controls.Add(Me.pnlLower)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.msMain)
        Me.Controls.Add(Me.txtTotalUseTax)
        Me.Controls.Add(Me.txtTotalPayment)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.pnlUpper)
        Me.Controls.Add(Me.Label12)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(950, 667)
        Me.Name = "frmWARAPH"
        Me.Text = "Accounts Payable Hand Warrants (WARAPH)"
        Me.pnlUpper.ResumeLayout(False)
        Me.pnlUpper.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.msMain.ResumeLayout(False)
        Me.msMain.PerformLayout()
        Me.pnlLower.ResumeLayout(False)
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
