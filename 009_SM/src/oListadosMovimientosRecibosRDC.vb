' Builds and shows a payslip report for the employees listed in a typed dataset. For each row of
' the dataset's REGISTROS table, ReciboRPT runs the shared base query with a WHERE clause
' appended, and the matching concept lines accumulate in the RECIBOS table. Both tables are then
' bound as report data sources to Form1's ReportViewer, and the form is shown modally. The caller
' must fill REGISTROS before calling, because RECIBOS is filled from it and binding happens only
' after every query has run.
Imports Microsoft.Reporting.WinForms
Imports BrimeLin.Module1

''' <summary>
''' Has no instance state; its only members are the shared query string and the shared method that
''' uses it.
''' </summary>
Friend Class oListadosMovimientosRecibosRDC

    ''' <summary>
    ''' Inner joins on ANIO, MES and LIQUIDACION, plus LEGAJO for the concept table, yield one row
    ''' per concept line. A receipt with no concept lines therefore produces no rows.
    ''' COLUMNA_CANTIDAD prefers CANTIDAD when PRINT_CANTIDAD = 1, even if PRINT_PORCENTAJE is also
    ''' 1. COLUMNA_REMUNERATIVO signs the amount by type: TIPO 3 with MONTO 500 gives 500, while
    ''' TIPO 2 with MONTO 500 gives -500. Each TIPO value feeds at most one of the amount columns,
    ''' and any other TIPO leaves them all at 0. The string has no WHERE clause; callers append one.
    ''' </summary>
    Private Shared ReadOnly SQL As String = "SELECT " & vbCrLf &
                         "LIQUIDACIONES.ANIO, " & vbCrLf &
                         "LIQUIDACIONES.MES, " & vbCrLf &
                         "LIQUIDACIONES.LIQUIDACION, " & vbCrLf &
                         "LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION, " & vbCrLf &
                         "LIQUIDACIONES.FECHA_LIQUIDACION, " & vbCrLf &
                         "LIQUIDACIONES.FECHA_RETENCION," & vbCrLf &
                         "LIQUIDACIONES.LUGAR_RETENCION," & vbCrLf &
                         "LIQUIDACIONES_RECIBOS.LEGAJO, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS.NOMBRE, LIQUIDACIONES_RECIBOS.FECHA, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS.TIPO_DOCUMENTO, LIQUIDACIONES_RECIBOS.NUMERO_DOCUMENTO, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS.CUIL, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS.SEXO, LIQUIDACIONES_RECIBOS.ESTADO_CIVIL, LIQUIDACIONES_RECIBOS.TITULO, LIQUIDACIONES_RECIBOS.INGRESO, LIQUIDACIONES_RECIBOS.EGRESO, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS.ANTIGUEDAD_ACUMULADA, LIQUIDACIONES_RECIBOS.CONDICION, LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, LIQUIDACIONES_RECIBOS.DESCRIPCION_SITUACION, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS.ANTIGUEDAD, LIQUIDACIONES_RECIBOS.ADHERENTES_OS, LIQUIDACIONES_RECIBOS.ADHERENTES_SF, LIQUIDACIONES_RECIBOS.DEJOS_REGJUB, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS.FECHA_CATEGORIA, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS.CODIGO_CONVENIO, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS.DESCRIPCION_CONVENIO, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS.CODIGO_FUNCION, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS.FUNCION, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS.CODIGO_AREA, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS.CODIGO_PARTICION, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS.DESCRIPCION_PARTICION, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS.CORTE_CONTROL, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS.NUMERO_RECIBO, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS.BASICO, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS.NETO, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS.COMPROMISO, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS.TIPO_TABLA_DEDUCCION_GANANCIAS, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS_CONCEPTOS.DESCRIPCION, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS_CONCEPTOS.PORCENTAJE, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS_CONCEPTOS.PRECIO, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS_CONCEPTOS.PRINT_PORCENTAJE, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS_CONCEPTOS.PRINT_PRECIO, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS_CONCEPTOS.PRINT_CANTIDAD, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO_GANANCIAS, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS_CONCEPTOS.PRORRATEAR_GANANCIAS, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS_CONCEPTOS.CALCULO_ACTIVO, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS_CONCEPTOS.CALCULO_MONTO, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS_CONCEPTOS.CALCULO_IMPORTE, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS_CONCEPTOS.CALCULO_PORCENTAJE, LIQUIDACIONES_RECIBOS_CONCEPTOS.CALCULO_PRECIO, LIQUIDACIONES_RECIBOS_CONCEPTOS.CALCULO_CANTIDAD, " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS_CONCEPTOS.CALCULO_VALIDO," & vbCrLf &
                         "CASE WHEN LIQUIDACIONES_RECIBOS_CONCEPTOS.PRINT_CANTIDAD = 1 THEN LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD WHEN LIQUIDACIONES_RECIBOS_CONCEPTOS.PRINT_PORCENTAJE = 1 THEN LIQUIDACIONES_RECIBOS_CONCEPTOS.PORCENTAJE ELSE 0 END AS COLUMNA_CANTIDAD," & vbCrLf &
                         "CASE WHEN LIQUIDACIONES_RECIBOS_CONCEPTOS.PRINT_PRECIO = 1 THEN LIQUIDACIONES_RECIBOS_CONCEPTOS.PRECIO ELSE 0 END AS COLUMNA_VALOR," & vbCrLf &
                         "CASE WHEN LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = 1 OR LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = 3 THEN LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO WHEN LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = 2 THEN -LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO ELSE 0 END AS COLUMNA_REMUNERATIVO," & vbCrLf &
                         "CASE WHEN LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = 4 OR LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = 5 THEN LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO ELSE 0 END AS COLUMNA_NOREMUNERATIVO," & vbCrLf &
                         "CASE WHEN LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = 6 THEN LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO ELSE 0 END AS COLUMNA_ASIGNACION_FAMILIAR," & vbCrLf &
                         "CASE WHEN LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = 7 THEN LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO ELSE 0 END AS COLUMNA_RETENCION," & vbCrLf &
                         "CASE WHEN LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = 10 THEN LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO ELSE 0 END AS COLUMNA_NETO" & vbCrLf &
                         "FROM LIQUIDACIONES INNER JOIN" & vbCrLf &
                         "LIQUIDACIONES_RECIBOS ON LIQUIDACIONES.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES.MES = LIQUIDACIONES_RECIBOS.MES AND " & vbCrLf &
                         "LIQUIDACIONES.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION INNER JOIN" & vbCrLf &
                         "LIQUIDACIONES_RECIBOS_CONCEPTOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " & vbCrLf &
                         "LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO"

    ''' <summary>
    ''' The TIPO range 1 to 7 excludes TIPO 10 rows, so COLUMNA_NETO is 0 in every row this method
    ''' loads, and types 8 and 9 never appear. The other four filters select exactly one employee's
    ''' receipt in one liquidation.
    ''' </summary>
    Public Shared Sub ReciboRPT(ByVal ds As DataSetImprimir_recibos)

        'Recibos
        Dim SELECT_RECIBOS As String = SQL & " " & vbCrLf &
      "WHERE " & vbCrLf &
      "LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO >= 1 AND " & vbCrLf &
      "LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 7 AND " & vbCrLf &
      "LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND " & vbCrLf &
      "LIQUIDACIONES_RECIBOS.MES = @MES AND " & vbCrLf &
      "LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION AND " & vbCrLf &
      "LIQUIDACIONES_RECIBOS.LEGAJO = @LEGAJO"

        'Uso dataset.registros porque es una plantilla de importar_recibos ...
        For Each REG As DataSetImprimir_recibos.REGISTROSRow In ds.REGISTROS
            ' Each REGISTROS row gets its own adapter and connection, and the Using block disposes
            ' them before the next row. Fill opens and closes a closed connection by itself, so no
            ' explicit Open is needed.
            Using DACrecibos = New System.Data.SqlClient.SqlDataAdapter(SELECT_RECIBOS, CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                ' AddWithValue infers each SQL parameter type from the typed row's .NET column
                ' value. Reading a typed-row column that holds DBNull throws
                ' StrongTypingException, which stops the loop.
                DACrecibos.SelectCommand.Parameters.AddWithValue("@ANIO", REG.ANIO)
                DACrecibos.SelectCommand.Parameters.AddWithValue("@MES", REG.MES)
                DACrecibos.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", REG.LIQUIDACION)
                DACrecibos.SelectCommand.Parameters.AddWithValue("@LEGAJO", REG.LEGAJO)
                ' Fill adds to ds.RECIBOS without clearing it. Concept lines from every iteration,
                ' and any rows already in the table, end up together in the single table the
                ' report reads.
                DACrecibos.Fill(ds.RECIBOS)
            End Using
        Next

        ' The names given here must match the dataset names declared in the local report
        ' definition, or the report cannot find its data.
        Dim rdsRECIBOS = New ReportDataSource("DataSetRECIBOS", CType(ds.RECIBOS, DataTable))
        Dim rdsREGISTROS = New ReportDataSource("DataSetREGISTROS", CType(ds.REGISTROS, DataTable))

        With Form1.ReportViewer1.LocalReport
            ' Clearing first ensures that data sources bound by an earlier report on the same
            ' viewer do not remain alongside these two.
            .DataSources.Clear()
            .DataSources.Add(rdsRECIBOS)
            .DataSources.Add(rdsREGISTROS)
        End With

        ' ShowDialog blocks until the user closes the form. A form shown modally is not disposed
        ' on close, so the explicit Dispose that follows releases it and its viewer.
        Form1.ShowDialog()
        Form1.Dispose()

    End Sub

End Class
