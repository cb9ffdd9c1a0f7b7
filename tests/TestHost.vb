Imports System.IO
Imports System.Globalization
Imports System.Threading
Imports TELTANORSystem.StandIn

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helpers: a fresh copy of the stand-in server's tables for each test, a culture fixed to en-US,
''' a wait that pumps the message loop, a watcher that answers the program's message boxes, and the
''' program's own start.
''' </summary>
Public Module TestHost
    Public ReadOnly Messages As New List(Of String)
    Public AnswerWith As DialogResult = DialogResult.OK
    <ThreadStatic> Private _watcher As System.Windows.Forms.Timer
    Private ReadOnly _pending As New List(Of KeyValuePair(Of Type, Action(Of Form)))
    ''' <summary>Forms whose action is running: a form gets no second action until its first is done.</summary>
    Private ReadOnly _handled As New HashSet(Of Form)

    ''' <summary>Runs action on the next form of type T that is shown (e.g. a modal dialog).</summary>
    Public Sub WhenOpen(Of T As Form)(ByVal action As Action(Of T))
        _pending.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) action(CType(f, T))))
    End Sub

    ''' <summary>The form's Load has finished and Shown was raised (Mono keeps this in shown_raised).</summary>
    Private Function Shown(ByVal f As Form) As Boolean
        Dim fld = GetType(Form).GetField("shown_raised", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return fld Is Nothing OrElse CBool(fld.GetValue(f))
    End Function

    ''' <summary>Points the stand-in server at a fresh copy of its data and fixes the culture.</summary>
    Public Function FreshServer() As Server
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
        Thread.CurrentThread.CurrentUICulture = New CultureInfo("en-US")
        Dim source As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data")
        Dim target As String = Path.Combine(Path.GetTempPath(), "norvator-tests", Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(target)
        For Each f In Directory.GetFiles(source)
            File.Copy(f, Path.Combine(target, Path.GetFileName(f)))
        Next
        Server.Current = New Server(target)
        Messages.Clear()
        _pending.Clear()
        _handled.Clear()
        AnswerWith = DialogResult.OK
        WatchMessageBoxes()
        Return Server.Current
    End Function

    ''' <summary>Runs the program's start (EntryPoint.main) with these arguments on a fresh main form
    ''' (and a fresh copy of the data unless sameData),
    ''' then runs whenShown once the main window is up and closes it.</summary>
    Public Sub StartProgram(ByVal args() As String, Optional ByVal whenShown As Action(Of frmMain) = Nothing, Optional ByVal sameData As Boolean = False)
        If Not sameData Then FreshServer()
        Dim main As New frmMain
        EntryPoint._mainForm = main
        AddHandler main.Shown, Sub()
                                   Try
                                       If whenShown IsNot Nothing Then whenShown(main)
                                   Finally
                                       main.Close()
                                   End Try
                               End Sub
        EntryPoint.main(args)
    End Sub

    ''' <summary>Clicks the item only when it is enabled, as a user can; returns whether it was.</summary>
    Public Function Press(ByVal item As ToolStripItem) As Boolean
        Dim enabled As Boolean = item.Enabled
        If enabled Then item.PerformClick()
        Return enabled
    End Function

    ''' <summary>"Y" or "N" for each item: whether it is enabled.</summary>
    Public Function Offered(ByVal ParamArray items() As ToolStripItem) As String
        Return String.Concat(items.Select(Function(i) If(i.Enabled, "Y", "N")))
    End Function

    ''' <summary>The text of a form's status strip message (the status strip manager's lower strip).</summary>
    Public Function StatusText(ByVal f As Control) As String
        For Each strip In f.Controls.OfType(Of StatusStrip)()
            If strip.Items.ContainsKey("MessagePanel") Then Return strip.Items("MessagePanel").Text
        Next
        Return Nothing
    End Function

    ''' <summary>A row of a stand-in table, by its column values.</summary>
    Public Function Row(ByVal table As String, ByVal ParamArray keyValues() As String) As Dictionary(Of String, String)
        Return Server.Current.Table(table).Rows.FirstOrDefault(Function(r) Enumerable.Range(0, keyValues.Length \ 2).All(Function(i) r(keyValues(2 * i)) = keyValues(2 * i + 1)))
    End Function

    ''' <summary>Pumps the message loop until test is true (or 20 seconds pass).</summary>
    Public Function WaitFor(ByVal test As Func(Of Boolean), Optional ByVal seconds As Integer = 20) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        Do Until test()
            If Now > until Then Return False
            Application.DoEvents()
            Thread.Sleep(5)
        Loop
        Return True
    End Function

    ''' <summary>Closes every message box the program shows, noting its text, with AnswerWith.</summary>
    Public Sub WatchMessageBoxes()
        If _watcher IsNot Nothing Then Return
        _watcher = New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler _watcher.Tick, Sub()
                                      For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                          Dim p = _pending.FirstOrDefault(Function(x) x.Key Is f.GetType())
                                          If p.Key IsNot Nothing AndAlso f.Visible AndAlso Shown(f) AndAlso Not _handled.Contains(f) Then
                                              _pending.Remove(p)
                                              _handled.Add(f)
                                              ' Run outside the tick, so a dialog the action opens gets its own ticks.
                                              Dim action = p.Value
                                              f.BeginInvoke(New MethodInvoker(Sub()
                                                                                                  action.Invoke(f)
                                                                                                  _handled.Remove(f)
                                                                                              End Sub))
                                          ElseIf f.GetType().Name = "MessageBoxForm" Then
                                              Dim fld = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                              Messages.Add(If(fld Is Nothing, f.Text, CStr(fld.GetValue(f))))
                                              f.DialogResult = AnswerWith
                                              f.Close()
                                          End If
                                      Next
                                  End Sub
        _watcher.Start()
    End Sub
End Module
