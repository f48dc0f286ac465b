''' <summary>
''' End date (egreso) and comments of the contracts the caller renews.
''' </summary>
Public Class frmPersonalRenovacionMasivaContratos_DialogoFecha
    ''' <summary>
    ''' Starts True so that any close other than Aceptar counts as cancelled; only a valid egreso
    ''' date sets it to False.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub txtEgreso_GotFocus(sender As Object, e As EventArgs) Handles txtEgreso.GotFocus
        txtEgreso.SelectAll()
    End Sub

    Private Sub txtComentarios_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' The caller reads the date with Date.Parse.
        Dim egreso As Date
        ' Both checks are needed: a filled mask can still hold an impossible date, which would
        ' make the caller's Date.Parse throw.
        If Not txtEgreso.MaskCompleted OrElse Not Date.TryParse(txtEgreso.Text, egreso) Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtEgreso.Focus()
            Exit Sub
        End If
        cancelado = False
        ' Hide rather than Close keeps the form and its fields available for the caller to read.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub
End Class
