Imports BrimeLin
Imports QuaneVan

''' <summary>
''' Picks an employee and a range of periods for the screen listing of his liquidations
''' (frmListadosMovimientosLegajosLiquidacionesLegajo_pantalla).
''' </summary>
Public Class frmListadosMovimientosLegajosLiquidacionesLegajo

    ''' <summary>
    ''' The form opens in the top-left corner; when ANIO_ACTIVADO is zero the range boxes are not
    ''' filled here, so both must be typed before PeriodoOk accepts them.
    ''' </summary>
    Private Sub frmListadosMovimientosLegajosLiquidacionesLegajo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        ' Both ends of the range start at the active period.
        If ANIO_ACTIVADO <> 0 Then
            txtDesde.Text = PERIODO_ACTIVO()
            txtHasta.Text = PERIODO_ACTIVO()
        End If
    End Sub

    Private Sub txtLegajo_GotFocus(sender As Object, e As EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub

    Private Sub txtLegajo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLegajo.KeyDown
        ' F3 runs the same search as the button, so a legajo can be looked up without leaving the
        ' box.
        If e.KeyCode = Keys.F3 Then
            cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub

    Private Sub txtLegajo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLegajo.KeyPress
        ' Key filtering is handed to KeyPressed in its Entero mode.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' The name is cleared first, so an unknown legajo leaves it empty and blocks the listing.
    ''' </summary>
    Private Sub txtLegajo_LostFocus(sender As Object, e As EventArgs) Handles txtLegajo.LostFocus
        txtNombre.Text = ""
        ' The guard keeps non-numeric text away from Long.Parse; the name then stays empty.
        If Not IsNumeric(txtLegajo.Text) Then Exit Sub
        txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo.Text))
    End Sub

    Private Sub cmdBuscarLegajo_Click(sender As Object, e As EventArgs) Handles cmdBuscarLegajo.Click
        ' A zero result means nothing was picked, and the box is left as it was.
        Dim legajo As Long = BuscarLegajo(True, True)
        If legajo <> 0 Then
            txtLegajo.Text = legajo.ToString()
            ' Focusing the box and tabbing out raises txtLegajo_LostFocus, which loads the name
            ' the listing check depends on.
            txtLegajo.Focus()
            SendTab()
        End If
    End Sub

    Private Sub txtDesde_GotFocus(sender As Object, e As EventArgs) Handles txtDesde.GotFocus
        txtDesde.SelectAll()
    End Sub

    Private Sub txtHasta_GotFocus(sender As Object, e As EventArgs) Handles txtHasta.GotFocus
        txtHasta.SelectAll()
    End Sub

    Private Sub txtPeriodos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDesde.KeyPress, txtHasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub PantallaToolStripButton_Click(sender As Object, e As EventArgs) Handles PantallaToolStripButton.Click
        ' The permission check comes first; without it nothing else is validated or shown.
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "POR LEGAJO - LIQUIDACIONES POR LEGAJO") Then Exit Sub

        ' An empty name means the last legajo typed had no name found, because LostFocus clears it
        ' before the lookup.
        If txtNombre.Text = "" Then
            MessageBox.Show("Legajo incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If
        ' Each end is checked on its own, and the first failing box gets the focus; the two ends
        ' are not compared with each other.
        If Not PeriodoOk(txtDesde.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDesde.Focus()
            Exit Sub
        End If
        If Not PeriodoOk(txtHasta.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtHasta.Focus()
            Exit Sub
        End If

        ' The screen compares the periods as "yyyy/mm" text, as the masks hold them.
        With frmListadosMovimientosLegajosLiquidacionesLegajo_pantalla
            ' The fields are set on the screen form's default instance before ShowDialog so its
            ' load can read them; Dispose afterwards makes the next access build a fresh instance.
            .legajo = Long.Parse(txtLegajo.Text)
            .desde = txtDesde.Text
            .hasta = txtHasta.Text
            .Text = "Liquidaciones del legajo " & txtLegajo.Text & " - " & txtNombre.Text
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
