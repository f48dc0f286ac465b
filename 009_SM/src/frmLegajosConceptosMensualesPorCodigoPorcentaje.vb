' Dialog that collects a legajo and a percentage for the year, month and code the caller sets in
' anio, mes and codigo. Leaving txtLegajo looks the legajo up and fills txtNombre, and that name
' is what saving relies on. Saving checks the name, the percentage, duplicates and whether the
' legajo is active. Saving or cancelling only hides the form, so the caller reads cancelado and
' the field values afterwards. F3 opens the legajo search and F12 saves.
Imports BrimeLin

Public Class frmLegajosConceptosMensualesPorCodigoPorcentaje
    Public anio As Short
    Public mes As Short
    ''' <summary>
    ''' Starts True and becomes False only when every check in cmdGrabar_Click passes.
    ''' </summary>
    Public cancelado As Boolean = True
    Public codigo As Integer

    Private Sub txtLegajo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub
    Private Sub txtLegajo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtPorcentaje_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPorcentaje.GotFocus
        txtPorcentaje.SelectAll()
    End Sub
    Private Sub txtPorcentaje_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPorcentaje.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
    Private Sub txtLegajo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.LostFocus
        ' Cleared first so a non-numeric or unknown legajo leaves txtNombre empty, which
        ' cmdGrabar_Click reports as "Legajo inexistente."
        txtNombre.Text = ""
        If IsNumeric(txtLegajo.Text) Then
            If oLEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) Then
                txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo.Text))
            End If
        End If
    End Sub
    Private Sub cmdGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' F12 can save while txtLegajo still has focus, so refresh the name from the current legajo.
        If txtLegajo.Focused Then txtLegajo_LostFocus(sender, e)

        If txtNombre.Text = "" Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        If Not (IsNumeric(txtPorcentaje.Text)) Then
            MessageBox.Show("Porcentaje incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPorcentaje.Focus()
            Exit Sub
        End If

        ' A disabled txtLegajo skips the duplicate lookup on legajo, anio, mes and codigo.
        If txtLegajo.Enabled Then
            If oLEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE.EXISTE_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE(Long.Parse(txtLegajo.Text), anio, mes, codigo) Then
                MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLegajo.Focus()
                Exit Sub
            End If
        End If

        ' Runs on every save, whether or not txtLegajo is enabled.
        If Not oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        cancelado = False
        ' Hide keeps the instance, so cancelado and the entered values stay readable after this
        ' returns.
        Me.Hide()
    End Sub
    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub
    Private Sub cmdBuscarLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarLegajo.Click
        Dim legajo As Long = mBusarLegajo.BuscarLegajo(True, False)
        ' A result of 0 counts as no selection, and the fields stay unchanged.
        If legajo <> 0 Then
            txtLegajo.Text = CStr(legajo)
            txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(legajo)
            txtLegajo.Focus()
            ' Focusing txtLegajo and then tabbing away fires its LostFocus handler, which looks
            ' the name up again.
            SendTab()
        End If
    End Sub

    Private Sub txtLegajo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLegajo.KeyDown
        If e.KeyCode = Keys.F3 Then
            cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub
    Private Sub frmMovimientosConceptosVariablesMensualesPorcentaje_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F12 runs the same validation path as the Grabar button.
        If e.KeyCode = Keys.F12 Then cmdGrabar_Click(sender, e)
    End Sub

    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub
End Class
