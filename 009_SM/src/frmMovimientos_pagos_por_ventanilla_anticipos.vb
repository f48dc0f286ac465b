''' <summary>
''' Dialog that collects a legajo and an importe, filling the holder's name from
''' BrimeLin.oLEGAJOS.SELECT_NOMBRE when a legajo is picked through the search or typed and left.
''' Grabar accepts only when a name was found and the importe parses as a Decimal, then clears
''' CANCELADO. Cancelar sets it. Both hide the form rather than close it, so the instance and its
''' text boxes stay readable by the code that showed it.
''' </summary>
Public Class frmMovimientos_pagos_por_ventanilla_anticipos

    ''' <summary>
    ''' Starts True, so only a successful Grabar marks the dialog as accepted.
    ''' </summary>
    Public CANCELADO As Boolean = True

    Private Sub cmdBuscarLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarLegajo.Click

        Dim Legajo As Long = mBusarLegajo.BuscarLegajo(True, False) ' False para que pueda elegir legajo inactivo 

        ' Zero means the search returned no legajo, so the fields are left unchanged.
        If Legajo <> 0 Then
            txtLegajo.Text = Legajo.ToString
            txtNombre.Text = BrimeLin.oLEGAJOS.SELECT_NOMBRE(Legajo)
            Me.txtLegajo.Focus()

            SendTab()
        End If

    End Sub

    Private Sub txtLegajo1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLegajo.KeyDown
        If e.KeyCode = Keys.F3 Then
            ' F3 in the legajo box runs the same search as the button.
            cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub

    Private Sub txtLegajo1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    Private Sub txtLegajo1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.LostFocus
        ' Cleared first so that non-numeric input leaves the name empty, which Grabar treats as a
        ' nonexistent legajo.
        txtNombre.Text = ""
        If IsNumeric(txtLegajo.Text) Then
            txtNombre.Text = BrimeLin.oLEGAJOS.SELECT_NOMBRE(Long.Parse(Me.txtLegajo.Text))
        End If
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click

        ' The name box serves as the existence check, so Grabar depends on the lookups above
        ' having filled it.
        If Me.txtNombre.Text = "" Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtLegajo.Focus()
            Exit Sub
        End If

        Dim decImporte As Decimal
        ' Parses with the current culture, and empty or non-numeric text fails here.
        If Not Decimal.TryParse(txtImporte.Text, decImporte) Then
            MessageBox.Show("Importe inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtImporte.Focus()
            Exit Sub
        End If

        CANCELADO = False

        Me.Hide()

    End Sub

    Private Sub txtImporte_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporte.GotFocus
        ' Selecting all lets typing replace the previous amount instead of appending to it.
        Me.txtImporte.SelectAll()
    End Sub

    Private Sub txtImporte_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Dec)
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

End Class
