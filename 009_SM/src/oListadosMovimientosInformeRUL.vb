' Builds a monthly personnel movement report into the shared ds.INFORME table and exports a grid
' to an Excel workbook. Proceso first reads payroll employees from LEGAJOS who were employed in
' the given period. It adds each one's leave overlapping that month and a seniority from
' oCodigo.AntiguedadLegajo. Only if that pass was not cancelled does it append service providers
' from TABLA_PRESTADORES. Progress goes out through the shared Avance event, whose ByRef flag lets
' a listener stop the run. Excel copies only the DataGridView it receives, not ds.INFORME itself.
Imports BrimeLin
Imports BrareTor
Imports SM.DataSetListados_movimientos_informe_rul
Public Class oListadosMovimientosInformeRUL


    ''' <summary>
    ''' Shared by all calls. Proceso clears INFORME at its start, so each run replaces the previous
    ''' report, and rows added before a cancellation remain in it.
    ''' </summary>
    Public Shared ds As New SM.DataSetListados_movimientos_informe_rul

    ''' <summary>
    ''' Raised once per processed row with the row total of the current pass and the zero-based
    ''' index of that row. A handler sets cancelar to True to stop. The index restarts at zero for
    ''' the provider pass.
    ''' </summary>
    Public Shared Event Avance(ByVal n As Integer, ByVal i As Integer, ByRef cancelar As Boolean)


#Region "PROCESO"
    ''' <summary> \br 
    ''' \en Performs the MOVIMIENTOS process. \br 
    ''' \es Realiza proceso de MOVIMIENTOS. \br \n 
    ''' </summary>
    ''' <param name= periodo ></param> <remarks>
    ''' \en -  Returns True if the process is completed or false if the user
    ''' cancels it.\br 
    ''' \es - Devuelve true si el proceso se completa o falso si el usuario lo
    ''' cancela.
    ''' </remarks>
    Public Shared Function Proceso(periodo As String) As Boolean

        ds.INFORME.Clear()
        Dim procesados As Integer
        Dim dt As New DataTable

        Using cnnnomina = New SqlClient.SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER())
            cnnnomina.Open()
            ' Selects employees whose hire year-month, built as 'yyyyMM' text, is not after the
            ' period, and who have no exit, left in or after the period, or have MES_BAJA_DDJJ
            ' equal to periodo. Text comparison works because both sides are fixed width: month 3
            ' becomes 'YYYY03', which sorts before 'YYYY11'. INNER JOINs drop legajos lacking a
            ' matching category, situation or condition.
            Using dtadpt As New SqlClient.SqlDataAdapter("" &
"SELECT " &
"ACTIVO, LEGAJO, NOMBRE, CUIL, TIPO_DOCUMENTO, NUMERO_DOCUMENTO, INGRESO, EGRESO, ANTIGUEDAD_ACUMULADA, COMENTARIOS_BAJA, CODIGO_CATEGORIA, " &
"CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, " &
"SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION " &
"FROM LEGAJOS " &
"INNER JOIN CATEGORIAS ON CATEGORIAS.CODIGO = LEGAJOS.CODIGO_CATEGORIA " &
"INNER JOIN SITUACIONES_REVISTA ON SITUACIONES_REVISTA.CODIGO = LEGAJOS.CODIGO_SITUACION " &
"INNER JOIN TIPOS_CONDICION ON LEGAJOS.CONDICION = TIPOS_CONDICION.TIPO " &
"WHERE LTRIM(STR(YEAR(INGRESO))) + RIGHT('00' + LTRIM(STR(MONTH(INGRESO))), 2) <= '" & Format(GetAnioPeriodo(periodo), "0000") & Format(GetMesPeriodo(periodo), "00") &
"' AND (EGRESO IS NULL OR LTRIM(STR(YEAR(EGRESO))) + RIGHT('00' + LTRIM(STR(MONTH(EGRESO))), 2) >= '" & Format(GetAnioPeriodo(periodo), "0000") & Format(GetMesPeriodo(periodo), "00") &
"' OR MES_BAJA_DDJJ = @periodo" &
")", cnnnomina)
                ' A Nothing periodo is sent as an empty string so the parameter always carries a
                ' value.
                dtadpt.SelectCommand.Parameters.AddWithValue("@periodo", If(periodo, ""))
                dtadpt.Fill(dt)
            End Using
        End Using

        procesados = 0

        For Each dr As DataRow In dt.Rows
            Dim reg As INFORMERow
            reg = ds.INFORME.NewINFORMERow()

            reg.LEGAJO = dr("LEGAJO")
            reg.NOMBRE = dr("NOMBRE").ToString
            reg.CUIL = dr("CUIL").ToString
            reg.TIPO_DOCUMENTO = dr("TIPO_DOCUMENTO").ToString
            reg.NUMERO_DOCUMENTO = dr("NUMERO_DOCUMENTO").ToString
            reg.INGRESO = dr("INGRESO")

            ' The exit date is copied only for inactive employees; active ones keep EGRESO null
            ' even if the database holds one.
            If Not CBool(dr("ACTIVO")) Then
                'si tiene fecha de egreso de llenarla
                If (dr("EGRESO") Is DBNull.Value = False) Then
                    reg.EGRESO = dr("EGRESO")
                End If
            End If
            reg.ANTIGUEDAD_RECONOCIDA = dr("ANTIGUEDAD_ACUMULADA")
            reg.MOTIVO_BAJA = dr("COMENTARIOS_BAJA").ToString
            reg.CODIGO_CATEGORIA = dr("CODIGO_CATEGORIA")
            reg.DESCRIPCION_CATEGORIA = dr("DESCRIPCION_CATEGORIA").ToString
            reg.DESCRIPCION_SITUACION = dr("DESCRIPCION_SITUACION").ToString
            reg.ACTIVO = dr("ACTIVO")
            reg.PERIODO = periodo

            Using cnnnomina = New SqlClient.SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER())
                cnnnomina.Open()
                ' Zero means no leave and is overwritten only when a license row is read.
                reg.TIPO_LICENCIA = 0
                ' Finds licenses overlapping the period month: ending on or after its first day
                ' and starting on or before its last. DateSerial with day 0 of the next month
                ' yields the month's last day; for month 12, month 13 day 0 rolls back to 31
                ' December of the same year.
                Using cmd = New SqlClient.SqlCommand("SELECT * FROM LEGAJOS_LICENCIAS WHERE LEGAJO = @legajo AND HASTA >= '" & Format(DateSerial(GetAnioPeriodo(periodo), GetMesPeriodo(periodo), 1), "yyyyMMdd") & "' AND DESDE <= '" & Format(DateSerial(GetAnioPeriodo(periodo), (GetMesPeriodo(periodo) + 1), 0), "yyyyMMdd") & "' ORDER BY HASTA", cnnnomina)
                    cmd.Parameters.AddWithValue("@legajo", dr("LEGAJO"))
                    Dim cr As SqlClient.SqlDataReader
                    cr = cmd.ExecuteReader
                    ' Rows arrive ordered by HASTA, so TIPO ends as the type of the license ending
                    ' last. LICENCIA_DESDE and LICENCIA_HASTA widen to the earliest start and
                    ' latest end among all overlapping licenses.
                    Do While cr.Read
                        reg.TIPO_LICENCIA = cr("TIPO")
                        If reg.IsLICENCIA_DESDENull = False Then
                            If CDate(cr("DESDE")) < reg.LICENCIA_DESDE Then
                                reg.LICENCIA_DESDE = cr("DESDE")
                            End If
                        Else
                            reg.LICENCIA_DESDE = cr("DESDE")
                        End If
                        If reg.IsLICENCIA_HASTANull = False Then
                            If CDate(cr("HASTA")) > reg.LICENCIA_HASTA Then
                                reg.LICENCIA_HASTA = cr("HASTA")
                            End If
                        Else
                            reg.LICENCIA_HASTA = cr("HASTA")
                        End If
                    Loop
                End Using
                ' Seniority at the period comes from oCodigo.AntiguedadLegajo, separate from
                ' ANTIGUEDAD_RECONOCIDA, which was copied straight from ANTIGUEDAD_ACUMULADA.
                reg.ANTIGUEDAD = oCodigo.AntiguedadLegajo(dr("legajo"), GetAnioPeriodo(periodo), GetMesPeriodo(periodo))

                ' Active employees with any overlapping leave become LICENCIA, otherwise ACTIVO,
                ' and both clear MOTIVO_BAJA. Inactive ones become BAJA and keep the
                ' COMENTARIOS_BAJA text.
                If reg.ACTIVO = True Then
                    If reg.IsLICENCIA_DESDENull = False Then
                        If reg.TIPO_LICENCIA = 1 Then
                            reg.ESTADO = "LICENCIA"
                            reg.MOTIVO_BAJA = ""
                        Else
                            reg.ESTADO = "LICENCIA"
                            reg.MOTIVO_BAJA = ""
                        End If
                    Else
                        reg.ESTADO = "ACTIVO"
                        reg.MOTIVO_BAJA = ""
                    End If
                Else
                    reg.ESTADO = "BAJA"
                End If

                ' A leave description is set only when a license was found: type 1 reads as paid
                ' leave, any other type as unpaid.
                If reg.IsLICENCIA_DESDENull = False Then
                    If reg.TIPO_LICENCIA = 1 Then
                        reg.DESCRIPCION_TIPO_LICENCIA = "LICENCIA CON GOCE DE HABERES"
                    Else
                        reg.DESCRIPCION_TIPO_LICENCIA = "LICENCIA SIN GOCE DE HABERES"
                    End If
                End If

            End Using

            ds.INFORME.AddINFORMERow(reg)

            Dim cancelar As Boolean
            ' The reported index is the count before this row is counted, so the last row reports
            ' Count - 1.
            RaiseEvent Avance(dt.Rows.Count, procesados, cancelar)
            If cancelar Then Exit For
            procesados += 1
        Next

        ' procesados reaches the row count only when the loop ran to its end. An early Exit For
        ' leaves it short, and the method returns False without reading providers. An empty
        ' employee result still continues, since 0 >= 0.
        If procesados >= dt.Rows.Count Then
            Dim dt2 As New DataTable

            Using cnnnomina = New SqlClient.SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER())
                cnnnomina.Open()
                ' Includes providers whose alta month is not after the period and who have no
                ' MES_BAJA_DDJJ or one later than periodo. A null becomes '9999/99', which
                ' compares greater than any period string whose year is below 9999.
                Dim sql As String = "
         SELECT * 
         FROM TABLA_PRESTADORES 
         WHERE 
         LTRIM(STR(YEAR(FECHA_ALTA))) + RIGHT('00' + LTRIM(STR(MONTH(FECHA_ALTA))), 2) <= '" & Format(GetAnioPeriodo(periodo), "0000") & Format(GetMesPeriodo(periodo), "00") & "' AND 
         ISNULL(MES_BAJA_DDJJ, '9999/99') > @periodo"

                Using dtadpt As New SqlClient.SqlDataAdapter(sql, cnnnomina)
                    dtadpt.SelectCommand.Parameters.AddWithValue("@periodo", If(periodo, ""))
                    dtadpt.Fill(dt2)
                End Using
            End Using

            procesados = 0

            For Each dr As DataRow In dt2.Rows
                Dim reg As INFORMERow
                reg = ds.INFORME.NewINFORMERow()
                ' Provider rows reuse the employee layout: REGISTRO fills LEGAJO and CUIT fills
                ' CUIL, while category, seniority and leave fields get fixed values.
                reg.LEGAJO = dr("REGISTRO")
                reg.NOMBRE = dr("NOMBRE").ToString
                reg.CUIL = dr("CUIT").ToString
                reg.TIPO_DOCUMENTO = "DNI"
                reg.NUMERO_DOCUMENTO = dr("NUMERO_DOCUMENTO").ToString
                reg.INGRESO = dr("FECHA_ALTA")
                If Not CBool(dr("ACTIVO")) Then
                    'si tiene fecha de egreso de llenarla
                    If (dr("FECHA_BAJA") Is DBNull.Value = False) Then
                        reg.EGRESO = dr("FECHA_BAJA")
                    End If
                End If

                reg.ANTIGUEDAD_RECONOCIDA = 0
                reg.MOTIVO_BAJA = ""
                reg.CODIGO_CATEGORIA = 0
                reg.DESCRIPCION_CATEGORIA = "PRESTADOR DE SERVICIOS"
                reg.DESCRIPCION_SITUACION = "CONTRATO SIN RELACION DE DEPENDENCIA"
                reg.TIPO_LICENCIA = 0


                reg.PERIODO = periodo

                ' Providers never get LICENCIA or ACTIVO; an active provider has an empty ESTADO.
                If Not CBool(dr("ACTIVO")) Then
                    reg.ESTADO = "BAJA"
                    reg.MOTIVO_BAJA = "CONTRATO CONCLUIDO"
                Else
                    reg.ESTADO = ""
                End If

                ds.INFORME.AddINFORMERow(reg)

                Dim cancelar As Boolean
                RaiseEvent Avance(dt2.Rows.Count, procesados, cancelar)
                ' Cancelling here returns False at once, and the employee and provider rows added
                ' so far stay in ds.INFORME.
                If cancelar Then
                    Return False
                End If
                procesados += 1
            Next
            Return True
        Else
            Return False
        End If

    End Function
#End Region

#Region "EXCEL"
    ''' <summary> \br 
    ''' \en Generates the EXCEL of the grid for the period
    ''' \es Emite el Excel de la grilla del período \br \n 
    ''' </summary>
    ''' <param name= dg ></param> <remarks>
    ''' </remarks>
    Public Shared Function Excel(periodo As String, NombreXLSX As String, dg As DataGridView) As Boolean
        'CREAR EXCEL
        Dim aplicacion As New Microsoft.Office.Interop.Excel.Application
        Dim libros_trabajo As Microsoft.Office.Interop.Excel.Workbook
        Dim hoja_trabajo As Microsoft.Office.Interop.Excel.Worksheet

        ' Starts an Excel instance through COM interop and adds one workbook, whose first
        ' worksheet receives everything.
        libros_trabajo = aplicacion.Workbooks.Add()

        ' With alerts off, SaveAs writes over an existing file of the same name without asking.
        aplicacion.DisplayAlerts = False
        hoja_trabajo = libros_trabajo.Worksheets(1)


        hoja_trabajo.Name = "Hoja1"

        'encabezado
        hoja_trabajo.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE()
        hoja_trabajo.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION()
        ' The leading apostrophe makes Excel keep the CUIT as text instead of converting it to a
        ' number.
        hoja_trabajo.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT()
        hoja_trabajo.Cells(8, 1) = "PERIODO: " & periodo


        ' Layout: organization data in rows 1 to 3, the period in row 8, headers in row 9 and grid
        ' rows from row 10. With 5 grid rows, the data fills rows 10 to 14.
        Dim fila_titulos As Integer = 9
        For i As Integer = 0 To dg.Columns.Count - 1
            hoja_trabajo.Cells(fila_titulos, i + 1) = dg.Columns(i).HeaderText
        Next

        'ENCABEZADOS CON BORDES Y RELLENO
        With hoja_trabajo.Range(hoja_trabajo.Cells(fila_titulos, 1), hoja_trabajo.Cells(fila_titulos, dg.Columns.Count))
            .VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
            With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With
            With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With
            .Interior.Pattern = Microsoft.Office.Interop.Excel.Constants.xlBoth
            .Interior.PatternColorIndex = Microsoft.Office.Interop.Excel.Constants.xlAutomatic
            .Interior.ThemeColor = Microsoft.Office.Interop.Excel.XlThemeColor.xlThemeColorDark1
            ' The small negative tint slightly darkens the light theme color behind the headers.
            .Interior.TintAndShade = -0.0499893185216834
            .Interior.PatternTintAndShade = 0
        End With

        'cargo datos
        For i As Integer = 0 To dg.Rows.Count - 1
            For j As Integer = 0 To dg.Columns.Count - 1
                ' Values are copied from the grid cells' underlying values, not their displayed
                ' formatted text.
                hoja_trabajo.Cells(fila_titulos + 1 + i, j + 1) = dg.Rows(i).Cells(j).Value
            Next
        Next

        'busco columnas que tengan formato
        For c As Integer = 0 To dg.Columns.Count - 1
            ' For each grid column with a format string, that format is applied to sheet columns 9
            ' and 10 over the data rows, so the last formatted grid column's format is the one
            ' left there.
            If dg.Columns(c).DefaultCellStyle.Format <> "" Then
                hoja_trabajo.Range(hoja_trabajo.Cells(fila_titulos + 1, 9), hoja_trabajo.Cells(fila_titulos + dg.Rows.Count, 10)).NumberFormat = dg.Columns(c).DefaultCellStyle.Format
            End If

        Next

        'LINEAS FINALES
        With hoja_trabajo.Range(hoja_trabajo.Cells(fila_titulos + dg.Rows.Count, 1), hoja_trabajo.Cells(fila_titulos + dg.Rows.Count, dg.Columns.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
            ' Draws a bottom border under the last data row; with no grid rows it lands on the
            ' title row 9.
            .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
        End With


        ' AutoFit spans every sheet column from the title row to the last data row, so widths
        ' follow headers and data but not the organization lines above.
        hoja_trabajo.Range(hoja_trabajo.Cells(fila_titulos, 1), hoja_trabajo.Cells(fila_titulos + dg.Rows.Count, hoja_trabajo.Columns.Count)).Columns.AutoFit()

        hoja_trabajo.PageSetup.Orientation = Microsoft.Office.Interop.Excel.XlPageOrientation.xlLandscape
        ' Zoom must be False for FitToPagesWide and FitToPagesTall to take effect. One page wide
        ' and up to 1000 tall shrinks columns to fit while rows continue onto further pages.
        hoja_trabajo.PageSetup.Zoom = False
        hoja_trabajo.PageSetup.FitToPagesWide = 1
        hoja_trabajo.PageSetup.FitToPagesTall = 1000
        hoja_trabajo.PageSetup.ScaleWithDocHeaderFooter = True

        Try
            libros_trabajo.SaveAs(NombreXLSX)
            ' Assigning to the function name sets the result; a failed save shows the message and
            ' yields False.
            Excel = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Excel = False
        End Try

        ' The workbook is closed and Excel quit after either outcome of the save.
        libros_trabajo.Close()


        aplicacion.Quit()
        aplicacion = Nothing

        Return Excel
    End Function
#End Region
End Class
