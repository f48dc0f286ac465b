''' <summary>
''' Recipients, subject and body of a mail the caller sends with the files it generates. The
''' caller fills the proposed values before ShowDialog and reads them back when cancelado is False.
''' </summary>
Public Class frmDialogoSendMail
    Public cancelado As Boolean = True

    Private Sub cmdEnviar_Click(sender As Object, e As EventArgs) Handles cmdEnviar.Click
        If txtDestinos.Text.Trim = "" Then
            MessageBox.Show("Indique los destinatarios.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDestinos.Focus()
            Exit Sub
        End If
        ' Several recipients are separated by ";" or ",". Each must look like an address.
        For Each destino As String In txtDestinos.Text.Split(New Char() {";"c, ","c}, StringSplitOptions.RemoveEmptyEntries)
            Dim d As String = destino.Trim
            If d <> "" AndAlso (d.IndexOf("@"c) <= 0 OrElse d.IndexOf("@"c) = d.Length - 1) Then
                MessageBox.Show("Dirección incorrecta: " & d, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtDestinos.Focus()
                Exit Sub
            End If
        Next
        If txtSubject.Text.Trim = "" Then
            MessageBox.Show("Falta el asunto del mensaje.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtSubject.Focus()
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
