''' <summary>
''' A new SICOSS situation of the legajo: date from which it applies, code and detail.
''' </summary>
Public Class frmPersonalLegajosSicossSituacion2
    Public legajo As Long
    ''' <summary>
    ''' Starts True so that closing the window any way other than Aceptar reads as cancelled to the
    ''' caller; only cmdAceptar_Click sets it to False, and only after both the date and the code
    ''' pass their checks.
    ''' </summary>
    Public Cancelado As Boolean = True

    Private Sub frmPersonalLegajosSicossSituacion2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The caller must set legajo before the form loads, because Load shows that number
        ' followed by the name looked up for it.
        txtLegajo.Text = legajo.ToString & " - " & BrimeLin.oLEGAJOS.SELECT_NOMBRE(legajo)
    End Sub

    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDetalle_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDetalle.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' The caller parses the date with Date.Parse and the code with Short.Parse.
        Dim fecha As Date
        ' A completed mask can still hold an impossible day such as 31/02, so TryParse is also
        ' needed to keep the caller's Date.Parse from throwing.
        If Not txtFecha.MaskCompleted OrElse Not Date.TryParse(txtFecha.Text, fecha) Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha.Focus()
            Exit Sub
        End If
        Dim codigo As Short
        ' TryParse fails on empty text or values above 32767, and negatives are refused here, so
        ' the caller's Short.Parse always gets a non-negative short.
        If Not Short.TryParse(txtCodigo.Text, codigo) OrElse codigo < 0 Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If
        Cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Cancelado = True
        Me.Hide()
    End Sub
End Class
