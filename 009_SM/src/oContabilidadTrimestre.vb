' Builds quarterly payroll accounting outputs from the SQL Server payroll tables: Excel workbooks
' through Excel interop, a PDF through a Crystal Reports report, and a set of accreditation text
' files. The two Excel routines share one pattern. They declare output columns on a
' ClassExportarExcel, fill a DataTable with a parameterized SqlDataAdapter, pass each worksheet
' and table to Exportar, then call SaveAs, and their Finally blocks close the workbook and quit
' Excel. The methods share no state with each other and can be called in any order; each reads the
' connection string and organisation parameters on its own.
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports BrimeLin

''' <summary>
''' Only Shared members, so callers use the class directly without creating an instance.
''' </summary>
Public Class oContabilidadTrimestre
    ''' <summary>
    ''' Writes one worksheet per liquidation found in the three months of the given quarter, ordered
    ''' by month and then liquidation number, each listing one row per receipt with concept totals
    ''' split by concept class. The file is written to ArchivoXLSX.
    ''' </summary>
    Public Shared Sub RegistroRegistroHaberesTrimestreXLSX(anio As Int16, trimestre As Int16, ArchivoXLSX As String)

        ' Quarter to month arithmetic: trimestre 3 gives (3-1)*3+1 = 7, then 8 and 9. A trimestre
        ' outside 1–4 yields months outside 1–12, so the liquidation query below returns nothing
        ' and the workbook is saved with only its default sheets.
        Dim mes1 As Integer = ((trimestre - 1) * 3) + 1
        Dim mes2 As Integer = ((trimestre - 1) * 3) + 2
        Dim mes3 As Integer = ((trimestre - 1) * 3) + 3


        ' The column definitions are built once and reused by every Exportar call, so all sheets
        ' share the same layout. Each AgregarCampo call passes the DataTable column, the header
        ' text, the alignment and, for amounts, a number format.
        Dim oExp As ClassExportarExcel
        oExp = New ClassExportarExcel
        ' The first argument must match a column name produced by the receipt query below.
        oExp.AgregarCampo("NUMERO_MUNICIPIO", "municipio", "IZQUIERDA", False)
        oExp.AgregarCampo("ANIO", "ejercicio", "IZQUIERDA", False)
        oExp.AgregarCampo("TRIMESTRE", "trimestre", "IZQUIERDA", False)

        oExp.AgregarCampo("DESCRIPCION_LIQUIDACION", "ConcepLiquid", "IZQUIERDA", False)
        ' NUMERO_MEDIO_PAGO is bound to two headers, OP here and NumMedioPago further down; the
        ' query returns it, together with MEDIO_PAGO, as a blank literal.
        oExp.AgregarCampo("NUMERO_MEDIO_PAGO", "OP", "IZQUIERDA", False)

        oExp.AgregarCampo("CUIL", "cuil", "IZQUIERDA", False)
        oExp.AgregarCampo("NOMBRE", "NomyApell", "IZQUIERDA", False)
        oExp.AgregarCampo("LEGAJO", "NroLegajo", "IZQUIERDA", False)
        oExp.AgregarCampo("DESCRIPCION_CATEGORIA", "Categoria", "IZQUIERDA", False)

        ' The amount columns are right-aligned with two decimals; each comes from a correlated
        ' subquery that sums concept amounts for the receipt's year, month, liquidation and
        ' employee.
        oExp.AgregarCampo("IMPORTE_BASICO", "ImpBasico", "DERECHA", False, "0.00")
        oExp.AgregarCampo("IMPORTE_ANTIGUEDAD", "ImpAntiguedad", "DERECHA", False, "0.00")
        oExp.AgregarCampo("IMPORTE_PRESENTISMO", "ImpPresentismo", "DERECHA", False, "0.00")
        oExp.AgregarCampo("IMPORTE_TITULO", "ImpTitulo", "DERECHA", False, "0.00")
        oExp.AgregarCampo("IMPORTE_OTROS_REMUNERATIVOS", "OtroRem", "DERECHA", False, "0.00")
        oExp.AgregarCampo("IMPORTE_TOTAL_REMUNERATIVO", "ImpTotalRem", "DERECHA", False, "0.00")


        oExp.AgregarCampo("IMPORTE_APORTE_JUBILACION", "ImpJubil", "DERECHA", False, "0.00")
        oExp.AgregarCampo("IMPORTE_APORTE_OBRA_SOCIAL", "ImpObraSocial", "DERECHA", False, "0.00")
        oExp.AgregarCampo("IMPORTE_APORTE_SERVICIO_FUNEBRE", "ImpServFun", "DERECHA", False, "0.00")
        oExp.AgregarCampo("IMPORTE_APORTE_SEGURO_VIDA", "ImpSegVida", "DERECHA", False, "0.00")
        oExp.AgregarCampo("IMPORTE_APORTE_SINDICAL", "ImpApoSind", "DERECHA", False, "0.00")
        oExp.AgregarCampo("IMPORTE_TOTAL_OTROS_DESCUENTOS", "ImpOtrosDesc", "DERECHA", False, "0.00")
        oExp.AgregarCampo("IMPORTE_TOTAL_RETENCION", "ImpTotalDed", "DERECHA", False, "0.00")

        oExp.AgregarCampo("IMPORTE_TOTAL_NO_REMUNERATIVO", "ImpNoRemun", "DERECHA", False, "0.00")
        ' The ImpAF column reads IMPORTE_TOTAL_ASIGNACION_FAMILIAR, the sum by concept TIPO 6. The
        ' query's IMPORTE_ASIGNACION_FAMILIAR, the sum by concept class 13, has no column here and
        ' is not exported.
        oExp.AgregarCampo("IMPORTE_TOTAL_ASIGNACION_FAMILIAR", "ImpAF", "DERECHA", False, "0.00")
        oExp.AgregarCampo("NETO", "ImpNetoAPagar", "DERECHA", False, "0.00")

        oExp.AgregarCampo("MEDIO_PAGO", "Medio de pago", "IZQUIERDA", False)
        oExp.AgregarCampo("NUMERO_MEDIO_PAGO", "NumMedioPago", "IZQUIERDA", False)
        oExp.AgregarCampo("IMPORTE_CONTRIBUCION_JUBILACION", "ImpContrJub", "DERECHA", False, "0.00")
        oExp.AgregarCampo("IMPORTE_CONTRIBUCION_OBRA_SOCIAL", "ImpContrOS", "DERECHA", False, "0.00")
        oExp.AgregarCampo("IMPORTE_OTRAS_CONTRIBUCIONES", "ImpOtras Contr", "DERECHA", False, "0.00")


        Dim dtb As DataTable

        dtb = New DataTable

        ' Lists the distinct liquidations of the quarter; each row drives one worksheet. The MES
        ' IN list uses the three months computed above.
        Using dta As New SqlDataAdapter("SELECT ANIO, MES, LIQUIDACION FROM LIQUIDACIONES WHERE ANIO = @ANIO AND MES IN (@MES1, @MES2, @MES3) ORDER BY MES, LIQUIDACION", CADENA_CONEXION_SQLSERVER())
            dta.SelectCommand.Parameters.AddWithValue("@ANIO", anio)
            dta.SelectCommand.Parameters.AddWithValue("@MES1", mes1)
            dta.SelectCommand.Parameters.AddWithValue("@MES2", mes2)
            dta.SelectCommand.Parameters.AddWithValue("@MES3", mes3)
            dta.Fill(dtb)
        End Using

        ' Excel is started before the Try, so the Finally cleanup only runs once the application
        ' and workbook exist.
        Dim oAppExcel As New Excel.Application
        Dim dtb2 As DataTable
        Dim WorkBook As Excel.Workbook = oAppExcel.Workbooks.Add
        Dim WorkSheet As Excel.Worksheet
        Try

        ' Loop index i selects both the liquidation row and the sheet position (sheet i+1).
        For i As Integer = 0 To dtb.Rows.Count - 1
            Dim dr As DataRow = dtb(i)

            ' A fresh table for each liquidation keeps rows from earlier sheets out of this one.
            dtb2 = New DataTable

            ' Each subquery adds MONTO for the concepts whose CONCEPTOS.TIPO_CONCEPTO_TC matches
            ' the column. IMPORTE_BASICO also subtracts entries of TIPO 2, so 1000 at TIPO 1 and
            ' 100 at TIPO 2 give 900. IMPORTE_TOTAL_REMUNERATIVO adds TIPO 1 and 3 and subtracts
            ' TIPO 2. A receipt with no matching concepts gets NULL, not 0, because SUM over no
            ' rows is NULL. TRIMESTRE maps months 1–3 to 1 up to 10–12 to 4, and any other month
            ' to 0.
            Using dta As New SqlDataAdapter("
               SELECT 
               LIQUIDACIONES_RECIBOS.ANIO,
               LIQUIDACIONES_RECIBOS.LEGAJO, 
               LIQUIDACIONES_RECIBOS.NOMBRE, 
               LIQUIDACIONES_RECIBOS.CUIL, 
               LIQUIDACIONES_RECIBOS.CODIGO_AREA, 
               LIQUIDACIONES_RECIBOS.NETO, 
               LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, 
               LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION,
               CASE WHEN LIQUIDACIONES_RECIBOS.MES = 1 OR LIQUIDACIONES_RECIBOS.MES = 2 OR LIQUIDACIONES_RECIBOS.MES = 3 THEN 1 WHEN LIQUIDACIONES_RECIBOS.MES = 4 OR LIQUIDACIONES_RECIBOS.MES = 5 OR LIQUIDACIONES_RECIBOS.MES = 6 THEN 2 WHEN LIQUIDACIONES_RECIBOS.MES = 7 OR LIQUIDACIONES_RECIBOS.MES = 8 OR LIQUIDACIONES_RECIBOS.MES = 9 THEN 3 WHEN LIQUIDACIONES_RECIBOS.MES = 11 OR LIQUIDACIONES_RECIBOS.MES = 12 OR LIQUIDACIONES_RECIBOS.MES = 10 THEN 4 ELSE 0 END AS TRIMESTRE,
               @NUMERO_MUNICIPIO AS NUMERO_MUNICIPIO,
               '' AS MEDIO_PAGO,
               '' AS NUMERO_MEDIO_PAGO,
               (SELECT SUM(CASE WHEN CONCEPTOS.TIPO_CONCEPTO_TC = 1 AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = 1 THEN MONTO WHEN CONCEPTOS.TIPO_CONCEPTO_TC = 1 AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = 2 THEN -1 * MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS IMPORTE_BASICO, 
               (SELECT SUM(CASE WHEN CONCEPTOS.TIPO_CONCEPTO_TC = 2 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS IMPORTE_ANTIGUEDAD, 
               (SELECT SUM(CASE WHEN CONCEPTOS.TIPO_CONCEPTO_TC = 3 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS IMPORTE_PRESENTISMO,
               (SELECT SUM(CASE WHEN CONCEPTOS.TIPO_CONCEPTO_TC = 4 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS IMPORTE_TITULO,
               (SELECT SUM(CASE WHEN CONCEPTOS.TIPO_CONCEPTO_TC = 5 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS IMPORTE_OTROS_REMUNERATIVOS,
               (SELECT SUM(CASE WHEN CONCEPTOS.TIPO_CONCEPTO_TC = 6 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS IMPORTE_APORTE_JUBILACION,
               (SELECT SUM(CASE WHEN CONCEPTOS.TIPO_CONCEPTO_TC = 7 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS IMPORTE_APORTE_OBRA_SOCIAL,
               (SELECT SUM(CASE WHEN CONCEPTOS.TIPO_CONCEPTO_TC = 8 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS IMPORTE_APORTE_SERVICIO_FUNEBRE,
               (SELECT SUM(CASE WHEN CONCEPTOS.TIPO_CONCEPTO_TC = 9 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS IMPORTE_APORTE_SEGURO_VIDA,
               (SELECT SUM(CASE WHEN CONCEPTOS.TIPO_CONCEPTO_TC = 10 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS IMPORTE_APORTE_SINDICAL,
               (SELECT SUM(CASE WHEN CONCEPTOS.TIPO_CONCEPTO_TC = 11 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS IMPORTE_TOTAL_OTROS_DESCUENTOS,
               (SELECT SUM(CASE WHEN CONCEPTOS.TIPO_CONCEPTO_TC = 12 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS IMPORTE_TOTAL_NO_REMUNERATIVO,
               (SELECT SUM(CASE WHEN CONCEPTOS.TIPO_CONCEPTO_TC = 13 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS IMPORTE_ASIGNACION_FAMILIAR,
               (SELECT SUM(CASE WHEN CONCEPTOS.TIPO_CONCEPTO_TC = 14 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS IMPORTE_CONTRIBUCION_JUBILACION,
               (SELECT SUM(CASE WHEN CONCEPTOS.TIPO_CONCEPTO_TC = 15 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS IMPORTE_CONTRIBUCION_OBRA_SOCIAL,
               (SELECT SUM(CASE WHEN CONCEPTOS.TIPO_CONCEPTO_TC = 16 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS IMPORTE_OTRAS_CONTRIBUCIONES,
               (SELECT SUM(CASE WHEN LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = 1 OR LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = 3 THEN MONTO WHEN LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = 2 THEN -1 * MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS IMPORTE_TOTAL_REMUNERATIVO, 
               (SELECT SUM(CASE WHEN LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = 6 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS IMPORTE_TOTAL_ASIGNACION_FAMILIAR, 
               (SELECT SUM(CASE WHEN LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = 7 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS IMPORTE_TOTAL_RETENCION 
               FROM LIQUIDACIONES_RECIBOS 
               INNER JOIN LIQUIDACIONES ON LIQUIDACIONES.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION
               WHERE 
               LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND 
               LIQUIDACIONES_RECIBOS.MES = @MES AND 
               LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION 
               ORDER BY LIQUIDACIONES_RECIBOS.NOMBRE", CADENA_CONEXION_SQLSERVER())
                ' Year, month and liquidation come from the current outer row, so the receipts
                ' match exactly one liquidation.
                dta.SelectCommand.Parameters.AddWithValue("@ANIO", dr("ANIO"))
                dta.SelectCommand.Parameters.AddWithValue("@MES", dr("MES"))
                dta.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", dr("LIQUIDACION"))
                ' The municipality number is fetched again on every iteration and returned as a
                ' constant column on every row.
                dta.SelectCommand.Parameters.AddWithValue("@NUMERO_MUNICIPIO", oPARAMETROS.SELECT_NUMERO_MUNICIPIO())
                dta.Fill(dtb2)
            End Using

            ' A new workbook already has at least one sheet. Existing sheets are reused by
            ' position, and a new one is added after the last only when the index passes the
            ' count. Example: with one default sheet, i=0 reuses sheet 1 and i=1 adds a sheet
            ' after sheet 1.
            If WorkBook.Worksheets.Count >= i + 1 Then
                WorkSheet = WorkBook.Worksheets(i + 1)
            Else
                WorkSheet = WorkBook.Worksheets.Add(, WorkBook.Worksheets(i))
            End If

            ' Sheet names use the zero-based index with two digits: HOJA 00, HOJA 01 and so on.
            WorkSheet.Name = "HOJA " & Format(i, "00")
            ' The subtitle shows month/year, the two-digit liquidation number and its description.
            ' For example month 4, year 2023, liquidation 2 gives "PERIODO: 04/2023 - LIQUIDACION:
            ' 02 - " followed by the description.
            oExp.Exportar(WorkSheet,
                          "REGISTRO DE LIQUIDACION DE HABERES",
                          "PERIODO: " & Format(dr("MES"), "00") & "/" & Format(dr("ANIO"), "0000") & " - LIQUIDACION: " & Format(dr("LIQUIDACION"), "00") & " - " & oLIQUIDACIONES.SELECT_DESCRIPCION(anio, dr("MES"), dr("LIQUIDACION")),
                          "",
                          dtb2,
                          False)
        Next

        ' A SaveAs failure, such as a locked or invalid path, is shown to the user and not
        ' rethrown, so the caller cannot tell that the file was not written.
        Try
            WorkBook.SaveAs(ArchivoXLSX) ' Guardar el achivo .xlsx

        Catch ex As Exception
            ' Only SaveAs errors are caught here; exceptions from the queries or Exportar
            ' propagate after the Finally block runs.
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Finally
        ' Closing with False discards the unsaved state, so Excel does not prompt. Quit then ends
        ' the interop instance so it does not stay running.
        WorkBook.Close(False)

        oAppExcel.Quit()
        oAppExcel = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Exports one worksheet with one row per employee paid in the given year and month, with
    ''' personal, contract and seniority data. Despite the quarter in its name, it takes a single
    ''' month.
    ''' </summary>
    Public Shared Sub PlanillaMaestroSueldosTrimestreXLSX(anio As Integer, mes As Integer, ArchivoXLSX As String)

        Dim oExp As ClassExportarExcel

        oExp = New ClassExportarExcel
        ' The header row and column order follow the order of these AgregarCampo calls.
        oExp.AgregarCampo("NUMERO_MUNICIPIO", "municipio", "IZQUIERDA", False)
        oExp.AgregarCampo("ANIO", "ejercicio", "IZQUIERDA", False)
        oExp.AgregarCampo("MES", "mes", "IZQUIERDA", False)
        oExp.AgregarCampo("LEGAJO", "LEGAJO", "IZQUIERDA", False)
        oExp.AgregarCampo("NOMBRE", "NOMBRE", "IZQUIERDA", False)
        oExp.AgregarCampo("TIPO_DOCUMENTO", "TipoDoc", "IZQUIERDA", False)
        oExp.AgregarCampo("NUMERO_DOCUMENTO", "NumDoc", "IZQUIERDA", False)
        oExp.AgregarCampo("DOMICILIO", "DomReal", "IZQUIERDA", False)
        oExp.AgregarCampo("TE", "NroTel", "IZQUIERDA", False)
        oExp.AgregarCampo("EMAIL", "CorreoElect", "IZQUIERDA", False)
        oExp.AgregarCampo("CUIL", "CUIL", "IZQUIERDA", False)
        oExp.AgregarCampo("NACIMIENTO", "FechaNacim", "IZQUIERDA", False)
        oExp.AgregarCampo("EDAD", "Edad", "IZQUIERDA", False)
        oExp.AgregarCampo("SEXO", "Género", "IZQUIERDA", False)
        oExp.AgregarCampo("NACIONALIDAD", "Nacionalidad", "IZQUIERDA", False)
        oExp.AgregarCampo("TITULO", "TituloAlcanzado", "IZQUIERDA", False)
        oExp.AgregarCampo("ESTADO_CIVIL", "EstCivil", "IZQUIERDA", False)
        oExp.AgregarCampo("INGRESO", "FechaIng", "IZQUIERDA", False)
        oExp.AgregarCampo("EGRESO", "FechaBaja", "IZQUIERDA", False)
        oExp.AgregarCampo("ANTIGUEDAD_ACUMULADA", "AntigAcum", "IZQUIERDA", False)
        oExp.AgregarCampo("DESCRIPCION_SITUACION", "DescripcionSit", "IZQUIERDA", False)
        oExp.AgregarCampo("ANTIGUEDAD_SITUACION", "AntigSit", "IZQUIERDA", False)
        oExp.AgregarCampo("DESCRIPCION_CATEGORIA", "DescCat", "IZQUIERDA", False)
        oExp.AgregarCampo("FECHA_CATEGORIA", "FechaIngCat", "IZQUIERDA", False)
        oExp.AgregarCampo("DESCRIPCION_CONVENIO", "DescripConv", "IZQUIERDA", False)
        oExp.AgregarCampo("FUNCION", "DescripFunc", "IZQUIERDA", False)
        oExp.AgregarCampo("DESCRIPCION_AREA", "DescripArea", "IZQUIERDA", False)
        oExp.AgregarCampo("REGIMEN_JUBILATORIO", "RegJub", "IZQUIERDA", False)
        oExp.AgregarCampo("CANTIDAD_HIJOS", "CantHijos", "IZQUIERDA", False)
        oExp.AgregarCampo("CANTIDAD_OTRAS_CARGAS_FAMILIARES", "OtrasCargasFam", "IZQUIERDA", False)
        ' BASICO is left-aligned with no number format, unlike the amount columns of the quarterly
        ' register.
        oExp.AgregarCampo("BASICO", "ImpBasico", "IZQUIERDA", False)

        Dim dtb As DataTable

        Dim oAppExcel As New Excel.Application
        Dim WorkBook As Excel.Workbook = oAppExcel.Workbooks.Add
        Dim WorkSheet As Excel.Worksheet
        Try

        dtb = New DataTable


        ' The CTE ranks each employee's receipts in the month by liquidation, descending, and rn =
        ' 1 keeps only the highest-numbered one. An employee with liquidations 1 and 2 appears
        ' once, with the data from liquidation 2. EDAD is age today, not at the period. A birth on
        ' 15 Aug 1980 evaluated on 10 Mar 2024 gives DATEDIFF 44, minus 1 because March is before
        ' August, so 43. ANTIGUEDAD_SITUACION is whole years from FECHA_SITUACION to the last day
        ' of the paid month, or NULL when there is no date. From 20 Jul 2020, month 7/2024 gives 4
        ' and month 6/2024 gives 3. Family rows with a NULL PARENTESCO are counted in neither
        ' child nor other-dependent totals, because UPPER(NULL) compares as unknown.
        Dim sql As String = "
            WITH PADRON AS (
                  SELECT
                     @NUMERO_MUNICIPIO AS NUMERO_MUNICIPIO,
                     LIQUIDACIONES_RECIBOS.MES,
                     LIQUIDACIONES_RECIBOS.ANIO,
                     LIQUIDACIONES_RECIBOS.LEGAJO, 
                     LIQUIDACIONES_RECIBOS.NOMBRE, 
                     LIQUIDACIONES_RECIBOS.TIPO_DOCUMENTO,
                     LIQUIDACIONES_RECIBOS.NUMERO_DOCUMENTO,
                     LEGAJOS.DOMICILIO,
                     '' AS TE,
                     LEGAJOS.EMAIL,
                     LEGAJOS.CUIL,
                     LEGAJOS.NACIMIENTO,
                     DATEDIFF(YEAR, LEGAJOS.NACIMIENTO, GETDATE()) - CASE WHEN MONTH(GETDATE()) < MONTH(LEGAJOS.NACIMIENTO) OR (MONTH(GETDATE()) = MONTH(LEGAJOS.NACIMIENTO) AND DAY(GETDATE()) < DAY(LEGAJOS.NACIMIENTO)) THEN 1 ELSE 0 END AS EDAD, 
                     LIQUIDACIONES_RECIBOS.SEXO,
                     LEGAJOS.NACIONALIDAD,
                     LIQUIDACIONES_RECIBOS.TITULO,
                     LIQUIDACIONES_RECIBOS.ESTADO_CIVIL,
                     LIQUIDACIONES_RECIBOS.INGRESO,
                     LIQUIDACIONES_RECIBOS.EGRESO,                     
                     LIQUIDACIONES_RECIBOS.ANTIGUEDAD_ACUMULADA,
                     LIQUIDACIONES_RECIBOS.DESCRIPCION_SITUACION,
                     IIF(LEGAJOS.FECHA_SITUACION IS NULL, NULL, DATEDIFF(YEAR, LEGAJOS.FECHA_SITUACION, EOMONTH(DATEFROMPARTS(LIQUIDACIONES_RECIBOS.ANIO, LIQUIDACIONES_RECIBOS.MES, 1))) - CASE WHEN LIQUIDACIONES_RECIBOS.MES < MONTH(LEGAJOS.FECHA_SITUACION) OR (LIQUIDACIONES_RECIBOS.MES = MONTH(LEGAJOS.FECHA_SITUACION) AND DAY(EOMONTH(DATEFROMPARTS(LIQUIDACIONES_RECIBOS.ANIO, LIQUIDACIONES_RECIBOS.MES, 1))) < DAY(LEGAJOS.FECHA_SITUACION)) THEN 1 ELSE 0 END) AS ANTIGUEDAD_SITUACION,
                     LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA,
                     LIQUIDACIONES_RECIBOS.FECHA_CATEGORIA,
                     'MUNICIPAL' AS DESCRIPCION_CONVENIO,
                     LIQUIDACIONES_RECIBOS.FUNCION,
                     LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA,
                     'MUNICIPAL' AS REGIMEN_JUBILATORIO,
                     (SELECT COUNT(*) FROM LEGAJOS_FAMILIARES WHERE LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND UPPER(PARENTESCO) = 'HIJO') AS CANTIDAD_HIJOS, 
                     (SELECT COUNT(*) FROM LEGAJOS_FAMILIARES WHERE LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND UPPER(PARENTESCO) <> 'HIJO') AS CANTIDAD_OTRAS_CARGAS_FAMILIARES, 
                     LIQUIDACIONES_RECIBOS.BASICO,
                     NETO, 
                     ROW_NUMBER() OVER (PARTITION BY LIQUIDACIONES_RECIBOS.LEGAJO ORDER BY LIQUIDACIONES_RECIBOS.MES DESC, LIQUIDACIONES_RECIBOS.LIQUIDACION DESC) AS rn
                FROM
                    LIQUIDACIONES_RECIBOS INNER JOIN LEGAJOS ON LEGAJOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO
                WHERE
                    ANIO = @ANIO AND
                    MES = @MES
            )
            SELECT *
            FROM
                PADRON
            WHERE
                rn = 1
            "

        ' The inner join with LEGAJOS drops receipts whose employee has no LEGAJOS row.
        Using dta As New SqlDataAdapter(sql, CADENA_CONEXION_SQLSERVER())
            dta.SelectCommand.Parameters.AddWithValue("@ANIO", anio)
            dta.SelectCommand.Parameters.AddWithValue("@MES", mes)
            dta.SelectCommand.Parameters.AddWithValue("@NUMERO_MUNICIPIO", oPARAMETROS.SELECT_NUMERO_MUNICIPIO())
            dta.Fill(dtb)
        End Using

        ' Only the workbook's first sheet is used; it is left with its default name.
        WorkSheet = WorkBook.Worksheets(1)

        ' The subtitle is year/month, so anio 2024 with mes 5 gives "MES: 2024/05".
        oExp.Exportar(WorkSheet,
                      "MAESTRO DE SUELDOS",
                      "MES: " & Format(anio, "0000") & "/" & Format(mes, "00"),
                      "",
                      dtb,
                      False)

        ' As in the quarterly register, a save error is shown and swallowed.
        Try
            WorkBook.SaveAs(ArchivoXLSX) ' Guardar el achivo .xlsx

        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Finally
        ' Runs even when the query or Exportar throws, so the Excel process is not left open.
        WorkBook.Close(False)

        oAppExcel.Quit()
        oAppExcel = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Exports a crPlanillaLiquidacionSueldosTrimestre report as a PDF to PathArchivos, a full file
    ''' path, and returns the report object.
    ''' </summary>
    Public Shared Function PlanillaLiquidacionSueldosTrimestrePDF(anio As Int16,
                                        mes As Integer,
                                        PathArchivos As String
                                        ) As crPlanillaLiquidacionSueldosTrimestre

        ' The report gets its own data connection instead of the SqlClient connection string used
        ' by the other methods.
        Dim rpt As New crPlanillaLiquidacionSueldosTrimestre()

        '---------------------------------
        'conexion con la base de datos
        rpt.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        ' The connection and logon are set on the report's first data source before Refresh and
        ' VerifyDatabase. This way the report's query runs against the configured server, database
        ' and credentials, not the ones saved in the report.
        rpt.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        rpt.Refresh()
        rpt.VerifyDatabase()
        '---------------------------------

        rpt.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        ' Organisation name, address and CUIT come from the organisation settings, so the report
        ' header follows the current configuration.
        rpt.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
        rpt.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT())

        ' ANIO and MES must match the parameter names defined in the report, or SetParameterValue
        ' throws.
        rpt.SetParameterValue("ANIO", anio)
        rpt.SetParameterValue("MES", mes)

        ' The PathArchivos argument is used as the exact output file name, not as a folder.
        Dim DFDO As New DiskFileDestinationOptions
        Dim RTFWordFormatOptions As New PdfRtfWordFormatOptions
        DFDO.DiskFileName = PathArchivos

        ' Destination and format must both be set before Export: DiskFile with
        ' DiskFileDestinationOptions writes straight to disk, and PortableDocFormat selects PDF.
        ' The PdfRtfWordFormatOptions object keeps its default settings.
        With rpt.ExportOptions
            .ExportDestinationType = ExportDestinationType.DiskFile
            .ExportFormatType = ExportFormatType.PortableDocFormat
            .DestinationOptions = DFDO
            .FormatOptions = RTFWordFormatOptions
        End With
        rpt.Export()

        ' The report is closed after export, so the returned object no longer holds an open
        ' document.
        rpt.Close()

        Return rpt
    End Function

    ''' <summary>
    ''' Writes one accreditation text file for each accreditation-list row in the given quarter,
    ''' into the folder PathArchivos.
    ''' </summary>
    Public Shared Sub GenerarListaAcreditacionTXTs(anio As Int16, trimestre As Int16, PathArchivos As String)

        Dim dtb As DataTable
        dtb = New DataTable

        ' The CASE maps each month to its quarter. It has no ELSE, so a month outside 1–12 yields
        ' NULL and never matches. Rows come in month, liquidation and list-number order, which is
        ' the order the files are generated in.
        Using dta As New SqlDataAdapter("
      SELECT * 
      FROM LIQUIDACIONES_CR_MACRO1 
      WHERE 
      ANIO = @ANIO AND 
      CASE WHEN MES BETWEEN 1 AND 3 THEN 1 WHEN MES BETWEEN 4 AND 6 THEN 2 WHEN MES BETWEEN 7 AND 9 THEN 3 WHEN MES BETWEEN 10 AND 12 THEN 4 END = @TRIMESTRE 
      ORDER BY 
      MES,
      LIQUIDACION, 
      NUMERO", CADENA_CONEXION_SQLSERVER())

            ' A trimestre outside 1–4 matches no row, so no file is written and no error is
            ' raised.
            dta.SelectCommand.Parameters.AddWithValue("@ANIO", anio)
            dta.SelectCommand.Parameters.AddWithValue("@TRIMESTRE", trimestre)
            dta.Fill(dtb)
        End Using

        ' Each row is one list; an empty result writes nothing.
        For i As Integer = 0 To dtb.Rows.Count - 1
            Dim dr As DataRow = dtb(i)

            Dim Archivo As String
            ' The file name comes from the list's year, month, number and agreement number, joined
            ' to the folder with a backslash, so PathArchivos should not end with one.
            Archivo = PathArchivos & "\" & oMovimientos_listas_acreditacion.NOMBRE_NUEVO(dr("ANIO"), dr("MES"), dr("NUMERO"), dr("NUMERO_CONVENIO"))

            ' The liquidation number is passed separately from the file name, so rows in the same
            ' month and liquidation get different files only through their NUMERO and
            ' NUMERO_CONVENIO values.
            oMovimientos_listas_acreditacion.GenerarNuevo(dr("ANIO"), dr("MES"), dr("LIQUIDACION"), dr("NUMERO"), Archivo)
        Next
    End Sub

End Class
