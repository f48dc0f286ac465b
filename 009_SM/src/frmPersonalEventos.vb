Imports BrimeLin

''' <summary>
''' Entry screen of the event register: picks a legajo and opens its events, leaves, vacations,
''' absences, histories and SICOSS situation. Each of those screens checks its own permissions.
''' </summary>
Public Class frmPersonalEventos

    ''' <summary>
    ''' Places the form at the top-left corner each time it loads.
    ''' </summary>
    Private Sub frmPersonalEventos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
    End Sub

    Private Sub txtLegajo_GotFocus(sender As Object, e As EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub

    Private Sub txtLegajo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtLegajo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLegajo.KeyDown
        ' F3 in the legajo box opens the same search as the button.
        If e.KeyCode = Keys.F3 Then cmdBuscarLegajo_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The name is cleared first and filled only when the text parses as a Long and that legajo
    ''' exists, so "abc" or an unknown number leaves it empty.
    ''' </summary>
    Private Sub txtLegajo_LostFocus(sender As Object, e As EventArgs) Handles txtLegajo.LostFocus
        Dim legajo As Long
        txtNombre.Text = ""
        If Long.TryParse(txtLegajo.Text, legajo) AndAlso oLEGAJOS.EXISTE(legajo) Then
            txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(legajo)
        End If
    End Sub

    Private Sub cmdBuscarLegajo_Click(sender As Object, e As EventArgs) Handles cmdBuscarLegajo.Click
        ' Employees in the history are included: their records stay consultable.
        Dim legajo As Long = BuscarLegajo(True, True)
        ' Zero is treated as no pick, so a cancelled search leaves both boxes as they were.
        If legajo <> 0 Then
            txtLegajo.Text = legajo.ToString
            txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(legajo)
            txtLegajo.Focus()
            SendTab()
        End If
    End Sub

    ''' <summary>
    ''' Rechecks the current text rather than relying on the name box, so a number typed but not yet
    ''' left is still validated. On failure it warns, puts the focus back on the legajo box and
    ''' returns False.
    ''' </summary>
    Private Function LegajoSeleccionado() As Boolean
        Dim legajo As Long
        ' Text that cannot be parsed and a number with no legajo both fail here, so empty text and
        ' an unknown number show the same message.
        If Not Long.TryParse(txtLegajo.Text, legajo) OrElse Not oLEGAJOS.EXISTE(legajo) Then
            MessageBox.Show("Debe seleccionar un legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Return False
        End If
        Return True
    End Function

    Private Sub cmdEventos_Click(sender As Object, e As EventArgs) Handles cmdEventos.Click
        ' The guard comes first, so the Long.Parse below only ever sees text it has just
        ' validated.
        If Not LegajoSeleccionado() Then Exit Sub
        With frmPersonalLegajosEventos1
            ' The legajo is set before ShowDialog so it is in place when the dialog opens; the
            ' form is disposed once the dialog closes.
            .legajo = Long.Parse(txtLegajo.Text)
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub cmdLicencias_Click(sender As Object, e As EventArgs) Handles cmdLicencias.Click
        ' Follows the same guard, set, show and dispose sequence as cmdEventos_Click.
        If Not LegajoSeleccionado() Then Exit Sub
        With frmPersonalLegajosLicencias1
            .legajo = Long.Parse(txtLegajo.Text)
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub cmdVacaciones_Click(sender As Object, e As EventArgs) Handles cmdVacaciones.Click
        If Not LegajoSeleccionado() Then Exit Sub
        With frmPersonalLegajosVacaciones1
            .legajo = Long.Parse(txtLegajo.Text)
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub cmdFaltas_Click(sender As Object, e As EventArgs) Handles cmdFaltas.Click
        If Not LegajoSeleccionado() Then Exit Sub
        With frmPersonalLegajosFaltas
            .legajo = Long.Parse(txtLegajo.Text)
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Each history screen follows the same guard-then-open sequence; only the target form differs.
    ''' </summary>
    Private Sub cmdHistorialCategorias_Click(sender As Object, e As EventArgs) Handles cmdHistorialCategorias.Click
        If Not LegajoSeleccionado() Then Exit Sub
        With frmPersonalLegajosHistorialCategorias
            .legajo = Long.Parse(txtLegajo.Text)
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub cmdHistorialIngresos_Click(sender As Object, e As EventArgs) Handles cmdHistorialIngresos.Click
        If Not LegajoSeleccionado() Then Exit Sub
        With frmPersonalLegajosHistorialIngresos
            .legajo = Long.Parse(txtLegajo.Text)
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub cmdHistorialEgresos_Click(sender As Object, e As EventArgs) Handles cmdHistorialEgresos.Click
        If Not LegajoSeleccionado() Then Exit Sub
        With frmPersonalLegajosHistorialEgresos1
            .legajo = Long.Parse(txtLegajo.Text)
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub cmdSituacionSicoss_Click(sender As Object, e As EventArgs) Handles cmdSituacionSicoss.Click
        If Not LegajoSeleccionado() Then Exit Sub
        ' This form also receives only the legajo, parsed again from the text box.
        With frmPersonalLegajosSicossSituacion1
            .legajo = Long.Parse(txtLegajo.Text)
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub cmdTablaDeducciones_Click(sender As Object, e As EventArgs) Handles cmdTablaDeducciones.Click
        If Not LegajoSeleccionado() Then Exit Sub
        With frmMovimientosLegajos_ganancias_tipo_tabla_deducciones1
            ' This form takes the legajo through parametro_legajo instead of a legajo field.
            .parametro_legajo = Long.Parse(txtLegajo.Text)
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        ' Closing ends this screen; every dialog it opened was already disposed right after its
        ' modal use.
        Me.Close()
    End Sub
End Class
