Imports TELTANORSystem.TELTANORNetBase

''' <summary>
''' The main window: a tree of screens on the left, the selected screen's search panel on the right.
''' Created before main runs, so the constructor touches no settings or sockets.
''' </summary>
Public Class frmMain
    Implements ITerminator

    ''' <summary>
    ''' Maps a screen code to the code that opens it. Matching ignores case, so "warapc" finds the
    ''' WARAPC opener.
    ''' </summary>
    Private ReadOnly _openers As New Dictionary(Of String, Action(Of LinkNode))(StringComparer.OrdinalIgnoreCase)
    ''' <summary>
    ''' Caches the modeless form of each node name so that choosing the node again reuses the form.
    ''' </summary>
    Private ReadOnly _openForms As New Dictionary(Of String, Form)(StringComparer.OrdinalIgnoreCase)

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>The tree node of the screen now selected.</summary>
    Public ReadOnly Property SelectedNode As LinkNode
        Get
            ' Returns Nothing when nothing is selected or the selected node is not a LinkNode.
            Return TryCast(tvMain.SelectedNode, LinkNode)
        End Get
    End Property

    ''' <summary>Shows a message in the status bar; Nothing clears it.</summary>
    Public Sub DisplayStatus(ByVal msg As String)
        tslStatus.Text = If(msg, "")
        ' Refreshing repaints the status bar at once, so the message shows even if the UI thread
        ' stays busy afterwards.
        stsMain.Refresh()
    End Sub

    ''' <summary>Adds a screen's node to the tree with the code that opens it.</summary>
    Private Sub AddScreen(ByVal name As String, ByVal description As String, ByVal opener As Action(Of LinkNode))
        Dim node As New LinkNode(name, description)
        node.ForeColor = SettingsTreeForeColor
        If SettingsTreeBold Then node.NodeFont = New Font(tvMain.Font, FontStyle.Bold)
        tvMain.Nodes.Add(node)
        ' Assigning through the indexer replaces an existing opener for the same name instead of
        ' throwing.
        _openers(name) = opener
    End Sub

    Private Sub AddScreens()
        ' Search-panel screens reuse one panel per type through the Ctrl properties. The form
        ' screens further down go through ShowNodeForm.
        AddScreen("WARAPC", "AP Warrants", Sub(n) ShowSearchPanel(CtrlWarrantSearch))
        AddScreen("WARUCA", "AP Warrant Uncancel", Sub(n) ShowSearchPanel(CtrlWarrantUncancelSearch))
        AddScreen("WARPYC", "PAY Warrants", Sub(n) ShowSearchPanel(CtrlPAYWarrantSearch))
        AddScreen("WARUCP", "PAY Warrant Uncancel", Sub(n) ShowSearchPanel(CtrlPAYWarrantUncancelSearch))
        AddScreen("WARAPH", "AP Hand Warrants", Sub(n) ShowSearchPanel(CtrlHandWarrantSearch))
        AddScreen("WARPRCS", "PAY Hand Warrant Cancel/Reissue", Sub(n) ShowSearchPanel(CtrlWARPRCSSearch))
        AddScreen("WARPRHS", "PAY Hand Warrant History", Sub(n) ShowSearchPanel(CtrlWARPRHSSearch))
        ' Unlike the other form screens, this one takes its form from EntryPoint rather than
        ' building a new one.
        AddScreen("WARPYH", "PAY Hand Warrants", Sub(n) ShowNodeForm(n, Function() EntryPoint.frmWARPYH))
        ' The lambda runs only when ShowNodeForm has no live form cached for this node.
        AddScreen("WRSTOP", "Stop Payment on Warrant", Sub(n) ShowNodeForm(n, Function() New frmWRSTOPS(Me, n)))
        AddScreen("REC010", "Recon Account Master", Sub(n) ShowNodeForm(n, Function() New frmREC010(Me, n)))
        AddScreen("RECUPD", "Recon Records", Sub(n) ShowNodeForm(n, Function() New frmRECUPD(Me, n)))
        AddScreen("WARPYV", "PAY Warrant Images", Sub(n) ShowNodeForm(n, Function() New frmViewWarrantPAYPdf(Me, n)))
        AddScreen("WARAPV", "AP Warrant Images", Sub(n) ShowNodeForm(n, Function() New frmViewWarrantAPYPdf(Me, n)))
    End Sub

    ''' <summary>The WARPRCS panel; FrmWarrCancel updates its grid.</summary>
    Friend _ctrlWARPRCSSearch As ucWARPRCSSearch

    Friend ReadOnly Property CtrlWARPRCSSearch As ucWARPRCSSearch
        Get
            ' A missing or disposed panel is replaced with a fresh one, so callers always get a
            ' usable instance. The fresh one starts without the old criteria or results.
            If _ctrlWARPRCSSearch Is Nothing OrElse _ctrlWARPRCSSearch.IsDisposed Then _ctrlWARPRCSSearch = New ucWARPRCSSearch
            Return _ctrlWARPRCSSearch
        End Get
    End Property

    Private _ctrlWARPRHSSearch As ucWARPRHSSearch

    Friend ReadOnly Property CtrlWARPRHSSearch As ucWARPRHSSearch
        Get
            If _ctrlWARPRHSSearch Is Nothing OrElse _ctrlWARPRHSSearch.IsDisposed Then _ctrlWARPRHSSearch = New ucWARPRHSSearch
            Return _ctrlWARPRHSSearch
        End Get
    End Property

    ''' <summary>
    ''' WithEvents lets the SearchRangeTooWide handler below follow whichever instance the property
    ''' assigns here.
    ''' </summary>
    Private WithEvents _ctrlHandWarrantSearch As ucHandWarrantSearch
    ''' <summary>The AP hand-warrant search panel (WARAPH).</summary>
    Friend ReadOnly Property CtrlHandWarrantSearch As ucHandWarrantSearch
        Get
            If _ctrlHandWarrantSearch Is Nothing OrElse _ctrlHandWarrantSearch.IsDisposed Then _ctrlHandWarrantSearch = New ucHandWarrantSearch
            Return _ctrlHandWarrantSearch
        End Get
    End Property

    ''' <summary>Shows a saved hand warrant in the hand-warrant search results.</summary>
    Public Sub UpdateSearchHandWarrantResults(ByVal parms As WarrantManager.HANDWarrantSearchParms)
        ' Going through the property creates the panel if it does not exist yet.
        CtrlHandWarrantSearch.ShowSearchResults(parms)
    End Sub

    ''' <summary>Drops a deleted hand warrant from the search results.</summary>
    Public Sub UpdateSearchHandWarrantResultsDeleted(ByVal warrantNo As String)
        CtrlHandWarrantSearch.RemoveWarrant(warrantNo)
    End Sub

    Private Sub mnuNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuNew.Click
        ' This only acts when the hand-warrant panel is the one shown.
        If TypeOf CurrentSearchPanel Is ucHandWarrantSearch Then CType(CurrentSearchPanel, ucHandWarrantSearch).NewWarrant()
    End Sub

    Private WithEvents _ctrlPAYWarrantSearch As ucPAYWarrantSearch
    ''' <summary>The PAY warrant search panel (WARPYC).</summary>
    Friend ReadOnly Property CtrlPAYWarrantSearch As ucPAYWarrantSearch
        Get
            If _ctrlPAYWarrantSearch Is Nothing OrElse _ctrlPAYWarrantSearch.IsDisposed Then _ctrlPAYWarrantSearch = New ucPAYWarrantSearch
            Return _ctrlPAYWarrantSearch
        End Get
    End Property

    Private WithEvents _ctrlPAYWarrantUncancelSearch As ucPAYWarrantUncancelSearch
    ''' <summary>The PAY warrant uncancel search panel (WARUCP).</summary>
    Friend ReadOnly Property CtrlPAYWarrantUncancelSearch As ucPAYWarrantUncancelSearch
        Get
            If _ctrlPAYWarrantUncancelSearch Is Nothing OrElse _ctrlPAYWarrantUncancelSearch.IsDisposed Then _ctrlPAYWarrantUncancelSearch = New ucPAYWarrantUncancelSearch
            Return _ctrlPAYWarrantUncancelSearch
        End Get
    End Property

    Private WithEvents _ctrlWarrantSearch As ucWarrantSearch
    ''' <summary>The AP warrant search panel (WARAPC).</summary>
    Friend ReadOnly Property CtrlWarrantSearch As ucWarrantSearch
        Get
            If _ctrlWarrantSearch Is Nothing OrElse _ctrlWarrantSearch.IsDisposed Then _ctrlWarrantSearch = New ucWarrantSearch
            Return _ctrlWarrantSearch
        End Get
    End Property

    Private WithEvents _ctrlWarrantUncancelSearch As ucWarrantUncancelSearch
    ''' <summary>The AP warrant uncancel search panel (WARUCA).</summary>
    Friend ReadOnly Property CtrlWarrantUncancelSearch As ucWarrantUncancelSearch
        Get
            If _ctrlWarrantUncancelSearch Is Nothing OrElse _ctrlWarrantUncancelSearch.IsDisposed Then _ctrlWarrantUncancelSearch = New ucWarrantUncancelSearch
            Return _ctrlWarrantUncancelSearch
        End Get
    End Property

    ''' <summary>
    ''' One handler serves the five WithEvents panels. The WARPRCS and WARPRHS panels are not wired
    ''' to it.
    ''' </summary>
    Private Sub SearchRangeTooWide(ByVal count As Integer) Handles _ctrlWarrantSearch.SearchRangeTooWide, _ctrlWarrantUncancelSearch.SearchRangeTooWide,
                                                                 _ctrlPAYWarrantSearch.SearchRangeTooWide, _ctrlPAYWarrantUncancelSearch.SearchRangeTooWide,
                                                                 _ctrlHandWarrantSearch.SearchRangeTooWide
        ' For example, a count of 250 produces "The warrant number range spans 250 warrants;
        ' search 100 or fewer at a time".
        DisplayStatus("The warrant number range spans " & count & " warrants; search 100 or fewer at a time")
    End Sub

    ''' <summary>The search panel shown on the right, if any.</summary>
    Private ReadOnly Property CurrentSearchPanel As Control
        Get
            ' ShowSearchPanel keeps at most one control on the right. Any other count yields
            ' Nothing, so the menu handlers do nothing.
            Return If(pnlRight.Controls.Count = 1, pnlRight.Controls(0), Nothing)
        End Get
    End Property

    ''' <summary>Runs the search of the panel shown.</summary>
    Private Sub mnuSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSearch.Click
        ' Only these four panel types react. For any other panel, or none, the menu item does
        ' nothing.
        Dim panel As Control = CurrentSearchPanel
        If TypeOf panel Is ucWarrantUncancelSearch Then CType(panel, ucWarrantUncancelSearch).PerformSearch()
        If TypeOf panel Is ucPAYWarrantUncancelSearch Then CType(panel, ucPAYWarrantUncancelSearch).PerformSearch()
        If TypeOf panel Is ucWARPRCSSearch Then CType(panel, ucWARPRCSSearch).PerformSearch()
        If TypeOf panel Is ucWARPRHSSearch Then CType(panel, ucWARPRHSSearch).PerformSearch()
    End Sub

    ''' <summary>Clears the criteria and results of the panel shown.</summary>
    Private Sub mnuClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuClear.Click
        Dim panel As Control = CurrentSearchPanel
        If TypeOf panel Is ucWarrantUncancelSearch Then CType(panel, ucWarrantUncancelSearch).ClearAll()
        If TypeOf panel Is ucPAYWarrantUncancelSearch Then CType(panel, ucPAYWarrantUncancelSearch).ClearAll()
        If TypeOf panel Is ucWARPRCSSearch Then CType(panel, ucWARPRCSSearch).ClearAll()
        If TypeOf panel Is ucWARPRHSSearch Then CType(panel, ucWARPRHSSearch).ClearAll()
    End Sub

    ''' <summary>Shows a search panel on the right, alone.</summary>
    Private Sub ShowSearchPanel(ByVal ctrl As Control)
        ' When the panel is already shown alone, clearing and re-adding it is skipped.
        If pnlRight.Controls.Contains(ctrl) AndAlso pnlRight.Controls.Count = 1 Then Return
        ' Clear removes the old panel without disposing it, so it keeps its criteria and results
        ' if it is shown again later.
        pnlRight.Controls.Clear()
        ctrl.Dock = DockStyle.Fill
        pnlRight.Controls.Add(ctrl)
    End Sub

    ''' <summary>Shows a node's form modeless, created once and brought to front when chosen again.</summary>
    Private Sub ShowNodeForm(ByVal node As LinkNode, ByVal create As Func(Of Form))
        Dim f As Form = Nothing
        ' A form closed after Show is disposed, so a new one is created in its place and the cache
        ' entry is overwritten.
        If Not _openForms.TryGetValue(node.Name, f) OrElse f.IsDisposed Then
            f = create()
            _openForms(node.Name) = f
            ' Show is called only for a newly created form; an existing one is just restored and
            ' brought forward.
            f.Show()
        End If
        If f.WindowState = FormWindowState.Minimized Then f.WindowState = FormWindowState.Normal
        f.BringToFront()
        f.Activate()
    End Sub

    ''' <summary>Opens the screen of a node (or of a screen code).</summary>
    Friend Sub OpenScreen(ByVal name As String)
        ' Only top-level nodes are searched. An unknown name does nothing.
        For Each node As TreeNode In tvMain.Nodes
            If String.Equals(node.Name, name, StringComparison.OrdinalIgnoreCase) Then
                tvMain.SelectedNode = node
                OpenNode(CType(node, LinkNode))
                Return
            End If
        Next
    End Sub

    Private Sub OpenNode(ByVal node As LinkNode)
        If node Is Nothing Then Return
        Dim opener As Action(Of LinkNode) = Nothing
        ' A node whose name has no registered opener is ignored.
        If _openers.TryGetValue(node.Name, opener) Then opener(node)
    End Sub

    Private Sub tvMain_NodeMouseClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles tvMain.NodeMouseClick
        ' With the single-click setting on, a left click opens the screen. With it off, a
        ' double-click does. Enter opens the screen in either mode.
        If __SingleClick AndAlso e.Button = MouseButtons.Left Then
            ' Selecting the node first means SelectedNode is the clicked node while the opener
            ' runs, and frmWARAPH's constructor reads SelectedNode.
            tvMain.SelectedNode = e.Node
            OpenNode(TryCast(e.Node, LinkNode))
        End If
    End Sub

    Private Sub tvMain_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles tvMain.NodeMouseDoubleClick
        If Not __SingleClick Then OpenNode(TryCast(e.Node, LinkNode))
    End Sub

    Private Sub tvMain_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles tvMain.KeyDown
        If e.KeyCode = Keys.Enter Then OpenNode(SelectedNode)
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Text = TELTANORGlobal.ApplicationFriendlyName & " - " & TELTANORClass.UserName & " - " & TELTANORClass.UserDiNo & "/" & TELTANORClass.UserYear
        tvMain.BackColor = SettingsTreeBackColor
        tvMain.ForeColor = SettingsTreeForeColor
        ApplyPanelColors()
        ' The saved value has the form "left,top,width,height"; for example, "10,20,800,600" gives
        ' a window at (10,20) sized 800 by 600.
        Dim p() As String = Split(__frmMainLocSize, ",")
        ' Anything other than four numeric parts is ignored, and the window keeps its default
        ' position.
        If p.Length = 4 AndAlso p.All(Function(x) IsNumeric(x)) Then
            Me.StartPosition = FormStartPosition.Manual
            Me.Bounds = New Rectangle(CInt(p(0)), CInt(p(1)), CInt(p(2)), CInt(p(3)))
        End If
        If IsNumeric(__frmMainSplitDist) Then splMain.SplitterDistance = CInt(__frmMainSplitDist)
        ' Screens are added here, not in the constructor, because AddScreen reads the tree colour
        ' settings.
        AddScreens()
        DisplayStatus("District " & TELTANORClass.UserDiNo & " year " & TELTANORClass.UserYear)
    End Sub

    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        If frmWait.Visible Then frmWait.Close()
        ' A screen named on the command line opens only after the window is shown, with
        ' case-insensitive matching.
        If Not String.IsNullOrEmpty(__CommandlineStartMFName) Then OpenScreen(__CommandlineStartMFName)
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Bounds are saved only in the Normal state, so a maximized or minimized window keeps the
        ' last normal position.
        If Me.WindowState = FormWindowState.Normal Then
            __frmMainLocSize = Me.Left & "," & Me.Top & "," & Me.Width & "," & Me.Height
        End If
        ' The splitter distance is always saved, whatever the window state.
        __frmMainSplitDist = splMain.SplitterDistance.ToString
        QSSXDSProxy.AddSettingsUpdate("GENERAL", "frmMainLocSize", __frmMainLocSize, "frmMainLocSize", False)
        QSSXDSProxy.AddSettingsUpdate("GENERAL", "frmMainSplitDist", __frmMainSplitDist, "frmMainSplitDist", False)
        ' The search presets are saved together with the window layout on every close.
        WarrantPresets.DefaultWarrantPresets.SavePresets()
        SaveLayoutSettings()
    End Sub

    Private Sub ApplyPanelColors()
        ' The colours come from frmSettings' shared values, which is why this is called both on
        ' load and after the settings dialog.
        pnlRight.BackColor = frmSettings.BackColor1
        pnlRight.BackColor2 = frmSettings.BackColor2
        pnlRight.GradientMode = frmSettings.GradientMode
    End Sub

    ''' <summary>Opens the settings dialog, then keeps what it holds in the settings and repaints.</summary>
    Private Sub mnuSettings_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSettings.Click
        Using dlg As New frmSettings
            dlg.ShowDialog(Me)
        End Using
        ' These three values are queued for saving after the dialog closes, whatever the user
        ' chose in it.
        QSSXDSProxy.AddSettingsUpdate("GENERAL", "GradientMode", frmSettings.GetGradientMode, "GradientMode", False)
        QSSXDSProxy.AddSettingsUpdate("GENERAL", "BackColor1", frmSettings.GetColor1, "BackColor1", False)
        QSSXDSProxy.AddSettingsUpdate("GENERAL", "BackColor2", frmSettings.GetColor2, "BackColor2", False)
        ApplyPanelColors()
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAbout.Click
        ShowAbout()
    End Sub

    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub
End Class
