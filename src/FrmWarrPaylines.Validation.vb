' Checks the hand warrant paylines on this form before they are saved, and reports each finding
' with a focus control. ValidateData takes the paylines from _HandWarrantManager, either all of
' them or only the current tab's one, and skips any marked "I" or "D". For each remaining payline
' it builds an edit-rule array for PassPayrollEdits, then runs form-level field checks, posting
' results to the validation summary. It then runs the account checks in a fixed order:
' ValidateSBT, ValidateAccountNumbers, ValidateAccountPercentage. These report through message
' boxes, and the first one to fail ends the loop. ValidateAccountNumbers uses IsDistrictTwinned
' and GetTwinDistrictForDistrict to split account classes between the payline's district and its
' twin, and uses ValidateAccountClassObjectRange for the object checks. Errors make the result
' False, while warnings only set _ValidateWarning.
Imports System.Data.OleDb
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.DataAccess
Imports TELTANORSystem.Databases.PERPAY
Imports TELTANORSystem.DateHandling
Imports TELTANORSystem.Databases
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls

Partial Public Class FrmWarrPaylines
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False when any error-level check fails. With booAllPaylines True, every payline from
    ''' UpdatePaylines is checked and each summary message is prefixed with "Tab n:" (one-based).
    ''' With False, only the payline at _CurrentTabIndex is checked and messages carry no prefix.
    ''' </summary>
    Private Function ValidateData(ByVal booAllPaylines As Boolean) As Boolean

        Dim booRetValue As Boolean = True

        ' Reset before any check so that a warning from an earlier call does not carry over.
        ' Payroll-edit warnings and several of the field checks below set it again.
        _ValidateWarning = False

        ' Validate the payroll record. The customer will use the returnable system so we can just call 
        ' the paycheck validation, which will validate the payroll record information.
        Dim arrEditErrors As HandWarrantManager.Payline()
        If booAllPaylines Then
            ' The overload with no argument returns every payline. The indexed overload returns
            ' one, which is wrapped in a one-element array so that the loop below treats both
            ' cases alike.
            arrEditErrors = _HandWarrantManager.UpdatePaylines
        Else
            ReDim arrEditErrors(0)
            arrEditErrors(0) = _HandWarrantManager.UpdatePaylines(_CurrentTabIndex)
        End If

        ' Cleared once per call, so the summary shows only what this call finds.
        ClearValidationSummary()

        Dim lateActionPayline As Boolean = False

        ' MyI is the payline's position in arrEditErrors. When all paylines are checked, MyI + 1
        ' is the tab number used in messages and MyI is the index given to
        ' TabControl1.SelectedIndex.
        For MyI As Integer = 0 To UBound(arrEditErrors)

            With arrEditErrors(MyI)

                ' Clear this each time.
                lateActionPayline = False

                ' A payline whose PppActive trims to "I" or "D" gets no payroll edits, field
                ' checks or account checks, so it can never make the result False.
                If Not (Trim(arrEditErrors(MyI).PayPaymentRecord.PppActive) = "I" Or Trim(arrEditErrors(MyI).PayPaymentRecord.PppActive) = "D") Then

                    ' The rule array grows by one element per rule through ReDim Preserve.
                    ' EditCount starts at -1 so that the first increment gives index 0. Both
                    ' branches below produce the same nine field IDs in the same order.
                    Dim CurEditRules As HandWarrantManager.EditRules() = Nothing

                    Dim EditCount As Integer = -1

                    ' RS
                    EditCount += 1
                    ReDim Preserve CurEditRules(EditCount)
                    CurEditRules(EditCount).FieldID = "RS"
                    ' Taken from the payroll master rather than the payline, so every payline is
                    ' edited with the same value for this field.
                    CurEditRules(EditCount).FieldValue = _HandWarrantManager.PayrollMaster.PpmRetSystem.ToString

                    ' PS
                    EditCount += 1
                    ReDim Preserve CurEditRules(EditCount)
                    CurEditRules(EditCount).FieldID = "PS"
                    CurEditRules(EditCount).FieldValue = .PayPaymentRecord.PppPaySchedule

                    ' SD
                    EditCount += 1
                    ReDim Preserve CurEditRules(EditCount)
                    CurEditRules(EditCount).FieldID = "SD"
                    CurEditRules(EditCount).FieldValue = .PayPaymentRecord.PppStaDedProfile

                    ' PppRetCodes is read as up to three dash-separated integers, which feed the
                    ' AC, PC and CC rules in that order.
                    Dim retCodes As String = .PayPaymentRecord.PppRetCodes
                    ' No codes at all gives "00", "0" and "0". These are the same strings the Else
                    ' branch produces when every part is zero.
                    If String.IsNullOrEmpty(retCodes) Then
                        ' AC
                        EditCount += 1
                        ReDim Preserve CurEditRules(EditCount)
                        CurEditRules(EditCount).FieldID = "AC"
                        CurEditRules(EditCount).FieldValue = "00"

                        ' PC:  Set to "0" if the RC isn't there.
                        EditCount += 1
                        ReDim Preserve CurEditRules(EditCount)
                        CurEditRules(EditCount).FieldID = "PC"
                        CurEditRules(EditCount).FieldValue = "0"

                        ' CC
                        EditCount += 1
                        ReDim Preserve CurEditRules(EditCount)
                        CurEditRules(EditCount).FieldID = "CC"
                        CurEditRules(EditCount).FieldValue = "0"
                    Else
                        ' Example: "5-2-1" gives AC "05", PC "2" and CC "1". "7" gives "07", "0"
                        ' and "0". A part that fails to parse leaves its value at 0, because
                        ' TryParse sets its output to 0 on failure. Parts after the third are
                        ' ignored.
                        Dim arrSplit = Split(retCodes, "-")

                        ' Supply defaults
                        Dim intAC As Integer = 0
                        If arrSplit.Length >= 1 Then Integer.TryParse(arrSplit(0), intAC)

                        ' AC
                        EditCount += 1
                        ReDim Preserve CurEditRules(EditCount)
                        CurEditRules(EditCount).FieldID = "AC"
                        ' The "00" format pads to at least two digits but does not cut longer
                        ' values, so 123 becomes "123". The "0" format used for PC and CC adds no
                        ' padding.
                        CurEditRules(EditCount).FieldValue = Format(intAC, "00")

                        ' Supply defaults
                        Dim intPC As Integer = 0
                        If arrSplit.Length >= 2 Then Integer.TryParse(arrSplit(1), intPC)

                        ' PC
                        EditCount += 1
                        ReDim Preserve CurEditRules(EditCount)
                        CurEditRules(EditCount).FieldID = "PC"
                        CurEditRules(EditCount).FieldValue = Format(intPC, "0")

                        ' Supply defaults
                        Dim intCC As Integer = 0
                        If arrSplit.Length >= 3 Then Integer.TryParse(arrSplit(2), intCC)

                        ' CC
                        EditCount += 1
                        ReDim Preserve CurEditRules(EditCount)
                        CurEditRules(EditCount).FieldID = "CC"
                        CurEditRules(EditCount).FieldValue = Format(intCC, "0")
                    End If

                    ' RB
                    EditCount += 1
                    ReDim Preserve CurEditRules(EditCount)
                    CurEditRules(EditCount).FieldID = "RB"
                    ' Right-aligns the base text in ten characters. Longer text is kept whole.
                    CurEditRules(EditCount).FieldValue = .PayPaymentRecord.PppRetBase.ToString.PadLeft(10)

                    ' PT
                    EditCount += 1
                    ReDim Preserve CurEditRules(EditCount)
                    CurEditRules(EditCount).FieldID = "PT"
                    CurEditRules(EditCount).FieldValue = .PayPaymentRecord.PppPayType

                    ' RT
                    EditCount += 1
                    ReDim Preserve CurEditRules(EditCount)
                    CurEditRules(EditCount).FieldID = "RT"
                    ' Only the first character of the rate type is passed to the edits.
                    CurEditRules(EditCount).FieldValue = Mid(.PayPaymentRecord.PppRateType, 1, 1)

                    ' When the edits fail, the details are read afterwards from EditErrors. An
                    ' entry with ErrorType "E" fails the validation. Any other type is posted as a
                    ' warning (the False flag) and only sets _ValidateWarning. Both kinds point
                    ' focus at txtPositionCode.
                    If Not _HandWarrantManager.PassPayrollEdits(CurEditRules) Then

                        If Not IsNothing(_HandWarrantManager.EditErrors) Then

                            For myErrorFor As Integer = 0 To UBound(_HandWarrantManager.EditErrors)
                                If _HandWarrantManager.EditErrors(myErrorFor).ErrorType = "E" Then
                                    If booAllPaylines Then
                                        AddValidationSummaryMessage("Tab " & (MyI + 1).ToString & ": " & _HandWarrantManager.EditErrors(myErrorFor).ErrorText, True, Me.txtPositionCode)
                                    Else
                                        AddValidationSummaryMessage(_HandWarrantManager.EditErrors(myErrorFor).ErrorText, True, Me.txtPositionCode)
                                    End If
                                    booRetValue = False
                                Else
                                    If booAllPaylines Then
                                        AddValidationSummaryMessage("Tab " & (MyI + 1).ToString & ": " & _HandWarrantManager.EditErrors(myErrorFor).ErrorText, False, Me.txtPositionCode)
                                    Else
                                        AddValidationSummaryMessage(_HandWarrantManager.EditErrors(myErrorFor).ErrorText, False, Me.txtPositionCode)
                                    End If
                                    _ValidateWarning = True
                                End If
                            Next
                        End If

                    End If

                    ' Is this an older Late Action record that was added previously? If so, none of the Late Action elements have to be validated.
                    ' These elements are .paylocation, .position, .ssn, .wl1, .ssn type, the paylocation desc, the paysched desc, and the account
                    ' descriptions.
                    If lateActionPayline Then
                        lateActionPayline = False
                    Else

                        ' Validate the Account information.
                        Dim ACPCValid As String = ValidateACPC(arrEditErrors(MyI))

                        ' ValidateACPC returns error text, and a blank or all-space result means
                        ' the check passed. A failure is an error focused on txtAC.
                        If Trim(ACPCValid) <> "" Then
                            booRetValue = False
                            If booAllPaylines Then
                                AddValidationSummaryMessage("Tab " & (MyI + 1).ToString & ": " & ACPCValid, True, Me.txtAC)
                            Else
                                AddValidationSummaryMessage(ACPCValid, True, Me.txtAC)
                            End If
                        End If

                        ' 10/20/2009 - Validate the SP field.
                        Dim opErrInfo As String = Nothing
                        ' The SP check uses the manager's district. For the year it uses the
                        ' payline's PppYrNo when that trims to non-empty, otherwise the user's
                        ' year. For example, a PppYrNo of "  " keeps UserYear.
                        Dim yearDrivenDist As String = Me._HandWarrantManager.District
                        Dim fiscalYear As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear
                        Dim currentPayline As NorvaTor.HandWarrantManager.Payline = arrEditErrors(MyI)
                        Dim txtSPHasError = Trim(currentPayline.PayPaymentRecord.PppYrNo)
                        If Not String.IsNullOrEmpty(txtSPHasError) Then fiscalYear = currentPayline.PayPaymentRecord.PppYrNo
                        Dim ctrlToFocusIfFails As Control = Nothing
                        ' ValidateSPEPPaySchedule returns its message through opErrInfo and may
                        ' pick the control to focus. When it picks none, txtSP is used.
                        If Not ValidateSPEPPaySchedule(currentPayline, yearDrivenDist, fiscalYear, opErrInfo, ctrlToFocusIfFails) Then
                            booRetValue = False
                            If ctrlToFocusIfFails Is Nothing Then ctrlToFocusIfFails = Me.txtSP
                            If booAllPaylines Then
                                AddValidationSummaryMessage("Tab " & (MyI + 1).ToString & ": " & opErrInfo, True, ctrlToFocusIfFails)
                            Else
                                AddValidationSummaryMessage(opErrInfo, True, ctrlToFocusIfFails)
                            End If
                        End If

                        ' Validate the SUI field
                        Dim suiToValidate As String = currentPayline.PayPaymentRecord.PppSui
                        ' SUI counts as missing when it is Nothing, empty or all spaces. This is
                        ' an error focused on txtS.
                        Dim valFieldMissingText = "Required field (SUI) is missing."
                        Dim txtSUIHasError = Me.txtS
                        If String.IsNullOrEmpty(Trim(suiToValidate)) Then
                            booRetValue = False
                            If booAllPaylines Then
                                AddValidationSummaryMessage("Tab " & (MyI + 1).ToString & ": " & valFieldMissingText, True, txtSUIHasError)
                            Else
                                AddValidationSummaryMessage(valFieldMissingText, True, txtSUIHasError)
                            End If
                        End If

                        ' Validate that the rate is positive for NML.
                        If .PayPaymentRecord.PppRate < 0 AndAlso Trim(.PayPaymentRecord.PppPayType) = "NML" Then
                            ' Reached only when the rate is below zero and the pay type trims to
                            ' "NML". A rate of zero passes.
                            booRetValue = False
                            If booAllPaylines Then
                                AddValidationSummaryMessage("Tab " & (MyI + 1).ToString & ": " & "Rate cannot be negative with NML pay types.", True, Me.txtRate)
                            Else
                                AddValidationSummaryMessage("Rate cannot be negative with NML pay types.", True, Me.txtRate)
                            End If
                        End If

                        ' If units are not equal to 1.00, give the user a message - but let them continue
                        ' (do not fail the validation).
                        If Trim(.PayPaymentRecord.PppRateType) = "L" AndAlso .PayPaymentRecord.PppUnits <> 1 Then
                            ' Applies only to rate type "L". Units of 1.5, for example, give a
                            ' warning but leave the result unchanged.
                            _ValidateWarning = True
                            If booAllPaylines Then
                                AddValidationSummaryMessage("Tab " & (MyI + 1).ToString & ": " & "The Units are not equal to 1.00.", False, Me.txtRate)
                            Else
                                AddValidationSummaryMessage("The Units are not equal to 1.00.", False, Me.txtRate)
                            End If
                        End If

                        'Validate that lump sums cannot have unit splits
                        If Trim(.PayPaymentRecord.PppRateType) = "L" AndAlso .PayPaymentRecord.PppPU = "U" Then
                            ' A lump-sum rate type with PppPU "U" sets both flags, so it counts as
                            ' an error as well as a warning.
                            _ValidateWarning = True
                            booRetValue = False
                            If booAllPaylines Then
                                AddValidationSummaryMessage("Tab " & (MyI + 1).ToString & ": " & "Unit splits are not allowed with lump sums.", True, Me.txtRate)
                            Else
                                AddValidationSummaryMessage("Unit splits are not allowed with lump sums.", True, Me.txtRate)
                            End If
                        End If

                        'Validate that a pay type is selected
                        If Trim(.PayPaymentRecord.PppPayType) = "" Then
                            ' A blank pay type sets both flags. Focus goes to the pay type combo.
                            _ValidateWarning = True
                            booRetValue = False
                            If booAllPaylines Then
                                AddValidationSummaryMessage("Tab " & (MyI + 1).ToString & ": " & "You must enter a valid pay type.", True, Me.cboPayType)
                            Else
                                AddValidationSummaryMessage("You must enter a valid pay type.", True, Me.cboPayType)
                            End If
                        End If

                        'Validate that a stat ded profile is selected
                        If Trim(.PayPaymentRecord.PppStaDedProfile) = "" Then
                            ' A blank stat ded profile sets both flags. Focus goes to the stat ded
                            ' combo.
                            _ValidateWarning = True
                            booRetValue = False
                            If booAllPaylines Then
                                AddValidationSummaryMessage("Tab " & (MyI + 1).ToString & ": " & "You must enter a valid Stat ded profile.", True, Me.cboStDed)
                            Else
                                AddValidationSummaryMessage("You must enter a valid Stat ded profile.", True, Me.cboStDed)
                            End If
                        End If

                        ' 12/06/2008 - call ValidateSBT() to validate SBT field.
                        'Check to see if all SBT fields, aka WL-1, are OK.
                        If Not ValidateSBT(arrEditErrors(MyI), MyI) Then
                            ' Only the first of these three account checks to fail runs to its
                            ' end. Its Exit For leaves the payline loop, so later paylines are not
                            ' checked in this call. On an SBT or account-number failure, the
                            ' failing payline's tab is selected, and any error from setting the
                            ' index is discarded. A percentage failure leaves the selected tab as
                            ' it is.
                            Try
                                TabControl1.SelectedIndex = MyI
                            Catch ex As Exception

                            End Try
                            booRetValue = False
                            Exit For
                        ' 12/06/2008 - call ValidateAccountNumbers() to validate account classes and object range.
                        ElseIf Not ValidateAccountNumbers(arrEditErrors(MyI), MyI) Then
                            Try
                                TabControl1.SelectedIndex = MyI
                            Catch ex As Exception

                            End Try
                            booRetValue = False
                            Exit For
                        ElseIf Not ValidateAccountPercentage(arrEditErrors(MyI), MyI) Then
                            booRetValue = False
                            Exit For
                        End If
                    End If
                End If
            End With


        Next

        ' True only if no error-level check failed on any payline the loop reached.
        Return booRetValue

    End Function
    ''' <summary>
    ''' This function validates the account percentages add up to 100%.
    ''' </summary>
    Private Function ValidateAccountPercentage(theAccounts As HandWarrantManager.Payline, paylineNum As Integer) As Boolean
        ' The outer Try absorbs any exception and falls through to Return True, so an unexpected
        ' failure lets the payline pass.
        Try
            Dim theReturn As Boolean = False
            'Does this payline require entering the account information into the PP2

            Try
                ' The check is skipped (theReturn False, then Return True) when USEMDAFlag is on,
                ' the position is nonzero and PppPU is "P" or blank. If this test throws,
                ' theReturn stays False and the check is also skipped.
                If _HandWarrantManager.USEMDAFlag AndAlso theAccounts.PayPaymentRecord.PppPosition <> 0 AndAlso _
                            (theAccounts.PayPaymentRecord.PppPU = "P" Or _
                             Trim(theAccounts.PayPaymentRecord.PppPU) = "") Then
                    theReturn = False
                Else
                    theReturn = True
                End If
            Catch ex As Exception

            End Try

            If theReturn = False Then Return True
            Dim intTotalPercentage As Decimal = 0
            ' An account of type "U" ends the check at once with True. Otherwise the PpaPercent
            ' values are summed. A Nothing Accounts array makes UBound raise an error, which the
            ' outer Try absorbs, so the result is True.
            For intCurrAcct = 0 To UBound(theAccounts.Accounts)
                With theAccounts.Accounts(intCurrAcct)
                    If .PpaType = "U" Then
                        Return True
                    Else
                        intTotalPercentage += .PpaPercent
                    End If
                End With
            Next


            ' The comparison is exact on a Decimal. For example, 60 + 40 passes, while 60 + 39.99
            ' shows the message and returns False.
            If intTotalPercentage <> 100 Then
                MsgBox("The account percentage on Pay Line " & (paylineNum + 1).ToString & " must equal 100%.", MsgBoxStyle.Critical, "Invalid Account Percentage")
                Return False
            End If

        Catch ex As Exception

        End Try

        Return True
    End Function
    ''' <summary>
    ''' This function validates all of the dynamic Warrant Account-Class data entry textboxes
    ''' </summary>
    ''' <param name="thePayline">Current payline data</param>
    ''' <param name="paylineNum">Zero-based instance of the current payline on the screen</param>
    ''' <returns>True if data entered in each are passes the validation tests, False otherwise.</returns>
    Private Function ValidateAccountNumbers(thePayline As HandWarrantManager.Payline, paylineNum As Integer) As Boolean
        ' If the entry is unclassified, skip validating the objects and account classes
        If _HandWarrantManager.UseMDAFlag = True Then
            ' Uses the same test as ValidateAccountPercentage: with MDA on, a nonzero position and
            ' PppPU "P" or blank, every class and object check below is skipped.
            Dim UnclassifiedEntry As Boolean = False
            If thePayline.PayPaymentRecord.PppPU = "P" Or Trim(thePayline.PayPaymentRecord.PppPU) = "" Then
                If thePayline.PayPaymentRecord.PppPosition <> 0 Then
                    UnclassifiedEntry = True
                End If
            End If
            If UnclassifiedEntry = True Then
                Return True
            End If
        End If

        ' With no accounts there is nothing to check.
        If thePayline.Accounts Is Nothing Then Return True

        ' Duplicate classes are refused only when both the PP0002 misc parms and the user's
        ' security setting enable it.
        Dim useUnique As Boolean = False

        If _currentPP0002MiscParms.AccountClassUnique Then
            useUnique = UserSecurityManager.USERSEC_PP02PR.AccountClassUnique
        End If

        Dim updateDist As String = Me._HandWarrantManager.District
        ' Both lookups below need this year. When it is blank, a status message is shown and the
        ' payline fails before any account line is read.
        Dim updateYear As String = Me._HandWarrantManager.Year

        ' 4/8/2015
        If String.IsNullOrEmpty(updateYear) Then
            Call SetFormDisplayStatus(Me, "The FY can't be blank")
            Return False
        End If
        ' End 4/8/2015


        Dim istwinned As Boolean = IsDistrictTwinned(updateDist, updateYear)
        ' Each class goes to the twin list when the district is twinned and PpaTwin is "Y" in
        ' either case. Otherwise it goes to the update list. The duplicate check looks only at
        ' classes already on the update list.
        Dim acctClassesUpdate() As String = Nothing
        Dim acctClassesTwin() As String = Nothing

        Dim acctClassUpdateInstance As Integer = -1
        Dim acctClassTwinInstance As Integer = -1

        For accountLine = 0 To UBound(thePayline.Accounts)

            ' The class is brought to a fixed 46-character, space-filled form before it is
            ' compared or stored. That same form is what the lookups and the object-range step
            ' receive.
            Dim accountClass As String = GetFixedLengthString(thePayline.Accounts(accountLine).PpaAcctclass, 46, " "c, True)
            If Not String.IsNullOrEmpty(Trim(accountClass)) Then
                If (Not acctClassesUpdate Is Nothing) Then
                    If useUnique AndAlso Array.IndexOf(Of String)(acctClassesUpdate, accountClass) >= 0 Then
                        MsgBox("Account class " & Trim(accountClass) & " can't be used more than once in the same Pay Line!", MsgBoxStyle.Critical, "Duplicate account")
                        Return False
                    End If
                End If

                ' Add code for twins
                Dim twin As String = Trim(thePayline.Accounts(accountLine).PpaTwin)
                If Not String.IsNullOrEmpty(twin) Then twin = twin.ToUpper
                If istwinned AndAlso twin = "Y" Then
                    ' Fill in the twin array number
                    acctClassTwinInstance = acctClassTwinInstance + 1
                    ReDim Preserve acctClassesTwin(acctClassTwinInstance)
                    acctClassesTwin(acctClassTwinInstance) = accountClass
                Else
                    ' Fill in the update array number
                    acctClassUpdateInstance = acctClassUpdateInstance + 1
                    ReDim Preserve acctClassesUpdate(acctClassUpdateInstance)
                    acctClassesUpdate(acctClassUpdateInstance) = accountClass
                End If
            Else
                ' A blank class on any account line fails at once. Lines before it have been
                ' sorted, but nothing has been looked up yet.
                MsgBox("Account class must be specified.", MsgBoxStyle.Critical, "Blank account")
                Return False
            End If
        Next accountLine

        ' If no class was collected in either list, the payline passes here without any lookups.
        If acctClassUpdateInstance = -1 AndAlso acctClassTwinInstance = -1 Then Return True

        ' Check for valid accounts
        Dim clsVal() As HandWarrantManager.AccountClassValidationInfo = Nothing

        ' Both lists can be empty only when Accounts has no elements. In that case the check
        ' returns True above without any lookup.
        Dim opErrInfo As String = Nothing
        If Not acctClassesUpdate Is Nothing Then
            ' The update list is checked against the payline's district and the manager's year,
            ' with EditFUOBFlag. A non-empty opErrInfo means the lookup itself failed, so it is
            ' shown in the status bar and the payline fails.
            Dim clsreq As New HandWarrantManager.AccountClassValidationInfoRequestBuffer(updateDist, updateYear, acctClassesUpdate, _HandWarrantManager.EditFUOBFlag)
            clsVal = _HandWarrantManager.GetAccountClassValidationInfo(clsreq, opErrInfo)
            If Not String.IsNullOrEmpty(opErrInfo) Then
                SetFormDisplayStatus(Me, Trim(opErrInfo))
                Return False
            End If
        End If

        Dim clsvaltwin() As HandWarrantManager.AccountClassValidationInfo = Nothing

        If Not acctClassesTwin Is Nothing Then
            ' 05/12/2011
            '' 04/28/2015 - Modify to work in PP02.
            Dim twinDist As String = GetTwinDistrictForDistrict(updateDist, updateYear)
            ' End 05/12/2011

            Dim clstwinreq As HandWarrantManager.AccountClassValidationInfoRequestBuffer = New HandWarrantManager.AccountClassValidationInfoRequestBuffer(twinDist, updateYear, acctClassesTwin, _HandWarrantManager.EditFUOBFlag)
            ' Reset so that the update lookup's result cannot be mistaken for a twin failure. The
            ' twin list is checked against the twin district for the same year.
            opErrInfo = Nothing
            clsvaltwin = _HandWarrantManager.GetAccountClassValidationInfo(clstwinreq, opErrInfo)
            If Not String.IsNullOrEmpty(opErrInfo) Then
                SetFormDisplayStatus(Me, Trim(opErrInfo))
                Return False
            End If
        End If

        ' 07/10/2013 - Update this code to display all errors on one screen and allow the user to navigate this way.
        Dim errString As New System.Text.StringBuilder
        Dim isInError As Boolean = False
        ' Every returned entry whose ErrCode parses to a nonzero number is gathered into one
        ' message covering both lists. An ErrCode that does not parse counts as 0 and passes.
        Call errString.AppendLine("The following Account(s) failed validation on Pay Line " & paylineNum + 1 & ":")
        Call errString.AppendLine()

        If Not clsVal Is Nothing Then
            For Each updateReturn As NorvaTor.HandWarrantManager.AccountClassValidationInfo In clsVal
                Dim cde As Integer = 0
                Integer.TryParse(updateReturn.ErrCode, cde)
                If cde <> 0 Then
                    isInError = True
                    Call errString.AppendLine(updateReturn.ToString)
                End If
            Next
        End If

        '' 02/25/2010
        If Not clsvaltwin Is Nothing Then
            For Each twinReturn As NorvaTor.HandWarrantManager.AccountClassValidationInfo In clsvaltwin
                Dim cde As Integer = 0
                Integer.TryParse(twinReturn.ErrCode, cde)
                If cde <> 0 Then
                    isInError = True
                    Call errString.AppendLine(twinReturn.ToString)
                End If
            Next
        End If
        '' End 02/25/2010

        ' 07/10/2013 - Display this message once - with all of the data.
        If isInError Then
            Call MsgBox(errString.ToString, MsgBoxStyle.Critical, "Invalid Account Class")
            Return False
        Else
            ' Runs only when no class failed. The range is fetched with the manager's district but
            ' the user's year. Only the update list is range-checked below, so twin classes are
            ' not.
            Dim objRangeRequest As New HandWarrantManager.AccountClassObjectRangeRequestBuffer(_HandWarrantManager.District, TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear)
            Dim objRange As HandWarrantManager.AccountClassObjectRange = _HandWarrantManager.GetAccountClassObjectRange(objRangeRequest, opErrInfo)
            If Not String.IsNullOrEmpty(opErrInfo) Then
                SetFormDisplayStatus(Me, Trim(opErrInfo))
                Return False
            Else
                errString = New System.Text.StringBuilder
                isInError = False
                Call errString.AppendLine("The following Accounts failed Object-range validation:")
                Call errString.AppendLine()

                ' Loop through each update record.
                If Not acctClassesUpdate Is Nothing Then
                    For acctClassCtr As Integer = 0 To UBound(acctClassesUpdate)

                        ' 12/20/2010 - Perform validation on the object ranges here 
                        '   - Pay Object must be within the positive range, not the negative range or not specifically equal to the Pay Object.
                        '   - Pyliab object must exist in the negative object range, or somewhere within the positive range, or be equal to the Pyliab object.
                        Me.internalAcctControl.Text = acctClassesUpdate(acctClassCtr)
                        ' The class is set into internalAcctControl and read back through
                        ' ClipText. GetObjectPartOfAccountClass then takes the object portion
                        ' according to _CurrGLDSYSDistrict.
                        Dim updateObj As String = GetObjectPartOfAccountClass(Me.internalAcctControl.ClipText, Me._CurrGLDSYSDistrict)

                        opErrInfo = Nothing

                        ' The pay type is taken from the payline being validated.
                        If Not ValidateAccountClassObjectRange(updateObj, objRange, thePayline.PayPaymentRecord.PppPayType, opErrInfo) Then
                            isInError = True
                            Call errString.AppendLine(Trim(acctClassesUpdate(acctClassCtr)) & " - " & opErrInfo)
                        End If
                    Next
                End If

                If isInError Then
                    Call MsgBox(errString.ToString, MsgBoxStyle.Critical, "Invalid Account Class Object Range")
                    Return False
                Else
                    Return True
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' The object passes at the first match in this order: inside the pay object range, equal to
    ''' the PyLiab object, among PayObjectValuesInt, or, only when the payline's pay type is in
    ''' PayTypeValues, inside the AP travel range. For example, with range 100-199, PyLiab 250,
    ''' values {300, 310} and a pay type not listed, object 260 fails with "Object (260) must be in
    ''' range: 100 - 199, 250 or one of the following: 300, 310".
    ''' </summary>
    Private Function ValidateAccountClassObjectRange(ByVal acctClassObj As String,
                                                       ByVal theObjRange As HandWarrantManager.AccountClassObjectRange,
                                                       ByVal holdPPPPayType As String,
                                                       ByRef opErrInfo As String) As Boolean

        Dim payObjectInt As Integer = -1

        opErrInfo = Nothing

        ' Non-numeric object text, including blank text, fails with a fixed message before any
        ' range is consulted.
        If Not Integer.TryParse(acctClassObj, payObjectInt) Then
            opErrInfo = "Invalid AccountClass Object"
            Return False
        Else
            Dim bln_IsOK As Boolean = IsIntegerInRange(theObjRange.PayObjectBeginRangeInt, theObjRange.PayObjectEndRangeInt, payObjectInt)

            If bln_IsOK Then Return True

            bln_IsOK = (payObjectInt = theObjRange.PyLiabObjectInt)

            'If the object from the Account class is the same as the PyLiab object from PP02, then validation passed
            If bln_IsOK Then Return True

            'Check if the object for the account class is equal to any of the Pay Object values of PP02
            bln_IsOK = IsIntegerInIntegerArray(theObjRange.PayObjectValuesInt, payObjectInt)

            If bln_IsOK Then Return True


            bln_IsOK = IsStringInStringArray(theObjRange.PayTypeValues, holdPPPPayType)

            Dim errMess As String
            If bln_IsOK Then
                bln_IsOK = IsIntegerInRange(theObjRange.ApTravelBeginObjectRangeInt, theObjRange.ApTravelEndObjectRangeInt, payObjectInt)
                If bln_IsOK Then Return True
                ' This message adds the travel range and uses the range texts without trimming,
                ' unlike the Else branch.
                errMess = "Object (" & payObjectInt.ToString & ") must be in range: " & theObjRange.PayObjectBeginRange & " - " & theObjRange.PayObjectEndRange & ", " & theObjRange.PyLiabObject & " or " & theObjRange.ApTravelBeginObjectRange & " - " & theObjRange.ApTravelEndObjectRange
            Else
                errMess = "Object (" & payObjectInt.ToString & ") must be in range: " & Trim(theObjRange.PayObjectBeginRange) & " - " & Trim(theObjRange.PayObjectEndRange) & ", " & Trim(theObjRange.PyLiabObject)
            End If

            ' Builds "a, b, " and then drops the last two characters. When the values array is
            ' Nothing or empty, comma stays Nothing and no list is appended.
            Dim comma As String = Nothing

            If Not theObjRange.PayObjectValuesInt Is Nothing Then
                For Each intvalue As Integer In theObjRange.PayObjectValuesInt
                    comma = comma & intvalue.ToString & ", "
                Next
            End If
            If Not comma Is Nothing Then
                comma = comma.Substring(0, comma.Length - 2)
                errMess = errMess & " or one of the following: " & comma
            End If

            opErrInfo = errMess

            Return False

        End If

    End Function

    ''' <summary>
    ''' Builds one three-character code per account line from PpaSui, PpaBen and PpaTwin. S must be
    ''' a space or "0" to "3". B and T must be a space, "Y" or "N" in either case. A T of "Y" also
    ''' requires the district to be twinned. All failing lines go into one message box, numbered
    ''' from 1.
    ''' </summary>
    Private Function ValidateSBT(ByVal payline As HandWarrantManager.Payline, ByVal paylineNum As Integer) As Boolean
        If payline.Accounts Is Nothing Then Return True

        Dim sbtCodes() As String = Nothing
        Dim sbtInstance As Integer = -1

        For accountLine = 0 To UBound(payline.Accounts)
            ' The three fields are joined with no separators, so each is expected to be one
            ' character. A blank field is held as a space, so the other fields keep their
            ' positions.
            Dim sbt As String = (payline.Accounts(accountLine).PpaSui & "").PadRight(1) & (payline.Accounts(accountLine).PpaBen & "").PadRight(1) & (payline.Accounts(accountLine).PpaTwin & "").PadRight(1)
            ' The & "" turns a Nothing field into "" so that PadRight can fill it with a space.
            ' For example, Sui "1", Ben Nothing and Twin "y" give "1 y". The combined text is then
            ' brought to three characters.
            sbt = GetFixedLengthString(sbt, 3, " "c, True)
            sbtInstance = sbtInstance + 1
            ReDim Preserve sbtCodes(sbtInstance)
            sbtCodes(sbtInstance) = sbt
        Next accountLine
        ' With no account lines there are no codes, so the payline passes.
        If sbtInstance = -1 Then Return True

        'This data element attempts to collect ALL account errors into one message
        Dim accountErrorMessage As New System.Text.StringBuilder
        Dim isInError As Boolean = False
        accountErrorMessage.AppendLine("The following values for SBT failed validation on Pay Line " & paylineNum + 1 & ":")
        accountErrorMessage.AppendLine()
        Dim accountLinex As Integer = 0

        For Each sbt As String In sbtCodes
            accountLinex += 1
            Dim sbtItem As String = GetFixedLengthString(sbt, 3, " "c, True)
            ' A line whose three fields are all blank is not checked.
            If Not String.IsNullOrEmpty(Trim(sbtItem)) Then
                Dim sbtS As String = sbtItem.Substring(0, 1)
                Dim sbtB As String = sbtItem.Substring(1, 1)
                Dim sbtT As String = sbtItem.Substring(2, 1)
                ' Check S for expected value
                If Array.IndexOf(Of String)(New String() {Space(1), "0", "1", "2", "3"}, sbtS) >= 0 Then
                    Dim validbt() As String = New String() {Space(1), "Y", "y", "N", "n"}
                    ' Check B for expected value
                    If Array.IndexOf(Of String)(validbt, sbtB) >= 0 Then
                        ' Check T for expected value
                        If Array.IndexOf(Of String)(validbt, sbtT) >= 0 Then
                            ' If the value for T is "Y", the district has to be twinned.
                            If sbtT.ToUpper = "Y" Then
                                Dim curDist As String = Me._HandWarrantManager.District
                                Dim curFY As String = Me._HandWarrantManager.Year
                                ' 07/10/2013
                                If Not Me.IsDistrictTwinned(curDist, curFY) Then
                                    isInError = True
                                    accountErrorMessage.AppendLine(sbtT & " is not a valid value for T (Account Line: " & accountLinex.ToString & "), because " & curDist & " is not twinned")
                                End If
                            End If
                        Else
                            ' 07/10/2013
                            isInError = True
                            accountErrorMessage.AppendLine(sbtT & " is not a valid value for T (Account Line: " & accountLinex.ToString & ")")
                        End If
                    Else
                        ' 07/10/2013
                        isInError = True
                        accountErrorMessage.AppendLine(sbtB & " is not a valid value for B (Account Line: " & accountLinex.ToString & ")")
                    End If
                Else
                    ' 07/10/2013
                    isInError = True
                    accountErrorMessage.AppendLine(sbtS & " is not a valid value for S (Account Line: " & accountLinex.ToString & ")")
                End If
            End If
        Next sbt
        If isInError Then
            ' 07/10/2013
            Call MsgBox(accountErrorMessage.ToString, MsgBoxStyle.Critical, "Invalid SBT")
            Return False
        Else
            Return True
        End If
    End Function

    Private Function IsDistrictTwinned(ByVal dist As String, ByVal fy As String) As Boolean

        ' A district is twinned whenever a non-empty twin district comes back. Since that lookup
        ' returns "" on any failure, a failed lookup counts as not twinned.
        Return Not String.IsNullOrEmpty(GetTwinDistrictForDistrict(dist, fy))

    End Function
    ''' <summary>
    ''' Reads the district record for fy and dist from the year-driven GLDSYS district cache. It
    ''' returns "" when GlDiNo is empty, when the trimmed Status1 does not parse to a positive
    ''' integer, or when any exception occurs. Otherwise it returns the parsed number as text, so a
    ''' Status1 of " 0042" yields "42".
    ''' </summary>
    Private Function GetTwinDistrictForDistrict(ByVal dist As String, ByVal fy As String) As String
        Dim retDist As String = String.Empty
        Try
            Dim distInfo As TELTANORSystem.Databases.GLDSYS.DISTRICT = MasterfileDataCache.YearDrivenMasterfileBaseClass(Of MasterfileDataCache.GLDSYS_DISTRICT_CACHE, TELTANORSystem.Databases.GLDSYS.DISTRICT).GetARecordAsDLL(fy, dist)
            If String.IsNullOrEmpty(distInfo.GlDiNo) Then
                Return retDist
            End If
            Dim schoolNo As String = Trim(distInfo.Status1)
            Dim schoolNum As Integer = 0
            Integer.TryParse(schoolNo, schoolNum)
            If schoolNum <= 0 Then
                Return retDist
            End If
            retDist = schoolNum.ToString

        Catch ex As Exception

        End Try
        Return retDist

    End Function

End Class
