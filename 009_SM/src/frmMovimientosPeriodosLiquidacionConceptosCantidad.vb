' Dialog for entering a concept code, a quantity and comments for the active year, month and
' liquidation, reporting the result through the public cancelado flag. The code can be typed or
' picked with F3, and leaving the code box looks up its description. Grabar, or F12 anywhere on
' the form, runs the same validation before hiding the form. The duplicate check runs only while
' the code box is enabled.
Imports BrimeLin

Public Class frmMovimientosPeriodosLiquidacionConceptosCantidad
    ''' <summary>
    ''' Starts True, so the dialog counts as cancelled unless a fully validated Grabar sets it
    ''' False.
    ''' </summary>
    Public cancelado As Boolean = True

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub txtCodigo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.GotFocus
        txtCodigo.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.F3 Then
            ' F3 opens the concept search dialog, the same path as the search button.
            cmdBuscarConcepto_Click(sender, e)
        End If
    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    Private Sub txtPrecio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.GotFocus
        txtCantidad.SelectAll()
    End Sub

    Private Sub txtPrecio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCantidad.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub

    Private Sub txtCodigo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.LostFocus
        If IsNumeric(txtCodigo.Text) Then
            ' An empty description is what cmdGrabar treats as an unknown code, so a lookup that
            ' returns nothing blocks saving.
            txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text))
        Else
            txtDescripcion.Text = ""
        End If
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' Checks run in order (code, then quantity, then duplicate), and each failure refocuses
        ' the offending box and stops.
        If txtDescripcion.Text = "" OrElse Not IsNumeric(txtCodigo.Text) Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtCodigo.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtCantidad.Text) Then
            MessageBox.Show("Importe incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtCantidad.Focus()
            Exit Sub
        End If
        ' With the code box disabled the duplicate check is skipped; otherwise a code already
        ' recorded for the active period is rejected.
        If txtCodigo.Enabled Then
            If mPeriodosLiquidacionConceptos.EXISTE_LIQUIDACIONES_CONCEPTOS_CANTIDAD(ANIO_ACTIVADO, _
                                                                                     MES_ACTIVADO, _
                                                                                     LIQUIDACION_ACTIVADO, _
                                                                                     Integer.Parse(txtCodigo.Text)) Then
                MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                txtCodigo.Focus()
                Exit Sub
            End If
        End If

        cancelado = False
        ' Hide rather than Close keeps the form and its values alive after the dialog returns.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub txtComentarios_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComentarios.GotFocus
        txtComentarios.SelectAll()
    End Sub

    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdBuscarConcepto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarConcepto.Click
        Dim oForm As frmBuscarConceptos1
        ' My.Forms returns the default instance. Disposing it afterwards means the next access
        ' creates a fresh search form.
        oForm = My.Forms.frmBuscarConceptos1

        oForm.ShowDialog()

        If oForm.cancelado = False Then
            Me.txtCodigo.Text = oForm.codigo.ToString
            Me.txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(oForm.codigo)
            Me.txtCodigo.Focus()
        End If

        oForm.Close()
        oForm.Dispose()
        oForm = Nothing
    End Sub

    Private Sub txtCantidad_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.LostFocus
        If IsNumeric(txtCantidad.Text) Then
            ' Normalises to at least two and at most ten decimals in the current culture, e.g.
            ' "1.5" becomes "1.50".
            txtCantidad.Text = Format(Decimal.Parse(txtCantidad.Text), "0.00########")

        End If
    End Sub

    Private Sub frmPersonalConceptosFijosCantidad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            ' F12 reuses the full Grabar validation, so keyboard saving follows the same rules as
            ' the button.
            cmdGrabar_Click(sender, e)
        End If
    End Sub
End Class
