''' <summary>
''' Legajos the last accreditation run rejected and why; the caller binds dg to its error table.
''' </summary>
Public Class frmMovimientosCrMacroErrores
    Private Sub frmMovimientosCrMacroErrores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RegistrosToolStripStatusLabel.Text = "Registros: " & dg.Rows.Count.ToString
    End Sub

    Private Sub cmdCerrar_Click(sender As Object, e As EventArgs) Handles cmdCerrar.Click
        Me.Hide()
    End Sub
End Class
