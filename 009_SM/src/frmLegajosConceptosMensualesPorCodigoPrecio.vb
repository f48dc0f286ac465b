' Asks for a legajo and a price for one concept in one month, then hides itself so the caller can
' read the fields. The caller sets anio, mes and codigo beforehand, and they are used only in the
' duplicate check. Grabar sets cancelado to False only once the legajo exists, the price is
' numeric, the record is not stored yet (while txtLegajo is enabled) and the legajo is active.
' Cancelling or closing leaves cancelado True.
Imports BrimeLin

Public Class frmLegajosConceptosMensualesPorCodigoPrecio
    ''' <summary>
    ''' Set by the caller; together with the legajo they form the key that Grabar checks for
    ''' duplicates.
    ''' </summary>
    Public anio As Short
    Public mes As Short
    Public codigo As Integer
    Public cancelado As Boolean = True

    Private Sub txtLegajo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub

    Private Sub txtLegajo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtPrecio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrecio.GotFocus
        txtPrecio.SelectAll()
    End Sub

    Private Sub txtPrecio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrecio.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtLegajo_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLegajo.LostFocus
        txtNombre.Text = ""
        ' IsNumeric is tested first so Long.Parse is not reached on plain text; a code that parses
        ' but is not found leaves the name blank, which Grabar then rejects.
        If (IsNumeric(txtLegajo.Text) AndAlso oLEGAJOS.EXISTE(Long.Parse(txtLegajo.Text))) Then
            txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo.Text))
        End If
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' The name is filled only when the legajo exists, either on leaving txtLegajo or from the
        ' search, so an empty name means an unknown legajo. F12 can save while txtLegajo still
        ' has the focus, so the lookup is run here then.
        If (txtLegajo.Focused) Then txtLegajo_LostFocus(sender, e)
        If (txtNombre.Text = "") Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        If (Not IsNumeric(txtPrecio.Text)) Then
            MessageBox.Show("Precio incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPrecio.Focus()
            Exit Sub
        End If

        ' The duplicate check runs only while txtLegajo is enabled, so a form opened with the
        ' legajo locked saves without it.
        If (txtLegajo.Enabled AndAlso oLEGAJOS_CONCEPTOS_MENSUALES_PRECIO.EXISTE_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO(Long.Parse(txtLegajo.Text), anio, mes, codigo)) Then
            MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        ' Runs after the duplicate check, so a legajo already stored for this month and concept
        ' reports a duplicate even when it is historical.
        If (Not oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text))) Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub cmdBuscarLegajo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBuscarLegajo.Click
        ' A result of 0 leaves both fields as they were.
        Dim legajo As Long = BuscarLegajo(True, False)
        If (legajo = 0) Then Exit Sub
        txtLegajo.Text = legajo.ToString
        txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(legajo)
        txtLegajo.Focus()
        SendTab()
    End Sub

    Private Sub txtLegajo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLegajo.KeyDown
        If e.KeyCode = Keys.F3 Then
            cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub

    Private Sub frmLegajosConceptosMensualesPrecio_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub

    Private Sub txtPrecio_LostFocus(sender As Object, e As EventArgs) Handles txtPrecio.LostFocus
        If (IsNumeric(txtPrecio.Text)) Then
            ' Same display format as the quantity dialog: at least two and at most ten decimals,
            ' e.g. 12 gets two zero decimals.
            txtPrecio.Text = Format(Decimal.Parse(txtPrecio.Text), "0.00########")
        End If
    End Sub

    Private Sub txtComentarios_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub
End Class
