' A lookup dialog that loads area rows from SQL Server into a grid sorted by DESCRIPCION and
' narrows them as the user types. On accept or cancel it hides rather than closes, so the caller
' can then read CANCELADO and CODIGO.
Imports BrimeLin

Public Class frmBuscar_codigo_area
    Public CANCELADO As Boolean = False
    Public CODIGO As Short
    Public dt As DataTable = New DataTable
    Private bs As New BindingSource

    Private Sub frmSJ_Buscar_categoria_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Using conn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            conn.Open()

            Using da As New SqlClient.SqlDataAdapter(oAREAS.SQL, conn)
                da.Fill(dt)
                bs.DataSource = dt
                bs.Sort = "DESCRIPCION"
            End Using
        End Using

        dg.AutoGenerateColumns = False
        dg.DataSource = bs


        ' Counts every loaded row; later filtering does not update this label.
        RegistrosToolStripStatusLabel.Text = dt.Rows.Count & " Registros"

    End Sub

    Private Sub txtDescripcion_item_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescripcion.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub dg_KeyDown(sender As Object, e As KeyEventArgs) Handles dg.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter with no current row does nothing.
            If dg.CurrentRow IsNot Nothing Then
                cmdAceptar_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub Filtro()
        Dim Texto As New System.Text.StringBuilder
        For Each c As Char In txtDescripcion.Text
            ' Brackets make LIKE wildcards literal, so typing 50% becomes 50[%].
            If c = "["c OrElse c = "]"c OrElse c = "*"c OrElse c = "%"c Then
                Texto.Append("[").Append(c).Append("]")
            Else
                Texto.Append(c)
            End If
        Next
        ' Doubling single quotes keeps a typed apostrophe from ending the filter's string literal.
        bs.Filter = "DESCRIPCION LIKE '%" & Texto.ToString.Replace("'", "''") & "%'"
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If dg.CurrentRow Is Nothing Then Exit Sub
        CANCELADO = False
        ' The chosen row's code cell text is parsed to Short.
        CODIGO = Short.Parse(dg.CurrentRow.Cells(dgcCodigo.Name).Value.ToString)
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    Private Sub txtDescripcion_TextChanged(sender As Object, e As EventArgs) Handles txtDescripcion.TextChanged
        Filtro()
    End Sub

End Class
