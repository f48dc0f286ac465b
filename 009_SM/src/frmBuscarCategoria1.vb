' Lets the user search the CATEGORIAS table by code or by description prefix, then hands the rows
' to frmBuscarCategoria2 to pick one. A filled code box wins over the description, and with both
' boxes empty every category is listed. The chosen code comes back through Codigo, and Cancelado
' is set to False only when the second form reports a selection. The form hides instead of
' closing, so the caller can still read these fields.
Imports System.Data.SqlClient
Imports BrimeLin
Public Class frmBuscarCategoria1
    Public Codigo As Short = 0
    Public Cancelado As Boolean = True
    Private Sub txtCodigo_GotFocus(sender As Object, e As System.EventArgs) Handles txtCodigo.GotFocus
        txtCodigo.SelectAll()
    End Sub
    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub txtDescripcion_GotFocus(sender As Object, e As System.EventArgs) Handles txtDescripcion.GotFocus
        txtDescripcion.SelectAll()
    End Sub
    Private Sub txtDescripcion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescripcion.KeyPress
        Call KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub
    Private Sub cmdCancelar_Click(sender As Object, e As System.EventArgs) Handles cmdCancelar.Click
        Cancelado = True
        Me.Hide()
    End Sub
    Private Sub cmdBuscar_Click(sender As Object, e As System.EventArgs) Handles cmdBuscar.Click
        Dim C As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        ' "1=1" keeps the WHERE clause valid when neither box is filled, so the query returns
        ' every category.
        Dim WHERE As String = "1=1"
        If txtCodigo.Text <> "" Then
            ' The code filter takes precedence: with code "5" and description "BEB", only CODIGO =
            ' 5 is applied.
            WHERE = "CODIGO = @CODIGO"
        ElseIf txtDescripcion.Text <> "" Then
            ' Prefix match: "BEB" matches any description that starts with BEB.
            WHERE = "DESCRIPCION LIKE @DESCRIPCION + '%'"
        End If
        Dim cmd As New SqlDataAdapter("SELECT CODIGO, DESCRIPCION FROM CATEGORIAS WHERE " & WHERE & " ORDER BY CODIGO", C)
        ' Both parameters are added whichever filter was chosen, so this step needs no branch
        ' matching the WHERE text.
        cmd.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
        cmd.SelectCommand.Parameters.AddWithValue("@DESCRIPCION", txtDescripcion.Text)
        Dim dt As New DataTable
        Try
            C.Open()
            cmd.Fill(dt)
        Finally
            ' The connection and adapter are released even if Fill throws; the exception still
            ' propagates, so the results form is not shown.
            C.Close()
            C.Dispose()
            cmd.Dispose()
        End Try
        With frmBuscarCategoria2
            .dg.DataSource = dt
            ' ShowDialog returns once the second form hides itself or is closed, and only then are
            ' its Cancelado and Codigo read.
            .ShowDialog()
            If Not .Cancelado Then
                Codigo = .Codigo
                Cancelado = False
                Me.Hide()
            End If
            .Close()
        End With
    End Sub
    Private Sub frmBuscarCategorias1_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            ' F12 calls the Buscar handler directly, so the key does exactly what the button does.
            Call cmdBuscar_Click(sender, e)
        End If
    End Sub
End Class
