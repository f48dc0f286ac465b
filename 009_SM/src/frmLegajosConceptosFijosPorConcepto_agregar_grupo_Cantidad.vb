''' <summary>
''' Hides instead of closing, so the caller can still read cancelado, txtCantidad and txtComentarios
''' afterwards.
''' </summary>
Public Class frmLegajosConceptosFijosPorConcepto_agregar_grupo_Cantidad
    ''' <summary>
    ''' Starts True and is cleared only by Grabar after the quantity passes its check, so closing
    ''' the window by any other means reads as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True


    Private Sub txtCantidad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.GotFocus
        Me.txtCantidad.SelectAll()
    End Sub

    Private Sub txtCantidad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCantidad.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    ''' <summary>
    ''' The caller gets the quantity as text and must parse it itself; txtComentarios is not checked
    ''' at all.
    ''' </summary>
    Private Sub cmdGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' Only numeric text is required; zero and negative values pass.
        If Not IsNumeric(txtCantidad.Text) Then
            MessageBox.Show("Cantidad incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCantidad.Focus()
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

    ''' <summary>
    ''' A numeric entry is rewritten with at least two and at most ten decimals, e.g. 5 gets two
    ''' zero decimals and 1.123456789012 is rounded to ten places; non-numeric text is left as typed
    ''' for Grabar to reject.
    ''' </summary>
    Private Sub txtCantidad_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.LostFocus
        If IsNumeric(txtCantidad.Text) Then
            txtCantidad.Text = Format(Decimal.Parse(txtCantidad.Text), "0.00########")
        End If
    End Sub


    ''' <summary>
    ''' F12 runs the same check as the Grabar button, possibly before LostFocus has reformatted
    ''' txtCantidad, which changes nothing since the check uses IsNumeric on the raw text.
    ''' </summary>
    Private Sub frmLegajosConceptosFijosPorConcepto_agregar_grupo_Cantidad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then cmdGrabar_Click(sender, e)
    End Sub

End Class
