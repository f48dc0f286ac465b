' Sends plain-text UTF-8 email over SMTP, either through a dialog the user can edit first or
' directly. Show prefills frmMail. Unless the user cancels, Show passes the edited recipient,
' copy, subject and body to SendMail, catches any failure and records the outcome in shared
' fields. Send calls SendMail directly, using server settings from BrimeLin.oPARAMETROS and the
' sender name from BrimeLin.oORGANIZACION, so its exceptions reach its caller.
Imports System.Net
Imports System.Net.Mail
Imports System.Text

Public Class oMail
    ''' <summary>
    ''' Set True when Show's send throws and False when it succeeds; a cancelled dialog keeps the
    ''' previous value.
    ''' </summary>
    Public Shared ERRORR As Boolean
    ''' <summary>
    ''' Holds the recipient text of the last send made through Show that did not throw.
    ''' </summary>
    Public Shared MAIL_TO As String

    Public Shared Sub Show(ByVal smtp_user_name As String, ByVal smtp_password As String, ByVal smtp_host As String, ByVal smtp_port As Integer, ByVal smtp_enablessl As Boolean, ByVal smtp_mail As String, ByVal smtp_nombre As String, ByVal email_to As String, ByVal email_cc As String, ByVal mail_subject As String, ByVal mail_body As String, ByVal adjuntos() As String)
        Dim Form As New frmMail
        With Form
            .PARAMETRO_MAIL_TO = email_to
            .PARAMETRO_MAIL_CC = email_cc
            .PARAMETRO_SUBJECT = mail_subject
            .PARAMETRO_BODY = mail_body
            .PARAMETRO_ADJUNTOS = adjuntos
            .ShowDialog()
            If Not .CANCELADO Then
                Try
                    ' Recipients, subject and body are read from the dialog's text boxes, so the
                    ' user's edits replace the values passed in.
                    SendMail(smtp_user_name, smtp_password, smtp_host, smtp_port, smtp_enablessl, smtp_mail, smtp_nombre, .txtMail_to.Text, .txtMail_CC.Text, .txtSubject.Text, .txtBody.Text, .PARAMETRO_ADJUNTOS)
                    MAIL_TO = .txtMail_to.Text
                    MessageBox.Show("Proceso concluído." + vbCrLf + vbCrLf + "Si tiene dudas del envío verifique la bandeja de entrada de " + smtp_mail + ", de haber un problema recibirá un código de error del sistema SMTP.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    ERRORR = False
                Catch ex As Exception
                    MessageBox.Show("Error en el método enviar..." + vbCrLf + vbCrLf + ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ERRORR = True
                End Try
            End If
            ' The form is disposed only after its text boxes have been read.
            .Dispose()
        End With

    End Sub

    Public Shared Sub SendMail(ByVal smtp_user_name As String, ByVal smtp_password As String, ByVal smtp_host As String, ByVal smtp_port As Integer, ByVal smtp_enablessl As Boolean, ByVal smtp_mail As String, ByVal smtp_nombre As String, ByVal email_to As String, ByVal email_cc As String, ByVal mail_subject As String, ByVal mail_body As String, ByVal adjuntos() As String)
        Dim Mail As New MailMessage
        Dim Smtp_Client As New SmtpClient
        Dim myException As Exception = Nothing

        Smtp_Client.Credentials = New NetworkCredential(smtp_user_name, smtp_password)
        Smtp_Client.Host = smtp_host 'la dir de tu servidor de correo
        Smtp_Client.Port = smtp_port 'el puerto del servidor de correo
        Smtp_Client.EnableSsl = smtp_enablessl 'activalo si necesita que la conexión sea segura

        ' MailAddressCollection.Add accepts a comma-separated list, so one string can name several
        ' recipients; an empty string throws.
        Mail.To.Add(email_to)
        If email_cc <> "" Then
            Mail.CC.Add(email_cc) 'añade un destinatario copia (cc)
        End If

        Mail.From = New MailAddress(smtp_mail, smtp_nombre, System.Text.Encoding.UTF8) 'dirección de origen

        Mail.Subject = mail_subject
        Mail.SubjectEncoding = System.Text.Encoding.UTF8 'codificación del asunto

        Mail.Body = mail_body
        Mail.BodyEncoding = System.Text.Encoding.UTF8 'codificación del cuerpo
        Mail.Priority = MailPriority.Normal 'La prioridad del correo
        Mail.IsBodyHtml = False

        Try
            ' Each path is opened as a file attachment; a missing file or a Nothing array throws
            ' before anything is sent.
            For Each adj_name As String In adjuntos
                Mail.Attachments.Add(New Attachment(adj_name))
            Next
            ' Asks the receiving mail client to send a read receipt back to the sender address.
            Mail.Headers.Add("Disposition-Notification-To", smtp_mail)

            Smtp_Client.Send(Mail)
        Finally
            ' Runs even when sending fails, releasing the attachment files and the client; the
            ' exception still reaches the caller.
            Smtp_Client.Dispose()
            Mail.Dispose()

            Smtp_Client = Nothing
            Mail = Nothing
        End Try
    End Sub

    Public Shared Sub Send(ByVal email_to As String, ByVal email_cc As String, ByVal mail_subject As String, ByVal mail_body As String, ByVal adjuntos() As String)
        ' There is no dialog and no try block here, so ERRORR and MAIL_TO are left unchanged.
        SendMail(BrimeLin.oPARAMETROS.SELECT_SMTP_USER_NAME(), BrimeLin.oPARAMETROS.SELECT_SMTP_PASSWORD(), BrimeLin.oPARAMETROS.SELECT_SMTP_HOST(), BrimeLin.oPARAMETROS.SELECT_MAIL_SMTP_PORT(), BrimeLin.oPARAMETROS.SELECT_SMTP_ENABLE_SSL(), BrimeLin.oPARAMETROS.SELECT_MAIL_SMTP_MAIL(), BrimeLin.oORGANIZACION.SELECT_PARAMETROS_NOMBRE(), email_to, email_cc, mail_subject, mail_body, adjuntos)
    End Sub

End Class
