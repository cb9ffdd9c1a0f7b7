<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWRSTOPS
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWRSTOPS))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.tsMain = New System.Windows.Forms.ToolStrip
        Me.tsbSaveAndReturn = New System.Windows.Forms.ToolStripButton
        Me.tsbSaveAndStay = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbGetWarrant = New System.Windows.Forms.ToolStripButton
        Me.tsbGetWarrantsByDateRange = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbClose = New System.Windows.Forms.ToolStripButton
        Me.tsbReset = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbPrintScreen = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbGridOutput = New System.Windows.Forms.ToolStripButton
        Me.tsmReset = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmPrintScreen = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmGetWarrant = New System.Windows.Forms.ToolStripMenuItem
        Me.TeltanorPanel1 = New TELTANORSystem.GUI.Controls.TELTANORPanel
        Me.qtbWarrant = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qdpTo = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
        Me.qdpFrom = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
        Me.grpStopDate = New System.Windows.Forms.GroupBox
        Me.qdtStopDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qldateFrom = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qgDetails = New TELTANORSystem.GUI.Controls.TELTANORGridNET
        Me.colWarrant = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDistrict = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colFY = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAmount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDatePaid = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colStatus = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSaveAndReturn = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSaveAndStay = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmGetWarrantsByDateRange = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmGridOutput = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmClose = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.tsmFile = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmShowStatus = New System.Windows.Forms.ToolStripMenuItem
        Me.tmrBringToFront = New System.Windows.Forms.Timer(Me.components)
        Me.tsMain.SuspendLayout()
        Me.TeltanorPanel1.SuspendLayout()
        Me.grpStopDate.SuspendLayout()
        CType(Me.qgDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(269, 6)
        '
        'tsMain
        '
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSaveAndReturn, Me.tsbSaveAndStay, Me.ToolStripSeparator3, Me.tsbGetWarrant, Me.tsbGetWarrantsByDateRange, Me.ToolStripSeparator10, Me.tsbClose, Me.tsbReset, Me.ToolStripSeparator8, Me.tsbPrintScreen, Me.tsbGridOutput, Me.ToolStripSeparator5})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(908, 31)
        Me.tsMain.TabIndex = 2
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbSaveAndReturn
        '
        Me.tsbSaveAndReturn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSaveAndReturn.Image = CType(resources.GetObject("tsbSaveAndReturn.Image"), System.Drawing.Image)
        Me.tsbSaveAndReturn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveAndReturn.Name = "tsbSaveAndReturn"
        Me.tsbSaveAndReturn.Size = New System.Drawing.Size(28, 28)
        Me.tsbSaveAndReturn.Text = "tsbSaveAndReturn"
        '
        'tsbSaveAndStay
        '
        Me.tsbSaveAndStay.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSaveAndStay.Image = CType(resources.GetObject("tsbSaveAndStay.Image"), System.Drawing.Image)
        Me.tsbSaveAndStay.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveAndStay.Name = "tsbSaveAndStay"
        Me.tsbSaveAndStay.Size = New System.Drawing.Size(28, 28)
        Me.tsbSaveAndStay.Text = "tsbSaveAndStay"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 31)
        '
        'tsbGetWarrant
        '
        Me.tsbGetWarrant.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbGetWarrant.Image = CType(resources.GetObject("tsbGetWarrant.Image"), System.Drawing.Image)
        Me.tsbGetWarrant.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGetWarrant.Name = "tsbGetWarrant"
        Me.tsbGetWarrant.Size = New System.Drawing.Size(28, 28)
        Me.tsbGetWarrant.Text = "ToolStripButton6"
        '
        'tsbGetWarrantsByDateRange
        '
        Me.tsbGetWarrantsByDateRange.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbGetWarrantsByDateRange.Image = CType(resources.GetObject("tsbGetWarrantsByDateRange.Image"), System.Drawing.Image)
        Me.tsbGetWarrantsByDateRange.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGetWarrantsByDateRange.Name = "tsbGetWarrantsByDateRange"
        Me.tsbGetWarrantsByDateRange.Size = New System.Drawing.Size(28, 28)
        Me.tsbGetWarrantsByDateRange.Text = "ToolStripButton1"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 31)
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
        'tsbReset
        '
        Me.tsbReset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbReset.Image = CType(resources.GetObject("tsbReset.Image"), System.Drawing.Image)
        Me.tsbReset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbReset.Name = "tsbReset"
        Me.tsbReset.Size = New System.Drawing.Size(28, 28)
        Me.tsbReset.Text = "ToolStripButton5"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 31)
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
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 31)
        '
        'tsbGridOutput
        '
        Me.tsbGridOutput.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbGridOutput.Image = CType(resources.GetObject("tsbGridOutput.Image"), System.Drawing.Image)
        Me.tsbGridOutput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGridOutput.Name = "tsbGridOutput"
        Me.tsbGridOutput.Size = New System.Drawing.Size(28, 28)
        Me.tsbGridOutput.Text = "ToolStripButton1"
        '
        'tsmReset
        '
        Me.tsmReset.Name = "tsmReset"
        Me.tsmReset.ShortcutKeyDisplayString = "Ctrl+R"
        Me.tsmReset.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.tsmReset.Size = New System.Drawing.Size(272, 22)
        Me.tsmReset.Text = "Clear screen"
        '
        'tsmPrintScreen
        '
        Me.tsmPrintScreen.Name = "tsmPrintScreen"
        Me.tsmPrintScreen.ShortcutKeyDisplayString = "F11"
        Me.tsmPrintScreen.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrintScreen.Size = New System.Drawing.Size(272, 22)
        Me.tsmPrintScreen.Text = "Print screen"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(269, 6)
        '
        'tsmGetWarrant
        '
        Me.tsmGetWarrant.Name = "tsmGetWarrant"
        Me.tsmGetWarrant.ShortcutKeyDisplayString = "F3"
        Me.tsmGetWarrant.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.tsmGetWarrant.Size = New System.Drawing.Size(272, 22)
        Me.tsmGetWarrant.Text = "Get Warrant"
        '
        'TeltanorPanel1
        '
        Me.TeltanorPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TeltanorPanel1.BackColor = System.Drawing.Color.Silver
        Me.TeltanorPanel1.BorderColor = System.Drawing.Color.Black
        Me.TeltanorPanel1.Controls.Add(Me.qtbWarrant)
        Me.TeltanorPanel1.Controls.Add(Me.qdpTo)
        Me.TeltanorPanel1.Controls.Add(Me.qdpFrom)
        Me.TeltanorPanel1.Controls.Add(Me.grpStopDate)
        Me.TeltanorPanel1.Controls.Add(Me.TeltanorLabel2)
        Me.TeltanorPanel1.Controls.Add(Me.qldateFrom)
        Me.TeltanorPanel1.Controls.Add(Me.TeltanorLabel1)
        Me.TeltanorPanel1.Curvature = 10
        Me.TeltanorPanel1.Location = New System.Drawing.Point(21, 87)
        Me.TeltanorPanel1.Name = "TeltanorPanel1"
        Me.TeltanorPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.TeltanorPanel1.Size = New System.Drawing.Size(864, 201)
        Me.TeltanorPanel1.TabIndex = 0
        '
        'qtbWarrant
        '
        Me.qtbWarrant.AllowNegativeNumbers = False
        Me.qtbWarrant.AssociateLabel = Nothing
        Me.qtbWarrant.AssociateLabelAutoSize = False
        Me.qtbWarrant.AssociateLabelHighlightOnFocus = False
        Me.qtbWarrant.AssociateLabelPadding = 0
        Me.qtbWarrant.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CaptionOnTheLeft
        Me.qtbWarrant.AssociateLabelText = Nothing
        Me.qtbWarrant.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbWarrant.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbWarrant.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbWarrant.ChangeBackColorOnFocus = True
        Me.qtbWarrant.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.TELTANORWarrantNumber
        Me.qtbWarrant.Editable = True
        Me.qtbWarrant.EnforceLowerCase = False
        Me.qtbWarrant.EnforceNormalCase = False
        Me.qtbWarrant.EnforceUpperCase = False
        Me.qtbWarrant.HasAssociateLabel = False
        Me.qtbWarrant.Location = New System.Drawing.Point(280, 33)
        Me.qtbWarrant.MaxLength = 8
        Me.qtbWarrant.MoneyPrecision = CType(2, Byte)
        Me.qtbWarrant.Name = "qtbWarrant"
        Me.qtbWarrant.Size = New System.Drawing.Size(97, 20)
        Me.qtbWarrant.TabIndex = 1
        '
        'qdpTo
        '
        Me.qdpTo.AssociateLabel = Nothing
        Me.qdpTo.AssociateLabelAutoSize = False
        Me.qdpTo.AssociateLabelHighlightOnFocus = False
        Me.qdpTo.AssociateLabelPadding = 0
        Me.qdpTo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CaptionOnTheLeft
        Me.qdpTo.AssociateLabelText = Nothing
        Me.qdpTo.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdpTo.ChangeBackColorOnFocus = True
        Me.qdpTo.CustomFormat = "MM/dd/yyyy"
        Me.qdpTo.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.TELTANORSetDateOnErrorToIndeterminate
        Me.qdpTo.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.TELTANORDateFormatToDate
        Me.qdpTo.Editable = True
        Me.qdpTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdpTo.HasAssociateLabel = False
        Me.qdpTo.Location = New System.Drawing.Point(402, 69)
        Me.qdpTo.Name = "qdpTo"
        Me.qdpTo.Size = New System.Drawing.Size(96, 20)
        Me.qdpTo.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.TELTANORDatePickerCustom
        Me.qdpTo.TabIndex = 5
        Me.qdpTo.TabStop = False
        Me.qdpTo.Value = New Date(2013, 3, 6, 0, 0, 0, 0)
        '
        'qdpFrom
        '
        Me.qdpFrom.AssociateLabel = Nothing
        Me.qdpFrom.AssociateLabelAutoSize = False
        Me.qdpFrom.AssociateLabelHighlightOnFocus = False
        Me.qdpFrom.AssociateLabelPadding = 0
        Me.qdpFrom.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CaptionOnTheLeft
        Me.qdpFrom.AssociateLabelText = Nothing
        Me.qdpFrom.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdpFrom.ChangeBackColorOnFocus = True
        Me.qdpFrom.CustomFormat = "MM/dd/yyyy"
        Me.qdpFrom.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.TELTANORSetDateOnErrorToIndeterminate
        Me.qdpFrom.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.TELTANORDateFormatToDate
        Me.qdpFrom.Editable = True
        Me.qdpFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdpFrom.HasAssociateLabel = False
        Me.qdpFrom.Location = New System.Drawing.Point(280, 69)
        Me.qdpFrom.Name = "qdpFrom"
        Me.qdpFrom.Size = New System.Drawing.Size(96, 20)
        Me.qdpFrom.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.TELTANORDatePickerCustom
        Me.qdpFrom.TabIndex = 3
        Me.qdpFrom.TabStop = False
        Me.qdpFrom.Value = New Date(2013, 3, 6, 0, 0, 0, 0)
        '
        'grpStopDate
        '
        Me.grpStopDate.Controls.Add(Me.qdtStopDate)
        Me.grpStopDate.Location = New System.Drawing.Point(259, 126)
        Me.grpStopDate.Name = "grpStopDate"
        Me.grpStopDate.Size = New System.Drawing.Size(133, 53)
        Me.grpStopDate.TabIndex = 6
        Me.grpStopDate.TabStop = False
        Me.grpStopDate.Text = "Stop Date"
        '
        'qdtStopDate
        '
        Me.qdtStopDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.qdtStopDate.AssociateLabel = Nothing
        Me.qdtStopDate.AssociateLabelAutoSize = False
        Me.qdtStopDate.AssociateLabelHighlightOnFocus = False
        Me.qdtStopDate.AssociateLabelPadding = 0
        Me.qdtStopDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CaptionOnTheLeft
        Me.qdtStopDate.AssociateLabelText = Nothing
        Me.qdtStopDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtStopDate.ChangeBackColorOnFocus = True
        Me.qdtStopDate.CustomFormat = "MM/dd/yyyy"
        Me.qdtStopDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.TELTANORSetDateOnErrorToIndeterminate
        Me.qdtStopDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.TELTANORDateFormatToDate
        Me.qdtStopDate.Editable = True
        Me.qdtStopDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtStopDate.HasAssociateLabel = False
        Me.qdtStopDate.Location = New System.Drawing.Point(21, 20)
        Me.qdtStopDate.Name = "qdtStopDate"
        Me.qdtStopDate.Size = New System.Drawing.Size(88, 20)
        Me.qdtStopDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.TELTANORDatePickerCustom
        Me.qdtStopDate.TabIndex = 0
        Me.qdtStopDate.TabStop = False
        Me.qdtStopDate.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.AutoSize = True
        Me.TeltanorLabel2.BackColor = System.Drawing.Color.Transparent
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = 1.3!
        Me.TeltanorLabel2.Location = New System.Drawing.Point(378, 72)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(20, 13)
        Me.TeltanorLabel2.TabIndex = 4
        Me.TeltanorLabel2.Text = "To"
        Me.TeltanorLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel2.WillDrawBorder = True
        '
        'qldateFrom
        '
        Me.qldateFrom.BackColor = System.Drawing.Color.Transparent
        Me.qldateFrom.BorderColor = System.Drawing.Color.Blue
        Me.qldateFrom.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qldateFrom.BorderWidth = 1.3!
        Me.qldateFrom.Location = New System.Drawing.Point(168, 72)
        Me.qldateFrom.Name = "qldateFrom"
        Me.qldateFrom.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qldateFrom.Size = New System.Drawing.Size(107, 13)
        Me.qldateFrom.TabIndex = 2
        Me.qldateFrom.Text = "Date Paid From:"
        Me.qldateFrom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qldateFrom.WillDrawBorder = True
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.BackColor = System.Drawing.Color.Transparent
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = 1.3!
        Me.TeltanorLabel1.Location = New System.Drawing.Point(177, 36)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(97, 13)
        Me.TeltanorLabel1.TabIndex = 0
        Me.TeltanorLabel1.Text = "Warrant Number:"
        Me.TeltanorLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel1.WillDrawBorder = True
        '
        'qgDetails
        '
        Me.qgDetails.AllowAddNew = False
        Me.qgDetails.AllowUserToAddRows = False
        Me.qgDetails.AllowUserToDeleteRows = False
        Me.qgDetails.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qgDetails.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.qgDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.qgDetails.AutoTabInReadOnlyCell = False
        Me.qgDetails.ChangeCellOnRightClick = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.qgDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.qgDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colWarrant, Me.colType, Me.colID, Me.colName, Me.colDistrict, Me.colFY, Me.colAmount, Me.colDatePaid, Me.colStatus})
        Me.qgDetails.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.GridTextBox
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgDetails.DefaultCellStyle = DataGridViewCellStyle3
        Me.qgDetails.Editable = False
        Me.qgDetails.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.qgDetails.FileSaveLocation = Nothing
        Me.qgDetails.GlobalGLDSYSDistrict = Nothing
        Me.qgDetails.GridBold = False
        Me.qgDetails.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgDetails.GrowingCombo = False
        Me.qgDetails.HeaderBold = False
        Me.qgDetails.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgDetails.ImportAppendData = True
        Me.qgDetails.ImportBypassRowsWithDuplicateData = False
        Me.qgDetails.ImportColumns = 0
        Me.qgDetails.ImportFileLocation = Nothing
        Me.qgDetails.ImportMaximumRows = 10000
        Me.qgDetails.ImportProcessEveryAcctLine = False
        Me.qgDetails.ImportRemoveHeader = True
        Me.qgDetails.InterceptTabs = True
        Me.qgDetails.JustCalculateNoOfPages = False
        Me.qgDetails.Location = New System.Drawing.Point(23, 288)
        Me.qgDetails.Margin = New System.Windows.Forms.Padding(0)
        Me.qgDetails.Name = "qgDetails"
        Me.qgDetails.Persistence = False
        Me.qgDetails.PresetNewAccountClassColumnWithWildCards = False
        Me.qgDetails.ProcessBackTabKeyPressed = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgDetails.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.qgDetails.RowHeight = 22
        Me.qgDetails.Size = New System.Drawing.Size(862, 296)
        Me.qgDetails.SmartCombo = False
        Me.qgDetails.TabIndex = 7
        Me.qgDetails.WordWrap = True
        '
        'colWarrant
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colWarrant.DefaultCellStyle = DataGridViewCellStyle5
        Me.colWarrant.HeaderText = "Warrant"
        Me.colWarrant.Name = "colWarrant"
        Me.colWarrant.ReadOnly = True
        Me.colWarrant.Width = 70
        '
        'colType
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colType.DefaultCellStyle = DataGridViewCellStyle6
        Me.colType.HeaderText = "Type"
        Me.colType.Name = "colType"
        Me.colType.ReadOnly = True
        Me.colType.Width = 56
        '
        'colID
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colID.DefaultCellStyle = DataGridViewCellStyle7
        Me.colID.HeaderText = "ID"
        Me.colID.Name = "colID"
        Me.colID.ReadOnly = True
        Me.colID.Width = 68
        '
        'colName
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colName.DefaultCellStyle = DataGridViewCellStyle8
        Me.colName.HeaderText = "Name"
        Me.colName.Name = "colName"
        Me.colName.ReadOnly = True
        Me.colName.Width = 145
        '
        'colDistrict
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colDistrict.DefaultCellStyle = DataGridViewCellStyle9
        Me.colDistrict.HeaderText = "District"
        Me.colDistrict.Name = "colDistrict"
        Me.colDistrict.ReadOnly = True
        Me.colDistrict.Width = 145
        '
        'colFY
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colFY.DefaultCellStyle = DataGridViewCellStyle10
        Me.colFY.HeaderText = "Year"
        Me.colFY.Name = "colFY"
        Me.colFY.ReadOnly = True
        Me.colFY.Width = 50
        '
        'colAmount
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.colAmount.DefaultCellStyle = DataGridViewCellStyle11
        Me.colAmount.HeaderText = "Amount"
        Me.colAmount.Name = "colAmount"
        Me.colAmount.ReadOnly = True
        Me.colAmount.Width = 68
        '
        'colDatePaid
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colDatePaid.DefaultCellStyle = DataGridViewCellStyle12
        Me.colDatePaid.HeaderText = "Date Paid"
        Me.colDatePaid.Name = "colDatePaid"
        Me.colDatePaid.ReadOnly = True
        Me.colDatePaid.Width = 79
        '
        'colStatus
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colStatus.DefaultCellStyle = DataGridViewCellStyle13
        Me.colStatus.HeaderText = "Status"
        Me.colStatus.Name = "colStatus"
        Me.colStatus.ReadOnly = True
        '
        'tsmOptions
        '
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSaveAndReturn, Me.tsmSaveAndStay, Me.ToolStripSeparator2, Me.tsmGetWarrant, Me.tsmGetWarrantsByDateRange, Me.ToolStripSeparator9, Me.tsmReset, Me.ToolStripSeparator7, Me.tsmPrintScreen, Me.tsmGridOutput, Me.ToolStripSeparator6})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmOptions.Text = "&Options"
        '
        'tsmSaveAndReturn
        '
        Me.tsmSaveAndReturn.Name = "tsmSaveAndReturn"
        Me.tsmSaveAndReturn.ShortcutKeyDisplayString = "F2"
        Me.tsmSaveAndReturn.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.tsmSaveAndReturn.Size = New System.Drawing.Size(272, 22)
        Me.tsmSaveAndReturn.Text = "Stop Warrant and Return"
        '
        'tsmSaveAndStay
        '
        Me.tsmSaveAndStay.Name = "tsmSaveAndStay"
        Me.tsmSaveAndStay.ShortcutKeyDisplayString = "F9"
        Me.tsmSaveAndStay.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.tsmSaveAndStay.Size = New System.Drawing.Size(272, 22)
        Me.tsmSaveAndStay.Text = "Stop Warrant And Stay"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(269, 6)
        '
        'tsmGetWarrantsByDateRange
        '
        Me.tsmGetWarrantsByDateRange.Name = "tsmGetWarrantsByDateRange"
        Me.tsmGetWarrantsByDateRange.ShortcutKeyDisplayString = "Shift+F3"
        Me.tsmGetWarrantsByDateRange.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F3), System.Windows.Forms.Keys)
        Me.tsmGetWarrantsByDateRange.Size = New System.Drawing.Size(272, 22)
        Me.tsmGetWarrantsByDateRange.Text = "Get Warrants by Date Range"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(269, 6)
        '
        'tsmGridOutput
        '
        Me.tsmGridOutput.Name = "tsmGridOutput"
        Me.tsmGridOutput.ShortcutKeyDisplayString = "Shift+F11"
        Me.tsmGridOutput.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.tsmGridOutput.Size = New System.Drawing.Size(272, 22)
        Me.tsmGridOutput.Text = "Output Grid"
        '
        'tsmClose
        '
        Me.tsmClose.Name = "tsmClose"
        Me.tsmClose.ShortcutKeyDisplayString = "F12"
        Me.tsmClose.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.tsmClose.Size = New System.Drawing.Size(189, 22)
        Me.tsmClose.Text = "C&lose"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(186, 6)
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.tsmOptions})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(908, 24)
        Me.MenuStrip1.TabIndex = 1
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
        Me.tsmShowStatus.Size = New System.Drawing.Size(189, 22)
        Me.tsmShowStatus.Text = "Show &status"
        '
        'tmrBringToFront
        '
        '
        'frmWRSTOPS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(908, 622)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.TeltanorPanel1)
        Me.Controls.Add(Me.qgDetails)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Name = "frmWRSTOPS"
        Me.Text = "Stop Warrants (WRSTOPS)"
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.TeltanorPanel1.ResumeLayout(False)
        Me.TeltanorPanel1.PerformLayout()
        Me.grpStopDate.ResumeLayout(False)
        Me.grpStopDate.PerformLayout()
        CType(Me.qgDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrintScreen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbGetWarrant As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmReset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmPrintScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmGetWarrant As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TeltanorPanel1 As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents qdtStopDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents tsmOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmShowStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents qtbWarrant As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents tsbSaveAndReturn As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmSaveAndStay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tmrBringToFront As System.Windows.Forms.Timer
    Friend WithEvents tsbClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents grpStopDate As System.Windows.Forms.GroupBox
    Friend WithEvents tsbGetWarrantsByDateRange As System.Windows.Forms.ToolStripButton
    Friend WithEvents qdpTo As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents qgDetails As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents qdpFrom As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents qldateFrom As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents tsmGetWarrantsByDateRange As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbSaveAndStay As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmSaveAndReturn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents colWarrant As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDistrict As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDatePaid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbGridOutput As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmGridOutput As System.Windows.Forms.ToolStripMenuItem
End Class
