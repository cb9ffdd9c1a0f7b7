' Produces an independent copy of a HandWarrantManager.Payline by building new payment, account
' and position records and copying each property across one by one. The three parts are handled in
' turn, and each is copied only when the source has it. A part that is Nothing, or an account
' array with no entries, is left unset on the copy, so it keeps whatever a new Payline starts
' with. The copy gets its own record objects, so changing a property on them does not change the
' source's records. Property values are assigned as they are, with no conversion.
Imports TELTANOR.Data
Imports TELTANORSystem
Imports TELTANORSystem.Databases.PERPAY

''' <summary>
''' Shared helpers only; ClonePayline needs no instance and keeps no state between calls.
''' </summary>
Public Class Utility

    ''' <summary>
    ''' objSource itself must not be Nothing, because its properties are read with no check; only
    ''' its three parts are tested for Nothing.
    ''' </summary>
    Public Shared Function ClonePayline(ByVal objSource As HandWarrantManager.Payline) As HandWarrantManager.Payline
        ' The result starts as a fresh Payline, and each section below fills it in only when the
        ' matching source part exists.
        Dim payLine As HandWarrantManager.Payline = New HandWarrantManager.Payline()

        ' acct stays Nothing until the first account is copied, then grows by one slot per source
        ' account.
        Dim acct As D_PAY_ACCOUNT()
        ' Starting at -1 means the first increment gives index 0, so ReDim acct(0) makes a
        ' one-element array; three source accounts leave acctCounter at 2 and acct with length 3.
        Dim acctCounter As Integer = -1

        ' copy PayPaymentRecord
        If Not IsNothing(objSource.PayPaymentRecord) Then

            ' Local alias so the long copy list below reads from a single variable.
            Dim oldPayPaymentRecord As D_PAY_PAYMENT = objSource.PayPaymentRecord

            ' Built with the same "init" argument as the other record types; any property not
            ' assigned below keeps the value that constructor gives it.
            Dim newPayPaymentRecord As D_PAY_PAYMENT = New D_PAY_PAYMENT("init")
            ' Each property is copied by hand, so a property added to D_PAY_PAYMENT later must
            ' also get a line here, or the clone silently keeps the constructor's value for it.
            newPayPaymentRecord.PppActive = oldPayPaymentRecord.PppActive
            newPayPaymentRecord.PppAuditDate = oldPayPaymentRecord.PppAuditDate
            newPayPaymentRecord.PppAuditId = oldPayPaymentRecord.PppAuditId
            newPayPaymentRecord.PppAuditTime = oldPayPaymentRecord.PppAuditTime
            newPayPaymentRecord.PppBen = oldPayPaymentRecord.PppBen
            newPayPaymentRecord.PppContractAdj = oldPayPaymentRecord.PppContractAdj
            newPayPaymentRecord.PppContractEvent = oldPayPaymentRecord.PppContractEvent
            newPayPaymentRecord.PppContractNum = oldPayPaymentRecord.PppContractNum
            newPayPaymentRecord.PppContractPay = oldPayPaymentRecord.PppContractPay
            newPayPaymentRecord.PppContractType = oldPayPaymentRecord.PppContractType
            newPayPaymentRecord.PppControlCtrl = oldPayPaymentRecord.PppControlCtrl
            newPayPaymentRecord.PppCopied = oldPayPaymentRecord.PppCopied
            newPayPaymentRecord.PppDateBegin = oldPayPaymentRecord.PppDateBegin
            newPayPaymentRecord.PppDateEnd = oldPayPaymentRecord.PppDateEnd
            newPayPaymentRecord.PppDisposition = oldPayPaymentRecord.PppDisposition
            newPayPaymentRecord.PppDiSsn = oldPayPaymentRecord.PppDiSsn
            newPayPaymentRecord.PppFicaGroup = oldPayPaymentRecord.PppFicaGroup
            newPayPaymentRecord.PppFtdAccruedAmount = oldPayPaymentRecord.PppFtdAccruedAmount
            newPayPaymentRecord.PppFtdEarnedAmount = oldPayPaymentRecord.PppFtdEarnedAmount
            newPayPaymentRecord.PppMf = oldPayPaymentRecord.PppMf
            newPayPaymentRecord.PppOvertimeRate1 = oldPayPaymentRecord.PppOvertimeRate1
            newPayPaymentRecord.PppOvertimeRate2 = oldPayPaymentRecord.PppOvertimeRate2
            newPayPaymentRecord.PppOvertimeType = oldPayPaymentRecord.PppOvertimeType
            newPayPaymentRecord.PppPayrollBeg = oldPayPaymentRecord.PppPayrollBeg
            newPayPaymentRecord.PppPayrollEnd = oldPayPaymentRecord.PppPayrollEnd
            newPayPaymentRecord.PppPaySchedule = oldPayPaymentRecord.PppPaySchedule
            newPayPaymentRecord.PppPayType = oldPayPaymentRecord.PppPayType
            newPayPaymentRecord.PppPosFlag = oldPayPaymentRecord.PppPosFlag
            newPayPaymentRecord.PppPosition = oldPayPaymentRecord.PppPosition
            newPayPaymentRecord.PppPppcalcOverride = oldPayPaymentRecord.PppPppcalcOverride
            newPayPaymentRecord.PppPU = oldPayPaymentRecord.PppPU
            newPayPaymentRecord.PppRate = oldPayPaymentRecord.PppRate
            newPayPaymentRecord.PppRateType = oldPayPaymentRecord.PppRateType
            newPayPaymentRecord.PppRetBase = oldPayPaymentRecord.PppRetBase
            newPayPaymentRecord.PppRetCodes = oldPayPaymentRecord.PppRetCodes
            newPayPaymentRecord.PppRetOverAdj = oldPayPaymentRecord.PppRetOverAdj
            newPayPaymentRecord.PppSeqNo = oldPayPaymentRecord.PppSeqNo
            newPayPaymentRecord.PppSource = oldPayPaymentRecord.PppSource
            newPayPaymentRecord.PppSsn = oldPayPaymentRecord.PppSsn
            newPayPaymentRecord.PppSsn0 = oldPayPaymentRecord.PppSsn0
            newPayPaymentRecord.PppStaDedProfile = oldPayPaymentRecord.PppStaDedProfile
            newPayPaymentRecord.PppStateMinSalary = oldPayPaymentRecord.PppStateMinSalary
            newPayPaymentRecord.PppSui = oldPayPaymentRecord.PppSui
            newPayPaymentRecord.PppUnits = oldPayPaymentRecord.PppUnits
            newPayPaymentRecord.PppUnitType = oldPayPaymentRecord.PppUnitType
            newPayPaymentRecord.PppUserField = oldPayPaymentRecord.PppUserField
            newPayPaymentRecord.PppWorkSched = oldPayPaymentRecord.PppWorkSched
            newPayPaymentRecord.PppYrNo = oldPayPaymentRecord.PppYrNo

            ' The copy is attached only after every property is set, so the payline never holds a
            ' half-filled payment record.
            payLine.PayPaymentRecord = newPayPaymentRecord

            ' Only the local alias is cleared; the source payline still holds its payment record.
            oldPayPaymentRecord = Nothing

        End If

        ' copy accounts
        If Not IsNothing(objSource.Accounts) Then

            ' With an empty array the loop is skipped and Accounts on the copy is never assigned;
            ' it does not become an empty array.
            If objSource.Accounts.Length > 0 Then

                Dim oldAcct As D_PAY_ACCOUNT

                ' Accounts are visited in array order, so the clone keeps the source's ordering:
                ' source index n becomes clone index n.
                For Each oldAcct In objSource.Accounts

                    acctCounter += 1

                    ' Preserve keeps the accounts already copied; without it each resize would
                    ' drop the earlier entries and leave only the last one set.
                    ReDim Preserve acct(acctCounter)

                    ' Each slot gets a newly constructed record, so the copy and the source share
                    ' no account objects and a later edit to one is not seen through the other.
                    acct(acctCounter) = New D_PAY_ACCOUNT("init")

                    ' As with the payment record, this is an explicit per-property list;
                    ' properties of D_PAY_ACCOUNT not named here keep the "init" constructor's
                    ' values.
                    acct(acctCounter).PpaAcctclass = oldAcct.PpaAcctclass
                    acct(acctCounter).PpaAcctSeqNo = oldAcct.PpaAcctSeqNo
                    acct(acctCounter).PpaActive = oldAcct.PpaActive
                    acct(acctCounter).PpaAdj = oldAcct.PpaAdj
                    acct(acctCounter).PpaAuditDate = oldAcct.PpaAuditDate
                    acct(acctCounter).PpaAuditId = oldAcct.PpaAuditId
                    acct(acctCounter).PpaAuditTime = oldAcct.PpaAuditTime
                    acct(acctCounter).PpaBen = oldAcct.PpaBen
                    acct(acctCounter).PpaDiSsn = oldAcct.PpaDiSsn
                    acct(acctCounter).PpaFicaGroup = oldAcct.PpaFicaGroup
                    acct(acctCounter).PpaFtdPaid = oldAcct.PpaFtdPaid
                    acct(acctCounter).PpaFtdUnits = oldAcct.PpaFtdUnits
                    acct(acctCounter).PpaMf = oldAcct.PpaMf
                    acct(acctCounter).PpaPercent = oldAcct.PpaPercent
                    acct(acctCounter).PpaSeqNo = oldAcct.PpaSeqNo
                    acct(acctCounter).PpaSource = oldAcct.PpaSource
                    acct(acctCounter).PpaSsn = oldAcct.PpaSsn
                    acct(acctCounter).PpaSsn0 = oldAcct.PpaSsn0
                    acct(acctCounter).PpaSui = oldAcct.PpaSui
                    acct(acctCounter).PpaTwin = oldAcct.PpaTwin
                    acct(acctCounter).PpaType = oldAcct.PpaType
                    acct(acctCounter).PpaUnits = oldAcct.PpaUnits
                    acct(acctCounter).PpaYrNo = oldAcct.PpaYrNo

                Next

                ' Assigned once after the loop, when acct holds every copied account; this line is
                ' reached only when at least one account was copied.
                payLine.Accounts = acct

            End If

        End If

        ' copy PositionRecord
        If Not IsNothing(objSource.PositionRecord) Then

            ' Local alias for the source position record, used only while its properties are
            ' copied.
            Dim oldPositionRecord As D_PAY_POSITION = objSource.PositionRecord

            ' Same pattern as the payment record: construct with "init", then overwrite each
            ' listed property.
            Dim newPositionRecord As D_PAY_POSITION = New D_PAY_POSITION("init")
            ' Every listed property is copied, including PpoPositNoDoNotUse; a property left out
            ' of this list keeps the "init" constructor's value on the clone.
            newPositionRecord.PpoActive = oldPositionRecord.PpoActive
            newPositionRecord.PpoAuditDate = oldPositionRecord.PpoAuditDate
            newPositionRecord.PpoAuditId = oldPositionRecord.PpoAuditId
            newPositionRecord.PpoAuditTime = oldPositionRecord.PpoAuditTime
            newPositionRecord.PpoBonusCode = oldPositionRecord.PpoBonusCode
            newPositionRecord.PpoBonusPay = oldPositionRecord.PpoBonusPay
            newPositionRecord.PpoBonusRateType = oldPositionRecord.PpoBonusRateType
            newPositionRecord.PpoBonusRet = oldPositionRecord.PpoBonusRet
            newPositionRecord.PpoBuNo = oldPositionRecord.PpoBuNo
            newPositionRecord.PpoCellType = oldPositionRecord.PpoCellType
            newPositionRecord.PpoCellValue = oldPositionRecord.PpoCellValue
            newPositionRecord.PpoClass = oldPositionRecord.PpoClass
            newPositionRecord.PpoContractEvent = oldPositionRecord.PpoContractEvent
            newPositionRecord.PpoContractNo = oldPositionRecord.PpoContractNo
            newPositionRecord.PpoContractRev = oldPositionRecord.PpoContractRev
            newPositionRecord.PpoContractType = oldPositionRecord.PpoContractType
            newPositionRecord.PpoDateEnd = oldPositionRecord.PpoDateEnd
            newPositionRecord.PpoDateStart = oldPositionRecord.PpoDateStart
            newPositionRecord.PpoDaysYear = oldPositionRecord.PpoDaysYear
            newPositionRecord.PpoDiSsn = oldPositionRecord.PpoDiSsn
            newPositionRecord.PpoFte = oldPositionRecord.PpoFte
            newPositionRecord.PpoFteCode = oldPositionRecord.PpoFteCode
            newPositionRecord.PpoHoursDay = oldPositionRecord.PpoHoursDay
            newPositionRecord.PpoJobCode = oldPositionRecord.PpoJobCode
            newPositionRecord.PpoLinkage = oldPositionRecord.PpoLinkage
            newPositionRecord.PpoManualCompute = oldPositionRecord.PpoManualCompute
            newPositionRecord.PpoMonthsYear = oldPositionRecord.PpoMonthsYear
            newPositionRecord.PpoPayBase = oldPositionRecord.PpoPayBase
            newPositionRecord.PpoPayBaseOver = oldPositionRecord.PpoPayBaseOver
            newPositionRecord.PpoPayBonus = oldPositionRecord.PpoPayBonus
            newPositionRecord.PpoPayBonusAddtl = oldPositionRecord.PpoPayBonusAddtl
            newPositionRecord.PpoPayBonusPercent = oldPositionRecord.PpoPayBonusPercent
            newPositionRecord.PpoPayBonusPercentAmt = oldPositionRecord.PpoPayBonusPercentAmt
            newPositionRecord.PpoPositNoDoNotUse = oldPositionRecord.PpoPositNoDoNotUse
            newPositionRecord.PpoPosSeqNo = oldPositionRecord.PpoPosSeqNo
            newPositionRecord.PpoRange = oldPositionRecord.PpoRange
            newPositionRecord.PpoRateDa = oldPositionRecord.PpoRateDa
            newPositionRecord.PpoRateHr = oldPositionRecord.PpoRateHr
            newPositionRecord.PpoRetBase = oldPositionRecord.PpoRetBase
            newPositionRecord.PpoRetBaseOver = oldPositionRecord.PpoRetBaseOver
            newPositionRecord.PpoRetBonus = oldPositionRecord.PpoRetBonus
            newPositionRecord.PpoRetBonusAddtl = oldPositionRecord.PpoRetBonusAddtl
            newPositionRecord.PpoRetBonusPercentAmt = oldPositionRecord.PpoRetBonusPercentAmt
            newPositionRecord.PpoRfu = oldPositionRecord.PpoRfu
            newPositionRecord.PpoRfuFlags = oldPositionRecord.PpoRfuFlags
            newPositionRecord.PpoSched = oldPositionRecord.PpoSched
            newPositionRecord.PpoSeqNo = oldPositionRecord.PpoSeqNo
            newPositionRecord.PpoSsn = oldPositionRecord.PpoSsn
            newPositionRecord.PpoSsn0 = oldPositionRecord.PpoSsn0
            newPositionRecord.PpoStep = oldPositionRecord.PpoStep
            newPositionRecord.PpoWorkCalendar = oldPositionRecord.PpoWorkCalendar
            newPositionRecord.PpoWorkLocation = oldPositionRecord.PpoWorkLocation
            newPositionRecord.PpoYrNo = oldPositionRecord.PpoYrNo

            ' Set only when the source had a position record; otherwise PositionRecord on the copy
            ' keeps the new Payline's own value.
            payLine.PositionRecord = newPositionRecord

            ' Clears just the local alias; the source payline's position record is left in place.
            oldPositionRecord = Nothing

        End If

        ' Always returns a new Payline, even when all three source parts were Nothing; that result
        ' is a freshly constructed Payline with nothing copied into it.
        Return payLine

    End Function

End Class
