Option Explicit On
''' <summary>
''' Modal entry dialog for a new event that validates the date and detail, rejects a date already
''' recorded for the legajo, and reports the outcome through cancelado.
''' </summary>
Public Class frmPersonalLegajosEventos2

    ''' <summary>
    ''' Starts as True, so closing the window without pressing Accept reads as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True

    Public legajo As Long

    Private Sub txtDetalle_GotFocus(sender As Object, e As EventArgs) Handles txtDetalle.GotFocus
        txtDetalle.SelectAll()
    End Sub

    Private Sub txtDetalle_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDetalle.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtFecha_GotFocus(sender As Object, e As EventArgs) Handles txtFecha.GotFocus
        txtFecha.SelectAll()
    End Sub

    Private Sub txtFecha_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If Not (IsDate(txtFecha.Text)) Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha.Focus()
            Exit Sub
        End If
        If txtDetalle.Text = "" Then
            MessageBox.Show("Falta el Detalle.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDetalle.Focus()
            Exit Sub
        End If
        ' The duplicate check uses the same legajo and date pair that the list form uses to delete
        ' events.
        If EXISTE_LEGAJOS_EVENTOS(legajo, DateTime.Parse(txtFecha.Text)) Then
            MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        cancelado = False
        ' Hides instead of closing so the caller can still read txtFecha and txtDetalle after
        ' ShowDialog returns.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

End Class
