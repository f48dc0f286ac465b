Imports System.Windows.Forms

''' <summary>
''' Edit dialog for one F.572 entry from another employer. It never closes itself, only hides, so
''' the caller can still read the fields and cancelado. Neither button sets DialogResult to OK, so
''' cancelado is the only flag that tells a save from a cancel.
''' </summary>
Public Class frmMovimientosF572OtrosEmpleadoresEditar

#Region "PUBLIC "
    ''' <summary>
    ''' Set True by cmdCancelar_Click and False by a save in cmdGrabar_Click that passes every
    ''' check. A caller reads it after the dialog hides to decide whether to take the control
    ''' values. Because it is a plain field, it keeps its last value across repeated showings of one
    ''' instance.
    ''' </summary>
    Public cancelado As Boolean
    Public ejercicio As String
    Public legajo As Long
#End Region

#Region "PROPERTY GRIDS "
    ''' <summary>
    ''' Selecting all on focus lets typing replace the previous value instead of inserting into it.
    ''' </summary>
    Private Sub txtBruto1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBruto1.GotFocus
        ' The Focus calls in cmdGrabar_Click also raise GotFocus, so a rejected field comes back
        ' with its whole text selected, ready to be retyped.
        txtBruto1.SelectAll()
    End Sub
    Private Sub txtBruto2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBruto2.GotFocus
        txtBruto2.SelectAll()
    End Sub
    Private Sub txtComentarios_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComentarios.GotFocus
        txtComentarios.SelectAll()
    End Sub
    Private Sub txtCuit_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCuit.GotFocus
        txtCuit.SelectAll()
    End Sub
    Private Sub txtDomicilio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDomicilio.GotFocus
        txtDomicilio.SelectAll()
    End Sub
    Private Sub txtFecha_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFecha.GotFocus
        txtFecha.SelectAll()
    End Sub
    ''' <summary>
    ''' The Handles clause binds this handler, not the method name, so it serves txtPeriodo even
    ''' though it is named for txtMes. The same holds for the matching KeyPress handler further
    ''' down.
    ''' </summary>
    Private Sub txtMes_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.GotFocus
        txtPeriodo.SelectAll()
    End Sub
    Private Sub txtNombre_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.GotFocus
        txtNombre.SelectAll()
    End Sub
    Private Sub txtRetencion_ga_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRetencion_ga.GotFocus
        txtRetencion_ga.SelectAll()
    End Sub
    Private Sub txtRetencion_GR1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRetencion_gr1.GotFocus
        txtRetencion_gr1.SelectAll()
    End Sub
    Private Sub txtRetencion_GR2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRetencion_gr2.GotFocus
        txtRetencion_gr2.SelectAll()
    End Sub
    Private Sub txtRetencion_JU1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRetencion_ju1.GotFocus
        txtRetencion_ju1.SelectAll()
    End Sub
    Private Sub txtRetencion_ju2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRetencion_ju2.GotFocus
        txtRetencion_ju2.SelectAll()
    End Sub
    Private Sub txtRetencion_OS1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRetencion_os1.GotFocus
        txtRetencion_os1.SelectAll()
    End Sub
    Private Sub txtRetencion_OS2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRetencion_os2.GotFocus
        txtRetencion_os2.SelectAll()
    End Sub
    Private Sub txtRetencion_SV1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRetencion_sv1.GotFocus
        txtRetencion_sv1.SelectAll()
    End Sub
    Private Sub txtRetencion_SV2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRetencion_sv2.GotFocus
        txtRetencion_sv2.SelectAll()
    End Sub

    ''' <summary>
    ''' Every amount box passes KeyPressedEnum.Dec and shares the filter in Comunes.KeyPressed,
    ''' which receives the KeyPressEventArgs before the box handles the key. Text pasted through the
    ''' context menu raises no KeyPress, so such input is left to the IsNumeric checks in
    ''' cmdGrabar_Click.
    ''' </summary>
    Private Sub txtBruto1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBruto1.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub
    Private Sub txtBruto2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBruto2.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub
    ''' <summary>
    ''' The comments box and the address box take Otros and have no check in cmdGrabar_Click.
    ''' Whatever the filter lets through, empty included, stays in the control for the caller.
    ''' </summary>
    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Otros)
    End Sub
    ''' <summary>
    ''' The CUIT box uses Entero like the date and period boxes, but cmdGrabar_Click has no check
    ''' for it. Its text, empty included, is left in the control as typed.
    ''' </summary>
    Private Sub txtCuit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCuit.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub
    Private Sub txtDomicilio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDomicilio.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Otros)
    End Sub
    Private Sub txtFecha_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub
    Private Sub txtMes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub
    Private Sub txtNombre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNombre.KeyPress
        ' The name box is the only one passing Mayusculas. Like the other text boxes, it is not
        ' validated in cmdGrabar_Click.
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Mayusculas)
    End Sub
    Private Sub txtRetencion_ga_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRetencion_ga.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub
    Private Sub txtRetencion_GR1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRetencion_gr1.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub
    Private Sub txtRetencion_GR2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRetencion_gr2.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub
    Private Sub txtRetencion_JU1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRetencion_ju1.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub
    Private Sub txtRetencion_ju2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRetencion_ju2.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub
    Private Sub txtRetencion_OS1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRetencion_os1.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub
    Private Sub txtRetencion_OS2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRetencion_os2.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub
    Private Sub txtRetencion_SV1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRetencion_sv1.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub
    Private Sub txtRetencion_SV2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRetencion_sv2.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub

#End Region

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' The Escape key also lands here, because the form's CancelButton is this button. Closing
        ' with the title-bar button runs neither handler and leaves cancelado as it was, False on
        ' a new instance.
        cancelado = True
        ' Hiding returns control to the caller just as a save does, and the typed text stays in
        ' the controls. The caller must therefore go by cancelado, not by the field contents, to
        ' tell this path from a save.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Checks run in tab order and stop at the first bad field, which gets the focus, so the user
    ''' fixes one field per attempt. Nothing is saved here; on success the caller reads the control
    ''' values after the dialog is hidden.
    ''' </summary>
    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' periodo
        If Not IsNumeric(Mid(txtPeriodo.Text, 1, 4)) Then
            ' Mid is 1-based and returns a shorter or empty string when the text runs out. An
            ' empty period gives an empty year, which IsNumeric rejects.
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub
        End If
        ' With the mask 0000/00 the Text keeps the slash at position 5, so the year is at 1-4 and
        ' the month at 6-7, e.g. 2024/07 gives 2024 and 07. Only numeric form is checked, not the
        ' month's range.
        If Not IsNumeric(Mid(txtPeriodo.Text, 6, 2)) Then
            ' Mid with length 2 takes at most two characters, so a text such as 2024/7 gives 7,
            ' which passes. With five characters or fewer the result is empty and fails. Both
            ' period checks share one message and the same focus target.
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub
        End If

        ' Montos no prorrateables
        If Not IsNumeric(txtBruto1.Text) Then
            ' IsNumeric returns False for an empty string, so every amount box must hold a value,
            ' at least 0, before the save goes through. Its decimal and grouping separators follow
            ' the current culture.
            MessageBox.Show("Monto incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtBruto1.Focus()
            Exit Sub
        End If
        ' The first group runs gross, then the os1, ju1, sv1 and gr1 retentions. The second group
        ' further down repeats the same order for the boxes ending in 2.
        If Not IsNumeric(txtRetencion_os1.Text) Then
            MessageBox.Show("Monto incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtRetencion_os1.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtRetencion_ju1.Text) Then
            MessageBox.Show("Monto incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtRetencion_ju1.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtRetencion_sv1.Text) Then
            MessageBox.Show("Monto incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtRetencion_sv1.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtRetencion_gr1.Text) Then
            MessageBox.Show("Monto incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtRetencion_gr1.Focus()
            Exit Sub
        End If

        ' Montos prorrateables
        If Not IsNumeric(txtBruto2.Text) Then
            MessageBox.Show("Monto incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtBruto2.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtRetencion_os2.Text) Then
            MessageBox.Show("Monto incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtRetencion_os2.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtRetencion_ju2.Text) Then
            MessageBox.Show("Monto incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtRetencion_ju2.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtRetencion_sv2.Text) Then
            MessageBox.Show("Monto incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtRetencion_sv2.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtRetencion_gr2.Text) Then
            MessageBox.Show("Monto incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtRetencion_gr2.Focus()
            Exit Sub
        End If
        ' txtRetencion_ga has no counterpart in the first group and is checked last, after the
        ' boxes ending in 2. An error here is reported only once the period and the ten amount
        ' boxes before it are valid.
        If Not IsNumeric(txtRetencion_ga.Text) Then
            MessageBox.Show("Monto incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtRetencion_ga.Focus()
            Exit Sub
        End If

        ' fecha
        If Not IsDate(txtFecha.Text) Then
            ' IsDate parses by the current culture's date rules, so whether a given day and month
            ' order is accepted depends on regional settings. The date is checked after the period
            ' and all eleven amounts.
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha.Focus()
            Exit Sub
        End If

        ' Reset before hiding so that a reused instance cancelled earlier reports this valid save.
        cancelado = False
        ' When the form is shown with ShowDialog, hiding ends the modal call. The caller then
        ' resumes with cancelado False and the validated text still in the controls.
        Me.Hide()

    End Sub

End Class
