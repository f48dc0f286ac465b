''' <summary>
''' Viewer of the RDLC receipts: the caller sets the data sources of ReportViewer1.LocalReport
''' and shows the form.
''' </summary>
Public Class Form1
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
    End Sub
End Class
