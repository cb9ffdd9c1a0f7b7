<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mnuMain = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSearchMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSearch = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuClear = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNew = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.stsMain = New System.Windows.Forms.StatusStrip
        Me.tslStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.splMain = New System.Windows.Forms.SplitContainer
        Me.tvMain = New System.Windows.Forms.TreeView
        Me.pnlRight = New TELTANORSystem.GUI.Controls.TELTANORPanel
        Me.mnuMain.SuspendLayout()
        Me.stsMain.SuspendLayout()
        Me.splMain.Panel1.SuspendLayout()
        Me.splMain.Panel2.SuspendLayout()
        Me.splMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuSearchMenu, Me.mnuTools, Me.mnuHelp})
        Me.mnuMain.Name = "mnuMain"
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "&File"
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Text = "E&xit"
        Me.mnuSearchMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSearch, Me.mnuClear, Me.mnuNew})
        Me.mnuSearchMenu.Name = "mnuSearchMenu"
        Me.mnuSearchMenu.Text = "&Search"
        Me.mnuSearch.Name = "mnuSearch"
        Me.mnuSearch.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.mnuSearch.Text = "&Search"
        Me.mnuClear.Name = "mnuClear"
        Me.mnuClear.Text = "&Clear"
        Me.mnuNew.Name = "mnuNew"
        Me.mnuNew.ShortcutKeys = System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N
        Me.mnuNew.Text = "&New Warrant"
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSettings})
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Text = "&Tools"
        Me.mnuSettings.Name = "mnuSettings"
        Me.mnuSettings.Text = "&Settings..."
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Text = "&Help"
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Text = "&About..."
        '
        'stsMain
        '
        Me.stsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslStatus})
        Me.stsMain.Name = "stsMain"
        Me.tslStatus.Name = "tslStatus"
        Me.tslStatus.Spring = True
        Me.tslStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'splMain
        '
        Me.splMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splMain.Name = "splMain"
        Me.splMain.Panel1.Controls.Add(Me.tvMain)
        Me.splMain.Panel2.Controls.Add(Me.pnlRight)
        Me.splMain.Size = New System.Drawing.Size(1000, 620)
        Me.splMain.SplitterDistance = 240
        '
        'tvMain
        '
        Me.tvMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvMain.HideSelection = False
        Me.tvMain.Name = "tvMain"
        '
        'pnlRight
        '
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Padding = New System.Windows.Forms.Padding(6)
        '
        'frmMain
        '
        Me.ClientSize = New System.Drawing.Size(1000, 670)
        Me.Controls.Add(Me.splMain)
        Me.Controls.Add(Me.stsMain)
        Me.Controls.Add(Me.mnuMain)
        Me.MainMenuStrip = Me.mnuMain
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Warrants"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.stsMain.ResumeLayout(False)
        Me.stsMain.PerformLayout()
        Me.splMain.Panel1.ResumeLayout(False)
        Me.splMain.Panel2.ResumeLayout(False)
        Me.splMain.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSearchMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents stsMain As System.Windows.Forms.StatusStrip
    Friend WithEvents tslStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents splMain As System.Windows.Forms.SplitContainer
    Friend WithEvents tvMain As System.Windows.Forms.TreeView
    Friend WithEvents pnlRight As TELTANORSystem.GUI.Controls.TELTANORPanel
End Class
