''' <summary>
''' Code and description of one partition of an area. The caller stores them under its own area
''' code once cancelado is False.
''' </summary>
Public Class frmArchivosAreasParticiones
    ''' <summary>
    ''' Starts True, so closing the dialog any way other than Aceptar reads as cancelled to the
    ''' caller.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub txtCodigo_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo.GotFocus
        txtCodigo.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDescripcion_GotFocus(sender As Object, e As EventArgs) Handles txtDescripcion.GotFocus
        txtDescripcion.SelectAll()
    End Sub

    Private Sub txtDescripcion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescripcion.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' The caller reads the code with Int16.Parse.
        Dim codigo As Short
        ' Only 1 to 32767 passes: TryParse rejects empty, non-numeric and out-of-range text such
        ' as "40000", and zero or negative codes are also refused.
        If Not Short.TryParse(txtCodigo.Text, codigo) OrElse codigo <= 0 Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If
        ' Trim makes a description of only spaces count as empty.
        If txtDescripcion.Text.Trim = "" Then
            MessageBox.Show("Ingrese la descripción.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDescripcion.Focus()
            Exit Sub
        End If
        cancelado = False
        ' Hide ends ShowDialog but keeps the text boxes alive, so the caller can still read both
        ' values.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ' Reset here in case an earlier Aceptar on this same instance left it False.
        cancelado = True
        Me.Hide()
    End Sub
End Class
