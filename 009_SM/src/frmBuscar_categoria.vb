' Lets the user pick a category from a grid loaded from the database and narrowed as they type a
' description. Load fills the public table and the binding source behind the grid, and each change
' to the description box rebuilds the binding source's filter. Accepting stores the selected row's
' code in CODIGO and hides the form, while cancelling sets CANCELADO, so a caller that shows the
' form modally reads both fields after ShowDialog returns.
Imports BrimeLin.Module1
Imports System.Data.SqlClient
Public Class frmBuscar_categoria
    Public CANCELADO As Boolean = False
    Public CODIGO As Integer
    Public dt As New DataTable
    Dim bs As New BindingSource

    Private Sub frmSJ_Buscar_categoria_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' The left join keeps categories with no matching convenio, leaving their
            ' DESCRIPCION_CONVENIO null.
            Using ad As SqlDataAdapter = New SqlDataAdapter("SELECT CATEGORIAS.*, CONVENIOS.DESCRIPCION AS DESCRIPCION_CONVENIO FROM CATEGORIAS LEFT JOIN CONVENIOS ON CONVENIOS.CODIGO = CATEGORIAS.CODIGO_CONVENIO", cn)
                ad.Fill(dt)
                bs.DataSource = dt
                ' Sorting on the binding source rather than the table keeps the grid ordered by
                ' description while filters are applied.
                bs.Sort = "DESCRIPCION"
            End Using
        End Using
        ' With automatic columns off, the grid shows only the columns defined on it, not every
        ' column of the query.
        dg.AutoGenerateColumns = False
        dg.DataSource = bs
        ' Counts every loaded row, and the label is not refreshed when the filter narrows the
        ' grid.
        RegistrosToolStripStatusLabel.Text = dt.Rows.Count & " Registros"
    End Sub

    Private Sub txtDescripcion_item_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescripcion.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtDescripcion_convenio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub dg_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        ' Enter accepts the highlighted row just as the accept button does, and does nothing when
        ' no row is current.
        If e.KeyCode = Keys.Enter AndAlso dg.CurrentRow IsNot Nothing Then
            cmdAceptar_Click(sender, e)
        End If
    End Sub

    Private Sub txtDescripcion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescripcion.TextChanged
        Filtro()
    End Sub

    Private Sub txtDescripcion_convenio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Filtro()
    End Sub

    ''' <summary>
    ''' Builds a LIKE filter that matches the typed text anywhere in DESCRIPCION, wrapping wildcard
    ''' and bracket characters in brackets so they match literally and doubling quotes so the
    ''' literal stays closed; for example, 50%'A becomes DESCRIPCION LIKE '%50[%]''A%'.
    ''' </summary>
    Private Sub Filtro()
        Dim texto As String = ""
        For Each c As Char In txtDescripcion.Text
            Select Case c
                Case "["c, "]"c, "*"c, "%"c
                    texto &= "[" & c & "]"
                Case "'"c
                    texto &= "''"
                Case Else
                    texto &= c
            End Select
        Next
        bs.Filter = "DESCRIPCION LIKE '%" & texto & "%'"
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' With no selected row, the form stays open and CODIGO keeps its previous value.
        If dg.CurrentRow Is Nothing Then Exit Sub
        CANCELADO = False
        ' Cells(0) is the CODIGO column. A value outside the Integer range throws here.
        CODIGO = Integer.Parse(dg.CurrentRow.Cells(0).Value.ToString())
        ' Hiding rather than closing ends ShowDialog and leaves the fields readable by the caller.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub
End Class
