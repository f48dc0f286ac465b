Imports BrimeLin

''' <summary>
''' One deduction of the concept (cuotas médicas, donaciones, ...) declared in the F.572 of the
''' legajo for the exercise: who it was paid to and the amount. The caller stores the fields when
''' cancelado is False; on modify it fixes period and CUIT, which identify the row.
''' </summary>
Public Class frmMovimientosF572DeduccionesGeneralesEditar
    Public ejercicio As String
    Public legajo As Long
    Public concepto As String
    Public cancelado As Boolean = True

    Private Sub frmMovimientosF572DeduccionesGeneralesEditar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtLegajo.Text = legajo.ToString & " - " & oLEGAJOS.SELECT_NOMBRE(legajo) & "   Ejercicio " & ejercicio
        GroupBox1.Text = concepto
    End Sub

    Private Sub txtNombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombre.KeyPress, txtDomicilio.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtCUIT_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCUIT.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtMonto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMonto.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtMonto_GotFocus(sender As Object, e As EventArgs) Handles txtMonto.GotFocus
        txtMonto.SelectAll()
    End Sub

    Private Sub txtComentarios_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        ' The period must be a month of the exercise being loaded.
        If Not txtPeriodo.MaskCompleted OrElse Not PeriodoOk(txtPeriodo.Text) OrElse Mid(txtPeriodo.Text, 1, 4) <> ejercicio Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub
        End If
        If Not txtFecha.MaskCompleted OrElse Not IsDate(txtFecha.Text) Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha.Focus()
            Exit Sub
        End If
        If txtNombre.Text.Trim = "" Then
            MessageBox.Show("Ingrese el nombre.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNombre.Focus()
            Exit Sub
        End If
        ' The CUIT is stored as 11 digits; its last digit is the check digit.
        If Not System.Text.RegularExpressions.Regex.IsMatch(txtCUIT.Text, "^[0-9]{11}$") OrElse Not ValidaCUIL(txtCUIT.Text) Then
            MessageBox.Show("CUIT incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCUIT.Focus()
            Exit Sub
        End If
        Dim monto As Decimal
        If Not Decimal.TryParse(txtMonto.Text, monto) Then
            MessageBox.Show("Monto incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtMonto.Focus()
            Exit Sub
        End If
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub
End Class
