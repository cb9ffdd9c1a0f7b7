Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases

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

End Class
