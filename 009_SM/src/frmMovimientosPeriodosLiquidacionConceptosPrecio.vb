' Dialog that collects a concept code, a price and comments for the active year, month and
' liquidation. A code lookup fills the description box, and saving treats an empty description as
' an unknown code. Saving also checks the price and rejects a code that already has a price for
' the active period. Both buttons set cancelado and hide the form rather than closing it, so the
' flag and the entered values stay readable afterwards.
Imports BrimeLin
Imports mPeriodosLiquidacionConceptos
Public Class frmMovimientosPeriodosLiquidacionConceptosPrecio
    ''' <summary>
    ''' Starts True, so a dialog dismissed without either button reads as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub txtCodigo_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo.GotFocus
        txtCodigo.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtPrecio_GotFocus(sender As Object, e As EventArgs) Handles txtPrecio.GotFocus
        txtPrecio.SelectAll()
    End Sub

    Private Sub txtPrecio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPrecio.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtCodigo_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo.LostFocus
        ' A code that isn't numeric clears the description, and saving then reports it as a
        ' nonexistent code.
        If IsNumeric(txtCodigo.Text) Then
            txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text))
        Else
            txtDescripcion.Text = ""
        End If
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        ' Repeats the lookup because the code may have been typed without leaving the box, as when
        ' F12 saves from inside it. When the code box is disabled the code can't change, so the
        ' lookup is skipped.
        If txtCodigo.Enabled Then txtCodigo_LostFocus(sender, e)
        If txtDescripcion.Text = "" Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        If IsNumeric(txtPrecio.Text) = False Then
            MessageBox.Show("Importe incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPrecio.Focus()
            Exit Sub
        End If

        ' The duplicate check also runs only while the code can be edited.
        If txtCodigo.Enabled Then
            If EXISTE_LIQUIDACIONES_CONCEPTOS_PRECIO(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO, Integer.Parse(txtCodigo.Text)) = True Then
                MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Exit Sub
            End If
        End If

        cancelado = False
        Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub txtComentarios_GotFocus(sender As Object, e As EventArgs) Handles txtComentarios.GotFocus
        txtComentarios.SelectAll()
    End Sub

    Private Sub txtComentarios_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdBuscarConcepto_Click(sender As Object, e As EventArgs) Handles cmdBuscarConcepto.Click
        With frmBuscarConceptos1
            .ShowDialog()
            ' Only a confirmed search replaces the code and description. The search form is closed
            ' and disposed either way.
            If .cancelado = False Then
                txtCodigo.Text = .codigo.ToString
                txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(.codigo)
                txtCodigo.Focus()
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    Private Sub txtPrecio_LostFocus(sender As Object, e As EventArgs) Handles txtPrecio.LostFocus
        ' Shows at least two and at most ten decimals: for example 5 becomes 5.00 and 1.2345 stays
        ' 1.2345.
        If IsNumeric(txtPrecio.Text) Then txtPrecio.Text = Format(Decimal.Parse(txtPrecio.Text), "0.00########")
    End Sub

    Private Sub txtCodigo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo.KeyDown
        ' F3 in the code box opens the concept search.
        If e.KeyCode = Keys.F3 Then cmdBuscarConcepto_Click(sender, e)
    End Sub

    Private Sub frmPersonalConceptosFijosPrecio_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F12 runs the same validation and save as the save button.
        If e.KeyCode = Keys.F12 Then cmdGrabar_Click(sender, e)
    End Sub
End Class
