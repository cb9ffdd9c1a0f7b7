''' <summary>PAY hand-warrant screen (WARPYH).</summary>
Public Class frmWARPYH
    Inherits System.Windows.Forms.Form
End Class
