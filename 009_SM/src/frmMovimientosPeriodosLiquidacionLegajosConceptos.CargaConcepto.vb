Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan

Partial Public Class frmMovimientosPeriodosLiquidacionLegajosConceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each BindingSource sits between one DataTable and its grid and holds the sort that grid
    ''' shows. Rows removed from a table leave its grid through it, so the delete handlers only
    ''' touch the tables.
    ''' </summary>
    Dim bsResumen As New BindingSource
    Dim bsActivo As New BindingSource
    Dim bsImporte As New BindingSource
    Dim bsPorcentaje As New BindingSource
    Dim bsPrecio As New BindingSource
    Dim bsCantidad As New BindingSource
    Dim bsMonto As New BindingSource
    Dim bsIncluir As New BindingSource
    Dim bsValido As New BindingSource

    ''' <summary>
    ''' These are the in-memory tables behind the grids. Load gives them columns and keys once, and
    ''' the delete handlers remove rows from these same instances. The bindings made in Load follow
    ''' them only while they are never replaced by new DataTable objects.
    ''' </summary>
    Dim dtResumen As New DataTable
    Dim dtActivo As New DataTable
    Dim dtImporte As New DataTable
    Dim dtPorcentaje As New DataTable
    Dim dtPrecio As New DataTable
    Dim dtCantidad As New DataTable
    Dim dtMonto As New DataTable
    Dim dtIncluir As New DataTable
    Dim dtValido As New DataTable

    ''' <summary>
    ''' This holds the period whose grids are on screen. txtCodigo_LostFocus compares it, and the
    ''' code below, with the text boxes and skips any reload when both match.
    ''' </summary>
    Dim periodo_mostrado As String = ""
    ''' <summary>
    ''' This is set only after a concept has been found and all eight detail grids filled. A code
    ''' that fails the checks leaves the previous value in place.
    ''' </summary>
    Dim codigo_mostrado As String = ""

    ''' <summary>
    ''' InitializeComponent must run first because it creates the grids, columns and text boxes that
    ''' Load later binds and fills.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Each _ultimo_ field starts at its type's smallest value instead of zero, so a real zero
        ' can be told apart from the starting value.
        Me._ultimo_importe = Decimal.MinValue
        Me._ultimo_porcentaje = Decimal.MinValue
        Me._ultimo_precio = Decimal.MinValue
        Me._ultimo_cantidad = Decimal.MinValue
        Me._ultimo_monto = Decimal.MinValue
        Me._ultimo_incluir = Short.MinValue
        Me._ultimo_valido = Short.MinValue
    End Sub

    ''' <summary>
    ''' Load builds the schema of all nine tables, binds each one to its BindingSource and grid, and
    ''' then fills only the summary grid. The eight detail grids stay empty until a concept code is
    ''' accepted in txtCodigo_LostFocus.
    ''' </summary>
    Private Sub frmMovimientosPeriodosLiquidacionLegajosConceptos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The position is set before maximising, so the form's restored bounds start at the
        ' screen's top-left corner.
        Me.Top = 0
        Me.Left = 0
        Me.WindowState = FormWindowState.Maximized

        If ANIO_ACTIVADO = 0 Then
            ' With no active year the form stays empty: no table gets its columns and no grid gets
            ' a data source.
            Exit Sub
        End If

        ' The period is shown before any grid is filled. Every delete handler later takes the
        ' year, month and settlement number from this text box.
        Me.txtPeriodo.Text = PERIODO_LIQUIDACION_ACTIVO()

        'creo columnas del grid
        Me.dtResumen.Columns.Add("CODIGO", GetType(Integer))
        Me.dtResumen.Columns.Add("DESCRIPCION", GetType(String))
        ' The key is DESCRIPCION, not CODIGO. Two concepts with the same description cannot both
        ' be added; the second add throws a ConstraintException.
        Me.dtResumen.PrimaryKey = New DataColumn() {dtResumen.Columns("DESCRIPCION")}

        '------------------------------------------------------------------------------------------
        Me.dtActivo.Columns.Add("LEGAJO", GetType(Long))
        ' Column names must match the grid columns' bound property names, because the grids do not
        ' generate their own columns.
        Me.dtActivo.Columns.Add("NOMBRE", GetType(String))
        Me.dtActivo.Columns.Add("COMENTARIOS", GetType(String))
        Me.dtActivo.Columns.Add("F_ALTA", GetType(Date))
        Me.dtActivo.Columns.Add("F_MODI", GetType(Date))
        Me.dtActivo.Columns.Add("USUARIO", GetType(String))
        ' Every detail table is keyed by LEGAJO, which the delete handlers rely on for Rows.Find.
        ' An employee appearing twice in a fill would make the add throw.
        Me.dtActivo.PrimaryKey = New DataColumn() {dtActivo.Columns("LEGAJO")}
        '------------------------------------------------------------------------------------------
        Me.dtImporte.Columns.Add("LEGAJO", GetType(Long))
        Me.dtImporte.Columns.Add("NOMBRE", GetType(String))
        Me.dtImporte.Columns.Add("IMPORTE", GetType(Decimal))
        Me.dtImporte.Columns.Add("COMENTARIOS", GetType(String))
        Me.dtImporte.Columns.Add("F_ALTA", GetType(Date))
        Me.dtImporte.Columns.Add("F_MODI", GetType(Date))
        Me.dtImporte.Columns.Add("USUARIO", GetType(String))
        Me.dtImporte.PrimaryKey = New DataColumn() {dtImporte.Columns("LEGAJO")}
        '------------------------------------------------------------------------------------------
        Me.dtPorcentaje.Columns.Add("LEGAJO", GetType(Long))
        Me.dtPorcentaje.Columns.Add("NOMBRE", GetType(String))
        Me.dtPorcentaje.Columns.Add("PORCENTAJE", GetType(Decimal))
        Me.dtPorcentaje.Columns.Add("COMENTARIOS", GetType(String))
        Me.dtPorcentaje.Columns.Add("F_ALTA", GetType(Date))
        Me.dtPorcentaje.Columns.Add("F_MODI", GetType(Date))
        Me.dtPorcentaje.Columns.Add("USUARIO", GetType(String))
        Me.dtPorcentaje.PrimaryKey = New DataColumn() {dtPorcentaje.Columns("LEGAJO")}
        '------------------------------------------------------------------------------------------
        Me.dtPrecio.Columns.Add("LEGAJO", GetType(Long))
        Me.dtPrecio.Columns.Add("NOMBRE", GetType(String))
        Me.dtPrecio.Columns.Add("PRECIO", GetType(Decimal))
        Me.dtPrecio.Columns.Add("COMENTARIOS", GetType(String))
        Me.dtPrecio.Columns.Add("F_ALTA", GetType(Date))
        Me.dtPrecio.Columns.Add("F_MODI", GetType(Date))
        Me.dtPrecio.Columns.Add("USUARIO", GetType(String))
        Me.dtPrecio.PrimaryKey = New DataColumn() {dtPrecio.Columns("LEGAJO")}
        '------------------------------------------------------------------------------------------
        Me.dtCantidad.Columns.Add("LEGAJO", GetType(Long))
        Me.dtCantidad.Columns.Add("NOMBRE", GetType(String))
        Me.dtCantidad.Columns.Add("CANTIDAD", GetType(Decimal))
        Me.dtCantidad.Columns.Add("COMENTARIOS", GetType(String))
        Me.dtCantidad.Columns.Add("F_ALTA", GetType(Date))
        Me.dtCantidad.Columns.Add("F_MODI", GetType(Date))
        Me.dtCantidad.Columns.Add("USUARIO", GetType(String))
        Me.dtCantidad.PrimaryKey = New DataColumn() {dtCantidad.Columns("LEGAJO")}
        '------------------------------------------------------------------------------------------
        Me.dtMonto.Columns.Add("LEGAJO", GetType(Long))
        Me.dtMonto.Columns.Add("NOMBRE", GetType(String))
        Me.dtMonto.Columns.Add("MONTO", GetType(Decimal))
        Me.dtMonto.Columns.Add("COMENTARIOS", GetType(String))
        Me.dtMonto.Columns.Add("F_ALTA", GetType(Date))
        Me.dtMonto.Columns.Add("F_MODI", GetType(Date))
        Me.dtMonto.Columns.Add("USUARIO", GetType(String))
        Me.dtMonto.PrimaryKey = New DataColumn() {dtMonto.Columns("LEGAJO")}
        '------------------------------------------------------------------------------------------
        Me.dtIncluir.Columns.Add("LEGAJO", GetType(Long))
        Me.dtIncluir.Columns.Add("NOMBRE", GetType(String))
        ' INCLUIR and VALIDO hold a Boolean in the position where the other five detail tables
        ' hold a Decimal.
        Me.dtIncluir.Columns.Add("INCLUIR", GetType(Boolean))
        Me.dtIncluir.Columns.Add("COMENTARIOS", GetType(String))
        Me.dtIncluir.Columns.Add("F_ALTA", GetType(Date))
        Me.dtIncluir.Columns.Add("F_MODI", GetType(Date))
        Me.dtIncluir.Columns.Add("USUARIO", GetType(String))
        Me.dtIncluir.PrimaryKey = New DataColumn() {dtIncluir.Columns("LEGAJO")}
        '------------------------------------------------------------------------------------------
        Me.dtValido.Columns.Add("LEGAJO", GetType(Long))
        Me.dtValido.Columns.Add("NOMBRE", GetType(String))
        Me.dtValido.Columns.Add("VALIDO", GetType(Boolean))
        Me.dtValido.Columns.Add("COMENTARIOS", GetType(String))
        Me.dtValido.Columns.Add("F_ALTA", GetType(Date))
        Me.dtValido.Columns.Add("F_MODI", GetType(Date))
        Me.dtValido.Columns.Add("USUARIO", GetType(String))
        Me.dtValido.PrimaryKey = New DataColumn() {Me.dtValido.Columns("LEGAJO")}

        '------------------------------------------------------------------------------------------
        'RESUMEN
        Me.bsResumen.DataSource = Me.dtResumen
        ' The summary is ordered by concept code, while every detail grid is ordered by employee
        ' name.
        Me.bsResumen.Sort = "CODIGO"
        ' Only the designer's columns are shown; columns added to the table appear only if a grid
        ' column is bound to them.
        Me.dgResumen.AutoGenerateColumns = False
        Me.dgResumen.DataSource = Me.bsResumen
        '------------------------------------------------------------------------------------------
        'ACTIVO
        Me.bsActivo.DataSource = Me.dtActivo
        ' Grids are sorted by name, so a grid row index follows this order, not the table's row
        ' order.
        Me.bsActivo.Sort = "NOMBRE"
        Me.dgActivo.AutoGenerateColumns = False
        Me.dgActivo.DataSource = Me.bsActivo
        '------------------------------------------------------------------------------------------
        'IMPORTE
        Me.bsImporte.DataSource = Me.dtImporte
        Me.bsImporte.Sort = "NOMBRE"
        Me.dgImporte.AutoGenerateColumns = False
        Me.dgImporte.DataSource = Me.bsImporte
        '------------------------------------------------------------------------------------------
        'PORCENTAJE
        Me.bsPorcentaje.DataSource = Me.dtPorcentaje
        Me.bsPorcentaje.Sort = "NOMBRE"
        Me.dgPorcentaje.AutoGenerateColumns = False
        Me.dgPorcentaje.DataSource = Me.bsPorcentaje
        '------------------------------------------------------------------------------------------
        'PRECIO
        Me.bsPrecio.DataSource = Me.dtPrecio
        Me.bsPrecio.Sort = "NOMBRE"
        Me.dgPrecio.AutoGenerateColumns = False
        Me.dgPrecio.DataSource = Me.bsPrecio
        '------------------------------------------------------------------------------------------
        'CANTIDAD
        Me.bsCantidad.DataSource = Me.dtCantidad
        Me.bsCantidad.Sort = "NOMBRE"
        Me.dgCantidad.AutoGenerateColumns = False
        Me.dgCantidad.DataSource = Me.bsCantidad
        '------------------------------------------------------------------------------------------
        'MONTO
        Me.bsMonto.DataSource = Me.dtMonto
        Me.bsMonto.Sort = "NOMBRE"
        Me.dgMonto.AutoGenerateColumns = False
        Me.dgMonto.DataSource = Me.bsMonto
        '------------------------------------------------------------------------------------------
        'INCLUIR
        Me.bsIncluir.DataSource = Me.dtIncluir
        Me.bsIncluir.Sort = "NOMBRE"
        Me.dgIncluir.AutoGenerateColumns = False
        Me.dgIncluir.DataSource = Me.bsIncluir
        '------------------------------------------------------------------------------------------
        'VALIDO
        Me.bsValido.DataSource = Me.dtValido
        Me.bsValido.Sort = "NOMBRE"
        Me.dgValido.AutoGenerateColumns = False
        Me.dgValido.DataSource = Me.bsValido

        ' This runs last, after every table and binding exists, so the rows it adds appear at once
        ' in the sorted summary grid.
        FillGridResumen()

    End Sub

    Private Sub frmMovimientosPeriodosLiquidacionLegajosConceptos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+F11 flips the condition, category and area columns of each grid one by one, so
        ' columns that start in different states stay opposite.
        If e.Control = True AndAlso e.KeyCode = Keys.F11 Then
            ' Seven grids are toggled here, from Activo to Incluir; the Valido grid's columns are
            ' not touched by this key.
            Me.dgcActivo_condicion.Visible = Not Me.dgcActivo_condicion.Visible
            Me.dgcActivo_codigo_categoria.Visible = Not Me.dgcActivo_codigo_categoria.Visible
            Me.dgcActivo_Codigo_area.Visible = Not Me.dgcActivo_Codigo_area.Visible

            Me.dgcImporte_condicion.Visible = Not Me.dgcImporte_condicion.Visible
            Me.dgcImporte_codigo_categoria.Visible = Not Me.dgcImporte_codigo_categoria.Visible
            Me.dgcImporte_codigo_area.Visible = Not Me.dgcImporte_codigo_area.Visible

            Me.dgcPorcentaje_condicion.Visible = Not Me.dgcPorcentaje_condicion.Visible
            Me.dgcPorcentaje_codigo_categoria.Visible = Not Me.dgcPorcentaje_codigo_categoria.Visible
            Me.dgcPorcentaje_codigo_area.Visible = Not Me.dgcPorcentaje_codigo_area.Visible

            Me.dgcPrecio_condicion.Visible = Not Me.dgcPrecio_condicion.Visible
            Me.dgcPrecio_codigo_categoria.Visible = Not Me.dgcPrecio_codigo_categoria.Visible
            Me.dgcPrecio_codigo_area.Visible = Not Me.dgcPrecio_codigo_area.Visible

            Me.dgcCantidad_condicion.Visible = Not Me.dgcCantidad_condicion.Visible
            Me.dgcCantidad_codigo_categoria.Visible = Not Me.dgcCantidad_codigo_categoria.Visible
            Me.dgcCantidad_codigo_area.Visible = Not Me.dgcCantidad_codigo_area.Visible

            Me.dgcMonto_condicion.Visible = Not Me.dgcMonto_condicion.Visible
            Me.dgcMonto_codigo_categoria.Visible = Not Me.dgcMonto_codigo_categoria.Visible
            Me.dgcMonto_codigo_area.Visible = Not Me.dgcMonto_codigo_area.Visible

            Me.dgcIncluir_condicion.Visible = Not Me.dgcIncluir_condicion.Visible
            Me.dgcIncluir_codigo_categoria.Visible = Not Me.dgcIncluir_codigo_categoria.Visible
            Me.dgcIncluir_codigo_area.Visible = Not Me.dgcIncluir_codigo_area.Visible
        End If
    End Sub

    Private Sub txtCodigo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.GotFocus
        ' Selecting the whole text on focus lets a typed code replace the previous one instead of
        ' being appended to it.
        Me.txtCodigo.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        ' F3 opens the same search dialog as the button. The key event is passed on as its
        ' EventArgs, and the click handler does not read it.
        If e.KeyCode = Keys.F3 Then
            cmdBuscarConcepto_Click(sender, e)
            Exit Sub
        End If
    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        ' Every keystroke goes through the shared KeyPressed helper in its Entero mode before it
        ' reaches the box.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Leaving the code box is the only place here where the detail grids get loaded. The search
    ''' button reaches it too, by tabbing out of the box.
    ''' </summary>
    Private Sub txtCodigo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.LostFocus

        ' The code is trimmed before the comparison, so surrounding spaces do not count as a
        ' different code.
        Me.txtCodigo.Text = LTrim(RTrim(Me.txtCodigo.Text))

        '-----------------------------------------------------------------------------
        'validaciones

        If Me.periodo_mostrado = Me.txtPeriodo.Text And Me.codigo_mostrado = Me.txtCodigo.Text Then
            ' The period and code match what is on screen, so the grids already hold this concept
            ' and nothing is cleared or queried.
            Exit Sub
        End If

        ' Clearing comes before the code is checked. A non-numeric or unknown code therefore
        ' leaves the grids and the description empty rather than showing the previous concept.
        Me.Limpiar()
        Me.txtDescripcion.Text = ""

        If IsNumeric(Me.txtCodigo.Text) = True Then
            ' A valid code needs two lookups: EXISTE decides whether to load at all, then
            ' SELECT_DESCRIPCION fills the description.
            If oCONCEPTOS.EXISTE(Integer.Parse(Me.txtCodigo.Text)) = True Then
                Me.txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(Me.txtCodigo.Text))

                ' All eight detail grids are reloaded together for the same concept, so every tab
                ' reflects one code.
                Me.FillGridActivo()
                Me.FillGridImporte()
                Me.FillGridPorcentaje()
                Me.FillGridPrecio()
                Me.FillGridCantidad()
                Me.FillGridMonto()
                Me.FillGridIncluir()
                Me.FillGridValido()

                ' The code is recorded only after the fills, so the stored value always names the
                ' concept the grids now show.
                Me.codigo_mostrado = Me.txtCodigo.Text
            End If
        End If

    End Sub

    Private Sub cmdBuscarConcepto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarConcepto.Click
        ' frmBuscarConceptos1 is used as a single dialog instance. After cancelado and codigo are
        ' read, it is closed and disposed whether or not the search was cancelled.
        With frmBuscarConceptos1
            .ShowDialog()

            If .cancelado = False Then
                Me.txtCodigo.Text = .codigo.ToString
                ' The description is filled at once, even though the LostFocus triggered below
                ' clears it and fills it again when the code differs from the one shown.
                Me.txtDescripcion.Text = oCONCEPTOS.SELECT_DESCRIPCION(.codigo)
                Me.txtCodigo.Focus()
                ' Focus is sent to the code box and then tabbed out of it, so LostFocus runs and
                ' loads the grids for the chosen concept.
                SendKeys.Send("{TAB}")
            End If

            .Close()
            .Dispose()
        End With
    End Sub

    Private Sub cmdBorrarIncluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrarIncluir.Click

        ' The checks run in this order: delete permission, period still open, data validation,
        ' non-empty selection, confirmation. The database is touched only after all of them pass.
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then
            ' If the user lacks permission, the handler exits without a message of its own.
            Exit Sub
        End If

        ' The year, month and settlement number are all taken from the period text box for both
        ' this check and the deletes.
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' ValidaDatos runs only after the period check. When it returns False, the delete stops
        ' with no further message from this handler.
        If ValidaDatos() = False Then
            Exit Sub
        End If

        ' SelectedRows counts only whole selected rows, so selecting a few cells without their row
        ' headers still counts as no selection.
        If Me.dgIncluir.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Button2 (No) is the default, so pressing Enter does not confirm the delete.
        If MessageBox.Show("Está seguro que desea eliminar " & Me.dgIncluir.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim a As Integer = Me.dgIncluir.CurrentRow.Index
        Dim t As SqlTransaction

        ' Each delete runs on this one transaction and nothing is committed until every selected
        ' row has been deleted. If a call throws, the Using block disposes the uncommitted
        ' transaction, which rolls back all deletes, and the grid keeps every row.
        Using c As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            ' The connection must be open before BeginTransaction can be called on it.
            c.Open()
            t = c.BeginTransaction

            ' The legajos are collected first and removed from the table only afterwards. Removing
            ' bound rows while walking SelectedRows would change the very collection being
            ' iterated.
            Dim borrados As New List(Of Long)
            For Each dr As DataGridViewRow In Me.dgIncluir.SelectedRows
                ' Each call parses the period parts and the concept code again from the text
                ' boxes, and takes the legajo from the row's dgcIncluirLegajo cell.
                oLIQUIDACIONES_LEGAJOS_CONCEPTOS.DELETE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR(t, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CLng(dr.Cells("dgcIncluirLegajo").Value), Integer.Parse(txtCodigo.Text))
                borrados.Add(CLng(dr.Cells("dgcIncluirLegajo").Value))
            Next

            t.Commit()
            ' The table rows are removed only after the Commit, so a failed delete leaves the
            ' grid as the database is. Find works because LEGAJO is the table's primary key.
            For Each legajo As Long In borrados
                dtIncluir.Rows.Remove(dtIncluir.Rows.Find(legajo))
            Next
        End Using

        ' The tab caption shows how many rows remain, and drops the count when none are left.
        If dtIncluir.Rows.Count > 0 Then
            Me.TabControl1.TabPages("TabPageIncluir").Text = "Incluir (" & dtIncluir.Rows.Count & ")"
        Else
            Me.TabControl1.TabPages("TabPageIncluir").Text = "Incluir"
        End If

        ' The totals are recomputed only after the table rows are gone, so they reflect what
        ' remains.
        Me.MuestraTotalesIncluir()

        ' This handler reports in the plural, while the Importe and Porcentaje deletes show a
        ' singular message whatever the count.
        MessageBox.Show("Los registros han sido eliminados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Same checks, same single transaction and same commit-then-remove order as the Incluir
    ''' delete. This one also puts the grid cursor back near where it was.
    ''' </summary>
    Private Sub cmdBorrarImporte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrarImporte.Click

        ' Every delete handler here checks the same user, module, menu and screen permission, so
        ' one grant covers all of them.
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then
            Exit Sub
        End If

        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If ValidaDatos() = False Then
            Exit Sub
        End If

        If dgImporte.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("Está seguro que desea eliminar " & Me.dgImporte.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Remembers the cursor's position in the sorted view. After the delete, the cursor goes
        ' back to the same position, or to the last row if the grid got shorter. For example, with
        ' 5 rows, the cursor on index 4 and two rows deleted, it lands on index 2.
        Dim a As Integer = Me.dgImporte.CurrentRow.Index
        Dim t As SqlTransaction

        Using c As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            c.Open()
            t = c.BeginTransaction

            Dim borrados As New List(Of Long)
            For Each dr As DataGridViewRow In Me.dgImporte.SelectedRows
                ' There is no Try in this handler. An exception from a delete leaves the handler
                ' after the Using block has disposed the uncommitted transaction, and the cursor,
                ' caption and totals stay as they were.
                oLIQUIDACIONES_LEGAJOS_CONCEPTOS.DELETE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE(t, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CLng(dr.Cells("dgcImporteLegajo").Value), Integer.Parse(txtCodigo.Text))
                borrados.Add(CLng(dr.Cells("dgcImporteLegajo").Value))
            Next

            t.Commit()
            For Each legajo As Long In borrados
                ' Find locates the row by its LEGAJO key. Removing it takes it out of the view
                ' through bsImporte, so dgImporte is already shorter when the cursor is restored
                ' below.
                dtImporte.Rows.Remove(dtImporte.Rows.Find(legajo))
            Next
        End Using

        ' The message comes before the cursor moves, while the Porcentaje delete shows it last.
        MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' The index belongs to the name-sorted view, so the row now at that index is usually a
        ' different employee than before.
        If Me.dgImporte.Rows.Count - 1 >= a Then
            Me.dgImporte.CurrentCell = Me.dgImporte.Rows(a).Cells(0)
        Else
            ' An empty grid gets no current cell, since Rows(Count - 1) would be Rows(-1).
            If Me.dgImporte.Rows.Count > 0 Then
                Me.dgImporte.CurrentCell = Me.dgImporte.Rows(Me.dgImporte.Rows.Count - 1).Cells(0)
            End If
        End If

        ' The caption counts the table's rows, not the grid's.
        If dtImporte.Rows.Count > 0 Then
            Me.TabControl1.TabPages("TabPageImporte").Text = "Importe (" & dtImporte.Rows.Count & ")"
        Else
            Me.TabControl1.TabPages("TabPageImporte").Text = "Importe"
        End If

        ' Totals are refreshed last, after the caption, from the table that now lacks the deleted
        ' legajos.
        Me.MuestraTotalesImporte()
    End Sub

    ''' <summary>
    ''' Same checks and commit-then-remove sequence as the Importe delete, but the whole database
    ''' and grid update runs inside a Try.
    ''' </summary>
    Private Sub cmdBorrarPorcentaje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrarPorcentaje.Click

        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then
            Exit Sub
        End If

        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If ValidaDatos() = False Then
            Exit Sub
        End If

        If Me.dgPorcentaje.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("Está seguro que desea eliminar " & Me.dgPorcentaje.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' The cursor index is taken before the Try, right after the user confirms.
        Dim a As Integer = Me.dgPorcentaje.CurrentRow.Index
        Dim t As SqlTransaction

        Try
            ' Unlike the Importe and Incluir deletes, failures here are caught and shown in a
            ' message box instead of escaping the handler. The cursor and totals are not updated
            ' after a failure.
            Using c As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                c.Open()
                t = c.BeginTransaction

                Dim borrados As New List(Of Long)
                For Each dr As DataGridViewRow In Me.dgPorcentaje.SelectedRows
                    ' The legajo comes from the dgcPorcentajeLegajo cell, and the concept code is
                    ' parsed again from txtCodigo for each row.
                    oLIQUIDACIONES_LEGAJOS_CONCEPTOS.DELETE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE(t, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CLng(dr.Cells("dgcPorcentajeLegajo").Value), Integer.Parse(txtCodigo.Text))
                    borrados.Add(CLng(dr.Cells("dgcPorcentajeLegajo").Value))
                Next

                t.Commit()
                For Each legajo As Long In borrados
                    dtPorcentaje.Rows.Remove(dtPorcentaje.Rows.Find(legajo))
                Next
            End Using

            ' Same cursor rule as in the Importe delete: keep the old index if it still exists,
            ' otherwise go to the last row, and set nothing on an empty grid.
            If Me.dgPorcentaje.Rows.Count - 1 >= a Then
                Me.dgPorcentaje.CurrentCell = Me.dgPorcentaje.Rows(a).Cells(0)
            Else
                If Me.dgPorcentaje.Rows.Count > 0 Then
                    Me.dgPorcentaje.CurrentCell = Me.dgPorcentaje.Rows(Me.dgPorcentaje.Rows.Count - 1).Cells(0)
                End If
            End If

            If dtPorcentaje.Rows.Count > 0 Then
                Me.TabControl1.TabPages("TabPagePorcentaje").Text = "Porcentaje (" & dtPorcentaje.Rows.Count & ")"
            Else
                Me.TabControl1.TabPages("TabPagePorcentaje").Text = "Porcentaje"
            End If

            ' Totals are refreshed from the table after the rows have been removed and the caption
            ' updated.
            Me.MuestraTotalesPorcentaje()

            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            ' A failure before Commit is rolled back when the Using block disposes the
            ' transaction, and no table rows have been removed by then. The exception text follows
            ' two line breaks.
            MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
