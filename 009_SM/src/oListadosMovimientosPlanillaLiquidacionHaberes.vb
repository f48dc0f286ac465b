' Builds the payroll settlement sheet for one year, month and settlement number, either as a
' report document or as an Excel workbook. Reporte reads the distinct area/partition pairs from
' LIQUIDACIONES_RECIBOS into the typed dataset and passes it to ReportePorParticion.
' ReportePorParticion binds that table to the report, points the report's database connection at
' the configured payroll database, and sets the company and period parameters.
' ReportePlanillaFirmas does the same connection and parameter setup for the signatures report.
' ExportarExcel runs on its own path: it lists the area/sheet-number groups, queries each group's
' receipts with totals per concept type, and writes each group to its own worksheet before saving.
Imports System.Data.SqlClient
Imports System.Reflection
Imports BrimeLin

Public Class oListadosMovimientosPlanillaLiquidacionHaberes

    Public Shared Function Reporte(ByVal anio As Short, mes As Short, liquidacion As Short) As crPlanillaLiquidacionHaberes

        Dim dsListados As New DataSetListadosLiquidacionHaberes

        Using SQLConx As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            SQLConx.Open()

            ' GROUP BY with no aggregates returns one row per distinct area/partition combination.
            ' For example, three receipts in area 5 partition 1 and one in area 5 partition 2 give
            ' two rows.
            Using SqlDataAdapter1 As SqlDataAdapter = New SqlDataAdapter("SELECT CODIGO_AREA, " & _
                                                                                                "CODIGO_PARTICION  " & _
                                                                                                "FROM LIQUIDACIONES_RECIBOS  " & _
                                                                                                "WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION " & _
                                                                                                "GROUP BY CODIGO_AREA, CODIGO_PARTICION", CADENA_CONEXION_SQLSERVER)

                ' The Short arguments are bound as smallint parameters, so the same period values
                ' used here are later passed to the report.
                SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@ANIO", anio)
                SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@MES", mes)
                SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", liquidacion)

                ' The adapter opens and closes its own connection from the connection string, and
                ' fills the typed table by matching column names.
                SqlDataAdapter1.Fill(dsListados.TABLA_AREAS_PARTICIONES)

            End Using

        End Using

        ' The dataset is fully loaded in memory at this point, so the report is built after every
        ' connection has been disposed.
        Return ReportePorParticion(dsListados, anio, mes, liquidacion)

    End Function

    ''' <summary>
    ''' Expects a dataset whose TABLA_AREAS_PARTICIONES is already filled. An empty table still
    ''' produces a report, with no area/partition rows.
    ''' </summary>
    Public Shared Function ReportePorParticion(ByVal ds As DataSetListadosLiquidacionHaberes, ByVal anio As Short, mes As Short, liquidacion As Short) As crPlanillaLiquidacionHaberes

        Dim report As New crPlanillaLiquidacionHaberes
        ' Item(0) requires the report to define at least one data source connection. Its own
        ' tables read the configured server and database, while the area/partition table comes
        ' from memory.
        report.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        report.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)

        ' The name must match the table defined in the report design, or the lookup fails.
        report.Database.Tables.Item("TABLA_AREAS_PARTICIONES").SetDataSource(ds.TABLA_AREAS_PARTICIONES)

        ' Refresh and VerifyDatabase run before any parameter is assigned. Keep this order so the
        ' values set below are the last ones applied.
        report.Refresh()
        report.VerifyDatabase()

        ' The company name, address and CUIT are read from the organization settings on every
        ' call.
        report.SetParameterValue("NOMBRE_EMPRESA", BrimeLin.oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        report.SetParameterValue("DIRECCION_EMPRESA", BrimeLin.oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
        report.SetParameterValue("CUIT_EMPRESA", BrimeLin.oORGANIZACION.SELECT_PARAMETROS_CUIT)

        ' The period parameters echo the arguments, so the printed header matches the data that
        ' was queried.
        report.SetParameterValue("ANIO", anio)
        report.SetParameterValue("MES", mes)
        report.SetParameterValue("LIQUIDACION", liquidacion)

        Return report

    End Function

    ''' <summary>
    ''' Same connection and parameter sequence as ReportePorParticion, but no dataset table is bound
    ''' here. The report takes its rows only from its database connection.
    ''' </summary>
    Public Shared Function ReportePlanillaFirmas(ByVal ds As DataSetListadosLiquidacionHaberes, ByVal anio As Short, mes As Short, liquidacion As Short) As crPlanillaLiquidacionHaberesFirmas

        Dim report As New crPlanillaLiquidacionHaberesFirmas
        report.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        report.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)

        report.Refresh()
        report.VerifyDatabase()

        report.SetParameterValue("NOMBRE_EMPRESA", BrimeLin.oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        report.SetParameterValue("DIRECCION_EMPRESA", BrimeLin.oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
        report.SetParameterValue("CUIT_EMPRESA", BrimeLin.oORGANIZACION.SELECT_PARAMETROS_CUIT)

        report.SetParameterValue("ANIO", anio)
        report.SetParameterValue("MES", mes)
        report.SetParameterValue("LIQUIDACION", liquidacion)

        Return report

    End Function

    Public Shared Sub ExportarExcel(ByVal anio As Short,
                                    mes As Short,
                                    liquidacion As Short,
                                    ArchivoXLSX As String)

        ' Six money columns are right-aligned with the two-decimal format. Legajo, name and CUIL
        ' are left-aligned with no format.
        Dim ClassReportes As New ClassExportarExcel()
        ClassReportes.AgregarCampo("LEGAJO", "LEGAJO", "IZQUIERDA", False, "")
        ClassReportes.AgregarCampo("NOMBRE", "NOMBRE", "IZQUIERDA", False, "")
        ClassReportes.AgregarCampo("CUIL", "CUIL", "IZQUIERDA", False, "")
        ClassReportes.AgregarCampo("TOTAL_REMUNERATIVO", "TOTAL REMUNERATIVO", "DERECHA", True, CONST_FORMATO_DOS_DECIMALES)
        ClassReportes.AgregarCampo("TOTAL_SAC", "TOTAL SAC", "DERECHA", True, CONST_FORMATO_DOS_DECIMALES)
        ClassReportes.AgregarCampo("TOTAL_NO_REMUNERATIVO", "TOTAL NO REMUNERATIVO", "DERECHA", True, CONST_FORMATO_DOS_DECIMALES)
        ClassReportes.AgregarCampo("TOTAL_ASIGNACION_FAMILIAR", "TOTAL ASIGNACION FAMILIAR", "DERECHA", True, CONST_FORMATO_DOS_DECIMALES)
        ClassReportes.AgregarCampo("TOTAL_RETENCION", "TOTAL RETENCION", "DERECHA", True, CONST_FORMATO_DOS_DECIMALES)
        ClassReportes.AgregarCampo("NETO", "NETO", "DERECHA", True, CONST_FORMATO_DOS_DECIMALES)

        Dim dttAreasParticiones As New DataTable
        ' Returns one row per area code, area description and sheet number, ordered so that sheet
        ' index i follows area first and then planilla. For example, area 1 planilla 1, area 1
        ' planilla 2 and area 2 planilla 1 become HOJA 00, HOJA 01 and HOJA 02.
        Using SqlDataAdapterAreasParticiones As SqlDataAdapter = New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS.CODIGO_AREA, AREAS.DESCRIPCION AS DESCRIPCION_AREA, LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA " & _
                        "FROM LIQUIDACIONES_RECIBOS " & _
                        "INNER JOIN AREAS ON AREAS.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA " & _
                        "WHERE LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND LIQUIDACIONES_RECIBOS.MES = @MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION " & _
                        "GROUP BY LIQUIDACIONES_RECIBOS.CODIGO_AREA, AREAS.DESCRIPCION, LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA " & _
                        "ORDER BY LIQUIDACIONES_RECIBOS.CODIGO_AREA, AREAS.DESCRIPCION, LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA", CADENA_CONEXION_SQLSERVER)
            SqlDataAdapterAreasParticiones.SelectCommand.Parameters.AddWithValue("@ANIO", anio)
            SqlDataAdapterAreasParticiones.SelectCommand.Parameters.AddWithValue("@MES", mes)
            SqlDataAdapterAreasParticiones.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            SqlDataAdapterAreasParticiones.Fill(dttAreasParticiones)
        End Using

        ' Excel is started through COM interop. The Finally block below closes the workbook and
        ' quits Excel even if a query or an export throws.
        Dim xlApp As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.Application
        Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim xlWorkSheet1 As Microsoft.Office.Interop.Excel.Worksheet
        Try
        xlWorkBook = xlApp.Workbooks.Add
        For i As Integer = 0 To dttAreasParticiones.Rows.Count - 1

            Dim drwAreaParticion As DataRow = dttAreasParticiones(i)

            Dim dtt As New DataTable
            ' Each subquery matches concepts to the receipt by year, month, settlement and legajo.
            ' TOTAL_REMUNERATIVO nets type 1 against type 2: concepts 1:1000, 1:200 and 2:150 give
            ' 1050. Types 4 and 5 together form the non-remunerative total. A legajo with no
            ' concept rows gets NULL from SUM.
            Using SqlDataAdapter As SqlDataAdapter = New SqlDataAdapter("
               SELECT LIQUIDACIONES_RECIBOS.LEGAJO, 
               LIQUIDACIONES_RECIBOS.NOMBRE, 
               LIQUIDACIONES_RECIBOS.CUIL, 
               LIQUIDACIONES_RECIBOS.CODIGO_AREA, 
               LIQUIDACIONES_RECIBOS.NETO, 
               (SELECT SUM(CASE WHEN TIPO = 1 THEN MONTO WHEN TIPO = 2 THEN -1 * MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_REMUNERATIVO, 
               (SELECT SUM(CASE WHEN TIPO = 3 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_SAC, 
               (SELECT SUM(CASE WHEN TIPO = 4 OR TIPO = 5 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_NO_REMUNERATIVO, 
               (SELECT SUM(CASE WHEN TIPO = 6 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_ASIGNACION_FAMILIAR, 
               (SELECT SUM(CASE WHEN TIPO = 7 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_RETENCION 
               FROM LIQUIDACIONES_RECIBOS 
               WHERE 
               LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND 
               LIQUIDACIONES_RECIBOS.MES = @MES AND 
               LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION AND 
               LIQUIDACIONES_RECIBOS.CODIGO_AREA = @CODIGO_AREA AND 
               LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA = @NUMERO_PLANILLA 
               ORDER BY LIQUIDACIONES_RECIBOS.NOMBRE", CADENA_CONEXION_SQLSERVER)
                SqlDataAdapter.SelectCommand.Parameters.AddWithValue("@ANIO", anio)
                SqlDataAdapter.SelectCommand.Parameters.AddWithValue("@MES", mes)
                SqlDataAdapter.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                ' Area and sheet number come from the current group row, so each worksheet holds
                ' only that group's receipts.
                SqlDataAdapter.SelectCommand.Parameters.AddWithValue("@CODIGO_AREA", drwAreaParticion("CODIGO_AREA"))
                SqlDataAdapter.SelectCommand.Parameters.AddWithValue("@NUMERO_PLANILLA", drwAreaParticion("NUMERO_PLANILLA"))
                SqlDataAdapter.Fill(dtt)
            End Using

            ' The workbook's default sheets are reused first, since Excel sheet indices start at
            ' 1. Past those, a new sheet is added after sheet i, the previous one. For example,
            ' with three default sheets, i = 3 fails 3 >= 4 and adds a sheet after Item(3).
            If xlWorkBook.Worksheets.Count >= i + 1 Then
                xlWorkSheet1 = DirectCast(xlWorkBook.Worksheets.Item(i + 1), Microsoft.Office.Interop.Excel.Worksheet)
            Else
                xlWorkSheet1 = DirectCast(xlWorkBook.Worksheets.Add(Missing.Value, xlWorkBook.Worksheets.Item(i), Missing.Value, Missing.Value), Microsoft.Office.Interop.Excel.Worksheet)
            End If
            ' Names are zero-based with two digits, so i = 0 gives "HOJA 00". Once i exceeds 99,
            ' three digits appear.
            xlWorkSheet1.Name = "HOJA " & Format(i, "00")

            ' The subtitle formats the period as MM/YYYY, e.g. mes 3 and anio 2024 give "03/2024".
            ' The settlement description and group are looked up again on every iteration, and the
            ' third header line shows this group's planilla number.
            ClassReportes.Exportar(xlWorkSheet1, "PLANILLA DE LIQUIDACION DE HABERES", "PERIODO: " & Format(mes, "00") & "/" & Format(anio, "0000") & " - LIQUIDACION: " & Format(liquidacion, "00") & " - " & BrimeLin.oLIQUIDACIONES.SELECT_DESCRIPCION(anio, mes, liquidacion) & " - " & BrimeLin.oLIQUIDACIONES.SELECT_GRUPO(anio, mes, liquidacion), "PLANILLA: " & drwAreaParticion("NUMERO_PLANILLA").ToString, dtt, False)

        Next
        ' A failed save is shown in a message box and not rethrown, so the caller returns normally
        ' with no file written.
        Try
            xlWorkBook.SaveAs(ArchivoXLSX)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Finally
        ' Close(False) discards only unsaved changes, so a workbook already written by SaveAs is
        ' kept. Quit then ends the Excel instance started above.
        If xlWorkBook IsNot Nothing Then xlWorkBook.Close(False)
        xlApp.Quit()
        xlApp = Nothing
        End Try

    End Sub

End Class
