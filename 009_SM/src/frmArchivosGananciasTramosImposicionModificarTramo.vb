''' <summary>
''' Collects four numeric values for a tax bracket in a dialog and reports back through the public
''' cancelado flag rather than a dialog result. cmdGrabar_Click checks the fields in a fixed order
''' (Hasta, Monto, Porcentaje, Excedente) and stops at the first one that is not numeric, showing a
''' message and focusing that box. Only when all four pass does it clear cancelado. Both buttons
''' hide the form instead of closing it, so the caller can still read the text boxes and cancelado
''' after the form is dismissed.
''' </summary>
Public Class frmArchivosGananciasTramosImposicionModificarTramo
    ''' <summary>
    ''' Starts as True, so the form reads as cancelled unless cmdGrabar_Click gets through all four
    ''' checks.
    ''' </summary>
    Public cancelado As Boolean = True

#Region "Controles"
    ''' <summary>
    ''' Selecting the whole text on focus lets a typed number replace the old value instead of being
    ''' appended to it.
    ''' </summary>
    Private Sub txtExcedente_GotFocus(sender As Object, e As EventArgs) _
    Handles txtExcedente.GotFocus
        txtExcedente.SelectAll()
    End Sub

    Private Sub txtHasta_GotFocus(sender As Object, e As EventArgs) _
    Handles txtHasta.GotFocus
        txtHasta.SelectAll()
    End Sub

    Private Sub txtMonto_GotFocus(sender As Object, e As EventArgs) _
    Handles txtMonto.GotFocus
        txtMonto.SelectAll()
    End Sub

    Private Sub txtPorcentaje_GotFocus(sender As Object, e As EventArgs) _
    Handles txtPorcentaje.GotFocus
        txtPorcentaje.SelectAll()
    End Sub


    Private Sub txtExcedente_KeyPress(sender As Object, e As KeyPressEventArgs) _
    Handles txtExcedente.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtHasta_KeyPress(sender As Object, e As KeyPressEventArgs) _
    Handles txtHasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtMonto_KeyPress(sender As Object, e As KeyPressEventArgs) _
    Handles txtMonto.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtPorcentaje_KeyPress(sender As Object, e As KeyPressEventArgs) _
    Handles txtPorcentaje.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub


    ''' <summary>
    ''' IsNumeric only tests whether each text parses. No range is checked, and Hasta is not
    ''' compared with Excedente.
    ''' </summary>
    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) _
    Handles cmdGrabar.Click
        If Not IsNumeric(txtHasta.Text) Then
            MessageBox.Show("Monto incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtHasta.Focus()
            Exit Sub
        End If

        If Not IsNumeric(txtMonto.Text) Then
            MessageBox.Show("Monto incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtMonto.Focus()
            Exit Sub
        End If

        If Not IsNumeric(txtPorcentaje.Text) Then
            MessageBox.Show("Porcentaje incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtPorcentaje.Focus()
            Exit Sub
        End If

        If Not IsNumeric(txtExcedente.Text) Then
            MessageBox.Show("Monto incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtExcedente.Focus()
            Exit Sub
        End If

        ' This is the only place that sets cancelado to False, and it runs only after every check
        ' has passed.
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) _
    Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub
#End Region

End Class
