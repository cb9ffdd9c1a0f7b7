' Stand-in for the vendor framework's WinForms controls (TELTANORSystem.GUI.Controls): thin subclasses
' of the WinForms controls with the extra members the program calls. Designer-only settings are in
' ControlSettings.vb.
Imports System.Drawing.Drawing2D
Imports System.Globalization
Imports System.IO
Imports TELTANORSystem.ConstantsAndStructures

Namespace TELTANORSystem.GUI.Controls

    Public Enum LinearGradientMode
        None = -1
        Horizontal = Drawing2D.LinearGradientMode.Horizontal
        Vertical = Drawing2D.LinearGradientMode.Vertical
        ForwardDiagonal = Drawing2D.LinearGradientMode.ForwardDiagonal
        BackwardDiagonal = Drawing2D.LinearGradientMode.BackwardDiagonal
    End Enum

    Public Enum CornerCurveMode
        AllCorners
        NorthEastAndSouthWest
    End Enum

    ''' <summary>A panel painted with a gradient from BackColor to BackColor2, with a border.</summary>
    Public Class TELTANORPanel
        Inherits Panel
        Private _backColor2 As Color = Color.White
        Private _gradientMode As LinearGradientMode = LinearGradientMode.None
        Public Property BorderColor As Color = Color.Black
        Public Property Curvature As Integer
        Public Property CurveMode As CornerCurveMode = CornerCurveMode.AllCorners

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        End Sub

        Public Property BackColor2 As Color
            Get
                Return _backColor2
            End Get
            Set(ByVal value As Color)
                _backColor2 = value
                Invalidate()
            End Set
        End Property

        Public Property GradientMode As LinearGradientMode
            Get
                Return _gradientMode
            End Get
            Set(ByVal value As LinearGradientMode)
                _gradientMode = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            If _gradientMode = LinearGradientMode.None OrElse ClientRectangle.Width = 0 OrElse ClientRectangle.Height = 0 Then
                MyBase.OnPaintBackground(e)
            Else
                Using b As New LinearGradientBrush(ClientRectangle, BackColor, _backColor2, CType(_gradientMode, Drawing2D.LinearGradientMode))
                    e.Graphics.FillRectangle(b, ClientRectangle)
                End Using
            End If
            Using p As New Pen(BorderColor)
                e.Graphics.DrawRectangle(p, 0, 0, Width - 1, Height - 1)
            End Using
        End Sub
    End Class

    Public Class TELTANORLabel
        Inherits Label
        Public Property BorderColor As Color = Color.Black
        Public Property BorderDashStyle As DashStyle = DashStyle.Solid
        Public Property BorderWidth As Single = 1
        Public Property OnFocusForeColor As Color = Color.Black
        Public Property WillDrawBorder As Boolean
    End Class

    ''' <summary>The framework's older text box name; TELTANORTextBox is one.</summary>
    Public Class QSSTextBox
        Inherits TextBox
    End Class

    ''' <summary>A text box that can be made read-only with Editable.</summary>
    Partial Public Class TELTANORTextBox
        Inherits QSSTextBox
        Public Property Editable As Boolean
            Get
                Return Not Me.ReadOnly
            End Get
            Set(ByVal value As Boolean)
                Me.ReadOnly = Not value
            End Set
        End Property
    End Class

    Public Class TELTANORCheckBox
        Inherits CheckBox
        Public Property Editable As Boolean
            Get
                Return AutoCheck
            End Get
            Set(ByVal value As Boolean)
                AutoCheck = value
            End Set
        End Property
    End Class

    ''' <summary>An entry of a combo box: shown text and a tag.</summary>
    Public Class ListItem
        Public Property Text As String
        Public Property Tag As Object
        Public Sub New(ByVal text As String, ByVal tag As Object)
            Me.Text = text
            Me.Tag = tag
        End Sub
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>A combo box whose items carry a tag; Editable False locks it.</summary>
    Partial Public Class TELTANORComboBox
        Inherits ComboBox
        Public Sub AddItem(ByVal text As String, ByVal tag As Object)
            Items.Add(New ListItem(text, tag))
        End Sub
        Public Sub Clear()
            Items.Clear()
            Text = ""
        End Sub
        Public ReadOnly Property ListItemTag(ByVal index As Integer) As Object
            Get
                If index < 0 OrElse index >= Items.Count Then Return Nothing
                Dim li = TryCast(Items(index), ListItem)
                Return If(li Is Nothing, Items(index), li.Tag)
            End Get
        End Property
        Public Property Editable As Boolean
            Get
                Return Enabled
            End Get
            Set(ByVal value As Boolean)
                Enabled = value
            End Set
        End Property
    End Class

    ''' <summary>Shared date reading for the date controls: MM/dd/yyyy and the usual short forms.</summary>
    Friend Module DateText
        Private ReadOnly Formats() As String = {"MM/dd/yyyy", "M/d/yyyy", "MMddyyyy", "MM/dd/yy", "M/d/yy", "MMddyy", "yyyyMMdd", "yyyy-MM-dd"}
        Public Function TryRead(ByVal s As String, ByRef d As Date) As Boolean
            s = If(s, "").Trim.Replace("_", "").Trim
            If s = "" OrElse s.Replace("/", "").Trim = "" Then Return False
            Return Date.TryParseExact(s, Formats, CultureInfo.InvariantCulture, DateTimeStyles.None, d)
        End Function
        Public Function Show(ByVal d As Date) As String
            If d.Year <= 1900 Then Return ""
            Return d.ToString("MM/dd/yyyy", CultureInfo.InvariantCulture)
        End Function
    End Module

    ''' <summary>A date box: the date typed (MM/dd/yyyy), or the zero date when it is blank.</summary>
    Partial Public Class TELTANORDateTimePicker2
        Inherits UserControl
        Public Shared ReadOnly ZERO_DATE As Date = Databases.RecordCodec.ZERO_DATE
        Public ReadOnly MaskedTB As New MaskedTextBox With {.Dock = DockStyle.Fill}
        Private _value As Date = ZERO_DATE
        Public Event ValueChanged As EventHandler
        Public Property Style As TELTANOREnumerations.TELTANORDatePickerStyle
        Public Property CustomFormat As String = "MM/dd/yyyy"
        Public Property Format As DateTimePickerFormat = DateTimePickerFormat.Custom

        Public Sub New()
            Controls.Add(MaskedTB)
            Height = MaskedTB.Height
            AddHandler MaskedTB.Validated, Sub() Value = DateOnScreen
            ' Focus given to the box itself (by the form's code) goes on to the text it edits.
            AddHandler Enter, Sub() MaskedTB.Focus()
        End Sub

        ''' <summary>The date as typed now; the zero date when blank or not a date.</summary>
        Public Property DateOnScreen As Date
            Get
                Dim d As Date
                If DateText.TryRead(MaskedTB.Text, d) Then Return d
                Return ZERO_DATE
            End Get
            Set(ByVal value As Date)
                MaskedTB.Text = DateText.Show(value)
            End Set
        End Property

        Public ReadOnly Property ValueOnScreen As String
            Get
                Return MaskedTB.Text.Trim
            End Get
        End Property

        Public Property Value As Date
            Get
                Return _value
            End Get
            Set(ByVal v As Date)
                Dim changed As Boolean = v <> _value
                _value = v
                If DateOnScreen <> v Then MaskedTB.Text = DateText.Show(v)
                If changed Then RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return MaskedTB.Text
            End Get
            Set(ByVal v As String)
                MaskedTB.Text = v
            End Set
        End Property

        Public Sub ClearDate()
            MaskedTB.Text = ""
            _value = ZERO_DATE
        End Sub

        Public Property Editable As Boolean
            Get
                Return Not MaskedTB.ReadOnly
            End Get
            Set(ByVal v As Boolean)
                MaskedTB.ReadOnly = Not v
            End Set
        End Property

        Public Function IsDateExpressionParsable(ByVal s As String) As Boolean
            Dim d As Date
            Return DateText.TryRead(s, d)
        End Function

        ''' <summary>Reads s into value when it is a date; returns whether it was.</summary>
        Public Shared Function ValidateAndFormatDateString(ByVal s As String, ByRef value As Date, ByVal fmt As String) As Boolean
            Dim d As Date
            If Not DateText.TryRead(s, d) Then Return False
            value = d
            Return True
        End Function

        Public Shadows Function Focus() As Boolean
            Return MaskedTB.Focus()
        End Function
    End Class

    ''' <summary>A date picker that can also be blank (ClearDate); DateOnScreen is then the zero date.</summary>
    Partial Public Class TELTANORDateTimePicker
        Inherits DateTimePicker
        Public Shared ReadOnly ZERO_DATE As Date = Databases.RecordCodec.ZERO_DATE
        Private _blank As Boolean
        Public Property Style As TELTANOREnumerations.TELTANORDatePickerStyle

        Public Sub ClearDate()
            _blank = True
        End Sub

        Public Property DateOnScreen As Date
            Get
                Return If(_blank, ZERO_DATE, Value.Date)
            End Get
            Set(ByVal v As Date)
                _blank = v.Year <= 1900
                If Not _blank Then Value = v
            End Set
        End Property

        Public ReadOnly Property ValueOnScreen As String
            Get
                Return If(_blank, "", Value.ToString("MM/dd/yyyy", CultureInfo.InvariantCulture))
            End Get
        End Property

        Protected Overrides Sub OnValueChanged(ByVal e As EventArgs)
            _blank = False
            MyBase.OnValueChanged(e)
        End Sub

        Public Property Editable As Boolean
            Get
                Return Enabled
            End Get
            Set(ByVal v As Boolean)
                Enabled = v
            End Set
        End Property
    End Class

    ''' <summary>A money box: Text is what is shown, FormattedValue the amount as plain text.</summary>
    ''' <summary>A control built around one text box: Text, MaxLength and Editable are the box's.</summary>
    Public Class TextBoxHost
        Inherits UserControl
        Protected ReadOnly _box As New TextBox With {.Dock = DockStyle.Fill}

        Public Sub New()
            Controls.Add(_box)
            Height = _box.Height
            AddHandler _box.TextChanged, Sub() OnTextChanged(EventArgs.Empty)
        End Sub

        Public Overrides Property Text As String
            Get
                Return _box.Text
            End Get
            Set(ByVal v As String)
                _box.Text = v
            End Set
        End Property

        Public Property MaxLength As Integer
            Get
                Return _box.MaxLength
            End Get
            Set(ByVal v As Integer)
                _box.MaxLength = v
            End Set
        End Property

        Public Property Editable As Boolean
            Get
                Return Not _box.ReadOnly
            End Get
            Set(ByVal v As Boolean)
                _box.ReadOnly = Not v
            End Set
        End Property

        Public Shadows Function Focus() As Boolean
            Return _box.Focus()
        End Function
    End Class

    Partial Public Class TELTANORMoneyTextBoxControl
        Inherits TextBoxHost
        Public Property MaxAmount As Double = 999999999.99
        Public Property MinAmount As Double = -999999999.99
        Public Property MoneyPrecision As Integer = 2
        Public Property DisplayDollarSign As Boolean

        Public Sub New()
            _box.TextAlign = HorizontalAlignment.Right
        End Sub

        Public Sub Clear()
            _box.Clear()
        End Sub

        ''' <summary>Sets the amount from plain text; shown formatted.</summary>
        Public Property ClipText As String
            Get
                Return FormattedValue
            End Get
            Set(ByVal v As String)
                Dim d As Decimal
                If Decimal.TryParse(v, NumberStyles.Any, CultureInfo.InvariantCulture, d) Then
                    _box.Text = d.ToString(If(DisplayCommas, "#,##0.", "0.") & New String("0"c, MoneyPrecision), CultureInfo.InvariantCulture)
                Else
                    _box.Text = v
                End If
            End Set
        End Property

        ''' <summary>The amount typed, without "$" and commas; "" when blank.</summary>
        Public Property FormattedValue As String
            Get
                Return _box.Text.Replace("$", "").Replace(",", "").Trim
            End Get
            Set(ByVal v As String)
                ClipText = v
            End Set
        End Property

    End Class

    ''' <summary>A grid with row and cell helpers addressed by column index (or name) and row index.</summary>
    Partial Public Class TELTANORGridNET
        Inherits DataGridView

        Public Enum GridColumnType
            None
            RegularColumn
            SearchResults
            Text
            Character
            Code
            ComboBox
            DataBoundColumn
            gcIsText
            GCT_Text
            GridTextBox
            IsTextAvailable
            NoControl
            WarrantPayeeColumns
            Accounting
        End Enum

        Public Property AutoTabInReadOnlyCell As Boolean
        Public Property FileSaveLocation As String = ""
        Public Property GlobalGLDSYSDistrict As Object
        Public ReadOnly Property GlobalAccountClass As New TELTANORAccountClass
        Public ReadOnly Property GlobalMoneyTextBox As New TELTANORMoneyTextBoxControl

        Public Sub New()
            AllowUserToAddRows = False
        End Sub

        Private _inCellValidating As Boolean
        ''' <summary>A handler that ends the edit it is validating does not validate the cell again
        ''' (as in .NET; Mono's grid would recurse).</summary>
        Protected Overrides Sub OnCellValidating(ByVal e As DataGridViewCellValidatingEventArgs)
            If _inCellValidating Then Return
            _inCellValidating = True
            Try
                MyBase.OnCellValidating(e)
            Finally
                _inCellValidating = False
            End Try
        End Sub

        Public Property Editable As Boolean
            Get
                Return Not Me.ReadOnly
            End Get
            Set(ByVal v As Boolean)
                Me.ReadOnly = Not v
            End Set
        End Property

        Public Property GridFont As Font
            Get
                Return DefaultCellStyle.Font
            End Get
            Set(ByVal v As Font)
                DefaultCellStyle.Font = v
            End Set
        End Property

        Public Property HeaderFont As Font
            Get
                Return ColumnHeadersDefaultCellStyle.Font
            End Get
            Set(ByVal v As Font)
                ColumnHeadersDefaultCellStyle.Font = v
            End Set
        End Property

        Private Function ColumnIndex(ByVal col As Object) As Integer
            If TypeOf col Is String Then Return Columns(CStr(col)).Index
            Return CInt(col)
        End Function

        ''' <summary>Adds one row (or count rows); returns the index of the last row added.</summary>
        Public Function AddRow(Optional ByVal count As Integer = 1) As Integer
            For i As Integer = 1 To count
                Rows.Add()
            Next
            Return Rows.Count - 1
        End Function

        Public Sub ClearGrid()
            Rows.Clear()
        End Sub

        Public Sub RemoveRow(ByVal row As Integer)
            If row >= 0 AndAlso row < Rows.Count Then Rows.RemoveAt(row)
        End Sub

        ''' <summary>Sets the cell; the current cell's editor shows the new value, as on .NET.</summary>
        Public Sub SetCellValue(ByVal col As Object, ByVal row As Integer, ByVal value As Object)
            Dim cell = Rows(row).Cells(ColumnIndex(col))
            cell.Value = value
            If cell Is CurrentCell AndAlso IsCurrentCellInEditMode Then RefreshEdit()
        End Sub

        Public Function GetCellValue(ByVal col As Object, ByVal row As Integer) As Object
            Dim v = Rows(row).Cells(ColumnIndex(col)).Value
            Return If(v Is Nothing, "", v)
        End Function

        ''' <summary>The current row's index, or -1.</summary>
        Public Function GetCurrentRow() As Integer
            If CurrentCell IsNot Nothing Then Return CurrentCell.RowIndex
            If SelectedRows.Count > 0 Then Return SelectedRows(0).Index
            Return -1
        End Function

        Public ReadOnly Property RowIndex As Integer
            Get
                Return GetCurrentRow()
            End Get
        End Property

        Public ReadOnly Property ColIndex As Integer
            Get
                Return If(CurrentCell Is Nothing, -1, CurrentCell.ColumnIndex)
            End Get
        End Property

        Public Sub GoToRow(ByVal row As Integer)
            If row < 0 OrElse row >= Rows.Count Then Return
            Dim col As Integer = If(CurrentCell Is Nothing, FirstVisibleColumn(), CurrentCell.ColumnIndex)
            If col >= 0 Then
                Dim target = Rows(row).Cells(col)
                ' Going to the row reports it as current even when it already is.
                If CurrentCell Is target Then OnCurrentCellChanged(EventArgs.Empty) Else CurrentCell = target
            End If
            Rows(row).Selected = True
        End Sub

        Public Sub GotoCell(ByVal row As Integer, ByVal col As Integer, ByVal beginEdit As Boolean)
            If row < 0 OrElse row >= Rows.Count Then Return
            CurrentCell = Rows(row).Cells(col)
            If beginEdit Then Me.BeginEdit(True)
        End Sub

        Private Function FirstVisibleColumn() As Integer
            For Each c As DataGridViewColumn In Columns
                If c.Visible Then Return c.Index
            Next
            Return -1
        End Function

        Public Sub ChangeARowsBackColor(ByVal row As Integer, ByVal color As Color)
            If row >= 0 AndAlso row < Rows.Count Then Rows(row).DefaultCellStyle.BackColor = color
        End Sub

        Public Sub SortByColumn(ByVal col As Integer, ByVal order As SortOrder)
            If order = SortOrder.None Then Return
            Sort(Columns(col), If(order = SortOrder.Descending, System.ComponentModel.ListSortDirection.Descending, System.ComponentModel.ListSortDirection.Ascending))
        End Sub

        ''' <summary>Writes the grid as tab-separated text to a file in FileSaveLocation (or the temp folder).</summary>
        Public Function OutputGrid() As String
            Dim folder As String = If(String.IsNullOrEmpty(FileSaveLocation), Path.GetTempPath(), FileSaveLocation.Replace("\", "/"))
            Directory.CreateDirectory(folder)
            Dim file As String = Path.Combine(folder, If(Name, "grid") & ".txt")
            Dim lines As New List(Of String) From {String.Join(vbTab, Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.HeaderText))}
            For Each r As DataGridViewRow In Rows
                lines.Add(String.Join(vbTab, Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) Convert.ToString(r.Cells(c.Index).Value))))
            Next
            IO.File.WriteAllLines(file, lines)
            Return file
        End Function
    End Class

    Public Class TELTANORTextBoxColumn
        Inherits DataGridViewTextBoxColumn
    End Class

    Partial Public Class TELTANORDataGridViewMaskedTextColumn
        Inherits DataGridViewTextBoxColumn
    End Class

    Public Class TELTANORDataGridViewMaskedTextEditingControl
        Inherits MaskedTextBox
    End Class

    ''' <summary>A grid column whose cells edit through the account editing control.</summary>
    Public Class TELTANORAccountClassColumn
        Inherits DataGridViewColumn
        Public Sub New()
            MyBase.New(New TELTANORAccountClassCell)
        End Sub
    End Class

    ''' <summary>A text cell edited through the account editing control, laid out as the grid's account class.</summary>
    Public Class TELTANORAccountClassCell
        Inherits DataGridViewTextBoxCell
        Public Overrides ReadOnly Property EditType As Type
            Get
                Return GetType(TELTANORAccountClassEditingControl)
            End Get
        End Property

        Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal style As DataGridViewCellStyle)
            Dim ctl = CType(DataGridView.EditingControl, TELTANORAccountClassEditingControl)
            Dim grid = TryCast(DataGridView, TELTANORGridNET)
            If grid IsNot Nothing Then ctl.CopyLayout(grid.GlobalAccountClass)
            ctl.ApplyCellStyleToEditingControl(style)
            ctl.ShowValue(Convert.ToString(initialFormattedValue))
        End Sub
    End Class

    ''' <summary>The grid's account editing control.</summary>
    Public Class TELTANORAccountClassEditingControl
        Inherits TELTANORAccountClass
        Implements IDataGridViewEditingControl

        Public Property EditingControlRowIndex As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex
        Public Property EditingControlDataGridView As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView
        Public Property EditingControlValueChanged As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged

        Public Property EditingControlFormattedValue As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
            Get
                Return Text
            End Get
            Set(ByVal v As Object)
                Text = Convert.ToString(v)
            End Set
        End Property

        Public ReadOnly Property EditingPanelCursor As Cursor Implements IDataGridViewEditingControl.EditingPanelCursor
            Get
                Return Cursors.Default
            End Get
        End Property

        Public ReadOnly Property RepositionEditingControlOnValueChange As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
            Get
                Return False
            End Get
        End Property

        ''' <summary>The grid takes the typed text here, once it has been validated (Mono's grid ends an edit
        ''' without the control's Validating, where the forms resolve a pseudo code).</summary>
        Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
            If Not _validated Then OnValidating(New System.ComponentModel.CancelEventArgs)
            Return Text
        End Function

        Public Sub ApplyCellStyleToEditingControl(ByVal style As DataGridViewCellStyle) Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
            Font = style.Font
        End Sub

        ''' <summary>The arrows and Home/End move in the text; other keys go to the grid when it wants them.</summary>
        Public Function EditingControlWantsInputKey(ByVal key As Keys, ByVal gridWantsKey As Boolean) As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey
            Select Case key And Keys.KeyCode
                Case Keys.Left, Keys.Right, Keys.Home, Keys.End
                    Return True
                Case Else
                    Return Not gridWantsKey
            End Select
        End Function

        Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
            If selectAll Then Me.SelectAll()
        End Sub

        Private _validated As Boolean

        ''' <summary>Shows the cell's value: nothing typed yet, nothing to validate.</summary>
        Friend Sub ShowValue(ByVal value As String)
            Text = value
            _validated = True
            EditingControlValueChanged = False
        End Sub

        Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
            _validated = True
            MyBase.OnValidating(e)
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            _validated = False
            If EditingControlDataGridView IsNot Nothing AndAlso Not EditingControlValueChanged Then
                EditingControlValueChanged = True
                EditingControlDataGridView.NotifyCurrentCellDirty(True)
            End If
        End Sub
    End Class

    ''' <summary>
    ''' An account-class box, a combo box offering the recent accounts: the account is FldCount fields of
    ''' FldLen(j) characters joined by FldDelimiter(j). ClipText is the account without delimiters,
    ''' FormattedText with them. In pseudo mode the text is a pseudo code for the form to resolve: set by
    ''' ToggleAccountMode, or text with a letter and no field delimiter, which is no account number.
    ''' </summary>
    Partial Public Class TELTANORAccountClass
        Inherits TELTANORComboBox

        Public Enum AcctLayout
            Formatted
            Unformatted
        End Enum

        Private Const MaxFields As Integer = 16
        Public Property FldCount As Integer
        Public ReadOnly Property FldLen As Integer() = New Integer(MaxFields - 1) {}
        Public ReadOnly Property FldDelimiter As Char() = New Char(MaxFields - 1) {}
        Public ReadOnly Property FldDefaultFillChar As Char() = New Char(MaxFields - 1) {}
        Public ReadOnly Property FldNumeric As Boolean() = New Boolean(MaxFields - 1) {}
        Public Property AllowLookUp As Boolean
        Private _pseudoMode As Boolean

        Public Property PseudoMode As Boolean
            Get
                Dim t As String = Trim(Text)
                Return _pseudoMode OrElse (t.Any(AddressOf Char.IsLetter) AndAlso t.IndexOf(FldDelimiter(0)) < 0)
            End Get
            Set(ByVal v As Boolean)
                _pseudoMode = v
            End Set
        End Property

        Public Sub New()
            ClearAcctInfo()
        End Sub

        Public Sub ClearAcctInfo()
            FldCount = 0
            For j As Integer = 0 To MaxFields - 1
                FldLen(j) = 0 : FldDelimiter(j) = "."c : FldDefaultFillChar(j) = " "c : FldNumeric(j) = False
            Next
        End Sub

        ''' <summary>Takes the field layout of another account box.</summary>
        Public Sub CopyLayout(ByVal other As TELTANORAccountClass)
            FldCount = other.FldCount
            For j As Integer = 0 To MaxFields - 1
                FldLen(j) = other.FldLen(j) : FldDelimiter(j) = other.FldDelimiter(j) : FldDefaultFillChar(j) = other.FldDefaultFillChar(j) : FldNumeric(j) = other.FldNumeric(j)
            Next
        End Sub

        Public Sub Setup()
            MaxLength = Enumerable.Range(0, Math.Min(FldCount, MaxFields)).Sum(Function(j) FldLen(j) + 1)
        End Sub

        ''' <summary>The account with the delimiters put in.</summary>
        Public Function FormatAcct(ByVal clip As String) As String
            clip = If(clip, "")
            If FldCount <= 0 Then Return clip
            Dim sb As New System.Text.StringBuilder
            Dim pos As Integer = 0
            For j As Integer = 0 To Math.Min(FldCount, MaxFields) - 1
                Dim part As String = If(pos < clip.Length, clip.Substring(pos, Math.Min(FldLen(j), clip.Length - pos)), "")
                pos += FldLen(j)
                If j > 0 Then sb.Append(FldDelimiter(j - 1))
                sb.Append(part.PadRight(FldLen(j), FldDefaultFillChar(j)))
            Next
            Return sb.ToString
        End Function

        ''' <summary>The account without delimiters.</summary>
        Public Property ClipText As String
            Get
                If FldCount <= 0 Then Return Text
                Dim parts = SplitFields(Text)
                Return String.Concat(Enumerable.Range(0, parts.Length).Select(Function(j) parts(j).PadRight(FldLen(j)).Substring(0, FldLen(j))))
            End Get
            Set(ByVal v As String)
                Text = FormatAcct(v)
            End Set
        End Property

        Private Function SplitFields(ByVal s As String) As String()
            Dim n As Integer = Math.Min(FldCount, MaxFields)
            Dim parts(n - 1) As String
            Dim rest As String = If(s, "")
            For j As Integer = 0 To n - 1
                If j < n - 1 AndAlso rest.IndexOf(FldDelimiter(j)) >= 0 Then
                    parts(j) = rest.Substring(0, rest.IndexOf(FldDelimiter(j)))
                    rest = rest.Substring(rest.IndexOf(FldDelimiter(j)) + 1)
                ElseIf j < n - 1 Then
                    parts(j) = If(rest.Length > FldLen(j), rest.Substring(0, FldLen(j)), rest)
                    rest = If(rest.Length > FldLen(j), rest.Substring(FldLen(j)), "")
                Else
                    parts(j) = rest
                End If
            Next
            Return parts
        End Function

        Public Property FormattedText As String
            Get
                Return FormatAcct(ClipText)
            End Get
            Set(ByVal v As String)
                Text = v
            End Set
        End Property

        Public Function GetAccountText(ByVal layout As AcctLayout) As String
            Return If(layout = AcctLayout.Unformatted, ClipText, FormattedText)
        End Function

        ''' <summary>Switches between account entry and pseudo-code entry.</summary>
        Public Sub ToggleAccountMode()
            _pseudoMode = Not PseudoMode
            Text = ""
        End Sub

        Public Sub ClearPseudoText()
            If PseudoMode Then Text = ""
        End Sub

        ''' <summary>Recently used accounts offered while typing.</summary>
        Public Sub LoadList(ByVal accounts() As String)
            Dim typed As String = Text
            Items.Clear()
            Items.AddRange(If(accounts, New String() {}).Select(Function(a) CObj(FormatAcct(a))).ToArray)
            Text = typed
        End Sub
    End Class

    ''' <summary>A code box with a list of allowed codes ("code~description" items).</summary>
    Partial Public Class TELTANORTextBoxList
        Inherits TextBoxHost
        Public Enum DisplayOptions
            CodeOnly
            CodeAndDescription
        End Enum
        Public Property Items As String() = New String() {}

        ''' <summary>The index of the item whose code is the text, or -1.</summary>
        Public Property SelectedIndex As Integer
            Get
                For i As Integer = 0 To Items.Length - 1
                    If Items(i).Split("~"c)(0).Trim = _box.Text.Trim Then Return i
                Next
                Return -1
            End Get
            Set(ByVal v As Integer)
                If v >= 0 AndAlso v < Items.Length Then _box.Text = Items(v).Split("~"c)(0).Trim
            End Set
        End Property
    End Class

End Namespace
