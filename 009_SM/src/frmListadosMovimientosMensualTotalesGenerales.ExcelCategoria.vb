' Exports payroll concept totals for the period typed in txtPeriodo to an Excel workbook, with one
' worksheet per checked category in lvCategorias followed by a final "TOTAL GENERAL" sheet. For
' each sheet it sums quantity and amount per concept code and type, turns each summed row into a
' dtResultado row whose amount lands in the column chosen by the type, and writes the rows through
' dtColumnasXLSX. dtColumnasXLSX fixes which columns appear, their headings, formats and
' alignment. dtConceptos, dtResultado and intFilaCabecera are reused by every sheet and reset
' before each one. Once the workbook exists, the Finally block closes it and quits Excel, and the
' saved file is opened only if SaveAs succeeded.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Reflection
Imports BrimeLin
Imports BrimeLin.Module1

Partial Public Class frmListadosMovimientosMensualTotalesGenerales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the whole workbook in one pass: the per-category sheets come first, then the general
    ''' sheet, then the save. The output depends on lvCategorias check states, txtPeriodo,
    ''' dtColumnasXLSX and the SaveDlg choice.
    ''' </summary>
    Private Sub ExportarExcelAgrupadoCategoria()

        ' With nothing checked there would be no category sheets and an empty IN-style filter, so
        ' the export stops here before any dialog or Excel instance is created.
        If lvCategorias.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If

        ' Heading row of the current sheet. It is 9 on category sheets, which carry an extra
        ' CATEGORIA line, and 8 on the general sheet; data always starts on the row after it.
        Dim intFilaCabecera As Integer
        ' Receives the grouped query result (CODIGO, TIPO, SUMA_CANTIDAD, SUMA_MONTO). Fill
        ' creates its columns on the first call, and later fills reuse them after Rows.Clear.
        Dim dtConceptos As New DataTable
        Dim dtResultado As New DataTable
        ' Column names here are matched by the "campo" values in dtColumnasXLSX and by the
        ' lowercase names used below. DataTable column lookup falls back to a case-insensitive
        ' match, so "codigo" finds "CODIGO".
        dtResultado.Columns.Add("ORDEN", GetType(Integer))
        dtResultado.Columns.Add("CODIGO", GetType(Integer))
        dtResultado.Columns.Add("DESCRIPCION", GetType(String))
        dtResultado.Columns.Add("CANTIDAD", GetType(Decimal))
        dtResultado.Columns.Add("REMUNERATIVO", GetType(Decimal))
        dtResultado.Columns.Add("SAC", GetType(Decimal))
        dtResultado.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
        dtResultado.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
        dtResultado.Columns.Add("RETENCION", GetType(Decimal))
        dtResultado.Columns.Add("CONTRIBUCION", GetType(Decimal))
        dtResultado.Columns.Add("PROVISION_SAC", GetType(Decimal))
        ' Sorting the view by ORDEN makes the dump below write rows grouped by concept type and
        ' then by code, whatever order the query returned them in.
        dtResultado.DefaultView.Sort = "ORDEN"


        ' Starts as True so that only a failing SaveAs, which sets it False, prevents the file
        ' from being opened at the end.
        Dim blnSalidaOK As Boolean = True

        'ASIGNAMOS EL NOMBRE DEL ARCHIVO
        Dim strNombreArchivoExcel As String = ""
        ' The default name pads the year to four digits and the month to two, for example month 3
        ' becomes "03", and then appends the liquidation number taken from the same period text.
        strNombreArchivoExcel = "TOTALES GENERALES AGRUPADO POR CATEGORIA " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & CStr(GetLiquidacionPeriodo(txtPeriodo.Text))

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = strNombreArchivoExcel
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        ' Cancelling returns before the wait cursor is set and before Excel is started, so nothing
        ' needs cleaning up.
        If SaveDlg.ShowDialog = DialogResult.Cancel Then
            Exit Sub
        Else
            strNombreArchivoExcel = SaveDlg.FileName
        End If

        ' GENERACION PLANILLA EXCEL
        Me.Cursor = Cursors.WaitCursor

        ' Carga planilla
        Dim oExcel As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.Application
        ' Workbooks.Add creates a workbook with however many blank sheets Excel is configured for.
        ' The loops below reuse those sheets first and add new ones only when they run out. Any
        ' default sheets beyond those used stay in the file.
        Dim oBooks As Microsoft.Office.Interop.Excel.Workbook = oExcel.Workbooks.Add
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
        ' Everything from here to the save runs inside this Try, so its Finally closes the
        ' workbook and quits Excel even if a query or Excel call throws. In that case the
        ' exception still propagates, and neither the final message nor AbrirArchivo runs.
        Try

        Dim strFiltro As String

        '*****************************************
        'POR CATEGORIAS
        '*****************************************

        'GENERA PARA CADA CATEGORIA
        Me.Cursor = Cursors.WaitCursor

        ' cn is zero-based while Excel worksheet indexes are one-based, hence the cn + 1 used
        ' below.
        For cn = 0 To lvCategorias.CheckedItems.Count - 1

            Dim CategoriasListViewItem As ListViewItem = lvCategorias.CheckedItems.Item(cn)

            ' Reuses sheet cn + 1 if the workbook already has it. Otherwise it adds a sheet after
            ' sheet cn, the one filled in the previous iteration, so sheets stay in checked-item
            ' order.
            If oBooks.Worksheets.Count >= cn + 1 Then
                oSheet = CType(oBooks.Worksheets(cn + 1), Microsoft.Office.Interop.Excel.Worksheet)
            Else
                ' Worksheets.Add takes (Before, After, Count, Type). Passing the previous sheet as
                ' After appends the new sheet at the end.
                oSheet = CType(oBooks.Worksheets.Add(Missing.Value, oBooks.Worksheets(cn), Missing.Value, Missing.Value), Microsoft.Office.Interop.Excel.Worksheet)
            End If

            ' The sheet takes the category description (SubItems(2)). Excel rejects a name already
            ' used in the workbook or one that breaks its sheet-name rules, so two checked
            ' categories with the same description would throw here.
            oSheet.Name = CategoriasListViewItem.SubItems(2).Text

            oSheet.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE
            oSheet.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION
            ' The leading apostrophe makes Excel store the CUIT as text, so it is not turned into
            ' a number.
            oSheet.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT

            oSheet.Cells(5, 1) = "TOTALES GENERALES"
            oSheet.Range(oSheet.Cells(5, 1), oSheet.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            oSheet.Cells(6, 1) = "AGRUPADO POR CATEGORIA"
            oSheet.Range(oSheet.Cells(6, 1), oSheet.Cells(6, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            ' Shows the raw period text followed by the liquidation description and group. Both
            ' are looked up from the year, month and liquidation number parsed out of txtPeriodo.
            oSheet.Cells(7, 1) = "PERIODO: " & txtPeriodo.Text & " - " & oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oLIQUIDACIONES.SELECT_GRUPO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
            oSheet.Range(oSheet.Cells(7, 1), oSheet.Cells(7, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            ' SubItems(1) holds the category code, which is also the value bound to @CATEGORIA in
            ' the query, and SubItems(2) holds the description used as the sheet name.
            oSheet.Cells(8, 1) = "CATEGORIA: " & CategoriasListViewItem.SubItems(1).Text & " - " & CategoriasListViewItem.SubItems(2).Text
            oSheet.Range(oSheet.Cells(8, 1), oSheet.Cells(8, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            'CABECERA DE LA PLANILLA 
            intFilaCabecera = 9

            ' dtColumnasXLSX defines the columns in order: "leyenda" is the heading, "campo" the
            ' dtResultado column, "formato" the number format and "alineado" the alignment.
            ' intFilaCabecera holds the heading row here, 9, with data starting on row 10.
            For col = 0 To dtColumnasXLSX.Rows.Count - 1
                oSheet.Cells(intFilaCabecera, col + 1) = dtColumnasXLSX.Rows(col).Item("leyenda")
            Next

            'CABECERA DE LA PLANILLA - SE SELECCIONA EL RANGO DE CELDAS
            With oSheet.Range(oSheet.Cells(intFilaCabecera, 1), oSheet.Cells(intFilaCabecera, dtColumnasXLSX.Rows.Count))
                .VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
                'TIPO LINEA SUPERIOR
                With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With
                'TIPO LINEA INFERIOR
                With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With
            End With

            ' LIMPIO LA TABLA DE CONCEPTOS
            dtConceptos.Rows.Clear()
            ' CARGO LA TABLA DE CONCEPTOS
            Using oConexionSql As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                ' ABRE LA CONEXION
                oConexionSql.Open()
                ' PREPARA LA CONSULTA
                Using oAdapterSql As New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " _
                            & "LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " _
                            & "SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " _
                            & "SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " _
                            & "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " _
                            & "INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO " _
                            & "AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES " _
                            & "AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION " _
                            & "AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " _
                            & "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND " _
                            & "LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND " _
                            & "LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA = @CATEGORIA AND " _
                            & "LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " _
                            & "GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO", oConexionSql)
                    ' The query sums quantity and amount per concept code and type for receipts of
                    ' the period's year and month whose category matches. It joins on year, month,
                    ' liquidation and LEGAJO and keeps only types up to 9, the range the Select
                    ' Case below maps. The category code is passed as a parameter, while year and
                    ' month are concatenated into the SQL text.
                    oAdapterSql.SelectCommand.Parameters.AddWithValue("@CATEGORIA", CategoriasListViewItem.SubItems(1).Text)
                    ' CARGA LOCAL DE RECIBOS
                    oAdapterSql.Fill(dtConceptos)
                End Using
            End Using

            'AGREGO LOS CONCEPTOS CON MONTO AL DATATABLE PRINCIPAL
            dtResultado.Rows.Clear()   'LO VACIO POR SI TIENE CONTENIDO
            ' Each grouped (code, type) pair becomes one result row. A code appearing under two
            ' types therefore produces two rows, each with its amount in a different column.
            For Each dtrConceptos As DataRow In dtConceptos.Rows
                Dim drResultado As DataRow
                drResultado = dtResultado.NewRow()
                ' dtConceptos columns come back in the query's uppercase names. The lowercase
                ' names here still resolve because DataRow lookup ignores case when there is no
                ' exact match.
                drResultado("codigo") = dtrConceptos.Item("codigo")
                drResultado("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(CInt(dtrConceptos.Item("codigo")))
                drResultado("cantidad") = dtrConceptos.Item("suma_cantidad")
                drResultado("remunerativo") = 0
                drResultado("sac") = 0
                drResultado("no_remunerativo") = 0
                drResultado("asignacion_familiar") = 0
                drResultado("retencion") = 0
                drResultado("contribucion") = 0
                drResultado("provision_sac") = 0

                ' Builds the sort key from type and code, so all rows of type 1 sort before type
                ' 2, and so on. For example, type 3 and code 125 give 10000000 * 3 + 125 =
                ' 30000125. With type at most 9 the product stays within Integer range. Codes of
                ' 10000000 or more would push a row into the next type's band.
                drResultado("orden") = 10000000 * CInt(dtrConceptos.Item("tipo")) + CLng(dtrConceptos.Item("codigo"))
                ' Only one amount column receives the row's summed amount, and the others keep the
                ' zeros set above. A type of 0 matches no case, so such a row is listed with its
                ' quantity and all amounts at zero.
                Select Case CType(dtrConceptos.Item("tipo"), UInt16)
                    Case 1 'REMUNERATIVO
                        drResultado("remunerativo") = dtrConceptos.Item("suma_monto")
                    Case 2 'REMUNERATIVO NEGATIVO
                        ' Type 2 is the only case whose sum has its sign flipped, so it reduces
                        ' the REMUNERATIVO column. For example, a sum of 1500 is stored as -1500.
                        ' All other types copy the sum exactly as the database returns it.
                        drResultado("remunerativo") = -CDec(dtrConceptos.Item("suma_monto"))
                    Case 3 'SAC
                        drResultado("sac") = dtrConceptos.Item("suma_monto")
                    Case 4 'NO_REMUNERATIVO POSITIVO
                        drResultado("no_remunerativo") = dtrConceptos.Item("suma_monto")
                    Case 5 'NO_REMUNERATIVO NEGATIVO
                        drResultado("no_remunerativo") = dtrConceptos.Item("suma_monto")
                    Case 6 'ASIGNACIONES FAMILIARES POSITIVO
                        drResultado("asignacion_familiar") = dtrConceptos.Item("suma_monto")
                    Case 7 'RETENCIONES NEGATIVO
                        drResultado("retencion") = dtrConceptos.Item("suma_monto")
                    Case 8 'CONTRIBUCIONES
                        drResultado("contribucion") = dtrConceptos.Item("suma_monto")
                    Case 9 'PROVISION SAC
                        drResultado("provision_sac") = dtrConceptos.Item("suma_monto")
                End Select
                ' Added rows go to the end of the table. Display order comes only from
                ' DefaultView.Sort on ORDEN.
                dtResultado.Rows.Add(drResultado)
            Next

            'VOLCADO DE LOS DATOS
            For fila = 0 To dtResultado.Rows.Count - 1
                For col = 0 To dtColumnasXLSX.Rows.Count - 1
                    ' Reads through DefaultView(fila), not Rows(fila), so the sheet receives the
                    ' rows sorted by ORDEN. Each value is taken from the dtResultado column named
                    ' by "campo" for that output column. For example, the first data row goes to
                    ' row 10 on a category sheet.
                    oSheet.Cells(intFilaCabecera + 1 + fila, col + 1) = dtResultado.DefaultView(fila).Item(dtColumnasXLSX.Rows(col).Item("campo").ToString)
                Next
            Next

            'FORMATO DE NUMEROS
            For col = 0 To dtColumnasXLSX.Rows.Count - 1
                If dtColumnasXLSX.Rows(col).Item("formato").ToString <> "" Then
                    ' The format covers only the data rows, from the row after the heading to the
                    ' heading row plus the row count. Columns whose "formato" is empty keep
                    ' Excel's default format.
                    oSheet.Range(oSheet.Cells(intFilaCabecera + 1, col + 1), oSheet.Cells(intFilaCabecera + dtResultado.Rows.Count, col + 1)).NumberFormat = dtColumnasXLSX.Rows(col).Item("formato").ToString
                End If
            Next

            'ALINEACION DE LOS DATOS 
            For col = 0 To dtColumnasXLSX.Rows.Count - 1
                If dtColumnasXLSX.Rows(col).Item("alineado").ToString = "DERECHA" Then
                    ' Right alignment includes the heading row, so the headings of numeric columns
                    ' line up with their values.
                    oSheet.Range(oSheet.Cells(intFilaCabecera, col + 1), oSheet.Cells(intFilaCabecera + dtResultado.Rows.Count, col + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                End If
            Next

            'CERRADO DE LA PLANILLA - SE SELECCIONA EL RANGO DE CELDAS
            With oSheet.Range(oSheet.Cells(intFilaCabecera + dtResultado.Rows.Count, 1), oSheet.Cells(intFilaCabecera + dtResultado.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                ' The bottom edge is drawn on the last data row, which closes the table. With no
                ' rows the range is the heading row itself, which already has a bottom border.
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            ' REDWIDTH COLUMNAS
            oSheet.Range(oSheet.Cells(intFilaCabecera, 1), oSheet.Cells(intFilaCabecera + dtResultado.Rows.Count, oSheet.Columns.Count)).Columns.AutoFit()

        Next

        '*****************************************
        'GENERAL
        '*****************************************

        'GENERA LA HOJA DE TODAS LAS CATEGORIAS
        If oBooks.Worksheets.Count >= lvCategorias.CheckedItems.Count + 1 Then
            ' The general sheet goes at index checked count + 1, right after the last category
            ' sheet. It reuses an existing default sheet when there is one and otherwise is added
            ' after the last category sheet.
            oSheet = CType(oBooks.Worksheets(lvCategorias.CheckedItems.Count + 1), Microsoft.Office.Interop.Excel.Worksheet)
        Else
            oSheet = CType(oBooks.Worksheets.Add(Missing.Value, oBooks.Worksheets(lvCategorias.CheckedItems.Count), Missing.Value, Missing.Value), Microsoft.Office.Interop.Excel.Worksheet)
        End If
        ' This fixed name could clash with a category whose description is also "TOTAL GENERAL",
        ' which would make this assignment throw.
        oSheet.Name = "TOTAL GENERAL"

        oSheet.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE
        oSheet.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION
        oSheet.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT

        oSheet.Cells(5, 1) = "TOTALES GENERALES"
        oSheet.Range(oSheet.Cells(5, 1), oSheet.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
        ' Unlike the category sheets, this sheet has no row 6 subtitle and no CATEGORIA line,
        ' which is why its heading sits on row 8.
        oSheet.Cells(7, 1) = "PERIODO: " & txtPeriodo.Text & " - " & oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oLIQUIDACIONES.SELECT_GRUPO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))

        'CABECERA DE LA PLANILLA 
        intFilaCabecera = 8

        ' Same heading layout as the category sheets, driven by the same dtColumnasXLSX rows.
        For col = 0 To dtColumnasXLSX.Rows.Count - 1
            oSheet.Cells(intFilaCabecera, col + 1) = dtColumnasXLSX.Rows(col).Item("leyenda")
        Next

        'CABECERA DE LA PLANILLA - SE SELECCIONA EL RANGO DE CELDAS
        With oSheet.Range(oSheet.Cells(intFilaCabecera, 1), oSheet.Cells(intFilaCabecera, dtColumnasXLSX.Rows.Count))
            .VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
            'TIPO LINEA SUPERIOR
            With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With
            'TIPO LINEA INFERIOR
            With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With
        End With

        'VERIFICA SI HAY CATEGORIAS TILDADAS
        Dim lstCategorias As New List(Of String)
        ' An empty filter means every category is checked. In that case the query below has no
        ' category condition and covers every receipt of the year and month, including receipts
        ' whose category is not in the list.
        strFiltro = ""
        ' A filter is built only when some categories are unchecked. Its parameters are numbered
        ' from the list size before each Add, so @CATEGORIA0 binds to lstCategorias(0),
        ' @CATEGORIA1 to lstCategorias(1), and so on.
        If lvCategorias.CheckedItems.Count <> lvCategorias.Items.Count Then
            strFiltro = "("
            For Each CategoriasListViewItem As ListViewItem In Me.lvCategorias.CheckedItems
                ' Each checked category adds an OR term with its own numbered parameter name, and
                ' its code goes into lstCategorias at that same index.
                strFiltro &= "LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA = @CATEGORIA" & lstCategorias.Count & " OR "
                lstCategorias.Add(CategoriasListViewItem.SubItems(1).Text)
            Next
            ' Strips the trailing " OR " (4 characters) and closes the parenthesis. For example,
            ' with two checked categories the result is "(LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA =
            ' @CATEGORIA0 OR LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA = @CATEGORIA1)".
            strFiltro = Strings.Left(strFiltro, strFiltro.Length - 4) & ")"
        End If

        Dim strConsultaSQL As String = ""

        ' This query is the per-category query with the single @CATEGORIA condition replaced by
        ' the OR filter, wrapped in one more pair of parentheses. The wrapping keeps the ORs from
        ' binding with the surrounding ANDs.
        If strFiltro <> "" Then
            strConsultaSQL = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " _
                    & "LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " _
                    & "SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " _
                    & "SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " _
                    & "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " _
                    & "INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO " _
                    & "AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES " _
                    & "AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION " _
                    & "AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " _
                    & "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND " _
                    & "LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND " _
                    & "(" & strFiltro & ") AND " _
                    & "LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " _
                    & "GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
        Else
            ' With every category checked, the category condition is dropped entirely instead of
            ' listing every code.
            strConsultaSQL = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " _
                    & "LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " _
                    & "SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " _
                    & "SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " _
                    & "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " _
                    & "INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO " _
                    & "AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES " _
                    & "AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION " _
                    & "AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " _
                    & "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND " _
                    & "LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND " _
                    & "LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " _
                    & "GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
        End If

        ' LIMPIO LA TABLA DE CONCEPTOS
        dtConceptos.Rows.Clear()
        ' CARGO LA TABLA DE CONCEPTOS
        Using oConexionSql As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            ' ABRE LA CONEXION
            oConexionSql.Open()
            ' PREPARA LA CONSULTA
            Using oAdapterSql As New SqlDataAdapter(strConsultaSQL, oConexionSql)
                ' When no filter was built, lstCategorias is empty and no parameters are added,
                ' matching the unfiltered query text.
                For intParametro = 0 To lstCategorias.Count - 1
                    oAdapterSql.SelectCommand.Parameters.AddWithValue("@CATEGORIA" & intParametro, lstCategorias(intParametro))
                Next
                ' CARGA LOCAL DE RECIBOS
                oAdapterSql.Fill(dtConceptos)
            End Using
        End Using

        'AGREGO LOS CONCEPTOS CON MONTO AL DATATABLE PRINCIPAL
        dtResultado.Rows.Clear()   'LO VACIO POR SI TIENE CONTENIDO
        ' Same mapping as for the category sheets. Because the query groups across all selected
        ' categories, each (code, type) pair appears once, with quantities and amounts summed over
        ' those categories.
        For Each dtrConceptos As DataRow In dtConceptos.Rows
            Dim drResultado As DataRow
            drResultado = dtResultado.NewRow()
            drResultado("codigo") = dtrConceptos.Item("codigo")
            drResultado("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(CInt(dtrConceptos.Item("codigo")))
            drResultado("cantidad") = dtrConceptos.Item("suma_cantidad")
            drResultado("remunerativo") = 0
            drResultado("sac") = 0
            drResultado("no_remunerativo") = 0
            drResultado("asignacion_familiar") = 0
            drResultado("retencion") = 0
            drResultado("contribucion") = 0
            drResultado("provision_sac") = 0

            ' Same sort key as above, for example type 1 and code 40 give 10000040, so the general
            ' sheet lists types in the same order as the category sheets.
            drResultado("orden") = 10000000 * CInt(dtrConceptos.Item("tipo")) + CLng(dtrConceptos.Item("codigo"))
            Select Case CType(dtrConceptos.Item("tipo"), UInt16)
                Case 1 'REMUNERATIVO
                    drResultado("remunerativo") = dtrConceptos.Item("suma_monto")
                Case 2 'REMUNERATIVO NEGATIVO
                    drResultado("remunerativo") = -CDec(dtrConceptos.Item("suma_monto"))
                Case 3 'SAC
                    drResultado("sac") = dtrConceptos.Item("suma_monto")
                Case 4 'NO_REMUNERATIVO POSITIVO
                    drResultado("no_remunerativo") = dtrConceptos.Item("suma_monto")
                Case 5 'NO_REMUNERATIVO NEGATIVO
                    drResultado("no_remunerativo") = dtrConceptos.Item("suma_monto")
                Case 6 'ASIGNACIONES FAMILIARES POSITIVO
                    drResultado("asignacion_familiar") = dtrConceptos.Item("suma_monto")
                Case 7 'RETENCIONES NEGATIVO
                    drResultado("retencion") = dtrConceptos.Item("suma_monto")
                Case 8 'CONTRIBUCIONES
                    drResultado("contribucion") = dtrConceptos.Item("suma_monto")
                Case 9 'PROVISION SAC
                    drResultado("provision_sac") = dtrConceptos.Item("suma_monto")
            End Select
            dtResultado.Rows.Add(drResultado)
        Next

        'VOLCADO DE LOS DATOS
        For fila = 0 To dtResultado.Rows.Count - 1
            For col = 0 To dtColumnasXLSX.Rows.Count - 1
                ' Rows are again read through the sorted DefaultView. Data starts on row 9 here
                ' because the heading is on row 8.
                oSheet.Cells(intFilaCabecera + 1 + fila, col + 1) = dtResultado.DefaultView(fila).Item(dtColumnasXLSX.Rows(col).Item("campo").ToString)
            Next
        Next

        'FORMATO DE NUMEROS
        For col = 0 To dtColumnasXLSX.Rows.Count - 1
            If dtColumnasXLSX.Rows(col).Item("formato").ToString <> "" Then
                ' The number formats come from the same dtColumnasXLSX rows as on the category
                ' sheets, applied to rows 9 through 8 plus the row count.
                oSheet.Range(oSheet.Cells(intFilaCabecera + 1, col + 1), oSheet.Cells(intFilaCabecera + dtResultado.Rows.Count, col + 1)).NumberFormat = dtColumnasXLSX.Rows(col).Item("formato").ToString
            End If
        Next

        'ALINEACION DE LOS DATOS 
        For col = 0 To dtColumnasXLSX.Rows.Count - 1
            If dtColumnasXLSX.Rows(col).Item("alineado").ToString = "DERECHA" Then
                ' Right alignment again includes the heading cell of each right-aligned column.
                oSheet.Range(oSheet.Cells(intFilaCabecera, col + 1), oSheet.Cells(intFilaCabecera + dtResultado.Rows.Count, col + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
            End If
        Next

        'CERRADO DE LA PLANILLA - SE SELECCIONA EL RANGO DE CELDAS
        With oSheet.Range(oSheet.Cells(intFilaCabecera + dtResultado.Rows.Count, 1), oSheet.Cells(intFilaCabecera + dtResultado.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
            ' Closes the general table with a bottom border on its last data row, the same way as
            ' each category sheet.
            .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
        End With

        ' REDWIDTH COLUMNAS
        oSheet.Range(oSheet.Cells(intFilaCabecera, 1), oSheet.Cells(intFilaCabecera + dtResultado.Rows.Count, oSheet.Columns.Count)).Columns.AutoFit()

        ' The cursor is restored before SaveAs so that any error message below appears with the
        ' normal cursor. The Finally block restores it again for the failure paths.
        Me.Cursor = Cursors.Default

        ' Grabamos la planilla
        Try
            ' Saves to the path chosen in SaveDlg. Any failure is caught right here, so the
            ' Finally block still closes the workbook and quits Excel afterwards.
            oBooks.SaveAs(strNombreArchivoExcel, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value)
            blnSalidaOK = True
        Catch e As Exception
            ' Hubo un error. Lo informamos.
            MessageBox.Show(e.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            ' Marks the failure so the file is not opened at the end. The completion message still
            ' appears after the error message.
            blnSalidaOK = False
        End Try

        Finally
            ' Runs whether the sheets and the save succeeded or threw. It releases the workbook
            ' and ends the Excel process started above.
            Me.Cursor = Cursors.Default
            oBooks.Close()
            oExcel.Quit()
            oExcel = Nothing
        End Try

        ' Reached only when no exception escaped the outer Try. It is shown even if the save
        ' failed and was reported above.
        MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' Si hubo un problema no mostramos el Excel
        If blnSalidaOK Then
            ' Opens the saved file only after a successful SaveAs, using the path returned by
            ' SaveDlg.
            AbrirArchivo(strNombreArchivoExcel)
        End If

    End Sub

End Class
