''' <summary>
''' A pick-from-list dialog: when the user accepts a selected grid row, the text of that row's first
''' cell goes into mail and Cancelado is cleared, while cancelling leaves Cancelado True. The form
''' only hides, so the caller can read both fields after it closes. Enter on the grid or the form
''' goes through the same accept path.
''' </summary>
Public Class frmBuscarLibretaMails

    Public Cancelado As Boolean = True

    Public mail As String

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' With no current row, Accept does nothing and the dialog stays open.
        If Me.dg.CurrentRow IsNot Nothing Then
            Cancelado = False
            Me.mail = Me.dg.CurrentRow.Cells(0).Value.ToString
            Me.Hide()
        End If
    End Sub

    Private Sub frmBuscarLibretaMails_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Each showing starts as cancelled until a row is accepted.
        If Me.Visible Then
            Cancelado = True
        End If
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Cancelado = True
        Me.Hide()
    End Sub

    Private Sub dg_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marking the key suppressed keeps the grid from also acting on Enter while the
            ' current row is read.
            e.SuppressKeyPress = True
            cmdAceptar_Click(sender, e)
        End If
    End Sub

    Private Sub frmBuscarArea2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            Me.cmdAceptar_Click(sender, e)
        End If
    End Sub

End Class
