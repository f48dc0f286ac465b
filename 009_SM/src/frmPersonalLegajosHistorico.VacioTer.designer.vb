Partial Class frmPersonalLegajosHistorico
    Inherits System.Windows.Forms.Form

End Class
