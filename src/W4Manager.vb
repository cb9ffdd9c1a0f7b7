Imports TELTANORSystem.Databases
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

''' <summary>
''' W-4 and pay-line master lists on the HR side: statutory-deduction profiles (HRE/HRPPMN 04/57),
''' pay schedules (GetPayScheduleCodes), the tax-CC and marital status table (04/58) and the
''' deduction schedules (04/59).
''' </summary>
Public Class W4Manager

    ''' <summary>District 2 and fiscal year 2, the key of every list request here.</summary>
    Public Class DISTRICT_YEAR_REQUEST_BUFFER
        ''' <summary>
        ''' Carries only the district and fiscal year; ToString turns them into the 4-character key
        ''' that HRList sends for profiles (04/57) and deduction schedules (04/59).
        ''' </summary>
        Public ReadOnly District As String
        Public ReadOnly Year As String
        Public Sub New(ByVal district As String, ByVal year As String, ByVal flag As Boolean, ByVal extra As Object)
            Me.District = district
            Me.Year = year
        End Sub
        Public Overrides Function ToString() As String
            ' The district is fixed to 2 characters with '0' fill, followed by the last two
            ' characters of getFullYear(Year), so a year given as "2024" contributes "24".
            Return GetFixedLengthString(Trim(District), 2, "0"c, False) & Strings.Right(getFullYear(Year), 2)
        End Function
    End Class

    Public Class STAT_DED_PROFILE_REQUEST_BUFFER
        Inherits DISTRICT_YEAR_REQUEST_BUFFER
        Public Sub New(ByVal district As String, ByVal year As String, ByVal flag As Boolean, ByVal extra As Object)
            MyBase.New(district, year, flag, extra)
        End Sub
    End Class

    Public Class PAY_SCHEDULE_REQUEST_BUFFER
        Inherits DISTRICT_YEAR_REQUEST_BUFFER
        Public Sub New(ByVal district As String, ByVal year As String, ByVal flag As Boolean, ByVal extra As Object)
            MyBase.New(district, year, flag, extra)
        End Sub
    End Class

    Public Class DEDUCTION_SCHEDULES_REQUEST_BUFFER
        Inherits DISTRICT_YEAR_REQUEST_BUFFER
        Public Sub New(ByVal district As String, ByVal year As String, ByVal flag As Boolean, ByVal extra As Object)
            MyBase.New(district, year, flag, extra)
        End Sub
    End Class

    Public Structure STAT_DED_PROFILE_RECORD
        Public StatDedProfileCode As String
        Public StatDedProfileName As String
        Public StatDedProfileRec As PERPAY.M_STA_DED_PROFLE
    End Structure

    Public Structure PAY_SCHEDULE_RECORD
        Public PayScheduleCode As String
        Public PayScheduleName As String
    End Structure

    Public Structure DEDUCTION_SCHEDULES_RECORD
        Public DedScheduleNumber As String
        Public DedScheduleName As String
    End Structure

    Public Class TAX_CC_DEFAULTS
        Public DefaultFederalTaxCCCode As String = ""
        Public DefaultStateTaxCCCode As String = ""
    End Class

    ''' <summary>
    ''' Marital status and tax-CC codes by jurisdiction (1 Federal, 2 State). Each row of the reply:
    ''' jurisdiction 1, kind 1 ("M" marital status, "T" tax-CC, "D" default tax-CC), code 2.
    ''' </summary>
    Public Class TAX_CC_MS_TABLE
        ''' <summary>
        ''' Holds the marital status and tax-CC rows in reply order, each padded to 4 characters;
        ''' default rows are taken out into TaxCCDefaults and are not kept here.
        ''' </summary>
        Private ReadOnly _rows As New List(Of String)
        Public ReadOnly TaxCCDefaults As New TAX_CC_DEFAULTS

        Public Sub New(ByVal rows As IEnumerable(Of String))
            For Each r As String In rows
                ' Padding to 4 characters lets the substrings below read short rows without
                ' throwing; the missing positions read as blanks.
                r = r.PadRight(4)
                If r.Substring(1, 1) = "D" Then
                    ' Jurisdiction "1" sets the federal default and any other jurisdiction
                    ' character sets the state default; a later "D" row for the same side
                    ' overwrites an earlier one.
                    If r.Substring(0, 1) = "1" Then TaxCCDefaults.DefaultFederalTaxCCCode = r.Substring(2, 2).Trim Else TaxCCDefaults.DefaultStateTaxCCCode = r.Substring(2, 2).Trim
                Else
                    _rows.Add(r)
                End If
            Next
        End Sub

        Private Function Codes(ByVal jurisdiction As Integer, ByVal kind As String) As String()
            ' Compares the jurisdiction character with jurisdiction.ToString, so only single-digit
            ' jurisdictions can match; codes are trimmed, e.g. row "1M S" gives "S" for Codes(1,
            ' "M").
            Return _rows.Where(Function(r) r.Substring(0, 1) = jurisdiction.ToString AndAlso r.Substring(1, 1) = kind).Select(Function(r) r.Substring(2, 2).Trim).ToArray
        End Function

        Public Function GetMaritalStatusCodes(ByVal jurisdiction As Integer) As String()
            Return Codes(jurisdiction, "M")
        End Function

        ''' <summary>The tax-CC codes; one Nothing element when there are none.</summary>
        Public Function GetTaxCCCodes(ByVal jurisdiction As Integer) As String()
            Dim found As String() = Codes(jurisdiction, "T")
            Return If(found.Length = 0, New String(0) {}, found)
        End Function
    End Class

    Private Shared Function HRList(ByVal socket As TELTANORSocketProxy, ByVal opt As String, ByVal key As String) As String()
        ' Only the local copy of the parameter is replaced; the HR socket is used when the caller
        ' passes Nothing.
        If socket Is Nothing Then socket = EntryPoint._HRSocketProxy
        ' Any status other than "03" gives an empty array, including the "" that SendRequest
        ' returns while another request is still waiting.
        If WarrantManager.SendRequest(socket, EntryPoint._HRSCB, New ServerTaskInfo("HRE", "HRPPMN", "GENERAL"), "04", opt, key) <> "03" Then Return New String() {}
        ' These are the shared reply records of WarrantManager, valid until the next request is
        ' sent.
        Return WarrantManager.ReplyRecords
    End Function

    Public Shared Function GetLinkedStatDedProfiles(ByVal socket As TELTANORSocketProxy, ByVal request As STAT_DED_PROFILE_REQUEST_BUFFER, ByRef id As String) As STAT_DED_PROFILE_RECORD()
        Dim rows As String() = HRList(socket, "57", request.ToString)
        ' An empty reply gives Nothing rather than an empty array, so callers must test for
        ' Nothing.
        If rows.Length = 0 Then Return Nothing
        Return rows.Select(Function(r)
                               ' Each row is parsed with the socket's server data type, and the
                               ' trimmed code and name are copied out of the parsed record.
                               Dim rec As PERPAY.M_STA_DED_PROFLE = New PERPAY.M_STA_DED_PROFLE(Nothing).FromString(r, socket.ServerDataType)
                               Return New STAT_DED_PROFILE_RECORD With {.StatDedProfileCode = rec.MspCode.Trim, .StatDedProfileName = rec.MspName.Trim, .StatDedProfileRec = rec}
                           End Function).ToArray
    End Function

    Public Shared Function GetLinkedPaySchedules(ByVal socket As TELTANORSocketProxy, ByVal request As PAY_SCHEDULE_REQUEST_BUFFER, ByRef id As String) As PAY_SCHEDULE_RECORD()
        ' Only request.Year is used; the district in the request plays no part in this list.
        Dim codes As GlobalServerCalls.PayScheduleCode() = GlobalServerCalls.GetPayScheduleCodes(socket, request.Year)
        If codes Is Nothing Then Return Nothing
        ' Nothing entries and entries with a blank code are dropped; code and name are trimmed.
        Return codes.Where(Function(c) c IsNot Nothing AndAlso c.Code.Trim <> "").Select(Function(c) New PAY_SCHEDULE_RECORD With {.PayScheduleCode = c.Code.Trim, .PayScheduleName = c.Name.Trim}).ToArray
    End Function

    ''' <summary>Never throws: a failed request gives an empty table.</summary>
    Public Shared Function GetTaxCCMaritalStatusTable(ByVal socket As TELTANORSocketProxy, ByVal key As String) As TAX_CC_MS_TABLE
        Try
            ' A Nothing key is sent as "", and any failed request gives an empty row list and
            ' therefore an empty table.
            Return New TAX_CC_MS_TABLE(HRList(socket, "58", If(key, "")))
        Catch ex As Exception
            ' Any exception raised while sending or parsing still yields a table, one with no rows
            ' and blank defaults.
            Return New TAX_CC_MS_TABLE(New String() {})
        End Try
    End Function

    ''' <summary>Each row: schedule number 2, name 30.</summary>
    Public Shared Function GetLinkedDeductionSchedules(ByVal socket As TELTANORSocketProxy, ByVal request As DEDUCTION_SCHEDULES_REQUEST_BUFFER, ByRef response As String) As DEDUCTION_SCHEDULES_RECORD()
        Dim rows As String() = HRList(socket, "59", request.ToString)
        ' As with the profiles, no rows gives Nothing, not an empty array.
        If rows.Length = 0 Then Return Nothing
        ' Padding to 32 characters makes short rows safe to cut; the number keeps its spaces and
        ' the name is trimmed, e.g. "01Regular" gives "01" and "Regular".
        Return rows.Select(Function(r) New DEDUCTION_SCHEDULES_RECORD With {.DedScheduleNumber = r.PadRight(32).Substring(0, 2), .DedScheduleName = r.PadRight(32).Substring(2, 30).Trim}).ToArray
    End Function

End Class
