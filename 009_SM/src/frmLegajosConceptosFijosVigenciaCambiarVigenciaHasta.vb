''' <summary>
''' Asks for the end period (HASTA) to replace, the new one and the expiry message. The caller
''' updates every vigencia row of the concept that ends in txtHasta.
''' </summary>
Public Class frmLegajosConceptosFijosVigenciaCambiarVigenciaHasta
    ''' <summary>
    ''' True unless Grabar passes its checks, so any other way out reads as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub txtHasta_GotFocus(sender As Object, e As EventArgs) Handles txtHasta.GotFocus
        txtHasta.SelectAll()
    End Sub
    Private Sub txtNuevoHasta_GotFocus(sender As Object, e As EventArgs) Handles txtNuevoHasta.GotFocus
        txtNuevoHasta.SelectAll()
    End Sub
    Private Sub txtHasta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtHasta.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtNuevoHasta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNuevoHasta.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtMensaje_GotFocus(sender As Object, e As EventArgs) Handles txtMensaje.GotFocus
        txtMensaje.SelectAll()
    End Sub
    Private Sub txtMensaje_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMensaje.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        ' HASTA is stored as the "yyyy/MM" text of the mask, so both periods must be complete.
        If Not txtHasta.MaskCompleted OrElse Not PeriodoOk(txtHasta.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtHasta.Focus() : Exit Sub
        End If
        If Not txtNuevoHasta.MaskCompleted OrElse Not PeriodoOk(txtNuevoHasta.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtNuevoHasta.Focus() : Exit Sub
        End If
        cancelado = False : Me.Hide()
    End Sub
    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True : Me.Hide()
    End Sub
    Private Sub frmLegajosConceptosFijosVigenciaCambiarVigenciaHasta_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then cmdGrabar_Click(sender, e)
    End Sub
End Class
