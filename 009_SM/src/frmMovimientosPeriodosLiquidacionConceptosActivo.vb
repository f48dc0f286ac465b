' Runs a dialog for choosing a concept code for the active liquidation period, with the result
' read back from the public cancelado flag. The code box accepts only integer keys and fills the
' description on LostFocus, or from the search dialog opened by the button or F3. Saving, by
' button or F12, refreshes that lookup, rejects an unknown code, and while the code box is enabled
' also rejects a code already present for the active year, month and liquidation. Both buttons
' hide the form rather than close it, so its fields and cancelado can still be read afterwards.
Option Strict Off
Option Explicit On

Public Class frmMovimientosPeriodosLiquidacionConceptosActivo
    ''' <summary>
    ''' Starts as True, so any way the dialog ends other than a save that passes both checks reads
    ''' as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub txtCodigo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.GotFocus
        Me.txtCodigo.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.LostFocus
        If IsNumeric(txtCodigo.Text) Then
            ' An empty description returned here is what cmdGrabar_Click takes to mean the code
            ' does not exist.
            txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text))
        Else
            txtDescripcion.Text = ""
        End If
    End Sub


    Private Sub cmdGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' Refreshes the description for a code typed here, since F12 may arrive without a
        ' LostFocus.
        If txtCodigo.Enabled Then txtCodigo_LostFocus(sender, e)
        If txtDescripcion.Text = "" Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If
        ' Skipped when txtCodigo is disabled, so a code that can't be edited here is not checked
        ' against existing rows.
        If txtCodigo.Enabled AndAlso EXISTE_LIQUIDACIONES_CONCEPTOS_ACTIVO(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO, Integer.Parse(txtCodigo.Text)) Then
            MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        ' Cleared only after both checks pass; each failure returns focus to the code box and
        ' leaves the flag as it was.
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub txtComentarios_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComentarios.GotFocus
        Me.txtComentarios.SelectAll()
    End Sub

    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdBuscarConcepto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarConcepto.Click
        ' The search form's cancelado and codigo are read before it is closed and disposed.
        With frmBuscarConceptos1
            .ShowDialog()
            If Not .cancelado Then
                Me.txtCodigo.Text = .codigo.ToString()
                Me.txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(.codigo)
                Me.txtCodigo.Focus()
            End If
            .Close()
            .Dispose()
        End With
    End Sub
    Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.F3 Then cmdBuscarConcepto_Click(sender, e)
    End Sub
    Private Sub frmPersonalConceptosFijosImporte_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Runs the same checks as the button, including the lookup refresh.
        If e.KeyCode = Keys.F12 Then cmdGrabar_Click(sender, e)
    End Sub
End Class
