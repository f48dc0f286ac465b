''' <summary>
''' Name and comments of a new backup of the concepts table. The caller numbers and writes the
''' backup once cancelado is False.
''' </summary>
Public Class frmArchivosConceptos_Backup
    Public cancelado As Boolean = True

    Private Sub txtNombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombre.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtComentarios_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub frmArchivosConceptos_Backup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Proposes a name that tells backups apart; the user may change it.
        If txtNombre.Text = "" Then txtNombre.Text = "BACKUP " & Format(Date.Now, "dd/MM/yyyy HH:mm")
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If txtNombre.Text.Trim = "" Then
            MessageBox.Show("Indique el nombre del backup.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNombre.Focus()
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
