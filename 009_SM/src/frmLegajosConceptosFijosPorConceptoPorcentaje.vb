' Dialog for entering an employee record number (legajo), a percentage and comments for a fixed
' concept identified by codigo. The caller sets codigo, shows the form and then reads cancelado
' and the text boxes. Lookups go through oLEGAJOS and oLEGAJOS_CONCEPTOS_FIJOS. The legajo box
' being enabled marks a new entry, which also gets a duplicate check.
Imports BrimeLin

Public Class frmLegajosConceptosFijosPorConceptoPorcentaje
    ''' <summary>
    ''' Concept code supplied by the caller; it is used only in the duplicate check on save.
    ''' </summary>
    Public codigo As Integer
    ''' <summary>
    ''' Starts True so that closing the form any way other than a successful save counts as
    ''' cancelled.
    ''' </summary>
    Public cancelado As Boolean = True
    Private Sub txtLegajo_GotFocus(sender As Object, e As EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub
    Private Sub txtLegajo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLegajo.KeyDown
        If e.KeyCode = Keys.F3 Then cmdBuscarLegajo_Click(sender, e)
    End Sub
    Private Sub txtLegajo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    ''' <summary>
    ''' The name box is cleared first and refilled only for an existing legajo, so an empty name is
    ''' what cmdGrabar_Click treats as an unknown code.
    ''' </summary>
    Private Sub txtLegajo_LostFocus(sender As Object, e As EventArgs) Handles txtLegajo.LostFocus
        txtNombre.Text = ""
        If IsNumeric(txtLegajo.Text) Then
            If oLEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) Then
                txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo.Text))
            End If
        End If
    End Sub
    Private Sub txtPorcentaje_GotFocus(sender As Object, e As EventArgs) Handles txtPorcentaje.GotFocus
        txtPorcentaje.SelectAll()
    End Sub
    Private Sub txtPorcentaje_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPorcentaje.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        ' Saving with F12 may not move focus out of the legajo box, so the lookup is run again
        ' here to refresh the name.
        If txtLegajo.Enabled Then txtLegajo_LostFocus(txtLegajo, EventArgs.Empty)
        If txtNombre.Text = "" Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        If Not IsNumeric(txtPorcentaje.Text) Then
            MessageBox.Show("Importe incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPorcentaje.Focus()
            Exit Sub
        End If

        If txtLegajo.Enabled Then 'Si es Alta, que verifique existencia
            If oLEGAJOS_CONCEPTOS_FIJOS.EXISTE_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE(Long.Parse(txtLegajo.Text), codigo) Then
                MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLegajo.Focus()
                Exit Sub
            End If
        End If

        ' This check runs for both new and edited entries.
        If Not oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        ' The form is hidden rather than closed, so the caller can still read its fields.
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub txtComentarios_GotFocus(sender As Object, e As EventArgs) Handles txtComentarios.GotFocus
        txtComentarios.SelectAll()
    End Sub

    Private Sub txtComentarios_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtPorcentaje_LostFocus(sender As Object, e As EventArgs) Handles txtPorcentaje.LostFocus
        If IsNumeric(txtPorcentaje.Text) Then
            ' Keeps at least two decimals: for example, 5 becomes 5.00 and 12.3456 stays 12.3456.
            txtPorcentaje.Text = Format(Decimal.Parse(txtPorcentaje.Text), "0.00########")
        End If
    End Sub

    Private Sub frmPersonalConceptosFijosPorcentaje_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then cmdGrabar_Click(sender, e)
    End Sub

    Private Sub cmdBuscarLegajo_Click(sender As Object, e As EventArgs) Handles cmdBuscarLegajo.Click
        Dim nLegajo As Long
        nLegajo = BuscarLegajo(True, False)
        ' A zero result leaves the current legajo and name unchanged.
        If nLegajo <> 0 Then
            txtLegajo.Text = nLegajo.ToString
            txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(nLegajo)
            txtLegajo.Focus() : SendTab()
        End If
    End Sub
End Class
