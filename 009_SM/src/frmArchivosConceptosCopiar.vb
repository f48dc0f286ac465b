Imports BrimeLin

''' <summary>
''' Asks for the code and description a concept is copied to. The caller loads the copy into the
''' concept screen, and saving it there creates or replaces the target concept.
''' </summary>
Public Class frmArchivosConceptosCopiar
    Public codigo_desde As Integer
    Public cancelado As Boolean = True

    Private Sub frmArchivosConceptosCopiar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtCodigo_desde.Text = codigo_desde.ToString & " - " & oCONCEPTOS.SELECT_DESCRIPCION(codigo_desde)
        ' The copy starts with the source description; the user usually edits it.
        If txtDescripcion.Text = "" Then txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(codigo_desde)
    End Sub

    Private Sub txtCodigo_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo.GotFocus
        txtCodigo.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDescripcion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescripcion.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        Dim codigo As Integer
        If Not Integer.TryParse(txtCodigo.Text, codigo) OrElse codigo <= 0 Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If
        If codigo = codigo_desde Then
            MessageBox.Show("El concepto no se puede copiar a sí mismo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If
        If txtDescripcion.Text.Trim = "" Then
            MessageBox.Show("Ingrese la descripción.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDescripcion.Focus()
            Exit Sub
        End If
        ' An existing target is replaced when the copy is saved, so that needs a confirmation.
        If oCONCEPTOS.EXISTE(codigo) Then
            If MessageBox.Show("El concepto " & codigo.ToString & " - " & oCONCEPTOS.SELECT_DESCRIPCION(codigo) & " existe y será reemplazado al grabar." & vbCrLf & vbCrLf & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                txtCodigo.Focus()
                Exit Sub
            End If
        End If
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub
End Class
