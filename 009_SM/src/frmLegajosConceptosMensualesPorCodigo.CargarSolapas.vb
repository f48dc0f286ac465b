' Keeps eight in-memory tables of monthly concept values for one period and one concept code:
' active, amount, percentage, price, quantity, sum, include and valid. Each table is keyed by
' employee number (LEGAJO) and bound through a name-sorted BindingSource to its own grid. Load
' builds the schemas and bindings once. Leaving the code box with an integer reloads every table
' from its matching LEGAJOS_CONCEPTOS_MENSUALES_* database table, using the period typed in
' txtPeriodo. Each reload also updates its tab caption and totals. The two "new" handlers insert
' through a data object and then append the same row locally instead of re-querying.
Imports System.Data.SqlClient
Imports BrimeLin
Imports LansaLin
Imports GarvoTia
Imports BrareTor
Imports QuaneVan

Partial Public Class frmLegajosConceptosMensualesPorCodigo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The schemas must exist before any Fill runs, because the adapters map query columns onto
    ''' these columns by name. AutoGenerateColumns is False on every grid, so each grid shows only
    ''' its designer-defined columns, never the extra ones that SELECT * brings in.
    ''' </summary>
    Private Sub frmMovimientosConceptosVariables_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0

        ' Every table repeats this pattern: LEGAJO, NOMBRE, one value column, then COMENTARIOS,
        ' F_ALTA, F_MODI and USUARIO.
        dtActivo.Columns.Add("LEGAJO", GetType(Long))
        dtActivo.Columns.Add("NOMBRE", GetType(String))
        dtActivo.Columns.Add("INCLUIR", GetType(Boolean))
        dtActivo.Columns.Add("COMENTARIOS", GetType(String))
        dtActivo.Columns.Add("F_ALTA", GetType(Date))
        dtActivo.Columns.Add("F_MODI", GetType(Date))
        dtActivo.Columns.Add("USUARIO", GetType(String))
        ' The key allows at most one row per legajo. Rows.Add with a legajo already present throws
        ' a ConstraintException, and Fill merges result rows that share a key into one row.
        dtActivo.PrimaryKey = New DataColumn() {dtActivo.Columns("LEGAJO")}

        dtImporte.Columns.Add("LEGAJO", GetType(Long))
        dtImporte.Columns.Add("NOMBRE", GetType(String))
        dtImporte.Columns.Add("IMPORTE", GetType(Decimal))
        dtImporte.Columns.Add("COMENTARIOS", GetType(String))
        dtImporte.Columns.Add("F_ALTA", GetType(Date))
        dtImporte.Columns.Add("F_MODI", GetType(Date))
        dtImporte.Columns.Add("USUARIO", GetType(String))
        dtImporte.PrimaryKey = New DataColumn() {dtImporte.Columns("LEGAJO")}

        dtPorcentaje.Columns.Add("LEGAJO", GetType(Long))
        dtPorcentaje.Columns.Add("NOMBRE", GetType(String))
        dtPorcentaje.Columns.Add("PORCENTAJE", GetType(Decimal))
        dtPorcentaje.Columns.Add("COMENTARIOS", GetType(String))
        dtPorcentaje.Columns.Add("F_ALTA", GetType(Date))
        dtPorcentaje.Columns.Add("F_MODI", GetType(Date))
        dtPorcentaje.Columns.Add("USUARIO", GetType(String))
        dtPorcentaje.PrimaryKey = New DataColumn() {dtPorcentaje.Columns("LEGAJO")}

        dtPrecio.Columns.Add("LEGAJO", GetType(Long))
        dtPrecio.Columns.Add("NOMBRE", GetType(String))
        dtPrecio.Columns.Add("PRECIO", GetType(Decimal))
        dtPrecio.Columns.Add("COMENTARIOS", GetType(String))
        dtPrecio.Columns.Add("F_ALTA", GetType(Date))
        dtPrecio.Columns.Add("F_MODI", GetType(Date))
        dtPrecio.Columns.Add("USUARIO", GetType(String))
        dtPrecio.PrimaryKey = New DataColumn() {dtPrecio.Columns("LEGAJO")}

        dtCantidad.Columns.Add("LEGAJO", GetType(Long))
        dtCantidad.Columns.Add("NOMBRE", GetType(String))
        dtCantidad.Columns.Add("CANTIDAD", GetType(Decimal))
        dtCantidad.Columns.Add("COMENTARIOS", GetType(String))
        dtCantidad.Columns.Add("F_ALTA", GetType(Date))
        dtCantidad.Columns.Add("F_MODI", GetType(Date))
        dtCantidad.Columns.Add("USUARIO", GetType(String))
        dtCantidad.PrimaryKey = New DataColumn() {dtCantidad.Columns("LEGAJO")}

        dtMonto.Columns.Add("LEGAJO", GetType(Long))
        dtMonto.Columns.Add("NOMBRE", GetType(String))
        dtMonto.Columns.Add("MONTO", GetType(Decimal))
        dtMonto.Columns.Add("COMENTARIOS", GetType(String))
        dtMonto.Columns.Add("F_ALTA", GetType(Date))
        dtMonto.Columns.Add("F_MODI", GetType(Date))
        dtMonto.Columns.Add("USUARIO", GetType(String))
        dtMonto.PrimaryKey = New DataColumn() {dtMonto.Columns("LEGAJO")}

        dtIncluir.Columns.Add("LEGAJO", GetType(Long))
        dtIncluir.Columns.Add("NOMBRE", GetType(String))
        dtIncluir.Columns.Add("INCLUIR", GetType(Boolean))
        dtIncluir.Columns.Add("COMENTARIOS", GetType(String))
        dtIncluir.Columns.Add("F_ALTA", GetType(Date))
        dtIncluir.Columns.Add("F_MODI", GetType(Date))
        dtIncluir.Columns.Add("USUARIO", GetType(String))
        dtIncluir.PrimaryKey = New DataColumn() {dtIncluir.Columns("LEGAJO")}

        dtValido.Columns.Add("LEGAJO", GetType(Long))
        dtValido.Columns.Add("NOMBRE", GetType(String))
        dtValido.Columns.Add("VALIDO", GetType(Boolean))
        dtValido.Columns.Add("COMENTARIOS", GetType(String))
        dtValido.Columns.Add("F_ALTA", GetType(Date))
        dtValido.Columns.Add("F_MODI", GetType(Date))
        dtValido.Columns.Add("USUARIO", GetType(String))
        dtValido.PrimaryKey = New DataColumn() {dtValido.Columns("LEGAJO")}

        ' Sorting on NOMBRE keeps the grid in name order no matter how rows arrive. Rows added
        ' later by the New handlers therefore land at their sorted place, not at the end.
        bsActivo.DataSource = dtActivo
        bsActivo.Sort = "NOMBRE"

        dgActivo.AutoGenerateColumns = False
        dgActivo.DataSource = bsActivo

        bsImporte.DataSource = dtImporte
        bsImporte.Sort = "NOMBRE"

        dgImporte.AutoGenerateColumns = False
        dgImporte.DataSource = bsImporte

        bsPorcentaje.DataSource = dtPorcentaje
        bsPorcentaje.Sort = "NOMBRE"

        dgPorcentaje.AutoGenerateColumns = False
        dgPorcentaje.DataSource = bsPorcentaje

        bsPrecio.DataSource = dtPrecio
        bsPrecio.Sort = "NOMBRE"

        dgPrecio.AutoGenerateColumns = False
        dgPrecio.DataSource = bsPrecio

        bsCantidad.DataSource = dtCantidad
        bsCantidad.Sort = "NOMBRE"

        dgCantidad.AutoGenerateColumns = False
        dgCantidad.DataSource = bsCantidad

        bsMonto.DataSource = dtMonto
        bsMonto.Sort = "NOMBRE"

        dgMonto.AutoGenerateColumns = False
        dgMonto.DataSource = bsMonto

        bsIncluir.DataSource = dtIncluir
        bsIncluir.Sort = "NOMBRE"

        dgIncluir.AutoGenerateColumns = False
        dgIncluir.DataSource = bsIncluir

        bsValido.DataSource = dtValido
        bsValido.Sort = "NOMBRE"

        dgValido.AutoGenerateColumns = False
        dgValido.DataSource = bsValido

        ' When ANIO_ACTIVADO is not zero, the period box is prefilled from PERIODO_ACTIVO().
        ' Otherwise it keeps its designed value, and the user must type a period before any load.
        If ANIO_ACTIVADO <> 0 Then txtPeriodo.Text = PERIODO_ACTIVO()
    End Sub

    Private Sub txtCodigo_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo.GotFocus
        ' Selecting the whole text on focus lets a new code be typed straight over the previous
        ' one.
        txtCodigo.SelectAll()
    End Sub

    ''' <summary>
    ''' KeyDown is used so F3 is caught before KeyPress filters the keystroke.
    ''' </summary>
    Private Sub txtCodigo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo.KeyDown
        'KeyDown se dispara antes que KeyPress
        If e.KeyCode = Keys.F3 Then
            ' F3 runs the search button's own handler, passing the KeyEventArgs as its EventArgs.
            cmdBuscarConcepto_Click(sender, e)
        End If
    End Sub

    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Every focus loss resets and reloads, even when the code did not change. Tabbing through the
    ''' box therefore re-queries all eight tables.
    ''' </summary>
    Private Sub txtCodigo_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo.LostFocus
        Limpiar()

        txtDescripcion.Text = ""

        ' The parsed value is discarded, so the code is parsed again below. Text such as "", "12a"
        ' or a number beyond Integer range fails here and leaves the description blank and nothing
        ' loaded.
        If Integer.TryParse(txtCodigo.Text, Nothing) Then

            txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text))

            ' The fills run one after another, each with its own connection. None is wrapped in
            ' Try here, so an exception in one stops the fills after it and reaches the event.
            FillActivo()

            FillImporte()

            FillPorcentaje()

            FillPrecio()

            FillCantidad()

            FillMonto()

            FillIncluir()

            FillValido()

        End If
    End Sub

    ''' <summary>
    ''' Clearing first ensures the table never mixes rows from an earlier code or period. Year and
    ''' month are concatenated into the SQL text, while the code goes in as a parameter.
    ''' </summary>
    Private Sub FillActivo()
        dtActivo.Rows.Clear()
        ' The Using blocks close and dispose the connection and adapter even when Fill throws.
        ' Opening explicitly means Fill leaves the connection open, and the Using closes it.
        Using Conn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            Conn.Open()
            Using adp As New SqlDataAdapter("SELECT *, LEGAJOS.NOMBRE " & _
                                            "FROM LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO " & _
                                            "INNER JOIN LEGAJOS ON LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO.LEGAJO = LEGAJOS.LEGAJO " & _
                                            "WHERE ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & _
                                            " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & _
                                            " AND CODIGO = @CODIGO", Conn)
                ' AddWithValue with a String sends @CODIGO as a string, so SQL Server converts it
                ' to compare with CODIGO.
                adp.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                ' Columns present in the result but not in the schema are added by Fill rather
                ' than dropped. Rows with the same LEGAJO collapse into one because of the primary
                ' key.
                adp.Fill(dtActivo)
            End Using
        End Using
        ' The caption carries the row count only when there are rows: 3 rows gives "Activo (3)", 0
        ' gives plain "Activo".
        If dtActivo.Rows.Count > 0 Then
            TabControl1.TabPages("TabPageActivo").Text = "Activo (" & dtActivo.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPageActivo").Text = "Activo"
        End If
        ' The totals routine runs after every reload, so it always sees the rows just loaded.
        MuestraTotalesActivo()
    End Sub
    ''' <summary>
    ''' Same steps as FillActivo against the IMPORTE table; the IMPORTE column receives each amount.
    ''' </summary>
    Private Sub FillImporte()
        dtImporte.Rows.Clear()
        Using Conn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            Conn.Open()
            Using adp As New SqlDataAdapter("SELECT *, LEGAJOS.NOMBRE " & _
                                            "FROM LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE " & _
                                            "INNER JOIN LEGAJOS ON LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE.LEGAJO = LEGAJOS.LEGAJO " & _
                                            "WHERE ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & _
                                            " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & _
                                            " AND CODIGO = @CODIGO", Conn)
                adp.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                adp.Fill(dtImporte)
            End Using
        End Using
        If dtImporte.Rows.Count > 0 Then
            ' For example, 12 loaded rows give the caption "Importe (12)". The New handler later
            ' rewrites this caption with the new count.
            TabControl1.TabPages("TabPageImporte").Text = "Importe (" & dtImporte.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPageImporte").Text = "Importe"
        End If
        MuestraTotalesImporte()
    End Sub
    ''' <summary>
    ''' Same steps as FillActivo against the PRECIO table, filling the PRECIO column and the
    ''' "Precio" tab.
    ''' </summary>
    Private Sub FillPrecio()
        dtPrecio.Rows.Clear()
        Using Conn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            Conn.Open()
            Using adp As New SqlDataAdapter("SELECT *, LEGAJOS.NOMBRE " & _
                                            "FROM LEGAJOS_CONCEPTOS_MENSUALES_PRECIO " & _
                                            "INNER JOIN LEGAJOS ON LEGAJOS_CONCEPTOS_MENSUALES_PRECIO.LEGAJO = LEGAJOS.LEGAJO " & _
                                            "WHERE ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & _
                                            " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & _
                                            " AND CODIGO = @CODIGO", Conn)
                adp.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                adp.Fill(dtPrecio)
            End Using
        End Using
        If dtPrecio.Rows.Count > 0 Then
            TabControl1.TabPages("TabPagePrecio").Text = "Precio (" & dtPrecio.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPagePrecio").Text = "Precio"
        End If
        MuestraTotalesPrecio()
    End Sub
    ''' <summary>
    ''' Same steps against the PORCENTAJE table. It runs before FillPrecio in the LostFocus
    ''' sequence, but the fills share no state, so their order does not matter.
    ''' </summary>
    Private Sub FillPorcentaje()
        dtPorcentaje.Rows.Clear()
        Using Conn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            Conn.Open()
            Using adp As New SqlDataAdapter("SELECT *, LEGAJOS.NOMBRE " & _
                                            "FROM LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE " & _
                                            "INNER JOIN LEGAJOS ON LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE.LEGAJO = LEGAJOS.LEGAJO " & _
                                            "WHERE ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & _
                                            " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & _
                                            " AND CODIGO = @CODIGO", Conn)
                adp.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                adp.Fill(dtPorcentaje)
            End Using
        End Using
        If dtPorcentaje.Rows.Count > 0 Then
            TabControl1.TabPages("TabPagePorcentaje").Text = "Porcentaje (" & dtPorcentaje.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPagePorcentaje").Text = "Porcentaje"
        End If
        MuestraTotalesPorcentaje()
    End Sub

    ''' <summary>
    ''' Same steps against the INCLUIR table, whose value column is Boolean like the active table's.
    ''' </summary>
    Private Sub FillIncluir()
        dtIncluir.Rows.Clear()
        Using Conn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            Conn.Open()
            Using adp As New SqlDataAdapter("SELECT *, LEGAJOS.NOMBRE " & _
                                            "FROM LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR " & _
                                            "INNER JOIN LEGAJOS ON LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR.LEGAJO = LEGAJOS.LEGAJO " & _
                                            "WHERE ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & _
                                            " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & _
                                            " AND CODIGO = @CODIGO", Conn)
                adp.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                adp.Fill(dtIncluir)
            End Using
        End Using
        If dtIncluir.Rows.Count > 0 Then
            TabControl1.TabPages("TabPageIncluir").Text = "Incluir (" & dtIncluir.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPageIncluir").Text = "Incluir"
        End If
        MuestraTotalesIncluir()
    End Sub
    ''' <summary>
    ''' Same steps against the CANTIDAD table, filling the Decimal CANTIDAD column.
    ''' </summary>
    Private Sub FillCantidad()
        dtCantidad.Rows.Clear()
        Using Conn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            Conn.Open()
            Using adp As New SqlDataAdapter("SELECT *, LEGAJOS.NOMBRE " & _
                                            "FROM LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD " & _
                                            "INNER JOIN LEGAJOS ON LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD.LEGAJO = LEGAJOS.LEGAJO " & _
                                            "WHERE ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & _
                                            " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & _
                                            " AND CODIGO = @CODIGO", Conn)
                adp.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                adp.Fill(dtCantidad)
            End Using
        End Using
        If dtCantidad.Rows.Count > 0 Then
            TabControl1.TabPages("TabPageCantidad").Text = "Cantidad (" & dtCantidad.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPageCantidad").Text = "Cantidad"
        End If
        MuestraTotalesCantidad()
    End Sub
    ''' <summary>
    ''' Same steps against the MONTO table, updating the "Monto" tab.
    ''' </summary>
    Private Sub FillMonto()
        dtMonto.Rows.Clear()
        Using Conn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            Conn.Open()
            Using adp As New SqlDataAdapter("SELECT *, LEGAJOS.NOMBRE " & _
                                            "FROM LEGAJOS_CONCEPTOS_MENSUALES_MONTO " & _
                                            "INNER JOIN LEGAJOS ON LEGAJOS_CONCEPTOS_MENSUALES_MONTO.LEGAJO = LEGAJOS.LEGAJO " & _
                                            "WHERE ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & _
                                            " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & _
                                            " AND CODIGO = @CODIGO", Conn)
                adp.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                adp.Fill(dtMonto)
            End Using
        End Using
        If dtMonto.Rows.Count > 0 Then
            TabControl1.TabPages("TabPageMonto").Text = "Monto (" & dtMonto.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPageMonto").Text = "Monto"
        End If
        MuestraTotalesMonto()
    End Sub
    ''' <summary>
    ''' Same steps against the VALIDO table, whose VALIDO column is Boolean.
    ''' </summary>
    Private Sub FillValido()
        dtValido.Rows.Clear()
        Using Conn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            Conn.Open()
            Using adp As New SqlDataAdapter("SELECT *, LEGAJOS.NOMBRE " & _
                                            "FROM LEGAJOS_CONCEPTOS_MENSUALES_VALIDO " & _
                                            "INNER JOIN LEGAJOS ON LEGAJOS_CONCEPTOS_MENSUALES_VALIDO.LEGAJO = LEGAJOS.LEGAJO " & _
                                            "WHERE ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & _
                                            " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & _
                                            " AND CODIGO = @CODIGO", Conn)
                adp.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                adp.Fill(dtValido)
            End Using
        End Using
        If dtValido.Rows.Count > 0 Then
            TabControl1.TabPages("TabPageValido").Text = "Valido (" & dtValido.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPageValido").Text = "Valido"
        End If
        MuestraTotalesValido()
    End Sub

    ''' <summary>
    ''' The add permission is checked first, then ValidaDatos. If either fails, the handler returns
    ''' without showing any message of its own.
    ''' </summary>
    Private Sub cmdNuevoImporte_Click(sender As Object, e As EventArgs) Handles cmdNuevoImporte.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then

            If ValidaDatos() Then
                ' My.Forms returns the dialog's default instance. Year, month and code are set
                ' before ShowDialog so the dialog knows which period and concept the entry belongs
                ' to.
                With My.Forms.frmLegajosConceptosMensualesPorCodigoImporte
                    .anio = GetAnioPeriodo(txtPeriodo.Text)
                    .mes = GetMesPeriodo(txtPeriodo.Text)
                    .codigo = Integer.Parse(txtCodigo.Text)

                    ' ShowDialog blocks until the dialog is hidden. The dialog's text boxes are
                    ' read afterwards, which is why Close and Dispose come only at the end.
                    .ShowDialog()

                    ' The dialog sets cancelado itself; when it is True, nothing is written and
                    ' the form is simply released.
                    If Not .cancelado Then
                        Try
                            ' One timestamp feeds both the database insert and the local F_ALTA,
                            ' so the grid shows the same time that was stored.
                            Dim t As DateTime = DateTime.Now
                            ' The insert comes before the local row, so a row appears in the grid
                            ' only after the insert returns. A non-numeric legajo or amount throws
                            ' in Parse before anything is written and is reported by the Catch.
                            oLEGAJOS_CONCEPTOS_MENSUALES_IMPORTE.INSERT_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE(Long.Parse(.txtLegajo.Text), GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtImporte.Text), .txtComentarios.Text, t)

                            ' The new row is appended locally instead of reloading the table.
                            ' USUARIO is left unset and F_MODI is DBNull. The lower-case column
                            ' names still resolve, because DataTable name lookup ignores case when
                            ' there is no ambiguity.
                            Dim drLEGAJO As DataRow = dtImporte.NewRow
                            drLEGAJO("legajo") = Long.Parse(.txtLegajo.Text)
                            drLEGAJO("nombre") = .txtNombre.Text
                            drLEGAJO("importe") = Decimal.Parse(.txtImporte.Text)
                            drLEGAJO("comentarios") = .txtComentarios.Text
                            drLEGAJO("f_alta") = t
                            drLEGAJO("f_modi") = DBNull.Value
                            dtImporte.Rows.Add(drLEGAJO)
                            ' Find searches the sorted view for the new legajo, and moving
                            ' Position selects that row in the grid wherever the name sort placed
                            ' it.
                            bsImporte.Position = bsImporte.Find("LEGAJO", Long.Parse(.txtLegajo.Text))

                            ' The caption is rewritten from the new count: with 4 rows before the
                            ' insert it becomes "Importe (5)".
                            TabControl1.TabPages("TabPageImporte").Text = "Importe (" & dtImporte.Rows.Count & ")"
                            MuestraTotalesImporte()

                            MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Catch ex As Exception
                            ' A failure from Parse, the insert or Rows.Add is shown as a message,
                            ' and the dialog is still closed below.
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    End If

                    ' The dialog is disposed even after a cancel. The next access to My.Forms then
                    ' builds a fresh instance with empty fields.
                    .Close()
                    .Dispose()
                End With
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirrors cmdNuevoImporte for percentages, including the same permission check and the
    ''' insert-then-append order.
    ''' </summary>
    Private Sub cmdNuevoPorcentaje_Click(sender As Object, e As EventArgs) Handles cmdNuevoPorcentaje.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(USUARIO, "SUELDOS", "PERSONAL", "CONCEPTOS MENSUALES") Then

            If ValidaDatos() Then
                With My.Forms.frmLegajosConceptosMensualesPorCodigoPorcentaje
                    .anio = GetAnioPeriodo(txtPeriodo.Text)
                    .mes = GetMesPeriodo(txtPeriodo.Text)
                    .codigo = Integer.Parse(txtCodigo.Text)

                    .ShowDialog()

                    ' When the user did not cancel, the percentage is inserted first and then
                    ' added as a local row stamped with the same time t.
                    If Not .cancelado Then
                        Try
                            Dim t As DateTime = DateTime.Now
                            oLEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE.INSERT_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE(Long.Parse(.txtLegajo.Text), GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtPorcentaje.Text), .txtComentarios.Text, t)

                            Dim drLEGAJO As DataRow = dtPorcentaje.NewRow
                            drLEGAJO("legajo") = Long.Parse(.txtLegajo.Text)
                            drLEGAJO("nombre") = .txtNombre.Text
                            drLEGAJO("porcentaje") = Decimal.Parse(.txtPorcentaje.Text)
                            drLEGAJO("comentarios") = .txtComentarios.Text
                            drLEGAJO("f_alta") = t
                            drLEGAJO("f_modi") = DBNull.Value
                            dtPorcentaje.Rows.Add(drLEGAJO)
                            ' Selects the new row in the name-sorted percentage grid, whose
                            ' position cannot be assumed to be last.
                            bsPorcentaje.Position = bsPorcentaje.Find("LEGAJO", Long.Parse(.txtLegajo.Text))

                            TabControl1.TabPages("TabPagePorcentaje").Text = "Porcentaje (" & dtPorcentaje.Rows.Count & ")"
                            MuestraTotalesPorcentaje()

                            MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    End If

                    ' Closing and disposing here means the next click reopens an empty percentage
                    ' dialog.
                    .Close()
                    .Dispose()
                End With
            End If
        End If
    End Sub

End Class
