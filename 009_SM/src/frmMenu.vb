Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

#Region "DECLARACIONES"

#End Region

End Class
