' Loads the concept rows for the period in txtPeriodo into the form's grids, and lets the user
' edit one legajo's importe or cantidad. Each FillGrid method follows the same steps: it clears
' its DataTable, queries one LIQUIDACIONES_LEGAJOS_CONCEPTOS_* table filtered by the year, month
' and liquidation parsed from txtPeriodo and by the concept code in txtCodigo, and captions its
' tab with the row count before calling its MuestraTotales method. FillGridResumen instead lists
' the distinct concept codes present in the period. The two modify handlers check permission, an
' open period, a valid code and a selected row, then open a prefilled dialog. They write the
' change to the database and patch the same DataTable row in place instead of reloading the grid.
Partial Public Class frmMovimientosPeriodosLiquidacionLegajosConceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists every concept code that appears in the period, with its description, from six tables:
    ''' IMPORTE, PORCENTAJE, PRECIO, CANTIDAD, INCLUIR and VALIDO. The MONTO and ACTIVO tables are
    ''' not part of this list. It does not depend on txtCodigo.
    ''' </summary>
    Private Sub FillGridResumen()
        ' Cleared first so that Fill replaces the previous period's rows instead of adding to
        ' them.
        dtResumen.Rows.Clear()

        Using con As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            con.Open()

            ' UNION (not UNION ALL) removes duplicate rows, so a code found in several tables
            ' appears once. For example, code 120 present in both IMPORTE and CANTIDAD yields one
            ' row with its description.
            Dim comando As String = "SELECT LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.CODIGO, CONCEPTOS.DESCRIPCION FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.CODIGO WHERE " &
                "ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND " &
                "MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND " &
                "LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " " &
                "UNION " &
                "SELECT LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.CODIGO, CONCEPTOS.DESCRIPCION FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.CODIGO WHERE " &
                "ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND " &
                "MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND " &
                "LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " " &
                "UNION " &
                "SELECT LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.CODIGO, CONCEPTOS.DESCRIPCION FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.CODIGO WHERE " &
                "ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND " &
                "MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND " &
                "LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " " &
                "UNION " &
                "SELECT LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.CODIGO, CONCEPTOS.DESCRIPCION FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.CODIGO WHERE " &
                "ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND " &
                "MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND " &
                "LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " " &
                "UNION " &
                "SELECT LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.CODIGO, CONCEPTOS.DESCRIPCION FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.CODIGO WHERE " &
                "ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND " &
                "MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND " &
                "LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " " &
                "UNION " &
                "SELECT LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.CODIGO, CONCEPTOS.DESCRIPCION FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.CODIGO WHERE " &
                "ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND " &
                "MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND " &
                "LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text)

            Using da As New SqlClient.SqlDataAdapter(comando, con)
                ' Fill opens nothing itself here; it uses the connection already opened above,
                ' which the outer Using closes.
                da.Fill(dtResumen)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Loads the legajos that have the current code in the ACTIVO table, adding each legajo's name
    ''' and category from LEGAJOS.
    ''' </summary>
    Private Sub FillGridActivo()
        dtActivo.Rows.Clear()

        ' With no code typed, the query is skipped but the tab caption and totals are still
        ' updated, over an empty table.
        If txtCodigo.Text = "" Then GoTo salir

        Using con As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            con.Open()

            Using da As New SqlClient.SqlDataAdapter("SELECT *, LEGAJOS.NOMBRE, LEGAJOS.CODIGO_CATEGORIA FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO INNER JOIN LEGAJOS ON LEGAJOS.LEGAJO = LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.LEGAJO WHERE ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.CODIGO = @CODIGO", con)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                da.Fill(dtActivo)
            End Using
        End Using

' Reached both after loading and when the query is skipped, so the caption always matches the
' current table.
salir:

        ' For example, 3 loaded rows give the caption "Activo (3)", while an empty table gives the
        ' plain "Activo".
        If dtActivo.Rows.Count > 0 Then
            TabControl1.TabPages("TabPageActivo").Text = "Activo (" & dtActivo.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPageActivo").Text = "Activo"
        End If

        MuestraTotalesActivo()
    End Sub

    ''' <summary>
    ''' Same flow as FillGridActivo, over the IMPORTE table, adding only the legajo name.
    ''' </summary>
    Private Sub FillGridImporte()
        dtImporte.Rows.Clear()

        If txtCodigo.Text = "" Then GoTo salir

        Using con As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            con.Open()

            Using da As New SqlClient.SqlDataAdapter("SELECT *, LEGAJOS.NOMBRE FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE INNER JOIN LEGAJOS ON LEGAJOS.LEGAJO = LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.LEGAJO WHERE ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.CODIGO = @CODIGO", con)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                da.Fill(dtImporte)
            End Using
        End Using

salir:

        If dtImporte.Rows.Count > 0 Then
            TabControl1.TabPages("TabPageImporte").Text = "Importe (" & dtImporte.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPageImporte").Text = "Importe"
        End If

        MuestraTotalesImporte()
    End Sub

    ''' <summary>
    ''' Same flow over the PORCENTAJE table; an empty code leaves the tab captioned "Porcentaje".
    ''' </summary>
    Private Sub FillGridPorcentaje()
        dtPorcentaje.Rows.Clear()

        If txtCodigo.Text = "" Then GoTo salir

        Using con As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            con.Open()

            Using da As New SqlClient.SqlDataAdapter("SELECT *, LEGAJOS.NOMBRE FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE INNER JOIN LEGAJOS ON LEGAJOS.LEGAJO = LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.LEGAJO WHERE ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.CODIGO = @CODIGO", con)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                da.Fill(dtPorcentaje)
            End Using
        End Using

salir:

        If dtPorcentaje.Rows.Count > 0 Then
            TabControl1.TabPages("TabPagePorcentaje").Text = "Porcentaje (" & dtPorcentaje.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPagePorcentaje").Text = "Porcentaje"
        End If

        MuestraTotalesPorcentaje()
    End Sub

    ''' <summary>
    ''' Same flow over the PRECIO table, ending with MuestraTotalesPrecio.
    ''' </summary>
    Private Sub FillGridPrecio()
        dtPrecio.Rows.Clear()

        If txtCodigo.Text = "" Then GoTo salir

        Using con As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            con.Open()

            Using da As New SqlClient.SqlDataAdapter("SELECT *, LEGAJOS.NOMBRE FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO INNER JOIN LEGAJOS ON LEGAJOS.LEGAJO = LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.LEGAJO WHERE ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.CODIGO = @CODIGO", con)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                da.Fill(dtPrecio)
            End Using
        End Using

salir:

        If dtPrecio.Rows.Count > 0 Then
            TabControl1.TabPages("TabPagePrecio").Text = "Precio (" & dtPrecio.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPagePrecio").Text = "Precio"
        End If

        MuestraTotalesPrecio()
    End Sub

    ''' <summary>
    ''' Same flow over the CANTIDAD table, but here every filter value is passed as a parameter.
    ''' </summary>
    Private Sub FillGridCantidad()
        dtCantidad.Rows.Clear()

        If txtCodigo.Text = "" Then GoTo salir

        Using con As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            con.Open()

            ' Selects only the CANTIDAD columns plus NOMBRE, not every LEGAJOS column.
            Using da As New SqlClient.SqlDataAdapter("SELECT LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.*, LEGAJOS.NOMBRE FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD INNER JOIN LEGAJOS ON LEGAJOS.LEGAJO = LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.LEGAJO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.CODIGO = @CODIGO", con)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                ' A CommandTimeout of 0 lets the query run with no time limit instead of failing
                ' after the default wait.
                da.SelectCommand.CommandTimeout = 0
                da.Fill(dtCantidad)
            End Using
        End Using

salir:

        If dtCantidad.Rows.Count > 0 Then
            TabControl1.TabPages("TabPageCantidad").Text = "Cantidad (" & dtCantidad.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPageCantidad").Text = "Cantidad"
        End If

        MuestraTotalesCantidad()
    End Sub

    ''' <summary>
    ''' Same flow over the MONTO table; MONTO is not part of the summary list above.
    ''' </summary>
    Private Sub FillGridMonto()
        dtMonto.Rows.Clear()

        If txtCodigo.Text = "" Then GoTo salir

        Using con As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            con.Open()

            Using da As New SqlClient.SqlDataAdapter("SELECT *, LEGAJOS.NOMBRE FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO INNER JOIN LEGAJOS ON LEGAJOS.LEGAJO = LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.LEGAJO WHERE ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.CODIGO = @CODIGO", con)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                da.Fill(dtMonto)
            End Using
        End Using

salir:

        If dtMonto.Rows.Count > 0 Then
            TabControl1.TabPages("TabPageMonto").Text = "Monto (" & dtMonto.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPageMonto").Text = "Monto"
        End If

        MuestraTotalesMonto()
    End Sub

    ''' <summary>
    ''' Same flow over the VALIDO table, ending with MuestraTotalesValido.
    ''' </summary>
    Private Sub FillGridValido()
        dtValido.Rows.Clear()

        If txtCodigo.Text = "" Then GoTo salir

        Using con As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            con.Open()

            Using da As New SqlClient.SqlDataAdapter("SELECT *, LEGAJOS.NOMBRE FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO INNER JOIN LEGAJOS ON LEGAJOS.LEGAJO = LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.LEGAJO WHERE ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.CODIGO = @CODIGO", con)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                da.Fill(dtValido)
            End Using
        End Using

salir:

        If dtValido.Rows.Count > 0 Then
            TabControl1.TabPages("TabPageValido").Text = "Valido (" & dtValido.Rows.Count & ")"
        Else
            TabControl1.TabPages("TabPageValido").Text = "Valido"
        End If

        MuestraTotalesValido()
    End Sub

    ''' <summary>
    ''' Returns False after showing a message and focusing the code box. The integer check comes
    ''' first so that Integer.Parse is only reached for text that parses as an integer.
    ''' </summary>
    Private Function ValidaDatos() As Boolean
        Dim codigoValido As Integer
        If Not Integer.TryParse(txtCodigo.Text, codigoValido) Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Return False
        End If

        ' The code must both parse and be accepted by oCONCEPTOS.EXISTE before any edit goes
        ' ahead.
        If Not oCONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Checks run in order: permission, then an open period, then a valid code, then a selected
    ''' row. The handler exits silently when permission is missing or no row is selected, and shows
    ''' a message for a closed period or a bad code.
    ''' </summary>
    Private Sub cmdModificarImporte_Click(sender As Object, e As EventArgs) Handles cmdModificarImporte.Click
        If Not (oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO")) Then Exit Sub

        ' A closed liquidation for this year, month and number blocks the edit before the dialog
        ' is shown.
        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Not ValidaDatos() Then Exit Sub
        If IsNothing(dgImporte.CurrentRow) Then Exit Sub

        ' The dialog is prefilled from the selected grid row and the edit writes back to that same
        ' legajo.
        With frmMovimientosPeriodosLiquidacionLegajosConceptosImporte
            .periodo = txtPeriodo.Text
            .codigo = Integer.Parse(txtCodigo.Text)
            .txtLegajo.Text = dgImporte.CurrentRow.Cells("dgcImporteLegajo").Value.ToString
            .txtNombre.Text = dgImporte.CurrentRow.Cells("dgcImporteNombre").Value.ToString
            ' "#,##0.00########" keeps at least two decimals and up to ten. For example, 1234.5
            ' shows as "1,234.50" and 0.123456789 shows as "0.123456789". Both Format and the
            ' later Decimal.Parse use the current culture, so the grouped text parses back.
            .txtImporte.Text = Format(dgImporte.CurrentRow.Cells("dgcImporteImporte").Value, "#,##0.00########")
            .txtComentarios.Text = dgImporte.CurrentRow.Cells("dgcImporteComentarios").Value.ToString
            ' The legajo cannot be changed, because its value is the key used both for the
            ' database update and for finding the local row afterwards.
            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False
            .ShowDialog()
            ' A cancelled dialog skips saving and goes straight to closing the dialog.
            If .cancelado Then GoTo salir

            ' Taken once, so the database and the local f_modi column get the same timestamp.
            Dim fecha As Date = Date.Now

            Try
                Using con As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    con.Open()
                    ' The update is committed only if it returns normally. If it throws, the Using
                    ' disposes the connection with the transaction uncommitted, which rolls it
                    ' back, and the Catch shows the error.
                    Dim transacion As SqlClient.SqlTransaction = con.BeginTransaction()

                    oLIQUIDACIONES_LEGAJOS_CONCEPTOS.UPDATE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE(transacion, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtImporte.Text), .txtComentarios.Text, fecha)

                    transacion.Commit()
                End Using

                ' Rows.Find looks the row up by the table's primary key, using the legajo value
                ' from the grid. If no row matches, row is Nothing and the assignments throw into
                ' the Catch, even though the database change is already committed.
                Dim row As DataRow = dtImporte.Rows.Find(dgImporte.CurrentRow.Cells("dgcImporteLegajo").Value)
                row("nombre") = .txtNombre.Text
                row("importe") = Decimal.Parse(.txtImporte.Text)
                row("comentarios") = .txtComentarios.Text
                row("f_modi") = fecha

                ' The totals are recalculated after the local row changes, as in FillGridImporte,
                ' without querying again.
                MuestraTotalesImporte()

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                ' _ultimo_importe is set only after a successful save, never on cancel or failure.
                _ultimo_importe = Decimal.Parse(.txtImporte.Text)

            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End With
' Reached on cancel, after a save and after an error, so the dialog is always closed and disposed.
salir:
        ' Disposing the default form instance makes the next reference create a fresh dialog, so
        ' values from this edit do not carry over.
        With frmMovimientosPeriodosLiquidacionLegajosConceptosImporte
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Mirrors cmdModificarImporte_Click for the Cantidad grid, with the same order of checks and
    ''' the same closing of the dialog.
    ''' </summary>
    Private Sub cmdModificarCantidad_Click(sender As Object, e As EventArgs) Handles cmdModificarCantidad.Click
        If Not (oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(USUARIO, "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO")) Then Exit Sub

        If oLIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Not ValidaDatos() Then Exit Sub
        If IsNothing(dgCantidad.CurrentRow) Then Exit Sub

        With frmMovimientosPeriodosLiquidacionLegajosConceptosCantidad
            .periodo = txtPeriodo.Text
            .codigo = Integer.Parse(txtCodigo.Text)
            .txtLegajo.Text = dgCantidad.CurrentRow.Cells("dgcCantidadLegajo").Value.ToString
            .txtNombre.Text = dgCantidad.CurrentRow.Cells("dgcCantidadNombre").Value.ToString
            .txtCantidad.Text = Format(dgCantidad.CurrentRow.Cells("dgcCantidadCantidad").Value, "#,##0.00########")
            .txtComentarios.Text = dgCantidad.CurrentRow.Cells("dgcCantidadComentarios").Value.ToString
            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False
            .ShowDialog()
            If .cancelado Then GoTo salir

            Dim fecha As Date = Date.Now

            Try
                ' Unlike the importe path, no transaction is opened here. The call receives the
                ' period, legajo, code, quantity, comments and timestamp directly.
                oLIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.UPDATE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtCantidad.Text), .txtComentarios.Text, fecha)


                ' Found by the legajo key, like the importe row. A missing row makes the
                ' assignments throw into the Catch after the database update has already run.
                Dim row As DataRow = dtCantidad.Rows.Find(dgCantidad.CurrentRow.Cells("dgcCantidadLegajo").Value)
                row("nombre") = .txtNombre.Text
                row("cantidad") = Decimal.Parse(.txtCantidad.Text)
                row("comentarios") = .txtComentarios.Text
                row("f_modi") = fecha

                MuestraTotalesCantidad()

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                ' Like _ultimo_importe, this is updated only after the save and the local row
                ' update have both succeeded.
                _ultimo_cantidad = Decimal.Parse(.txtCantidad.Text)


            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End With
' Always reached, whether the dialog was cancelled, the save succeeded or it failed, so the
' Cantidad dialog is closed and disposed each time.
salir:
        With frmMovimientosPeriodosLiquidacionLegajosConceptosCantidad
            .Close()
            .Dispose()
        End With
    End Sub


End Class
