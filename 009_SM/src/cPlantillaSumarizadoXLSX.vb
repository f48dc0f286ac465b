' Builds a summarized spreadsheet with one row per LEGAJO over a range of periods and saves it
' through Excel interop, driven by a column template held in dtColumnas that can be loaded from or
' saved to XML. GenerarXLSX first queries one row per LEGAJO, with optional group and order
' fields. It then calls one DataTable helper per template row; each helper returns a table keyed
' by CLAVE and appends display descriptors to a shared dtDatosColumna, and its columns are merged
' into dtOutput. GrabarXLSX then filters and sorts dtOutput, writes one worksheet per group value,
' and adds totals, formatting and page setup. The order of descriptors in dtDatosColumna fixes the
' sheet column order, and each descriptor's CAMPO is used to find its column in dtOutput.
Imports BrimeLin

Public Class cPlantillaSumarizadoXLSX

    Public Sub New()
        ' Creates the template schema. CAMPO, LEYENDA, TIPO and TOTALIZA describe each requested
        ' column. The five measure flags and the five TOTALIZA_ flags are filled only for
        ' TIPO_CONCEPTO rows: the measure flags choose which aggregates are fetched per concept
        ' code, and the TOTALIZA_ flags choose which of them get column totals.
        dtColumnas = New DataTable
        dtColumnas.Columns.Add("CAMPO", GetType(String))
        dtColumnas.Columns.Add("LEYENDA", GetType(String))
        dtColumnas.Columns.Add("TIPO", GetType(String))
        dtColumnas.Columns.Add("TOTALIZA", GetType(Boolean))

        dtColumnas.Columns.Add("MONTO", GetType(Boolean))
        dtColumnas.Columns.Add("IMPORTE", GetType(Boolean))
        dtColumnas.Columns.Add("PORCENTAJE", GetType(Boolean))
        dtColumnas.Columns.Add("PRECIO", GetType(Boolean))
        dtColumnas.Columns.Add("CANTIDAD", GetType(Boolean))

        dtColumnas.Columns.Add("TOTALIZA_MONTO", GetType(Boolean))
        dtColumnas.Columns.Add("TOTALIZA_IMPORTE", GetType(Boolean))
        dtColumnas.Columns.Add("TOTALIZA_PORCENTAJE", GetType(Boolean))
        dtColumnas.Columns.Add("TOTALIZA_PRECIO", GetType(Boolean))
        dtColumnas.Columns.Add("TOTALIZA_CANTIDAD", GetType(Boolean))


        ' CAMPO is the primary key, so a template holds each field only once. Adding a second row
        ' with the same CAMPO, for example from a repeated column in an XML file, throws a
        ' ConstraintException.
        dtColumnas.PrimaryKey = New DataColumn() {dtColumnas.Columns("CAMPO")}
    End Sub

    ''' <summary>
    ''' Raised once per written data row. n is the running count across all sheets and registros is
    ''' the number of rows that passed the filter, so a listener can show progress as n of
    ''' registros.
    ''' </summary>
    Public Event Progreso(n As Integer, registros As Integer)

    Public titulo1 As String = ""
    Public titulo2 As String = ""
    Public titulo3 As String = ""
    ''' <summary>
    ''' Any value other than 0 gives landscape in GrabarXLSX_Formateo.
    ''' </summary>
    Public orientacion As Short = 0 ' VERTICAL
    ''' <summary>
    ''' 1 selects A4 and 2 executive. Any other value leaves the paper size as Excel created it.
    ''' </summary>
    Public tamano_papel As Integer = 0 ' LEGAL
    ''' <summary>
    ''' When not 0, the page is fitted to ajustar_ancho pages wide by ajustar_largo pages tall
    ''' instead of being scaled by ajustar_porcentaje. With the defaults 1 and 9999, the sheet fits
    ''' one page wide and may run to up to 9999 pages tall.
    ''' </summary>
    Public tipo_ajuste As Integer = 0  ' PORCENTAJE
    Public ajustar_porcentaje As Decimal = 100
    Public ajustar_ancho As Integer = 1
    Public ajustar_largo As Integer = 9999
    Public fuente As String = "Arial"
    Public tamano_fuente As Decimal = 10
    Public sombrear_titulos_columna As Boolean = False
    Public sombrear_intercalado As Boolean = False
    Public sombrear_totales_columna As Boolean = False
    Public separar_columnas_lineas As Boolean = True
    Public separar_filas_lineas As Boolean = False
    ''' <summary>
    ''' Must name a column of the base query in GenerarXLSX. It is bracket-quoted, exposed as
    ''' CAMPO_ORDER_BY, and used as the sort key after the group field. Empty means no extra sort
    ''' key.
    ''' </summary>
    Public CampoOrderBy As String
    ''' <summary>
    ''' When not empty, its value splits the output into one worksheet per distinct value, each
    ''' named after that value. Sorting puts this field first so that each group's rows are
    ''' contiguous.
    ''' </summary>
    Public CampoGroupBy As String
    ''' <summary>
    ''' A DataTable.Select expression applied to dtOutput before writing. It may reference any
    ''' merged column, CLAVE, CAMPO_GROUP_BY or CAMPO_ORDER_BY. An expression that fails to evaluate
    ''' is shown in a message box, and no file is saved.
    ''' </summary>
    Public filtro As String = ""
    ''' <summary>
    ''' When True, each sheet gets an extra TOTALES column that adds up, row by row, the columns
    ''' after the last CAMPO_LEGAJO descriptor.
    ''' </summary>
    Public totales_fila As Boolean = False

    ''' <summary>
    ''' The template that GenerarXLSX walks row by row. DecodificarXML replaces its contents, and
    ''' CodigoXML writes them back out.
    ''' </summary>
    Public dtColumnas As DataTable


    ''' <summary>
    ''' desde and hasta are compared as text against periods built as year, slash and two-digit
    ''' month, so they must use that same shape. An empty desde sets no lower limit, while an empty
    ''' hasta matches no period, because every period text sorts after the empty string.
    ''' </summary>
    Public Sub GenerarXLSX(desde As String, hasta As String, PathPlanilla As String)

        ' Collects one descriptor per sheet column in the order the helpers append them.
        ' GrabarXLSX uses descriptor index j as sheet column j+1 and reads each value from
        ' dtOutput by the descriptor's CAMPO.
        Dim dtDatosColumna As New DataTable
        Dim dtOutput As New DataTable

        dtDatosColumna = New DataTable
        dtDatosColumna.Columns.Add("CAMPO", GetType(String))
        dtDatosColumna.Columns.Add("LEYENDA", GetType(String))
        dtDatosColumna.Columns.Add("TIPO", GetType(String))
        dtDatosColumna.Columns.Add("TOTALIZA", GetType(Boolean))


        ' Builds the outer SELECT and GROUP BY lists. Each optional field is added to both lists
        ' so the grouping stays valid. With NOMBRE to group and INGRESO to order, the select
        ' becomes LEGAJO AS CLAVE, [NOMBRE] AS CAMPO_GROUP_BY, [INGRESO] AS CAMPO_ORDER_BY.
        Dim strSelectGroupBy As String = "LEGAJO AS CLAVE, "
        Dim strSelectGroupBySub As String = "LEGAJO, "

        If CampoGroupBy <> "" Then
            strSelectGroupBy &= IdentificadorSQL(CampoGroupBy) & " AS CAMPO_GROUP_BY, "
            strSelectGroupBySub &= IdentificadorSQL(CampoGroupBy) & ", "
        End If
        If CampoOrderBy <> "" Then
            strSelectGroupBy &= IdentificadorSQL(CampoOrderBy) & " AS CAMPO_ORDER_BY, "
            strSelectGroupBySub &= IdentificadorSQL(CampoOrderBy) & ", "
        End If
        ' Removes the trailing comma and space left by the last item appended. There is always at
        ' least LEGAJO, so the string is never shorter than the two characters removed.
        strSelectGroupBy = Left(strSelectGroupBy, strSelectGroupBy.Length - 2)
        strSelectGroupBySub = Left(strSelectGroupBySub, strSelectGroupBySub.Length - 2)


        ' Returns one row per receipt in the period range, joined to the LEGAJOS data and lookup
        ' descriptions. The LEFT JOINs give NULL descriptions when a lookup row is missing,
        ' instead of dropping the receipt. The period text is LTRIM of the year, a slash and
        ' RIGHT('00' + month, 2): month 3 gives 03 and month 11 stays 11, so plain text comparison
        ' with @desde and @hasta orders periods correctly within a year and across years.
        Dim StrSQLSub As String = "SELECT LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) AS PERIODO, LEGAJOS.LEGAJO, " &
            "LEGAJOS.NOMBRE, LEGAJOS.TIPO_DOCUMENTO, LEGAJOS.NUMERO_DOCUMENTO, LEGAJOS.CUIL, LEGAJOS.SEXO, " &
            "LEGAJOS.ESTADO_CIVIL, LEGAJOS.TITULO, LEGAJOS.INGRESO, LEGAJOS.EGRESO, LEGAJOS.ANTIGUEDAD_ACUMULADA, " &
            "LEGAJOS.CONDICION, LEGAJOS.CODIGO_SITUACION, SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, " &
            "LEGAJOS.ADHERENTES_OS, LEGAJOS.ADHERENTES_SF, LEGAJOS.DEJOS_REGJUB, LEGAJOS.CODIGO_CATEGORIA, " &
            "LEGAJOS.FECHA_CATEGORIA, CATEGORIAS.CODIGO_CONVENIO, LEGAJOS.CODIGO_AREA, " &
            "LEGAJOS.CODIGO_PARTICION, LEGAJOS.CORTE_CONTROL, AREAS.DESCRIPCION AS DESCRIPCION_AREA, " &
            "CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, CONVENIOS.DESCRIPCION AS DESCRIPCION_CONVENIO, " &
            "LEGAJOS.FUNCION " &
            "FROM LEGAJOS LEFT JOIN SITUACIONES_REVISTA ON SITUACIONES_REVISTA.CODIGO = LEGAJOS.CODIGO_SITUACION " &
            "LEFT JOIN AREAS ON AREAS.CODIGO = LEGAJOS.CODIGO_AREA " &
            "LEFT JOIN CATEGORIAS ON CATEGORIAS.CODIGO = LEGAJOS.CODIGO_CATEGORIA " &
            "LEFT JOIN CONVENIOS ON CONVENIOS.CODIGO = CATEGORIAS.CODIGO_CONVENIO " &
            "INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.LEGAJO = LEGAJOS.LEGAJO " &
            "WHERE LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) <= @hasta"


        ' CADENA_CONEXION_SQLSERVER supplies the connection string. The Using blocks close the
        ' connection and dispose the adapter even if Fill throws.
        Using cONN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cONN.Open()
            Using DA As New SqlClient.SqlDataAdapter(
                "SELECT " & strSelectGroupBy & " FROM (" & StrSQLSub & ") AS SUB_CONSULTA " &
                "GROUP BY " & strSelectGroupBySub, cONN)
                ' A null bound is sent as an empty string so the parameter always carries a value.
                ' The same pair of parameters is used by every query in this class.
                DA.SelectCommand.Parameters.AddWithValue("@desde", If(desde, ""))
                DA.SelectCommand.Parameters.AddWithValue("@hasta", If(hasta, ""))

                DA.Fill(dtOutput)
                ' This key is what the merge below uses to find each output row. The lowercase
                ' name still resolves, because a DataColumnCollection lookup by name falls back to
                ' a case-insensitive match.
                dtOutput.PrimaryKey = New DataColumn() {dtOutput.Columns("clave")}
            End Using
        End Using


        ' Each template row is dispatched by TIPO to a helper. The helper returns a table whose
        ' column 0 is CLAVE and whose other columns are named exactly like the descriptors it
        ' appends, so later code can look columns up by CAMPO. Rows with an unknown TIPO are
        ' ignored and add no descriptor.
        For Each row As DataRow In dtColumnas.Rows
            Dim dtColumn As DataTable = Nothing
            Select Case row("tipo").ToString
                Case "CAMPO_LEGAJO"
                    dtColumn = DataTableCampoLegajo(row, desde, hasta, dtDatosColumna)
                Case "MONTO_CONCEPTO"
                    dtColumn = DataTableMontoConcepto(row, desde, hasta, dtDatosColumna)
                Case "IMPORTE_CONCEPTO"
                    dtColumn = DataTableImporteConcepto(row, desde, hasta, dtDatosColumna)
                Case "PORCENTAJE_CONCEPTO"
                    dtColumn = DataTablePorcentajeConcepto(row, desde, hasta, dtDatosColumna)
                Case "PRECIO_CONCEPTO"
                    dtColumn = DataTablePrecioConcepto(row, desde, hasta, dtDatosColumna)
                Case "CANTIDAD_CONCEPTO"
                    dtColumn = DataTableCantidadConcepto(row, desde, hasta, dtDatosColumna)
                Case "TIPO_CONCEPTO"
                    dtColumn = DataTableTipoConcepto(row, desde, hasta, dtDatosColumna)
                Case "TOTAL_TIPO"
                    dtColumn = DataTableTotalTipo(row, desde, hasta, dtDatosColumna)
                Case "CAMPO_CALCULADO"
                    dtColumn = DataTableCampoCalculado(row, desde, hasta, dtDatosColumna)
                Case "TIPO_AUTOSUMA"
                    ' The autosuma helper also receives dtOutput, because its formula width
                    ' depends on the numeric columns already merged at this point. Template order
                    ' therefore decides which columns the formula covers.
                    dtColumn = DataTableCampoAutosuma(row, desde, hasta, dtDatosColumna, dtOutput)
            End Select

            ' A concept helper returns Nothing when its column already exists, and then nothing is
            ' merged. Names added here must be new to dtOutput, because DataColumnCollection.Add
            ' throws on a duplicate name.
            If Not IsNothing(dtColumn) Then
                For j As Integer = 1 To dtColumn.Columns.Count - 1
                    dtOutput.Columns.Add(New DataColumn(dtColumn.Columns(j).ColumnName, dtColumn.Columns(j).DataType))
                Next

                ' Copies values by key, starting at index 1 to skip CLAVE. Output rows whose CLAVE
                ' is absent from the helper table keep DBNull in the new columns.
                For Each rowx As DataRow In dtColumn.Rows
                    Dim rowt As DataRow = dtOutput.Rows.Find(rowx("clave"))
                    For j As Integer = 1 To dtColumn.Columns.Count - 1
                        rowt(dtColumn.Columns(j).ColumnName) = rowx(j)
                    Next
                Next
            End If
        Next


        ' Writing starts only after every template row has been merged. The formatter's type
        ' checks read the final column types of dtOutput.
        GrabarXLSX(desde, hasta, dtOutput, dtDatosColumna, PathPlanilla)

    End Sub

    ''' <summary>
    ''' Bracket-quotes a name for use as a SQL Server identifier and doubles any closing bracket so
    ''' the name stays inside the quotes: A]B becomes [A]]B]. Nothing becomes [], an empty
    ''' identifier.
    ''' </summary>
    Private Shared Function IdentificadorSQL(nombre As String) As String
        Return "[" & If(nombre, "").Replace("]", "]]") & "]"
    End Function

    ''' <summary>
    ''' Starts an Excel instance, writes all filtered rows, and saves to RutaArchivo. The Finally
    ''' block always closes the workbook without saving further changes and quits Excel, including
    ''' when the filter fails and the method exits early. Only SaveAs writes to disk, so a failure
    ''' before it leaves no file.
    ''' </summary>
    Public Sub GrabarXLSX(desde As String, hasta As String, dtOutput As DataTable, dtDatosColumna As DataTable, RutaArchivo As String)

        Dim m_ExcelApp As New Microsoft.Office.Interop.Excel.Application
        Dim m_ExcelWorkbook As Microsoft.Office.Interop.Excel.Workbook
        Dim m_ExcelWorksheet As Microsoft.Office.Interop.Excel.Worksheet

        m_ExcelWorkbook = m_ExcelApp.Workbooks.Add

        Try


        ' renglon counts the rows written below the caption row on the current sheet and is reset
        ' for each sheet. fila_titulos is the caption row number returned by GrabaXLSX_Titulos, so
        ' data row k sits at sheet row fila_titulos + k.
        Dim renglon As Integer = 0
        Dim fila_titulos As Integer = 0

        Dim ValorGrupo As String = ""
        Dim totaliza_columnas As Boolean = False
        Dim totaliza_filas As Boolean = False

        Dim n As Integer = 0
        Dim nRegistro As Integer = 0

        Dim rows_Ordenadas As DataRow()

        Dim cantidad_registros As Integer

        ' The sort key puts CAMPO_GROUP_BY first so that rows of one group are contiguous, which
        ' the sheet-switching logic below depends on. With both fields set, the key is
        ' CAMPO_GROUP_BY, CAMPO_ORDER_BY.
        Dim strOrderBy As String = ""
        If CampoGroupBy <> "" Then
            strOrderBy = "CAMPO_GROUP_BY, "
        End If
        If CampoOrderBy <> "" Then
            strOrderBy &= "CAMPO_ORDER_BY, "
        End If
        If strOrderBy <> "" Then
            strOrderBy = Left(strOrderBy, strOrderBy.Length - 2)
        End If


        Try
            ' DataTable.Select with an empty filter returns all rows, and with an empty sort it
            ' keeps table order.
            rows_Ordenadas = dtOutput.Select(filtro, strOrderBy)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try


        cantidad_registros = rows_Ordenadas.Count
        n = 1
        ' The first sheet of the new workbook takes the first group. Later groups reuse existing
        ' sheets by index and add new sheets only when they run out.
        m_ExcelWorksheet = m_ExcelWorkbook.Worksheets(1)
        If rows_Ordenadas.Count > 0 Then
            If CampoGroupBy <> "" Then
                ' Excel rejects a sheet name longer than 31 characters, one containing characters
                ' such as / or ?, or one equal to another sheet's name. Group values have to meet
                ' those limits.
                m_ExcelWorksheet.Name = rows_Ordenadas(0)("CAMPO_GROUP_BY").ToString
                ValorGrupo = rows_Ordenadas(0)("CAMPO_GROUP_BY").ToString
            Else
                ValorGrupo = ""
            End If
        End If


        ' Titles and captions are written even when no row passes the filter, so an empty result
        ' still produces a sheet with headers.
        GrabaXLSX_Titulos(desde, hasta, m_ExcelWorksheet, dtDatosColumna, fila_titulos)


        If cantidad_registros > 0 Then

            For Each row As DataRow In rows_Ordenadas

                nRegistro += 1

                If CampoGroupBy <> "" Then
                    ' A change of group value first closes the current sheet with its totals and
                    ' formatting, then moves to the next sheet. renglon is passed ByRef, so
                    ' CalcularTotalesColumna advances it past the totals row, and TotalesFila and
                    ' Formateo then include that row.
                    If row("CAMPO_GROUP_BY").ToString <> ValorGrupo Then
                        GrabarXLSX_CalcularTotalesColumna(m_ExcelWorksheet, dtDatosColumna, fila_titulos, renglon, totaliza_columnas)

                        If totales_fila Then
                            GrabarXLSX_CalcularTotalesFila(m_ExcelWorksheet, dtDatosColumna, fila_titulos, renglon, totaliza_filas)
                        End If

                        GrabarXLSX_Formateo(m_ExcelWorksheet, dtOutput, dtDatosColumna, fila_titulos, renglon, totaliza_columnas, totaliza_filas)


                        n += 1
                        ' Worksheets(n - 1) is the sheet just finished, so the new sheet is
                        ' inserted right after it and the sheets follow group order.
                        If n > m_ExcelWorkbook.Worksheets.Count Then
                            m_ExcelWorkbook.Worksheets.Add(, m_ExcelWorkbook.Worksheets(n - 1))
                        End If

                        m_ExcelWorksheet = m_ExcelWorkbook.Worksheets(n)
                        m_ExcelWorksheet.Name = row("CAMPO_GROUP_BY").ToString

                        ' ********* Titulos ***********
                        GrabaXLSX_Titulos(desde, hasta, m_ExcelWorksheet, dtDatosColumna, fila_titulos)

                        ' Titles are written before the group value is updated, and they reset
                        ' fila_titulos for the new sheet.
                        ValorGrupo = row("CAMPO_GROUP_BY").ToString

                        ' Resetting renglon here and incrementing it below puts the first row of
                        ' the new group at fila_titulos + 1.
                        renglon = 0
                    End If
                End If

                renglon += 1

                ' Values are written in dtDatosColumna order, reading dtOutput by each
                ' descriptor's CAMPO. Columns of dtOutput that no descriptor names, such as CLAVE,
                ' are not written.
                For j As Integer = 0 To dtDatosColumna.Rows.Count - 1
                    m_ExcelWorksheet.Cells(fila_titulos + renglon, j + 1) = row(dtDatosColumna.Rows(j)("campo").ToString)
                Next


                If sombrear_intercalado Then
                    ' Shades the odd rows of each sheet, counting from the first data row, so the
                    ' pattern restarts on every group sheet.
                    If renglon Mod 2 <> 0 Then
                        With m_ExcelWorksheet.Range(m_ExcelWorksheet.Cells(fila_titulos + renglon, 1), m_ExcelWorksheet.Cells(fila_titulos + renglon, dtDatosColumna.Rows.Count)).Interior
                            .Pattern = Microsoft.Office.Interop.Excel.Constants.xlSolid
                            .PatternColorIndex = Microsoft.Office.Interop.Excel.Constants.xlAutomatic
                            .ThemeColor = Microsoft.Office.Interop.Excel.XlThemeColor.xlThemeColorDark1
                            .TintAndShade = -0.0499893185216834
                            .PatternTintAndShade = 0
                        End With
                    End If
                End If

                ' The event counts rows across all sheets, so a listener sees a single sequence
                ' from 1 to cantidad_registros.
                RaiseEvent Progreso(nRegistro, cantidad_registros)
            Next

            ' Closes the last sheet the same way a group change does. The formatter call that
            ' follows also runs when no rows were written, with renglon 0.
            GrabarXLSX_CalcularTotalesColumna(m_ExcelWorksheet, dtDatosColumna, fila_titulos, renglon, totaliza_columnas)

            If totales_fila Then
                GrabarXLSX_CalcularTotalesFila(m_ExcelWorksheet, dtDatosColumna, fila_titulos, renglon, totaliza_filas)
            End If
        End If


        GrabarXLSX_Formateo(m_ExcelWorksheet, dtOutput, dtDatosColumna, fila_titulos, renglon, totaliza_columnas, totaliza_filas)

        Try
            ' A failed SaveAs, for example on a locked or invalid path, is shown to the user, and
            ' the workbook is still closed by the Finally block.
            m_ExcelWorkbook.SaveAs(RutaArchivo)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Finally
        ' Close(False) discards the in-memory workbook without a save prompt, and Quit ends the
        ' Excel instance started above.
        m_ExcelWorkbook.Close(False)
        m_ExcelApp.Quit()
        End Try

        m_ExcelApp = Nothing

    End Sub


    ''' <summary>
    ''' Writes a column total in the row just below the data for each descriptor marked TOTALIZA, as
    ''' an R1C1 SUM relative to that cell. With fila_titulos 7 and renglon 10, data fills rows 8 to
    ''' 17, the total lands in row 18, and R[-10]C to R[-1]C covers rows 8 to 17.
    ''' </summary>
    Private Sub GrabarXLSX_CalcularTotalesColumna(xlSheet As Microsoft.Office.Interop.Excel.Worksheet, dtDatosColumna As DataTable, fila_titulos As Integer, ByRef renglon As Integer, ByRef totaliza_columnas As Boolean)
        ' Pone los totales
        totaliza_columnas = False
        For j As Integer = 0 To dtDatosColumna.Rows.Count - 1
            ' CBool on a DBNull TOTALIZA throws, so every descriptor needs a Boolean value here.
            ' TIPO_CONCEPTO descriptors take theirs from the per-measure TOTALIZA_ flags.
            If CBool(dtDatosColumna.Rows(j)("totaliza")) Then
                totaliza_columnas = True
                xlSheet.Range(xlSheet.Cells(fila_titulos + renglon + 1, j + 1), xlSheet.Cells(fila_titulos + renglon + 1, j + 1)).FormulaR1C1 = "=SUM(R[-" & renglon & "]C:R[-1]C"
            End If
        Next
        ' renglon moves down one only when a totals row was written, so later steps treat that row
        ' as the last row. If no column is totaled, no row is used.
        If totaliza_columnas Then
            renglon += 1
        End If
    End Sub

    ''' <summary>
    ''' Adds a TOTALES column just after the last descriptor column. Its cells sum, for each row,
    ''' every column after the last CAMPO_LEGAJO descriptor. With six descriptors and the last
    ''' CAMPO_LEGAJO at index 2, columnas_a_sumar is 6 - 3 = 3, and column 7 gets
    ''' =SUM(RC[-3]:RC[-1]), covering sheet columns 4 to 6.
    ''' </summary>
    Private Sub GrabarXLSX_CalcularTotalesFila(xlSheet As Microsoft.Office.Interop.Excel.Worksheet, dtDatosColumna As DataTable, fila_titulos As Integer, ByRef renglon As Integer, ByRef totaliza_filas As Boolean)
        ' Pone los totales
        totaliza_filas = False

        Dim li_columnas_legajo As Integer

        li_columnas_legajo = dtDatosColumna.Rows.Count - 1
        While li_columnas_legajo >= 0
            ' The search runs from the end, so it finds the last CAMPO_LEGAJO. If there is none,
            ' the index ends at -1 and every column is summed. If the last descriptor is itself
            ' CAMPO_LEGAJO, no TOTALES column is added.
            If dtDatosColumna.Rows(li_columnas_legajo)("tipo").ToString = "CAMPO_LEGAJO" Then
                Exit While
            End If
            li_columnas_legajo -= 1
        End While

        If li_columnas_legajo < dtDatosColumna.Rows.Count - 1 Then
            totaliza_filas = True
            xlSheet.Cells(fila_titulos, dtDatosColumna.Rows.Count + 1) = "TOTALES"
            Dim columnas_a_sumar As Integer = dtDatosColumna.Rows.Count - (li_columnas_legajo + 1)
            ' The formula spans from the first data row to fila_titulos + renglon. When column
            ' totals were written first, it also fills the totals row, which then holds a grand
            ' total.
            xlSheet.Range(xlSheet.Cells(fila_titulos + 1, dtDatosColumna.Rows.Count + 1), xlSheet.Cells(fila_titulos + renglon, dtDatosColumna.Rows.Count + 1)).FormulaR1C1 = "=SUM(RC[-" & columnas_a_sumar & "]:RC[-1])"
        End If
    End Sub

    ''' <summary>
    ''' Lays out the page header and returns in fila_titulos the row that holds the column captions.
    ''' Rows 1 to 3 take the values from oORGANIZACION, and each non-empty title takes the next row
    ''' from 5. With no titles, the period line is row 6 and the captions row 7. With all three
    ''' titles in rows 5 to 7, row 8 stays blank, the period line is row 9 and the captions row 10.
    ''' </summary>
    Private Sub GrabaXLSX_Titulos(desde As String, hasta As String, xlSheet As Microsoft.Office.Interop.Excel.Worksheet, dtDatosColumna As DataTable, ByRef fila_titulos As Integer)
        ' *********** Titulos *******************

        xlSheet.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE
        xlSheet.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION
        ' The leading apostrophe makes Excel store the value as text rather than converting it to
        ' a number.
        xlSheet.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT

        fila_titulos = 4

        If titulo1 <> "" Then
            fila_titulos += 1
            xlSheet.Cells(fila_titulos, 1) = titulo1
            xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
        End If
        If titulo2 <> "" Then
            fila_titulos += 1
            xlSheet.Cells(fila_titulos, 1) = titulo2
            xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
        End If
        If titulo3 <> "" Then
            fila_titulos += 1
            xlSheet.Cells(fila_titulos, 1) = titulo3
            xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
        End If
        ' The two increments leave one blank row before the period line.
        fila_titulos += 1
        fila_titulos += 1

        xlSheet.Cells(fila_titulos, 1) = "PERIODOS DESDE: " & desde & " HASTA: " & hasta

        fila_titulos += 1

        ' Each caption comes from the descriptor's LEYENDA, in the same order used for the data
        ' cells.
        For j As Integer = 0 To dtDatosColumna.Rows.Count - 1
            xlSheet.Cells(fila_titulos, j + 1) = dtDatosColumna.Rows(j)("leyenda").ToString
        Next

    End Sub

    ''' <summary>
    ''' Applies number formats, alignment, shading, borders and page setup to the block from the
    ''' caption row to fila_titulos + renglon, which includes the totals row when one was written.
    ''' It ends with the TOTAL label and a note one row below the block. ultima_columna extends the
    ''' block by one column when a TOTALES column exists.
    ''' </summary>
    Private Sub GrabarXLSX_Formateo(xlSheet As Microsoft.Office.Interop.Excel.Worksheet, dtOutput As DataTable, dtDatosColumna As DataTable, fila_titulos As Integer, renglon As Integer, totaliza_columnas As Boolean, totaliza_filas As Boolean)
        Dim ultima_columna As Integer = dtDatosColumna.Rows.Count

        If totaliza_filas Then
            ultima_columna = dtDatosColumna.Rows.Count + 1
        End If

        For i As Integer = 0 To dtDatosColumna.Rows.Count - 1
            ' Column types come from dtOutput, looked up by the descriptor's CAMPO. Decimal,
            ' Double and Single get two decimals with thousands separators on the data rows and
            ' right alignment including the caption. Integer gets right alignment only. Other
            ' types, such as the String formulas of TIPO_AUTOSUMA, are left as written.
            If dtOutput.Columns(dtDatosColumna.Rows(i)("campo").ToString).DataType Is GetType(Decimal) Or
              dtOutput.Columns(dtDatosColumna.Rows(i)("campo").ToString).DataType Is GetType(Double) Or
              dtOutput.Columns(dtDatosColumna.Rows(i)("campo").ToString).DataType Is GetType(Single) Then

                xlSheet.Range(xlSheet.Cells(fila_titulos + 1, i + 1), xlSheet.Cells(fila_titulos + renglon, i + 1)).NumberFormat = "#,###,##0.00"
                With xlSheet.Range(xlSheet.Cells(fila_titulos, i + 1), xlSheet.Cells(fila_titulos + renglon, i + 1))
                    .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                    .WrapText = True
                End With
            ElseIf dtOutput.Columns(dtDatosColumna.Rows(i)("campo").ToString).DataType Is GetType(Integer) Then
                xlSheet.Range(xlSheet.Cells(fila_titulos, i + 1), xlSheet.Cells(fila_titulos + renglon, i + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
            End If
        Next

        ' ************************FORMATO ****************************************
        If totaliza_filas Then
            ' The TOTALES column has no type in dtOutput because its cells are formulas, so it is
            ' given the numeric format and alignment here.
            xlSheet.Range(xlSheet.Cells(fila_titulos + 1, ultima_columna), xlSheet.Cells(fila_titulos + renglon, ultima_columna)).NumberFormat = "#,###,##0.00"
            xlSheet.Range(xlSheet.Cells(fila_titulos, ultima_columna), xlSheet.Cells(fila_titulos + renglon, ultima_columna)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
        End If

        ' AutoFit runs after the number formats are set, so column widths fit the formatted text,
        ' including the captions.
        xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos + renglon, ultima_columna)).Columns.AutoFit
        If sombrear_titulos_columna Then
            With xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos, ultima_columna)).Interior
                .Pattern = Microsoft.Office.Interop.Excel.Constants.xlSolid
                .PatternColorIndex = Microsoft.Office.Interop.Excel.Constants.xlAutomatic
                .ThemeColor = Microsoft.Office.Interop.Excel.XlThemeColor.xlThemeColorDark1
                .TintAndShade = -0.0499893185216834
                .PatternTintAndShade = 0
            End With
        End If

        ' Shades the last row of the block. That is the totals row when column totals exist, and
        ' otherwise the last data row.
        If sombrear_totales_columna Then
            With xlSheet.Range(xlSheet.Cells(fila_titulos + renglon, 1), xlSheet.Cells(fila_titulos + renglon, ultima_columna)).Interior
                .Pattern = Microsoft.Office.Interop.Excel.Constants.xlSolid
                .PatternColorIndex = Microsoft.Office.Interop.Excel.Constants.xlAutomatic
                .ThemeColor = Microsoft.Office.Interop.Excel.XlThemeColor.xlThemeColorDark1
                .TintAndShade = -0.0499893185216834
                .PatternTintAndShade = 0
            End With
        End If

        For j As Integer = 0 To dtDatosColumna.Rows.Count - 1
            ' TIPO_AUTOSUMA columns are shaded over the caption and data rows with the same fill
            ' used for alternating rows.
            If dtDatosColumna.Rows(j)("tipo").ToString = "TIPO_AUTOSUMA" Then
                With xlSheet.Range(xlSheet.Cells(fila_titulos, j + 1), xlSheet.Cells(fila_titulos + renglon, j + 1)).Interior
                    .Pattern = Microsoft.Office.Interop.Excel.Constants.xlSolid
                    .PatternColorIndex = Microsoft.Office.Interop.Excel.Constants.xlAutomatic
                    .ThemeColor = Microsoft.Office.Interop.Excel.XlThemeColor.xlThemeColorDark1
                    .TintAndShade = -0.0499893185216834
                    .PatternTintAndShade = 0
                End With
            End If
        Next

        ' Vertical lines between columns and on both outer edges span from the caption row to the
        ' last row of the block.
        If separar_columnas_lineas Then
            With xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos + renglon, ultima_columna)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideVertical)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With
            With xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos + renglon, ultima_columna)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With
            With xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos + renglon, ultima_columna)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With
        End If

        ' Horizontal hairlines are drawn only between rows inside the block, not on its outer
        ' edges.
        If separar_filas_lineas Then
            With xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos + renglon, ultima_columna)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideHorizontal)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlHairline
            End With
        End If

        ' The caption row is top-aligned so captions of different heights line up, and it is
        ' framed above and below.
        With xlSheet.Range(xlSheet.Cells(fila_titulos, 1), xlSheet.Cells(fila_titulos, ultima_columna))
            .VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
            With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With
            With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With
        End With


        ' A totals row gets a line above and below. Without totals, only a bottom line closes the
        ' last data row.
        If totaliza_columnas Then
            With xlSheet.Range(xlSheet.Cells(fila_titulos + renglon, 1), xlSheet.Cells(fila_titulos + renglon, ultima_columna)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With
            With xlSheet.Range(xlSheet.Cells(fila_titulos + renglon, 1), xlSheet.Cells(fila_titulos + renglon, ultima_columna)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With
        Else
            With xlSheet.Range(xlSheet.Cells(fila_titulos + renglon, 1), xlSheet.Cells(fila_titulos + renglon, ultima_columna)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With
        End If


        '------inserta las filas que se repiten 
        Dim ps As Microsoft.Office.Interop.Excel.PageSetup = xlSheet.PageSetup
        ' Repeats rows 1 through the caption row on every printed page. With captions at row 7,
        ' this is $1:$7.
        ps.PrintTitleRows = "$1:$" & fila_titulos

        If orientacion = 0 Then ' Vertical
            ps.Orientation = Microsoft.Office.Interop.Excel.XlPageOrientation.xlPortrait
        Else
            ps.Orientation = Microsoft.Office.Interop.Excel.XlPageOrientation.xlLandscape
        End If

        Select Case tamano_papel
            Case 0 ' LEGAL
                ' Any exception from setting legal size is ignored so the remaining page setup
                ' still runs. The A4 and executive cases have no such guard.
                Try
                    ps.PaperSize = Microsoft.Office.Interop.Excel.XlPaperSize.xlPaperLegal
                Catch ex As Exception
                End Try
            Case 1 ' A4
                ps.PaperSize = Microsoft.Office.Interop.Excel.XlPaperSize.xlPaperA4
            Case 2 ' EXECUTIVE
                ps.PaperSize = Microsoft.Office.Interop.Excel.XlPaperSize.xlPaperExecutive
        End Select


        ' Excel applies FitToPagesWide and FitToPagesTall only when Zoom is False, so the else
        ' branch clears Zoom first.
        If tipo_ajuste = 0 Then ' Porcentaje
            ps.Zoom = ajustar_porcentaje
        Else ' Paginas
            ps.Zoom = False
            ps.FitToPagesWide = ajustar_ancho
            ps.FitToPagesTall = ajustar_largo
        End If

        ps = Nothing

        If totaliza_columnas Then
            ' The label goes in column 1 of the totals row only when that column holds no SUM
            ' formula, which the label would otherwise overwrite.
            If Not CBool(dtDatosColumna.Rows(0)("totaliza")) Then
                xlSheet.Cells(fila_titulos + renglon, 1) = "TOTAL"
            End If
        End If

        ' The note is written one row below the block, outside the borders and shading applied
        ' above.
        xlSheet.Cells(fila_titulos + renglon + 1, 1) = "NOTA: En esta planilla Smarizada los datos del legajo corresponde al padrón actualizado"


    End Sub

    ''' <summary>
    ''' Returns CLAVE plus one LEGAJOS or derived field, named by CAMPO, for each LEGAJO with
    ''' receipts in the range. The inner query yields one row per period and LEGAJO, and the outer
    ''' query groups by LEGAJO and the chosen field. The result has one row per key only when that
    ''' field has a single value across the range. Unlike the base query, these joins are INNER, so
    ''' a LEGAJO missing a situation, area, category or agreement row gets no value and keeps
    ''' DBNull.
    ''' </summary>
    Private Function DataTableCampoLegajo(
            drowCampo As DataRow,
            desde As String, hasta As String,
            dtDatosColumna As DataTable
        ) As DataTable

        Dim dtColumna As New DataTable
        Dim strSqlSub As String = ""

        ' EDAD compares month-day strings of LIQUIDACIONES.HASTA and the birth date. With HASTA on
        ' month 4 day 9 (0409) and a birthday on month 6 day 15 (0615), 0409 is smaller, so the
        ' DATEDIFF year count is reduced by one. A NULL NACIMIENTO gives -1. ANTIGUEDAD applies
        ' the same rule to INGRESO and then adds ANTIGUEDAD_ACUMULADA.
        strSqlSub = "SELECT DISTINCT LTRIM(LIQUIDACIONES.ANIO) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES.MES)),2) AS PERIODO, LEGAJOS.LEGAJO, LEGAJOS.NOMBRE, LEGAJOS.TIPO_DOCUMENTO, LEGAJOS.NUMERO_DOCUMENTO, " &
            "LEGAJOS.NACIMIENTO, LEGAJOS.NACIONALIDAD, LEGAJOS.CUIL, LEGAJOS.SEXO, LEGAJOS.ESTADO_CIVIL, " &
            "LEGAJOS.TITULO, LEGAJOS.INGRESO, LEGAJOS.EGRESO, LEGAJOS.ANTIGUEDAD_ACUMULADA, LEGAJOS.CONDICION, " &
            "LEGAJOS.CODIGO_SITUACION, SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, " &
            "LEGAJOS.ADHERENTES_OS, LEGAJOS.ADHERENTES_SF, LEGAJOS.DEJOS_REGJUB, LEGAJOS.CODIGO_CATEGORIA, " &
            "LEGAJOS.FECHA_CATEGORIA, CATEGORIAS.CODIGO_CONVENIO, LEGAJOS.FUNCION, LEGAJOS.CODIGO_AREA, LEGAJOS.CODIGO_PARTICION, " &
            "LEGAJOS.CORTE_CONTROL, AREAS.DESCRIPCION AS DESCRIPCION_AREA, " &
            "CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, CONVENIOS.DESCRIPCION AS DESCRIPCION_CONVENIO, CATEGORIAS.BASICO, " &
            "CASE WHEN NOT LEGAJOS.NACIMIENTO IS NULL THEN " &
            "(CASE WHEN RIGHT('00' + LTRIM(STR(MONTH(LIQUIDACIONES.HASTA))),2) + RIGHT('00' + LTRIM(STR(DAY(LIQUIDACIONES.HASTA))),2) >= RIGHT('00' + LTRIM(STR(MONTH(LEGAJOS.NACIMIENTO))),2) + RIGHT('00' + LTRIM(STR(DAY(LEGAJOS.NACIMIENTO))),2) THEN " &
            "DATEDIFF(YEAR,LEGAJOS.NACIMIENTO, LIQUIDACIONES.HASTA) ELSE DATEDIFF(YEAR,LEGAJOS.NACIMIENTO, LIQUIDACIONES.HASTA) -1 END) ELSE -1 END AS EDAD, " &
            "CASE WHEN RIGHT('00' + LTRIM(STR(MONTH(LIQUIDACIONES.HASTA))),2) + RIGHT('00' + LTRIM(STR(DAY(LIQUIDACIONES.HASTA))),2) >= RIGHT('00' + LTRIM(STR(MONTH(LEGAJOS.INGRESO))),2) + RIGHT('00' + LTRIM(STR(DAY(LEGAJOS.INGRESO))),2) THEN " &
            "DATEDIFF(YEAR,LEGAJOS.INGRESO, LIQUIDACIONES.HASTA) + LEGAJOS.ANTIGUEDAD_ACUMULADA " &
            "ELSE DATEDIFF(YEAR,LEGAJOS.INGRESO, LIQUIDACIONES.HASTA) - 1 + LEGAJOS.ANTIGUEDAD_ACUMULADA END AS ANTIGUEDAD, " &
            "0 AS DIAS_TRABAJADOS " &
            "FROM LEGAJOS INNER JOIN SITUACIONES_REVISTA ON SITUACIONES_REVISTA.CODIGO = LEGAJOS.CODIGO_SITUACION " &
            "INNER JOIN AREAS ON AREAS.CODIGO = LEGAJOS.CODIGO_AREA " &
            "INNER JOIN CATEGORIAS ON CATEGORIAS.CODIGO = LEGAJOS.CODIGO_CATEGORIA " &
            "INNER JOIN CONVENIOS ON CONVENIOS.CODIGO = CATEGORIAS.CODIGO_CONVENIO " &
            "INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.LEGAJO = LEGAJOS.LEGAJO " &
            "INNER JOIN LIQUIDACIONES ON LIQUIDACIONES.ANIO = LIQUIDACIONES_RECIBOS.ANIO And LIQUIDACIONES.MES = LIQUIDACIONES_RECIBOS.MES And LIQUIDACIONES.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION " &
            "WHERE LTRIM(LIQUIDACIONES.ANIO) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES.MES)),2) >= @desde AND LTRIM(LIQUIDACIONES.ANIO) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES.MES)),2) <= @hasta"

        Dim strSQL As String = ""

        ' The period filter is repeated on PERIODO. CAMPO is bracket-quoted, so it must match one
        ' of the inner query's column names, such as EDAD or DESCRIPCION_AREA, and the resulting
        ' column carries that same name.
        strSQL = "SELECT LEGAJO AS CLAVE, " & IdentificadorSQL(drowCampo("campo").ToString) & " FROM (" & strSqlSub & ") AS SUB_CONSULTA " &
            "WHERE PERIODO >= @desde AND PERIODO <= @hasta " &
            "GROUP BY LEGAJO, " & IdentificadorSQL(drowCampo("campo").ToString)

        Using CONN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            CONN.Open()
            Using DA As New SqlClient.SqlDataAdapter(strSQL, CONN)
                DA.SelectCommand.Parameters.AddWithValue("@desde", If(desde, ""))
                DA.SelectCommand.Parameters.AddWithValue("@hasta", If(hasta, ""))
                DA.Fill(dtColumna)
                dtColumna.PrimaryKey = New DataColumn() {dtColumna.Columns("clave")}
            End Using
        End Using

        ' The descriptor is appended whether or not any rows came back, so the column always
        ' appears on the sheet.
        Dim drow As DataRow = dtDatosColumna.NewRow
        drow("campo") = drowCampo("campo")
        drow("leyenda") = drowCampo("leyenda")
        drow("tipo") = drowCampo("tipo")
        drow("totaliza") = drowCampo("totaliza")
        dtDatosColumna.Rows.Add(drow)

        Return dtColumna

    End Function

    ''' <summary>
    ''' Returns CLAVE plus one total per LEGAJO of MONTO for the concept TIPO chosen by CAMPO, from
    ''' 1 for TOTAL_REMUNERATIVO to 9 for TOTAL_PROVISION_SAC. The key list comes from receipts in
    ''' the range, the totals come from the concept lines, and keys without lines get 0.
    ''' </summary>
    Private Function DataTableTotalTipo(
            drowCampo As DataRow,
            desde As String, hasta As String,
            dtDatosColumna As DataTable
        ) As DataTable

        Dim dtColumna As New DataTable
        Dim dtColumnas As New DataTable

        Dim strColumnas As String = ""

        Dim campos_tipos As String = ""
        Dim drowNewCampo As DataRow

        Select Case drowCampo("campo").ToString
            Case "TOTAL_REMUNERATIVO"
                campos_tipos = "SUM(CASE WHEN TIPO = 1 THEN MONTO ELSE 0 END) AS TOTAL_REMUNERATIVO"
            Case "TOTAL_DESCUENTO"
                ' Discount amounts are negated, so TOTAL_DESCUENTO comes out negative: lines of
                ' 120 and 30 give -150.
                campos_tipos = "SUM(CASE WHEN TIPO = 2 THEN -MONTO ELSE 0 END) AS TOTAL_DESCUENTO"
            Case "TOTAL_SAC"
                campos_tipos = "SUM(CASE WHEN TIPO = 3 THEN MONTO ELSE 0 END) AS TOTAL_SAC"
            Case "TOTAL_NO_REMUNERATIVO"
                campos_tipos = "SUM(CASE WHEN TIPO = 4 THEN MONTO ELSE 0 END) AS TOTAL_NO_REMUNERATIVO"
            Case "TOTAL_REDONDEO"
                campos_tipos = "SUM(CASE WHEN TIPO = 5 THEN MONTO ELSE 0 END) AS TOTAL_REDONDEO"
            Case "TOTAL_ASIGNACION_FAMILIAR"
                campos_tipos = "SUM(CASE WHEN TIPO = 6 THEN MONTO ELSE 0 END) AS TOTAL_ASIGNACION_FAMILIAR"
            Case "TOTAL_RETENCION"
                campos_tipos = "SUM(CASE WHEN TIPO = 7 THEN MONTO ELSE 0 END) AS TOTAL_RETENCION"
            Case "TOTAL_CONTRIBUCION"
                campos_tipos = "SUM(CASE WHEN TIPO = 8 THEN MONTO ELSE 0 END) AS TOTAL_CONTRIBUCION"
            Case "TOTAL_PROVISION_SAC"
                campos_tipos = "SUM(CASE WHEN TIPO = 9 THEN MONTO ELSE 0 END) AS TOTAL_PROVISION_SAC"
        End Select

        drowNewCampo = dtDatosColumna.NewRow
        drowNewCampo("campo") = drowCampo("campo")
        drowNewCampo("leyenda") = drowCampo("leyenda")
        drowNewCampo("tipo") = drowCampo("tipo")
        drowNewCampo("totaliza") = drowCampo("totaliza")
        dtDatosColumna.Rows.Add(drowNewCampo)


        ' The alias equals CAMPO, so dtColumnas.Columns(1) below, and dtOutput later, carry the
        ' descriptor's name.
        strColumnas = "SELECT LEGAJO AS CLAVE, " & campos_tipos & " " &
            "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
            "WHERE LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta " &
            "GROUP BY LEGAJO"

        Using CONN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            CONN.Open()
            ' The key list is read first so that every LEGAJO with a receipt in the range gets a
            ' row, even one with no concept lines of that TIPO.
            Using DA As New SqlClient.SqlDataAdapter(
            "SELECT LEGAJO AS CLAVE FROM LIQUIDACIONES_RECIBOS " &
            "WHERE LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta " &
            "GROUP BY LEGAJO", CONN)
                DA.SelectCommand.Parameters.AddWithValue("@desde", If(desde, ""))
                DA.SelectCommand.Parameters.AddWithValue("@hasta", If(hasta, ""))

                DA.Fill(dtColumna)
                dtColumna.PrimaryKey = New DataColumn() {dtColumna.Columns("clave")}
            End Using

            Using DA As New SqlClient.SqlDataAdapter(strColumnas, CONN)
                DA.SelectCommand.Parameters.AddWithValue("@desde", If(desde, ""))
                DA.SelectCommand.Parameters.AddWithValue("@hasta", If(hasta, ""))

                DA.Fill(dtColumnas)
                dtColumnas.PrimaryKey = New DataColumn() {dtColumnas.Columns("clave")}
            End Using


        End Using

        ' The new column copies the name and type of the aggregate. Keys missing from the totals
        ' table are set to 0 rather than left as DBNull, so column totals on the sheet add up
        ' plain numbers.
        dtColumna.Columns.Add(New DataColumn(dtColumnas.Columns(1).ColumnName, dtColumnas.Columns(1).DataType))
        For Each rowx As DataRow In dtColumna.Rows
            Dim rowt As DataRow = dtColumnas.Rows.Find(rowx("clave"))
            If Not IsNothing(rowt) Then
                rowx(1) = rowt(1)
            Else
                rowx(1) = 0
            End If
        Next

        Return dtColumna

    End Function

    ''' <summary>
    ''' Returns CLAVE plus one value per LEGAJO derived from per-type totals and payment sums. Each
    ''' of these is built by a correlated subquery over the period range, with ISNULL turning a
    ''' missing sum into 0.
    ''' </summary>
    Private Function DataTableCampoCalculado(
            drowCampo As DataRow,
            desde As String, hasta As String,
            dtDatosColumna As DataTable
        ) As DataTable
        Dim strCamposCalculados As String = ""

        Dim dtColumna As New DataTable
        Dim dtColumnas As New DataTable

        Dim strColumnas As String

        ' Unlike DataTableTotalTipo, these sums keep MONTO as stored, and the formulas below
        ' subtract TOTAL_DESCUENTO and TOTAL_RETENCION.
        Dim strTotalRemunerativo As String = "SELECT SUM(MONTO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE TIPO = 1 AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta"
        Dim strTotalDescuento As String = "SELECT SUM(MONTO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE TIPO = 2 AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta"
        Dim strTotalSac As String = "SELECT SUM(MONTO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE TIPO = 3 AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta"
        Dim strTotalNoRemunerativo As String = "SELECT SUM(MONTO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE TIPO = 4 AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta"
        Dim strTotalRedondeo As String = "SELECT SUM(MONTO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE TIPO = 5 AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta"
        Dim strTotalAsignacionFamiliar As String = "SELECT SUM(MONTO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE TIPO = 6 AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta"
        Dim strTotalRetencion As String = "SELECT SUM(MONTO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE TIPO = 7 AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta"
        Dim strTotalContribucion As String = "SELECT SUM(MONTO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE TIPO = 8 AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta"
        Dim strTotalProvisionSac As String = "SELECT SUM(MONTO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE TIPO = 9 AND LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta"
        Dim strPagosBanco As String = "ISNULL((SELECT SUM(IMPORTE) FROM LIQUIDACIONES_CR_MACRO2 WHERE LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta), 0)"
        Dim strPagosVentanilla As String = "ISNULL((SELECT SUM(IMPORTE) FROM LIQUIDACIONES_PAGOS2 WHERE LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta), 0)"
        ' strSaldo is the summed NETO of the LEGAJO's receipts in the range, minus the same two
        ' payment sums that strPagosVentanilla and strPagosBanco compute.
        Dim strSaldo As String = "ISNULL((SELECT SUM(NETO) FROM LIQUIDACIONES_RECIBOS AS LR WHERE LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta), 0) - " &
            "(ISNULL((SELECT SUM(IMPORTE) FROM LIQUIDACIONES_PAGOS2 WHERE LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta), 0) + " &
            "ISNULL((SELECT SUM(IMPORTE) FROM LIQUIDACIONES_CR_MACRO2 WHERE LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta), 0))"

        Dim strSqlSub As String = "SELECT LIQUIDACIONES_RECIBOS.LEGAJO, " &
            "ISNULL((" & strTotalRemunerativo & "), 0) AS TOTAL_REMUNERATIVO, " &
            "ISNULL((" & strTotalDescuento & "), 0) AS TOTAL_DESCUENTO, " &
            "ISNULL((" & strTotalSac & "), 0) AS TOTAL_SAC, " &
            "ISNULL((" & strTotalNoRemunerativo & "), 0) AS TOTAL_NO_REMUNERATIVO, " &
            "ISNULL((" & strTotalRedondeo & "), 0) AS TOTAL_REDONDEO, " &
            "ISNULL((" & strTotalAsignacionFamiliar & "), 0) AS TOTAL_ASIGNACION_FAMILIAR, " &
            "ISNULL((" & strTotalRetencion & "), 0) AS TOTAL_RETENCION, " &
            "ISNULL((" & strTotalContribucion & "), 0) AS TOTAL_CONTRIBUCION, " &
            "ISNULL((" & strTotalProvisionSac & "), 0) AS TOTAL_PROVISION_SAC, " &
            "ISNULL((" & strPagosBanco & "), 0) AS PAGOS_BANCO, " &
            "ISNULL((" & strPagosVentanilla & "), 0) AS PAGOS_VENTANILLA, " &
            "ISNULL((" & strSaldo & "), 0) AS SALDO " &
            "FROM LIQUIDACIONES_RECIBOS " &
            "WHERE LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta " &
            "GROUP BY LEGAJO"

        Select Case drowCampo("campo").ToString
            Case "NETO"
                ' Example: TOTAL_REMUNERATIVO 1000, TOTAL_DESCUENTO 200, TOTAL_NO_REMUNERATIVO
                ' 100, TOTAL_REDONDEO 0.5, TOTAL_ASIGNACION_FAMILIAR 50, TOTAL_RETENCION 30 and
                ' the rest 0 give 1000 - 200 + 100 + 0.5 + 50 - 30 = 920.5. COMPROMISO instead
                ' adds TOTAL_CONTRIBUCION and TOTAL_PROVISION_SAC and does not subtract
                ' TOTAL_RETENCION.
                strCamposCalculados = "TOTAL_REMUNERATIVO - TOTAL_DESCUENTO + TOTAL_SAC + TOTAL_NO_REMUNERATIVO + TOTAL_REDONDEO + TOTAL_ASIGNACION_FAMILIAR - TOTAL_RETENCION AS NETO"
            Case "COMPROMISO"
                strCamposCalculados = "TOTAL_REMUNERATIVO - TOTAL_DESCUENTO + TOTAL_SAC + TOTAL_NO_REMUNERATIVO + TOTAL_REDONDEO + TOTAL_ASIGNACION_FAMILIAR + TOTAL_CONTRIBUCION + TOTAL_PROVISION_SAC AS COMPROMISO"
            Case "PAGOS_BANCO"
                strCamposCalculados = "PAGOS_BANCO"
            Case "PAGOS_VENTANILLA"
                strCamposCalculados = "PAGOS_VENTANILLA"
            Case "SALDO"
                strCamposCalculados = "SALDO"
        End Select

        Dim drowNewCampo As DataRow = dtDatosColumna.NewRow
        drowNewCampo("campo") = drowCampo("campo")
        drowNewCampo("leyenda") = drowCampo("leyenda")
        drowNewCampo("tipo") = drowCampo("tipo")
        drowNewCampo("totaliza") = drowCampo("totaliza")
        dtDatosColumna.Rows.Add(drowNewCampo)

        ' The outer select picks a single computed column by name from the per-LEGAJO subquery.
        ' Its alias equals CAMPO, which the merge in GenerarXLSX relies on.
        strColumnas = "SELECT LEGAJO AS CLAVE, " & strCamposCalculados & " " &
            "FROM (" & strSqlSub &
            ") AS SUB_CONSULTA"

        Using CONN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            CONN.Open()
            Using DA As New SqlClient.SqlDataAdapter(
            "SELECT LEGAJO AS CLAVE FROM LIQUIDACIONES_RECIBOS " &
            "WHERE LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta " &
            "GROUP BY LEGAJO", CONN)
                DA.SelectCommand.Parameters.AddWithValue("@desde", If(desde, ""))
                DA.SelectCommand.Parameters.AddWithValue("@hasta", If(hasta, ""))

                DA.Fill(dtColumna)
                dtColumna.PrimaryKey = New DataColumn() {dtColumna.Columns("clave")}
            End Using

            Using DA As New SqlClient.SqlDataAdapter(strColumnas, CONN)
                DA.SelectCommand.Parameters.AddWithValue("@desde", If(desde, ""))
                DA.SelectCommand.Parameters.AddWithValue("@hasta", If(hasta, ""))
                DA.Fill(dtColumnas)
                dtColumnas.PrimaryKey = New DataColumn() {dtColumnas.Columns("clave")}
            End Using

        End Using

        dtColumna.Columns.Add(New DataColumn(dtColumnas.Columns(1).ColumnName, dtColumnas.Columns(1).DataType))
        For Each rowx As DataRow In dtColumna.Rows
            Dim rowt As DataRow = dtColumnas.Rows.Find(rowx("clave"))

            If Not IsNothing(rowt) Then
                rowx(1) = rowt(1)
            Else
                rowx(1) = 0
            End If
        Next

        Return dtColumna

    End Function

    ''' <summary>
    ''' Returns CLAVE plus a String column that holds the same R1C1 SUM formula for every LEGAJO.
    ''' The formula's width is the number of Double columns at the end of dtOutput when this
    ''' template row is reached. Apart from the key list, no database value is read.
    ''' </summary>
    Private Function DataTableCampoAutosuma(
            drowCampo As DataRow,
            desde As String, hasta As String,
            dtDatosColumna As DataTable,
            dtOutput As DataTable
        ) As DataTable

        Dim dtColumna As New DataTable


        Dim drow As DataRow = dtDatosColumna.NewRow
        drow("campo") = drowCampo("campo")
        drow("leyenda") = drowCampo("leyenda")
        drow("tipo") = drowCampo("tipo")
        drow("totaliza") = drowCampo("totaliza")
        dtDatosColumna.Rows.Add(drow)

        Using CONN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            CONN.Open()
            Using DA As New SqlClient.SqlDataAdapter(
            "SELECT LEGAJO AS CLAVE FROM LIQUIDACIONES_RECIBOS " &
            "WHERE LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta " &
            "GROUP BY LEGAJO", CONN)
                DA.SelectCommand.Parameters.AddWithValue("@desde", If(desde, ""))
                DA.SelectCommand.Parameters.AddWithValue("@hasta", If(hasta, ""))

                DA.Fill(dtColumna)
                dtColumna.PrimaryKey = New DataColumn() {dtColumna.Columns("clave")}
            End Using
        End Using

        ' Scans dtOutput from its last column toward column 0 and stops at the first column that
        ' is not Double. Column 0 itself is never tested.
        Dim columnas_hacia_olvidar As Integer = dtOutput.Columns.Count - 1
        While columnas_hacia_olvidar > 0
            If dtOutput.Columns(columnas_hacia_olvidar).DataType.Name <> GetType(Double).Name Then Exit While
            columnas_hacia_olvidar -= 1
        End While

        If columnas_hacia_olvidar <= dtOutput.Columns.Count Then

            ' The column is String, so the formatter applies no number format to it. The cell
            ' receives the formula text when GrabarXLSX writes the row.
            dtColumna.Columns.Add(New DataColumn(drow("campo").ToString, GetType(String)))
            For Each rowx As DataRow In dtColumna.Rows
                ' The formula sums that many cells just to the left of the cell it lands in.
                ' Example: CLAVE, NOMBRE and three Double columns give Count 5; the scan stops at
                ' NOMBRE (columnas_hacia_olvidar 1), so 5 - 1 - 1 = 3 and every employee row gets
                ' =SUM(RC[-3]:RC[-1]).
                rowx(1) = "=SUM(RC[-" & CStr(dtOutput.Columns.Count - columnas_hacia_olvidar - 1).Trim & "]:RC[-1])"
            Next

        End If

        Return dtColumna

    End Function

    Private Function DataTableMontoConcepto(
            drowCampo As DataRow,
            desde As String, hasta As String,
            dtDatosColumna As DataTable
        ) As DataTable

        Dim dtColumna As DataTable = Nothing
        Dim strSQL As String = ""

        ' Checks against the descriptors appended so far, including those added by TIPO_CONCEPTO
        ' rows such as MONTO_105, so the same concept column is never added to dtOutput twice.
        If dtDatosColumna.Select("CAMPO = '" & drowCampo("campo").ToString & "'").Count = 0 Then

            dtColumna = New DataTable
            Dim dtConcepto As New DataTable

            ' Lines of TIPO 2 are subtracted and all others added: 500 of TIPO 1 and 80 of TIPO 2
            ' under the same code give 420.
            strSQL = "SELECT LEGAJO AS CLAVE, SUM(MONTO * (CASE WHEN TIPO <> 2 THEN 1 ELSE -1 END)) AS " & IdentificadorSQL("MONTO_" & Mid(drowCampo("campo").ToString, 7)) & " " &
                     "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                     "WHERE CODIGO = @codigo AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta " &
                     "GROUP BY LEGAJO"
            Using CONN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                CONN.Open()
                Using DA As New SqlClient.SqlDataAdapter(
                "SELECT LEGAJO AS CLAVE FROM LIQUIDACIONES_RECIBOS " &
                "WHERE LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta " &
                "GROUP BY LEGAJO", CONN)
                    DA.SelectCommand.Parameters.AddWithValue("@desde", If(desde, ""))
                    DA.SelectCommand.Parameters.AddWithValue("@hasta", If(hasta, ""))

                    DA.Fill(dtColumna)
                    dtColumna.PrimaryKey = New DataColumn() {dtColumna.Columns("clave")}
                End Using

                Using DA As New SqlClient.SqlDataAdapter(strSQL, CONN)
                    DA.SelectCommand.Parameters.AddWithValue("@codigo", Mid(drowCampo("campo").ToString, 7))
                    DA.SelectCommand.Parameters.AddWithValue("@desde", If(desde, ""))
                    DA.SelectCommand.Parameters.AddWithValue("@hasta", If(hasta, ""))
                    DA.Fill(dtConcepto)
                    dtConcepto.PrimaryKey = New DataColumn() {dtConcepto.Columns("clave")}
                End Using

            End Using

            ' Keys with no lines for this code get 0, so every LEGAJO in the range has a number in
            ' the column.
            dtColumna.Columns.Add(New DataColumn(dtConcepto.Columns(1).ColumnName, dtConcepto.Columns(1).DataType))
            For Each rowx As DataRow In dtColumna.Rows
                Dim rowt As DataRow = dtConcepto.Rows.Find(rowx("clave"))
                If Not IsNothing(rowt) Then
                    rowx(1) = rowt(1)
                Else
                    rowx(1) = 0
                End If
            Next
        End If

        ' The descriptor is appended after the duplicate check, so the check does not match the
        ' row being added.
        Dim drow As DataRow = dtDatosColumna.NewRow
        drow("campo") = drowCampo("campo")
        drow("leyenda") = drowCampo("leyenda")
        drow("tipo") = drowCampo("tipo")
        drow("totaliza") = drowCampo("totaliza")
        dtDatosColumna.Rows.Add(drow)


        Return dtColumna
    End Function

    ''' <summary>
    ''' Follows the same flow as DataTableMontoConcepto, but for SUM(IMPORTE) with no sign
    ''' adjustment by TIPO. The prefix IMPORTE_ has eight characters, so Mid from 9 yields the code:
    ''' IMPORTE_105 queries code 105.
    ''' </summary>
    Private Function DataTableImporteConcepto(
            drowCampo As DataRow,
            desde As String, hasta As String,
            dtDatosColumna As DataTable
        ) As DataTable

        Dim dtColumna As DataTable = Nothing
        Dim strSQL As String = ""

        If dtDatosColumna.Select("CAMPO = '" & drowCampo("campo").ToString & "'").Count = 0 Then

            dtColumna = New DataTable
            Dim dtConcepto As New DataTable

            strSQL = "SELECT LEGAJO AS CLAVE, SUM(IMPORTE) AS " & IdentificadorSQL("IMPORTE_" & Mid(drowCampo("campo").ToString, 9)) & " " &
                    "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                    "WHERE CODIGO = @codigo AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta " &
                    "GROUP BY LEGAJO"

            Using CONN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                CONN.Open()
                Using DA As New SqlClient.SqlDataAdapter(
                "SELECT LEGAJO AS CLAVE FROM LIQUIDACIONES_RECIBOS " &
                "WHERE LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta " &
                "GROUP BY LEGAJO", CONN)
                    DA.SelectCommand.Parameters.AddWithValue("@desde", If(desde, ""))
                    DA.SelectCommand.Parameters.AddWithValue("@hasta", If(hasta, ""))
                    DA.Fill(dtColumna)
                    dtColumna.PrimaryKey = New DataColumn() {dtColumna.Columns("clave")}
                End Using

                Using DA As New SqlClient.SqlDataAdapter(strSQL, CONN)
                    DA.SelectCommand.Parameters.AddWithValue("@codigo", Mid(drowCampo("campo").ToString, 9))
                    DA.SelectCommand.Parameters.AddWithValue("@desde", If(desde, ""))
                    DA.SelectCommand.Parameters.AddWithValue("@hasta", If(hasta, ""))
                    DA.Fill(dtConcepto)
                    dtConcepto.PrimaryKey = New DataColumn() {dtConcepto.Columns("clave")}
                End Using

                ' The column is added before the Using block ends, but it only needs the already
                ' filled dtConcepto, so its position has no effect on the result.
                dtColumna.Columns.Add(New DataColumn(dtConcepto.Columns(1).ColumnName, dtConcepto.Columns(1).DataType))

            End Using

            For Each rowx As DataRow In dtColumna.Rows
                Dim rowt As DataRow = dtConcepto.Rows.Find(rowx("clave"))
                If Not IsNothing(rowt) Then
                    rowx(1) = rowt(1)
                Else
                    rowx(1) = 0
                End If
            Next

        End If

        Dim drow As DataRow = dtDatosColumna.NewRow
        drow("campo") = drowCampo("campo")
        drow("leyenda") = drowCampo("leyenda")
        drow("tipo") = drowCampo("tipo")
        drow("totaliza") = drowCampo("totaliza")
        dtDatosColumna.Rows.Add(drow)

        Return dtColumna
    End Function

    ''' <summary>
    ''' Same flow for SUM(PORCENTAJE). PORCENTAJE_ has eleven characters, so Mid from 12 yields the
    ''' code. Percentages are summed across lines and periods, so a LEGAJO with 10 in each of three
    ''' periods shows 30.
    ''' </summary>
    Private Function DataTablePorcentajeConcepto(
            drowCampo As DataRow,
            desde As String, hasta As String,
            dtDatosColumna As DataTable
        ) As DataTable

        Dim dtColumna As DataTable = Nothing
        Dim strSQL As String = ""

        If dtDatosColumna.Select("CAMPO = '" & drowCampo("campo").ToString & "'").Count = 0 Then

            dtColumna = New DataTable
            Dim dtConcepto As New DataTable

            strSQL = "SELECT LEGAJO AS CLAVE, SUM(PORCENTAJE) AS " & IdentificadorSQL("PORCENTAJE_" & Mid(drowCampo("campo").ToString, 12)) & " " &
                        "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                        "WHERE CODIGO = @codigo AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta " &
                        "GROUP BY LEGAJO"

            Using CONN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                CONN.Open()
                Using DA As New SqlClient.SqlDataAdapter(
                    "SELECT LEGAJO AS CLAVE FROM LIQUIDACIONES_RECIBOS " &
                    "WHERE LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta " &
                    "GROUP BY LEGAJO", CONN)
                    DA.SelectCommand.Parameters.AddWithValue("@desde", If(desde, ""))
                    DA.SelectCommand.Parameters.AddWithValue("@hasta", If(hasta, ""))
                    DA.Fill(dtColumna)
                    dtColumna.PrimaryKey = New DataColumn() {dtColumna.Columns("clave")}
                End Using

                Using DA As New SqlClient.SqlDataAdapter(strSQL, CONN)
                    DA.SelectCommand.Parameters.AddWithValue("@codigo", Mid(drowCampo("campo").ToString, 12))
                    DA.SelectCommand.Parameters.AddWithValue("@desde", If(desde, ""))
                    DA.SelectCommand.Parameters.AddWithValue("@hasta", If(hasta, ""))
                    DA.Fill(dtConcepto)
                    dtConcepto.PrimaryKey = New DataColumn() {dtConcepto.Columns("clave")}
                End Using

            End Using

            dtColumna.Columns.Add(New DataColumn(dtConcepto.Columns(1).ColumnName, dtConcepto.Columns(1).DataType))

            For Each rowx As DataRow In dtColumna.Rows
                Dim rowt As DataRow = dtConcepto.Rows.Find(rowx("clave"))
                If Not IsNothing(rowt) Then
                    rowx(1) = rowt(1)
                Else
                    rowx(1) = 0
                End If
            Next

        End If

        Dim drow As DataRow = dtDatosColumna.NewRow
        drow("campo") = drowCampo("campo")
        drow("leyenda") = drowCampo("leyenda")
        drow("tipo") = drowCampo("tipo")
        drow("totaliza") = drowCampo("totaliza")
        dtDatosColumna.Rows.Add(drow)


        Return dtColumna
    End Function

    ''' <summary>
    ''' Same flow for SUM(PRECIO). PRECIO_ has seven characters, so Mid from 8 yields the code.
    ''' Prices are summed across periods the same way percentages are.
    ''' </summary>
    Private Function DataTablePrecioConcepto(
            drowCampo As DataRow,
            desde As String, hasta As String,
            dtDatosColumna As DataTable
        ) As DataTable


        Dim dtColumna As DataTable = Nothing
        Dim strSQL As String = ""

        If dtDatosColumna.Select("CAMPO = '" & drowCampo("campo").ToString & "'").Count = 0 Then

            dtColumna = New DataTable
            Dim dtConcepto As New DataTable

            strSQL = "SELECT LEGAJO AS CLAVE, SUM(PRECIO) AS " & IdentificadorSQL("PRECIO_" & Mid(drowCampo("campo").ToString, 8)) & " " &
            "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
            "WHERE CODIGO = @codigo AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta " &
            "GROUP BY LEGAJO"

            Using CONN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                CONN.Open()
                Using DA As New SqlClient.SqlDataAdapter(
                    "SELECT LEGAJO AS CLAVE FROM LIQUIDACIONES_RECIBOS " &
                    "WHERE LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta " &
                    "GROUP BY LEGAJO", CONN)
                    DA.SelectCommand.Parameters.AddWithValue("@desde", If(desde, ""))
                    DA.SelectCommand.Parameters.AddWithValue("@hasta", If(hasta, ""))
                    DA.Fill(dtColumna)
                    dtColumna.PrimaryKey = New DataColumn() {dtColumna.Columns("clave")}
                End Using

                Using DA As New SqlClient.SqlDataAdapter(strSQL, CONN)
                    DA.SelectCommand.Parameters.AddWithValue("@codigo", Mid(drowCampo("campo").ToString, 8))
                    DA.SelectCommand.Parameters.AddWithValue("@desde", If(desde, ""))
                    DA.SelectCommand.Parameters.AddWithValue("@hasta", If(hasta, ""))
                    DA.Fill(dtConcepto)
                    dtConcepto.PrimaryKey = New DataColumn() {dtConcepto.Columns("clave")}
                End Using

            End Using

            dtColumna.Columns.Add(New DataColumn(dtConcepto.Columns(1).ColumnName, dtConcepto.Columns(1).DataType))

            For Each rowx As DataRow In dtColumna.Rows
                Dim rowt As DataRow = dtConcepto.Rows.Find(rowx("clave"))
                If Not IsNothing(rowt) Then
                    rowx(1) = rowt(1)
                Else
                    rowx(1) = 0
                End If
            Next
        End If

        Dim drow As DataRow = dtDatosColumna.NewRow
        drow("campo") = drowCampo("campo")
        drow("leyenda") = drowCampo("leyenda")
        drow("tipo") = drowCampo("tipo")
        drow("totaliza") = drowCampo("totaliza")
        dtDatosColumna.Rows.Add(drow)

        Return dtColumna
    End Function

    ''' <summary>
    ''' Same flow for SUM(CANTIDAD). CANTIDAD_ has nine characters, so Mid from 10 yields the code:
    ''' CANTIDAD_7 queries code 7.
    ''' </summary>
    Private Function DataTableCantidadConcepto(
            drowCampo As DataRow,
            desde As String, hasta As String,
            dtDatosColumna As DataTable
        ) As DataTable

        Dim dtColumna As DataTable = Nothing
        Dim strSQL As String = ""

        If dtDatosColumna.Select("CAMPO = '" & drowCampo("campo").ToString & "'").Count = 0 Then

            dtColumna = New DataTable
            Dim dtConcepto As New DataTable

            strSQL = "SELECT LEGAJO AS CLAVE, SUM(CANTIDAD) AS " & IdentificadorSQL("CANTIDAD_" & Mid(drowCampo("campo").ToString, 10)) & " " &
            "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
            "WHERE CODIGO = @codigo AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta " &
            "GROUP BY LEGAJO"

            Using CONN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                CONN.Open()
                Using DA As New SqlClient.SqlDataAdapter(
                    "SELECT LEGAJO AS CLAVE FROM LIQUIDACIONES_RECIBOS " &
                    "WHERE LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta " &
                    "GROUP BY LEGAJO", CONN)
                    DA.SelectCommand.Parameters.AddWithValue("@desde", If(desde, ""))
                    DA.SelectCommand.Parameters.AddWithValue("@hasta", If(hasta, ""))
                    DA.Fill(dtColumna)
                    dtColumna.PrimaryKey = New DataColumn() {dtColumna.Columns("clave")}
                End Using

                Using DA As New SqlClient.SqlDataAdapter(strSQL, CONN)
                    DA.SelectCommand.Parameters.AddWithValue("@codigo", Mid(drowCampo("campo").ToString, 10))
                    DA.SelectCommand.Parameters.AddWithValue("@desde", If(desde, ""))
                    DA.SelectCommand.Parameters.AddWithValue("@hasta", If(hasta, ""))
                    DA.Fill(dtConcepto)
                    dtConcepto.PrimaryKey = New DataColumn() {dtConcepto.Columns("clave")}
                End Using

            End Using

            dtColumna.Columns.Add(New DataColumn(dtConcepto.Columns(1).ColumnName, dtConcepto.Columns(1).DataType))

            For Each rowx As DataRow In dtColumna.Rows
                Dim rowt As DataRow = dtConcepto.Rows.Find(rowx("clave"))
                If Not IsNothing(rowt) Then
                    rowx(1) = rowt(1)
                Else
                    rowx(1) = 0
                End If
            Next
        End If

        Dim drow As DataRow = dtDatosColumna.NewRow
        drow("campo") = drowCampo("campo")
        drow("leyenda") = drowCampo("leyenda")
        drow("tipo") = drowCampo("tipo")
        drow("totaliza") = drowCampo("totaliza")
        dtDatosColumna.Rows.Add(drow)

        Return dtColumna
    End Function

    ''' <summary>
    ''' Expands one template row into several columns. For every concept code of the TIPO chosen by
    ''' CAMPO that appears in the range, it adds one column per selected measure, named measure,
    ''' underscore, code, for example MONTO_105 and CANTIDAD_105. Codes are processed in ascending
    ''' order, which fixes their sheet column order, and each code runs its own query on a new
    ''' connection.
    ''' </summary>
    Private Function DataTableTipoConcepto(drowCampo As DataRow, desde As String, hasta As String, dtDatosColumna As DataTable) As DataTable

        Dim dtColumna As New DataTable
        Dim strColumnas As String = ""
        Dim dtCodigo As DataTable

        Using CONN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            CONN.Open()
            Using DA As New SqlClient.SqlDataAdapter(
            "SELECT LEGAJO AS CLAVE FROM LIQUIDACIONES_RECIBOS " &
            "WHERE LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta " &
            "GROUP BY LEGAJO", CONN)
                DA.SelectCommand.Parameters.AddWithValue("@desde", If(desde, ""))
                DA.SelectCommand.Parameters.AddWithValue("@hasta", If(hasta, ""))

                DA.Fill(dtColumna)
                dtColumna.PrimaryKey = New DataColumn() {dtColumna.Columns("clave")}
            End Using
        End Using

        ' The measure flags come from the TIPO_CONCEPTO attributes read by DecodificarXML. At
        ' least one must be set: with none, strColumnas is empty, Left receives a negative length
        ' and throws.
        If drowCampo("monto") Then
            strColumnas &= "SUM(MONTO * (CASE WHEN TIPO <> 2 THEN 1 ELSE -1 END)) AS MONTO, "
        End If
        If drowCampo("importe") Then
            strColumnas &= "SUM(IMPORTE) AS IMPORTE, "
        End If
        If drowCampo("porcentaje") Then
            strColumnas &= "SUM(PORCENTAJE) AS PORCENTAJE, "
        End If
        If drowCampo("precio") Then
            strColumnas &= "SUM(PRECIO) AS PRECIO, "
        End If
        If drowCampo("cantidad") Then
            strColumnas &= "SUM(CANTIDAD) AS CANTIDAD, "
        End If
        strColumnas = Left(strColumnas, strColumnas.Length - 2)


        dtCodigo = New DataTable

        ' CAMPO selects the concept TIPO, from 1 for TIPO_REMUNERATIVO through 11 for TIPO_OTRO.
        ' Any other CAMPO leaves dtCodigo without rows, so only CLAVE is returned and no
        ' descriptor is added.
        Select Case drowCampo("campo").ToString
            Case "TIPO_REMUNERATIVO"
                Using CONN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    CONN.Open()
                    Using DA As New SqlClient.SqlDataAdapter(
                "SELECT CODIGO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                "WHERE TIPO = 1 AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta " &
                "GROUP BY CODIGO ORDER BY CODIGO", CONN)
                        DA.SelectCommand.Parameters.AddWithValue("@desde", If(desde, ""))
                        DA.SelectCommand.Parameters.AddWithValue("@hasta", If(hasta, ""))

                        DA.Fill(dtCodigo)
                    End Using
                End Using
            Case "TIPO_DESCUENTO"
                Using CONN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    CONN.Open()
                    Using DA As New SqlClient.SqlDataAdapter(
                "SELECT CODIGO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                "WHERE TIPO = 2 AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta " &
                "GROUP BY CODIGO ORDER BY CODIGO", CONN)
                        DA.SelectCommand.Parameters.AddWithValue("@desde", If(desde, ""))
                        DA.SelectCommand.Parameters.AddWithValue("@hasta", If(hasta, ""))

                        DA.Fill(dtCodigo)
                    End Using
                End Using
            Case "TIPO_SAC"
                Using CONN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    CONN.Open()
                    Using DA As New SqlClient.SqlDataAdapter(
                "SELECT CODIGO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                "WHERE TIPO = 3 AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta " &
                "GROUP BY CODIGO ORDER BY CODIGO", CONN)
                        DA.SelectCommand.Parameters.AddWithValue("@desde", If(desde, ""))
                        DA.SelectCommand.Parameters.AddWithValue("@hasta", If(hasta, ""))

                        DA.Fill(dtCodigo)
                    End Using
                End Using
            Case "TIPO_NO_REMUNERATIVO"
                Using CONN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    CONN.Open()
                    Using DA As New SqlClient.SqlDataAdapter(
                "SELECT CODIGO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                "WHERE TIPO = 4 AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta " &
                "GROUP BY CODIGO ORDER BY CODIGO", CONN)
                        DA.SelectCommand.Parameters.AddWithValue("@desde", If(desde, ""))
                        DA.SelectCommand.Parameters.AddWithValue("@hasta", If(hasta, ""))

                        DA.Fill(dtCodigo)
                    End Using
                End Using
            Case "TIPO_REDONDEO"
                Using CONN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    CONN.Open()
                    Using DA As New SqlClient.SqlDataAdapter(
                "SELECT CODIGO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                "WHERE TIPO = 5 AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta " &
                "GROUP BY CODIGO ORDER BY CODIGO", CONN)
                        DA.SelectCommand.Parameters.AddWithValue("@desde", If(desde, ""))
                        DA.SelectCommand.Parameters.AddWithValue("@hasta", If(hasta, ""))

                        DA.Fill(dtCodigo)
                    End Using
                End Using
            Case "TIPO_ASIGNACION_FAMILIAR"
                Using CONN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    CONN.Open()
                    Using DA As New SqlClient.SqlDataAdapter(
                "SELECT CODIGO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                "WHERE TIPO = 6 AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta " &
                "GROUP BY CODIGO ORDER BY CODIGO", CONN)
                        DA.SelectCommand.Parameters.AddWithValue("@desde", If(desde, ""))
                        DA.SelectCommand.Parameters.AddWithValue("@hasta", If(hasta, ""))

                        DA.Fill(dtCodigo)
                    End Using
                End Using
            Case "TIPO_RETENCION"
                Using CONN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    CONN.Open()
                    Using DA As New SqlClient.SqlDataAdapter(
                "SELECT CODIGO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                "WHERE TIPO = 7 AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta " &
                "GROUP BY CODIGO ORDER BY CODIGO", CONN)
                        DA.SelectCommand.Parameters.AddWithValue("@desde", If(desde, ""))
                        DA.SelectCommand.Parameters.AddWithValue("@hasta", If(hasta, ""))

                        DA.Fill(dtCodigo)
                    End Using
                End Using
            Case "TIPO_CONTRIBUCION"
                Using CONN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    CONN.Open()
                    Using DA As New SqlClient.SqlDataAdapter(
                "SELECT CODIGO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                "WHERE TIPO = 8 AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta " &
                "GROUP BY CODIGO ORDER BY CODIGO", CONN)
                        DA.SelectCommand.Parameters.AddWithValue("@desde", If(desde, ""))
                        DA.SelectCommand.Parameters.AddWithValue("@hasta", If(hasta, ""))

                        DA.Fill(dtCodigo)
                    End Using
                End Using
            Case "TIPO_PROVISION_SAC"
                Using CONN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    CONN.Open()
                    Using DA As New SqlClient.SqlDataAdapter(
                "SELECT CODIGO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                "WHERE TIPO = 9 AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta " &
                "GROUP BY CODIGO ORDER BY CODIGO", CONN)
                        DA.SelectCommand.Parameters.AddWithValue("@desde", If(desde, ""))
                        DA.SelectCommand.Parameters.AddWithValue("@hasta", If(hasta, ""))

                        DA.Fill(dtCodigo)
                    End Using
                End Using
            Case "TIPO_NETO"
                Using CONN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    CONN.Open()
                    Using DA As New SqlClient.SqlDataAdapter(
                "SELECT CODIGO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                "WHERE TIPO = 10 AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta " &
                "GROUP BY CODIGO ORDER BY CODIGO", CONN)
                        DA.SelectCommand.Parameters.AddWithValue("@desde", If(desde, ""))
                        DA.SelectCommand.Parameters.AddWithValue("@hasta", If(hasta, ""))

                        DA.Fill(dtCodigo)
                    End Using
                End Using
            Case "TIPO_OTRO"
                Using CONN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    CONN.Open()
                    Using DA As New SqlClient.SqlDataAdapter(
                "SELECT CODIGO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                "WHERE TIPO = 11 AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta " &
                "GROUP BY CODIGO ORDER BY CODIGO", CONN)
                        DA.SelectCommand.Parameters.AddWithValue("@desde", If(desde, ""))
                        DA.SelectCommand.Parameters.AddWithValue("@hasta", If(hasta, ""))

                        DA.Fill(dtCodigo)
                    End Using
                End Using
        End Select

        For Each rowCodigo As DataRow In dtCodigo.Rows
            Dim strSqlColumnas As String = "SELECT LEGAJO AS CLAVE, " & strColumnas & " " &
                "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                "WHERE CODIGO = @codigo AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(ANIO) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta " &
                "GROUP BY LEGAJO"

            ' A fresh table per code holds that code's per-LEGAJO aggregates, keyed by CLAVE for
            ' the lookup below.
            Dim dtColumnas As New DataTable
            Using CONN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                CONN.Open()
                Using DA As New SqlClient.SqlDataAdapter(strSqlColumnas, CONN)
                    DA.SelectCommand.Parameters.AddWithValue("@codigo", rowCodigo("codigo"))
                    DA.SelectCommand.Parameters.AddWithValue("@desde", If(desde, ""))
                    DA.SelectCommand.Parameters.AddWithValue("@hasta", If(hasta, ""))
                    DA.Fill(dtColumnas)
                    dtColumnas.PrimaryKey = New DataColumn() {dtColumnas.Columns("clave")}
                End Using
            End Using

            For j As Integer = 1 To dtColumnas.Columns.Count - 1
                ' A column already described by an earlier template row, such as a MONTO_CONCEPTO
                ' for the same code, is not added again. The Contains checks below then skip
                ' filling it.
                If dtDatosColumna.Select("CAMPO = '" & dtColumnas.Columns(j).ColumnName & "_" & rowCodigo("codigo").ToString & "'").Count = 0 Then
                    dtColumna.Columns.Add(New DataColumn(dtColumnas.Columns(j).ColumnName & "_" & rowCodigo("codigo").ToString, dtColumnas.Columns(j).DataType))
                End If
            Next

            ' Every key gets a value in each new column: the aggregate when the LEGAJO has lines
            ' for this code, and 0 otherwise.
            For Each rowx As DataRow In dtColumna.Rows
                Dim rowt As DataRow = dtColumnas.Rows.Find(rowx("clave"))
                If Not IsNothing(rowt) Then
                    For j As Integer = 1 To dtColumnas.Columns.Count - 1
                        If dtColumna.Columns.Contains(dtColumnas.Columns(j).ColumnName & "_" & rowCodigo("codigo").ToString) Then
                            rowx(dtColumnas.Columns(j).ColumnName & "_" & rowCodigo("codigo").ToString) = rowt(j)
                        End If
                    Next
                Else
                    For j As Integer = 1 To dtColumnas.Columns.Count - 1
                        If dtColumna.Columns.Contains(dtColumnas.Columns(j).ColumnName & "_" & rowCodigo("codigo").ToString) Then
                            rowx(dtColumnas.Columns(j).ColumnName & "_" & rowCodigo("codigo").ToString) = 0
                        End If
                    Next
                End If
            Next

            ' Each descriptor takes CAMPO, a caption made of the code, its description from
            ' oCONCEPTOS and the measure in brackets, and TOTALIZA from the matching per-measure
            ' flag. TIPO is left empty, so GrabarXLSX_CalcularTotalesFila treats these columns as
            ' summable.
            For j As Integer = 1 To dtColumnas.Columns.Count - 1
                Dim drow As DataRow = dtDatosColumna.NewRow
                drow("campo") = dtColumnas.Columns(j).ColumnName & "_" & rowCodigo("codigo").ToString
                ' CInt requires each concept code to be numeric.
                drow("leyenda") = rowCodigo("codigo").ToString & " - " & oCONCEPTOS.SELECT_DESCRIPCION(CInt(rowCodigo("codigo"))) & " - " & "[" & dtColumnas.Columns(j).ColumnName & "]"

                Select Case dtColumnas.Columns(j).ColumnName
                    Case "MONTO"
                        drow("totaliza") = drowCampo("totaliza_monto")
                    Case "IMPORTE"
                        drow("totaliza") = drowCampo("totaliza_importe")
                    Case "PORCENTAJE"
                        drow("totaliza") = drowCampo("totaliza_porcentaje")
                    Case "PRECIO"
                        drow("totaliza") = drowCampo("totaliza_precio")
                    Case "CANTIDAD"
                        drow("totaliza") = drowCampo("totaliza_cantidad")
                End Select

                dtDatosColumna.Rows.Add(drow)
            Next

        Next


        Return dtColumna

    End Function

    ''' <summary>
    ''' With XmlResolver set to Nothing, external DTDs or entities referenced by the file are not
    ''' fetched during Load.
    ''' </summary>
    Public Sub LoadArchivoXML(pPath As String)
        Dim DocX As New Xml.XmlDocument
        DocX.XmlResolver = Nothing
        DocX.Load(pPath)
        DecodificarXML(DocX)
    End Sub
    Public Sub LoadCadenaXML(CadenaXML As String)
        Dim DocX As New Xml.XmlDocument
        ' Same loading rule as LoadArchivoXML, but for XML already held in a string.
        DocX.XmlResolver = Nothing
        DocX.LoadXml(CadenaXML)
        DecodificarXML(DocX)
    End Sub

    ''' <summary>
    ''' Reads the template by child position, not by element name, so the document must list its
    ''' elements in exactly the order CodigoXML writes them. The previous template rows are cleared
    ''' first. A missing PLANTILLA_XLSX root leaves nodo as Nothing, and the reads that follow
    ''' throw.
    ''' </summary>
    Private Sub DecodificarXML(DocX As Xml.XmlDocument)

        dtColumnas.Rows.Clear()

        Dim nodo As Xml.XmlNode

        nodo = DocX.SelectSingleNode("PLANTILLA_XLSX")

        Dim version As String
        version = nodo.ChildNodes(0).InnerText
        titulo1 = nodo.ChildNodes(1).InnerText
        titulo2 = nodo.ChildNodes(2).InnerText
        titulo3 = nodo.ChildNodes(3).InnerText
        ' Short.Parse rejects text outside -32768 to 32767 or with non-digit characters.
        ' tamano_papel, tipo_ajuste and the fit counts are read through Short even though the
        ' fields are Integer.
        orientacion = Short.Parse(nodo.ChildNodes(4).InnerText)
        tamano_papel = Short.Parse(nodo.ChildNodes(5).InnerText)
        tipo_ajuste = Short.Parse(nodo.ChildNodes(6).InnerText)
        ' Val pairs with Str in CodigoXML. Str(100) writes 100 with a leading space and uses a
        ' period as the decimal separator, and Val reads it back as 100 whatever the regional
        ' settings.
        ajustar_porcentaje = Val(nodo.ChildNodes(7).InnerText)
        ajustar_ancho = Short.Parse(nodo.ChildNodes(8).InnerText)
        ajustar_largo = Short.Parse(nodo.ChildNodes(9).InnerText)
        fuente = nodo.ChildNodes(10).InnerText
        ' Decimal.Parse and Boolean.Parse read what ToString wrote. Decimal uses the current
        ' culture on both sides, and Boolean accepts the True and False text that ToString
        ' produces.
        tamano_fuente = Decimal.Parse(nodo.ChildNodes(11).InnerText)
        sombrear_titulos_columna = Boolean.Parse(nodo.ChildNodes(12).InnerText)
        sombrear_intercalado = Boolean.Parse(nodo.ChildNodes(13).InnerText)
        sombrear_totales_columna = Boolean.Parse(nodo.ChildNodes(14).InnerText)
        separar_columnas_lineas = Boolean.Parse(nodo.ChildNodes(15).InnerText)
        separar_filas_lineas = Boolean.Parse(nodo.ChildNodes(16).InnerText)
        CampoOrderBy = nodo.ChildNodes(17).InnerText
        CampoGroupBy = nodo.ChildNodes(18).InnerText
        filtro = nodo.ChildNodes(19).InnerText
        totales_fila = Boolean.Parse(nodo.ChildNodes(20).InnerText)

        ' Child 21 is COLUMNAS. Each COLUMNA child lists CAMPO, LEYENDA, TIPO and TOTALIZA in that
        ' order.
        Dim col As Xml.XmlNode = nodo.ChildNodes(21)
        For i As Integer = 0 To col.ChildNodes.Count - 1

            Dim nuevaFila As DataRow = dtColumnas.NewRow
            nuevaFila("campo") = col.ChildNodes(i).ChildNodes(0).InnerText
            nuevaFila("leyenda") = col.ChildNodes(i).ChildNodes(1).InnerText
            nuevaFila("tipo") = col.ChildNodes(i).ChildNodes(2).InnerText
            ' The text goes into a Boolean column, so the DataRow converts True or False text.
            ' Empty or other text throws.
            nuevaFila("totaliza") = col.ChildNodes(i).ChildNodes(3).InnerText

            ' Only TIPO_CONCEPTO columns carry the ten measure and total flags, as attributes of
            ' their CAMPO element. Each attribute must exist, because a missing one makes
            ' Attributes(...) return Nothing. Other rows keep DBNull in those flag columns.
            If col.ChildNodes(i).ChildNodes(2).InnerText = "TIPO_CONCEPTO" Then

                nuevaFila("monto") = CBool(col.ChildNodes(i).ChildNodes(0).Attributes("MONTO").InnerText)
                nuevaFila("importe") = CBool(col.ChildNodes(i).ChildNodes(0).Attributes("IMPORTE").InnerText)
                nuevaFila("porcentaje") = CBool(col.ChildNodes(i).ChildNodes(0).Attributes("PORCENTAJE").InnerText)
                nuevaFila("precio") = CBool(col.ChildNodes(i).ChildNodes(0).Attributes("PRECIO").InnerText)
                nuevaFila("cantidad") = CBool(col.ChildNodes(i).ChildNodes(0).Attributes("CANTIDAD").InnerText)

                nuevaFila("totaliza_monto") = CBool(col.ChildNodes(i).ChildNodes(0).Attributes("TOTALIZA_MONTO").InnerText)
                nuevaFila("totaliza_importe") = CBool(col.ChildNodes(i).ChildNodes(0).Attributes("TOTALIZA_IMPORTE").InnerText)
                nuevaFila("totaliza_porcentaje") = CBool(col.ChildNodes(i).ChildNodes(0).Attributes("TOTALIZA_PORCENTAJE").InnerText)
                nuevaFila("totaliza_precio") = CBool(col.ChildNodes(i).ChildNodes(0).Attributes("TOTALIZA_PRECIO").InnerText)
                nuevaFila("totaliza_cantidad") = CBool(col.ChildNodes(i).ChildNodes(0).Attributes("TOTALIZA_CANTIDAD").InnerText)
            End If
            ' The CAMPO primary key makes Rows.Add throw if the same field appears twice in the
            ' document.
            dtColumnas.Rows.Add(nuevaFila)
        Next

    End Sub

    ''' <summary>
    ''' Writes the current settings and template to pPath in the layout that LoadArchivoXML reads
    ''' back.
    ''' </summary>
    Public Sub GrabarXML(pPath As String)
        CodigoXML().Save(pPath)
    End Sub

    ''' <summary>
    ''' Serializes the current settings and template into a PLANTILLA_XLSX element. Its children
    ''' follow the fixed order that DecodificarXML reads by position: VERSION, three titles, page
    ''' and font options, shading and line flags, ORDEN, GRUPO, FILTRO, TOTALES_FILA, then COLUMNAS
    ''' as child 21. Adding or reordering elements here requires the same change to the reader's
    ''' indices.
    ''' </summary>
    Public Function CodigoXML() As Xml.XmlDocument

        Dim XMLDocument As New Xml.XmlDocument
        Dim nodo As Xml.XmlElement
        Dim nodo2 As Xml.XmlElement
        Dim i As Integer

        nodo = XMLDocument.CreateElement("PLANTILLA_XLSX")

        nodo2 = XMLDocument.CreateElement("VERSION")
        nodo2.AppendChild(XMLDocument.CreateTextNode("1"))
        nodo.AppendChild(nodo2)

        nodo2 = XMLDocument.CreateElement("TITULO1")
        nodo2.AppendChild(XMLDocument.CreateTextNode(titulo1))
        nodo.AppendChild(nodo2)

        nodo2 = XMLDocument.CreateElement("TITULO2")
        nodo2.AppendChild(XMLDocument.CreateTextNode(titulo2))
        nodo.AppendChild(nodo2)

        nodo2 = XMLDocument.CreateElement("TITULO3")
        nodo2.AppendChild(XMLDocument.CreateTextNode(titulo3))
        nodo.AppendChild(nodo2)

        Dim [xor] As Xml.XmlElement = XMLDocument.CreateElement("ORIENTACION")
        [xor].AppendChild(XMLDocument.CreateTextNode(orientacion.ToString))
        nodo.AppendChild([xor])

        Dim tpa As Xml.XmlElement = XMLDocument.CreateElement("TAMANO_PAPEL")
        tpa.AppendChild(XMLDocument.CreateTextNode(tamano_papel.ToString))
        nodo.AppendChild(tpa)

        Dim tia As Xml.XmlElement = XMLDocument.CreateElement("TIPO_AJUSTE")
        tia.AppendChild(XMLDocument.CreateTextNode(tipo_ajuste.ToString))
        nodo.AppendChild(tia)

        Dim ap As Xml.XmlElement = XMLDocument.CreateElement("AJUSTAR_PORCENTAJE")
        ' Str, unlike ToString, writes a period decimal separator regardless of the current
        ' culture, which matches Val on reading.
        ap.AppendChild(XMLDocument.CreateTextNode(Str(ajustar_porcentaje)))
        nodo.AppendChild(ap)

        Dim aa As Xml.XmlElement = XMLDocument.CreateElement("AJUSTAR_ANCHO")
        aa.AppendChild(XMLDocument.CreateTextNode(ajustar_ancho.ToString))
        nodo.AppendChild(aa)

        Dim al As Xml.XmlElement = XMLDocument.CreateElement("AJUSTAR_LARGO")
        al.AppendChild(XMLDocument.CreateTextNode(ajustar_largo.ToString))
        nodo.AppendChild(al)

        Dim fu As Xml.XmlElement = XMLDocument.CreateElement("FUENTE")
        fu.AppendChild(XMLDocument.CreateTextNode(fuente))
        nodo.AppendChild(fu)

        Dim tf As Xml.XmlElement = XMLDocument.CreateElement("TAMANO_FUENTE")
        tf.AppendChild(XMLDocument.CreateTextNode(tamano_fuente.ToString))
        nodo.AppendChild(tf)

        Dim stc As Xml.XmlElement = XMLDocument.CreateElement("SOMBREAR_TITULOS")
        stc.AppendChild(XMLDocument.CreateTextNode(sombrear_titulos_columna.ToString))
        nodo.AppendChild(stc)

        Dim si As Xml.XmlElement = XMLDocument.CreateElement("SOMBREAR_INTERCALADO")
        si.AppendChild(XMLDocument.CreateTextNode(sombrear_intercalado.ToString))
        nodo.AppendChild(si)

        Dim stcol As Xml.XmlElement = XMLDocument.CreateElement("SOMBREAR_TOTALES_COLUMNA")
        stcol.AppendChild(XMLDocument.CreateTextNode(sombrear_totales_columna.ToString))
        nodo.AppendChild(stcol)

        Dim scl As Xml.XmlElement = XMLDocument.CreateElement("SEPARAR_COLUMNAS_LINEAS")
        scl.AppendChild(XMLDocument.CreateTextNode(separar_columnas_lineas.ToString))
        nodo.AppendChild(scl)

        Dim sfl As Xml.XmlElement = XMLDocument.CreateElement("SEPARAR_FILAS_LINEAS")
        sfl.AppendChild(XMLDocument.CreateTextNode(separar_filas_lineas.ToString))
        nodo.AppendChild(sfl)

        Dim xorden As Xml.XmlElement = XMLDocument.CreateElement("ORDEN")
        xorden.AppendChild(XMLDocument.CreateTextNode(CampoOrderBy))
        nodo.AppendChild(xorden)

        Dim xgrupo As Xml.XmlElement = XMLDocument.CreateElement("GRUPO")
        xgrupo.AppendChild(XMLDocument.CreateTextNode(CampoGroupBy))
        nodo.AppendChild(xgrupo)

        Dim xfiltro As Xml.XmlElement = XMLDocument.CreateElement("FILTRO")
        xfiltro.AppendChild(XMLDocument.CreateTextNode(filtro))
        nodo.AppendChild(xfiltro)

        Dim xtotales As Xml.XmlElement = XMLDocument.CreateElement("TOTALES_FILA")
        xtotales.AppendChild(XMLDocument.CreateTextNode(totales_fila.ToString))
        nodo.AppendChild(xtotales)

        Dim col As Xml.XmlElement = XMLDocument.CreateElement("COLUMNAS")

        ' Rows are written in dtColumnas order, which is also the order GenerarXLSX processes them
        ' and therefore the sheet column order after a reload.
        For i = 0 To dtColumnas.Rows.Count - 1
            Dim nd As Xml.XmlNode
            nd = col.AppendChild(XMLDocument.CreateElement("COLUMNA"))

            nd.AppendChild(XMLDocument.CreateElement("CAMPO")).AppendChild(XMLDocument.CreateTextNode(dtColumnas.Rows(i)("campo").ToString))
            nd.AppendChild(XMLDocument.CreateElement("LEYENDA")).AppendChild(XMLDocument.CreateTextNode(dtColumnas.Rows(i)("leyenda").ToString))
            nd.AppendChild(XMLDocument.CreateElement("TIPO")).AppendChild(XMLDocument.CreateTextNode(dtColumnas.Rows(i)("tipo").ToString))
            nd.AppendChild(XMLDocument.CreateElement("TOTALIZA")).AppendChild(XMLDocument.CreateTextNode(dtColumnas.Rows(i)("totaliza").ToString))

            ' Flags are written as attributes of CAMPO only for TIPO_CONCEPTO rows. The attribute
            ' order differs from the reader's, which does not matter because attributes are read
            ' by name.
            If dtColumnas.Rows(i)("tipo").ToString = "TIPO_CONCEPTO" Then
                nd("CAMPO").SetAttribute("MONTO", dtColumnas.Rows(i)("monto").ToString)
                nd("CAMPO").SetAttribute("TOTALIZA_MONTO", dtColumnas.Rows(i)("totaliza_monto").ToString)
                nd("CAMPO").SetAttribute("IMPORTE", dtColumnas.Rows(i)("importe").ToString)
                nd("CAMPO").SetAttribute("TOTALIZA_IMPORTE", dtColumnas.Rows(i)("totaliza_importe").ToString)
                nd("CAMPO").SetAttribute("PORCENTAJE", dtColumnas.Rows(i)("porcentaje").ToString)
                nd("CAMPO").SetAttribute("TOTALIZA_PORCENTAJE", dtColumnas.Rows(i)("totaliza_porcentaje").ToString)
                nd("CAMPO").SetAttribute("PRECIO", dtColumnas.Rows(i)("precio").ToString)
                nd("CAMPO").SetAttribute("TOTALIZA_PRECIO", dtColumnas.Rows(i)("totaliza_precio").ToString)
                nd("CAMPO").SetAttribute("CANTIDAD", dtColumnas.Rows(i)("cantidad").ToString)
                nd("CAMPO").SetAttribute("TOTALIZA_CANTIDAD", dtColumnas.Rows(i)("totaliza_cantidad").ToString)
            End If

        Next

        nodo.AppendChild(col)

        ' The root is appended last, after all its children are built, and the document is
        ' returned unsaved so callers can store it or use it as a string.
        XMLDocument.AppendChild(nodo)

        Return XMLDocument


    End Function

End Class
