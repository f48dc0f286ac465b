''' <summary>
''' Collects a concept code and a price for one legajo in a modal dialog and hands them back without
''' saving them. The caller sets legajo, which keys the duplicate check. After ShowDialog returns,
''' the caller reads cancelado and the text boxes. Leaving the code box, or picking from the search,
''' fills the description that saving treats as proof the code exists. Saving stops at the first
''' failed check and puts the focus on the faulty box.
''' </summary>
Public Class frmPersonalConceptosFijosPorLegajoPrecio

    ''---------------------------------------------------------------------------------------------------
    '' Campos del formulario
    ''---------------------------------------------------------------------------------------------------
    Public legajo As Long
    ''' <summary>
    ''' True unless Grabar passes every check, so any other way out reads as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True

#Region "Código"
    Private Sub txtCodigo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigo.GotFocus
        Me.txtCodigo.SelectAll()
    End Sub
    Private Sub txtCodigo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        ' cmdGrabar_Click still tests the code with IsNumeric on its own, whatever this keystroke
        ' filter lets through.
        Call KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtCodigo_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigo.LostFocus
        ' Every exit from the box redoes the lookup, so the description matches the code last
        ' left: 12 looks up concept 12, while empty or non-numeric text clears it and a later save
        ' fails.
        If IsNumeric(txtCodigo.Text) Then
            txtDescripcion.Text = BrimeLin.oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text))
        Else
            txtDescripcion.Text = ""
        End If
    End Sub
    Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.F3 Then
            Me.cmdBuscarConcepto_Click(sender, e)
        End If
    End Sub
#End Region

#Region "Campos"
    Private Sub txtPrecio_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrecio.GotFocus
        Me.txtPrecio.SelectAll()
    End Sub
    Private Sub txtPrecio_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrecio.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
    Private Sub txtPrecio_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrecio.LostFocus
        ' Keeps at least two and up to ten decimals: 5 becomes 5.00 and 1.5 becomes 1.50;
        ' non-numeric text is left for the save check to reject.
        If IsNumeric(txtPrecio.Text) Then txtPrecio.Text = Format(Decimal.Parse(txtPrecio.Text), "0.00########")
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' The description is filled only by the code lookup or the search, so empty means the
        ' code was not found.
        If txtDescripcion.Text = "" OrElse Not IsNumeric(txtCodigo.Text) Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtCodigo.Focus()
            Exit Sub
        End If

        ' Any numeric text passes, zero included; no range is enforced on the price.
        If Not IsNumeric(txtPrecio.Text) Then
            MessageBox.Show("Precio incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtPrecio.Focus()
            Exit Sub
        End If

        ' The duplicate check for this legajo and code runs only while the code box is enabled.
        If txtCodigo.Enabled Then
            If BrimeLin.oLEGAJOS_CONCEPTOS_FIJOS.EXISTE_LEGAJOS_CONCEPTOS_FIJOS_PRECIO(legajo, Integer.Parse(txtCodigo.Text)) Then
                MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Exit Sub
            End If
        End If
        ' The only line that sets False, reached after every check has passed.
        cancelado = False

        ' Hidden, not closed: the caller reads the fields after ShowDialog returns.
        Me.Hide()
    End Sub
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' Set again because a hidden form keeps its state, so a reused instance could still hold
        ' False from an earlier save.
        cancelado = True
        Me.Hide()
    End Sub
    Private Sub txtComentarios_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComentarios.GotFocus
        Me.txtComentarios.SelectAll()
    End Sub
    Private Sub txtComentarios_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Otros)
    End Sub
#End Region

    Private Sub frmPersonalConceptosFijosPorLegajoPrecio_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview is on, so F12 saves from any control.
        If e.KeyCode = Keys.F12 Then
            Me.cmdGrabar_Click(sender, e)
        End If
    End Sub

    Private Sub cmdBuscarConcepto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarConcepto.Click
        With frmBuscarConceptos1
            ' The search is modal, so the lines below run after it closes; the concept is copied
            ' only if the search was not cancelled.
            .ShowDialog()
            If Not .cancelado Then
                txtCodigo.Text = .codigo.ToString
                txtDescripcion.Text = BrimeLin.oCONCEPTOS.SELECT_DESCRIPCION(.codigo)
                ' With the focus back on the code box, leaving it later reruns the lookup for the
                ' picked code.
                txtCodigo.Focus()
            End If
            .Close()
            .Dispose()
        End With
    End Sub
End Class
