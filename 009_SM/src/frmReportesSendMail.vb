''' <summary>
''' Collects the subject, body, recipient and output format for mailing a report, and reports the
''' outcome through cancelado. Enviar requires a subject, asks for confirmation when the body is
''' empty and requires PDF or XLSX before clearing cancelado and hiding the form. Cancelar hides it
''' with cancelado True. The address book button fills the recipient from a lookup dialog.
''' </summary>
Public Class frmReportesSendMail
    ''' <summary>
    ''' Starts True and only a fully validated Enviar sets it False, so any other way out reads as
    ''' cancelled.
    ''' </summary>
    Public cancelado As Boolean = True
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub txtMail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtUsuario_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtPassword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdEnviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviar.Click
        If txtMail_subject.Text = "" Then
            MessageBox.Show("Falta el asunto del mensaje.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtMail_subject.Focus()
            Exit Sub
        End If
        If txtMail_body.Text = "" Then
            ' Answering No returns focus to the body and leaves cancelado unchanged.
            If MessageBox.Show("No ha indicado un texto de mensaje. Ingnorar y continuar?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                txtMail_body.Focus()
                Exit Sub
            End If
        End If

        If Not (RadioButtonPDF.Checked Or RadioButtonXLSX.Checked) Then
            MessageBox.Show("Seleccione uno de los formatos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Cleared before hiding so the flag is already False once the form is hidden.
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub txtHost_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub
    Private Sub txtPuerto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub cmdBuscarLibretaMails_Click(sender As Object, e As EventArgs) Handles cmdBuscarLibretaMails.Click
        With frmBuscarLibretaMails
            .ShowDialog()
            ' The recipient is overwritten only when the lookup was not cancelled.
            If Not .Cancelado Then txtMail_to.Text = .mail
            .Dispose()
        End With
    End Sub
End Class
