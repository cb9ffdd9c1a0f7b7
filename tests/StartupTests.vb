Imports TELTANORSystem.TELTANORNetBase

''' <summary>Start, district check, command line and About: EntryPoint's own start path.</summary>
Public Class StartupTests
    <Fact>
    Public Sub StartLoadsDistrictsAndFieldMasterThenShowsMainWindow()
        Dim shown As Boolean = False
        StartProgram({"USER=WARRUSER", "DI=05", "YR=26"}, Sub(f) shown = f.Visible)
        Assert.True(shown)
        Assert.Equal("05", CurrentDistRecord.No)
        Assert.True(_GLDSYSDistrictDictionary.ContainsKey("0122026"))
        Assert.Equal({"", "FD - Fund", "RS - Resource", "OB - Object", "LOC - Location"}, _dtM_Field_Master.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Description"))).ToArray())
        Assert.True(_PERPAYDistrictsDictionary.ContainsKey("12"))
    End Sub

    <Fact>
    Public Sub UnknownDistrictYearEndsWithMessage()
        Dim shown As Boolean = False
        CurrentDistRecord = Nothing
        StartProgram({"USER=WARRUSER", "DI=99", "YR=26"}, Sub(f) shown = True)
        Assert.False(shown)
        Assert.Contains(Messages, Function(m) m.StartsWith("This district/year : 99/26 does not exist in District Master"))
    End Sub

    <Fact>
    Public Sub ScreenCodeIsKeptAndOtherReportsEnd()
        FreshServer()
        Assert.False(ExternalReportRequestManager.ProcessExternalReportRequest({"REPORT=warapc,"}))
        Assert.Equal("WARAPC", __CommandlineStartMFName)
        Assert.False(ExternalReportRequestManager.ProcessExternalReportRequest({"USER=WARRUSER"}))
        Assert.Equal("", __CommandlineStartMFName)
        Assert.True(ExternalReportRequestManager.ProcessExternalReportRequest({"REPORT=AP100"}))
        Assert.Contains("This report is under development", Messages)
    End Sub

    <Fact>
    Public Sub HelpAboutShowsTheAboutBox()
        StartProgram({"USER=WARRUSER"}, Sub(f) f.mnuAbout.PerformClick())
        Assert.Contains(Messages, Function(m) m.StartsWith("Warrants"))
    End Sub
End Class

''' <summary>The district cache, user security decoding and record splitting the screens rest on.</summary>
Public Class DistrictAndSecurityTests
    Public Sub New()
        StartProgram({"USER=WARRUSER", "DI=05", "YR=26"})
    End Sub

    <Fact>
    Public Sub DistrictLookupsPadAndFallBack()
        Assert.Equal("NORTH VALLEY UNIFIED", Trim(DistrictRecords.GLDistrictRecord("05", "26").Name))
        Assert.Equal("05 - NORTH VALLEY UNIFIED", DistrictRecords.DisplayDistrict("05", "26"))
        Assert.Equal("77", DistrictRecords.DisplayDistrict("77", "26"))
    End Sub

    <Fact>
    Public Sub DropdownHasBlankLineAndHonoursChangeDistrictAccess()
        Dim all = DistrictRecords.DistrictDropdown("26", True, False)
        Assert.Equal({" ", "05", "12", "31"}, all.DefaultView.Cast(Of DataRowView).Select(Function(r) CStr(r("No"))).ToArray())
        Dim allowed = DistrictRecords.DistrictDropdown("26", False, True)
        Assert.Equal({"05", "12"}, allowed.DefaultView.Cast(Of DataRowView).Select(Function(r) CStr(r("No"))).ToArray())
    End Sub

    <Fact>
    Public Sub SecurityFlagsDecodeFromUsersecStrings()
        Assert.True(UserSecurityManager.IsDistrictAllowed("12"))
        Assert.False(UserSecurityManager.IsDistrictAllowed("31"))
        Assert.True(UserSecurityManager.IsDistrictAllowed("5"))
        Assert.False(UserSecurityManager.USERSEC_WARAPC.IsReadonly)
    End Sub

    <Fact>
    Public Sub SplitRecordsCutsEachBlockAndRoundsHalvesToEven()
        Assert.Equal({"abcd", "efgh", "ABCD"}, EntryPoint.SplitRecords({"abcdefghij", "ABCDEFGHIJKLMN"}, 4).Take(3).ToArray())
        Assert.Equal(6, EntryPoint.SplitRecords({"abcdefghij", "ABCDEFGHIJKLMN"}, 4).Length)
    End Sub
End Class
