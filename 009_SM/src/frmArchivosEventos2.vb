''' <summary>
''' Modal dialog that collects an event date and detail and checks them before the caller reads
''' them. Aceptar sets cancelado to False and hides the form, so txtFecha and txtDetalle stay
''' readable after ShowDialog returns. Cancelar sets cancelado to True.
''' </summary>
Public Class frmArchivosEventos2

    ''' <summary>
    ''' Starts True, so closing the dialog without pressing Aceptar counts as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True
    Public legajo As Long

    Private Sub txtDetalle_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDetalle.GotFocus
        txtDetalle.SelectAll()
    End Sub

    Private Sub txtDetalle_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDetalle.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtFecha_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFecha.GotFocus
        txtFecha.SelectAll()
    End Sub

    Private Sub txtFecha_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click

        ' The date must pass IsDate before DateTime.Parse runs below, and the form stays open
        ' after each failed check.
        If Not IsDate(txtFecha.Text) Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha.Focus()
            Exit Sub
        End If

        If txtDetalle.Text = "" Then
            MessageBox.Show("Falta el Detalle.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDetalle.Focus()
            Exit Sub
        End If

        ' Rejects a date already recorded for the current legajo value.
        If EXISTE_LEGAJOS_EVENTOS(legajo, DateTime.Parse(txtFecha.Text)) Then
            MessageBox.Show("Registro duplicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        cancelado = False
        Me.Hide()

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

End Class
