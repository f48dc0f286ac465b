''' <summary>
''' Confirm/cancel dialog: cancelado starts True and becomes False only through Aceptar, and both
''' buttons hide rather than close the form.
''' </summary>
Public Class frmListadosMovimientosExportarSumarizadoXLSX_PersonalizarColumna
    Public cancelado As Boolean = True
    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub
End Class
