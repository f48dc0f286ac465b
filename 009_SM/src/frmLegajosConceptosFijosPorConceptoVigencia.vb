' Dialog for entering an employee number, a from/to period, a message and comments. The caller
' reads the fields after it hides, with cancelado telling a save from a cancel. The number field
' looks up the employee's name as it loses focus, and F3 or the search button fill it from a
' lookup. F12 or the save button run checks in order: existing employee, complete periods, no
' duplicate, active employee. The first check that fails keeps the dialog open.
Imports BrimeLin

Public Class frmLegajosConceptosFijosPorConceptoVigencia
    ''' <summary>
    ''' Passed with the employee number to the duplicate check, so a match counts only for this
    ''' value.
    ''' </summary>
    Public codigo As Integer
    ''' <summary>
    ''' Starts True and becomes False only after every save check passes, so closing the form any
    ''' other way reads as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub txtLegajo_GotFocus(sender As Object, e As EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub
    Private Sub txtLegajo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLegajo.KeyDown
        ' F3 opens the same employee search as the button.
        If e.KeyCode = Keys.F3 Then cmdBuscarLegajo_Click(sender, e)
    End Sub
    Private Sub txtLegajo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLegajo.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtLegajo_LostFocus(sender As Object, e As EventArgs) Handles txtLegajo.LostFocus
        ' Cleared first so a name from an earlier number never stays beside a new one; the save
        ' check relies on this.
        txtNombre.Text = ""
        If IsNumeric(txtLegajo.Text) Then
            ' IsNumeric guards both Long.Parse calls, and EXISTE is checked before SELECT_NOMBRE
            ' is asked for a name.
            If oLEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) Then txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo.Text))
        End If
    End Sub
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
    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        ' The name label is cleared on leaving the number field and refilled only for an existing
        ' employee, so an empty name means no valid employee. The Long.Parse calls below rely on
        ' this check running first. F12 can save before that field loses focus, so refresh it here.
        txtLegajo_LostFocus(sender, e)
        If txtNombre.Text = "" Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtLegajo.Focus() : Exit Sub
        End If
        ' An untouched or partly typed "0000/00" mask is not complete. It is still caught because
        ' F12 can save before the field's LostFocus default has run.
        If Not txtDesde.MaskCompleted Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtDesde.Focus() : Exit Sub
        End If
        If Not txtHasta.MaskCompleted Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtHasta.Focus() : Exit Sub
        End If
        ' With the number field disabled, the duplicate check is skipped and only the other checks
        ' apply.
        If txtLegajo.Enabled = True Then
            If oLEGAJOS_CONCEPTOS_FIJOS.EXISTE_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA(Long.Parse(txtLegajo.Text), codigo) = True Then
                MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                txtLegajo.Focus() : Exit Sub
            End If
        End If
        ' Inactive employees are rejected even when every earlier check passed; Long.Parse is
        ' reached only after the name check proved the number valid.
        If Not oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtLegajo.Focus() : Exit Sub
        End If
        ' Hide rather than Close keeps the form and its fields available for the caller to read.
        cancelado = False : Me.Hide()
    End Sub
    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True : Me.Hide()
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
    Private Sub txtDesde_LostFocus(sender As Object, e As EventArgs) Handles txtDesde.LostFocus
        ' "    /" is the text of the untouched period mask, so an empty from-period is filled with
        ' PERIODO_ACTIVO().
        If txtDesde.Text = "    /" Then txtDesde.Text = PERIODO_ACTIVO()
    End Sub
    Private Sub txtHasta_LostFocus(sender As Object, e As EventArgs) Handles txtHasta.LostFocus
        ' An empty to-period becomes 9999/99, the largest value the mask can hold.
        If txtHasta.Text = "    /" Then txtHasta.Text = "9999/99"
    End Sub
    Private Sub frmPersonalConceptosFijosVigencia_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F12 saves through the same checks as the button.
        If e.KeyCode = Keys.F12 Then cmdGrabar_Click(sender, e)
    End Sub
    Private Sub cmdBuscarLegajo_Click(sender As Object, e As EventArgs) Handles cmdBuscarLegajo.Click
        ' A result of 0 is treated as no selection and leaves both fields as they were.
        Dim legajo As Long = BuscarLegajo(True, False)
        If legajo <> 0 Then
            txtLegajo.Text = legajo.ToString
            ' The name is filled directly because the lookup returned a number, without waiting
            ' for the field's LostFocus.
            txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(legajo)
            txtLegajo.Focus() : SendTab()
        End If
    End Sub
End Class
