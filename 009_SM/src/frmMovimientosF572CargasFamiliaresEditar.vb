''' <summary>
''' One family member declared in the F.572 of the legajo for the exercise. The caller stores the
''' fields when cancelado is False; on modify it fixes DNI and the validity dates, which identify
''' the row.
''' </summary>
Public Class frmMovimientosF572CargasFamiliaresEditar
    ''' <summary>
    ''' Compared as text with the first four characters of the period, so it must hold the year in
    ''' that same form.
    ''' </summary>
    Public ejercicio As String
    Public legajo As Long
    ''' <summary>
    ''' Starts True and turns False only when every check in Grabar passes.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub frmMovimientosF572CargasFamiliaresEditar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The legajo and exercise are shown read-only at load, so both fields must be set before
        ' Show.
        txtLegajo.Text = legajo.ToString & " - " & BrimeLin.oLEGAJOS.SELECT_NOMBRE(legajo) & "   Ejercicio " & ejercicio
    End Sub

    ''' <summary>
    ''' One handler serves both the name and the relationship box.
    ''' </summary>
    Private Sub txtNombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombre.KeyPress, txtParentesco.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtDNI_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDNI.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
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
        ' Only 6 to 11 digits with no separators pass. For example, "12345678" is accepted and
        ' "12.345.678" is refused.
        If Not System.Text.RegularExpressions.Regex.IsMatch(txtDNI.Text, "^[0-9]{6,11}$") Then
            MessageBox.Show("Documento incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDNI.Focus()
            Exit Sub
        End If
        ' The three date checks share one message, so moving focus to the bad field is what tells
        ' the user which date failed.
        If Not txtNacimiento.MaskCompleted OrElse Not IsDate(txtNacimiento.Text) Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNacimiento.Focus()
            Exit Sub
        End If
        If txtParentesco.Text.Trim = "" Then
            MessageBox.Show("Indique el parentesco.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtParentesco.Focus()
            Exit Sub
        End If
        If Not txtFecha_alta.MaskCompleted OrElse Not IsDate(txtFecha_alta.Text) Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_alta.Focus()
            Exit Sub
        End If
        If Not txtFecha_baja.MaskCompleted OrElse Not IsDate(txtFecha_baja.Text) Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_baja.Focus()
            Exit Sub
        End If
        ' Both dates were already checked with IsDate, so CDate cannot fail here. Only a strictly
        ' earlier baja is rejected, so alta and baja on the same day pass.
        If CDate(txtFecha_baja.Text) < CDate(txtFecha_alta.Text) Then
            MessageBox.Show("La fecha de baja es anterior a la de alta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_baja.Focus()
            Exit Sub
        End If
        ' The checks run top to bottom; the first failure focuses its field and stops, so only one
        ' message shows at a time.
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ' The typed values stay in the boxes; the caller ignores them when this flag is True.
        cancelado = True
        Me.Hide()
    End Sub
End Class
