''' <summary>Employee picker.</summary>
Public Class frmEmpSearch
    Inherits System.Windows.Forms.Form
End Class
