''' <summary>
''' Results of an area search; the caller binds dg and reads Cancelado and Codigo.
''' </summary>
Public Class frmBuscarArea2
    Public Cancelado As Boolean = False
    Public Codigo As Short
    Private Sub cmdAceptar_Click(sender As Object, e As System.EventArgs) Handles cmdAceptar.Click
        ' An empty grid leaves the dialog open with nothing chosen.
        If dg.CurrentRow Is Nothing Then Exit Sub
        Cancelado = False
        ' Column 0 is CODIGO.
        Codigo = Short.Parse(dg.CurrentRow.Cells(0).Value.ToString)
        Me.Hide()
    End Sub
    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        Cancelado = True
        Me.Hide()
    End Sub
    Private Sub dg_KeyDown(sender As Object, e As KeyEventArgs) Handles dg.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Stops the grid from also moving to the next row.
            e.SuppressKeyPress = True
            Call cmdAceptar_Click(sender, e)
        End If
    End Sub
    Private Sub dg_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg.CellDoubleClick
        If e.RowIndex >= 0 Then cmdAceptar_Click(sender, e)
    End Sub
    Private Sub frmBuscarArea2_Load(sender As Object, e As EventArgs) Handles Me.Load
        RegistrosToolStripStatusLabel.Text = "Registros: " & dg.Rows.Count.ToString
    End Sub
    Private Sub frmBuscarArea2_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing from the window box counts as cancelling; the buttons only hide the form.
        If e.CloseReason = CloseReason.UserClosing AndAlso Me.Visible Then Cancelado = True
    End Sub
End Class
