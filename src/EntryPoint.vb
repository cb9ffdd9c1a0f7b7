' Starts the Warrants client. main parses the command-line arguments into the shared command-line
' dictionary, registers the main form and the callback objects, and runs platform start-up. It
' then opens a main socket plus two additional sockets: an HR socket and a master-file socket.
' Next it requests user settings and the district master file, and pumps the message loop until
' the XDS callback handlers set __SettingsReceived and _MasterfilesReceived, so those event
' handlers drive the start-up sequence. Saved form positions and column widths are read into
' module fields, the user's district record and field master table are loaded, and the main form
' is run. Lazily created form properties and small helpers for polling and string splitting are
' shared with the rest of the program.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases
Imports TELTANORSystem.TELTANORGlobalFunctions
Imports TELTANORSystem.ConstantsAndStructures
Imports System.Text
Imports TELTANORSystem.TELTANORGlobalFunctions.DateTime

Module EntryPoint

    Public Fixed_Column_Color As System.Drawing.Color
    Public Editable_Column_Color_Odd As System.Drawing.Color

    Public Editable_Column_Color_Even As System.Drawing.Color

    Private _ReadyToShowForm As Boolean = False

    ''' <summary>
    ''' Set to True by _XDSCB_DoneGettingMF, and again by GetFieldMasterField1 once a district
    ''' object is found. main spins on this flag after requesting master files.
    ''' </summary>
    Private _MasterfilesReceived As Boolean = False

    Private _SendReadyReceived As Boolean = False
    Private _InfoReturned As Boolean = False

    Private _frmWARPYH As frmWARPYH
    ''' <summary>
    ''' Returns the cached form, or creates a new one when none exists yet or the last one was
    ''' disposed, for example after a form opened with Show was closed.
    ''' </summary>
    Public ReadOnly Property frmWARPYH() As frmWARPYH
        Get
            If _frmWARPYH Is Nothing OrElse _frmWARPYH.IsDisposed Then
                _frmWARPYH = New frmWARPYH
            End If
            Return _frmWARPYH
        End Get
    End Property
    ''' <summary>
    ''' Logs the unhandled exception, then asks up to three questions: whether to email it, whether
    ''' to show its detail text (asked only after a Yes to emailing), and whether to quit. A Yes to
    ''' the last one ends the process at once with End. Any exception raised while doing this is
    ''' swallowed by the empty Catch, so the handler itself never throws.
    ''' </summary>
    Private Sub TELTANORUnhandledExceptionHandler(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs)
        Try
            ' ExceptionObject is typed Object and may hold something other than an Exception; the
            ' CType then throws, and the Catch below ends the handler silently.
            Dim Ex As Exception = CType(e.ExceptionObject, Exception)
            Dim EX_Txt As String = TELTANORExceptionManager.GetExceptionDetail(Ex)
            Dim Mes As String = "An exception has occurred in the program. " & vbNewLine & vbNewLine & "Would you like to let TELTANOR know about this?" & vbNewLine & vbNewLine
            TELTANORExceptionManager.LogException(Ex, False)

            If MsgBox(Mes, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical) = MsgBoxResult.Yes Then
                TELTANORExceptionManager.EmailException(Ex)
                If MsgBox("Would you like to see the exception information?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                    MsgBox("Exception Information:" & vbNewLine & vbNewLine & EX_Txt & vbNewLine, MsgBoxStyle.Information)
                End If
            End If
            If MsgBox("Would you like to close the program? (Recommended)", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                End
            End If
        Catch ex2 As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same dialogue as the unhandled-exception handler, for exceptions raised on the Windows Forms
    ''' UI thread; it differs only in reading e.Exception.
    ''' </summary>
    Private Sub TELTANORThreadExceptionHandler(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        Try
            Dim Ex As Exception = CType(e.Exception, Exception)
            Dim EX_Txt As String = TELTANORExceptionManager.GetExceptionDetail(Ex)
            Dim Mes As String = "An exception has occurred in the program. " & vbNewLine & vbNewLine & "Would you like to let TELTANOR know about this?" & vbNewLine & vbNewLine
            TELTANORExceptionManager.LogException(Ex, False)

            If MsgBox(Mes, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical) = MsgBoxResult.Yes Then
                TELTANORExceptionManager.EmailException(Ex)
                If MsgBox("Would you like to see the exception information?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                    MsgBox("Exception Information:" & vbNewLine & vbNewLine & EX_Txt & vbNewLine, MsgBoxStyle.Information)
                End If
            End If
            If MsgBox("Would you like to close the program? (Recommended)", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                End
            End If
        Catch ex2 As Exception

        End Try
    End Sub
#Region " Main program variables "
    ''' <summary>
    ''' _mainForm exists as soon as the module is initialised, which lets main register it before
    ''' any start-up call runs.
    ''' </summary>
    Friend _TELTANORStartup As New TELTANORStartup
    Friend _mainForm As New frmMain
    Friend _Records() As String
    Friend _MyLargeStringSaver As LargeStringSaver
    Friend _SecuritySettings As New Dictionary(Of String, String)
    Friend _MySocketProxy As TELTANORSocketProxy
    Friend _TaskInformation As TELTANORDataStructures.ServerTaskInfo

    ''' <summary>
    ''' Callback objects for the main socket. The WithEvents declarations let the Handles clauses
    ''' below receive their events, such as DoneGettingSettings and DoneGettingMF from _XDSCB.
    ''' </summary>
    Friend WithEvents _SCB As New MySocketCallBack
    Friend WithEvents _XDSCB As New MyXDSCallBack
    Friend WithEvents _STCB As New MyServerTimerCallBack
    Friend WithEvents _SSCB As New MyServerStatusCallBack

    Friend _HRSocketProxy As TELTANORSocketProxy
    Friend _HRTaskInformation As TELTANORDataStructures.ServerTaskInfo

    ''' <summary>
    ''' Callbacks for the HR socket opened by SetupHRSocket.
    ''' </summary>
    Friend WithEvents _HRSCB As New MySocketCallBack
    Friend WithEvents _HRSTCB As New MyServerTimerCallBack
    Friend WithEvents _HRSSCB As New MyServerStatusCallBack

    Friend _MFSocketProxy As TELTANORSocketProxy
    Friend _MFTaskInformation As TELTANORDataStructures.ServerTaskInfo

    ''' <summary>
    ''' Callbacks for the master-file socket opened by SetupMFSocket.
    ''' </summary>
    Friend WithEvents _MFSCB As New MySocketCallBack
    Friend WithEvents _MFSTCB As New MyServerTimerCallBack
    Friend WithEvents _MFSSCB As New MyServerStatusCallBack

    Friend WithEvents __pdfReader As New TELTANORSystem.QSSPDFReader

    Friend Const EMP_EXT_REF_LEN As Integer = 6


    Private _EmpSearchForm As frmEmpSearch
    ''' <summary>
    ''' Same lazy creation as frmWARPYH: a missing or disposed search form is replaced by a new one.
    ''' </summary>
    Public ReadOnly Property EmpSearchForm() As frmEmpSearch
        Get
            If _EmpSearchForm Is Nothing OrElse _EmpSearchForm.IsDisposed Then
                _EmpSearchForm = New frmEmpSearch
            End If
            Return _EmpSearchForm
        End Get
    End Property

    ''' <summary>
    ''' Set by _XDSCB_DoneGettingSettings; main pumps messages until it becomes True.
    ''' </summary>
    Friend __SettingsReceived As Boolean = False


    Friend __CanViewWarrantOnlineImage As Boolean

    Friend __CommandlineStartMFName As String
#End Region
    ''' <summary>
    ''' Runs start-up in a fixed order: exception handlers, command-line arguments, registrations,
    ''' platform start-up and sockets, then settings, districts and master files, and finally the
    ''' main form. When ProcessExternalReportRequest returns True, everything after the sockets is
    ''' skipped and main returns without running the main form.
    ''' </summary>
    Public Sub main(ByVal cmdArgs() As String)

        AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf TELTANORExceptionManager.TELTANORUnhandledApplicationExceptionHandler
        AddHandler System.Windows.Forms.Application.ThreadException, AddressOf TELTANORExceptionManager.TELTANORThreadExceptionHandler

        ' Join puts a space between arguments, so a comma anywhere switches the parser delimiter
        ' to a comma before parsing. For example, the arguments a,b and c join to "a,b c", which
        ' contains a comma.
        If cmdArgs.Length > 0 Then
            If InStr(Join(cmdArgs), ",") > 0 Then TELTANORCommandLineParser.Delimiter = ","c
            If TELTANORCommandLineParser.ParseCmdLineString(Join(cmdArgs)) Then
                TELTANORGlobal.CmdLineDictionary = TELTANORCommandLineParser.GetCmdLineKeyPairs
            End If
            ' Arguments that give no PORT, or do not parse, take it from the string resources too.
            If Not TELTANORGlobal.CmdLineDictionary.ContainsKey("PORT") Then TELTANORGlobal.CmdLineDictionary.Add("PORT", TELTANORGlobal.GetTELTANORStringRes("PORT"))
        Else
            ' With no arguments, PORT and SID both come from the string resources. SetupHRSocket
            ' and SetupMFSocket later read CmdLineDictionary("PORT"), so the key has to be present
            ' after every branch.
            TELTANORGlobal.CmdLineDictionary.Add("PORT", TELTANORGlobal.GetTELTANORStringRes("PORT"))
            TELTANORGlobal.CmdLineDictionary.Add("SID", TELTANORGlobal.GetTELTANORStringRes("SID"))
        End If

        ' Main form, terminator and callbacks are registered before TELTANORStartUp and SetupComms
        ' run.
        Call TELTANORClass.RegisterMainForm(CType(_mainForm, System.Windows.Forms.Form))
        Call TELTANORGlobal.RegisterTerminator(CType(_mainForm, ITerminator))
        Call TELTANORGlobal.RegisterSocketCallBack(CType(_SCB, ISocketCallback))
        Call TELTANORGlobal.RegisterXDSCallBack(CType(_XDSCB, IXDSCallBack))
        Call TELTANORGlobal.RegisterServerTimerCallBack(CType(_STCB, IServerTimerCallBack))
        Call TELTANORGlobal.RegisterClientServerStatusCallBack(CType(_SSCB, IServerStatus))


        ' The friendly name is the title passed to every ShowProgress call below.
        TELTANORGlobal.ApplicationFriendlyName = "Warrants"


        Call TELTANORGlobal.UpdateProgressIcon(TELTANORGlobal.GetTELTANORIcon("icoGLAPPLICATION24"))
        Call TELTANORStartup.TELTANORStartUp(False, 9, -1)

        Call TELTANORStartup.SetupQCC()
        ' The status line is added only when some form is already open.
        If Windows.Forms.Application.OpenForms.Count > 0 Then Call TELTANORGlobal.AddStatus(1, "Setup communication to TELTANORControlCenter")

        ' Task identity for the main socket. SetupComms connects with it, and it is also assigned
        ' to the proxy's TaskInfo afterward.
        With _TaskInformation
            .Task_App = "GLD"
            .Task_Module = "WARR"
            .Task_Task = "GENERAL"
        End With

        Call _TELTANORStartup.SetupComms(_TaskInformation, "QFINANCE", "WARRANTS")

        ' The main socket proxy is read from the startup class after SetupComms has run; the HR
        ' and MF sockets are opened only after it.
        _MySocketProxy = TELTANORStartup.ClientSocket
        _MySocketProxy.TaskInfo = _TaskInformation

        Call SetupHRSocket()
        Call SetupMFSocket()

        __CanViewWarrantOnlineImage = False


        If Not ExternalReportRequestManager.ProcessExternalReportRequest(cmdArgs) Then

            ' Created with the same application and module names that GetSettings uses below.
            _MyLargeStringSaver = New LargeStringSaver("GLD", "NORVATOR")
            System.Windows.Forms.Application.DoEvents()

            Call TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Requesting settings to XDS..", 81, True, False, 0)
            Call TELTANORStartup.GetSettings(TELTANORClass.UserName, "GLD", "NORVATOR", "GENERAL", Nothing, False, False)

            ' The settings reply arrives through _XDSCB_DoneGettingSettings, which sets
            ' __SettingsReceived. The loop pumps Windows messages so that event can run, and the
            ' flag is its only exit.
            Do Until __SettingsReceived
                System.Windows.Forms.Application.DoEvents()
            Loop

            ' Settings are read only after the wait, so they come from the received reply. CBool
            ' accepts text such as "True", "False" or a number, and throws on other text.
            __SingleClick = CBool(QSSXDSProxy.SettingValue("GENERAL", "SingleClick", "False"))

            __frmMainLocSize = QSSXDSProxy.SettingValue("GENERAL", "frmMainLocSize", "")
            __frmMainSplitDist = QSSXDSProxy.SettingValue("GENERAL", "frmMainSplitDist", "")
            __frmWARPYHLocSize = QSSXDSProxy.SettingValue("GENERAL", "frmWARPYHLocSize", "")
            __frmWARPYHColWidths = QSSXDSProxy.SettingValue("GENERAL", "frmWARPYHColWidths", "")

            ' Each call pairs a module field with the setting key it is loaded from; the key is
            ' the second argument. The three view-PDF forms use keys without the LocSize or
            ' ColWidths suffix that the others carry.
            Call ApplySettingFormLocSize(__frmViewWarrantAPYPdfLocSize, "frmVwWrAPYPdf", "")
            Call ApplySettingFormColumnWidths(__frmViewWarrantAPYPdfColWidthsDocs, "frmVwWrAPYPdfColsDocs")
            Call ApplySettingFormColumnWidths(__frmViewWarrantAPYPdfColWidthsRuns, "frmVwWrAPYPdfColsRuns")

            Call ApplySettingFormLocSize(__frmViewWarrantPAYPdfLocSize, "frmVwWrPAYPdf", "")
            Call ApplySettingFormColumnWidths(__frmViewWarrantPAYPdfColWidthsDocs, "frmVwWrPAYPdfColsDocs")
            Call ApplySettingFormColumnWidths(__frmViewWarrantPAYPdfColWidthsRuns, "frmVwWrPAYPdfColsRuns")

            Call ApplySettingFormLocSize(__frmWROUTLLocSize, "frmWROUTLLocSize", "")
            Call ApplySettingFormColumnWidths(__frmWROUTLColWidths, "frmWROUTLColWidths")

            Call ApplySettingFormLocSize(__frmWARAPHLocSize, "frmWARAPHLocSize", "")
            Call ApplySettingFormColumnWidths(__frmWARAPHColWidths, "frmWARAPHColWidths")

            Call ApplySettingFormLocSize(__frmWRSTOPSLocSize, "frmWRSTOPSLocSize", "")
            Call ApplySettingFormColumnWidths(__frmWRSTOPSColWidths, "frmWRSTOPSColWidths")

            Call ApplySettingFormLocSize(__frmWRSTOPRLocSize, "frmWRSTOPRLocSize", "")
            Call ApplySettingFormColumnWidths(__frmWRSTOPRColWidths, "frmWRSTOPRColWidths")

            Call ApplySettingFormLocSize(__frmRECUPDLocSize, "frmRECUPDLocSize", "")

            Call ApplySettingFormLocSize(__frmREC010LocSize, "frmREC010LocSize", "")
            Call ApplySettingFormColumnWidths(__frmREC010ColWidths, "frmREC010ColWidths")

            Call ApplySettingFormLocSize(__frmWAR910LocSize, "frmWAR910LocSize", "")
            Call ApplySettingFormLocSize(__frmREC000LocSize, "frmREC000LocSize", "")
            Call ApplySettingFormLocSize(__frmREC100LocSize, "frmREC100LocSize", "")
            Call ApplySettingFormLocSize(__frmREC110LocSize, "frmREC110LocSize", "")
            Call ApplySettingFormLocSize(__frmREC120LocSize, "frmREC120LocSize", "")
            Call ApplySettingFormLocSize(__frmREC900LocSize, "frmREC900LocSize", "")
            Call ApplySettingFormLocSize(__frmWAR303LocSize, "frmWAR303LocSize", "")
            Call ApplySettingFormLocSize(__frmWAR400LocSize, "frmWAR400LocSize", "")
            Call ApplySettingFormLocSize(__frmWAR410LocSize, "frmWAR410LocSize", "")
            Call ApplySettingFormLocSize(__frmWAR420LocSize, "frmWAR420LocSize", "")
            Call ApplySettingFormLocSize(__frmWAR500LocSize, "frmWAR500LocSize", "")
            Call ApplySettingFormLocSize(__frmWAR510LocSize, "frmWAR510LocSize", "")
            Call ApplySettingFormLocSize(__frmWAR911LocSize, "frmWAR911LocSize", "")
            Call ApplySettingFormLocSize(__frmWAR920LocSize, "frmWAR920LocSize", "")
            Call ApplySettingFormLocSize(__frmWARAPCLocSize, "frmWARAPCLocSize", "")
            Call ApplySettingFormLocSize(__frmWARPYCLocSize, "frmWARPYCLocSize", "")
            Call ApplySettingFormLocSize(__frmWRVOIDLocSize, "frmWRVOIDLocSize", "")
            Call ApplySettingFormLocSize(__frmWRX200UBLocSize, "frmWRX200UBLocSize", "")
            Call ApplySettingFormLocSize(__frmWRX200SCLocSize, "frmWRX200SCLocSize", "")
            Call ApplySettingFormLocSize(__frmWRX100LocSize, "frmWRX100LocSize", "")
            Call ApplySettingFormLocSize(__frmWARUCALocSize, "frmWARUCALocSize", "")

            ' A failure while applying the gradient settings is ignored, and start-up continues.
            Try
                frmSettings.SetGradientModeAndColors(QSSXDSProxy.SettingValue("GENERAL", "GradientMode", ""), QSSXDSProxy.SettingValue("GENERAL", "BackColor1", ""), QSSXDSProxy.SettingValue("GENERAL", "BackColor2", ""))
            Catch ex As Exception
            End Try

            WarrantPresets.DefaultWarrantPresets.GetPresets()


            System.Windows.Forms.Application.DoEvents()
            Call TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Received Settings..", 87, True, False, 0)

            ' These progress updates only change the displayed text and percentage; no request is
            ' made between them.
            Call TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Requesting UserSec from XDS..", 90, True, False, 0)

            System.Windows.Forms.Application.DoEvents()
            Call TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Received User Security. Setting up main form..", 93, True, False, 0)

            System.Windows.Forms.Application.DoEvents()
            Call TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Requesting Districts..", 96, True, False, 0)

            ' Fetches the district dictionary directly over the main socket, separately from the
            ' PERPAY.DISTRICT master file requested next.
            _GLDSYSDistrictDictionary = GlobalServerCalls.GetGLDSYSDistrictsDictionary(_MySocketProxy)

            Call LoadMasterFiles()

            System.Windows.Forms.Application.DoEvents()

            Call TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Waiting for Masterfiles..", 97, True, False, 0)

            ' Released by _XDSCB_DoneGettingMF after it has built _PERPAYDistrictsDictionary. As
            ' with the settings wait, only that flag ends the loop.
            Do Until _MasterfilesReceived
                System.Windows.Forms.Application.DoEvents()

            Loop
            Call TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Received all districts..", 98, True, False, 0)

            System.Windows.Forms.Application.DoEvents()
            ' GetFieldMasterField1 leaves CurrentDistRecord unchanged when no district object
            ' exists for the user's district and year; the GlDiNo check below then stops start-up.
            Call GetFieldMasterField1()
            If CurrentDistRecord.GlDiNo Is Nothing Then

                ' Both parts are zero-padded to two characters, so district 5 and year 3 show as
                ' 05/03. Application.Exit followed by Exit Sub ends start-up before
                ' Application.Run is reached.
                MsgBox("This district/year : " & TELTANORClass.UserDiNo.PadLeft(2, "0"c) & "/" & TELTANORClass.UserYear.PadLeft(2, "0"c) & " does not exist in District Master " & vbNewLine & "Shutting down...")
                Application.Exit()
                Exit Sub

            End If

            Call TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Done Getting District Record.", 98, True, False, 0)

            Call TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Loading Main Form ...", 100, True, False, 0)

            frmWait.WaitMessage = "Loading main form, please wait..."

            ' Any failure while showing the wait form is ignored.
            Try
                If Not frmWait.Visible Then frmWait.Show()
            Catch ex As Exception

            End Try
            Call SetupImageLists()

            ' Blocks until the main form closes; from here the normal message loop runs instead of
            ' the DoEvents polling used above.
            Windows.Forms.Application.Run(_mainForm)
        End If



    End Sub


    Friend Sub ShowAbout()
        Call TELTANORSystem.GUI.GlobalDialogs.TELTANORAbout.LaunchAbout()
    End Sub

    ''' <summary>
    ''' Pumps Windows messages until the flag becomes True, then always returns True. Because the
    ''' flag is passed ByRef, a module field passed in is read live, so an event handler that sets
    ''' it during DoEvents ends the wait. A property passed here is copied in and would not be seen
    ''' to change.
    ''' </summary>
    Friend Function ServerResponse(ByRef BooToCheckFor As Boolean) As Boolean
        Do Until BooToCheckFor
            System.Windows.Forms.Application.DoEvents()
        Loop
        Return True
    End Function
    ''' <summary>
    ''' Cuts each string in A into pieces of length L, in order, into one flat array. The piece
    ''' count is rounded up, so a shorter last piece is kept. Length 14 with L 4 gives 4
    ''' pieces (4, 4, 4 and 2 characters). Length 10 with L 4 gives 3 pieces (4, 4 and 2
    ''' characters). If every string is empty, the result is Nothing.
    ''' </summary>
    Friend Function SplitRecords(ByVal A() As String, ByVal L As Integer) As String()

        Dim SplitsTotal As Integer = 0
        Dim b() As String = Nothing

        ' UBound of an empty array is -1, so an empty A skips the loop and returns Nothing. A
        ' Nothing element throws when its Length is read.
        For I As Integer = 0 To UBound(A)
            Dim E As Integer = 1
            ' The / operator yields a Double, so Ceiling rounds a partial piece up. L must be
            ' positive: an L of zero makes the quotient infinite or NaN, and CInt then throws
            ' OverflowException.
            For J As Integer = 0 To CInt(Math.Ceiling(A(I).Length / L)) - 1
                SplitsTotal = SplitsTotal + 1
                ' The array grows by one slot per piece, copying the existing pieces each time.
                ReDim Preserve b(SplitsTotal - 1)
                ' Mid is 1-based, so E starts at 1 and steps by L. For length 10 and L 4 it reads
                ' from positions 1, 5 and 9, and the last call returns the 2 remaining characters.
                b(SplitsTotal - 1) = Mid(A(I), E, L)
                E = E + L
            Next J
        Next I
        Return b
    End Function

    Private Sub SetupImageLists()

    End Sub

    ''' <summary>
    ''' Queues the PERPAY.DISTRICT request and sends it; the reply is handled in
    ''' _XDSCB_DoneGettingMF, not here.
    ''' </summary>
    Private Sub LoadMasterFiles()

        QSSXDSProxy.ADDMF("PERPAY.DISTRICT", " ")
        QSSXDSProxy.GetRequestedMF()

    End Sub

    ''' <summary>
    ''' Splits a "|"-separated list of keys; for example, "A|B||C" gives four entries with an empty
    ''' third one. Nothing gives Nothing.
    ''' </summary>
    Private Function GetArrayOfQPColumnDictionaryKeys(ByVal pDicString As String) As String()
        If pDicString Is Nothing Then Return Nothing
        Dim ColsArray() As String = Split(pDicString, "|")
        Return ColsArray
    End Function
    ''' <summary>
    ''' Loads the user's district record and marks it found when both number and year match the
    ''' user's. While _FieldMasterDictionary is empty, it also fills that dictionary and the
    ''' _dtM_Field_Master table with one row per account field the district uses.
    ''' </summary>
    Private Sub GetFieldMasterField1()
        Dim fldSet As New Dictionary(Of String, Object)

        'Added for TELTANOR Refresh - New db code
        Dim distRec As GlobalServerCalls.GLDSYSDistrict = GetGLDSYSDistrictObject(TELTANORClass.UserDiNo, TELTANORClass.UserYear)

        ' With no district object nothing is changed, including _MasterfilesReceived.
        If distRec IsNot Nothing Then
            CurrentDistRecord = distRec.Value
            ' _booDistrictFound is set only when both number and year match; otherwise it keeps
            ' its prior value.
            If CurrentDistRecord.No = TELTANORClass.UserDiNo AndAlso CurrentDistRecord.YrNo = TELTANORClass.UserYear Then

                _booDistrictFound = True

            End If

            ' The field master is fetched only while the dictionary is empty, so later calls reuse
            ' it and skip the table build.
            If _FieldMasterDictionary.Count = 0 Then
                fldSet.Clear()

                Call QSSXDSProxy.SetupMF("GLDSYS.M_FIELD_MASTER", "FIELD1", fldSet, "FieldMnemonic", "No", "YES", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "")
                _FieldMasterDictionary = QSSXDSProxy.ReturnMFAsObjectDictionary(fldSet, New GLDSYS.M_FIELD_MASTER, _MySocketProxy.ServerDataType)

                'Load the database table too

                Try
                    ' Any exception while building the table is swallowed, leaving whatever rows
                    ' were already added.
                    With _dtM_Field_Master

                        .Clear()
                        'Create columns
                        .Columns.Add("FieldMnemonic", Type.GetType("System.String"))
                        .Columns.Add("FieldName", Type.GetType("System.String"))
                        .Columns.Add("Description", Type.GetType("System.String"))

                        'Create Initial Row
                        Dim dr As DataRow = .NewRow
                        dr("FieldMnemonic") = ""
                        dr("FieldName") = ""
                        dr("Description") = ""
                        .Rows.Add(dr)

                        'make sure the field masterfile was received.
                        If _FieldMasterDictionary IsNot Nothing Then
                            Dim fldFieldMaster As New GLDSYS.M_FIELD_MASTER

                            ' Walks the district's sixteen account-field slots in order and skips
                            ' blank ones, so the rows follow slot order rather than dictionary
                            ' order.
                            For i As Integer = 0 To 15
                                If CurrentDistRecord.AcFieldId(i).Trim <> "" Then
                                    For Each fldMaster As GLDSYS.M_FIELD_MASTER In _FieldMasterDictionary.Values
                                        ' Ids are compared after trimming both sides; Exit For
                                        ' keeps only the first matching master entry for each
                                        ' slot.
                                        If CurrentDistRecord.AcFieldId(i).Trim = fldMaster.FieldId.Trim Then
                                            dr = .NewRow
                                            dr("FieldMnemonic") = fldMaster.FieldMnemonic
                                            dr("FieldName") = fldMaster.FieldName
                                            ' For mnemonic FND and name Fund, the description is
                                            ' "FND - Fund".
                                            dr("Description") = fldMaster.FieldMnemonic & " - " & fldMaster.FieldName
                                            .Rows.Add(dr)
                                            Exit For
                                        End If
                                    Next
                                End If
                            Next
                        End If


                    End With
                Catch EX As Exception

                End Try
            End If
            ' Sets the flag main waits on, even when the field master was loaded on an earlier
            ' call.
            _MasterfilesReceived = True
            System.Windows.Forms.Application.DoEvents()
        End If

    End Sub
    ''' <summary>
    ''' Raised when XDS has answered the master-file request sent by LoadMasterFiles. It reads
    ''' PERPAY.DISTRICT into _PERPAYDistrictsDictionary and then sets _MasterfilesReceived,
    ''' releasing main's wait.
    ''' </summary>
    Private Sub _XDSCB_DoneGettingMF(ByVal sender As Object) Handles _XDSCB.DoneGettingMF

        Dim I As Integer = 0

        Dim fldSet As New Dictionary(Of String, Object)

        Call TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "XDS has responded. Starting to receive master files...", 50, True, False, 0)
        System.Windows.Forms.Application.DoEvents()

        fldSet.Clear()
        ' IIf returns Object, hence the CInt. The list display value is 2 when the trimmed server
        ' data type is MPE, and 3 for any other type.
        Dim intListDisplay As Integer = CInt(IIf(Trim(_MySocketProxy.ServerDataType) = "MPE", 2, 3))

        ' fldSet is passed to both SetupMF and ReturnMFAsObjectDictionary below, so the
        ' KeyFieldsNET entry is in place before either runs.
        fldSet.Add("KeyFieldsNET", QSSXDSProxy.SetListDisplay("No", 1, intListDisplay, "", "", "", 0, 0, "", "", "", 0, 0, "", "", "", 0, 0, "", ""))

        Call QSSXDSProxy.SetupMF("PERPAY.DISTRICT", "DISTRICT1", fldSet, "No", "No", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "")
        _PERPAYDistrictsDictionary = QSSXDSProxy.ReturnMFAsObjectDictionary(fldSet, New PERPAY.DISTRICT, _MySocketProxy.ServerDataType)

        I += 1

        ' Set only after the dictionary is assigned, so main never resumes with
        ' _PERPAYDistrictsDictionary still unfilled.
        _MasterfilesReceived = True
        System.Windows.Forms.Application.DoEvents()

        Call TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Done getting Masterfiles. Launching application..", 99, True, False, 0)

    End Sub
    ''' <summary>
    ''' Reads the tree colours and bold flag from the received settings, then sets
    ''' __SettingsReceived, which ends main's wait. The flag is set last, so these values are in
    ''' place when main continues.
    ''' </summary>
    Private Sub _XDSCB_DoneGettingSettings(ByVal sender As Object, ByVal settingsEntry() As QSSXDSProxy.SettingsEntryNET) Handles _XDSCB.DoneGettingSettings

        Dim stValue As String
        Dim I As Integer

        stValue = QSSXDSProxy.SettingValue("GENERAL", "MainTreeForeColor", "")
        I += 1
        ' The value must be present, numeric and not "0"; otherwise the default is used. A value
        ' is a packed ARGB integer, so -65536 gives opaque red, while "0" (transparent black)
        ' always falls back to the default.
        If Not stValue Is Nothing AndAlso IsNumeric(stValue) AndAlso stValue <> "0" Then
            SettingsTreeForeColor = Color.FromArgb(CInt(stValue))
        Else
            SettingsTreeForeColor = Color.Black
        End If

        stValue = QSSXDSProxy.SettingValue("GENERAL", "MainTreeBackColor", "")
        I += 1
        If Not stValue Is Nothing AndAlso IsNumeric(stValue) AndAlso stValue <> "0" Then
            SettingsTreeBackColor = Color.FromArgb(CInt(stValue))
        Else
            SettingsTreeBackColor = Color.White
        End If

        stValue = QSSXDSProxy.SettingValue("GENERAL", "MainTreeBold", "True")
        I += 1
        ' Only the exact text "True" turns bold on; text such as "true" or "1" turns it off.
        If stValue = "True" Then
            SettingsTreeBold = True
        Else
            SettingsTreeBold = False
        End If

        __SettingsReceived = True
    End Sub

    ''' <summary>
    ''' Commands arriving on the main socket are received and ignored here.
    ''' </summary>
    Private Sub _SCB_NotifyProcessCommand(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus) Handles _SCB.NotifyProcessCommand

    End Sub
    ' socket 2 fnc 
    Private Sub SetupHRSocket()
        ' Registers the HR callbacks and looks up the server address and port for QPERSONNEL
        ' EMPMAINT. It then opens an additional socket named EMPSOCKET as task HRE HRPPMN GENERAL,
        ' and sets the proxy's TaskInfo to HRE HRELSX GENERAL.
        Call TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Connecting HR socket 1...", 20, True, False, 0)
        Call TELTANORGlobal.RegisterSocketCallBack(CType(_HRSCB, ISocketCallback))
        Call TELTANORGlobal.RegisterServerTimerCallBack(CType(_HRSTCB, IServerTimerCallBack))
        Call TELTANORGlobal.RegisterClientServerStatusCallBack(CType(_HRSSCB, IServerStatus))
        Call TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Connecting HR socket 2...", 30, True, False, 0)
        ' CmdLineDictionary("PORT") is passed to the lookup, so the key must already exist; main
        ' adds it in every branch. The IP lookup is given TELTANORClass.Server.
        Dim port As String = TELTANORClass.GetServerPortFromModuleName("QPERSONNEL", "EMPMAINT", TELTANORGlobal.CmdLineDictionary("PORT"))
        Dim ServerIP As String = TELTANORClass.GetServerIPFromModuleName("QPERSONNEL", "EMPMAINT", TELTANORClass.Server)
        Dim aTaskApp As String = "HRE"
        Dim aTaskModule As String = "HRPPMN"
        Dim aTaskTask As String = "GENERAL"
        Dim aTaskInfo As New TELTANORDataStructures.ServerTaskInfo(aTaskApp, aTaskModule, aTaskTask)
        ' Any exception while connecting is swallowed. If GetAdditionalSocket throws,
        ' _HRSocketProxy keeps its previous value, which is Nothing on the first call.
        Try
            Call TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Connecting HR socket 3...Server>" & ServerIP & "<TI.tasPort>" & port & "<task.app>" & aTaskInfo.Task_App & aTaskInfo.Task_Module & aTaskInfo.Task_Task, 40, True, False, 0)
            _HRSocketProxy = TELTANORSocketProxy.GetAdditionalSocket("EMPSOCKET", aTaskInfo, ServerIP, port, CType(_HRSCB, ISocketCallback))
            Call TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Connecting HR socket 4...", 40, True, False, 0)
            ' aTaskInfo, used to open the socket, still names HRPPMN; only the proxy's TaskInfo
            ' set below names HRELSX.
            aTaskModule = "HRELSX"
            _HRTaskInformation = New TELTANORDataStructures.ServerTaskInfo(aTaskApp, aTaskModule, aTaskTask)
            Call TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Connecting HR socket 5...", 40, True, False, 0)
            _HRSocketProxy.TaskInfo = _HRTaskInformation
            Call TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "HR socket connected ", 50, True, False, 0)

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Errors, commands, replies and timeouts on the HR socket reach these handlers and are
    ''' ignored.
    ''' </summary>
    Private Sub _HRSCB_NotifyErrorInfo(ByVal sender As Object, ByRef lngErrorNum As Integer, ByVal strErrorInformation As String) Handles _HRSCB.NotifyErrorInfo

    End Sub

    Private Sub _HRSCB_NotifyProcessCommand(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus) Handles _HRSCB.NotifyProcessCommand

    End Sub

    Private Sub _HRSCB_NotifyReceiveComplete(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus) Handles _HRSCB.NotifyReceiveComplete

    End Sub

    Private Sub _HRSCB_NotifyServerTimeout(ByVal sender As Object) Handles _HRSCB.NotifyServerTimeout


    End Sub
    'MF socket
    Private Sub SetupMFSocket()
        ' Same pattern as SetupHRSocket for the QSYSTEM XDS server: the socket is
        ' EMPMAINTMF01SOCKET and the task is QSYSTEM QCC XDS. A new task object with identical
        ' values is assigned to TaskInfo, and no progress is shown.
        Call TELTANORGlobal.RegisterSocketCallBack(CType(_MFSCB, ISocketCallback))
        Call TELTANORGlobal.RegisterServerTimerCallBack(CType(_MFSTCB, IServerTimerCallBack))
        Call TELTANORGlobal.RegisterClientServerStatusCallBack(CType(_MFSSCB, IServerStatus))

        Dim port As String = TELTANORClass.GetServerPortFromModuleName("QSYSTEM", "XDS", TELTANORGlobal.CmdLineDictionary("PORT"))
        Dim ServerIP As String = TELTANORClass.GetServerIPFromModuleName("QSYSTEM", "XDS", TELTANORClass.Server)
        Dim aTaskApp As String = "QSYSTEM"
        Dim aTaskModule As String = "QCC"
        Dim aTaskTask As String = "XDS"
        Dim aTaskInfo As New TELTANORDataStructures.ServerTaskInfo(aTaskApp, aTaskModule, aTaskTask)

        ' A failure leaves _MFSocketProxy unassigned, and start-up goes on.
        Try

            _MFSocketProxy = TELTANORSocketProxy.GetAdditionalSocket("EMPMAINTMF01SOCKET", aTaskInfo, ServerIP, port, CType(_MFSCB, ISocketCallback))

            _MFTaskInformation = New TELTANORDataStructures.ServerTaskInfo(aTaskApp, aTaskModule, aTaskTask)
            _MFSocketProxy.TaskInfo = _MFTaskInformation


        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Errors, commands, replies and timeouts on the master-file socket are ignored by these
    ''' handlers.
    ''' </summary>
    Private Sub _MFSCB_NotifyErrorInfo(ByVal sender As Object, ByRef lngErrorNum As Integer, ByVal strErrorInformation As String) Handles _MFSCB.NotifyErrorInfo

    End Sub

    Private Sub _MFSCB_NotifyProcessCommand(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus) Handles _MFSCB.NotifyProcessCommand


    End Sub

    Private Sub _MFSCB_NotifyReceiveComplete(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus) Handles _MFSCB.NotifyReceiveComplete

    End Sub

    Private Sub _MFSCB_NotifyServerTimeout(ByVal sender As Object) Handles _MFSCB.NotifyServerTimeout

    End Sub


End Module
