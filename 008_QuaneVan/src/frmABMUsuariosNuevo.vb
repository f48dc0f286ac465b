''' <summary>
''' Data of a new user for frmABMUsuarios: user name, password and full name. cancelado stays
''' True unless Aceptar is pressed with a user name and a password.
''' </summary>
Public Class frmABMUsuariosNuevo
    Public cancelado As Boolean = True

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If Me.txtUsuario.Text.Trim = "" Then
            MessageBox.Show("Ingrese el Usuario.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtUsuario.Focus()
            Exit Sub
        End If
        If Me.txtPassord.Text = "" Then
            MessageBox.Show("Ingrese la contraseña.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtPassord.Focus()
            Exit Sub
        End If
        Me.txtUsuario.Text = Me.txtUsuario.Text.Trim
        cancelado = False
        Me.Close()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Close()
    End Sub

End Class
