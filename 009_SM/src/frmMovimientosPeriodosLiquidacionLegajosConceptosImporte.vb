''' <summary>
''' A dialog that collects a legajo and an amount for one concept in a liquidation period, checks
''' them, and reports the outcome through public fields instead of a return value. Here, periodo and
''' codigo are only read, so the caller must set them before Grabar is pressed, and it reads
''' cancelado after the form hides. Name lookup fills txtNombre when the legajo box loses focus or
''' after a search, and saving treats an empty name as a missing legajo. F3 in the legajo box runs
''' the search, and F12 on the form's KeyDown runs the save.
''' </summary>
Public Class frmMovimientosPeriodosLiquidacionLegajosConceptosImporte
    Public periodo As String
    ''' <summary>
    ''' Starts True, so the caller sees a cancellation unless Grabar gets through every check.
    ''' </summary>
    Public cancelado As Boolean = True
    Public codigo As Integer
    Private Sub txtLegajo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub
    Private Sub txtLegajo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtImporte_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporte.GotFocus
        txtImporte.SelectAll()
    End Sub
    Private Sub txtImporte_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
    Private Sub txtLegajo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.LostFocus
        ' Clearing the name first means a non-numeric or unknown legajo leaves txtNombre empty,
        ' which Grabar rejects.
        txtNombre.Text = ""
        If IsNumeric(txtLegajo.Text) Then
            If oLEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) Then
                txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo.Text))
            End If
        End If
    End Sub
    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' Existence is judged by txtNombre, which only the legajo LostFocus and the search fill.
        ' When saving with F12 from the legajo box its LostFocus has not run yet, so run it here.
        If txtLegajo.Focused Then
            txtLegajo_LostFocus(sender, e)
        End If
        If txtNombre.Text = "" Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtImporte.Text) Then
            MessageBox.Show("Importe incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtImporte.Focus()
            Exit Sub
        End If
        ' The duplicate check runs only while the legajo box is enabled. Its key is the year,
        ' month and liquidation parsed from periodo, plus the legajo and codigo.
        If txtLegajo.Enabled Then
            If oLIQUIDACIONES_LEGAJOS_CONCEPTOS.EXISTE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE(GetAnioPeriodo(periodo), GetMesPeriodo(periodo), GetLiquidacionPeriodo(periodo), Long.Parse(txtLegajo.Text), codigo) Then
                MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLegajo.Focus()
                Exit Sub
            End If
        End If
        ' A legajo that exists but is not active is still rejected.
        If Not oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If
        ' Hiding rather than closing keeps the text boxes readable by the caller.
        cancelado = False
        Me.Hide()
    End Sub
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub
    Private Sub cmdBuscarLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarLegajo.Click
        ' A return of 0 is treated as no selection. Otherwise SendTab moves focus on from
        ' txtLegajo, so its LostFocus looks up the name again.
        Dim Legajo As Long = BuscarLegajo(True, False)
        If Legajo <> 0 Then
            Me.txtLegajo.Text = Legajo.ToString
            Me.txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(Legajo)
            Me.txtLegajo.Focus()
            SendTab()
        End If
    End Sub
    Private Sub txtLegajo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLegajo.KeyDown
        If e.KeyCode = Keys.F3 Then
            cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub
    Private Sub frmMovimientosPeriodosLiquidacionLegajosConceptosImporte_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub

    Private Sub txtImporte_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporte.LostFocus
        If IsNumeric(txtImporte.Text) Then
            ' For example, 5 becomes 5.00 and 1.23456 stays 1.23456: at least two decimals and at
            ' most ten.
            txtImporte.Text = Format(Decimal.Parse(txtImporte.Text), "0.00########")
        End If
    End Sub

    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub
End Class
