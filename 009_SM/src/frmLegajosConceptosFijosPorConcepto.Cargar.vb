' Sets up and fills a form that shows, for one concept code, the per-employee fixed values stored
' in eight kinds of table (vigencia, importe, porcentaje, precio, cantidad, monto, incluir,
' valido). On load, the form builds each in-memory DataTable with LEGAJO as primary key and binds
' it to its grid through a BindingSource with a sort expression. When the code box loses focus,
' the text is trimmed and the screen cleared. If the text is a valid integer of an existing
' concept, each grid is then filled from SQL Server. The load handler must run first, because the
' fill methods rely on the columns and keys it creates.
Imports System.Data.SqlClient
Imports BrimeLin

Partial Public Class frmLegajosConceptosFijosPorConcepto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the schemas and bindings once. The fill methods later only clear and reload rows, so
    ''' columns are never re-added.
    ''' </summary>
    Private Sub frmMovimientosConceptosVariables_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Top = 0
        Me.Left = 0

        dtVigencia.Columns.Add("LEGAJO", GetType(Long))
        dtVigencia.Columns.Add("NOMBRE", GetType(String))

        dtVigencia.Columns.Add("DESDE", GetType(String))
        dtVigencia.Columns.Add("HASTA", GetType(String))
        dtVigencia.Columns.Add("MENSAJE", GetType(String))

        dtVigencia.Columns.Add("COMENTARIOS", GetType(String))
        dtVigencia.Columns.Add("F_ALTA", GetType(Date))
        dtVigencia.Columns.Add("F_MODI", GetType(Date))
        dtVigencia.Columns.Add("USUARIO", GetType(String))

        ' With a primary key in place, DataAdapter.Fill updates an existing row with the same
        ' LEGAJO instead of adding a duplicate, so each grid holds at most one row per employee.
        dtVigencia.PrimaryKey = {dtVigencia.Columns("LEGAJO")}

        dtImporte.Columns.Add("LEGAJO", GetType(Long))
        dtImporte.Columns.Add("NOMBRE", GetType(String))

        dtImporte.Columns.Add("IMPORTE", GetType(Decimal))
        dtImporte.Columns.Add("COMENTARIOS", GetType(String))
        dtImporte.Columns.Add("F_ALTA", GetType(Date))
        dtImporte.Columns.Add("F_MODI", GetType(Date))
        dtImporte.Columns.Add("USUARIO", GetType(String))

        dtImporte.PrimaryKey = {dtImporte.Columns("LEGAJO")}

        dtPorcentaje.Columns.Add("LEGAJO", GetType(Long))
        dtPorcentaje.Columns.Add("NOMBRE", GetType(String))

        dtPorcentaje.Columns.Add("PORCENTAJE", GetType(Decimal))
        dtPorcentaje.Columns.Add("COMENTARIOS", GetType(String))
        dtPorcentaje.Columns.Add("F_ALTA", GetType(Date))
        dtPorcentaje.Columns.Add("F_MODI", GetType(Date))
        dtPorcentaje.Columns.Add("USUARIO", GetType(String))

        dtPorcentaje.PrimaryKey = {dtPorcentaje.Columns("LEGAJO")}

        dtPrecio.Columns.Add("LEGAJO", GetType(Long))
        dtPrecio.Columns.Add("NOMBRE", GetType(String))

        dtPrecio.Columns.Add("PRECIO", GetType(Decimal))
        dtPrecio.Columns.Add("COMENTARIOS", GetType(String))
        dtPrecio.Columns.Add("F_ALTA", GetType(Date))
        dtPrecio.Columns.Add("F_MODI", GetType(Date))
        dtPrecio.Columns.Add("USUARIO", GetType(String))

        dtPrecio.PrimaryKey = {dtPrecio.Columns("LEGAJO")}

        dtCantidad.Columns.Add("LEGAJO", GetType(Long))
        dtCantidad.Columns.Add("NOMBRE", GetType(String))

        dtCantidad.Columns.Add("CANTIDAD", GetType(Decimal))
        dtCantidad.Columns.Add("COMENTARIOS", GetType(String))
        dtCantidad.Columns.Add("F_ALTA", GetType(Date))
        dtCantidad.Columns.Add("F_MODI", GetType(Date))
        dtCantidad.Columns.Add("USUARIO", GetType(String))

        dtCantidad.PrimaryKey = {dtCantidad.Columns("LEGAJO")}

        dtMonto.Columns.Add("LEGAJO", GetType(Long))
        dtMonto.Columns.Add("NOMBRE", GetType(String))

        dtMonto.Columns.Add("MONTO", GetType(Decimal))
        dtMonto.Columns.Add("COMENTARIOS", GetType(String))
        dtMonto.Columns.Add("F_ALTA", GetType(Date))
        dtMonto.Columns.Add("F_MODI", GetType(Date))
        dtMonto.Columns.Add("USUARIO", GetType(String))

        dtMonto.PrimaryKey = {dtMonto.Columns("LEGAJO")}

        dtIncluir.Columns.Add("LEGAJO", GetType(Long))
        dtIncluir.Columns.Add("NOMBRE", GetType(String))

        dtIncluir.Columns.Add("INCLUIR", GetType(Boolean))
        dtIncluir.Columns.Add("COMENTARIOS", GetType(String))
        dtIncluir.Columns.Add("F_ALTA", GetType(Date))
        dtIncluir.Columns.Add("F_MODI", GetType(Date))
        dtIncluir.Columns.Add("USUARIO", GetType(String))

        dtIncluir.PrimaryKey = {dtIncluir.Columns("LEGAJO")}

        dtValido.Columns.Add("LEGAJO", GetType(Long))
        dtValido.Columns.Add("NOMBRE", GetType(String))

        dtValido.Columns.Add("VALIDO", GetType(Boolean))
        dtValido.Columns.Add("COMENTARIOS", GetType(String))
        dtValido.Columns.Add("F_ALTA", GetType(Date))
        dtValido.Columns.Add("F_MODI", GetType(Date))
        dtValido.Columns.Add("USUARIO", GetType(String))

        dtValido.PrimaryKey = {dtValido.Columns("LEGAJO")}

        ' The Sort is applied after DataSource is set, because a BindingSource sort string only
        ' takes effect against a bound list. The sort expression comes from VigenciaOrderBy.
        bsVigencia.DataSource = dtVigencia
        bsVigencia.Sort = VigenciaOrderBy()
        ' Turning off auto-generation keeps only the designer-defined grid columns. The extra
        ' joined columns that Fill adds to the tables, such as DESCRIPCION_AREA, are therefore not
        ' shown automatically.
        dgVigencia.AutoGenerateColumns = False
        dgVigencia.DataSource = bsVigencia

        bsImporte.DataSource = dtImporte
        bsImporte.Sort = ImporteOrderBy()
        dgImporte.AutoGenerateColumns = False
        dgImporte.DataSource = bsImporte

        bsPorcentaje.DataSource = dtPorcentaje
        bsPorcentaje.Sort = PorcentajeOrderBy()
        dgPorcentaje.AutoGenerateColumns = False
        dgPorcentaje.DataSource = bsPorcentaje

        bsPrecio.DataSource = dtPrecio
        bsPrecio.Sort = PrecioOrderBy()
        dgPrecio.AutoGenerateColumns = False
        dgPrecio.DataSource = bsPrecio

        bsCantidad.DataSource = dtCantidad
        bsCantidad.Sort = CantidadOrderBy()
        dgCantidad.AutoGenerateColumns = False
        dgCantidad.DataSource = bsCantidad

        bsMonto.DataSource = dtMonto
        bsMonto.Sort = MontoOrderBy()
        dgMonto.AutoGenerateColumns = False
        dgMonto.DataSource = bsMonto

        bsIncluir.DataSource = dtIncluir
        bsIncluir.Sort = IncluirOrderBy()
        dgIncluir.AutoGenerateColumns = False
        dgIncluir.DataSource = bsIncluir

        bsValido.DataSource = dtValido
        bsValido.Sort = ValidoOrderBy()
        dgValido.AutoGenerateColumns = False
        dgValido.DataSource = bsValido

        ' Each order-by selector is set to its first entry only after every grid is bound.
        txtVigenciaOrderBy.SelectedIndex = 0
        txtImporteOrderBy.SelectedIndex = 0
        txtPorcentajeOrderBy.SelectedIndex = 0
        txtPrecioOrderBy.SelectedIndex = 0
        txtCantidadOrderBy.SelectedIndex = 0
        txtMontoOrderBy.SelectedIndex = 0
        txtIncluirOrderBy.SelectedIndex = 0
        txtValidoOrderBy.SelectedIndex = 0

    End Sub

    Private Sub txtCodigo_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo.GotFocus

        txtCodigo.SelectAll()

    End Sub

    ''' <summary>
    ''' F3 in the code box opens the concept search by calling the button's click handler directly,
    ''' passing the KeyEventArgs as its EventArgs.
    ''' </summary>
    Private Sub txtCodigo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo.KeyDown

        If e.KeyCode = Keys.F3 Then
            cmdBuscarConcepto_Click(sender, e)
        End If

    End Sub

    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress

        ' Each keystroke goes through the shared KeyPressed helper in its Entero mode.
        KeyPressed(e, KeyPressedEnum.Entero)

    End Sub

    ''' <summary>
    ''' This handler is the only place in this file that triggers loading, so the grids refresh
    ''' whenever focus leaves the code box, even if the text did not change.
    ''' </summary>
    Private Sub txtCodigo_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo.LostFocus

        txtCodigo.Text = LTrim(RTrim(txtCodigo.Text))

        ' Limpiar runs on every focus loss, before any validation, so it also runs when the box is
        ' empty or holds an unknown code.
        Limpiar()

        txtDescripcion.Text = ""
        Dim nCodigo As Integer
        ' IsNumeric alone would accept text such as "1.5" or "1e3", but Integer.TryParse rejects
        ' it, so only plain integers like "12" get through. That also guarantees the later
        ' Integer.Parse calls cannot throw.
        If IsNumeric(txtCodigo.Text) AndAlso Integer.TryParse(txtCodigo.Text, nCodigo) Then
            ' For an unknown code nothing is filled, and the description stays empty.
            If oCONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) Then
                txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text))
                FillGridVigencia()
                FillGridImporte()
                FillGridPorcentaje()
                FillGridPrecio()
                FillGridCantidad()
                FillGridMonto()

                FillGridIncluir()
                FillGridValido()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reloads the importe rows for the current code, sets the tab caption to the row count and
    ''' then refreshes the totals, which read the freshly filled table.
    ''' </summary>
    Private Sub FillGridImporte()

        ' Clearing first matters because, with the LEGAJO key, Fill would only merge into existing
        ' rows and leave employees from the previous concept in the grid.
        dtImporte.Rows.Clear()
        ' The inner joins drop any employee whose category, situation or area code has no matching
        ' row, so those employees never appear here.
        Using oAdapter As New SqlDataAdapter("SELECT LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.*, LEGAJOS.NOMBRE, CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, AREAS.DESCRIPCION AS DESCRIPCION_AREA, LEGAJOS.FUNCION FROM LEGAJOS_CONCEPTOS_FIJOS_IMPORTE INNER JOIN LEGAJOS ON LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.LEGAJO = LEGAJOS.LEGAJO INNER JOIN CATEGORIAS ON CATEGORIAS.CODIGO = LEGAJOS.CODIGO_CATEGORIA INNER JOIN SITUACIONES_REVISTA ON SITUACIONES_REVISTA.CODIGO = LEGAJOS.CODIGO_SITUACION INNER JOIN AREAS ON AREAS.CODIGO = LEGAJOS.CODIGO_AREA WHERE LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.CODIGO = @CODIGO", CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            ' The code is passed as the trimmed text, so AddWithValue gives the parameter a string
            ' type and SQL Server converts it when it compares against CODIGO.
            oAdapter.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
            oAdapter.Fill(dtImporte)
        End Using
        ' With 3 rows the caption becomes "Importe (3)". With 0 rows it reverts to plain
        ' "Importe", so no stale count from an earlier concept remains.
        If dtImporte.Rows.Count > 0 Then
            TabControl1.TabPages("TabPageImporte").Text = "Importe (" & dtImporte.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPageImporte").Text = "Importe"
        End If

        MuestraTotalesImporte()

    End Sub

    ''' <summary>
    ''' Follows the same clear, query, caption and totals sequence as FillGridImporte, but against
    ''' the porcentaje table.
    ''' </summary>
    Private Sub FillGridPorcentaje()

        dtPorcentaje.Rows.Clear()
        Using oAdapter As New SqlDataAdapter("SELECT LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.*, LEGAJOS.NOMBRE, CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, AREAS.DESCRIPCION AS DESCRIPCION_AREA, LEGAJOS.FUNCION FROM LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE INNER JOIN LEGAJOS ON LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.LEGAJO = LEGAJOS.LEGAJO INNER JOIN CATEGORIAS ON CATEGORIAS.CODIGO = LEGAJOS.CODIGO_CATEGORIA INNER JOIN SITUACIONES_REVISTA ON SITUACIONES_REVISTA.CODIGO = LEGAJOS.CODIGO_SITUACION INNER JOIN AREAS ON AREAS.CODIGO = LEGAJOS.CODIGO_AREA WHERE LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.CODIGO = @CODIGO", CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oAdapter.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
            oAdapter.Fill(dtPorcentaje)
        End Using
        ' The caption reflects rows after the LEGAJO-key merge, so it counts distinct employees,
        ' not raw query rows.
        If dtPorcentaje.Rows.Count > 0 Then
            TabControl1.TabPages("TabPagePorcentaje").Text = "Porcentaje (" & dtPorcentaje.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPagePorcentaje").Text = "Porcentaje"
        End If

        MuestraTotalesPorcentaje()

    End Sub

End Class
