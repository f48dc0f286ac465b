' Dialog for entering or editing one concept to include in the active liquidation period (year,
' month and liquidation). The code box looks up the concept's description when it loses focus, or
' fills from the search dialog via F3 or the search button. Grabar (button or F12) checks the
' code, the include choice and, for new entries only, duplicates. It then clears cancelado and
' hides the form, so the caller can still read the fields afterwards.
Imports BrimeLin

Public Class frmMovimientosPeriodosLiquidacionConceptosIncluir
    ''' <summary>
    ''' Stays True unless Grabar passes every check, so closing by Cancelar leaves it True.
    ''' </summary>
    Public cancelado As Boolean = True


    Private Sub txtCodigo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.GotFocus
        txtCodigo.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' A non-numeric code empties the description, which Grabar then rejects as a nonexistent code.
    ''' </summary>
    Private Sub txtCodigo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.LostFocus
        If IsNumeric(txtCodigo.Text) Then
            txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text))
        Else
            txtDescripcion.Text = ""
        End If
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' Repeats the lookup because F12 can trigger Grabar while the code box still has focus, so
        ' the description matches the typed code.
        If txtCodigo.Enabled Then txtCodigo_LostFocus(txtCodigo, EventArgs.Empty)
        If txtDescripcion.Text = "" Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        ' Index 0 counts as no selection made.
        If txtIncluir.SelectedIndex = 0 Then
            MessageBox.Show("Seleccione un valor para el campo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtIncluir.Focus()
            Exit Sub
        End If

        ' A disabled code box means an existing row is being edited, so the duplicate check for
        ' the active period is skipped.
        If txtCodigo.Enabled = True Then
            If EXISTE_LIQUIDACIONES_CONCEPTOS_INCLUIR(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO, Integer.Parse(txtCodigo.Text)) Then
                MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Exit Sub
            End If
        End If

        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.cancelado = True
        Me.Hide()
    End Sub


    Private Sub txtComentarios_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComentarios.GotFocus
        txtComentarios.SelectAll()
    End Sub

    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub frmPersonalConceptosFijosIncluir_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F12 Then cmdGrabar_Click(sender, e)
    End Sub


    Private Sub txtIncluir_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIncluir.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdBuscarConcepto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBuscarConcepto.Click
        ' Shown modally; the code is copied only when the search was not cancelled, and the search
        ' form is disposed either way.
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

    Private Sub txtCodigo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.F3 Then cmdBuscarConcepto_Click(sender, e)

    End Sub
End Class
