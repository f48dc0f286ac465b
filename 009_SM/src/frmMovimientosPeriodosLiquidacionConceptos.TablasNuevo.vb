' Builds eight in-memory tables, one per kind of variable concept for a liquidation period, and
' binds each to its grid through a binding source sorted by CODIGO when the form loads. The click
' handlers cover seven of those kinds. Each one checks the user's modify permission, refuses a
' closed period, opens its own modal entry dialog and saves the entry to the database for the
' period typed in txtPeriodo. It then mirrors the entry as a new row in the matching table,
' selects that row, updates the row count in the tab title and calls that kind's totals routine.
' Load must run before any handler, since the handlers depend on the columns and primary keys it
' creates.
Imports BrimeLin
Imports QuaneVan

Partial Public Class frmMovimientosPeriodosLiquidacionConceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The tables get their columns in code here. Running this a second time on the same tables
    ''' would fail, because adding a column name that already exists raises a
    ''' DuplicateNameException.
    ''' </summary>
    Private Sub frmPersonalConceptosFijos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Places the window at the top-left corner of its container: the screen, or the MDI client
        ' area when the form is an MDI child.
        Me.Top = 0
        Me.Left = 0

        'activo
        dtActivo.Columns.Add("CODIGO", GetType(Integer))
        dtActivo.Columns.Add("DESCRIPCION", GetType(String))
        dtActivo.Columns.Add("COMENTARIOS", GetType(String))
        dtActivo.Columns.Add("F_ALTA", GetType(DateTime))
        dtActivo.Columns.Add("F_MODI", GetType(DateTime))
        dtActivo.Columns.Add("USUARIO", GetType(String))

        ' With CODIGO as the primary key, a table holds each concept code at most once. Adding a
        ' second row with the same code raises a ConstraintException, which the new-entry
        ' handlers' Catch blocks show as a message.
        dtActivo.PrimaryKey = New DataColumn() {dtActivo.Columns("CODIGO")}

        'importe
        dtImporte.Columns.Add("CODIGO", GetType(Integer))
        dtImporte.Columns.Add("DESCRIPCION", GetType(String))
        ' Decimal stores amounts exactly, without the binary rounding a Double would introduce.
        dtImporte.Columns.Add("IMPORTE", GetType(Decimal))
        dtImporte.Columns.Add("COMENTARIOS", GetType(String))
        dtImporte.Columns.Add("F_ALTA", GetType(DateTime))
        dtImporte.Columns.Add("F_MODI", GetType(DateTime))
        dtImporte.Columns.Add("USUARIO", GetType(String))

        dtImporte.PrimaryKey = New DataColumn() {dtImporte.Columns("CODIGO")}

        'porcentaje
        dtPorcentaje.Columns.Add("CODIGO", GetType(Integer))
        dtPorcentaje.Columns.Add("DESCRIPCION", GetType(String))
        dtPorcentaje.Columns.Add("PORCENTAJE", GetType(Decimal))
        dtPorcentaje.Columns.Add("COMENTARIOS", GetType(String))
        dtPorcentaje.Columns.Add("F_ALTA", GetType(DateTime))
        dtPorcentaje.Columns.Add("F_MODI", GetType(DateTime))
        dtPorcentaje.Columns.Add("USUARIO", GetType(String))

        dtPorcentaje.PrimaryKey = New DataColumn() {dtPorcentaje.Columns("CODIGO")}

        'precio
        dtPrecio.Columns.Add("CODIGO", GetType(Integer))
        dtPrecio.Columns.Add("DESCRIPCION", GetType(String))
        dtPrecio.Columns.Add("PRECIO", GetType(Decimal))
        dtPrecio.Columns.Add("COMENTARIOS", GetType(String))
        dtPrecio.Columns.Add("F_ALTA", GetType(DateTime))
        dtPrecio.Columns.Add("F_MODI", GetType(DateTime))
        dtPrecio.Columns.Add("USUARIO", GetType(String))

        dtPrecio.PrimaryKey = New DataColumn() {dtPrecio.Columns("CODIGO")}

        'cantidad
        dtCantidad.Columns.Add("CODIGO", GetType(Integer))
        dtCantidad.Columns.Add("DESCRIPCION", GetType(String))
        dtCantidad.Columns.Add("CANTIDAD", GetType(Decimal))
        dtCantidad.Columns.Add("COMENTARIOS", GetType(String))
        dtCantidad.Columns.Add("F_ALTA", GetType(DateTime))
        dtCantidad.Columns.Add("F_MODI", GetType(DateTime))
        dtCantidad.Columns.Add("USUARIO", GetType(String))

        dtCantidad.PrimaryKey = New DataColumn() {dtCantidad.Columns("CODIGO")}

        'monto
        dtMonto.Columns.Add("CODIGO", GetType(Integer))
        dtMonto.Columns.Add("DESCRIPCION", GetType(String))
        dtMonto.Columns.Add("MONTO", GetType(Decimal))
        dtMonto.Columns.Add("COMENTARIOS", GetType(String))
        dtMonto.Columns.Add("F_ALTA", GetType(DateTime))
        dtMonto.Columns.Add("F_MODI", GetType(DateTime))
        dtMonto.Columns.Add("USUARIO", GetType(String))

        dtMonto.PrimaryKey = New DataColumn() {dtMonto.Columns("CODIGO")}

        'incluir
        dtIncluir.Columns.Add("CODIGO", GetType(Integer))
        dtIncluir.Columns.Add("DESCRIPCION", GetType(String))
        ' Incluir and Valido store a yes/no flag in place of a number.
        dtIncluir.Columns.Add("INCLUIR", GetType(Boolean))
        dtIncluir.Columns.Add("COMENTARIOS", GetType(String))
        dtIncluir.Columns.Add("F_ALTA", GetType(DateTime))
        dtIncluir.Columns.Add("F_MODI", GetType(DateTime))
        dtIncluir.Columns.Add("USUARIO", GetType(String))

        dtIncluir.PrimaryKey = New DataColumn() {dtIncluir.Columns("CODIGO")}

        'valido
        dtValido.Columns.Add("CODIGO", GetType(Integer))
        dtValido.Columns.Add("DESCRIPCION", GetType(String))
        dtValido.Columns.Add("VALIDO", GetType(Boolean))
        dtValido.Columns.Add("COMENTARIOS", GetType(String))
        dtValido.Columns.Add("F_ALTA", GetType(DateTime))
        dtValido.Columns.Add("F_MODI", GetType(DateTime))
        dtValido.Columns.Add("USUARIO", GetType(String))

        dtValido.PrimaryKey = New DataColumn() {dtValido.Columns("CODIGO")}

        ' Sorting by CODIGO keeps the grid in code order whatever order rows are added in. It also
        ' means Find returns a row's index inside that sorted view.
        bsActivo.DataSource = dtActivo
        bsActivo.Sort = "CODIGO"

        ' With generation off, the grid shows only the columns defined on it, so a table column
        ' appears only when a grid column is bound to it.
        dgActivo.AutoGenerateColumns = False
        dgActivo.DataSource = bsActivo

        bsImporte.DataSource = dtImporte
        bsImporte.Sort = "CODIGO"

        dgImporte.AutoGenerateColumns = False
        dgImporte.DataSource = bsImporte

        bsPorcentaje.DataSource = dtPorcentaje
        bsPorcentaje.Sort = "CODIGO"

        dgPorcentaje.AutoGenerateColumns = False
        dgPorcentaje.DataSource = bsPorcentaje

        bsPrecio.DataSource = dtPrecio
        bsPrecio.Sort = "CODIGO"

        dgPrecio.AutoGenerateColumns = False
        dgPrecio.DataSource = bsPrecio

        bsCantidad.DataSource = dtCantidad
        bsCantidad.Sort = "CODIGO"

        dgCantidad.AutoGenerateColumns = False
        dgCantidad.DataSource = bsCantidad

        bsMonto.DataSource = dtMonto
        bsMonto.Sort = "CODIGO"

        dgMonto.AutoGenerateColumns = False
        dgMonto.DataSource = bsMonto

        bsIncluir.DataSource = dtIncluir
        bsIncluir.Sort = "CODIGO"

        dgIncluir.AutoGenerateColumns = False
        dgIncluir.DataSource = bsIncluir

        bsValido.DataSource = dtValido
        bsValido.Sort = "CODIGO"

        dgValido.AutoGenerateColumns = False
        dgValido.DataSource = bsValido

        ' When ANIO_ACTIVADO is set, the period box is prefilled from
        ' PERIODO_LIQUIDACION_ACTIVO(); otherwise it keeps its current text. Every handler below
        ' reads year, month and liquidation from this text.
        If ANIO_ACTIVADO Then
            txtPeriodo.Text = PERIODO_LIQUIDACION_ACTIVO()
        End If

    End Sub

    ''' <summary>
    ''' Adds one amount entry for the current period. The database insert runs first, and the row is
    ''' copied into dtImporte only if the insert returns without an exception, so the grid matches
    ''' without a reload. If the permission check fails, this handler exits without showing anything
    ''' itself.
    ''' </summary>
    Private Sub cmdNuevoImporte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevoImporte.Click

        'seguridad
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LIQUIDACION") Then Exit Sub

        'comprobar que el periodo no esté cerrado
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            ' Reached only after the permission check has passed. A period that SELECT_CERRADO
            ' reports as closed stops the handler before the dialog opens.
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' My.Forms gives the project's default instance of the dialog and builds a new one
        ' whenever the previous instance was disposed, so each click works with a new dialog
        ' object.
        Dim f As frmMovimientosPeriodosLiquidacionConceptosImporte = My.Forms.frmMovimientosPeriodosLiquidacionConceptosImporte

        ' ShowDialog blocks until the dialog closes. Closing a modal form only hides it, so its
        ' text boxes and cancelado can still be read afterwards.
        f.ShowDialog()

        ' When the dialog reports cancelado as True, nothing is saved and the handler goes
        ' straight to closing and disposing it.
        If Not f.cancelado Then

            ' Taken once and sent to the insert as the entry timestamp.
            Dim F_INGRESO As Date = Date.Now

            ' A non-numeric code or amount, a database error or a duplicate code in dtImporte all
            ' end in the Catch and are shown as the exception text. The dialog is still closed
            ' afterwards.
            Try

                'grabar en la base
                INSERT_LIQUIDACIONES_CONCEPTOS_IMPORTE(GetAnioPeriodo(txtPeriodo.Text), _
                                                    GetMesPeriodo(txtPeriodo.Text), _
                                                    GetLiquidacionPeriodo(txtPeriodo.Text), _
                                                    Integer.Parse(f.txtCodigo.Text), _
                                                    Decimal.Parse(f.txtImporte.Text), _
                                                    f.txtComentarios.Text, _
                                                    F_INGRESO)

                ' The row is built only after the insert has returned, so a failed save leaves the
                ' grid as it was.
                Dim DR As DataRow
                DR = dtImporte.NewRow()

                ' The column lookup falls back to a case-insensitive match, so "codigo" finds
                ' CODIGO. The text is converted to the column's Integer type, and Integer.Parse in
                ' the insert call has already rejected non-numeric text.
                DR("codigo") = f.txtCodigo.Text
                DR("descripcion") = f.txtDescripcion.Text
                ' Decimal.Parse follows the current culture. Under a culture with a comma decimal
                ' separator, "1234,50" becomes 1234.50; text in the wrong format throws and lands
                ' in the Catch.
                DR("importe") = Decimal.Parse(f.txtImporte.Text)
                DR("comentarios") = f.txtComentarios.Text
                ' F_ALTA gets its own Date.Now reading, so it can differ by milliseconds from the
                ' F_INGRESO sent to the database.
                DR("f_alta") = Date.Now
                ' DBNull leaves the modification date empty because the row has just been created.
                DR("f_modi") = DBNull.Value

                ' The primary key is checked at this point; a code that is already present raises
                ' the ConstraintException described at the table setup.
                dtImporte.Rows.Add(DR)

                ' Find searches the sorted view, so the index it returns moves the grid onto the
                ' new entry. With codes 10 and 30 already present, a new code 20 sits at index 1
                ' and Position becomes 1.
                bsImporte.Position = bsImporte.Find("CODIGO", Integer.Parse(f.txtCodigo.Text))

                ' Rows.Count counts every row in the table, so after a third entry the tab reads
                ' "Importe (3)".
                TabControl1.TabPages.Item("TabPageImporte").Text = "Importe (" & dtImporte.Rows.Count & ")"

                ' Recalculated here so the totals include the row just added.
                MuestraTotalesImporte()

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception
                ' Shows only the exception text; whatever the insert had already done is left in
                ' place.
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If

        ' Runs after a save, a cancel or a failure alike. Disposing the default instance makes
        ' My.Forms build a new one on the next click; setting f to Nothing clears only this local
        ' reference.
        f.Close()
        f.Dispose()
        f = Nothing

    End Sub

    ''' <summary>
    ''' Follows the amount handler step by step, but the active-concept dialog supplies no value.
    ''' The insert and the new row therefore carry only the code, description and comments.
    ''' </summary>
    Private Sub cmdNuevoActivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevoActivo.Click

        'seguridad
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LIQUIDACION") Then Exit Sub

        'comprobar que el periodo no esté cerrado
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            ' Same closed-period guard as in the other handlers, checked before the dialog opens.
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' A new dialog instance is used whenever the previous one was disposed at the end of this
        ' handler.
        Dim f As frmMovimientosPeriodosLiquidacionConceptosActivo = My.Forms.frmMovimientosPeriodosLiquidacionConceptosActivo

        f.ShowDialog()

        If Not f.cancelado Then

            Dim F_INGRESO As Date = Date.Now

            Try

                'grabar en la base
                INSERT_LIQUIDACIONES_CONCEPTOS_ACTIVO(GetAnioPeriodo(txtPeriodo.Text), _
                                                    GetMesPeriodo(txtPeriodo.Text), _
                                                    GetLiquidacionPeriodo(txtPeriodo.Text), _
                                                    Integer.Parse(f.txtCodigo.Text), _
                                                    f.txtComentarios.Text, _
                                                    F_INGRESO)

                Dim DR As DataRow
                DR = dtActivo.NewRow()

                DR("codigo") = f.txtCodigo.Text
                DR("descripcion") = f.txtDescripcion.Text
                DR("comentarios") = f.txtComentarios.Text
                DR("f_alta") = Date.Now
                DR("f_modi") = DBNull.Value

                ' A code already present in dtActivo raises a ConstraintException here, which the
                ' Catch below shows.
                dtActivo.Rows.Add(DR)

                ' Moves the grid onto the new code inside the CODIGO-sorted view.
                bsActivo.Position = bsActivo.Find("CODIGO", Integer.Parse(f.txtCodigo.Text))

                ' The tab title counts all rows in dtActivo, including the one just added.
                TabControl1.TabPages.Item("TabPageActivo").Text = "Activo (" & dtActivo.Rows.Count & ")"

                ' Called after the row is added so the totals include it.
                MuestraTotalesActivo()

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If

        ' Runs whether the entry was saved, cancelled or failed.
        f.Close()
        f.Dispose()
        f = Nothing

    End Sub

    ''' <summary>
    ''' Same flow for percentages. Here the totals routine runs before the grid is moved to the new
    ''' row, the reverse of the amount and active handlers.
    ''' </summary>
    Private Sub cmdNuevoPorcentaje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevoPorcentaje.Click

        'seguridad
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LIQUIDACION") Then Exit Sub

        'comprobar que el periodo no esté cerrado
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim f As frmMovimientosPeriodosLiquidacionConceptosPorcentaje = My.Forms.frmMovimientosPeriodosLiquidacionConceptosPorcentaje

        f.ShowDialog()

        If Not f.cancelado Then

            Dim F_INGRESO As Date = Date.Now

            Try

                'grabar en la base
                INSERT_LIQUIDACIONES_CONCEPTOS_PORCENTAJE(GetAnioPeriodo(txtPeriodo.Text), _
                                                    GetMesPeriodo(txtPeriodo.Text), _
                                                    GetLiquidacionPeriodo(txtPeriodo.Text), _
                                                    Integer.Parse(f.txtCodigo.Text), _
                                                    Decimal.Parse(f.txtPorcentaje.Text), _
                                                    f.txtComentarios.Text, _
                                                    F_INGRESO)

                Dim DR As DataRow
                DR = dtPorcentaje.NewRow()

                DR("codigo") = f.txtCodigo.Text
                DR("descripcion") = f.txtDescripcion.Text
                ' Parsed with the current culture, like the amount; in a comma-decimal culture,
                ' "12,5" is stored as 12.5.
                DR("porcentaje") = Decimal.Parse(f.txtPorcentaje.Text)
                DR("comentarios") = f.txtComentarios.Text
                DR("f_alta") = Date.Now
                DR("f_modi") = DBNull.Value

                ' Duplicate codes are rejected here by the primary key on CODIGO.
                dtPorcentaje.Rows.Add(DR)

                MuestraTotalesPorcentaje()

                ' Find returns the index in the sorted view, so the selection lands on the new
                ' percentage row.
                bsPorcentaje.Position = bsPorcentaje.Find("CODIGO", Integer.Parse(f.txtCodigo.Text))

                ' The count in the tab title comes from dtPorcentaje after the add, for example
                ' "Porcentaje (4)" with four rows.
                TabControl1.TabPages.Item("TabPagePorcentaje").Text = "Porcentaje (" & dtPorcentaje.Rows.Count & ")"

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If

        f.Close()
        f.Dispose()
        f = Nothing

    End Sub

    ''' <summary>
    ''' Same flow for prices. The totals routine is called before the new row is selected.
    ''' </summary>
    Private Sub cmdNuevoPrecio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevoPrecio.Click

        'seguridad
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LIQUIDACION") Then Exit Sub

        'comprobar que el periodo no esté cerrado
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim f As frmMovimientosPeriodosLiquidacionConceptosPrecio = My.Forms.frmMovimientosPeriodosLiquidacionConceptosPrecio

        f.ShowDialog()

        If Not f.cancelado Then

            Dim F_INGRESO As Date = Date.Now

            Try

                'grabar en la base
                INSERT_LIQUIDACIONES_CONCEPTOS_PRECIO(GetAnioPeriodo(txtPeriodo.Text), _
                                                    GetMesPeriodo(txtPeriodo.Text), _
                                                    GetLiquidacionPeriodo(txtPeriodo.Text), _
                                                    Integer.Parse(f.txtCodigo.Text), _
                                                    Decimal.Parse(f.txtPrecio.Text), _
                                                    f.txtComentarios.Text, _
                                                    F_INGRESO)

                Dim DR As DataRow
                DR = dtPrecio.NewRow()

                DR("codigo") = f.txtCodigo.Text
                DR("descripcion") = f.txtDescripcion.Text
                ' The same text is parsed twice, once for the insert and once for the row, so both
                ' parses succeed or fail together.
                DR("precio") = Decimal.Parse(f.txtPrecio.Text)
                DR("comentarios") = f.txtComentarios.Text
                DR("f_alta") = Date.Now
                DR("f_modi") = DBNull.Value

                dtPrecio.Rows.Add(DR)

                ' Recalculated only after Rows.Add has succeeded, so a duplicate code leaves the
                ' totals unchanged.
                MuestraTotalesPrecio()

                bsPrecio.Position = bsPrecio.Find("CODIGO", Integer.Parse(f.txtCodigo.Text))

                ' The tab title shows the number of rows now in dtPrecio.
                TabControl1.TabPages.Item("TabPagePrecio").Text = "Precio (" & dtPrecio.Rows.Count & ")"

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If

        f.Close()
        f.Dispose()
        f = Nothing

    End Sub

    ''' <summary>
    ''' Same flow for quantities. Quantities are stored as Decimal, so fractional values such as 1.5
    ''' are kept.
    ''' </summary>
    Private Sub cmdNuevoCantidad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevoCantidad.Click

        'seguridad
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LIQUIDACION") Then Exit Sub

        'comprobar que el periodo no esté cerrado
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim f As frmMovimientosPeriodosLiquidacionConceptosCantidad = My.Forms.frmMovimientosPeriodosLiquidacionConceptosCantidad

        f.ShowDialog()

        If Not f.cancelado Then

            Dim F_INGRESO As Date = Date.Now

            Try

                'grabar en la base
                INSERT_LIQUIDACIONES_CONCEPTOS_CANTIDAD(GetAnioPeriodo(txtPeriodo.Text), _
                                                    GetMesPeriodo(txtPeriodo.Text), _
                                                    GetLiquidacionPeriodo(txtPeriodo.Text), _
                                                    Integer.Parse(f.txtCodigo.Text), _
                                                    Decimal.Parse(f.txtCantidad.Text), _
                                                    f.txtComentarios.Text, _
                                                    F_INGRESO)

                Dim DR As DataRow
                DR = dtCantidad.NewRow()

                DR("codigo") = f.txtCodigo.Text
                DR("descripcion") = f.txtDescripcion.Text
                ' Parsed the same way as the value sent to the insert, so the grid and the
                ' database receive the same number.
                DR("cantidad") = Decimal.Parse(f.txtCantidad.Text)
                DR("comentarios") = f.txtComentarios.Text
                DR("f_alta") = Date.Now
                DR("f_modi") = DBNull.Value

                dtCantidad.Rows.Add(DR)

                MuestraTotalesCantidad()

                bsCantidad.Position = bsCantidad.Find("CODIGO", Integer.Parse(f.txtCodigo.Text))

                ' For example, with two quantity rows the tab reads "Cantidad (2)".
                TabControl1.TabPages.Item("TabPageCantidad").Text = "Cantidad (" & dtCantidad.Rows.Count & ")"

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If

        f.Close()
        f.Dispose()
        f = Nothing

    End Sub

    ''' <summary>
    ''' Same flow for sums. The value is taken from txtMonto and stored in the MONTO column.
    ''' </summary>
    Private Sub cmdNuevoMonto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevoMonto.Click

        'seguridad
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LIQUIDACION") Then Exit Sub

        'comprobar que el periodo no esté cerrado
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim f As frmMovimientosPeriodosLiquidacionConceptosMonto = My.Forms.frmMovimientosPeriodosLiquidacionConceptosMonto

        f.ShowDialog()

        If Not f.cancelado Then

            Dim F_INGRESO As Date = Date.Now

            Try

                'grabar en la base
                INSERT_LIQUIDACIONES_CONCEPTOS_MONTO(GetAnioPeriodo(txtPeriodo.Text), _
                                                    GetMesPeriodo(txtPeriodo.Text), _
                                                    GetLiquidacionPeriodo(txtPeriodo.Text), _
                                                    Integer.Parse(f.txtCodigo.Text), _
                                                    Decimal.Parse(f.txtMonto.Text), _
                                                    f.txtComentarios.Text, _
                                                    F_INGRESO)

                Dim DR As DataRow
                DR = dtMonto.NewRow()

                DR("codigo") = f.txtCodigo.Text
                DR("descripcion") = f.txtDescripcion.Text
                ' Converted with the current culture; text that does not parse ends in the Catch.
                DR("monto") = Decimal.Parse(f.txtMonto.Text)
                DR("comentarios") = f.txtComentarios.Text
                DR("f_alta") = Date.Now
                DR("f_modi") = DBNull.Value

                dtMonto.Rows.Add(DR)

                MuestraTotalesMonto()

                bsMonto.Position = bsMonto.Find("CODIGO", Integer.Parse(f.txtCodigo.Text))

                ' The tab title is recounted from dtMonto after each successful add.
                TabControl1.TabPages.Item("TabPageMonto").Text = "Monto (" & dtMonto.Rows.Count & ")"

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If

        f.Close()
        f.Dispose()
        f = Nothing

    End Sub

    ''' <summary>
    ''' Same flow for include flags, except that the value comes from a list selection on the dialog
    ''' instead of typed text.
    ''' </summary>
    Private Sub cmdNuevoIncluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevoIncluir.Click

        'seguridad
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LIQUIDACION") Then Exit Sub

        'comprobar que el periodo no esté cerrado
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim f As frmMovimientosPeriodosLiquidacionConceptosIncluir = My.Forms.frmMovimientosPeriodosLiquidacionConceptosIncluir

        f.ShowDialog()

        If Not f.cancelado Then

            Dim F_INGRESO As Date = Date.Now

            Try

                'grabar en la base
                INSERT_LIQUIDACIONES_CONCEPTOS_INCLUIR(GetAnioPeriodo(txtPeriodo.Text), _
                                                    GetMesPeriodo(txtPeriodo.Text), _
                                                    GetLiquidacionPeriodo(txtPeriodo.Text), _
                                                    Integer.Parse(f.txtCodigo.Text), _
                                                    CBool(IIf(f.txtIncluir.SelectedIndex = 1, True, False)), _
                                                    f.txtComentarios.Text, _
                                                    F_INGRESO)

                Dim DR As DataRow
                DR = dtIncluir.NewRow()

                DR("codigo") = f.txtCodigo.Text
                DR("descripcion") = f.txtDescripcion.Text
                ' Only list index 1 counts as True; index 0, any other index and -1 (nothing
                ' selected) all give False. The same expression is sent to the insert, so the row
                ' and the database agree.
                DR("incluir") = CBool(IIf(f.txtIncluir.SelectedIndex = 1, True, False))
                DR("comentarios") = f.txtComentarios.Text
                DR("f_alta") = Date.Now
                DR("f_modi") = DBNull.Value

                ' A code that is already in dtIncluir raises a ConstraintException here, which the
                ' Catch reports.
                dtIncluir.Rows.Add(DR)

                MuestraTotalesIncluir()

                bsIncluir.Position = bsIncluir.Find("CODIGO", Integer.Parse(f.txtCodigo.Text))

                ' With five include rows, for example, the tab reads "Incluir (5)".
                TabControl1.TabPages.Item("TabPageIncluir").Text = "Incluir (" & dtIncluir.Rows.Count & ")"

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If

        ' The dialog is closed and disposed on every path, so the next click opens a new instance.
        f.Close()
        f.Dispose()
        f = Nothing

    End Sub

End Class
