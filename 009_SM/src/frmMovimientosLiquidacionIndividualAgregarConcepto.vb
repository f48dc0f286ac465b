' Lets the user choose a liquidation concept by code, see its computed importe, porcentaje,
' precio, cantidad and monto, and override any of them by hand before accepting. A valid code,
' typed or picked in the search dialog, loads the result of Clone on the matching entry of
' LansaLin.M_CONCEPTOS.ColeccionConceptosLiquidacion into oConcepto. Each override lives in a
' *_manual field of that concept, where Decimal.MinValue means "not overridden". Habilitaciones
' matches the five text boxes and their clear buttons to those fields, and Recalculo calls
' ResetBuffer and then rewrites all five boxes from the concept. The form hides itself, so the
' caller reads cancelado and oConcepto afterwards.
Imports BrimeLin

Public Class frmMovimientosLiquidacionIndividualAgregarConcepto

    ''' <summary>
    ''' Starts True and only cmdAceptar_Click sets it to False, so leaving the form any other way
    ''' reads as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True
    ''' <summary>
    ''' Stays Nothing until a known code is entered, unless the caller assigns it. The cmdModificar*
    ''' handlers check for Nothing, but Habilitaciones, Recalculo and the cmdBorra* handlers use it
    ''' directly.
    ''' </summary>
    Public oConcepto As LansaLin.ClassConceptoLiquidacion

#Region "Button"
    Private Sub frmMovimientosLiquidacionIndividualAgregarConcepto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Limpiar()
        ' A disabled code box means the caller is editing a concept it supplied, so oConcepto must
        ' already be set here or Habilitaciones fails on Nothing.
        If txtCodigo.Enabled = False Then
            Habilitaciones()
            Recalculo()
        End If
    End Sub

    Private Sub cmdBuscarConcepto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarConcepto.Click
        ' The search form is shown modally, and its cancelado and codigo are read only after
        ' ShowDialog returns. It is closed and disposed whether or not a concept was chosen.
        With frmBuscarConceptos1
            .ShowDialog()
            If .cancelado = False Then
                txtCodigo.Text = .codigo.ToString
                txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(.codigo)
                ' The code box takes focus before SendTab, so if focus then moves on,
                ' txtCodigo_LostFocus runs and loads oConcepto for the chosen code.
                Me.txtCodigo.Focus()
                SendTab()
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    Private Sub txtCodigo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.GotFocus
        With txtCodigo
            .SelectAll()
        End With
    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigo.LostFocus
        ' Cleared first so a non-numeric or unknown code leaves the description blank. oConcepto
        ' is not cleared in that case and keeps any concept loaded earlier.
        txtDescripcion.Text = ""
        If IsNumeric(txtCodigo.Text) AndAlso CDbl(txtCodigo.Text) >= Integer.MinValue AndAlso CDbl(txtCodigo.Text) <= Integer.MaxValue Then
            txtCodigo.Text = CInt(txtCodigo.Text).ToString
            If oCONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) Then
                txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text))
                ' The collection is keyed by the code text, which the line above normalised
                ' through CInt, so "007" is looked up as "7". The range test above keeps CInt from
                ' an OverflowException.
                oConcepto = CType(LansaLin.M_CONCEPTOS.ColeccionConceptosLiquidacion(txtCodigo.Text), LansaLin.ClassConceptoLiquidacion).Clone
                ' Both flags are set to 1 on every concept loaded here. Their effect on the
                ' calculation lies in the concept class.
                oConcepto._activo_manual = 1
                oConcepto._incluir_manual = 1
                ' Habilitaciones runs before Recalculo, so the boxes are enabled or disabled to
                ' match the clone's overrides before their text is refilled.
                Habilitaciones()
                Recalculo()
            End If
        End If

    End Sub

    Private Sub txtImporte_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporte.GotFocus
        txtImporte.SelectAll()
    End Sub

    Private Sub txtImporte_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub

    Private Sub txtPorcentaje_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorcentaje.GotFocus
        txtPorcentaje.SelectAll()
    End Sub

    Private Sub txtPorcentaje_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPorcentaje.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub

    ''' <summary>
    ''' This pair handles txtCantidad, not txtPrecio, so txtCantidad gets two GotFocus and two
    ''' KeyPress handlers doing the same work. txtPrecio is handled by txtPrecio_GotFocus1 and
    ''' txtPrecio_KeyPress1 below.
    ''' </summary>
    Private Sub txtPrecio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.GotFocus
        txtCantidad.SelectAll()
    End Sub

    Private Sub txtPrecio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCantidad.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub

    Private Sub txtCantidad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.GotFocus
        txtCantidad.SelectAll()
    End Sub

    Private Sub txtCantidad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCantidad.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub

    Private Sub txtMonto_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMonto.GotFocus
        txtMonto.SelectAll()
    End Sub

    Private Sub txtMonto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMonto.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        ' Hide rather than Close keeps the instance alive, so the caller can still read cancelado
        ' and oConcepto.
        Me.Hide()
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' The checks run in field order. The first failure shows its message, focuses the
        ' offending box and exits, which leaves the form open and cancelado unchanged.
        If Not Integer.TryParse(txtCodigo.Text, Nothing) Then
            MessageBox.Show("Código inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            txtCodigo.Focus()
            Exit Sub
        End If
        If Not oCONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            txtCodigo.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtImporte.Text) Then
            MessageBox.Show("Importe incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            txtImporte.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtPorcentaje.Text) Then
            MessageBox.Show("Porcentaje incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            txtPorcentaje.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtPrecio.Text) Then
            MessageBox.Show("Precio incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            txtPrecio.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtCantidad.Text) Then
            MessageBox.Show("Cantidad incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            txtCantidad.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtMonto.Text) Then
            MessageBox.Show("Monto incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            txtMonto.Focus()
            Exit Sub
        End If
        ' The duplicate check applies only to a new entry, when the code box is enabled. It reads
        ' Incluir from the collection's entry, not from the clone, so overrides made in this form
        ' do not affect it.
        If txtCodigo.Enabled = True Then
            If CType(LansaLin.M_CONCEPTOS.ColeccionConceptosLiquidacion(txtCodigo.Text), LansaLin.ClassConceptoLiquidacion).Incluir = 1 Then
                MessageBox.Show("El concepto ya está incluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                txtCodigo.Focus()
                Exit Sub
            End If
        End If
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdBorraImporte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorraImporte.Click
        txtImporte.Enabled = False
        cmdBorraImporte.Visible = False
        ' Decimal.MinValue drops the override. Recalculo then shows the computed value again in
        ' the now disabled box.
        oConcepto._importe_manual = Decimal.MinValue
        Recalculo()
    End Sub

    Private Sub cmdBorraPorcentaje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorraPorcentaje.Click
        txtPorcentaje.Enabled = False
        cmdBorraPorcentaje.Visible = False
        oConcepto._porcentaje_manual = Decimal.MinValue
        Recalculo()
    End Sub

    Private Sub cmdBorraPrecio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorraPrecio.Click
        txtPrecio.Enabled = False
        cmdBorraPrecio.Visible = False
        oConcepto._precio_manual = Decimal.MinValue
        Recalculo()
    End Sub

    Private Sub cmdBorraCantidad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorraCantidad.Click
        txtCantidad.Enabled = False
        cmdBorraCantidad.Visible = False
        oConcepto._cantidad_manual = Decimal.MinValue
        Recalculo()
    End Sub

    Private Sub cmdBorraMonto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorraMonto.Click
        txtMonto.Enabled = False
        cmdBorraMonto.Visible = False
        oConcepto._monto_manual = Decimal.MinValue
        Recalculo()
    End Sub

    Private Sub txtPrecio_GotFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrecio.GotFocus
        txtPrecio.SelectAll()
    End Sub

    Private Sub txtPrecio_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrecio.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub

    Private Sub cmdModificarImporte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificarImporte.Click
        ' With no concept loaded, nothing can be overridden, so the button does nothing.
        If oConcepto Is Nothing Then Exit Sub
        txtImporte.Enabled = True
        cmdBorraImporte.Visible = True
        txtImporte.Focus()
        ' The override is seeded with the current computed value, so enabling it alone changes no
        ' figure. Recalculo is not called, so the box keeps showing the same number until the user
        ' edits it and leaves.
        oConcepto._importe_manual = oConcepto.Importe
    End Sub

    Private Sub cmdModificarPorcentaje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificarPorcentaje.Click
        If oConcepto Is Nothing Then Exit Sub
        txtPorcentaje.Enabled = True
        cmdBorraPorcentaje.Visible = True
        txtPorcentaje.Focus()
        oConcepto._porcentaje_manual = oConcepto.Porcentaje
    End Sub

    Private Sub cmdModificarPrecio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificarPrecio.Click
        If oConcepto Is Nothing Then Exit Sub
        txtPrecio.Enabled = True
        cmdBorraPrecio.Visible = True
        txtPrecio.Focus()
        oConcepto._precio_manual = oConcepto.Precio
    End Sub

    Private Sub cmdModificarCantidad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificarCantidad.Click
        If oConcepto Is Nothing Then Exit Sub
        txtCantidad.Enabled = True
        cmdBorraCantidad.Visible = True
        txtCantidad.Focus()
        oConcepto._cantidad_manual = oConcepto.Cantidad
    End Sub

    Private Sub cmdModificarMonto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificarMonto.Click
        If oConcepto Is Nothing Then Exit Sub
        txtMonto.Enabled = True
        cmdBorraMonto.Visible = True
        txtMonto.Focus()
        oConcepto._monto_manual = oConcepto.Monto
    End Sub

#End Region

#Region "Private"

    ''' <summary>
    ''' Only the five value boxes and their clear buttons are reset. The code, the description and
    ''' oConcepto are left as they are.
    ''' </summary>
    Private Sub Limpiar()
        txtImporte.Text = ""
        txtImporte.Enabled = False
        cmdBorraImporte.Visible = False
        txtPorcentaje.Text = ""
        txtPorcentaje.Enabled = False
        cmdBorraPorcentaje.Visible = False
        txtPrecio.Text = ""
        txtPrecio.Enabled = False
        cmdBorraPrecio.Visible = False
        txtCantidad.Text = ""
        txtCantidad.Enabled = False
        cmdBorraCantidad.Visible = False
        txtMonto.Text = ""
        txtMonto.Enabled = False
        cmdBorraMonto.Visible = False
    End Sub

    ''' <summary>
    ''' True only when the code text is numeric and oCONCEPTOS.EXISTE accepts it. The LostFocus
    ''' handlers of the value boxes use it to ignore edits while no valid code is entered.
    ''' </summary>
    Private Function CodigoValido() As Boolean
        If Not IsNumeric(txtCodigo.Text) Then
            CodigoValido = False
        Else
            If Not oCONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) Then
                CodigoValido = False
            Else
                CodigoValido = True
            End If
        End If
    End Function

    ''' <summary>
    ''' Each of the five fields is handled on its own. A field is editable, with its clear button
    ''' visible, exactly when its *_manual value is not Decimal.MinValue. For example, a concept
    ''' with only _monto_manual set enables just txtMonto.
    ''' </summary>
    Private Sub Habilitaciones()
        If oConcepto._importe_manual <> Decimal.MinValue Then
            txtImporte.Enabled = True
            cmdBorraImporte.Visible = True
        Else
            txtImporte.Enabled = False
            cmdBorraImporte.Visible = False
        End If
        If oConcepto._porcentaje_manual <> Decimal.MinValue Then
            txtPorcentaje.Enabled = True
            cmdBorraPorcentaje.Visible = True
        Else
            txtPorcentaje.Enabled = False
            cmdBorraPorcentaje.Visible = False
        End If
        If oConcepto._precio_manual <> Decimal.MinValue Then
            txtPrecio.Enabled = True
            cmdBorraPrecio.Visible = True
        Else
            txtPrecio.Enabled = False
            cmdBorraPrecio.Visible = False
        End If
        If oConcepto._cantidad_manual <> Decimal.MinValue Then
            txtCantidad.Enabled = True
            cmdBorraCantidad.Visible = True
        Else
            txtCantidad.Enabled = False
            cmdBorraCantidad.Visible = False
        End If
        If oConcepto._monto_manual <> Decimal.MinValue Then
            txtMonto.Enabled = True
            cmdBorraMonto.Visible = True
        Else
            txtMonto.Enabled = False
            cmdBorraMonto.Visible = False
        End If
    End Sub

    Private Sub Recalculo()
        ' ResetBuffer is called on oConcepto before any getter is read, so every refresh goes
        ' through it after an override is set or cleared.
        oConcepto.ResetBuffer()
        ' The format gives grouping and at least two, at most ten, decimals. Under a culture with
        ' comma grouping and a period decimal, 1234.5 shows as "1,234.50" and 0.123456789 as
        ' "0.123456789".
        txtImporte.Text = Format(oConcepto.Importe, "#,##0.00########")
        txtPorcentaje.Text = Format(oConcepto.Porcentaje, "#,##0.00########")
        txtPrecio.Text = Format(oConcepto.Precio, "#,##0.00########")
        txtCantidad.Text = Format(oConcepto.Cantidad, "#,##0.00########")
        txtMonto.Text = Format(oConcepto.Monto, "#,##0.00########")
    End Sub

    Private Sub txtImporte_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtImporte.LostFocus
        If CodigoValido() Then
            If IsNumeric(txtImporte.Text) Then
                ' Only an enabled box, meaning an active override, writes back. A disabled box
                ' holds a computed value that must not become an override. Decimal.Parse accepts
                ' grouping separators by default, so text such as "1,234.50" written by Recalculo
                ' parses back to 1234.50 under the same culture.
                If txtImporte.Enabled = True Then
                    oConcepto._importe_manual = Decimal.Parse(txtImporte.Text)
                    ' Recalculo rewrites every box, so the typed value comes back reformatted and
                    ' the dependent figures are refreshed.
                    Recalculo()
                End If
            End If
        End If
    End Sub

    Private Sub txtPorcentaje_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPorcentaje.LostFocus
        If CodigoValido() Then
            If IsNumeric(txtPorcentaje.Text) Then
                ' Same rule as for the importe: only an active override is stored, and Recalculo
                ' then refreshes all five boxes.
                If txtPorcentaje.Enabled = True Then
                    oConcepto._porcentaje_manual = Decimal.Parse(txtPorcentaje.Text)
                    Recalculo()
                End If
            End If
        End If
    End Sub

    Private Sub txtPrecio_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrecio.LostFocus
        If CodigoValido() Then
            If IsNumeric(txtPrecio.Text) Then
                ' Same rule as for the importe: only an active override is stored, and Recalculo
                ' then refreshes all five boxes.
                If txtPrecio.Enabled = True Then
                    oConcepto._precio_manual = Decimal.Parse(txtPrecio.Text)
                    Recalculo()
                End If
            End If
        End If
    End Sub

    Private Sub txtCantidad_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCantidad.LostFocus
        If CodigoValido() Then
            If IsNumeric(txtCantidad.Text) Then
                ' Same rule as for the importe: only an active override is stored, and Recalculo
                ' then refreshes all five boxes.
                If txtCantidad.Enabled = True Then
                    oConcepto._cantidad_manual = Decimal.Parse(txtCantidad.Text)
                    Recalculo()
                End If
            End If
        End If
    End Sub

    Private Sub txtMonto_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMonto.LostFocus
        If CodigoValido() Then
            If IsNumeric(txtMonto.Text) Then
                ' Same rule as for the importe: only an active override is stored, and Recalculo
                ' then refreshes all five boxes.
                If txtMonto.Enabled = True Then
                    oConcepto._monto_manual = Decimal.Parse(txtMonto.Text)
                    Recalculo()
                End If
            End If
        End If
    End Sub

#End Region

End Class
