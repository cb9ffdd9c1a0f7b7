' Lets a user search for APY warrant documents or for production-run documents and open the chosen
' one as a local file in a PDF viewer. Construction builds the status strips, loads districts and
' reads the WRVIEW security string, and that string decides which search modes and list formats
' are enabled. Two radio buttons switch between two grids that share one position. The Get List
' action validates the on-screen criteria, calls the server and fills the grid. The array it gets
' back is kept in a field so that a later View action or double-click can find the selected row's
' entry by document ID, fetch the document and hand it to the viewer.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports System.IO
Imports NorvaTor.GlobalServerCalls
Imports TELTANORSystem.GUI

Public Class frmViewWarrantAPYPdf
    ''' <summary>
    ''' Created in setUpStatusStrips; DisplayStatus, DisplayMode and DisplayUsersec check it for
    ''' Nothing, so they do nothing if called before it exists.
    ''' </summary>
    Private _SSManager As TELTANORStatusStripManager
    ''' <summary>
    ''' Refers to the manager's progress panel, which is hidden between searches and shown by
    ''' StartProgress around each server call.
    ''' </summary>
    Private tspStatus As ToolStripProgressBar
    ''' <summary>
    ''' Backing field for Mode; the setter also refreshes the status-strip panel, so assign through
    ''' the property when the panel should follow.
    ''' </summary>
    Private _mode As DATA_FORM_MODE = DATA_FORM_MODE.InspectMode
    Private _caller As Object
    Private _referenceNode As LinkNode                ' to have the capability to assign descriptive title at run time
    ''' <summary>
    ''' Set from WRVIEW character 1 in GetUsersec.
    ''' </summary>
    Private _OKtoChangeDistrict As Boolean
    ''' <summary>
    ''' Set from WRVIEW character 3; also decides in Load which control gets first focus.
    ''' </summary>
    Private _OKforProductionRun As Boolean
    ''' <summary>
    ''' Set from WRVIEW character 5; rdoWarrant_CheckedChanged reads it again to restore the format
    ''' controls when returning to warrant mode.
    ''' </summary>
    Private _OKforX1Format As Boolean
    ''' <summary>
    ''' Values are compared directly with qcbProductionRunType.SelectedIndex, so their order must
    ''' match the order of that combo's items.
    ''' </summary>
    Private Enum ProductionRunType As Integer
        Any = 0
        Warrants = 1
        DirectDepositStatements = 2
    End Enum
    ''' <summary>
    ''' Last result of GetWarrantList; ViewWarrant looks up the grid's document ID here rather than
    ''' re-reading the grid.
    ''' </summary>
    Private _Warrantlist() As WarrantAPYPDFList
    ''' <summary>
    ''' Last result of GetWarrantProductionRun, searched by ViewRun in the same way.
    ''' </summary>
    Private _WarrantProductionRuns() As WarrantAPYPDFProductionRun
    Private _FormIsClosing As Boolean

#Region "Open Routines"
    ''' <summary>
    ''' The order matters: status strips must exist before GetUsersec, because DisplayUsersec writes
    ''' nothing without _SSManager, and the district combo must be loaded before GetUsersec enables
    ''' or disables it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        setUpStatusStrips()             ' create the New message strips at the bottom of the screen
        SetupIcons()
        LoadDistrictDropdown(cboDistricts, True, False, "  ", False, False)
        GetUsersec()
    End Sub
    Public Sub New(ByVal caller As Object, ByVal referenceNode As LinkNode)
        ' Runs the full default setup first, so the caption override below applies to a fully
        ' built form.
        Me.New()
        _caller = caller
        _referenceNode = referenceNode
        If _referenceNode IsNot Nothing Then
            Text = _referenceNode.Name
        End If
    End Sub
    Private Sub frmViewWarrantAPYPdf_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' make it the topmost window
        Me.BringToFront()
    End Sub
    Private Sub frmViewWarrantAPYPdf_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' bring to top when first shown.
        Me.BringToFront()
    End Sub
    ''' <summary>
    ''' Restores the window to normal first so that the saved location and size are the
    ''' normal-window bounds rather than minimized or maximized ones. Save failures are swallowed so
    ''' closing is never blocked. The close-progress timer is stopped so it cannot tick on a closing
    ''' form.
    ''' </summary>
    Private Sub frmViewWarrantAPYPdf_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        _FormIsClosing = True
        If WindowState <> FormWindowState.Normal Then WindowState = FormWindowState.Normal
        Try
            SaveColumnWidthsLocSize(Me, qgDocs, __frmViewWarrantAPYPdfColWidthsDocs, __frmViewWarrantAPYPdfLocSize,
                                                qgRuns, __frmViewWarrantAPYPdfColWidthsRuns)
        Catch ex As Exception

        End Try
        tmrCloseProgress.Enabled = False
    End Sub

#End Region
#Region "Form Load"
    ''' <summary>
    ''' Sets default grid column visibility before GetUsersec's choices are applied later. The runs
    ''' grid is placed exactly over the documents grid because only one is visible at a time. Saved
    ''' widths and positions are then restored, each step guarded so a bad stored layout doesn't
    ''' stop the load.
    ''' </summary>
    Private Sub frmViewWarrantAPYPdf_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With qgDocs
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

        Width = 750
        Try
            SetupGridColumnHeaders(qgDocs)
        Catch ex As Exception
        End Try
        Try
            SetupGridColumnHeaders(qgRuns)
        Catch ex As Exception
        End Try
        ' Copying the location and size before restoring the saved layout keeps the two grids
        ' overlaid even if only qgDocs has a stored size.
        qgRuns.Location = qgDocs.Location
        qgRuns.Size = qgDocs.Size
        qgRuns.Visible = False
        Try
            SetupColumnsLocSize(Me, qgDocs, __frmViewWarrantAPYPdfColWidthsDocs, __frmViewWarrantAPYPdfLocSize,
                                         qgRuns, __frmViewWarrantAPYPdfColWidthsRuns)
        Catch ex As Exception

        End Try
        ' The Save ID label and box take the warrant fields' horizontal position, since the two
        ' sets are never shown together.
        qlSaveID.Left = qlWarrant.Left
        qtbSaveID.Left = qtbWarrant.Left
        qlSaveID.Visible = False
        qtbSaveID.Visible = False
        qlProductionRunType.Visible = False
        qcbProductionRunType.Visible = False
        qcbProductionRunType.SelectedIndex = 0
        SetDroppedWidth(qcbProductionRunType, True, Nothing)
        Try
            ' Production-run users start on the mode radio button so they can pick a search type;
            ' others start directly in the warrant number box.
            If _OKforProductionRun Then
                rdoWarrant.Focus()
            Else
                qtbWarrant.Focus()
            End If

        Catch ex As Exception

        End Try

        ClearScreen()
    End Sub
#End Region
#Region "Form Paint"
    ''' <summary>
    ''' Resets the caption on every paint, using the node name when one was given and the fixed
    ''' default text otherwise, together with the current district string.
    ''' </summary>
    Private Sub frmViewWarrantAPYPdf_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim s As String = "View APY Warrant On-line Image (WARAPV)"
        If _referenceNode IsNot Nothing Then
            s = _referenceNode.Name
        End If
        CoreRoutines.SetupFormCaption(Me, s, GetDistrictString, "TELTANOR/OASIS")
    End Sub
#End Region
#Region "ENUM's"

    ''' <summary>
    ''' Setting the mode also updates the data-access panel through DisplayMode.
    ''' </summary>
    Private Property Mode() As DATA_FORM_MODE
        Get
            Return _mode
        End Get
        Set(ByVal Value As DATA_FORM_MODE)
            _mode = Value
            DisplayMode()
        End Set
    End Property
#End Region
#Region "Properties"
    Public Property MyLinkNode() As LinkNode
        Get
            Return _referenceNode
        End Get
        Set(ByVal Value As LinkNode)
            _referenceNode = Value
        End Set
    End Property

    ''' <summary>
    ''' Falls back to a fixed placeholder text when no link node was supplied; otherwise trims the
    ''' node's description.
    ''' </summary>
    Private ReadOnly Property Description() As String
        Get
            If _referenceNode Is Nothing Then
                Return "View Warrant Document (xxxx)"
            Else
                Return Trim(_referenceNode.Description)
            End If
        End Get
    End Property

    ''' <summary>
    ''' Each menu item's image is shared with its toolbar button. The tooltip is the menu text with
    ''' the access-key ampersand removed plus the shortcut text; for example "&amp;Get List" with
    ''' shortcut "F5" gives "Get List [F5]".
    ''' </summary>
    Private Sub SetupIcons()
        tsmGetList.Image = TELTANORGlobal.GetTELTANORIcon("icoBINOCULR24").ToBitmap
        tsbGetList.Image = tsmGetList.Image
        tsbGetList.ToolTipText = Replace(tsmGetList.Text, "&", "") & " [" & tsmGetList.ShortcutKeyDisplayString & "]"

        tsmViewWarrant.Image = TELTANORGlobal.GetTELTANORIcon("icoDOC24").ToBitmap
        tsbViewWarrant.Image = tsmViewWarrant.Image
        tsbViewWarrant.ToolTipText = Replace(tsmViewWarrant.Text, "&", "") & " [" & tsmViewWarrant.ShortcutKeyDisplayString & "]"

        tsmClose.Image = TELTANORGlobal.GetTELTANORIcon("icoCANCEL24").ToBitmap
        tsbClose.Image = tsmClose.Image
        tsbClose.ToolTipText = Replace(tsmClose.Text, "&", "") & " [" & tsmClose.ShortcutKeyDisplayString & "]"

        tsmSearch.Image = TELTANORGlobal.GetTELTANORIcon("icoBINOCULR24").ToBitmap
        tsbSearch.Image = tsmSearch.Image
        tsbSearch.ToolTipText = Replace(tsmSearch.Text, "&", "") & " [" & tsmSearch.ShortcutKeyDisplayString & "]"

        tsmPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsbPrintScreen.Image = tsmPrintScreen.Image
        tsbPrintScreen.ToolTipText = Replace(tsmPrintScreen.Text, "&", "") & " [" & tsmPrintScreen.ShortcutKeyDisplayString & "]"

        tsmReset.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap
        tsbReset.Image = tsmReset.Image
        tsbReset.ToolTipText = Replace(tsmReset.Text, "&", "") & " [" & tsmReset.ShortcutKeyDisplayString & "]"

        tsmShowStatus.Image = TELTANORGlobal.GetTELTANORIcon("icoCOLUMNS24").ToBitmap

        tsmNextFormat.Image = TELTANORGlobal.GetTELTANORIcon("icoDOWNGREEN24").ToBitmap
        tsmPrevFormat.Image = TELTANORGlobal.GetTELTANORIcon("icoUPGREEN24").ToBitmap
    End Sub
#End Region
#Region "Status Strip"
    ''' <summary>
    ''' Builds all status strips in help mode and inspect mode, then rebuilds the upper strip so a
    ''' new bold text panel comes first, followed by the message, progress and data-access panels.
    ''' Clearing the strip drops any other items the manager had placed there. If the rebuild fails,
    ''' the manager's default layout is left as it is.
    ''' </summary>
    Private Sub setUpStatusStrips()
        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True, TELTANORStatusStripMode.HelpMode, DATA_FORM_MODE.InspectMode)
        Try
            ' reposition the items in the upperstrip
            Dim T1 As ToolStripItem = _SSManager.MessagePanel
            Dim T2 As ToolStripItem = _SSManager.ProgressbarPanel
            Dim T3 As ToolStripItem = _SSManager.DataAccessModePanel
            ' Added only to get a new ToolStripItem; the Clear below removes it along with
            ' everything else before the wanted order is re-added.
            Dim T0 As ToolStripItem = _SSManager.UpperStatusStrip.Items.[Add]("")
            T0.DisplayStyle = ToolStripItemDisplayStyle.Text
            T0.Name = "EmployeePanel"
            T0.AutoSize = True
            T0.Font = New System.Drawing.Font("Tahoma", 8.25!, FontStyle.Bold)
            T0.Text = ""
            _SSManager.UpperStatusStrip.Items.Clear()
            _SSManager.UpperStatusStrip.Items.Add(T0)
            _SSManager.UpperStatusStrip.Items.Add(T1)
            _SSManager.UpperStatusStrip.Items.Add(T2)
            _SSManager.UpperStatusStrip.Items.Add(T3)
        Catch ex As Exception

        End Try
        _SSManager.DataAccessModePanel.Text = "Inspect"
        ' The progress bar is 0 to 100 in marquee style and starts hidden; StartProgress and
        ' CloseProgress switch its style to show activity or a full bar.
        tspStatus = _SSManager.ProgressbarPanel
        With tspStatus
            .Visible = False
            .ForeColor = System.Drawing.Color.LightCoral
            .Minimum = 0
            .Maximum = 100
            .Step = 1
            .Value = 0
            .MarqueeAnimationSpeed = 250
            .Style = ProgressBarStyle.Marquee
        End With
        _SSManager.LowerStatusStrip.BackColor = System.Drawing.Color.FromArgb(255, 181, 207, 248)
        _SSManager.UpperStatusStrip.BackColor = System.Drawing.Color.FromArgb(255, 181, 207, 248)
    End Sub


#End Region
#Region "Security"
    ''' <summary>
    ''' Reads positions of the WRVIEW security string: character 1 equal to "1" allows changing
    ''' district, character 3 equal to "Y" allows production-run searches, and character 5 equal to
    ''' "Y" enables the list-format choices and the name and amount columns. For example "1xYxY"
    ''' enables all three, and "0xNxN" locks the district and leaves only warrant search in the
    ''' normal format. Mid returns an empty string past the end, so a short string denies the
    ''' missing rights.
    ''' </summary>
    Private Sub GetUsersec()
        Dim s As String = UserSecurityManager.SecuritySettings.Item("WRVIEW")
        DisplayUsersec(RTrim(s))

        ' ok to change district?
        _OKtoChangeDistrict = Mid(s, 1, 1) = "1"
        cboDistricts.Enabled = _OKtoChangeDistrict

        ' Always starts in warrant mode, whatever rights are granted, so the production-run radio
        ' is only reachable when enabled below.
        rdoProductionRun.Checked = False
        rdoWarrant.Checked = True

        ' ok to view production runs?
        _OKforProductionRun = Mid(s, 3, 1) = "Y"
        If _OKforProductionRun Then
            rdoProductionRun.Enabled = True
        Else
            rdoProductionRun.Enabled = False
        End If

        _OKforX1Format = Mid(s, 5, 1) = "Y"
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
        ' Index 0 is used as the default format; GetWarrantList sends an empty format code when
        ' its text is "Normal".
        tcboFormats.SelectedIndex = 0

    End Sub

    Private Sub DisplayStatus(ByVal s As String)
        If _SSManager IsNot Nothing Then
            _SSManager.setStatusMessage(s)
        End If
    End Sub
    ''' <summary>
    ''' Strips the "Mode" suffix from the enum name; for example InspectMode is shown as "Inspect".
    ''' </summary>
    Private Sub DisplayMode()
        If _SSManager IsNot Nothing Then
            _SSManager.DataAccessModePanel.Text = Replace(_mode.ToString, "Mode", "")
        End If
    End Sub
    Private Sub DisplayUsersec(ByVal s As String)
        If _SSManager IsNot Nothing Then
            _SSManager.UsersecPanel.Text = "WRVIEW Usersec: " & s
        End If
    End Sub
#End Region
#Region "Screen routines"
    ''' <summary>
    ''' Blanks the search criteria and resets the run type to Any but leaves the grids and the
    ''' district selection untouched.
    ''' </summary>
    Private Sub ClearScreen(Optional ByVal full As Boolean = False)
        qtbVendorNumber.Clear()
        qtbWarrant.Clear()
        qtbSaveID.Clear()
        qdpFrom.ClearDate()
        qdpTo.ClearDate()
        qcbProductionRunType.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Switching to Blocks before zeroing the value and then back to Marquee restarts the bar from
    ''' a clean state each time a server call begins.
    ''' </summary>
    Private Sub StartProgress()
        tspStatus.Style = ProgressBarStyle.Blocks
        tspStatus.Value = 0
        tspStatus.Style = ProgressBarStyle.Marquee
        tspStatus.Visible = True
    End Sub
    ''' <summary>
    ''' With Peg the bar is shown full before tmrCloseProgress hides it on its next tick; if the bar
    ''' is already hidden, nothing happens and the timer isn't started.
    ''' </summary>
    Private Sub CloseProgress(Optional ByVal Peg As Boolean = True)
        If tspStatus.Visible = True Then
            tspStatus.Style = ProgressBarStyle.Blocks
            If Peg = True Then
                tspStatus.Value = 100
            End If
            tmrCloseProgress.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Returns an empty string when no row is current, which ViewWarrant treats as nothing to open.
    ''' </summary>
    Private Function DocIDFromGrid() As String
        With qgDocs
            If .CurrentRow Is Nothing Then
                Return ""
            Else
                Return .GetCellValue(.Columns("colDocID").Index, .CurrentRow.Index).ToString
            End If
        End With
    End Function
    ''' <summary>
    ''' Reads the run's DocumentID column, the key ViewRun matches against _WarrantProductionRuns.
    ''' </summary>
    Private Function RunIDFromGrid() As String
        With qgRuns
            If .CurrentRow Is Nothing Then
                Return ""
            Else
                Return .GetCellValue(.Columns("colPR_DocumentID").Index, .CurrentRow.Index).ToString
            End If
        End With
    End Function
    ''' <summary>
    ''' Rebuilds the district combo with "00" at index 0 followed by each allowed district once. It
    ''' then selects the user's logon district, comparing numerically so "07" matches 7. A missing
    ''' logon district shows a message and then End stops the whole application, not just this form.
    ''' </summary>
    Private Sub PopulateDistricts()
        Dim sMsg As New Text.StringBuilder
        Dim idxLogon As Integer = -1
        ' Starts at 1 because "00" occupies index 0; it counts only the items actually added, so
        ' it stays equal to each new item's index.
        Dim idxCounter As Integer = 1

        With cboDistricts

            Dim districtNumber As String = Nothing
            .Items.Clear()
            .AddItem("00", "00")
            For Each KeyPair As KeyValuePair(Of String, GLDSYSDistrict) In _GLDSYSDistrictDictionary
                If IsDistrictAllowed(KeyPair.Value.DistNo) = True Then
                    districtNumber = KeyPair.Value.Value.No
                    ' Skips duplicate district numbers so idxCounter keeps matching the combo's
                    ' item indexes.
                    If Not .Items.Contains(districtNumber) Then
                        .AddItem(districtNumber, districtNumber)
                        If CInt(districtNumber) = CInt(UserDiNo) Then idxLogon = idxCounter
                        idxCounter += 1
                    End If
                End If
            Next
            'show user that something is wrong
            If .Items.Count = 0 Then
                With sMsg
                    .AppendLine("Your system is not configured correctly to perform this operation.")
                    .AppendLine()
                    .AppendLine("Specific cause: District info couldn't be retrieved")
                    MsgBox(sMsg.ToString, MsgBoxStyle.Critical, "Warrants")
                    End
                End With
            End If
            If idxLogon < 0 Then
                With sMsg
                    .AppendLine("Your system is not configured correctly to perform this operation.")
                    .AppendLine()
                    .AppendLine("Specific cause: Logon district not found in district records.")
                    MsgBox(sMsg.ToString, MsgBoxStyle.Critical, "Warrants")
                    End
                End With
            Else
                Try
                    .SelectedIndex = idxLogon
                Catch ex As Exception

                End Try
            End If
        End With
    End Sub

    ''' <summary>
    ''' Validates the criteria in order and stops at the first problem with a status message and
    ''' focus on the field to correct: vendor or warrant required, district required with a vendor,
    ''' and both dates or neither. It then calls the server with a progress indicator and fills
    ''' qgDocs, including hidden columns that GetUsersec or the saved layout may show.
    ''' </summary>
    Private Sub GetWarrantList()
        qgDocs.Rows.Clear()
        Try
            ' When a date picker's text box has focus, moving focus away and back lets the
            ' picker's leave handling run before DateOnScreen is read below.
            If Me.ActiveControl Is qdpFrom.MaskedTB Then
                qtbSaveID.Focus()
                qdpFrom.Focus()
            End If
            If Me.ActiveControl Is qdpTo.MaskedTB Then
                qtbSaveID.Focus()
                qdpTo.Focus()
            End If
        Catch ex As Exception
        End Try

        Dim Parms As New WarrantAPYPDFListParms
        With Parms
            .District = cboDistricts.Text
            .Vendor = Trim(qtbVendorNumber.Text)
            .WarrantNumber = qtbWarrant.Text
            ' "000000" and "00000000" are treated as no entry in the vendor and warrant boxes.
            If .Vendor = "000000" AndAlso .WarrantNumber = "00000000" Then
                DisplayStatus("Either a Vendor number or a Warrant number must be entered.")
                qtbVendorNumber.Focus()
                Exit Sub
            End If
            ' A vendor search with district "00" is rejected; a warrant-number search may use
            ' "00".
            If Not .Vendor = "000000" AndAlso cboDistricts.Text = "00" Then
                DisplayStatus("When searching by Vendor, a district must be entered")
                cboDistricts.Focus()
                Exit Sub
            End If

            ' Dates are sent as yyyyMMdd text, so converting them with CInt keeps calendar order:
            ' a later day always gives a larger number. An unset field must read as zero for the
            ' both-or-neither checks below.
            If Not isZeroDate(qdpFrom.DateOnScreen) Then .FromDatePaid = Format(qdpFrom.DateOnScreen, "yyyyMMdd")
            If Not isZeroDate(qdpTo.DateOnScreen) Then .ToDatePaid = Format(qdpTo.DateOnScreen, "yyyyMMdd")
            If CInt(.ToDatePaid) > 0 AndAlso CInt(.FromDatePaid) > 0 Then
                If CInt(.ToDatePaid) < CInt(.FromDatePaid) Then
                    DisplayStatus("To Date should not be earlier than From Date.")
                    qdpTo.Focus()
                    Exit Sub
                End If
            ElseIf CInt(.ToDatePaid) = 0 AndAlso CInt(.FromDatePaid) = 0 Then
                ' ok to search without dates
            Else
                DisplayStatus("Both dates or neither date should be entered.")
                qdpTo.Focus()
                Exit Sub
            End If
            ' "Normal" sends an empty format; any other choice sends the first two characters of
            ' its text as the format code.
            Select Case tcboFormats.Text
                Case "Normal"
                    .ListFormat = ""
                Case Else
                    .ListFormat = Mid(tcboFormats.Text, 1, 2)
            End Select

        End With

        StartProgress()
        _Warrantlist = GetWarrantAPYPDFLists(_MySocketProxy, Parms)
        CloseProgress()

        Try
            ' The server call signals no data as Nothing, an empty array, or a Nothing first
            ' element, and a failure by an error message as well.
            If _Warrantlist Is Nothing OrElse _Warrantlist.Length = 0 OrElse _Warrantlist(0) Is Nothing Then
                Dim sMsg As String = Trim(_GetWarrantAPYPDFListResultErrorMsg)
                If sMsg <> "" Then DisplayStatus(sMsg) Else DisplayStatus("No records found")
                Exit Sub
            End If
        Catch ex As Exception
        End Try

        Try
            With qgDocs
                ' Adding the full count at once to the just-cleared grid means rows 0 through
                ' Length-1 line up with the array indexes used in the loop.
                .Rows.Add(_Warrantlist.Length)
                Dim r As DataGridViewRow
                For ixWarrantRow As Integer = 0 To _Warrantlist.Length - 1
                    r = .Rows(ixWarrantRow)
                    r.Cells("colWarrant").Value = _Warrantlist(ixWarrantRow).WarrantNumber
                    r.Cells("colDocID").Value = _Warrantlist(ixWarrantRow).DocumentID
                    r.Cells("colDocDate").Value = _Warrantlist(ixWarrantRow).DocumentDate
                    r.Cells("colDesc").Value = Trim(_Warrantlist(ixWarrantRow).DocumentDescription)
                    r.Cells("colFileType").Value = _Warrantlist(ixWarrantRow).FileType
                    ' Upload dates that don't parse as dates are shown blank rather than as raw
                    ' text.
                    If Not IsDate(_Warrantlist(ixWarrantRow).DocumentUploadDate) Then
                        r.Cells("colUpload").Value = ""
                    Else
                        r.Cells("colUpload").Value = _Warrantlist(ixWarrantRow).DocumentUploadDate
                    End If
                    r.Cells("colViewedCount").Value = _Warrantlist(ixWarrantRow).ViewedCount
                    r.Cells("colRemoteUserID").Value = _Warrantlist(ixWarrantRow).RemoteUserID
                    ' Last-viewed date and time are joined with one space into a single column.
                    r.Cells("colLastViewed").Value = _Warrantlist(ixWarrantRow).DateLastViewed & " " & _Warrantlist(ixWarrantRow).TimeLastViewed

                    r.Cells("colWarrantStatus").Value = _Warrantlist(ixWarrantRow).WarrantStatus
                    r.Cells("colWarrantDate").Value = _Warrantlist(ixWarrantRow).WarrantDate
                    r.Cells("colWarrantName").Value = Trim(_Warrantlist(ixWarrantRow).WarrantName)
                    r.Cells("colWarrantAmount").Value = Trim(_Warrantlist(ixWarrantRow).FormattedWarrantTotalAmount)
                Next
            End With
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Builds production-run criteria: district, required From and To dates, run type and Save ID,
    ''' with module type always "APY". It validates in that order, stopping at the first failure.
    ''' Results fill qgRuns and the status line reports the count, for example "1 record found" or
    ''' "3 records found".
    ''' </summary>
    Private Sub GetWarrantProductionRun()
        qgRuns.Rows.Clear()
        Try
            If Me.ActiveControl Is qdpFrom.MaskedTB Then
                qtbSaveID.Focus()
                qdpFrom.Focus()
            End If
            If Me.ActiveControl Is qdpTo.MaskedTB Then
                qtbSaveID.Focus()
                qdpTo.Focus()
            End If
        Catch ex As Exception
        End Try

        Dim Parms As New WarrantAPYPDFProductionRunListParms
        With Parms
            .District = cboDistricts.Text

            ' date criteria is required
            If Not isZeroDate(qdpFrom.DateOnScreen) Then .FromDate = qdpFrom.DateOnScreen Else _
            DisplayStatus("From and To Dates are required for the Production Run search.") : qdpFrom.Focus() : Exit Sub
            If Not isZeroDate(qdpTo.DateOnScreen) Then .ToDate = qdpTo.DateOnScreen Else _
            DisplayStatus("From and To Dates are required for the Production Run search.") : qdpTo.Focus() : Exit Sub
            If .ToDate < .FromDate Then DisplayStatus("To Date cannot be earlier than From Date.") : qdpTo.Focus() : Exit Sub
            ' Any (index 0) sends an empty run type and then requires a Save ID; Warrants sends
            ' "WR" and Direct Deposit Statements sends "DD".
            Select Case qcbProductionRunType.SelectedIndex
                Case ProductionRunType.Any
                    If Trim(qtbSaveID.Text) = "" Then DisplayStatus("SaveID is required if Runtype is not selected.") : qtbSaveID.Focus() : Exit Sub
                    .RunType = ""
                Case ProductionRunType.Warrants
                    .RunType = "WR"
                Case ProductionRunType.DirectDepositStatements
                    .RunType = "DD"
            End Select
            .ModuleType = "APY"
            .SaveID = Trim(qtbSaveID.Text)
        End With

        StartProgress()
        _WarrantProductionRuns = GetWarrantAPYPDFProductionRuns(_MySocketProxy, Parms)
        CloseProgress()

        Try
            If _WarrantProductionRuns Is Nothing OrElse _WarrantProductionRuns.Length = 0 OrElse _WarrantProductionRuns(0) Is Nothing Then
                Dim sMsg As String = _GetWarrantAPYPDFListResultErrorMsg
                DisplayStatus("No records found")
                Exit Sub
            End If
        Catch ex As Exception
        End Try

        Try
            With qgRuns
                ' Same bulk-add approach as the warrant list: the grid was cleared above, so the
                ' new rows have indexes 0 through Length-1.
                .Rows.Add(_WarrantProductionRuns.Length)
                For ixRow As Integer = 0 To _WarrantProductionRuns.Length - 1
                    Dim r As DataGridViewRow = .Rows(ixRow)
                    r.Cells("colPR_SaveID").Value = _WarrantProductionRuns(ixRow).SaveID
                    r.Cells("colPR_RunType").Value = _WarrantProductionRuns(ixRow).RunType
                    r.Cells("colPR_DocumentID").Value = _WarrantProductionRuns(ixRow).DocumentID
                    r.Cells("colPR_DocumentDate").Value = _WarrantProductionRuns(ixRow).DocumentDate
                    r.Cells("colPR_Description").Value = _WarrantProductionRuns(ixRow).DocumentDescription
                    r.Cells("colPR_FileType").Value = _WarrantProductionRuns(ixRow).FileType
                    r.Cells("colPR_FileUploadDate").Value = _WarrantProductionRuns(ixRow).FileUploadDate
                    r.Cells("colPR_ViewCount").Value = _WarrantProductionRuns(ixRow).ViewCount
                    r.Cells("colPR_LastViewUser").Value = _WarrantProductionRuns(ixRow).LastViewUser
                    r.Cells("colPR_LastViewDate").Value = _WarrantProductionRuns(ixRow).LastViewDate
                    r.Cells("colPR_LastViewTime").Value = _WarrantProductionRuns(ixRow).LastViewTime
                Next
                If _WarrantProductionRuns.Length = 1 Then
                    DisplayStatus("1 record found")
                Else
                    DisplayStatus(_WarrantProductionRuns.Length.ToString & " records found")
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Finds the entry in the last warrant list whose DocumentID matches exactly and takes its
    ''' warrant number from that entry. The vendor number comes from the current text box, so it
    ''' reflects any edit made since the list was fetched. Blank IDs, no list yet or no match end
    ''' silently. Only the first document returned is displayed.
    ''' </summary>
    Private Sub ViewWarrant(ByVal DocID As String)
        If Trim(DocID) = "" Then Exit Sub
        If _Warrantlist Is Nothing Then Exit Sub
        ' find the docid in the Warranlist
        Dim m As WarrantAPYPDFList = Nothing
        Dim FndIt As Boolean
        For Each m In _Warrantlist
            If DocID = m.DocumentID Then FndIt = True : Exit For
        Next
        If Not FndIt Then Exit Sub
        ' retrieve it.
        Dim Parms As New WarrantAPYPDFParms
        With Parms
            .District = cboDistricts.Text
            .DocumentID = m.DocumentID
            .VendorNumber = Trim(qtbVendorNumber.Text)
            .WarrantNumber = m.WarrantNumber
        End With
        StartProgress()
        Dim AllDocs() As WarrantAPYPDF = GetWarrantAPYPDFs(_MySocketProxy, Parms)
        CloseProgress()
        If AllDocs Is Nothing OrElse AllDocs.Length = 0 OrElse AllDocs(0) Is Nothing Then
            Dim sMsg As String = _GetWarrantAPYPDFResultErrorMsg
            DisplayStatus("document not found")
            Exit Sub
        End If
        DisplayDoc(m.DocumentID, AllDocs(0))
    End Sub
    ''' <summary>
    ''' Writes the document into the user's temp folder as DocumentID plus the first three
    ''' characters of FileType; for example ID "123" with type "PDF" gives "123.PDF". If that file
    ''' exists, Yes rewrites it and No opens the existing copy. Empty content is never written, and
    ''' if nothing usable is on disk the viewer is not started. A failed write also suppresses
    ''' display.
    ''' </summary>
    Private Sub DisplayDoc(ByVal DocumentID As String, ByVal doc As WarrantAPYPDF)
        Dim OKtoDisplay As Boolean
        Dim ok2Write As Boolean
        Dim tempPath As String
        Dim displayFile As String
        Dim fileToDisplay As String
        Dim FileContent As String = ""

        tempPath = TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"
        displayFile = DocumentID & "." & Mid(doc.FileType, 1, 3)
        fileToDisplay = Path.Combine(tempPath, displayFile)
        If My.Computer.FileSystem.FileExists(fileToDisplay) Then
            OKtoDisplay = True
            ok2Write = False
            If MsgBox("Overwrite aleady existing file? (" & displayFile & ")", _
                                MsgBoxStyle.YesNo, "Display PDF") _
                                = MsgBoxResult.Yes Then
                ok2Write = True
                OKtoDisplay = False
            End If
        Else
            ok2Write = True
        End If
        If ok2Write Then
            ' Code page 28591 maps each character from 0 to 255 to the single byte of the same
            ' value, so characters in that range reach the file as the same byte values.
            FileContent = New String(doc.FileContents)
            If Not FileContent = "" Then
                Try
                    ' Open the file to write   
                    Dim writer As New System.IO.StreamWriter(fileToDisplay, False, System.Text.Encoding.GetEncoding(28591))
                    writer.Write(FileContent)
                    ' Close the file
                    writer.Close()
                    OKtoDisplay = True
                Catch ex As Exception
                    OKtoDisplay = False
                End Try
            End If
        End If
        If OKtoDisplay Then
            DisplayStatus("open PDF: " & displayFile)
            ' Attempt to display the file
            Try
                ' The viewer receives the file name and the folder separately; any viewer error is
                ' swallowed so the form stays usable.
                __pdfReader.ShowPDFFile(displayFile, tempPath, False)
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Mirrors ViewWarrant for production runs: it matches the grid's document ID in the last run
    ''' list and sends the first two characters of that run's type with its Save ID. Only the first
    ''' returned document is opened.
    ''' </summary>
    Private Sub ViewRun(ByVal RunID As String)
        If Trim(RunID) = "" Then Exit Sub
        ' find the docid in the _produtionruns
        Dim m As WarrantAPYPDFProductionRun = Nothing
        Dim FndIt As Boolean
        For Each m In _WarrantProductionRuns
            If RunID = m.DocumentID Then FndIt = True : Exit For
        Next
        If Not FndIt Then Exit Sub
        ' retrieve it.
        Dim Parms As New WarrantAPYPDFProductionRunDocParms
        With Parms
            .DistrictNumber = cboDistricts.Text
            .DocumentID = m.DocumentID
            .RunType = Mid(m.RunType, 1, 2)
            .SaveID = m.SaveID
        End With
        StartProgress()
        Dim AllDocs() As WarrantAPYPDFProductionRunDoc = GetWarrantAPYPDFProductionRunDocs(_MySocketProxy, Parms)
        CloseProgress()
        If AllDocs Is Nothing OrElse AllDocs.Length = 0 OrElse AllDocs(0) Is Nothing Then
            Dim sMsg As String = _GetWarrantAPYPDFResultErrorMsg
            DisplayStatus("document not found")
            Exit Sub
        End If
        DisplayRun(m.DocumentID, AllDocs(0))
    End Sub
    ''' <summary>
    ''' Same write-then-open rules as DisplayDoc: name from DocumentID and the first three
    ''' characters of FileType, a prompt before overwriting, and no display when the content is
    ''' empty or the write fails.
    ''' </summary>
    Private Sub DisplayRun(ByVal DocumentID As String, ByVal doc As WarrantAPYPDFProductionRunDoc)
        Dim OKtoDisplay As Boolean
        Dim ok2Write As Boolean
        Dim tempPath As String
        Dim displayFile As String
        Dim fileToDisplay As String
        Dim FileContent As String = ""

        tempPath = TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"
        displayFile = DocumentID & "." & Mid(doc.FileType, 1, 3)
        fileToDisplay = Path.Combine(tempPath, displayFile)
        If My.Computer.FileSystem.FileExists(fileToDisplay) Then
            OKtoDisplay = True
            ok2Write = False
            If MsgBox("Overwrite aleady existing file? (" & displayFile & ")", _
                                MsgBoxStyle.YesNo, "Display PDF") _
                                = MsgBoxResult.Yes Then
                ok2Write = True
                OKtoDisplay = False
            End If
        Else
            ok2Write = True
        End If
        If ok2Write Then
            FileContent = New String(doc.FileContents)
            If Not FileContent = "" Then
                Try
                    ' Open the file to write   
                    Dim writer As New System.IO.StreamWriter(fileToDisplay, False, System.Text.Encoding.GetEncoding(28591))
                    writer.Write(FileContent)
                    ' Close the file
                    writer.Close()
                    OKtoDisplay = True
                Catch ex As Exception
                    OKtoDisplay = False
                End Try
            End If
        End If
        If OKtoDisplay Then
            DisplayStatus("open PDF: " & displayFile)
            ' Attempt to display the file
            Try
                __pdfReader.ShowPDFFile(displayFile, tempPath, False)
            Catch ex As Exception

            End Try
        End If
    End Sub

#End Region
#Region "Timer"
    ''' <summary>
    ''' One-shot: it disables itself so the bar is hidden once per CloseProgress call.
    ''' </summary>
    Private Sub tmrCloseProgress_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrCloseProgress.Tick
        tspStatus.Visible = False
        tmrCloseProgress.Enabled = False
    End Sub
#End Region
#Region "Menu and Toolstrip click"
    ''' <summary>
    ''' Dispatches on the item's name with its first three characters dropped, so menu and toolbar
    ''' items share one case; for example "tsmClose" and "tsbClose" both give "Close". "ShowStatus"
    ''' matches no case, so that item only clears the status message.
    ''' </summary>
    Private Sub Menu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmClose.Click, tsmViewWarrant.Click, _
                                                                                        tsbClose.Click, tsmPrintScreen.Click, tsmSearch.Click, tsmReset.Click, _
                                                                                        tsbSearch.Click, tsmGetList.Click, tsbViewWarrant.Click, _
                                                                                        tsbGetList.Click, tsbPrintScreen.Click, tsbReset.Click, _
                                                                                        tsmShowStatus.Click


        DisplayStatus("")
        Dim menuitem As ToolStripItem = Nothing
        Dim s As String
        menuitem = TryCast(sender, ToolStripItem)

        If menuitem IsNot Nothing Then
            s = Mid(menuitem.Name, 4)
            Select Case s
                Case "Reset"
                    ClearScreen()
                Case "Close"
                    Me.Close()
                Case "PrintScreen"
                    PrintForm(Me)
                Case "GetList"
                    ' Get List and View follow the mode radio buttons, so the same toolbar buttons
                    ' act on whichever grid is showing.
                    If rdoProductionRun.Checked Then
                        GetWarrantProductionRun()
                    Else
                        GetWarrantList()
                    End If
                Case "ViewWarrant"
                    Dim sDocID As String
                    If rdoProductionRun.Checked Then
                        sDocID = ""
                        sDocID = RunIDFromGrid()
                        ViewRun(sDocID)
                    Else
                        sDocID = ""
                        sDocID = DocIDFromGrid()
                        ViewWarrant(sDocID)
                    End If
            End Select

        End If
    End Sub
#End Region
#Region "Grid Click"
    ''' <summary>
    ''' Uses the current row rather than the clicked cell's index; a double-click normally makes the
    ''' clicked row current first.
    ''' </summary>
    Private Sub qgDocs_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgDocs.CellDoubleClick
        ' double-click on the detail
        Dim sDocID As String = ""
        With qgDocs
            If .CurrentRow IsNot Nothing Then
                sDocID = DocIDFromGrid()
                ViewWarrant(sDocID)
            End If
        End With
    End Sub
    Private Sub qgRuns_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgRuns.CellDoubleClick
        ' double-click on the detail
        Dim sDocID As String = ""
        With qgRuns
            If .CurrentRow IsNot Nothing Then
                sDocID = RunIDFromGrid()
                ViewRun(sDocID)
            End If
        End With
    End Sub
#End Region
#Region "Textboxes"
    ''' <summary>
    ''' Selecting all the text on focus means typing replaces the old criteria instead of adding to
    ''' them.
    ''' </summary>
    Private Sub qtb_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbVendorNumber.GotFocus, qtbWarrant.GotFocus, _
                                                                                         qtbSaveID.GotFocus

        Dim tb As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If tb IsNot Nothing Then
            tb.SelectAll()
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Starts a one-shot timer instead of calling BringToFront directly, so the caller returns
    ''' right away and the form comes forward on a later timer tick.
    ''' </summary>
    Public Sub BringFormToFront()
        ' bring the form to the front.  calls the timer.  trying to avoid hourglass mouse 
        Try
            tmrBringToFront.Enabled = True
        Catch ex As Exception

        End Try
    End Sub

    ' bring the form to the front.
    Private Sub tmrBringToFront_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrBringToFront.Tick
        tmrBringToFront.Enabled = False
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Handles both radio buttons, so one switch raises it twice. The body depends only on
    ''' rdoProductionRun.Checked, so both runs produce the same layout. Production mode shows the
    ''' runs grid, Save ID and run type and disables list formats. Warrant mode restores the vendor
    ''' and warrant fields and re-enables formats only if _OKforX1Format is set.
    ''' </summary>
    Private Sub rdoWarrant_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoProductionRun.CheckedChanged, rdoWarrant.CheckedChanged
        DisplayStatus("")
        If rdoProductionRun.Checked Then
            qgDocs.Visible = False
            qgRuns.Visible = True
            qlSaveID.Visible = True
            qtbSaveID.Visible = True
            qlProductionRunType.Visible = True
            qcbProductionRunType.Visible = True
            qlWarrant.Visible = False
            qtbWarrant.Visible = False
            qlVendorNumber.Visible = False
            qtbVendorNumber.Visible = False
            tsmGetList.Text = "Get List of Production Runs"
            tsbGetList.ToolTipText = tsmGetList.Text & " [" & tsmGetList.ShortcutKeyDisplayString & "]"
            tsmViewWarrant.Text = "View Production Run Document"
            tsbViewWarrant.ToolTipText = tsmViewWarrant.Text & " [" & tsmViewWarrant.ShortcutKeyDisplayString & "]"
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
            qlVendorNumber.Visible = True
            qtbVendorNumber.Visible = True
            qlProductionRunType.Visible = False
            qcbProductionRunType.Visible = False
            tsmGetList.Text = "Get List of Warrants"
            tsbGetList.ToolTipText = tsmGetList.Text & " [" & tsmGetList.ShortcutKeyDisplayString & "]"
            tsmViewWarrant.Text = "View Warrant Document"
            tsbViewWarrant.ToolTipText = tsmViewWarrant.Text & " [" & tsmViewWarrant.ShortcutKeyDisplayString & "]"
            tcboFormats.Enabled = _OKforX1Format
            tsmNextFormat.Enabled = _OKforX1Format
            tsmPrevFormat.Enabled = _OKforX1Format
            qtbWarrant.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Moves to the next format without wrapping; at the last item nothing changes.
    ''' </summary>
    Private Sub tsmNextFormat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNextFormat.Click
        Try
            With tcboFormats
                If .SelectedIndex < .Items.Count - 1 Then .SelectedIndex += 1
            End With
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Moves to the previous format without wrapping; at index 0 nothing changes.
    ''' </summary>
    Private Sub tsmPrevFormat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmPrevFormat.Click
        Try
            With tcboFormats
                If .SelectedIndex > 0 Then .SelectedIndex -= 1
            End With
        Catch ex As Exception
        End Try
    End Sub
End Class
