''' <summary>
''' The mail dialog of oMail.Show: it opens with the addresses, subject, body and attachments the
''' caller passed, lets the user edit the text fields, and sets CANCELADO to False only when Enviar
''' is pressed with at least one recipient. oMail reads the edited fields back.
''' </summary>
Public Class frmMail
    Public PARAMETRO_MAIL_TO As String = ""
    Public PARAMETRO_MAIL_CC As String = ""
    Public PARAMETRO_SUBJECT As String = ""
    Public PARAMETRO_BODY As String = ""
    Public PARAMETRO_ADJUNTOS() As String = New String() {}
    Public CANCELADO As Boolean = True

    Private Sub frmMail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.txtMail_to.Text = PARAMETRO_MAIL_TO
        Me.txtMail_CC.Text = PARAMETRO_MAIL_CC
        Me.txtSubject.Text = PARAMETRO_SUBJECT
        Me.txtBody.Text = PARAMETRO_BODY
        Me.lstAdjuntos.Items.Clear()
        If PARAMETRO_ADJUNTOS IsNot Nothing Then
            For Each adjunto As String In PARAMETRO_ADJUNTOS
                Me.lstAdjuntos.Items.Add(System.IO.Path.GetFileName(adjunto))
            Next
        End If
    End Sub

    Private Sub cmdEnviar_Click(sender As Object, e As EventArgs) Handles cmdEnviar.Click
        If Me.txtMail_to.Text.Trim = "" Then
            MessageBox.Show("Ingrese el destinatario.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtMail_to.Focus()
            Exit Sub
        End If
        CANCELADO = False
        Me.Close()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Close()
    End Sub

End Class
