Imports BrimeLin

''' <summary>
''' Collects a loan number, an optional entry date and an optional payer legajo for a new loan
''' record, along with free-text comments. Each text box filters keystrokes through KeyPressed and
''' selects its contents on focus. Leaving the loan number pads it, and leaving the payer legajo
''' looks up the payer's name through oLEGAJOS. Saving runs the checks in order and, once all pass,
''' clears cancelado and hides the form so the caller can read the fields.
''' </summary>
Public Class frmPersonalLegajosPrestamosNuevo
    ''' <summary>
    ''' Starts True so closing the dialog any way but a successful save reads as cancelled; Hide
    ''' keeps the fields readable by the caller.
    ''' </summary>
    Public cancelado As Boolean = True
    Public legajo As Long


    Private Sub txtOperacion_GotFocus(sender As Object, e As EventArgs) Handles txtNumero_prestamo.GotFocus
        txtNumero_prestamo.SelectAll()
    End Sub

    ''' <summary>
    ''' Checks stop at the first failure, which shows a message and returns focus to the offending
    ''' field while the form stays open.
    ''' </summary>
    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        If IsNumeric(txtNumero_prestamo.Text) = False Then
            MessageBox.Show("Número de operación no válido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero_prestamo.Focus()
        ElseIf txtFecha_alta.Text <> "  /  /" AndAlso IsDate(txtFecha_alta.Text) = False Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_alta.Focus()

        ElseIf txtLegajo_pagador.Text <> "" AndAlso IsNumeric(txtLegajo_pagador.Text) = False Then
            MessageBox.Show("Número de legajo incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo_pagador.Focus()
        ElseIf txtLegajo_pagador.Text <> "" AndAlso oLEGAJOS.EXISTE(Long.Parse(txtLegajo_pagador.Text)) = False Then
            MessageBox.Show("Número de legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo_pagador.Focus()

        ElseIf txtNumero_prestamo.Enabled = True AndAlso oLEGAJOS.EXISTE_PRESTAMOS_MACRO(txtNumero_prestamo.Text) = True Then
            MessageBox.Show("Registro duplicado. El número de prestamo ya está cargado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero_prestamo.Focus()
        Else
            cancelado = False
            Me.Hide()

        End If
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub


    Private Sub txtOperacion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero_prestamo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_alta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFecha_alta.GotFocus
        txtFecha_alta.SelectAll()
    End Sub

    Private Sub txtFecha_alta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha_alta.KeyPress
        ' The date field uses the same integer key filter as the numeric fields.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtOperacion_LostFocus(sender As Object, e As EventArgs) Handles txtNumero_prestamo.LostFocus
        If IsNumeric(txtNumero_prestamo.Text) = True Then
            ' Pads to the 10-character MaxLength, e.g. "123" becomes "0000000123".
            txtNumero_prestamo.Text = Format(Long.Parse(txtNumero_prestamo.Text), "0000000000")
        End If

    End Sub


    Private Sub txtComentarios_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ''' <summary>
    ''' Reached by pressing F3 in the payer legajo field. A found legajo fills in the number and
    ''' name, then SendTab moves focus past the legajo field.
    ''' </summary>
    Private Sub cmdBuscarLegajo_Click(sender As Object, e As EventArgs)
        Dim l As Long
        l = BuscarLegajo(True, True)
        ' A zero result leaves the fields unchanged.
        If l <> 0 Then
            txtLegajo_pagador.Text = l.ToString
            txtNombre_pagador.Text = oLEGAJOS.SELECT_NOMBRE(l)
            txtLegajo_pagador.Focus()
            SendTab()
        End If

    End Sub

    Private Sub txtLegajo_GotFocus(sender As Object, e As EventArgs) Handles txtLegajo_pagador.GotFocus
        txtLegajo_pagador.SelectAll()
    End Sub



    Private Sub txtLegajo_pagador_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLegajo_pagador.KeyDown
        If e.KeyCode = Keys.F3 Then cmdBuscarLegajo_Click(sender, e)

    End Sub

    Private Sub txtLegajo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLegajo_pagador.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtLegajo_LostFocus(sender As Object, e As EventArgs) Handles txtLegajo_pagador.LostFocus
        ' A cleared or non-numeric legajo keeps the previous name on screen.
        If IsNumeric(txtLegajo_pagador.Text) Then txtNombre_pagador.Text = oLEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo_pagador.Text))
    End Sub

End Class
