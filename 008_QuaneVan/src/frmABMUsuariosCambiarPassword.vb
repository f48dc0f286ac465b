''' <summary>
''' New password of a user for frmABMUsuarios, typed twice. cancelado stays True unless Aceptar
''' is pressed with a password that both boxes repeat.
''' </summary>
Public Class frmABMUsuariosCambiarPassword
    Public cancelado As Boolean = True

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If Me.txtPassword1.Text = "" Then
            MessageBox.Show("Ingrese la contraseña.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtPassword1.Focus()
            Exit Sub
        End If
        If Me.txtPassword1.Text <> Me.txtPassword2.Text Then
            MessageBox.Show("Las contraseñas no coinciden.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtPassword2.Focus()
            Exit Sub
        End If
        cancelado = False
        Me.Close()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Close()
    End Sub

End Class
