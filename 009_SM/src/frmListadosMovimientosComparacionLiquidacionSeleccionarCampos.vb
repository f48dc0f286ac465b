''' <summary>
''' Both buttons hide the form rather than close it, so the caller can still read cancelado, which
''' stays True unless Aceptar is pressed.
''' </summary>
Public Class frmListadosMovimientosComparacionLiquidacionSeleccionarCampos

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
