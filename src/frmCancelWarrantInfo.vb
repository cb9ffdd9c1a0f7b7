' Modal dialog that collects a cancellation date and reason for a warrant. GetCancelWarrantParms
' disposes any previous dialog, builds a new one, keeps the caller's parms in the shared _cwrp and
' shows the dialog modally. When OK is clicked, ValidateData checks the entries against _cwrp, and
' only then are the date and reason written into _cwrp before the dialog closes. Because _theForm
' and _cwrp are shared, only one dialog is meaningful at a time, and ValidateData reads its
' controls through _theForm rather than Me.
Imports TELTANORSystem
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.TELTANORNetBase
Public Class frmCancelWarrantInfo

    '******************
    'Operate as modal form
    '******************

    Private Shared _cwrp As WarrantManager.CancelWarrantParms
    ''' <summary>
    ''' Created per instance in PerformStartupChores; ShowStatus depends on it being set.
    ''' </summary>
    Private _SSManager As TELTANORStatusStripManager

    ''' <summary>
    ''' Holds the single live dialog, which is replaced on each call to GetCancelWarrantParms after
    ''' the old one is disposed.
    ''' </summary>
    Private Shared _theForm As frmCancelWarrantInfo


    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Call PerformStartupChores()
    End Sub

    Private Sub PerformStartupChores()
        _SSManager = New TELTANORStatusStripManager(Me)
        Call ChangeDatePickerStyle(Me, ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.EntryPopup)
        Call _SSManager.SetUpStatusStrips(True, False, True, False, False, False, False, False, False, TELTANOREnumerations.TELTANORStatusStripMode.Text, ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.EditMode)
        Call ClearForm()
    End Sub
    Private Sub ClearForm()
        Me.qdtCancelDate.ClearDate()
        Me.txtCancelDesc.Clear()
    End Sub
    Private Sub ShowStatus(ByVal msg As String)
        _SSManager.setStatusMessage(msg)
    End Sub

    Public Shared Sub GetCancelWarrantParms(ByRef cwrp As WarrantManager.CancelWarrantParms, ByVal MyTitle As String)
        If _theForm IsNot Nothing Then _theForm.Dispose()
        _theForm = Nothing
        _theForm = New frmCancelWarrantInfo
        Call _theForm.ClearForm()
        ' Stored before ShowDialog because ValidateData and btnOK_Click read it while the dialog
        ' is open.
        _cwrp = cwrp
        Try
            _theForm.Text = MyTitle
            _theForm.ShowDialog()
        Catch objError As Exception
            ' ShowDialog refuses a form that is already visible, so the retry hides it first. A
            ' second failure is swallowed, and the call then returns without the parms being
            ' filled.
            Try
                _theForm.Visible = False
                _theForm.ShowDialog()
                _theForm.Visible = False
            Catch objError2 As Exception

            End Try
        End Try
    End Sub
    ''' <summary>
    ''' Checks run in order and stop at the first failure, which shows a status message and returns
    ''' focus to the entry. For example, a date inside the fiscal year but earlier than WarrantDate
    ''' fails at the fourth check.
    ''' </summary>
    Private Function ValidateData() As Boolean

        Dim d As Date
        d = _theForm.qdtCancelDate.DateOnScreen
        If isZeroDate(d) Then
            Call ShowStatus("Please enter 'Date'")
            Try
                ' Moves focus backwards in tab order from the date picker, wrapping if needed; any
                ' error is ignored.
                _theForm.SelectNextControl(qdtCancelDate, False, False, True, True)
            Catch ex1 As Exception

            End Try
            Return False
        ElseIf Not IsDateInFiscalYear(_cwrp.LogonYear, d) Then
            Call ShowStatus("Please enter a cancelation date in FY " & getFullYear(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear))
            Try
                _theForm.SelectNextControl(qdtCancelDate, False, False, True, True)
            Catch ex1 As Exception

            End Try
            Return False
        ElseIf Not UserSecurityManager.USERSEC_WARAPC.CanChangeFY AndAlso getFullYear(_cwrp.FY) <> getFullYear(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear) Then
            Call ShowStatus("Only warrants in your logon year can be changed")
            Try
                _theForm.SelectNextControl(qdtCancelDate, False, False, True, True)
            Catch ex1 As Exception

            End Try
            Return False
        ElseIf d < _cwrp.WarrantDate Then
            Call ShowStatus("'Date' must not be earlier than the warrant date")
            Try
                _theForm.SelectNextControl(qdtCancelDate, False, False, True, True)
            Catch ex1 As Exception

            End Try
            Return False
        ElseIf String.IsNullOrEmpty(Trim(_theForm.txtCancelDesc.Text)) Then
            Call ShowStatus("Please enter the reason")
            _theForm.txtCancelDesc.Focus()
            Return False
        End If

        Return True

    End Function


    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If ValidateData() Then
            With _cwrp
                ' Values reach _cwrp only after validation passes, so Cancel or a failed check
                ' leaves them untouched.
                .CancelDate = Me.qdtCancelDate.DateOnScreen
                .CancelDesc = Me.txtCancelDesc.Text
                Me.Close()
            End With
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes without writing anything to _cwrp.
        Me.Close()
    End Sub


    Private Sub frmCancelWarrantInfo_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Try

            ' Gives the date picker initial focus the same way ValidateData does, then makes sure
            ' it is visible.
            Me.SelectNextControl(qdtCancelDate, False, False, True, True)
            qdtCancelDate.Visible = True

        Catch ex As Exception

        End Try
    End Sub
End Class
