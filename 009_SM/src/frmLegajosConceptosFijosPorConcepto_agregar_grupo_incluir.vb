''' <summary>
''' Dialog that asks the user to pick an inclusion value from a list and reports the outcome through
''' the public cancelado flag. Both buttons hide the form instead of closing it, so the caller can
''' still read cancelado and the controls afterwards. F12 anywhere on the form runs the same save
''' path as the button.
''' </summary>
Public Class frmLegajosConceptosFijosPorConcepto_agregar_grupo_incluir
    Public codigo As Integer
    Public cancelado As Boolean = True


    Private Sub cmdGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' Index 0 counts as no choice, so the first list entry can never be accepted as a value.
        If txtIncluir.SelectedIndex = 0 Then
            MessageBox.Show("Seleccione un valor para el campo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtIncluir.Focus()
            Exit Sub
        End If
        ' Cleared only after validation passes. Any other way out leaves it True, which the caller
        ' reads as a cancel.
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


    Private Sub frmPersonalConceptosFijosIncluir_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Calls the save handler directly, so the keyboard shortcut goes through the same
        ' selection check.
        If e.KeyCode = Keys.F12 Then cmdGrabar_Click(sender, e)
    End Sub

    Private Sub txtInclusion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIncluir.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub
End Class
