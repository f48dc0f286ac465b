''' <summary>
''' A dialog that collects a legajo number, an activo value and comments for the caller's anio, mes
''' and codigo. The caller sets those three fields, shows the form, and reads cancelado once it
''' hides. Because the form hides rather than closes, its controls stay readable afterwards. Saving
''' checks, in order, that the name resolved, that activo is filled, that the record is not a
''' duplicate, and that the legajo is active. F3 on txtLegajo opens the search, and F12 on the form
''' triggers save.
''' </summary>
Public Class frmLegajosConceptosMensualesPorCodigoActivo

    Public anio As Int16
    Public mes As Int16
    Public codigo As Int32
    ''' <summary>
    ''' Defaults to True, so any exit other than a save that passes every check reports
    ''' cancellation.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub txtLegajo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub

    Private Sub txtLegajo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLegajo.KeyDown
        If e.KeyCode = Keys.F3 Then cmdBuscarLegajo_Click(sender, e)

    End Sub

    Private Sub txtLegajo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' txtNombre is cleared first so it stays empty for non-numeric or unknown legajos; cmdGrabar
    ''' treats an empty name as "Código inexistente".
    ''' </summary>
    Private Sub txtLegajo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.LostFocus
        txtNombre.Text = ""
        If IsNumeric(txtLegajo.Text) AndAlso BrimeLin.oLEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) Then
            txtNombre.Text = BrimeLin.oLEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo.Text))
        End If
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' When saving via F12, focus may still be in txtLegajo and LostFocus has not run, so the
        ' lookup is forced to refresh txtNombre.
        If txtLegajo.Focused Then txtLegajo_LostFocus(txtLegajo, EventArgs.Empty)
        If txtNombre.Text = "" Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtLegajo.Focus()
            Exit Sub
        End If

        If txtActivo.Text = "" Then
            MessageBox.Show("Seleccione un valor para el campo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtActivo.Focus()
            Exit Sub
        End If

        ' The duplicate check runs only while txtLegajo is enabled; with it disabled, the existing
        ' record check is skipped.
        If txtLegajo.Enabled AndAlso BrimeLin.oLEGAJOS_CONCEPTOS_MENSUALES_ACTIVO.EXISTE_LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO( _
        Long.Parse(txtLegajo.Text), anio, mes, codigo) Then
            MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtLegajo.Focus()
            Exit Sub
        End If

        If Not BrimeLin.oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtLegajo.Focus()
            Exit Sub
        End If


        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub frmMovimientosConceptosVariablesInclusion_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then cmdGrabar_Click(sender, e)

    End Sub

    Private Sub frmMovimientosConceptosVariablesActivo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub txtActivo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtActivo.KeyPress

        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub

    Private Sub cmdBuscarLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarLegajo.Click
        Dim lngLegajo As Int64

        ' A result of 0 is treated as no selection, leaving both fields unchanged.
        lngLegajo = mBusarLegajo.BuscarLegajo(True, False)

        If lngLegajo <> 0 Then
            txtLegajo.Text = lngLegajo.ToString
            txtNombre.Text = BrimeLin.oLEGAJOS.SELECT_NOMBRE(lngLegajo)
            txtLegajo.Focus()
            SendTab()
        End If
    End Sub

    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress

        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub


End Class
