' Collects one legajo number and an include value for the year, month and code that the caller
' puts in anio, mes and codigo. It then hides itself so the caller can read cancelado and the
' fields. Saving re-runs the name lookup and rejects an unknown number or an empty include field.
' It checks for a duplicate only while txtLegajo is enabled, and refuses a legajo that
' SELECT_ACTIVO reports as inactive.
Imports BrimeLin

Public Class frmLegajosConceptosMensualesPorCodigoIncluir

    Public anio As Int16
    Public mes As Int16
    Public codigo As Integer

    ''' <summary>
    ''' Starts as True, so the caller sees a cancel unless a save passes every check in
    ''' cmdGrabar_Click.
    ''' </summary>
    Public cancelado As Boolean = True


    Private Sub txtLegajo_GotFocus(sender As Object, e As System.EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub

    Private Sub txtLegajo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtLegajo.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.F3 Then
            ' F3 in the number box opens the same search as the button.
            cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub

    Private Sub txtLegajo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtLegajo_LostFocus(sender As Object, e As System.EventArgs) Handles txtLegajo.LostFocus
        ' Clearing the name first means an unparsable or unknown number leaves it empty, which
        ' cmdGrabar_Click treats as an invalid code.
        txtNombre.Text = ""
        If IsNumeric(txtLegajo.Text) AndAlso oLEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) Then
            txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo.Text))
        End If
    End Sub

    Private Sub cmdGrabar_Click(sender As System.Object, e As System.EventArgs) Handles cmdGrabar.Click
        '-------------------------------------
        '   CONTROLES OBLIGATORIOS
        '-------------------------------------
        txtLegajo_LostFocus(sender, e)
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
        '-------------------------------------
        '   CONTROLES AUTOMATICOS
        '-------------------------------------
        If txtLegajo.Enabled AndAlso oLEGAJOS_CONCEPTOS_MENSUALES_INCLUIR.EXISTE_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR(Long.Parse(txtLegajo.Text), anio, mes, codigo) Then
            MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If
        If Not oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If
        cancelado = False
        ' Hide rather than Close keeps the form and its field values readable by the caller after
        ' it returns.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub frmMovimientosConceptosVariablesInclusion_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F12 anywhere on the form runs the same validated save as the button.
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub

    Private Sub frmMovimientosConceptosVariablesInclusion_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub txtIncluir_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtIncluir.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdBuscarLegajo_Click(sender As System.Object, e As System.EventArgs) Handles cmdBuscarLegajo.Click
        Dim legajo As Int64

        legajo = mBusarLegajo.BuscarLegajo(True, False)
        ' A search result of 0 is taken as no selection, and the fields are left untouched.
        If legajo <> 0 Then
            txtLegajo.Text = legajo.ToString
            txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(legajo)
            txtLegajo.Focus()
            Call SendTab()
        End If
    End Sub

    Private Sub txtComentarios_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub
End Class
