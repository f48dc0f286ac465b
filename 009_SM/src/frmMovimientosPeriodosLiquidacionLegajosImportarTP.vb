''' <summary>
''' Which hours column of the time-clock file is imported: OPCION 0 simple hours, 1 hours at 50%,
''' 2 hours at 100%.
''' </summary>
Public Class frmMovimientosPeriodosLiquidacionLegajosImportarTP
    Public CANCELADO As Boolean = True
    Public OPCION As Integer = -1

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If optHorasSimples.Checked Then
            OPCION = 0
        ElseIf optHoras50.Checked Then
            OPCION = 1
        ElseIf optHoras100.Checked Then
            OPCION = 2
        Else
            MessageBox.Show("Seleccione una opción.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub
End Class
