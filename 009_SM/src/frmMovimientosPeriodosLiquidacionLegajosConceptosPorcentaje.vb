' A dialog that collects an employee number, a percentage and comments for one concept within a
' payroll period. The fields periodo and codigo supply the period and concept used in the
' duplicate check. Saving runs a series of checks and hides the form with cancelado False.
' Cancelling hides it with cancelado True. Because the form is hidden rather than closed, its
' controls and fields stay readable afterwards.
Imports Ralrofen
Imports BrimeLin
Imports BrareTor
Public Class frmMovimientosPeriodosLiquidacionLegajosConceptosPorcentaje
    ''' <summary>
    ''' Split by GetAnioPeriodo, GetMesPeriodo and GetLiquidacionPeriodo into the year, month and
    ''' liquidation parts of the duplicate-check key.
    ''' </summary>
    Public periodo As String
    ''' <summary>
    ''' Starts True, so the result reads as cancelled unless cmdGrabar_Click passes every check.
    ''' </summary>
    Public cancelado As Boolean = True
    Public codigo As Integer
    Private Sub txtLegajo_GotFocus(sender As Object, e As EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub

    Private Sub txtLegajo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtPorcentaje_GotFocus(sender As Object, e As EventArgs) Handles txtPorcentaje.GotFocus
        txtPorcentaje.SelectAll()
    End Sub

    Private Sub txtPorcentaje_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPorcentaje.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtLegajo_LostFocus(sender As Object, e As EventArgs) Handles txtLegajo.LostFocus
        ' The name is cleared first, so a non-numeric or unknown number leaves it empty, which the
        ' save validation treats as an invalid employee.
        txtNombre.Text = ""
        If IsNumeric(txtLegajo.Text) Then
            If oLEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) Then
                txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo.Text))
            End If
        End If
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        ' txtNombre is filled only when the employee number exists, so an empty name is treated as
        ' an unknown employee. It is refreshed here because F12 can save before txtLegajo loses focus.
        If txtLegajo.Enabled Then
            txtLegajo_LostFocus(sender, e)
        End If
        If txtNombre.Text = "" Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtPorcentaje.Text) Then
            MessageBox.Show("Porcentaje incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPorcentaje.Focus()
            Exit Sub
        End If
        ' When txtLegajo is disabled, both the name refresh above and this duplicate check are
        ' skipped.
        If txtLegajo.Enabled Then
            If oLIQUIDACIONES_LEGAJOS_CONCEPTOS.EXISTE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE(GetAnioPeriodo(periodo), GetMesPeriodo(periodo), GetLiquidacionPeriodo(periodo), Long.Parse(txtLegajo.Text), codigo) Then
                MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLegajo.Focus()
                Exit Sub
            End If
        End If

        ' Checked after the duplicate test, so an employee that is both duplicated and inactive
        ' reports the duplicate.
        If Not oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        ' Reached only after the name, percentage, duplicate and active checks all pass.
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub cmdBuscarLegajo_Click(sender As Object, e As EventArgs) Handles cmdBuscarLegajo.Click
        Dim legajo = mBusarLegajo.BuscarLegajo(True, False)
        ' A result of 0 means no selection was made, and the fields are left unchanged.
        If legajo <> 0 Then
            txtLegajo.Text = legajo.ToString
            txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(legajo)
            txtLegajo.Focus()
            ' Focusing the number box and then tabbing away moves on to the next control and fires
            ' txtLegajo_LostFocus, which reloads the name.
            SendTab()
        End If
    End Sub

    Private Sub txtLegajo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLegajo.KeyDown
        If e.KeyCode = Windows.Forms.Keys.F3 Then
            cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub

    Private Sub frmMovimientosConceptosVariablesPorcentaje_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F12 anywhere on the form runs the same validation and save as the button.
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub

    Private Sub txtComentarios_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub
End Class
