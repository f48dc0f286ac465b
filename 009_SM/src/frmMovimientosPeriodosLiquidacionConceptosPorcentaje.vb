' A modal entry dialog for one concept code, a percentage and a comment, which the caller reads
' after it hides. Typing the code, or picking it through the search dialog, fills the description
' through the concepts lookup. Saving validates the code, the percentage and duplicates before it
' hides the form and marks it not cancelled.
Imports BrimeLin

Public Class frmMovimientosPeriodosLiquidacionConceptosPorcentaje
    ''' <summary>
    ''' Starts True and is set False only on a successful save, so any other way out counts as
    ''' cancelled.
    ''' </summary>
    Public cancelado As Boolean = True


    Private Sub txtCodigo_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo.GotFocus
        txtCodigo.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtPorcentaje_GotFocus(sender As Object, e As EventArgs) Handles txtPorcentaje.GotFocus
        txtPorcentaje.SelectAll()
    End Sub

    Private Sub txtPorcentaje_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPorcentaje.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtCodigo_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo.LostFocus
        If IsNumeric(txtCodigo.Text) Then
            txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(txtCodigo.Text)
        Else
            txtDescripcion.Text = ""
        End If
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        ' Repeats the lookup so the description matches the code even when focus never left the
        ' code box, as when F12 is pressed there.
        If txtCodigo.Enabled = True Then
            txtCodigo_LostFocus(sender, e)
        End If

        ' An empty description means the code was not numeric or the lookup returned nothing.
        If txtDescripcion.Text = "" Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        If IsNumeric(txtPorcentaje.Text) = False Then
            MessageBox.Show("Importe incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPorcentaje.Focus()
            Exit Sub
        End If

        ' The duplicate check for the active year, month and liquidation runs only while the code
        ' is editable.
        If txtCodigo.Enabled = True Then
            If mPeriodosLiquidacionConceptos.EXISTE_LIQUIDACIONES_CONCEPTOS_PORCENTAJE(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO, CInt(txtCodigo.Text)) = True Then
                MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Exit Sub
            End If
        End If

        cancelado = False

        ' Hiding rather than closing keeps the field values readable by the caller.
        Me.Hide()

    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Me.cancelado = True
        Me.Hide()
    End Sub

    Private Sub txtComentarios_GotFocus(sender As Object, e As EventArgs) Handles txtComentarios.GotFocus
        txtComentarios.SelectAll()
    End Sub

    Private Sub txtComentarios_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdBuscarConcepto_Click(sender As Object, e As EventArgs) Handles cmdBuscarConcepto.Click
        With My.Forms.frmBuscarConceptos1
            .ShowDialog()

            If .cancelado = False Then
                txtCodigo.Text = .codigo.ToString
                txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(.codigo)
                txtCodigo.Focus()
            End If

            ' Closing and disposing the default instance lets the next access through My.Forms
            ' create a fresh dialog.
            .Close()
            .Dispose()
        End With
    End Sub

    Private Sub txtPorcentaje_LostFocus(sender As Object, e As EventArgs) Handles txtPorcentaje.LostFocus
        If IsNumeric(txtPorcentaje.Text) Then
            ' Keeps two to ten decimals, so "12.5" becomes "12.50" and "0.123456" stays as typed.
            txtPorcentaje.Text = Format(CDec(txtPorcentaje.Text), "0.00########")
        End If
    End Sub

    Private Sub txtCodigo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.F3 Then
            cmdBuscarConcepto_Click(sender, e)
        End If
    End Sub

    Private Sub frmPersonalConceptosFijosPorcentaje_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' F12 on the form acts as the save button.
            Case = Keys.F12
                cmdGrabar_Click(sender, e)
        End Select
    End Sub
End Class
