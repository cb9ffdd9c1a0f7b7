<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCancelWarrantInfo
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.qdtCancelDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.txtCancelDesc = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cancelation Date:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qdtCancelDate
        '
        Me.qdtCancelDate.AssociateLabel = Nothing
        Me.qdtCancelDate.AssociateLabelAutoSize = False
        Me.qdtCancelDate.AssociateLabelHighlightOnFocus = False
        Me.qdtCancelDate.AssociateLabelPadding = 0
        Me.qdtCancelDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.North
        Me.qdtCancelDate.AssociateLabelText = Nothing
        Me.qdtCancelDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtCancelDate.ChangeBackColorOnFocus = True
        Me.qdtCancelDate.CustomFormat = "MM/dd/yyyy"
        Me.qdtCancelDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.Other
        Me.qdtCancelDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.MMddyyyy8
        Me.qdtCancelDate.Editable = True
        Me.qdtCancelDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtCancelDate.HasAssociateLabel = False
        Me.qdtCancelDate.Location = New System.Drawing.Point(136, 50)
        Me.qdtCancelDate.Name = "qdtCancelDate"
        Me.qdtCancelDate.Size = New System.Drawing.Size(86, 20)
        Me.qdtCancelDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Viewer
        Me.qdtCancelDate.TabIndex = 0
        Me.qdtCancelDate.TabStop = False
        Me.qdtCancelDate.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(0, 95)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Reason:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(210, 160)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(306, 160)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'txtCancelDesc
        '
        Me.txtCancelDesc.AllowNegativeNumbers = False
        Me.txtCancelDesc.AssociateLabel = Nothing
        Me.txtCancelDesc.AssociateLabelAutoSize = False
        Me.txtCancelDesc.AssociateLabelHighlightOnFocus = False
        Me.txtCancelDesc.AssociateLabelPadding = 0
        Me.txtCancelDesc.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.North
        Me.txtCancelDesc.AssociateLabelText = Nothing
        Me.txtCancelDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtCancelDesc.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtCancelDesc.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtCancelDesc.ChangeBackColorOnFocus = True
        Me.txtCancelDesc.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.txtCancelDesc.Editable = True
        Me.txtCancelDesc.EnforceLowerCase = False
        Me.txtCancelDesc.EnforceNormalCase = False
        Me.txtCancelDesc.EnforceUpperCase = False
        Me.txtCancelDesc.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCancelDesc.HasAssociateLabel = False
        Me.txtCancelDesc.Location = New System.Drawing.Point(136, 92)
        Me.txtCancelDesc.MaxLength = 30
        Me.txtCancelDesc.MoneyPrecision = 2
        Me.txtCancelDesc.Name = "txtCancelDesc"
        Me.txtCancelDesc.Size = New System.Drawing.Size(219, 21)
        Me.txtCancelDesc.TabIndex = 1
        '
        'frmCancelWarrantInfo
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(421, 195)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtCancelDesc)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.qdtCancelDate)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmCancelWarrantInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cancel warrant"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents qdtCancelDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtCancelDesc As TELTANORSystem.GUI.Controls.TELTANORTextBox
End Class
