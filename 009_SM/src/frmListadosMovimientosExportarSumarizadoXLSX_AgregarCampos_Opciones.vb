''' <summary>
''' Lets the user pick item types in chkTipos, then hides rather than closes, so the caller can
''' still read the checks and cancelado afterwards.
''' </summary>
Public Class frmListadosMovimientosExportarSumarizadoXLSX_AgregarCampos_Opciones

    ''' <summary>
    ''' Starts True, and only cmdAceptar_Click sets it False.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdTodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTodo.Click
        ' Checks every item; on an empty list the loop runs zero times.
        For i = 0 To chkTipos.Items.Count - 1
            chkTipos.SetItemChecked(i, True)
        Next
    End Sub

    Private Sub cmdNinguno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNinguno.Click
        ' Unchecks every item, mirroring cmdTodo_Click.
        For i = 0 To chkTipos.Items.Count - 1
            chkTipos.SetItemChecked(i, False)
        Next
    End Sub
End Class
