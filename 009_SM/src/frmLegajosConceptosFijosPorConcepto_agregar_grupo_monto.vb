''' <summary>
''' Dialog that captures a numeric amount and reports through cancelado whether the user accepted
''' it. Keystrokes in the amount box go through the shared decimal filter. The value is reformatted
''' when the box loses focus and checked again with IsNumeric on save. Buttons hide rather than
''' close the form, so the caller can read the result and the fields afterwards.
''' </summary>
Public Class frmLegajosConceptosFijosPorConcepto_agregar_grupo_monto
    Public codigo As Integer
    Public cancelado As Boolean = True


    Private Sub txtMonto_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMonto.GotFocus
        Me.txtMonto.SelectAll()
    End Sub

    Private Sub txtMonto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMonto.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' Rejects empty or non-numeric text and returns focus to the amount, leaving cancelado
        ' True.
        If Not IsNumeric(txtMonto.Text) Then
            MessageBox.Show("Monto incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtMonto.Focus()
            Exit Sub
        End If
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub


    Private Sub txtComentarios_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComentarios.GotFocus
        Me.txtComentarios.SelectAll()
    End Sub

    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtMonto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMonto.LostFocus
        If IsNumeric(txtMonto.Text) Then
            ' Pads to at least two decimals and keeps up to ten. For example, "5" becomes "5.00"
            ' and "1.2345" stays "1.2345". Non-numeric text is left as typed so the save check can
            ' reject it.
            txtMonto.Text = Format(Decimal.Parse(txtMonto.Text), "0.00########")
        End If
    End Sub


    Private Sub frmPersonalConceptosFijosMonto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F12 runs the save handler, so the numeric check still applies.
        If e.KeyCode = Keys.F12 Then cmdGrabar_Click(sender, e)
    End Sub

End Class
