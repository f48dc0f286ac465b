' Dialog for picking a legajo and entering a price and comments for the fixed concept identified
' by codigo. Key handlers filter input, and leaving the legajo box looks up its name. Saving runs
' checks in order: the name resolved, the price is numeric, the pair is not a duplicate, and the
' legajo is active. The form then hides instead of closing, so whoever showed it can still read
' cancelado and the fields.
Imports BrimeLin

Public Class frmLegajosConceptosFijosPorConceptoPrecio
    ''' <summary>
    ''' Set from outside the form; here it is only the second key of the duplicate check in
    ''' cmdGrabar_Click.
    ''' </summary>
    Public codigo As Integer
    ''' <summary>
    ''' Starts True so a form dismissed without a successful save reads as cancelled; only a fully
    ''' validated cmdGrabar_Click sets it False.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub txtLegajo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub

    Private Sub txtLegajo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLegajo.KeyDown
        If e.KeyCode = Keys.F3 Then
            cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub

    Private Sub txtLegajo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' The name is cleared first, so an empty txtNombre means the legajo did not resolve;
    ''' cmdGrabar_Click treats that as "Código inexistente".
    ''' </summary>
    Private Sub txtLegajo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.LostFocus
        txtNombre.Text = ""
        If IsNumeric(txtLegajo.Text) AndAlso oLEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) Then
            txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo.Text))
        End If
    End Sub

    Private Sub txtPrecio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrecio.GotFocus
        txtPrecio.SelectAll()
    End Sub

    Private Sub txtPrecio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrecio.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' F12 can trigger saving while the legajo box still has focus, before its LostFocus has
        ' run, so the name lookup is forced here.
        If txtLegajo.Focused Then
            txtLegajo_LostFocus(txtLegajo, EventArgs.Empty)
        End If
        If txtNombre.Text = "" Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtPrecio.Text) Then
            MessageBox.Show("Importe incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPrecio.Focus()
            Exit Sub
        Else
        End If
        ' Skipped whenever txtLegajo is disabled.
        If txtLegajo.Enabled AndAlso oLEGAJOS_CONCEPTOS_FIJOS.EXISTE_LEGAJOS_CONCEPTOS_FIJOS_PRECIO(Long.Parse(txtLegajo.Text), codigo) Then
            MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If
        If Not oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If
        ' Hide rather than Close keeps the instance and its field values available after the
        ' dialog returns.
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub txtComentarios_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComentarios.GotFocus
        txtComentarios.SelectAll()
    End Sub

    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Otros)
    End Sub

    Private Sub txtPrecio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrecio.LostFocus
        If IsNumeric(txtPrecio.Text) Then
            ' Keeps at least two and at most ten decimals, e.g. 12.5 becomes 12.50 and 3.1234567
            ' stays 3.1234567.
            txtPrecio.Text = Format(Decimal.Parse(txtPrecio.Text), "0.00########")
        End If
    End Sub

    Private Sub frmPersonalConceptosFijosPrecio_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F12 on the form runs the same validation and save path as the Grabar button.
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub

    Private Sub cmdBuscarLegajo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBuscarLegajo.Click
        Dim legajo As Long = BuscarLegajo(True, False)
        ' A result of 0 is treated as no legajo chosen, leaving the fields untouched.
        If legajo <> 0 Then
            txtLegajo.Text = legajo.ToString
            txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(legajo)
            txtLegajo.Focus()
            ' Focusing the legajo box and then tabbing away moves the cursor to the next field.
            SendTab()
        End If
    End Sub
End Class
