Imports BrimeLin

''' <summary>
''' The validity asked once for a whole group, like the other group dialogs of
''' frmLegajosConceptosFijosPorConcepto. Hides instead of closing, so the caller can still read
''' cancelado, txtDesde, txtHasta, txtMensaje and txtComentarios afterwards.
''' </summary>
Public Class frmLegajosConceptosFijosPorConcepto_agregar_grupo_vigencia
    Public cancelado As Boolean = True

    Private Sub txtDesde_GotFocus(sender As Object, e As EventArgs) Handles txtDesde.GotFocus
        txtDesde.SelectAll()
    End Sub
    Private Sub txtHasta_GotFocus(sender As Object, e As EventArgs) Handles txtHasta.GotFocus
        txtHasta.SelectAll()
    End Sub
    Private Sub txtDesde_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDesde.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtHasta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtHasta.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtDesde_LostFocus(sender As Object, e As EventArgs) Handles txtDesde.LostFocus
        ' A blank start defaults to the active period, as in the single validity dialog.
        If txtDesde.Text = "    /" Then txtDesde.Text = PERIODO_ACTIVO()
    End Sub
    Private Sub txtHasta_LostFocus(sender As Object, e As EventArgs) Handles txtHasta.LostFocus
        ' A blank end becomes 9999/99, meaning no end.
        If txtHasta.Text = "    /" Then txtHasta.Text = "9999/99"
    End Sub
    Private Sub txtMensaje_GotFocus(sender As Object, e As EventArgs) Handles txtMensaje.GotFocus
        txtMensaje.SelectAll()
    End Sub
    Private Sub txtMensaje_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMensaje.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Otros)
    End Sub
    Private Sub txtComentarios_GotFocus(sender As Object, e As EventArgs) Handles txtComentarios.GotFocus
        txtComentarios.SelectAll()
    End Sub
    Private Sub txtComentarios_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtComentarios.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        ' An untouched or partly typed "0000/00" mask is not complete; F12 can save before
        ' LostFocus fills it.
        If Not txtDesde.MaskCompleted Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtDesde.Focus() : Exit Sub
        End If
        If Not txtHasta.MaskCompleted Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtHasta.Focus() : Exit Sub
        End If
        cancelado = False : Me.Hide()
    End Sub
    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True : Me.Hide()
    End Sub

    Private Sub frmLegajosConceptosFijosPorConcepto_agregar_grupo_vigencia_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview on the form lets F12 save from any control.
        If e.KeyCode = Keys.F12 Then cmdGrabar_Click(sender, e)
    End Sub
End Class
