' Dialog for entering a legajo, an amount and comments against the caller-set concept code,
' checking the entry before accepting it. The caller sets codigo, shows the form, then reads
' cancelado and the fields once the form hides; Hide keeps the form and its fields alive for that
' read. Leaving the legajo field refreshes the name box, and saving uses that box as the existence
' check.
Imports BrimeLin

Public Class frmLegajosConceptosFijosPorConceptoMonto
    ''' <summary>
    ''' Concept code set by the caller and paired with the legajo in the duplicate check.
    ''' </summary>
    Public codigo As Integer
    ''' <summary>
    ''' Starts True, so a form dismissed any way other than a successful save reads as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub txtLegajo_GotFocus(sender As Object, e As EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub

    Private Sub txtLegajo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLegajo.KeyDown
        If e.KeyCode = Keys.F3 Then
            cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub

    Private Sub txtLegajo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' The name is cleared first, so an unknown or non-numeric legajo leaves it empty, which
    ''' cmdGrabar_Click reports as a missing code.
    ''' </summary>
    Private Sub txtLegajo_LostFocus(sender As Object, e As EventArgs) Handles txtLegajo.LostFocus
        txtNombre.Text = ""

        If (IsNumeric(txtLegajo.Text)) Then
            If oLEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) Then
                txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo.Text))
            End If
        End If
    End Sub

    Private Sub txtMonto_GotFocus(sender As Object, e As EventArgs) Handles txtMonto.GotFocus
        txtMonto.SelectAll()
    End Sub

    Private Sub txtMonto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMonto.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        ' Refresh the name from the current number in case the field still has focus.
        txtLegajo_LostFocus(txtLegajo, EventArgs.Empty)
        If txtNombre.Text = "" Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If
        If (IsNumeric(txtMonto.Text) = False) Then
            MessageBox.Show("Monto incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtMonto.Focus()
            Exit Sub
        End If
        ' With the legajo field disabled the duplicate check is skipped, so an existing
        ' legajo/codigo pair can pass.
        If txtLegajo.Enabled Then
            If oLEGAJOS_CONCEPTOS_FIJOS.EXISTE_LEGAJOS_CONCEPTOS_FIJOS_MONTO(Integer.Parse(txtLegajo.Text), codigo) Then
                MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLegajo.Focus()
                Exit Sub
            End If
        End If

        ' Runs after the duplicate check, so a duplicate is reported before the history state.
        If Not oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        ' The only place cancelado turns False, reached after every check passes.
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

    Private Sub txtMonto_LostFocus(sender As Object, e As EventArgs) Handles txtMonto.LostFocus
        If IsNumeric(txtMonto.Text) Then
            ' Keeps at least two and up to ten decimals, e.g. 12.5 shows as 12.50 and 1.123456
            ' stays 1.123456, using the current culture's separator.
            txtMonto.Text = Format(Decimal.Parse(txtMonto.Text), "0.00########")
        End If
    End Sub


    Private Sub frmPersonalConceptosFijosMonto_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub

    Private Sub cmdBuscarLegajo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBuscarLegajo.Click
        Dim legajo As Long
        legajo = mBusarLegajo.BuscarLegajo(True, False)
        ' A result of 0 is treated as no selection and leaves the fields unchanged.
        If legajo <> 0 Then
            txtLegajo.Text = legajo.ToString
            txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(legajo)
            ' Focus goes back to the legajo field first so SendTab starts from it.
            txtLegajo.Focus()
            SendTab()
        End If
    End Sub
End Class
