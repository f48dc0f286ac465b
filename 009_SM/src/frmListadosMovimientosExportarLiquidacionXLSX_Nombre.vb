' Prompts for a template name: Aceptar hides the form with cancelado False so txtNombre stays
' readable, while Cancelar hides it with cancelado True.
Imports SM.Tipos

Public Class frmListadosMovimientosExportarLiquidacionXLSX_Nombre
    Public cancelado As Boolean = True

    Private Sub txtNombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombre.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Otros)
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' The test is for an empty string only, so a name that is all spaces is accepted.
        If txtNombre.Text = "" Then
            MessageBox.Show("Falta el nombre de la plantilla.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNombre.Focus()
            Exit Sub
        End If
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

End Class
