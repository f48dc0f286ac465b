''' <summary>
''' Dialog that collects search filters for loan movements: payer and debtor legajo numbers, a
''' period and a loan number. Each legajo box shows the matching name beside it once it loses focus
''' or is filled from the lookup. Accept checks the first period and Cancel does not, and each one
''' sets cancelado and hides the form instead of closing it. The caller can therefore read cancelado
''' and the control values after the dialog returns.
''' </summary>
Public Class frmMovimientosPrestamosMacroControldeCuentasBuscar
    ''' <summary>
    ''' Starts True, so any way of leaving other than a valid Accept counts as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True
    Private Sub cmdBuscarLegajoPagador_pagador_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarLegajoPagador.Click
        Dim nro As Long
        ' A result of zero counts as no selection and leaves both boxes as they were.
        nro = mBusarLegajo.BuscarLegajo(True, False)
        If nro <> 0 Then
            Me.txtLegajo_pagador1.Text = nro.ToString
            Me.txtLegajo_pagador2.Text = BrimeLin.oLEGAJOS.SELECT_NOMBRE(nro)
            ' The number box gets focus before SendTab so the move starts from that box.
            Me.txtLegajo_pagador1.Focus()
            SendTab()
        End If
    End Sub
    Private Sub cmdBuscarLegajoDeudor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarLegajoDeudor.Click
        Dim nro As Long
        ' This is the same lookup as the payer button but fills the debtor boxes.
        nro = mBusarLegajo.BuscarLegajo(True, False)
        If nro <> 0 Then
            Me.txtLegajo_deudor1.Text = nro.ToString
            Me.txtLegajo_deudor2.Text = BrimeLin.oLEGAJOS.SELECT_NOMBRE(nro)
            Me.txtLegajo_deudor1.Focus()
            SendTab()
        End If
    End Sub

    Private Sub txtLegajo_deudor1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo_deudor1.GotFocus
        Me.txtLegajo_deudor1.SelectAll()
    End Sub

    Private Sub txtLegajo_deudor1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLegajo_deudor1.KeyDown
        ' F3 opens the same lookup as the search button.
        If e.KeyCode = Keys.F3 Then Call cmdBuscarLegajoDeudor_Click(sender, e)
    End Sub

    Private Sub txtLegajo_deudor1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo_deudor1.KeyPress
        ' Every numeric box on this form uses the shared KeyPressed filter in Entero mode.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtLegajo_deudor1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo_deudor1.LostFocus
        ' Cleared first, so a blank or non-numeric entry leaves no stale name behind.
        Me.txtLegajo_deudor2.Text = ""
        If IsNumeric(Me.txtLegajo_deudor1.Text) Then
            ' Unlike the payer box, there is no EXISTE check before asking for the name.
            Me.txtLegajo_deudor2.Text = BrimeLin.oLEGAJOS.SELECT_NOMBRE(Long.Parse(Me.txtLegajo_deudor1.Text))
        End If
    End Sub

    Private Sub txtLegajo_pagador1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo_pagador1.GotFocus
        Me.txtLegajo_pagador1.SelectAll()
    End Sub

    Private Sub txtPeriodo1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo1.GotFocus
        Me.txtPeriodo1.SelectAll()
    End Sub

    Private Sub txtPeriodo2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo2.GotFocus
        Me.txtPeriodo2.SelectAll()
    End Sub
    Private Sub txtPrestamo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrestamo.GotFocus
        Me.txtPrestamo.SelectAll()
    End Sub

    Private Sub txtLegajo_pagador1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLegajo_pagador1.KeyDown
        ' F3 opens the payer lookup, as the debtor box does.
        If e.KeyCode = Keys.F3 Then Call cmdBuscarLegajoPagador_pagador_Click(sender, e)
    End Sub

    Private Sub txtLegajo_pagador1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo_pagador1.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtPeriodo1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo1.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtPeriodo2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo2.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtPrestamo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrestamo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtLegajo_pagador1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo_pagador1.LostFocus
        Me.txtLegajo_pagador2.Text = ""
        If IsNumeric(Me.txtLegajo_pagador1.Text) Then
            Dim legajo As Long
            legajo = Long.Parse(Me.txtLegajo_pagador1.Text)
            ' The name is filled only for an existing legajo, so an unknown number leaves the name
            ' box blank.
            If BrimeLin.oLEGAJOS.EXISTE(legajo) Then
                Me.txtLegajo_pagador2.Text = BrimeLin.oLEGAJOS.SELECT_NOMBRE(legajo)
            End If
        End If
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' Slashes are removed before testing for blank, so an input such as "/" counts as empty
        ' and skips validation. A non-blank value such as "13/2020" fails IsDate and keeps the
        ' dialog open.
        If Me.txtPeriodo1.Text.Replace("/", "").Trim() <> "" Then
            ' Only txtPeriodo1 is validated here, and txtPeriodo2 passes through unchecked.
            If Not IsDate(Me.txtPeriodo1.Text) Then
                MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtPeriodo1.Focus()
                Exit Sub
            End If
        End If

        ' The flag is set before Hide so the caller sees False as soon as the dialog returns.
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub txtPrestamo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrestamo.LostFocus
        If IsNumeric(txtPrestamo.Text) Then
            ' Pads the loan number to ten digits, so 123 becomes "0000000123".
            Me.txtPrestamo.Text = Format(Long.Parse(Me.txtPrestamo.Text), "0000000000")
        End If
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' Set back to True because a hidden form keeps its state, and an earlier Accept may have
        ' set it to False.
        cancelado = True
        Me.Hide()
    End Sub

End Class
