' Dialog that collects a provider's CUIT and an amount and hands them back to the caller through
' its controls and the cancelado flag. The CUIT can be typed, or picked with the search button or
' F3. Leaving the CUIT box looks up the provider name and, if the amount box is still blank, fills
' it with the provider's stored amount in two-decimal format. Grabar accepts only when a name was
' found and the amount is numeric; it then clears cancelado and hides the form, so the caller can
' still read its fields.
Imports BrimeLin

Public Class frmMovimientosListasAcreditacionPrestadoresCUIT
    ''' <summary>
    ''' Starts True, so the dialog counts as cancelled unless a Grabar passes its checks.
    ''' </summary>
    Public cancelado As Boolean = True
#Region "Buscar"
    Private Sub cmdBuscarLegajo_Click(sender As Object, e As EventArgs) Handles cmdBuscarCuit.Click
        oBuscarPrestadores.Buscar()
        ' An empty CUIT after the search means nothing was picked, and the current entry is left
        ' as it was.
        If oBuscarPrestadores.CUIT <> "" Then
            txtCuit.Text = oBuscarPrestadores.CUIT
            txtNombre.Text = oTABLA_PRESTADORES.SELECT_NOMBRE(txtCuit.Text)
            ' Focusing the CUIT box before SendTab lets its LostFocus handler run as focus moves
            ' on, which fills in the amount.
            txtCuit.Focus()
            SendTab()
        End If
    End Sub

    Private Sub txtCalculo_KeyPress(sender As Object, e As KeyPressEventArgs)
        Call KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtLegajo1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCuit.KeyDown
        If e.KeyCode = Keys.F3 Then
            Call cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub


#End Region

    Private Sub txtLegajo1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCuit.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtLegajo1_LostFocus(sender As Object, e As EventArgs) Handles txtCuit.LostFocus
        txtNombre.Text = ""

        ' Text that is not numeric skips the lookup and leaves the name blank, which Grabar then
        ' rejects.
        If IsNumeric(txtCuit.Text) Then

            txtNombre.Text = oTABLA_PRESTADORES.SELECT_NOMBRE(txtCuit.Text)

            ' An amount the user already typed is kept; only a blank box gets the stored amount.
            If txtValor.Text.Trim = "" Then
                txtValor.Text = Format(oTABLA_PRESTADORES.SELECT_IMPORTE(txtCuit.Text), CONST_FORMATO_DOS_DECIMALES)
            End If
        End If


    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click

        If txtNombre.Text = "" Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCuit.Focus()
            Exit Sub
        End If

        If Not IsNumeric(txtValor.Text) Then
            MessageBox.Show(txtLeyenda.Text & " incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtValor.Focus()
            Exit Sub
        End If

        cancelado = False
        Me.Hide()

    End Sub

    Private Sub txtValor_GotFocus(sender As Object, e As EventArgs) Handles txtValor.GotFocus
        txtValor.SelectAll()
    End Sub

    Private Sub txtValor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValor.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Dec)
    End Sub
    Private Sub frmMovimientosCrNuevoLegajo_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        txtCuit.Focus()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
    End Sub
End Class
