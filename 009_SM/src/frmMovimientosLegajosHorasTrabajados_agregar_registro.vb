''' <summary>
''' A dialog that collects an employee number and a quantity of worked hours for one period, and
''' decides whether the entry may be saved. The caller sets anio, mes and liquidacion, shows the
''' form, then reads cancelado once the form hides. Leaving the number box looks up the name, and
''' the save button relies on that name to know the employee exists. Saving also requires a numeric
''' quantity, no existing record for the period (checked only while the number box is enabled) and
''' an active employee.
''' </summary>
Public Class frmMovimientosLegajosHorasTrabajados_agregar_registro
    ''' <summary>
    ''' Starts as True, so any exit other than a fully validated save reports a cancel.
    ''' </summary>
    Public cancelado As Boolean = True
    ''' <summary>
    ''' anio, mes and liquidacion must be set before saving, because the duplicate check uses them.
    ''' </summary>
    Public anio As Int16
    Public mes As Int16
    Public liquidacion As Int16

    Private Sub txtLegajo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub

    Private Sub txtLegajo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress

        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)

    End Sub

    Private Sub txtCantidad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.GotFocus
        txtCantidad.SelectAll()
    End Sub

    Private Sub txtDias_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCantidad.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub

    Private Sub txtLegajo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.LostFocus
        ' Cleared first, so a non-numeric or unknown number leaves the name empty, which the save
        ' button treats as "Legajo inexistente".
        txtNombre.Text = ""

        If IsNumeric(txtLegajo.Text) Then
            If BrimeLin.oLEGAJOS.EXISTE(Int64.Parse(txtLegajo.Text)) Then
                txtNombre.Text = BrimeLin.oLEGAJOS.SELECT_NOMBRE(Int64.Parse(txtLegajo.Text))
            End If
        End If
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' valido datos
        If txtLegajo.Enabled Then
            ' Repeats the lookup so the name matches the current text even if focus never left the
            ' box, as when saving with F12.
            txtLegajo_LostFocus(sender, e)
        End If

        If txtNombre.Text = "" Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtLegajo.Focus()
            Exit Sub
        End If

        If Not IsNumeric(txtCantidad.Text) Then
            MessageBox.Show("No es un valor válido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtCantidad.Focus()
            Exit Sub
        End If

        If txtLegajo.Enabled Then
            If BrimeLin.oLEGAJOS.EXISTE_HORAS_TRABAJADAS(Int64.Parse(txtLegajo.Text), anio, mes, liquidacion) Then
                MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                txtLegajo.Focus()
                Exit Sub
            End If
        End If

        ' Parse is safe here because a non-empty name means IsNumeric already passed.
        If Not BrimeLin.oLEGAJOS.SELECT_ACTIVO(Int64.Parse(txtLegajo.Text)) Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtLegajo.Focus()
            Exit Sub
        End If

        cancelado = False

        ' Hide rather than Close keeps the instance alive, so the caller can still read cancelado
        ' and the text boxes.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True

        Me.Hide()
    End Sub

    Private Sub cmdBuscarLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarLegajo.Click
        Dim leg As Int64 = mBusarLegajo.BuscarLegajo(True, False)

        ' A result of 0 means nothing was picked, and the current entry is left as it was.
        If leg <> 0 Then
            txtLegajo.Text = leg.ToString
            txtNombre.Text = BrimeLin.oLEGAJOS.SELECT_NOMBRE(leg)

            txtLegajo.Focus()
            ' Moving focus on from the number box fires LostFocus, which repeats the name lookup.
            SendTab()
        End If
    End Sub

    Private Sub txtLegajo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLegajo.KeyDown
        If e.KeyCode = Keys.F3 Then
            cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub

    Private Sub frmMovimientosPeriodosLiquidacionLegajosConceptosCantidad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F12 anywhere on the form runs the same validation as the save button.
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub

    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Otros)
    End Sub
End Class
