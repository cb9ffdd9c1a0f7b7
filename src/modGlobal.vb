Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures

''' <summary>
''' Program-wide values and helpers. A class of Shared members (imported project-wide) rather than a
''' Module, so that its SplitRecords does not clash with EntryPoint's.
''' </summary>
Public NotInheritable Class modGlobal
    Private Sub New()
    End Sub

    Public Shared __SingleClick As Boolean
    Public Shared __frmMainLocSize As String = ""
    Public Shared __frmMainSplitDist As String = ""
    Public Shared __frmViewWarrantAPYPdfLocSize As String = ""
    Public Shared __frmViewWarrantAPYPdfColWidthsDocs As String = ""
    Public Shared __frmViewWarrantAPYPdfColWidthsRuns As String = ""
    Public Shared __frmViewWarrantPAYPdfLocSize As String = ""
    Public Shared __frmViewWarrantPAYPdfColWidthsDocs As String = ""
    Public Shared __frmViewWarrantPAYPdfColWidthsRuns As String = ""
    Public Shared __frmWARPYHLocSize As String = ""
    Public Shared __frmWARPYHColWidths As String = ""
    Public Shared __frmWROUTLLocSize As String = ""
    Public Shared __frmWROUTLColWidths As String = ""
    Public Shared __frmWARAPHLocSize As String = ""
    Public Shared __frmWARAPHColWidths As String = ""
    Public Shared __frmWRSTOPSLocSize As String = ""
    Public Shared __frmWRSTOPSColWidths As String = ""
    Public Shared __frmWRSTOPRLocSize As String = ""
    Public Shared __frmWRSTOPRColWidths As String = ""
    Public Shared __frmRECUPDLocSize As String = ""
    Public Shared __frmREC010LocSize As String = ""
    Public Shared __frmREC010ColWidths As String = ""
    Public Shared __frmWAR910LocSize As String = ""
    Public Shared __frmREC000LocSize As String = ""
    Public Shared __frmREC100LocSize As String = ""
    Public Shared __frmREC110LocSize As String = ""
    Public Shared __frmREC120LocSize As String = ""
    Public Shared __frmREC900LocSize As String = ""
    Public Shared __frmWAR303LocSize As String = ""
    Public Shared __frmWAR400LocSize As String = ""
    Public Shared __frmWAR410LocSize As String = ""
    Public Shared __frmWAR420LocSize As String = ""
    Public Shared __frmWAR500LocSize As String = ""
    Public Shared __frmWAR510LocSize As String = ""
    Public Shared __frmWAR911LocSize As String = ""
    Public Shared __frmWAR920LocSize As String = ""
    Public Shared __frmWARAPCLocSize As String = ""
    Public Shared __frmWARAPCColWidths As String = ""
    Public Shared __frmWARPYCLocSize As String = ""
    Public Shared __frmWARPYCColWidths As String = ""
    Public Shared __frmWRVOIDLocSize As String = ""
    Public Shared __frmWRX200UBLocSize As String = ""
    Public Shared __frmWRX200SCLocSize As String = ""
    Public Shared __frmWRX100LocSize As String = ""
    Public Shared __frmWARUCALocSize As String = ""
    Public Shared __frmWARUCAColWidths As String = ""

    Public Shared SettingsTreeForeColor As Color = Color.Black
    Public Shared SettingsTreeBackColor As Color = Color.White
    Public Shared SettingsTreeBold As Boolean = True

    Public Shared CurrentDistRecord As GLDSYS.DISTRICT
    Public Shared _booDistrictFound As Boolean
    Public Shared _GLDSYSDistrictDictionary As New Dictionary(Of String, GlobalServerCalls.GLDSYSDistrict)
    Public Shared _FieldMasterDictionary As New Dictionary(Of String, Object)
    Public Shared _dtM_Field_Master As New DataTable("M_FIELD_MASTER")
    Public Shared _PERPAYDistrictsDictionary As New Dictionary(Of String, Object)

    ''' <summary>Reads a saved window layout string from the settings into target.</summary>
    Public Shared Sub ApplySettingFormLocSize(ByRef target As String, ByVal key As String, ByVal defaultValue As String)
        target = QSSXDSProxy.SettingValue("GENERAL", key, defaultValue)
    End Sub

    ''' <summary>Reads a saved column-widths string from the settings into target.</summary>
    Public Shared Sub ApplySettingFormColumnWidths(ByRef target As String, ByVal key As String)
        target = QSSXDSProxy.SettingValue("GENERAL", key, "")
    End Sub

    Public Shared Function SplitRecords(ByVal A() As String, ByVal L As Integer) As String()
        Return EntryPoint.SplitRecords(A, L)
    End Function

    ''' <summary>"Y"/"YES" (any case) is True, "N"/"NO" False; anything else gives defaultValue.</summary>
    Public Shared Function HPYesNoToBoolean(ByVal s As String, Optional ByVal defaultValue As Boolean = False) As Boolean
        Select Case UCase(Trim(s))
            Case "Y", "YES" : Return True
            Case "N", "NO" : Return False
        End Select
        Return defaultValue
    End Function

    ''' <summary>A two-digit year becomes 20yy; four digits are kept.</summary>
    Public Shared Function getFullYear(ByVal yy As String) As String
        yy = Trim(yy)
        If yy.Length >= 4 Then Return yy.Substring(0, 4)
        Return (2000 + CInt(Val(yy))).ToString("0000")
    End Function

    Public Shared Function isZeroDate(ByVal d As Date) As Boolean
        Return d.Year <= 1900
    End Function

    ''' <summary>yyyyMMdd text to a date; blank, zeros or bad text give the zero date.</summary>
    Public Shared Function getDateFromCCYYMMDDString(ByVal s As String) As Date
        Dim d As Date
        If Date.TryParseExact(Trim(s), "yyyyMMdd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then Return d
        Return TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2.ZERO_DATE
    End Function

    ''' <summary>A date as yyyyMMdd; the zero date as eight zeros.</summary>
    Public Shared Function getCCYYMMDDStringFromDate(ByVal d As Date) As String
        If isZeroDate(d) Then Return "00000000"
        Return d.ToString("yyyyMMdd")
    End Function

    Public Shared Function BlankStringValue(ByVal s As String) As Boolean
        Return s Is Nothing OrElse s.Trim = ""
    End Function

    ''' <summary>Cuts s into pieces of size characters (the last may be shorter).</summary>
    Public Shared Function SplitStringIntoFixedSizeStringArray(ByVal s As String, ByVal size As Integer) As String()
        Dim parts As New List(Of String)
        For i As Integer = 0 To If(s, "").Length - 1 Step size
            parts.Add(s.Substring(i, Math.Min(size, s.Length - i)))
        Next
        Return parts.ToArray
    End Function

    ''' <summary>An HP time (HHmmss as a number) formatted with fmt.</summary>
    Public Shared Function HPTimetoStrMulti(ByVal hpTime As Object, ByVal fmt As String) As String
        Dim t As Long = CLng(Val(hpTime))
        Dim ts As New TimeSpan(CInt(t \ 10000) Mod 24, CInt((t \ 100) Mod 100) Mod 60, CInt(t Mod 100) Mod 60)
        Return Date.Today.Add(ts).ToString(fmt)
    End Function

    ''' <summary>The district record of that district and fiscal year: from the district dictionary loaded
    ''' at start, else from the server (and kept). Nothing when the district is unknown.</summary>
    Public Shared Function GetGLDSYSDistrictObject(ByVal dist As String, ByVal fy As String) As GlobalServerCalls.GLDSYSDistrict
        dist = GetFixedLengthString(Trim(dist), 3, "0"c, False)
        fy = getFullYear(fy)
        Dim result As GlobalServerCalls.GLDSYSDistrict = Nothing
        If _GLDSYSDistrictDictionary IsNot Nothing AndAlso _GLDSYSDistrictDictionary.TryGetValue(dist & fy, result) Then Return result
        result = GlobalServerCalls.GetGLDSYSDistrict(_MySocketProxy, dist, fy)
        If result Is Nothing OrElse result.Value.GlDiNo Is Nothing Then Return Nothing
        If _GLDSYSDistrictDictionary IsNot Nothing Then _GLDSYSDistrictDictionary(dist & fy) = result
        Return result
    End Function

    ''' <summary>A date as MM/dd/yyyy; the zero date as "".</summary>
    Public Shared Function GetDateInStandardTELTANORFomat(ByVal d As Date) As String
        If isZeroDate(d) Then Return ""
        Return d.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>The two-digit fiscal year of a date: July to June, named by the year it ends.</summary>
    Public Shared Function GetFiscalYear(ByVal d As Date) As String
        Return (If(d.Month >= 7, d.Year + 1, d.Year) Mod 100).ToString("00")
    End Function

    ''' <summary>Whether the date falls in the fiscal year (two or four digits).</summary>
    Public Shared Function IsDateInFiscalYear(ByVal fy As String, ByVal d As Date) As Boolean
        Return Not isZeroDate(d) AndAlso getFullYear(fy) = getFullYear(GetFiscalYear(d))
    End Function

    Public Shared Function FormatNumericString(ByVal value As Double, Optional ByVal fmt As String = "#,##0.00") As String
        Return value.ToString(fmt, Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>A whole number right-justified and zero-filled to length; other text unchanged.</summary>
    Public Shared Function GetFormattedNumericValue(ByVal text As String, ByVal decimals As Integer, ByVal length As Integer) As String
        Dim d As Decimal
        If Not Decimal.TryParse(Trim(text), Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, d) Then Return text
        Return Math.Round(d, decimals).ToString(If(decimals > 0, "0." & New String("0"c, decimals), "0"), Globalization.CultureInfo.InvariantCulture).PadLeft(length, "0"c)
    End Function

    ''' <summary>The name of a district in the logon year.</summary>
    Public Shared Function GetDistrictName(ByVal dist As String) As String
        Dim d As GLDSYS.DISTRICT = DistrictRecords.GLDistrictRecord(GetFixedLengthString(Trim(dist), 2, "0"c, False), UserYear)
        Return If(d.Name, "").Trim
    End Function

    ''' <summary>The logon district as "NN - Name".</summary>
    Public Shared Function GetDistrictString() As String
        Return DistrictRecords.DisplayDistrict(UserDiNo, UserYear)
    End Function

    ''' <summary>A nine-digit SSN as 123-45-6789; other text unchanged.</summary>
    Public Shared Function FormatSSN(ByVal ssn As String) As String
        ssn = Trim(ssn)
        If ssn.Length <> 9 Then Return ssn
        Return ssn.Substring(0, 3) & "-" & ssn.Substring(3, 2) & "-" & ssn.Substring(5)
    End Function

    ''' <summary>A warrant's SSN (its last nine characters) with as many leading digits starred as the
    ''' user's GETEMX security value says.</summary>
    Public Shared Function GetMaskedSSN_GETEMX(ByVal w As WarrantManager.WarrantRecord) As String
        Dim ssn As String = Strings.Right(If(w.Value.Ssn, ""), 9)
        Dim stars As Integer = Math.Max(0, Math.Min(CInt(Val(UserSecurityManager.SecuritySettings(UserSecurityManager.GETEMX))), ssn.Length))
        Return New String("*"c, stars) & ssn.Substring(stars)
    End Function

    ''' <summary>Accounts used lately, offered by the account boxes.</summary>
    Public Shared __mruAccounts As String() = New String() {}

    ''' <summary>Puts an account at the head of the recent-accounts list and offers the list in the box.</summary>
    Public Shared Sub PopulateAccountClassCombo(ByVal acct As TELTANORAccountClass, ByVal formattedAccount As String, ByVal b As Boolean)
        acct.FormattedText = formattedAccount
        Dim clip As String = acct.ClipText
        __mruAccounts = {clip}.Concat(__mruAccounts.Where(Function(a) a <> clip)).Take(20).ToArray
        ReloadAccountClassCombo(acct)
    End Sub

    Public Shared Sub ReloadAccountClassCombo(ByVal acct As TELTANORAccountClass)
        acct.LoadList(__mruAccounts)
    End Sub

    ''' <summary>Gives a menu item and its toolbar button the icon, and the button the item's text and shortcut as tooltip.</summary>
    Public Shared Sub SetupMenuAndButton(ByVal item As ToolStripMenuItem, ByVal button As ToolStripItem, ByVal iconName As String, ByVal text As String, ByVal other As Object)
        item.Image = TELTANORGlobal.GetTELTANORIcon(iconName).ToBitmap
        If text <> "" Then item.Text = text
        If button Is Nothing Then Return
        button.Image = item.Image
        button.ToolTipText = item.Text.Replace("&", "") & If(item.ShortcutKeyDisplayString <> "", " [" & item.ShortcutKeyDisplayString & "]", "")
    End Sub

    Public Shared Sub FocusDateControl(ByVal f As Form, ByVal picker As TELTANORDateTimePicker2)
        picker.MaskedTB.Focus()
        picker.MaskedTB.SelectAll()
    End Sub

    ''' <summary>The settings key of each window layout string read at start (EntryPoint), with the field holding it.</summary>
    Private Shared ReadOnly LayoutSettings As String(,) = {
        {"frmWARPYHLocSize", "__frmWARPYHLocSize"}, {"frmWARPYHColWidths", "__frmWARPYHColWidths"},
        {"frmVwWrAPYPdf", "__frmViewWarrantAPYPdfLocSize"},
        {"frmVwWrAPYPdfColsDocs", "__frmViewWarrantAPYPdfColWidthsDocs"},
        {"frmVwWrAPYPdfColsRuns", "__frmViewWarrantAPYPdfColWidthsRuns"},
        {"frmVwWrPAYPdf", "__frmViewWarrantPAYPdfLocSize"},
        {"frmVwWrPAYPdfColsDocs", "__frmViewWarrantPAYPdfColWidthsDocs"},
        {"frmVwWrPAYPdfColsRuns", "__frmViewWarrantPAYPdfColWidthsRuns"},
        {"frmWROUTLLocSize", "__frmWROUTLLocSize"},
        {"frmWROUTLColWidths", "__frmWROUTLColWidths"},
        {"frmWARAPHLocSize", "__frmWARAPHLocSize"},
        {"frmWARAPHColWidths", "__frmWARAPHColWidths"},
        {"frmWRSTOPSLocSize", "__frmWRSTOPSLocSize"},
        {"frmWRSTOPSColWidths", "__frmWRSTOPSColWidths"},
        {"frmWRSTOPRLocSize", "__frmWRSTOPRLocSize"},
        {"frmWRSTOPRColWidths", "__frmWRSTOPRColWidths"},
        {"frmRECUPDLocSize", "__frmRECUPDLocSize"},
        {"frmREC010LocSize", "__frmREC010LocSize"},
        {"frmREC010ColWidths", "__frmREC010ColWidths"},
        {"frmWAR910LocSize", "__frmWAR910LocSize"},
        {"frmREC000LocSize", "__frmREC000LocSize"},
        {"frmREC100LocSize", "__frmREC100LocSize"},
        {"frmREC110LocSize", "__frmREC110LocSize"},
        {"frmREC120LocSize", "__frmREC120LocSize"},
        {"frmREC900LocSize", "__frmREC900LocSize"},
        {"frmWAR303LocSize", "__frmWAR303LocSize"},
        {"frmWAR400LocSize", "__frmWAR400LocSize"},
        {"frmWAR410LocSize", "__frmWAR410LocSize"},
        {"frmWAR420LocSize", "__frmWAR420LocSize"},
        {"frmWAR500LocSize", "__frmWAR500LocSize"},
        {"frmWAR510LocSize", "__frmWAR510LocSize"},
        {"frmWAR911LocSize", "__frmWAR911LocSize"},
        {"frmWAR920LocSize", "__frmWAR920LocSize"},
        {"frmWARAPCLocSize", "__frmWARAPCLocSize"},
        {"frmWARPYCLocSize", "__frmWARPYCLocSize"},
        {"frmWRVOIDLocSize", "__frmWRVOIDLocSize"},
        {"frmWRX200UBLocSize", "__frmWRX200UBLocSize"},
        {"frmWRX200SCLocSize", "__frmWRX200SCLocSize"},
        {"frmWRX100LocSize", "__frmWRX100LocSize"},
        {"frmWARUCALocSize", "__frmWARUCALocSize"}}

    ''' <summary>Writes every window layout string back to the settings, under the key it was read from.</summary>
    Public Shared Sub SaveLayoutSettings()
        For i As Integer = 0 To LayoutSettings.GetUpperBound(0)
            Dim value As String = CStr(GetType(modGlobal).GetField(LayoutSettings(i, 1)).GetValue(Nothing))
            If value <> QSSXDSProxy.SettingValue("GENERAL", LayoutSettings(i, 0), "") Then QSSXDSProxy.AddSettingsUpdate("GENERAL", LayoutSettings(i, 0), value, LayoutSettings(i, 0), False)
        Next
    End Sub

#Region " Combo boxes "

    ''' <summary>Fills a combo with the districts of the logon year (tag: district number).</summary>
    Public Shared Sub LoadDistrictDropdown(ByVal cmb As TELTANORComboBox, Optional ByVal includeBlank As Boolean = True, Optional ByVal enforceChgDis As Boolean = False,
                                           Optional ByVal blankTag As String = "  ", Optional ByVal unused As Boolean = False, Optional ByVal selectBlank As Boolean = False)
        cmb.Items.Clear()
        If includeBlank Then cmb.AddItem("", blankTag)
        For Each row As DataRowView In DistrictRecords.DistrictDropdown(UserYear, False, enforceChgDis).DefaultView
            cmb.AddItem(CStr(row("No")), CStr(row("No")))
        Next
        If selectBlank AndAlso includeBlank Then
            SelectItemByTag(cmb, blankTag)
        Else
            SelectItemByTag(cmb, GetFixedLengthString(Trim(UserDiNo), 2, "0"c, False))
        End If
    End Sub

    Private Shared Function ItemTag(ByVal item As Object) As String
        Dim li = TryCast(item, ListItem)
        Return If(li Is Nothing, Convert.ToString(item), Convert.ToString(li.Tag))
    End Function

    ''' <summary>Selects the item whose tag or text is s (or whose text starts with "s - "); else defaultIndex.</summary>
    Public Shared Sub SelectItemByString(ByVal cmb As ComboBox, ByVal s As String, ByVal b1 As Boolean, ByVal b2 As Boolean, ByVal defaultIndex As Integer)
        s = If(s, "")
        For i As Integer = 0 To cmb.Items.Count - 1
            Dim text As String = cmb.Items(i).ToString
            If ItemTag(cmb.Items(i)) = s OrElse text = s OrElse (s.Trim <> "" AndAlso text.StartsWith(s.Trim & " - ")) Then
                cmb.SelectedIndex = i
                Return
            End If
        Next
        If defaultIndex < cmb.Items.Count Then cmb.SelectedIndex = defaultIndex
    End Sub

    Public Shared Sub SelectItemByTag(ByVal cmb As ComboBox, ByVal tag As String)
        For i As Integer = 0 To cmb.Items.Count - 1
            If ItemTag(cmb.Items(i)) = tag Then
                cmb.SelectedIndex = i
                Return
            End If
        Next
    End Sub

    Public Shared Function GetSelectedListItemTag(ByVal cmb As ComboBox) As Object
        If cmb.SelectedIndex < 0 Then Return ""
        Dim li = TryCast(cmb.SelectedItem, ListItem)
        Return If(li Is Nothing, cmb.SelectedItem, li.Tag)
    End Function

    Public Shared Function GetSelectedListItemTagString(ByVal cmb As ComboBox) As String
        Return Convert.ToString(GetSelectedListItemTag(cmb))
    End Function

    ''' <summary>Widens the drop-down list to its widest item.</summary>
    Public Shared Sub SetDroppedWidth(ByVal cmb As ComboBox, Optional ByVal b As Object = Nothing, Optional ByVal other As Object = Nothing, Optional ByVal c As Object = Nothing, Optional ByVal d As Object = Nothing)
        Dim widest As Integer = cmb.Width
        For Each item In cmb.Items
            widest = Math.Max(widest, TextRenderer.MeasureText(item.ToString, cmb.Font).Width + 20)
        Next
        cmb.DropDownWidth = widest
    End Sub

#End Region

#Region " Forms and grids "

    Private Shared Iterator Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        For Each c As Control In parent.Controls
            Yield c
            For Each child In AllControls(c)
                Yield child
            Next
        Next
    End Function

    Public Shared Sub ChangeDatePickerStyle(ByVal f As Control, Optional ByVal style As TELTANOREnumerations.TELTANORDatePickerStyle = TELTANOREnumerations.TELTANORDatePickerStyle.standard)
        For Each dp In AllControls(f).OfType(Of TELTANORDateTimePicker2)()
            dp.Style = style
        Next
    End Sub

    Public Shared Sub ClearDatesOnForm(ByVal f As Control)
        For Each dp In AllControls(f).OfType(Of TELTANORDateTimePicker2)()
            dp.ClearDate()
        Next
    End Sub

    Public Shared Sub SetupGridColumnHeaders(ByVal grid As DataGridView)
        grid.EnableHeadersVisualStyles = False
        grid.ColumnHeadersDefaultCellStyle.Font = New Font(grid.Font, FontStyle.Bold)
    End Sub

    ''' <summary>Configures an account box with the district's account-class layout.</summary>
    Public Shared Sub SetUpAccountClass(ByVal acct As TELTANORAccountClass, ByVal dist As GLDSYS.DISTRICT, ByVal allowLookUp As Boolean)
        acct.ClearAcctInfo()
        acct.FldCount = dist.AcNoFields
        For j As Integer = 0 To dist.AcNoFields - 1
            acct.FldLen(j) = dist.AcFieldLen(j)
            If Trim(dist.AcFieldDelim(j)) <> "" Then acct.FldDelimiter(j) = CChar(dist.AcFieldDelim(j))
            acct.FldNumeric(j) = UCase(dist.AcFieldType(j)) <> "A"
        Next
        acct.AllowLookUp = allowLookUp
        acct.Setup()
    End Sub

    ''' <summary>A form's place and size as "left,top,width,height".</summary>
    Public Shared Sub SaveFormLocSize(ByVal f As Form, ByRef locSize As String)
        If f.WindowState = FormWindowState.Normal Then locSize = f.Left & "," & f.Top & "," & f.Width & "," & f.Height
    End Sub

    ''' <summary>Puts a form back where locSize says; withSize also restores its size.</summary>
    Public Shared Sub SetupFormLocSize(ByVal f As Form, ByVal locSize As String, Optional ByVal withSize As Boolean = True)
        Dim p() As String = Split(If(locSize, ""), ",")
        If p.Length <> 4 OrElse Not p.All(Function(x) IsNumeric(x)) Then Return
        f.StartPosition = FormStartPosition.Manual
        f.Location = New Point(CInt(p(0)), CInt(p(1)))
        If withSize Then f.Size = New Size(CInt(p(2)), CInt(p(3)))
    End Sub

    Private Shared Function ColumnWidths(ByVal grid As DataGridView) As String
        Return String.Join(",", grid.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Width.ToString))
    End Function

    Private Shared Sub ApplyColumnWidths(ByVal grid As DataGridView, ByVal widths As String)
        Dim w() As String = Split(If(widths, ""), ",")
        For i As Integer = 0 To Math.Min(w.Length, grid.Columns.Count) - 1
            If IsNumeric(w(i)) AndAlso CInt(w(i)) > 0 Then grid.Columns(i).Width = CInt(w(i))
        Next
    End Sub

    ''' <summary>Keeps a form's column widths and place in the layout strings.</summary>
    Public Shared Sub SaveColumnWidthsLocSize(ByVal f As Form, ByVal grid As DataGridView, ByRef colWidths As String, ByRef locSize As String,
                                              Optional ByVal grid2 As DataGridView = Nothing, Optional ByRef colWidths2 As String = "")
        If grid IsNot Nothing Then colWidths = ColumnWidths(grid)
        If grid2 IsNot Nothing Then colWidths2 = ColumnWidths(grid2)
        SaveFormLocSize(f, locSize)
    End Sub

    ''' <summary>Restores a form's column widths and place from the layout strings.</summary>
    Public Shared Sub SetupColumnsLocSize(ByVal f As Form, ByVal grid As DataGridView, ByVal colWidths As String, ByVal locSize As String,
                                          Optional ByVal grid2 As DataGridView = Nothing, Optional ByVal colWidths2 As String = "")
        If grid IsNot Nothing Then ApplyColumnWidths(grid, colWidths)
        If grid2 IsNot Nothing Then ApplyColumnWidths(grid2, colWidths2)
        SetupFormLocSize(f, locSize, True)
    End Sub

    ''' <summary>Prints the screen (printing is a device: the form is drawn into an image file).</summary>
    Public Shared Sub PrintForm(ByVal f As Form)
        TELTANORFormPrinter.PrintForm(f, True, True)
    End Sub

#End Region

#Region "Pay-line and PAY hand-warrant helpers"

    ''' <summary>Set when FrmWarrCancel saved, so the search panel that opened it searches again.</summary>
    Public Shared __SaveWasCompleted As Boolean

    ''' <summary>Shows the text in the form's message panel (its lower status strip).</summary>
    Public Shared Sub SetFormDisplayStatus(ByVal f As Form, ByVal text As String)
        For Each strip In f.Controls.OfType(Of StatusStrip)()
            If strip.Items.ContainsKey("MessagePanel") Then strip.Items("MessagePanel").Text = If(text, "")
        Next
    End Sub

    ''' <summary>Empties every text box and combo box of the form.</summary>
    Public Shared Sub ClearForm(ByVal f As Control)
        For Each c As Control In getAllControlsOnForm(f)
            If TypeOf c Is TextBoxBase Then
                CType(c, TextBoxBase).Clear()
            ElseIf TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DataSource Is Nothing Then
                CType(c, ComboBox).SelectedIndex = -1
            End If
        Next
    End Sub

    ''' <summary>Every control of the form, nested ones included.</summary>
    Public Shared Function getAllControlsOnForm(ByVal f As Control) As ArrayList
        Dim all As New ArrayList
        For Each c As Control In f.Controls
            all.Add(c)
            all.AddRange(getAllControlsOnForm(c))
        Next
        Return all
    End Function

    ''' <summary>The text of a warrant status code (the AP search's names); an unknown code as it is.</summary>
    Public Shared Function GetWarrantStatusFromCode(ByVal code As String) As String
        Return If(ucWarrantSearch.GetStatusDescFromCode(Trim(code)), code)
    End Function

    Public Shared Function StringToDouble(ByVal s As String) As Double
        Dim d As Double
        Double.TryParse(If(s, "").Replace("$", ""), Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture, d)
        Return d
    End Function

    Public Shared Function StringToInteger(ByVal s As String) As Integer
        Return CInt(Math.Truncate(StringToDouble(s)))
    End Function

    Public Shared Function StringToDate(ByVal s As String) As Date
        Dim d As Date
        If Date.TryParse(s, d) Then Return d
        Return TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE
    End Function

    ''' <summary>The object field of an account class, by the district's field layout (the field whose id is "OB").</summary>
    Public Shared Function GetObjectPartOfAccountClass(ByVal clipText As String, ByVal dist As GLDSYS.DISTRICT) As String
        Dim pos As Integer = 0
        For j As Integer = 0 To dist.AcNoFields - 1
            If Trim(dist.AcFieldId(j)) = "OB" Then Return Mid(If(clipText, ""), pos + 1, dist.AcFieldLen(j))
            pos += dist.AcFieldLen(j)
        Next
        Return ""
    End Function

    Public Shared Function IsIntegerInRange(ByVal low As Integer, ByVal high As Integer, ByVal value As Integer) As Boolean
        Return value >= low AndAlso value <= high
    End Function

    Public Shared Function IsIntegerInIntegerArray(ByVal values As Integer(), ByVal value As Integer) As Boolean
        Return values IsNot Nothing AndAlso values.Contains(value)
    End Function

    Public Shared Function IsStringInStringArray(ByVal values As String(), ByVal value As String) As Boolean
        Return values IsNot Nothing AndAlso values.Contains(value)
    End Function

#End Region

End Class
