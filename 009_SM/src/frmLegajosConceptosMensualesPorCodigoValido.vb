''' <summary>
''' Collects a legajo number and a value for a monthly concept in a dialog, and reports the outcome
''' through the public cancelado flag rather than a dialog result. The caller sets anio, mes and
''' codigo beforehand, as they feed the duplicate check. cmdGrabar_Click relies on txtNombre having
''' been filled by the lookup done when leaving txtLegajo or by the search button. Only when every
''' check passes does it clear cancelado. Both buttons hide the form instead of closing it, so the
''' caller can still read the entered fields.
''' </summary>
Public Class frmLegajosConceptosMensualesPorCodigoValido
    Public anio As Short
    Public mes As Short
    ''' <summary>
    ''' Starts True, so any way of leaving the form other than a successful save reads as cancelled.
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
        ' Clearing first means a non-numeric or unknown legajo leaves the name empty, which
        ' cmdGrabar_Click treats as "Código inexistente".
        txtNombre.Text = ""
        If IsNumeric(txtLegajo.Text) = True Then
            If BrimeLin.oLEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) = True Then
                txtNombre.Text = BrimeLin.oLEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo.Text))
            End If
        End If
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        If txtNombre.Text = "" Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Return
        End If
        If txtValido.Text = "" Then
            MessageBox.Show("Seleccione un valor para el campo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtValido.Focus()
            Return
        End If
        ' With txtLegajo disabled the duplicate check is skipped, so an existing legajo, anio, mes
        ' and codigo combination passes.
        If txtLegajo.Enabled = True Then
            If BrimeLin.oLEGAJOS_CONCEPTOS_MENSUALES_VALIDO.EXISTE_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO(Long.Parse(txtLegajo.Text), anio, mes, codigo) Then
                MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLegajo.Focus()
                Return
            End If
        End If
        ' A non-empty txtNombre only comes from a numeric, existing legajo, so Long.Parse gets a
        ' valid number here.
        If BrimeLin.oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) = False Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Return
        End If
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub frmMovimientosConceptosVariablesValido_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            ' F12 saves without moving focus, so LostFocus has not run yet; calling it refreshes
            ' the name from the current text before validation.
            If txtLegajo.Focused Then
                txtLegajo_LostFocus(txtLegajo, EventArgs.Empty)
            End If
            cmdGrabar_Click(sender, e)
        End If
    End Sub

    Private Sub frmMovimientosConceptosVariablesInclusion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub txtInclusion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValido.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdBuscarLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarLegajo.Click
        Dim legajo_buscado As Long
        legajo_buscado = BuscarLegajo(True, False)
        ' BuscarLegajo returning zero means nothing was chosen, and the fields stay untouched.
        If legajo_buscado <> 0 Then
            txtLegajo.Text = legajo_buscado.ToString
            txtNombre.Text = BrimeLin.oLEGAJOS.SELECT_NOMBRE(legajo_buscado)
            txtLegajo.Focus()
            SendTab()
        End If
    End Sub

    Private Sub txtLegajo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLegajo.KeyDown
        ' F3 in the legajo field opens the same search as the button.
        If e.KeyCode = Keys.F3 Then
            cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub

    Private Sub txtComentarios_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub
End Class
