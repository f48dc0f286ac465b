''' <summary>
''' Both buttons set the public Reintentar flag, True for retry and False for cancel, then hide the
''' form without closing it.
''' </summary>
Public Class frmDialogoProblemaDeConexion
    Public Reintentar As Boolean = True
    Private Sub cmdReintentar_Click(sender As Object, e As EventArgs) Handles cmdReintentar.Click
        Me.Reintentar = True
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Me.Reintentar = False
        Me.Hide()
    End Sub
End Class
