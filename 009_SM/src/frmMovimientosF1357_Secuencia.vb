''' <summary>
''' Sequence number of the F1357 declaration file (0 for the original, 1 and up for each
''' rectification); the caller reads txtSecuencia.Value.
''' </summary>
Public Class frmMovimientosF1357_Secuencia
    Public CANCELADO As Boolean = True

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub
End Class
