''' <summary>
''' Shows a modal dialog that collects the cancel date, reason, fiscal year, effective year and
''' effective quarter for cancelling a PAY warrant. Callers go through the shared
''' GetCancelPAYWarrantParms. It reuses one shared form, keeps the caller's parameter object in a
''' shared field and shows the dialog. On OK, ValidateData checks the entries, the values are
''' written into that object, and the form closes. The per-field Validating handlers tidy entries
''' and post warnings to the status strip, but they never cancel the focus change. The _started and
''' exiting flags keep those handlers silent during construction and while Cancel is closing the
''' form.
''' </summary>
Public Class frmCancelPAYWarrantInfo

    ''' <summary>
    ''' Parameter object from the last GetCancelPAYWarrantParms call. ValidateData and the field
    ''' handlers read its paid date and warrant year from here, and btnOK_Click writes the results
    ''' into it.
    ''' </summary>
    Private Shared _cwrp As WarrantManager.CancelPAYWarrantParms


    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager

    ''' <summary>
    ''' One form instance shared by all calls. It is only rebuilt when it is Nothing or has been
    ''' disposed, so field values can carry over between uses.
    ''' </summary>
    Private Shared _theForm As frmCancelPAYWarrantInfo
    ''' <summary>
    ''' Stays False until the constructor has finished, so the field handlers do nothing while the
    ''' form is being set up.
    ''' </summary>
    Private _started As Boolean
    Private _myinstance As Date

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        _myinstance = Now
        PerformStartupChores()
        _started = True

    End Sub

    ''' <summary>
    ''' Creates the status strip manager before anything else, because ShowStatus does nothing while
    ''' the manager is Nothing.
    ''' </summary>
    Private Sub PerformStartupChores()
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)


        ChangeDatePickerStyle(Me, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.PxCombo)


        _SSManager.SetUpStatusStrips(True, False, True, False, False, False, False, False, False, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.BOTTOMLEFT, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.FORM_LOADED)
        ClearForm()

        ' Prefills the fiscal year from the user's year. ValidateData only derives it from the
        ' cancel date when this box is blank.
        qtbFY.Text = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear

    End Sub

    ''' <summary>
    ''' Clears only the date and the reason. Fiscal year, effective year and quarter keep whatever
    ''' the shared instance held from its previous use.
    ''' </summary>
    Private Sub ClearForm()
        qdtCancelDate.ClearDate()
        qtbCancelReason.Clear()
    End Sub

    Private Sub ShowStatus(ByVal msg As String)
        If _SSManager Is Nothing = False Then
            _SSManager.setStatusMessage(msg)
        End If
    End Sub

    Public Shared Sub GetCancelPAYWarrantParms(ByRef cwrp As WarrantManager.CancelPAYWarrantParms)
        If _theForm Is Nothing OrElse _theForm.IsDisposed = True Then
            _theForm = New frmCancelPAYWarrantInfo
        End If
        _theForm.ClearForm()
        ' Must be set before ShowDialog, since the field handlers and ValidateData read the paid
        ' date and warrant year from it.
        _cwrp = cwrp

        Try
            _theForm.ShowDialog()
        Catch ex As Exception
            ' ShowDialog throws if the form is already visible, so the form is hidden and shown
            ' once more. A second failure is ignored.
            Try
                _theForm.Visible = False
                _theForm.ShowDialog()

                _theForm.Visible = False
            Catch
            End Try
        End Try

    End Sub

    ''' <summary>
    ''' Runs the checks in order and stops at the first failure, focusing the offending box and
    ''' posting a message. On success it also fills a blank fiscal year, effective year or quarter,
    ''' which btnOK_Click relies on.
    ''' </summary>
    Private Function ValidateData() As Boolean
        ' When the user's security restricts work to the logon year, the warrant's paid date must
        ' fall in the user's fiscal year.
        If UserSecurityManager.USERSEC_WARPYC.RestrictToLogonYear AndAlso Not IsDateInFiscalYear(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear, _cwrp.PAYWarrantDate) Then
            ShowStatus("Cannot cancel prior year warrant")
            Return False
        End If

        Dim cancelDate As Date = qdtCancelDate.DateOnScreen
        Dim description As String = qtbCancelReason.Text.Trim
        Dim cfq As Integer
        Dim cey As Integer
        ' An unparsable quarter leaves cfq at 0. Blank text is handled separately, and any other
        ' text fails the 1 to 4 check; for example, "x" gives 0 and is rejected.
        Integer.TryParse(qtbEffQtr.Text, cfq)
        ' The value -1 marks a blank or non-numeric effective year, which is later replaced with a
        ' default taken from the paid date.
        If Integer.TryParse(qtbEffYr.Text, cey) = False Then
            cey = -1
        End If

        If isZeroDate(cancelDate) Then
            qdtCancelDate.MaskedTB.Focus()
            ShowStatus("Please enter the Cancel Date")
            Return False
        End If


        If IsDateInFiscalYear(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear, cancelDate) = False Then
            qdtCancelDate.MaskedTB.Focus()
            ShowStatus("cancel date must be in the current fiscal year")
            Return False
        End If

        If description = "" Then
            qtbCancelReason.Focus()
            ShowStatus("Please enter the Reason")
            Return False
        End If

        ' A blank fiscal year is filled from the cancel date's fiscal year before the range checks
        ' run.
        Do Until qtbFY.Text.Trim <> ""
            qtbFY.Text = GetFiscalYear(cancelDate)
        Loop

        ' The box text is padded to two characters with "0" and written back, so btnOK_Click reads
        ' the same value that was checked here.
        Dim cancelFY As String = qtbFY.Text.Trim
        'Make sure user entered value has two digits 
        cancelFY = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(cancelFY, 2, "0"c, False)
        qtbFY.Text = cancelFY

        Dim warrantYear As Integer
        If Integer.TryParse(_cwrp.WarrantYear, warrantYear) = False Then
            ShowStatus("Warrant year is blank")
            Return False
        End If

        Dim cfyi As Integer = getFullYear(cancelFY)

        ' The cancel fiscal year must be the warrant year or the year after. With a warrant year
        ' of 2020, only 2020 or 2021 passes.
        If cfyi < warrantYear Then
            qtbFY.Focus()
            ShowStatus("Cancelation year cannot be before date paid year")
            Return False
        ElseIf cfyi > warrantYear + 1 Then
            qtbFY.Focus()
            ShowStatus("Cancelation year cannot be more than date paid year + 1")
            Return False
        End If

        ' The effective year is checked against the paid date's calendar year, not WarrantYear.
        Dim PayDate As Date = _cwrp.PAYWarrantDate
        Dim PayDateYr As Integer = PayDate.Year

        If cey = -1 Then
            ' A blank effective year takes the last two digits of the paid date's year; for
            ' example, 2021 gives "21".
            qtbEffYr.Text = PayDateYr.ToString.Substring(2, 2)
        Else
            cey = getFullYear(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(cey.ToString, 2, "0"c, False))

            ' An entered effective year may be from one year before to one year after the paid
            ' year. With a paid year of 2021, 2020 to 2022 pass.
            If cey < PayDateYr - 1 Then
                qtbEffYr.Focus()
                ShowStatus("Effective year cannot be less than date paid year - 1")
                Return False

            ElseIf cey > PayDateYr + 1 Then
                qtbEffYr.Focus()
                ShowStatus("Effective year cannot be more than date paid year + 1")
                Return False
            End If
        End If

        If qtbEffQtr.Text.Trim = "" Then
            ' A blank quarter is set from the calendar quarter of the cancel date; for example,
            ' May gives "2".
            If cancelDate.Month < 4 Then
                qtbEffQtr.Text = "1"
            ElseIf cancelDate.Month < 7 Then
                qtbEffQtr.Text = "2"
            ElseIf cancelDate.Month < 10 Then
                qtbEffQtr.Text = "3"
            Else
                qtbEffQtr.Text = "4"
            End If
        Else
            If cfq < 1 OrElse cfq > 4 Then
                qtbEffQtr.Focus()
                ShowStatus("Effective quarter must be from 1 to 4 or left blank")
                Return False
            End If
        End If

        Return True
    End Function


    ''' <summary>
    ''' Saves nothing unless ValidateData passes. The two-digit years are turned into full years
    ''' with getFullYear, while the quarter is stored as text.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If ValidateData() = False Then Exit Sub
        With _cwrp
            .CancelDateDate = qdtCancelDate.DateOnScreen
            .Description = qtbCancelReason.Text
            .FiscalYear = getFullYear(qtbFY.Text)
            .EffectiveYear = getFullYear(qtbEffYr.Text)
            .EffectiveQuarter = qtbEffQtr.Text
        End With
        Me.Close()
    End Sub

    ''' <summary>
    ''' Set by Cancel so that field handlers fired while the form closes do nothing. FormClosed
    ''' resets it so the reused instance validates normally next time.
    ''' </summary>
    Dim exiting As Boolean
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        exiting = True
        Me.Close()
    End Sub


    Private Sub frmCancelPAYWarrantInfo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        exiting = False
    End Sub

    Private Sub frmCancelPAYWarrantInfo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' F12 closes the form without saving and without setting exiting. F2 acts like pressing
        ' OK.
        If e.KeyCode = Keys.F12 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F2 Then
            btnOK.PerformClick()
        End If
    End Sub

    Private Sub frmCancelPAYWarrantInfo_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Puts the cursor in the cancel date each time the dialog opens, including reuse of the
        ' shared instance.
        qdtCancelDate.MaskedTB.Focus()
    End Sub


    Private Sub txtCancelDesc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles qtbCancelReason.Validating
        ShowStatus("")
        ' Only trims the reason. ValidateData reports a blank reason.
        If _started = False OrElse exiting = True Then Exit Sub

        With qtbCancelReason

            Dim stringValue As String = .Text.Trim
            .Text = stringValue


        End With
    End Sub

    Private Sub qtbFY_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles qtbFY.Validating

        With qtbFY
            ShowStatus("")
            ' The status is cleared before this check, so the old message goes away even when the
            ' handler exits early.
            If _started = False OrElse exiting = True Then Exit Sub
            Dim intValue As String = .Text.Trim
            ' Non-numeric text is blanked out. ValidateData later fills the blank from the cancel
            ' date.
            If IsNumeric(intValue) = False Then
                intValue = ""
                .Text = intValue
                Exit Sub
            End If

            intValue = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(intValue, 2, "0"c, False)
            .Text = intValue

            ' Unlike ValidateData, this check uses the paid date's calendar year rather than
            ' WarrantYear, and it only warns.
            Dim warrantYear As Integer = _cwrp.PAYWarrantDate.Year
            Dim CancelYr As Integer = getFullYear(intValue)
            If CancelYr < warrantYear Then
                ShowStatus("Cancelation year cannot be before date paid year")
            ElseIf CancelYr > warrantYear + 1 Then
                ShowStatus("Cancelation year cannot be more than date paid year + 1")
            End If


            ' When both the effective year and quarter are blank and a cancel date is entered,
            ' both are filled from the cancel date. For 2021-11-15 that gives "21" and "4".
            If e.Cancel = False AndAlso qtbEffYr.Text.Trim = "" AndAlso qtbEffQtr.Text.Trim = "" Then
                Dim cancelDate As Date = qdtCancelDate.DateOnScreen
                If isZeroDate(cancelDate) = False Then
                    Dim effQtr As String
                    Dim cancelDateYr As Integer = cancelDate.Year
                    Dim effYr As String = cancelDateYr.ToString.Substring(2, 2)

                    Select Case cancelDate.Month
                        Case 1, 2, 3
                            effQtr = "1"
                        Case 4, 5, 6
                            effQtr = "2"
                        Case 7, 8, 9
                            effQtr = "3"
                        Case Else
                            effQtr = "4"
                    End Select
                    qtbEffYr.Text = effYr
                    qtbEffQtr.Text = effQtr

                End If
            End If
        End With
    End Sub

    Private Sub qtbEffYr_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles qtbEffYr.Validating

        ShowStatus("")
        If _started = False OrElse exiting = True Then Exit Sub
        With qtbEffYr
            Dim intValue As String = .Text.Trim
            If IsNumeric(intValue) = False Then
                intValue = ""
                .Text = intValue
                Exit Sub
            End If

            intValue = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(intValue, 2, "0"c, False)
            .Text = intValue

            ' Allows the paid year minus one through plus one. An out-of-range year only shows a
            ' warning; the focus still moves on.
            Dim warrantYear As Integer = _cwrp.PAYWarrantDate.Year
            Dim EffYear As Integer = getFullYear(intValue)


            If EffYear < warrantYear - 1 Then
                ShowStatus("Effective year cannot be less than date paid year - 1")
            ElseIf EffYear > warrantYear + 1 Then
                ShowStatus("Effective year cannot be more than date paid year + 1")
            End If


        End With
    End Sub

    Private Sub qtbEffQtr_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles qtbEffQtr.Validating
        ShowStatus("")
        If _started = False OrElse exiting = True Then Exit Sub

        With qtbEffQtr
            Dim stringvalue As String = .Text.Trim
            ' Non-numeric quarter text is blanked, which ValidateData then treats as "derive from
            ' the cancel date".
            If IsNumeric(stringvalue) = False Then
                stringvalue = ""
            End If
            .Text = stringvalue


            Dim intValue As Integer
            If IsNumeric(stringvalue) AndAlso Integer.TryParse(stringvalue, intValue) Then
                ' Warns only; ValidateData rejects an out-of-range quarter.
                If intValue < 1 OrElse intValue > 4 Then
                    ShowStatus("Effective quarter must be from 1 to 4 or left blank")
                End If
            End If
        End With

    End Sub


    ''' <summary>
    ''' Runs after the date has been accepted. A zero date gets no warning here, and any exception
    ''' while reading the date is ignored.
    ''' </summary>
    Private Sub qdtCancelDate_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles qdtCancelDate.Validated
        ShowStatus("")
        If _started = False OrElse exiting = True Then Exit Sub

        Try
            Dim cancelDate As Date = qdtCancelDate.DateOnScreen
            If isZeroDate(cancelDate) = False AndAlso IsDateInFiscalYear(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear, cancelDate) = False Then
                ShowStatus("cancel date must be in the current fiscal year")
            End If

        Catch ex As Exception

        End Try


    End Sub

    Private Sub tsmValidate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmValidate.Click
        ShowStatus("")
        ' Runs the full check without saving, but a successful pass still fills blank fields as
        ' ValidateData does.
        If ValidateData() Then ShowStatus("no errors")
    End Sub


End Class
