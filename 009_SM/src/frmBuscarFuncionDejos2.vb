' Modal picker that resets Cancelado to True each time it is shown. Only the accept path, by
' button or Enter, clears Cancelado and stores the current row's first-column value in Codigo
' before hiding, so the caller can read both afterwards.
Imports SM
Imports BrimeLin.Module1
Imports QuaneVan.oSeguridad
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataGridViewCellStyle
Public Class frmBuscarFuncionDejos2

    'Se utiliza para cancelar la carga de datos del lugar
    Public Cancelado As Boolean = False
    
    Public Codigo As Int16


#Region " FORM events "

    Private Sub frmBuscarFuncionDejos2_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        ' Because this runs on every show, a reused dialog that is dismissed any way other than
        ' accept reports cancelled, even after an earlier accepted pick.
        If Me.Visible Then Cancelado = True
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As System.EventArgs) Handles cmdAceptar.Click
        If dg.CurrentRow Is Nothing Then Return
        Cancelado = False
        ' Cell 0 must hold text parsable as a 16-bit integer: "42" gives 42, while empty or
        ' out-of-range text throws.
        Codigo = Int16.Parse(dg.CurrentRow.Cells(0).Value.ToString)
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As System.EventArgs) Handles cmdCancelar.Click
        Cancelado = True
        Me.Hide()
    End Sub

    Private Sub dg_KeyDown(sender As Object, e As KeyEventArgs) Handles dg.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            ' Suppressing the key stops the grid moving to the next row before the current row is
            ' read.
            e.SuppressKeyPress = True
            cmdAceptar_Click(sender, e)
        End If
    End Sub

    Private Sub frmBuscarFuncionDejos2_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            e.SuppressKeyPress = True
            cmdAceptar_Click(sender, e)
        End If
    End Sub

#End Region

End Class
