' Lets a user look up PAY warrant documents or production-run documents for a district, list them
' in one of two overlapping grids, and open a chosen one as a local file in the PDF viewer. The
' constructor builds the status strips, then reads the WRVIEW security string. That string decides
' three things: whether the district can be changed, whether production-run mode is available, and
' whether the extra list formats are offered. The radio buttons pick which grid and which search
' fields are shown. The GetList command then calls GetWarrantList or GetWarrantProductionRun,
' which check the criteria, query the server and cache the returned array. The ViewWarrant command
' or a double-click looks up the selected row's document ID in that cached array, fetches the
' file, writes it under the user's temp folder and opens it.
Imports System.Runtime.InteropServices

Public Class frmViewWarrantPAYPdf
    ''' <summary>
    ''' Owns the upper and lower status strips. DisplayStatus, DisplayMode and DisplayUsersec do
    ''' nothing while it is Nothing, so it must be built before any message is meant to show.
    ''' </summary>
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    ''' <summary>
    ''' Holds the status manager's progress bar. StartProgress, CloseProgress and the close timer
    ''' all act on it, so setUpStatusStrips must run before any server call.
    ''' </summary>
    Private tspStatus As System.Windows.Forms.ToolStripProgressBar
    ''' <summary>
    '''   Retrieves the privateKey associated with the DATA_FORM_MODE property.
    ''' </summary>
    ''' <remarks></remarks>
    Private _mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.Inspect

    ''' <summary>
    '''   Retrieves the privateKey associated with the Caller property.
    ''' </summary>
    ''' <remarks></remarks>
    Private _caller As Object
    ''' <summary>
    ''' Optional node supplied by the caller. When set, its Name becomes the form caption and its
    ''' Description feeds the Description property.
    ''' </summary>
    Private _referenceNode As LinkNode
    ''' <summary>
    ''' Set from position 2 of the WRVIEW security string; it enables or disables the district
    ''' drop-down.
    ''' </summary>
    Private _OKtoChangeDistrict As Boolean
    ''' <summary>
    ''' Set from position 4 of the WRVIEW string. It decides whether the Production Run radio button
    ''' can be chosen and which control gets focus on load.
    ''' </summary>
    Private _OKforProductionRun As Boolean
    ''' <summary>
    ''' Set from position 6 of the WRVIEW string. It controls the format combo, its previous/next
    ''' menu items, and the name and amount columns of the warrant grid.
    ''' </summary>
    Private _OKforX1Format As Boolean
    ''' <summary>
    ''' Last result of GetWarrantList. ViewWarrant searches it by document ID, so a row can only be
    ''' opened while this array still holds its entry.
    ''' </summary>
    Private _Warrantlist() As GlobalServerCalls.WarrantPAYPDFList
    ''' <summary>
    ''' Last result of GetWarrantProductionRun, searched by ViewRun in the same way.
    ''' </summary>
    Private _WarrantProductionRuns() As GlobalServerCalls.WarrantPAYPDFProductionRun
    ''' <summary>
    ''' Set to True as soon as the form starts closing.
    ''' </summary>
    Private _FormIsClosing As Boolean
    ''' <summary>
    ''' Declares the Win32 ShellExecuteA entry point in shell32 with ANSI string marshalling.
    ''' </summary>
    Private Declare Ansi Function ShellExecuteA Lib "shell32.dll" (ByVal hWnd As IntPtr, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As IntPtr
    ''' <summary>
    ''' Values match the item order of qcbProductionRunType, so GetWarrantProductionRun compares
    ''' SelectedIndex with them directly and index 0 stands for any type.
    ''' </summary>
    Private Enum ProductionRunType
        Any = 0
        Warrants = 1
        DirectDepositStatements = 2
    End Enum
    ''' <summary>
    '''   Default constructor.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.
        setUpStatusStrips()
        SetupIcons()
        ' Fills the district combo before GetUsersec decides whether the user may change it.
        modGlobal.LoadDistrictDropdown(Me.cboDistricts, True, False, "  ", False, False)
        ' Runs after setUpStatusStrips because DisplayUsersec writes to the status manager.
        ' Checking rdoWarrant inside it can raise the radio handler before the format flag is
        ' known, so GetUsersec sets the format controls again afterwards.
        GetUsersec()

    End Sub
    ''' ****************************************************************************************************
    ''' <summary>
    '''   Creates a new form instance with the associated reference node property
    '''   and caller
    ''' </summary>
    ''' <param name = "caller"></param>
    ''' <param name = "referenceNode"></param>
    ''' <remarks></remarks>
    ''' ****************************************************************************************************
    Public Sub New(ByVal caller As Object, ByVal referenceNode As LinkNode)
        ' Runs the default constructor first, so controls, status strips and permission flags
        ' exist before the caller and node are stored.
        Me.New()
        _caller = caller
        _referenceNode = referenceNode
        If (_referenceNode IsNot Nothing) Then
            ' The caption is set again on every Paint, which also falls back to a fixed title when
            ' no node is given.
            Me.Text = _referenceNode.Name
        End If
    End Sub
    ''' <summary>
    ''' Raises the form above other windows whenever it is activated or first shown.
    ''' </summary>
    Private Sub frmViewWarrantPAYPdf_Activated(sender As Object, e As System.EventArgs) Handles MyBase.Activated
        Me.BringToFront()
    End Sub
    Private Sub frmViewWarrantPAYPdf_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        Me.BringToFront()
    End Sub
    ''' <summary>
    ''' '''   SAVING GRID SETTINGS
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub frmViewWarrantPAYPdf_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        _FormIsClosing = True
        ' Restores the window before saving, so the stored location and size are the normal bounds
        ' rather than the maximized or minimized ones.
        If Me.WindowState <> FormWindowState.Normal Then Me.WindowState = FormWindowState.Normal
        Try
            ' Saves both grids' column widths and the form's location and size into the named
            ' settings. A save error is swallowed so it cannot stop the form from closing.
            SaveColumnWidthsLocSize(Me, qgDocs, __frmViewWarrantPAYPdfColWidthsDocs, __frmViewWarrantPAYPdfLocSize, qgRuns, __frmViewWarrantPAYPdfColWidthsRuns)
        Catch ex As Exception
        End Try
        ' Stops any pending progress-bar hide so the timer does not tick while the form closes.
        tmrCloseProgress.Enabled = False

    End Sub
    Private Sub frmViewWarrantPAYPdf_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        '' Set grid columns' visibility
        With qgDocs
            ' Only the core document columns start visible. The upload and view-history columns
            ' stay hidden, but GetWarrantList still fills them.
            .Columns("colWarrant").Visible = True
            .Columns("colDocID").Visible = True
            .Columns("colDocDate").Visible = True
            .Columns("colDesc").Visible = True
            .Columns("colFileType").Visible = True
            .Columns("colUpload").Visible = False
            .Columns("colViewedCount").Visible = False
            .Columns("colRemoteUserID").Visible = False
            .Columns("colLastViewed").Visible = False
        End With
        With qgRuns
            ' The runs grid shows its identifying and document columns; upload and last-view
            ' details stay hidden but are still filled by GetWarrantProductionRun.
            .Columns("colPR_SaveID").Visible = True
            .Columns("colPR_RunType").Visible = True
            .Columns("colPR_DocumentID").Visible = True
            .Columns("colPR_DocumentDate").Visible = True
            .Columns("colPR_Description").Visible = True
            .Columns("colPR_FileType").Visible = True
            .Columns("colPR_FileUploadDate").Visible = False
            .Columns("colPR_ViewCount").Visible = False
            .Columns("colPR_LastViewUser").Visible = False
            .Columns("colPR_LastViewDate").Visible = False
            .Columns("colPR_LastViewTime").Visible = False
        End With
        Me.Width = 750

        Try
            SetupGridColumnHeaders(qgDocs)
        Catch ex As Exception
        End Try

        Try
            SetupGridColumnHeaders(qgRuns)
        Catch ex As Exception
        End Try
        ' The runs grid is laid exactly over the documents grid. The radio handler shows one and
        ' hides the other, so both share one screen area.
        qgRuns.Location = qgDocs.Location
        qgRuns.Size = qgDocs.Size
        qgRuns.Visible = False
        Try
            ' Restores saved column widths, location and size after the header setup and the grid
            ' overlay, so saved values win over the defaults set above.
            SetupColumnsLocSize(Me, qgDocs, __frmViewWarrantPAYPdfColWidthsDocs, __frmViewWarrantPAYPdfLocSize, qgRuns, __frmViewWarrantPAYPdfColWidthsRuns)
        Catch ex As Exception
        End Try
        ' The Save ID label and box take the Warrant label and box's horizontal position, since
        ' only one pair is visible in each mode.
        qlSaveID.Left = qlWarrant.Left
        qtbSaveID.Left = qtbWarrant.Left
        qlSaveID.Visible = False
        qtbSaveID.Visible = False
        qlProductionRunType.Visible = False
        qcbProductionRunType.Visible = False
        ' Starts at index 0, the any-type choice that matches ProductionRunType.Any.
        qcbProductionRunType.SelectedIndex = 0
        SetDroppedWidth(qcbProductionRunType, True, Nothing)
        Try
            ' _OKforProductionRun is already known here because GetUsersec ran in the constructor.
            If _OKforProductionRun Then
                rdoWarrant.Focus()
            Else
                qtbWarrant.Focus()
            End If
        Catch ex As Exception
        End Try
        ClearScreen()
    End Sub
    Private Sub frmViewWarrantPAYPdf_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Fixed title used when no reference node was supplied.
        Dim titleCaption As String = "View PAY Warrant/DD On-line Image (WARPYV)"
        If _referenceNode IsNot Nothing Then
            titleCaption = _referenceNode.Name
        End If
        ' Rebuilt on every paint, so a changed district string or node name shows up without any
        ' other call.
        CoreRoutines.SetupFormCaption(Me, titleCaption, modGlobal.GetDistrictString, "TELTANOR/OASIS")
    End Sub
    ''' ****************************************************************************************************
    ''' <summary> 
    '''   Sets or retrieves the MODE property.  The property value is used to set the form into a specific
    '''   working mode that can promote add, edit, delete, inspect or undelete actions on a particular
    '''   form object.
    ''' </summary>
    ''' <value>A DATA_FORM_MODE Enumeration expression</value>
    ''' <returns>Returns the current DATA_FORM_MODE for the form instance.</returns>
    ''' ****************************************************************************************************
    Private Property Mode() As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE
        Set(ByVal Value As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
            ' Storing the mode also refreshes the status-strip mode panel through DisplayMode.
            _mode = Value
            DisplayMode()
        End Set
        Get
            Return _mode
        End Get
    End Property
    ''' ****************************************************************************************************
    ''' <summary> 
    '''   Sets or retrieves the LinkNode property.  The property value is used to indicate the reference
    '''   link node record such as the PAYPARM option record for OL, PR or PAY.
    ''' </summary>
    ''' <value>A LinkNode expression</value>
    ''' <returns>Returns the current LinkNode for the form instance.</returns>
    ''' ****************************************************************************************************

    Public Property MyLinkNode() As LinkNode
        Set(ByVal value As LinkNode)
            _referenceNode = Value
        End Set
        Get
            Return _referenceNode
        End Get
    End Property
    ''' ****************************************************************************************************
    ''' <summary>
    '''   Stores the form description read only property value.
    ''' </summary>
    ''' <remarks></remarks>
    ''' ****************************************************************************************************
    Private ReadOnly Property Description() As String
        Get
            ' Returns placeholder text when no node was given; otherwise returns the node's
            ' description with surrounding spaces removed.
            If _referenceNode Is Nothing Then
                Return "View Warrant Document (xxxx)"
            Else
                Return Trim(_referenceNode.Description)
            End If
        End Get
    End Property
    Private Sub SetupIcons()
        ' Each toolbar button reuses its menu item's image. Its tooltip is the menu text with the
        ' '&' mnemonic marker removed, plus the shortcut in brackets: menu text '&Reset' with
        ' shortcut text 'F5' gives 'Reset [F5]'.
        tsmGetList.Image = GetTELTANORIcon("icoBINOCULR24").ToBitmap
        tsbGetList.Image = tsmGetList.Image
        tsbGetList.ToolTipText = Replace(tsmGetList.Text, "&", "") + " [" + tsmGetList.ShortcutKeyDisplayString + "]"
        tsmViewWarrant.Image = GetTELTANORIcon("icoDOC24").ToBitmap
        tsbViewWarrant.Image = tsmViewWarrant.Image
        tsbViewWarrant.ToolTipText = Replace(tsmViewWarrant.Text, "&", "") + " [" + tsmViewWarrant.ShortcutKeyDisplayString + "]"
        tsmClose.Image = GetTELTANORIcon("icoCANCEL24").ToBitmap
        tsbClose.Image = tsmClose.Image
        tsbClose.ToolTipText = Replace(tsmClose.Text, "&", "") + " [" + tsmClose.ShortcutKeyDisplayString + "]"
        ' Search uses the same binoculars icon as Get List.
        tsmSearch.Image = GetTELTANORIcon("icoBINOCULR24").ToBitmap
        tsbSearch.Image = tsmSearch.Image
        tsbSearch.ToolTipText = Replace(tsmSearch.Text, "&", "") + " [" + tsmSearch.ShortcutKeyDisplayString + "]"
        tsmPrintScreen.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsbPrintScreen.Image = tsmPrintScreen.Image
        tsbPrintScreen.ToolTipText = Replace(tsmPrintScreen.Text, "&", "") + " [" + tsmPrintScreen.ShortcutKeyDisplayString + "]"
        tsmReset.Image = GetTELTANORIcon("icoERASE24").ToBitmap
        tsbReset.Image = tsmReset.Image
        tsbReset.ToolTipText = Replace(tsmReset.Text, "&", "") + " [" + tsmReset.ShortcutKeyDisplayString + "]"
        ' Show Status and the format arrows get images only; they have no toolbar twin to copy
        ' them to.
        tsmShowStatus.Image = GetTELTANORIcon("icoCOLUMNS24").ToBitmap
        tsmNextFormat.Image = GetTELTANORIcon("icoDOWNGREEN24").ToBitmap
        tsmPrevFormat.Image = GetTELTANORIcon("icoUPGREEN24").ToBitmap
    End Sub
    ''' <summary>
    ''' Setup statusstrips
    ''' </summary>
    Private Sub setUpStatusStrips()
        ' Built with this form as owner before any status text is written.
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        Me._SSManager.SetUpStatusStrips(showLowerStatusStrip:=True, showLowerMessagePanel:=True, showLowerAccountPanel:=True, _
                                         showLowerModePanel:=True, showUpperStatusStrip:=True, showUpperUsersecPanel:=True, _
                                         showUpperModePanel:=True, showUpperProgressBar:=True, showUpperMessagePanel:=True, _
                                         statusMode:=TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.SSUpperAutoHideAll, _
                                         displayMode:=TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.Inspect)

        Dim mypanel As System.Windows.Forms.ToolStripItem
        Dim progPanel As System.Windows.Forms.ToolStripItem
        Dim modePanel As System.Windows.Forms.ToolStripItem

        Try
            ' The panels are read before the strip is cleared, so they can be added back in a
            ' fixed order: the bold employee panel first, then message, progress bar and mode.
            mypanel = _SSManager.MessagePanel
            progPanel = _SSManager.ProgressbarPanel
            modePanel = _SSManager.DataAccessModePanel
            ' Added only to create a text item; the Clear below detaches it, and it is then
            ' re-added at the front of the strip.
            Dim tspCustomerPanel As System.Windows.Forms.ToolStripItem = _SSManager.UpperStatusStrip.Items.Add("")
            tspCustomerPanel.DisplayStyle = ToolStripItemDisplayStyle.Text
            tspCustomerPanel.Name = "EmployeePanel"
            tspCustomerPanel.AutoSize = True
            tspCustomerPanel.Font = New Font("Tahoma", 8.25, FontStyle.Bold)
            tspCustomerPanel.Text = ""
            _SSManager.UpperStatusStrip.Items.Clear()
            _SSManager.UpperStatusStrip.Items.Add(tspCustomerPanel)
            _SSManager.UpperStatusStrip.Items.Add(mypanel)
            _SSManager.UpperStatusStrip.Items.Add(progPanel)
            _SSManager.UpperStatusStrip.Items.Add(modePanel)
        Catch ex As Exception
        End Try
        ' Set directly to match the Inspect start mode; later changes go through the Mode property
        ' and DisplayMode.
        Me._SSManager.DataAccessModePanel.Text = "Inspect"
        Me.tspStatus = Me._SSManager.ProgressbarPanel
        ' The bar starts hidden in marquee style. StartProgress shows it, and CloseProgress
        ' switches it to blocks before the timer hides it.
        With Me.tspStatus
            .Visible = False
            .ForeColor = Color.LightCoral
            .Minimum = 0
            .Maximum = 100
            .Step = 1
            .Value = 0
            .MarqueeAnimationSpeed = 250
            .Style = ProgressBarStyle.Marquee
        End With
        Me._SSManager.LowerStatusStrip.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(181, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(248, Byte), Integer))
        Me._SSManager.UpperStatusStrip.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(181, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(248, Byte), Integer))
    End Sub
    Private Sub GetUsersec()
        ' The WRVIEW string is read by fixed character positions, counted from 1 by Mid: a '1' at
        ' position 2 allows district change, a 'Y' at position 4 allows production runs, and a 'Y'
        ' at position 6 allows the extra formats. For example, '01 Y Y' sets all three flags. A
        ' string shorter than a position leaves that flag False, because Mid then returns an empty
        ' string.
        Dim usersec As String = UserSecurityManager.SecuritySettings("WRVIEW")
        DisplayUsersec(RTrim(usersec))
        _OKtoChangeDistrict = (Mid(usersec, 2, 1) = "1")
        cboDistricts.Enabled = _OKtoChangeDistrict
        ' Always starts in warrant mode. Production-run mode can only be reached through the radio
        ' button, and only when position 4 allows it.
        rdoProductionRun.Checked = False
        rdoWarrant.Checked = True
        _OKforProductionRun = (Mid(usersec, 4, 1) = "Y")
        If _OKforProductionRun Then
            rdoProductionRun.Enabled = True
        Else
            rdoProductionRun.Enabled = False
        End If
        _OKforX1Format = (Mid(usersec, 6, 1) = "Y")
        ' Without position 6, the name and amount columns stay hidden and the format list cannot
        ' be changed from its first entry.
        If _OKforX1Format Then
            tcboFormats.Enabled = True
            qgDocs.Columns("colWarrantName").Visible = True
            qgDocs.Columns("colWarrantAmount").Visible = True
            tsmPrevFormat.Enabled = True
            tsmNextFormat.Enabled = True
        Else
            tcboFormats.Enabled = False
            qgDocs.Columns("colWarrantName").Visible = False
            qgDocs.Columns("colWarrantAmount").Visible = False
            tsmPrevFormat.Enabled = False
            tsmNextFormat.Enabled = False
        End If
        ' Starts on the first list format. GetWarrantList sends an empty format when the chosen
        ' text is 'Normal'.
        tcboFormats.SelectedIndex = 0
    End Sub
    ''' ****************************************************************************************************
    ''' <summary>
    '''   Displays Messages on the statusstrip.
    ''' </summary>
    ''' <param name = "s"></param>
    ''' <remarks></remarks>
    ''' ****************************************************************************************************
    Private Sub DisplayStatus(ByVal s As String)
        ' Messages sent before the status strips exist are silently dropped.
        If _SSManager IsNot Nothing Then
            _SSManager.setStatusMessage(s)
        End If
    End Sub
    ''' ****************************************************************************************************
    ''' <summary>
    '''   Displays the form DATA_FORM_MODE on the status panel
    ''' </summary>
    ''' <remarks></remarks>
    ''' ****************************************************************************************************
    Private Sub DisplayMode()
        If _SSManager IsNot Nothing Then
            ' Any 'Mode' substring in the enum member name is removed before display, so a member
            ' named like 'EditMode' would show as 'Edit'.
            _SSManager.DataAccessModePanel.Text = Replace(_mode.ToString, "Mode", "")
        End If
    End Sub
    Private Sub DisplayUsersec(ByVal s As String)
        If _SSManager IsNot Nothing Then
            ' Shows the trimmed security string after a fixed 'WRVIEW Usersec: ' prefix.
            _SSManager.UsersecPanel.Text = "WRVIEW Usersec: " + s
        End If
    End Sub
    ''' <summary>
    ''' Clears only the search criteria and resets the run type to any. Grid rows and the cached
    ''' result arrays are left as they are.
    ''' </summary>
    Private Sub ClearScreen(Optional ByVal full As Boolean = False)
        qtbSSN.Clear()
        qtbWarrant.Clear()
        qtbSaveID.Clear()
        qdpFrom.ClearDate()
        qdpTo.ClearDate()
        qcbProductionRunType.SelectedIndex = 0
    End Sub
    Private Sub StartProgress()
        ' Switching through Blocks lets Value be reset to 0 before the marquee restarts, so a bar
        ' left at 100 by CloseProgress does not show as full.
        tspStatus.Style = ProgressBarStyle.Blocks
        tspStatus.Value = 0
        tspStatus.Style = ProgressBarStyle.Marquee
        tspStatus.Visible = True
    End Sub
    Private Sub CloseProgress(Optional ByVal Peg As Boolean = True)
        ' Acts only when StartProgress has shown the bar. With Peg True the bar jumps to 100, and
        ' tmrCloseProgress hides it on its next tick.
        If tspStatus.Visible Then
            tspStatus.Style = ProgressBarStyle.Blocks
            If Peg Then tspStatus.Value = 100
            tmrCloseProgress.Enabled = True
        End If
    End Sub
    Private Function DocIDFromGrid() As String
        With qgDocs
            ' Returns an empty string when no row is current; the callers treat an empty ID as
            ' nothing to open.
            If (.CurrentRow Is Nothing) Then Return ""
            ' Reads the colDocID cell of the current row, located by column index and row index.
            Return (.GetCellValue(.Columns("colDocID").Index, .CurrentRow.Index)).ToString()
        End With
    End Function
    Private Function RunIDFromGrid() As String
        With qgRuns
            If (.CurrentRow Is Nothing) Then Return ""
            ' Works like DocIDFromGrid but reads the document ID column of the runs grid.
            Return (.GetCellValue(.Columns("colPR_DocumentID").Index, .CurrentRow.Index)).ToString()
        End With
    End Function
    Private Sub PopulateDistricts()
        Dim district As String = Nothing
        Dim errorMsg As New System.Text.StringBuilder()
        Dim DistrictToReturn As Integer = -1
        Dim i As Integer = 1
        With cboDistricts
            .Items.Clear()
            ' '00' sits at index 0, so the counter i starts at 1 and always holds the index the
            ' next added district will get.
            .AddItem("00", "00")
            For Each entry In _GLDSYSDistrictDictionary
                If UserSecurityManager.IsDistrictAllowed(entry.Value.DistNo) Then
                    district = entry.Value.Value.No
                    ' Districts already listed are skipped so each number appears once, and i only
                    ' advances when an item is really added.
                    If Not .Items.Contains(district) Then
                        .AddItem(district, district)
                        ' Remembers the index of the user's own district. Numbers are compared as
                        ' integers, so '07' matches 7.
                        If CInt(district) = CInt(TELTANORNetBase.TELTANORClass.UserDiNo) Then DistrictToReturn = i
                        i += 1
                    End If
                End If
            Next
            If .Items.Count = 0 Then
                With errorMsg
                    .AppendLine("Your system is not configured correctly to perform this operation.")
                    .AppendLine()
                    .AppendLine("Specific cause: District info couldn't be retrieved")
                    MsgBox(errorMsg.ToString, MsgBoxStyle.Critical, "Warrants")
                End With
                End
            End If
            ' A logon district missing from the list is treated as fatal: the message is shown and
            ' End stops the whole application.
            If DistrictToReturn < 0 Then
                With errorMsg
                    .AppendLine("Your system is not configured correctly to perform this operation.")
                    .AppendLine()
                    .AppendLine("Specific cause: Logon district not found in district records.")
                    MsgBox(errorMsg.ToString, MsgBoxStyle.Critical, "Warrants")
                End With
                End
            End If
            Try
                ' Selects the logon district found above; a selection error is ignored.
                .SelectedIndex = DistrictToReturn
            Catch ex As Exception
            End Try
        End With
    End Sub
    Private Sub GetWarrantList()
        ' The grid is cleared first, so every early exit below leaves an empty list.
        qgDocs.Rows.Clear()
        Try
            ' If the cursor is still inside a date control's masked box, focus moves out and back.
            ' Any handling that runs on leaving the control then happens before DateOnScreen is
            ' read below.
            If Me.ActiveControl Is qdpFrom.MaskedTB Then qtbSaveID.Focus() : qdpFrom.Focus()
            If Me.ActiveControl Is qdpTo.MaskedTB Then qtbSaveID.Focus() : qdpTo.Focus()
        Catch ex As Exception

        End Try
        Dim args As New GlobalServerCalls.WarrantPAYPDFListParms
        With args
            .District = cboDistricts.Text
            .EmployeeSSN = Trim(qtbSSN.Text)
            .WarrantNumber = qtbWarrant.Text
            ' A search needs an SSN or a warrant number. Nine zeros for the SSN and eight zeros
            ' for the warrant are treated as not entered.
            If .EmployeeSSN = "000000000" AndAlso .WarrantNumber = "00000000" Then
                DisplayStatus("Either an SSN or a Warrant number must be entered.")
                qtbSSN.Focus()
                Exit Sub
            End If
            ' A search by SSN also needs a real district; '00' counts as none.
            If .EmployeeSSN <> "000000000" AndAlso cboDistricts.Text = "00" Then
                DisplayStatus("When searching by SSN, a district must be entered")
                cboDistricts.Focus()
                Exit Sub
            End If
            ' Dates are sent as yyyyMMdd text, whose integer value grows with the calendar date,
            ' so the checks below compare them as numbers. A value of zero counts as no date.
            If Not isZeroDate(qdpFrom.DateOnScreen) Then .FromDatePaid = Format(qdpFrom.DateOnScreen, "yyyyMMdd")
            If Not isZeroDate(qdpTo.DateOnScreen) Then .ToDatePaid = Format(qdpTo.DateOnScreen, "yyyyMMdd")
            If CInt(.ToDatePaid) > 0 AndAlso CInt(.FromDatePaid) > 0 Then
                If CInt(.ToDatePaid) < CInt(.FromDatePaid) Then
                    DisplayStatus("To Date should not be earlier than From Date.")
                    qdpTo.Focus()
                    Exit Sub
                End If
            ElseIf CInt(.ToDatePaid) <> 0 OrElse CInt(.FromDatePaid) <> 0 Then
                DisplayStatus("Both dates or neither date should be entered.")
                qdpTo.Focus()
                Exit Sub
            End If
            ' 'Normal' sends an empty format. Any other choice sends the first two characters of
            ' its text, so a choice starting 'X1' sends 'X1'.
            Select Case CStr(tcboFormats.Text)
                Case "Normal"
                    .ListFormat = ""
                Case Else
                    .ListFormat = Mid(tcboFormats.Text, 1, 2)
            End Select
        End With

        ' The server call blocks the form between StartProgress and CloseProgress.
        StartProgress()
        ' The result is cached in _Warrantlist so that ViewWarrant can search it later.
        _Warrantlist = GlobalServerCalls.GetWarrantPAYPDFLists(EntryPoint._MySocketProxy, args)
        CloseProgress()

        Try
            ' An empty result, or one whose first element is Nothing, means no records, or a
            ' failure when the server returned an error message. The grid stays empty because it
            ' was cleared on entry.
            If _Warrantlist Is Nothing OrElse _Warrantlist.Length = 0 OrElse _Warrantlist(0) Is Nothing Then
                Dim errorMsg As String = Trim(GlobalServerCalls._GetWarrantPAYPDFListResultErrorMsg)
                If errorMsg <> "" Then DisplayStatus(errorMsg) Else DisplayStatus("No records found")
                Exit Sub
            End If
        Catch ex As Exception
        End Try
        Try
            With qgDocs
                ' Adds one empty row per result and fills the rows by index, which relies on the
                ' grid having been cleared on entry.
                .Rows.Add(_Warrantlist.Length())
                For i As Integer = 0 To (_Warrantlist.Length - 1)
                    With .Rows(i)
                        .Cells("colWarrant").Value = _Warrantlist(i).WarrantNumber
                        .Cells("colDocID").Value = _Warrantlist(i).DocumentID
                        .Cells("colDocDate").Value = _Warrantlist(i).DocumentDate
                        .Cells("colDesc").Value = Trim(_Warrantlist(i).DocumentDescription)
                        .Cells("colFileType").Value = _Warrantlist(i).FileType
                        ' Upload values that IsDate rejects show as blank instead of raw text.
                        If Not IsDate(_Warrantlist(i).DocumentUploadDate) Then
                            .Cells("colUpload").Value = ""
                        Else
                            .Cells("colUpload").Value = _Warrantlist(i).DocumentUploadDate
                        End If
                        .Cells("colViewedCount").Value = _Warrantlist(i).ViewedCount
                        .Cells("colRemoteUserID").Value = _Warrantlist(i).RemoteUserID
                        ' The last-viewed date and time are joined with one space into a single
                        ' cell.
                        .Cells("colLastViewed").Value = _Warrantlist(i).DateLastViewed + " " + _Warrantlist(i).TimeLastViewed
                        .Cells("colWarrantStatus").Value = _Warrantlist(i).WarrantStatus
                        .Cells("colWarrantDate").Value = _Warrantlist(i).WarrantDate
                        .Cells("colWarrantName").Value = Trim(_Warrantlist(i).WarrantName)
                        .Cells("colWarrantAmount").Value = Trim(_Warrantlist(i).FormattedWarrantTotalAmount)
                    End With
                Next
            End With
        Catch ex As Exception
        End Try
    End Sub
    Private Sub GetWarrantProductionRun()
        ' Clears the runs grid first, so every early exit leaves it empty.
        qgRuns.Rows.Clear()
        Try
            ' Same focus round trip as in GetWarrantList, so typed dates are read in their final
            ' form.
            If Me.ActiveControl Is qdpFrom.MaskedTB Then qtbSaveID.Focus() : qdpFrom.Focus()
            If Me.ActiveControl Is qdpTo.MaskedTB Then qtbSaveID.Focus() : qdpTo.Focus()
        Catch ex As Exception

        End Try
        Dim args As New GlobalServerCalls.WarrantPAYPDFProductionRunListParms
        With args
            ' Production runs require both dates, whereas the warrant search lets both be left
            ' out.
            If Not isZeroDate(qdpFrom.DateOnScreen) Then
                .FromDate = qdpFrom.DateOnScreen
            Else
                DisplayStatus("From and To Dates are required for the Production Run search.")
                qdpFrom.Focus()
                Exit Sub
            End If
            If Not isZeroDate(qdpTo.DateOnScreen) Then
                .ToDate = qdpTo.DateOnScreen
            Else
                DisplayStatus("From and To Dates are required for the Production Run search.")
                qdpTo.Focus()
                Exit Sub
            End If
            ' Compared as date values here, not as yyyyMMdd numbers.
            If .ToDate < .FromDate Then
                DisplayStatus("To Date cannot be earlier than From Date.")
                qdpTo.Focus()
                Exit Sub
            End If
            ' With the any run type, a Save ID is required and an empty RunType is sent. Otherwise
            ' 'WR' or 'DD' is sent and the Save ID is optional.
            Select Case qcbProductionRunType.SelectedIndex
                Case 0 'ProductionRunType.Any
                    If Trim(qtbSaveID.Text) = "" Then
                        DisplayStatus("SaveID is required if Runtype is not selected.")
                        qtbSaveID.Focus()
                        Exit Sub
                    Else
                        .RunType = ""
                    End If
                Case ProductionRunType.Warrants
                    .RunType = "WR"
                Case ProductionRunType.DirectDepositStatements
                    .RunType = "DD"
            End Select
            ' The module type is fixed to PAY for this form.
            .ModuleType = "PAY"
            .SaveID = Trim(qtbSaveID.Text)
        End With

        StartProgress()
        _WarrantProductionRuns = GlobalServerCalls.GetWarrantPAYPDFProductionRuns(EntryPoint._MySocketProxy, args)
        CloseProgress()

        Try
            ' Unlike the warrant search, no server error text is shown here; every empty result
            ' reads 'No records found'.
            If _WarrantProductionRuns Is Nothing OrElse _WarrantProductionRuns.Length = 0 OrElse _WarrantProductionRuns(0) Is Nothing Then
                DisplayStatus("No records found")
                Exit Sub
            End If
        Catch ex As Exception
        End Try
        Try
            With qgRuns
                .Rows.Add(_WarrantProductionRuns.Length)
                For i As Integer = 0 To (_WarrantProductionRuns.Length - 1)
                    With .Rows(i)
                        .Cells("colPR_SaveID").Value = _WarrantProductionRuns(i).SaveID
                        .Cells("colPR_RunType").Value = _WarrantProductionRuns(i).RunType
                        .Cells("colPR_DocumentID").Value = _WarrantProductionRuns(i).DocumentID
                        .Cells("colPR_DocumentDate").Value = _WarrantProductionRuns(i).DocumentDate
                        .Cells("colPR_Description").Value = _WarrantProductionRuns(i).DocumentDescription
                        .Cells("colPR_FileType").Value = _WarrantProductionRuns(i).FileType
                        .Cells("colPR_FileUploadDate").Value = _WarrantProductionRuns(i).FileUploadDate
                        .Cells("colPR_ViewCount").Value = _WarrantProductionRuns(i).ViewCount
                        .Cells("colPR_LastViewUser").Value = _WarrantProductionRuns(i).LastViewUser
                        .Cells("colPR_LastViewDate").Value = _WarrantProductionRuns(i).LastViewDate
                        .Cells("colPR_LastViewTime").Value = _WarrantProductionRuns(i).LastViewTime
                    End With
                Next
                ' The count message uses the singular for one result; for three results it reads
                ' '3 records found'.
                If _WarrantProductionRuns.Length = 1 Then
                    DisplayStatus("1 record found")
                Else
                    DisplayStatus(_WarrantProductionRuns.Length.ToString + " records found")
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ViewWarrant(ByVal DocID As String)
        ' An empty ID, or no earlier list, means there is nothing to open.
        If Trim(DocID) = "" Then Exit Sub
        If _Warrantlist Is Nothing Then Exit Sub
        Dim doc As GlobalServerCalls.WarrantPAYPDFList = Nothing
        Dim docFound As Boolean
        ' docFound is needed because after a loop with no match, doc still holds the last element;
        ' only a matched entry may be used below.
        For Each doc In _Warrantlist
            If DocID = doc.DocumentID Then docFound = True : Exit For
        Next
        If Not docFound Then Exit Sub

        Dim args As New GlobalServerCalls.WarrantPAYPDFParms
        With args
            .District = cboDistricts.Text
            .DocumentID = doc.DocumentID
            ' The SSN comes from the current text box rather than from the listed entry, so it
            ' reflects whatever is typed now.
            .EmployeeSSN = Trim(qtbSSN.Text)
            .WarrantNumber = doc.WarrantNumber
        End With

        StartProgress()
        ' Only the first returned document is displayed.
        Dim MyDocs() As GlobalServerCalls.WarrantPAYPDF = GlobalServerCalls.GetWarrantPAYPDFs(EntryPoint._MySocketProxy, args)
        CloseProgress()
        If MyDocs Is Nothing OrElse MyDocs.Length = 0 OrElse MyDocs(0) Is Nothing Then
            Dim errorMsg As String = GlobalServerCalls._GetWarrantPAYPDFResultErrorMsg
            DisplayStatus("document not found")
            Exit Sub
        Else
            DisplayDoc(doc.DocumentID, MyDocs(0))
        End If
    End Sub
    Private Sub DisplayDoc(ByVal DocumentID As String, ByVal doc As GlobalServerCalls.WarrantPAYPDF)
        Dim showFileResult As Boolean
        Dim insertDoc As Boolean
        Dim tekst As String = ""
        '''''''''''  save file for ViewX
        Dim filepath As String = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.TELTANORPathDataQCCUser + "\temp\"
        ' The file name is the document ID plus the first three characters of the file type, so ID
        ' 'A1' with type 'PDFX' gives 'A1.PDF'.
        Dim filename As String = DocumentID + "." + Mid(doc.FileType, 1, 3)
        Dim fullpath As String = System.IO.Path.Combine(filepath, filename)
        ' If the file exists and the user answers No, the existing file is opened unchanged. Yes
        ' rewrites the file first and opens it only if the write succeeds.
        If My.Computer.FileSystem.FileExists(fullpath) Then
            showFileResult = True
            insertDoc = False
            If MsgBox("Overwrite aleady existing file? (" & filename & ")", MsgBoxStyle.YesNo, "Display PDF") = MsgBoxResult.Yes Then
                insertDoc = True
                showFileResult = False
            End If
        Else
            ' if not exist then write file
            insertDoc = True
        End If
        If insertDoc Then
            ' FileContents is turned into a character string. An empty result ends the method
            ' without opening anything.
            tekst = New String(doc.FileContents)
            'write text (which is PDF binary/ byte document) to file
            If tekst = "" Then Exit Sub
            Try
                ' Code page 28591 (ISO-8859-1) writes each character from 0 to 255 as the single
                ' byte of the same value, so the string is stored back as bytes. False replaces
                ' any existing file.
                Dim sw As New System.IO.StreamWriter(fullpath, False, System.Text.Encoding.GetEncoding(28591))
                sw.Write(tekst)
                sw.Close()
                showFileResult = True
            Catch ex As Exception
                ' A failed write leaves showFileResult False, so nothing is opened.
                showFileResult = False
            End Try
        End If

        ''''' end save file
        If showFileResult Then
            DisplayStatus("open PDF: " + filename)
            Try
                ' The viewer receives the name and the folder separately; its exceptions are
                ' ignored.
                EntryPoint.__pdfReader.ShowPDFFile(filename, filepath, False)
            Catch ex As Exception

            End Try
        Else : Exit Sub
        End If
    End Sub
    Private Sub ViewRun(ByVal RunID As String)
        If Trim(RunID) = "" Then Exit Sub
        Dim run As GlobalServerCalls.WarrantPAYPDFProductionRun = Nothing
        Dim runFound As Boolean
        ' Mirrors ViewWarrant but searches _WarrantProductionRuns. runFound guards against using
        ' the last element after a loop with no match.
        For Each run In _WarrantProductionRuns
            If RunID = run.DocumentID Then runFound = True : Exit For
        Next
        If Not runFound Then Exit Sub

        Dim args As New GlobalServerCalls.WarrantPAYPDFProductionRunDocParms
        With args
            .DocumentID = run.DocumentID
            ' The listed run type is cut to two characters, the same width as the WR and DD codes
            ' sent by the run search.
            .RunType = Mid(run.RunType, 1, 2)
            .SaveID = run.SaveID
        End With

        StartProgress()
        Dim MyDocs() As GlobalServerCalls.WarrantPAYPDFProductionRunDoc = GlobalServerCalls.GetWarrantPAYPDFProductionRunDocs(EntryPoint._MySocketProxy, args)
        CloseProgress()
        If MyDocs Is Nothing OrElse MyDocs.Length = 0 OrElse MyDocs(0) Is Nothing Then
            Dim errorMsg As String = GlobalServerCalls._GetWarrantPAYPDFResultErrorMsg
            DisplayStatus("document not found")
            Exit Sub
        Else
            DisplayRun(run.DocumentID, MyDocs(0))
        End If
    End Sub
    ''' <summary>
    ''' Same save-then-open steps as DisplayDoc, including the overwrite prompt, empty-content exit
    ''' and single-byte encoding, applied to a production-run document.
    ''' </summary>
    Private Sub DisplayRun(ByVal DocumentID As String, ByVal doc As GlobalServerCalls.WarrantPAYPDFProductionRunDoc)
        Dim showFileResult As Boolean
        Dim insertDoc As Boolean
        Dim tekst As String = ""
        '''''''''''  save file for ViewX
        Dim filepath As String = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.TELTANORPathDataQCCUser + "\temp\"
        Dim filename As String = DocumentID + "." + Mid(doc.FileType, 1, 3)
        Dim fullpath As String = System.IO.Path.Combine(filepath, filename)
        If My.Computer.FileSystem.FileExists(fullpath) Then
            showFileResult = True
            insertDoc = False
            If MsgBox("Overwrite aleady existing file? (" & filename & ")", MsgBoxStyle.YesNo, "Display PDF") = MsgBoxResult.Yes Then
                insertDoc = True
                showFileResult = False
            End If
        Else
            ' if not exist then write file
            insertDoc = True
        End If
        If insertDoc Then
            tekst = New String(doc.FileContents)
            'write text (which is PDF binary/ byte document) to file
            If tekst = "" Then Exit Sub
            Try
                ' Code page 28591 stores each character as one byte of the same value, as in
                ' DisplayDoc.
                Dim sw As New System.IO.StreamWriter(fullpath, False, System.Text.Encoding.GetEncoding(28591))
                sw.Write(tekst)
                sw.Close()
                showFileResult = True
            Catch ex As Exception
                showFileResult = False
            End Try
        End If

        ''''' end save file
        If showFileResult Then
            DisplayStatus("open PDF: " + filename)
            Try
                EntryPoint.__pdfReader.ShowPDFFile(filename, filepath, False)
            Catch ex As Exception

            End Try
        Else : Exit Sub
        End If
    End Sub
    Private Sub tmrCloseProgress_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCloseProgress.Tick
        ' Hides the bar one tick after CloseProgress, so a pegged bar stays visible briefly, then
        ' disables itself.
        tspStatus.Visible = False
        tmrCloseProgress.Enabled = False
    End Sub
    Private Sub Menu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbClose.Click, tsbPrintScreen.Click, tsbReset.Click, tsbSearch.Click, tsbGetList.Click, _
                                                                tsbViewWarrant.Click, tsmClose.Click, tsmPrintScreen.Click, tsmReset.Click, tsmSearch.Click, _
                                                                tsmGetList.Click, tsmViewWarrant.Click, tsmShowStatus.Click
        ' Clears the previous message before running any command.
        DisplayStatus("")
        Dim tsitem As ToolStripItem = Nothing
        tsitem = TryCast(sender, ToolStripItem)
        If tsitem Is Nothing Then Exit Sub
        ' Drops the three-letter prefix so a toolbar button and its menu item share one case:
        ' 'tsbClose' and 'tsmClose' both become 'Close'.
        Select Case Mid(tsitem.Name, 4)
            Case "Close"
                Me.Close()
                Exit Sub
            Case "PrintScreen"
                PrintForm(Me)
                Exit Sub
            Case "Reset"
                ClearScreen()
                Exit Sub
            Case "Search"
            Case "GetList"
                ' The radio button picks the search, and each search fills only its own grid.
                If rdoProductionRun.Checked Then
                    GetWarrantProductionRun()
                Else
                    GetWarrantList()
                End If
            Case "ViewWarrant"
                ' Opens from whichever grid belongs to the current mode, using that grid's current
                ' row.
                If rdoProductionRun.Checked Then
                    Dim RunID As String = ""
                    RunID = RunIDFromGrid()
                    ViewRun(RunID)
                Else
                    Dim DocID As String = ""
                    DocID = DocIDFromGrid()
                    ViewWarrant(DocID)
                End If
        End Select
    End Sub

    Private Sub qgDocs_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgDocs.CellDoubleClick
        Dim docID As String = ""
        With qgDocs
            ' The ID comes from the current row, not from the event's row index.
            If .CurrentRow Is Nothing Then Exit Sub
            docID = DocIDFromGrid()
            ViewWarrant(docID)
        End With
    End Sub
    Private Sub qgRuns_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgRuns.CellDoubleClick
        Dim RunID As String = ""
        With qgRuns
            If .CurrentRow Is Nothing Then Exit Sub
            ' Same as the documents grid: opens the current run row through ViewRun.
            RunID = RunIDFromGrid()
            ViewRun(RunID)
        End With
    End Sub

    Private Sub qtb_GotFocus(sender As Object, e As EventArgs) Handles qtbSSN.GotFocus,
                                                                       qtbWarrant.GotFocus

        Dim qtb As TELTANORSystem.GUI.Controls.TELTANORTextBox = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
        If qtb Is Nothing Then Exit Sub
        ' Selects all text on focus, so typing replaces the old value.
        qtb.SelectAll()
    End Sub
    ''''' Make form in focus form in front of other forms
    Public Sub BringFormToFront()
        Try
            ' Enabling the timer defers BringToFront to its first tick, after the current event
            ' handling has finished.
            tmrBringToFront.Enabled = True
        Catch ex As Exception
        End Try
    End Sub
    Private Sub tmrBringToFront_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrBringToFront.Tick
        ' Disabled first, so each request raises the form only once.
        tmrBringToFront.Enabled = False
        Me.BringToFront()
    End Sub
    ''''' Radio Buttons
    Private Sub rdoWarrant_CheckedChanged(sender As Object, e As EventArgs) Handles rdoWarrant.CheckedChanged,
                                                                                    rdoProductionRun.CheckedChanged
        DisplayStatus("")
        ' Production-run mode shows the runs grid with the Save ID and run type fields and hides
        ' the warrant and SSN fields; warrant mode does the reverse.
        If rdoProductionRun.Checked Then
            qgDocs.Visible = False
            qgRuns.Visible = True
            qlSaveID.Visible = True
            qtbSaveID.Visible = True
            qlProductionRunType.Visible = True
            qcbProductionRunType.Visible = True
            qlWarrant.Visible = False
            qtbWarrant.Visible = False
            qlSSN.Visible = False
            qtbSSN.Visible = False
            tsmGetList.Text = "Get List of Production Runs"
            tsbGetList.ToolTipText = tsmGetList.Text + " [" + tsmGetList.ShortcutKeyDisplayString + "]"
            tsmViewWarrant.Text = "View Production Run Document"
            tsbViewWarrant.ToolTipText = tsmViewWarrant.Text + " [" + tsmViewWarrant.ShortcutKeyDisplayString + "]"
            ' Formats apply only to the warrant list, so they are disabled here whatever the
            ' permission, and restored from _OKforX1Format on the warrant side.
            tcboFormats.Enabled = False
            tsmNextFormat.Enabled = False
            tsmPrevFormat.Enabled = False
            qtbSaveID.Focus()
        Else
            qgRuns.Visible = False
            qgDocs.Visible = True
            qlWarrant.Visible = True
            qtbWarrant.Visible = True
            qlSaveID.Visible = False
            qtbSaveID.Visible = False
            qlSSN.Visible = True
            qtbSSN.Visible = True
            qlProductionRunType.Visible = False
            qcbProductionRunType.Visible = False
            tsmGetList.Text = "Get List of Warrants"
            tsbGetList.ToolTipText = tsmGetList.Text + " [" + tsmGetList.ShortcutKeyDisplayString + "]"
            tsmViewWarrant.Text = "View Warrant Document"
            tsbViewWarrant.ToolTipText = tsmViewWarrant.Text + " [" + tsmViewWarrant.ShortcutKeyDisplayString + "]"
            tcboFormats.Enabled = _OKforX1Format
            tsmNextFormat.Enabled = _OKforX1Format
            tsmPrevFormat.Enabled = _OKforX1Format
            qtbWarrant.Focus()
        End If
    End Sub
    ''''''''''''''''''''''''  Formats
    Private Sub tsmNextFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNextFormat.Click
        Try
            With tcboFormats
                ' Stops at the last format without wrapping around.
                If .SelectedIndex < (.Items.Count - 1) Then
                    .SelectedIndex += 1
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub
    Private Sub tsmPrevFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPrevFormat.Click
        Try
            With tcboFormats
                ' Stops at the first format without wrapping around.
                If .SelectedIndex > 0 Then
                    .SelectedIndex -= 1
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

End Class
