''' <summary>
''' Which legajos the annual F1357 is computed for. OPCION: 1 one legajo, 2 active legajos with
''' income-tax concepts in the year, 3 active legajos without the annual tax computed, 4 every
''' legajo whose gross income reaches the threshold.
''' </summary>
Public Class frmMovimientosF1357A_Pendientes1
    Public CANCELADO As Boolean = True
    Public OPCION As Integer

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If optLegajo.Checked Then
            OPCION = 1
        ElseIf optConConceptos.Checked Then
            OPCION = 2
        ElseIf optSinImpuesto.Checked Then
            OPCION = 3
        ElseIf optTodos.Checked Then
            OPCION = 4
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
