Imports System.Data.SqlClient
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports BrimeLin
Imports QuaneVan
Imports Melrilia_Tipos_SM
Imports VelreNex
Imports Fenix_Mensajes_Pantalla

''' <summary>
''' Lists LIQUIDACIONES_RECIBOS rows with per-row concept totals in a grid, and lets the user print,
''' email or report on the selected rows. The load handler fills dtRECIBOS for the active
''' ANIO/MES/LIQUIDACION. The search handler clears that same table and refills it with the WHERE
''' text returned by frmSJ_Buscar_recibo1. Both loads end in TOTALIZA, which refreshes the
''' status-bar totals. The print, mail and ganancias handlers do not read dtRECIBOS: they take ANIO,
''' MES, LIQUIDACION and LEGAJO from the selected grid rows' dgcAnio, dgcMes, dgcLiquidacion and
''' dgcLegajo cells, so those column names must stay in the designer.
''' </summary>
Public Class frmListadosMovimientosLiquidacionRecibosRDLC
  ''' <summary>
  ''' Sits between dtRECIBOS and the grid so the Sort set at load applies to whatever either load
  ''' puts in the table.
  ''' </summary>
  Dim bsRECIBOS As New BindingSource
  ''' <summary>
  ''' The only row store on the form: both loads fill it and TOTALIZA sums it, so a refill must
  ''' clear it first or rows would accumulate.
  ''' </summary>
  Dim dtRECIBOS As New DataTable
  Dim SQL As String
  Dim SQL_WHERE As String = "1 = 1"

  Private Sub frmListadosMovimientosLiquidacionRecibos2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    Me.Top = 0
    Me.Left = 0
    Me.WindowState = FormWindowState.Maximized

    ' YYYYMM and PERIODO zero-pad the month, so MES 3 becomes "03" via RIGHT('00' + '3', 2). Each
    ' subquery sums LIQUIDACIONES_RECIBOS_CONCEPTOS for the same ANIO, MES, LIQUIDACION and
    ' LEGAJO. For concepts of TIPO 1 = 100, TIPO 2 = 20 and TIPO 4 = 30, TOTAL_REMUNERATIVO is 80,
    ' TOTAL_NO_REMUNERATIVO 30 and TOTAL_BRUTO 110. A receipt with no concept rows gets NULL, not
    ' 0, in these columns. The LEFT JOINs keep receipts whose description rows are absent.
    SQL = "SELECT TOP 10000 LIQUIDACIONES_RECIBOS.*, LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) AS YYYYMM, RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) + '/' + LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) AS PERIODO, LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION, TIPOS_CONDICION.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION, (SELECT SUM(CASE WHEN TIPO = 1 THEN MONTO WHEN TIPO = 2 THEN -1 * MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_REMUNERATIVO, (SELECT SUM(CASE WHEN TIPO = 3 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_SAC, (SELECT SUM(CASE WHEN TIPO = 4 OR TIPO = 5 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_NO_REMUNERATIVO, (SELECT SUM(CASE WHEN TIPO = 6 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_ASIGNACION_FAMILIAR, (SELECT SUM(CASE WHEN TIPO = 7 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_RETENCION, (SELECT SUM(CASE WHEN TIPO = 8 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_CONTRIBUCION, (SELECT SUM(CASE WHEN TIPO = 9 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_PROVISION_SAC, (SELECT SUM(CASE WHEN TIPO <> 2 THEN MONTO ELSE -1 * MONTO END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND (TIPO = 1 OR TIPO = 2 OR TIPO = 3 OR TIPO = 4 OR TIPO = 5)) AS TOTAL_BRUTO FROM LIQUIDACIONES_RECIBOS LEFT JOIN TIPOS_CONDICION ON TIPOS_CONDICION.TIPO = LIQUIDACIONES_RECIBOS.CONDICION LEFT JOIN LIQUIDACIONES ON LIQUIDACIONES.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION LEFT JOIN AREAS ON AREAS.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA LEFT JOIN AREAS_PARTICIONES ON AREAS_PARTICIONES.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA AND AREAS_PARTICIONES.CODIGO_PARTICION = LIQUIDACIONES_RECIBOS.CODIGO_PARTICION WHERE LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND LIQUIDACIONES_RECIBOS.MES = @MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION"


    Using da As New SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      ' The query is bound to the globally active period; no other filter applies until the user
      ' searches.
      da.SelectCommand.Parameters.AddWithValue("@ANIO", ANIO_ACTIVADO)
      da.SelectCommand.Parameters.AddWithValue("@MES", MES_ACTIVADO)
      da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", LIQUIDACION_ACTIVADO)
      ' TOP 10000 caps this load too, but only the search handler warns when the cap is reached.
      da.Fill(dtRECIBOS)

      bsRECIBOS.DataSource = dtRECIBOS
      ' Sorting by YYYYMM as text is chronological only because the month is padded: "/03" sorts
      ' before "/11", whereas an unpadded "3" would sort after "11".
      bsRECIBOS.Sort = "NOMBRE, YYYYMM, LIQUIDACION"
      ' Keeps only the designer's columns, whose names the print and mail handlers depend on.
      dg.AutoGenerateColumns = False
      dg.DataSource = bsRECIBOS
    End Using

    ' Runs after binding so the grid row count shown reflects the loaded rows.
    TOTALIZA()
  End Sub

  Private Sub BuscarToolStripButton1_Click(sender As Object, e As EventArgs) Handles BuscarToolStripButton1.Click
    ' This uses the form's default instance. It is disposed at the end of this handler, so each
    ' click starts with a fresh dialog.
    Dim f As frmSJ_Buscar_recibo1 = frmSJ_Buscar_recibo1


    ' Prefills the active period as year, slash, two-digit month, dash, two-digit liquidation; MES
    ' 3 with LIQUIDACION 1 gives "…/03-01".
    f.txtLiquidacion.Text = ANIO_ACTIVADO.ToString & "/" & Format(MES_ACTIVADO, "00") & "-" & Format(LIQUIDACION_ACTIVADO, "00")

    f.ShowDialog()

    ' A cancelled search leaves the current rows and totals untouched.
    If f.CANCELADO = False Then
      ' Clearing rows keeps the columns and the binding, so Fill appends into the same schema and
      ' the grid sort still applies.
      dtRECIBOS.Rows.Clear()

      ' Here the whole WHERE clause comes from the dialog's SQL_WHERE and no parameters are added,
      ' so results are no longer limited to the active period. The unselected AREAS and
      ' AREAS_PARTICIONES joins are available to that text.
      SQL = "SELECT TOP 10000 LIQUIDACIONES_RECIBOS.*, LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) AS YYYYMM, RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) + '/' + LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) AS PERIODO, LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION, TIPOS_CONDICION.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION, (SELECT SUM(CASE WHEN TIPO = 1 THEN MONTO WHEN TIPO = 2 THEN -1 * MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_REMUNERATIVO, (SELECT SUM(CASE WHEN TIPO = 3 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_SAC, (SELECT SUM(CASE WHEN TIPO = 4 OR TIPO = 5 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_NO_REMUNERATIVO, (SELECT SUM(CASE WHEN TIPO = 6 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_ASIGNACION_FAMILIAR, (SELECT SUM(CASE WHEN TIPO = 7 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_RETENCION, (SELECT SUM(CASE WHEN TIPO = 8 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_CONTRIBUCION, (SELECT SUM(CASE WHEN TIPO = 9 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_PROVISION_SAC, (SELECT SUM(CASE WHEN TIPO <> 2 THEN MONTO ELSE -1 * MONTO END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = LIQUIDACIONES_RECIBOS.ANIO AND MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND (TIPO = 1 OR TIPO = 2 OR TIPO = 3 OR TIPO = 4 OR TIPO = 5)) AS TOTAL_BRUTO FROM LIQUIDACIONES_RECIBOS LEFT JOIN TIPOS_CONDICION ON TIPOS_CONDICION.TIPO = LIQUIDACIONES_RECIBOS.CONDICION LEFT JOIN LIQUIDACIONES ON LIQUIDACIONES.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION LEFT JOIN AREAS ON AREAS.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA LEFT JOIN AREAS_PARTICIONES ON AREAS_PARTICIONES.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA AND AREAS_PARTICIONES.CODIGO_PARTICION = LIQUIDACIONES_RECIBOS.CODIGO_PARTICION WHERE " & f.SQL_WHERE

      Using da As New SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        da.Fill(dtRECIBOS)

        ' Exactly 10000 rows means TOP was reached; a result that genuinely has 10000 rows also
        ' triggers this message.
        If dtRECIBOS.Rows.Count = 10000 Then
          MessageBox.Show("Se ha superado los 10.000 registros. " & vbNewLine & "Establezca filtros para reducir la cantidad de registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
      End Using
      ' Totals are recomputed only after a successful search, matching the refilled table.
      TOTALIZA()
    End If

    f.Dispose()
    f = Nothing
  End Sub

  ''' <summary>
  ''' Sums NETO and COMPROMISO over every row in dtRECIBOS, not over the selection. CDec of a DBNull
  ''' throws, so both columns must be non-null in each loaded row.
  ''' </summary>
  Private Sub TOTALIZA()
    Dim TOTAL_NETO As Decimal = 0
    Dim TOTAL_COMPROMISO As Decimal = 0

    For Each dr As DataRow In dtRECIBOS.Rows
      TOTAL_NETO = TOTAL_NETO + CDec(dr("NETO"))
      TOTAL_COMPROMISO = TOTAL_COMPROMISO + CDec(dr("COMPROMISO"))
    Next

    ' Takes the count from the grid rather than the table, so it shows what the grid displays
    ' after binding.
    Me.RegistrosToolStripStatusLabel1.Text = dg.Rows.Count.ToString
    ' The pattern groups thousands and keeps two decimals: 1234567.5 shows as 1,234,567.50 and 0
    ' as 0.00, with separators from the current culture.
    Me.TotalNetoToolStripStatusLabel4.Text = Format(TOTAL_NETO, "#,###,###,##0.00")
    Me.TotalCompromisoToolStripStatusLabel5.Text = Format(TOTAL_COMPROMISO, "#,###,###,##0.00")
  End Sub

  Private Sub ImprimirTodoToolStripButton_Click(sender As Object, e As EventArgs) Handles ImprimirTodoToolStripButton.Click
    ' Uses the same permission key as selection printing, which checks it again after the
    ' delegation.
    If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "POR LEGAJO - LIQUIDACIONES POR LEGAJO") = False Then Exit Sub

    ' Every row is selected as a row: SelectAll selects only the cells in this grid's selection
    ' mode, and printing takes the selected rows.
    For Each dgr As DataGridViewRow In dg.Rows : dgr.Selected = True : Next
    ' Reuses the selection path so the format check and the dataset building stay in one place.
    ImprimirSeleccionToolStripButton_Click(sender, e)
  End Sub

  Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
    Me.Close()
  End Sub

  Private Sub ImprimirSeleccionToolStripButton_Click(sender As Object, e As EventArgs) Handles ImprimirSeleccionToolStripButton.Click
    ' A user without print permission gets no message here; the check's own result is the only
    ' feedback.
    If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "POR LEGAJO - LIQUIDACIONES POR LEGAJO") = False Then Exit Sub
    ' A format value of 0 is treated as not configured, and nothing is printed.
    If oPARAMETROS.SELECT_PARAMETROS_FORMATO_RECIBO() = 0 Then
      MessageBox.Show("Configure el formato que se debe utilizar por Archivos->Parámetros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    End If

    ' With no full-row selection, the current row stands in, so one click on a row is enough.
    If dg.SelectedRows.Count = 0 AndAlso dg.CurrentRow IsNot Nothing Then
      dg.CurrentRow.Selected = True
    End If

    If dg.SelectedRows.Count = 0 Then
      MessageBox.Show("Seleccione los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    End If

    ' The report receives only the key fields of the selected rows; it reads everything else
    ' itself.
    oListadosMovimientosRecibosRDC.ReciboRPT(CrearDataSet)
  End Sub

  ''' <summary>
  ''' Adds one REGISTROS row per selected grid row, in SelectedRows order, carrying ANIO, MES,
  ''' LIQUIDACION and LEGAJO from the grid cells.
  ''' </summary>
  Private Function CrearDataSet() As DataSetImprimir_recibos
    Dim dsImprimirRecibos As New DataSetImprimir_recibos

    For Each dgr As DataGridViewRow In dg.SelectedRows
      Dim drNew As DataSetImprimir_recibos.REGISTROSRow = dsImprimirRecibos.REGISTROS.NewREGISTROSRow()

      drNew.ANIO = dgr.Cells("dgcAnio").Value
      drNew.MES = dgr.Cells("dgcMes").Value
      drNew.LIQUIDACION = dgr.Cells("dgcLiquidacion").Value
      drNew.LEGAJO = dgr.Cells("dgcLegajo").Value
      dsImprimirRecibos.REGISTROS.AddREGISTROSRow(drNew)
    Next

    Return dsImprimirRecibos
  End Function

  Private Sub MailToolStripButton_Click(sender As Object, e As EventArgs) Handles MailToolStripButton.Click
    ' As in printing, the current row is used when nothing is selected; only an empty grid stops
    ' here.
    If dg.SelectedRows.Count = 0 Then
      If dg.CurrentRow Is Nothing Then
        oMessageBox.MostrarError("Seleccione uno o más recibos.", "LISTADOS > MOVIMIENTOS > RECIBOS", "", Nothing)
        Exit Sub
      End If

      dg.CurrentRow.Selected = True
    End If

    ' A port read back as Integer.MinValue is treated as SMTP not configured, and nothing is sent.
    If oPARAMETROS.SELECT_MAIL_SMTP_PORT() = Integer.MinValue Then
      MessageBox.Show("No se puede enviar por mail porque aún no se realizaó la configuración SMTP. Para completarla diríjase a Archivos y luego Parámetros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    End If

    Dim dsListadosMovimientosImprimirRecibos As New DataSetListadosMovimientosImprimirRecibos

    Cursor = Cursors.WaitCursor
    Dim i As Integer = 0

    ' The bar advances once per selected row, whether that row succeeds or fails, so it always
    ' ends at its maximum.
    PBToolStripProgressBar1.Maximum = dg.SelectedRows.Count
    PBToolStripProgressBar1.Visible = True

    For Each dgr As DataGridViewRow In dg.SelectedRows
      ' Cell values convert implicitly to Short and Long here; the same four values key the
      ' report, the mail subject and any error row.
      Dim ANIO As Short = dgr.Cells("dgcAnio").Value
      Dim MES As Short = dgr.Cells("dgcMes").Value
      Dim LIQUIDACION As Short = dgr.Cells("dgcLiquidacion").Value
      Dim LEGAJO As Long = dgr.Cells("dgcLegajo").Value

      Dim EMAIL As String = oLEGAJOS.SELECT_EMAIL(LEGAJO)

      ' A legajo with an empty email gets an error row and no PDF.
      If EMAIL <> "" Then
        ' A random name per receipt keeps files from colliding in the temp folder within a run.
        Dim RUTA_ARCHIVO As String = New IO.DirectoryInfo(My.Computer.FileSystem.SpecialDirectories.Temp).FullName & "\" & Path.GetRandomFileName() & ".PDF"
        Try

          ' Builds each legajo's receipt in FORMULARIO_CONTINUO format, exports it to the temp PDF
          ' and mails it as the only attachment. The subject carries the liquidation description.
          oListadosMovimientosRecibos.ReciboPDF(oListadosMovimientosRecibos.RecibosRPT(ANIO, MES, LIQUIDACION, LEGAJO, TiposFormatoRecibo.FORMULARIO_CONTINUO, False), RUTA_ARCHIVO)
          oMail.Send(EMAIL, "", "ADJUNTO RECIBO DE SUELDOS MES DE " & oLIQUIDACIONES.SELECT_DESCRIPCION(ANIO, MES, LIQUIDACION), "Se adjunto liquidación de sueldos conforme al asunto.", {RUTA_ARCHIVO})

        Catch ex As Exception
          Dim rowERRORES As DataSetListadosMovimientosImprimirRecibos.ERRORESRow = dsListadosMovimientosImprimirRecibos.ERRORES.NewERRORESRow
          rowERRORES.ANIO = ANIO
          rowERRORES.MES = MES
          rowERRORES.LIQUIDACION = LIQUIDACION
          rowERRORES.LEGAJO = LEGAJO
          rowERRORES.NOMBRE = oLEGAJOS.SELECT_NOMBRE(LEGAJO)
          rowERRORES.PERIODO = oLIQUIDACIONES.SELECT_DESCRIPCION(ANIO, MES, LIQUIDACION)
          rowERRORES.DESCRIPCION = ex.Message

          dsListadosMovimientosImprimirRecibos.ERRORES.AddERRORESRow(rowERRORES)
        Finally
          ' Runs whether or not the send succeeded. File.Delete does not throw when the file was
          ' never created. An IOException, such as a file still in use, is swallowed so one stuck
          ' file does not end the batch.
          Try
            File.Delete(RUTA_ARCHIVO)
          Catch exDel As IOException
          End Try
        End Try
      Else

        Dim rowERRORES As DataSetListadosMovimientosImprimirRecibos.ERRORESRow = dsListadosMovimientosImprimirRecibos.ERRORES.NewERRORESRow
        rowERRORES.ANIO = ANIO
        rowERRORES.MES = MES
        rowERRORES.LIQUIDACION = LIQUIDACION
        rowERRORES.LEGAJO = LEGAJO
        rowERRORES.NOMBRE = oLEGAJOS.SELECT_NOMBRE(LEGAJO)
        rowERRORES.PERIODO = oLIQUIDACIONES.SELECT_DESCRIPCION(ANIO, MES, LIQUIDACION)
        rowERRORES.DESCRIPCION = "NO POSEE EMAIL"

        dsListadosMovimientosImprimirRecibos.ERRORES.AddERRORESRow(rowERRORES)
      End If

      i += 1
      PBToolStripProgressBar1.Value = i
    Next

    PBToolStripProgressBar1.Visible = False

    Cursor = Cursors.Default

    ' Only failures are listed; successful sends are reported only by the absence of error rows.
    If dsListadosMovimientosImprimirRecibos.ERRORES.Count > 0 Then
      With frmListadosMovimientosLiquidacionRecibosErrores
        .dsListadosMovimientosRecibos = dsListadosMovimientosImprimirRecibos
        .ShowDialog()
        .Dispose()
      End With
    Else
      MessageBox.Show("Proceso concluido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End If
  End Sub

  Private Sub frmListadosMovimientosLiquidacionRecibos2_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
    If e.KeyCode = Keys.Escape Then Me.Close()
  End Sub

  Private Sub InsertarPeríodoActualToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InsertarPeríodoActualToolStripMenuItem.Click
    ' Opening global liquidation needs the entry permission for LIQUIDACION GLOBAL, not the print
    ' permission used elsewhere here.
    If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(USUARIO, "SUELDOS", "MOVIMIENTOS", "LIQUIDACION GLOBAL") = False Then Exit Sub

    ' An ANIO_ACTIVADO of 0 is taken to mean no active period.
    If ANIO_ACTIVADO = 0 Then
      MessageBox.Show("No se encontro un período activo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    End If

    ' The grid is not reloaded after this dialog closes, so the rows shown may be out of date
    ' until the next search.
    With frmMovimientosLiquidacionGlobal
      .ShowDialog()
      .Dispose()
    End With
  End Sub

  Private Sub ImprimirGananciasToolStripButton2_Click(sender As Object, e As EventArgs) Handles ImprimirGananciasToolStripButton2.Click
    If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "POR LEGAJO - LIQUIDACIONES POR LEGAJO") = False Then Exit Sub

    ' Same fallback as printing: the current row counts as the selection when none is selected.
    If dg.SelectedRows.Count = 0 AndAlso dg.CurrentRow IsNot Nothing Then
      dg.CurrentRow.Selected = True
    End If

    If dg.SelectedRows.Count = 0 Then
      MessageBox.Show("Seleccione los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    End If

    Dim dtParametroLegajos As New DataSetReciboF1357.PARAMETRO_LEGAJOSDataTable

    For Each dgr As DataGridViewRow In dg.SelectedRows
      Dim LEGAJO As Long = dgr.Cells("dgcLegajo").Value

      ' Selected rows without a ganancias record are skipped silently. Only rows that pass EXISTE
      ' reach the report parameters.
      If oLIQUIDACIONES_RECIBOS_GANANCIAS.EXISTE(dgr.Cells("dgcAnio").Value, dgr.Cells("dgcMes").Value, dgr.Cells("dgcLiquidacion").Value, LEGAJO) Then
        Dim newRowParametroLegajos As DataSetReciboF1357.PARAMETRO_LEGAJOSRow = dtParametroLegajos.NewPARAMETRO_LEGAJOSRow

        newRowParametroLegajos.ANIO = dgr.Cells("dgcAnio").Value
        newRowParametroLegajos.MES = dgr.Cells("dgcMes").Value
        newRowParametroLegajos.LIQUIDACION = dgr.Cells("dgcLiquidacion").Value
        newRowParametroLegajos.LEGAJO = dgr.Cells("dgcLegajo").Value
        dtParametroLegajos.AddPARAMETRO_LEGAJOSRow(newRowParametroLegajos)
      End If
    Next

    ' The error appears only when every selected row was skipped.
    If dtParametroLegajos.Count = 0 Then
      oMessageBox.MostrarError("No se encontraron registros de liquidación de retención de ganancias.", "LISTADOS > MOVIMIENTOS > Recibos", "", Nothing)
      Exit Sub
    End If

    Dim CR As crReciboF1357 = oListadosRecibosF1357.Reporte(dtParametroLegajos)

    ' Shown modelessly through the default instance, so the viewer stays open alongside this form
    ' and takes this form's title.
    With frmReportesViewer
      .crv.ReportSource = CR
      .Text = Me.Text
      .WindowState = FormWindowState.Maximized
      .Show()
    End With

  End Sub
End Class
