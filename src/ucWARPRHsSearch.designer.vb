<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucWARPRHSSearch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucWARPRHSSearch))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TxtEmployeeID = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CmnuCancel = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmnuUncancel = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmnuCancelReissue = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmnuReissue = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmnuReissueIdentical = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlSearchResults = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.tsGrid = New System.Windows.Forms.ToolStrip()
        Me.TsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.TsbUncancel = New System.Windows.Forms.ToolStripButton()
        Me.TsbReissue = New System.Windows.Forms.ToolStripButton()
        Me.TsbReissueIdentical = New System.Windows.Forms.ToolStripButton()
        Me.grdSearchResults = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabEmployee = New System.Windows.Forms.TabPage()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CboEmpDist = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CboEmpFY = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.DtpEmpFromDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.DtpEmpToDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.BtnEmpSearch = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tmrDropClosed = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenu1.SuspendLayout()
        Me.pnlSearchResults.SuspendLayout()
        Me.tsGrid.SuspendLayout()
        CType(Me.grdSearchResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabEmployee.SuspendLayout()
        Me.SuspendLayout()
        '
        'TxtEmployeeID
        '
        Me.TxtEmployeeID.AllowNegativeNumbers = False
        Me.TxtEmployeeID.AssociateLabel = Nothing
        Me.TxtEmployeeID.AssociateLabelAutoSize = False
        Me.TxtEmployeeID.AssociateLabelHighlightOnFocus = False
        Me.TxtEmployeeID.AssociateLabelPadding = 0
        Me.TxtEmployeeID.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.TxtEmployeeID.AssociateLabelText = Nothing
        Me.TxtEmployeeID.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtEmployeeID.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtEmployeeID.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TxtEmployeeID.ChangeBackColorOnFocus = True
        Me.TxtEmployeeID.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.TxtEmployeeID.Editable = True
        Me.TxtEmployeeID.EnforceLowerCase = False
        Me.TxtEmployeeID.EnforceNormalCase = False
        Me.TxtEmployeeID.EnforceUpperCase = False
        Me.TxtEmployeeID.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEmployeeID.HasAssociateLabel = False
        Me.TxtEmployeeID.Location = New System.Drawing.Point(224, 84)
        Me.TxtEmployeeID.MaxLength = 9
        Me.TxtEmployeeID.MoneyPrecision = 2
        Me.TxtEmployeeID.Name = "TxtEmployeeID"
        Me.TxtEmployeeID.Size = New System.Drawing.Size(89, 21)
        Me.TxtEmployeeID.StripTabsAndNewlinesFromClipboardText = False
        Me.TxtEmployeeID.StripTabsFromClipboardText = True
        Me.TxtEmployeeID.TabIndex = 2
        '
        'ContextMenu1
        '
        Me.ContextMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CmnuCancel, Me.CmnuUncancel, Me.CmnuCancelReissue, Me.CmnuReissue, Me.CmnuReissueIdentical})
        Me.ContextMenu1.Name = "ContextMenuStrip1"
        Me.ContextMenu1.Size = New System.Drawing.Size(162, 114)
        '
        'CmnuCancel
        '
        Me.CmnuCancel.Name = "CmnuCancel"
        Me.CmnuCancel.Size = New System.Drawing.Size(161, 22)
        Me.CmnuCancel.Text = "Cancel"
        '
        'CmnuUncancel
        '
        Me.CmnuUncancel.Name = "CmnuUncancel"
        Me.CmnuUncancel.Size = New System.Drawing.Size(161, 22)
        Me.CmnuUncancel.Text = "Uncancel"
        '
        'CmnuCancelReissue
        '
        Me.CmnuCancelReissue.Name = "CmnuCancelReissue"
        Me.CmnuCancelReissue.Size = New System.Drawing.Size(161, 22)
        Me.CmnuCancelReissue.Text = "Cancel / Reissue"
        '
        'CmnuReissue
        '
        Me.CmnuReissue.Name = "CmnuReissue"
        Me.CmnuReissue.Size = New System.Drawing.Size(161, 22)
        Me.CmnuReissue.Text = "Reissue"
        '
        'CmnuReissueIdentical
        '
        Me.CmnuReissueIdentical.Name = "CmnuReissueIdentical"
        Me.CmnuReissueIdentical.Size = New System.Drawing.Size(161, 22)
        Me.CmnuReissueIdentical.Text = "Reissue Identical"
        '
        'pnlSearchResults
        '
        Me.pnlSearchResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSearchResults.BackColor = System.Drawing.Color.DarkGray
        Me.pnlSearchResults.BorderColor = System.Drawing.Color.Black
        Me.pnlSearchResults.Controls.Add(Me.tsGrid)
        Me.pnlSearchResults.Controls.Add(Me.grdSearchResults)
        Me.pnlSearchResults.Curvature = 10
        Me.pnlSearchResults.Location = New System.Drawing.Point(13, 202)
        Me.pnlSearchResults.Name = "pnlSearchResults"
        Me.pnlSearchResults.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSearchResults.Size = New System.Drawing.Size(594, 335)
        Me.pnlSearchResults.TabIndex = 5
        '
        'tsGrid
        '
        Me.tsGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsbCancel, Me.TsbUncancel, Me.TsbReissue, Me.TsbReissueIdentical})
        Me.tsGrid.Location = New System.Drawing.Point(10, 10)
        Me.tsGrid.Name = "tsGrid"
        Me.tsGrid.Size = New System.Drawing.Size(574, 25)
        Me.tsGrid.TabIndex = 65
        Me.tsGrid.Text = "ToolStrip1"
        '
        'TsbCancel
        '
        Me.TsbCancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsbCancel.Image = CType(resources.GetObject("TsbCancel.Image"), System.Drawing.Image)
        Me.TsbCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbCancel.Name = "TsbCancel"
        Me.TsbCancel.Size = New System.Drawing.Size(47, 22)
        Me.TsbCancel.Text = "Cancel"
        '
        'TsbUncancel
        '
        Me.TsbUncancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsbUncancel.Image = CType(resources.GetObject("TsbUncancel.Image"), System.Drawing.Image)
        Me.TsbUncancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbUncancel.Name = "TsbUncancel"
        Me.TsbUncancel.Size = New System.Drawing.Size(60, 22)
        Me.TsbUncancel.Text = "Uncancel"
        '
        'TsbReissue
        '
        Me.TsbReissue.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsbReissue.Image = CType(resources.GetObject("TsbReissue.Image"), System.Drawing.Image)
        Me.TsbReissue.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbReissue.Name = "TsbReissue"
        Me.TsbReissue.Size = New System.Drawing.Size(50, 22)
        Me.TsbReissue.Text = "Reissue"
        '
        'TsbReissueIdentical
        '
        Me.TsbReissueIdentical.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsbReissueIdentical.Image = CType(resources.GetObject("TsbReissueIdentical.Image"), System.Drawing.Image)
        Me.TsbReissueIdentical.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbReissueIdentical.Name = "TsbReissueIdentical"
        Me.TsbReissueIdentical.Size = New System.Drawing.Size(98, 22)
        Me.TsbReissueIdentical.Text = "Reissue Identical"
        '
        'grdSearchResults
        '
        Me.grdSearchResults.AllowAddNew = False
        Me.grdSearchResults.AllowUserToAddRows = False
        Me.grdSearchResults.AllowUserToDeleteRows = False
        Me.grdSearchResults.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdSearchResults.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdSearchResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.grdSearchResults.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.Code
        Me.grdSearchResults.ContextMenuStrip = Me.ContextMenu1
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSearchResults.DefaultCellStyle = DataGridViewCellStyle3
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
        Me.grdSearchResults.Location = New System.Drawing.Point(10, 38)
        Me.grdSearchResults.Name = "grdSearchResults"
        Me.grdSearchResults.Persistence = False
        Me.grdSearchResults.PresetNewAccountClassColumnWithWildCards = False
        Me.grdSearchResults.ProcessBackTabKeyPressed = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSearchResults.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdSearchResults.RowHeight = 22
        Me.grdSearchResults.Size = New System.Drawing.Size(574, 287)
        Me.grdSearchResults.SmartCombo = False
        Me.grdSearchResults.TabIndex = 0
        Me.grdSearchResults.WordWrap = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabEmployee)
        Me.TabControl1.Location = New System.Drawing.Point(13, 10)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(594, 186)
        Me.TabControl1.TabIndex = 6
        '
        'TabEmployee
        '
        Me.TabEmployee.Controls.Add(Me.Label9)
        Me.TabEmployee.Controls.Add(Me.CboEmpDist)
        Me.TabEmployee.Controls.Add(Me.TeltanorLabel1)
        Me.TabEmployee.Controls.Add(Me.Label11)
        Me.TabEmployee.Controls.Add(Me.CboEmpFY)
        Me.TabEmployee.Controls.Add(Me.DtpEmpFromDate)
        Me.TabEmployee.Controls.Add(Me.DtpEmpToDate)
        Me.TabEmployee.Controls.Add(Me.Label12)
        Me.TabEmployee.Controls.Add(Me.Label13)
        Me.TabEmployee.Controls.Add(Me.TxtEmployeeID)
        Me.TabEmployee.Controls.Add(Me.BtnEmpSearch)
        Me.TabEmployee.Controls.Add(Me.Label8)
        Me.TabEmployee.Location = New System.Drawing.Point(4, 22)
        Me.TabEmployee.Name = "TabEmployee"
        Me.TabEmployee.Padding = New System.Windows.Forms.Padding(3)
        Me.TabEmployee.Size = New System.Drawing.Size(586, 160)
        Me.TabEmployee.TabIndex = 1
        Me.TabEmployee.Text = "Employee Search"
        Me.TabEmployee.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(311, 115)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(16, 13)
        Me.Label9.TabIndex = 32
        Me.Label9.Text = "to"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CboEmpDist
        '
        Me.CboEmpDist.AssociateLabel = Nothing
        Me.CboEmpDist.AssociateLabelAutoSize = False
        Me.CboEmpDist.AssociateLabelHighlightOnFocus = False
        Me.CboEmpDist.AssociateLabelPadding = 0
        Me.CboEmpDist.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.CboEmpDist.AssociateLabelText = Nothing
        Me.CboEmpDist.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CboEmpDist.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboEmpDist.BackColor = System.Drawing.Color.White
        Me.CboEmpDist.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.CboEmpDist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboEmpDist.Editable = True
        Me.CboEmpDist.FormattingEnabled = True
        Me.CboEmpDist.GrowOnGotFocus = False
        Me.CboEmpDist.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.CboEmpDist.HasAssociateLabel = False
        Me.CboEmpDist.IsMasterFile = False
        Me.CboEmpDist.Location = New System.Drawing.Point(224, 30)
        Me.CboEmpDist.Name = "CboEmpDist"
        Me.CboEmpDist.Size = New System.Drawing.Size(255, 21)
        Me.CboEmpDist.TabIndex = 0
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.AutoSize = True
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = 1.3!
        Me.TeltanorLabel1.Location = New System.Drawing.Point(321, 33)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(0, 13)
        Me.TeltanorLabel1.TabIndex = 23
        Me.TeltanorLabel1.WillDrawBorder = True
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(108, 115)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(110, 13)
        Me.Label11.TabIndex = 30
        Me.Label11.Text = "Date paid from:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CboEmpFY
        '
        Me.CboEmpFY.AssociateLabel = Nothing
        Me.CboEmpFY.AssociateLabelAutoSize = False
        Me.CboEmpFY.AssociateLabelHighlightOnFocus = False
        Me.CboEmpFY.AssociateLabelPadding = 0
        Me.CboEmpFY.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.CboEmpFY.AssociateLabelText = Nothing
        Me.CboEmpFY.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CboEmpFY.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboEmpFY.BackColor = System.Drawing.Color.White
        Me.CboEmpFY.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.CboEmpFY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboEmpFY.Editable = True
        Me.CboEmpFY.FormattingEnabled = True
        Me.CboEmpFY.GrowOnGotFocus = False
        Me.CboEmpFY.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.CboEmpFY.HasAssociateLabel = False
        Me.CboEmpFY.IsMasterFile = False
        Me.CboEmpFY.Location = New System.Drawing.Point(224, 57)
        Me.CboEmpFY.Name = "CboEmpFY"
        Me.CboEmpFY.Size = New System.Drawing.Size(91, 21)
        Me.CboEmpFY.TabIndex = 1
        '
        'DtpEmpFromDate
        '
        Me.DtpEmpFromDate.AssociateLabel = Nothing
        Me.DtpEmpFromDate.AssociateLabelAutoSize = False
        Me.DtpEmpFromDate.AssociateLabelHighlightOnFocus = False
        Me.DtpEmpFromDate.AssociateLabelPadding = 0
        Me.DtpEmpFromDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.DtpEmpFromDate.AssociateLabelText = Nothing
        Me.DtpEmpFromDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.DtpEmpFromDate.ChangeBackColorOnFocus = True
        Me.DtpEmpFromDate.CustomFormat = "MM/dd/yyyy"
        Me.DtpEmpFromDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.CurrentDate
        Me.DtpEmpFromDate.DateOnScreen = New Date(2008, 6, 30, 0, 0, 0, 0)
        Me.DtpEmpFromDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.MMddyyyy
        Me.DtpEmpFromDate.Editable = True
        Me.DtpEmpFromDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpEmpFromDate.HasAssociateLabel = False
        Me.DtpEmpFromDate.Location = New System.Drawing.Point(224, 111)
        Me.DtpEmpFromDate.Name = "DtpEmpFromDate"
        Me.DtpEmpFromDate.Size = New System.Drawing.Size(83, 20)
        Me.DtpEmpFromDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.DatePicker
        Me.DtpEmpFromDate.TabIndex = 4
        Me.DtpEmpFromDate.TabStop = False
        Me.DtpEmpFromDate.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
        '
        'DtpEmpToDate
        '
        Me.DtpEmpToDate.AssociateLabel = Nothing
        Me.DtpEmpToDate.AssociateLabelAutoSize = False
        Me.DtpEmpToDate.AssociateLabelHighlightOnFocus = False
        Me.DtpEmpToDate.AssociateLabelPadding = 0
        Me.DtpEmpToDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.DtpEmpToDate.AssociateLabelText = Nothing
        Me.DtpEmpToDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.DtpEmpToDate.ChangeBackColorOnFocus = True
        Me.DtpEmpToDate.CustomFormat = "MM/dd/yyyy"
        Me.DtpEmpToDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.CurrentDate
        Me.DtpEmpToDate.DateOnScreen = New Date(2008, 6, 30, 0, 0, 0, 0)
        Me.DtpEmpToDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.MMddyyyy
        Me.DtpEmpToDate.Editable = True
        Me.DtpEmpToDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpEmpToDate.HasAssociateLabel = False
        Me.DtpEmpToDate.Location = New System.Drawing.Point(330, 111)
        Me.DtpEmpToDate.Name = "DtpEmpToDate"
        Me.DtpEmpToDate.Size = New System.Drawing.Size(83, 20)
        Me.DtpEmpToDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.DatePicker
        Me.DtpEmpToDate.TabIndex = 5
        Me.DtpEmpToDate.TabStop = False
        Me.DtpEmpToDate.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(108, 60)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(110, 13)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Fiscal Year:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(108, 33)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(110, 13)
        Me.Label13.TabIndex = 21
        Me.Label13.Text = "District:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnEmpSearch
        '
        Me.BtnEmpSearch.Location = New System.Drawing.Point(319, 82)
        Me.BtnEmpSearch.Name = "BtnEmpSearch"
        Me.BtnEmpSearch.Size = New System.Drawing.Size(25, 25)
        Me.BtnEmpSearch.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.BtnEmpSearch, "Search for Employee")
        Me.BtnEmpSearch.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(108, 88)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(110, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "SSN:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tmrDropClosed
        '
        Me.tmrDropClosed.Interval = 250
        '
        'ucWARPRHSSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlSearchResults)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "ucWARPRHSSearch"
        Me.Size = New System.Drawing.Size(621, 546)
        Me.ContextMenu1.ResumeLayout(False)
        Me.pnlSearchResults.ResumeLayout(False)
        Me.pnlSearchResults.PerformLayout()
        Me.tsGrid.ResumeLayout(False)
        Me.tsGrid.PerformLayout()
        CType(Me.grdSearchResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabEmployee.ResumeLayout(False)
        Me.TabEmployee.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TxtEmployeeID As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CmnuCancel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmnuUncancel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmnuCancelReissue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmnuReissue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmnuReissueIdentical As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlSearchResults As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents tsGrid As System.Windows.Forms.ToolStrip
    Friend WithEvents TsbCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsbUncancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsbReissue As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsbReissueIdentical As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdSearchResults As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabEmployee As System.Windows.Forms.TabPage
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CboEmpDist As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CboEmpFY As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents DtpEmpFromDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents DtpEmpToDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents BtnEmpSearch As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tmrDropClosed As System.Windows.Forms.Timer
End Class
