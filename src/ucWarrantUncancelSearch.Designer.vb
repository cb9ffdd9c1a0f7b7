<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucWarrantUncancelSearch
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
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlSearchParms = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.cmbDistrict = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.cmbFY = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.lblDi = New System.Windows.Forms.Label()
        Me.txtWarrantTo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtWarrantFrom = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.qlDistrictName = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.pnlSearchResults = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.grdSearchResults = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.colWarrantNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDistrict = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colYear = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDatePaid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFlag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCancelDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVendor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSSN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colReissueNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colProcessDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colProcessID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colProcessTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRefType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRefNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tmrDropClosed = New System.Windows.Forms.Timer(Me.components)
        Me.pnlSearchParms.SuspendLayout()
        Me.pnlSearchResults.SuspendLayout()
        CType(Me.grdSearchResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlSearchParms
        '
        Me.pnlSearchParms.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSearchParms.BackColor = System.Drawing.Color.DarkGray
        Me.pnlSearchParms.BorderColor = System.Drawing.Color.Black
        Me.pnlSearchParms.Controls.Add(Me.cmbDistrict)
        Me.pnlSearchParms.Controls.Add(Me.cmbFY)
        Me.pnlSearchParms.Controls.Add(Me.lblFY)
        Me.pnlSearchParms.Controls.Add(Me.lblDi)
        Me.pnlSearchParms.Controls.Add(Me.txtWarrantTo)
        Me.pnlSearchParms.Controls.Add(Me.Label1)
        Me.pnlSearchParms.Controls.Add(Me.Label2)
        Me.pnlSearchParms.Controls.Add(Me.Label4)
        Me.pnlSearchParms.Controls.Add(Me.txtWarrantFrom)
        Me.pnlSearchParms.Controls.Add(Me.Label3)
        Me.pnlSearchParms.Controls.Add(Me.qlDistrictName)
        Me.pnlSearchParms.Curvature = 10
        Me.pnlSearchParms.Location = New System.Drawing.Point(37, 22)
        Me.pnlSearchParms.Name = "pnlSearchParms"
        Me.pnlSearchParms.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSearchParms.Size = New System.Drawing.Size(532, 122)
        Me.pnlSearchParms.TabIndex = 0
        '
        'cmbDistrict
        '
        Me.cmbDistrict.AssociateLabel = Nothing
        Me.cmbDistrict.AssociateLabelAutoSize = False
        Me.cmbDistrict.AssociateLabelHighlightOnFocus = False
        Me.cmbDistrict.AssociateLabelPadding = 0
        Me.cmbDistrict.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbDistrict.AssociateLabelText = Nothing
        Me.cmbDistrict.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbDistrict.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbDistrict.BackColor = System.Drawing.Color.White
        Me.cmbDistrict.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbDistrict.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDistrict.Editable = True
        Me.cmbDistrict.FormattingEnabled = True
        Me.cmbDistrict.GrowOnGotFocus = False
        Me.cmbDistrict.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbDistrict.HasAssociateLabel = False
        Me.cmbDistrict.IsMasterFile = False
        Me.cmbDistrict.Location = New System.Drawing.Point(167, 17)
        Me.cmbDistrict.Name = "cmbDistrict"
        Me.cmbDistrict.Size = New System.Drawing.Size(91, 21)
        Me.cmbDistrict.TabIndex = 20
        '
        'cmbFY
        '
        Me.cmbFY.AssociateLabel = Nothing
        Me.cmbFY.AssociateLabelAutoSize = False
        Me.cmbFY.AssociateLabelHighlightOnFocus = False
        Me.cmbFY.AssociateLabelPadding = 0
        Me.cmbFY.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbFY.AssociateLabelText = Nothing
        Me.cmbFY.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbFY.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbFY.BackColor = System.Drawing.Color.White
        Me.cmbFY.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbFY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFY.Editable = True
        Me.cmbFY.FormattingEnabled = True
        Me.cmbFY.GrowOnGotFocus = False
        Me.cmbFY.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbFY.HasAssociateLabel = False
        Me.cmbFY.IsMasterFile = False
        Me.cmbFY.Location = New System.Drawing.Point(167, 44)
        Me.cmbFY.Name = "cmbFY"
        Me.cmbFY.Size = New System.Drawing.Size(91, 21)
        Me.cmbFY.TabIndex = 21
        '
        'lblFY
        '
        Me.lblFY.Location = New System.Drawing.Point(169, 47)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(25, 13)
        Me.lblFY.TabIndex = 18
        Me.lblFY.Text = " "
        Me.lblFY.Visible = False
        '
        'lblDi
        '
        Me.lblDi.Location = New System.Drawing.Point(169, 20)
        Me.lblDi.Name = "lblDi"
        Me.lblDi.Size = New System.Drawing.Size(25, 13)
        Me.lblDi.TabIndex = 17
        Me.lblDi.Text = " "
        Me.lblDi.Visible = False
        '
        'txtWarrantTo
        '
        Me.txtWarrantTo.AllowNegativeNumbers = False
        Me.txtWarrantTo.AssociateLabel = Nothing
        Me.txtWarrantTo.AssociateLabelAutoSize = False
        Me.txtWarrantTo.AssociateLabelHighlightOnFocus = False
        Me.txtWarrantTo.AssociateLabelPadding = 0
        Me.txtWarrantTo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtWarrantTo.AssociateLabelText = Nothing
        Me.txtWarrantTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWarrantTo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWarrantTo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWarrantTo.ChangeBackColorOnFocus = True
        Me.txtWarrantTo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.txtWarrantTo.Editable = True
        Me.txtWarrantTo.EnforceLowerCase = False
        Me.txtWarrantTo.EnforceNormalCase = False
        Me.txtWarrantTo.EnforceUpperCase = False
        Me.txtWarrantTo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWarrantTo.HasAssociateLabel = False
        Me.txtWarrantTo.Location = New System.Drawing.Point(264, 76)
        Me.txtWarrantTo.MaxLength = 8
        Me.txtWarrantTo.MoneyPrecision = 2
        Me.txtWarrantTo.Name = "txtWarrantTo"
        Me.txtWarrantTo.Size = New System.Drawing.Size(67, 21)
        Me.txtWarrantTo.StripTabsAndNewlinesFromClipboardText = False
        Me.txtWarrantTo.StripTabsFromClipboardText = True
        Me.txtWarrantTo.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(53, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "District:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(53, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Fiscal Year:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(242, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "to"
        '
        'txtWarrantFrom
        '
        Me.txtWarrantFrom.AllowNegativeNumbers = False
        Me.txtWarrantFrom.AssociateLabel = Nothing
        Me.txtWarrantFrom.AssociateLabelAutoSize = False
        Me.txtWarrantFrom.AssociateLabelHighlightOnFocus = False
        Me.txtWarrantFrom.AssociateLabelPadding = 0
        Me.txtWarrantFrom.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtWarrantFrom.AssociateLabelText = Nothing
        Me.txtWarrantFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWarrantFrom.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWarrantFrom.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWarrantFrom.ChangeBackColorOnFocus = True
        Me.txtWarrantFrom.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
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
        Me.txtWarrantFrom.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(53, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Warrant No from:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qlDistrictName
        '
        Me.qlDistrictName.AutoSize = True
        Me.qlDistrictName.BorderColor = System.Drawing.Color.Blue
        Me.qlDistrictName.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlDistrictName.BorderWidth = 1.3!
        Me.qlDistrictName.Location = New System.Drawing.Point(277, 20)
        Me.qlDistrictName.Name = "qlDistrictName"
        Me.qlDistrictName.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlDistrictName.Size = New System.Drawing.Size(10, 13)
        Me.qlDistrictName.TabIndex = 3
        Me.qlDistrictName.Text = " "
        Me.qlDistrictName.WillDrawBorder = True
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
        Me.pnlSearchResults.Location = New System.Drawing.Point(37, 150)
        Me.pnlSearchResults.Name = "pnlSearchResults"
        Me.pnlSearchResults.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSearchResults.Size = New System.Drawing.Size(532, 363)
        Me.pnlSearchResults.TabIndex = 1
        '
        'grdSearchResults
        '
        Me.grdSearchResults.AllowAddNew = False
        Me.grdSearchResults.AllowUserToAddRows = False
        Me.grdSearchResults.AllowUserToDeleteRows = False
        Me.grdSearchResults.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdSearchResults.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdSearchResults.AutoTabInReadOnlyCell = False
        Me.grdSearchResults.ChangeCellOnRightClick = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSearchResults.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdSearchResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSearchResults.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colWarrantNumber, Me.colDistrict, Me.colYear, Me.colDatePaid, Me.colStatus, Me.colFlag, Me.colCancelDate, Me.colVendor, Me.colSSN, Me.colName, Me.colAmount, Me.colDescription, Me.colReissueNo, Me.colProcessDate, Me.colProcessID, Me.colProcessTime, Me.colRefType, Me.colRefNo})
        Me.grdSearchResults.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.Character
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSearchResults.DefaultCellStyle = DataGridViewCellStyle3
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
        Me.grdSearchResults.ImportColumns = 0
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
        Me.grdSearchResults.RowHeight = 22
        Me.grdSearchResults.Size = New System.Drawing.Size(512, 343)
        Me.grdSearchResults.SmartCombo = False
        Me.grdSearchResults.TabIndex = 0
        Me.grdSearchResults.WordWrap = True
        '
        'colWarrantNumber
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colWarrantNumber.DefaultCellStyle = DataGridViewCellStyle4
        Me.colWarrantNumber.HeaderText = "Warrant No"
        Me.colWarrantNumber.Name = "colWarrantNumber"
        Me.colWarrantNumber.ReadOnly = True
        Me.colWarrantNumber.Width = 65
        '
        'colDistrict
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colDistrict.DefaultCellStyle = DataGridViewCellStyle5
        Me.colDistrict.HeaderText = "District"
        Me.colDistrict.Name = "colDistrict"
        Me.colDistrict.ReadOnly = True
        Me.colDistrict.Width = 48
        '
        'colYear
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colYear.DefaultCellStyle = DataGridViewCellStyle6
        Me.colYear.HeaderText = "Year"
        Me.colYear.Name = "colYear"
        Me.colYear.ReadOnly = True
        Me.colYear.Width = 36
        '
        'colDatePaid
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colDatePaid.DefaultCellStyle = DataGridViewCellStyle7
        Me.colDatePaid.HeaderText = "Date Paid"
        Me.colDatePaid.Name = "colDatePaid"
        Me.colDatePaid.ReadOnly = True
        Me.colDatePaid.Width = 70
        '
        'colStatus
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colStatus.DefaultCellStyle = DataGridViewCellStyle8
        Me.colStatus.HeaderText = "Status"
        Me.colStatus.Name = "colStatus"
        Me.colStatus.ReadOnly = True
        Me.colStatus.Width = 41
        '
        'colFlag
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colFlag.DefaultCellStyle = DataGridViewCellStyle9
        Me.colFlag.HeaderText = "TF"
        Me.colFlag.Name = "colFlag"
        Me.colFlag.ReadOnly = True
        Me.colFlag.Width = 30
        '
        'colCancelDate
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colCancelDate.DefaultCellStyle = DataGridViewCellStyle10
        Me.colCancelDate.HeaderText = "Action Date"
        Me.colCancelDate.Name = "colCancelDate"
        Me.colCancelDate.ReadOnly = True
        Me.colCancelDate.Width = 70
        '
        'colVendor
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colVendor.DefaultCellStyle = DataGridViewCellStyle11
        Me.colVendor.HeaderText = "Vendor"
        Me.colVendor.Name = "colVendor"
        Me.colVendor.ReadOnly = True
        Me.colVendor.Width = 57
        '
        'colSSN
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colSSN.DefaultCellStyle = DataGridViewCellStyle12
        Me.colSSN.HeaderText = "SSN"
        Me.colSSN.Name = "colSSN"
        Me.colSSN.ReadOnly = True
        Me.colSSN.Visible = False
        Me.colSSN.Width = 72
        '
        'colName
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colName.DefaultCellStyle = DataGridViewCellStyle13
        Me.colName.HeaderText = "Name"
        Me.colName.Name = "colName"
        Me.colName.ReadOnly = True
        Me.colName.Width = 200
        '
        'colAmount
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colAmount.DefaultCellStyle = DataGridViewCellStyle14
        Me.colAmount.HeaderText = "Amount"
        Me.colAmount.Name = "colAmount"
        Me.colAmount.ReadOnly = True
        Me.colAmount.Width = 70
        '
        'colDescription
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colDescription.DefaultCellStyle = DataGridViewCellStyle15
        Me.colDescription.HeaderText = "Reason"
        Me.colDescription.Name = "colDescription"
        Me.colDescription.ReadOnly = True
        Me.colDescription.Width = 200
        '
        'colReissueNo
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colReissueNo.DefaultCellStyle = DataGridViewCellStyle16
        Me.colReissueNo.HeaderText = "Reissue No"
        Me.colReissueNo.Name = "colReissueNo"
        Me.colReissueNo.ReadOnly = True
        Me.colReissueNo.Width = 72
        '
        'colProcessDate
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colProcessDate.DefaultCellStyle = DataGridViewCellStyle17
        Me.colProcessDate.HeaderText = "Process Date"
        Me.colProcessDate.Name = "colProcessDate"
        Me.colProcessDate.ReadOnly = True
        '
        'colProcessID
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colProcessID.DefaultCellStyle = DataGridViewCellStyle18
        Me.colProcessID.HeaderText = "Process ID"
        Me.colProcessID.Name = "colProcessID"
        Me.colProcessID.ReadOnly = True
        Me.colProcessID.Width = 60
        '
        'colProcessTime
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colProcessTime.DefaultCellStyle = DataGridViewCellStyle19
        Me.colProcessTime.HeaderText = "Process Time"
        Me.colProcessTime.Name = "colProcessTime"
        Me.colProcessTime.ReadOnly = True
        '
        'colRefType
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colRefType.DefaultCellStyle = DataGridViewCellStyle20
        Me.colRefType.HeaderText = "Ref Type"
        Me.colRefType.Name = "colRefType"
        Me.colRefType.ReadOnly = True
        Me.colRefType.Width = 50
        '
        'colRefNo
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colRefNo.DefaultCellStyle = DataGridViewCellStyle21
        Me.colRefNo.HeaderText = "Ref No"
        Me.colRefNo.Name = "colRefNo"
        Me.colRefNo.ReadOnly = True
        Me.colRefNo.Width = 45
        '
        'tmrDropClosed
        '
        Me.tmrDropClosed.Interval = 250
        '
        'ucWarrantUncancelSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.Controls.Add(Me.pnlSearchResults)
        Me.Controls.Add(Me.pnlSearchParms)
        Me.DoubleBuffered = True
        Me.Name = "ucWarrantUncancelSearch"
        Me.Size = New System.Drawing.Size(621, 546)
        Me.pnlSearchParms.ResumeLayout(False)
        Me.pnlSearchParms.PerformLayout()
        Me.pnlSearchResults.ResumeLayout(False)
        CType(Me.grdSearchResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlSearchParms As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents pnlSearchResults As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtWarrantFrom As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtWarrantTo As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents grdSearchResults As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents qlDistrictName As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents colWarrantNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDistrict As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colYear As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDatePaid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFlag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCancelDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVendor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSSN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReissueNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colProcessDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colProcessID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colProcessTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRefType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRefNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents lblDi As System.Windows.Forms.Label
    Friend WithEvents cmbDistrict As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents cmbFY As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents tmrDropClosed As System.Windows.Forms.Timer

End Class
