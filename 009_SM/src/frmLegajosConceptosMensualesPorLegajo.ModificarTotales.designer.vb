Partial Class frmLegajosConceptosMensualesPorLegajo
    Inherits System.Windows.Forms.Form

End Class
