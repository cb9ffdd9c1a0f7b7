Imports TELTANORSystem.TELTANORNetBase

''' <summary>
''' Vendor entry and display of the AP hand-warrant screen: the vendor number, the address used
''' ("00" the vendor's own, or one of its extra addresses), the name and address, and the vendor's
''' hold message. Raises _VendorNumberChanged when another vendor is entered.
''' </summary>
Public Class ucVendorDisplay
    Inherits UserControl

    ''' <summary>
    ''' WithEvents lets the Handles clauses below attach to this box. MaxLength caps typed input at
    ''' eight characters.
    ''' </summary>
    Friend WithEvents txtVendorNo As New TextBox With {.Location = New Point(110, 6), .Size = New Size(90, 20), .MaxLength = 8}
    ''' <summary>
    ''' Each item reads as a two-character address number, " - " and a name. VendorAddress takes the
    ''' first two characters back, and DropDownList limits the choice to these items.
    ''' </summary>
    Friend WithEvents cboAddress As New ComboBox With {.Location = New Point(300, 6), .Size = New Size(260, 21), .DropDownStyle = ComboBoxStyle.DropDownList}
    Private ReadOnly txtInfo As New TextBox With {.Location = New Point(110, 34), .Size = New Size(450, 90), .Multiline = True, .ReadOnly = True}
    Friend ReadOnly lblHold As New Label With {.Location = New Point(110, 130), .Size = New Size(450, 20), .ForeColor = Color.Red}
    ''' <summary>
    ''' Holds the trimmed number last handed to LoadVendor. It is kept so that an unchanged number
    ''' that was already found is not looked up again.
    ''' </summary>
    Private _vendorNumber As String = ""
    ''' <summary>
    ''' Holds the extra addresses, keyed by the text that starts their combo item, so that
    ''' ShowAddress can find the chosen one by VendorAddress. It holds Nothing when the server call
    ''' returns Nothing.
    ''' </summary>
    Private _addresses As New Dictionary(Of String, GlobalServerCalls.VendorAddtlAddressRecord)

    ''' <summary>
    ''' Raised by every LoadVendor pass that does not return early, including one for a blank or
    ''' unknown number. The type is always "V".
    ''' </summary>
    Public Event _VendorNumberChanged(ByVal VendorNumber As String, ByVal vendorType As String)

    Public Sub New()
        Controls.Add(New Label With {.Text = "Vendor:", .Location = New Point(6, 9), .AutoSize = True})
        Controls.Add(New Label With {.Text = "Address:", .Location = New Point(230, 9), .AutoSize = True})
        Controls.AddRange(New Control() {txtVendorNo, cboAddress, txtInfo, lblHold})
    End Sub

    ''' <summary>The district the vendor belongs to (the logon district until set).</summary>
    Public Property DiNo As String = TELTANORClass.UserDiNo

    ''' <summary>The vendor record of the number entered, or Nothing.</summary>
    Public ReadOnly Property CurrVendorRecord As GlobalServerCalls.VendorRecord

    Public ReadOnly Property IsVendorValid As Boolean
        Get
            Return CurrVendorRecord IsNot Nothing
        End Get
    End Property

    Public ReadOnly Property VendorNameWithoutAddress As String
        Get
            Return If(CurrVendorRecord Is Nothing, "", Trim(CurrVendorRecord.Value.Name))
        End Get
    End Property

    ''' <summary>The 1099 flag characters allowed for the district's vendors.</summary>
    Public ReadOnly Property The1099stuff As String
        Get
            Return If(GlobalServerCalls.GetVendorHoldMessage1099Stuff(), "").Trim
        End Get
    End Property

    Public Property VendorNumber As String
        Get
            Return _vendorNumber
        End Get
        Set(ByVal value As String)
            ' The value goes through LoadVendor, so the getter reports the new number only after
            ' it has been loaded.
            txtVendorNo.Text = Trim(value)
            LoadVendor()
        End Set
    End Property

    ''' <summary>The address number used: "00" for the vendor's own address.</summary>
    Public Property VendorAddress As String
        Get
            ' With no selection the vendor's own address "00" is assumed. Otherwise the item's
            ' first two characters are returned, so "03 - name" gives "03".
            Return If(cboAddress.SelectedItem Is Nothing, "00", cboAddress.SelectedItem.ToString.Substring(0, 2))
        End Get
        Set(ByVal value As String)
            For i As Integer = 0 To cboAddress.Items.Count - 1
                ' The loop does not stop at a match, so the last matching item wins, and no match
                ' leaves the selection as it was. A change of index runs ShowAddress through the
                ' combo's handler.
                If cboAddress.Items(i).ToString.StartsWith(GetFixedLengthString(Trim(value), 2, "0"c, False)) Then cboAddress.SelectedIndex = i
            Next
        End Set
    End Property

    Public Property Editable As Boolean
        Get
            Return Not txtVendorNo.ReadOnly
        End Get
        Set(ByVal value As Boolean)
            txtVendorNo.ReadOnly = Not value
            cboAddress.Enabled = value
        End Set
    End Property

    ''' <summary>Reads the vendor of the number entered, its extra addresses and its hold message.</summary>
    Private Sub LoadVendor()
        Dim number As String = Trim(txtVendorNo.Text)
        ' Skips the reload when the number is unchanged and is either blank or already found, so
        ' leaving the box twice queries the server once. An unchanged number that was not found is
        ' looked up again.
        If number = _vendorNumber AndAlso (number = "" OrElse CurrVendorRecord IsNot Nothing) Then Return
        _vendorNumber = number
        ' The record is cleared before the combo items. ShowAddress, run by any index change
        ' during the rebuild, then returns at once, and a failed lookup leaves no stale record or
        ' addresses.
        _CurrVendorRecord = Nothing
        _addresses = New Dictionary(Of String, GlobalServerCalls.VendorAddtlAddressRecord)
        cboAddress.Items.Clear()
        lblHold.Text = ""
        ' Non-numeric text never reaches the server and is reported as not found.
        If IsNumeric(number) Then
            _CurrVendorRecord = GlobalServerCalls.GetVendorRecord(EntryPoint._MySocketProxy, New GlobalServerCalls.GetVendorRecordParms(DiNo, number))
        End If
        If _CurrVendorRecord Is Nothing Then
            txtInfo.Text = If(number = "", "", "Vendor " & number & " not found")
        Else
            ' The vendor's own address always comes first as "00", so the SelectedIndex = 0 below
            ' shows it; that selection runs ShowAddress through the handler as well.
            cboAddress.Items.Add("00 - " & Trim(_CurrVendorRecord.Value.Name))
            _addresses = GlobalServerCalls.GetVendorAddtlAddressRecords(EntryPoint._MySocketProxy, New GlobalServerCalls.GetVendorAddtlAddressRecordParms(DiNo, number, ""))
            If _addresses IsNot Nothing Then
                For Each pair In _addresses
                    cboAddress.Items.Add(pair.Key & " - " & Trim(pair.Value.VendorName))
                Next
            End If
            cboAddress.SelectedIndex = 0
            lblHold.Text = Trim(GlobalServerCalls.GetVendorHoldMessage(_CurrVendorRecord.Value.MsgFlag))
        End If
        ShowAddress()
        RaiseEvent _VendorNumberChanged(number, "V")
    End Sub

    Private Sub ShowAddress()
        If _CurrVendorRecord Is Nothing Then Return
        Dim extra As GlobalServerCalls.VendorAddtlAddressRecord = Nothing
        ' Only an address number that is a key of the extra addresses fills the remit fields. Any
        ' other selection, "00" included unless the server returned that key, shows the vendor's
        ' own address.
        If _addresses IsNot Nothing AndAlso _addresses.TryGetValue(VendorAddress, extra) Then
            txtInfo.Text = extra.ToString
            ' The chosen address goes on in the vendor record's remit fields, which the form saves.
            Dim v = _CurrVendorRecord.Value
            v.Rname = extra.VendorName : v.Raddr1 = extra.VendorAddress1 : v.Raddr2 = extra.VendorAddress2 : v.Raddr3 = extra.VendorAddress3
            v.Rcity = extra.VendorCity : v.Rstate = extra.VendorState : v.Rzip = extra.VendorZIP
            ' The edited value is serialized in the socket proxy's server data type and read back
            ' into the record.
            _CurrVendorRecord.FromString(v.AsString(EntryPoint._MySocketProxy.ServerDataType))
        Else
            With _CurrVendorRecord.Value
                ' Each part is trimmed and blank ones are dropped. A vendor with Addr2 and Addr3
                ' blank shows three lines: name, Addr1, and city, state and ZIP.
                txtInfo.Text = String.Join(vbCrLf, {.Name, .Addr1, .Addr2, .Addr3, Trim(.City) & ", " & .State & " " & .Zip}.Select(Function(l) Trim(l)).Where(Function(l) l <> ""))
            End With
        End If
    End Sub

    ''' <summary>
    ''' Loading on Validated looks the vendor up once per entry rather than once per keystroke.
    ''' </summary>
    Private Sub txtVendorNo_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtVendorNo.Validated
        LoadVendor()
    End Sub

    Private Sub cboAddress_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboAddress.SelectedIndexChanged
        ShowAddress()
    End Sub
End Class
