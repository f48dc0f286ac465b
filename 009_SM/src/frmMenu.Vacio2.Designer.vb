Partial Class frmMenu
    Inherits System.Windows.Forms.Form

End Class
