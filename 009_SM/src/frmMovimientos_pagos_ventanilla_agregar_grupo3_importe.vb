''' <summary>
''' Prompts for an amount and hides instead of closing, so the caller can read CANCELADO and
''' txtImporte afterwards. CANCELADO starts True, and only an Aceptar whose text parses as a Decimal
''' sets it False. Cancelar sets it back to True. Keystrokes are filtered by KeyPressed in decimal
''' mode, and focusing the box selects its text for overwriting.
''' </summary>
Public Class frmMovimientos_pagos_ventanilla_agregar_grupo3_importe

    Public CANCELADO As Boolean = True


    Private Sub cmdAceptar_Click(sender As System.Object, e As System.EventArgs) Handles cmdAceptar.Click
        Dim dec As Decimal
        If Decimal.TryParse(txtImporte.Text, dec) = False Then
            MessageBox.Show("Importe inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtImporte.Focus()
            Exit Sub
        End If
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub txtImporte_GotFocus(sender As Object, e As System.EventArgs) Handles txtImporte.GotFocus
        txtImporte.SelectAll()
    End Sub

    Private Sub txtImporte_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub
End Class
