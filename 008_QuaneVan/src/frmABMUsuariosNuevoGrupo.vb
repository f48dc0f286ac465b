''' <summary>
''' Data of a new group for frmABMUsuarios: its name and comments. cancelado stays True unless
''' Aceptar is pressed with a group name.
''' </summary>
Public Class frmABMUsuariosNuevoGrupo
    Public cancelado As Boolean = True

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If Me.txtGrupo.Text.Trim = "" Then
            MessageBox.Show("Ingrese el Grupo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtGrupo.Focus()
            Exit Sub
        End If
        Me.txtGrupo.Text = Me.txtGrupo.Text.Trim
        cancelado = False
        Me.Close()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Close()
    End Sub

End Class
