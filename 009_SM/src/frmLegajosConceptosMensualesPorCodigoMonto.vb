' Collects a legajo, an amount and comments for a monthly concept whose year, month and code the
' caller sets in the public fields before showing the form. Saving checks, in order, that the
' legajo exists, that the amount is numeric, that no record with the same legajo, year, month and
' code exists yet, and that the legajo is active. Only when every check passes does it clear
' cancelado and hide. The caller then reads cancelado and the fields from the still-live form.
Imports BrimeLin

Public Class frmLegajosConceptosMensualesPorCodigoMonto

    ''' <summary>
    ''' anio, mes and codigo stay fixed while the form is shown; with the typed legajo they form the
    ''' key checked for duplicates on save.
    ''' </summary>
    Public anio As Short
    Public mes As Short
    ''' <summary>
    ''' Starts True, so closing the form any way other than a successful save reads as cancelled;
    ''' only cmdGrabar_Click sets it False.
    ''' </summary>
    Public cancelado As Boolean = True
    Public codigo As Integer

    Private Sub txtLegajo_GotFocus(sender As Object, e As EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub

    Private Sub txtLegajo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtMonto_GotFocus(sender As Object, e As EventArgs) Handles txtMonto.GotFocus
        txtMonto.SelectAll()
    End Sub

    Private Sub txtMonto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMonto.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtLegajo_LostFocus(sender As Object, e As EventArgs) Handles txtLegajo.LostFocus
        ' Clearing the name first means an unknown or non-numeric legajo leaves txtNombre empty,
        ' which cmdGrabar_Click treats as not found.
        txtNombre.Text = ""
        If IsNumeric(txtLegajo.Text) Then
            If oLEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) Then
                txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo.Text))
            End If
        End If
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        ' txtNombre is the existence check: it is filled only by the LostFocus lookup or by the
        ' search button, so an empty name means the legajo was not found. F12 can save while
        ' txtLegajo still has the focus, so the lookup is run here then.
        If txtLegajo.Focused Then txtLegajo_LostFocus(sender, e)
        If txtNombre.Text = "" Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtMonto.Text) Then
            MessageBox.Show("Importe incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtMonto.Focus()
            Exit Sub
        End If
        ' The duplicate check runs only while txtLegajo is enabled; with it disabled, a key that
        ' already exists can be saved again.
        If txtLegajo.Enabled Then
            If oLEGAJOS_CONCEPTOS_MENSUALES_MONTO.EXISTE_LEGAJOS_CONCEPTOS_MENSUALES_MONTO(Long.Parse(txtLegajo.Text), anio, mes, codigo) Then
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
        cancelado = False
        ' Hide rather than Close keeps the form and its field values available to the caller
        ' afterwards.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub cmdBuscarLegajo_Click(sender As Object, e As EventArgs) Handles cmdBuscarLegajo.Click
        Dim legajo As Long = mBusarLegajo.BuscarLegajo(True, False)
        ' A returned 0 is treated as no selection, and the fields are left unchanged.
        If legajo <> 0 Then
            txtLegajo.Text = legajo.ToString
            txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(legajo)
            txtLegajo.Focus()
            SendTab()
        End If
    End Sub

    Private Sub txtLegajo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLegajo.KeyDown
        If e.KeyCode = Keys.F3 Then
            cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub

    Private Sub frmLegajosConceptosMensualesMonto_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' F12 runs the same validation and save path as the save button.
        If e.KeyCode = Keys.F12 Then cmdGrabar_Click(sender, e)
    End Sub

    Private Sub txtComentarios_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

End Class
