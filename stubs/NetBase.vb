' Stand-in for the vendor framework's base namespace (TELTANORSystem.TELTANORNetBase): sign-on values,
' start-up, command line, progress, icons, exception log, settings (XDS) and report launching.
' Called members only; no network, no licence server.
Imports System.IO
Imports System.Reflection
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

Namespace TELTANORSystem.TELTANORNetBase

    Public Interface ITerminator
    End Interface

    Public Interface ISocketCallback
        Sub DataReceived(ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal block As String)
        Sub ReceiveComplete(ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal status As TELTANORSocketProxy.ServerRequestStatus)
    End Interface

    Public Interface IXDSCallBack
        Sub SettingsReceived(ByVal entries() As QSSXDSProxy.SettingsEntryNET)
        Sub MasterfilesReceived()
    End Interface

    Public Interface IServerTimerCallBack
    End Interface

    Public Interface IServerStatus
    End Interface

    Public Interface IMasterfileRetriever
    End Interface

    Public Module CoreRoutines
        ''' <summary>A QDBI signed number: the sign, then intDigits + decDigits digits with the decimal point implied.</summary>
        Public Function VarToQDBISignedNum(ByVal value As Double, ByVal intDigits As Integer, ByVal decDigits As Integer) As String
            Dim scaled As Long = CLng(Math.Round(Math.Abs(value) * 10 ^ decDigits))
            Return If(value < 0, "-", "+") & scaled.ToString(New String("0"c, intDigits + decDigits))
        End Function

        ''' <summary>The digits of the text as a number; 0 when it has none.</summary>
        Public Function ExtractIntegerFromString(ByVal s As String) As Integer
            Dim digits As String = New String(If(s, "").Where(Function(c) Char.IsDigit(c)).ToArray)
            Return If(digits = "", 0, CInt(digits))
        End Function

        ''' <summary>Exactly length characters: padRight left-justifies and fills on the right; otherwise
        ''' right-justifies and fills on the left. A longer value keeps its first (or last) characters.</summary>
        Public Function GetFixedLengthString(ByVal value As String, ByVal length As Integer, Optional ByVal fill As Char = " "c, Optional ByVal padRight As Boolean = True) As String
            If value Is Nothing Then value = ""
            If length <= 0 Then Return ""
            If padRight Then
                If value.Length > length Then Return value.Substring(0, length)
                Return value.PadRight(length, fill)
            End If
            If value.Length > length Then Return value.Substring(value.Length - length)
            Return value.PadLeft(length, fill)
        End Function

        Public Sub SetupFormCaption(ByVal theForm As Form, ByVal screenName As String, ByVal district As String, ByVal product As String)
            theForm.Text = Trim(screenName) & " - " & Trim(district) & " - " & product
        End Sub
    End Module

    Public Module TELTANORClass
        Private _mainForm As Form
        Public Property UserName As String = ""
        Public Property UserDiNo As String = ""
        Public Property UserYear As String = ""
        Public Property UserSite As String = ""
        Public Property Server As String = "localhost"
        Public Property SessionID As String = ""

        Public Sub RegisterMainForm(ByVal f As Form)
            _mainForm = f
        End Sub

        Public Function GetServerPortFromModuleName(ByVal product As String, ByVal moduleName As String, ByVal defaultPort As String) As String
            Return defaultPort
        End Function

        Public Function GetServerIPFromModuleName(ByVal product As String, ByVal moduleName As String, ByVal defaultServer As String) As String
            Return defaultServer
        End Function

        ''' <summary>The user's USERSEC string of that name, cut to start/length (1-based); never Nothing.</summary>
        Public Function ProcessRequestForUSERSEC(ByVal name As String, ByVal start As Integer, ByVal length As Integer) As String
            Dim s As String = StandIn.Server.Current.UserSecurity(UserName, name)
            If s.Length < start Then Return ""
            Return Mid(s, start, length)
        End Function
    End Module

    Public Module TELTANORGlobal
        Public Property CmdLineDictionary As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Public Property ApplicationFriendlyName As String = ""
        Friend SocketCallBacks As New List(Of ISocketCallback)
        Friend XDSCallBack As IXDSCallBack
        Private _terminator As Object

        Public ReadOnly Property TELTANORPathDataQCCUser As String
            Get
                Dim p As String = Path.Combine(Path.GetTempPath(), "TELTANOR", "QCCUser")
                Directory.CreateDirectory(Path.Combine(p, "temp"))
                Return p
            End Get
        End Property

        ''' <summary>The framework's string resources: values kept in the stand-in's sign-on file.</summary>
        Public Function GetTELTANORStringRes(ByVal name As String) As String
            Return StandIn.Server.Current.SignOnDefault(name)
        End Function

        ''' <summary>Blank placeholder icon for every name.</summary>
        Public Function GetTELTANORIcon(ByVal name As String) As Icon
            Using bmp As New Bitmap(24, 24)
                Return Icon.FromHandle(bmp.GetHicon())
            End Using
        End Function

        Public Sub UpdateProgressIcon(ByVal ico As Icon)
        End Sub

        Public Sub RegisterTerminator(ByVal t As Object)
            _terminator = t
        End Sub
        Public Sub RegisterSocketCallBack(ByVal cb As ISocketCallback)
            SocketCallBacks.Add(cb)
        End Sub
        Public Sub RegisterXDSCallBack(ByVal cb As IXDSCallBack)
            XDSCallBack = cb
        End Sub
        Public Sub RegisterServerTimerCallBack(ByVal cb As IServerTimerCallBack)
        End Sub
        Public Sub RegisterClientServerStatusCallBack(ByVal cb As IServerStatus)
        End Sub

        Public Sub ShowProgress(ByVal title As String, ByVal message As String, ByVal percent As Integer, ByVal b1 As Boolean, ByVal b2 As Boolean, ByVal i As Integer)
            Trace.WriteLine(title & ": " & message)
        End Sub
        Public Sub CloseProgress()
        End Sub
        Public Sub AddStatus(ByVal level As Integer, ByVal message As String)
            Trace.WriteLine(message)
        End Sub
        Public Sub ShowStatus(ByVal message As String)
            Trace.WriteLine(message)
        End Sub
    End Module

    Public Class TELTANORStartup
        Private Shared _clientSocket As TELTANORSocketProxy
        Public Shared ReadOnly Property ClientSocket As TELTANORSocketProxy
            Get
                Return _clientSocket
            End Get
        End Property

        ''' <summary>Sign-on stand-in: user, district and year from the command-line keys USER, DI and YR,
        ''' defaults from data/signon.txt. No password.</summary>
        Public Shared Sub TELTANORStartUp(ByVal showSignOn As Boolean, ByVal appNo As Integer, ByVal flags As Integer)
            Dim srv = StandIn.Server.Current
            TELTANORClass.UserName = ValueOf("USER", srv.SignOnDefault("USER"))
            TELTANORClass.UserDiNo = ValueOf("DI", srv.SignOnDefault("DI"))
            TELTANORClass.UserYear = ValueOf("YR", srv.SignOnDefault("YR"))
            TELTANORClass.UserSite = srv.SignOnDefault("SITE")
            TELTANORClass.SessionID = Guid.NewGuid.ToString("N").Substring(0, 8)
        End Sub

        Private Shared Function ValueOf(ByVal key As String, ByVal dflt As String) As String
            Dim v As String = Nothing
            If TELTANORGlobal.CmdLineDictionary.TryGetValue(key, v) AndAlso v <> "" Then Return v
            Return dflt
        End Function

        Public Shared Sub SetupQCC()
        End Sub

        Public Sub SetupComms(ByVal task As ServerTaskInfo, ByVal product As String, ByVal appName As String)
            Dim cb As ISocketCallback = Nothing
            If TELTANORGlobal.SocketCallBacks.Count > 0 Then cb = TELTANORGlobal.SocketCallBacks(0)
            _clientSocket = New TELTANORSocketProxy("CLIENT", task, cb)
        End Sub

        ''' <summary>Asks the stand-in settings service for the user's settings; the reply comes back
        ''' through the registered XDS callback from the message loop.</summary>
        Public Shared Sub GetSettings(ByVal user As String, ByVal app As String, ByVal product As String, ByVal section As String, ByVal extra As Object, ByVal b1 As Boolean, ByVal b2 As Boolean)
            QSSXDSProxy.LoadSettings(user, app, product)
            Dim cb = TELTANORGlobal.XDSCallBack
            Dim entries = QSSXDSProxy.Entries.ToArray()
            StandIn.MessagePump.Post(Sub() If cb IsNot Nothing Then cb.SettingsReceived(entries))
        End Sub
    End Class

    Public Class TELTANORCommandLineParser
        Public Shared Property Delimiter As Char = " "c
        Private Shared _pairs As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>KEY=VALUE pairs separated by the delimiter. False when nothing could be read.</summary>
        Public Shared Function ParseCmdLineString(ByVal line As String) As Boolean
            _pairs = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each part As String In Split(line, Delimiter)
                Dim p As Integer = part.IndexOf("="c)
                If p > 0 Then _pairs(part.Substring(0, p).Trim) = part.Substring(p + 1).Trim
            Next
            Return _pairs.Count > 0
        End Function

        ''' <summary>The pairs read; PORT and SID, which the launcher always passes, default to the string resources.</summary>
        Public Shared Function GetCmdLineKeyPairs() As Dictionary(Of String, String)
            For Each key As String In {"PORT", "SID"}
                If Not _pairs.ContainsKey(key) Then _pairs(key) = TELTANORGlobal.GetTELTANORStringRes(key)
            Next
            Return _pairs
        End Function
    End Class

    Public Class TELTANORExceptionManager
        Public Shared ReadOnly Property LogFile As String
            Get
                Return Path.Combine(TELTANORGlobal.TELTANORPathDataQCCUser, "exceptions.log")
            End Get
        End Property

        Public Shared Function GetExceptionDetail(ByVal ex As Exception) As String
            Return ex.ToString()
        End Function

        Public Shared Sub LogException(ByVal ex As Exception, ByVal show As Boolean)
            File.AppendAllText(LogFile, Now.ToString("s") & " " & ex.ToString() & Environment.NewLine)
        End Sub

        ''' <summary>Stand-in for the crash e-mail: the report is written to the log file.</summary>
        Public Shared Sub EmailException(ByVal ex As Exception)
            LogException(ex, False)
        End Sub

        Public Shared Sub TELTANORUnhandledApplicationExceptionHandler(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs)
            LogException(CType(e.ExceptionObject, Exception), False)
        End Sub

        Public Shared Sub TELTANORThreadExceptionHandler(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
            LogException(e.Exception, False)
            MsgBox("An exception has occurred in the program." & vbNewLine & vbNewLine & e.Exception.Message, MsgBoxStyle.Critical)
        End Sub
    End Class

    Public Class LargeStringSaver
        Public ReadOnly App As String
        Public ReadOnly ModuleName As String
        Public Sub New(ByVal app As String, ByVal moduleName As String)
            Me.App = app
            Me.ModuleName = moduleName
        End Sub
    End Class

    ''' <summary>A menu entry of the user's tree; its security flag ("W" write, "R" read) comes from the
    ''' signed-on user's menu in the stand-in's "menu" table.</summary>
    Public Class LinkNode
        Inherits TreeNode
        Public Property Description As String = ""
        Public Property SecurityFlag As String = ""
        Public Sub New(ByVal name As String, ByVal description As String)
            MyBase.New(name & " - " & description)
            Me.Name = name
            Me.Description = description
            Me.SecurityFlag = StandIn.Server.Current.MenuSecurity(TELTANORClass.UserName, name)
        End Sub
    End Class

    Public Class ReportRequest
        Public Property RepName As String = ""
        Public Property InputFile As String = ""

        ''' <summary>Reads REPORT=name (and INPUT=file, which defaults to the report name) from the arguments;
        ''' Nothing when no report is named.</summary>
        Public Shared Function Parse(ByVal parms() As String) As ReportRequest
            Dim r As New ReportRequest
            For Each p As String In If(parms, New String() {})
                For Each part As String In Split(p, ",")
                    Dim i As Integer = part.IndexOf("="c)
                    If i <= 0 Then Continue For
                    Select Case part.Substring(0, i).Trim.ToUpper
                        Case "REPORT" : r.RepName = part.Substring(i + 1).Trim
                        Case "INPUT" : r.InputFile = part.Substring(i + 1).Trim
                    End Select
                Next
            Next
            If r.RepName = "" Then Return Nothing
            If r.InputFile = "" Then r.InputFile = r.RepName
            Return r
        End Function
    End Class

    Public Class ReportLauncher
        ''' <summary>The report form of that name in the caller's assembly (a Form implementing IDataForm with
        ''' a parameterless constructor), or Nothing.</summary>
        Public Shared Function GetReportForm(ByVal caller As Type, ByVal owner As Object, ByVal req As ReportRequest) As IDataForm
            For Each t As Type In caller.Assembly.GetTypes()
                If String.Equals(t.Name, "rpt" & req.RepName, StringComparison.OrdinalIgnoreCase) AndAlso GetType(IDataForm).IsAssignableFrom(t) AndAlso t.GetConstructor(Type.EmptyTypes) IsNot Nothing Then
                    Return CType(Activator.CreateInstance(t), IDataForm)
                End If
            Next
            Return Nothing
        End Function
    End Class

End Namespace
