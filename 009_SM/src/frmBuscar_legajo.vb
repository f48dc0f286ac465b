' Lets the user search the LEGAJOS records and pick one. The constructor loads the category and
' situation lists, and Load runs one joined query into the form-level DataTable, which is shown
' through a BindingSource sorted by NOMBRE. Every edit to a search box or checkbox calls Filtro,
' which rebuilds the whole filter expression and applies it to that BindingSource, so searching
' never goes back to the database. Accept stores the first grid cell of the current row in LEGAJO
' and Cancel sets CANCELADO; both only hide the form, so the public fields can still be read
' afterwards.
Imports SM
Imports BrimeLin.Module1
Imports System.Data.SqlClient
Imports Fenix_Mensajes_Pantalla

Public Class frmBuscar_legajo
    ''' <summary>
    ''' Set to True only by Cancel. Accept resets it to False, so it reflects the last button
    ''' pressed.
    ''' </summary>
    Public CANCELADO As Boolean = False
    ''' <summary>
    ''' Holds the value of the current row's first grid cell after a successful Accept. It is
    ''' meaningful only when CANCELADO is False.
    ''' </summary>
    Public LEGAJO As Long
    ''' <summary>
    ''' Filled once in Load. It is the data source of bs, so filtering hides rows but never removes
    ''' them from this table.
    ''' </summary>
    Public dt As New DataTable
    ''' <summary>
    ''' Bound to the grid in Load. Filtro changes only its Filter, and the NOMBRE sort set in Load
    ''' stays in effect.
    ''' </summary>
    Private bs As New BindingSource
    ''' <summary>
    ''' The local dt and bs declared below shadow the form fields, so each combo gets its own source
    ''' and the form-level table and BindingSource stay empty until Load.
    ''' </summary>
    Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Using conn As New SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            conn.Open()

            Using ta As New SqlDataAdapter("SELECT * FROM CATEGORIAS", conn)
                Dim dt As New DataTable
                ta.Fill(dt)
                Dim bs As New BindingSource
                bs.DataSource = dt
                txtCodigo_categoria.DataSource = bs
                txtCodigo_categoria.ValueMember = "CODIGO"
                txtCodigo_categoria.DisplayMember = "DESCRIPCION"
                ' Starts each combo with no selection, so its Text is empty and Filtro adds no
                ' condition for it until the user picks or types a value.
                txtCodigo_categoria.SelectedIndex = -1
            End Using
            Using ta As New SqlDataAdapter("SELECT * FROM SITUACIONES_REVISTA", conn)
                Dim dt As New DataTable
                ta.Fill(dt)
                Dim bs As New BindingSource
                bs.DataSource = dt
                txtCodigo_situacion_revista.DataSource = bs
                txtCodigo_situacion_revista.ValueMember = "CODIGO"
                txtCodigo_situacion_revista.DisplayMember = "DESCRIPCION"
                txtCodigo_situacion_revista.SelectedIndex = -1
            End Using
        End Using


    End Sub

    Private Sub frmBuscar_legajo_Load(sender As Object, e As System.EventArgs) Handles Me.Load


        Using conn As New SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            conn.Open()

            ' The inner query LEFT JOINs LEGAJOS to its lookup tables, so a record with no
            ' matching area, category or situation still appears, with null descriptions. The
            ' outer SELECT keeps only the columns listed here.
            Dim sSelect As String = String.Format("SELECT LEGAJO, NOMBRE, CUIL, NUMERO_DOCUMENTO, TIPO_DOCUMENTO, NACIMIENTO, ESTADO_CIVIL, TITULO, NACIMIENTO, INGRESO, EGRESO, CODIGO_AREA, DESCRIPCION_AREA, ANTIGUEDAD_ACUMULADA, DESCRIPCION_CATEGORIA, DESCRIPCION_SITUACION_REVISTA, CONDICION, ACTIVO FROM ({0}) AS LEGAJOS", "SELECT LEGAJOS.*, CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION_REVISTA, AREAS.DESCRIPCION AS DESCRIPCION_AREA, AREAS_PARTICIONES.DESCRIPCION AS DESCRIPCION_PARTICION, LISTAS_CR.DESCRIPCION AS DESCRIPCION_LISTA_ACREDITACION, CONVENIOS.DESCRIPCION AS DESCRIPCION_CONVENIO FROM LEGAJOS LEFT JOIN AREAS ON AREAS.CODIGO = LEGAJOS.CODIGO_AREA LEFT JOIN AREAS_PARTICIONES ON AREAS_PARTICIONES.CODIGO = LEGAJOS.CODIGO_AREA AND AREAS_PARTICIONES.CODIGO_PARTICION = LEGAJOS.CODIGO_PARTICION LEFT JOIN LISTAS_CR ON LISTAS_CR.CODIGO = LEGAJOS.CODIGO_LISTA_CR LEFT JOIN SITUACIONES_REVISTA ON SITUACIONES_REVISTA.CODIGO = LEGAJOS.CODIGO_SITUACION LEFT JOIN CATEGORIAS ON CATEGORIAS.CODIGO = LEGAJOS.CODIGO_CATEGORIA LEFT JOIN CONVENIOS ON CONVENIOS.CODIGO = CATEGORIAS.CODIGO_CONVENIO")
            Using ta As New SqlDataAdapter(sSelect, conn)
                ta.Fill(dt)
                bs.DataSource = dt
                ' Sorting here means every later filter result also appears ordered by name.
                bs.Sort = "NOMBRE"

            End Using
        End Using

        ' Only the columns defined in the designer are shown. cmdAceptar reads Cells(0), so the
        ' first designer column must be the LEGAJO one.
        dg.AutoGenerateColumns = False
        dg.DataSource = bs

        ' Counts every loaded row. Filtro does not update this label, so it does not reflect the
        ' filtered count.
        RegistrosToolStripStatusLabel.Text = dt.Rows.Count & " Registros"

    End Sub

    Private Sub txtNombre_item_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNombre.KeyPress
        ' Input handling for the name box is delegated to Comunes.KeyPressed in Mayusculas mode.
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Mayusculas)

    End Sub

    Private Sub txtTipo_sexo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo_sexo.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Mayusculas)

    End Sub

    ''' <summary>
    ''' Pressing Enter on the grid accepts the current row, through the same path as the Accept
    ''' button.
    ''' </summary>
    Private Sub dg_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            If dg.CurrentRow Is Nothing Then Exit Sub
            cmdAceptar_Click(sender, e)
        End If

    End Sub


    Private Sub txtDescripcion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        Filtro()

    End Sub

    Private Sub txtDescripcion_convenio_TextChanged(sender As Object, e As System.EventArgs) Handles txtTipo_sexo.TextChanged
        Filtro()

    End Sub

    ''' <summary>
    ''' Without a current row there is nothing to return, so an error is shown and the form stays
    ''' open.
    ''' </summary>
    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        If dg.CurrentRow Is Nothing Then
            oMessageBox.MostrarError("Seleccione un registro.", "BUSCAR > LEGAJO > Aceptar", "", Nothing)
            Exit Sub
        End If
        CANCELADO = False
        ' If that cell holds DBNull, ToString gives an empty string and Long.Parse throws.
        LEGAJO = Long.Parse(dg.CurrentRow.Cells(0).Value.ToString)
        ' The form is hidden, not closed, so LEGAJO and CANCELADO stay readable.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Makes user text safe to place inside a quoted LIKE literal. A quote is doubled so it cannot
    ''' end the literal, and [ ] * % are wrapped in brackets so LIKE matches them as plain
    ''' characters. For example, O'NEIL 50% becomes O''NEIL 50[%].
    ''' </summary>
    Private Function EscaparFiltro(ByVal texto As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In texto
            Select Case c
                Case "'"c
                    sb.Append("''")
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(c).Append("]")
                Case Else
                    sb.Append(c)
            End Select
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Rebuilds the complete filter from every control on each call. No earlier filter is kept, so
    ''' clearing a box removes its condition.
    ''' </summary>
    Private Sub Filtro()

        Dim Ingreso_desde, Ingreso_hasta, Egreso_desde, Egreso_hasta As Date
        ' "  /  /" is the text of an empty date mask. A date that does not parse is set to
        ' Nothing, and the checks below then skip it.
        If txtIngreso_desde.Text <> "  /  /" Then
            If Not Date.TryParse(txtIngreso_desde.Text, Ingreso_desde) Then Ingreso_desde = Nothing
        End If
        If txtIngreso_hasta.Text <> "  /  /" Then
            If Not Date.TryParse(txtIngreso_hasta.Text, Ingreso_hasta) Then Ingreso_hasta = Nothing
        End If
        If txtEgreso_desde.Text <> "  /  /" Then
            If Not Date.TryParse(txtEgreso_desde.Text, Egreso_desde) Then Egreso_desde = Nothing
        End If
        If txtEgreso_hasta.Text <> "  /  /" Then
            If Not Date.TryParse(txtEgreso_hasta.Text, Egreso_hasta) Then Egreso_hasta = Nothing
        End If

        ' The name condition is always present. With an empty box it is LIKE '%%', so it matches
        ' every name.
        Dim sFiltro As String = "NOMBRE Like '%" & EscaparFiltro(txtNombre.Text) & "%'"

        If txtNumero_documento.Text <> "" Then sFiltro += " AND NUMERO_DOCUMENTO LIKE '%" & EscaparFiltro(txtNumero_documento.Text) & "%'"
        If txtTipo_sexo.Text <> "" Then sFiltro += " AND DESCRIPCION_TIPO_SEXO LIKE '%" & EscaparFiltro(txtTipo_sexo.Text) & "%'"
        If txtTipo_estado_civil.Text <> "" Then sFiltro += " AND DESCRIPCION_TIPO_ESTADO_CIVIL LIKE '%" & EscaparFiltro(txtTipo_estado_civil.Text) & "%'"
        ' The CUIL text is rebuilt without dashes: "20-12345678-9" gives Left 2 "20", Mid(4,8)
        ' "12345678" and Right 1 "9", so the pattern is %20123456789. Because there is only a
        ' leading %, this matches values that end in those digits. An empty mask reads "  -
        ' -" and adds no condition.
        If txtCuil.Text <> "  -        -" Then sFiltro += " AND CUIL LIKE '%" + Strings.Left(txtCuil.Text, 2) + Mid(txtCuil.Text, 4, 8) + Strings.Right(txtCuil.Text, 1) + "'"
        If txtCodigo_situacion_revista.Text <> "" Then sFiltro += " AND DESCRIPCION_SITUACION_REVISTA LIKE '%" & EscaparFiltro(txtCodigo_situacion_revista.Text) & "%'"
        If txtCodigo_condicion.Text <> "" Then sFiltro += " AND DESCRIPCION_CONDICION LIKE '%" & EscaparFiltro(txtCodigo_condicion.Text) & "%'"
        If txtFuncion.Text <> "" Then sFiltro += " AND FUNCION LIKE '%" & EscaparFiltro(txtFuncion.Text) & "%'"
        If txtCodigo_categoria.Text <> "" Then sFiltro += " AND DESCRIPCION_CATEGORIA LIKE '%" & EscaparFiltro(txtCodigo_categoria.Text) & "%'"

        ' Dates are sent as yyyy-MM-dd text, so 15/03/2020 becomes '2020-03-15'.
        If Ingreso_desde <> Nothing Then sFiltro += " AND INGRESO >= '" & Format(Ingreso_desde, "yyyy-MM-dd") & "'"
        ' Comparing a Date with Nothing compares it with Date.MinValue, so an empty or invalid
        ' field adds no bound. Each bound is inclusive and can be given alone.
        If Ingreso_hasta <> Nothing Then sFiltro += " AND INGRESO <= '" & Format(Ingreso_hasta, "yyyy-MM-dd") & "'"
        If Egreso_desde <> Nothing Then sFiltro += " AND EGRESO >= '" & Format(Egreso_desde, "yyyy-MM-dd") & "'"
        If Egreso_hasta <> Nothing Then sFiltro += " AND EGRESO <= '" & Format(Egreso_hasta, "yyyy-MM-dd") & "'"

        ' Because AND binds tighter than OR, with only Activos checked this reads ACTIVO = 1 AND 1
        ' = 1 OR ACTIVO = 0 AND 1 = 0, which keeps active rows only. With both boxes unchecked no
        ' row passes, and with both checked no condition is added.
        If chkActivos.Checked = False Or chkBajas.Checked = False Then sFiltro += " AND (ACTIVO = 1 AND 1 = " & IIf(chkActivos.Checked, "1", "0").ToString & " OR ACTIVO = 0 AND 1 = " & IIf(chkBajas.Checked, "1", "0").ToString & ")"

        ' Assigning Filter makes the view re-evaluate at once, and the bound grid updates from it.
        bs.Filter = sFiltro
    End Sub

    Private Sub chkActivos_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkActivos.CheckedChanged
        Filtro()

    End Sub

    Private Sub chkBajas_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkBajas.CheckedChanged
        Filtro()
    End Sub

    Private Sub txtNumero_documento_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero_documento.KeyPress
        ' The number, CUIL and date boxes use Entero mode of Comunes.KeyPressed.
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub


    Private Sub txtTipo_estado_civil_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo_estado_civil.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Otros)
    End Sub

    Private Sub txtCuil_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCuil.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_categoria_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_categoria.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_situacion_revista_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_situacion_revista.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Otros)
    End Sub

    Private Sub txtCodigo_condicion_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_condicion.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Otros)
    End Sub

    Private Sub txtFuncion_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtFuncion.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtEgreso_desde_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtEgreso_desde.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    Private Sub txtEgreso_hasta_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtEgreso_hasta.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    Private Sub txtIngreso_hasta_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtIngreso_hasta.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    Private Sub txtIngreso_desde_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtIngreso_desde.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub

    Private Sub txtNombre_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtNombre.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Pressing Enter in the name box moves focus to the grid, so the user can then pick a
            ' row from the keyboard.
            dg.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Choosing a category in the combo changes its Text to the DESCRIPCION display value, so the
    ''' filter matches on that description text, not on the code.
    ''' </summary>
    Private Sub txtCodigo_categoria_TextChanged(sender As Object, e As System.EventArgs) Handles txtCodigo_categoria.TextChanged
        Filtro()
    End Sub

    Private Sub txtCodigo_condicion_TextChanged(sender As Object, e As System.EventArgs) Handles txtCodigo_condicion.TextChanged
        Filtro()
    End Sub

    Private Sub txtCodigo_situacion_revista_TextChanged(sender As Object, e As System.EventArgs) Handles txtCodigo_situacion_revista.TextChanged
        Filtro()
    End Sub

    Private Sub txtCuil_TextChanged(sender As Object, e As System.EventArgs) Handles txtCuil.TextChanged
        Filtro()
    End Sub

    Private Sub txtEgreso_desde_TextChanged(sender As Object, e As System.EventArgs) Handles txtEgreso_desde.TextChanged
        Filtro()
    End Sub

    Private Sub txtEgreso_hasta_TextChanged(sender As Object, e As System.EventArgs) Handles txtEgreso_hasta.TextChanged
        Filtro()
    End Sub

    Private Sub txtFuncion_TextChanged(sender As Object, e As System.EventArgs) Handles txtFuncion.TextChanged
        Filtro()
    End Sub

    Private Sub txtIngreso_desde_TextChanged(sender As Object, e As System.EventArgs) Handles txtIngreso_desde.TextChanged
        Filtro()
    End Sub

    Private Sub txtIngreso_hasta_TextChanged(sender As Object, e As System.EventArgs) Handles txtIngreso_hasta.TextChanged
        Filtro()
    End Sub

    Private Sub txtNumero_documento_TextChanged(sender As Object, e As System.EventArgs) Handles txtNumero_documento.TextChanged
        Filtro()
    End Sub

    Private Sub txtTipo_estado_civil_TextChanged(sender As Object, e As System.EventArgs) Handles txtTipo_estado_civil.TextChanged
        Filtro()
    End Sub
End Class
