''' <summary>
''' Advanced HARDKey connection values (milliseconds and retries). The caller keeps them pending
''' until the configuration is applied.
''' </summary>
Public Class frmConfiguracionHARDKey_avanzado
    Public CANCELADO As Boolean = True

    Private Sub txtValor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAutodesconexion.KeyPress, txtReintentosred.KeyPress, txtTimeout.KeyPress, txtWathdogs.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtValor_GotFocus(sender As Object, e As EventArgs) Handles txtAutodesconexion.GotFocus, txtReintentosred.GotFocus, txtTimeout.GotFocus, txtWathdogs.GotFocus
        CType(sender, TextBox).SelectAll()
    End Sub

    Private Function ValorOk(txt As TextBox) As Boolean
        Dim valor As Integer
        ' The caller reads each box with Integer.Parse.
        If Not Integer.TryParse(txt.Text, valor) OrElse valor < 0 Then
            MessageBox.Show("Valor incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txt.Focus()
            Return False
        End If
        Return True
    End Function

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If Not ValorOk(txtAutodesconexion) Then Exit Sub
        If Not ValorOk(txtReintentosred) Then Exit Sub
        If Not ValorOk(txtTimeout) Then Exit Sub
        If Not ValorOk(txtWathdogs) Then Exit Sub
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub
End Class
