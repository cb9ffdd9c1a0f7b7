<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPAYWarrantUncancelSearch
	Inherits System.Windows.Forms.UserControl

	'UserControl overrides dispose to clean up the component list.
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
		Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Me.colCancelDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.pnlSearchParms = New TELTANORSystem.GUI.Controls.TELTANORPanel()
		Me.qlDistrictName = New TELTANORSystem.GUI.Controls.TELTANORLabel()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.txtEmployeeID = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.btnEmpSearch = New System.Windows.Forms.Button()
		Me.txtWarrantTo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.qdtEndDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
		Me.cmbDistrict = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.qdtStartDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.cmbFY = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
		Me.txtWarrantFrom = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.colVendor = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.colFlag = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.colSSN = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.colYear = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.colStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.colDatePaid = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.colPerEnd = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.colAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.colRefType = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.colComment = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.colRefNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.colProcessTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.colDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.colProcessID = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.colReissueNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.colDistrict = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.colProcessDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.colWarrantNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.grdSearchResults = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
		Me.pnlSearchResults = New TELTANORSystem.GUI.Controls.TELTANORPanel()
		Me.tmrDropClosed = New System.Windows.Forms.Timer(Me.components)
		Me.pnlSearchParms.SuspendLayout()
		CType(Me.grdSearchResults, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnlSearchResults.SuspendLayout()
		Me.SuspendLayout()
		'
		'colCancelDate
		'
		DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.colCancelDate.DefaultCellStyle = DataGridViewCellStyle1
		Me.colCancelDate.HeaderText = "Action Date"
		Me.colCancelDate.Name = "colCancelDate"
		Me.colCancelDate.ReadOnly = True
		Me.colCancelDate.Width = 70
		'
		'pnlSearchParms
		'
		Me.pnlSearchParms.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.pnlSearchParms.BackColor = System.Drawing.Color.DarkGray
		Me.pnlSearchParms.BorderColor = System.Drawing.Color.Black
		Me.pnlSearchParms.Controls.Add(Me.qlDistrictName)
		Me.pnlSearchParms.Controls.Add(Me.Label6)
		Me.pnlSearchParms.Controls.Add(Me.txtEmployeeID)
		Me.pnlSearchParms.Controls.Add(Me.btnEmpSearch)
		Me.pnlSearchParms.Controls.Add(Me.txtWarrantTo)
		Me.pnlSearchParms.Controls.Add(Me.Label8)
		Me.pnlSearchParms.Controls.Add(Me.Label1)
		Me.pnlSearchParms.Controls.Add(Me.qdtEndDate)
		Me.pnlSearchParms.Controls.Add(Me.cmbDistrict)
		Me.pnlSearchParms.Controls.Add(Me.Label2)
		Me.pnlSearchParms.Controls.Add(Me.qdtStartDate)
		Me.pnlSearchParms.Controls.Add(Me.Label5)
		Me.pnlSearchParms.Controls.Add(Me.Label4)
		Me.pnlSearchParms.Controls.Add(Me.cmbFY)
		Me.pnlSearchParms.Controls.Add(Me.txtWarrantFrom)
		Me.pnlSearchParms.Controls.Add(Me.Label3)
		Me.pnlSearchParms.Curvature = 10
		Me.pnlSearchParms.Location = New System.Drawing.Point(27, 18)
		Me.pnlSearchParms.Name = "pnlSearchParms"
		Me.pnlSearchParms.Padding = New System.Windows.Forms.Padding(10)
		Me.pnlSearchParms.Size = New System.Drawing.Size(532, 185)
		Me.pnlSearchParms.TabIndex = 2
		'
		'qlDistrictName
		'
		Me.qlDistrictName.AutoSize = True
		Me.qlDistrictName.BorderColor = System.Drawing.Color.Blue
		Me.qlDistrictName.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
		Me.qlDistrictName.BorderWidth = 1.3!
		Me.qlDistrictName.Location = New System.Drawing.Point(266, 20)
		Me.qlDistrictName.Name = "qlDistrictName"
		Me.qlDistrictName.OnFocusForeColor = System.Drawing.Color.Blue
		Me.qlDistrictName.Size = New System.Drawing.Size(0, 13)
		Me.qlDistrictName.TabIndex = 2
		Me.qlDistrictName.WillDrawBorder = True
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.Location = New System.Drawing.Point(256, 111)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(16, 13)
		Me.Label6.TabIndex = 11
		Me.Label6.Text = "to"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtEmployeeID
		'
		Me.txtEmployeeID.AllowNegativeNumbers = False
		Me.txtEmployeeID.AssociateLabel = Nothing
		Me.txtEmployeeID.AssociateLabelAutoSize = False
		Me.txtEmployeeID.AssociateLabelHighlightOnFocus = False
		Me.txtEmployeeID.AssociateLabelPadding = 0
		Me.txtEmployeeID.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.QCP_Left
		Me.txtEmployeeID.AssociateLabelText = Nothing
		Me.txtEmployeeID.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtEmployeeID.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtEmployeeID.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtEmployeeID.ChangeBackColorOnFocus = True
		Me.txtEmployeeID.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.QTS_AlphaNumeric
		Me.txtEmployeeID.Editable = True
		Me.txtEmployeeID.EnforceLowerCase = False
		Me.txtEmployeeID.EnforceNormalCase = False
		Me.txtEmployeeID.EnforceUpperCase = False
		Me.txtEmployeeID.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEmployeeID.HasAssociateLabel = False
		Me.txtEmployeeID.Location = New System.Drawing.Point(169, 142)
		Me.txtEmployeeID.MaxLength = 9
		Me.txtEmployeeID.MoneyPrecision = 2
		Me.txtEmployeeID.Name = "txtEmployeeID"
		Me.txtEmployeeID.Size = New System.Drawing.Size(89, 21)
		Me.txtEmployeeID.StripTabsAndNewlinesFromClipboardText = False
		Me.txtEmployeeID.StripTabsFromClipboardText = True
		Me.txtEmployeeID.TabIndex = 6
		'
		'btnEmpSearch
		'
		Me.btnEmpSearch.Location = New System.Drawing.Point(264, 136)
		Me.btnEmpSearch.Name = "btnEmpSearch"
		Me.btnEmpSearch.Size = New System.Drawing.Size(33, 33)
		Me.btnEmpSearch.TabIndex = 17
		Me.ToolTip1.SetToolTip(Me.btnEmpSearch, "Search for Employee")
		Me.btnEmpSearch.UseVisualStyleBackColor = True
		'
		'txtWarrantTo
		'
		Me.txtWarrantTo.AllowNegativeNumbers = False
		Me.txtWarrantTo.AssociateLabel = Nothing
		Me.txtWarrantTo.AssociateLabelAutoSize = False
		Me.txtWarrantTo.AssociateLabelHighlightOnFocus = False
		Me.txtWarrantTo.AssociateLabelPadding = 0
		Me.txtWarrantTo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.QCP_Left
		Me.txtWarrantTo.AssociateLabelText = Nothing
		Me.txtWarrantTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtWarrantTo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtWarrantTo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtWarrantTo.ChangeBackColorOnFocus = True
		Me.txtWarrantTo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.QTS_AlphaNumeric
		Me.txtWarrantTo.Editable = True
		Me.txtWarrantTo.EnforceLowerCase = False
		Me.txtWarrantTo.EnforceNormalCase = False
		Me.txtWarrantTo.EnforceUpperCase = False
		Me.txtWarrantTo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtWarrantTo.HasAssociateLabel = False
		Me.txtWarrantTo.Location = New System.Drawing.Point(275, 76)
		Me.txtWarrantTo.MaxLength = 8
		Me.txtWarrantTo.MoneyPrecision = 2
		Me.txtWarrantTo.Name = "txtWarrantTo"
		Me.txtWarrantTo.Size = New System.Drawing.Size(67, 21)
		Me.txtWarrantTo.StripTabsAndNewlinesFromClipboardText = False
		Me.txtWarrantTo.StripTabsFromClipboardText = True
		Me.txtWarrantTo.TabIndex = 3
		'
		'Label8
		'
		Me.Label8.Location = New System.Drawing.Point(53, 146)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(110, 13)
		Me.Label8.TabIndex = 15
		Me.Label8.Text = "SSN:"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(53, 20)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(110, 13)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "District:"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'qdtEndDate
		'
		Me.qdtEndDate.AssociateLabel = Nothing
		Me.qdtEndDate.AssociateLabelAutoSize = False
		Me.qdtEndDate.AssociateLabelHighlightOnFocus = False
		Me.qdtEndDate.AssociateLabelPadding = 0
		Me.qdtEndDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.QCP_Left
		Me.qdtEndDate.AssociateLabelText = Nothing
		Me.qdtEndDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
		Me.qdtEndDate.ChangeBackColorOnFocus = True
		Me.qdtEndDate.CustomFormat = "MM/dd/yyyy"
		Me.qdtEndDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.QDOE_ShowZeroDate
		Me.qdtEndDate.DateOnScreen = New Date(2008, 6, 30, 0, 0, 0, 0)
		Me.qdtEndDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.TELTANORDate
		Me.qdtEndDate.Editable = True
		Me.qdtEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.qdtEndDate.HasAssociateLabel = False
		Me.qdtEndDate.Location = New System.Drawing.Point(275, 107)
		Me.qdtEndDate.Name = "qdtEndDate"
		Me.qdtEndDate.Size = New System.Drawing.Size(83, 20)
		Me.qdtEndDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.standard
		Me.qdtEndDate.TabIndex = 5
		Me.qdtEndDate.TabStop = False
		Me.qdtEndDate.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
		'
		'cmbDistrict
		'
		Me.cmbDistrict.AssociateLabel = Nothing
		Me.cmbDistrict.AssociateLabelAutoSize = False
		Me.cmbDistrict.AssociateLabelHighlightOnFocus = False
		Me.cmbDistrict.AssociateLabelPadding = 0
		Me.cmbDistrict.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.QCP_Left
		Me.cmbDistrict.AssociateLabelText = Nothing
		Me.cmbDistrict.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
		Me.cmbDistrict.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.cmbDistrict.BackColor = System.Drawing.Color.White
		Me.cmbDistrict.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
		Me.cmbDistrict.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbDistrict.Editable = True
		Me.cmbDistrict.FormattingEnabled = True
		Me.cmbDistrict.GrowOnGotFocus = False
		Me.cmbDistrict.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.QCGFS_None
		Me.cmbDistrict.HasAssociateLabel = False
		Me.cmbDistrict.IsMasterFile = False
		Me.cmbDistrict.Location = New System.Drawing.Point(169, 17)
		Me.cmbDistrict.Name = "cmbDistrict"
		Me.cmbDistrict.Size = New System.Drawing.Size(91, 21)
		Me.cmbDistrict.TabIndex = 0
		'
		'Label2
		'
		Me.Label2.Location = New System.Drawing.Point(53, 47)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(110, 13)
		Me.Label2.TabIndex = 3
		Me.Label2.Text = "Fiscal Year:"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'qdtStartDate
		'
		Me.qdtStartDate.AssociateLabel = Nothing
		Me.qdtStartDate.AssociateLabelAutoSize = False
		Me.qdtStartDate.AssociateLabelHighlightOnFocus = False
		Me.qdtStartDate.AssociateLabelPadding = 0
		Me.qdtStartDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.QCP_Left
		Me.qdtStartDate.AssociateLabelText = Nothing
		Me.qdtStartDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
		Me.qdtStartDate.ChangeBackColorOnFocus = True
		Me.qdtStartDate.CustomFormat = "MM/dd/yyyy"
		Me.qdtStartDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.QDOE_ShowZeroDate
		Me.qdtStartDate.DateOnScreen = New Date(2008, 6, 30, 0, 0, 0, 0)
		Me.qdtStartDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.TELTANORDate
		Me.qdtStartDate.Editable = True
		Me.qdtStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.qdtStartDate.HasAssociateLabel = False
		Me.qdtStartDate.Location = New System.Drawing.Point(169, 107)
		Me.qdtStartDate.Name = "qdtStartDate"
		Me.qdtStartDate.Size = New System.Drawing.Size(83, 20)
		Me.qdtStartDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.standard
		Me.qdtStartDate.TabIndex = 4
		Me.qdtStartDate.TabStop = False
		Me.qdtStartDate.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
		'
		'Label5
		'
		Me.Label5.Location = New System.Drawing.Point(53, 111)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(110, 13)
		Me.Label5.TabIndex = 9
		Me.Label5.Text = "Date paid from:"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Location = New System.Drawing.Point(256, 80)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(16, 13)
		Me.Label4.TabIndex = 7
		Me.Label4.Text = "to"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'cmbFY
		'
		Me.cmbFY.AssociateLabel = Nothing
		Me.cmbFY.AssociateLabelAutoSize = False
		Me.cmbFY.AssociateLabelHighlightOnFocus = False
		Me.cmbFY.AssociateLabelPadding = 0
		Me.cmbFY.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.QCP_Left
		Me.cmbFY.AssociateLabelText = Nothing
		Me.cmbFY.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
		Me.cmbFY.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.cmbFY.BackColor = System.Drawing.Color.White
		Me.cmbFY.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
		Me.cmbFY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbFY.Editable = True
		Me.cmbFY.FormattingEnabled = True
		Me.cmbFY.GrowOnGotFocus = False
		Me.cmbFY.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.QCGFS_None
		Me.cmbFY.HasAssociateLabel = False
		Me.cmbFY.IsMasterFile = False
		Me.cmbFY.Location = New System.Drawing.Point(169, 44)
		Me.cmbFY.Name = "cmbFY"
		Me.cmbFY.Size = New System.Drawing.Size(91, 21)
		Me.cmbFY.TabIndex = 1
		'
		'txtWarrantFrom
		'
		Me.txtWarrantFrom.AllowNegativeNumbers = False
		Me.txtWarrantFrom.AssociateLabel = Nothing
		Me.txtWarrantFrom.AssociateLabelAutoSize = False
		Me.txtWarrantFrom.AssociateLabelHighlightOnFocus = False
		Me.txtWarrantFrom.AssociateLabelPadding = 0
		Me.txtWarrantFrom.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.QCP_Left
		Me.txtWarrantFrom.AssociateLabelText = Nothing
		Me.txtWarrantFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtWarrantFrom.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.txtWarrantFrom.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.txtWarrantFrom.ChangeBackColorOnFocus = True
		Me.txtWarrantFrom.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.QTS_AlphaNumeric
		Me.txtWarrantFrom.Editable = True
		Me.txtWarrantFrom.EnforceLowerCase = False
		Me.txtWarrantFrom.EnforceNormalCase = False
		Me.txtWarrantFrom.EnforceUpperCase = False
		Me.txtWarrantFrom.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtWarrantFrom.HasAssociateLabel = False
		Me.txtWarrantFrom.Location = New System.Drawing.Point(169, 76)
		Me.txtWarrantFrom.MaxLength = 8
		Me.txtWarrantFrom.MoneyPrecision = 2
		Me.txtWarrantFrom.Name = "txtWarrantFrom"
		Me.txtWarrantFrom.Size = New System.Drawing.Size(67, 21)
		Me.txtWarrantFrom.StripTabsAndNewlinesFromClipboardText = False
		Me.txtWarrantFrom.StripTabsFromClipboardText = True
		Me.txtWarrantFrom.TabIndex = 2
		'
		'Label3
		'
		Me.Label3.Location = New System.Drawing.Point(53, 80)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(110, 13)
		Me.Label3.TabIndex = 5
		Me.Label3.Text = "Warrant No from:"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'colVendor
		'
		DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.colVendor.DefaultCellStyle = DataGridViewCellStyle2
		Me.colVendor.HeaderText = "Vendor"
		Me.colVendor.Name = "colVendor"
		Me.colVendor.ReadOnly = True
		Me.colVendor.Width = 57
		'
		'colFlag
		'
		DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.colFlag.DefaultCellStyle = DataGridViewCellStyle3
		Me.colFlag.HeaderText = "TF"
		Me.colFlag.Name = "colFlag"
		Me.colFlag.ReadOnly = True
		Me.colFlag.Width = 30
		'
		'colSSN
		'
		DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.colSSN.DefaultCellStyle = DataGridViewCellStyle4
		Me.colSSN.HeaderText = "SSN"
		Me.colSSN.Name = "colSSN"
		Me.colSSN.ReadOnly = True
		Me.colSSN.Width = 72
		'
		'colYear
		'
		DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.colYear.DefaultCellStyle = DataGridViewCellStyle5
		Me.colYear.HeaderText = "Year"
		Me.colYear.Name = "colYear"
		Me.colYear.ReadOnly = True
		Me.colYear.Width = 36
		'
		'colStatus
		'
		DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.colStatus.DefaultCellStyle = DataGridViewCellStyle6
		Me.colStatus.HeaderText = "Status"
		Me.colStatus.Name = "colStatus"
		Me.colStatus.ReadOnly = True
		Me.colStatus.Width = 41
		'
		'colDatePaid
		'
		DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.colDatePaid.DefaultCellStyle = DataGridViewCellStyle13
		Me.colDatePaid.HeaderText = "Date Paid"
		Me.colDatePaid.Name = "colDatePaid"
		Me.colDatePaid.ReadOnly = True
		Me.colDatePaid.Width = 70
		'
		'colName
		'
		DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		Me.colName.DefaultCellStyle = DataGridViewCellStyle14
		Me.colName.HeaderText = "Name"
		Me.colName.Name = "colName"
		Me.colName.ReadOnly = True
		Me.colName.Width = 200
		'
		'colPerEnd
		'
		Me.colPerEnd.HeaderText = "Period End"
		Me.colPerEnd.Name = "colPerEnd"
		Me.colPerEnd.ReadOnly = True
		Me.colPerEnd.Width = 70
		'
		'colAmount
		'
		DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
		Me.colAmount.DefaultCellStyle = DataGridViewCellStyle15
		Me.colAmount.HeaderText = "Amount"
		Me.colAmount.Name = "colAmount"
		Me.colAmount.ReadOnly = True
		Me.colAmount.Width = 70
		'
		'colRefType
		'
		DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.colRefType.DefaultCellStyle = DataGridViewCellStyle16
		Me.colRefType.HeaderText = "Ref Type"
		Me.colRefType.Name = "colRefType"
		Me.colRefType.ReadOnly = True
		Me.colRefType.Width = 50
		'
		'colComment
		'
		Me.colComment.HeaderText = "Comment"
		Me.colComment.Name = "colComment"
		Me.colComment.ReadOnly = True
		Me.colComment.Width = 200
		'
		'colRefNo
		'
		DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.colRefNo.DefaultCellStyle = DataGridViewCellStyle17
		Me.colRefNo.HeaderText = "Ref No"
		Me.colRefNo.Name = "colRefNo"
		Me.colRefNo.ReadOnly = True
		Me.colRefNo.Width = 45
		'
		'colProcessTime
		'
		DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.colProcessTime.DefaultCellStyle = DataGridViewCellStyle18
		Me.colProcessTime.HeaderText = "Process Time"
		Me.colProcessTime.Name = "colProcessTime"
		Me.colProcessTime.ReadOnly = True
		'
		'colDescription
		'
		DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		Me.colDescription.DefaultCellStyle = DataGridViewCellStyle19
		Me.colDescription.HeaderText = "Action desc"
		Me.colDescription.Name = "colDescription"
		Me.colDescription.ReadOnly = True
		Me.colDescription.Width = 200
		'
		'colProcessID
		'
		DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.colProcessID.DefaultCellStyle = DataGridViewCellStyle20
		Me.colProcessID.HeaderText = "Process ID"
		Me.colProcessID.Name = "colProcessID"
		Me.colProcessID.ReadOnly = True
		Me.colProcessID.Width = 60
		'
		'colReissueNo
		'
		DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.colReissueNo.DefaultCellStyle = DataGridViewCellStyle21
		Me.colReissueNo.HeaderText = "Reissue No"
		Me.colReissueNo.Name = "colReissueNo"
		Me.colReissueNo.ReadOnly = True
		Me.colReissueNo.Width = 72
		'
		'colDistrict
		'
		DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.colDistrict.DefaultCellStyle = DataGridViewCellStyle22
		Me.colDistrict.HeaderText = "District"
		Me.colDistrict.Name = "colDistrict"
		Me.colDistrict.ReadOnly = True
		Me.colDistrict.Width = 48
		'
		'colProcessDate
		'
		DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.colProcessDate.DefaultCellStyle = DataGridViewCellStyle23
		Me.colProcessDate.HeaderText = "Process Date"
		Me.colProcessDate.Name = "colProcessDate"
		Me.colProcessDate.ReadOnly = True
		'
		'colWarrantNumber
		'
		DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.colWarrantNumber.DefaultCellStyle = DataGridViewCellStyle24
		Me.colWarrantNumber.HeaderText = "PAY Warrant No"
		Me.colWarrantNumber.Name = "colWarrantNumber"
		Me.colWarrantNumber.ReadOnly = True
		Me.colWarrantNumber.Width = 85
		'
		'grdSearchResults
		'
		Me.grdSearchResults.AllowAddNew = False
		Me.grdSearchResults.AllowUserToAddRows = False
		Me.grdSearchResults.AllowUserToDeleteRows = False
		Me.grdSearchResults.AllowUserToOrderColumns = True
		DataGridViewCellStyle25.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.grdSearchResults.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle25
		Me.grdSearchResults.AutoTabInReadOnlyCell = False
		Me.grdSearchResults.ChangeCellOnRightClick = False
		DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.grdSearchResults.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle26
		Me.grdSearchResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.grdSearchResults.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colWarrantNumber, Me.colDistrict, Me.colYear, Me.colDatePaid, Me.colPerEnd, Me.colStatus, Me.colFlag, Me.colCancelDate, Me.colVendor, Me.colSSN, Me.colName, Me.colAmount, Me.colComment, Me.colDescription, Me.colReissueNo, Me.colProcessDate, Me.colProcessID, Me.colProcessTime, Me.colRefType, Me.colRefNo})
		Me.grdSearchResults.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.GCT_Text
		DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Window
		DataGridViewCellStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.ControlText
		DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.grdSearchResults.DefaultCellStyle = DataGridViewCellStyle27
		Me.grdSearchResults.Dock = System.Windows.Forms.DockStyle.Fill
		Me.grdSearchResults.Editable = False
		Me.grdSearchResults.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
		Me.grdSearchResults.FileSaveLocation = ""
		Me.grdSearchResults.GlobalGLDSYSDistrict = Nothing
		Me.grdSearchResults.GridBold = False
		Me.grdSearchResults.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grdSearchResults.GrowingCombo = False
		Me.grdSearchResults.HeaderBold = False
		Me.grdSearchResults.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grdSearchResults.ImportAllowFixedLengthFile = False
		Me.grdSearchResults.ImportAppendData = True
		Me.grdSearchResults.ImportBypassRowsWithDuplicateData = False
		Me.grdSearchResults.ImportColumns = CType(0, Long)
		Me.grdSearchResults.ImportFileLocation = Nothing
		Me.grdSearchResults.ImportFixedLengthFileFilter = ""
		Me.grdSearchResults.ImportFixedLengthFileFilterCol = -1
		Me.grdSearchResults.ImportMaximumRows = 10000
		Me.grdSearchResults.ImportProcessEveryAcctLine = False
		Me.grdSearchResults.ImportRemoveHeader = True
		Me.grdSearchResults.ImportReturnFixedLengthFileRow = False
		Me.grdSearchResults.InterceptTabs = True
		Me.grdSearchResults.JustCalculateNoOfPages = False
		Me.grdSearchResults.Location = New System.Drawing.Point(10, 10)
		Me.grdSearchResults.Name = "grdSearchResults"
		Me.grdSearchResults.Persistence = False
		Me.grdSearchResults.PresetNewAccountClassColumnWithWildCards = False
		Me.grdSearchResults.ProcessBackTabKeyPressed = False
		DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.grdSearchResults.RowHeadersDefaultCellStyle = DataGridViewCellStyle28
		Me.grdSearchResults.RowHeight = 22
		Me.grdSearchResults.Size = New System.Drawing.Size(512, 271)
		Me.grdSearchResults.SmartCombo = False
		Me.grdSearchResults.TabIndex = 0
		Me.grdSearchResults.WordWrap = True
		'
		'pnlSearchResults
		'
		Me.pnlSearchResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.pnlSearchResults.BackColor = System.Drawing.Color.DarkGray
		Me.pnlSearchResults.BorderColor = System.Drawing.Color.Black
		Me.pnlSearchResults.Controls.Add(Me.grdSearchResults)
		Me.pnlSearchResults.Curvature = 10
		Me.pnlSearchResults.Location = New System.Drawing.Point(27, 209)
		Me.pnlSearchResults.Name = "pnlSearchResults"
		Me.pnlSearchResults.Padding = New System.Windows.Forms.Padding(10)
		Me.pnlSearchResults.Size = New System.Drawing.Size(532, 291)
		Me.pnlSearchResults.TabIndex = 3
		'
		'tmrDropClosed
		'
		Me.tmrDropClosed.Interval = 250
		'
		'ucPAYWarrantUncancelSearch
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.Silver
		Me.Controls.Add(Me.pnlSearchParms)
		Me.Controls.Add(Me.pnlSearchResults)
		Me.Name = "ucPAYWarrantUncancelSearch"
		Me.Size = New System.Drawing.Size(595, 527)
		Me.pnlSearchParms.ResumeLayout(False)
		Me.pnlSearchParms.PerformLayout()
		CType(Me.grdSearchResults, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pnlSearchResults.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents colCancelDate As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents pnlSearchParms As TELTANORSystem.GUI.Controls.TELTANORPanel
	Friend WithEvents qlDistrictName As TELTANORSystem.GUI.Controls.TELTANORLabel
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents txtEmployeeID As TELTANORSystem.GUI.Controls.TELTANORTextBox
	Friend WithEvents btnEmpSearch As System.Windows.Forms.Button
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents txtWarrantTo As TELTANORSystem.GUI.Controls.TELTANORTextBox
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents qdtEndDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
	Friend WithEvents cmbDistrict As TELTANORSystem.GUI.Controls.TELTANORComboBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents qdtStartDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents cmbFY As TELTANORSystem.GUI.Controls.TELTANORComboBox
	Friend WithEvents txtWarrantFrom As TELTANORSystem.GUI.Controls.TELTANORTextBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents colVendor As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colFlag As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colSSN As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colYear As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colStatus As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colDatePaid As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colPerEnd As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colAmount As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colRefType As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colComment As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colRefNo As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colProcessTime As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colDescription As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colProcessID As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colReissueNo As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colDistrict As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colProcessDate As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colWarrantNumber As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents grdSearchResults As TELTANORSystem.GUI.Controls.TELTANORGridNET
	Friend WithEvents pnlSearchResults As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents tmrDropClosed As System.Windows.Forms.Timer
End Class
