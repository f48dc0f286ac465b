' Dialog that collects a legajo number, a value and comments for one concept in a settlement
' period, checks them, and hides itself so the calling code can read the fields. The caller sets
' periodo and codigo before showing it. For the duplicate check, periodo is split into year, month
' and liquidation by BrimeLin.Module1 helpers. Once the form is hidden, cancelado is False only if
' Grabar passed every check; it stays True if the user cancelled or closed the window.
Imports BrimeLin

Public Class frmMovimientosPeriodosLiquidacionLegajosConceptosValido

    Public periodo As String
    Public cancelado As Boolean = True 'se pone como true para el caso de que se aborte la carga mediante la X de la ventana 
    Public codigo As Integer

    Private Sub txtLegajo_GotFocus(sender As Object, e As EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub

    Private Sub txtLegajo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' The name is cleared first, so a non-numeric or unknown legajo leaves txtNombre empty, and
    ''' cmdGrabar_Click treats that as a nonexistent code.
    ''' </summary>
    Private Sub txtLegajo_LostFocus(sender As Object, e As EventArgs) Handles txtLegajo.LostFocus
        txtNombre.Text = ""

        If IsNumeric(txtLegajo.Text) Then
            If oLEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) Then
                txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo.Text))
            End If
        End If
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        ' Pressing F12 while still in txtLegajo raises no LostFocus, so the name lookup is run
        ' here by hand before txtNombre is tested.
        If txtLegajo.Focused Then
            txtLegajo_LostFocus(txtLegajo, EventArgs.Empty)
        End If

        If txtNombre.Text = "" Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()

            Exit Sub
        End If

        If txtValido.Text = "" Then
            MessageBox.Show("Seleccione un valor para el campo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtValido.Focus()

            Exit Sub
        End If

        ' The duplicate check for period, legajo and codigo runs only while txtLegajo is enabled;
        ' when the field is disabled, it is skipped.
        If txtLegajo.Enabled Then
            If oLIQUIDACIONES_LEGAJOS_CONCEPTOS.EXISTE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO(BrimeLin.Module1.GetAnioPeriodo(periodo), BrimeLin.Module1.GetMesPeriodo(periodo), BrimeLin.Module1.GetLiquidacionPeriodo(periodo), Long.Parse(txtLegajo.Text), codigo) Then
                MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLegajo.Focus()

                Exit Sub
            End If
        End If

        ' A legajo that exists but is not active is refused.
        If oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) = False Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()

            Exit Sub
        End If

        ' Hide rather than Close keeps the form and its fields available for the caller to read
        ' after the dialog returns.
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub frmMovimientosConceptosVariablesValido_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub

    Private Sub frmMovimientosConceptosVariablesInclusion_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub txtInclusion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValido.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdBuscarLegajo_Click(sender As Object, e As EventArgs) Handles cmdBuscarLegajo.Click
        Dim legajo As Long = mBusarLegajo.BuscarLegajo(True, False)
        ' A result of 0 is treated as no selection and leaves the fields untouched.
        If legajo <> 0 Then
            txtLegajo.Text = legajo.ToString
            txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(legajo)
            txtLegajo.Focus()
            SendTab()
        End If
    End Sub

    Private Sub txtLegajo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLegajo.KeyDown
        ' F3 in the legajo box opens the same search as the button.
        If e.KeyCode = Keys.F3 Then
            cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub

    Private Sub txtComentarios_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

End Class
