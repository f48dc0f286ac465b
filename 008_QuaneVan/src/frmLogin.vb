''' <summary>
''' Sign-in dialog of oSeguridad.Login: it lists the users (filled by the caller) and takes the
''' password. Cancelado stays True unless Aceptar is pressed with a user chosen; the caller
''' validates the password.
''' </summary>
Public Class frmLogin
    Public Cancelado As Boolean = True

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If Me.txtUsuario.Text.Trim = "" Then
            MessageBox.Show("Seleccione un Usuario.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtUsuario.Focus()
            Exit Sub
        End If
        Cancelado = False
        Me.Close()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Cancelado = True
        Me.Close()
    End Sub

End Class
