<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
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
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.TeltanorPanel1 = New TELTANORSystem.GUI.Controls.TELTANORPanel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rdoNone = New System.Windows.Forms.RadioButton
        Me.rdoBackwardDiagonal = New System.Windows.Forms.RadioButton
        Me.rdoForwardDiagonal = New System.Windows.Forms.RadioButton
        Me.rdoVertical = New System.Windows.Forms.RadioButton
        Me.rdoHorizontal = New System.Windows.Forms.RadioButton
        Me.btnChooseColor2 = New System.Windows.Forms.Button
        Me.qlReadability = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.btnChooseColor1 = New System.Windows.Forms.Button
        Me.TeltanorPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TeltanorPanel1
        '
        Me.TeltanorPanel1.BackColor = System.Drawing.Color.SkyBlue
        Me.TeltanorPanel1.BorderColor = System.Drawing.Color.Black
        Me.TeltanorPanel1.Controls.Add(Me.btnCancel)
        Me.TeltanorPanel1.Controls.Add(Me.btnOK)
        Me.TeltanorPanel1.Controls.Add(Me.GroupBox1)
        Me.TeltanorPanel1.Controls.Add(Me.btnChooseColor2)
        Me.TeltanorPanel1.Controls.Add(Me.qlReadability)
        Me.TeltanorPanel1.Controls.Add(Me.btnChooseColor1)
        Me.TeltanorPanel1.Curvature = 10
        Me.TeltanorPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TeltanorPanel1.GradientMode = TELTANORSystem.GUI.Controls.LinearGradientMode.BackwardDiagonal
        Me.TeltanorPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TeltanorPanel1.Name = "TeltanorPanel1"
        Me.TeltanorPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.TeltanorPanel1.Size = New System.Drawing.Size(284, 520)
        Me.TeltanorPanel1.TabIndex = 0
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(148, 485)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(62, 485)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdoNone)
        Me.GroupBox1.Controls.Add(Me.rdoBackwardDiagonal)
        Me.GroupBox1.Controls.Add(Me.rdoForwardDiagonal)
        Me.GroupBox1.Controls.Add(Me.rdoVertical)
        Me.GroupBox1.Controls.Add(Me.rdoHorizontal)
        Me.GroupBox1.Location = New System.Drawing.Point(62, 223)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(161, 240)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Gradient"
        '
        'rdoNone
        '
        Me.rdoNone.AutoSize = true
        Me.rdoNone.Checked = true
        Me.rdoNone.Location = New System.Drawing.Point(26, 191)
        Me.rdoNone.Name = "rdoNone"
        Me.rdoNone.Size = New System.Drawing.Size(51, 17)
        Me.rdoNone.TabIndex = 4
        Me.rdoNone.TabStop = true
        Me.rdoNone.Text = "None"
        Me.rdoNone.UseVisualStyleBackColor = true
        '
        'rdoBackwardDiagonal
        '
        Me.rdoBackwardDiagonal.AutoSize = true
        Me.rdoBackwardDiagonal.Location = New System.Drawing.Point(26, 154)
        Me.rdoBackwardDiagonal.Name = "rdoBackwardDiagonal"
        Me.rdoBackwardDiagonal.Size = New System.Drawing.Size(118, 17)
        Me.rdoBackwardDiagonal.TabIndex = 3
        Me.rdoBackwardDiagonal.Text = "Backward Diagonal"
        Me.rdoBackwardDiagonal.UseVisualStyleBackColor = true
        '
        'rdoForwardDiagonal
        '
        Me.rdoForwardDiagonal.AutoSize = true
        Me.rdoForwardDiagonal.Location = New System.Drawing.Point(26, 112)
        Me.rdoForwardDiagonal.Name = "rdoForwardDiagonal"
        Me.rdoForwardDiagonal.Size = New System.Drawing.Size(108, 17)
        Me.rdoForwardDiagonal.TabIndex = 2
        Me.rdoForwardDiagonal.Text = "Forward Diagonal"
        Me.rdoForwardDiagonal.UseVisualStyleBackColor = true
        '
        'rdoVertical
        '
        Me.rdoVertical.AutoSize = true
        Me.rdoVertical.Location = New System.Drawing.Point(26, 75)
        Me.rdoVertical.Name = "rdoVertical"
        Me.rdoVertical.Size = New System.Drawing.Size(60, 17)
        Me.rdoVertical.TabIndex = 1
        Me.rdoVertical.Text = "Vertical"
        Me.rdoVertical.UseVisualStyleBackColor = true
        '
        'rdoHorizontal
        '
        Me.rdoHorizontal.AutoSize = true
        Me.rdoHorizontal.Location = New System.Drawing.Point(26, 35)
        Me.rdoHorizontal.Name = "rdoHorizontal"
        Me.rdoHorizontal.Size = New System.Drawing.Size(72, 17)
        Me.rdoHorizontal.TabIndex = 0
        Me.rdoHorizontal.Text = "Horizontal"
        Me.rdoHorizontal.UseVisualStyleBackColor = true
        '
        'btnChooseColor2
        '
        Me.btnChooseColor2.Location = New System.Drawing.Point(62, 145)
        Me.btnChooseColor2.Name = "btnChooseColor2"
        Me.btnChooseColor2.Size = New System.Drawing.Size(161, 52)
        Me.btnChooseColor2.TabIndex = 2
        Me.btnChooseColor2.Text = "Choose Panel Background Color 2"
        Me.btnChooseColor2.UseVisualStyleBackColor = true
        '
        'qlReadability
        '
        Me.qlReadability.BorderColor = System.Drawing.Color.Blue
        Me.qlReadability.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlReadability.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.qlReadability.BorderWidth = CType(1.3!,Single)
        Me.qlReadability.Location = New System.Drawing.Point(62, 43)
        Me.qlReadability.Name = "qlReadability"
        Me.qlReadability.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlReadability.Size = New System.Drawing.Size(161, 23)
        Me.qlReadability.TabIndex = 0
        Me.qlReadability.Text = "Readability"
        Me.qlReadability.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.qlReadability.WillDrawBorder = true
        '
        'btnChooseColor1
        '
        Me.btnChooseColor1.Location = New System.Drawing.Point(62, 83)
        Me.btnChooseColor1.Name = "btnChooseColor1"
        Me.btnChooseColor1.Size = New System.Drawing.Size(161, 52)
        Me.btnChooseColor1.TabIndex = 1
        Me.btnChooseColor1.Text = "Choose Panel Background Color 1"
        Me.btnChooseColor1.UseVisualStyleBackColor = true
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(284, 520)
        Me.Controls.Add(Me.TeltanorPanel1)
        Me.Name = "frmSettings"
        Me.Text = "Settings"
        Me.TeltanorPanel1.ResumeLayout(false)
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents TeltanorPanel1 As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents qlReadability As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents btnChooseColor1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoNone As System.Windows.Forms.RadioButton
    Friend WithEvents rdoBackwardDiagonal As System.Windows.Forms.RadioButton
    Friend WithEvents rdoForwardDiagonal As System.Windows.Forms.RadioButton
    Friend WithEvents rdoVertical As System.Windows.Forms.RadioButton
    Friend WithEvents rdoHorizontal As System.Windows.Forms.RadioButton
    Friend WithEvents btnChooseColor2 As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
