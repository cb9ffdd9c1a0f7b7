' Loads the current user's USERSEC security strings once per process and turns them into typed
' flags. The outer class's shared constructor fetches a fixed list of keys through
' ProcessRequestForUSERSEC into the shared SecuritySettings dictionary. The two district halves
' are merged into a single CHGDIS entry. The nested classes named after those keys read their
' string back from the dictionary in their own shared constructors, so each parses lazily on first
' use, after the outer type is ready. The other nested classes fetch their own keys directly, and
' the Friend structures do so when Initialize or the slot constructor runs. Parsing is positional,
' and blank strings generally leave the declared defaults in place.
Imports System.Text

Imports TELTANORSystem
Imports TELTANORSystem.TELTANORNetBase
Imports QSSNETShared

''' <summary>
''' Every useful member is Shared, so an instance created through the public no-op constructor
''' carries no state of its own.
''' </summary>
Public NotInheritable Class UserSecurityManager
    Public Sub New()
    End Sub


    ''' <summary>
    ''' Runs once, before the first access to any Shared member of this class, including access from
    ''' the nested types below. VB places shared field initializers ahead of this body, so
    ''' _SecuritySettings already holds an empty dictionary when GetBaseUsersecs fills it, even
    ''' though it is declared further down.
    ''' </summary>
    Shared Sub New()
        GetBaseUsersecs()
    End Sub
    ''' <summary>
    ''' These names serve both as request names for ProcessRequestForUSERSEC and as keys in
    ''' SecuritySettings. CHGDIS0 and CHGDIS1 are only fetched; the dictionary stores their merged
    ''' form under CHGDIS, so a SecuritySettings lookup of CHGDIS0 or CHGDIS1 finds no entry.
    ''' </summary>
    Friend Const CHGDIS0 As String = "CHGDIS0"
    Friend Const CHGDIS1 As String = "CHGDIS1"
    Friend Const CHGDIS As String = "CHGDIS"
    Friend Const CHGFY As String = "CHGFY"
    Friend Const EMPMASK As String = "EMPMASK"
    Friend Const GUIEMPID As String = "GUIEMPID"
    Friend Const GETEMX As String = "GETEMX"
    Friend Const APYUTX As String = "APYUTX"
    Friend Const PAYCTL As String = "PAYCTL"
    Friend Const WARPYV As String = "WARPYV"
    Friend Const WARPYC As String = "WARPYC"
    Friend Const WARPYH As String = "WARPYH"
    Friend Const WARPAY As String = "WARPAY"
    Friend Const WARAPC As String = "WARAPC"
    Friend Const WARUCA As String = "WARUCA"
    Friend Const WARAPH As String = "WARAPH"
    Friend Const WARAPV As String = "WARAPV"
    Friend Const WRVIEW As String = "WRVIEW"
    Friend Const WROUTL As String = "WROUTL"
    Friend Const WRSTOPS As String = "WRSTOPS"
    Friend Const WRSTOPR As String = "WRSTOPR"
    Friend Const REC000 As String = "REC000"

    ''' <summary>
    ''' Fills SecuritySettings with one entry per constant, building the district map from two
    ''' halves before storing the rest as returned. All the Adds share one Try. A failing request or
    ''' a duplicate key therefore silently stops the Adds that follow, and the nested readers index
    ''' the dictionary directly, so they would then throw KeyNotFoundException for the keys left
    ''' out.
    ''' </summary>
    Private Shared Sub GetBaseUsersecs()
        Dim usersecString As String = Nothing

        ' First half of the district map. It is trimmed and then passed to GetFixedLengthString
        ' with width 50 and a space fill, so that character N-1 of the merged string is the entry
        ' that IsDistrictAllowed reads for district N.
        usersecString = QSSNETBase.TELTANORClass.ProcessRequestForUSERSEC(CHGDIS0, 1, 70)
        usersecString = Trim(usersecString)
        usersecString = QSSNETBase.CoreRoutines.GetFixedLengthString(usersecString, 50, " "c, True)
        Dim disString As New StringBuilder(usersecString)
        ' The second half is treated the same way and appended. When each half comes back 50 wide,
        ' index 50 holds district 51 and the map spans 100 districts.
        usersecString = QSSNETBase.TELTANORClass.ProcessRequestForUSERSEC(CHGDIS1, 1, 70)
        usersecString = Trim(usersecString)
        usersecString = QSSNETBase.CoreRoutines.GetFixedLengthString(usersecString, 50, " "c, True)
        disString = disString.Append(usersecString)

        ' Marks the user's own district as allowed: UserDiNo "07" sets index 6 to "Y". A
        ' non-numeric UserDiNo, or one below 1 or beyond the map's end, raises inside the Try and
        ' leaves the map as fetched.
        Try
            disString(CInt(QSSNETBase.TELTANORClass.UserDiNo) - 1) = "Y"c
        Catch ex As Exception
        End Try

        Try
            ' CHGDIS is added first, so it is present even if a later request fails. The remaining
            ' values are stored exactly as returned, with no trimming or padding, and each nested
            ' parser handles short strings in its own way.
            With SecuritySettings
                .Add(CHGDIS, disString.ToString)
                .Add(CHGFY, QSSNETBase.TELTANORClass.ProcessRequestForUSERSEC(CHGFY, 1, 70))
                .Add(EMPMASK, QSSNETBase.TELTANORClass.ProcessRequestForUSERSEC(EMPMASK, 1, 70))
                .Add(GUIEMPID, QSSNETBase.TELTANORClass.ProcessRequestForUSERSEC(GUIEMPID, 1, 70))
                .Add(GETEMX, QSSNETBase.TELTANORClass.ProcessRequestForUSERSEC(GETEMX, 1, 70))
                .Add(APYUTX, QSSNETBase.TELTANORClass.ProcessRequestForUSERSEC(APYUTX, 1, 70))
                .Add(PAYCTL, QSSNETBase.TELTANORClass.ProcessRequestForUSERSEC(PAYCTL, 1, 70))
                .Add(WARPYV, QSSNETBase.TELTANORClass.ProcessRequestForUSERSEC(WARPYV, 1, 70))
                .Add(WARPYC, QSSNETBase.TELTANORClass.ProcessRequestForUSERSEC(WARPYC, 1, 70))
                .Add(WARPYH, QSSNETBase.TELTANORClass.ProcessRequestForUSERSEC(WARPYH, 1, 70))
                .Add(WARPAY, QSSNETBase.TELTANORClass.ProcessRequestForUSERSEC(WARPAY, 1, 70))
                .Add(WARAPC, QSSNETBase.TELTANORClass.ProcessRequestForUSERSEC(WARAPC, 1, 70))
                .Add(WARUCA, QSSNETBase.TELTANORClass.ProcessRequestForUSERSEC(WARUCA, 1, 70))
                .Add(WARAPH, QSSNETBase.TELTANORClass.ProcessRequestForUSERSEC(WARAPH, 1, 70))
                .Add(WARAPV, QSSNETBase.TELTANORClass.ProcessRequestForUSERSEC(WARAPV, 1, 70))
                .Add(WRVIEW, QSSNETBase.TELTANORClass.ProcessRequestForUSERSEC(WRVIEW, 1, 70))
                .Add(WROUTL, QSSNETBase.TELTANORClass.ProcessRequestForUSERSEC(WROUTL, 1, 70))
                .Add(WRSTOPS, QSSNETBase.TELTANORClass.ProcessRequestForUSERSEC(WRSTOPS, 1, 70))
                .Add(WRSTOPR, QSSNETBase.TELTANORClass.ProcessRequestForUSERSEC(WRSTOPR, 1, 70))
                .Add(REC000, QSSNETBase.TELTANORClass.ProcessRequestForUSERSEC(REC000, 1, 70))
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shared store behind every nested reader that looks up a key. The property setter is public,
    ''' but the nested classes read the dictionary only once, in their shared constructors, so
    ''' replacing it affects only classes not yet touched. Keys use the default comparer, which is
    ''' case-sensitive.
    ''' </summary>
    Friend Shared _SecuritySettings As New Dictionary(Of String, String)
    Public Shared Property SecuritySettings() As Dictionary(Of String, String)
        Get
            Return _SecuritySettings
        End Get
        Set(ByVal value As Dictionary(Of String, String))
            _SecuritySettings = value
        End Set
    End Property



    ''' <summary>
    ''' Decides whether the user may work in district theDistNo. Once both values convert to
    ''' integers, the user's own district passes. Any other district is judged by the merged CHGDIS
    ''' map, where character N-1 is converted for district N by HPYesNoToBoolean. Example: theDistNo
    ''' "12", UserDiNo "3" and index 11 holding "Y" give True. District 0, a district past the map's
    ''' end, or a conversion failure give False.
    ''' </summary>
    Friend Shared Function IsDistrictAllowed(ByVal theDistNo As String) As Boolean
        Dim DistNumInt As Integer = -1
        Dim usersCurrentDistrict As Integer
        ' This read sits outside the Try, so a missing CHGDIS entry throws KeyNotFoundException
        ' out of the function instead of returning False.
        Dim CHGDIS_Key As String = SecuritySettings(UserSecurityManager.CHGDIS)
        Dim DistAllowed As Boolean

        ' Both values go through CInt. A blank or non-numeric district number, or a non-numeric
        ' UserDiNo, ends the check with False before the map is consulted.
        Try
            DistNumInt = CInt(theDistNo)
            usersCurrentDistrict = CInt(QSSNETBase.TELTANORClass.UserDiNo)
        Catch
            Return False
        End Try

        If DistNumInt = usersCurrentDistrict Then
            Return True
        End If

        ' The equality test above has already failed by this point, so this branch can only end in
        ' False.
        If String.IsNullOrEmpty(CHGDIS_Key) Then
            'If there is no CHGDIS, then only the UserDiNo is returned as allowed
            Try
                If DistNumInt = usersCurrentDistrict Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                Return False
            End Try
        End If

        ' District 0 would index position -1 of the map, so it is refused before the Substring
        ' call.
        If DistNumInt = 0 Then
            Return False
        End If

        DistAllowed = False
        ' Substring throws for a district beyond the map's length, and the catch turns that into
        ' False. For example, district 150 against a 100-character map is refused.
        Try
            DistAllowed = modGlobal.HPYesNoToBoolean(CHGDIS_Key.Substring(DistNumInt - 1, 1))
        Catch ex As Exception
            Return False
        End Try
        Return DistAllowed

    End Function

#Region " Nested Security Classes "

    ''' <summary>
    ''' Exposes a single switch: the first character of the APYUTX string, converted by
    ''' modGlobal.HPYesNoToBoolean. A blank or missing value leaves the switch False.
    ''' </summary>
    Public NotInheritable Class USERSEC_APYUTX
        Private Sub New()
        End Sub

        Private Shared _APYUTXSwitch As Boolean = False
        Public Shared ReadOnly Property APYUTXSwitch() As Boolean
            Get
                Return _APYUTXSwitch
            End Get
        End Property

        ''' <summary>
        ''' Reading SecuritySettings here first triggers the outer shared constructor if it has not
        ''' run, so the dictionary is filled before this parse. Every sibling that reads
        ''' SecuritySettings relies on the same ordering.
        ''' </summary>
        Shared Sub New()
            Parse(SecuritySettings(APYUTX))
        End Sub

        Private Shared Sub Parse(ByVal str As String)
            If String.IsNullOrEmpty(Trim(str)) Then Return
            _APYUTXSwitch = modGlobal.HPYesNoToBoolean(str.Substring(0, 1))
        End Sub

        Public Shared ReadOnly Property UsersecString() As String
            Get
                Return SecuritySettings(APYUTX)
            End Get
        End Property
    End Class


    ''' <summary>
    ''' Decides which fiscal years the user may choose from the CHGFY string. Offset 0 allows a
    ''' change, offset 1 restricts the range, and offsets 2-3 and 4-5 hold two-digit low and high
    ''' years that getFullYear expands. Until parsing overrides them, the low and high years both
    ''' equal the logon year.
    ''' </summary>
    Public NotInheritable Class USERSEC_CHGFY


        Private Shared _allowChange As Boolean = False
        Public Shared ReadOnly Property AllowChange() As Boolean
            Get
                Return _allowChange
            End Get
        End Property

        Private Shared _restrictedRange As Boolean = True
        Public Shared ReadOnly Property RestrictedRange() As Boolean
            Get
                Return _restrictedRange
            End Get
        End Property

        ''' <summary>
        ''' Shared field initializers run in declaration order before Shared Sub New. _logonYear is
        ''' therefore computed before _loYear and _hiYear copy it, and all three are set before
        ''' Parse may replace the low and high years. Moving _logonYear below the other two would
        ''' make them copy 0.
        ''' </summary>
        Private Shared ReadOnly _logonYear As Integer = CInt(getFullYear(QSSNETBase.TELTANORClass.UserYear))
        Public Shared ReadOnly Property LogonYear() As Integer
            Get
                Return _logonYear
            End Get
        End Property

        Private Shared _loYear As Integer = _logonYear
        Public Shared ReadOnly Property LoYear() As Integer
            Get
                Return _loYear
            End Get
        End Property

        Private Shared _hiYear As Integer = _logonYear
        Public Shared ReadOnly Property HiYear() As Integer
            Get
                Return _hiYear
            End Get
        End Property

        ''' <summary>
        ''' Returns the selectable years as strings. If changes are not allowed, it returns only
        ''' LoYear. If the range is unrestricted, it returns all 100 two-digit years expanded by
        ''' getFullYear. If the range is restricted and LoYear &lt;= HiYear, it returns that
        ''' inclusive range, plus the logon year when it falls outside. If the range is restricted
        ''' but inverted, it returns only the logon year.
        ''' </summary>
        Public Shared Function GetValidYears() As String()
            Dim yrs() As String
            If Not AllowChange Then
                ReDim yrs(0)
                yrs(0) = LoYear.ToString
                Return yrs

            ElseIf Not RestrictedRange Then
                ReDim yrs(99)
                ' The SortedList orders entries by key, so the values copied into yrs come out
                ' sorted however getFullYear expands "00" to "99".
                Dim years As New SortedList(100)
                For i As Integer = 0 To 99
                    years.Add(getFullYear(Format(i, "00")), getFullYear(Format(i, "00")))
                Next
                years.Values.CopyTo(yrs, 0)
                Return yrs

            ElseIf LoYear <= HiYear Then
                ' ReDim Preserve grows the array one slot per year. Example: LoYear 2020 and
                ' HiYear 2022 give {"2020","2021","2022"}.
                Dim i As Integer = 0
                ReDim yrs(0)
                yrs(0) = LoYear.ToString

                For j As Integer = LoYear To HiYear
                    ReDim Preserve yrs(i)
                    yrs(i) = j.ToString
                    i += 1
                Next

                Try
                    ' If the logon year lies outside the range, it is appended and the array is
                    ' re-sorted as text, which is numeric order for four-digit years. Example:
                    ' range 2020-2022 with logon year 2024 gives {"2020","2021","2022","2024"}.
                    If Array.IndexOf(yrs, _logonYear.ToString) < 0 Then
                        ReDim Preserve yrs(yrs.Length)
                        yrs(yrs.Length - 1) = _logonYear.ToString
                        Array.Sort(yrs)
                    End If
                Catch ex As Exception
                End Try
                Return yrs

            Else
                ' An inverted range, such as LoYear 2024 with HiYear 2020, offers the logon year
                ' alone.
                ReDim yrs(0)
                yrs(0) = LogonYear.ToString
                Return yrs
            End If

        End Function

        Private Sub New()
        End Sub

        Shared Sub New()
            Parse(SecuritySettings(CHGFY))
        End Sub

        ''' <summary>
        ''' A blank string keeps the defaults: no change allowed, a restricted range, and both years
        ''' equal to the logon year. Each year slice is trimmed, and a blank one stops parsing, so a
        ''' blank low year also leaves the high year untouched. Integer.TryParse writes 0 when
        ''' getFullYear's result does not parse. A string shorter than six characters throws in
        ''' Substring, and the catch keeps whatever was set before that point.
        ''' </summary>
        Private Shared Sub Parse(ByVal str As String)
            If String.IsNullOrEmpty(Trim(str)) Then Return
            Try
                _allowChange = HPYesNoToBoolean(str.Substring(0, 1), False)
                _restrictedRange = HPYesNoToBoolean(str.Substring(1, 1), True)

                Dim tmp As String = Trim(str.Substring(2, 2))
                If String.IsNullOrEmpty(tmp) Then Return
                Integer.TryParse(getFullYear(tmp), _loYear)

                tmp = Trim(str.Substring(4, 2))
                If String.IsNullOrEmpty(tmp) Then Return
                Integer.TryParse(getFullYear(tmp), _hiYear)

            Catch ex As Exception
            End Try

        End Sub
        Public Shared ReadOnly Property UsersecString() As String
            Get
                Return SecuritySettings(CHGFY)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Reads one character per field from the WARAPC string. Offset 0 is read-only; offsets 1-5 are
    ''' single-digit year, current-year transfer, other-year transfer, district and fund flags;
    ''' offsets 6-9 are switches; offset 10 is uncancel. Every flag has a public setter, so callers
    ''' can override parsed values after the shared constructor has run.
    ''' </summary>
    Public Class USERSEC_WARAPC
        Private Sub New()
        End Sub

        Private Shared _isReadonly As Boolean = False
        Public Shared Property IsReadonly() As Boolean
            Get
                Return _isReadonly
            End Get
            Set(ByVal value As Boolean)
                _isReadonly = value
            End Set
        End Property

        ''' <summary>
        ''' Nothing assigned to an Integer is 0, so the digit flags start at 0 and CanChangeFY and
        ''' CanChangeDistrict start False.
        ''' </summary>
        Private Shared _yearFlag As Integer = Nothing
        Public Shared Property YearFlag() As Integer
            Get
                Return _yearFlag
            End Get
            Set(ByVal value As Integer)
                _yearFlag = value
            End Set
        End Property

        Private Shared _currYearTransferFlag As Integer = Nothing
        Public Shared Property CurrYearTransferFlag() As Integer
            Get
                Return _currYearTransferFlag
            End Get
            Set(ByVal value As Integer)
                _currYearTransferFlag = value
            End Set
        End Property

        Private Shared _otherYearTransferFlag As Integer = Nothing
        Public Shared Property OtherYearTransferFlag() As Integer
            Get
                Return _otherYearTransferFlag
            End Get
            Set(ByVal value As Integer)
                _otherYearTransferFlag = value
            End Set
        End Property

        Private Shared _districtFlag As Integer = Nothing
        Public Shared Property DistrictFlag() As Integer
            Get
                Return _districtFlag
            End Get
            Set(ByVal value As Integer)
                _districtFlag = value
            End Set
        End Property

        Private Shared _fundFlag As Integer = Nothing
        Public Shared Property FundFlag() As Integer
            Get
                Return _fundFlag
            End Get
            Set(ByVal value As Integer)
                _fundFlag = value
            End Set
        End Property

        Private Shared _recordsApproved As Boolean = False
        Public Shared Property RecordsApproved() As Boolean
            Get
                Return _recordsApproved
            End Get
            Set(ByVal value As Boolean)
                _recordsApproved = value
            End Set
        End Property

        Private Shared _mustBalance As Boolean = False
        Public Shared Property MustBalance() As Boolean
            Get
                Return _mustBalance
            End Get
            Set(ByVal value As Boolean)
                _mustBalance = value
            End Set
        End Property

        Private Shared _mustEqualWarrant As Boolean = False
        Public Shared Property MustEqualWarrant() As Boolean
            Get
                Return _mustEqualWarrant
            End Get
            Set(ByVal value As Boolean)
                _mustEqualWarrant = value
            End Set
        End Property

        Private Shared _reversePYtoCY As Boolean = False
        Public Shared Property ReversePYtoCY() As Boolean
            Get
                Return _reversePYtoCY
            End Get
            Set(ByVal value As Boolean)
                _reversePYtoCY = value
            End Set
        End Property

        Private Shared _UncancelWarrantFlag As Boolean = False

        ''' <summary>
        ''' A string shorter than eleven characters throws at the first Substring past its end. The
        ''' catch keeps the fields already set and leaves later ones at their defaults. For example,
        ''' a six-character string sets the five digit flags but none of the switches.
        ''' </summary>
        Private Shared Sub Parse(ByVal str As String)
            If String.IsNullOrEmpty(Trim(str)) Then Return
            Try
                IsReadonly = HPYesNoToBoolean(str.Substring(0, 1), False)

                ' Properties are passed ByRef here. VB copies TryParse's result back through each
                ' setter, and a non-digit character stores 0.
                Integer.TryParse(str.Substring(1, 1), YearFlag)
                Integer.TryParse(str.Substring(2, 1), CurrYearTransferFlag)
                Integer.TryParse(str.Substring(3, 1), OtherYearTransferFlag)
                Integer.TryParse(str.Substring(4, 1), DistrictFlag)
                Integer.TryParse(str.Substring(5, 1), FundFlag)

                RecordsApproved = HPYesNoToBoolean(str.Substring(6, 1), False)
                MustBalance = HPYesNoToBoolean(str.Substring(7, 1), False)
                MustEqualWarrant = HPYesNoToBoolean(str.Substring(8, 1), False)
                ReversePYtoCY = HPYesNoToBoolean(str.Substring(9, 1), False)
                ' Only an exact upper-case "Y" enables uncancel; this flag is compared directly
                ' rather than through HPYesNoToBoolean.
                _UncancelWarrantFlag = (str.Substring(10, 1) = "Y")
            Catch ex As Exception
            End Try
        End Sub

        Shared Sub New()
            Parse(SecuritySettings(WARAPC))
        End Sub

        Public Shared ReadOnly Property UsersecString() As String
            Get
                Return SecuritySettings(WARAPC)
            End Get
        End Property

        ''' <summary>
        ''' True only for the digit 1. Any other digit, including the default 0, gives False;
        ''' CanChangeDistrict below follows the same rule for its flag.
        ''' </summary>
        Public Shared ReadOnly Property CanChangeFY() As Boolean
            Get
                Return (YearFlag = 1)
            End Get
        End Property

        Public Shared ReadOnly Property CanChangeDistrict() As Boolean
            Get
                Return (DistrictFlag = 1)
            End Get
        End Property

        Public Shared ReadOnly Property UncancelWarrantFlag() As Boolean
            Get
                Return _UncancelWarrantFlag
            End Get
        End Property
        ''' <summary>
        ''' Returns the same value as UncancelWarrantFlag under a second name.
        ''' </summary>
        Public Shared ReadOnly Property CanUncancelWarrant() As Boolean
            Get
                Return UncancelWarrantFlag
            End Get
        End Property
    End Class

    'USERSEC: WARAPH
    Public Class USERSEC_WARAPH
        Private Sub New()
        End Sub

        Private Shared _CanChangeDistrict As Boolean
        Public Shared ReadOnly Property CanChangeDistrict() As Boolean
            Get
                Return _CanChangeDistrict
            End Get
        End Property

        Private Shared _IsReadOnly As Boolean
        Public Shared ReadOnly Property IsReadOnly() As Boolean
            Get
                Return _IsReadOnly
            End Get
        End Property

        Shared Sub New()
            Parse(SecuritySettings(WARAPH))
        End Sub

        ''' <summary>
        ''' Reads two characters with Mid, which returns an empty string past the end instead of
        ''' throwing. District changes are allowed unless the first character is "1", and read-only
        ''' applies only when the second is "1". With no blank check, an empty WARAPH string yields
        ''' CanChangeDistrict True and IsReadOnly False.
        ''' </summary>
        Private Shared Sub Parse(ByVal str As String)
            _CanChangeDistrict = (Mid(str, 1, 1) <> "1")
            _IsReadOnly = (Mid(str, 2, 1) = "1")
        End Sub

        Public Shared ReadOnly Property UsersecString() As String
            Get
                Return SecuritySettings(WARAPH)
            End Get
        End Property
    End Class

    'USERSEC: PAYCTL
    Public Class USERSEC_PAYCTL
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Each PAYCTL getter narrows its stored character to a fixed set. Here, only "Y" reads as
        ''' "Y"; anything else, blank included, reads as "N".
        ''' </summary>
        Private Shared _NegativeMode As String = "N"
        Public Shared Property NegativeMode() As String
            Get
                If _NegativeMode = "Y" Then
                    Return "Y"
                Else
                    Return "N"
                End If
            End Get
            Set(ByVal value As String)
                _NegativeMode = value
            End Set
        End Property

        ''' <summary>
        ''' The fallback runs the other way here: only "N" reads as "N", and any other value reads
        ''' as "Y".
        ''' </summary>
        Private Shared _ImmediateFlag As String = "Y"
        Public Shared Property ImmediateFlag() As String
            Get
                If _ImmediateFlag = "N" Then
                    Return "N"
                Else
                    Return "Y"
                End If
            End Get
            Set(ByVal value As String)
                _ImmediateFlag = value
            End Set
        End Property

        ''' <summary>
        ''' Yields "R" or a single space; the empty default also reads as a space.
        ''' </summary>
        Private Shared _SummerPay As String = ""
        Public Shared Property SummerPay() As String
            Get
                If _SummerPay = "R" Then
                    Return "R"
                Else
                    Return " "
                End If
            End Get
            Set(ByVal value As String)
                _SummerPay = value
            End Set
        End Property

        ''' <summary>
        ''' Three outcomes are possible: "C", "R", or "N" for any other stored value.
        ''' </summary>
        Private Shared _PERSBuyout As String = "N"
        Public Shared Property PERSBuyout() As String
            Get
                Select Case _PERSBuyout
                    Case "C"
                        Return "C"
                    Case "R"
                        Return "R"
                    Case Else
                        Return "N"
                End Select
            End Get
            Set(ByVal value As String)
                _PERSBuyout = value
            End Set
        End Property

        Private Shared _IncludeRetirement As String = "N"
        Public Shared Property IncludeRetirement() As String
            Get
                If _IncludeRetirement = "Y" Then
                    Return "Y"
                Else
                    Return "N"
                End If
            End Get
            Set(ByVal value As String)
                _IncludeRetirement = value
            End Set
        End Property

        Private Shared _Section125Effect As String = "N"
        Public Shared Property Section125Effect() As String
            Get
                If _Section125Effect = "Y" Then
                    Return "Y"
                Else
                    Return "N"
                End If
            End Get
            Set(ByVal value As String)
                _Section125Effect = value
            End Set
        End Property

        ''' <summary>
        ''' The getter trims the stored value and passes it through GetFixedLengthString with width
        ''' 4 and a space fill, matching the four-character slice Parse stores.
        ''' </summary>
        Private Shared _VoluntaryDeductionNumber As String = ""
        Public Shared Property VoluntaryDeductionNumber() As String
            Get
                Return QSSNETBase.CoreRoutines.GetFixedLengthString(Trim(_VoluntaryDeductionNumber), 4, " "c, True)
            End Get
            Set(ByVal value As String)
                _VoluntaryDeductionNumber = value
            End Set
        End Property

        Private Shared _FiscalYearForCancel As String = ""
        Public Shared Property FiscalYearForCancel() As String
            Get
                ' Like SummerPay, yields either the one accepted code, "C", or a single space.
                If _FiscalYearForCancel = "C" Then
                    Return "C"
                Else
                    Return " "
                End If
            End Get
            Set(ByVal value As String)
                _FiscalYearForCancel = value
            End Set
        End Property

        ''' <summary>
        ''' Positions are 1-based, as Mid counts them: 1 negative mode, 2 immediate, 3 summer pay, 4
        ''' PERS buyout, 5 include retirement, 6 Section 125, 7-10 voluntary deduction, 11 fiscal
        ''' year for cancel. Mid returns empty pieces past the end, so a short string leaves the
        ''' trailing fields empty, and the getters map empty values to their fallbacks. Parse is
        ''' Public, so a later call with another non-blank string overwrites every field.
        ''' </summary>
        Public Shared Sub Parse(ByVal str As String)
            If String.IsNullOrEmpty(Trim(str)) Then Return
            Try
                NegativeMode = Mid(str, 1, 1)
                ImmediateFlag = Mid(str, 2, 1)
                SummerPay = Mid(str, 3, 1)
                PERSBuyout = Mid(str, 4, 1)
                IncludeRetirement = Mid(str, 5, 1)
                Section125Effect = Mid(str, 6, 1)
                VoluntaryDeductionNumber = Mid(str, 7, 4)
                FiscalYearForCancel = Mid(str, 11, 1)
            Catch ex As Exception
            End Try
        End Sub

        Shared Sub New()
            Parse(SecuritySettings(PAYCTL))
        End Sub

        Public Shared ReadOnly Property UsersecString() As String
            Get
                Return SecuritySettings(PAYCTL)
            End Get
        End Property
    End Class

    'USERSEC: WARPYC
    Public Class USERSEC_WARPYC
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Field widths, each matching the Mid width Parse uses for the same field. The getters
        ''' trim each stored value and pass it through GetFixedLengthString with this width.
        ''' </summary>
        Const _C_RFUFLAG_LEN As Integer = 1
        Const _C_FY_EQ_FY_RULE1_LEN As Integer = 2
        Const _C_FY_EQ_FY_RULE2_LEN As Integer = 2
        Const _C_FY_EQ_FY_RULE3_LEN As Integer = 2
        Const _C_FY_EQ_FY_RULE4_LEN As Integer = 2
        Const _C_FY_NE_FY_RULE1_LEN As Integer = 2
        Const _C_FY_NE_FY_RULE2_LEN As Integer = 2
        Const _C_FY_NE_FY_RULE3_LEN As Integer = 2
        Const _C_FY_NE_FY_RULE4_LEN As Integer = 2

        Private Shared _RestrictToLogonYear As Boolean
        Public Shared Property RestrictToLogonYear() As Boolean
            Get
                Return _RestrictToLogonYear
            End Get
            Set(ByVal value As Boolean)
                _RestrictToLogonYear = value
            End Set
        End Property

        Private Shared _DoRetirement As Boolean
        Public Shared Property DoRetirement() As Boolean
            Get
                Return _DoRetirement
            End Get
            Set(ByVal value As Boolean)
                _DoRetirement = value
            End Set
        End Property

        Private Shared _UpdateAllowed As Boolean
        Public Shared Property UpdateAllowed() As Boolean
            Get
                Return _UpdateAllowed
            End Get
            Set(ByVal value As Boolean)
                _UpdateAllowed = value
            End Set
        End Property

        Private Shared _RfuFlag As String = ""
        Public Shared Property RfuFlag() As String
            Get
                Return QSSNETBase.CoreRoutines.GetFixedLengthString(Trim(_RfuFlag), _C_RFUFLAG_LEN, " "c, True)
            End Get
            Set(ByVal value As String)
                _RfuFlag = value
            End Set
        End Property

        Private Shared _FY_EQ_FY_Rule1 As String = ""
        Public Shared Property FY_EQ_FY_Rule1() As String
            Get
                Return QSSNETBase.CoreRoutines.GetFixedLengthString(Trim(_FY_EQ_FY_Rule1), _C_FY_EQ_FY_RULE1_LEN, " "c, True)
            End Get
            Set(ByVal value As String)
                _FY_EQ_FY_Rule1 = value
            End Set
        End Property

        Private Shared _FY_EQ_FY_Rule2 As String = ""
        Public Shared Property FY_EQ_FY_Rule2() As String
            Get
                Return QSSNETBase.CoreRoutines.GetFixedLengthString(Trim(_FY_EQ_FY_Rule2), _C_FY_EQ_FY_RULE2_LEN, " "c, True)
            End Get
            Set(ByVal value As String)
                _FY_EQ_FY_Rule2 = value
            End Set
        End Property

        Private Shared _FY_EQ_FY_Rule3 As String = ""
        Public Shared Property FY_EQ_FY_Rule3() As String
            Get
                Return QSSNETBase.CoreRoutines.GetFixedLengthString(Trim(_FY_EQ_FY_Rule3), _C_FY_EQ_FY_RULE3_LEN, " "c, True)
            End Get
            Set(ByVal value As String)
                _FY_EQ_FY_Rule3 = value
            End Set
        End Property

        Private Shared _FY_EQ_FY_Rule4 As String = ""
        Public Shared Property FY_EQ_FY_Rule4() As String
            Get
                Return QSSNETBase.CoreRoutines.GetFixedLengthString(Trim(_FY_EQ_FY_Rule4), _C_FY_EQ_FY_RULE4_LEN, " "c, True)
            End Get
            Set(ByVal value As String)
                _FY_EQ_FY_Rule4 = value
            End Set
        End Property

        Private Shared _FY_EQ_FY_Override As Boolean
        Public Shared Property FY_EQ_FY_Override() As Boolean
            Get
                Return _FY_EQ_FY_Override
            End Get
            Set(ByVal value As Boolean)
                _FY_EQ_FY_Override = value
            End Set
        End Property

        Private Shared _FY_NE_FY_Rule1 As String = ""
        Public Shared Property FY_NE_FY_Rule1() As String
            Get
                Return QSSNETBase.CoreRoutines.GetFixedLengthString(Trim(_FY_NE_FY_Rule1), _C_FY_NE_FY_RULE1_LEN, " "c, True)
            End Get
            Set(ByVal value As String)
                _FY_NE_FY_Rule1 = value
            End Set
        End Property

        Private Shared _FY_NE_FY_Rule2 As String = ""
        Public Shared Property FY_NE_FY_Rule2() As String
            Get
                Return QSSNETBase.CoreRoutines.GetFixedLengthString(Trim(_FY_NE_FY_Rule2), _C_FY_NE_FY_RULE2_LEN, " "c, True)
            End Get
            Set(ByVal value As String)
                _FY_NE_FY_Rule2 = value
            End Set
        End Property

        Private Shared _FY_NE_FY_Rule3 As String = ""
        Public Shared Property FY_NE_FY_Rule3() As String
            Get
                Return QSSNETBase.CoreRoutines.GetFixedLengthString(Trim(_FY_NE_FY_Rule3), _C_FY_NE_FY_RULE3_LEN, " "c, True)
            End Get
            Set(ByVal value As String)
                _FY_NE_FY_Rule3 = value
            End Set
        End Property

        Private Shared _FY_NE_FY_Rule4 As String = ""
        Public Shared Property FY_NE_FY_Rule4() As String
            Get
                Return QSSNETBase.CoreRoutines.GetFixedLengthString(Trim(_FY_NE_FY_Rule4), _C_FY_NE_FY_RULE4_LEN, " "c, True)
            End Get
            Set(ByVal value As String)
                _FY_NE_FY_Rule4 = value
            End Set
        End Property

        Private Shared _FY_NE_FY_Override As Boolean
        Public Shared Property FY_NE_FY_Override() As Boolean
            Get
                Return _FY_NE_FY_Override
            End Get
            Set(ByVal value As Boolean)
                _FY_NE_FY_Override = value
            End Set
        End Property

        ''' <summary>
        ''' Starts at 5 and changes only when position 23 holds a digit. A blank or a letter there
        ''' keeps 5, while "3" gives 3.
        ''' </summary>
        Private Shared _SSNMaskChars As Integer = 5
        Public Shared ReadOnly Property SSNMaskChars() As Integer
            Get
                Return _SSNMaskChars
            End Get
        End Property

        Private Shared _AllowShowSSN As Boolean = False
        Public Shared ReadOnly Property AllowShowSSN() As Boolean
            Get
                Return _AllowShowSSN
            End Get
        End Property

        Private Shared _AllowUncancel As Boolean
        Public Shared ReadOnly Property AllowUncancel() As Boolean
            Get
                Return _AllowUncancel
            End Get
        End Property

        ''' <summary>
        ''' Positions are 1-based: 1 restrict to logon year, 2 retirement, 3 update, 4 reserved
        ''' flag, 5-12 four two-character same-year rules, 13 same-year override, 14-21 four
        ''' other-year rules, 22 other-year override, 23 SSN mask digit, 24 show SSN, 25 uncancel.
        ''' There is no Try here. Mid itself yields empty pieces past the end, so a short string
        ''' leaves the trailing text fields empty.
        ''' </summary>
        Public Shared Sub Parse(ByVal str As String)
            If String.IsNullOrEmpty(Trim(str)) Then Return

            ' Any first character other than "N", a space included, restricts the user to the
            ' logon year.
            RestrictToLogonYear = (Mid(str, 1, 1) <> "N")
            DoRetirement = HPYesNoToBoolean(Mid(str, 2, 1), True)
            UpdateAllowed = HPYesNoToBoolean(Mid(str, 3, 1), False)
            RfuFlag = Mid(str, 4, 1)
            FY_EQ_FY_Rule1 = Mid(str, 5, 2)
            FY_EQ_FY_Rule2 = Mid(str, 7, 2)
            FY_EQ_FY_Rule3 = Mid(str, 9, 2)
            FY_EQ_FY_Rule4 = Mid(str, 11, 2)
            FY_EQ_FY_Override = HPYesNoToBoolean(Mid(str, 13, 1), False)
            FY_NE_FY_Rule1 = Mid(str, 14, 2)
            FY_NE_FY_Rule2 = Mid(str, 16, 2)
            FY_NE_FY_Rule3 = Mid(str, 18, 2)
            FY_NE_FY_Rule4 = Mid(str, 20, 2)
            FY_NE_FY_Override = HPYesNoToBoolean(Mid(str, 22, 1), False)
            If IsNumeric(Mid(str, 23, 1)) Then
                Integer.TryParse(Mid(str, 23, 1), _SSNMaskChars)
            End If
            _AllowShowSSN = HPYesNoToBoolean(Mid(str, 24, 1), False)
            _AllowUncancel = HPYesNoToBoolean(Mid(str, 25, 1), False)
        End Sub

        Shared Sub New()
            Parse(SecuritySettings(WARPYC))
        End Sub

        Public Shared ReadOnly Property UsersecString() As String
            Get
                Return SecuritySettings(WARPYC)
            End Get
        End Property

    End Class

    'USERSEC: WARPYH
    Public Class USERSEC_WARPYH
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Field widths in string order. Parse advances its cursor by these, so changing one shifts
        ''' every later field. They cover positions 1, 2, 3 and 4, then 5-6, 7-10 and 11-14.
        ''' </summary>
        Const _C_RESTRICTTOLOGONYEAR_IMMEDIATEMODE_LEN As Integer = 1
        Const _C_SUPERUSER_IMMEDIATEMODE_LEN As Integer = 1
        Const _C_CANADDWARRANT_SCHEDULEMODE_LEN As Integer = 1
        Const _C_RFU_LEN As Integer = 1
        Const _C_DEDUCTIONSCHEDULEFORREVOLVINGCASH_SCHEDULEMODE_LEN As Integer = 2
        Const _C_VOLUNTARYDEDUCTIONFORREVOLVINGCASH_SCHEDULEMODE_LEN As Integer = 4
        Const _C_DELTAFORREVOLVINGCASHDEDUCTION_SCHEDULEMODE_LEN As Integer = 4

        Private Shared _RestrictToLogonYear_ImmediateMode As Boolean = True
        Public Shared ReadOnly Property RestrictToLogonYear_ImmediateMode() As Boolean
            Get
                Return _RestrictToLogonYear_ImmediateMode
            End Get
        End Property

        Private Shared _SuperUser_ImmediateMode As Boolean = False
        Public Shared ReadOnly Property SuperUser_ImmediateMode() As Boolean
            Get
                Return _SuperUser_ImmediateMode
            End Get
        End Property

        Private Shared _CanAddWarrant_ScheduleMode As Boolean = False
        Public Shared ReadOnly Property CanAddWarrant_ScheduleMode() As Boolean
            Get
                Return _CanAddWarrant_ScheduleMode
            End Get
        End Property

        Private Shared _Rfu As String = ""
        Public Shared ReadOnly Property Rfu() As String
            Get
                Return QSSNETBase.CoreRoutines.GetFixedLengthString(Trim(_Rfu), _C_RFU_LEN, " "c, True)
            End Get
        End Property

        Private Shared _DeductionScheduleForRevolvingCash_ScheduleMode As String = ""
        Public Shared ReadOnly Property DeductionScheduleForRevolvingCash_ScheduleMode() As String
            Get
                Return QSSNETBase.CoreRoutines.GetFixedLengthString(Trim(_DeductionScheduleForRevolvingCash_ScheduleMode), _C_DEDUCTIONSCHEDULEFORREVOLVINGCASH_SCHEDULEMODE_LEN, " "c, True)
            End Get
        End Property

        ''' <summary>
        ''' True when the deduction schedule (positions 5-6) and the voluntary deduction (7-10) are
        ''' non-blank and the delta (11-14) is numeric. All three are tested on the raw parsed
        ''' values, not on the fixed-width getters. Example: "05", "0123" and "0010" give True.
        ''' Without a parsed string, all three are empty and the result is False.
        ''' </summary>
        Public Shared ReadOnly Property ReverseDeductionEnabled() As Boolean
            Get
                Try
                    If _DeductionScheduleForRevolvingCash_ScheduleMode.Trim() <> "" AndAlso _
                        _VoluntaryDeductionForRevolvingCash_ScheduleMode.Trim() <> "" AndAlso _
                        IsNumeric(_DeltaForRevolvingCashDeduction_ScheduleMode) Then
                        Return True
                    Else
                        Return False
                    End If

                Catch ex As Exception
                    Return False
                End Try
            End Get

        End Property
        Private Shared _VoluntaryDeductionForRevolvingCash_ScheduleMode As String = ""
        Public Shared ReadOnly Property VoluntaryDeductionForRevolvingCash_ScheduleMode() As String
            Get
                Return QSSNETBase.CoreRoutines.GetFixedLengthString(Trim(_VoluntaryDeductionForRevolvingCash_ScheduleMode), _C_VOLUNTARYDEDUCTIONFORREVOLVINGCASH_SCHEDULEMODE_LEN, " "c, True)
            End Get
        End Property

        Private Shared _DeltaForRevolvingCashDeduction_ScheduleMode As String = ""
        Public Shared ReadOnly Property DeltaForRevolvingCashDeduction_ScheduleMode() As String
            Get
                Return QSSNETBase.CoreRoutines.GetFixedLengthString(Trim(_DeltaForRevolvingCashDeduction_ScheduleMode), _C_DELTAFORREVOLVINGCASHDEDUCTION_SCHEDULEMODE_LEN, " "c, True)
            End Get
        End Property


        ''' <summary>
        ''' Walks the string with a 1-based cursor i. Because Mid returns short or empty pieces past
        ''' the end, a short string does not throw here. Instead, missing revolving-cash fields are
        ''' left empty, which makes ReverseDeductionEnabled False.
        ''' </summary>
        Public Shared Sub Parse(ByVal str As String)
            If String.IsNullOrEmpty(Trim(str)) Then Return
            Dim i As Integer = 1
            'RestrictToLogonYear_ImmediateMode
            _RestrictToLogonYear_ImmediateMode = HPYesNoToBoolean(Mid(str, i, _C_RESTRICTTOLOGONYEAR_IMMEDIATEMODE_LEN), True)
            i += _C_RESTRICTTOLOGONYEAR_IMMEDIATEMODE_LEN
            'SuperUser_ImmediateMode
            _SuperUser_ImmediateMode = HPYesNoToBoolean(Mid(str, i, _C_SUPERUSER_IMMEDIATEMODE_LEN), False)
            i += _C_SUPERUSER_IMMEDIATEMODE_LEN
            'CanAddWarrant_ScheduleMode
            _CanAddWarrant_ScheduleMode = HPYesNoToBoolean(Mid(str, i, _C_CANADDWARRANT_SCHEDULEMODE_LEN), False)
            i += _C_CANADDWARRANT_SCHEDULEMODE_LEN
            'Rfu
            _Rfu = Mid(str, i, _C_RFU_LEN)
            i += _C_RFU_LEN
            'DeductionScheduleForRevolvingCash_ScheduleMode
            _DeductionScheduleForRevolvingCash_ScheduleMode = Mid(str, i, _C_DEDUCTIONSCHEDULEFORREVOLVINGCASH_SCHEDULEMODE_LEN)
            i += _C_DEDUCTIONSCHEDULEFORREVOLVINGCASH_SCHEDULEMODE_LEN
            'VoluntaryDeductionForRevolvingCash_ScheduleMode
            _VoluntaryDeductionForRevolvingCash_ScheduleMode = Mid(str, i, _C_VOLUNTARYDEDUCTIONFORREVOLVINGCASH_SCHEDULEMODE_LEN)
            i += _C_VOLUNTARYDEDUCTIONFORREVOLVINGCASH_SCHEDULEMODE_LEN
            'DeltaForRevolvingCashDeduction_ScheduleMode
            _DeltaForRevolvingCashDeduction_ScheduleMode = Mid(str, i, _C_DELTAFORREVOLVINGCASHDEDUCTION_SCHEDULEMODE_LEN)
            i += _C_DELTAFORREVOLVINGCASHDEDUCTION_SCHEDULEMODE_LEN
        End Sub

        Shared Sub New()
            Parse(SecuritySettings(WARPYH))
        End Sub

        Public Shared ReadOnly Property UsersecString() As String
            Get
                Return SecuritySettings(WARPYH)
            End Get
        End Property
    End Class

    'USERSEC: WARPAY
    Public Class USERSEC_WARPAY
        Private Sub New()
        End Sub

        Private Shared _CanChangeDistrict As Boolean = False
        Public Shared Property CanChangeDistrict() As Boolean
            Get
                Return _CanChangeDistrict
            End Get
            Set(ByVal value As Boolean)
                _CanChangeDistrict = value
            End Set
        End Property

        Private Shared _AllowCancel As Boolean = True
        Public Shared Property AllowCancel() As Boolean
            Get
                Return _AllowCancel
            End Get
            Set(ByVal value As Boolean)
                _AllowCancel = value
            End Set
        End Property

        Private Shared _AllowReissue As Boolean = True
        Public Shared Property AllowReissue() As Boolean
            Get
                Return _AllowReissue
            End Get
            Set(ByVal value As Boolean)
                _AllowReissue = value
            End Set
        End Property

        Private Shared _AllowHand As Boolean = True
        Public Shared Property AllowHand() As Boolean
            Get
                Return _AllowHand
            End Get
            Set(ByVal value As Boolean)
                _AllowHand = value
            End Set
        End Property

        ''' <summary>
        ''' Reads four 1-based characters: district change at position 1, defaulting to False, then
        ''' AllowCancel, AllowReissue and AllowHand at positions 2-4, defaulting to True. The
        ''' setters are public, so these can be overridden after the shared constructor runs.
        ''' </summary>
        Public Shared Sub Parse(ByVal str As String)
            If String.IsNullOrEmpty(Trim(str)) Then Return

            CanChangeDistrict = HPYesNoToBoolean(Mid(str, 1, 1), False)
            AllowCancel = HPYesNoToBoolean(Mid(str, 2, 1), True)
            AllowReissue = HPYesNoToBoolean(Mid(str, 3, 1), True)
            AllowHand = HPYesNoToBoolean(Mid(str, 4, 1), True)
        End Sub

        Shared Sub New()
            Parse(SecuritySettings(WARPAY))
        End Sub

        Public Shared ReadOnly Property UsersecString() As String
            Get
                Return SecuritySettings(WARPAY)
            End Get
        End Property

    End Class

    'USERSEC: WROUTL
    Public Class USERSEC_WROUTL
        Private Shared _Access As Boolean = True
        Public Shared ReadOnly Property Access() As Boolean
            Get
                Return _Access
            End Get
        End Property

        Private Shared _InspectOnly As Boolean = True
        Public Shared ReadOnly Property InspectOnly() As Boolean
            Get
                Return _InspectOnly
            End Get
        End Property

        Private Shared _Hide As Boolean = False
        Public Shared ReadOnly Property Hide() As Boolean
            Get
                Return _Hide
            End Get
        End Property
        Private Shared _ReservedInCaseWeEverNeedTheByDistrictLimitation As String
        Public Shared ReadOnly Property ReservedInCaseWeEverNeedTheByDistrictLimitation() As String
            Get
                Return _ReservedInCaseWeEverNeedTheByDistrictLimitation
            End Get
        End Property

        Private Shared _CreateCancel As Boolean = False
        Public Shared ReadOnly Property CreateCancel() As Boolean
            Get
                Return _CreateCancel
            End Get
        End Property

        Private Shared _CanOutlawRedeemed As Boolean = False
        Public Shared ReadOnly Property CanOutlawRedeemed() As Boolean
            Get
                Return _CanOutlawRedeemed
            End Get
        End Property

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Parses through UsersecString, which performs the same SecuritySettings(WROUTL) lookup
        ''' the sibling classes make directly.
        ''' </summary>
        Shared Sub New()
            Parse(UsersecString)
        End Sub

        ''' <summary>
        ''' The first character selects a mode. "Y" gives full access; "R" gives access that is
        ''' inspect-only; "N" gives no access, inspect-only; "H" gives no access and hidden. Any
        ''' other value, such as a space, behaves like "R". Position 2 is kept raw. Position 3
        ''' allows create/cancel unless it is "N", so a one-character "Y" string turns create/cancel
        ''' on. Position 4 allows outlawing redeemed warrants only when it is "Y". A blank string
        ''' keeps the field defaults, which match "R" with create/cancel off.
        ''' </summary>
        Public Shared Sub Parse(ByVal str As String)
            If String.IsNullOrEmpty(Trim(str)) Then Return

            Select Case Mid(str, 1, 1)
                Case "Y"
                    _Access = True
                    _InspectOnly = False
                    _Hide = False
                Case "R"
                    _Access = True
                    _InspectOnly = True
                    _Hide = False
                Case "N"
                    _Access = False
                    _InspectOnly = True
                    _Hide = False
                Case "H"
                    _Access = False
                    _InspectOnly = True
                    _Hide = True
                Case Else
                    _Access = True
                    _InspectOnly = True
                    _Hide = False
            End Select

            _ReservedInCaseWeEverNeedTheByDistrictLimitation = Mid(str, 2, 1)

            _CreateCancel = (Mid(str, 3, 1) <> "N")
            _CanOutlawRedeemed = (Mid(str, 4, 1) = "Y")
        End Sub

        Public Shared ReadOnly Property UsersecString() As String
            Get
                Return SecuritySettings(WROUTL)
            End Get
        End Property
    End Class

    'USERSEC: WRSTOPS
    Public Class USERSEC_WRSTOPS
        Private Shared _AllowCancelIfWarrantStatusIsRedeemed As Boolean = True
        Friend Shared ReadOnly Property AllowCancelIfWarrantStatusIsRedeemed() As Boolean
            Get
                Return _AllowCancelIfWarrantStatusIsRedeemed
            End Get
        End Property

        Private Sub New()
        End Sub

        Shared Sub New()
            Parse(SecuritySettings(WRSTOPS))
        End Sub

        ''' <summary>
        ''' Only the first character matters, and a blank string keeps the default True.
        ''' USERSEC_WRSTOPR has the same shape but reads its own key, so the two settings are
        ''' independent.
        ''' </summary>
        Public Shared Sub Parse(ByVal str As String)
            If String.IsNullOrEmpty(Trim(str)) Then Return
            _AllowCancelIfWarrantStatusIsRedeemed = HPYesNoToBoolean(Mid(str, 1, 1), True)
        End Sub

        Public Shared ReadOnly Property UsersecString() As String
            Get
                Return SecuritySettings(WRSTOPS)
            End Get
        End Property
    End Class

    'USERSEC: WRSTOPR
    Public Class USERSEC_WRSTOPR
        Private Shared _AllowCancelIfWarrantStatusIsRedeemed As Boolean = True
        Friend Shared ReadOnly Property AllowCancelIfWarrantStatusIsRedeemed() As Boolean
            Get
                Return _AllowCancelIfWarrantStatusIsRedeemed
            End Get
        End Property

        Private Sub New()
        End Sub

        Shared Sub New()
            Parse(SecuritySettings(WRSTOPR))
        End Sub

        Public Shared Sub Parse(ByVal str As String)
            If String.IsNullOrEmpty(Trim(str)) Then Return
            _AllowCancelIfWarrantStatusIsRedeemed = HPYesNoToBoolean(Mid(str, 1, 1), True)
        End Sub

        Public Shared ReadOnly Property UsersecString() As String
            Get
                Return SecuritySettings(WRSTOPR)
            End Get
        End Property
    End Class

    'USERSEC: REC000
    Public Class USERSEC_REC000
        Private Shared _CanChangeInputFile As Boolean = False
        Friend Shared ReadOnly Property CanChangeInputFile() As Boolean
            Get
                Return _CanChangeInputFile
            End Get
        End Property

        Private Shared _InputFile As String = ""
        Friend Shared ReadOnly Property InputFile() As String
            Get
                Return _InputFile
            End Get
        End Property

        Private Sub New()
        End Sub

        Shared Sub New()
            Parse(SecuritySettings(REC000))
        End Sub

        ''' <summary>
        ''' Position 1 must be exactly "Y" to allow changing the input file. Position 2 is skipped,
        ''' and positions 3-52 hold the file name, trimmed. Example: "Y DATA.TXT" gives True and
        ''' "DATA.TXT".
        ''' </summary>
        Public Shared Sub Parse(ByVal str As String)
            If String.IsNullOrEmpty(Trim(str)) Then Return
            _CanChangeInputFile = Mid(str, 1, 1) = "Y"
            _InputFile = Trim(Mid(str, 3, 50))
        End Sub

        Public Shared ReadOnly Property UsersecString() As String
            Get
                Return SecuritySettings(REC000)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Independent of the outer CHGDIS entry: this class fetches CHGDIS0 and CHGDIS1 itself and
    ''' builds its own access map, in which 1-based position N holds district N.
    ''' </summary>
    Public Class USERSEC_CHGDIS
        Private Sub New()
        End Sub

        Private Const holdID0 As String = "CHGDIS0"
        Private Const holdID1 As String = "CHGDIS1"

        Private Shared holdBuffer As String = Nothing
        Public Shared Property Buffer() As String
            Get
                Return holdBuffer
            End Get
            Private Set(ByVal value As String)
                holdBuffer = value
            End Set
        End Property

        Private Shared holdAccess As String = ""
        ''' <summary>
        ''' Reads the character for District with Mid$. District 0 or below raises
        ''' ArgumentException, which the catch turns into False. Districts past 99 read an empty
        ''' string, which also gives False. Only an exact "Y" counts.
        ''' </summary>
        Public Shared ReadOnly Property HasAccess(ByVal District As Integer) As Boolean
            Get
                Try
                    If Mid$(holdAccess, District, 1) = "Y" Then
                        Return True
                    Else
                        Return False
                    End If
                Catch ex As Exception
                    Return False
                End Try
            End Get
        End Property

        ''' <summary>
        ''' Mid$ used as a statement overwrites characters in place without changing the length, so
        ''' holdAccess is padded to 99 spaces first. CHGDIS0 fills positions 1-50, and the first 49
        ''' characters of CHGDIS1 fill positions 51-99, so this map ends at district 99. Buffer is
        ''' left holding the padded CHGDIS1 response. The user's own district is then forced to "Y",
        ''' and a bad UserDiNo is ignored.
        ''' </summary>
        Shared Sub New()
            holdAccess = holdAccess.PadRight(99)

            holdBuffer = QSSNETBase.TELTANORClass.ProcessRequestForUSERSEC(holdID0, 1, 70).PadRight(60)
            Mid$(holdAccess, 1, 50) = Mid$(holdBuffer, 1, 50)

            holdBuffer = QSSNETBase.TELTANORClass.ProcessRequestForUSERSEC(holdID1, 1, 70).PadRight(60)
            Mid$(holdAccess, 51, 49) = Mid$(holdBuffer, 1, 49)

            Try
                Mid$(holdAccess, CInt(QSSNETBase.TELTANORClass.UserDiNo), 1) = "Y"
            Catch ex As Exception
            End Try

        End Sub

    End Class

    ''' <summary>
    ''' As a Structure, a default instance holds Nothing and False until Initialize runs, and a copy
    ''' made before that carries the empty state. Initialize resets the fields, fetches ORIGNPD, and
    ''' parses it.
    ''' </summary>
    Friend Structure USERSEC_ORIGNPD
        Private _theBuffer As String
        Private _UseNewScreen As Boolean

        Public Sub Initialize()
            SetDefaults()
            ' Padding to 50 characters keeps the Substring in FromString in range whenever the
            ' response is non-blank. After Initialize, Buffer holds this padded text even when
            ' FromString exits early.
            _theBuffer = TELTANORClass.ProcessRequestForUSERSEC("ORIGNPD", 1, 70).PadRight(50)
            FromString(_theBuffer)
        End Sub

        Private Sub SetDefaults()
            _theBuffer = Nothing
            _UseNewScreen = False
        End Sub

        Private Sub FromString(ByVal theString As String)
            If String.IsNullOrEmpty(Trim(theString)) Then Exit Sub
            _theBuffer = theString
            Try
                If theString.Substring(0, 1) = "Y" Then
                    _UseNewScreen = True
                Else
                    _UseNewScreen = False
                End If
            Catch ex As Exception

            End Try
        End Sub

        Friend ReadOnly Property Buffer() As String
            Get
                Return _theBuffer
            End Get
        End Property


        ''' <summary>
        ''' True exactly when the ORIGNPD string starts with "Y"; it returns the field FromString
        ''' sets from that character.
        ''' </summary>
        Friend ReadOnly Property UseOldScreen() As Boolean
            Get
                Return _UseNewScreen
            End Get
        End Property
    End Structure

    Friend Structure USERSEC_VDRONO
        Private _theBuffer As String
        Private _IsReadOnlyVolDed As Boolean

        ''' <summary>
        ''' Requests VDRO01, VDRO02 and so on, up to VDRO99, stopping at the first blank response;
        ''' each non-blank string adds its ranges. Afterwards Buffer holds the last string fetched,
        ''' which is the blank one that ended the loop when fewer than 99 exist.
        ''' </summary>
        Public Sub Initialize()
            Dim Index As Integer
            Dim vdrID As String
            SetDefaults()
            For Index = 1 To 99
                vdrID = "VDRO" & Index.ToString.PadLeft(2, "0"c)
                _theBuffer = QSSNETBase.TELTANORClass.ProcessRequestForUSERSEC(vdrID, 1, 70).PadRight(50)
                If Trim(_theBuffer) = "" Then Exit For
                FromString(_theBuffer)
            Next
        End Sub

        ''' <summary>
        ''' Leaves a single empty range slot. FromString treats a slot 0 with blank ends as meaning
        ''' no ranges yet, and fills that slot before growing the array.
        ''' </summary>
        Private Sub SetDefaults()
            _theBuffer = Nothing
            _IsReadOnlyVolDed = True
            ReDim Preserve _Ranges(0)
            _Ranges(0).BegRange = ""
            _Ranges(0).EndRange = ""
        End Sub

        ''' <summary>
        ''' Reads up to six 10-character entries: characters 1-4 are the start, 6-9 the end, and 5
        ''' and 10 are separators. Parsing stops at the first blank entry. Entries whose ends are
        ''' not both numeric are skipped but still advance the cursor. Example: "0100-0199
        ''' 0500-0599" yields ranges 0100-0199 and 0500-0599.
        ''' </summary>
        Private Sub FromString(ByVal theString As String)
            If Not String.IsNullOrEmpty(Trim(theString)) Then
                Try
                    Dim idx As Integer = 1
                    Dim idx2 As Integer = 1
                    Dim BegRange As String = ""
                    Dim EndRange As String = ""
                    Dim RangeCount As Integer = 0
                    idx2 = 1
                    Do Until idx2 > 6
                        If Trim(Mid(theString, idx, 9)) = "" Then Exit Do
                        BegRange = Trim(Mid(theString, idx, 4))
                        EndRange = Trim(Mid(theString, idx + 5, 4))
                        If IsNumeric(BegRange) And IsNumeric(EndRange) Then
                            If Trim(_Ranges(0).BegRange) = "" And Trim(_Ranges(0).EndRange) = "" Then
                                RangeCount = 0
                            Else
                                RangeCount = UBound(_Ranges) + 1
                                ReDim Preserve _Ranges(RangeCount)
                            End If
                            _Ranges(RangeCount).BegRange = BegRange
                            _Ranges(RangeCount).EndRange = EndRange
                        End If
                        idx = idx + 10
                        idx2 = idx2 + 1
                    Loop
                Catch ex As Exception

                End Try
            End If
        End Sub

        Friend ReadOnly Property Buffer() As String
            Get
                Return _theBuffer
            End Get
        End Property

        Private _Ranges() As Ranges
        Private Structure Ranges
            Public BegRange As String
            Public EndRange As String
        End Structure

        ''' <summary>
        ''' Default property: instance("0150") is True when the code falls inside any stored range,
        ''' bounds included. Bounds are compared as strings, so codes must share the ranges' width;
        ''' for example, "0150" lies inside 0100-0199. A non-numeric code or an empty range list
        ''' gives False. A match in any range sets the result, and later ranges cannot clear it.
        ''' </summary>
        Default Friend ReadOnly Property IsReadOnlyVolDed(ByVal VolDed As String) As Boolean
            Get
                _IsReadOnlyVolDed = False
                Dim idx1 As Integer
                If IsNumeric(VolDed) Then
                    If Trim(_Ranges(0).BegRange) <> "" And Trim(_Ranges(0).EndRange) <> "" Then
                        Dim HighRange As Integer = UBound(_Ranges)
                        For idx1 = 0 To HighRange
                            Try
                                If VolDed >= _Ranges(idx1).BegRange Then
                                    If VolDed <= _Ranges(idx1).EndRange Then
                                        _IsReadOnlyVolDed = True
                                    End If
                                End If
                            Catch ex As Exception
                            End Try
                        Next
                    End If
                End If
                Return _IsReadOnlyVolDed
            End Get
        End Property

    End Structure

    Friend Structure USERSEC_PP02PD
        Private _theBuffer As String
        Private _BMAccess As String
        Private _NEG8XXXX As String
        Private _SortVD As String
        Private _ManageGlobal As String
        Private _NegativePTypes As Boolean
        Private _Check9XXXVolDeds As Boolean
        Public Sub Initialize()
            SetDefaults()
            _theBuffer = TELTANORClass.ProcessRequestForUSERSEC("PP02PD", 1, 70).PadRight(50)
            FromString(_theBuffer)
        End Sub
        Private Sub SetDefaults()
            _theBuffer = Nothing
            _BMAccess = " "
            _NEG8XXXX = " "
            _SortVD = " "
            _ManageGlobal = " "
            _NegativePTypes = False
            _Check9XXXVolDeds = False
        End Sub

        ''' <summary>
        ''' Offsets 0-3 are kept as raw one-character codes. Offset 4 "Y" allows negative pay types,
        ''' and offset 5 "X" enables the 9XXX voluntary deduction check. Initialize pads the record
        ''' to 50 characters, which keeps these Substring calls in range.
        ''' </summary>
        Private Sub FromString(ByVal theString As String)
            If String.IsNullOrEmpty(Trim(theString)) Then Exit Sub
            _theBuffer = theString
            Try
                _BMAccess = theString.Substring(0, 1)
                _NEG8XXXX = theString.Substring(1, 1)
                _SortVD = theString.Substring(2, 1)
                _ManageGlobal = theString.Substring(3, 1)
                If theString.Substring(4, 1) = "Y" Then _NegativePTypes = True
                If theString.Substring(5, 1) = "X" Then _Check9XXXVolDeds = True
            Catch ex As Exception

            End Try
        End Sub
        Friend ReadOnly Property Buffer() As String
            Get
                Return _theBuffer
            End Get
        End Property
        Friend ReadOnly Property BMAccess() As String
            Get
                Return _BMAccess
            End Get
        End Property
        Friend ReadOnly Property NEG8XXXX() As String
            Get
                Return _NEG8XXXX
            End Get
        End Property
        Friend ReadOnly Property SortVD() As String
            Get
                Return _SortVD
            End Get
        End Property
        Friend ReadOnly Property ManageGlobal() As String
            Get
                Return _ManageGlobal
            End Get
        End Property
        Friend ReadOnly Property AllowNegativePTypes() As Boolean
            Get
                Return _NegativePTypes
            End Get
        End Property
        Friend ReadOnly Property Check9XXXVolDeds() As Boolean
            Get
                Return _Check9XXXVolDeds
            End Get
        End Property
    End Structure

    Friend Structure USERSEC_PDDUPC
        Private _theBuffer As String
        Private _CheckType As String
        Private _ErrorLevel As String

        ''' <summary>
        ''' Looks up a district-specific record first and then falls back. District "7" tries
        ''' PDDUPC07, then PDDUPC00, then plain PDDUPC, taking the first non-blank response. PadLeft
        ''' is called on District, so it must not be Nothing.
        ''' </summary>
        Public Sub Initialize(ByVal District As String)
            SetDefaults()

            Dim UserSec As String = "PDDUPC"
            UserSec &= District.PadLeft(2, "0"c)
            _theBuffer = TELTANORClass.ProcessRequestForUSERSEC(UserSec, 1, 70).PadRight(50)
            If _theBuffer.Trim() = "" Then
                _theBuffer = TELTANORClass.ProcessRequestForUSERSEC("PDDUPC00", 1, 70).PadRight(50)
            End If
            If _theBuffer.Trim() = "" Then
                _theBuffer = TELTANORClass.ProcessRequestForUSERSEC("PDDUPC", 1, 70).PadRight(50)
            End If
            FromString(_theBuffer)
        End Sub

        Private Sub SetDefaults()
            _theBuffer = Nothing
            _CheckType = " "
            _ErrorLevel = " "
        End Sub

        ''' <summary>
        ''' Offset 0 is the check type and offset 1 the error level, both kept raw. A blank record
        ''' keeps the single-space defaults.
        ''' </summary>
        Private Sub FromString(ByVal theString As String)
            If String.IsNullOrEmpty(Trim(theString)) Then Exit Sub
            _theBuffer = theString
            Try
                _CheckType = theString.Substring(0, 1)
                _ErrorLevel = theString.Substring(1, 1)
            Catch ex As Exception
            End Try
        End Sub

        Friend ReadOnly Property Buffer() As String
            Get
                Return _theBuffer
            End Get
        End Property

        Friend ReadOnly Property CheckType() As String
            Get
                Return _CheckType
            End Get
        End Property

        Friend ReadOnly Property ErrorLevel() As String
            Get
                Return _ErrorLevel
            End Get
        End Property

    End Structure

    Friend Structure USERSEC_PDMODE
        Private _theBuffer As String

        ''' <summary>
        ''' Instead of a SetDefaults routine, the fields are reset inline before parsing. A blank
        ''' record therefore leaves plan mode False and both the valid types and the override code
        ''' Nothing.
        ''' </summary>
        Public Sub Initialize()
            _theBuffer = QSSNETBase.TELTANORClass.ProcessRequestForUSERSEC("PDMODE", 1, 70).PadRight(50)
            _isPlanMode = False
            _ValidTypes = Nothing
            _OverideAmount = Nothing
            FromString(_theBuffer)
        End Sub

        Private _isPlanMode As Boolean
        Friend ReadOnly Property IsPlanMode() As Boolean
            Get
                Return _isPlanMode
            End Get
        End Property

        Private _ValidTypes As String

        ''' <summary>
        ''' Default property that tests whether strCheckType occurs anywhere in the twelve-character
        ''' valid-types slice. InStr matches substrings, so with types "ABC" the code "BC" also
        ''' tests True.
        ''' </summary>
        Default Friend ReadOnly Property ValidType(ByVal strCheckType As String) As Boolean
            Get
                Dim bCheckType As Boolean = False
                If InStr(_ValidTypes, strCheckType) > 0 Then
                    bCheckType = True
                End If
                Return bCheckType
            End Get
        End Property

        ''' <summary>
        ''' True when the valid-types slice is blank or was never parsed.
        ''' </summary>
        Friend ReadOnly Property UseGenericTypes() As Boolean
            Get
                Dim bCheckType As Boolean = False
                If Trim(_ValidTypes) = "" Then bCheckType = True
                Return bCheckType
            End Get
        End Property

        Private _OverideAmount As String

        '"Y" means that the Operator can Change
        ' or Blank is just as good (old records don't have an argument)
        Friend ReadOnly Property OverrideAmtsOK() As Boolean
            Get
                ' Trimming and upper-casing make "y" and " Y " count as well. Together with
                ' NoOverrideAmts ("N") and OverrideAmtsWarning ("W"), at most one of the three
                ' properties is True, and a code outside Y, N, W and blank makes all three False.
                Dim bCheckType As Boolean = False
                If Trim(_OverideAmount).ToUpper() = "Y" Or _
                    Trim(_OverideAmount) = "" Then bCheckType = True
                Return bCheckType
            End Get
        End Property
        Friend ReadOnly Property NoOverrideAmts() As Boolean
            Get
                Dim bCheckType As Boolean = False
                If Trim(_OverideAmount).ToUpper() = "N" Then bCheckType = True
                Return bCheckType
            End Get
        End Property

        Friend ReadOnly Property OverrideAmtsWarning() As Boolean
            Get
                Dim bCheckType As Boolean = False
                If Trim(_OverideAmount).ToUpper() = "W" Then bCheckType = True
                Return bCheckType
            End Get
        End Property
        ''' <summary>
        ''' Offset 0 "P" or "p" selects plan mode, offsets 1-12 hold the valid types, and offset 13
        ''' the override code. The 50-character padding applied by Initialize keeps these slices in
        ''' range.
        ''' </summary>
        Private Sub FromString(ByVal theString As String)
            If (Not String.IsNullOrEmpty(Trim(theString))) Then
                _theBuffer = theString
                _isPlanMode = theString.Substring(0, 1).ToUpper = "P"
                _ValidTypes = theString.Substring(1, 12)
                _OverideAmount = theString.Substring(13, 1)
            End If
        End Sub

        Friend ReadOnly Property Buffer() As String
            Get
                Return _theBuffer
            End Get
        End Property

    End Structure

    Friend Structure USERSEC_S125CTL

        Public Sub Initialize()
            SetDefaults()
            _theBuffer = TELTANORClass.ProcessRequestForUSERSEC("S125CTL", 1, 70).PadRight(50)
            FromString(_theBuffer)
        End Sub

        Private Sub SetDefaults()
            _theBuffer = Nothing
            _isEnabled = False
            _volDedCode = Nothing
            _userDefinedFieldNumber = Nothing
        End Sub


        Private _theBuffer As String
        Friend ReadOnly Property Buffer() As String
            Get
                Return _theBuffer
            End Get
        End Property

        Private _volDedCode As String
        Friend ReadOnly Property volDedCode() As String
            Get
                Return _volDedCode
            End Get
        End Property

        Private _isEnabled As Boolean
        Friend ReadOnly Property IsEnabled() As Boolean
            Get
                Return _isEnabled
            End Get
        End Property

        Private _userDefinedFieldNumber As String
        Friend ReadOnly Property UserDefinedFieldNumber() As String
            Get
                Return _userDefinedFieldNumber
            End Get
        End Property

        ''' <summary>
        ''' True only when the enabled flag is set and both the deduction code and the field number
        ''' are non-blank. When the condition fails, the getter ends without a Return and yields the
        ''' Boolean default, False.
        ''' </summary>
        Friend ReadOnly Property IsConfigured() As Boolean
            Get
                If _isEnabled = True AndAlso Not String.IsNullOrEmpty(Trim(_volDedCode)) AndAlso Not String.IsNullOrEmpty(Trim(_userDefinedFieldNumber)) Then
                    Return True
                End If
            End Get
        End Property

        ''' <summary>
        ''' Offset 0 "Y", in either case, enables the setting; offsets 1-4 are the voluntary
        ''' deduction code and offset 5 the user-defined field number. The length test guards the
        ''' Substring calls against unpadded input.
        ''' </summary>
        Private Sub FromString(ByVal theString As String)
            If Not (String.IsNullOrEmpty(Trim(theString))) AndAlso theString.Length >= 6 Then
                _theBuffer = theString
                Try
                    _isEnabled = theString.Substring(0, 1).ToUpper() = "Y"

                    _volDedCode = theString.Substring(1, 4)
                    _userDefinedFieldNumber = theString.Substring(5, 1)

                Catch ex As Exception

                End Try
            End If
        End Sub

    End Structure

    Friend Structure USERSEC_W4EIC
        Private _theBuffer As String
        Private _ValidValues() As String

        ''' <summary>
        ''' Base list of accepted values: space, "A" and "B". FromString only ever adds to this
        ''' list.
        ''' </summary>
        Private Sub SetDefaults()
            _ValidValues = New String() {" ", "A", "B"}
        End Sub

        ''' <summary>
        ''' Appends every character of the record that is not already in the list, in first-seen
        ''' order. Example: a record "CAD" padded with spaces adds "C" and "D", because "A" and the
        ''' padding spaces are already present.
        ''' </summary>
        Private Sub FromString(ByVal theString As String)
            If (Not String.IsNullOrEmpty(Trim(theString))) Then
                _theBuffer = theString

                Dim TempArray() As Char = theString.ToCharArray()

                If TempArray IsNot Nothing Then

                    Dim arrayLen As Integer = _ValidValues.Length

                    For Each c As Char In TempArray
                        Dim sTemp As String = CStr(c)

                        'if not found:
                        If Array.IndexOf(_ValidValues, sTemp) < 0 Then
                            ReDim Preserve _ValidValues(arrayLen)
                            _ValidValues(arrayLen) = sTemp
                            arrayLen += 1
                        End If
                    Next

                End If
            End If
        End Sub

        Public Sub Initialize()
            SetDefaults()

            _theBuffer = TELTANORClass.ProcessRequestForUSERSEC("W4EIC", 1, 70).PadRight(50)

            FromString(_theBuffer)
        End Sub

        Public ReadOnly Property TheBuffer() As String
            Get
                Return _theBuffer
            End Get
        End Property

        Public ReadOnly Property ValidValues() As String()
            Get
                Return _ValidValues
            End Get
        End Property

        ''' <summary>
        ''' Matches whole strings against the list, so only single characters, including the space,
        ''' can match.
        ''' </summary>
        Public Function IsValidSelection(ByVal theSelection As String) As Boolean
            Return Array.IndexOf(_ValidValues, theSelection) >= 0
        End Function

    End Structure

    Friend Structure USERSEC_PP02CR

        Private _theBuffer As String
        Private _DisplayPPDates As Boolean
        Private _NoSubjectDescEdit As Boolean
        Private _TurnOffDoubleEdit As Boolean

        Public Sub Initialize()
            SetDefaults()
            _theBuffer = TELTANORClass.ProcessRequestForUSERSEC("PP02CR", 1, 70).PadRight(50)
            FromString(_theBuffer)
        End Sub
        Private Sub SetDefaults()
            _theBuffer = Nothing
            _DisplayPPDates = False
        End Sub
        ''' <summary>
        ''' Offsets 0-1 equal to "PP" turn on pay-period dates, and offsets 2 and 3 holding "Y" in
        ''' either case set the two edit switches. These flags only ever move from False to True
        ''' here.
        ''' </summary>
        Private Sub FromString(ByVal theString As String)
            _theBuffer = theString
            If String.IsNullOrEmpty(Trim(theString)) Then Exit Sub
            If _theBuffer.Substring(0, 2) = "PP" Then _DisplayPPDates = True
            If _theBuffer.Substring(2, 1).ToUpper() = "Y" Then _NoSubjectDescEdit = True
            If _theBuffer.Substring(3, 1).ToUpper() = "Y" Then _TurnOffDoubleEdit = True
        End Sub

        Public ReadOnly Property TurnOffDoubleEdit() As Boolean
            Get
                Return _TurnOffDoubleEdit
            End Get
        End Property

        Public ReadOnly Property NoSubjectDescEdit() As Boolean
            Get
                Return _NoSubjectDescEdit
            End Get
        End Property
        Public ReadOnly Property DisplayPPDates() As Boolean
            Get
                Return _DisplayPPDates
            End Get
        End Property
    End Structure

    Friend Structure USERSEC_CRINSP
        Private _theBuffer As String
        Private _MultiDistrict As Boolean
        Private _CommentsAllowed As Boolean

        Public Sub Initialize()
            SetDefaults()
            _theBuffer = TELTANORClass.ProcessRequestForUSERSEC("CRINSP", 1, 70).PadRight(50)
            FromString(_theBuffer)
        End Sub
        Private Sub SetDefaults()
            _theBuffer = Nothing
            _MultiDistrict = False
            _CommentsAllowed = False
        End Sub
        ''' <summary>
        ''' Offset 0 "Y" enables multi-district and offset 1 "Y" allows comments; both need an
        ''' upper-case Y.
        ''' </summary>
        Private Sub FromString(ByVal theString As String)
            _theBuffer = theString
            If String.IsNullOrEmpty(Trim(theString)) Then Exit Sub
            If _theBuffer.Substring(0, 1) = "Y" Then _MultiDistrict = True
            If _theBuffer.Substring(1, 1) = "Y" Then _CommentsAllowed = True
        End Sub
        Public ReadOnly Property MultiDistrict() As Boolean
            Get
                Return _MultiDistrict
            End Get
        End Property
        Public ReadOnly Property CommentsAllowed() As Boolean
            Get
                Return _CommentsAllowed
            End Get
        End Property
    End Structure

    Friend Structure USERSEC_PP02W4
        Private _theBuffer As String
        Private _IsFreeform As Boolean

        Public Sub Initialize()
            SetDefaults()
            _theBuffer = TELTANORClass.ProcessRequestForUSERSEC("PP02W4", 1, 70).PadRight(50)
            FromString(_theBuffer)
        End Sub
        Private Sub SetDefaults()
            _theBuffer = Nothing
            _IsFreeform = True
        End Sub
        ''' <summary>
        ''' Freeform is the default, and it also results from any first character other than "Y" or
        ''' "y".
        ''' </summary>
        Private Sub FromString(ByVal theString As String)
            _theBuffer = theString
            If (String.IsNullOrEmpty(Trim(theString))) Then Exit Sub
            _IsFreeform = Not "Yy".Contains(_theBuffer.Substring(0, 1))
        End Sub

        Public ReadOnly Property IsFreeform() As Boolean
            Get
                Return _IsFreeform
            End Get
        End Property

    End Structure

    Friend Structure USERSEC_PP2W4UXY

        Private _theBuffer As String
        Private _fromValues() As String
        Private _toValues() As String

        ''' <summary>
        ''' Each construction issues up to ten USERSEC requests for the given slot.
        ''' </summary>
        Public Sub New(ByVal slotNumber As Int32)
            Initialize(slotNumber)
        End Sub

        ''' <summary>
        ''' Slots outside 1-5 leave both arrays Nothing, which IsAllAllowed reports as all allowed.
        ''' For slot 3, keys PP2W4U30 through PP2W4U39 are requested in turn, stopping at the first
        ''' blank one. Each response is split by SplitStringIntoFixedSizeStringArray with size 14,
        ''' and up to four rows are read. In each row, characters 0-5 are the low bound, 6 a
        ''' separator, and 7-12 the high bound. A blank or unreadable row ends that key, and the
        ''' loop moves on to the next key.
        ''' </summary>
        Private Sub Initialize(ByVal slotNumber As Int32)
            If slotNumber > 5 OrElse slotNumber < 1 Then Exit Sub
            Dim SlotNum As String = CType(slotNumber, String)

            Dim usersec As String = Nothing
            Dim counter As Integer = 0

            For i As Integer = 0 To 9

                usersec = TELTANORClass.ProcessRequestForUSERSEC("PP2W4U" + SlotNum + CType(i, String), 1, 70)
                If String.IsNullOrEmpty(Trim(usersec)) Then Exit For

                Dim result() As String = Nothing
                Try
                    result = SplitStringIntoFixedSizeStringArray(usersec, 14)
                Catch ex As Exception

                End Try
                If result Is Nothing Then Exit For

                For j As Integer = 0 To 3
                    Dim row As String = Nothing
                    Try
                        row = result(j)
                        If String.IsNullOrEmpty(Trim(row)) Then Exit For
                        ReDim Preserve _fromValues(counter)
                        ReDim Preserve _toValues(counter)
                        _fromValues(counter) = row.Substring(0, 6)
                        _toValues(counter) = row.Substring(7, 6)
                        counter += 1
                    Catch ex As Exception
                        Exit For
                    End Try
                Next
            Next

        End Sub

        ''' <summary>
        ''' True when no range was loaded, whether from a blank first key, a slot outside 1-5, or an
        ''' unparsable response.
        ''' </summary>
        Friend Function IsAllAllowed() As Boolean
            If _fromValues Is Nothing Then
                Return True
            ElseIf _fromValues.Length = 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Builds a fresh instance on every call, so each check re-fetches the slot's records.
        ''' Returns True when the slot has no ranges. Otherwise a blank value is rejected, and the
        ''' value must lie inclusively within some range under String.Compare's culture-aware
        ''' ordering. Example: range "100000"-"199999" accepts "150000" and rejects "200000".
        ''' </summary>
        Public Shared Function IsValidValue(ByVal slotNumber As Int32, ByVal theValue As String) As Boolean

            ' The parameterless form uses the structure's default constructor, not the slot
            ' constructor, so Initialize is called explicitly. It is private but reachable from
            ' this shared member of the same type.
            Dim us As New USERSEC_PP2W4UXY()
            Dim retval As Boolean = False
            us.Initialize(slotNumber)

            If us.IsAllAllowed() Then
                Return True
            ElseIf String.IsNullOrEmpty(Trim(theValue)) Then
                Return False
            Else

                For i As Integer = 0 To us._fromValues.Length - 1

                    If String.Compare(theValue, us._fromValues(i)) >= 0 Then
                        If String.Compare(theValue, us._toValues(i)) <= 0 Then
                            Return True
                        End If
                    End If
                Next

                Return retval
            End If

        End Function

    End Structure


    Public NotInheritable Class USERSEC_PP02W4SM

        Private Const ID As String = "PP02W4SM"
        Private Shared _buffer As String = Nothing
        Public Shared Property Buffer() As String
            Get
                Return _buffer
            End Get
            Private Set(ByVal value As String)
                _buffer = value
            End Set
        End Property


        Private Shared _checkSMF As Boolean = False
        Public Shared Property CheckSMF() As Boolean
            Get
                Return _checkSMF
            End Get
            Private Set(ByVal value As Boolean)
                _checkSMF = value
            End Set
        End Property
        Private Sub New()
        End Sub

        Shared Sub New()
            Parse(TELTANORClass.ProcessRequestForUSERSEC(ID, 1, 70))
        End Sub

        ''' <summary>
        ''' Stores the raw record and sets CheckSMF when the first character is H, h, S or s. A
        ''' blank record leaves Buffer Nothing and CheckSMF False.
        ''' </summary>
        Private Shared Sub Parse(ByVal str As String)
            If String.IsNullOrEmpty(Trim(str)) Then Exit Sub
            Try
                Buffer = str
                CheckSMF = "HhSs".Contains(str.Substring(0, 1))
            Catch ex As Exception
            End Try
        End Sub
    End Class

    Public NotInheritable Class USERSEC_W4TAIDEF

        Private Const ID As String = "W4TAIDEF"
        Private Shared _buffer As String = Nothing
        Public Shared Property Buffer() As String
            Get
                Return _buffer
            End Get
            Private Set(ByVal value As String)
                _buffer = value
            End Set
        End Property


        Private Sub New()
        End Sub

        Private Shared _defaultFederalStatus As String = Space(1)
        Public Shared Property DefaultFederalStatus() As String
            Get
                Return _defaultFederalStatus
            End Get
            Set(ByVal value As String)
                _defaultFederalStatus = value
            End Set
        End Property

        Private Shared _defaultStateStatus As String = Space(1)
        Public Shared Property DefaultStateStatus() As String
            Get
                Return _defaultStateStatus
            End Get
            Set(ByVal value As String)
                _defaultStateStatus = value
            End Set
        End Property

        Private Shared _defaultCountyStatus As String = Space(1)
        Public Shared Property DefaultCountyStatus() As String
            Get
                Return _defaultCountyStatus
            End Get
            Set(ByVal value As String)
                _defaultCountyStatus = value
            End Set
        End Property

        Private Shared _defaultCityStatus As String = Space(1)
        Public Shared Property DefaultCityStatus() As String
            Get
                Return _defaultCityStatus
            End Get
            Set(ByVal value As String)
                _defaultCityStatus = value
            End Set
        End Property

        Private Shared _defaultLocalStatus As String = Space(1)
        Public Shared Property DefaultLocalStatus() As String
            Get
                Return _defaultLocalStatus
            End Get
            Set(ByVal value As String)
                _defaultLocalStatus = value
            End Set
        End Property

        Shared Sub New()
            Parse(TELTANORClass.ProcessRequestForUSERSEC(ID, 1, 70))
        End Sub

        ''' <summary>
        ''' Offsets 0-4 are the default federal, state, county, city and local statuses, one
        ''' character each. A non-blank record shorter than five characters sets the statuses it
        ''' reaches, and the catch absorbs the Substring that runs past the end. A blank record
        ''' keeps single spaces.
        ''' </summary>
        Private Shared Sub Parse(ByVal str As String)
            If String.IsNullOrEmpty(Trim(str)) Then Exit Sub
            Try
                Buffer = str
                DefaultFederalStatus = str.Substring(0, 1)
                DefaultStateStatus = str.Substring(1, 1)
                DefaultCountyStatus = str.Substring(2, 1)
                DefaultCityStatus = str.Substring(3, 1)
                DefaultLocalStatus = str.Substring(4, 1)
            Catch ex As Exception
            End Try
        End Sub

    End Class

    Public NotInheritable Class USERSEC_W4NEWDEF

        Private Const ID As String = "W4NEWDEF"
        Private Shared _buffer As String = Nothing
        Public Shared Property Buffer() As String
            Get
                Return _buffer
            End Get
            Private Set(ByVal value As String)
                _buffer = value
            End Set
        End Property


        Private Sub New()
        End Sub

        Private Shared _defaultFederalStatus As String = Space(1)
        Public Shared Property DefaultFederalStatus() As String
            Get
                Return _defaultFederalStatus
            End Get
            Set(ByVal value As String)
                _defaultFederalStatus = value
            End Set
        End Property

        Private Shared _defaultStateStatus As String = Space(1)
        Public Shared Property DefaultStateStatus() As String
            Get
                Return _defaultStateStatus
            End Get
            Set(ByVal value As String)
                _defaultStateStatus = value
            End Set
        End Property

        Private Shared _defaultCountyStatus As String = Space(1)
        Public Shared Property DefaultCountyStatus() As String
            Get
                Return _defaultCountyStatus
            End Get
            Set(ByVal value As String)
                _defaultCountyStatus = value
            End Set
        End Property

        Private Shared _defaultCityStatus As String = Space(1)
        Public Shared Property DefaultCityStatus() As String
            Get
                Return _defaultCityStatus
            End Get
            Set(ByVal value As String)
                _defaultCityStatus = value
            End Set
        End Property

        Private Shared _defaultLocalStatus As String = Space(1)
        Public Shared Property DefaultLocalStatus() As String
            Get
                Return _defaultLocalStatus
            End Get
            Set(ByVal value As String)
                _defaultLocalStatus = value
            End Set
        End Property

        Private Shared _defaultSUI As String = "1"
        Public Shared Property DefaultSUI() As String
            Get
                Return _defaultSUI
            End Get
            Set(ByVal value As String)
                _defaultSUI = value
            End Set
        End Property

        Shared Sub New()
            Parse(TELTANORClass.ProcessRequestForUSERSEC(ID, 1, 70))
        End Sub

        ''' <summary>
        ''' Uses its own first five characters when they are present and not all blank. Otherwise it
        ''' copies the five statuses from USERSEC_W4TAIDEF, whose shared constructor runs on that
        ''' first access. Offset 5 is the SUI default, with a space meaning "1". Example: "     2"
        ''' copies the W4TAIDEF statuses and sets SUI to "2". A record shorter than six characters
        ''' throws at that Substring after the statuses are set, leaving SUI at "1".
        ''' </summary>
        Private Shared Sub Parse(ByVal str As String)
            Try
                Buffer = str
                Dim haveOneNewStockingEffective As Boolean = False
                If Not String.IsNullOrEmpty(Trim(str)) AndAlso _
                    str.Length >= 5 AndAlso _
                    Not String.IsNullOrEmpty(Trim(str.Substring(0, 5))) Then
                    DefaultFederalStatus = str.Substring(0, 1)
                    DefaultStateStatus = str.Substring(1, 1)
                    DefaultCountyStatus = str.Substring(2, 1)
                    DefaultCityStatus = str.Substring(3, 1)
                    DefaultLocalStatus = str.Substring(4, 1)
                    haveOneNewStockingEffective = True
                End If
                If Not haveOneNewStockingEffective Then
                    DefaultFederalStatus = USERSEC_W4TAIDEF.DefaultFederalStatus
                    DefaultStateStatus = USERSEC_W4TAIDEF.DefaultStateStatus
                    DefaultCountyStatus = USERSEC_W4TAIDEF.DefaultCountyStatus
                    DefaultCityStatus = USERSEC_W4TAIDEF.DefaultCityStatus
                    DefaultLocalStatus = USERSEC_W4TAIDEF.DefaultLocalStatus
                End If
                Dim s As String = str.Substring(5, 1)
                DefaultSUI = CStr(IIf(s = Space(1), "1", s))
            Catch ex As Exception
            End Try
        End Sub
    End Class

    Public Class USERSEC_W4LOCK

        Private Shared _UserDefFieldIndex As Integer = 0
        Public Shared Property UserDefFieldIndex() As Integer
            Get
                Return _UserDefFieldIndex
            End Get
            Set(ByVal value As Integer)
                _UserDefFieldIndex = value
            End Set
        End Property

        Private Shared _ChangeLocked As Boolean = False
        Public Shared Property ChangeLocked() As Boolean
            Get
                Return _ChangeLocked
            End Get
            Set(ByVal value As Boolean)
                _ChangeLocked = value
            End Set
        End Property

        ''' <summary>
        ''' Reads two characters through GetFixedLengthString with width 2. A digit 1-5 at offset 0
        ''' selects the user-defined field, and anything else gives 0. Offset 1 "X", in either case,
        ''' locks changes. Example: "3X" gives index 3, locked; "7 " gives 0, unlocked. The index is
        ''' passed ByRef through its property, so TryParse's result reaches the setter.
        ''' </summary>
        Shared Sub New()
            Try
                Dim s As String = QSSNETBase.CoreRoutines.GetFixedLengthString(QSSNETBase.TELTANORClass.ProcessRequestForUSERSEC("W4LOCK", 1, 70), 2, " "c, True)
                Integer.TryParse(s.Substring(0, 1), UserDefFieldIndex)
                If UserDefFieldIndex < 1 OrElse UserDefFieldIndex > 5 Then UserDefFieldIndex = 0
                ChangeLocked = s.Substring(1, 1).ToUpper() = "X"  ' ToUpper for consistency sake
            Catch ex As Exception
            End Try
        End Sub
    End Class

    'USERSEC to allow skip edits (for PLED or RETO errors)
    Public Class USERSEC_PLEDRETO

        Private Shared _SkipEditStDed As Boolean = False
        Public Shared Property SkipEditStDed() As Boolean
            Get
                Return _SkipEditStDed
            End Get
            Set(ByVal value As Boolean)
                _SkipEditStDed = value
            End Set
        End Property

        Private Shared _SkipEditRetCodes As Boolean = False
        Public Shared Property SkipEditRetCodes() As Boolean
            Get
                Return _SkipEditRetCodes
            End Get
            Set(ByVal value As Boolean)
                _SkipEditRetCodes = value
            End Set
        End Property

        Shared Sub New()
            Try
                FromString(QSSNETBase.TELTANORClass.ProcessRequestForUSERSEC("PLEDRETO", 1, 70).PadRight(60))

            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Each flag has its own Try, so a failure reading one cannot stop the other. The shared
        ''' constructor pads the record to 60 characters, so both offsets exist. Only an upper-case
        ''' "Y" sets a flag, and nothing here clears one.
        ''' </summary>
        Private Shared Sub FromString(ByVal theString As String)
            If Not String.IsNullOrEmpty(theString.Trim()) Then

                Try
                    If theString.Substring(0, 1) = "Y" Then
                        _SkipEditStDed = True
                    End If
                Catch ex As Exception
                End Try

                Try
                    If theString.Substring(1, 1) = "Y" Then
                        _SkipEditRetCodes = True
                    End If
                Catch ex As Exception
                End Try

            End If

        End Sub

    End Class

    Public Class USERSEC_PP02PR
        Private Shared _SortPaylineFlag As String
        Private Shared _SortAccountClass As String
        Private Shared _AccountClassUnique As String
        Private Shared _AllowDelete As String
        Private Shared _NoDateCheck As String
        Private Shared _Unused As String
        Private Shared _ValidatePosition As String
        Private Shared _NoAccountsErrorMDA As DataEntryManager.DataEntryEditEnforcementType
        Private Shared _LumpUnitsValidate As DataEntryManager.DataEntryEditEnforcementType
        Private Shared _DefaultRTS As String
        Private Shared _DefaultType As String
        Private Shared _DefaultTypeRM As String
        Private Shared _DefaultTypeRH As String
        Private Shared _DefaultTypeRD As String
        Private Shared _AllowFTDUpdate As Boolean
        Private Shared _AllowDeleteAll As Boolean
        Private Shared _AlwaysValidateAccount As Boolean
        Private Shared _NoAccountsErrorRegular As DataEntryManager.DataEntryEditEnforcementType
        Private Shared _CheckPERSSTRSRates As DataEntryManager.DataEntryEditEnforcementType

        ''' <summary>
        ''' The record is padded to 60 characters, so every offset FromString reads, up to 28, is
        ''' present once the request returns text.
        ''' </summary>
        Shared Sub New()
            FromString(QSSNETBase.TELTANORClass.ProcessRequestForUSERSEC("PP02PR", 1, 70).PadRight(60))
        End Sub

        ''' <summary>
        ''' Defaults applied before every parse and again after any parse failure. One- and
        ''' three-character codes become blank, and the MDA, lump-unit and PERS/STRS edits do no
        ''' checking. The regular no-accounts edit is a hard error, and delete-all is allowed.
        ''' </summary>
        Private Shared Sub SetDefaults()
            Dim s As String = ""
            _SortPaylineFlag = s.PadRight(1, " "c)
            _SortAccountClass = s.PadRight(1, " "c)
            _AccountClassUnique = s.PadRight(1, " "c)
            _AllowDelete = s.PadRight(1, " "c)
            _NoDateCheck = s.PadRight(1, " "c)
            _Unused = s.PadRight(1, " "c)
            _ValidatePosition = s.PadRight(1, " "c)
            _NoAccountsErrorMDA = DataEntryManager.DataEntryEditEnforcementType.NoChecking
            _LumpUnitsValidate = DataEntryManager.DataEntryEditEnforcementType.NoChecking
            _DefaultRTS = s.PadRight(3, " "c)
            _DefaultType = s.PadRight(3, " "c)
            _DefaultTypeRM = s.PadRight(3, " "c)
            _DefaultTypeRH = s.PadRight(3, " "c)
            _DefaultTypeRD = s.PadRight(3, " "c)
            _AllowFTDUpdate = False
            _AllowDeleteAll = True
            _AlwaysValidateAccount = False
            _NoAccountsErrorRegular = DataEntryManager.DataEntryEditEnforcementType.HardError
            _CheckPERSSTRSRates = DataEntryManager.DataEntryEditEnforcementType.NoChecking
        End Sub

        ''' <summary>
        ''' Offsets: 0 payline sort, 1 account class sort, 2 account class unique, 3 allow delete, 4
        ''' no date check, 5 unused, 6 validate position, 7 MDA no-accounts edit, 8 lump units edit,
        ''' 9-23 five three-character defaults (RTS, general, RM, RH, RD), 24 FTD update, 25 delete
        ''' all, 26 always validate account, 27 regular no-accounts edit, 28 PERS/STRS rate check. A
        ''' failure part-way resets every field to defaults rather than keeping a partial parse.
        ''' </summary>
        Private Shared Sub FromString(ByVal theString As String)
            SetDefaults()
            If String.IsNullOrEmpty(theString.Trim()) Then Exit Sub

            Try
                _SortPaylineFlag = theString.Substring(0, 1)
                _SortAccountClass = theString.Substring(1, 1)
                _AccountClassUnique = theString.Substring(2, 1)
                _AllowDelete = theString.Substring(3, 1)
                _NoDateCheck = theString.Substring(4, 1)
                _Unused = theString.Substring(5, 1)
                _ValidatePosition = theString.Substring(6, 1)
                ' Edit codes at offsets 7 and 8: "H" means hard error and "W" means warning, in
                ' either case; blank or any other value means no checking.
                Dim ch As String = theString.Substring(7, 1)
                If String.IsNullOrWhiteSpace(ch) Then
                    _NoAccountsErrorMDA = DataEntryManager.DataEntryEditEnforcementType.NoChecking
                ElseIf ch.ToUpper() = "H" Then
                    _NoAccountsErrorMDA = DataEntryManager.DataEntryEditEnforcementType.HardError
                ElseIf ch.ToUpper() = "W" Then
                    _NoAccountsErrorMDA = DataEntryManager.DataEntryEditEnforcementType.Warning
                Else
                    _NoAccountsErrorMDA = DataEntryManager.DataEntryEditEnforcementType.NoChecking
                End If
                ch = theString.Substring(8, 1)
                If String.IsNullOrWhiteSpace(ch) Then
                    _LumpUnitsValidate = DataEntryManager.DataEntryEditEnforcementType.NoChecking
                ElseIf ch.ToUpper() = "H" Then
                    _LumpUnitsValidate = DataEntryManager.DataEntryEditEnforcementType.HardError
                ElseIf ch.ToUpper() = "W" Then
                    _LumpUnitsValidate = DataEntryManager.DataEntryEditEnforcementType.Warning
                Else
                    _LumpUnitsValidate = DataEntryManager.DataEntryEditEnforcementType.NoChecking
                End If
                _DefaultRTS = theString.Substring(9, 3)
                _DefaultType = theString.Substring(12, 3)
                _DefaultTypeRM = theString.Substring(15, 3)
                _DefaultTypeRH = theString.Substring(18, 3)
                _DefaultTypeRD = theString.Substring(21, 3)
                _AllowFTDUpdate = False
                If theString.Substring(24, 1) = "Y" OrElse theString.Substring(24, 1) = "y" Then
                    _AllowFTDUpdate = True
                End If
                _AllowDeleteAll = True
                ' Delete-all requires both that this character is not "N" or "n" and that the
                ' general delete permission holds. AllowDelete reads _AllowDelete, which is set
                ' from offset 3 above, so that assignment must come first.
                If theString.Substring(25, 1) = "N" OrElse theString.Substring(25, 1) = "n" OrElse AllowDelete() = False Then
                    _AllowDeleteAll = False
                End If
                _AlwaysValidateAccount = False
                If theString.Substring(26, 1) = "Y" Then
                    _AlwaysValidateAccount = True
                End If
                ' The regular no-accounts edit defaults the other way: blank or unknown codes give
                ' a hard error, "N" turns checking off, and "W" lowers it to a warning.
                ch = theString.Substring(27, 1)
                If String.IsNullOrWhiteSpace(ch) Then
                    _NoAccountsErrorRegular = DataEntryManager.DataEntryEditEnforcementType.HardError
                ElseIf ch.ToUpper() = "N" Then
                    _NoAccountsErrorRegular = DataEntryManager.DataEntryEditEnforcementType.NoChecking
                ElseIf ch.ToUpper = "W" Then
                    _NoAccountsErrorRegular = DataEntryManager.DataEntryEditEnforcementType.Warning
                Else
                    _NoAccountsErrorRegular = DataEntryManager.DataEntryEditEnforcementType.HardError
                End If
                ' Digit codes here: "1" means warning, "2" means hard error, and anything else
                ' means no checking.
                Select Case theString.Substring(28, 1)
                    Case "1"
                        _CheckPERSSTRSRates = DataEntryManager.DataEntryEditEnforcementType.Warning
                    Case "2"
                        _CheckPERSSTRSRates = DataEntryManager.DataEntryEditEnforcementType.HardError
                    Case Else
                        _CheckPERSSTRSRates = DataEntryManager.DataEntryEditEnforcementType.NoChecking
                End Select

            Catch ex As Exception
                SetDefaults()
            End Try
        End Sub

        Public Shared ReadOnly Property CheckPERSSTRSRates() As DataEntryManager.DataEntryEditEnforcementType
            Get
                Return _CheckPERSSTRSRates
            End Get
        End Property
        Public Shared ReadOnly Property AllowDeleteAll() As Boolean
            Get
                Return _AllowDeleteAll
            End Get
        End Property
        Public Shared ReadOnly Property AllowFTDUpdate() As Boolean
            Get
                Return _AllowFTDUpdate
            End Get
        End Property
        Public Shared ReadOnly Property AlwaysValidateAccount() As Boolean
            Get
                Return _AlwaysValidateAccount
            End Get
        End Property

        Public Shared ReadOnly Property SortPaylineFlag() As String
            Get
                Return _SortPaylineFlag
            End Get
        End Property
        ''' <summary>
        ''' True for "1" or "Y" after trimming; a lower-case "y" gives False.
        ''' </summary>
        Public Shared ReadOnly Property SortAccountClass() As Boolean
            Get
                Try
                    If _SortAccountClass.Trim() = "1" OrElse _SortAccountClass.Trim() = "Y" Then
                        Return True
                    Else
                        Return False
                    End If
                Catch ex As Exception
                    Return False
                End Try
            End Get
        End Property

        Public Shared ReadOnly Property AccountClassUnique() As Boolean
            Get
                Try
                    If _AccountClassUnique.Trim() = "Y" Then
                        Return True
                    Else
                        Return False
                    End If
                Catch ex As Exception
                    Return False
                End Try
            End Get
        End Property
        ''' <summary>
        ''' Delete is allowed unless offset 3 is exactly "N"; blank and any other code allow it.
        ''' </summary>
        Public Shared ReadOnly Property AllowDelete() As Boolean
            Get
                Try
                    If Trim(_AllowDelete) = "N" Then
                        Return False
                    Else
                        Return True
                    End If
                Catch ex As Exception
                    Return True
                End Try
            End Get
        End Property
        ''' <summary>
        ''' Returns False only when offset 6 holds "Y"; blank or any other code gives True.
        ''' </summary>
        Public Shared ReadOnly Property ValidatePosition() As Boolean
            Get
                Try
                    If _ValidatePosition.Trim() = "Y" Then
                        Return False
                    Else
                        Return True
                    End If
                Catch ex As Exception
                    Return True
                End Try
            End Get
        End Property
        Public Shared ReadOnly Property NoAccountsErrorMDA() As DataEntryManager.DataEntryEditEnforcementType
            Get
                Return _NoAccountsErrorMDA
            End Get
        End Property
        Public Shared ReadOnly Property NoAccountsErrorRegular() As DataEntryManager.DataEntryEditEnforcementType
            Get
                Return _NoAccountsErrorRegular
            End Get
        End Property
        Public Shared ReadOnly Property LumpUnitsValidate() As DataEntryManager.DataEntryEditEnforcementType
            Get
                Return _LumpUnitsValidate
            End Get
        End Property
        Public Shared ReadOnly Property DefaultRTS() As String
            Get
                Return _DefaultRTS
            End Get
        End Property

        ''' <summary>
        ''' Picks a default type by state and retirement code. For State "CA", ignoring surrounding
        ''' spaces, codes "0" to "3" give the RM default, "4" the RH default, "8" the RD default,
        ''' and other codes the general default. Any other state gets the general default, and a
        ''' Nothing State raises inside the Try and also gets it. Example: State "CA " with RetCodeP
        ''' "4" returns the value from offsets 18-20.
        ''' </summary>
        Public Shared ReadOnly Property DefaultType(ByVal State As String, ByVal RetCodeP As String) As String
            Get
                Try
                    If State.Trim() = "CA" Then
                        Select Case RetCodeP
                            Case "0", "1", "2", _
                                "3"
                                Return _DefaultTypeRM
                            Case "4"
                                Return _DefaultTypeRH
                            Case "8"
                                Return _DefaultTypeRD
                            Case Else
                                Return _DefaultType
                        End Select
                    Else
                        Return _DefaultType
                    End If
                Catch ex As Exception
                    Return _DefaultType
                End Try
            End Get
        End Property

    End Class


#End Region

End Class
