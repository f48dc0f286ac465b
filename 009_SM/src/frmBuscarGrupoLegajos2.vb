''' <summary>
''' Confirms the legajos the group search found: the caller fills lv (legajo in SubItems(1)) and
''' keeps the checked ones.
''' </summary>
Public Class frmBuscarGrupoLegajos2
    Public cancelado As Boolean = True

    Private Sub frmBuscarGrupoLegajos2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RegistrosToolStripStatusLabel.Text = "Legajos: " & lv.Items.Count.ToString
    End Sub

    Private Sub cmdTodos_Click(sender As Object, e As EventArgs) Handles cmdTodos.Click
        For Each it As ListViewItem In lv.Items
            it.Checked = True
        Next
    End Sub

    Private Sub cmdNinguno_Click(sender As Object, e As EventArgs) Handles cmdNinguno.Click
        For Each it As ListViewItem In lv.Items
            it.Checked = False
        Next
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If lv.CheckedItems.Count = 0 Then
            MessageBox.Show("Marque los legajos del grupo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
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
