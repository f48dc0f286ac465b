''' <summary>
''' Lets the user pick an entry from the list; after hiding, the choice is in Libro, which cancel
''' empties.
''' </summary>
Public Class frmBuscarLibroExcel
    Public Libro As String = ""

    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        ' Without a selection the form stays open and Libro keeps its previous value.
        If lb.SelectedIndex < 0 Then
            Exit Sub
        End If
        Libro = lb.SelectedItem.ToString
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Me.Libro = ""
        Me.Hide()
    End Sub
End Class
