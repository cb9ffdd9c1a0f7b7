<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWARAPH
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

    Friend WithEvents pnlUpper As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents txtWarrantNo As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbPrintScreen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbDeleteWarrant As System.Windows.Forms.ToolStripButton
    Friend WithEvents msMain As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmShowStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmPrintScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmDeleteWarrant As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtVendorNo As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtName As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDistrict As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtEnteredDate As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtStatus As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtAmount As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pnlLower As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents grdDetails As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents qacAccount As TELTANORSystem.GUI.Controls.TELTANORAccountClass
    Friend WithEvents txtAddress As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tsbGridOutput As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmGridOutput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtFY As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtActionDate As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtActionDesc As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tsbAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents UcVendorDisplay1 As NorvaTor.ucVendorDisplay
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtTotalPayment As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents tsmAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbDistrict As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents qlDistrictName As System.Windows.Forms.Label
    Friend WithEvents qdpDatePaid As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents tsbSaveAndReturn As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSaveAndStay As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmSaveAndReturn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSaveAndStay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbClearAccounts As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRemoveSelectedAccountRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmClearAccounts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmRemoveSelectedAccountRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbAddAccountRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmAddAccountRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtTotalUseTax As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tsmRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents colAcctLookup As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents colAcctNumber As TELTANORSystem.GUI.Controls.TELTANORAccountClassColumn
    Friend WithEvents colPayment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLiabFlag As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colUTFlag As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colUTAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col1099 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colPONumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPOLine As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
