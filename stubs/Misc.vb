' Stand-in for small vendor framework pieces: the second (QSS) names of the sign-on and string
' routines, the data-form interface, the About box and the PDF reader.
Imports TELTANORSystem.TELTANORNetBase

Namespace TELTANORSystem.QSSNETBase
    Public Class TELTANORClass
        Public Shared Function ProcessRequestForUSERSEC(ByVal name As String, ByVal start As Integer, ByVal length As Integer) As String
            Return TELTANORNetBase.TELTANORClass.ProcessRequestForUSERSEC(name, start, length)
        End Function
        Public Shared ReadOnly Property UserDiNo As String
            Get
                Return TELTANORNetBase.TELTANORClass.UserDiNo
            End Get
        End Property
        Public Shared ReadOnly Property UserYear As String
            Get
                Return TELTANORNetBase.TELTANORClass.UserYear
            End Get
        End Property
    End Class

    Public Class CoreRoutines
        Public Shared Function GetFixedLengthString(ByVal value As String, ByVal length As Integer, Optional ByVal fill As Char = " "c, Optional ByVal padRight As Boolean = True) As String
            Return TELTANORNetBase.CoreRoutines.GetFixedLengthString(value, length, fill, padRight)
        End Function
    End Class
End Namespace

Namespace TELTANORSystem.QSSNETBase
    Public Class QSSClass
        Inherits TELTANORClass
    End Class
End Namespace

Namespace TELTANORSystem.GUI.GlobalDialogs
    ''' <summary>Plain About box.</summary>
    Public Class TELTANORAbout
        Public Shared Sub LaunchAbout()
            Dim asm = Reflection.Assembly.GetEntryAssembly()
            Dim name As String = If(asm Is Nothing, TELTANORGlobal.ApplicationFriendlyName, asm.GetName().Name & " " & asm.GetName().Version.ToString())
            MessageBox.Show(TELTANORGlobal.ApplicationFriendlyName & vbNewLine & name, "About " & TELTANORGlobal.ApplicationFriendlyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Sub
    End Class
End Namespace

Namespace TELTANORSystem
    ''' <summary>Hands a PDF file to the desktop's PDF viewer (xdg-open) and nothing more.</summary>
    Public Class QSSPDFReader
        Public Sub ShowPDFFile(ByVal fileName As String, ByVal folder As String, ByVal flag As Boolean)
            Dim full As String = fileName.Replace("\", "/")
            If Not IO.Path.IsPathRooted(full) Then full = IO.Path.Combine(folder.Replace("\", "/"), full)
            Try
                Process.Start(New ProcessStartInfo("xdg-open", """" & full & """") With {.UseShellExecute = False})
            Catch ex As Exception
            End Try
        End Sub
    End Class
End Namespace

Namespace TELTANORSystem.TELTANORNetBase
    ''' <summary>A data form of the framework: a screen that shows, checks and saves one data object.</summary>
    Public Interface IDataForm
        Delegate Sub DataFormClosedEventHandler(ByVal obj As IDataForm)
        Delegate Sub DataFormClosingEventHandler(ByVal obj As IDataForm)
        Delegate Sub DataFormShownEventHandler(ByVal obj As IDataForm)
        Delegate Sub DataObjectChangedEventHandler(ByVal obj As IDataForm, ByVal theData As Object)
        Event DataFormClosed As DataFormClosedEventHandler
        Event DataFormClosing As DataFormClosingEventHandler
        Event DataFormShown As DataFormShownEventHandler
        Event DataObjectChanged As DataObjectChangedEventHandler
        Sub ClearDirtyFlag()
        Sub ClearForm()
        Sub CloseForm()
        Sub CloseForm(ByVal caller As Object)
        ReadOnly Property CurrDataObject() As Object
        Function DeleteData() As Boolean
        Function DeleteData(ByVal data As Object) As Boolean
        Sub DisplayData()
        Sub DisplayData(ByVal data As Object)
        Sub DisplayData(ByVal data As Object, ByVal mode As ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        Sub DisplayStatus(ByVal msg As String)
        Sub GetData()
        Sub GetData(ByVal parms As Object)
        Property HatchColor() As Color
        ReadOnly Property ID() As String
        Property IsDirty() As Boolean
        Property Mode() As ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE
        Function SaveData() As Boolean
        Function SaveData(ByVal data As Object) As Boolean
        Sub SetDirtyFlag()
        Sub SetFormMode()
        Sub SetFormMode(ByVal theMode As ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        Sub ShowForm(ByVal caller As Object)
        Sub ShowForm(ByVal caller As Object, ByVal mode As ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        Function ValidateData() As Boolean
        Function ValidateData(ByVal data As Object) As Boolean
    End Interface
End Namespace

Namespace QSSSystem.QSSNetBase
    ''' <summary>The framework's older (QSS) name of the sign-on values.</summary>
    Public Class QSSClass
        Inherits TELTANORSystem.QSSNETBase.TELTANORClass
    End Class
End Namespace

Namespace QSSSystem.QSSNetBase
    ''' <summary>The framework's older (QSS) name of the data-form interface.</summary>
    Public Interface IDataForm
        Inherits TELTANORSystem.TELTANORNetBase.IDataForm
    End Interface

    ''' <summary>
    ''' The framework's general account check: the account must fit the district's account-class
    ''' layout and stand, active, in the district's account list (the stand-in's GLDSYS.ACCOUNT_CLASS).
    ''' </summary>
    Public Class ValidateAccount
        Public Shared Property ValidAccount As Boolean
        Public Shared Property ErrorMessage As String = ""

        Public Shared Sub z(ByVal dist As String, ByVal fy As String, ByVal account As String, ByVal allowPartial As Boolean)
            Dim srv = TELTANORSystem.StandIn.Server.Current
            Dim row = srv.Table("GLDSYS.ACCOUNT_CLASS").Rows.FirstOrDefault(Function(r) TELTANORSystem.StandIn.Server.SameNumber(r("DiNo"), dist) AndAlso TELTANORSystem.StandIn.Server.SameYear(r("YrNo"), fy) AndAlso r("Acctclass") = Trim(account))
            ValidAccount = row IsNot Nothing
            ErrorMessage = If(row Is Nothing, "account " & Trim(account) & " is not in the account list", "")
        End Sub
    End Class
End Namespace

Namespace TELTANORSystem.TELTANORNetBase
    ''' <summary>
    ''' Stand-in for the separate account lookup program: a plain picker of the district's accounts
    ''' (the stand-in's GLDSYS.ACCOUNT_CLASS table). AccountReturned holds the account picked.
    ''' </summary>
    Public Class GLLookupWrapper
        Public Shared Property DontReturnAcct As Boolean
        Public Shared Property SessionID As String = ""
        Public Shared Property UserDI As String = ""
        Public Shared Property UserYR As String = ""
        Public Shared Property UserSite As String = ""
        Public Shared Property DATAName As String = ""
        Public Shared Property AccountReturned As String = ""

        ''' <summary>0 when the lookup can start.</summary>
        Public Shared Function InitLookup() As Integer
            AccountReturned = ""
            Return 0
        End Function

        Public Shared Sub ShowLookUp(ByVal startAccount As Object)
            Dim srv = StandIn.Server.Current
            Using f As New Form With {.Text = "Account Lookup", .Size = New Size(420, 360), .StartPosition = FormStartPosition.CenterScreen}
                Dim list As New ListBox With {.Dock = DockStyle.Fill}
                For Each r In srv.Table("GLDSYS.ACCOUNT_CLASS").Rows.Where(Function(x) StandIn.Server.SameNumber(x("DiNo"), UserDI) AndAlso StandIn.Server.SameYear(x("YrNo"), UserYR))
                    list.Items.Add(r("Acctclass") & "  " & r("Title"))
                Next
                Dim ok As New Button With {.Text = "OK", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
                f.Controls.Add(list)
                f.Controls.Add(ok)
                f.AcceptButton = ok
                If f.ShowDialog() = DialogResult.OK AndAlso list.SelectedItem IsNot Nothing Then
                    AccountReturned = list.SelectedItem.ToString.Split(" "c)(0)
                End If
            End Using
        End Sub
    End Class
End Namespace

Namespace QSSSystem.QSSNetBase
    ''' <summary>The framework's older (QSS) name of the string routines.</summary>
    Public Module CoreRoutines
        Public Function GetFixedLengthString(ByVal value As String, ByVal length As Integer, Optional ByVal fill As Char = " "c, Optional ByVal padRight As Boolean = True) As String
            Return TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(value, length, fill, padRight)
        End Function
        Public Sub SetupFormCaption(ByVal theForm As Form, ByVal screenName As String, ByVal district As String, ByVal product As String)
            TELTANORSystem.TELTANORNetBase.CoreRoutines.SetupFormCaption(theForm, screenName, district, product)
        End Sub
    End Module
End Namespace
