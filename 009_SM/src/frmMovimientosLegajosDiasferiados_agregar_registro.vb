''' <summary>
''' Collects one holiday-days entry for a legajo. The legajo, the quantity and the public anio and
''' mes fields are checked before the entry is accepted. A legajo is looked up to fill txtNombre
''' when its field loses focus, or when a choice is made through the search button or F3. The save
''' button or F12 runs the checks in order: the name must be filled, the quantity must be numeric,
''' there must be no existing record for anio and mes while txtLegajo is enabled, and the legajo
''' must be active. Only when every check passes does cancelado become False before the form hides.
''' </summary>
Public Class frmMovimientosLegajosDiasferiados_agregar_registro

    ''' <summary>
    ''' Starts True so that hiding the form without a successful save reports it as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True
    Public anio As Int16
    Public mes As Int16

    Private Sub txtLegajo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub

    Private Sub txtLegajo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCantidad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.GotFocus
        txtCantidad.SelectAll()
    End Sub

    Private Sub txtDias_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCantidad.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtLegajo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.LostFocus
        ' Cleared first so that a non-numeric or unknown legajo leaves the name empty, which
        ' cmdGrabar_Click rejects.
        txtNombre.Text = ""
        If IsNumeric(txtLegajo.Text) Then
            If oLEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) Then
                txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo.Text))
            End If
        End If
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' An empty name stands for a failed lookup, so this depends on the name having been
        ' refreshed for the current legajo text.
        If txtNombre.Text = "" OrElse Not IsNumeric(txtLegajo.Text) Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        If Not IsNumeric(txtCantidad.Text) Then
            MessageBox.Show("No es un valor válido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCantidad.Focus()
            Exit Sub
        End If

        ' When txtLegajo is disabled this check is skipped, so a legajo that already has a record
        ' for anio and mes is accepted.
        If txtLegajo.Enabled() Then
            If oLEGAJOS.EXISTE_DIAS_FERIADOS(Long.Parse(txtLegajo.Text), anio, mes) Then
                MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLegajo.Focus()
                Exit Sub
            End If
        End If

        If Not oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        ' Hide rather than Close keeps the form and its field values readable after it disappears.
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    ' ----------------------------------------------------------
    ' BUSCAR LEGAJO
    ' ----------------------------------------------------------
    Private Sub cmdBuscarLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarLegajo.Click
        ' A result of 0 is treated as no selection, and the fields stay unchanged.
        Dim legajo As Long = BuscarLegajo(True, False)
        If legajo <> 0 Then
            txtLegajo.Text = legajo.ToString()
            txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(legajo)
            txtLegajo.Focus()
            SendTab()
        End If
    End Sub

    Private Sub txtLegajo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLegajo.KeyDown
        If e.KeyCode = Keys.F3 Then
            ' F3 runs the same code as the search button.
            cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub

    Private Sub frmMovimientosPeriodosLiquidacionLegajosConceptosCantidad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F12 runs the full save validation, exactly as clicking the save button does.
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub

    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

End Class
