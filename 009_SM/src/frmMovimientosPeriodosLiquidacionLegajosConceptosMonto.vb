' Dialog for entering an amount for one employee number (legajo) under a settlement period and
' concept code. The caller sets periodo and codigo before showing it. Saving validates the number,
' the amount, duplicates and whether the employee is still active, then hides the form with
' cancelado False. The entered values stay in the text boxes for the caller to read.
Imports BrimeLin
Imports BrimeLin.Module1
Public Class frmMovimientosPeriodosLiquidacionLegajosConceptosMonto
    Public periodo As String
    ''' <summary>
    ''' Starts True and is only set False once every check in cmdGrabar_Click passes.
    ''' </summary>
    Public cancelado As Boolean = True
    Public codigo As Integer

    Private Sub txtLegajo_GotFocus(sender As Object, e As System.EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub

    Private Sub txtLegajo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtMonto_GotFocus(sender As Object, e As System.EventArgs) Handles txtMonto.GotFocus
        txtMonto.SelectAll()
    End Sub

    Private Sub txtMonto_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtMonto.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    ''' <summary>
    ''' The name box is cleared first, so a non-numeric or unknown number leaves it empty;
    ''' cmdGrabar_Click treats that empty name as "employee not found".
    ''' </summary>
    Private Sub txtLegajo_LostFocus(sender As Object, e As EventArgs) Handles txtLegajo.LostFocus
        txtNombre.Text = ""
        If IsNumeric(Me.txtLegajo.Text) Then
            If oLEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) Then
                txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo.Text))
            End If
        End If
    End Sub

    Private Sub cmdGrabar_Click(sender As System.Object, e As System.EventArgs) Handles cmdGrabar.Click
        ' When F12 saves while focus is still in txtLegajo, LostFocus has not fired yet, so the
        ' name lookup is run here to match the typed number.
        If txtLegajo.Focused Then
            txtLegajo_LostFocus(sender, e)
        End If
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
        ' The duplicate check runs only while txtLegajo is enabled; with it disabled, an existing
        ' record for the same period, employee and concept is not rejected.
        If txtLegajo.Enabled Then
            ' periodo is split by the helpers into year, month and settlement number, which
            ' together with employee and codigo identify the record.
            If oLIQUIDACIONES_LEGAJOS_CONCEPTOS.EXISTE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO(GetAnioPeriodo(periodo), GetMesPeriodo(periodo), GetLiquidacionPeriodo(periodo), Long.Parse(txtLegajo.Text), codigo) Then
                MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLegajo.Focus()
                Exit Sub
            End If
        End If

        ' An employee that exists but is not active is rejected as well.
        If Not oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If
        cancelado = False
        ' Hide rather than Close keeps the form and its field values available after it returns.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub cmdBuscarLegajo_Click(sender As System.Object, e As System.EventArgs) Handles cmdBuscarLegajo.Click
        Dim id_sel As Long

        id_sel = BuscarLegajo(True, False)
        ' A result of 0 is treated as no employee selected, leaving the fields unchanged.
        If id_sel <> 0 Then
            txtLegajo.Text = id_sel.ToString()
            txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(id_sel)

            txtLegajo.Focus()
            ' Focus is placed on txtLegajo and then tabbed away, moving on to the next field.
            SendTab()
        End If
    End Sub

    Private Sub txtLegajo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtLegajo.KeyDown
        If e.KeyCode = Keys.F3 Then
            cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' F12 runs the same validation and save path as the save button.
    ''' </summary>
    Private Sub frmMovimientosConceptosVariablesMonto_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub

    Private Sub txtComentarios_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub
End Class
