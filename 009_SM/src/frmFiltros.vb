''' <summary>
''' Asks for the title of the set the current filter selects; the listing prints it as its
''' heading.
''' </summary>
Public Class frmFiltros
    Public cancelado As Boolean = True

    Private Sub txtConjunto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtConjunto.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If txtConjunto.Text.Trim = "" Then
            MessageBox.Show("Indique el título del conjunto filtrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtConjunto.Focus()
            Exit Sub
        End If
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub
End Class
