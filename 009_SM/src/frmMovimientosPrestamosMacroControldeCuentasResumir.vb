' Closes this window when cmdCerrar is clicked, and does nothing else.
Imports SM
Public Class frmMovimientosPrestamosMacroControldeCuentasResumir
    Private Sub cmdCerrar_Click(sender As Object, e As EventArgs) Handles cmdCerrar.Click
        Me.Close()
    End Sub
End Class
