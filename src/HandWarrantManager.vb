' Loads one warrant and its payroll detail from a warrant server, checks payroll values against an
' HR server, and writes the edited detail back, all by exchanging fixed-width text records over
' the socket proxies held by EntryPoint. Every request follows the same steps: reset the callback
' object, attach a reply handler and HandleTimeout, send a command and option code pair, then spin
' Application.DoEvents until the handler or HandleTimeout clears the shared _IsProcessing flag.
' The loaded warrant, payroll master, paylines and deductions stay on the instance, and
' UpdateHWDetail sends them back inside a begin and end pair. The nested classes build outgoing
' request records with padded fields and parse reply records at fixed offsets. Only one request
' can be outstanding at a time, because a single flag serves all of them.
Imports System.Text
Imports TELTANORSystem
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.TELTANORNetBase.QSSHPNET
Imports TELTANORSystem.Databases.PERPAY
Imports TELTANORSystem.Databases.GLDSYS
Imports TELTANORSystem.Databases.GLDTAB.STATE_OBJECT_LINKAGE
Imports TELTANORSystem.Databases.GLDTAB.ACCOUNT_CLASS
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Public Class HandWarrantManager

#Region "Member Variables"

    ''' <summary>
    ''' The one busy flag that every request waits on. A sender sets it True before sending, and the
    ''' matching handler or HandleTimeout sets it False to end the DoEvents loop. Nothing queues
    ''' requests, so callers must issue them one after another. Only GetSPEPValidationInfo waits for
    ''' an earlier request to finish before it starts its own.
    ''' </summary>
    Private _IsProcessing As Boolean
    ''' <summary>
    ''' Holds the caller's parameter object while AddCannedWarrant waits. ProcessCannedWarrant
    ''' receives only the reply header and text, so it needs this field to write CallSuccessful and
    ''' ErrorMessage onto the caller's object.
    ''' </summary>
    Private _AddCannedWarrantParms As AddCannedWarrantParms

    ''' <summary>
    ''' _SearchSocket is the warrant socket, taken once in the constructor. _HRSearchSocket is set
    ''' again from EntryPoint._HRSocketProxy by each HR request before that request is sent.
    ''' </summary>
    Private _SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
    Private _HRSearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy

    ''' <summary>
    ''' These two fields carry PassPayrollEdits state into ProcessPayrollEdits. _ErrorCount is reset
    ''' to -1 on each call, so the first error record lands at index 0 of _EditErrors.
    ''' </summary>
    Dim _booEditsOkay As Boolean = False
    Dim _ErrorCount As Integer = 0

    ''' <summary>
    ''' _ReturnedValue receives the two-character value from ProcessGetRetirementState.
    ''' _GetStatDedResult receives the rows for GetStaDeductions. _ProgOptDist records which
    ''' district the cached program option flags were requested for.
    ''' </summary>
    Private _ReturnedValue As String = ""
    Private _GetStatDedResult As TELTANORSystem.Databases.PERPAY.M_STA_DEDUCTIONS()
    Private _ProgOptDist As String = ""

    ''' <summary>
    ''' Each result and error pair is cleared before its request is sent and filled by the matching
    ''' handler. The public method then hands the result back through its return value and the error
    ''' text through its ByRef argument.
    ''' </summary>
    Private _getAccountClassValidationInfoResult As AccountClassValidationInfo()
    Private _getAccountClassValidationInfoErr As String

    Private _getAccountClassObjectRangeResult As AccountClassObjectRange
    Private _getAccountClassObjectRangeErr As String

    ''' <summary>
    ''' Holds the caller's parameter objects for the reissue-identical and change-canned requests.
    ''' Their handlers see only the reply, so these fields are how they record the outcome on the
    ''' caller's objects.
    ''' </summary>
    Private _AddHWDetialReissueIdenticalParms As AddHWDetialReissueIdenticalParms
    Private _ChangeCannedWarrantParms As ChangeCannedWarrantParms

    ''' <summary>
    ''' One-character flags copied out of the program option reply. They keep their last loaded
    ''' values until District differs from _ProgOptDist, which makes the flag properties fetch
    ''' again.
    ''' </summary>
    Private _EditFUOBFlag As String = ""
    Private _USEMDAFlag As String = ""

#End Region

#Region "Constructor"

    ''' <summary>
    ''' Only stores the warrant and takes the shared warrant socket. Nothing is fetched from a
    ''' server until GetRecordsForWarrant or another request method is called.
    ''' </summary>
    Public Sub New(pWarrantRecord As WARRANT)

        _OriginalWarrant = pWarrantRecord
        _SearchSocket = EntryPoint._MySocketProxy

    End Sub

#End Region

#Region "Enumerations, Structures, Public Classes, etc..."

#Region "Enumerations"
    ''' <summary>
    ''' The mode reply in ProcessGetWarrantModeAndSeqInfo assigns only Add or Change. Whether the
    ''' warrant may only be viewed is reported separately, through InspectOnly.
    ''' </summary>
    Public Enum WarrantMode

        Add
        Change
        Inspect

    End Enum
#End Region

#Region "Structures"

    ''' <summary>
    ''' One payroll edit pair for PassPayrollEdits, which pads FieldID with spaces to 4 characters
    ''' and FieldValue to 10. PadRight never shortens, so a longer value is sent whole and shifts
    ''' every pair after it.
    ''' </summary>
    Public Structure EditRules

        Dim FieldID As String
        Dim FieldValue As String

    End Structure

    ''' <summary>
    ''' ProcessPayrollEdits fills one of these from each 89-character error record. ErrorType is the
    ''' record's first character, ErrorClass the next two, and ErrorText the following 66, trimmed.
    ''' </summary>
    Public Structure EditErrorsLayout

        Dim ErrorType As String
        Dim ErrorClass As String
        Dim ErrorText As String

    End Structure

#End Region

#Region "Public Classes"
    ''' <summary>
    ''' A fixed-width reissue request built from district, year, warrant number, SSN, cancel date,
    ''' description, effective year and quarter, followed by the values of UserYear and UserDiNo.
    ''' CallSuccessful and ErrorMessage are not part of the record.
    ''' </summary>
    Public Class WarrantReissueInfoParms

        Public District As String
        Public Year As String
        Public WarrNumber As String
        Public SSN As String
        Public CancelDate As Date
        Public Description As String

        Public EffectiveYear As String
        Public EffectiveQtr As String

        Public CallSuccessful As Boolean
        Public ErrorMessage As String

        Sub New()

        End Sub

        Public Overrides Function ToString() As String

            ' Field widths come from padding, not truncation. District is zero-padded to 3,
            ' WarrNumber to 8 after trimming and SSN to 9, while Description is space-padded to
            ' 30. A value already longer than its width is kept whole and pushes every later field
            ' right. A field left Nothing makes its pad call throw, and the Catch then returns an
            ' empty string rather than a partial record.
            Try

                Dim str As New StringBuilder
                str.Append(District.PadLeft(3, "0"c))
                str.Append(getFullYear(Year))
                str.Append(WarrNumber.Trim.PadLeft(8, "0"c))
                str.Append(SSN.PadLeft(9, "0"c))
                str.Append(getCCYYMMDDStringFromDate(CancelDate))
                str.Append(Description.PadRight(30, " "c))
                str.Append(getFullYear(EffectiveYear))
                ' PadLeft(1) only turns an empty quarter into "0". A quarter of one or more
                ' characters passes through unchanged.
                str.Append(EffectiveQtr.PadLeft(1, "0"c))
                str.Append(getFullYear(UserYear))
                str.Append(UserDiNo.PadLeft(3, "0"c))

                Return str.ToString

            Catch ex As Exception

                Return ""

            End Try

        End Function

    End Class

    ''' <summary>
    ''' The request that AddCannedWarrant sends with command 14 option 01. CallSuccessful and
    ''' ErrorMessage are not serialised; ProcessCannedWarrant writes them back after the reply
    ''' arrives.
    ''' </summary>
    Public Class AddCannedWarrantParms

        Public District As String
        Public Year As String
        Public WarrNumber As String
        Public CancelDate As Date
        Public Description As String

        Public CancelFY As String
        Public EffectiveYear As String
        Public EffectiveQtr As String

        Public CallSuccessful As Boolean
        Public ErrorMessage As String

        Sub New()

        End Sub

        Public Overrides Function ToString() As String

            ' The layout matches WarrantReissueInfoParms without the SSN, with CancelFY placed
            ' after the description and one trailing space appended. As there, a field left
            ' Nothing makes the Catch return an empty string, and AddCannedWarrant still sends
            ' that string.
            Try

                Dim str As New StringBuilder
                str.Append(District.PadLeft(3, "0"c))
                str.Append(getFullYear(Year))
                str.Append(WarrNumber.Trim.PadLeft(8, "0"c))
                str.Append(getCCYYMMDDStringFromDate(CancelDate))
                str.Append(Description.PadRight(30, " "c))
                str.Append(getFullYear(CancelFY))
                str.Append(getFullYear(EffectiveYear))
                str.Append(EffectiveQtr.PadLeft(1, "0"c))
                str.Append(getFullYear(UserYear))
                str.Append(UserDiNo.PadLeft(3, "0"c))
                str.Append(Space(1))

                Return str.ToString

            Catch ex As Exception

                Return ""

            End Try

        End Function

    End Class

    ''' <summary>
    ''' Same fields and the same ToString layout as AddCannedWarrantParms, but ChangeCannedWarrant
    ''' sends it with command 15 option 05. A layout change in one of these two classes must be
    ''' repeated in the other.
    ''' </summary>
    Public Class ChangeCannedWarrantParms

        Public District As String
        Public Year As String
        Public WarrNumber As String
        Public CancelDate As Date
        Public Description As String

        Public CancelFY As String
        Public EffectiveYear As String
        Public EffectiveQtr As String

        Public CallSuccessful As Boolean
        Public ErrorMessage As String

        Sub New()

        End Sub

        Public Overrides Function ToString() As String

            Try

                Dim str As New StringBuilder
                str.Append(District.PadLeft(3, "0"c))
                str.Append(getFullYear(Year))
                str.Append(WarrNumber.Trim.PadLeft(8, "0"c))
                str.Append(getCCYYMMDDStringFromDate(CancelDate))
                str.Append(Description.PadRight(30, " "c))
                str.Append(getFullYear(CancelFY))
                str.Append(getFullYear(EffectiveYear))
                str.Append(EffectiveQtr.PadLeft(1, "0"c))
                str.Append(getFullYear(UserYear))
                str.Append(UserDiNo.PadLeft(3, "0"c))
                str.Append(Space(1))

                Return str.ToString

            Catch ex As Exception

                Return ""

            End Try

        End Function

    End Class

    ''' <summary>
    ''' The numeric fields are Integers, converted to text and zero-padded in ToString. For example,
    ''' District 7 becomes "007", SeqNo 3 becomes "03" and Location 12 becomes "0012". Name is
    ''' trimmed before being padded to 30. PcaNetPay is formatted by VarToQDBISignedNum with the
    ''' arguments 7 and 2.
    ''' </summary>
    Public Class AddHWDetialReissueIdenticalParms

        Public District As Integer
        Public Year As Integer
        Public WarrNumber As Integer
        Public SSN As Integer
        Public Name As String
        Public SeqNo As Integer
        Public DatePerEnd As Date
        Public Description As String
        Public Location As Integer
        Public PcaNetPay As Double

        Public CallSuccessful As Boolean
        Public ErrorMessage As String

        Sub New()

        End Sub

        Public Overrides Function ToString() As String
            ' A field left Nothing, such as Name or Description, makes its Trim or PadRight throw.
            ' The Catch then returns an empty string, and AddHWDetialReissueIdentical sends that
            ' string as the request.
            Try

                Dim str As New StringBuilder
                str.Append(District.ToString.PadLeft(3, "0"c))
                str.Append(getFullYear(Year.ToString))
                str.Append(WarrNumber.ToString.Trim.PadLeft(8, "0"c))
                str.Append(SSN.ToString.Trim.PadLeft(9, "0"c))
                str.Append(Name.Trim.PadRight(30, " "c))
                str.Append(SeqNo.ToString.Trim.PadLeft(2, "0"c))
                str.Append(getCCYYMMDDStringFromDate(DatePerEnd))
                str.Append(Description.PadRight(30, " "c))
                str.Append(Location.ToString.Trim.PadLeft(4, "0"c))
                str.Append(VarToQDBISignedNum(PcaNetPay, 7, 2))

                Return str.ToString

            Catch ex As Exception

                Return ""

            End Try
        End Function

    End Class

    ''' <summary>
    ''' The 35-character request for command 11 option 29. Its fields follow the send layout
    ''' documented in GetSPEPValidationInfo: 3 for district, 4 for year, 6 for pay schedule, 2 each
    ''' for SP and EP, and 18 reserved spaces, so 3+4+6+2+2+18 = 35, matching SIZE.
    ''' </summary>
    Public Class SPEPValidationRequest
        Public Dist As String
        Public FY As String
        Public PaySchedule As String
        Public SP As String
        Public EP As String
        Private RFU As String = Space(18)

        Public Sub New(dist As String, fy As String, payschedule As String, sp As String, ep As String)
            Me.Dist = dist
            Me.FY = fy
            Me.PaySchedule = payschedule
            Me.SP = sp
            Me.EP = ep

        End Sub

        Public Overrides Function ToString() As String
            ' SIZE is only the builder's starting capacity. The record's actual length comes from
            ' the pieces appended below. The fill characters passed are "0" for the district and a
            ' space for the other fields.
            Dim strOut As New StringBuilder(SIZE)

            strOut.Append(GetFixedLengthString(Dist, 3, "0"c, False))
            strOut.Append(getFullYear(FY))
            strOut.Append(GetFixedLengthString(PaySchedule, 6, " "c, False))
            strOut.Append(GetFixedLengthString(SP, 2, " "c, False))
            strOut.Append(GetFixedLengthString(EP, 2, " "c, False))
            strOut.Append(RFU)

            Return strOut.ToString
        End Function
        Public Shared ReadOnly SIZE As Integer = 35

    End Class

    ''' <summary>
    ''' Parses the 119-character reply to command 11 option 29 at the fixed offsets documented in
    ''' GetSPEPValidationInfo. ErrorCode decides IsValid, and ErrorText carries the server's
    ''' explanation when the code is not "00".
    ''' </summary>
    Public Class SPEPValidationInfo

        Public Dist As String
        Public FY As String
        Public PaySchedule As String
        Public SP As String
        Public EP As String

        Public ErrorCode As String
        Public ErrorText As String

        Private RFU As String = Space(20)

        Public Sub New()
            ' The parameterless form parses 119 spaces. ErrorCode therefore becomes two spaces and
            ' IsValid is False.
            Me.New(Space(SIZE))

        End Sub

        ''' <summary>
        ''' A Nothing or empty string leaves every field Nothing. A string shorter than 99
        ''' characters throws partway through, and the empty Catch keeps whatever was already
        ''' assigned. For example, with 50 characters Dist through ErrorCode are filled but
        ''' ErrorText stays Nothing. The last 20 reserved characters are never read.
        ''' </summary>
        Public Sub New(str As String)
            Try
                If String.IsNullOrEmpty(str) = True Then
                    Return
                End If
                Me.Dist = str.Substring(0, 3)
                Me.FY = str.Substring(3, 4)
                Me.PaySchedule = str.Substring(7, 6)
                Me.SP = str.Substring(13, 2)
                Me.EP = str.Substring(15, 2)
                Me.ErrorCode = str.Substring(17, 2)
                Me.ErrorText = str.Substring(19, 80)
            Catch ex As Exception

            End Try
        End Sub

        ''' <summary>
        ''' True only when the server's error code is exactly "00". A reply that was never parsed
        ''' leaves ErrorCode Nothing, which also gives False.
        ''' </summary>
        Public ReadOnly Property IsValid As Boolean
            Get
                Return Me.ErrorCode = "00"
            End Get
        End Property

        Public Shared ReadOnly SIZE As Integer = 119

    End Class

#End Region
#End Region

#Region "Properties"

    ''' <summary>
    ''' Reset to Nothing by each PassPayrollEdits call, and it grows only when the server returns
    ''' error records. EditErrors is therefore Nothing after a run that found no errors.
    ''' </summary>
    Dim _EditErrors() As EditErrorsLayout = Nothing

    ''' <summary>
    ''' Reloads the program option record through GetProgramOptionRecord whenever the cached flags
    ''' belong to a different district from the current warrant's. Reading this property can
    ''' therefore block on a server round trip. The stored flag is then mapped to "Y", "X" or a
    ''' single space, and any other stored value also gives a space.
    ''' </summary>
    Public ReadOnly Property EditFUOBFlag As String
        Get

            If _ProgOptDist <> District Then
                Dim temp = GetProgramOptionRecord()
            End If

            If _EditFUOBFlag = "Y" Then
                Return "Y"
            ElseIf _EditFUOBFlag = "X" Then
                Return "X"
            End If

            Return " "C

        End Get
    End Property

    ''' <summary>
    ''' Uses the same district-change refresh as EditFUOBFlag. It is True only when the stored flag
    ''' is exactly "Y".
    ''' </summary>
    Public ReadOnly Property USEMDAFlag As Boolean
        Get
            If _ProgOptDist <> District Then
                Dim temp = GetProgramOptionRecord()
            End If

            If _USEMDAFlag = "Y" Then
                Return True
            End If

            Return False

        End Get
    End Property

    Public ReadOnly Property EditErrors As EditErrorsLayout()
        Get
            Return _EditErrors
        End Get
    End Property

    Private _Year As String

    ''' <summary>
    ''' These key properties all read _OriginalWarrant, never the warrant loaded by the change
    ''' request. Every request key is therefore built from the warrant given to the constructor or
    ''' last assigned through the WRRecord setter.
    ''' </summary>
    Public ReadOnly Property District As String
        Get
            Return _OriginalWarrant.DiNo
        End Get
    End Property
    Public ReadOnly Property Year As String
        Get
            Return _OriginalWarrant.YrNo
        End Get
    End Property
    Public ReadOnly Property WarrantNo As String
        Get
            Return _OriginalWarrant.No
        End Get
    End Property
    Public ReadOnly Property SSN As String
        Get
            Return _OriginalWarrant.Ssn
        End Get
    End Property
    Public ReadOnly Property WarrantName As String
        Get
            Return _OriginalWarrant.Name
        End Get
    End Property
    Public ReadOnly Property WarrantDescription As String
        Get
            Return _OriginalWarrant.Desc
        End Get
    End Property
    Public ReadOnly Property Status As String
        Get
            Return _OriginalWarrant.Status
        End Get
    End Property
    Public ReadOnly Property Amount As Double
        Get
            Return _OriginalWarrant.Amount
        End Get
    End Property
    Public ReadOnly Property DatePaid As Date
        Get
            Return _OriginalWarrant.DatePaid
        End Get
    End Property
    Public ReadOnly Property Name As String
        Get
            Return _OriginalWarrant.Name
        End Get
    End Property

    ''' <summary>
    ''' InspectOnly, ModeFlag and SequenceNumber are set by the mode reply. CallSuccessful and
    ''' ErrorMessage are cleared by each warrant-socket request method and set by its handler, so
    ''' they describe only the most recent call.
    ''' </summary>
    Public Property InspectOnly As Boolean

    Public Property ModeFlag As WarrantMode
    Public Property SequenceNumber As Integer
    Public Property ErrorMessage As String
    Public Property CallSuccessful As Boolean

    Private _ChangedWarrant As New WARRANT
    Private _OriginalWarrant As WARRANT
    ''' <summary>
    ''' The getter returns the changed warrant only after the change request has loaded a WR record
    ''' whose Ssn is not Nothing; before that it returns the original. The setter replaces only the
    ''' original, so once a changed warrant is loaded, a value assigned here is not what the getter
    ''' returns.
    ''' </summary>
    Public Property WRRecord As WARRANT
        Get
            If IsNothing(_ChangedWarrant) = True Then
                Return _OriginalWarrant
            End If
            If IsNothing(_ChangedWarrant.Ssn) = True Then
                Return _OriginalWarrant
            End If
            Return _ChangedWarrant
        End Get
        Set(value As WARRANT)
            _OriginalWarrant = value
        End Set
    End Property

    Private _PCARecord As PCAREC
    Public Property PCARecord As PCAREC
        Get
            Return _PCARecord
        End Get
        Set(value As PCAREC)
            _PCARecord = value
        End Set
    End Property
    Private _PPMRecrd As M_PAYROLL_MASTER
    Public Property PayrollMaster As M_PAYROLL_MASTER
        Get
            Return _PPMRecrd
        End Get
        Set(value As M_PAYROLL_MASTER)
            _PPMRecrd = value
        End Set
    End Property
    ''' <summary>
    ''' Groups one payment record with its accounts and its position. The load handlers attach each
    ''' account and position by matching its sequence number against PppSeqNo, so the payment must
    ''' be set before any of them arrive.
    ''' </summary>
    Public Class Payline
        Public Sub New()
        End Sub
        Private _PPPRecord As D_PAY_PAYMENT
        Public Property PayPaymentRecord As D_PAY_PAYMENT
            Get
                Return _PPPRecord
            End Get
            Set(value As D_PAY_PAYMENT)
                _PPPRecord = value
            End Set
        End Property
        Private _PPARecord As D_PAY_ACCOUNT()
        Public Property Accounts As D_PAY_ACCOUNT()
            Get
                Return _PPARecord
            End Get
            Set(value As D_PAY_ACCOUNT())
                _PPARecord = value
            End Set
        End Property

        Private _PPORecord As D_PAY_POSITION
        Public Property PositionRecord As D_PAY_POSITION
            Get
                Return _PPORecord
            End Get
            Set(value As D_PAY_POSITION)
                _PPORecord = value
            End Set
        End Property

        ''' <summary>
        ''' Adds a blank account linked to this payment by DiSsn, SSN, year and sequence number.
        ''' A payline without accounts gets its first one.
        ''' </summary>
        Public Sub AddAnAccount()
            Dim acct As New TELTANORSystem.Databases.PERPAY.D_PAY_ACCOUNT("init")

            '' init data

            acct.PpaAcctclass = ""
            acct.PpaAcctSeqNo = 0
            acct.PpaActive = ""
            acct.PpaAdj = ""
            acct.PpaBen = ""

            acct.PpaDiSsn = Me.PayPaymentRecord.PppDiSsn
            acct.PpaFicaGroup = ""
            acct.PpaFtdPaid = 0
            acct.PpaFtdUnits = 0
            acct.PpaMf = ""
            acct.PpaPercent = 0
            acct.PpaSeqNo = Me.PayPaymentRecord.PppSeqNo
            acct.PpaSource = ""
            acct.PpaSsn = Me.PayPaymentRecord.PppSsn
            acct.PpaSsn0 = Me.PayPaymentRecord.PppSsn0
            acct.PpaSui = ""
            acct.PpaTwin = ""
            acct.PpaType = ""
            acct.PpaUnits = 0
            acct.PpaYrNo = Me.PayPaymentRecord.PppYrNo

            '' now determine what sequence number to give the new account.

            Dim intSeq As Integer = 1
            ' A payline without accounts gets an empty array first, so the loop and the resize
            ' below work on it.
            If IsNothing(Me.Accounts) Then Me.Accounts = New D_PAY_ACCOUNT() {}
            ' The new account number is one above the highest existing PpaAcctSeqNo, or 1 when
            ' there are none. For example, existing numbers 1 and 3 raise intSeq to 2 and then to
            ' 4, so a gap left by a deletion is not reused.
            For Each item In Me.Accounts
                If item.PpaAcctSeqNo >= intSeq Then
                    intSeq = item.PpaAcctSeqNo + 1
                End If
            Next
            acct.PpaAcctSeqNo = intSeq

            '' add item to array of accounts

            ReDim Preserve Me.Accounts(Me.Accounts.Length)

            ' The ReDim above set the upper bound to the old length, adding exactly one slot, and
            ' that last slot is filled here.
            Me.Accounts(Me.Accounts.Length - 1) = acct


        End Sub

        Public Sub DeleteAnAccount(ByVal Index As Integer)

            ' Index is zero-based into Accounts. Every element from Index onward is overwritten by
            ' its successor, and then the last slot is dropped. For example, deleting index 1 of
            ' a, b, c gives a, c, c and then a, c. Any exception, such as Accounts being Nothing,
            ' is swallowed, leaving the array as it stood at that point.
            Try

                Dim i As Integer

                ' from index, shift all of the elements of the array down one.

                For i = Index To UBound(Accounts) - 1

                    Accounts(i) = Accounts(i + 1)

                Next i

                '' resize array.

                ReDim Preserve Accounts(UBound(Accounts) - 1)

                '' now, resequence the array.

                For i = Index To UBound(Accounts)

                    ' Entries from Index onward are renumbered from their position, counting from 1
                    ' as AddAnAccount and the server do. Example: deleting the second of 1, 2, 3
                    ' leaves 1, 2.
                    Accounts(i).PpaAcctSeqNo = i + 1

                Next i

            Catch ex As Exception

            End Try

        End Sub


    End Class
    Private _Paylines As Payline()
    ''' <summary>
    ''' Filled by the two load handlers, and it is what UpdateHWDetail writes back. That method
    ''' loops over it twice without a Nothing check, so it must be set before an update is sent.
    ''' </summary>
    Public Property OriginalPaylines As Payline()
        Get
            Return _Paylines
        End Get
        Set(value As Payline())
            _Paylines = value
        End Set
    End Property
    Public Property UpdatePaylines As Payline()
    Private _PDRecord As PAY_DEDUCTIONS()
    ''' <summary>
    ''' Deductions appended by both load handlers: one entry per filled deduction slot on the add
    ''' path, and one per PD record on the change path. UpdateHWDetail sends each entry and treats
    ''' Nothing as an empty list.
    ''' </summary>
    Public Property PDRecords As PAY_DEDUCTIONS()
        Get
            Return _PDRecord
        End Get
        Set(value As PAY_DEDUCTIONS())
            _PDRecord = value
        End Set
    End Property

#End Region

#Region "Member Functions"

#Region "Warrant Security"

    ''' <summary>
    ''' Shows a search progress report in the main form's status area. As a Shared handler it uses
    ''' no instance state, and any failure to display is ignored.
    ''' </summary>
    Private Shared Sub ProcessSearchProgress(ByVal sender As Object, ByVal progress As MySocketCallBack.SearchProgressReport)

        Try
            EntryPoint._mainForm.DisplayStatus(progress.ToString)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The mode request must run first. Its reply sets ModeFlag, which chooses the follow-up
    ''' request, and SequenceNumber, which the change request puts in its key. The mode call's
    ''' result is not checked, so on failure ModeFlag keeps its earlier value, which is Add on a new
    ''' instance because Add is the enum's zero value. Nothing clears OriginalPaylines or PDRecords
    ''' first, so a second call appends to what the first one loaded.
    ''' </summary>
    Public Sub GetRecordsForWarrant()

        GetWarrantModeAndSeqInfo()

        If ModeFlag = WarrantMode.Add Then
            GetReissueAddWarrantInfo()
        Else
            GetReissueChangeWarrantInfo()
        End If

    End Sub
    Private Function GetWarrantModeAndSeqInfo() As Boolean

        ' With caching off and NotifyProcessCommand attached, the handler is given strInfo for
        ' each reply message as it arrives, rather than reading a cached record set at the end.
        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = False

        AddHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessGetWarrantModeAndSeqInfo
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = True

        CallSuccessful = False
        ErrorMessage = ""

        '' build record info so that it can be sent over
        Dim sTranInfo As New StringBuilder
        ' The key is the district zero-padded to 3, the year from getFullYear, the trimmed warrant
        ' number zero-padded to 8 and the SSN zero-padded to 9. For example, district "5" and
        ' warrant "123" become "005" and "00000123".
        sTranInfo.Append(District.PadLeft(3, "0"c))
        sTranInfo.Append(getFullYear(Year))
        sTranInfo.Append(WarrantNo.Trim.PadLeft(8, "0"c))
        sTranInfo.Append(SSN.PadLeft(9, "0"c))

        Dim RecInfoStr As String = sTranInfo.ToString

        '' make call
        Dim ServInfo = New ServerTaskInfo("GLD", "WARR", "GENERAL")
        _SearchSocket.SendCommand(ServInfo, New ServerCommandInfo(ServInfo, "14", "04", "00", "N", RecInfoStr))

        ' DoEvents keeps the form responsive while the reply arrives. The loop ends only when the
        ' handler sees status 03 or 04, or when HandleTimeout runs; any other status keeps it
        ' spinning.
        While _IsProcessing

            System.Windows.Forms.Application.DoEvents()

        End While

        Return CallSuccessful

    End Function
    Private Sub ProcessGetWarrantModeAndSeqInfo(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        ' The callback object is shared by every request on the warrant socket. Replies are
        ' therefore filtered by the command and option this request sent.
        If MH.strCmd = "14" And MH.strOption = "04" Then

            Dim intRecSize As Integer = CInt(MH.strRec_Size)
            Dim intNumRecs As Integer = CInt(MH.strNum_Recs)
            Dim booUnregister As Boolean = False

            Try

                Select Case MH.strStatus

                    ' Status 03 carries the answer, read with one-based Mid. Character 36 is "I"
                    ' for inspect-only. Character 37 is "A" or "C" for the mode, and any other
                    ' value is treated as Add. Characters 19 and 20 hold the sequence number, and
                    ' a non-numeric pair gives 0. For example, "07" there sets SequenceNumber to
                    ' 7.
                    Case "03"

                        Dim strInspect As String = Mid(strInfo, 36, 1)
                        If strInspect = "I" Then
                            InspectOnly = True
                        Else
                            InspectOnly = False
                        End If

                        Select Case Mid(strInfo, 37, 1)
                            Case "A"
                                ModeFlag = WarrantMode.Add
                            Case "C"
                                ModeFlag = WarrantMode.Change
                            Case Else
                                ModeFlag = WarrantMode.Add
                        End Select

                        Dim strSeqNo As String = Mid(strInfo, 19, 2)
                        If IsNumeric(strSeqNo) Then
                            SequenceNumber = CInt(strSeqNo)
                        Else
                            SequenceNumber = 0
                        End If

                        CallSuccessful = True
                        booUnregister = True

                    Case "04"

                        CallSuccessful = False
                        ErrorMessage = strInfo.Trim
                        booUnregister = True

                End Select

            Catch ex As Exception

            Finally

                ' Detaching in Finally ends the wait even when parsing throws, provided status 03
                ' or 04 had already set booUnregister.
                If booUnregister = True Then

                    '' handle the notification of events.
                    RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessGetWarrantModeAndSeqInfo
                    RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
                    _IsProcessing = False

                End If

            End Try

        End If

    End Sub
    ''' <summary>
    ''' The key starts with the same district, year, warrant and SSN fields as the mode request. It
    ''' then has 43 blank characters (8, 30, 4 and 1) before the value of UserYear and UserDiNo
    ''' zero-padded to 3. It is sent as command 14 option 02.
    ''' </summary>
    Public Function GetReissueAddWarrantInfo() As Boolean

        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = False

        AddHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessGetReissueAddWarrantInfo
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = True

        '' build record info so that it can be sent over
        Dim sTranInfo As New StringBuilder
        sTranInfo.Append(District.PadLeft(3, "0"c))
        sTranInfo.Append(getFullYear(Year))
        sTranInfo.Append(WarrantNo.Trim.PadLeft(8, "0"c))
        sTranInfo.Append(SSN.PadLeft(9, "0"c))
        sTranInfo.Append(Space(8))
        sTranInfo.Append(Space(30))
        sTranInfo.Append(Space(4))
        sTranInfo.Append(Space(1))
        sTranInfo.Append(getFullYear(UserYear))
        sTranInfo.Append(UserDiNo.PadLeft(3, "0"c))

        Dim RecInfoStr As String = sTranInfo.ToString

        CallSuccessful = False
        ErrorMessage = ""

        '' make call
        Dim ServInfo = New ServerTaskInfo("GLD", "WARR", "GENERAL")
        _SearchSocket.SendCommand(ServInfo, New ServerCommandInfo(ServInfo, "14", "02", "00", "N", RecInfoStr))

        While _IsProcessing

            System.Windows.Forms.Application.DoEvents()

        End While

        Return CallSuccessful

    End Function
    Private Sub ProcessGetReissueAddWarrantInfo(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        ' Status 02 messages carry embedded records and may arrive more than once; status 03 ends
        ' the call successfully, and status 04 ends it with the reply text as ErrorMessage.
        ' Records parsed from earlier 02 messages are kept in every case.
        If MH.strCmd = "14" And MH.strOption = "02" Then

            Dim intRecSize As Integer = CInt(MH.strRec_Size)
            Dim intNumRecs As Integer = CInt(MH.strNum_Recs)
            Dim booUnregister As Boolean = False

            Try

                Select Case MH.strStatus

                    Case "02"

                        Try

                            If intNumRecs > 0 Then

                                Dim intPos As Integer = 1

                                ' Each embedded record is a 4-character type, a 4-digit length and
                                ' that many characters of data, and intPos is one-based for Mid.
                                ' For example, a PPM record of length 135 at position 1 has its
                                ' data at 9 to 143, and the next record starts at 1+135+8 = 144.
                                ' The loop runs while intPos is below the header's record size. A
                                ' non-numeric length makes CInt throw into the inner Catch, which
                                ' drops the rest of that message.
                                While intPos < intRecSize

                                    Dim strRecType As String = Mid(strInfo, intPos, 4)
                                    Dim intRecLen As Integer = CInt(Mid(strInfo, intPos + 4, 4))

                                    ' PPM and PCA replace the single stored payroll master and PCA
                                    ' record, so the last one in the stream wins. PCB, PCC, PCD
                                    ' and PCF records append.
                                    If strRecType.Trim = "PPM" Then
                                        _PPMRecrd = New M_PAYROLL_MASTER("Initialize")
                                        Dim strPPM As String = Mid(strInfo, intPos + 8, intRecLen)
                                        _PPMRecrd = _PPMRecrd.FromString(strPPM, EntryPoint._MySocketProxy.ServerDataType)
                                    End If

                                    If strRecType.Trim = "PCA" Then
                                        _PCARecord = New PCAREC("Initialize")
                                        Dim strPCA As String = Mid(strInfo, intPos + 8, intRecLen)
                                        _PCARecord = _PCARecord.FromString(strPCA, EntryPoint._MySocketProxy.ServerDataType)
                                    End If

                                    ' Each PCB adds one payline. Its fields are copied into a new
                                    ' payment keyed by this warrant's district, numeric SSN and
                                    ' year. A non-numeric SSN makes CInt throw into the inner
                                    ' Catch.
                                    If strRecType.Trim = "PCB" Then
                                        Dim pcb As New PCBREC("Initialize")
                                        Dim strPCB As String = Mid(strInfo, intPos + 8, intRecLen)
                                        pcb = pcb.FromString(strPCB, EntryPoint._MySocketProxy.ServerDataType)

                                        Dim intLines As Integer = 0
                                        If IsNothing(OriginalPaylines) = False Then
                                            intLines = OriginalPaylines.Length
                                        End If

                                        ' The resize grows the array by one, and intLines, the old
                                        ' length, is the index of the new slot.
                                        ReDim Preserve OriginalPaylines(intLines)
                                        OriginalPaylines(intLines) = New Payline

                                        Dim payment As New D_PAY_PAYMENT("Initialize")
                                        payment.PppDiSsn = District
                                        payment.PppSsn = CInt(SSN)
                                        payment.PppYrNo = Year
                                        payment.PppPosition = pcb.PcbPosition
                                        payment.PppContractType = pcb.PcbContractType
                                        payment.PppContractNum = pcb.PcbContractNum
                                        payment.PppContractEvent = pcb.PcbContractEvent
                                        payment.PppSeqNo = pcb.PcbSeqNo
                                        payment.PppRate = pcb.PcbRate
                                        payment.PppUnits = pcb.PcbUnits
                                        payment.PppRateType = pcb.PcbRateType
                                        payment.PppUnitType = pcb.PcbUnitType
                                        payment.PppPayType = pcb.PcbPayType
                                        payment.PppStaDedProfile = pcb.PcbStaDedProfile
                                        payment.PppPaySchedule = pcb.PcbPaySchedule
                                        payment.PppPayrollBeg = pcb.PcbPayrollBeg
                                        payment.PppPayrollEnd = pcb.PcbPayrollEnd
                                        payment.PppRetBase = pcb.PcbRetBase
                                        payment.PppRetCodes = pcb.PcbRetCodes
                                        payment.PppDateBegin = pcb.PcbDateBeginMdcy
                                        payment.PppDateEnd = pcb.PcbDateEndMdcy
                                        payment.PppContractPay = pcb.PcbContractPay
                                        payment.PppControlCtrl = pcb.PcbContractCtrl
                                        payment.PppContractAdj = pcb.PcbContractAdj
                                        payment.PppWorkSched = pcb.PcbWorkSched
                                        payment.PppUserField = pcb.PcbUserField
                                        payment.PppActive = pcb.PcbActive
                                        payment.PppDisposition = pcb.PcbDisposition
                                        payment.PppSui = pcb.PcbSui
                                        payment.PppBen = pcb.PcbBen
                                        payment.PppFicaGroup = pcb.PcbFicaGroup
                                        payment.PppPosFlag = pcb.PcbPosFlag
                                        payment.PppOvertimeType = pcb.PcbOvertimeType
                                        payment.PppPU = pcb.PcbPU
                                        payment.PppSource = pcb.PcbSource
                                        payment.PppCopied = pcb.PcbCopied
                                        payment.PppRetOverAdj = pcb.PcbRetOverAdj
                                        payment.PppPppcalcOverride = pcb.PcbPppcalcOverride
                                        payment.PppMf = pcb.PcbMf

                                        OriginalPaylines(intLines).PayPaymentRecord = payment
                                    End If

                                    If strRecType.Trim = "PCC" Then
                                        Dim pcc As New PCCREC("Initialize")
                                        Dim strPCC As String = Mid(strInfo, intPos + 8, intRecLen)
                                        pcc = pcc.FromString(strPCC, EntryPoint._MySocketProxy.ServerDataType)

                                        ' intLine counts up as the search goes and stops on the
                                        ' first payline whose PppSeqNo equals the account's; the
                                        ' account is appended to that payline. The search needs at
                                        ' least one earlier PCB, because For Each over a Nothing
                                        ' OriginalPaylines throws into the inner Catch.
                                        Dim intLine As Integer = -1
                                        For Each pl In OriginalPaylines
                                            intLine += 1
                                            If pl.PayPaymentRecord.PppSeqNo = pcc.PccSeqNo Then
                                                Exit For
                                            End If
                                        Next

                                        If intLine > -1 Then
                                            Try
                                                Dim intAccts As Integer = 0
                                                If IsNothing(OriginalPaylines(intLine).Accounts) = False Then
                                                    intAccts = OriginalPaylines(intLine).Accounts.Length
                                                End If

                                                ReDim Preserve OriginalPaylines(intLine).Accounts(intAccts)

                                                Dim acct As New D_PAY_ACCOUNT("Initialize")
                                                acct.PpaDiSsn = District
                                                acct.PpaSsn = CInt(SSN)
                                                acct.PpaYrNo = Year
                                                acct.PpaSeqNo = pcc.PccSeqNo
                                                acct.PpaAcctSeqNo = pcc.PccAcctSeqNo
                                                acct.PpaAcctclass = pcc.PccAcctclass
                                                acct.PpaPercent = pcc.PccPercent
                                                acct.PpaUnits = pcc.PccUnits
                                                acct.PpaFtdPaid = pcc.PccFtdPaid
                                                acct.PpaFtdUnits = pcc.PccFtdUnits
                                                acct.PpaActive = pcc.PccActive
                                                acct.PpaType = pcc.PccType
                                                acct.PpaSui = pcc.PccSui
                                                acct.PpaBen = pcc.PccBen
                                                acct.PpaFicaGroup = pcc.PccFicaGroup
                                                acct.PpaAdj = pcc.PccAdj
                                                acct.PpaTwin = pcc.PccTwin
                                                acct.PpaMf = pcc.PccMf

                                                OriginalPaylines(intLine).Accounts(intAccts) = acct
                                            Catch ex As Exception
                                            End Try
                                        End If
                                    End If

                                    ' A PCD record holds up to three deduction slots, and
                                    ' PcdVdCount says how many are filled. Each filled slot
                                    ' becomes one PAY_DEDUCTIONS appended to _PDRecord. For
                                    ' example, with 4 deductions already stored and a count of 2,
                                    ' slots 1 and 2 land at indices 4 and 5 and slot 3 is skipped.
                                    ' DiNo and DiSsn both receive the district.
                                    If strRecType.Trim = "PCD" Then
                                        Dim intDeds As Integer = 0
                                        If IsNothing(_PDRecord) = False Then
                                            intDeds = _PDRecord.Length
                                        End If

                                        Dim pcd As New PCDREC("Initialize")
                                        Dim strPCD As String = Mid(strInfo, intPos + 8, intRecLen)
                                        pcd = pcd.FromString(strPCD, EntryPoint._MySocketProxy.ServerDataType)

                                        If pcd.PcdVdCount > 0 Then
                                            ReDim Preserve _PDRecord(intDeds)
                                            _PDRecord(intDeds) = New PAY_DEDUCTIONS("Initialize")
                                            With _PDRecord(intDeds)
                                                .DiNo = District
                                                .DiSsn = District
                                                .Ssn = CInt(SSN)
                                                .Freq = pcd.PcdFreq_1
                                                .VdNo = pcd.PcdVdNo_1
                                                .EmpeAmount = pcd.PcdEmpeAmount_1
                                                .EmprAmount = pcd.PcdEmprAmount_1
                                                .IdentNo = pcd.PcdIdentNo_1
                                                .Subjectivity = pcd.PcdSubjectivity_1
                                                .LimitAmount = pcd.PcdLimitAmount_1
                                                .Kind = pcd.PcdType_1
                                                .Flag = pcd.PcdFlag_1
                                                .BalAmount = pcd.PcdBalAmount_1
                                                .Rule = pcd.PcdRule_1
                                                .DecBal = pcd.PcdDecBal_1
                                                .FlagRfu = pcd.PcdFlagRfu_1
                                                .MinAmount = pcd.PcdMinAmount_1
                                                .MaxAmount = pcd.PcdMaxAmount_1
                                                .Plan = pcd.PcdPlan_1
                                                .DateStart = pcd.PcdDateStart_1
                                                .DateEnd = pcd.PcdDateEnd_1
                                            End With
                                            intDeds += 1
                                        End If

                                        If pcd.PcdVdCount > 1 Then
                                            ReDim Preserve _PDRecord(intDeds)
                                            _PDRecord(intDeds) = New PAY_DEDUCTIONS("Initialize")
                                            With _PDRecord(intDeds)
                                                .DiNo = District
                                                .DiSsn = District
                                                .Ssn = CInt(SSN)
                                                .Freq = pcd.PcdFreq_2
                                                .VdNo = pcd.PcdVdNo_2
                                                .EmpeAmount = pcd.PcdEmpeAmount_2
                                                .EmprAmount = pcd.PcdEmprAmount_2
                                                .IdentNo = pcd.PcdIdentNo_2
                                                .Subjectivity = pcd.PcdSubjectivity_2
                                                .LimitAmount = pcd.PcdLimitAmount_2
                                                .Kind = pcd.PcdType_2
                                                .Flag = pcd.PcdFlag_2
                                                .BalAmount = pcd.PcdBalAmount_2
                                                .Rule = pcd.PcdRule_2
                                                .DecBal = pcd.PcdDecBal_2
                                                .FlagRfu = pcd.PcdFlagRfu_2
                                                .MinAmount = pcd.PcdMinAmount_2
                                                .MaxAmount = pcd.PcdMaxAmount_2
                                                .Plan = pcd.PcdPlan_2
                                                .DateStart = pcd.PcdDateStart_2
                                                .DateEnd = pcd.PcdDateEnd_2
                                            End With
                                            intDeds += 1
                                        End If

                                        If pcd.PcdVdCount > 2 Then
                                            ReDim Preserve _PDRecord(intDeds)
                                            _PDRecord(intDeds) = New PAY_DEDUCTIONS("Initialize")
                                            With _PDRecord(intDeds)
                                                .DiNo = District
                                                .DiSsn = District
                                                .Ssn = CInt(SSN)
                                                .Freq = pcd.PcdFreq_3
                                                .VdNo = pcd.PcdVdNo_3
                                                .EmpeAmount = pcd.PcdEmpeAmount_3
                                                .EmprAmount = pcd.PcdEmprAmount_3
                                                .IdentNo = pcd.PcdIdentNo_3
                                                .Subjectivity = pcd.PcdSubjectivity_3
                                                .LimitAmount = pcd.PcdLimitAmount_3
                                                .Kind = pcd.PcdType_3
                                                .Flag = pcd.PcdFlag_3
                                                .BalAmount = pcd.PcdBalAmount_3
                                                .Rule = pcd.PcdRule_3
                                                .DecBal = pcd.PcdDecBal_3
                                                .FlagRfu = pcd.PcdFlagRfu_3
                                                .MinAmount = pcd.PcdMinAmount_3
                                                .MaxAmount = pcd.PcdMaxAmount_3
                                                .Plan = pcd.PcdPlan_3
                                                .DateStart = pcd.PcdDateStart_3
                                                .DateEnd = pcd.PcdDateEnd_3
                                            End With
                                            intDeds += 1
                                        End If
                                    End If

                                    ' Finds its payline by sequence number, the same way PCC does.
                                    ' Step is zero-padded to 2 characters, and work calendar and
                                    ' work location to 4. For example, step 5 becomes "05" and
                                    ' location 12 becomes "0012".
                                    If strRecType.Trim = "PCF" Then
                                        Dim pcf As New PCFREC("Initialize")
                                        Dim strPCF As String = Mid(strInfo, intPos + 8, intRecLen)
                                        pcf = pcf.FromString(strPCF, EntryPoint._MySocketProxy.ServerDataType)

                                        Dim intPosLine As Integer = -1
                                        For Each pl In OriginalPaylines
                                            intPosLine += 1
                                            If pl.PayPaymentRecord.PppSeqNo = pcf.PcfSeqNo Then
                                                Exit For
                                            End If
                                        Next

                                        If intPosLine > -1 Then
                                            Dim position As New D_PAY_POSITION("Initialize")
                                            position.PpoDiSsn = District
                                            position.PpoSsn = CInt(SSN)
                                            position.PpoYrNo = Year
                                            position.PpoSeqNo = pcf.PcfSeqNo
                                            position.PpoPosSeqNo = pcf.PcfPosSeqNo
                                            position.PpoJobCode = pcf.PcfJobCode
                                            position.PpoSched = pcf.PcfSched
                                            position.PpoRange = pcf.PcfRange
                                            position.PpoStep = pcf.PcfStep.ToString.PadLeft(2, "0"c)
                                            position.PpoDaysYear = pcf.PcfDaysYear
                                            position.PpoHoursDay = pcf.PcfHoursDay
                                            position.PpoMonthsYear = pcf.PcfMonthsYear
                                            position.PpoFte = pcf.PcfFte
                                            position.PpoWorkCalendar = pcf.PcfWorkCalendar.ToString.PadLeft(4, "0"c)
                                            position.PpoWorkLocation = pcf.PcfWorkLocation.ToString.PadLeft(4, "0"c)
                                            position.PpoBuNo = pcf.PcfBuNo
                                            position.PpoClass = pcf.PcfClass
                                            position.PpoLinkage = pcf.PcfLinkage
                                            position.PpoDateStart = pcf.PcfDateStart
                                            position.PpoDateEnd = pcf.PcfDateEnd
                                            position.PpoPayBase = pcf.PcfPayBase
                                            position.PpoRetBase = pcf.PcfRetBase
                                            position.PpoPayBonus = pcf.PcfPayBonus
                                            position.PpoRetBonus = pcf.PcfRetBonus
                                            position.PpoPayBonusAddtl = pcf.PcfPayBonusAddtl
                                            position.PpoRetBonusAddtl = pcf.PcfRetBonusAddtl
                                            position.PpoPayBonusPercent = pcf.PcfPayBonusPercent
                                            position.PpoPayBonusPercentAmt = pcf.PcfPayBonusPctAmt
                                            position.PpoRetBonusPercentAmt = pcf.PcfRetBonusPctAmt

                                            OriginalPaylines(intPosLine).PositionRecord = position
                                        End If
                                    End If

                                    intPos = intPos + intRecLen + 8

                                End While

                            End If

                        Catch ex As Exception
                        End Try

                    Case "03"

                        CallSuccessful = True
                        booUnregister = True

                    Case "04"

                        CallSuccessful = False
                        ErrorMessage = strInfo.Trim
                        booUnregister = True

                End Select

            Catch ex As Exception

            Finally

                If booUnregister = True Then

                    '' handle the notification of events.
                    RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessGetReissueAddWarrantInfo
                    RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
                    _IsProcessing = False

                End If

            End Try

        End If

    End Sub
    ''' <summary>
    ''' Uses the same key as the mode request plus SequenceNumber zero-padded to 2, so it depends on
    ''' the mode reply having run. For example, sequence 7 becomes "07". It is sent as command 15
    ''' option 04.
    ''' </summary>
    Private Function GetReissueChangeWarrantInfo() As Boolean

        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = False

        AddHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessGetReissueChangeWarrantInfo
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = True

        CallSuccessful = False
        ErrorMessage = ""

        '' build record info so that it can be sent over
        Dim sTranInfo As New StringBuilder
        Dim RecInfoStr As String
        With sTranInfo
            .Append(District.PadLeft(3, "0"c))
            .Append(getFullYear(Year))
            .Append(WarrantNo.Trim.PadLeft(8, "0"c))
            .Append(SSN.PadLeft(9, "0"c))
            If Debugger.IsAttached Then
                .Append(SequenceNumber.ToString.PadLeft(2, "0"c))
            Else
                .Append(SequenceNumber.ToString.PadLeft(2, "0"c))
            End If
        End With

        RecInfoStr = sTranInfo.ToString

        '' make call
        Dim ServInfo = New ServerTaskInfo("GLD", "WARR", "GENERAL")
        _SearchSocket.SendCommand(ServInfo, New ServerCommandInfo(ServInfo, "15", "04", "00", "N", RecInfoStr))

        While _IsProcessing

            System.Windows.Forms.Application.DoEvents()

        End While

        Return CallSuccessful

    End Function
    Private Sub ProcessGetReissueChangeWarrantInfo(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        ' Unlike the add path, which copies fields from PCB, PCC, PCD and PCF records, this
        ' handler reads WR, PPM, PPP, PPA, PD and PPO records directly into their own types with
        ' FromString and the server data type. The framing and status codes are the same.
        If MH.strCmd = "15" And MH.strOption = "04" Then

            Dim intRecSize As Integer = CInt(MH.strRec_Size)
            Dim intNumRecs As Integer = CInt(MH.strNum_Recs)
            Dim booUnregister As Boolean = False

            Try

                Select Case MH.strStatus

                    Case "02"

                        Try

                            If intNumRecs > 0 Then

                                Dim intPos As Integer = 1

                                While intPos < intRecSize

                                    Dim strRecType As String = Mid(strInfo, intPos, 4)
                                    Dim intRecLen As Integer = CInt(Mid(strInfo, intPos + 4, 4))

                                    Select Case strRecType.Trim

                                        ' This record becomes _ChangedWarrant. Once its Ssn is
                                        ' set, WRRecord and UpdateHWDetail use it instead of the
                                        ' original warrant.
                                        Case "WR"

                                            _ChangedWarrant = New WARRANT("Initialize")
                                            Dim strWR As String = Mid(strInfo, intPos + 8, intRecLen)
                                            _ChangedWarrant = _ChangedWarrant.FromString(strWR, EntryPoint._MySocketProxy.ServerDataType)

                                        Case "PPM"

                                            PayrollMaster = New M_PAYROLL_MASTER("Initialize")
                                            Dim strPPM As String = Mid(strInfo, intPos + 8, intRecLen)
                                            PayrollMaster = PayrollMaster.FromString(strPPM, EntryPoint._MySocketProxy.ServerDataType)

                                        ' Each PPP adds one payline. Later PPA and PPO records
                                        ' find it by PppSeqNo, so they must come after it in the
                                        ' stream.
                                        Case "PPP"

                                            Dim intLines As Integer = 0
                                            If IsNothing(OriginalPaylines) = False Then
                                                intLines = OriginalPaylines.Length
                                            End If

                                            ReDim Preserve OriginalPaylines(intLines)
                                            OriginalPaylines(intLines) = New Payline
                                            OriginalPaylines(intLines).PayPaymentRecord = New D_PAY_PAYMENT("Initialize")

                                            Dim strPPP As String = Mid(strInfo, intPos + 8, intRecLen)
                                            OriginalPaylines(intLines).PayPaymentRecord = OriginalPaylines(intLines).PayPaymentRecord.FromString(strPPP, EntryPoint._MySocketProxy.ServerDataType)

                                        Case "PPA"

                                            Dim acct As New D_PAY_ACCOUNT("Initialize")
                                            Dim strPPA As String = Mid(strInfo, intPos + 8, intRecLen)
                                            acct = acct.FromString(strPPA, EntryPoint._MySocketProxy.ServerDataType)

                                            Dim intLine As Integer = -1
                                            For Each pl In OriginalPaylines
                                                intLine += 1
                                                If pl.PayPaymentRecord.PppSeqNo = acct.PpaSeqNo Then
                                                    Exit For
                                                End If
                                            Next

                                            If intLine > -1 Then
                                                Try
                                                    Dim intAccts As Integer = 0
                                                    If IsNothing(OriginalPaylines(intLine).Accounts) = False Then
                                                        intAccts = OriginalPaylines(intLine).Accounts.Length
                                                    End If

                                                    ReDim Preserve OriginalPaylines(intLine).Accounts(intAccts)

                                                    OriginalPaylines(intLine).Accounts(intAccts) = acct
                                                Catch ex As Exception
                                                End Try
                                            End If

                                        ' Each PD record appends one deduction, and no existing
                                        ' entry is replaced.
                                        Case "PD"

                                            Dim intDeds As Integer = 0
                                            If IsNothing(_PDRecord) = False Then
                                                intDeds = _PDRecord.Length
                                            End If

                                            ReDim Preserve _PDRecord(intDeds)
                                            _PDRecord(intDeds) = New PAY_DEDUCTIONS("Initialize")

                                            Dim strPD As String = Mid(strInfo, intPos + 8, intRecLen)
                                            _PDRecord(intDeds) = _PDRecord(intDeds).FromString(strPD, EntryPoint._MySocketProxy.ServerDataType)

                                        Case "PPO"

                                            Dim position As New D_PAY_POSITION("Initialize")
                                            Dim strPPO As String = Mid(strInfo, intPos + 8, intRecLen)
                                            position = position.FromString(strPPO, EntryPoint._MySocketProxy.ServerDataType)

                                            Dim intLine As Integer = -1
                                            For Each pl In OriginalPaylines
                                                intLine += 1
                                                If pl.PayPaymentRecord.PppSeqNo = position.PpoSeqNo Then
                                                    Exit For
                                                End If
                                            Next

                                            If intLine > -1 Then
                                                OriginalPaylines(intLine).PositionRecord = position
                                            End If

                                    End Select

                                    ' Moves past the 8 header characters and the data, using the
                                    ' same framing as the add path.
                                    intPos = intPos + intRecLen + 8

                                End While

                            End If

                        Catch ex As Exception
                        End Try

                    Case "03"

                        CallSuccessful = True
                        booUnregister = True

                    Case "04"

                        CallSuccessful = False
                        ErrorMessage = strInfo.Trim
                        booUnregister = True

                End Select

            Catch ex As Exception

            Finally

                If booUnregister = True Then

                    '' handle the notification of events.
                    RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessGetReissueChangeWarrantInfo
                    RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
                    _IsProcessing = False

                End If

            End Try

        End If

    End Sub

    Friend Function PassPayrollEdits(table() As EditRules) As Boolean

        _booEditsOkay = False
        _EditErrors = Nothing
        ' Each call clears the outcome, any previous errors and the error counter, so EditErrors
        ' afterwards reflects this call only.
        _ErrorCount = -1

        ' A Nothing table passes without a server call. Otherwise the method returns True only if
        ' the server answers "No errors found"; error records or a failed call leave it False,
        ' with any errors in EditErrors.
        If IsNothing(table) = True Then

            Return True

        End If

        EntryPoint._HRSCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        EntryPoint._HRSCB.ResetRecords()
        EntryPoint._HRSCB.SuppressStatus = False

        Dim sRecs As String = String.Empty

        Try

            Dim sbEditRecs As New StringBuilder
            With sbEditRecs

                ' HR requests pad the district to 2 characters, whereas warrant requests use 3.
                ' The buffer is district and year, then "PL" and "09", then 14 characters per
                ' rule, then 20 spaces, padded to 728. For example, 3 rules give 2+2+2+2+42+20 =
                ' 70 characters before padding. PadRight never shortens, so more than 50 rules
                ' produce a buffer longer than 728.
                .Append(District.PadLeft(2, "0"c))
                .Append(Year.PadLeft(2, "0"c))

                .Append("PL")

                .Append("09")

                For i = 0 To UBound(table)
                    .Append(table(i).FieldID.PadRight(4, " "c))
                    .Append(table(i).FieldValue.PadRight(10, " "c))
                Next

                .Append(Space(20))

            End With

            sRecs = sbEditRecs.ToString.PadRight(728, " "c)

        Catch ex As Exception
        End Try

        AddHandler EntryPoint._HRSCB.NotifyProcessCommand, AddressOf ProcessPayrollEdits
        AddHandler EntryPoint._HRSCB.NotifyServerTimeout, AddressOf HandleTimeout


        _HRSearchSocket = EntryPoint._HRSocketProxy
        _HRSearchSocket.TaskInfo = New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        Dim CommandInfo = New ServerCommandInfo(_HRSearchSocket.TaskInfo, "13", "04", "00", "N", sRecs)


        _IsProcessing = True

        With _HRSearchSocket
            .CommandInfo = CommandInfo
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        While _IsProcessing
            Application.DoEvents()
        End While

        Return _booEditsOkay

    End Function
    Private Sub ProcessPayrollEdits(sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, strInfo As String, ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        ' Status 01 and 02 keep the wait going, and 03 ends it. Status 04 and any other status
        ' also end it, leaving _booEditsOkay False unless "No errors found" had already arrived.
        If MH.strCmd = "13" And MH.strOption = "04" Then

            Dim intRecSize As Integer = CInt(MH.strRec_Size)
            Dim intNumRecs As Integer = CInt(MH.strNum_Recs)
            Dim booUnregister As Boolean = False

            Select Case MH.strStatus

                Case "01"

                    _IsProcessing = True

                Case "02"

                    If strInfo.Trim = "No errors found" Then

                        _booEditsOkay = True

                    Else
                        ' Error records are 89 characters each: the type in the first character,
                        ' the class in the next two and the text in the following 66, with the
                        ' last 20 not read. For example, record 2 starts at 1+89 = 90, so its
                        ' class is at 91 and 92. Records keep appending across several 02
                        ' messages.
                        Dim I As Integer = 1
                        Dim IncValue As Integer = 89

                        For j = 1 To intNumRecs

                            _ErrorCount += 1

                            ReDim Preserve _EditErrors(_ErrorCount)

                            _EditErrors(_ErrorCount).ErrorType = Mid(strInfo, I, 1)
                            _EditErrors(_ErrorCount).ErrorClass = Mid(strInfo, I + 1, 2)
                            _EditErrors(_ErrorCount).ErrorText = Trim(Mid(strInfo, I + 3, 66))

                            I = I + IncValue

                        Next

                    End If

                    _IsProcessing = True

                Case "03"

                    _IsProcessing = False
                    booUnregister = True

                Case "04"

                    '' something went wrong.  For now, just let everything go.
                    _IsProcessing = False
                    booUnregister = True

                Case Else

                    _IsProcessing = False
                    booUnregister = True

            End Select

            If booUnregister = True Then

                RemoveHandler EntryPoint._HRSCB.NotifyProcessCommand, AddressOf ProcessPayrollEdits
                RemoveHandler EntryPoint._HRSCB.NotifyServerTimeout, AddressOf HandleTimeout
                _IsProcessing = False

            End If

        End If

    End Sub
    ''' <summary>
    ''' Get the Retirement State
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function GetRetirementState() As String
        ' Sends command 12 option 20 with an empty record. The answer is whatever
        ' ProcessGetRetirementState puts in _ReturnedValue.
        _ReturnedValue = ""

        EntryPoint._HRSCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        EntryPoint._HRSCB.ResetRecords()
        EntryPoint._HRSCB.SuppressStatus = False

        Dim sRecs As String = ""

        '' handle the notification of events.
        AddHandler EntryPoint._HRSCB.NotifyProcessCommand, AddressOf ProcessGetRetirementState
        AddHandler EntryPoint._HRSCB.NotifyServerTimeout, AddressOf HandleTimeout

        _HRSearchSocket = EntryPoint._HRSocketProxy
        _HRSearchSocket.TaskInfo = New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        Dim CommandInfo = New ServerCommandInfo(_HRSearchSocket.TaskInfo, "12", "20", "00", "N", sRecs)
        _IsProcessing = True

        With _HRSearchSocket
            .CommandInfo = CommandInfo
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        While _IsProcessing
            Application.DoEvents()
        End While

        '' if state is "CA" or blank, then return "CA"
        If _ReturnedValue.Trim = "" Then
            _ReturnedValue = "CA"
        End If

        Return _ReturnedValue

    End Function
    Private Sub ProcessGetRetirementState(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        If MH.strCmd = "12" And MH.strOption = "20" Then

            Dim intRecSize As Integer = CInt(MH.strRec_Size)
            Dim intNumRecs As Integer = CInt(MH.strNum_Recs)
            Dim booUnregister As Boolean = False

            Select Case MH.strStatus

                Case "01"

                    _IsProcessing = True

                Case "02"

                    ' Only the first two characters of the data message are kept. A later 02
                    ' message would overwrite them.
                    _ReturnedValue = Mid(strInfo, 1, 2)
                    _IsProcessing = True

                Case "03"

                    _IsProcessing = False
                    booUnregister = True

                Case "04"

                    _IsProcessing = False
                    booUnregister = True

                Case Else

                    _IsProcessing = False
                    booUnregister = True

            End Select

            ' The handlers are detached whenever the status has ended the wait, which covers 03,
            ' 04 and any unrecognised status.
            If _IsProcessing = False Then
                RemoveHandler EntryPoint._HRSCB.NotifyProcessCommand, AddressOf ProcessGetRetirementState
                RemoveHandler EntryPoint._HRSCB.NotifyServerTimeout, AddressOf HandleTimeout
                _IsProcessing = False
            End If

        End If

    End Sub
    Friend Function GetStaDeductions() As M_STA_DEDUCTIONS()

        ' This request caches the reply and listens for NotifyReceiveComplete, so the handler runs
        ' once, after all records have arrived, and reads them from _HRSCB.Records. Status
        ' messages are suppressed. The result is Nothing when no rows come back or the status is
        ' not 03.
        EntryPoint._HRSCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._HRSCB.ResetRecords()
        EntryPoint._HRSCB.SuppressStatus = True

        AddHandler EntryPoint._HRSCB.NotifyReceiveComplete, AddressOf ProcessGetStaDeductions
        AddHandler EntryPoint._HRSCB.NotifyServerTimeout, AddressOf HandleTimeout

        Dim sRecs As String = ""

        _HRSearchSocket = EntryPoint._HRSocketProxy
        _HRSearchSocket.TaskInfo = New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        Dim CommandInfo = New ServerCommandInfo(_HRSearchSocket.TaskInfo, "04", "56", "00", "N", sRecs)
        _IsProcessing = True

        _GetStatDedResult = Nothing

        With _HRSearchSocket
            .CommandInfo = CommandInfo
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        While _IsProcessing
            Application.DoEvents()
        End While

        Return _GetStatDedResult

    End Function
    Private Sub ProcessGetStaDeductions(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        If MH.strCmd = "04" And MH.strOption = "56" Then

            Dim strRecords() As String = EntryPoint._HRSCB.Records

            ' An empty reply shows up as a Nothing first slot in the cached records, and the
            ' handler exits before splitting anything.
            If strRecords(LBound(strRecords)) Is Nothing Then

                '' if no data returned from server then just exit.

                _IsProcessing = False

                Return

            End If

            ' The cached text is split into rows of the size given in the reply header. Each row
            ' is then cut to M_STA_DEDUCTIONS's size for the server data type before parsing, so
            ' any extra characters in a row are ignored.
            Dim sRecords() As String = SplitRecords(strRecords, CInt(MH.strRec_Size))

            Try

                Select Case MH.strStatus

                    Case "03"

                        Dim RowSize As Integer = TELTANORSystem.Databases.PERPAY.M_STA_DEDUCTIONS.GetSize(EntryPoint._MySocketProxy.ServerDataType)

                        '' resize array before doing anything.
                        ReDim _GetStatDedResult(UBound(sRecords))

                        Dim i1 As Integer = 0

                        For i = 0 To UBound(sRecords)

                            Dim Element As TELTANORSystem.Databases.PERPAY.M_STA_DEDUCTIONS = Nothing
                            Dim row As String = Mid(sRecords(i), 1, RowSize)

                            Element = Element.FromString(row, EntryPoint._MySocketProxy.ServerDataType)

                            _GetStatDedResult(i1) = Element

                            i1 += 1

                        Next

                    Case "04", "05"

                End Select

            Catch ex As Exception
            End Try

            '' handle the notification of events.
            RemoveHandler EntryPoint._HRSCB.NotifyReceiveComplete, AddressOf ProcessGetStaDeductions
            RemoveHandler EntryPoint._HRSCB.NotifyServerTimeout, AddressOf HandleTimeout

            _IsProcessing = False

        End If

    End Sub
    ''' <summary>
    ''' Sends the parameters' ToString record as command 14 option 01 and waits for
    ''' ProcessCannedWarrant. The outcome is written onto the same object the caller passed, which
    ''' is returned through ByRef, and CallSuccessful is also the return value.
    ''' </summary>
    Public Function AddCannedWarrant(ByRef parms As AddCannedWarrantParms) As Boolean

        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True

        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessCannedWarrant
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = True
        _AddCannedWarrantParms = parms

        parms.CallSuccessful = False
        parms.ErrorMessage = ""

        Dim RecInfo As String = parms.ToString

        Dim ServInfo = New ServerTaskInfo("GLD", "WARR", "GENERAL")

        _SearchSocket.SendCommand(ServInfo, New ServerCommandInfo(ServInfo, "14", "01", "00", "N", RecInfo))

        While _IsProcessing

            System.Windows.Forms.Application.DoEvents()

        End While

        parms = _AddCannedWarrantParms   '' just to make sure it goes back.

        Return parms.CallSuccessful

    End Function
    Private Sub ProcessCannedWarrant(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        ' The handlers are detached before the status is read. Only 03 and 04 change the
        ' parameters; any other status leaves CallSuccessful False from before the send. Finally
        ' ends the wait whatever the status.
        If MH.strCmd = "14" And MH.strOption = "01" Then

            Try

                '' handle the notification of events.
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessCannedWarrant
                RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

                Select Case MH.strStatus

                    Case "03"

                        _AddCannedWarrantParms.CallSuccessful = True

                    Case "04"

                        _AddCannedWarrantParms.CallSuccessful = False
                        _AddCannedWarrantParms.ErrorMessage = strInfo.Trim

                End Select

            Catch ex As Exception

            Finally

                _IsProcessing = False

            End Try

        End If

    End Sub
    ''' <summary>
    ''' Works like AddCannedWarrant but sends command 15 option 05, and its outcome arrives through
    ''' ProcessChangeCannedWarrant.
    ''' </summary>
    Public Function ChangeCannedWarrant(ByRef parms As ChangeCannedWarrantParms) As Boolean

        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True

        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessChangeCannedWarrant
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = True
        _ChangeCannedWarrantParms = parms

        parms.CallSuccessful = False
        parms.ErrorMessage = ""

        Dim RecInfo As String = parms.ToString

        Dim ServInfo = New ServerTaskInfo("GLD", "WARR", "GENERAL")

        _SearchSocket.SendCommand(ServInfo, New ServerCommandInfo(ServInfo, "15", "05", "00", "N", RecInfo))


        While _IsProcessing

            System.Windows.Forms.Application.DoEvents()

        End While

        parms = _ChangeCannedWarrantParms   '' just to make sure it goes back.

        Return parms.CallSuccessful

    End Function
    Private Sub ProcessChangeCannedWarrant(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        ' Follows the same pattern as ProcessCannedWarrant, but filters on 15/05 and writes to
        ' _ChangeCannedWarrantParms.
        If MH.strCmd = "15" And MH.strOption = "05" Then
            Try
                '' handle the notification of events.
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessChangeCannedWarrant
                RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

                Select Case MH.strStatus

                    Case "03"

                        _ChangeCannedWarrantParms.CallSuccessful = True

                    Case "04"

                        _ChangeCannedWarrantParms.CallSuccessful = False
                        _ChangeCannedWarrantParms.ErrorMessage = strInfo.Trim

                End Select

            Catch ex As Exception

            Finally

                _IsProcessing = False

            End Try

        End If


    End Sub
    ''' <summary>
    ''' This function will carry out the steps necessary to update the HWDetailRecords for the current warrant that is being either added, modified, or inspected.  All we 
    ''' really need to do in this function is call the batch function to make sure that everything is uploaded/added/replaced. 
    ''' </summary>
    ''' <param name="CancelDate"></param>
    ''' <param name="Description"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function UpdateHWDetail(CancelDate As Date, Description As String) As Boolean

        ''' We need to locate the date range that the warrant established in the file, then update the detail to use the file.

        '' init the Begin step of transaction

        If BeginHWDetailUpdate() = True Then

            ' Records go out inside one begin and end pair, each as its own round trip. The first
            ' send that fails returns False at once, so EndHWDetailUpdate is not called after a
            ' partial upload. The PPA loop and the PD loop treat Nothing as empty, but
            ' OriginalPaylines itself must not be Nothing.
            If IsNothing(WRRecord) = False Then
                If IsNothing(WRRecord.DiNo) = False Then

                    ' CancelDate and Description are stored on the warrant that WRRecord returns,
                    ' using the same test as its getter. That same warrant is then serialised
                    ' below as the WR record.
                    If IsNothing(_ChangedWarrant) = True OrElse IsNothing(_ChangedWarrant.Ssn) = True Then

                        _OriginalWarrant.DateStamp = CancelDate
                        _OriginalWarrant.Desc = Description

                    Else

                        _ChangedWarrant.DateStamp = CancelDate
                        _ChangedWarrant.Desc = Description

                    End If

                    Dim RecLen = TELTANORSystem.Databases.GLDSYS.WARRANT.GetSize(_SearchSocket.ServerDataType)

                    Dim Rec = WRRecord.AsString(_SearchSocket.ServerDataType)
                    If Me.SendHWDetailRecords("WR", RecLen, Rec) = False Then
                        Return False
                    End If

                End If
            End If

            '' Update PayrollMaster
            If IsNothing(PayrollMaster) = False AndAlso IsNothing(PayrollMaster.PpmSsn) = False Then
                ' Only characters 101 to 235 of the payroll master string are sent, with the
                ' length fixed at 135 rather than taken from GetSize. A payroll master whose
                ' PpmSsn is Nothing is not sent.
                Dim RecLen = 135

                Dim Rec = Mid(Me.PayrollMaster.AsString(_SearchSocket.ServerDataType), 101, 135)
                If Me.SendHWDetailRecords("PPM", RecLen, Rec) = False Then
                    Return False
                End If
            End If


            '' write out payment and account data.

            For Each item In Me.OriginalPaylines

                ' A payment whose record or DiSsn key is Nothing is skipped. Its accounts are
                ' still sent by the loop that follows.
                If IsNothing(item.PayPaymentRecord) = False Then
                    If IsNothing(item.PayPaymentRecord.PppDiSsn) = False Then
                        Dim RecLen = TELTANORSystem.Databases.PERPAY.D_PAY_PAYMENT.GetSize(_SearchSocket.ServerDataType)

                        Dim Rec = item.PayPaymentRecord.AsString(_SearchSocket.ServerDataType)
                        If Me.SendHWDetailRecords("PPP", RecLen, Rec) = False Then
                            Return False
                        End If

                    End If
                End If

                ' Each payline's accounts follow right after its payment record. Positions go in a
                ' separate pass after all deductions. A payline without accounts sends none.
                For Each acct In If(item.Accounts, New D_PAY_ACCOUNT() {})

                    Dim RecLen = TELTANORSystem.Databases.PERPAY.D_PAY_ACCOUNT.GetSize(_SearchSocket.ServerDataType)

                    Dim Rec = acct.AsString(_SearchSocket.ServerDataType)
                    If Me.SendHWDetailRecords("PPA", RecLen, Rec) = False Then
                        Return False
                    End If

                Next

            Next

            '' write out PayrollDeductions
            For Each item In If(Me.PDRecords, New PAY_DEDUCTIONS() {})

                Dim RecLen = TELTANORSystem.Databases.PERPAY.PAY_DEDUCTIONS.GetSize(_SearchSocket.ServerDataType)

                Dim Rec = item.AsString(_SearchSocket.ServerDataType)
                If Me.SendHWDetailRecords("PD", RecLen, Rec) = False Then
                    Return False
                End If

            Next

            '' write out Payroll Account data for PCB
            For Each item In Me.OriginalPaylines

                ' Positions are sent in a pass after all deductions. A position whose record or
                ' PpoDiSsn key is Nothing is skipped.
                If IsNothing(item.PositionRecord) = False Then
                    If IsNothing(item.PositionRecord.PpoDiSsn) = False Then
                        Dim RecLen = TELTANORSystem.Databases.PERPAY.D_PAY_POSITION.GetSize(_SearchSocket.ServerDataType)

                        Dim Rec = item.PositionRecord.AsString(_SearchSocket.ServerDataType)
                        If Me.SendHWDetailRecords("PPO", RecLen, Rec) = False Then
                            Return False
                        End If

                    End If
                End If

            Next

            '' end transaction to make sure everything goes into place.

            If EndHWDetailUpdate() = False Then
                Return False
            End If

            Return True

        End If

        Return False

    End Function
    ''' <summary>
    ''' Opens the update with command 15 option 01. The key is the district, the year (padded to 2
    ''' before getFullYear), the warrant number, the SSN and the 2-digit SequenceNumber. For
    ''' example, district "5" with sequence 7 starts "005" and ends "07".
    ''' </summary>
    Private Function BeginHWDetailUpdate() As Boolean

        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True

        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessBeginHWDetailUpdate
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        CallSuccessful = False
        ErrorMessage = ""

        _IsProcessing = True
        Dim RecInfoStr As String = String.Empty

        Try

            '' build record info so that it can be sent over
            Dim sTranInfo As New StringBuilder
            With sTranInfo
                .Append(Me.District.PadLeft(3, "0"c))
                .Append(getFullYear(Me.Year.PadLeft(2, "0"c)))
                .Append(Me.WarrantNo.Trim.PadLeft(8, "0"c))
                .Append(Me.SSN.PadLeft(9, "0"c))
                .Append(Me.SequenceNumber.ToString.PadLeft(2, "0"c))

                RecInfoStr = .ToString

            End With

        Catch ex As Exception
        End Try

        '' make call
        Dim ServInfo = New ServerTaskInfo("GLD", "WARR", "GENERAL")
        _SearchSocket.SendCommand(ServInfo, New ServerCommandInfo(ServInfo, "15", "01", "00", "N", RecInfoStr))

        While _IsProcessing

            System.Windows.Forms.Application.DoEvents()

        End While

        Return CallSuccessful

    End Function
    Private Sub ProcessBeginHWDetailUpdate(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        ' Follows the same reply pattern as the other cached warrant-socket requests: detach
        ' first, map status 03 to success and 04 to failure with the reply text, and end the wait
        ' in Finally.
        If MH.strCmd = "15" And MH.strOption = "01" Then

            Try

                '' handle the notification of events.
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessBeginHWDetailUpdate
                RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

                Select Case MH.strStatus

                    Case "03"

                        CallSuccessful = True

                    Case "04"

                        CallSuccessful = False
                        ErrorMessage = strInfo.Trim

                End Select

            Catch ex As Exception

            Finally

                _IsProcessing = False

            End Try

        End If

    End Sub
    ''' <summary>
    ''' Send record to the HAND WARRANT presence.
    ''' </summary>
    ''' <param name="RecType"></param>
    ''' <param name="RecLength"></param>
    ''' <param name="Rec"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SendHWDetailRecords(RecType As String, RecLength As Integer, Rec As String) As Boolean

        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True

        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessSendHWDetailRecords
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        CallSuccessful = False
        ErrorMessage = ""

        _IsProcessing = True
        Dim RecInfoStr As String = String.Empty

        Try

            '' build record info so that it can be sent over
            Dim sTranInfo As New StringBuilder
            With sTranInfo
                ' The framing mirrors the embedded records that the load handlers parse: the type
                ' space-padded to 4, the length zero-padded to 4, then the data. For example, type
                ' "PD" with length 250 gives "PD  0250" followed by the record. CallSuccessful
                ' reports only this one record.
                .Append(RecType.PadRight(4, " "c))
                .Append(RecLength.ToString.PadLeft(4, "0"c))
                .Append(Rec)

                RecInfoStr = .ToString

            End With

        Catch ex As Exception
        End Try

        '' make call
        Dim ServInfo = New ServerTaskInfo("GLD", "WARR", "GENERAL")
        _SearchSocket.SendCommand(ServInfo, New ServerCommandInfo(ServInfo, "15", "02", "00", "N", RecInfoStr))

        While _IsProcessing

            System.Windows.Forms.Application.DoEvents()

        End While

        Return CallSuccessful

    End Function
    Private Sub ProcessSendHWDetailRecords(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        ' The filter on option 02 keeps the begin, end and delete replies, which share command 15,
        ' from ending this wait.
        If MH.strCmd = "15" And MH.strOption = "02" Then

            Try

                '' handle the notification of events.
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessSendHWDetailRecords
                RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

                Select Case MH.strStatus

                    Case "03"

                        CallSuccessful = True

                    Case "04"

                        CallSuccessful = False
                        ErrorMessage = strInfo.Trim

                End Select

            Catch ex As Exception

            Finally

                _IsProcessing = False

            End Try

        End If

    End Sub
    ''' <summary>
    ''' Close out the transaction.  Make sure that all records are included.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function EndHWDetailUpdate() As Boolean

        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True

        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessEndHWDetailUpdate
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        CallSuccessful = False
        ErrorMessage = ""

        _IsProcessing = True
        Dim RecInfoStr As String = ""

        '' make call
        Dim ServInfo = New ServerTaskInfo("GLD", "WARR", "GENERAL")
        ' Sends command 15 option 03 with no payload. Success is decided only by the status 03 or
        ' 04 that ProcessEndHWDetailUpdate sees.
        _SearchSocket.SendCommand(ServInfo, New ServerCommandInfo(ServInfo, "15", "03", "00", "N", RecInfoStr))

        While _IsProcessing

            System.Windows.Forms.Application.DoEvents()

        End While

        Return CallSuccessful

    End Function
    Private Sub ProcessEndHWDetailUpdate(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        If MH.strCmd = "15" And MH.strOption = "03" Then

            Try

                '' handle the notification of events.
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessEndHWDetailUpdate
                RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

                Select Case MH.strStatus

                    Case "03"

                        CallSuccessful = True

                    Case "04"

                        CallSuccessful = False
                        ErrorMessage = strInfo.Trim

                End Select

            Catch ex As Exception

            Finally

                _IsProcessing = False

            End Try

        End If

    End Sub
    ''' <summary>
    ''' Uses the same key as BeginHWDetailUpdate but sends option 06. It runs on its own, outside
    ''' any begin and end pair.
    ''' </summary>
    Public Function DeleteHWDetailRecords() As Boolean

        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True

        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessDeleteHWDetailRecords
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        CallSuccessful = False
        ErrorMessage = ""

        _IsProcessing = True
        Dim RecInfoStr As String = String.Empty

        Try

            '' build record info so that it can be sent over
            Dim sTranInfo As New StringBuilder
            With sTranInfo
                .Append(Me.District.PadLeft(3, "0"c))
                .Append(getFullYear(Me.Year.PadLeft(2, "0"c)))
                .Append(Me.WarrantNo.Trim.PadLeft(8, "0"c))
                .Append(Me.SSN.PadLeft(9, "0"c))
                .Append(Me.SequenceNumber.ToString.PadLeft(2, "0"c))

                RecInfoStr = .ToString

            End With

        Catch ex As Exception
        End Try

        '' make call
        Dim ServInfo = New ServerTaskInfo("GLD", "WARR", "GENERAL")
        _SearchSocket.SendCommand(ServInfo, New ServerCommandInfo(ServInfo, "15", "06", "00", "N", RecInfoStr))

        While _IsProcessing

            System.Windows.Forms.Application.DoEvents()

        End While

        Return CallSuccessful

    End Function
    Private Sub ProcessDeleteHWDetailRecords(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        ' Follows the same reply handling as the other 15-series handlers, filtered on option 06.
        If MH.strCmd = "15" And MH.strOption = "06" Then

            Try

                '' handle the notification of events.
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessDeleteHWDetailRecords
                RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

                Select Case MH.strStatus

                    Case "03"

                        CallSuccessful = True

                    Case "04"

                        CallSuccessful = False
                        ErrorMessage = strInfo.Trim

                End Select

            Catch ex As Exception

            Finally

                _IsProcessing = False

            End Try

        End If

    End Sub
    ''' <summary>
    ''' Sends the reissue parameters as command 14 option 03. The outcome is written back onto the
    ''' caller's object, as in AddCannedWarrant.
    ''' </summary>
    Public Function AddHWDetialReissueIdentical(ByRef parms As AddHWDetialReissueIdenticalParms) As Boolean

        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True

        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessAddHWDetialReissueIdentical
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = True
        _AddHWDetialReissueIdenticalParms = parms

        parms.CallSuccessful = False
        parms.ErrorMessage = ""

        Dim RecInfo As String = parms.ToString

        Dim ServInfo = New ServerTaskInfo("GLD", "WARR", "GENERAL")

        _SearchSocket.SendCommand(ServInfo, New ServerCommandInfo(ServInfo, "14", "03", "00", "N", RecInfo))


        While _IsProcessing

            System.Windows.Forms.Application.DoEvents()

        End While

        parms = _AddHWDetialReissueIdenticalParms   '' just to make sure it goes back.

        Return parms.CallSuccessful

    End Function
    Private Sub ProcessAddHWDetialReissueIdentical(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        ' Any status other than 03 or 04 leaves CallSuccessful False from before the send, and
        ' Finally still ends the wait.
        If MH.strCmd = "14" And MH.strOption = "03" Then

            Try

                '' handle the notification of events.
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessAddHWDetialReissueIdentical
                RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

                Select Case MH.strStatus

                    Case "03"

                        _AddHWDetialReissueIdenticalParms.CallSuccessful = True

                    Case "04"

                        _AddHWDetialReissueIdenticalParms.CallSuccessful = False
                        _AddHWDetialReissueIdenticalParms.ErrorMessage = strInfo.Trim

                End Select

            Catch ex As Exception

            Finally

                _IsProcessing = False

            End Try

        End If

    End Sub

    Public Function GetSPEPValidationInfo(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, parms As SPEPValidationRequest) As SPEPValidationInfo

        ' Unlike the other requests, this one first waits for any request already in flight, so it
        ' does not reset the callback object or the busy flag under that request.
        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While

        '' CALL ID:              11-29
        '' RECORD LENGTH:        00035
        '' 
        '' SEND RECORD:
        '' SET TYPE OF RECORDS:  11-29  
        ''     DATA FILE ID:     HR
        ''     RECORD TYPE:      PL
        ''     RECORD VERSION:   1.12.1
        ''     
        ''       FIELD           POSITION    LENGTH      NOTES
        ''       DIST            000-002     (0003)      WITH LEADING ZEROS
        ''       YEAR            003-006     (0004)
        ''       PAY SCHEDULE    007-012     (0006)
        ''       SP              013-014     (0002)
        ''       EP              015-016     (0002)
        ''       RFU             017-034
        ''       TOTAL RECORD LENGTH =       0035
        ''
        '' RETURN RECORD LENGTH: 0119
        '' if successful,  00        record length will be 119  + RFU = 20
        '' if failure,     error code and error text
        ''
        ''       Field                   Position    Length  Notes
        ''       Dist                    000-002     0003    with leading zeros
        ''       FY                      003-006     0004    CCYY
        ''       Pay Schedule            007-012     0006    
        ''       SP                      013-014     0002    
        ''       EP                      015-016     0002    
        ''       Error code              017-018     0002    
        ''       Error Text              019-098     0080    
        ''       RFU                     119-118     0020    
        ''       TOTAL RECORD LENGTH =           =   0119

        Dim toPass = parms.ToString()

        EntryPoint._HRSCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._HRSCB.ResetRecords()
        EntryPoint._HRSCB.SuppressStatus = True

        AddHandler EntryPoint._HRSCB.NotifyReceiveComplete, AddressOf ProcessGetSPEPValidationInfo
        AddHandler EntryPoint._HRSCB.NotifyServerTimeout, AddressOf HandleTimeout

        ' The request goes out on the socket passed in, but the reply is watched on
        ' EntryPoint._HRSCB. The passed socket must therefore report through that callback object
        ' for the wait to end.
        SearchSocket.TaskInfo = New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        Dim CommandInfo = New ServerCommandInfo(SearchSocket.TaskInfo, "11", "29", "00", "N", toPass)

        _IsProcessing = True

        ' The result is cleared before sending, so Nothing comes back when the reply is not status
        ' 03 or has no cached record.
        _getSPEPValidationInfo = Nothing

        With SearchSocket
            .CommandInfo = CommandInfo
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        While _IsProcessing

            System.Windows.Forms.Application.DoEvents()

        End While

        ' The handler normally detaches itself already. These removals run again after the wait,
        ' and each is wrapped in its own Try.
        Try
            RemoveHandler EntryPoint._HRSCB.NotifyReceiveComplete, AddressOf ProcessGetSPEPValidationInfo
        Catch ex As Exception

        End Try
        Try
            RemoveHandler EntryPoint._HRSCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try

        Return _getSPEPValidationInfo
    End Function
    Private _getSPEPValidationInfo As SPEPValidationInfo
    Private Sub ProcessGetSPEPValidationInfo(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        Dim strRecords() As String = Nothing

        Select Case MH.strCmd

            Case "11"

                Select Case MH.strOption


                    Case "29"
                        ' Any status for 11/29 ends the wait. Only status 03 with a non-Nothing
                        ' first cached record produces a result, parsed by SPEPValidationInfo from
                        ' that first record.
                        Select Case MH.strStatus

                            Case "03"

                                RemoveHandler EntryPoint._HRSCB.NotifyReceiveComplete, AddressOf ProcessGetSPEPValidationInfo
                                RemoveHandler EntryPoint._HRSCB.NotifyServerTimeout, AddressOf HandleTimeout
                                strRecords = EntryPoint._HRSCB.Records

                                If IsNothing(strRecords(LBound(strRecords))) = False Then
                                    Me._getSPEPValidationInfo = New SPEPValidationInfo(strRecords(0))
                                End If

                            Case Else

                                RemoveHandler EntryPoint._HRSCB.NotifyReceiveComplete, AddressOf ProcessGetSPEPValidationInfo
                                RemoveHandler EntryPoint._HRSCB.NotifyServerTimeout, AddressOf HandleTimeout

                        End Select

                        _IsProcessing = False

                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Requests the program option record keyed by the district zero-padded to 2. The initial 10
    ''' spaces in sRecInfoStr are replaced by that key. _ProgOptDist is recorded before the request
    ''' is sent, so the flag properties do not fetch again for this district even if the reply
    ''' brings no data.
    ''' </summary>
    Friend Function GetProgramOptionRecord() As String

        EntryPoint._HRSCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        EntryPoint._HRSCB.ResetRecords()
        EntryPoint._HRSCB.SuppressStatus = False

        Dim sRecInfoStr As String = ""

        Try
            '' Build Record Information to be sent.
            sRecInfoStr = sRecInfoStr.PadRight(10, " "c)


            ' YOU ONLY HAVE TO WORRY ABOUT BUILDING THE KEY TO THE RECORD


            Dim sbKeyStr As New StringBuilder
            With sbKeyStr
                .Append(District.PadLeft(2, "0"c))
                _ProgOptDist = District

                sRecInfoStr = sbKeyStr.ToString
            End With

            '' after the record has been built, then submit the record to be processed.

        Catch ex As Exception

        End Try

        '' handle the notification of events.
        AddHandler EntryPoint._HRSCB.NotifyProcessCommand, AddressOf ProcessProgramOptionRecord
        AddHandler EntryPoint._HRSCB.NotifyServerTimeout, AddressOf HandleTimeout

        _HRSearchSocket = EntryPoint._HRSocketProxy
        _HRSearchSocket.TaskInfo = New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        Dim CommandInfo = New ServerCommandInfo(_HRSearchSocket.TaskInfo, "03", "02", "00", "N", sRecInfoStr)

        _IsProcessing = True

        With _HRSearchSocket
            .CommandInfo = CommandInfo
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        ' The return value is an empty string in every case. Callers use this method for its
        ' effect on _USEMDAFlag and _EditFUOBFlag.
        While _IsProcessing
            Application.DoEvents()
        End While

        '' if we get here, then unable to process command, so return blank.
        Return ""

    End Function
    Private Sub ProcessProgramOptionRecord(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        If MH.strCmd = "03" And MH.strOption = "02" Then

            Dim intRecSize As Integer = CInt(MH.strRec_Size)
            Dim intNumRecs As Integer = CInt(MH.strNum_Recs)
            Dim booUnregister As Boolean = False

            Select Case MH.strStatus

                ' Status 01 resets both flags, so a reply with no 02 data leaves USEMDAFlag False
                ' and EditFUOBFlag a space.
                Case "01"

                    _IsProcessing = True
                    _USEMDAFlag = ""
                    _EditFUOBFlag = " "

                Case "02"

                    ' The flag positions depend on the server data type. When it is "MPE" the
                    ' flags are read at characters 17 and 19; otherwise at 18 and 20, one
                    ' character further along.
                    If EntryPoint._MySocketProxy.ServerDataType.Trim = "MPE" Then

                        _USEMDAFlag = Mid(strInfo, 17, 1)
                        _EditFUOBFlag = Mid(strInfo, 19, 1)


                    Else

                        _USEMDAFlag = Mid(strInfo, 18, 1)
                        _EditFUOBFlag = Mid(strInfo, 20, 1)

                    End If

                    _IsProcessing = True

                Case "03"

                    _IsProcessing = False
                    booUnregister = True

                Case "04"

                    _IsProcessing = False
                    booUnregister = True

                Case Else

                    _IsProcessing = False
                    booUnregister = True

            End Select

            If _IsProcessing = False Then
                '' handle the notification of events.

                RemoveHandler EntryPoint._HRSCB.NotifyProcessCommand, AddressOf ProcessProgramOptionRecord
                RemoveHandler EntryPoint._HRSCB.NotifyServerTimeout, AddressOf HandleTimeout
                _IsProcessing = False

            End If

        End If

    End Sub
    ''' <summary>
    ''' Sends the account class request as command 15 option 01 on the HR socket; its handler is
    ''' attached to _HRSCB, so it does not see the warrant socket's 15/01 begin reply. Status 04
    ''' returns Nothing with opErrInfo set to the raw reply text. Status 03 with no records returns
    ''' Nothing with opErrInfo Nothing.
    ''' </summary>
    Friend Function GetAccountClassValidationInfo(parms As AccountClassValidationInfoRequestBuffer, ByRef opErrInfo As String) As AccountClassValidationInfo()

        Dim toPass As String = parms.ToString()

        EntryPoint._HRSCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._HRSCB.ResetRecords()
        EntryPoint._HRSCB.SuppressStatus = False

        AddHandler EntryPoint._HRSCB.NotifyReceiveComplete, AddressOf ProcessGetAccountClassValidationInfo
        AddHandler EntryPoint._HRSCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = True
        _getAccountClassValidationInfoResult = Nothing
        _getAccountClassValidationInfoErr = Nothing

        _HRSearchSocket = EntryPoint._HRSocketProxy
        _HRSearchSocket.TaskInfo = New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        _HRSearchSocket.SendCommand(New ServerCommandInfo(_HRSearchSocket.TaskInfo, "15", "01", "00", "N", toPass))

        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While

        Try
            RemoveHandler EntryPoint._HRSCB.NotifyReceiveComplete, AddressOf ProcessGetAccountClassValidationInfo
        Catch ex As Exception

        End Try
        Try
            RemoveHandler EntryPoint._HRSCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try

        opErrInfo = _getAccountClassValidationInfoErr
        Return _getAccountClassValidationInfoResult

    End Function
    Private Sub ProcessGetAccountClassValidationInfo(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        Dim intRecSize As Integer = CInt(MH.strRec_Size)
        Dim intNumRecs As Integer = CInt(MH.strNum_Recs)
        Dim strRecords() As String = Nothing

        Select Case MH.strCmd

            Case "15"

                Select Case MH.strOption

                    Case "01"

                        Select Case MH.strStatus

                            Case "03"

                                RemoveHandler EntryPoint._HRSCB.NotifyReceiveComplete, AddressOf ProcessGetAccountClassValidationInfo
                                RemoveHandler EntryPoint._HRSCB.NotifyServerTimeout, AddressOf HandleTimeout
                                strRecords = EntryPoint._HRSCB.Records

                                Dim sRecords() As String = Nothing
                                ' The cached text is split into records of the size given in the
                                ' reply header. Each record is turned into one
                                ' AccountClassValidationInfo, in reply order.
                                If intNumRecs >= 1 Then
                                    sRecords = SplitRecords(strRecords, intRecSize)
                                    _getAccountClassValidationInfoResult = AccountClassValidationInfo.FromStringArray(sRecords)
                                End If

                                _IsProcessing = False

                            Case "04"

                                RemoveHandler EntryPoint._HRSCB.NotifyReceiveComplete, AddressOf ProcessGetAccountClassValidationInfo
                                RemoveHandler EntryPoint._HRSCB.NotifyServerTimeout, AddressOf HandleTimeout
                                _getAccountClassValidationInfoErr = strInfo

                                _IsProcessing = False

                        End Select

                End Select

        End Select

    End Sub
    ''' <summary>
    ''' Requests the object ranges as command 11 option 25. After the wait it clears the main form's
    ''' status text, because status messages were not suppressed for this call. The error and result
    ''' follow the same rules as GetAccountClassValidationInfo.
    ''' </summary>
    Friend Function GetAccountClassObjectRange(parms As AccountClassObjectRangeRequestBuffer, ByRef opErrInfo As String) As AccountClassObjectRange

        Dim toPass As String = parms.ToString()

        EntryPoint._HRSCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._HRSCB.ResetRecords()
        EntryPoint._HRSCB.SuppressStatus = False

        AddHandler EntryPoint._HRSCB.NotifyReceiveComplete, AddressOf ProcessGetAccountClassObjectRange
        AddHandler EntryPoint._HRSCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = True
        _getAccountClassObjectRangeResult = Nothing
        _getAccountClassObjectRangeErr = Nothing

        _HRSearchSocket = EntryPoint._HRSocketProxy
        _HRSearchSocket.TaskInfo = New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        _HRSearchSocket.SendCommand(New ServerCommandInfo(_HRSearchSocket.TaskInfo, "11", "25", "00", "N", toPass))

        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While

        Try
            RemoveHandler EntryPoint._HRSCB.NotifyReceiveComplete, AddressOf ProcessGetAccountClassObjectRange
        Catch ex As Exception

        End Try
        Try
            RemoveHandler EntryPoint._HRSCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try

        EntryPoint._mainForm.DisplayStatus(Nothing)

        opErrInfo = _getAccountClassObjectRangeErr
        Return _getAccountClassObjectRangeResult

    End Function
    Private Sub ProcessGetAccountClassObjectRange(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        Dim strRecords() As String = Nothing

        Select Case MH.strCmd

            Case "11"

                Select Case MH.strOption

                    Case "25"

                        Select Case MH.strStatus

                            Case "03"

                                RemoveHandler EntryPoint._HRSCB.NotifyReceiveComplete, AddressOf ProcessGetAccountClassObjectRange
                                RemoveHandler EntryPoint._HRSCB.NotifyServerTimeout, AddressOf HandleTimeout
                                strRecords = EntryPoint._HRSCB.Records

                                ' Only the first cached record is parsed. A reply without one
                                ' leaves the result Nothing even though the status was 03.
                                If IsNothing(strRecords(LBound(strRecords))) = False Then
                                    _getAccountClassObjectRangeResult = AccountClassObjectRange.FromString(strRecords(0))
                                End If

                                _IsProcessing = False

                            Case "04"

                                RemoveHandler EntryPoint._HRSCB.NotifyReceiveComplete, AddressOf ProcessGetAccountClassObjectRange
                                RemoveHandler EntryPoint._HRSCB.NotifyServerTimeout, AddressOf HandleTimeout
                                _getAccountClassObjectRangeErr = strInfo

                                _IsProcessing = False

                        End Select

                End Select

        End Select

    End Sub
    ''' <summary>
    ''' Detaches every warrant-socket and HR-socket handler this class registers. It is not known which
    ''' request timed out, and removing an unattached handler has no effect.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)

        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessSendHWDetailRecords
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessDeleteHWDetailRecords
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessBeginHWDetailUpdate
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessEndHWDetailUpdate
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessChangeCannedWarrant
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessCannedWarrant
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessGetReissueAddWarrantInfo
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessGetReissueChangeWarrantInfo
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessGetWarrantModeAndSeqInfo
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        RemoveHandler EntryPoint._HRSCB.NotifyProcessCommand, AddressOf ProcessPayrollEdits
        RemoveHandler EntryPoint._HRSCB.NotifyProcessCommand, AddressOf ProcessGetRetirementState
        RemoveHandler EntryPoint._HRSCB.NotifyProcessCommand, AddressOf ProcessProgramOptionRecord
        RemoveHandler EntryPoint._HRSCB.NotifyReceiveComplete, AddressOf ProcessGetStaDeductions
        RemoveHandler EntryPoint._HRSCB.NotifyReceiveComplete, AddressOf ProcessGetSPEPValidationInfo
        RemoveHandler EntryPoint._HRSCB.NotifyReceiveComplete, AddressOf ProcessGetAccountClassValidationInfo
        RemoveHandler EntryPoint._HRSCB.NotifyReceiveComplete, AddressOf ProcessGetAccountClassObjectRange
        RemoveHandler EntryPoint._HRSCB.NotifyServerTimeout, AddressOf HandleTimeout

        ' Clearing the flag ends whichever wait loop is running. That method then returns its
        ' current result, which for the warrant-socket requests is the CallSuccessful False set
        ' before sending.
        _IsProcessing = False

    End Sub
#End Region


#End Region

    ''' <summary>
    ''' Builds the request sent by GetAccountClassValidationInfo. The header is 2 for district, 2
    ''' for FY, 3 for the class count, 80 for the security parameters, 1 for the edit flag and 49
    ''' reserved, which is 137 characters. After the header, each account class takes a 46-character
    ''' slot.
    ''' </summary>
    Friend Class AccountClassValidationInfoRequestBuffer
        Public ReadOnly Property AcctClassNumbers As String()
            Get
                Return Me._acctClassNumbers
            End Get
        End Property
        Public ReadOnly Property DiNo As String
            Get
                Return _diNo
            End Get
        End Property
        Public ReadOnly Property FI0002SecurityParms As String
            Get
                Return Me._FI0002SecurityParms
            End Get
        End Property
        Public ReadOnly Property EditFuObj As String
            Get
                Return Me._EditFuObj
            End Get
        End Property

        Public ReadOnly Property FY As String
            Get
                Return Me._FY
            End Get
        End Property
        Public ReadOnly Property NoOfAccountClasses As Integer
            Get
                Return Me._noOfAccountClasses
            End Get
        End Property
        Private Sub New()
        End Sub
        Public Sub New(ByVal theDist As String, ByVal theFY As String,
                        ByVal acctClasses As String(),
                       Optional ByVal theEditFuObj As String = " ")
            Me._diNo = theDist
            Me._FY = theFY
            Me._acctClassNumbers = acctClasses
            If acctClasses IsNot Nothing Then
                Me._noOfAccountClasses = acctClasses.Length
            End If
            ' PadRight(1) only fills an empty value with a space. A Nothing argument throws here,
            ' ending construction.
            Me._EditFuObj = theEditFuObj.PadRight(1, " "c)
        End Sub
        Public Overrides Function ToString() As String
            Dim sb As New StringBuilder(AccountClassValidationInfoRequestBuffer.BUFFERSIZE)
            With sb
                .Append(GetFixedLengthString(Me._diNo, 2, "0"c, False))
                .Append(GetFixedLengthString(Me._FY, 2, "0"c, False))
                .Append(GetFixedLengthString(Me._noOfAccountClasses.ToString(), 3, "0"c, False))
                .Append(Me._FI0002SecurityParms)
                .Append(Me._EditFuObj)
                .Append(Me._RFU)
                ' With no classes, the count is sent as "000" followed by one blank 46-character
                ' slot. For example, two classes give 137+92 = 229 characters and Nothing gives
                ' 137+46 = 183. BUFFERSIZE is only the builder's starting capacity.
                If Me._acctClassNumbers IsNot Nothing Then
                    For Each ac As String In Me._acctClassNumbers
                        .Append(GetFixedLengthString(ac, 46, " "c, True))
                    Next
                Else
                    .Append(Space(46))
                End If

            End With
            Return sb.ToString()
        End Function
        Private _diNo As String
        Private _FY As String
        Private _noOfAccountClasses As Integer = 0
        Private _FI0002SecurityParms As String = Space(80)
        Private _EditFuObj As String = Space(1)
        Private _RFU As String = Space(49)
        Private _acctClassNumbers As String()
        Private Shared ReadOnly BUFFERSIZE As Integer = 4637
    End Class
    '*****************************************************************
    ' Class for account class validation info
    '*****************************************************************
    Friend Class AccountClassValidationInfo
        Public Sub New()
        End Sub
        Public Overrides Function ToString() As String
            ' ErrText is not trimmed, so it carries its padding. For example, number "A1", text
            ' "BAD" and code "0001" give "A1 - BAD" plus the text's trailing spaces, then " (Err
            ' Code: 0001)".
            Return AccountClassNumber.Trim() + " - " + ErrText + " (Err Code: " + ErrCode.Trim() + ")"
        End Function
        Public Shared Function FromString(ByVal theString As String) As AccountClassValidationInfo
            Dim obj As New AccountClassValidationInfo()
            ' A blank string, or one shorter than 120 characters, gives an object whose fields are
            ' all Nothing. A Nothing argument throws on Trim instead.
            If String.IsNullOrEmpty(theString.Trim()) Then
                Return obj
            ElseIf theString.Length < AccountClassValidationInfo.BUFFERSIZE Then
                Return obj
            End If
            obj._accountClassNumber = theString.Substring(0, 46)
            obj._errCode = theString.Substring(46, 4)
            obj._errText = theString.Substring(50, 50)
            Return obj
        End Function
        ''' <summary>
        ''' Produces one entry per input string, in the same order. A Nothing array gives Nothing
        ''' rather than an empty array.
        ''' </summary>
        Public Shared Function FromStringArray(ByVal theStringArray As String()) As AccountClassValidationInfo()
            If theStringArray Is Nothing Then
                Return Nothing
            End If
            Dim accArray(UBound(theStringArray)) As AccountClassValidationInfo
            For i = 0 To UBound(theStringArray)
                accArray(i) = FromString(theStringArray(i))
            Next
            Return accArray
        End Function
        Public ReadOnly Property AccountClassNumber As String
            Get
                Return _accountClassNumber
            End Get
        End Property
        Dim _accountClassNumber As String
        Public ReadOnly Property ErrCode As String
            Get
                Return _errCode
            End Get
        End Property
        Dim _errCode As String
        Public ReadOnly Property ErrText As String
            Get
                Return _errText
            End Get
        End Property
        Dim _errText As String
        Dim _RFU As String = Space(20)
        Private Shared ReadOnly BUFFERSIZE As Integer = 120
    End Class

    ''' <summary>
    ''' The 24-character request for command 11 option 25: district and FY, each 2 characters with
    ''' "0" as the fill character, then 20 reserved spaces.
    ''' </summary>
    Friend Class AccountClassObjectRangeRequestBuffer
        Private Sub New()
        End Sub
        Public Sub New(ByVal theDist As String, ByVal theFY As String)
            Me._diNo = theDist
            Me._FY = theFY
        End Sub
        Public Overrides Function ToString() As String
            Dim sb As New StringBuilder(AccountClassObjectRangeRequestBuffer.BUFFERSIZE)
            sb.Append(GetFixedLengthString(Me._diNo, 2, "0"c, False))
            sb.Append(GetFixedLengthString(Me._FY, 2, "0"c, False))
            sb.Append(Me._RFU)
            Return sb.ToString()
        End Function
        Private _diNo As String
        Private _FY As String
        Private _RFU As String = Space(20)
        Public Shared ReadOnly BUFFERSIZE As Integer = 2 + 2 + 20 ' 24
    End Class

    ''' <summary>
    ''' The reply to command 11 option 25. It is read as three 8-character objects, 12 pay objects
    ''' of 8 characters, 10 pay types of 4 characters, and two 8-character travel bounds, using
    ''' offsets 0 to 175. The string must still be at least 226 characters long, or every field
    ''' stays Nothing.
    ''' </summary>
    Friend Class AccountClassObjectRange
        Public Sub New()
        End Sub
        Public Shared Function FromString(ByVal theString As String) As AccountClassObjectRange
            Dim obj As New AccountClassObjectRange()
            If String.IsNullOrEmpty(theString.Trim()) Then
                Return obj
            ElseIf theString.Length < AccountClassObjectRange.BUFFERSIZE Then
                Return obj
            End If
            obj._payObjectBeginRange = theString.Substring(0, 8)
            obj._payObjectEndRange = theString.Substring(8, 8)
            obj._pyLiabObject = theString.Substring(16, 8)
            ' Characters 24 to 119 hold 12 pay objects of 8 characters, and characters 120 to 159
            ' hold 10 pay types of 4 characters. Each block is split into an array of that element
            ' width.
            obj._payObjectValues = SplitStringIntoFixedSizeStringArray(theString.Substring(24, 96), 8)
            obj._payTypeValues = SplitStringIntoFixedSizeStringArray(theString.Substring(120, 40), 4)
            obj._apTravelBeginObjectRange = theString.Substring(160, 8)
            obj._apTravelEndObjectRange = theString.Substring(168, 8)
            Return obj
        End Function
        Public ReadOnly Property ApTravelBeginObjectRange As String
            Get
                Return Me._apTravelBeginObjectRange
            End Get
        End Property
        ''' <summary>
        ''' Each Int property passes the stored text through ExtractIntegerFromString every time it
        ''' is read. Nothing is cached.
        ''' </summary>
        Public ReadOnly Property ApTravelBeginObjectRangeInt As Integer
            Get
                Return ExtractIntegerFromString(Me._apTravelBeginObjectRange)
            End Get
        End Property
        Public ReadOnly Property ApTravelEndObjectRange As String
            Get
                Return Me._apTravelEndObjectRange
            End Get
        End Property
        Public ReadOnly Property ApTravelEndObjectRangeInt As Integer
            Get
                Return ExtractIntegerFromString(Me._apTravelEndObjectRange)
            End Get
        End Property
        Public ReadOnly Property PayObjectBeginRange As String
            Get
                Return Me._payObjectBeginRange
            End Get
        End Property
        Public ReadOnly Property PayObjectBeginRangeInt As Integer
            Get
                Return ExtractIntegerFromString(Me._payObjectBeginRange)
            End Get
        End Property
        Public ReadOnly Property PayObjectEndRange As String
            Get
                Return Me._payObjectEndRange
            End Get
        End Property
        Public ReadOnly Property PayObjectEndRangeInt As Integer
            Get
                Return ExtractIntegerFromString(Me._payObjectEndRange)
            End Get
        End Property
        Public ReadOnly Property PayObjectValues As String()
            Get
                Return Me._payObjectValues
            End Get
        End Property
        Public ReadOnly Property PayObjectValuesInt As Integer()
            Get
                ' Blank entries are skipped, so the result can be shorter than PayObjectValues and
                ' its indexes do not line up with it. For example, a value, then a blank, then
                ' another value gives two integers. When every entry is blank the result is
                ' Nothing, not an empty array.
                If Me._payObjectValues Is Nothing Then Return Nothing
                Dim i() As Integer = Nothing
                Dim iLength As Integer = 0
                For Each s As String In Me._payObjectValues
                    If Not String.IsNullOrEmpty(s.Trim()) Then
                        ReDim Preserve i(iLength)
                        i(iLength) = ExtractIntegerFromString(s)
                        iLength += 1
                    End If
                Next
                Return i
            End Get
        End Property
        Public ReadOnly Property PayTypeValues As String()
            Get
                Return Me._payTypeValues
            End Get
        End Property
        Public ReadOnly Property PyLiabObject As String
            Get
                Return Me._pyLiabObject
            End Get
        End Property
        Public ReadOnly Property PyLiabObjectInt As Integer
            Get
                Return ExtractIntegerFromString(Me._pyLiabObject)
            End Get
        End Property
        ' ACCOUNT CLASS PAYROLL OBJECT RANGES AND PAY TYPES. 
        Dim _payObjectBeginRange As String
        ' ACCOUNT CLASS PAYROLL OBJECT RANGES AND PAY TYPES. 
        Dim _payObjectEndRange As String
        ' ACCOUNT CLASS PAY LIABILITY OBJECT. 
        Dim _pyLiabObject As String
        Dim _payObjectValues As String()
        Dim _payTypeValues As String()
        ' ACCOUNT CLASS TRAVEL RANGES 
        Dim _apTravelBeginObjectRange As String
        ' ACCOUNT CLASS TRAVEL RANGES 
        Dim _apTravelEndObjectRange As String
        Dim _RFU As String = Space(50)
        Public Shared ReadOnly BUFFERSIZE As Integer = 226
    End Class
End Class
