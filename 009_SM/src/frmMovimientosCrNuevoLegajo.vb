Imports BrimeLin

''' <summary>
''' One legajo added to a Macro accreditation list: txtLegajo1 is the number, txtLegajo2 its name,
''' and txtCalculo/txtValor give the amount as in frmMovimientosCrMacro_agregar_valor.
''' </summary>
Public Class frmMovimientosCrNuevoLegajo
    ''' <summary>
    ''' Starts True and turns False only in Aceptar, once every check there has passed.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub txtLegajo1_GotFocus(sender As Object, e As EventArgs) Handles txtLegajo1.GotFocus
        txtLegajo1.SelectAll()
    End Sub

    Private Sub txtLegajo1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLegajo1.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtLegajo1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLegajo1.KeyDown
        ' F3 runs the same search as the button, so the keyboard user needs no mouse.
        If e.KeyCode = Keys.F3 Then cmdBuscarLegajo_Click(sender, e)
    End Sub

    Private Sub txtLegajo1_LostFocus(sender As Object, e As EventArgs) Handles txtLegajo1.LostFocus
        ' The name is cleared first, so a non-numeric or unknown number leaves txtLegajo2 empty,
        ' and Aceptar reads that as "Legajo inexistente".
        txtLegajo2.Text = ""
        ' IsNumeric runs before Long.Parse, and EXISTE runs before SELECT_NOMBRE, so a name is
        ' looked up only for an existing legajo.
        If IsNumeric(txtLegajo1.Text) AndAlso oLEGAJOS.EXISTE(Long.Parse(txtLegajo1.Text)) Then
            txtLegajo2.Text = oLEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo1.Text))
        End If
    End Sub

    Private Sub cmdBuscarLegajo_Click(sender As Object, e As EventArgs) Handles cmdBuscarLegajo.Click
        Dim legajo As Long = BuscarLegajo(True, False)
        ' A result of 0 is taken as no selection, and the fields are left as they were.
        If legajo <> 0 Then
            txtLegajo1.Text = legajo.ToString
            txtLegajo2.Text = oLEGAJOS.SELECT_NOMBRE(legajo)
            ' Focus goes back to the number field before SendTab, so the tab moves on from there.
            txtLegajo1.Focus()
            SendTab()
        End If
    End Sub

    Private Sub txtValor_GotFocus(sender As Object, e As EventArgs) Handles txtValor.GotFocus
        txtValor.SelectAll()
    End Sub

    Private Sub txtValor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValor.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' The name is filled only for an existing legajo, and the caller parses txtLegajo1.
        If txtLegajo2.Text = "" Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo1.Focus()
            Exit Sub
        End If
        ' SelectedIndex 0 and -1 (nothing chosen) are both rejected; only 1 (percentage) and 2
        ' (fixed amount) get through.
        If txtCalculo.SelectedIndex <= 0 Then
            MessageBox.Show("Seleccione el tipo de cálculo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCalculo.Focus()
            Exit Sub
        End If
        Dim valor As Decimal
        ' TryParse fails on empty text, and zero or negative amounts are refused as well.
        If Not Decimal.TryParse(txtValor.Text, valor) OrElse valor <= 0 Then
            MessageBox.Show("Valor incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtValor.Focus()
            Exit Sub
        End If
        ' Only the percentage is capped. For example, 120 is rejected with index 1 but accepted as
        ' a fixed amount with index 2.
        If txtCalculo.SelectedIndex = 1 AndAlso valor > 100 Then
            MessageBox.Show("El porcentaje no puede superar 100.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtValor.Focus()
            Exit Sub
        End If
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ' Cancelling leaves the fields as typed; the caller must check this flag before reading
        ' them.
        cancelado = True
        Me.Hide()
    End Sub
End Class
