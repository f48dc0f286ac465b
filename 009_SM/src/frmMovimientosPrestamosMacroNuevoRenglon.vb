' A dialog for entering one new row of a monthly loan schedule: a ten-digit loan number, an
' amount, a paid or unpaid status, comments and a payer file number. Leaving the loan box looks up
' the loan's debtor and payer and shows their numbers and names. cmdGrabar_Click validates the
' entries, warns about loans with no debtor or payer, and hides the form. The caller sets anio and
' mes before showing it and then checks cancelado.
Imports SM
Imports BrimeLin

Public Class frmMovimientosPrestamosMacroNuevoRenglon

#Region "Declaraciones"

    ''' <summary>
    ''' Starts True, and only a Grabar that passes every check sets it False, so closing the form
    ''' any other way reads as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True
    ''' <summary>
    ''' anio and mes, together with the loan number, make up the key for the duplicate check in
    ''' cmdGrabar_Click, so they must be set before the user saves.
    ''' </summary>
    Public anio As Short
    Public mes As Short

#End Region

#Region "Sucesos"

    Private Sub txtImporte_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporte.GotFocus
        txtImporte.SelectAll()
    End Sub

    Private Sub txtImporte_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub txtImporte_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporte.LostFocus
        If IsNumeric(txtImporte.Text) Then
            ' Rewrites any numeric entry with two decimals, for example 12.5 becomes 12.50 when
            ' the culture uses a dot as the decimal separator.
            txtImporte.Text = Format(Decimal.Parse(txtImporte.Text), "0.00")
        End If
    End Sub

    Private Sub txtPrestamo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrestamo.GotFocus
        txtPrestamo.SelectAll()
    End Sub

    Private Sub txtPrestamo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrestamo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtPrestamo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrestamo.LostFocus

        Dim legajo As Long

        ' All four lookup boxes are cleared first, so an invalid or unknown loan number never
        ' keeps the names from an earlier lookup.
        txtLegajo_deudor1.Text = ""
        txtLegajo_deudor2.Text = ""
        txtLegajo_pagador1.Text = ""
        txtLegajo_pagador2.Text = ""

        If IsNumeric(txtPrestamo.Text) Then
            ' Pads to ten digits, for example 123 becomes 0000000123. The lookups below and the
            ' duplicate check in cmdGrabar_Click use this padded text.
            txtPrestamo.Text = Format(Val(txtPrestamo.Text), "0000000000")
            If oLEGAJOS.EXISTE_PRESTAMOS_MACRO(txtPrestamo.Text) Then
                legajo = oLEGAJOS.SELECT_PRESTAMOS_MACRO_LEGAJO_DEUDOR(txtPrestamo.Text)
                ' A result of 0 means the loan has no linked debtor, so the boxes stay empty.
                If legajo <> 0 Then
                    txtLegajo_deudor1.Text = legajo.ToString
                    txtLegajo_deudor2.Text = oLEGAJOS.SELECT_NOMBRE(legajo)
                End If
                legajo = oLEGAJOS.SELECT_PRESTAMOS_MACRO_LEGAJO_PAGADOR(txtPrestamo.Text)
                If legajo <> 0 Then
                    txtLegajo_pagador1.Text = legajo.ToString
                    txtLegajo_pagador2.Text = oLEGAJOS.SELECT_NOMBRE(legajo)
                End If
            End If
        End If

    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click

        If Not IsNumeric(txtPrestamo.Text) Then
            MessageBox.Show("Número de prestamo incorrecto.", "ATENCIN", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPrestamo.Focus()
            Exit Sub
        End If

        ' When the loan box is disabled, the duplicate and link checks are skipped, and only the
        ' amount and status are validated.
        If txtPrestamo.Enabled Then
            If oPLANILLAS_PRESTAMOS_MACRO.EXISTE_PLANILLAS_PRESTAMOS_MACRO(anio, mes, txtPrestamo.Text) Then
                MessageBox.Show("Registro duplicado.", "ATENCIN", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtPrestamo.Focus()
                Exit Sub
            End If
            If oLEGAJOS.SELECT_PRESTAMOS_MACRO_LEGAJO_DEUDOR(txtPrestamo.Text) = 0 Then
                ' The default button is No, so pressing Enter aborts. The user can still save a
                ' loan with no debtor after being warned it cannot be discounted.
                If MessageBox.Show("Préstamo inexistente. Si continúa no podrá hacerse el descuento.", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
            End If
            If oLEGAJOS.SELECT_PRESTAMOS_MACRO_LEGAJO_PAGADOR(txtPrestamo.Text) = 0 Then
                If MessageBox.Show("El prestamo no está vinculado con un cargo pagador. Si continúa no podrá hacerse el descuento.", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
            End If
        End If

        If Not IsNumeric(txtImporte.Text) Then
            MessageBox.Show("Importe incorrecto.", "ATENCIN", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtImporte.Focus()
            Exit Sub
        End If

        ' Index 0 is the placeholder chosen in Load, so the user must pick index 1 or higher.
        If txtDescontar.SelectedIndex < 1 Then
            MessageBox.Show("Indique si el importe se registra Pagado o Impago.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDescontar.Focus()
            Exit Sub
        End If

        cancelado = False
        ' Hide, not Close, keeps the instance and its entered values alive after the dialog
        ' returns.
        Me.Hide()

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub txtPagado_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescontar.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdBuscarLegajoPagador_Click(sender As Object, e As EventArgs) Handles cmdBuscarLegajoPagador.Click
        Dim legajo As Long

        ' A result of 0 is treated as no selection, and the payer boxes are left unchanged.
        legajo = BuscarLegajo(True, False)
        If legajo <> 0 Then
            txtLegajo_pagador1.Text = legajo.ToString
            txtLegajo_pagador2.Text = oLEGAJOS.SELECT_NOMBRE(legajo)
            ' Focusing the box and then sending Tab moves the cursor on as if the user had tabbed
            ' out. That fires LostFocus, which refreshes the name from the same number.
            txtLegajo_pagador1.Focus()
            SendTab()
        End If

    End Sub

    Private Sub txtLegajo_pagador1_GotFocus(sender As Object, e As EventArgs) Handles txtLegajo_pagador1.GotFocus
        txtLegajo_pagador1.SelectAll()
    End Sub

    Private Sub txtLegajo_pagador1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLegajo_pagador1.KeyDown
        If e.KeyCode = Keys.F3 Then
            ' F3 runs the same search as the search button.
            cmdBuscarLegajoPagador_Click(sender, e)
        End If
    End Sub

    Private Sub txtLegajo_pagador1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLegajo_pagador1.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtLegajo_pagador1_LostFocus(sender As Object, e As EventArgs) Handles txtLegajo_pagador1.LostFocus
        Dim legajo As Long
        txtLegajo_pagador2.Text = ""
        ' Non-numeric text leaves the name blank because it was cleared just above.
        If Long.TryParse(txtLegajo_pagador1.Text, legajo) Then
            txtLegajo_pagador2.Text = oLEGAJOS.SELECT_NOMBRE(legajo)
        End If
    End Sub

    Private Sub frmMovimientosPrestamosMacroNuevoRenglon_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Selects the placeholder only when nothing is selected yet, so a value set before the
        ' form loads is kept.
        If txtDescontar.SelectedIndex = -1 Then txtDescontar.SelectedIndex = 0
    End Sub

    Private Sub txtEstado_cargo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtEstado_legajo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

#End Region

End Class
