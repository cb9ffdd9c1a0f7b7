' Sets up the form's constructors and fills the current grid row from an account lookup. A
' background worker polls GLLookupWrapper.AccountReturned until it holds a non-blank account. It
' then passes the value to the UI thread with BeginInvoke, where the account is written into the
' current row of grdDetails and the account class combo is refreshed. The overloaded constructor
' works out the district and fiscal year, then loads the district object that configures
' qacAccount and the grid.
Imports System.Data.OleDb
Imports TELTANORSystem.Conversion
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.DataTypeExtensions
Imports TELTANORSystem.TELTANORExceptions
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CoreStrings
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.GUI.Controls
Imports System.ComponentModel


Partial Public Class frmWARAPH
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column key used to find the account cell in grdDetails.
    ''' </summary>
    Private Const ACCTNUM As String = "colAcctNumber"
    Private _mode As TELTANOREnumerations.DATA_FORM_MODE = TELTANOREnumerations.DATA_FORM_MODE.NotOpened
    Public Event DataFormClosed As IDataForm.DataFormClosedEventHandler Implements IDataForm.DataFormClosed
    Public Event DataFormClosing As IDataForm.DataFormClosingEventHandler Implements IDataForm.DataFormClosing
    Public Event DataFormShown As IDataForm.DataFormShownEventHandler Implements IDataForm.DataFormShown
    Public Event DataObjectChanged As IDataForm.DataObjectChangedEventHandler Implements IDataForm.DataObjectChanged
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim acct As String
        acct = ""
        ' Polls every 100 ms, and the only way out is a non-blank value, so the worker stays busy
        ' until a lookup returns an account.
        Do While acct.Trim().Length <= 0
            acct = TELTANORSystem.TELTANORNetBase.GLLookupWrapper.AccountReturned
            Threading.Thread.Sleep(100)
        Loop
        UpdateAccountClass(acct)
    End Sub
    Private Sub UpdateAccountClass(ByVal clipText As String)
        ' DoWork runs off the UI thread, so grid updates are marshalled to the form's thread.
        Me.BeginInvoke(New UpdateAcctClassClipText(AddressOf UpdateClipText), clipText)
        Application.DoEvents()
    End Sub
    Private Sub UpdateClipText(ByVal clipText As String)
        With grdDetails
            .SetCellValue(.Columns(ACCTNUM).Index, .GetCurrentRow(), qacAccount.FormatAcct(clipText))
            .CurrentCell = .Rows(.GetCurrentRow()).Cells(ACCTNUM)
            .Focus()
            .BeginEdit(True)
            .EditingControl.Select()
        End With
        ' The combo receives the raw clipText, while the cell gets the formatted value.
        PopulateAccountClassCombo(qacAccount, clipText, False)
    End Sub
    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal Value As LinkNode)
            _MyLinkNode = Value
        End Set
    End Property
    Public Sub New()
        InitializeComponent()
        ' The parameterless constructor takes its link node from the main form's selected node.
        MyLinkNode = EntryPoint._mainForm.SelectedNode
        PeformStartupChores()
    End Sub
    Public Sub New(ByVal caller As Object, ByVal dist As String, ByVal fy As String, ByVal warrantRec As WarrantManager.WarrantRecord)
        Me.New()
        CurrCaller = caller
        If Not IsNumeric(dist) Then
            ' A non-numeric district falls back to the warrant record's DiNo, or to UserDiNo when
            ' there is no record.
            dist = If(warrantRec Is Nothing, UserDiNo, warrantRec.Value.DiNo)
        End If

        If Not IsNumeric(fy) Then
            fy = If(warrantRec Is Nothing, UserYear, warrantRec.Value.YrNo)
        End If
        CurrDist = dist
        CurrFY = getFullYear(fy)
        Try
            ' The district is fixed to three characters with '0' fill before the lookup.
            CurrGLDSYSDISTObject = GetGLDSYSDistrictObject(GetFixedLengthString(CurrDist, 3, "0"c, False), getFullYear(CurrFY))
            SetUpAccountClass(qacAccount, CurrGLDSYSDISTObject.Value, True)
            grdDetails.GlobalGLDSYSDistrict = CurrGLDSYSDISTObject.Value
        Catch ex As Exception
        End Try
        Me.CurrWarrantRecord = warrantRec
        qacAccount.AllowLookUp = False
    End Sub
End Class
