''' <summary>
''' Runs a confirm-or-cancel dialog whose only result is the public cancelado flag: save, by button
''' or F12, sets it False and hides, while cancel sets it True and hides. Nothing is validated
''' before hiding, and codigo is not assigned anywhere in this class.
''' </summary>
Public Class frmMovimientosPeriodosLiquidacionLegajos_Agregar_grupo_activo
    Public codigo As Integer
    Public cancelado As Boolean = True

    ''' <summary>
    ''' Has no Handles clause, so it filters keys only where it is attached to a control's KeyPress
    ''' event.
    ''' </summary>
    Private Sub txtPrecio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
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
    Private Sub frmPersonalConceptosFijosCantidad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then cmdGrabar_Click(sender, e)
    End Sub
End Class
