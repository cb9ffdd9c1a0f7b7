' Turns a command-line report request into a running report form. ProcessExternalReportRequest
' parses the arguments into CurrReport and asks ReportLauncher for a matching form. If a form
' comes back, it is registered as a terminator and run as the application's message loop, and the
' call returns True. If no form comes back, a small set of input-file codes are stored in
' __CommandlineStartMFName and the call returns False; any other code shows an "under development"
' message and returns True.
Imports System.Windows.Forms
Imports TELTANORSystem.TELTANORNetBase
Public Class ExternalReportRequestManager


    Private Shared _isBusy As Boolean = False
    Private Shared theReportForm As IDataForm = Nothing
    Private Shared _currReport As ReportRequest = Nothing

    Public Shared Function ProcessExternalReportRequest(ByVal parms() As String) As Boolean
        Call Application.DoEvents()
        Call TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Resolving external report Request..", 80, True, False, 0)
        ' Cleared first so a code left by an earlier call never survives; only the recognised
        ' input-file codes below set it again.
        __CommandlineStartMFName = ""

        CurrReport = ReportRequest.Parse(parms)
        If CurrReport Is Nothing Then
            Return False
        End If

        ' A request that parses but has a blank or all-space report name is rejected the same way
        ' as one that does not parse.
        If String.IsNullOrEmpty(Trim(CurrReport.RepName)) Then
            Return False
        End If

        theReportForm = ReportLauncher.GetReportForm(GetType(ExternalReportRequestManager), Nothing, CurrReport)
        If theReportForm Is Nothing Then
            Try
                Call TELTANORGlobal.CloseProgress()
            Catch ex As Exception
            End Try
            ' Commas are removed and the case is folded before matching, so an input file of
            ' "warapc," matches WARAPC.
            Select Case CurrReport.InputFile.Replace(",", "").ToUpper
                Case "WARAPC", "WARAPH", "WARPYC", "WARPYV", "WARPYH", "WRVOID", "WRSTOP", "WROUTL", "WARAPV"
                    __CommandlineStartMFName = CurrReport.InputFile.Replace(",", "").ToUpper
                    Return False

                Case "RECUPD", "REC900"
                    __CommandlineStartMFName = CurrReport.InputFile.Replace(",", "").ToUpper
                    Return False

                ' Unlike the recognised codes, this branch returns True.
                Case Else
                    Call MsgBox("This report is under development", MsgBoxStyle.Critical, "Under construction")
                    Return True
            End Select
        Else
            Call TELTANORGlobal.RegisterTerminator(theReportForm)
            Call TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Launching Report..", 95, True, False, 0)
            ' Application.Run blocks here until the report form closes.
            Application.Run(CType(theReportForm, Form))
            Return True
        End If

    End Function
    Public Shared Property CurrReport() As ReportRequest
        Get
            Return _currReport
        End Get
        Private Set(ByVal value As ReportRequest)
            _currReport = value
        End Set
    End Property


End Class
