' A dialog that takes a legajo number and an inclusion value for concept codigo in liquidation
' period periodo, and validates them before it hides itself. The caller sets periodo and codigo,
' shows the form, and then reads cancelado to learn whether the entry was accepted. The legajo's
' name in txtNombre is the shared state: txtLegajo_LostFocus fills it, and cmdGrabar_Click treats
' an empty name as an unknown legajo.
Imports BrimeLin

Partial Public Class frmMovimientosPeriodosLiquidacionLegajosConceptosIncluir

    Public periodo As String
    Public codigo As Integer
    ''' <summary>
    ''' Starts as True, so the form reads as cancelled unless the save checks all pass.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub txtLegajo_GotFocus(sender As Object, e As EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub

    Private Sub txtLegajo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLegajo.KeyDown
        If e.KeyCode = Keys.F3 Then cmdBuscarLegajo_Click(sender, e)


    End Sub

    Private Sub txtLegajo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtLegajo_LostFocus(sender As Object, e As EventArgs) Handles txtLegajo.LostFocus

        ' The name is cleared first, so a non-numeric or unknown legajo leaves it empty, and
        ' saving is then rejected.
        txtNombre.Text = ""

        If IsNumeric(txtLegajo.Text) Then
            If oLEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) Then txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo.Text))
        End If

    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdGrabar.Click

        ' F12 can arrive before txtLegajo loses focus, so the name is refreshed here first.
        If txtLegajo.Focused Then txtLegajo_LostFocus(sender, e)

        If txtNombre.Text = "" Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        If txtIncluir.Text = "" Then
            MessageBox.Show("Seleccione un valor para el campo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtIncluir.Focus()
            Exit Sub
        End If

        ' The duplicate check runs only while txtLegajo is enabled; when it is disabled, the check
        ' is skipped.
        If txtLegajo.Enabled Then
            ' The period string is split into year, month and liquidation. Together with the
            ' legajo and codigo, these form the key that is checked for an existing inclusion.
            If oLIQUIDACIONES_LEGAJOS_CONCEPTOS.EXISTE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR(GetAnioPeriodo(periodo), GetMesPeriodo(periodo), GetLiquidacionPeriodo(periodo), Long.Parse(txtLegajo.Text), codigo) Then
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
        ' Hiding instead of closing keeps the form instance alive, so the caller can still read
        ' cancelado and the text fields.
        Me.Hide()

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click

        cancelado = True

        Me.Hide()

    End Sub

    Private Sub frmMovimientosConceptosVariablesInclusion_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then cmdGrabar_Click(sender, e)
    End Sub

    Private Sub frmMovimientosConceptosVariablesInclusion_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub txtInclusion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIncluir.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdBuscarLegajo_Click(sender As Object, e As EventArgs) Handles cmdBuscarLegajo.Click

        Dim legajo = BuscarLegajo(True, False)

        ' A zero result from the search leaves the fields as they were.
        If legajo <> 0 Then
            txtLegajo.Text = legajo.ToString()
            txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(legajo)
            txtLegajo.Focus()
            ' Focus goes back to the legajo box, and then a tab moves it to the next control.
            SendTab()
        End If

    End Sub

    Private Sub txtComentarios_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub
End Class
