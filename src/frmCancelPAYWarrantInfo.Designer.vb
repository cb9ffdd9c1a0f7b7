<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCancelPAYWarrantInfo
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
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.qdtCancelDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.qtbCancelReason = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.qtbFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbEffYr = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbEffQtr = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmValidate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(34, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Cancel Date:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'qdtCancelDate
        '
        Me.qdtCancelDate.AssociateLabel = Nothing
        Me.qdtCancelDate.AssociateLabelAutoSize = False
        Me.qdtCancelDate.AssociateLabelHighlightOnFocus = False
        Me.qdtCancelDate.AssociateLabelPadding = 0
        Me.qdtCancelDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.REGULAR
        Me.qdtCancelDate.AssociateLabelText = Nothing
        Me.qdtCancelDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtCancelDate.ChangeBackColorOnFocus = True
        Me.qdtCancelDate.CustomFormat = "MM/dd/yyyy"
        Me.qdtCancelDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.TODAY
        Me.qdtCancelDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.NORMAL_FORMAT
        Me.qdtCancelDate.Editable = True
        Me.qdtCancelDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtCancelDate.HasAssociateLabel = False
        Me.qdtCancelDate.Location = New System.Drawing.Point(138, 40)
        Me.qdtCancelDate.Name = "qdtCancelDate"
        Me.qdtCancelDate.Size = New System.Drawing.Size(86, 20)
        Me.qdtCancelDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Standard
        Me.qdtCancelDate.TabIndex = 0
        Me.qdtCancelDate.TabStop = False
        Me.qdtCancelDate.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(34, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Reason:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(210, 185)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(306, 185)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'qtbCancelReason
        '
        Me.qtbCancelReason.AllowNegativeNumbers = False
        Me.qtbCancelReason.AssociateLabel = Nothing
        Me.qtbCancelReason.AssociateLabelAutoSize = False
        Me.qtbCancelReason.AssociateLabelHighlightOnFocus = False
        Me.qtbCancelReason.AssociateLabelPadding = 0
        Me.qtbCancelReason.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.REGULAR
        Me.qtbCancelReason.AssociateLabelText = Nothing
        Me.qtbCancelReason.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbCancelReason.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbCancelReason.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbCancelReason.ChangeBackColorOnFocus = True
        Me.qtbCancelReason.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NONE
        Me.qtbCancelReason.Editable = True
        Me.qtbCancelReason.EnforceLowerCase = False
        Me.qtbCancelReason.EnforceNormalCase = False
        Me.qtbCancelReason.EnforceUpperCase = False
        Me.qtbCancelReason.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtbCancelReason.HasAssociateLabel = False
        Me.qtbCancelReason.Location = New System.Drawing.Point(138, 77)
        Me.qtbCancelReason.MaxLength = 30
        Me.qtbCancelReason.MoneyPrecision = 2
        Me.qtbCancelReason.Name = "qtbCancelReason"
        Me.qtbCancelReason.Size = New System.Drawing.Size(219, 21)
        Me.qtbCancelReason.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(21, 119)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(113, 17)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Cancel Fiscal Year:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 153)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(122, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Effective Year/Quarter:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'qtbFY
        '
        Me.qtbFY.AllowNegativeNumbers = False
        Me.qtbFY.AssociateLabel = Nothing
        Me.qtbFY.AssociateLabelAutoSize = False
        Me.qtbFY.AssociateLabelHighlightOnFocus = False
        Me.qtbFY.AssociateLabelPadding = 0
        Me.qtbFY.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.REGULAR
        Me.qtbFY.AssociateLabelText = Nothing
        Me.qtbFY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFY.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFY.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbFY.ChangeBackColorOnFocus = True
        Me.qtbFY.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NONE
        Me.qtbFY.Editable = True
        Me.qtbFY.EnforceLowerCase = False
        Me.qtbFY.EnforceNormalCase = False
        Me.qtbFY.EnforceUpperCase = False
        Me.qtbFY.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtbFY.HasAssociateLabel = False
        Me.qtbFY.Location = New System.Drawing.Point(138, 115)
        Me.qtbFY.MaxLength = 2
        Me.qtbFY.MoneyPrecision = 2
        Me.qtbFY.Name = "qtbFY"
        Me.qtbFY.Size = New System.Drawing.Size(25, 21)
        Me.qtbFY.TabIndex = 2
        Me.qtbFY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'qtbEffYr
        '
        Me.qtbEffYr.AllowNegativeNumbers = False
        Me.qtbEffYr.AssociateLabel = Nothing
        Me.qtbEffYr.AssociateLabelAutoSize = False
        Me.qtbEffYr.AssociateLabelHighlightOnFocus = False
        Me.qtbEffYr.AssociateLabelPadding = 0
        Me.qtbEffYr.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.REGULAR
        Me.qtbEffYr.AssociateLabelText = Nothing
        Me.qtbEffYr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbEffYr.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbEffYr.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbEffYr.ChangeBackColorOnFocus = True
        Me.qtbEffYr.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NONE
        Me.qtbEffYr.Editable = True
        Me.qtbEffYr.EnforceLowerCase = False
        Me.qtbEffYr.EnforceNormalCase = False
        Me.qtbEffYr.EnforceUpperCase = False
        Me.qtbEffYr.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtbEffYr.HasAssociateLabel = False
        Me.qtbEffYr.Location = New System.Drawing.Point(138, 149)
        Me.qtbEffYr.MaxLength = 2
        Me.qtbEffYr.MoneyPrecision = 2
        Me.qtbEffYr.Name = "qtbEffYr"
        Me.qtbEffYr.Size = New System.Drawing.Size(25, 21)
        Me.qtbEffYr.TabIndex = 3
        Me.qtbEffYr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'qtbEffQtr
        '
        Me.qtbEffQtr.AllowNegativeNumbers = False
        Me.qtbEffQtr.AssociateLabel = Nothing
        Me.qtbEffQtr.AssociateLabelAutoSize = False
        Me.qtbEffQtr.AssociateLabelHighlightOnFocus = False
        Me.qtbEffQtr.AssociateLabelPadding = 0
        Me.qtbEffQtr.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.REGULAR
        Me.qtbEffQtr.AssociateLabelText = Nothing
        Me.qtbEffQtr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbEffQtr.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbEffQtr.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbEffQtr.ChangeBackColorOnFocus = True
        Me.qtbEffQtr.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NONE
        Me.qtbEffQtr.Editable = True
        Me.qtbEffQtr.EnforceLowerCase = False
        Me.qtbEffQtr.EnforceNormalCase = False
        Me.qtbEffQtr.EnforceUpperCase = False
        Me.qtbEffQtr.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtbEffQtr.HasAssociateLabel = False
        Me.qtbEffQtr.Location = New System.Drawing.Point(177, 149)
        Me.qtbEffQtr.MaxLength = 1
        Me.qtbEffQtr.MoneyPrecision = 2
        Me.qtbEffQtr.Name = "qtbEffQtr"
        Me.qtbEffQtr.Size = New System.Drawing.Size(18, 21)
        Me.qtbEffQtr.TabIndex = 4
        Me.qtbEffQtr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(166, 153)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(10, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "/"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmValidate})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(153, 48)
        '
        'tsmValidate
        '
        Me.tsmValidate.Name = "tsmValidate"
        Me.tsmValidate.ShortcutKeyDisplayString = ""
        Me.tsmValidate.Size = New System.Drawing.Size(152, 22)
        Me.tsmValidate.Text = "Validate"
        '
        'frmCancelPAYWarrantInfo
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(421, 248)
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.qtbCancelReason)
        Me.Controls.Add(Me.qtbFY)
        Me.Controls.Add(Me.qtbEffYr)
        Me.Controls.Add(Me.qtbEffQtr)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.qdtCancelDate)
        Me.KeyPreview = True
        Me.Name = "frmCancelPAYWarrantInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cancel Payroll Warrant"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents qdtCancelDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents qtbCancelReason As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents qtbFY As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbEffYr As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbEffQtr As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmValidate As System.Windows.Forms.ToolStripMenuItem
End Class
