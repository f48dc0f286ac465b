''' <summary>
''' Picks an employee for a fixed pay item, along with an include choice and comments, and hands the
''' result back to the caller. The employee name is looked up when the number field loses focus or a
''' search returns a number, and save validation relies on that name. Saving runs its checks in
''' order, stops at the first failure and moves focus to the control at fault. Only a save that
''' passes every check clears cancelado, and both buttons hide the form instead of closing it.
''' </summary>
Public Class frmLegajosConceptosFijosPorConceptoIncluir
    ''' <summary>
    ''' Pay item code, used with the employee number in the duplicate check.
    ''' </summary>
    Public codigo As Integer
    ''' <summary>
    ''' Starts True so that closing the dialog any other way counts as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub txtLegajo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub

    Private Sub txtLegajo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtLegajo.KeyDown

        ' F3 in the number field runs the same search as the search button.
        If e.KeyCode = Keys.F3 Then
            cmdBuscarLegajo_Click(sender, e)
        End If

    End Sub
    Private Sub txtLegajo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress

        KeyPressed(e, KeyPressedEnum.Entero)

    End Sub
    Private Sub txtLegajo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.LostFocus

        ' The name is cleared first so that a non-numeric or unknown number leaves it empty, which
        ' save treats as a missing employee.
        txtNombre.Text = ""
        If IsNumeric(txtLegajo.Text) Then
            If oLEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) Then
                txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo.Text))
            End If
        End If

    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click

        ' An empty name means the last lookup found no employee, because txtNombre is only filled
        ' by the LostFocus lookup or the search button.
        If txtLegajo.Focused Then txtLegajo_LostFocus(sender, e)
        If txtNombre.Text = "" Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
        ElseIf txtIncluir.SelectedIndex = 0 Then
            MessageBox.Show("Seleccione un valor para el campo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtIncluir.Focus()
        ElseIf ((txtLegajo.Enabled = True) AndAlso (oLEGAJOS_CONCEPTOS_FIJOS.EXISTE_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR(Long.Parse(txtLegajo.Text), codigo))) Then
            MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
        ElseIf Not oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) Then
            ' Reached only for an existing, non-duplicate employee; SELECT_ACTIVO returning False
            ' blocks the save.
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
        Else
            ' Hide rather than Close keeps the fields readable by the caller, which checks
            ' cancelado.
            cancelado = False
            Me.Hide()
        End If

    End Sub
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click

        ' Reset explicitly because a hidden form can be shown again after an earlier save set
        ' cancelado to False.
        cancelado = True
        Me.Hide()

    End Sub
    Private Sub txtComentarios_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComentarios.GotFocus

        txtComentarios.SelectAll()

    End Sub
    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress

        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub

    Private Sub frmPersonalConceptosFijosIncluir_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.F12 Then
            ' F12 goes through the same validation as the save button.
            cmdGrabar_Click(sender, e)
        End If

    End Sub

    Private Sub txtInclusion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIncluir.KeyPress

        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub

    Private Sub cmdBuscarLegajo_Click(sender As Object, e As EventArgs) Handles cmdBuscarLegajo.Click

        Dim legajo As Long = BuscarLegajo(True, False)
        ' Zero means the search returned no employee.
        If (legajo <> 0) Then
            ' The number and name are set together, so save finds a non-empty name for this
            ' employee.
            txtLegajo.Text = legajo.ToString
            txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(legajo)
            txtLegajo.Focus()
            SendTab()
        End If

    End Sub

End Class
