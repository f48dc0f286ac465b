''' <summary>
''' Clicking cmdCerrar closes this dialog; the handler does nothing else before closing.
''' </summary>
Public Class frmMovimientosPrestamosMacroDialogoImportarXLS_X_DialogoResumen
    Private Sub cmdCerrar_Click(sender As Object, e As EventArgs) Handles cmdCerrar.Click
        Me.Close()
    End Sub
End Class
