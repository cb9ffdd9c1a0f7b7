' Provides the lookup lists, control clearing and save/commit steps for the hand-warrant pay-line
' form. GetCurrentPayLines loads the district record for the manager's district and year and sets
' up the account control. It then fills the manager's UpdatePaylines array from OriginalPaylines,
' so edits work on a separate array. SaveData validates and copies UpdatePaylines back over
' OriginalPaylines, and that copy is the only point where edits reach the originals. Each Populate
' method refills a form-level table and binds it to a combo box, adding the table's columns only
' on its first call.
Imports QSSSYSTEM.GUI.Validation
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class FrmWarrPaylines
    Inherits System.Windows.Forms.Form

#Region "Class Level Variables"

#End Region

#Region "Private functions"

    ''' <summary>
    ''' Both return paths give back Nothing because warrantPayLines is never assigned, so callers
    ''' depend only on the side effects: the account title, the district record, the grid header and
    ''' the refreshed UpdatePaylines array.
    ''' </summary>
    Private Function GetCurrentPayLines() As String()

        Dim warrantPayLines As String() = Nothing

        '(1) Get account table title (CHART OF ACCOUNTS)
        _AccountTitle = ""

        Dim district As String = _HandWarrantManager.District
        Dim year As String = _HandWarrantManager.Year

        ' Reads the district record through the year-driven masterfile cache, keyed by fiscal year
        ' and district.
        _CurrGLDSYSDistrict = MasterfileDataCache.YearDrivenMasterfileBaseClass(Of MasterfileDataCache.GLDSYS_DISTRICT_CACHE, TELTANORSystem.Databases.GLDSYS.DISTRICT).GetARecordAsDLL(year, district)
        ' An empty GlDiNo is treated as a missing district. _IsDirty is cleared before Close so
        ' the form closes as unchanged, and the method returns before any pay lines are copied.
        If String.IsNullOrEmpty(_CurrGLDSYSDistrict.GlDiNo) Then
            MsgBox("The district record for district " & district & " and fiscal year " & year & " is not set up (missing GLDSYS district information).", vbCritical, "District Info missing")
            _IsDirty = False
            Me.Close()
            Return warrantPayLines
        End If
        ' Runs only after the district record is confirmed, because the account control is
        ' configured from that record.
        SetUpAccountClass(internalAcctControl, _CurrGLDSYSDistrict, True)

        _AccountTitle = _CurrGLDSYSDistrict.AcctTitle
        ' The fourth grid column (index 3) is headed with the district's account title.
        grdAccounts.Columns(3).HeaderText = _AccountTitle

        'NOTE: At this point in the life cycle, you can file the paylines back in the payline array
        Try
            ' The index starts at -1 and is incremented before use, so the first item lands at 0.
            ' ReDim Preserve grows the array by one slot per item. For example, three originals
            ' end with UpdatePaylines sized 0..2. If OriginalPaylines is empty, UpdatePaylines
            ' keeps its old contents. Any exception is swallowed, leaving whatever was copied up
            ' to that point.
            Dim index As Integer = -1
            For Each paylineItem In _HandWarrantManager.OriginalPaylines
                index += 1
                ReDim Preserve _HandWarrantManager.UpdatePaylines(index)
                ' Stores the result of Utility.ClonePayline rather than the original item itself.
                _HandWarrantManager.UpdatePaylines(index) = Utility.ClonePayline(paylineItem)
            Next

        Catch ex As Exception

        End Try

        ' Sets the Dirty property, while the early exit above sets the _IsDirty field directly.
        Dirty = False
        Return warrantPayLines
    End Function

    ''' <summary>
    ''' Clears every date picker found by getAllControlsOnForm, at any depth on the form.
    ''' </summary>
    Private Sub ClearDates()
        Dim ctlCol As ArrayList
        Dim ctrl As Control
        Dim DTP As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        ctlCol = getAllControlsOnForm(Me)
        For Each ctrl In ctlCol
            ' Uses an exact type comparison, so controls of a type derived from the date picker
            ' are skipped.
            If ctrl.GetType Is GetType(TELTANORSystem.GUI.Controls.TELTANORDateTimePicker) Then
                DTP = CType(ctrl, TELTANORSystem.GUI.Controls.TELTANORDateTimePicker)
                DTP.ClearDate()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clears the controls under pnl2 and then the account grid. Any failure from the grid clear is
    ''' ignored.
    ''' </summary>
    Private Sub ClearTexts()
        ClearTexts(pnl2)

        Try
            grdAccounts.ClearGrid()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Recursive worker. A control that has child controls is treated only as a container: its own
    ''' value is left alone and only its descendants are cleared.
    ''' </summary>
    Private Sub ClearTexts(ByVal container As Control)
        Dim ctrl As Control

        Dim chkbox As TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Dim cmbbox As TELTANORSystem.GUI.Controls.TELTANORComboBox
        Dim txtbox As TELTANORSystem.GUI.Controls.TELTANORTextBox
        Dim txtboxlst As TELTANORSystem.GUI.Controls.TELTANORTextBoxList
        Dim sysChkbox As CheckBox
        Dim sysTxtBox As MaskedTextBox
        Dim name As String

        For Each ctrl In container.Controls
            If ctrl.Controls.Count > 0 Then
                ClearTexts(ctrl)
            Else
                name = ctrl.GetType.ToString
                ' Each branch matches the exact runtime type, so derived control types are not
                ' cleared. Check boxes become unchecked and text-like controls get an empty Text.
                If ctrl.GetType Is GetType(TELTANORSystem.GUI.Controls.TELTANORCheckBox) Then
                    chkbox = CType(ctrl, TELTANORSystem.GUI.Controls.TELTANORCheckBox)
                    chkbox.Checked = False
                ElseIf ctrl.GetType Is GetType(TELTANORSystem.GUI.Controls.TELTANORComboBox) Then
                    cmbbox = CType(ctrl, TELTANORSystem.GUI.Controls.TELTANORComboBox)
                    cmbbox.Text = ""
                ElseIf ctrl.GetType Is GetType(TELTANORSystem.GUI.Controls.TELTANORTextBox) Then
                    txtbox = CType(ctrl, TELTANORSystem.GUI.Controls.TELTANORTextBox)
                    txtbox.Text = ""
                ElseIf ctrl.GetType Is GetType(TELTANORSystem.GUI.Controls.TELTANORTextBoxList) Then
                    txtboxlst = CType(ctrl, TELTANORSystem.GUI.Controls.TELTANORTextBoxList)
                    txtboxlst.Text = ""
                ElseIf ctrl.GetType Is GetType(CheckBox) Then
                    sysChkbox = CType(ctrl, CheckBox)
                    sysChkbox.Checked = False
                ElseIf ctrl.GetType Is GetType(MaskedTextBox) Then
                    sysTxtBox = CType(ctrl, MaskedTextBox)
                    sysTxtBox.Text = ""
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clears the grid and sets the clearing grid flag to true so it doesn't mess with the data
    ''' </summary>
    Private Sub ClearAccountTable()
        ' The flag is raised before the grid is cleared and lowered afterwards. Because exceptions
        ' inside the Try are swallowed, the flag is always reset on the way out.
        _ClearingAcctTable = True

        Try
            grdAccounts.ClearGrid()
            grdAccounts.EndEdit()
        Catch ex As Exception

        End Try

        _ClearingAcctTable = False
    End Sub

    ''' <summary>
    ''' Builds the statutory-deduction profile list for the district and year, then binds it to
    ''' cboStDed with the padded code as the value.
    ''' </summary>
    Private Sub PopulateStatDed(ByVal district As String,
                                ByVal year As String)
        Dim request As New W4Manager.STAT_DED_PROFILE_REQUEST_BUFFER(district, year, False, Nothing)
        Dim sID As String

        _CurrStatDedProfiles = W4Manager.GetLinkedStatDedProfiles(EntryPoint._HRSocketProxy, request, sID)

        ' Clear removes rows but keeps columns, which is why column creation is guarded by
        ' _StatDedColumnsAdded.
        _StatDedDataSet.Clear()
        If Not _StatDedColumnsAdded Then
            _StatDedDataSet.Columns.Add("Code", Type.GetType("System.String"))
            _StatDedDataSet.Columns.Add("Name", Type.GetType("System.String"))
            _StatDedDataSet.Columns.Add("Description", Type.GetType("System.String"))
            _StatDedColumnsAdded = True
        End If
        Dim added As Boolean
        added = False
        If Not _CurrStatDedProfiles Is Nothing Then
            If _CurrStatDedProfiles.Length > 0 Then
                For Each ded In _CurrStatDedProfiles
                    Dim testID As String = ded.StatDedProfileCode
                    ' Normalises the code to a fixed width of 6 filled with spaces. PadRight(6)
                    ' below also guarantees at least 6 characters, so "AB" is stored and looked up
                    ' as "AB    ".
                    testID = CoreRoutines.GetFixedLengthString(ded.StatDedProfileCode, 6, Space(1), False)

                    Dim filter As String = "Code = '" & testID.PadRight(6, " ") & "'"

                    ' Duplicate check: a row is added only when no current row has the same padded
                    ' code. When codes repeat, the first profile's name wins.
                    Dim view As New DataView(_StatDedDataSet, filter, "Code", DataViewRowState.CurrentRows)
                    If view.Count = 0 Then
                        Dim row As DataRow = _StatDedDataSet.NewRow()
                        row("Code") = testID.PadRight(6, " ")
                        row("Name") = ded.StatDedProfileName
                        row("Description") = testID.PadRight(6, " ") & " - " & ded.StatDedProfileName
                        _StatDedDataSet.Rows.Add(row)
                        added = True
                    End If

                Next
            End If
        End If

        ' A blank placeholder row is added only when no profile row was added. This differs from
        ' the pay-schedule list, where the blank row is always present.
        If Not added Then
            Dim row As DataRow = _StatDedDataSet.NewRow()
            row("Code") = ""
            row("Name") = "       "
            row("Description") = "       "
            _StatDedDataSet.Rows.Add(row)
        End If

        Dim sortColumn As String = ""
        Dim sortDirection As String = ""
        Dim sortFormat As String = ""
        sortColumn = "Code"
        sortDirection = " ASC"
        sortFormat = "{0} {1}"

        Try
            ' The resulting sort string is "Code  ASC" with a double space. Binding a DataTable
            ' shows its DefaultView, so the combo box lists the rows in this order. A failure to
            ' set the sort is ignored and leaves insertion order.
            _StatDedDataSet.DefaultView.Sort = String.Format(sortFormat, sortColumn, sortDirection)
        Catch ex As Exception

        End Try

        cboStDed.DataSource = _StatDedDataSet
        cboStDed.DisplayMember = "Description"
        cboStDed.ValueMember = "Code"
    End Sub

    ''' <summary>
    ''' Builds the pay-schedule list for the district and year and binds it to cmbPaySchedule, keyed
    ''' by the padded code.
    ''' </summary>
    Private Sub PopulatePaySchedules(ByVal district As String,
                                     ByVal year As String)
        Dim request As New W4Manager.PAY_SCHEDULE_REQUEST_BUFFER(district, year, False, Nothing)
        Dim sID As String

        _CurrPaySchedules = W4Manager.GetLinkedPaySchedules(EntryPoint._HRSocketProxy, request, sID)

        _PaySchedDataSet.Clear()
        If Not _PaySchedColumnsAdded Then
            _PaySchedDataSet.Columns.Add("Code", Type.GetType("System.String"))
            _PaySchedDataSet.Columns.Add("Name", Type.GetType("System.String"))
            _PaySchedDataSet.Columns.Add("Description", Type.GetType("System.String"))
            _PaySchedColumnsAdded = True
        End If

        ' The blank row is always added first. Its empty Code sorts ahead of every real code under
        ' the ascending sort, so it stays at the top.
        Dim row As DataRow = _PaySchedDataSet.NewRow()
        row("Code") = ""
        row("Name") = "       "
        row("Description") = "       "
        _PaySchedDataSet.Rows.Add(row)

        If Not _CurrPaySchedules Is Nothing Then
            If _CurrPaySchedules.Length > 0 Then
                For Each paySched In _CurrPaySchedules
                    Dim testID As String = paySched.PayScheduleCode
                    ' Uses the same 6-character normalisation and duplicate check as the
                    ' statutory-deduction list.
                    testID = CoreRoutines.GetFixedLengthString(paySched.PayScheduleCode, 6, Space(1), False)

                    Dim filter As String = "Code = '" & testID.PadRight(6, " ") & "'"

                    Dim view As New DataView(_PaySchedDataSet, filter, "Code", DataViewRowState.CurrentRows)
                    If view.Count = 0 Then
                        row = _PaySchedDataSet.NewRow()
                        row("Code") = testID.PadRight(6, " ")
                        row("Name") = paySched.PayScheduleName
                        row("Description") = testID.PadRight(6, " ") & " - " & paySched.PayScheduleName
                        _PaySchedDataSet.Rows.Add(row)
                    End If

                Next

            End If
        End If

        Dim sortColumn As String = ""
        Dim sortDirection As String = ""
        Dim sortFormat As String = ""
        sortColumn = "Code"
        sortDirection = " ASC"
        sortFormat = "{0} {1}"

        Try
            _PaySchedDataSet.DefaultView.Sort = String.Format(sortFormat, sortColumn, sortDirection)
        Catch ex As Exception

        End Try

        cmbPaySchedule.DataSource = _PaySchedDataSet
        cmbPaySchedule.DisplayMember = "Description"
        cmbPaySchedule.ValueMember = "Code"
    End Sub

    ''' <summary>
    ''' Fixed disposition list with three values: a single space (active), "I" (inactive) and "D"
    ''' (delete).
    ''' </summary>
    Private Sub PopulateDisposition()
        _DispositionDataSet.Clear()
        If Not _DispositionColumnsAdded Then
            'Create columns before first use
            _DispositionDataSet.Columns.Add("Value", Type.GetType("System.String"))
            _DispositionDataSet.Columns.Add("Description", Type.GetType("System.String"))
            _DispositionColumnsAdded = True
        End If

        'Type 0
        Dim row As DataRow = _DispositionDataSet.NewRow()
        row("Value") = " "
        row("Description") = " " & " - Active Pay Line"
        _DispositionDataSet.Rows.Add(row)

        'Type 1
        row = _DispositionDataSet.NewRow()
        row("Value") = "I"
        row("Description") = "I" & " - Inactive Pay Line"
        _DispositionDataSet.Rows.Add(row)

        'Type 2
        row = _DispositionDataSet.NewRow()
        row("Value") = "D"
        row("Description") = "D" & " - Delete Pay Line"
        _DispositionDataSet.Rows.Add(row)

        cboDisposition.DataSource = _DispositionDataSet
        cboDisposition.DisplayMember = "Description"
        cboDisposition.ValueMember = "Value"
    End Sub

    ''' <summary>
    ''' Fixed rate-type list. Every value is exactly two characters: one-letter codes are padded
    ''' with a trailing space, such as "D " and "H ", and the blank entry is two spaces.
    ''' </summary>
    Private Sub PopulateRateType()
        _RateTypeDataSet.Clear()
        If Not _RateTypeColumnsAdded Then
            'Create columns before first use
            _RateTypeDataSet.Columns.Add("Value", Type.GetType("System.String"))
            _RateTypeDataSet.Columns.Add("Description", Type.GetType("System.String"))
            _RateTypeColumnsAdded = True
        End If

        'Type 0
        Dim row As DataRow = _RateTypeDataSet.NewRow()
        ' The blank entry's value is two spaces and its description is all spaces, so it shows as
        ' an empty choice.
        row("Value") = " " & " "
        row("Description") = "           "
        _RateTypeDataSet.Rows.Add(row)

        'Type 1
        row = _RateTypeDataSet.NewRow()
        row("Value") = "D" & " "
        row("Description") = "D" & " " & " - Daily"
        _RateTypeDataSet.Rows.Add(row)

        'Type 2 
        row = _RateTypeDataSet.NewRow()
        row("Value") = "DF"
        row("Description") = "DF" & " - Daily, with days frozen"
        _RateTypeDataSet.Rows.Add(row)

        'Type 3
        row = _RateTypeDataSet.NewRow()
        row("Value") = "H" & " "
        row("Description") = "H" & " " & " - Hourly"
        _RateTypeDataSet.Rows.Add(row)

        'Type 4
        row = _RateTypeDataSet.NewRow()
        row("Value") = "HF"
        row("Description") = "HF - Hourly, with hours frozen"
        _RateTypeDataSet.Rows.Add(row)

        'Type 5
        row = _RateTypeDataSet.NewRow()
        row("Value") = "L" & " "
        row("Description") = "L" & " " & " - Lump sum payment"
        _RateTypeDataSet.Rows.Add(row)

        'Type 6
        row = _RateTypeDataSet.NewRow()
        row("Value") = "LZ"
        row("Description") = "LZ - One time lump sum payment"
        _RateTypeDataSet.Rows.Add(row)


        cboRateType.DataSource = _RateTypeDataSet
        cboRateType.DisplayMember = "Description"
        cboRateType.ValueMember = "Value"
    End Sub

    ''' <summary>
    ''' Fixed split-type list. Both the blank value and "P" are described as Percentage, and "U"
    ''' selects units.
    ''' </summary>
    Private Sub PopulateSplits()
        _SplitDataSet.Clear()
        If Not _SplitColumnsAdded Then
            'Create columns before first use
            _SplitDataSet.Columns.Add("Value", Type.GetType("System.String"))
            _SplitDataSet.Columns.Add("Description", Type.GetType("System.String"))
            _SplitColumnsAdded = True
        End If

        'Type 0
        Dim row As DataRow = _SplitDataSet.NewRow()
        row("Value") = " "
        row("Description") = " " & " - Percentage"
        _SplitDataSet.Rows.Add(row)

        'Type 1
        row = _SplitDataSet.NewRow()
        row("Value") = "P"
        row("Description") = "P - Percentage"
        _SplitDataSet.Rows.Add(row)

        'Type 2
        row = _SplitDataSet.NewRow()
        row("Value") = "U"
        row("Description") = "U" & " - Units (hourly and daily pay only)"
        _SplitDataSet.Rows.Add(row)

        cboSplit.DataSource = _SplitDataSet
        cboSplit.DisplayMember = "Description"
        cboSplit.ValueMember = "Value"
    End Sub

    ''' <summary>
    ''' Fills cboPayType from the cached pay-type masterfile, sorted by value and displaying only
    ''' the value.
    ''' </summary>
    Private Sub PopulatePayTypes()

        MasterfileDataCache.CodeDrivenMasterfileBaseClass(Of MasterfileDataCache.PERPAY_M_PAY_TYPE_CACHE, TELTANORSystem.Databases.PERPAY.M_PAY_TYPE).PopulateComboBox(True, MasterfileDataCache.MasterfileSortMode.ByValue, MasterfileDataCache.DisplayMode.ValueOnly, cboPayType)

    End Sub

    ''' <summary>
    ''' Event-handler signature. It resets the grid's AutoScrollOffset to the origin and ignores any
    ''' failure.
    ''' </summary>
    Private Sub ScrollUpAccountPanel(ByVal sender As Object, ByVal e As EventArgs)
        Try
            grdAccounts.AutoScrollOffset = New Point(0, 0)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' In no-edit mode it returns True without validating or copying, so the originals stay as they
    ''' were.
    ''' </summary>
    Private Function SaveData() As Boolean

        If Mode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.NO_EDIT_MODE Then
            Return True
        End If
        SetFormDisplayStatus(Me, "Saving data...")

        'to ensure that all the data is correct, we must update the array
        'on screen
        UpdateCurrentData()

        ' On a validation failure or a declined warning, the status text is cleared and False is
        ' returned with OriginalPaylines untouched.
        If Not ValidData() Then
            SetFormDisplayStatus(Me, "")
            Return False
        End If

        Try
            Dim index As Integer = -1
            ' Mirror of the copy in GetCurrentPayLines, running from UpdatePaylines to
            ' OriginalPaylines. The originals end up sized to the number of update items, but an
            ' empty update array leaves them unchanged. Exceptions are swallowed even after a
            ' partial copy.
            For Each paylineItem In _HandWarrantManager.UpdatePaylines
                index += 1

                ReDim Preserve _HandWarrantManager.OriginalPaylines(index)
                _HandWarrantManager.OriginalPaylines(index) = Utility.ClonePayline(paylineItem)
            Next

        Catch ex As Exception

        End Try

        SetFormDisplayStatus(Me, "")
        ' Marks the form clean only after a save attempt that passed validation.
        _IsDirty = False
        Return True
    End Function

    ''' <summary>
    ''' Returns False on validation errors, or when warnings exist and the user answers No.
    ''' Otherwise it returns True.
    ''' </summary>
    Private Function ValidData() As Boolean

        Try
            ' Runs only when the grid is editable and has more than one row. It calls
            ' ValidateCellValueChange with arguments 0 and 1 before the full validation, and any
            ' exception from that call is ignored.
            If Not grdAccounts.ReadOnly AndAlso grdAccounts.RowCount > 1 Then
                ValidateCellValueChange(Me, 0, 1, Nothing)
            End If

        Catch ex As Exception


        End Try

        UpdateCurrentData()

        ' ValidateData(True) returning False means errors, so the save stops without asking the
        ' user anything.
        If ValidateData(True) = False Then
            Return False

        Else
            'there were warnings
            If _ValidateWarning = True Then
                'ask the user if they still want to save
                Dim result = MessageBox.Show("There were warnings on the validation, do you wish to continue the save?", "Pay Lines", MessageBoxButtons.YesNo)
                If result = Windows.Forms.DialogResult.No Then
                    'go back to the form
                    Return False
                Else
                    'save
                    Return True
                End If
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Resets the validation summary: it removes the message controls, sets both counters to zero
    ''' in the "W:n" / "E:n" format, and hides the top message panel.
    ''' </summary>
    Private Sub ClearValidationSummary()
        flpMessages.Controls.Clear()
        lblNoOfWarnings.Text = "W:0"
        lblNoOfErrors.Text = "E:0"

        pnlTopMessages.Visible = False
    End Sub


#End Region

End Class
