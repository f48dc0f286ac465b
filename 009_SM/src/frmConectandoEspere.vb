''' <summary>
''' On load, captions the window with the configured server instance being connected to.
''' </summary>
Public Class frmConectandoEspere
    Private Sub frmConectandoEspere_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Estableciendo conexión con " & BrimeLin.CONFIG_SERVIDOR_INSTANCIA & " ..."
    End Sub
End Class
