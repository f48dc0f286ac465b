Imports System.Data.SqlClient
Imports BrimeLin

''' <summary>
''' Picks a formula function of the given modulo to insert into a formula; funcion stays empty
''' when nothing is chosen. The functions of the concepts (modulo "CONCEPTOS") are the ones in
''' FORMULAS_FUNCIONES, which the formula compiler turns into functions called by name.
''' </summary>
Public Class frmBuscarFuncion
    Public modulo As String = ""
    Public funcion As String = ""
    Private dt As New DataTable
    Private bs As New BindingSource

    Private Sub frmBuscarFuncion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        funcion = ""
        Select Case modulo
            Case "CONCEPTOS"
                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    cn.Open()
                    Using da As New SqlDataAdapter("SELECT NOMBRE, FORMULA FROM FORMULAS_FUNCIONES ORDER BY NOMBRE", cn)
                        da.Fill(dt)
                    End Using
                End Using
        End Select
        bs.DataSource = dt
        dg.AutoGenerateColumns = False
        dg.DataSource = bs
        RegistrosToolStripStatusLabel.Text = dt.Rows.Count & " Funciones"
    End Sub

    Private Sub txtNombre_TextChanged(sender As Object, e As EventArgs) Handles txtNombre.TextChanged
        If dt.Columns.Count = 0 Then Exit Sub
        Dim Texto As New System.Text.StringBuilder
        For Each c As Char In txtNombre.Text
            If c = "["c OrElse c = "]"c OrElse c = "*"c OrElse c = "%"c Then
                Texto.Append("[").Append(c).Append("]")
            Else
                Texto.Append(c)
            End If
        Next
        bs.Filter = "NOMBRE LIKE '%" & Texto.ToString.Replace("'", "''") & "%'"
        RegistrosToolStripStatusLabel.Text = bs.Count & " Funciones"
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
        ' The generated functions take no arguments, so the bare name is what goes into the formula.
        funcion = dg.CurrentRow.Cells(dgcNombre.Name).Value.ToString
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        funcion = ""
        Me.Hide()
    End Sub
End Class
