Partial Class frmWARAPH
    Inherits System.Windows.Forms.Form

End Class
