''' <summary>
''' How the amount of each legajo of the group is worked out: index 1 of txtCalculo takes txtValor
''' as a percentage of the available balance, index 2 as a fixed amount.
''' </summary>
Public Class frmMovimientosCrMacro_agregar_valor
    Public cancelado As Boolean = True

    Private Sub txtValor_GotFocus(sender As Object, e As EventArgs) Handles txtValor.GotFocus
        txtValor.SelectAll()
    End Sub

    Private Sub txtValor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValor.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If txtCalculo.SelectedIndex <= 0 Then
            MessageBox.Show("Seleccione el tipo de cálculo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCalculo.Focus()
            Exit Sub
        End If
        Dim valor As Decimal
        If Not Decimal.TryParse(txtValor.Text, valor) OrElse valor <= 0 Then
            MessageBox.Show("Valor incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtValor.Focus()
            Exit Sub
        End If
        If txtCalculo.SelectedIndex = 1 AndAlso valor > 100 Then
            MessageBox.Show("El porcentaje no puede superar 100.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtValor.Focus()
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
