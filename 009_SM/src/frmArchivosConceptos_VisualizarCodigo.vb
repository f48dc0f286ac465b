''' <summary>
''' Shows the source that the formula compiler generated last; read only.
''' </summary>
Public Class frmArchivosConceptos_VisualizarCodigo
    Public codigo As System.Text.StringBuilder

    Private Sub frmArchivosConceptos_VisualizarCodigo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        If codigo Is Nothing OrElse codigo.Length = 0 Then
            txtCodigo.Text = ""
            lblLineas.Text = "No hay código generado."
            Exit Sub
        End If
        ' The compiler's error lines count from 1 in this same text, so the count is shown.
        txtCodigo.Text = codigo.ToString
        lblLineas.Text = "Líneas: " & txtCodigo.Lines.Length.ToString
    End Sub

    Private Sub cmdCerrar_Click(sender As Object, e As EventArgs) Handles cmdCerrar.Click
        Me.Close()
    End Sub
End Class
