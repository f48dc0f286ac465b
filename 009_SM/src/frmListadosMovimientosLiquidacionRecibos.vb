Imports BrimeLin
Imports QuaneVan
Imports Melrilia_Tipos_SM
Imports VelreNex
Imports Sylania_Mensajes_Pantalla

Public Class frmListadosMovimientosLiquidacionRecibos

    ''' <summary>
    ''' Sits between dtRECIBOS and the grid dg. It holds the sort order, and the mail handler
    ''' removes rows through it.
    ''' </summary>
    Private bsRECIBOS As New BindingSource
    ''' <summary>
    ''' The single table that every handler refills or edits in place. TOTALIZA sums its NETO and
    ''' COMPROMISO columns.
    ''' </summary>
    Private dtRECIBOS As New DataTable
    ''' <summary>
    ''' Holds the last query text built by a handler. Each handler rebuilds it before using it.
    ''' </summary>
    Private SQL As String
    Private SQL_WHERE As String = "1 = 1"


    ''' <summary>
    ''' Maximizes the form and loads the receipts of the active period (ANIO_ACTIVADO, MES_ACTIVADO,
    ''' LIQUIDACION_ACTIVADO) into dtRECIBOS. It then binds the grid through bsRECIBOS and computes
    ''' the status-bar totals.
    ''' </summary>
    Private Sub frmListadosMovimientosLiquidacionRecibos2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Top = 0
        Left = 0
        WindowState = FormWindowState.Maximized

        ' The query returns each receipt of the active period with its own columns plus derived
        ' ones. YYYYMM and PERIODO pad the month to two digits, so MES 3 becomes '003' and
        ' RIGHT(…, 2) keeps '03'. Each TOTAL_ subquery sums the receipt's
        ' LIQUIDACIONES_RECIBOS_CONCEPTOS rows matched on ANIO, MES, LIQUIDACION and LEGAJO. LEFT
        ' JOINs keep receipts that have no matching condition or liquidation, leaving those
        ' descriptions NULL. AREAS and AREAS_PARTICIONES add no columns to the select list.
        SQL = "SELECT TOP 10000 LIQUIDACIONES_RECIBOS.*, LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) AS YYYYMM, RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) + '/' + LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) AS PERIODO, LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION, TIPOS_CONDICION.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION, " & _
                     "(SELECT SUM(CASE WHEN TIPO = 1 THEN MONTO WHEN TIPO = 2 THEN -1 * MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_REMUNERATIVO, " & _
                     "(SELECT SUM(CASE WHEN TIPO = 3 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_SAC, " & _
                     "(SELECT SUM(CASE WHEN TIPO = 4 OR TIPO = 5 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_NO_REMUNERATIVO, " & _
                     "(SELECT SUM(CASE WHEN TIPO = 6 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_ASIGNACION_FAMILIAR, " & _
                     "(SELECT SUM(CASE WHEN TIPO = 7 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_RETENCION, " & _
                     "(SELECT SUM(CASE WHEN TIPO = 8 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_CONTRIBUCION, " & _
                     "(SELECT SUM(CASE WHEN TIPO = 9 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_PROVISION_SAC, " & _
                     "(SELECT SUM(CASE WHEN TIPO <> 2 THEN MONTO ELSE -1 * MONTO END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND (TIPO = 1 OR TIPO = 2 OR TIPO = 3 OR TIPO = 4 OR TIPO = 5)) AS TOTAL_BRUTO " & _
                     "FROM LIQUIDACIONES_RECIBOS " & _
                     "LEFT JOIN TIPOS_CONDICION ON TIPOS_CONDICION.TIPO = LIQUIDACIONES_RECIBOS.CONDICION " & _
                     "LEFT JOIN LIQUIDACIONES ON LIQUIDACIONES.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION " & _
                     "LEFT JOIN AREAS ON AREAS.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA " & _
                     "LEFT JOIN AREAS_PARTICIONES ON AREAS_PARTICIONES.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA AND AREAS_PARTICIONES.CODIGO_PARTICION = LIQUIDACIONES_RECIBOS.CODIGO_PARTICION " & vbCrLf & _
                     "      WHERE " & vbCrLf & _
                     "      LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND " & vbCrLf & _
                     "      LIQUIDACIONES_RECIBOS.MES = @MES AND " & vbCrLf & _
                     "      LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION"

        ' Every query in this form gets its connection string from this same call. The three
        ' values are bound as parameters whose SQL types are inferred from the values passed.
        Using da As New SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            da.SelectCommand.Parameters.AddWithValue("@ANIO", ANIO_ACTIVADO)
            da.SelectCommand.Parameters.AddWithValue("@MES", MES_ACTIVADO)
            da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", LIQUIDACION_ACTIVADO)
            ' Fill opens and closes the connection itself, and adds rows to any that dtRECIBOS
            ' already holds.
            da.Fill(dtRECIBOS)
            bsRECIBOS.DataSource = dtRECIBOS
            ' YYYYMM is zero-padded as year/month, so sorting it as text matches chronological
            ' order: '/02' sorts before '/10' within a year.
            bsRECIBOS.Sort = "NOMBRE, YYYYMM, LIQUIDACION"
            ' Only the designer's columns are shown. Other handlers read the receipt key from them
            ' by name (dgcAnio, dgcMes, dgcLiquidacion, dgcLegajo).
            dg.AutoGenerateColumns = False
            dg.DataSource = bsRECIBOS
        End Using

        ' Runs after binding so that the grid's row count already reflects the loaded rows.
        TOTALIZA()

    End Sub


    ''' <summary>
    ''' Opens the search dialog with the active period pre-filled; for month 3 and liquidation 1 the
    ''' text ends in "/03-01". Unless the dialog is cancelled, the grid is reloaded using the
    ''' dialog's filter.
    ''' </summary>
    Private Sub BuscarToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarToolStripButton1.Click
        ' This is the form's default instance. Once it is disposed below, the next access to the
        ' name yields a new instance.
        Dim f As frmSJ_Buscar_recibo1 = frmSJ_Buscar_recibo1
        f.txtLiquidacion.Text = ANIO_ACTIVADO.ToString & "/" & Format(MES_ACTIVADO, "00") & "-" & Format(LIQUIDACION_ACTIVADO, "00")
        f.ShowDialog()
        If f.CANCELADO = False Then
            ' Clearing only the rows keeps the table's columns and its binding to the grid, so the
            ' Fill below repopulates the same bound table.
            dtRECIBOS.Rows.Clear()
            ' Builds the same select list and joins as the load, but the WHERE clause is the
            ' dialog's SQL_WHERE text appended as-is, with no parameters. That text must therefore
            ' be a complete SQL condition over these table names.
            SQL = "SELECT TOP 10000 LIQUIDACIONES_RECIBOS.*, LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) AS YYYYMM, RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) + '/' + LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) AS PERIODO, LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION, TIPOS_CONDICION.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION, " & _
                  "(SELECT SUM(CASE WHEN TIPO = 1 THEN MONTO WHEN TIPO = 2 THEN -1 * MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_REMUNERATIVO, " & _
                  "(SELECT SUM(CASE WHEN TIPO = 3 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_SAC, " & _
                  "(SELECT SUM(CASE WHEN TIPO = 4 OR TIPO = 5 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_NO_REMUNERATIVO, " & _
                  "(SELECT SUM(CASE WHEN TIPO = 6 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_ASIGNACION_FAMILIAR, " & _
                  "(SELECT SUM(CASE WHEN TIPO = 7 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_RETENCION, " & _
                  "(SELECT SUM(CASE WHEN TIPO = 8 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_CONTRIBUCION, " & _
                  "(SELECT SUM(CASE WHEN TIPO = 9 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_PROVISION_SAC, " & _
                  "(SELECT SUM(CASE WHEN TIPO <> 2 THEN MONTO ELSE -1 * MONTO END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND (TIPO = 1 OR TIPO = 2 OR TIPO = 3 OR TIPO = 4 OR TIPO = 5)) AS TOTAL_BRUTO " & _
                  "FROM LIQUIDACIONES_RECIBOS " & _
                  "LEFT JOIN TIPOS_CONDICION ON TIPOS_CONDICION.TIPO = LIQUIDACIONES_RECIBOS.CONDICION " & _
                  "LEFT JOIN LIQUIDACIONES ON LIQUIDACIONES.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION " & _
                  "LEFT JOIN AREAS ON AREAS.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA " & _
                  "LEFT JOIN AREAS_PARTICIONES ON AREAS_PARTICIONES.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA AND AREAS_PARTICIONES.CODIGO_PARTICION = LIQUIDACIONES_RECIBOS.CODIGO_PARTICION " & _
                  "WHERE " & f.SQL_WHERE

            Using da As New SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                da.Fill(dtRECIBOS)
                ' TOP 10000 caps the result, so a count of exactly 10000 is taken to mean more
                ' rows may exist. The user is then asked to narrow the filter.
                If dtRECIBOS.Rows.Count = 10000 Then
                    MessageBox.Show("Se ha superado los 10.000 registros. " & vbCrLf & "Establezca filtros para reducir la cantidad de registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End Using

            TOTALIZA()
        End If
        ' Reached whether or not the dialog was cancelled, so the dialog is always disposed.
        f.Dispose()
        f = Nothing
    End Sub

    ''' <summary>
    ''' Adds NETO and COMPROMISO over every row in dtRECIBOS and shows the two sums beside the
    ''' grid's row count. Each value is converted to Decimal, so both columns must hold numbers in
    ''' every row.
    ''' </summary>
    Private Sub TOTALIZA()
        Dim TOTAL_NETO As Decimal = Decimal.Zero
        Dim TOTAL_COMPROMISO As Decimal = Decimal.Zero
        For Each dr As DataRow In dtRECIBOS.Rows
            TOTAL_NETO = Decimal.Add(TOTAL_NETO, dr.Item("NETO"))
            TOTAL_COMPROMISO = Decimal.Add(TOTAL_COMPROMISO, dr.Item("COMPROMISO"))
        Next
        RegistrosToolStripStatusLabel1.Text = dg.Rows.Count.ToString
        ' The pattern groups thousands and keeps two decimals: 1234567.5 shows as "1,234,567.50"
        ' and zero as "0.00". The separator characters follow the current culture.
        TotalNetoToolStripStatusLabel4.Text = Format(TOTAL_NETO, "#,###,###,##0.00")
        TotalCompromisoToolStripStatusLabel5.Text = Format(TOTAL_COMPROMISO, "#,###,###,##0.00")
    End Sub

    ''' <summary>
    ''' After the print permission check, every row is selected and the print-selection handler is
    ''' called. That handler checks the permission again and prints the selected rows.
    ''' </summary>
    Private Sub ImprimirTodoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirTodoToolStripButton.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "POR LEGAJO - LIQUIDACIONES POR LEGAJO") Then
            ' Every row is selected as a row: SelectAll selects only the cells in this grid's
            ' selection mode, and printing takes the selected rows.
            For Each dgr As DataGridViewRow In dg.Rows : dgr.Selected = True : Next
            ImprimirSeleccionToolStripButton_Click(sender, e)
        End If
    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Close()
    End Sub

    ''' <summary>
    ''' Prints receipts for the selected rows. It checks permission, requires a receipt format to be
    ''' configured and falls back to the current row when nothing is selected. The selected keys go
    ''' to the report, which is shown modally.
    ''' </summary>
    Private Sub ImprimirSeleccionToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirSeleccionToolStripButton.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "POR LEGAJO - LIQUIDACIONES POR LEGAJO") Then
            ' NINGUNO means no receipt format has been chosen in the parameters, so no report can
            ' be produced.
            If oPARAMETROS.SELECT_PARAMETROS_FORMATO_RECIBO = mTipos.TiposFormatoRecibo.NINGUNO Then
                MessageBox.Show("Configure el formato que se debe utilizar por Archivos->Parámetros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' With nothing selected, the current row is selected so a single receipt can be
            ' printed without an explicit selection. The grid may have no current row, for example
            ' when it is empty, so the second check is still needed.
            If dg.SelectedRows.Count = 0 Then
                If dg.CurrentRow IsNot Nothing Then dg.CurrentRow.Selected = True
            End If
            If dg.SelectedRows.Count = 0 Then
                MessageBox.Show("Seleccione los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            Dim ds As DataSetListadosMovimientosImprimirRecibos = CrearDataSet()
            ' The report receives the active period, the dataset of selected receipt keys and the
            ' configured format.
            Dim oReportDocument As CrystalDecisions.CrystalReports.Engine.ReportDocument = oListadosMovimientosRecibos.ReciboRPT(ANIO_ACTIVADO, MES_ACTIVADO, LIQUIDACION_ACTIVADO, ds, oPARAMETROS.SELECT_PARAMETROS_FORMATO_RECIBO, True)
            frmReportesViewer.crv.ShowRefreshButton = False
            frmReportesViewer.crv.ReportSource = oReportDocument
            frmReportesViewer.Text = "RECIBOS"
            frmReportesViewer.ShowDialog()
            ' The viewer's default instance is disposed after its modal use, so the next access
            ' creates a fresh viewer.
            frmReportesViewer.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Builds one RECIBOS row per selected grid row, holding only the four key values. Rows follow
    ''' the order of the SelectedRows collection, which need not match the grid's display order.
    ''' </summary>
    Private Function CrearDataSet() As DataSetListadosMovimientosImprimirRecibos
        Dim ds As New DataSetListadosMovimientosImprimirRecibos
        For Each dgr As DataGridViewRow In dg.SelectedRows
            Dim dr As DataSetListadosMovimientosImprimirRecibos.RECIBOSRow = ds.RECIBOS.NewRECIBOSRow
            dr.ANIO = dgr.Cells("dgcAnio").Value
            dr.MES = dgr.Cells("dgcMes").Value
            dr.LIQUIDACION = dgr.Cells("dgcLiquidacion").Value
            dr.LEGAJO = dgr.Cells("dgcLegajo").Value
            ds.RECIBOS.AddRECIBOSRow(dr)
        Next
        Return ds
    End Function

    ''' <summary>
    ''' Mails each selected receipt as a PDF and records the send. It then reloads those rows from
    ''' the database and reports the receipts that could not be sent. A single connection serves the
    ''' header lookup, the per-employee lookups and the update transactions of the first pass.
    ''' </summary>
    Private Sub MailToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MailToolStripButton.Click
        If dg.SelectedRows.Count = 0 Then
            If dg.CurrentRow Is Nothing Then
                oMessageBox.MostrarError("Seleccione uno o más recibos.", "LISTADOS > MOVIMIENTOS > RECIBOS", "", Nothing)
                Exit Sub
            Else
                dg.CurrentRow.Selected = True
            End If
        End If
        ' The code reads an SMTP port of Integer.MinValue as SMTP not yet configured.
        If oPARAMETROS.SELECT_MAIL_SMTP_PORT = Integer.MinValue Then
            MessageBox.Show("No se puede enviar por mail porque aún no se realizaó la configuración SMTP. Para completarla diríjase a Archivos y luego Parámetros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Collects one ERRORES row for each receipt that was not mailed. The collected rows are
        ' shown in the errors form at the end.
        Dim dsERRORES As New DataSetListadosMovimientosImprimirRecibos
        Cursor = Cursors.WaitCursor
        ' The bar's maximum equals the number of selected rows, and the loop sets its value from
        ' the zero-based index, so it ends one step short of the maximum.
        PBToolStripProgressBar1.Maximum = dg.SelectedRows.Count
        PBToolStripProgressBar1.Visible = True
        Dim dr As DataRow
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            'OBTENGO EL PERIODO
            Dim oLIQUIDACION As DataRow
            ' Reads the header of the active liquidation. Its DESCRIPCION becomes the mail subject
            ' suffix and the PERIODO of any error row. Rows(0) requires that liquidation to exist.
            Using da As New SqlClient.SqlDataAdapter("SELECT * FROM LIQUIDACIONES WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", cn)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", ANIO_ACTIVADO)
                da.SelectCommand.Parameters.AddWithValue("@MES", MES_ACTIVADO)
                da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", LIQUIDACION_ACTIVADO)
                Dim dtLIQUIDACION As New DataTable
                da.Fill(dtLIQUIDACION)
                oLIQUIDACION = dtLIQUIDACION.Rows(0)
            End Using
            ' Read once, so every mail in this run has the same body.
            Dim Body As String = oPARAMETROS.SELECT_MAIL_RECIBOS_BODY
            For f As Integer = 0 To dg.SelectedRows.Count - 1
                Dim dgr As DataGridViewRow = dg.SelectedRows(f)
                Dim Anio As Int16 = dgr.Cells("dgcAnio").Value
                Dim Mes As Int16 = dgr.Cells("dgcMes").Value
                Dim Liquidacion As Int16 = dgr.Cells("dgcLiquidacion").Value
                Dim Legajo As Long = dgr.Cells("dgcLegajo").Value
                'OBTENGO EL EMAIL
                Dim mail As String
                ' Looks up the employee by LEGAJO. dr is declared outside the loop so the error
                ' branches can still read NOMBRE.
                Using da As New SqlClient.SqlDataAdapter("SELECT LEGAJO, NOMBRE, EMAIL FROM LEGAJOS WHERE LEGAJO = @LEGAJO", cn)
                    da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Legajo)
                    Dim dt As New DataTable
                    da.Fill(dt)
                    dr = dt.Rows(0)
                End Using
                ' ToString turns a NULL EMAIL into an empty string, so an employee without an
                ' address goes to the "NO POSEE EMAIL" branch.
                mail = dr.Item("EMAIL").ToString
                'GENERO EL MAIL
                Dim drCERRORES As DataSetListadosMovimientosImprimirRecibos.ERRORESRow
                If mail <> "" Then
                    'CREO EL DOCUMENTO PDF
                    Dim sFileName As String
                    Try
                        ' The temp file name comes from the receipt key. For month 3, liquidation
                        ' 1 and legajo 42 it ends "_03 LIQ 01 LEG 42.PDF", with the year padded to
                        ' four digits.
                        sFileName = New System.IO.DirectoryInfo(My.Computer.FileSystem.SpecialDirectories.Temp).FullName & "\RECIBO PERIODO " & Format(Anio, "0000") & "_" & Format(Mes, "00") & " LIQ " & Format(Liquidacion, "00") & " LEG " & Legajo.ToString.Trim & ".PDF"
                        ' The PDF is built from a report for this single receipt, using the NUEVO
                        ' format rather than the parameter the print handler reads.
                        oListadosMovimientosRecibos.ReciboPDF(oListadosMovimientosRecibos.RecibosRPT(Anio, Mes, Liquidacion, Legajo, mTipos.TiposFormatoRecibo.NUEVO, False), sFileName)
                        ' If the PDF was not written, the loop ends here. Later selected rows are
                        ' neither mailed nor listed as errors, yet the reload pass below still
                        ' runs for every selected row.
                        If System.IO.File.Exists(sFileName) = False Then
                            oMessageBox.MostrarError("El archivo " & sFileName & " no fue hallado. Por favor anotelo y luego comuníquese con el soporte técnico.", "", "", Nothing)
                            Exit For
                        End If
                        ' The subject ends with the active liquidation's description. The
                        ' temporary PDF is deleted only after Send returns without error.
                        oMail.Send(mail, "", "ADJUNTO RECIBO DE SUELDOS MES DE " & oLIQUIDACION.Item("DESCRIPCION").ToString, Body, New String() {sFileName})
                        System.IO.File.Delete(sFileName)
                        ' Records the address and the current time for this receipt, then commits.
                        ' If UPDATE_MAIL throws, disposing the uncommitted transaction rolls it
                        ' back, and the catch logs an error even though the mail already went out.
                        Using trx As SqlClient.SqlTransaction = cn.BeginTransaction
                            oLIQUIDACIONES_RECIBOS.UPDATE_MAIL(trx, Anio, Mes, Liquidacion, Legajo, mail, Now)
                            trx.Commit()
                        End Using
                    Catch ex As Exception
                        ' Any failure while building, sending or recording becomes one error row
                        ' carrying the receipt key, the employee name and the exception message.
                        drCERRORES = dsERRORES.ERRORES.NewERRORESRow
                        drCERRORES.ANIO = Anio
                        drCERRORES.MES = Mes
                        drCERRORES.LIQUIDACION = Liquidacion
                        drCERRORES.LEGAJO = Legajo
                        drCERRORES.NOMBRE = dr.Item("NOMBRE").ToString
                        drCERRORES.PERIODO = oLIQUIDACION.Item("DESCRIPCION").ToString
                        drCERRORES.DESCRIPCION = ex.Message
                        dsERRORES.ERRORES.AddERRORESRow(drCERRORES)
                    End Try
                Else
                    ' An employee without an email address is logged as an error instead of being
                    ' sent anything.
                    drCERRORES = dsERRORES.ERRORES.NewERRORESRow()
                    drCERRORES.ANIO = Anio
                    drCERRORES.MES = Mes
                    drCERRORES.LIQUIDACION = Liquidacion
                    drCERRORES.LEGAJO = Legajo
                    drCERRORES.NOMBRE = dr.Item("NOMBRE").ToString
                    drCERRORES.PERIODO = oLIQUIDACION.Item("DESCRIPCION").ToString
                    drCERRORES.DESCRIPCION = "NO POSEE EMAIL"
                    dsERRORES.ERRORES.AddERRORESRow(drCERRORES)
                End If
                PBToolStripProgressBar1.Value = f
            Next
        End Using

        'ELIMINO LAS FILAS
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            ' Second pass: each selected row is removed and read back from the database, so the
            ' grid shows the values just recorded. The For bound is evaluated once, so with 3 rows
            ' selected f runs 0 to 2. Item(0) is taken each time because removing a row drops it
            ' from SelectedRows and moves the next one to index 0.
            cn.Open()
            For f As Integer = 0 To dg.SelectedRows.Count - 1
                Dim dgr As DataGridViewRow = dg.SelectedRows.Item(0)
                Dim Anio As Int16 = dgr.Cells("dgcAnio").Value
                Dim Mes As Int16 = dgr.Cells("dgcMes").Value
                Dim Liquidacion As Int16 = dgr.Cells("dgcLiquidacion").Value
                Dim Legajo As Long = dgr.Cells("dgcLegajo").Value
                ' Removed through the binding source, so that the row leaves the table too (Mono's
                ' grid removes only its own row, and the receipt read again below was listed twice).
                bsRECIBOS.Remove(dg.SelectedRows.Item(0).DataBoundItem)
                ' The same select as the load, narrowed to one receipt by its full key, so the
                ' reloaded row has every computed column.
                SQL = "SELECT TOP 10000 LIQUIDACIONES_RECIBOS.*, LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) AS YYYYMM, RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) + '/' + LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) AS PERIODO, LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION, TIPOS_CONDICION.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION, " & _
                      "(SELECT SUM(CASE WHEN TIPO = 1 THEN MONTO WHEN TIPO = 2 THEN -1 * MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_REMUNERATIVO, " & _
                      "(SELECT SUM(CASE WHEN TIPO = 3 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_SAC, " & _
                      "(SELECT SUM(CASE WHEN TIPO = 4 OR TIPO = 5 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_NO_REMUNERATIVO, " & _
                      "(SELECT SUM(CASE WHEN TIPO = 6 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_ASIGNACION_FAMILIAR, " & _
                      "(SELECT SUM(CASE WHEN TIPO = 7 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_RETENCION, " & _
                      "(SELECT SUM(CASE WHEN TIPO = 8 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_CONTRIBUCION, " & _
                      "(SELECT SUM(CASE WHEN TIPO = 9 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_PROVISION_SAC, " & _
                      "(SELECT SUM(CASE WHEN TIPO <> 2 THEN MONTO ELSE -1 * MONTO END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND (TIPO = 1 OR TIPO = 2 OR TIPO = 3 OR TIPO = 4 OR TIPO = 5)) AS TOTAL_BRUTO " & _
                      "FROM LIQUIDACIONES_RECIBOS " & _
                      "LEFT JOIN TIPOS_CONDICION ON TIPOS_CONDICION.TIPO = LIQUIDACIONES_RECIBOS.CONDICION " & _
                      "LEFT JOIN LIQUIDACIONES ON LIQUIDACIONES.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION " & _
                      "LEFT JOIN AREAS ON AREAS.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA " & _
                      "LEFT JOIN AREAS_PARTICIONES ON AREAS_PARTICIONES.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA AND AREAS_PARTICIONES.CODIGO_PARTICION = LIQUIDACIONES_RECIBOS.CODIGO_PARTICION " & _
                      "WHERE " & _
                      "LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND " & _
                      "LIQUIDACIONES_RECIBOS.MES = @MES AND " & _
                      "LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION AND " & _
                      "LIQUIDACIONES_RECIBOS.LEGAJO = @LEGAJO"
                Using da As New SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    da.SelectCommand.Parameters.AddWithValue("@ANIO", Anio)
                    da.SelectCommand.Parameters.AddWithValue("@MES", Mes)
                    da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", Liquidacion)
                    da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Legajo)
                    Dim dt As New DataTable
                    da.Fill(dt)
                    ' ImportRow appends a copy of the fresh row to dtRECIBOS, and the binding
                    ' source's sort places it in the grid. Rows(0) requires the receipt to still
                    ' exist.
                    dtRECIBOS.ImportRow(dt.Rows(0))
                End Using
            Next
        End Using
        ' Commits the pending deletions and imports, so the removed rows leave the table and
        ' nothing is left pending.
        dtRECIBOS.AcceptChanges()
        PBToolStripProgressBar1.Visible = False
        Cursor = Cursors.Default
        ' If any errors were collected, the errors form lists them. Otherwise a completion message
        ' is shown.
        If dsERRORES.ERRORES.Count > 0 Then
            With frmListadosMovimientosLiquidacionRecibosErrores
                .dsListadosMovimientosRecibos = dsERRORES
                .ShowDialog()
                .Dispose()
            End With
        Else
            MessageBox.Show("Proceso concluido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub frmListadosMovimientosLiquidacionRecibos2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The form receives keys while a child control has focus only when KeyPreview is enabled.
        If e.KeyCode = Keys.Escape Then Close()
    End Sub

    ''' <summary>
    ''' After the entry permission check, this opens the global liquidation form modally, but only
    ''' when there is an active period.
    ''' </summary>
    Private Sub InsertarPeríodoActualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertarPeríodoActualToolStripMenuItem.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "MOVIMIENTOS", "LIQUIDACION GLOBAL") Then
            ' Comparing with Nothing tests against the type's default value, so for a numeric year
            ' a value of zero counts as no active period.
            If ANIO_ACTIVADO = Nothing Then
                MessageBox.Show("No se encontro un período activo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            With frmMovimientosLiquidacionGlobal
                .ShowDialog()
                .Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Prints the income-tax report for the selected receipts. Only receipts that have an
    ''' income-tax liquidation record are passed to the report. The viewer opens non-modally and
    ''' maximized.
    ''' </summary>
    Private Sub ImprimirGananciasToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirGananciasToolStripButton2.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "POR LEGAJO - LIQUIDACIONES POR LEGAJO") Then
            If dg.SelectedRows.Count = 0 Then
                If dg.CurrentRow IsNot Nothing Then dg.CurrentRow.Selected = True
            End If
            If dg.SelectedRows.Count = 0 Then
                MessageBox.Show("Seleccione los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            Dim ds As New DataSetReciboF1357.PARAMETRO_LEGAJOSDataTable
            For Each dgr As DataGridViewRow In dg.SelectedRows
                Dim LEGAJO As Long = dgr.Cells("dgcLegajo").Value
                Dim ANIO As Int16 = dgr.Cells("dgcAnio").Value
                Dim MES As Int16 = dgr.Cells("dgcMes").Value
                Dim LIQUIDACION As Int16 = dgr.Cells("dgcLiquidacion").Value

                'si tiene liquidacion de ganancias
                If oLIQUIDACIONES_RECIBOS_GANANCIAS.EXISTE(ANIO, MES, LIQUIDACION, LEGAJO) Then
                    Dim drPARAMETRO_LEGAJO As DataSetReciboF1357.PARAMETRO_LEGAJOSRow = ds.NewPARAMETRO_LEGAJOSRow
                    drPARAMETRO_LEGAJO.ANIO = ANIO
                    drPARAMETRO_LEGAJO.MES = MES
                    drPARAMETRO_LEGAJO.LIQUIDACION = LIQUIDACION
                    drPARAMETRO_LEGAJO.LEGAJO = LEGAJO
                    ds.AddPARAMETRO_LEGAJOSRow(drPARAMETRO_LEGAJO)
                End If
            Next
            ' If no selected receipt has an income-tax liquidation, the report is not built.
            If ds.Count = 0 Then
                oMessageBox.MostrarError("No se encontraron registros de liquidación de retención de ganancias.", "LISTADOS > MOVIMIENTOS > Recibos", "", Nothing)
                Exit Sub
            End If

            Dim oReportDocument As CrystalDecisions.CrystalReports.Engine.ReportDocument = oListadosRecibosF1357.Reporte(ds)
            frmReportesViewer.crv.ReportSource = oReportDocument
            frmReportesViewer.Text = Me.Text
            frmReportesViewer.WindowState = FormWindowState.Maximized
            ' Unlike the print handler, the viewer opens with Show and is not disposed here, so it
            ' stays open beside this form.
            frmReportesViewer.Show()
        End If
    End Sub

    ''' <summary>
    ''' The Web Service WSSM items act on the active period through the WSSM liquidations form,
    ''' opened beside this one: delete the period, upload all its receipts, delete them all.
    ''' </summary>
    Private Sub BorrarPeríodoActualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarPeríodoActualToolStripMenuItem.Click
        ' PerformClick runs the other form's button handler as if it were clicked, with whatever
        ' checks and prompts that handler applies.
        WebServiceWSSM().BorrarPeriodoToolStripButton2.PerformClick()
    End Sub

    Private Sub CargarRecibosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CargarRecibosToolStripMenuItem.Click
        With WebServiceWSSM()
            ' Selects every row in the other form's grid, so its upload acts on all listed
            ' receipts rather than on the user's selection.
            For Each dgr As DataGridViewRow In .dg.Rows : dgr.Selected = True : Next
            .SubirRecibosToolStripButton1.PerformClick()
        End With
    End Sub

    Private Sub BorrarTodosLosRecibosDelPeríodoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarTodosLosRecibosDelPeríodoToolStripMenuItem.Click
        WebServiceWSSM().BorrarRecibosTodosToolStripButton1.PerformClick()
    End Sub

    ''' <summary>
    ''' Gives the default instance of the WSSM liquidations form this form's MDI parent, shows it
    ''' and returns it. Repeated calls reuse the same instance while it stays open.
    ''' </summary>
    Private Function WebServiceWSSM() As frmHerramientas_webservice_WSSM_liquidaciones
        frmHerramientas_webservice_WSSM_liquidaciones.MdiParent = MdiParent
        frmHerramientas_webservice_WSSM_liquidaciones.Show()
        Return frmHerramientas_webservice_WSSM_liquidaciones
    End Function
End Class
