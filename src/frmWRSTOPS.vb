' Stops payment on outstanding warrants. A warrant can be loaded by its number, or a list of
' outstanding warrants can be loaded for a date range. The results are stored in _WRSTOPSs and
' shown in the qgDetails grid by LoadGrid. Picking a row, or getting a single result, sets
' _WRSTOPS, and the stop date group appears only when that warrant's CancelDateFlag is "Y" and the
' form is not in display mode. A stop runs StopWarrant, then SaveData, then ValidateData, then
' GetData (which builds the update parameters), then the server update, and finally ShowStopped,
' which strikes the row out. _Busy blocks toolbar clicks and closing while a save is running.
Imports TELTANORSystem
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls
Public Class frmWRSTOPS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Search parameters for a single warrant; GetWarrant fills them and sends them, and GetData
    ''' rebuilds them the same way.
    ''' </summary>
    Private _WRSTOPSSearchParms As GlobalServerCalls.WRSTOPSSearchParms
    Private _WRSTOPSRangeParms As GlobalServerCalls.WRSTOPSRangeParms
    ''' <summary>
    ''' Built by GetData and sent by SaveData; GetData sets it to Nothing first, so ValidateData
    ''' treats a Nothing value as a failed validation.
    ''' </summary>
    Private _WRSTOPSUpdateParms As GlobalServerCalls.WRSTOPSUpdateParms
    ''' <summary>
    ''' The warrant the stop applies to. ClearForm sets it to Nothing, and it is set again by a
    ''' single-result load or by LoadWRSTOPS.
    ''' </summary>
    Private _WRSTOPS As GlobalServerCalls.WRSTOPS
    ''' <summary>
    ''' The warrants currently in the grid; LoadWRSTOPS looks rows up here by warrant number.
    ''' </summary>
    Private _WRSTOPSs() As GlobalServerCalls.WRSTOPS

    Private _caller As Object
    Private _referenceNode As LinkNode
    Private _currStopDate As Date = TELTANORDateTimePicker2.ZERO_DATE
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    ''' <summary>
    ''' True while SaveData runs; CentralClickHandler ignores clicks and FormClosing cancels while
    ''' it is set.
    ''' </summary>
    Private _Busy As Boolean
    Private _mode As DATA_FORM_MODE = DATA_FORM_MODE.NewMode
    ''' <summary>
    ''' Set when validation fails on the stop date, so that SaveData moves the caret into the stop
    ''' date box after the attempt.
    ''' </summary>
    Private _FocusTheDate As Boolean
    ''' <summary>
    ''' The result of the last SaveData; the SaveAndReturn branch reads it to decide whether to
    ''' close.
    ''' </summary>
    Private _SaveSucceeded As Boolean
    ''' <summary>
    ''' True only during a SaveAndReturn click, so that SaveData confirms the stop with a message
    ''' box before the form closes.
    ''' </summary>
    Private _SaveAndReturn As Boolean
    ''' <summary>
    ''' Starts True and is not changed in this form, so single-warrant searches send a blank
    ''' district and year and match on the number alone.
    ''' </summary>
    Private _CanBlankThem As Boolean = True

#Region " constructor "

    ''' <summary>
    ''' Takes its caption from the given node when there is one; the node's SecurityFlag is read
    ''' during startup.
    ''' </summary>
    Public Sub New(ByVal caller As Object, ByVal referenceNode As LinkNode)
        MyBase.New()
        Me.InitializeComponent()
        Me._caller = caller
        Me._referenceNode = referenceNode
        If Me._referenceNode IsNot Nothing Then
            Me.Text = Me._referenceNode.Name
        End If
        Me.PerformStartupChores()
    End Sub

    ''' <summary>
    ''' Uses the main form's selected node as the reference node, so that node decides the security
    ''' mode.
    ''' </summary>
    Public Sub New(ByVal caller As Object)
        MyBase.New()
        Me.InitializeComponent()
        Me._caller = caller
        Me._referenceNode = EntryPoint._mainForm.SelectedNode
        Me.PerformStartupChores()
    End Sub

    ''' <summary>
    ''' The status strip manager must exist before Mode is set, because the Mode setter writes to
    ''' its mode panel. The reference node must be set by this point, since its SecurityFlag is read
    ''' here; any flag other than "W" switches the form to display mode, where saving stays
    ''' disabled.
    ''' </summary>
    Private Sub PerformStartupChores()
        'Add any initialization after the InitializeComponent() call.
        Me.SetupToolbarAndMenus()
        Me._SSManager = New TELTANORStatusStripManager(Me)
        ChangeDatePickerStyle(Me, TELTANORDatePickerStyle.TELTANORDatePickerNoPopup)
        Me._SSManager.SetUpStatusStrips(True, True, True, False, True, True, True, True, True, TELTANORStatusStripMode.DataAccessStatus, DATA_FORM_MODE.NewMode)
        ClearDatesOnForm(Me)
        If Me._referenceNode.SecurityFlag <> "W" Then
            Me.Mode = DATA_FORM_MODE.DisplayMode
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Calls the Validating handler directly, so non-numeric text is blanked first and the
    ''' IsNumeric test below catches it.
    ''' </summary>
    Private Sub GetWarrant()
        Me.qtbWarrant_Validating(Nothing, Nothing)

        If Not IsNumeric(Me.qtbWarrant.Text) Then
            Me.DisplayStatus("Please enter a Warrant Number")
        Else
            ' Lookup and save controls stay disabled during the server call so that another click
            ' cannot start a second request.
            Me.tsbGetWarrant.Enabled = False
            Me.tsmGetWarrant.Enabled = False
            Me.EnableSaveButtons(False)
            Me.qtbWarrant.Enabled = False

            ' Drops the previous selection and grid rows but keeps the typed number and the date
            ' range.
            ClearForm(KeepWarrant:=True, KeepRange:=True)
            Me.DisplayStatus("Getting Warrant. Please wait...")

            Me._WRSTOPSSearchParms = New GlobalServerCalls.WRSTOPSSearchParms
            With Me._WRSTOPSSearchParms
                If Me._CanBlankThem Then
                    .WarrantDistrict = ""
                    .WarrantYear = ""
                    .WarrantNumber = Me.qtbWarrant.Text
                Else
                    .WarrantDistrict = TELTANORClass.UserDiNo
                    .WarrantYear = TELTANORClass.UserYear
                    .WarrantNumber = Me.qtbWarrant.Text
                End If
            End With

            ' A Nothing result or a blank ID counts as not found, which covers warrants that are
            ' not outstanding.
            Me._WRSTOPS = GlobalServerCalls.GetWRSTOPS(EntryPoint._MySocketProxy, Me._WRSTOPSSearchParms)
            If (Me._WRSTOPS Is Nothing) OrElse (Trim(Me._WRSTOPS.ID) = "") Then
                Me.DisplayStatus("Warrant " & Me.qtbWarrant.Text & " not found or is not Outstanding")
            Else
                ' Wraps the single result in a one-item list, so LoadGrid and row selection work
                ' the same way as for a range search.
                ReDim Me._WRSTOPSs(0)
                Me._WRSTOPSs(0) = Me._WRSTOPS
                Me.LoadGrid()

                ' After LoadGrid, this block decides the final state. Display mode never offers a
                ' stop. A CancelDateFlag of "Y" shows the stop date and enables saving. Any other
                ' flag hides the stop date.
                With Me._WRSTOPS
                    If Me._mode = DATA_FORM_MODE.DisplayMode Then
                        Me.DisplayStatus("")
                        Me.EnableSaveButtons(False)
                        Me.grpStopDate.Visible = False

                    ElseIf (.CancelDateFlag = "Y") AndAlso (Not Me._mode = DATA_FORM_MODE.DisplayMode) Then
                        Me.DisplayStatus("OK to Stop")
                        Me.EnableSaveButtons(True)
                        Me.grpStopDate.Visible = True
                        Me.qdtStopDate.Style = TELTANORDatePickerStyle.TELTANORDatePickerCustom

                    Else
                        Me.DisplayStatus("")
                        Me.EnableSaveButtons(False)
                        Me.grpStopDate.Visible = False
                    End If
                End With
            End If
        End If

        Me.qtbWarrant.Enabled = True
        ' Re-enabling the toolbar button also re-enables tsmGetWarrant, because
        ' CentralEnabledChangedHandler copies the button's Enabled value to the matching menu
        ' item.
        Me.tsbGetWarrant.Enabled = True
        Me.qtbWarrant.Focus()
    End Sub

    ''' <summary>
    ''' Requires a loaded warrant whose number still matches the text box. It saves, then restores
    ''' the buttons, and on success clears the box and strikes the warrant's grid row out.
    ''' </summary>
    Private Sub StopWarrant()
        If Not IsNumeric(Me.qtbWarrant.Text) Then
            Me.DisplayStatus("Please enter a Warrant number")
            Return
        End If

        ' Normalizes the typed number to eight characters padded with "0", the same form the
        ' Validating handler produces, before comparing it with the loaded warrant.
        Dim WarrantToStop As String = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(Me.qtbWarrant.Text), 8, "0"c, False)
        Me.qtbWarrant.Text = WarrantToStop
        Me.qtbWarrant.SelectAll()
        ' The stop applies to the loaded warrant, so the box must still show that warrant.
        If Me._WRSTOPS Is Nothing OrElse Trim(Me._WRSTOPS.WarrantNumber) <> WarrantToStop Then
            Me.DisplayStatus("no warrant selected to update")
            Return
        End If
        Me.tsbGetWarrant.Enabled = False
        Me.tsmGetWarrant.Enabled = False
        Me.EnableSaveButtons(False)
        Me.DisplayStatus("Stopping Warrant. Please wait...")

        ' SaveData returns its own success flag, which also decides whether the warrant is marked
        ' as stopped in the grid.
        Dim aok As Boolean = Me.SaveData()

        If aok Then
            Me.DisplayStatus("Warrant " & WarrantToStop & " has been Stopped.")
        End If

        Me.tsbGetWarrant.Enabled = True
        Me.tsmGetWarrant.Enabled = True
        ' Save buttons come back only outside display mode; in display mode stopping stays
        ' unavailable.
        Me.EnableSaveButtons(Me._mode <> DATA_FORM_MODE.DisplayMode)

        If aok Then
            Me.qtbWarrant.Clear()
            Me.ShowStopped(WarrantToStop)
        End If
    End Sub

    ''' <summary>
    ''' Pairs each menu item with its toolbar button and assigns the icon resource both of them use.
    ''' </summary>
    Private Sub SetupToolbarAndMenus()
        SetupMenuAndButton(Me.tsmClose, Me.tsbClose, "icoEXITS24", "", Nothing)
        SetupMenuAndButton(Me.tsmPrintScreen, Me.tsbPrintScreen, "icoPRINTSCREEN24", "", Nothing)
        SetupMenuAndButton(Me.tsmReset, Me.tsbReset, "icoERASE24", "", Nothing)
        SetupMenuAndButton(Me.tsmGetWarrant, Me.tsbGetWarrant, "icoBINOCULR24", "", Nothing)
        SetupMenuAndButton(Me.tsmGetWarrantsByDateRange, Me.tsbGetWarrantsByDateRange, "icoBINOCULRGO24", "", Nothing)
        SetupMenuAndButton(Me.tsmSaveAndStay, Me.tsbSaveAndStay, "icoDISJ24", "", Nothing)
        SetupMenuAndButton(Me.tsmSaveAndReturn, Me.tsbSaveAndReturn, "icoFLOPPY_RETURN24", "", Nothing)
        SetupMenuAndButton(Me.tsmGridOutput, Me.tsbGridOutput, "icoGRIDOUTPUT24", "", Nothing)
    End Sub

    ''' <summary>
    ''' Resets the selection and list, so StopWarrant and GetData report no warrant until a new one
    ''' is loaded. KeepWarrant keeps the typed number and KeepRange keeps the From and To dates.
    ''' </summary>
    Public Sub ClearForm(Optional ByVal KeepWarrant As Boolean = False, Optional ByVal KeepRange As Boolean = False)
        Try
            Me.grpStopDate.Visible = False
            Me.qdtStopDate.ClearDate()
            Me.EnableSaveButtons(False)
            Me._WRSTOPS = Nothing
            Me._WRSTOPSs = Nothing
            Me.qgDetails.ClearGrid()

            If Not KeepRange Then
                Me.qdpFrom.ClearDate()
                Me.qdpTo.ClearDate()
                Me.qdpFrom.Style = TELTANORDatePickerStyle.TELTANORDatePickerCustom
                Me.qdpTo.Style = TELTANORDatePickerStyle.TELTANORDatePickerCustom
            End If

            If Not KeepWarrant Then
                Me.qtbWarrant.Clear()
            End If

            Me.DisplayStatus("")
        Catch ex As Exception
            ' ClearForm causes IF probs - I don't care!
        End Try
    End Sub

#Region " IQSSForm implementation "

    Public Sub CloseForm()
        Me.Close()
    End Sub

    Public Sub CloseForm(ByVal caller As Object)
        Me.Close()
    End Sub

    Public Sub DisplayStatus(ByVal msg As String)
        If Me._SSManager IsNot Nothing Then
            Me.SSManager.setStatusMessage(msg)
        End If
    End Sub

    ''' <summary>
    ''' Shows the mode name without its "Mode" suffix; for example, DisplayMode shows as "Display".
    ''' </summary>
    Private Sub DisplayMode(ByVal theMode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        Me._SSManager.DataAccessModePanel.Text = Replace(theMode.ToString(), "Mode", "")
    End Sub

    Private Sub DisplayUsersec(ByVal msg As String)
        Me._SSManager.setUsersecString(msg)
    End Sub

    Private Sub GetUsersec()
        Try
            Me.DisplayUsersec(("WRSTOPS Usersec:" & UserSecurityManager.USERSEC_WRSTOPS.UsersecString).TrimEnd())
        Catch ex As Exception
            ' do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Fills _WRSTOPSUpdateParms from the loaded warrant and the stop date. Every failed check
    ''' returns early with the parameters still Nothing, which is how ValidateData sees the failure.
    ''' Exceptions are swallowed with the same effect.
    ''' </summary>
    Public Sub GetData()
        Try
            Try
                Me._WRSTOPSUpdateParms = Nothing
                'Call the underlying event to force validation
                Me.qtbWarrant_Validating(Nothing, Nothing)
                ' A date typed into the masked box that has focus may not be committed yet, so its
                ' on-screen date is written into Value before anything is read.
                If (Not Me.ActiveControl Is Nothing) Then
                    If Me.ActiveControl Is Me.qdpFrom.MaskedTB Then
                        If (Not IsDate(Me.qdpFrom.ValueOnScreen)) OrElse (CDate(Me.qdpFrom.ValueOnScreen) <> Me.qdpFrom.DateOnScreen) Then
                            Me.qdpFrom.Value = Me.qdpFrom.DateOnScreen
                        End If
                    ElseIf Me.ActiveControl Is Me.qdpTo.MaskedTB Then
                        If (Not IsDate(Me.qdpTo.ValueOnScreen)) OrElse (CDate(Me.qdpTo.ValueOnScreen) <> Me.qdpTo.DateOnScreen) Then
                            Me.qdpTo.Value = Me.qdpTo.DateOnScreen
                        End If
                    ElseIf Me.ActiveControl Is Me.qdtStopDate.MaskedTB Then
                        If (Not IsDate(Me.qdtStopDate.ValueOnScreen)) OrElse (CDate(Me.qdtStopDate.ValueOnScreen) <> Me.qdtStopDate.DateOnScreen) Then
                            Me.qdtStopDate.Value = Me.qdtStopDate.DateOnScreen
                        End If
                    End If
                End If
            Catch ex4 As Exception
                'do nothing
            End Try

            If Not IsNumeric(Me.qtbWarrant.Text) Then
                Me.DisplayStatus("Please enter a Warrant Number")
                Me.qtbWarrant.Focus()
                Return
            End If
            ' The stop date must fall in the user's fiscal year; otherwise the failure is flagged
            ' so that SaveData focuses the date box.
            Dim stopDate As Date = Me.qdtStopDate.DateOnScreen

            If Not IsDateInFiscalYear(TELTANORClass.UserYear, stopDate) Then
                Me.DisplayStatus("Stop Date must be in the current fiscal year")
                _FocusTheDate = True
                Return
            End If

            If Me._WRSTOPS Is Nothing Then
                Me.DisplayStatus("no warrant selected to update")
                _FocusTheDate = False
                Return
            End If

            Me._WRSTOPSUpdateParms = New GlobalServerCalls.WRSTOPSUpdateParms

            With Me._WRSTOPSUpdateParms
                ' The update uses the year, district and number of the loaded warrant, not the
                ' user's own district and year.
                .WarrantYear = Me._WRSTOPS.WarrantFY
                .WarrantDistrict = Me._WRSTOPS.DistrictNumber
                .WarrantNumber = Me._WRSTOPS.WarrantNumber

                .StopDate = getCCYYMMDDStringFromDate(Me.qdtStopDate.DateOnScreen)
            End With

            Me._WRSTOPSSearchParms = New GlobalServerCalls.WRSTOPSSearchParms
            With Me._WRSTOPSSearchParms
                If Me._CanBlankThem Then
                    .WarrantDistrict = ""
                    .WarrantYear = ""
                    .WarrantNumber = Me.qtbWarrant.Text
                Else
                    .WarrantDistrict = TELTANORClass.UserDiNo
                    .WarrantYear = TELTANORClass.UserYear
                    .WarrantNumber = Me.qtbWarrant.Text
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

    Public Property HatchColor() As System.Drawing.Color
        Get

        End Get
        Set(ByVal Value As System.Drawing.Color)

        End Set
    End Property

    ''' <summary>
    ''' Resets the success flag and the date-focus flag, marks the form busy, and validates (which
    ''' builds the update parameters). It calls the server only when validation passes. The cursor
    ''' and busy flag are restored whether it succeeds, fails, or throws. Failures show the server's
    ''' error message, and a pending date-focus request is honoured at the end.
    ''' </summary>
    Public Function SaveData() As Boolean
        Me._SaveSucceeded = False
        Try
            Me._Busy = True
            Me.Cursor = Cursors.WaitCursor
            Me.TeltanorPanel1.Cursor = Cursors.WaitCursor
            Me._FocusTheDate = False

            If Me.ValidateData() Then
                Me._SaveSucceeded = GlobalServerCalls.UpdateWRSTOPS(EntryPoint._MySocketProxy, Me._WRSTOPSUpdateParms)
                If (Not Me._SaveSucceeded) Then
                    Me.DisplayStatus(GlobalServerCalls._UpdateWRSTOPSResultErrorMsg)
                ElseIf (Me._SaveAndReturn) Then
                    MessageBox.Show("Warrant " & Me._WRSTOPSUpdateParms.WarrantNumber & " has been Stopped", "Save", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft)
                End If
            End If

            Me.Cursor = Cursors.Default
            Me.TeltanorPanel1.Cursor = Cursors.Default
            Me._Busy = False
            If Me._FocusTheDate Then
                Me._FocusTheDate = False
                FocusDate(Me.qdtStopDate)
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Me.TeltanorPanel1.Cursor = Cursors.Default
            Me._Busy = False
        End Try

        Return Me._SaveSucceeded
    End Function

    ''' <summary>
    ''' The argument is not used; this overload simply calls the other SaveData.
    ''' </summary>
    Public Function SaveData(ByVal data As Object) As Boolean
        Return (Me.SaveData())
    End Function

    ''' <summary>
    ''' Entering display mode clears everything on the form, so no loaded warrant remains that could
    ''' be stopped.
    ''' </summary>
    Public Sub SetFormMode()
        If Me._mode = DATA_FORM_MODE.DisplayMode Then
            Me.ClearForm()
        End If
    End Sub

    Public Sub SetFormMode(ByVal themode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        Me.Mode = themode
    End Sub

    ''' <summary>
    ''' Requires a numeric warrant number and update parameters built by GetData with a numeric stop
    ''' date. Only on success does it rewrite the box in its eight-character form.
    ''' </summary>
    Public Function ValidateData() As Boolean
        If Not IsNumeric(Me.qtbWarrant.Text) Then
            Me.DisplayStatus("Warrant number is required")
            Return False
        End If

        Me.GetData()
        If Me._WRSTOPSUpdateParms Is Nothing Then
            Return False
        End If

        ' A stop date string that is not numeric means the date box is flagged for focus.
        If Not IsNumeric(Me._WRSTOPSUpdateParms.StopDate) Then
            Me._FocusTheDate = True
            Return False
        End If
        Me.qtbWarrant.Text = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Me.qtbWarrant.Text.Trim, 8, "0"c, False)

        Return True
    End Function

    Public Property Mode() As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE
        Get
            Return Me._mode
        End Get
        Set(ByVal Value As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
            Me._mode = Value
            Me.DisplayMode(Value)
            Me.SetFormMode()
        End Set
    End Property

#End Region

    Public Property currStopDate() As Date
        Get
            Return Me._currStopDate
        End Get
        Private Set(ByVal Value As Date)
            Me._currStopDate = Value
        End Set
    End Property

#Region " IQSSFormTasks implementation "

    Public Property Caller() As Object
        Get
            Return Me._caller
        End Get
        Private Set(ByVal Value As Object)
            Me._caller = Value
        End Set
    End Property

    Public ReadOnly Property SSManager() As TELTANORStatusStripManager
        Get
            Return Me._SSManager
        End Get
    End Property

#End Region

#Region " Menus and toolbar "

    Private Sub tsMain_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMain.MouseEnter
    End Sub

    ''' <summary>
    ''' Every toolbar button and menu item is routed here and dispatched by the text contained in
    ''' its name. The check for "GetWarrantsByDateRange" must come before "GetWarrant", because the
    ''' longer name also contains the shorter one and would otherwise run the single-warrant lookup.
    ''' </summary>
    Private Sub CentralClickHandler(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbGetWarrant.Click, tsmGetWarrant.Click, tsbSaveAndReturn.Click, tsmSaveAndReturn.Click, tsbSaveAndStay.Click, tsmSaveAndStay.Click, _
            tsbPrintScreen.Click, tsmPrintScreen.Click, tsbReset.Click, tsbClose.Click, tsmClose.Click, tsmShowStatus.Click, tsmReset.Click, tsmGetWarrantsByDateRange.Click, tsbGetWarrantsByDateRange.Click, _
            tsbGridOutput.Click, tsmGridOutput.Click

        If Me._Busy Then Return
        If sender Is Nothing Then Return

        Dim item As System.Windows.Forms.ToolStripItem = TryCast(sender, System.Windows.Forms.ToolStripItem)
        If item IsNot Nothing Then
            Dim buttonName As String = item.Name
            Try
                If buttonName.Contains("GetWarrantsByDateRange") Then
                    Me.GetWarrantsByDateRange()
                ElseIf buttonName.Contains("GetWarrant") Then
                    Me.GetWarrant()

                ElseIf buttonName.Contains("SaveAndStay") Then
                    Me.StopWarrant()
                ElseIf buttonName.Contains("SaveAndReturn") Then
                    ' The flag is raised only around this call, so the confirmation message box
                    ' appears for SaveAndReturn but not for SaveAndStay. The form closes only if
                    ' the save succeeded.
                    Me._SaveAndReturn = True
                    Me.StopWarrant()
                    Me._SaveAndReturn = False
                    If Me._SaveSucceeded Then
                        Me.Close()
                    End If

                ElseIf buttonName.Contains("Status") Then
                    TELTANORSystem.TELTANORNetBase.TELTANORGlobal.ShowStatus("Client server activity")

                ElseIf buttonName.Contains("Print") Then
                    PrintForm(Me)
                ElseIf buttonName.Contains("GridOutput") Then
                    Me.qgDetails.OutputGrid()
                ElseIf buttonName.Contains("Undo") Then
                    Me.ClearForm()
                ElseIf buttonName.Contains("Reset") Then
                    Me.ClearForm()
                ElseIf buttonName.Contains("Close") Then
                    Me.CloseForm(Me)
                End If
            Catch ex As Exception
                ' Restore the lookup controls a failed lookup may have left disabled.
                Me.DisplayStatus(ex.Message)
                Me.qtbWarrant.Enabled = True
                Me.tsbGetWarrant.Enabled = True
                Me.tsmGetWarrant.Enabled = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Keeps each menu item's Enabled value in step with its toolbar button by building the item's
    ''' name from the button's. For example, tsbReset maps to tsmReset, and that name is searched
    ''' for among the drop-down items of every top-level menu.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGetWarrant.EnabledChanged, tsbSaveAndReturn.EnabledChanged, tsbSaveAndStay.EnabledChanged, tsbPrintScreen.EnabledChanged, tsbReset.EnabledChanged
        If sender Is Nothing Then Return
        Dim okButton As System.Windows.Forms.ToolStripButton = DirectCast(sender, System.Windows.Forms.ToolStripButton)
        Dim menuItemName As String = "tsm" & okButton.Name.Substring(3)

        ' locate menu item
        Dim menuItem As System.Windows.Forms.ToolStripMenuItem = Nothing
        For n As Integer = 0 To Me.MenuStrip1.Items.Count - 1
            Try
                ' Top-level items that are not menu items throw on the cast and are skipped; a
                ' name that is not found gives Nothing, which the check below skips.
                menuItem = DirectCast(DirectCast(Me.MenuStrip1.Items(n), System.Windows.Forms.ToolStripMenuItem).DropDownItems(menuItemName), Windows.Forms.ToolStripMenuItem)
            Catch ex As Exception
                'do nothing
                Continue For
            End Try
            If menuItem IsNot Nothing Then
                menuItem.Enabled = okButton.Enabled
            End If
        Next
    End Sub

#End Region

#Region " Form Control Events "

    ''' <summary>
    ''' Typing or deleting a digit drops the loaded results but keeps the text. This stops the grid
    ''' or the stop date from describing a different warrant than the one being typed.
    ''' </summary>
    Private Sub qtbWarrant_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles qtbWarrant.KeyDown

        Select Case e.KeyCode
            Case Keys.D0 To Keys.D9, _
                Keys.NumPad0 To Keys.NumPad9, _
                Keys.Back, Keys.Delete
                Me.ClearForm(KeepWarrant:=True)

        End Select

    End Sub

    Private Sub qtbWarrant_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles qtbWarrant.KeyUp
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter runs a lookup through the menu item, so the lookup goes through
                ' CentralClickHandler and its busy check.
                Me.tsmGetWarrant.PerformClick()
        End Select
    End Sub

    ''' <summary>
    ''' Normalizes the box to the eight-character "0"-padded form, or blanks it when the text is not
    ''' numeric. The handler does not use its arguments, so other methods call it directly with
    ''' Nothing.
    ''' </summary>
    Private Sub qtbWarrant_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles qtbWarrant.Validating
        Dim test As String = Me.qtbWarrant.Text.Trim

        If IsNumeric(test) Then
            Me.qtbWarrant.Text = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(test.Trim, 8, "0"c, False)
        Else
            Me.qtbWarrant.Text = ""
        End If
    End Sub

    Private Sub qtb_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbWarrant.GotFocus
        TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox).SelectAll()
    End Sub

    Private Sub frmWRSTOPS_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Bringing the form to front is deferred to the timer's next tick, and the timer switches
        ' itself off after one tick.
        Me.tmrBringToFront.Enabled = True
    End Sub

    ''' <summary>
    ''' Closing is refused while a save is running, but the grid's column widths and the form's size
    ''' and position are still stored.
    ''' </summary>
    Private Sub frmWRSTOPS_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me._Busy Then
            e.Cancel = True
        End If

        Try
            ' Grid column widths and form size and position are saved into the __frmWRSTOPS
            ' settings, and Load reads them back.
            SaveColumnWidthsLocSize(Me, Me.qgDetails, __frmWRSTOPSColWidths, __frmWRSTOPSLocSize, Nothing, Nothing)
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    Private Sub frmWRSTOPS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            Me.DisplayStatus(Nothing)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmWRSTOPS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.EnableSaveButtons(False)
        ' Starts empty with save disabled; the grid headers and saved layout are applied after
        ' that.
        ClearForm()

        'Get and display current user's usersec
        Me.GetUsersec()

        Try
            SetupGridColumnHeaders(Me.qgDetails)
            SetupColumnsLocSize(Me, Me.qgDetails, __frmWRSTOPSColWidths, __frmWRSTOPSLocSize, Nothing, Nothing)
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    Private Sub frmWRSTOPS_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim topText As String = "Stop Payment on Warrant (WRSTOP/S)"
        If Me._referenceNode IsNot Nothing Then
            topText = _referenceNode.Name
        End If
        ' The caption is rebuilt on every paint, using the node name instead of the default text
        ' when a node is set.
        TELTANORSystem.TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, topText, GetDistrictString(), "TELTANOR/OASIS")
    End Sub

    Public Sub BringFormToFront()
        Try
            Me.tmrBringToFront.Enabled = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tmrBringToFront_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrBringToFront.Tick
        Me.tmrBringToFront.Enabled = False
        Me.BringToFront()
    End Sub

    Public Sub FocusDate(ByVal qdp As TELTANORDateTimePicker2)
        Try
            ' The date box may be hidden inside the stop date group, so it is selected only when
            ' it can take focus.
            If qdp.MaskedTB.CanFocus Then
                qdp.MaskedTB.Select()
            End If
        Catch ex As Exception
            'do nothing - it happens
        End Try
    End Sub

    ''' <summary>
    ''' Lists outstanding warrants in the user's district and year within a date range. A missing
    ''' From date stops the search, and a missing To date makes it a one-day search. Exceptions are
    ''' swallowed.
    ''' </summary>
    Private Sub GetWarrantsByDateRange()
        Try
            ClearForm(KeepWarrant:=False, KeepRange:=True)
            ' Commits dates still being typed; text that is not a full ten-character date or that
            ' differs from the parsed value is replaced by the on-screen date.
            If (Not IsDate(Me.qdpFrom.ValueOnScreen)) OrElse (CDate(Me.qdpFrom.ValueOnScreen) <> Me.qdpFrom.DateOnScreen) OrElse (Not Me.qdpFrom.ValueOnScreen.Length = 10) Then
                Me.qdpFrom.Value = Me.qdpFrom.DateOnScreen
            End If
            If (Not IsDate(Me.qdpTo.ValueOnScreen)) OrElse (CDate(Me.qdpTo.ValueOnScreen) <> Me.qdpTo.DateOnScreen) OrElse (Not Me.qdpTo.ValueOnScreen.Length = 10) Then
                Me.qdpTo.Value = Me.qdpTo.DateOnScreen
            End If

            Dim fromDate As Date = Me.qdpFrom.DateOnScreen
            Dim toDate As Date = Me.qdpTo.DateOnScreen

            If isZeroDate(fromDate) Then
                Me.DisplayStatus("Date range is required for this search")
                Return
            ElseIf isZeroDate(toDate) Then
                ' With only From given, To is set to the same day, both in the search and on
                ' screen.
                toDate = fromDate
                Me.qdpTo.Value = toDate
            End If

            If toDate < fromDate Then
                Me.DisplayStatus("Date To cannot be earlier than Date From")
                Return
            End If

            Me.DisplayStatus("Searching ...")

            Dim rangeParms As New GlobalServerCalls.WRSTOPSRangeParms

            With rangeParms
                .DateFrom = fromDate
                .DateTo = toDate
                .WarrantDistrict = TELTANORClass.UserDiNo
                .WarrantYear = TELTANORClass.UserYear
            End With

            Me._WRSTOPSs = GlobalServerCalls.GetWRSTOPSS(EntryPoint._MySocketProxy, rangeParms)
            If (Me._WRSTOPSs Is Nothing) OrElse (Me._WRSTOPSs.Length = 0) OrElse (Me._WRSTOPSs(0) Is Nothing) Then
                Me.DisplayStatus("No OUTSTANDING warrants found in this date range")
                Return
            End If

            LoadGrid()
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Fills one row per warrant in _WRSTOPSs. A single result becomes the current warrant at once.
    ''' Several results are sorted and the first row is selected. The status line shows the count,
    ''' for example "3 warrants found", or "1 warrant found" for one.
    ''' </summary>
    Public Sub LoadGrid()
        Try
            With Me.qgDetails
                .ClearGrid()
                If (Me._WRSTOPSs Is Nothing) OrElse (Me._WRSTOPSs.Length = 0) OrElse (Me._WRSTOPSs(0) Is Nothing) Then
                    Me.DisplayStatus("No warrants found in this date range")
                    Return
                End If

                For Each w As GlobalServerCalls.WRSTOPS In Me._WRSTOPSs
                    .AddRow()

                    .Rows(.RowCount - 1).Cells("colWarrant").Value = w.WarrantNumber

                    ' A Flag of "V" marks a vendor, whose ID is shown as is; any other flag is
                    ' shown as an employee with the ID passed through FormatSSN.
                    If w.Flag = "V" Then
                        .Rows(.RowCount - 1).Cells("colType").Value = "Vendor"
                        .Rows(.RowCount - 1).Cells("colID").Value = w.ID
                    Else
                        .Rows(.RowCount - 1).Cells("colType").Value = "Employee"
                        .Rows(.RowCount - 1).Cells("colID").Value = FormatSSN(w.ID)

                    End If
                    ' Leading zeros are removed for display; for example "0000125.00" shows as
                    ' "125.00", and an all-zero amount becomes an empty cell.
                    .Rows(.RowCount - 1).Cells("colAmount").Value = w.WarrantAmount.TrimStart(New Char() {"0"c})
                    .Rows(.RowCount - 1).Cells("colDistrict").Value = w.DistrictNumber.Trim & " - " & w.DistrictName.Trim
                    .Rows(.RowCount - 1).Cells("colFY").Value = w.WarrantFY
                    .Rows(.RowCount - 1).Cells("colName").Value = w.Name.Trim
                    .Rows(.RowCount - 1).Cells("colStatus").Value = w.WarrantStatusText
                    .Rows(.RowCount - 1).Cells("colDatePaid").Value = w.DatePaid
                Next
                .AutoResizeRows(DataGridViewAutoSizeRowsMode.AllCells)

                If Me._WRSTOPSs.Length = 1 Then
                    Me._WRSTOPS = Me._WRSTOPSs(0)
                    qtbWarrant.Text = Me._WRSTOPS.WarrantNumber
                    If (Me._WRSTOPS.CancelDateFlag = "Y") AndAlso (Not Me._mode = DATA_FORM_MODE.DisplayMode) Then
                        Me.EnableSaveButtons(True)
                        Me.grpStopDate.Visible = True
                        qdtStopDate.Focus()
                    Else
                        Me.grpStopDate.Visible = False
                    End If
                ElseIf Me._WRSTOPSs.Length > 1 Then
                    Dim sortCol As DataGridViewColumn
                    Dim sortDir As System.ComponentModel.ListSortDirection

                    ' Reloads keep the user's chosen sort column and direction, and fall back to
                    ' the warrant number ascending when nothing has been sorted yet.
                    If .SortedColumn Is Nothing Then
                        sortCol = .Columns("colWarrant")
                    Else
                        sortCol = .SortedColumn
                    End If

                    Select Case .SortOrder
                        Case Windows.Forms.SortOrder.Ascending
                            sortDir = System.ComponentModel.ListSortDirection.Ascending
                        Case Windows.Forms.SortOrder.Descending
                            sortDir = System.ComponentModel.ListSortDirection.Descending
                        Case Windows.Forms.SortOrder.None
                            sortDir = System.ComponentModel.ListSortDirection.Ascending
                    End Select

                    .Sort(sortCol, sortDir)
                    .GoToRow(0)
                End If
                Me.DisplayStatus(Me._WRSTOPSs.Length.ToString & IIf(Me._WRSTOPSs.Length = 1, " warrant found", " warrants found").ToString)
            End With
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Rows tagged "STOPPED" cannot be selected again, so a warrant that has already been stopped
    ''' cannot be loaded for another stop.
    ''' </summary>
    Private Sub qgDetails_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgDetails.CellClick
        Try
            With Me.qgDetails
                If .RowCount = 0 Then Return
                If .CurrentCell Is Nothing Then Return
                If (.CurrentRow.Tag IsNot Nothing) AndAlso (.CurrentRow.Tag.ToString = "STOPPED") Then Return

                Dim warrantDup As String = .Rows(.CurrentCell.RowIndex).Cells("colWarrant").Value.ToString

                Me.LoadWRSTOPS(.CurrentCell.RowIndex)
                Me.qtbWarrant.Text = Me._WRSTOPS.WarrantNumber
            End With
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Finds the clicked row's warrant in _WRSTOPSs by warrant number rather than by row index,
    ''' because sorting the grid reorders the rows but not the list. Without a match, _WRSTOPS stays
    ''' a new empty object and the stop date stays hidden.
    ''' </summary>
    Private Sub LoadWRSTOPS(ByVal RowIndex As Integer)
        Try
            Me._WRSTOPS = New GlobalServerCalls.WRSTOPS

            With Me.qgDetails
                Me.grpStopDate.Visible = False
                If .RowCount = 0 Then Return
                If .CurrentCell Is Nothing Then Return

                Dim warrant As String = .Rows(RowIndex).Cells("colWarrant").Value.ToString
                Me.qtbWarrant.Text = warrant

                For Each w As GlobalServerCalls.WRSTOPS In Me._WRSTOPSs
                    If w.WarrantNumber = warrant Then Me._WRSTOPS = w : Exit For
                Next

                ' The same rule as in GetWarrant: only a CancelDateFlag of "Y" outside display
                ' mode shows the stop date and enables saving.
                If (Me._WRSTOPS.CancelDateFlag = "Y") AndAlso (Not Me._mode = DATA_FORM_MODE.DisplayMode) Then
                    Me.EnableSaveButtons(True)
                    Me.grpStopDate.Visible = True
                    Me.qdtStopDate.Focus()
                Else
                    Me.EnableSaveButtons(False)
                    Me.grpStopDate.Visible = False
                End If
            End With
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Ctrl+Enter loads the current row the same way a click does, with the same exclusion for rows
    ''' tagged "STOPPED".
    ''' </summary>
    Private Sub qgDetails_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles qgDetails.KeyUp
        If e.Control AndAlso e.KeyCode = Keys.Enter Then
            If Me.qgDetails.CurrentCell IsNot Nothing Then
                If (Me.qgDetails.CurrentRow.Tag Is Nothing) OrElse (Me.qgDetails.CurrentRow.Tag.ToString <> "STOPPED") Then
                    Me.LoadWRSTOPS(Me.qgDetails.CurrentCell.RowIndex)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Finds the row for the given warrant number, checking the current row first and then scanning
    ''' the rest. It draws the row's text struck through, shows the status as "STOPPED", and tags
    ''' the row so that the click and Ctrl+Enter handlers ignore it.
    ''' </summary>
    Private Sub ShowStopped(ByVal WrNo As String)
        Try
            Dim gridRow As DataGridViewRow = Nothing
            Dim thisGrid As TELTANORGridNET = Me.qgDetails

            If (thisGrid.GetCurrentRow >= 0) AndAlso
               (thisGrid.Rows(thisGrid.GetCurrentRow).Cells("colWarrant").Value.ToString = WrNo) Then
                gridRow = thisGrid.Rows(thisGrid.GetCurrentRow)
            Else
                For Each gridRow In thisGrid.Rows
                    If gridRow.Cells("colWarrant").Value.ToString = WrNo Then
                        Exit For
                    End If
                Next gridRow
            End If
            If gridRow Is Nothing Then Return

            ' The warrant cell's style gets the strikeout font, and that same style object is then
            ' assigned to every cell in the row.
            Dim wrStyle As DataGridViewCellStyle = gridRow.Cells("colWarrant").Style
            wrStyle.Font = New Font(thisGrid.Font, FontStyle.Strikeout)

            For Each cell As DataGridViewCell In gridRow.Cells
                cell.Style = wrStyle
            Next cell

            gridRow.Cells("colStatus").Value = "STOPPED"

            gridRow.Tag = "STOPPED"

            thisGrid = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sets both the toolbar buttons and the menu items directly, so the two stay in step even
    ''' without the EnabledChanged mirroring.
    ''' </summary>
    Private Sub EnableSaveButtons(ByVal enable As Boolean)
        Try
            Me.tsbSaveAndReturn.Enabled = enable
            Me.tsmSaveAndReturn.Enabled = enable
            Me.tsbSaveAndStay.Enabled = enable
            Me.tsmSaveAndStay.Enabled = enable
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Amount cells hold strings, so they are compared by decimal value. For example, "9.50" sorts
    ''' before "12.00" in ascending order, even though a text comparison puts "12.00" first. A
    ''' numeric amount counts as greater than a non-numeric one, and no result is set when neither
    ''' amount is numeric.
    ''' </summary>
    Private Sub qgDetails_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles qgDetails.SortCompare
        If e.Column.Name = "colAmount" Then
            'If colAmount is column to sort on (numeric) then put non-numeric amounts at the bottom
            If IsNumeric(e.CellValue1) And IsNumeric(e.CellValue2) Then
                If CDec(e.CellValue1.ToString) > CDec(e.CellValue2.ToString) Then
                    e.SortResult = 1
                ElseIf CDec(e.CellValue1.ToString) < CDec(e.CellValue2.ToString) Then
                    e.SortResult = -1
                Else
                    e.SortResult = 0
                End If
            ElseIf IsNumeric(e.CellValue1) Then
                e.SortResult = 1
            ElseIf IsNumeric(e.CellValue2) Then
                e.SortResult = -1
            End If
            ' Marking the event handled stops the grid's default text comparison from replacing
            ' this result.
            e.Handled = True
        End If
    End Sub
#End Region

End Class
