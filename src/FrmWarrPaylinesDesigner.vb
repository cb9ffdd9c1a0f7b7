Partial Class FrmWarrPaylines
    Inherits System.Windows.Forms.Form

End Class
