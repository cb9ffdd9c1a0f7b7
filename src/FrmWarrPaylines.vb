' Declares the designer-created controls of a Windows form and the form's private state, and
' releases the designer's component container on disposal. The controls include a menu bar and
' tool strip with save, print-screen and exit items, and a grid of accounts with its own add and
' delete buttons. Rows of text, list, money, combo and date fields sit with their labels, along
' with a tab control, a background worker and a panel showing warning and error counts. Every
' control is a WithEvents field, so a method elsewhere in the class can bind to its events with a
' Handles clause.
Option Explicit On
Imports TELTANORSystem.Databases
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GUI.Controls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmWarrPaylines
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base form's Dispose run even if releasing the component
        ' container throws, so the form's own handle and child controls are still freed.
        Try
            ' Only the explicit Dispose path (disposing True) touches components, because during
            ' finalization other managed objects may already be gone. The Nothing check covers a
            ' form for which the container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The same flag is passed on, so the base Form does its own cleanup on both the
            ' explicit and the finalizer path.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer


    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one moves any Handles
    ''' binding to the new instance and detaches it from the old one.
    ''' </summary>
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrintScreen As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grp2 As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents pnl3 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Each grid column is also held in its own field, so code can reach a column directly instead
    ''' of by index. Column7 is a button column, Column3 an account class column, Column4 a masked
    ''' text column, and the rest are plain text columns.
    ''' </summary>
    Friend WithEvents grdAccounts As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column3 As TELTANORSystem.GUI.Controls.TELTANORAccountClassColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As TELTANORSystem.GUI.Controls.TELTANORDataGridViewMaskedTextColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAddAccount As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDeleteAccount As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnl2 As System.Windows.Forms.Panel
    Friend WithEvents TeltanorLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtSCT As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents cboSplit As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents cboRateType As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents cboDisposition As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents txtAC As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSP As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtP As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtEP As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtC As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel26 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel38 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel51 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel50 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel14 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtRetBase As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents cboStDed As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents TeltanorLabel12 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel19 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents cboPayType As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents txtExGross As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtUnits As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtRate As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtWSC As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pnl2_A As System.Windows.Forms.Panel
    Friend WithEvents TeltanorLabel41 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtAnnContract As TELTANORSystem.GUI.Controls.TELTANORTextBox
    ''' <summary>
    ''' txtB and txtS use the list variant of the text box, and txtHrDay2 uses the money variant,
    ''' unlike the single-value TELTANORTextBox fields around them.
    ''' </summary>
    Friend WithEvents txtB As TELTANORSystem.GUI.Controls.TELTANORTextBoxList
    Friend WithEvents txtContractControl As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtHrDay2 As TELTANORSystem.GUI.Controls.TELTANORMoneyTextBoxControl
    Friend WithEvents txtS As TELTANORSystem.GUI.Controls.TELTANORTextBoxList
    Friend WithEvents TeltanorLabel36 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel52 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents cmbPaySchedule As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents dtpStartPay As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents dtpEndPay As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents txtUser As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtFTDPaid As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel34 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel44 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel35 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel40 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel42 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel45 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel43 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel25 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel23 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel10 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel8 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel13 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel18 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel20 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel39 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents pnlTabLine As System.Windows.Forms.Panel
    Friend WithEvents txtPositionCode As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents lblPositionCode As TELTANORSystem.GUI.Controls.TELTANORLabel
    ''' <summary>
    ''' The DoWork handler of a BackgroundWorker runs on a thread-pool thread. Controls on this form
    ''' should be touched only from ProgressChanged or RunWorkerCompleted, not from DoWork.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents grp1 As TELTANORSystem.GUI.Controls.TELTANORPanel
    ''' <summary>
    ''' These are plain WinForms labels rather than the TELTANOR label. flpMessages is a flow layout
    ''' panel that places its children in the order they are added.
    ''' </summary>
    Friend WithEvents lblNoOfWarnings As System.Windows.Forms.Label
    Friend WithEvents lblNoOfErrors As System.Windows.Forms.Label
    Friend WithEvents pnlTopMessages As System.Windows.Forms.Panel
    Friend WithEvents flpMessages As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblSSN As TELTANORSystem.GUI.Controls.TELTANORLabel

#Region " Private Declarations "

    ''' <summary>
    ''' As an enum field, _Mode starts at the DATA_FORM_MODE member whose value is zero until it is
    ''' assigned.
    ''' </summary>
    Private _Mode As TELTANOREnumerations.DATA_FORM_MODE
    Private _HandWarrantManager As HandWarrantManager
    ''' <summary>
    ''' These two arrays are Friend rather than Private, so other code in the same assembly can read
    ''' or replace them. They are Nothing until assigned, so check for Nothing before indexing them
    ''' or reading their length.
    ''' </summary>
    Friend _CurrStatDedProfiles() As W4Manager.STAT_DED_PROFILE_RECORD
    Friend _CurrPaySchedules() As W4Manager.PAY_SCHEDULE_RECORD



    ''' <summary>
    ''' Starts at 0, the index of the first tab, until set.
    ''' </summary>
    Private _CurrentTabIndex As Integer



    ''' <summary>
    ''' _CurrGLDSYSDistrict, _CurrRetirementState, _CurrStaturoryDeductions and
    ''' _currentPP0002MiscParms hold district, retirement state, statutory deduction and
    ''' miscellaneous parameter values for this form instance. Their types are declared in other
    ''' modules.
    ''' </summary>
    Private _CurrGLDSYSDistrict As GLDSYS.DISTRICT

    ''' <summary>
    ''' A String field starts as Nothing, not as an empty string, so comparisons made before it is
    ''' assigned must allow for Nothing.
    ''' </summary>
    Private _CurrRetirementState As String

    ''' <summary>
    ''' Like the Friend arrays above, this array is Nothing until assigned.
    ''' </summary>
    Private _CurrStaturoryDeductions() As PERPAY.M_STA_DEDUCTIONS

    Private _currentPP0002MiscParms As ProgramOptionManager.PP0002_MISC_PARMS

    ''' <summary>
    ''' Starts as Nothing, so it must be assigned before any member is called on it.
    ''' </summary>
    Private _SSManager As TELTANORStatusStripManager

    ''' <summary>
    ''' Uses the FormMode enum nested in FrmWarrCancel, so this form takes its mode values from that
    ''' form's type. This is a separate value from the DATA_FORM_MODE held in _Mode.
    ''' </summary>
    Private _FormMode As FrmWarrCancel.FormMode

#End Region


End Class
