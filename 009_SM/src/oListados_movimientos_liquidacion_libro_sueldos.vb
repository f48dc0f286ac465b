Imports System.Data.SqlClient
Imports BrimeLin

''' <summary>
''' The salary book of one liquidation as a workbook: every concept of every receipt, ordered by
''' employee and code, with the remunerations (types 1, 3, 4, 5 and 6) and the deductions (types 2
''' and 7) in their own columns and added up at the end. Employer contributions and provisions
''' (types 8 and 9) are not part of the book.
''' </summary>
Public Class oListados_movimientos_liquidacion_libro_sueldos

    ''' <summary>
    ''' Builds the book through Excel automation and saves it at ArchivoXLSX; nothing is returned,
    ''' and any database, Excel or save error reaches the caller.
    ''' </summary>
    Public Shared Sub GenerarXLSx(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal ArchivoXLSX As String)

        ' The first argument of each column matches a column alias of the query below, and
        ' DESCRIPCION_CATEGORIA and DESCRIPCION appear under the shorter headings CATEGORIA and
        ' CONCEPTO.
        Dim oExp As New ClassExportarExcel
        oExp.AgregarCampo("LEGAJO", "LEGAJO", "DERECHA", False)
        oExp.AgregarCampo("NOMBRE", "NOMBRE", "IZQUIERDA", False)
        oExp.AgregarCampo("CUIL", "CUIL", "IZQUIERDA", False)
        oExp.AgregarCampo("DESCRIPCION_CATEGORIA", "CATEGORIA", "IZQUIERDA", False)
        oExp.AgregarCampo("CODIGO", "CODIGO", "DERECHA", False)
        oExp.AgregarCampo("DESCRIPCION", "CONCEPTO", "IZQUIERDA", False)
        oExp.AgregarCampo("CANTIDAD", "CANTIDAD", "DERECHA", False, CONST_FORMATO_DOS_DECIMALES)
        ' Only these two amount columns pass True as the fourth argument, and both use the
        ' two-decimal format that CANTIDAD also uses.
        oExp.AgregarCampo("HABERES", "HABERES", "DERECHA", True, CONST_FORMATO_DOS_DECIMALES)
        oExp.AgregarCampo("DESCUENTOS", "DESCUENTOS", "DERECHA", True, CONST_FORMATO_DOS_DECIMALES)

        Dim dt As New DataTable
        ' Each concept row puts MONTO in exactly one of HABERES or DESCUENTOS and leaves the other
        ' NULL, so a type 2 concept of 1500 gives HABERES NULL and DESCUENTOS 1500. The join on
        ' year, month, liquidation and legajo gives each concept its receipt's name, CUIL and
        ' category. Sorting on NOMBRE and then LEGAJO keeps two employees with the same name
        ' apart.
        Using da As New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS.LEGAJO, LIQUIDACIONES_RECIBOS.NOMBRE, LIQUIDACIONES_RECIBOS.CUIL, LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, " &
                                       "LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.DESCRIPCION, LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD, " &
                                       "CASE WHEN LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO IN (1, 3, 4, 5, 6) THEN LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO ELSE NULL END AS HABERES, " &
                                       "CASE WHEN LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO IN (2, 7) THEN LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO ELSE NULL END AS DESCUENTOS " &
                                       "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                                       "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO >= 1 AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 7 " &
                                       "ORDER BY LIQUIDACIONES_RECIBOS.NOMBRE, LIQUIDACIONES_RECIBOS.LEGAJO, LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO", CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            da.SelectCommand.Parameters.AddWithValue("@ANIO", anio)
            da.SelectCommand.Parameters.AddWithValue("@MES", mes)
            da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            da.Fill(dt)
        End Using

        Dim xlApp As New Microsoft.Office.Interop.Excel.Application
        Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook = xlApp.Workbooks.Add
        ' Turned off so that SaveAs replaces an existing file of that name without asking.
        xlApp.DisplayAlerts = False
        Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet = CType(xlWorkBook.Worksheets(1), Microsoft.Office.Interop.Excel.Worksheet)
        xlWorkSheet.Name = "LIBRO DE SUELDOS"
        ' The subtitle zero-pads the period and the liquidation, so month 3 and liquidation 1
        ' become "03" and "01", followed by the liquidation's stored description.
        oExp.Exportar(xlWorkSheet,
                      "LIBRO DE SUELDOS Y JORNALES",
                      "PERIODO: " & Format(mes, "00") & "/" & Format(anio, "0000") & " - LIQUIDACION: " & Format(liquidacion, "00") & " - " & oLIQUIDACIONES.SELECT_DESCRIPCION(anio, mes, liquidacion),
                      "",
                      dt,
                      False)
        ' Close and Quit run even when SaveAs fails, so the Excel instance started above ends, and
        ' the save error still reaches the caller.
        Try
            xlWorkBook.SaveAs(ArchivoXLSX)
        Finally
            xlWorkBook.Close()
            xlApp.Quit()
        End Try
    End Sub

End Class
