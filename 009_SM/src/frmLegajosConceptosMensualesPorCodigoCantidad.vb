' Dialog that collects a legajo and a quantity for the entry set by the public fields anio, mes
' and codigo. The save button validates in a fixed order: the legajo must exist, the quantity must
' be numeric, the record must not be a duplicate (checked only while txtLegajo is enabled), and
' the legajo must be active. Only then is cancelado cleared and the form hidden. Any other exit
' leaves cancelado True.
Imports BrimeLin


Public Class frmLegajosConceptosMensualesPorCodigoCantidad
    Public anio As Short
    Public mes As Short
    Public codigo As Integer
    ''' <summary>
    ''' Starts True so closing the dialog any way other than a successful save reads as cancelled;
    ''' only cmdGrabar_Click sets it False.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub txtLegajo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub

    Private Sub txtLegajo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCantidad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.GotFocus
        txtCantidad.SelectAll()
    End Sub

    Private Sub txtCantidad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCantidad.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtLegajo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.LostFocus
        ' The name is cleared first, so a non-numeric or unknown legajo leaves it empty, and
        ' cmdGrabar_Click treats an empty name as a missing legajo.
        txtNombre.Text = ""
        If IsNumeric(txtLegajo.Text) Then
            If oLEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) Then txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo.Text))
        End If
    End Sub


    Private Sub cmdGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' Repeats the lookup because the typed legajo may have changed without the box losing
        ' focus.
        txtLegajo_LostFocus(sender, e)
        If txtNombre.Text = "" Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        If Not IsNumeric(txtCantidad.Text) Then
            MessageBox.Show("No es un valor válido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCantidad.Focus()
            Exit Sub
        End If

        ' When txtLegajo is disabled, the legajo/anio/mes/codigo combination is not checked
        ' against existing records.
        If txtLegajo.Enabled Then
            If oLEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD.EXISTE_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD(Long.Parse(txtLegajo.Text), anio, mes, codigo) Then
                MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLegajo.Focus()
                Exit Sub
            End If
        End If

        ' An existing legajo that is not active is still rejected, after every other check has
        ' passed.
        If Not oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        ' Hide keeps the instance alive, so cancelado and the text boxes can still be read after
        ' the dialog closes.
        cancelado = False
        Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Hide()
    End Sub

    Private Sub cmdBuscarLegajo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBuscarLegajo.Click
        Dim legajo As Long = mBusarLegajo.BuscarLegajo(True, False)

        ' A return of 0 means no legajo was chosen, and the boxes are left untouched.
        If legajo <> 0 Then
            txtLegajo.Text = legajo.ToString
            txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(legajo)
            txtLegajo.Focus()
            SendTab()
        End If
    End Sub

    Private Sub txtLegajo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLegajo.KeyDown
        ' F3 in the legajo box opens the same search as the button.
        If e.KeyCode = Keys.F3 Then cmdBuscarLegajo_Click(sender, e)
    End Sub

    Private Sub frmMovimientosConceptosVariablesCantidad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F12 runs the same validated save as the Grabar button.
        If e.KeyCode = Keys.F12 Then cmdGrabar_Click(sender, e)
    End Sub

    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub
End Class
