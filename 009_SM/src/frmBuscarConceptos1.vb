Imports System.Data.SqlClient
Imports BrimeLin
Imports Melrilia_Tipos_SM.mTipos

''' <summary>
''' Concept search: the list narrows by type (txtTipo) and by code or description as they are
''' typed. The caller reads cancelado and codigo; it may preselect a type through
''' txtTipo.SelectedValue before showing the form.
''' </summary>
Public Class frmBuscarConceptos1
    ''' <summary>
    ''' Starts True, so a form that is hidden without Aceptar reports a cancel. The codigo field is
    ''' only meaningful when this is False.
    ''' </summary>
    Public cancelado As Boolean = True
    Public codigo As Integer
    ''' <summary>
    ''' Filled once on Load. Filtrar only changes bs.Filter over it, so typing never queries the
    ''' database again.
    ''' </summary>
    Private dt As New DataTable
    Private bs As New BindingSource

    Public Sub New()
        InitializeComponent()
        ' The types are bound here, not on Load, because callers set txtTipo.SelectedValue before
        ' ShowDialog. Each value is the type as TiposConceptoENUM, so such an assignment finds its
        ' row; the first row (no value) lists every type.
        Dim tipos As New List(Of KeyValuePair(Of Object, String))
        ' The first row has a DBNull key and sits at index 0. Filtrar treats index 0 as "no type
        ' condition".
        tipos.Add(New KeyValuePair(Of Object, String)(DBNull.Value, "(Todos los tipos)"))
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlCommand("SELECT TIPO, DESCRIPCION FROM TIPOS_CONCEPTO ORDER BY TIPO", cn)
                Using rd As SqlDataReader = cm.ExecuteReader()
                    While rd.Read()
                        ' Each row shows as the number and the description, for example "3 - "
                        ' plus the description.
                        tipos.Add(New KeyValuePair(Of Object, String)([Enum].ToObject(GetType(TiposConceptoENUM), CInt(rd("TIPO"))), rd("TIPO").ToString & " - " & rd("DESCRIPCION").ToString))
                    End While
                End Using
            End Using
        End Using
        txtTipo.DisplayMember = "Value"
        txtTipo.ValueMember = "Key"
        ' Setting DataSource raises SelectedIndexChanged and so calls Filtrar. That runs before
        ' Load fills dt, which is why Filtrar checks for columns first.
        txtTipo.DataSource = tipos
    End Sub

    Private Sub frmBuscarConceptos1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' The LEFT JOIN keeps concepts whose type has no row in TIPOS_CONCEPTO, so they still
            ' show when no type is chosen.
            Using da As New SqlDataAdapter("SELECT CONCEPTOS.CODIGO, CONCEPTOS.DESCRIPCION, CONCEPTOS.TIPO, TIPOS_CONCEPTO.DESCRIPCION AS DESCRIPCION_TIPO FROM CONCEPTOS LEFT JOIN TIPOS_CONCEPTO ON TIPOS_CONCEPTO.TIPO = CONCEPTOS.TIPO ORDER BY CONCEPTOS.CODIGO", cn)
                da.Fill(dt)
            End Using
        End Using
        bs.DataSource = dt
        dg.AutoGenerateColumns = False
        dg.DataSource = bs
        ' Applies a type preselected by the caller and any text already typed in the boxes.
        Filtrar()
    End Sub

    Private Sub Filtrar()
        If dt.Columns.Count = 0 Then Exit Sub
        Dim filtro As New List(Of String)
        ' CInt turns the enum value back into the TIPO number for the filter expression.
        If txtTipo.SelectedIndex > 0 AndAlso txtTipo.SelectedValue IsNot Nothing AndAlso Not IsDBNull(txtTipo.SelectedValue) Then
            filtro.Add("TIPO = " & CInt(txtTipo.SelectedValue).ToString)
        End If
        Dim cod As Integer
        ' Text that doesn't parse, such as an empty box, adds no code condition. A number must
        ' match the code exactly.
        If Integer.TryParse(txtCodigo.Text, cod) Then
            filtro.Add("CODIGO = " & cod.ToString)
        End If
        If txtDescripcion.Text <> "" Then
            Dim Texto As New System.Text.StringBuilder
            For Each c As Char In txtDescripcion.Text
                ' [, ], * and % are special inside a DataView LIKE; brackets make them literal.
                If c = "["c OrElse c = "]"c OrElse c = "*"c OrElse c = "%"c Then
                    Texto.Append("[").Append(c).Append("]")
                Else
                    Texto.Append(c)
                End If
            Next
            ' Unlike a prefix search, this matches the text anywhere in the description. For
            ' example, typing 50% gives DESCRIPCION LIKE '%50[%]%'.
            filtro.Add("DESCRIPCION LIKE '%" & Texto.ToString.Replace("'", "''") & "%'")
        End If
        ' The conditions combine with AND. An empty list joins to an empty string, which clears
        ' the filter and lists every row.
        bs.Filter = String.Join(" AND ", filtro)
        ' bs.Count counts only the rows that pass the filter.
        RegistrosToolStripStatusLabel.Text = bs.Count & " Registros"
    End Sub

    Private Sub txtTipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtTipo.SelectedIndexChanged
        Filtrar()
    End Sub

    ''' <summary>
    ''' One handler serves both text boxes, so the list narrows with each keystroke in either box.
    ''' </summary>
    Private Sub txtCodigo_TextChanged(sender As Object, e As EventArgs) Handles txtCodigo.TextChanged, txtDescripcion.TextChanged
        Filtrar()
    End Sub

    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDescripcion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescripcion.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtFiltro_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo.KeyDown, txtDescripcion.KeyDown
        ' Down moves into the list, Enter takes the current row.
        If e.KeyCode = Keys.Down Then
            dg.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            ' Keeps the Enter key from also reaching the text box as a key press.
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
        ' The code is read by the column's Name, so it doesn't depend on column order.
        codigo = Integer.Parse(dg.CurrentRow.Cells(dgcCodigo.Name).Value.ToString)
        cancelado = False
        ' The form is hidden, not closed, so the caller can still read codigo and cancelado.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub
End Class
