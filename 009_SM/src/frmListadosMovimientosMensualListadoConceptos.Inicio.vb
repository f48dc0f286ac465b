' On load, moves the form to the top-left corner and, when ANIO_ACTIVADO is set, fills txtPeriodo
' from PERIODO_ACTIVO().
Partial Public Class frmListadosMovimientosMensualListadoConceptos
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"

#End Region

    Private Sub frmListadosMovimientosLiquidacionListadosPorConceptosAgrupadoPlanilla_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0

        ' Otherwise txtPeriodo keeps its existing text.
        If ANIO_ACTIVADO Then
            txtPeriodo.Text = PERIODO_ACTIVO()
        End If


    End Sub

End Class
