' Validates a hand-warrant payline's pay schedule, SP/EP pair and retirement AC-P-C codes, shows
' results as clickable coloured messages in a summary panel, and drives the GL account lookup.
' ValidateSPEPPaySchedule reports an error text plus a control to focus, and ValidateACPC returns
' an error text; both can feed AddValidationSummaryMessage, which adds one label per distinct
' message and recounts errors and warnings. The retirement check depends on IsACPCValid finding
' the matching RET_EDITS row and on the form fields _CurrStatDedProfiles, _CurrStaturoryDeductions
' and _CurrRetirementState. LaunchAccountLookup shows the lookup and starts BackgroundWorker1,
' which polls the wrapper off the UI thread until an account comes back. It then marshals the
' result to the UI thread, which writes it into the accounts grid.
Option Explicit On

Imports TELTANORSystem
Imports TELTANORSystem.Constants
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GUI
Imports TELTANORSystem.DataAccess
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.TELTANORNetDatabases
Imports TELTANORSystem.TELTANORNetDatabases.MasterfileDataCache

Partial Public Class FrmWarrPaylines
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds a stat-ded code of the profile with its reference number and option
    ''' </summary>
    ''' <remarks></remarks>
    Private Structure statDedTable
        Dim StaDedCode As String
        ''' <summary>
        ''' Stays 0 when the code has no match in _CurrStaturoryDeductions, so it then never falls
        ''' in the retirement range tested later.
        ''' </summary>
        Dim StaDedRefNo As Integer
        Dim StaDedOpt As String
    End Structure

#Region " Properties "

    ''' <summary>
    ''' Returns True when the payline passes, or False with opErrorDesc and opControlToFocus set for
    ''' the caller. The checks run in order: pay schedule first, then the SP/EP pair, then the
    ''' server check. If anything throws, the empty Catch lets the function end and return Boolean's
    ''' default False.
    ''' </summary>
    Private Function ValidateSPEPPaySchedule(ByVal holdPayline As HandWarrantManager.Payline, ByVal dist As String, ByVal fy As String, ByRef opErrorDesc As String, ByRef opControlToFocus As Control) As Boolean
        Try
            With holdPayline
                '//If payschedule is empty then error
                If String.IsNullOrEmpty(Trim(.PayPaymentRecord.PppPaySchedule)) Then
                    opErrorDesc = "Pay schedule must be specified"
                    opControlToFocus = cmbPaySchedule
                    Return False
                End If

                '//If both SP/EP are empty then do not perform a check
                If String.IsNullOrEmpty(Trim(.PayPaymentRecord.PppPayrollBeg)) AndAlso String.IsNullOrEmpty(Trim(.PayPaymentRecord.PppPayrollEnd)) Then
                    ' SP and EP are optional as a pair, so two blanks pass without asking the
                    ' server.
                    Return True
                End If

                '//If one of the fields is empty then error
                If String.IsNullOrEmpty(Trim(.PayPaymentRecord.PppPayrollBeg)) OrElse String.IsNullOrEmpty(Trim(.PayPaymentRecord.PppPayrollEnd)) Then
                    ' Exactly one of the two is blank here, so the message and the focus go to
                    ' whichever field is missing.
                    If String.IsNullOrEmpty(Trim(.PayPaymentRecord.PppPayrollBeg)) Then
                        opErrorDesc = "SP must be specified"
                        opControlToFocus = txtSP
                    Else
                        opErrorDesc = "EP must be specified"
                        opControlToFocus = txtEP
                    End If

                    Return False
                End If

                '//now both fields have values so perform a check for selected pay-schedule
                Dim request As New HandWarrantManager.SPEPValidationRequest(dist, fy, .PayPaymentRecord.PppPaySchedule, .PayPaymentRecord.PppPayrollBeg, .PayPaymentRecord.PppPayrollEnd)
                ' The server decides whether the SP/EP range suits this district, fiscal year and
                ' pay schedule; a Nothing response is treated as a failure rather than a pass.
                Dim response As HandWarrantManager.SPEPValidationInfo = _HandWarrantManager.GetSPEPValidationInfo(_HRSocketProxy, request)
                If response Is Nothing Then
                    opErrorDesc = "SP/EP validation failed"
                    opControlToFocus = txtSP
                    Return False
                End If
                ' On an invalid response, focus goes to txtSP even when the server's text concerns
                ' EP.
                If response.IsValid = False Then
                    opErrorDesc = Trim(response.ErrorText)
                    opControlToFocus = txtSP
                End If
                Return response.IsValid
            End With
        Catch ex As Exception

        End Try
    End Function


    ''' <summary>
    ''' An empty string means the retirement codes are acceptable. Any other value is the message
    ''' for the first problem found. If an exception occurs partway through, whatever message was
    ''' set by then is returned, or a general message if none was set yet.
    ''' </summary>
    Private Function ValidateACPC(ByVal holdPayline As HandWarrantManager.Payline) As String
        Dim bHaveSD As Boolean = False
        Dim specificErrText As String = ""

        Try
            ' Users whose security flag skips retirement-code edits always pass.
            If UserSecurityManager.USERSEC_PLEDRETO.SkipEditRetCodes Then Return ""

            With holdPayline
                '//Validate AC-PC
                Dim ret As New TELTANORSystem.Databases.PERPAY.RET_EDITS("")
                ' On a match, IsACPCValid fills ret with that RET_EDITS row, whose Sd array drives
                ' the checks below; without a match ret keeps the blank row built just above.
                Dim found As Boolean = IsACPCValid(.PayPaymentRecord.PppRetCodes, ret)
                If found = False Then
                    specificErrText = "Invalid AC-P-C code."
                End If

                If found Then
                    '//now check if there is statutory deduction with your SD
                    Dim candidateProfile As New Databases.PERPAY.M_STA_DED_PROFLE

                    ' Without loaded profiles the profile's deductions can't be compared, so the
                    ' code is rejected at once.
                    If IsNothing(_CurrStatDedProfiles) Then
                        Return "Invalid AC-P-C code, Stat Ded Profile could not be found."
                    End If

                    ' The loop does not stop at the first hit, so if several profiles match the
                    ' payline's code, the last one wins. With no match, candidateProfile stays the
                    ' empty record created above and yields no codes.
                    For Each icolProfile As W4Manager.STAT_DED_PROFILE_RECORD In _CurrStatDedProfiles
                        If Trim(GetFixedLengthString(icolProfile.StatDedProfileCode, 6, CChar(Space(1)), False)) = Trim(.PayPaymentRecord.PppStaDedProfile) Then
                            candidateProfile = icolProfile.StatDedProfileRec
                        End If
                    Next
                    ' StatDedList stays Nothing when the profile has no non-blank code, which is
                    ' why every later UBound over it is guarded by pfroleHaveSD.
                    Dim StatDedList As statDedTable(), nListCurrIndex As Integer = -1
                    Dim pfroleHaveSD As Boolean = False
                    ' Reads the profile's ten code slots (0 to 9) and keeps only the non-blank
                    ' ones, in slot order, together with their options.
                    For iCntr As Integer = 0 To 9
                        If Trim(candidateProfile.MspStaDedCode(iCntr)) <> "" Then
                            nListCurrIndex += 1
                            pfroleHaveSD = True
                            ReDim Preserve StatDedList(nListCurrIndex)
                            StatDedList(nListCurrIndex).StaDedCode = candidateProfile.MspStaDedCode(iCntr)
                            StatDedList(nListCurrIndex).StaDedOpt = candidateProfile.MspOption(iCntr)
                            StatDedList(nListCurrIndex).StaDedRefNo = 0

                            '//now determine SD's refno from the statutory deductions
                            Dim bFound As Boolean = False
                            ' Reference number lookup: the first statutory deduction code equal to
                            ' the profile code supplies its ref number. MsdStaDedCode is indexed
                            ' with the bounds of MsdStaDedRefNo, so the two arrays are read as
                            ' parallel.
                            For istaddedCounter As Integer = 0 To UBound(_CurrStaturoryDeductions)
                                For irefNoCounter As Integer = 0 To UBound(_CurrStaturoryDeductions(istaddedCounter).MsdStaDedRefNo)
                                    If Trim(_CurrStaturoryDeductions(istaddedCounter).MsdStaDedCode(irefNoCounter)) = Trim(candidateProfile.MspStaDedCode(iCntr)) Then
                                        StatDedList(nListCurrIndex).StaDedRefNo = _CurrStaturoryDeductions(istaddedCounter).MsdStaDedRefNo(irefNoCounter)
                                        bFound = True
                                        Exit For
                                    End If
                                Next
                                If bFound Then Exit For
                            Next

                        End If
                    Next

                    '//check if the ret-codes have SD
                    If ret.Sd.Length > 0 Then
                        For icounter As Integer = 0 To ret.Sd.Length - 1
                            If Trim(ret.Sd(icounter)) <> "" Then
                                bHaveSD = True
                                Exit For
                            End If
                        Next
                    End If

                    '//now we have to check the scenarios when ret-rs = CA
                    If _CurrRetirementState = "CA" Then
                        '//scenario 1: if there is no SD, then just check if the stat-ded-profile have retirement SD 
                        If bHaveSD = False Then
                            Dim bProfileHaveRetSd = False
                            If pfroleHaveSD Then
                                For iListCounter As Integer = 0 To UBound(StatDedList)
                                    ' Ref numbers from 1100 to 1299 inclusive count as retirement
                                    ' deductions. For example, a profile code whose ref is 1150
                                    ' triggers the error, while a ref of 1300, or 0 for an
                                    ' unmatched code, does not.
                                    If StatDedList(iListCounter).StaDedRefNo >= 1100 And StatDedList(iListCounter).StaDedRefNo <= 1299 Then
                                        bProfileHaveRetSd = True
                                        Exit For
                                    End If
                                Next
                            End If
                            If bProfileHaveRetSd = True Then
                                specificErrText = "Ret-codes specify NO retirement, however the profile has retirement!"
                            End If
                        Else
                            '//scenario 2: if there is SD, then check if it is found in the profile
                            Dim bFound As Boolean = False
                            ' It is enough for any one non-blank ret SD to appear among the
                            ' profile codes; the outer loop stops as soon as one matches.
                            For ircounter As Integer = 0 To UBound(ret.Sd)
                                If Trim(ret.Sd(ircounter)) <> "" AndAlso pfroleHaveSD Then
                                    For istataddedCounter As Integer = 0 To UBound(StatDedList)
                                        If Trim(ret.Sd(ircounter)) = Trim(StatDedList(istataddedCounter).StaDedCode) Then
                                            bFound = True
                                            Exit For
                                        End If
                                    Next
                                End If
                                If bFound = True Then Exit For '//if SD is retirement SD
                            Next
                            If bFound = False Then
                                specificErrText = "Ret-codes contain a retirement stat-ded code not found in this profile."
                            End If
                        End If

                    Else

                        '//special SD and profile validation for Retirement
                        If bHaveSD Then
                            Dim bFound As Boolean = False
                            For ircounter As Integer = 0 To UBound(ret.Sd)
                                If Trim(ret.Sd(ircounter)) <> "" AndAlso pfroleHaveSD Then
                                    For istataddedCounter As Integer = 0 To UBound(StatDedList)
                                        If Trim(ret.Sd(ircounter)) = Trim(StatDedList(istataddedCounter).StaDedCode) Then
                                            bFound = True
                                            Exit For
                                        End If
                                    Next
                                End If
                                If bFound = True Then Exit For '//if SD is retirement SD
                            Next
                            If bFound = False Then
                                specificErrText = "Invalid combination of Ret Codes/Ret-System/Sta-deduction."
                            End If
                        End If
                        '//END SPECIAL VALIDATION

                    End If
                End If
            End With
        Catch ex As Exception
            ' Only an exception raised before any message was set gets the general text. For
            ' example, a Nothing _CurrStaturoryDeductions makes UBound throw after a valid AC
            ' match and so returns this text.
            If specificErrText = "" Then specificErrText = "Retirement codes could not be validated."
        End Try

        Return specificErrText
    End Function

    ''' <summary>
    ''' Looks up the payroll master's retirement system in the cached RET_EDITS table and reports
    ''' whether any row matches the code. objRET_EDITS is assigned only on a match; otherwise the
    ''' caller's object is left as it was.
    ''' </summary>
    Private Function IsACPCValid(ByVal code As String, ByRef objRET_EDITS As Databases.PERPAY.RET_EDITS) As Boolean
        Dim vResult As Boolean = False

        Dim objPerpayRetEdit As New Databases.PERPAY.RET_EDITS

        With _HandWarrantManager.PayrollMaster
            Dim sRs As String = .PpmRetSystem.ToString("00")

            '//if code is empty then return false
            If Trim(code) = "" Then Return False

            '//now check if code exists in ret-edit
            Dim retTable As DataTable = MasterfileDataCache.PERPAY_RET_EDITS_CACHE.GetAll
            ' The retirement system is zero-padded to two characters to match the Rs column; for
            ' example, system 5 gives the filter "Rs= '05'".
            Dim rowFilter As String = "Rs= '" & .PpmRetSystem.ToString.PadLeft(2, "0") & "'"
            Dim retView As New DataView(retTable, rowFilter, "Rs", DataViewRowState.CurrentRows)
            For Each drv As DataRowView In retView
                Try
                    ' Each row's DllRecord holds a serialized RET_EDITS, parsed in the server's
                    ' data format, and a parse failure is swallowed so the scan goes on.
                    objPerpayRetEdit = objPerpayRetEdit.FromString(drv("DllRecord").ToString, _MySocketProxy.ServerDataType)
                Catch ex As Exception
                End Try
                If IsNothing(objPerpayRetEdit) = False Then
                    '//if found an exact match then return true
                    If Mid(code, 1, 2) = drv("Ac").ToString AndAlso Mid(code, 4, 2) = objPerpayRetEdit.Pc AndAlso Mid(code, 7, 2) = objPerpayRetEdit.Cc Then
                        '//if match is found then store the match retedits object to MAIN form object so that we can do more validation on it
                        objRET_EDITS = objPerpayRetEdit
                        vResult = True
                        Exit For
                    End If
                End If
            Next
        End With

        Return vResult
    End Function

    ''' <summary>
    ''' Adds a message label to the summary panel unless the same text is already listed, and always
    ''' shows the panel, puts the message in the form's status and refreshes the counters. err
    ''' chooses dark red (error) or dark green (warning), and that colour is what
    ''' SetNoOfErrorsAndWarnings counts.
    ''' </summary>
    Private Sub AddValidationSummaryMessage(sMessage As String, err As Boolean, Optional controlToFocus As Control = Nothing)
        Dim rnd As Random = New Random
        Dim lblWarning As Label = Nothing

        pnlTopMessages.Visible = True
        SetFormDisplayStatus(Me, sMessage)

        If Not IsValidationSummaryMessageExist(sMessage) Then
            lblWarning = New Label
            ' The random suffix only gives the label a name; duplicates are detected by text, not
            ' by name.
            lblWarning.Name = "lblWarning_" & rnd.Next(1, 100).ToString
            lblWarning.TextAlign = ContentAlignment.MiddleLeft
            lblWarning.Font = flpMessages.Font
            If err Then
                lblWarning.ForeColor = Color.DarkRed
            Else
                lblWarning.ForeColor = Color.DarkGreen
            End If
            lblWarning.Size = New Size(531, 14)
            lblWarning.Text = sMessage

            ' Only messages with a target control become clickable, with a hand cursor, hover
            ' highlight and focus on click.
            If Not controlToFocus Is Nothing Then
                lblWarning.Cursor = Cursors.Hand
                lblWarning.Tag = controlToFocus
                AddHandler lblWarning.Click, AddressOf ValidationSummaryMessageClick
                AddHandler lblWarning.MouseEnter, AddressOf ValidationSummaryMouseEnter
                AddHandler lblWarning.MouseLeave, AddressOf ValidationSummaryMouseLeave
            End If

            flpMessages.Controls.Add(lblWarning)
        End If

        SetNoOfErrorsAndWarnings()
    End Sub

    Private Sub ValidationSummaryMouseEnter(sender As Object, e As EventArgs)
        CType(sender, Label).BackColor = Color.LightSteelBlue
    End Sub

    Private Sub ValidationSummaryMouseLeave(sender As Object, e As EventArgs)
        CType(sender, Label).BackColor = Color.White
    End Sub

    ''' <summary>
    ''' The label's Tag holds the control passed to AddValidationSummaryMessage, so clicking moves
    ''' the user to the field at fault.
    ''' </summary>
    Private Sub ValidationSummaryMessageClick(sender As Object, e As EventArgs)
        Dim clickedControl As Label = sender
        If Not clickedControl.Tag Is Nothing Then
            CType(clickedControl.Tag, Control).Focus()
        End If
    End Sub

    ''' <summary>
    ''' The match is trimmed and case-insensitive, so "sp must be specified " counts as a duplicate
    ''' of "SP must be specified".
    ''' </summary>
    Private Function IsValidationSummaryMessageExist(sMessage As String) As Boolean
        Dim bExist As Boolean = False

        For icntr As Integer = 0 To flpMessages.Controls.Count - 1
            ' DirectCast needs every child of flpMessages to be a Label, which holds as long as
            ' labels are added only through AddValidationSummaryMessage.
            Dim ctlWarning As Label = DirectCast(flpMessages.Controls(icntr), Label)
            If Trim(ctlWarning.Text).ToUpper = Trim(sMessage).ToUpper Then
                bExist = True
                Exit For
            End If
        Next

        Return bExist
    End Function

    ''' <summary>
    ''' Any label not in dark red is counted as a warning. For example, two red labels and one green
    ''' give "W:1" and "E:2".
    ''' </summary>
    Private Sub SetNoOfErrorsAndWarnings()
        Dim iWarning As Integer = 0, iErrors As Integer = 0

        For i As Integer = 0 To flpMessages.Controls.Count - 1
            If DirectCast(flpMessages.Controls(i), Label).ForeColor = Color.DarkRed Then
                iErrors += 1
            Else
                iWarning += 1
            End If
        Next

        lblNoOfWarnings.Text = "W:" & iWarning.ToString
        lblNoOfErrors.Text = "E:" & iErrors.ToString
    End Sub

#End Region

#Region " Private Routines "
    ''' <summary>
    ''' Inquire mode is read-only, so saving and adding or deleting accounts are switched off; every
    ''' other mode turns them back on.
    ''' </summary>
    Private Sub EnableDisableFields()
        If Mode = TELTANOREnumerations.DATA_FORM_MODE.Inquire Then
            mnuSave.Enabled = False
            tsbSave.Enabled = False
            tsbAddAccount.Enabled = False
            tsbDeleteAccount.Enabled = False
        Else
            mnuSave.Enabled = True
            tsbSave.Enabled = True
            tsbAddAccount.Enabled = True
            tsbDeleteAccount.Enabled = True
        End If
    End Sub

    Private Sub LoadSettings()
        Dim objThisForm As Form = Me
        Call SaveCustomSettings.LoadFormSettings(objThisForm, 1072, 577, "")
    End Sub

    Private Sub SaveSettings()
        Dim objThisForm As Form = Me
        Call SaveCustomSettings.SaveFormSettings(objThisForm, "")
    End Sub

    ''' <summary>
    ''' If the district display name can't be built, the caption falls back to the user's district
    ''' number followed by " - NO NAME".
    ''' </summary>
    Private Sub setupFormCaption()
        Try
            Dim displayDistrict As String = DistrictRecords.DisplayDistrict(_HandWarrantManager.District, _HandWarrantManager.Year)
            CoreRoutines.SetupFormCaption(Me, _ScreenName, displayDistrict, "TELTANOR/OASIS")
        Catch ex As Exception
            CoreRoutines.SetupFormCaption(Me, _ScreenName, TELTANORClass.UserDiNo & " - NO NAME", "TELTANOR/OASIS")
        End Try
    End Sub

    ''' <summary>
    ''' Menu items and their toolbar counterparts share the same icon and tooltip text, so a change
    ''' to one should be made to both.
    ''' </summary>
    Private Sub SetupIcons()
        Dim oFileIcon As System.Drawing.Icon
        '//Setup the icon for the form
        mnuSave.ToolTipText = "Save"
        mnuSave.Image = GetTELTANORIcon("icoDISJ24").ToBitmap

        mnuExit.ToolTipText = "Close [F12]"
        mnuExit.Image = GetTELTANORIcon("icoEXITS24").ToBitmap

        mnuPrint.ToolTipText = "Print this Form [F11]"
        mnuPrint.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

        tsbSave.ToolTipText = "Save [F9]"
        tsbSave.Image = GetTELTANORIcon("icoDISJ24").ToBitmap

        tsbExit.ToolTipText = "Close [F12]"
        tsbExit.Image = GetTELTANORIcon("icoEXITS24").ToBitmap

        tsbPrintScreen.ToolTipText = "Print this Form [F11]"
        tsbPrintScreen.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

        tsbAddAccount.ToolTipText = "Add Account"
        tsbAddAccount.Image = GetTELTANORIcon("icoCREATE24").ToBitmap

        tsbDeleteAccount.ToolTipText = "Delete Account"
        tsbDeleteAccount.Image = GetTELTANORIcon("icoDELETE24").ToBitmap


        oFileIcon = GetTELTANORIcon("icoGLAPPLICATION24")
        Me.Icon = oFileIcon
    End Sub

    ''' <summary>
    '''  Returns reference to the row containing Totals (blank account status).  If not found, 
    '''   returns nothing
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetTotalsRow() As DataGridViewRow
        ' Returns Nothing for an empty grid, when no row qualifies, or when the scan throws.
        GetTotalsRow = Nothing

        Try
            With grdAccounts
                If .RowCount <= 0 Then Exit Function

                ' The scan runs from the bottom up, so when several rows qualify the lowest one is
                ' returned.
                For Row As Integer = .RowCount - 1 To 0 Step -1
                    If IsRowTotalsRow(Row) Then
                        '//row found, return the value
                        GetTotalsRow = .Rows(Row)
                        Exit For
                    End If
                Next Row
            End With
        Catch ex As Exception

        End Try

    End Function
#End Region

#Region "Lookup routines & callbacks on lookup"
    ''' <summary>
    ''' Opens the GL account lookup, optionally narrowed to acctClass (Nothing when empty), then
    ''' starts BackgroundWorker1 to wait for the chosen account. All exceptions are swallowed, so
    ''' the wait cursor and status are reset only on the normal path.
    ''' </summary>
    Private Sub LaunchAccountLookup(ByVal acctClass As String)
        '//MM-7180 - For some reason, the BG worker helps avoid the screen flicker when the lookup is being opened

        Try
            Cursor.Current = Cursors.WaitCursor
            SetFormDisplayStatus(Me, "Loading account lookup")
            ' DoEvents lets the status text and wait cursor paint before the lookup starts up.
            Application.DoEvents()

            GLLookupWrapper.DontReturnAcct = False
            GLLookupWrapper.SessionID = TELTANORClass.SessionID
            GLLookupWrapper.UserDI = TELTANORClass.UserDiNo
            GLLookupWrapper.UserYR = TELTANORClass.UserYear
            GLLookupWrapper.UserSite = TELTANORClass.UserSite
            GLLookupWrapper.DATAName = "AccountEntryList" & TELTANORClass.UserDiNo & TELTANORClass.UserYear
            ' A True result from InitLookup means a lookup is already open, so only a message is
            ' shown and no second one or poller is started.
            If GLLookupWrapper.InitLookup() Then
                MsgBox("QSSGLAccountLookup is currently in use - Please close current QSSGLAccountLookup screen")
            Else
                Try
                    SetFormDisplayStatus(Me, String.Empty)
                    If Not String.IsNullOrEmpty(acctClass) Then
                        GLLookupWrapper.ShowLookUp(acctClass)
                    Else
                        GLLookupWrapper.ShowLookUp(Nothing)
                    End If

                    '//invoke BGW when account class is selected
                    If Not BackgroundWorker1.IsBusy Then
                        BackgroundWorker1.RunWorkerAsync()
                    End If
                Catch ex As Exception
                End Try
            End If

            SetFormDisplayStatus(Me, String.Empty)
            Cursor.Current = Cursors.Default
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the overload taking a class, but never narrows the lookup to an account class.
    ''' </summary>
    Private Sub LaunchAccountLookup()
        '//MM-7180 - For some reason, the BG worker helps avoid the screen flicker when the lookup is being opened

        Try
            Cursor.Current = Cursors.WaitCursor
            SetFormDisplayStatus(Me, "Loading account lookup")
            Application.DoEvents()

            GLLookupWrapper.DontReturnAcct = False
            GLLookupWrapper.SessionID = TELTANORClass.SessionID
            GLLookupWrapper.UserDI = TELTANORClass.UserDiNo
            GLLookupWrapper.UserYR = TELTANORClass.UserYear
            GLLookupWrapper.UserSite = TELTANORClass.UserSite
            GLLookupWrapper.DATAName = "AccountEntryList" & TELTANORClass.UserDiNo & TELTANORClass.UserYear
            If GLLookupWrapper.InitLookup() Then
                MsgBox("QSSGLAccountLookup is currently in use - Please close current QSSGLAccountLookup screen")
            Else
                Try
                    SetFormDisplayStatus(Me, String.Empty)
                    GLLookupWrapper.ShowLookUp(Nothing)

                    '//invoke BGW when account class is selected
                    If Not BackgroundWorker1.IsBusy Then
                        BackgroundWorker1.RunWorkerAsync()
                    End If
                Catch ex As Exception
                End Try
            End If

            SetFormDisplayStatus(Me, String.Empty)
            Cursor.Current = Cursors.Default
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs on a worker thread and checks GLLookupWrapper.AccountReturned every 100 ms until it
    ''' holds non-blank text. If nothing is ever chosen it keeps polling, and the worker stays busy.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            '//polls the lookup wrapper until an account has been selected
            Dim clipData As String = ""

            While Trim(clipData).Length <= 0
                clipData = GLLookupWrapper.AccountReturned

                System.Threading.Thread.Sleep(100)
            End While

            '//update the class on UI thread
            UpdateAccountClass(clipData)
        Catch ex As Exception
        End Try
    End Sub

    Private Delegate Sub UpdateAcctClassClipText(clipText As String)
    Private Sub UpdateAccountClass(clipText As String)
        ' BeginInvoke queues UpdateClipText on the UI thread and returns without waiting, so the
        ' worker ends right away.
        Me.BeginInvoke(New UpdateAcctClassClipText(AddressOf UpdateClipText), New Object() {clipText})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The account comes from GLLookupWrapper.AccountReturned, not from clipText. It goes through
    ''' internalAcctControl so the grid receives its formatted text in column 3 of the current row.
    ''' </summary>
    Private Sub UpdateClipText(clipText As String)
        Try
            '//when account class is updated, we need to update the clipText and UI label as the lookup function may not fire LOSTFOCUS event
            internalAcctControl.ClipText = GLLookupWrapper.AccountReturned
            grdAccounts.SetCellValue(3, grdAccounts.GetCurrentRow(), internalAcctControl.FormattedText)
        Catch ex As Exception
        End Try
    End Sub
#End Region

End Class
