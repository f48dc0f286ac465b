' Collects an employee file number, an amount and a comment in a dialog that hides itself rather
' than closing, so the caller can read its fields and the public flag cancelado afterwards. The
' caller sets codigo before showing it, and that value is paired with the file number in the
' duplicate check. Leaving the file number box fills the name from oLEGAJOS. Saving re-runs that
' lookup, then checks in order that the number exists, the amount is numeric, the pair is not
' already stored and the file number is active.
Imports BrimeLin

Public Class frmLegajosConceptosFijosPorConceptoImporte
    ''' <summary>
    ''' Supplied by the caller and used here only as the second key of the duplicate check.
    ''' </summary>
    Public codigo As Integer
    ''' <summary>
    ''' Starts True, so any exit other than a successful save reports cancellation.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub txtLegajo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub
    Private Sub txtLegajo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLegajo.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.F3 Then
            cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub
    Private Sub txtLegajo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtLegajo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.LostFocus
        ' The name is cleared first, so a non-numeric or unknown number leaves it empty, and
        ' cmdGrabar_Click relies on that empty name to reject the number.
        txtNombre.Text = ""
        If IsNumeric(txtLegajo.Text) Then
            If oLEGAJOS.EXISTE(CLng(txtLegajo.Text)) Then
                txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(CLng(txtLegajo.Text))
            End If
        End If
    End Sub
    Private Sub txtImporte_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporte.GotFocus
        txtImporte.SelectAll()
    End Sub
    Private Sub txtImporte_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' Re-runs the lookup so the name matches the current text even if the box never lost focus
        ' after editing.
        txtLegajo_LostFocus(sender, e)
        If txtNombre.Text = "" Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtImporte.Text) Then
            MessageBox.Show("Importe incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtImporte.Focus()
            Exit Sub
        End If
        ' The duplicate check runs only while the file number box is enabled, and with it disabled
        ' the pair is not tested.
        If txtLegajo.Enabled = True Then
            If oLEGAJOS_CONCEPTOS_FIJOS.EXISTE_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE(CInt(txtLegajo.Text), codigo) Then
                MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLegajo.Focus()
                Exit Sub
            End If
        End If
        If Not oLEGAJOS.SELECT_ACTIVO(CLng(txtLegajo.Text)) Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If
        ' Set only after every check passes, and Hide keeps the form and its fields alive for the
        ' caller.
        cancelado = False
        Me.Hide()
    End Sub
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub
    Private Sub txtComentarios_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComentarios.GotFocus
        txtComentarios.SelectAll()
    End Sub
    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub
    Private Sub txtImporte_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporte.LostFocus
        If IsNumeric(txtImporte.Text) Then
            ' Keeps at least two and at most ten decimals, so 5 becomes 5.00 and 1.2345 stays
            ' 1.2345, using the current culture's separator.
            txtImporte.Text = Format(CDec(txtImporte.Text), "0.00########")
        End If
    End Sub
    Private Sub frmPersonalConceptosFijosImporte_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub
    Private Sub cmdBuscarLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarLegajo.Click
        Dim lngRET As Long

        lngRET = mBusarLegajo.BuscarLegajo(True, False)
        ' Zero means the search returned no file number, so the fields are left untouched.
        If lngRET <> 0 Then
            Me.txtLegajo.Text = lngRET.ToString
            Me.txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(lngRET)
            Me.txtLegajo.Focus()
            ' Moving focus on from the file number box fires its LostFocus handler, which looks
            ' the name up again.
            SendTab()
        End If
    End Sub

End Class
