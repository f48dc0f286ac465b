''' <summary>
''' Options dialog: two buttons check or clear every entry in chkTipos, and Accept or Cancel records
''' the choice in cancelado, then hides the form so the caller can still read both.
''' </summary>
Public Class frmListadosMovimientosExportarLiquidacionXLSX_AgregarCampos_Opciones
    ''' <summary>
    ''' Starts True, so leaving without pressing Accept counts as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdTodo_Click(sender As Object, e As EventArgs) Handles cmdTodo.Click
        For i As Integer = 0 To chkTipos.Items.Count - 1
            chkTipos.SetItemChecked(i, True)
        Next
    End Sub

    Private Sub cmdNinguno_Click(sender As Object, e As EventArgs) Handles cmdNinguno.Click
        For i As Integer = 0 To chkTipos.Items.Count - 1
            chkTipos.SetItemChecked(i, False)
        Next
    End Sub
End Class
