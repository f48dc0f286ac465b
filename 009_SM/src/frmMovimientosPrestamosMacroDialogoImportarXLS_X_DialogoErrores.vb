''' <summary>
''' Closes this dialog when cmdCerrar is clicked; no other behavior is defined here.
''' </summary>
Public Class frmMovimientosPrestamosMacroDialogoImportarXLS_X_DialogoErrores
    Private Sub cmdCerrar_Click(sender As Object, e As EventArgs) Handles cmdCerrar.Click
        Me.Close()
    End Sub
End Class
