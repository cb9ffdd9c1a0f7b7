' Provides a search panel that finds warrants by district, fiscal year and warrant-number range,
' lists them in a grid, and opens a detail form for the chosen row. At startup it fills the
' district and year lists and applies the user's security rights, and on Load it copies the stored
' presets back into the controls. PerformSearch validates and pads the inputs, saves them into the
' presets, builds search parameters and passes the server result to DisplayWarrants.
' DisplayWarrants writes one grid row per warrant and tags each row with its record. A
' double-click or Ctrl+Enter on a row reaches ShowSelectedWarrant, which reuses one detail form,
' and GetOneWarrant refetches a single warrant and refreshes its row in place.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls
Imports NorvaTor.WarrantPresets
Imports NorvaTor.WarrantManager


Public Class ucWarrantUncancelSearch

#Region "Member variables"

    ''' <summary>
    ''' Shared by every instance and filled once by the shared constructor, so all panels use the
    ''' same status-code map.
    ''' </summary>
    Private Shared _statusDictionary As New Dictionary(Of String, String)
    ''' <summary>
    ''' Starts as the signed-in user's district. DistFYSelectionChanged and CurrDist overwrite it,
    ''' and Load selects it when the district combo can't be edited.
    ''' </summary>
    Private _currDist As String = QSSsystem.qssnetbase.qssclass.UserDiNo
    ''' <summary>
    ''' Starts as the user's fiscal year. Load falls back to it when the year combo isn't editable
    ''' or the preset year is not a non-zero number.
    ''' </summary>
    Private _currFY As String = QSSsystem.qssnetbase.qssclass.UserYear
    ''' <summary>
    ''' Holds the last search criteria so Load can restore them. It is ReadOnly but still assigned
    ''' in the protected constructor, which VB allows inside constructors.
    ''' </summary>
    Private ReadOnly _currPresets As WARUCAPresets = DefaultWarrantPresets.WARUCA
    ''' <summary>
    ''' Sent as the status in every PerformSearch. A derived panel can search another status by
    ''' passing it to the protected constructor.
    ''' </summary>
    Private ReadOnly _searchStatus As String = "C"
    Private ReadOnly _handWarrantFlag As String = " "
    Private _currWarrant As WarrantRecord
    ''' <summary>
    ''' A single detail form is reused across selections and is recreated only after it has been
    ''' disposed.
    ''' </summary>
    Private _frmWARUCA As frmWARUCA
    ''' <summary>
    ''' True when the user's district flag equals 1. In that case the blank district entry is
    ''' offered, and ClearSearchPanel selects the blank entry instead of the user's district.
    ''' </summary>
    Private _selectBlank As Boolean

#End Region

#Region "Constructor"
    ''' <summary>
    ''' Runs once per type before first use, so the "C" key is added exactly once. Dictionary.Add
    ''' would throw on a duplicate key.
    ''' </summary>
    Shared Sub New()
        InitStatusDictionary()
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Fills the host container; the Resize handler then stretches the results panel to the new
        ' height.
        Me.Dock = DockStyle.Fill

        ' Must follow InitializeComponent because it reads and configures the designer's controls.
        PerformStartupChores()
    End Sub

    ''' <summary>For a search panel of the same criteria and grid: its own presets and status searched.</summary>
    Protected Sub New(ByVal presets As WARUCAPresets, ByVal searchStatus As String, Optional ByVal handWarrantFlag As String = " ")
        ' Runs the full default setup first, then replaces the presets, status and hand-warrant
        ' flag that the field initializers set.
        Me.New()
        _currPresets = presets
        _searchStatus = searchStatus
        _handWarrantFlag = handWarrantFlag
    End Sub
#End Region

#Region "shared members and properties"
    Private Shared Sub InitStatusDictionary()
        StatusDictionary.Add("C", "Canceled")
    End Sub

    Public Shared Property StatusDictionary As Dictionary(Of String, String)
        Get
            Return _statusDictionary
        End Get
        Private Set(value As Dictionary(Of String, String))
            _statusDictionary = value
        End Set
    End Property

#End Region

#Region "Properties"

    Public Property CurrDist As String
        Set(value As String)
            _currDist = value
        End Set
        Get
            Return _currDist
        End Get
    End Property

    Public Property CurrFY As String
        Set(value As String)
            _currFY = value
        End Set
        Get
            Return _currFY
        End Get
    End Property

    Public Property CurrWarrant As WarrantManager.WarrantRecord
        Set(value As WarrantManager.WarrantRecord)
            _currWarrant = Value
        End Set
        Get
            Return _currWarrant
        End Get
    End Property

#End Region


#Region "Private procedures"


    Protected Overridable Sub ShowSelectedWarrant()
        Try
            ' Reads the record that DisplayWarrants or UpdateWarrantInGrid stored in the current
            ' row's Tag. Any exception here simply ends the method without opening anything.
            CurrWarrant = CType(grdSearchResults.Rows(grdSearchResults.GetCurrentRow()).Tag, WarrantRecord)
        Catch ex As Exception
            Exit Sub
        End Try

        ' A row without a tag gives Nothing, and a record whose district is "00" is not opened.
        If CurrWarrant Is Nothing OrElse CurrWarrant.Value.DiNo = "00" Then
            Exit Sub
        End If

        ' The form is created only when none exists or the user has closed and disposed it.
        ' Otherwise the same form receives the new district, year and record.
        If _frmWARUCA Is Nothing OrElse _frmWARUCA.IsDisposed = True Then
            _frmWARUCA = New frmWARUCA(Me, CurrWarrant.Value.DiNo, CurrWarrant.Value.YrNo, CurrWarrant)
        Else
            With _frmWARUCA
                .CurrDist = CurrWarrant.Value.DiNo
                .CurrFY = CurrWarrant.Value.YrNo
                .CurrWarrantRecord = CurrWarrant
            End With
        End If

        ' Refreshes the form's fields before showing it, so a reused form shows the newly chosen
        ' warrant.
        _frmWARUCA.DisplayData()
        Try
            _frmWARUCA.ShowForm(EntryPoint._mainForm)
        Catch ioe As InvalidOperationException
            _frmWARUCA.Visible = False
            _frmWARUCA.ShowForm(EntryPoint._mainForm)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns False in only two cases: both bounds are numeric and To is below From, or To is
    ''' numeric while From isn't. Example: From 500 with To 300 fails, From blank with To 300 fails,
    ''' and From 300 with To blank passes.
    ''' </summary>
    Private Function ValidateSearchParms() As Boolean
        ' Formats both boxes first, so the numeric checks see the same text the search will send.
        FormatNumericFields()
        If IsNumeric(txtWarrantFrom.Text) Then
            If IsNumeric(txtWarrantTo.Text) Then
                If CInt(Trim(txtWarrantTo.Text)) < CInt(Trim(txtWarrantFrom.Text)) Then
                    DisplayStatusInMainForm("'Warrant from' value should be less/equal to 'Warrant to'")
                    txtWarrantTo.Focus()
                    Return False
                End If
            End If
        ElseIf IsNumeric(txtWarrantTo.Text) Then
            DisplayStatusInMainForm("Please enter the 'Warrant from' value")
            txtWarrantFrom.Focus()
            Return False
        End If
        ' Clears any earlier validation message once the inputs pass.
        DisplayStatusInMainForm("")
        Return True
    End Function
    Private Sub DisplayStatusInMainForm(msg As String)
        EntryPoint._mainForm.DisplayStatus(msg)
    End Sub


    Private Sub FormatNumericFields()
        ' Calls the Validating handler directly with a fresh CancelEventArgs, so the formatting
        ' also applies when a box never lost focus.
        HandleNumericFieldsValidating(txtWarrantFrom, new system.componentmodel.canceleventargs())
        HandleNumericFieldsValidating(txtWarrantTo, new system.componentmodel.canceleventargs())
    End Sub

    Private Sub PerformStartupChores()
        'Find out if user is allowed to view blank district option
        _selectBlank = (UserSecurityManager.USERSEC_WARAPC.DistrictFlag = 1)

        'Initialize controls
        LoadDistrictDropdown(cmbDistrict, True, True, "  ", False, _selectBlank)
        ' Sizes the district drop-down and then places the district-name label just right of the
        ' combo, level with Label1.
        SetDroppedWidth(cmbDistrict, True, Nothing)
        qlDistrictName.Location = New Point(cmbDistrict.Left + cmbDistrict.Width, Label1.Top)

        'Allow/disallow dist change
        If UserSecurityManager.USERSEC_WARAPC.CanChangeDistrict Then
            cmbDistrict.Enabled = True
        Else
            cmbDistrict.Enabled = False
        End If

        PopulateFiscalYears()
        EnableDisableDistFYChange()
        ClearResultsGrid()
        ' Column 10 holds the dollar amount, so its header is right-aligned.
        grdSearchResults.Columns(10).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub

    Private Sub EnableDisableDistFYChange()
        ' Editable is set separately from Enabled, and Load checks both before it restores a
        ' preset value.
        cmbDistrict.Editable = UserSecurityManager.USERSEC_WARAPC.CanChangeDistrict
        cmbFY.Editable = UserSecurityManager.USERSEC_WARAPC.CanChangeFY
    End Sub

    Private Sub PopulateFiscalYears()

        'Get the current fiscal year
        With cmbFY
            .Items.Clear()

            ' Adds a blank first entry, then one entry per year from 1950 through 2049, each using
            ' the year as both text and tag.
            .AddItem("", "")

            For year As Integer = 1950 To 2049
                .AddItem(year.ToString(), year.ToString())
            Next
            ' Selects the user's year after getFullYear expands it.
            SelectItemByString(cmbFY, getFullYear(TELTANORClass.UserYear), True, True, -1)
        End With
    End Sub

    Public Shared Function GetStatusDescFromCode(code As String) As String
        ' A null, empty or whitespace-only code returns Nothing. Any other code is looked up
        ' untrimmed, so only an exact key such as "C" resolves ("Canceled"), and every other code
        ' also returns Nothing.
        If String.IsNullOrEmpty(Trim(code)) Then
            Return Nothing
        Else
            Dim desc As String = Nothing
            If StatusDictionary.ContainsKey(code) Then
                desc = StatusDictionary(code)
            End If
            Return desc
        End If
    End Function

#End Region

#Region "Friend Events"
    ''' <summary>
    ''' Raised by PerformSearch with To minus From whenever that difference exceeds 100.
    ''' </summary>
    Public Event SearchRangeTooWide(searchcount As Integer)
#End Region

#Region "Friend Procedures"
    ''' <summary>
    ''' Perform a warrant search
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub PerformSearch()
        Dim searchRangetooBig As Boolean
        DisplayStatusInMainForm("Validating search parameters ...")
        If ValidateSearchParms() Then
            With CurrPresets
                ' Stores the criteria in the presets before searching, so the next Load restores
                ' them.
                .di = Format$(GetSelectedListItemTagString(cmbDistrict), "")
                .fy = Format$(GetSelectedListItemTag(cmbFY), "")
                .WarrantFrom = txtWarrantFrom.Text
                .WarrantTo = txtWarrantTo.Text
            End With

            Dim searchParms As New WarrantSearchParms()
            With searchParms
                .WarrantType = "APY"
                .Dist = GetSelectedListItemTagString(cmbDistrict)
                .FY = GetSelectedListItemTag(cmbFY)
                .WarrantFrom = txtWarrantFrom.Text
                ' A blank From becomes eight spaces. Otherwise GetFixedLengthString makes it eight
                ' characters using "0" as the fill.
                If String.IsNullOrEmpty(.Warrantfrom) Then
                    .warrantfrom = space(8)
                Else
                    .warrantfrom = CoreRoutines.GetFixedLengthString(.warrantfrom, 8, "0"c, False)
                End If
                .WarrantTo = txtWarrantTo.text
                ' A non-numeric To, blank included, takes the From value, so a single number
                ' searches only that warrant.
                If Not IsNumeric(.WarrantTo) Then .warrantto = .warrantfrom
                If isZeroDate(.DateTo) Then .DateTo = .DateFrom
                .Status = _searchStatus
                .ssn_empid = "0"
                .HandWarrantFlag = _handWarrantFlag
                'Validate search range
                Dim ifrom, ito As Integer
                ' TryParse leaves 0 when it fails, so a blank From (eight spaces) and the To
                ' copied from it both count as 0 in the range check.
                integer.TryParse(.WarrantFrom, ifrom)
                integer.TryParse(.WarrantTo, ito)
                ' Example: From 00000100 and To 00000250 give 150. The event is raised, and
                ' because searchRangetooBig is False the method returns without searching.
                If ito - ifrom > 100 Then
                    RaiseEvent SearchRangeTooWide(ito - ifrom)
                    If Not searchRangetooBig Then Exit Sub
                End If
            End With

            ' Rebuilds the parameters through the full constructor from the values just set, and
            ' the search is made with this new object.
            searchParms = New WarrantSearchParms(searchParms.WarrantType, searchparms.Dist, searchparms.FY,
                                                 searchParms.WarrantFrom, searchParms.WarrantTo,
                                                 searchParms.DateFrom, searchParms.DateTo,
                                                 searchParms.Status, searchParms.ssn_empid, searchParms.HandWarrantFlag)
            DisplayStatusInMainForm("Searching ...")
            ' Times the server call. The elapsed minutes and seconds are appended to the status
            ' only when searchRangetooBig is True.
            Dim start As Date = Now
            Dim searchResults As WarrantRecords = GetWarrants(searchparms)
            Dim timeexpired As timespan = Now.Subtract(start)
            Dim timeexpiredMessage As String = ""
            If searchRangetooBig Then
                timeexpiredMessage = " (search took " +
                                     timeexpired.Minutes.ToString() + ":" + timeexpired.Seconds.ToString() +
                                     ")"
            End If

            If searchResults IsNot Nothing Then
                If searchResults.Warrants IsNot Nothing Then
                    ' Uses the singular only for exactly one result, for example "1 warrant record
                    ' found" versus "3 warrant records found".
                    Dim plural = If(searchResults.Warrants.Length = 1, "", "s")
                    DisplayStatusInMainForm(searchResults.Warrants.Length.ToString() + " warrant record" + plural +
                                            " found" + timeexpiredMessage)
                Else
                    DisplayStatusInMainForm("No warrant records found" + timeexpiredMessage)
                End If
            Else
                DisplayStatusInMainForm("No warrant records found" + timeexpiredMessage)
            End If
            ' Called even when nothing was found, so the grid is cleared either way.
            DisplayWarrants(searchResults)
        End If
    End Sub

    Friend Sub DisplayWarrants(ByVal warrants As WarrantRecords)
        With grdSearchResults
            ' Always clears first, so a null, empty or missing result leaves an empty grid.
            .ClearGrid()
            If warrants Is Nothing OrElse warrants.Warrants Is Nothing OrElse warrants.Warrants.Length < 1 Then Exit Sub
            ' The row index follows AddRow because rows are appended in order and each cell is
            ' addressed by column, then row.
            Dim currentWarrantsRow As Integer = 0
            For Each currentWarrant As WarrantRecord In warrants.Warrants
                'setup row and set some values manually
                .AddRow()
                .SetCellValue(0, currentWarrantsRow, currentWarrant.Value.No)
                .SetCellValue(1, currentWarrantsRow, currentWarrant.Value.DiNo)
                .SetCellValue(2, currentWarrantsRow, getFullYear(currentWarrant.Value.YrNo))
                .SetCellValue(3, currentWarrantsRow, GetDateInStandardTELTANORFomat(currentWarrant.Value.DatePaid))
                .SetCellValue(4, currentWarrantsRow, currentWarrant.Value.Status)
                Dim warrantFlag As String = currentWarrant.Value.Flag
                ' A flag of "X" is shown as Y; every other value is shown as N.
                warrantFlag = CStr(IIf(warrantFlag = "X", "Y", "N"))
                .SetCellValue(5, currentWarrantsRow, warrantFlag)
                .SetCellValue(6, currentWarrantsRow, GetDateInStandardTELTANORFomat(currentWarrant.Value.DateStamp))
                .SetCellValue(7, currentWarrantsRow, currentWarrant.Value.VeNo)

                warrantFlag = currentWarrant.value.Ssn

                ' Null characters in the name become spaces before the name is trimmed.
                .SetCellValue(9, currentWarrantsRow, Trim(Replace(currentWarrant.Value.Name, Chr(0), " ")))

                .SetCellValue(10, currentWarrantsRow, "$" + FormatNumericString(currentWarrant.Value.Amount, "#,##0.00"))
                .SetCellValue(11, currentWarrantsRow, currentWarrant.Value.Desc)
                ' A non-numeric reissue number is shown as blank.
                If IsNumeric(currentWarrant.Value.ReissueNo) Then
                    .SetCellValue(12, currentWarrantsRow, currentWarrant.Value.ReissueNo)
                Else
                    .SetCellValue(12, currentWarrantsRow, "")
                End If
                .SetCellValue(13, currentWarrantsRow, GetDateInStandardTELTANORFomat(currentWarrant.Value.ProcessDate))
                .SetCellValue(14, currentWarrantsRow, currentWarrant.Value.ProcessId)
                ' The process time is formatted only when the process date isn't zero; otherwise
                ' the cell is left blank.
                If Not isZeroDate(currentWarrant.Value.ProcessDate) Then
                    .SetCellValue(15, currentWarrantsRow,
                                  HPTimetoStrMulti(currentWarrant.Value.ProcessTime, "HH:mm:ss"))
                Else
                    .SetCellValue(15, currentWarrantsRow, "")
                End If
                warrantFlag = currentWarrant.Value.RefType
                .SetCellValue(16, currentWarrantsRow, warrantFlag)
                ' The reference number is filled only when the reference type isn't blank.
                If Not String.IsNullOrEmpty(Trim(warrantflag)) Then .SetCellValue(17, currentWarrantsRow, currentWarrant.Value.RefNo)
                ' The Tag keeps the whole record; ShowSelectedWarrant reads it, and
                ' UpdateWarrantInGrid replaces it.
                .Rows(currentWarrantsRow).Tag = currentWarrant
                currentWarrantsRow += 1
            Next
            .SortByColumn(0, SortOrder.None)
            ' Selects the first row, and when exactly one warrant came back its detail form opens
            ' at once.
            If .Rows.Count >= 1 Then
                .GoToRow(0)
                If .Rows.Count = 1 Then
                    ShowSelectedWarrant()
                End If
            End If
        End With
    End Sub

    Friend Function GetWarrants(ByVal parms As WarrantSearchParms) As WarrantRecords
        ' Uses the shared socket proxy from EntryPoint for the server call.
        Return SearchWarrants(EntryPoint._MySocketProxy, parms)
    End Function

    ''' <summary>
    ''' Searches a single warrant number with status "A" and returns the record only when exactly
    ''' one matches. No match, several matches or any exception return Nothing.
    ''' </summary>
    Friend Function GetOneWarrant(Wrno As String, Dino As String, Yrno As String) As WarrantRecord
        Dim ret As WarrantRecord = Nothing
        Try
            Dim searchParms As New WarrantSearchParms()
            With searchParms
                .WarrantType = "APY"
                .Dist = Dino
                .FY = Yrno
                .WarrantFrom = Wrno
                .WarrantTo = Wrno
                .Status = "A"
                .ssn_empid = "0"
                .HandWarrantFlag = " "
            End With

            searchParms = New WarrantSearchParms(searchParms.WarrantType, searchParms.Dist, searchParms.FY,
                                                 searchParms.WarrantFrom, searchParms.WarrantTo,
                                                 searchParms.DateFrom, searchParms.DateTo,
                                                 searchParms.Status, searchParms.ssn_empid,
                                                 searchParms.HandWarrantFlag)
            ' Example: zero or two matches return Nothing and leave the grid untouched.
            Dim searchResults As WarrantRecords = getwarrants(searchParms)
            If searchResults Is Nothing OrElse searchResults.Warrants Is Nothing OrElse
               searchResults.Warrants.Length <> 1 Then Return nothing
            ret = searchresults.warrants(0)

            'update grid also
            UpdateWarrantInGrid(ret)
        Catch ex As Exception
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Finds the first row whose warrant number, district and full year match the record, then
    ''' rewrites the same columns DisplayWarrants fills. Keep the two methods in step when columns
    ''' change. Any exception, such as a Nothing cell value, is swallowed.
    ''' </summary>
    Private Sub UpdateWarrantInGrid(warrant As warrantrecord)
        Try
            With grdSearchResults
                For Each row As DataGridViewRow In .Rows
                    ' Compares the year after getFullYear, matching how column 2 was filled.
                    If row.Cells(0).Value.ToString() = warrant.Value.No AndAlso
                       row.Cells(1).Value.ToString() = warrant.Value.DiNo AndAlso
                       row.Cells(2).Value.ToString() = getFullYear(warrant.Value.YrNo) Then
                        'update row
                        row.Cells(3).Value = GetDateInStandardTELTANORFomat(warrant.Value.DatePaid)
                        row.Cells(4).Value = warrant.Value.Status
                        Dim warrantFlag As String = warrant.Value.Flag
                        warrantFlag = CStr(IIf(warrantFlag = "X", "Y", "N"))

                        row.Cells(5).Value = warrantFlag
                        row.Cells(6).Value = GetDateInStandardTELTANORFomat(warrant.Value.DateStamp)
                        row.Cells(7).Value = warrant.Value.VeNo

                        row.Cells(9).Value = Trim(Replace(warrant.Value.Name, Chr(0), " "))

                        row.Cells(10).Value = ("$" + FormatNumericString(warrant.Value.Amount, "#,##0.00"))
                        row.Cells(11).Value = warrant.Value.Desc
                        If IsNumeric(warrant.Value.ReissueNo) Then
                            row.Cells(12).Value = (warrant.Value.ReissueNo)
                        Else
                            row.Cells(12).Value = ("")
                        End If
                        row.Cells(13).Value = GetDateInStandardTELTANORFomat(warrant.Value.ProcessDate)
                        row.Cells(14).Value = warrant.Value.ProcessId

                        If Not isZeroDate(warrant.Value.ProcessDate) Then
                            row.Cells(15).Value = HPTimetoStrMulti(warrant.Value.ProcessTime, "HH:mm:ss")
                        Else
                            row.Cells(15).Value = ""
                        End If
                        warrantFlag = warrant.Value.RefType
                        row.Cells(16).Value = warrantFlag
                        If Not String.IsNullOrEmpty(Trim(warrantflag)) Then _
                            row.Cells(17).Value = warrant.Value.RefNo

                        ' Replaces the tag as well, so reopening the row shows the refreshed
                        ' record.
                        row.Tag = warrant
                        ' Only the first matching row is updated.
                        Exit For
                    End If
                Next
            End With
        Catch ex As Exception
        End Try
    End Sub


#End Region

    ''' <summary>
    ''' Exposes the presets that PerformSearch writes and Load reads.
    ''' </summary>
    Friend ReadOnly Property CurrPresets As WarrantPresets.WARUCAPresets
        Get
            Return _currPresets
        End Get
    End Property

    Friend Sub ClearSearchPanel()
        ' Resets the district to the blank entry when the user may select it; otherwise resets it
        ' to the user's district.
        If _selectBlank Then
            SelectItemByTag(cmbDistrict, "  ")
        Else
            SelectItemByTag(cmbDistrict, TELTANORClass.UserDiNo)
        End If
        SelectItemByTag(cmbFY, getFullYear(TELTANORClass.UserYear))
        txtWarrantFrom.Clear()
        txtWarrantTo.Clear()
        ' Also clears the stored presets, when there are any.
        If _currPresets IsNot Nothing Then _currPresets.ClearPreset()
    End Sub

    Friend Sub ClearResultsGrid()
        grdSearchResults.ClearGrid()
    End Sub

    Friend Sub ClearAll()
        ClearSearchPanel()
        ClearResultsGrid()
    End Sub


#Region "Private event handlers"

    ''' <summary>
    ''' Handles both combos and tells them apart by whether the sender's name contains "FY".
    ''' </summary>
    Private Sub DistFYSelectionChanged(sender As Object, e As EventArgs) Handles cmbFY.SelectedIndexChanged,
                                                                                 cmbDistrict.SelectedIndexChanged
        If sender Is Nothing Then Return
        Dim combo As TELTANORComboBox = CType(sender, TELTANORComboBox)
        If combo.Name.Contains("FY") Then
            CurrFY = GetSelectedListItemTag(cmbFY)
        Else
            currdist = GetSelectedListItemTagString(cmbDistrict)
            ' A numeric district shows its name; anything else, such as the blank entry, shows
            ' "all districts".
            If isnumeric(currdist) Then
                qlDistrictName.Text = GetDistrictName(currdist)
            Else
                qlDistrictName.Text = "all districts"
            End If
        End If
    End Sub


    Private Sub grdSearchResults_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) _
        Handles grdSearchResults.CellDoubleClick
        ' Header cells report row index -1, so clicks there are ignored.
        If e.RowIndex = -1 Then Exit Sub
        ShowSelectedWarrant()
    End Sub


    Private Sub grdSearchResults_KeyUp(sender As Object, e As KeyEventArgs) Handles grdSearchResults.KeyUp
        Try
            ' Ctrl+Enter opens the detail form, but only while the grid has a current row.
            If e.Control And e.KeyCode = Keys.Enter AndAlso grdSearchResults.GetCurrentRow() >= 0 Then
                e.Handled = True
                ShowSelectedWarrant()
            End If
        Catch ex As Exception
            ' Any error is shown in the main form's status area instead of propagating.
            EntryPoint._mainForm.DisplayStatus(ex.Message)
        End Try
    End Sub

    Private Sub HandleNumericFieldsValidating(sender As Object, e As ComponentModel.CancelEventArgs) _
        Handles txtWarrantFrom.Validating, txtWarrantTo.Validating
        If sender Is Nothing Then Return
        Dim field As TELTANORTextBox
        field = CType(sender, qsstextbox)
        ' Whitespace-only input is cleared. Any other text is replaced by GetFormattedNumericValue
        ' called with 0 and 8, which is the padded form PerformSearch later sends.
        If String.IsNullOrEmpty(Trim(field.Text)) Then
            field.Clear()
            Return
        End If
        field.Text = GetFormattedNumericValue(field.Text, 0, 8)
    End Sub

    Private Sub SetDistFY()
        ' Resets district and year to the user's values and shows them, with the district name, in
        ' the labels.
        CurrFY = TELTANORSystem.qssnetbase.qssclass.UserYear
        CurrDist = TELTANORSystem.qssnetbase.qssclass.UserDiNo
        lblDi.Text = CurrDist
        lblFY.Text = CurrFY
        qlDistrictName.Text = GetDistrictName(CurrDist)
    End Sub

    Private Sub ucWarrantUncancelSearch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Restores the preset district only when the combo is both enabled and editable;
            ' otherwise selects the current district.
            If cmbDistrict.Enabled AndAlso cmbDistrict.Editable Then
                SelectItemByString(cmbDistrict, _currPresets.di, True, True, -1)
            Else
                SelectItemByString(cmbDistrict, _currDist, True, True, -1)
            End If
            ' Uses the preset year only when the combo is enabled and editable and the preset is a
            ' non-zero number. Example: a preset of "0" or blank selects _currFY instead.
            If cmbFY.Enabled AndAlso cmbFY.Editable AndAlso isnumeric(_currPresets.fy) AndAlso
               CInt(_currPresets.fy) <> 0 Then
                SelectItemByString(cmbFY, getFullYear(_currPresets.fy), True, True, -1)
            Else
                SelectItemByString(cmbFY, _currFY, True, True, -1)
            End If
            txtWarrantFrom.Text = _currPresets.WarrantFrom
            txtWarrantTo.Text = _currPresets.WarrantTo
            SetupGridColumnHeaders(grdSearchResults)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ucWarrantUncancelSearch_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Keeps the results panel stretched to the bottom of the control, with an 11-pixel margin.
        pnlSearchResults.Height = Me.Height - pnlSearchResults.Top - 11
    End Sub

    Private Sub txtWarrantFrom_KeyUp(sender As Object, e As KeyEventArgs) Handles txtWarrantFrom.KeyUp, txtWarrantTo.KeyUp
        ' Only a plain Enter in either warrant box starts a search; Enter with Ctrl, Alt or Shift
        ' does nothing.
        If e.KeyCode = Keys.Enter AndAlso Not e.Control AndAlso Not e.Alt AndAlso Not e.Shift Then
            PerformSearch()
        End If
    End Sub

    Private _cmdDropped As Boolean
    Private _MsgboxShown As Boolean
    Private Sub cmb_KeyUp(sender As Object, e As KeyEventArgs) Handles cmbFY.KeyUp, cmbDistrict.KeyUp
        ' While a combo list is marked as dropped, key-ups are ignored.
        If _cmdDropped Then Return
        ' When _MsgboxShown is set, the next key-up only clears the flag and is otherwise skipped.
        If _MsgboxShown Then
            _MsgboxShown = False
            Return
        End If
        ' A plain Enter in either combo starts a search, as in the warrant boxes.
        If e.KeyCode = Keys.Enter AndAlso Not e.Control AndAlso Not e.Alt AndAlso Not e.Shift Then
            PerformSearch()
        End If

    End Sub
    Private Sub cmb_DropDown(sender As Object, e As EventArgs)
        ' Marks a list as open, which makes cmb_KeyUp ignore keys until the flag is cleared.
        _cmdDropped = True
    End Sub

    Private Sub cmb_DropDownClosed(sender As Object, e As EventArgs)
        ' Starts tmrDropClosed when a combo list closes.
        tmrDropClosed.Start()
    End Sub


    Private Sub tmrDropClosed_Tick(sender As Object, e As EventArgs) Handles tmrDropClosed.Tick
    End Sub

#End Region


End Class
