Public Class frmListadosMovimientosExportarSumarizadoXLSX_PersonalizarColumna
    Public cancelado As Boolean = False
    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        cancelado = False
        ' Close ends the modal wait and only hides the form, so the caption stays readable.
        Me.Close()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Close()
    End Sub
End Class
