' Dialog that collects a legajo, a choice in txtValido and comments, checks them against oLEGAJOS
' and oLEGAJOS_CONCEPTOS_FIJOS, and reports the outcome through cancelado. Lookups fill txtNombre,
' and saving treats an empty txtNombre as an unknown legajo. The form is hidden rather than
' closed, so its fields and controls stay readable after it returns.
Imports BrimeLin

Public Class frmLegajosConceptosFijosPorConceptoValido
    'Datos
    Public codigo As Integer
    ''' <summary>
    ''' Starts True, and only a save that passes every check sets it False, so closing the form any
    ''' other way counts as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub txtLegajo_GotFocus(sender As Object, e As System.EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub

    Private Sub txtLegajo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtLegajo.KeyDown
        If e.KeyCode = Keys.F3 Then
            cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub

    Private Sub txtLegajo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' The name is cleared first, so a non-numeric or unknown legajo leaves txtNombre empty for
    ''' cmdGrabar to reject.
    ''' </summary>
    Private Sub txtLegajo_LostFocus(sender As Object, e As System.EventArgs) Handles txtLegajo.LostFocus
        Me.txtNombre.Text = ""
        If IsNumeric(txtLegajo.Text) AndAlso oLEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) Then
            txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo.Text))
        End If
    End Sub

    Private Sub cmdGrabar_Click(sender As System.Object, e As System.EventArgs) Handles cmdGrabar.Click
        'Validaciones
        If txtLegajo.Enabled Then
            ' F12 can start a save without leaving txtLegajo, so the lookup is repeated to refresh
            ' txtNombre.
            txtLegajo_LostFocus(sender, e)
        End If
        If txtNombre.Text = "" Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        ' Index 0 counts as no selection.
        If txtValido.SelectedIndex = 0 Then
            MessageBox.Show("Seleccione un valor para el campo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtValido.Focus()
            Exit Sub
        End If

        ' The duplicate check on the legajo and codigo pair runs only while txtLegajo is editable;
        ' when it is disabled, the check is skipped.
        If txtLegajo.Enabled Then
            If oLEGAJOS_CONCEPTOS_FIJOS.EXISTE_LEGAJOS_CONCEPTOS_FIJOS_VALIDO(Long.Parse(txtLegajo.Text), codigo) Then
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

        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        Me.cancelado = True
        Me.Hide()
    End Sub

    Private Sub txtComentarios_GotFocus(sender As Object, e As System.EventArgs) Handles txtComentarios.GotFocus
        txtComentarios.SelectAll()
    End Sub

    Private Sub txtComentarios_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub frmPersonalConceptosFijosIncluir_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F12 goes through the same checks as the Grabar button.
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub

    Private Sub txtInclusion_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtValido.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdBuscarLegajo_Click(sender As System.Object, e As System.EventArgs) Handles cmdBuscarLegajo.Click
        Dim legajo As Long
        legajo = mBusarLegajo.BuscarLegajo(True, False)
        ' A returned 0 means no legajo was picked, so the fields are left unchanged.
        If legajo <> 0 Then
            Me.txtLegajo.Text = legajo.ToString()
            Me.txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(legajo)
            Me.txtLegajo.Focus()

            Call SendTab()
        End If
    End Sub
End Class
