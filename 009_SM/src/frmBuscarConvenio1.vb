Imports System.Data.SqlClient
Imports BrimeLin
''' <summary>
''' Lists every row and narrows the list while the description is typed; the caller reads
''' Cancelado and Codigo.
''' </summary>
Public Class frmBuscarConvenio1
    Public Cancelado As Boolean = True
    Public Codigo As Integer
    Private dt As New DataTable
    Private bs As New BindingSource

    Private Sub frmBuscarConvenio1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using da As New SqlDataAdapter("SELECT CODIGO, DESCRIPCION FROM CONVENIOS ORDER BY DESCRIPCION", cn)
                da.Fill(dt)
            End Using
        End Using
        bs.DataSource = dt
        dg.AutoGenerateColumns = False
        dg.DataSource = bs
        RegistrosToolStripStatusLabel.Text = dt.Rows.Count & " Registros"
    End Sub

    Private Sub txtDescripcion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescripcion.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtDescripcion_TextChanged(sender As Object, e As EventArgs) Handles txtDescripcion.TextChanged
        Dim Texto As New System.Text.StringBuilder
        For Each c As Char In txtDescripcion.Text
            ' [, ], * and % are special inside a DataView LIKE; brackets make them literal.
            If c = "["c OrElse c = "]"c OrElse c = "*"c OrElse c = "%"c Then
                Texto.Append("[").Append(c).Append("]")
            Else
                Texto.Append(c)
            End If
        Next
        bs.Filter = "DESCRIPCION LIKE '%" & Texto.ToString.Replace("'", "''") & "%'"
        RegistrosToolStripStatusLabel.Text = bs.Count & " Registros"
    End Sub

    Private Sub txtDescripcion_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDescripcion.KeyDown
        ' Down moves into the list, Enter takes the current row.
        If e.KeyCode = Keys.Down Then
            dg.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            cmdAceptar_Click(sender, e)
        End If
    End Sub

    Private Sub dg_KeyDown(sender As Object, e As KeyEventArgs) Handles dg.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            cmdAceptar_Click(sender, e)
        End If
    End Sub

    Private Sub dg_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg.CellDoubleClick
        If e.RowIndex >= 0 Then cmdAceptar_Click(sender, e)
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If dg.CurrentRow Is Nothing Then Exit Sub
        Codigo = Integer.Parse(dg.CurrentRow.Cells(dgcCodigo.Name).Value.ToString)
        Cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Cancelado = True
        Me.Hide()
    End Sub
End Class
