Public Class frmBuscarSituacion2

    Public Cancelado As Boolean = False
    Public Codigo As Short

    Private Sub cmdAceptar_Click(sender As System.Object, e As System.EventArgs) Handles cmdAceptar.Click

        Cancelado = False
        ' Takes the code from the first grid column of the highlighted row.
        Codigo = Short.Parse(dg.CurrentRow.Cells(0).Value.ToString())
        Me.Hide()

    End Sub
    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click

        Cancelado = True
        Me.Hide()

    End Sub

    Private Sub dg_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' Without this, Enter would move the grid to the next row before the selection is
            ' read.
            e.SuppressKeyPress = True
            cmdAceptar_Click(sender, e)
        End If

    End Sub

End Class
