''' <summary>
''' Picks a row from a grid: Aceptar or Enter stores the current row's first cell in Codigo and
''' hides the form, while Cancelar or a user close sets Cancelado.
''' </summary>
Public Class frmBuscarSituacion2

    Public Cancelado As Boolean = False
    Public Codigo As Short

    Private Sub cmdAceptar_Click(sender As System.Object, e As System.EventArgs) Handles cmdAceptar.Click

        If dg.CurrentRow Is Nothing Then Exit Sub
        Cancelado = False
        Codigo = Short.Parse(dg.CurrentRow.Cells(0).Value.ToString())
        Me.Hide()

    End Sub
    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click

        Cancelado = True
        Me.Hide()

    End Sub

    Private Sub frmBuscarSituacion2_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If e.CloseReason = CloseReason.UserClosing AndAlso Me.Visible Then
            Cancelado = True
        End If

    End Sub

    Private Sub dg_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' SuppressKeyPress stops the grid from moving to the next row before the current row
            ' is read.
            e.SuppressKeyPress = True
            cmdAceptar_Click(sender, e)
        End If

    End Sub

End Class
