Imports BrimeLin

''' <summary>
''' Asks for the concept to copy from. The caller reads
''' txtCodigo and cancelado after the dialog is hidden.
''' </summary>
Public Class frmLegajosConceptosFijosPorConcepto_DialogoCopiar_vigencia
    ''' <summary>
    ''' True unless Aceptar passes its checks, so any other way out reads as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub txtCodigo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.GotFocus
        txtCodigo.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.F3 Then cmdBuscarConcepto_Click(sender, e)
    End Sub

    Private Sub txtCodigo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.LostFocus
        txtDescripcion.Text = ""
        If Integer.TryParse(txtCodigo.Text, Nothing) AndAlso oCONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) Then
            txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text))
        End If
    End Sub

    Private Sub cmdBuscarConcepto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarConcepto.Click
        With frmBuscarConceptos1
            .ShowDialog()
            If Not .cancelado Then
                txtCodigo.Text = .codigo.ToString
                txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(.codigo)
                txtCodigo.Focus()
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        If Not Integer.TryParse(txtCodigo.Text, Nothing) OrElse Not oCONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        cancelado = False
        ' Hidden, not closed: the caller still reads the fields.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub frmLegajosConceptosFijosPorConcepto_DialogoCopiar_vigencia_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview is on, so F12 accepts from any control.
        If e.KeyCode = Keys.F12 Then cmdAceptar_Click(sender, e)
    End Sub
End Class
