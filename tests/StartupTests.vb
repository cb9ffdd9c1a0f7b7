Imports TELTANORSystem.TELTANORNetBase

''' <summary>Start, district check, command line and About: EntryPoint's own start path.</summary>
Public Class StartupTests
    <Fact>
    Public Sub StartLoadsDistrictsAndFieldMasterThenShowsMainWindow()
        Dim shown As Boolean = False
        ' The callback gets the main window only once start-up has reached it. Shown stays False
        ' otherwise.
        StartProgram({"USER=WARRUSER", "DI=05", "YR=26"}, Sub(f) shown = f.Visible)
        Assert.True(shown)
        Assert.Equal("05", CurrentDistRecord.No)
        Assert.True(_GLDSYSDistrictDictionary.ContainsKey("0122026"))
        ' The field master list starts with a blank entry, followed by the four fields in this
        ' order.
        Assert.Equal({"", "FD - Fund", "RS - Resource", "OB - Object", "LOC - Location"}, _dtM_Field_Master.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Description"))).ToArray())
        Assert.True(_PERPAYDistrictsDictionary.ContainsKey("12"))
    End Sub

    <Fact>
    Public Sub ArgumentsWithoutAPortStillReachTheMainWindow()
        Dim shown As Boolean = False
        ' The command-line dictionary is replaced with an empty case-insensitive one. The bare
        ' argument below, which has no key=value form, is then the only input.
        TELTANORGlobal.CmdLineDictionary = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        StartProgram({"WARRUSER"}, Sub(f) shown = f.Visible)
        Assert.True(shown)
    End Sub

    <Fact>
    Public Sub UnknownDistrictYearEndsWithMessage()
        Dim shown As Boolean = False
        ' Clearing the current district ensures a record left by an earlier test cannot make the
        ' start look successful.
        CurrentDistRecord = Nothing
        ' District 99 is unknown, so start-up ends with a message and never calls back.
        StartProgram({"USER=WARRUSER", "DI=99", "YR=26"}, Sub(f) shown = True)
        Assert.False(shown)
        Assert.Contains(Messages, Function(m) m.StartsWith("This district/year : 99/26 does not exist in District Master"))
    End Sub

    <Fact>
    Public Sub ScreenCodeIsKeptAndOtherReportsEnd()
        FreshServer()
        ' A screen code is kept rather than run, so the call returns False. The value "warapc," is
        ' stored upper-cased without the comma, as WARAPC.
        Assert.False(ExternalReportRequestManager.ProcessExternalReportRequest({"REPORT=warapc,"}))
        Assert.Equal("WARAPC", __CommandlineStartMFName)
        ' Arguments with no REPORT entry clear the stored screen code back to empty.
        Assert.False(ExternalReportRequestManager.ProcessExternalReportRequest({"USER=WARRUSER"}))
        Assert.Equal("", __CommandlineStartMFName)
        ' An unknown report ends the start (True) after showing the under-development message.
        Assert.True(ExternalReportRequestManager.ProcessExternalReportRequest({"REPORT=AP100"}))
        Assert.Contains("This report is under development", Messages)
    End Sub

    <Fact>
    Public Sub ScreenCodesFromTheCommandLineOpenTheirScreens()
        Dim opened As New Dictionary(Of String, String)
        For Each code In {"WARAPC", "WARAPH", "WARPYC", "WARPYV", "WARPYH", "WARAPV", "WRSTOP", "RECUPD"}
            StartProgram({"USER=WARRUSER", "REPORT=" & code}, Sub(f)
                                                                  ' A screen shows either a single panel in the right
                                                                  ' pane or a separate visible form. The two names are
                                                                  ' joined, so only one of them is non-empty.
                                                                  Dim panel As String = If(f.pnlRight.Controls.Count = 1, f.pnlRight.Controls(0).GetType.Name, "")
                                                                  Dim form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x IsNot f AndAlso x.Visible AndAlso x.Name.StartsWith("frm"))
                                                                  opened(code) = panel & If(form Is Nothing, "", form.GetType.Name)
                                                                  ' The form is closed so the next code in the loop
                                                                  ' does not find it still open.
                                                                  If form IsNot Nothing Then form.Close()
                                                              End Sub)
        Next
        Assert.Equal("ucWarrantSearch", opened("WARAPC"))
        Assert.Equal("ucHandWarrantSearch", opened("WARAPH"))
        Assert.Equal("ucPAYWarrantSearch", opened("WARPYC"))
        Assert.Equal("frmViewWarrantPAYPdf", opened("WARPYV"))
        Assert.Equal("frmWARPYH", opened("WARPYH"))
        Assert.Equal("frmViewWarrantAPYPdf", opened("WARAPV"))
        Assert.Equal("frmWRSTOPS", opened("WRSTOP"))
        Assert.Equal("frmRECUPD", opened("RECUPD"))
    End Sub

    <Fact>
    Public Sub AMovedWindowComesBackWhereItWas()
        StartProgram({"USER=WARRUSER"}, Sub(main)
                                            main.OpenScreen("WRSTOP")
                                            Dim f = Application.OpenForms.OfType(Of frmWRSTOPS)().First()
                                            f.Location = New Point(123, 45)
                                            f.Close()
                                        End Sub)
        ' The saved location is cleared, and the second start reuses the same data, so the value
        ' checked can only have come back from storage.
        __frmWRSTOPSLocSize = ""
        StartProgram({"USER=WARRUSER"}, Nothing, sameData:=True)
        ' The stored string begins with the X and Y coordinates the window was moved to, followed
        ' by its size.
        Assert.StartsWith("123,45,", __frmWRSTOPSLocSize)
    End Sub

    <Fact>
    Public Sub HelpAboutShowsTheAboutBox()
        StartProgram({"USER=WARRUSER"}, Sub(f) f.mnuAbout.PerformClick())
        Assert.Contains(Messages, Function(m) m.StartsWith("Warrants"))
    End Sub
End Class

''' <summary>The district cache, user security decoding and record splitting the screens rest on.</summary>
Public Class DistrictAndSecurityTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test below starts from district 05, year
    ''' 26.
    ''' </summary>
    Public Sub New()
        StartProgram({"USER=WARRUSER", "DI=05", "YR=26"})
    End Sub

    <Fact>
    Public Sub DistrictLookupsPadAndFallBack()
        ' District names are stored padded, hence the Trim.
        Assert.Equal("NORTH VALLEY UNIFIED", Trim(DistrictRecords.GLDistrictRecord("05", "26").Name))
        Assert.Equal("05 - NORTH VALLEY UNIFIED", DistrictRecords.DisplayDistrict("05", "26"))
        ' A district not found for the year falls back to its number alone.
        Assert.Equal("77", DistrictRecords.DisplayDistrict("77", "26"))
    End Sub

    <Fact>
    Public Sub DropdownHasBlankLineAndHonoursChangeDistrictAccess()
        ' The first call includes a blank line and every district. The second drops the blank line
        ' and keeps only the districts this user may change to, which excludes 31.
        Dim all = DistrictRecords.DistrictDropdown("26", True, False)
        Assert.Equal({" ", "05", "12", "31"}, all.DefaultView.Cast(Of DataRowView).Select(Function(r) CStr(r("No"))).ToArray())
        Dim allowed = DistrictRecords.DistrictDropdown("26", False, True)
        Assert.Equal({"05", "12"}, allowed.DefaultView.Cast(Of DataRowView).Select(Function(r) CStr(r("No"))).ToArray())
    End Sub

    <Fact>
    Public Sub SecurityFlagsDecodeFromUsersecStrings()
        Assert.True(UserSecurityManager.IsDistrictAllowed("12"))
        Assert.False(UserSecurityManager.IsDistrictAllowed("31"))
        ' A one-digit district number is accepted as well; "5" passes like "05".
        Assert.True(UserSecurityManager.IsDistrictAllowed("5"))
        Assert.False(UserSecurityManager.USERSEC_WARAPC.IsReadonly)
    End Sub

    <Fact>
    Public Sub SplitRecordsCutsEachBlockAndKeepsAShortLastPiece()
        ' Each string is cut into blocks of 4 with a shorter last piece. "abcdefghij" gives abcd,
        ' efgh, ij, and the 14 letters give ABCD, EFGH, IJKL, MN, for 7 pieces in all.
        Assert.Equal({"abcd", "efgh", "ij", "ABCD"}, EntryPoint.SplitRecords({"abcdefghij", "ABCDEFGHIJKLMN"}, 4).Take(4).ToArray())
        Assert.Equal(7, EntryPoint.SplitRecords({"abcdefghij", "ABCDEFGHIJKLMN"}, 4).Length)
    End Sub
End Class
