Imports System.Data.SqlClient
Imports BrimeLin
Imports Fenix_Mensajes_Pantalla

''' <summary>
''' Every handler that talks to the web service creates its own WSSM.WSSM instance and calls LOGIN
''' with the same two settings before anything else. The grid, bsRecibos and dtRecibos are shared by
''' the initial load, the search dialog and the "cargado" check, so a new search replaces the rows
''' the other buttons act on.
''' </summary>
Public Class frmHerramientas_webservice_WSSM_liquidaciones
    ''' <summary>
    ''' Sits between dtRecibos and the grid so the sort set at load keeps applying after the search
    ''' button clears and refills the same table.
    ''' </summary>
    Private bsRecibos As New BindingSource
    ''' <summary>
    ''' Filled once in Load and refilled in place by the search. It is never replaced, so the
    ''' binding and the added CARGADO column survive each refresh.
    ''' </summary>
    Private dtRecibos As New DataTable

    ''' <summary>
    ''' Holds the listing query; both Load and the search rebuild it before use, so its earlier
    ''' value is never reused.
    ''' </summary>
    Private SQL As String
    Private SQL_WHERE As String = "1 = 1"

    ''' <summary>
    ''' Maximizes the form, loads the receipts of the active period into the grid, then asks the web
    ''' service whether that period header already exists so the toolbar label shows it.
    ''' </summary>
    Private Sub frmListadosMovimientosLiquidacionRecibos2_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Me.WindowState = FormWindowState.Maximized

        ' Each TOTAL_* column is a correlated subquery over that receipt's concept rows, matched
        ' on ANIO, MES, LIQUIDACION and LEGAJO. For concepts TIPO 1 = 1000, TIPO 2 = 150 and TIPO
        ' 3 = 500, TOTAL_REMUNERATIVO is 1000 - 150 = 850, TOTAL_SAC is 500 and TOTAL_BRUTO is
        ' 1000 - 150 + 500 = 1350. A receipt with no matching concept rows gets NULL totals,
        ' because SQL SUM over no rows is NULL.
        SQL = "SELECT TOP 10000 LIQUIDACIONES_RECIBOS.*, LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) AS YYYYMM, RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) + '/' + LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) AS PERIODO, LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION, TIPOS_CONDICION.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION, (SELECT SUM(CASE WHEN TIPO = 1 THEN MONTO WHEN TIPO = 2 THEN -1 * MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_REMUNERATIVO, (SELECT SUM(CASE WHEN TIPO = 3 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_SAC, (SELECT SUM(CASE WHEN TIPO = 4 OR TIPO = 5 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_NO_REMUNERATIVO, (SELECT SUM(CASE WHEN TIPO = 6 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_ASIGNACION_FAMILIAR, (SELECT SUM(CASE WHEN TIPO = 7 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_RETENCION, (SELECT SUM(CASE WHEN TIPO = 8 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_CONTRIBUCION, (SELECT SUM(CASE WHEN TIPO = 9 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_PROVISION_SAC, (SELECT SUM(CASE WHEN TIPO <> 2 THEN MONTO ELSE -1 * MONTO END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND (TIPO = 1 OR TIPO = 2 OR TIPO = 3 OR TIPO = 4 OR TIPO = 5)) AS TOTAL_BRUTO FROM LIQUIDACIONES_RECIBOS LEFT JOIN TIPOS_CONDICION ON TIPOS_CONDICION.TIPO = LIQUIDACIONES_RECIBOS.CONDICION LEFT JOIN LIQUIDACIONES ON LIQUIDACIONES.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION LEFT JOIN AREAS ON AREAS.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA LEFT JOIN AREAS_PARTICIONES ON AREAS_PARTICIONES.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA AND AREAS_PARTICIONES.CODIGO_PARTICION = LIQUIDACIONES_RECIBOS.CODIGO_PARTICION WHERE LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND LIQUIDACIONES_RECIBOS.MES = @MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION"
        ' The adapter opens and closes its own connection during Fill; no explicit Open is needed.
        Using ADP As New SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            ' The three global "activated" values restrict the startup list to a single period and
            ' liquidation. The search dialog can later widen this.
            ADP.SelectCommand.Parameters.AddWithValue("@ANIO", ANIO_ACTIVADO)
            ADP.SelectCommand.Parameters.AddWithValue("@MES", MES_ACTIVADO)
            ADP.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", LIQUIDACION_ACTIVADO)
            ' Fill builds the table's schema from the query, including the computed YYYYMM,
            ' PERIODO and TOTAL_* columns.
            ADP.Fill(dtRecibos)

            ' Added after Fill because the query has no such column. Its values start as DBNull
            ' until CargadoToolStripButton1_Click writes to the grid's dgcCargado cells.
            dtRecibos.Columns.Add("CARGADO", GetType(Boolean))

            bsRecibos.DataSource = dtRecibos
            ' YYYYMM pads the month to two digits, so a string sort keeps months in order: month 3
            ' becomes "03" and sorts before "10", not after it.
            bsRecibos.Sort = "NOMBRE, YYYYMM, LIQUIDACION"

            ' Turning off auto-generation means only the designer-defined columns appear. Those
            ' columns (dgcAnio, dgcMes, dgcLiquidacion, dgcLegajo, dgcCargado) are the names the
            ' button handlers read by.
            dg.AutoGenerateColumns = False
            dg.DataSource = bsRecibos

        End Using

        ' This check only drives the label text. It happens after the grid is bound, so the
        ' receipt list is shown even when the web service cannot be reached.
        Dim ws = New WSSM.WSSM
        Try
            ' LOGIN must succeed before any other WSSM call in this form. If it or the existence
            ' check throws, the empty Catch leaves the label with its previous text and the form
            ' still opens.
            ws.LOGIN(My.Settings.WSSM_USUARIO, My.Settings.WSSM_PASSWORD_LIQUIDACIONES)

            If ws.LIQUIDACIONES_EXISTE(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO) Then
                PeriodoCargadoToolStripLabel1.Text = "(*) Período cargado"
            Else
                PeriodoCargadoToolStripLabel1.Text = "( ) Período no cargado"
            End If
        Catch ex As Exception

        End Try


        ' Runs after binding so the status bar shows the number of rows the grid actually holds.
        TOTALIZA()

    End Sub

    ''' <summary>
    ''' Writes the grid's row count to the status bar. It must be called again after any refill of
    ''' dtRecibos, as the search does.
    ''' </summary>
    Private Sub TOTALIZA()
        RegistrosToolStripStatusLabel1.Text = dg.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Escape closes the form. A form only receives key events ahead of its focused controls when
    ''' KeyPreview is enabled.
    ''' </summary>
    Private Sub frmListadosMovimientosLiquidacionRecibos2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub


    ''' <summary>
    ''' Creates the period header for the active year, month and liquidation on the web service, but
    ''' only if the service reports none yet. Receipts should be uploaded after this, and this
    ''' header must be deleted last.
    ''' </summary>
    Private Sub SubirPeriodoToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles SubirPeriodoToolStripButton1.Click
        Dim ws As New WSSM.WSSM
        Try
            ws.LOGIN(My.Settings.WSSM_USUARIO, My.Settings.WSSM_PASSWORD_LIQUIDACIONES)
            ' An existing header stops here with an error. Because of the Return, the success
            ' message below only appears after a real insert.
            If ws.LIQUIDACIONES_EXISTE(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO) Then
                oMessageBox.MostrarError("Registro existente.", "HERRAMIENTAS > WEB SERVICE WSSM - LIQUIDACIONES > Borrar período", "", Nothing)
                Return
            Else
                ' Each of the twelve header values comes from a separate oLIQUIDACIONES lookup
                ' keyed by the same three active values. The argument order must match the
                ' LIQUIDACIONES_INSERT signature position by position.
                ws.LIQUIDACIONES_INSERT(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO, oLIQUIDACIONES.SELECT_TIPO_PERIODO(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO), oLIQUIDACIONES.SELECT_DESCRIPCION(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO), oLIQUIDACIONES.SELECT_GRUPO(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO), oLIQUIDACIONES.SELECT_COMENTARIOS(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO), oLIQUIDACIONES.SELECT_CERRADO(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO), oLIQUIDACIONES.SELECT_FECHA_RETENCION(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO), oLIQUIDACIONES.SELECT_LUGAR_RETENCION(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO), oLIQUIDACIONES.SELECT_CLASE(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO), oLIQUIDACIONES.SELECT_DESDE(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO), oLIQUIDACIONES.SELECT_HASTA(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO), oLIQUIDACIONES.SELECT_FECHA_LIQUIDACION(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO))
                PeriodoCargadoToolStripLabel1.Text = "(*) Perído cargado"
            End If
            ' The success message sits inside the Try, so any exception from the lookups or the
            ' insert goes to the Catch instead of this message.
            oMessageBox.MostrarInformacion("El registro ha sido grabado.", "HERRAMIENTAS > Web Service SM")
        Catch ex As Exception
            oMessageBox.MostrarExepcion("Excepción mientras se intentaba eliminar el registro.", "HERRAMIENTAS > Web Service SM > Borrar período", ex, "Revise las conexiones a Internet y reintente.")
        End Try
        ws = Nothing
    End Sub

    ''' <summary>
    ''' Deletes the active period's header from the web service. It refuses when the header does not
    ''' exist or when any receipt for the period remains there, so receipts must be cleared first.
    ''' </summary>
    Private Sub BorrarPeriodoToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles BorrarPeriodoToolStripButton2.Click
        Dim ws = New WSSM.WSSM
        Try
            ws.LOGIN(My.Settings.WSSM_USUARIO, My.Settings.WSSM_PASSWORD_LIQUIDACIONES)
            ' The header must exist before anything is counted; otherwise there is nothing to
            ' delete and the handler returns.
            If Not ws.LIQUIDACIONES_EXISTE(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO) Then
                oMessageBox.MostrarError("Registro inexistente.", "HERRAMIENTAS > WEB SERVICE WSSM - LIQUIDACIONES > Borrar período", "", Nothing)
                Return
            Else
                ' RECIBOS_COUNT is read fresh from the service. Any receipt still uploaded for the
                ' period blocks the delete and the user is told how many remain.
                Dim tmpCantidadRecibos = ws.RECIBOS_COUNT(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO)
                If tmpCantidadRecibos > 0 Then
                    oMessageBox.MostrarError("Se encontraron " & tmpCantidadRecibos.ToString & " registros en el web service correspondiente al período.", "HERRAMIENTAS > WEB SERVICE WSSM - LIQUIDACIONES > Borrar período", "", Nothing)
                    Return
                Else
                    ' Reached only when the header exists and the receipt count is zero.
                    ws.LIQUIDACIONES_DELETE(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO)
                    oMessageBox.MostrarInformacion("El registro ha sido borrado.", "HERRAMIENTAS > Web Service SM")
                End If
            End If
        Catch ex As Exception
            oMessageBox.MostrarExepcion("Excepción mientras se intentaba eliminar el registro.", "HERRAMIENTAS > Web Service SM > Borrar período", ex, "Revise las conexiones a Internet y reintente.")
        End Try
        ws = Nothing
    End Sub

    Private Sub BorrarRecibosTodosToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles BorrarRecibosTodosToolStripButton1.Click

        ' Button2 makes "No" the default, so pressing Enter cancels this slow bulk operation.
        Dim msg = MessageBox.Show("Esta operación puede demorar y el tiempo dependera de su velocidad de conexión a Internet." & vbNewLine & vbNewLine & "Continúa ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If msg = Windows.Forms.DialogResult.No Then Return

        Dim ws = New WSSM.WSSM
        Try
            ws.LOGIN(My.Settings.WSSM_USUARIO, My.Settings.WSSM_PASSWORD_LIQUIDACIONES)
            ' A zero count means there is nothing to remove, and the bulk delete call is skipped.
            If ws.RECIBOS_COUNT(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO) = 0 Then
                oMessageBox.MostrarError("No se encontraron registros en el web service correspondiente al período.", "HERRAMIENTAS > WEB SERVICE WSSM - LIQUIDACIONES > Borrar período", "", Nothing)
                Return
            Else
                ' One call removes every receipt of the active period on the service, not just the
                ' rows visible or selected in the grid.
                ws.RECIBOS_DELETE_ALL(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO)
                oMessageBox.MostrarInformacion("El registro ha sido borrado.", "HERRAMIENTAS > Web Service SM")
            End If
        Catch ex As Exception
            oMessageBox.MostrarExepcion("Excepción mientras se intentaba eliminar el registro.", "HERRAMIENTAS > Web Service SM > Borrar período", ex, "Revise las conexiones a Internet y reintente.")
        End Try
        ws = Nothing
    End Sub

    ''' <summary>
    ''' Uploads each selected grid row as a receipt, with its concept lines, to the web service.
    ''' Rows already present there are skipped. A summary of uploaded versus processed rows is shown
    ''' at the end, even after an error.
    ''' </summary>
    Private Sub SubirRecibosToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles SubirRecibosToolStripButton1.Click

        Dim tmpContador As Integer = 0
        Dim tmpCuantosGrabados As Integer = 0

        ' If the user highlighted nothing, the current row is selected so a single click is
        ' enough. The second check then only fails when the grid is empty.
        If dg.SelectedRows.Count = 0 Then
            If Not dg.CurrentRow Is Nothing Then
                dg.CurrentRow.Selected = True
            End If
        End If
        If dg.SelectedRows.Count = 0 Then
            MessageBox.Show("Seleccione los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim msg = MessageBox.Show("Esta operación puede demorar y el tiempo dependera de su velocidad de conexión a Internet." & vbNewLine & vbNewLine & "Continúa ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If msg = Windows.Forms.DialogResult.No Then Return

        ' Login has its own Try so a failed login returns before the wait cursor and progress bar
        ' are shown, with nothing left to reset.
        Dim ws = New WSSM.WSSM
        Try
            ws.LOGIN(My.Settings.WSSM_USUARIO, My.Settings.WSSM_PASSWORD_LIQUIDACIONES)
        Catch ex As Exception
            oMessageBox.MostrarExepcion("Error al subir los datos del recibo.", "HERRAMIENTAS > WEB SERVICE WSSM - LIQUIDACIONES > Subir recibos.", ex, "Revise las conexiones a Internet y reintente.")
            Return
        End Try
        ' The progress maximum equals the selected count, and the value rises once per processed
        ' row, so it never exceeds the maximum.
        Me.Cursor = Cursors.WaitCursor
        PBToolStripProgressBar1.Minimum = 0
        PBToolStripProgressBar1.Maximum = dg.SelectedRows.Count
        PBToolStripProgressBar1.Visible = True
        Try
            ' A single connection stays open for the whole loop. The concept adapter and the
            ' receipt command both reuse it instead of reconnecting per row.
            Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cnn.Open()

                ' The key values come from the named grid cells and are converted to Int16 and
                ' Int64 to match the web service parameter types.
                For Each drv As DataGridViewRow In dg.SelectedRows
                    Dim tmpAnio As Int16 = drv.Cells("dgcAnio").Value
                    Dim tmpMes As Int16 = drv.Cells("dgcMes").Value
                    Dim tmpLiquidacion As Int16 = drv.Cells("dgcLiquidacion").Value
                    Dim tmpLegajo As Int64 = drv.Cells("dgcLegajo").Value


                    ' An existing receipt is skipped without querying the database. It still
                    ' counts in tmpContador but not in tmpCuantosGrabados.
                    If Not ws.RECIBOS_EXISTE(tmpAnio, tmpMes, tmpLiquidacion, tmpLegajo) Then

                        ' The concept rows go to the service as a DataTable. A DataTable needs a
                        ' non-empty TableName to be XML-serialized, which is why it is named.
                        Dim _tblconceptos As New DataTable("TABLA")
                        Using adp As New SqlDataAdapter("SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO", cnn)
                            adp.SelectCommand.Parameters.AddWithValue("@ANIO", tmpAnio)
                            adp.SelectCommand.Parameters.AddWithValue("@MES", tmpMes)
                            adp.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", tmpLiquidacion)
                            adp.SelectCommand.Parameters.AddWithValue("@LEGAJO", tmpLegajo)
                            adp.Fill(_tblconceptos)
                        End Using

                        ' The full receipt row is read from the database rather than from the
                        ' grid, because the grid shows only some columns while the insert needs
                        ' all of them.
                        Using cmd As New SqlCommand("SELECT * FROM LIQUIDACIONES_RECIBOS WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO", cnn)

                            cmd.Parameters.AddWithValue("@ANIO", tmpAnio)
                            cmd.Parameters.AddWithValue("@MES", tmpMes)
                            cmd.Parameters.AddWithValue("@LIQUIDACION", tmpLiquidacion)
                            cmd.Parameters.AddWithValue("@LEGAJO", tmpLegajo)

                            ' The reader uses the same open connection. It must be closed before
                            ' the next row's adapter runs on that connection, which happens after
                            ' the insert.
                            Dim rdr As SqlDataReader = cmd.ExecuteReader()
                            ' The grid row came from this table, so a matching row is expected. If
                            ' none exists, the first field access throws and the outer Catch ends
                            ' the loop.
                            rdr.Read()


                            ' A Date cannot hold DBNull, so an empty EGRESO is sent as
                            ' Date.MinValue. FECHA_CATEGORIA below gets the same treatment.
                            Dim tmpFechaFin As Date
                            If Not rdr("EGRESO") Is DBNull.Value Then
                                tmpFechaFin = rdr("EGRESO")
                            Else
                                tmpFechaFin = Date.MinValue
                            End If


                            Dim tmpCategoriaFecha As Date
                            If Not rdr("FECHA_CATEGORIA") Is DBNull.Value Then
                                tmpCategoriaFecha = rdr("FECHA_CATEGORIA")
                            Else
                                tmpCategoriaFecha = Date.MinValue
                            End If

                            ' Insert failures are caught here so the message names the upload
                            ' step. Exit For then stops all remaining rows instead of continuing
                            ' past a failed one.
                            Try
                                ws.RECIBOS_INSERT(tmpAnio, tmpMes, tmpLiquidacion, tmpLegajo,
                                              rdr("NOMBRE").ToString, rdr("FECHA"), rdr("TIPO_DOCUMENTO").ToString,
                                              rdr("NUMERO_DOCUMENTO").ToString, rdr("CUIL").ToString, rdr("SEXO").ToString,
                                              rdr("ESTADO_CIVIL").ToString, rdr("TITULO").ToString, rdr("INGRESO"), tmpFechaFin,
                                              rdr("ANTIGUEDAD_ACUMULADA"), rdr("CONDICION"), rdr("CODIGO_SITUACION"),
                                              rdr("DESCRIPCION_SITUACION").ToString, rdr("ANTIGUEDAD"), rdr("ADHERENTES_OS"),
                                              rdr("ADHERENTES_SF"), rdr("DEJOS_REGJUB"), rdr("CODIGO_CATEGORIA"),
                                              rdr("DESCRIPCION_CATEGORIA").ToString, tmpCategoriaFecha, rdr("CODIGO_CONVENIO"),
                                              rdr("DESCRIPCION_CONVENIO").ToString, rdr("FUNCION").ToString, rdr("CODIGO_AREA"),
                                              rdr("DESCRIPCION_AREA").ToString, rdr("CODIGO_PARTICION"), rdr("DESCRIPCION_PARTICION").ToString,
                                              rdr("CORTE_CONTROL").ToString, rdr("NUMERO_PLANILLA"), rdr("NUMERO_RECIBO"),
                                              rdr("BASICO"), rdr("NETO"), rdr("COMPROMISO"), rdr("TIPO_TABLA_DEDUCCION_GANANCIAS"), _tblconceptos)
                            Catch ex As Exception
                                oMessageBox.MostrarExepcion("Error al subir los datos del recibo.", "HERRAMIENTAS > WEB SERVICE WSSM - LIQUIDACIONES > Subir recibos.", ex, "")
                                ' Leaving the loop skips the counter increments. For example, with
                                ' five rows selected, two uploaded and the third failing, the
                                ' summary reads "2 de 2".
                                Exit For
                            End Try


                            rdr.Close()
                            ' Counted only after RECIBOS_INSERT returned without an exception.
                            tmpCuantosGrabados = tmpCuantosGrabados + 1
                        End Using
                    End If

                    ' Counts every row that was examined, whether it was uploaded or skipped as
                    ' already present.
                    tmpContador = tmpContador + 1
                    PBToolStripProgressBar1.Value = tmpContador
                Next
            End Using
        Catch ex As Exception
            oMessageBox.MostrarExepcion("Error al subir los datos del recibo.", "HERRAMIENTAS > WEB SERVICE WSSM - LIQUIDACIONES > Subir recibos.", ex, "Revise las conexiones a Internet y reintente.")
        End Try
        ' Runs after both the normal path and the outer Catch, so the cursor and progress bar are
        ' always restored before the summary.
        Me.Cursor = Cursors.Default
        PBToolStripProgressBar1.Visible = False
        ' With three of five selected rows already on the service, the message reads "2 de 5".
        oMessageBox.MostrarInformacion(tmpCuantosGrabados.ToString & " de " & tmpContador.ToString & " registros han sido subidos.", "HERRAMIENTAS > WEB SERVICE WSSM - LIQUIDACIONES")
        ws = Nothing
    End Sub

    ''' <summary>
    ''' Removes the selected receipts from the web service. Each row is first checked for existence,
    ''' so only rows actually found are deleted and counted.
    ''' </summary>
    Private Sub ToolStripButton6_Click(sender As System.Object, e As System.EventArgs) Handles BorrarRecibosSeleccionadosToolStripButton1.Click

        If dg.SelectedRows.Count = 0 Then
            If Not dg.CurrentRow Is Nothing Then
                dg.CurrentRow.Selected = True
            End If
        End If
        If dg.SelectedRows.Count = 0 Then
            MessageBox.Show("Seleccione los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim msg = MessageBox.Show("Esta operación puede demorar y el tiempo dependera de su velocidad de conexión a Internet." & vbNewLine & vbNewLine & "Continúa ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If msg = Windows.Forms.DialogResult.No Then Return

        Dim ws = New WSSM.WSSM
        Dim tmpContador As Integer = 0
        Dim tmpCuantosBorrados As Integer = 0

        Try
            ws.LOGIN(My.Settings.WSSM_USUARIO, My.Settings.WSSM_PASSWORD_LIQUIDACIONES)
            Me.Cursor = Cursors.WaitCursor
            PBToolStripProgressBar1.Minimum = 0
            PBToolStripProgressBar1.Maximum = dg.SelectedRows.Count
            PBToolStripProgressBar1.Visible = True
            ' Login, cursor and progress setup share the loop's Try. A failure at any point ends
            ' the loop, and the summary below shows the counts reached so far.
            For Each drv As DataGridViewRow In dg.SelectedRows
                Dim tmpAnio As Int16 = drv.Cells("dgcAnio").Value
                Dim tmpMes As Int16 = drv.Cells("dgcMes").Value
                Dim tmpLiquidacion As Int16 = drv.Cells("dgcLiquidacion").Value
                Dim tmpLegajo As Int64 = drv.Cells("dgcLegajo").Value

                ' The existence check uses the year, month and liquidation read from the row
                ' itself.
                If ws.RECIBOS_EXISTE(tmpAnio, tmpMes, tmpLiquidacion, tmpLegajo) Then
                    ' The delete call takes the globally active year, month and liquidation
                    ' together with the row's LEGAJO.
                    ws.RECIBOS_DELETE(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO, tmpLegajo)
                    tmpCuantosBorrados = tmpCuantosBorrados + 1
                End If

                tmpContador = tmpContador + 1
                PBToolStripProgressBar1.Value = tmpContador
            Next
        Catch ex As Exception
            oMessageBox.MostrarExepcion("Excepción mientras se intentaba eliminar el registro.", "HERRAMIENTAS > Web Service SM > Borrar período", ex, "Revise las conexiones a Internet y reintente.")
        End Try
        ' The summary is shown before the cursor is reset, so the wait cursor stays until the
        ' message box is dismissed.
        oMessageBox.MostrarInformacion(tmpCuantosBorrados.ToString & " de " & tmpContador.ToString & " registros seleccionados han sido encontrados y eliminados.", "HERRAMIENTAS > Web Service SM")
        Me.Cursor = Cursors.Default
        PBToolStripProgressBar1.Visible = False
        ws = Nothing
    End Sub

    ''' <summary>
    ''' Opens the receipt search dialog with the active period fixed, then refills the grid with
    ''' receipts matching the dialog's filter.
    ''' </summary>
    Private Sub BuscarRecibosToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles BuscarRecibosToolStripButton1.Click

        With frmSJ_Buscar_recibo1
            ' Builds the period as year, two-digit month and two-digit liquidation. Month 3 with
            ' liquidation 1 gives "<year>/03-01". The field is disabled so the user cannot change
            ' it.
            .txtLiquidacion.Text = ANIO_ACTIVADO.ToString & "/" & Format(MES_ACTIVADO, "00") & "-" & Format(LIQUIDACION_ACTIVADO, "00")
            .txtLiquidacion.Enabled = False
            ' ShowDialog blocks until the dialog closes. CANCELADO and SQL_WHERE are read from it
            ' afterwards.
            .ShowDialog()

            If Not .CANCELADO Then

                ' Rows.Clear keeps the table's columns, including the added CARGADO column, so the
                ' next Fill adds rows to the same schema and the grid binding stays valid.
                dtRecibos.Rows.Clear()

                ' This is the same listing query as in Load, but the WHERE text is the dialog's
                ' SQL_WHERE, appended as-is, in place of the three parameters.
                SQL = "SELECT TOP 10000 LIQUIDACIONES_RECIBOS.*, LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) AS YYYYMM, RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) + '/' + LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) AS PERIODO, LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION, TIPOS_CONDICION.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION, (SELECT SUM(CASE WHEN TIPO = 1 THEN MONTO WHEN TIPO = 2 THEN -1 * MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_REMUNERATIVO, (SELECT SUM(CASE WHEN TIPO = 3 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_SAC, (SELECT SUM(CASE WHEN TIPO = 4 OR TIPO = 5 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_NO_REMUNERATIVO, (SELECT SUM(CASE WHEN TIPO = 6 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_ASIGNACION_FAMILIAR, (SELECT SUM(CASE WHEN TIPO = 7 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_RETENCION, (SELECT SUM(CASE WHEN TIPO = 8 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_CONTRIBUCION, (SELECT SUM(CASE WHEN TIPO = 9 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_PROVISION_SAC, (SELECT SUM(CASE WHEN TIPO <> 2 THEN MONTO ELSE -1 * MONTO END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND (TIPO = 1 OR TIPO = 2 OR TIPO = 3 OR TIPO = 4 OR TIPO = 5)) AS TOTAL_BRUTO FROM LIQUIDACIONES_RECIBOS LEFT JOIN TIPOS_CONDICION ON TIPOS_CONDICION.TIPO = LIQUIDACIONES_RECIBOS.CONDICION LEFT JOIN LIQUIDACIONES ON LIQUIDACIONES.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION LEFT JOIN AREAS ON AREAS.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA LEFT JOIN AREAS_PARTICIONES ON AREAS_PARTICIONES.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA AND AREAS_PARTICIONES.CODIGO_PARTICION = LIQUIDACIONES_RECIBOS.CODIGO_PARTICION WHERE " & .SQL_WHERE
                Using ADP As New SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    ' Fill appends to the table emptied just above, so the row count below
                    ' reflects this query alone.
                    ADP.Fill(dtRecibos)

                    ' TOP 10000 caps the result, so exactly 10000 rows means more matches may
                    ' exist. The user is asked to narrow the filter.
                    If dtRecibos.Rows.Count = 10000 Then
                        MessageBox.Show("Se ha superado los 10.000 registros. " & vbNewLine & "Establezca filtros para reducir la cantidad de registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End Using

                ' Called only after a search that was not cancelled. After a cancel the grid and
                ' count stay as they were.
                TOTALIZA()

            End If

            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
            ' in both the accepted and cancelled cases.
            .Dispose()

        End With
    End Sub

    Private Sub SalirToolStripButton_Click_1(sender As System.Object, e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Asks the web service, row by row, whether each selected receipt exists and marks the
    ''' dgcCargado cell true or false. The grid then shows which rows have already been uploaded.
    ''' </summary>
    Private Sub CargadoToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles CargadoToolStripButton1.Click
        If dg.SelectedRows.Count = 0 Then
            If Not dg.CurrentRow Is Nothing Then
                dg.CurrentRow.Selected = True
            End If
        End If
        If dg.SelectedRows.Count = 0 Then
            MessageBox.Show("Seleccione los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim msg = MessageBox.Show("Esta operación puede demorar y el tiempo dependera de su velocidad de conexión a Internet." & vbNewLine & vbNewLine & "Continúa ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If msg = Windows.Forms.DialogResult.No Then Return

        Dim ws = New WSSM.WSSM
        Dim tmpContador As Integer = 0
        Dim tmpCuantosGrabados As Integer = 0

        Try
            ws.LOGIN(My.Settings.WSSM_USUARIO, My.Settings.WSSM_PASSWORD_LIQUIDACIONES)
            Me.Cursor = Cursors.WaitCursor
            PBToolStripProgressBar1.Minimum = 0
            PBToolStripProgressBar1.Maximum = dg.SelectedRows.Count
            PBToolStripProgressBar1.Visible = True
            ' Every selected row gets an explicit true or false, so rows marked by an earlier run
            ' are refreshed rather than left as they were.
            For Each drv As DataGridViewRow In dg.SelectedRows
                Dim tmpAnio As Int16 = drv.Cells("dgcAnio").Value
                Dim tmpMes As Int16 = drv.Cells("dgcMes").Value
                Dim tmpLiquidacion As Int16 = drv.Cells("dgcLiquidacion").Value
                Dim tmpLegajo As Int64 = drv.Cells("dgcLegajo").Value

                ' tmpCuantosGrabados counts the rows found, but the closing message does not show
                ' this count.
                If ws.RECIBOS_EXISTE(tmpAnio, tmpMes, tmpLiquidacion, tmpLegajo) Then
                    drv.Cells("dgcCargado").Value = True
                    tmpCuantosGrabados = tmpCuantosGrabados + 1
                Else
                    drv.Cells("dgcCargado").Value = False
                End If

                tmpContador = tmpContador + 1
                PBToolStripProgressBar1.Value = tmpContador
            Next

            ' Commits the row edits made through the grid so dtRecibos holds no pending changes.
            ' After an exception this step is skipped, but the marks already written remain.
            dtRecibos.AcceptChanges()

        Catch ex As Exception
            oMessageBox.MostrarExepcion("Excepción mientras se intentaba establecer los registros cargados.", "HERRAMIENTAS > Web Service SM > Borrar período", ex, "Revise las conexiones a Internet y reintente.")
        End Try
        Me.Cursor = Cursors.Default
        PBToolStripProgressBar1.Visible = False
        ' This message appears after an error as well, in which case only the rows processed
        ' before the failure have been marked.
        oMessageBox.MostrarInformacion("Proceso concluido. Ahora la columna cargado indica los registros que ya fueron subidos.", "HERRAMIENTAS > Web Service SM")
        ws = Nothing
    End Sub


End Class
