''' <summary>
''' Asks for a period in txtEjercicio and reports through CANCELADO whether the user accepted it;
''' both buttons only hide the form, so the caller can still read its values.
''' </summary>
Public Class frmMovimientosF572CargasFamiliaresCopiarEjercicioAnterior
    ''' <summary>
    ''' Starts True, so any exit other than an accepted valid period reads as cancelled.
    ''' </summary>
    Public CANCELADO As Boolean = True

    Private Sub cmdAceptar_Click(sender As System.Object, e As System.EventArgs) Handles cmdAceptar.Click
        Dim sEjercicio As Short

        ' Empty text, or a value like 40000 that overflows a Short, shows an error and leaves the
        ' dialog open.
        If Short.TryParse(txtEjercicio.Text, sEjercicio) = False Then
            Fenix_Mensajes_Pantalla.oMessageBox.MostrarError("Período inválido.", "Copiar del ej. anterior en F 572", "", Nothing)
            Exit Sub
        End If


        CANCELADO = False

        ' Hiding instead of closing keeps the form and its entered period available to the caller.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True

        Me.Hide()
    End Sub

    Private Sub txtEjercicio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEjercicio.GotFocus
        txtEjercicio.SelectAll()
    End Sub

    Private Sub txtEjercicio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEjercicio.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
End Class
