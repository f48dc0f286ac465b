' Dialog for entering a record number, a quantity and comments against one concept code, returning
' its result through public fields instead of closing. Record-number lookups fill the read-only
' name, the quantity is reformatted on leaving its box, and F3 and F12 trigger search and save.
' cmdGrabar_Click runs its checks in order, stops at the first failure and focuses the offending
' box. Both buttons only hide the form, so the caller can still read its controls afterwards.
Option Explicit On
Imports BrimeLin

Public Class frmLegajosConceptosFijosPorConceptoCantidad

    ''' <summary>
    ''' Concept code used by the duplicate check in cmdGrabar_Click; nothing in this form assigns
    ''' it.
    ''' </summary>
    Public codigo As Integer
    ''' <summary>
    ''' Starts True so any exit other than a successful save reads as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub txtLegajo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
         Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub

    Private Sub txtLegajo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles txtLegajo.KeyDown
        If e.KeyCode = Keys.F3 Then
            cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub

    Private Sub txtLegajo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtLegajo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
         Handles txtLegajo.LostFocus
        ' Cleared first so a non-numeric or unknown number leaves the name empty, which
        ' cmdGrabar_Click reports as a nonexistent code.
        txtNombre.Text = ""
        If IsNumeric(txtLegajo.Text) Then
            If oLEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) Then
                txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo.Text))
            End If
        End If
    End Sub

    Private Sub txtPrecio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
          Handles txtCantidad.GotFocus
        txtCantidad.SelectAll()
    End Sub

	Private Sub txtPrecio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
          Handles txtCantidad.KeyPress
		KeyPressed(e, KeyPressedEnum.Dec)
	End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cmdGrabar.Click
        ' With F12 pressed inside the record box, LostFocus has not fired yet, so the lookup runs
        ' here to keep txtNombre current.
        If txtLegajo.Focused Then
            txtLegajo_LostFocus(sender, e)
        End If
        If txtNombre.Text = "" Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtLegajo.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtCantidad.Text) Then
            MessageBox.Show("Importe incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtCantidad.Focus()
            Exit Sub
        End If
        ' The duplicate check runs only while the record box is enabled; with it disabled, an
        ' existing pair is accepted.
        If txtLegajo.Enabled Then
            If oLEGAJOS_CONCEPTOS_FIJOS.EXISTE_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD(Long.Parse(txtLegajo.Text), codigo) Then
                MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                txtLegajo.Focus()
                Exit Sub
            End If
        End If
        If Not oLEGAJOS.SELECT_ACTIVO(Long.Parse(txtLegajo.Text)) Then
            MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtLegajo.Focus()
            Exit Sub
        End If
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub txtComentarios_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
         Handles txtComentarios.GotFocus
        txtComentarios.SelectAll()
    End Sub

    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
         Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtCantidad_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
       Handles txtCantidad.LostFocus
        If IsNumeric(txtCantidad.Text) Then
            ' Keeps two to ten decimals: "5" becomes "5.00" and "1.2345" stays "1.2345".
            txtCantidad.Text = Format(Decimal.Parse(txtCantidad.Text), "0.00########")
        End If
    End Sub

    Private Sub frmPersonalConceptosFijosCantidad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
       Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub

    Private Sub cmdBuscarLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles cmdBuscarLegajo.Click
        Dim legajo As Long = BuscarLegajo(True, False)
        ' Comparing a Long with Nothing tests against 0, so a search returning 0 counts as no
        ' selection.
        If legajo <> Nothing Then
            txtLegajo.Text = legajo.ToString
            txtNombre.Text = oLEGAJOS.SELECT_NOMBRE(legajo)
            txtLegajo.Focus()
            SendTab()
        End If
    End Sub
End Class
