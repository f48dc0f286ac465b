' Dialog that collects a legajo number for one liquidation period and concept. The caller sets
' periodo and codigo, shows the form, and reads cancelado after the form hides itself. Saving,
' through the button or F12, checks three things in order: that the legajo exists, that it is not
' a duplicate (only when adding), and that it is active. F3 opens a search that fills the legajo
' field.
Imports BrimeLin

Public Class frmMovimientosPeriodosLiquidacionLegajosConceptosActivo

    ''' <summary>
    ''' The duplicate check splits this into year, month and liquidation with GetAnioPeriodo,
    ''' GetMesPeriodo and GetLiquidacionPeriodo.
    ''' </summary>
    Public periodo As String
    ''' <summary>
    ''' Starts True, so closing the form any other way reads as cancelled; only a save that passes
    ''' every check sets it False.
    ''' </summary>
    Public cancelado As Boolean = True
    Public codigo As Integer

    Private Sub txtLegajo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.GotFocus

        txtLegajo.SelectAll()

    End Sub

    Private Sub txtLegajo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress

        KeyPressed(e, KeyPressedEnum.Entero)

    End Sub

    Private Sub txtLegajo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.LostFocus

        ' Cleared first, so text that is not numeric or an unknown legajo leaves the name empty,
        ' and cmdGrabar then rejects it.
        txtNombre.Text = ""
        Dim legajo As Long
        If Long.TryParse(txtLegajo.Text, legajo) Then
            If oLEGAJOS.EXISTE(legajo) Then
                txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(legajo)
            End If
        End If

    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click

        If txtLegajo.Enabled Then
            ' F12 can save while focus is still in txtLegajo, so the lookup runs again to keep
            ' txtNombre current.
            txtLegajo_LostFocus(txtLegajo, EventArgs.Empty)
        End If
        If txtNombre.Text = "" Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        ' An enabled txtLegajo marks an add. When editing, the legajo is fixed and the duplicate
        ' check is skipped.
        If txtLegajo.Enabled Then
            'ES UN ALTA, VERIFICO QUE NO EXISTA
            If oLIQUIDACIONES_LEGAJOS_CONCEPTOS.EXISTE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO(GetAnioPeriodo(periodo), GetMesPeriodo(periodo), GetLiquidacionPeriodo(periodo), Long.Parse(txtLegajo.Text), codigo) Then
                MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLegajo.Focus()
                Exit Sub
            End If
        End If

        If oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) = False Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        cancelado = False

        ' Hiding instead of closing keeps the form alive, so the caller can still read cancelado
        ' and the fields.
        Me.Hide()

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click

        cancelado = True
        Me.Hide()

    End Sub

    Private Sub cmdBuscarLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarLegajo.Click

        Dim legajo As Long
        legajo = BuscarLegajo(True, True)
        ' A result of 0 means no legajo was chosen, so the fields stay unchanged.
        If legajo <> 0 Then
            txtLegajo.Text = legajo.ToString
            txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(legajo)
            txtLegajo.Focus()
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

    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub

End Class
