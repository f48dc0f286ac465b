' A dialog for viewing and saving the SMTP mail settings. On load it fills the text boxes from the
' PARAMETROS table and takes the sender name from oORGANIZACION. Save checks the port, asks for
' confirmation, writes every field through oPARAMETROS.UPDATE_SMTP and hides the form. Test sends
' a message using whatever values are currently typed, without saving them. The public cancelado
' flag tells the caller whether the dialog ended with a save; the form is hidden rather than
' closed, so the flag can still be read afterwards.
Imports System.Data.SqlClient
Imports BrimeLin
Imports BrimeLin.Module1
Imports VelreNex

Public Class frmArchivos_parametros_servidorSMTP

  ''' <summary>
  ''' Starts True so every way of leaving except a confirmed save counts as cancelled; only
  ''' cmdAplicar_Click sets it False.
  ''' </summary>
  Public cancelado As Boolean = True

  Private Sub frmArchivosParametrosDecimales_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    Using cnn1 As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

      cnn1.Open()

      Using cmd1 As New SqlCommand("SELECT * FROM PARAMETROS", cnn1)

        Dim rsSQL1 As SqlDataReader = cmd1.ExecuteReader
        ' The result of Read is not checked, and only the first row is used.
        rsSQL1.Read()

        ' The sender name is not read from this reader but fetched separately through
        ' oORGANIZACION.
        txtNombre_remitente.Text = oORGANIZACION.SELECT_PARAMETROS_NOMBRE()
        txtSMTP_Mail.Text = rsSQL1("mail_smtp_mail").ToString
        txtSMTP_Usuario.Text = rsSQL1("mail_smtp_user_name").ToString
        txtSMTP_Password.Text = rsSQL1("mail_smtp_password").ToString
        txtSMTP_Host.Text = rsSQL1("mail_smtp_host").ToString
        ' A null port shows as an empty box, which Save then stores as Integer.MinValue.
        If rsSQL1("mail_smtp_port") IsNot DBNull.Value Then
          txtPuerto.Text = rsSQL1("mail_smtp_port").ToString
        Else
          txtPuerto.Text = ""
        End If
        If rsSQL1("mail_smtp_enable_ssl") IsNot DBNull.Value Then
          chkSMTP_HabilitarSSL.Checked = CBool(rsSQL1("mail_smtp_enable_ssl"))
        Else
          ' A null SSL setting is shown as checked.
          chkSMTP_HabilitarSSL.Checked = True
        End If

      End Using
    End Using
  End Sub

  Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
    cancelado = True
    Me.Hide()
  End Sub

  Private Sub txtNombre_remitente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombre_remitente.KeyPress
    KeyPressed(e, KeyPressedEnum.Otros)
  End Sub

  Private Sub txtMail_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSMTP_Mail.KeyPress
    KeyPressed(e, KeyPressedEnum.Otros)
  End Sub

  Private Sub txtUsuario_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSMTP_Usuario.KeyPress
    KeyPressed(e, KeyPressedEnum.Otros)
  End Sub

  Private Sub txtPassword_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSMTP_Password.KeyPress
    KeyPressed(e, KeyPressedEnum.Otros)
  End Sub

  Private Sub cmdAplicar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click

    Dim puerto As Integer

    ' An empty port is allowed and passed on as Integer.MinValue. Non-numeric text such as "25a"
    ' fails TryParse, so the method stops and returns focus to the port box.
    If txtPuerto.Text <> "" Then
      If Not Integer.TryParse(txtPuerto.Text, puerto) Then

        MessageBox.Show("Número de puerto incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        txtPuerto.Focus()
        Exit Sub
      End If
    Else
      puerto = Integer.MinValue
    End If

    ' No is the default button, and any answer other than No goes ahead with the save.
    If MessageBox.Show("La configuración incorrecta del servidor SMTP impedirá el envío de mails." & vbCrLf & vbCrLf &
                       "Está seguro que desea aplicar los cambios?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) _
                       <> DialogResult.No Then

      oPARAMETROS.UPDATE_SMTP(txtSMTP_Mail.Text, _
                              txtSMTP_Usuario.Text, _
                              txtSMTP_Password.Text, _
                              txtSMTP_Host.Text, _
                              puerto, _
                              chkSMTP_HabilitarSSL.Checked, _
                              txtNombre_remitente.Text)
      MessageBox.Show("Los datos han sido grabado. Antes de enviar e-mails con SM deberá reiniciar la aplciación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

      ' Reached only if UPDATE_SMTP returns without throwing, so a failed update leaves cancelado
      ' True.
      cancelado = False
      Me.Hide()
    End If

  End Sub

  Private Sub txtHost_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSMTP_Host.KeyPress
    KeyPressed(e, KeyPressedEnum.Otros)
  End Sub

  Private Sub txtPuerto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPuerto.KeyPress
    ' The port box uses Entero mode, while every other box uses Otros.
    KeyPressed(e, KeyPressedEnum.Entero)
  End Sub

  Private Sub cmdProbarParametros_Click(sender As Object, e As EventArgs) Handles cmdProbarParametros.Click

    Dim puerto As Integer

    ' Unlike Save, an empty port fails here because TryParse rejects "", so a test needs an
    ' explicit port.
    If Not Integer.TryParse(txtPuerto.Text, puerto) Then

      MessageBox.Show("El número de puerto es incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    End If

    Cursor = Cursors.WaitCursor
    Try
      ' Uses the unsaved form values with a fixed recipient, subject and body. Any exception is
      ' caught, and its message is shown.
      oMail.SendMail(txtSMTP_Usuario.Text, _
                     txtSMTP_Password.Text, _
                     txtSMTP_Host.Text, _
                     puerto, _
                     chkSMTP_HabilitarSSL.Checked, _
                     txtSMTP_Mail.Text, _
                     txtNombre_remitente.Text, _
                     "prueba@correo.example", _
                     "", _
                     "Prueba SMTP", _
                     "Texto de prueba.", _
                     New String() {})
      MessageBox.Show("Ha pado la prueba.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

    Catch ex As Exception
      MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Try
    ' Runs after both success and a caught failure, because the Catch handles every Exception.
    Cursor = Cursors.Default
  End Sub
End Class
