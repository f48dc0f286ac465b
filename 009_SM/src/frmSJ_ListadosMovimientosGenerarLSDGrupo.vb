''' <summary>
''' Which legajos enter the Libro de Sueldos Digital; the caller takes the selected item's
''' position plus one as the group (group 2 also adds the legajos of the month without a receipt).
''' </summary>
Public Class frmSJ_ListadosMovimientosGenerarLSDGrupo
    Public CANCELADO As Boolean = True

    Private Sub frmSJ_ListadosMovimientosGenerarLSDGrupo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If lv.Items.Count > 0 Then lv.Items(0).Selected = True
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("Seleccione un grupo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            lv.Focus()
            Exit Sub
        End If
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub lv_DoubleClick(sender As Object, e As EventArgs) Handles lv.DoubleClick
        cmdAceptar_Click(sender, e)
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub
End Class
