''' <summary>
''' Opens maximized when loaded and closes itself when the Escape key reaches the form's KeyDown
''' handler.
''' </summary>
Public Class frmReportesViewer

    Private Sub frmReportesViewer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
    End Sub


    Private Sub frmReportesViewer_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
End Class
