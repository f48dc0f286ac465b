''' <summary>
''' Shows a long text (messages, errors) set by the caller in txtComentarios.
''' </summary>
Public Class frmDialogoComentarios
    Private Sub cmdCerrar_Click(sender As Object, e As EventArgs) Handles cmdCerrar.Click
        Me.Hide()
    End Sub
End Class
