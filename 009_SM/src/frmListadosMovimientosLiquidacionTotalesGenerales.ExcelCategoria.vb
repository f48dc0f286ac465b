' Exports payroll settlement totals for the period typed in txtPeriodo to an Excel workbook
' through Office interop. It writes one worksheet per checked category in lvCategorias and then a
' final "TOTAL GENERAL" sheet. For each sheet it runs a grouped SQL query that sums quantity and
' amount per concept code and type. It then pivots each result row into a dtTotales row whose
' amount lands in the column for its type, and sorts by type then code. It writes the columns
' listed in the form's dtColumnasXLSX table, which supplies the header text, source field, number
' format and alignment. The workbook is saved to the path chosen in SaveDlg, Excel is closed in a
' Finally block, and the file is opened only when the save succeeded.
Imports BrimeLin
Imports BrimeLin.Module1
Imports System.Data.SqlClient

Partial Public Class frmListadosMovimientosLiquidacionTotalesGenerales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' At least one checked category is required; otherwise a warning is shown and the method
    ''' returns before any dialog or Excel work. Cancelling the save dialog also ends the method
    ''' without starting Excel.
    ''' </summary>
    Private Sub ExportarExcelAgrupadoCategoria()
        Dim ok As Boolean = True
        Dim ARCHIVO As String
        ' dtExportar receives the raw grouped query rows (CODIGO, TIPO, SUMA_CANTIDAD,
        ' SUMA_MONTO). It is reused for every sheet, so its rows are cleared before each Fill.
        Dim dtExportar As New DataTable
        ' dtTotales holds one pivoted row per concept and type. Its column names must match the
        ' "campo" values in dtColumnasXLSX, because cells are read from it by those names.
        Dim dtTotales As New DataTable
        If lvCategorias.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If

        dtTotales.Columns.Add("ORDEN", GetType(Integer))
        dtTotales.Columns.Add("CODIGO", GetType(Integer))
        dtTotales.Columns.Add("DESCRIPCION", GetType(String))
        dtTotales.Columns.Add("CANTIDAD", GetType(Decimal))
        dtTotales.Columns.Add("REMUNERATIVO", GetType(Decimal))
        dtTotales.Columns.Add("SAC", GetType(Decimal))
        dtTotales.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
        dtTotales.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
        dtTotales.Columns.Add("RETENCION", GetType(Decimal))
        dtTotales.Columns.Add("CONTRIBUCION", GetType(Decimal))
        dtTotales.Columns.Add("PROVISION_SAC", GetType(Decimal))

        ok = True
        ' The suggested file name pads the year to four digits and the month to two, so month 3
        ' becomes "03", followed by the settlement number.
        ARCHIVO = "TOTALES GENERALES AGRUPADO POR CATEGORIA " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & GetLiquidacionPeriodo(txtPeriodo.Text)
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = ARCHIVO
        SaveDlg.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        If SaveDlg.ShowDialog() <> DialogResult.Cancel Then
            ARCHIVO = SaveDlg.FileName
            Me.Cursor = Cursors.WaitCursor
            ' Excel is started before the Try so that the Finally block can always close the
            ' workbook and quit the application, even when an export step throws.
            Dim xlApp As New Microsoft.Office.Interop.Excel.Application
            Dim xlWorkbook As Microsoft.Office.Interop.Excel.Workbook = xlApp.Workbooks.Add(Type.Missing)
            Try
            Dim xlWorksheet As Microsoft.Office.Interop.Excel.Worksheet
            Dim rango As Microsoft.Office.Interop.Excel.Range
            Dim borde As Microsoft.Office.Interop.Excel.Border
            ' nX holds the header row of the sheet being written, and data rows start at nX + 1.
            ' It is 9 on category sheets and 8 on the total sheet.
            Dim iItem As Integer, nItem As Integer
            Dim jItem As Integer, nX As Integer


            Me.Cursor = Cursors.WaitCursor


            Dim filter_M As String
            Dim SQL_M As String
            ' catValues collects the category codes bound to the numbered parameters of the
            ' general-total query. It stays empty when every category is checked.
            Dim catValues As New List(Of String)
            For iItem = 0 To lvCategorias.CheckedItems.Count - 1
                With lvCategorias.CheckedItems.Item(iItem)
                    ' Sheets the new workbook already has are reused in order; past those, a sheet
                    ' is added after the previous one so that sheet order follows the checked
                    ' items. Example: iItem 2 with two existing sheets gives Count 2 < 3, so a new
                    ' sheet is added after sheet 2 and becomes sheet 3.
                    If xlWorkbook.Worksheets.Count >= iItem + 1 Then
                        xlWorksheet = xlWorkbook.Worksheets.Item(iItem + 1)
                    Else
                        xlWorksheet = xlWorkbook.Worksheets.Add(Type.Missing, xlWorkbook.Worksheets.Item(iItem))
                    End If
                    ' The sheet is named from subitem 2, the same text shown in the CATEGORIA
                    ' line. Subitem 1 is the code used as the query filter.
                    xlWorksheet.Name = .SubItems.Item(2).Text
                    ' Rows 1–3 carry the organization data. The leading apostrophe makes Excel
                    ' store the CUIT as text exactly as given instead of converting it to a
                    ' number.
                    xlWorksheet.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE
                    xlWorksheet.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION
                    xlWorksheet.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT
                    ' Rows 5–8 hold the underlined title lines, and row 4 is left blank as a
                    ' spacer.
                    xlWorksheet.Cells(5, 1) = "TOTALES GENERALES"
                    xlWorksheet.Range(xlWorksheet.Cells(5, 1), xlWorksheet.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                    xlWorksheet.Cells(6, 1) = "AGRUPADO POR CATEGORIA"
                    xlWorksheet.Range(xlWorksheet.Cells(6, 1), xlWorksheet.Cells(6, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                    xlWorksheet.Cells(7, 1) = "PERIODO: " & Me.txtPeriodo.Text & " - " & oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), GetLiquidacionPeriodo(Me.txtPeriodo.Text)) & " - " & oLIQUIDACIONES.SELECT_GRUPO(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), GetLiquidacionPeriodo(Me.txtPeriodo.Text))
                    xlWorksheet.Range(xlWorksheet.Cells(7, 1), xlWorksheet.Cells(7, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                    xlWorksheet.Cells(8, 1) = "CATEGORIA: " & .SubItems.Item(1).Text & " - " & .SubItems.Item(2).Text
                    xlWorksheet.Range(xlWorksheet.Cells(8, 1), xlWorksheet.Cells(8, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                    nX = 9
                    ' The header row gets one cell per dtColumnasXLSX row, left to right, taken
                    ' from its "leyenda" value.
                    For jItem = 0 To dtColumnasXLSX.Rows.Count - 1
                        xlWorksheet.Cells(nX, jItem + 1) = dtColumnasXLSX.Rows(jItem).Item("leyenda")
                    Next

                    ' The range covers only the header cells, which get top alignment and borders
                    ' above and below.
                    rango = xlWorksheet.Range(xlWorksheet.Cells(nX, 1), xlWorksheet.Cells(nX, dtColumnasXLSX.Rows.Count))
                    rango.VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop

                    borde = rango.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                    borde.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    borde.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

                    borde = rango.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                    borde.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    borde.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

                    dtExportar.Rows.Clear()
                    ' The query joins concept lines to their receipt on year, month, settlement
                    ' and LEGAJO so that the receipt's CODIGO_CATEGORIA can filter them. It sums
                    ' quantity and amount per (CODIGO, TIPO), and TIPO <= 9 keeps only the types
                    ' mapped below. The category code is passed as the @CATEGORIA parameter, taken
                    ' from subitem 1.
                    Using conX As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                        conX.Open()
                        Using daX As New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " _
                                                        & "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN " _
                                                        & "LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO " _
                                                        & "AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES " _
                                                        & "AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION " _
                                                        & "AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " _
                                                        & "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) _
                                                        & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) _
                                                        & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) _
                                                        & " AND LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA = @CATEGORIA" _
                                                        & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " _
                                                        & "GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO", conX)
                            daX.SelectCommand.Parameters.AddWithValue("@CATEGORIA", .SubItems.Item(1).Text)
                            daX.Fill(dtExportar)
                        End Using
                    End Using
                    dtTotales.Rows.Clear()
                    ' Each grouped row becomes one dtTotales row. The lowercase column names used
                    ' here still resolve, because DataTable column lookup falls back to a
                    ' case-insensitive match.
                    For Each rX As DataRow In dtExportar.Rows
                        Dim nT As DataRow = dtTotales.NewRow
                        nT("codigo") = rX("codigo")
                        nT("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(CInt(rX("codigo")))
                        nT("cantidad") = rX("suma_cantidad")
                        ' Every amount column starts at zero, so only the one column chosen by the
                        ' type below carries a value and the other cells show 0 rather than
                        ' staying empty.
                        nT("remunerativo") = 0
                        nT("sac") = 0
                        nT("no_remunerativo") = 0
                        nT("asignacion_familiar") = 0
                        nT("retencion") = 0
                        nT("contribucion") = 0
                        nT("provision_sac") = 0
                        ' ORDEN groups rows by type and then by code. Example: type 2 and code 150
                        ' give 10000000 * 2 + 150 = 20000150, which sorts after every type-1 row.
                        ' This holds while codes stay below 10000000.
                        nT("orden") = 10000000 * CInt(rX("tipo")) + CLng(rX("codigo"))
                        ' Each type fills exactly one amount column: types 4 and 5 both go to
                        ' NO_REMUNERATIVO. Type 2 is stored negated in REMUNERATIVO, so a
                        ' SUMA_MONTO of 500 appears as -500 and lowers that column.
                        Select Case CUShort(rX("tipo"))
                            Case 1
                                nT("remunerativo") = rX("suma_monto")
                            Case 2
                                nT("remunerativo") = -CDec(rX("suma_monto"))
                            Case 3
                                nT("sac") = rX("suma_monto")
                            Case 4
                                nT("no_remunerativo") = rX("suma_monto")
                            Case 5
                                nT("no_remunerativo") = rX("suma_monto")
                            Case 6
                                nT("asignacion_familiar") = rX("suma_monto")
                            Case 7
                                nT("retencion") = rX("suma_monto")
                            Case 8
                                nT("contribucion") = rX("suma_monto")
                            Case 9
                                nT("provision_sac") = rX("suma_monto")
                        End Select
                        dtTotales.Rows.Add(nT)
                    Next
                    ' Only the DefaultView is sorted; dtTotales.Rows keeps insertion order. That
                    ' is why the write loop reads through DefaultView(jItem).
                    dtTotales.DefaultView.Sort = "ORDEN"
                    For jItem = 0 To dtTotales.Rows.Count - 1
                        For nItem = 0 To dtColumnasXLSX.Rows.Count - 1
                            ' Each cell value is taken from the sorted row by the column's "campo"
                            ' name, which must name a dtTotales column.
                            xlWorksheet.Cells(nX + 1 + jItem, nItem + 1) = dtTotales.DefaultView(jItem).Item(dtColumnasXLSX.Rows(nItem).Item("campo").ToString)
                        Next
                    Next
                    For nItem = 0 To dtColumnasXLSX.Rows.Count - 1
                        ' The number format applies to data rows only. An empty "formato" leaves
                        ' Excel's default format.
                        If dtColumnasXLSX.Rows(nItem).Item("formato").ToString <> "" Then
                            xlWorksheet.Range(xlWorksheet.Cells(nX + 1, nItem + 1), xlWorksheet.Cells(nX + dtTotales.Rows.Count, nItem + 1)).NumberFormat = dtColumnasXLSX.Rows(nItem).Item("formato").ToString
                        End If
                    Next
                    For nItem = 0 To dtColumnasXLSX.Rows.Count - 1
                        ' Columns marked "DERECHA" are right-aligned from the header row down, so
                        ' the header lines up with the numbers below it.
                        If dtColumnasXLSX.Rows(nItem).Item("alineado").ToString = "DERECHA" Then
                            xlWorksheet.Range(xlWorksheet.Cells(nX, nItem + 1), xlWorksheet.Cells(nX + dtTotales.Rows.Count, nItem + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                        End If
                    Next


                    ' A closing border goes under the last data row. With zero data rows, nX + 0
                    ' is the header row itself, which already has a bottom border.
                    borde = xlWorksheet.Range(xlWorksheet.Cells(nX + dtTotales.Rows.Count, 1), xlWorksheet.Cells(nX + dtTotales.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                    borde.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    borde.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

                    ' AutoFit sizes the columns from the header and data rows only, so the long
                    ' title lines above do not widen column A.
                    xlWorksheet.Range(xlWorksheet.Cells(nX, 1), xlWorksheet.Cells(nX + dtTotales.Rows.Count, xlWorksheet.Columns.Count)).Columns.AutoFit()

                End With

            Next

            ' The total sheet follows the category sheets at position count + 1, using the same
            ' reuse-or-append rule as above.
            If xlWorkbook.Worksheets.Count >= lvCategorias.CheckedItems.Count + 1 Then
                xlWorksheet = xlWorkbook.Worksheets.Item(lvCategorias.CheckedItems.Count + 1)
            Else
                xlWorksheet = xlWorkbook.Worksheets.Add(Type.Missing, xlWorkbook.Worksheets.Item(lvCategorias.CheckedItems.Count))
            End If
            xlWorksheet.Name = "TOTAL GENERAL"
            xlWorksheet.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE
            xlWorksheet.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION
            xlWorksheet.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT
            xlWorksheet.Cells(5, 1) = "TOTALES GENERALES"
            xlWorksheet.Range(xlWorksheet.Cells(5, 1), xlWorksheet.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            ' Unlike the category sheets, this sheet has no row 6 or row 8 title line, so its
            ' header moves up to row 8.
            xlWorksheet.Cells(7, 1) = "PERIODO: " & Me.txtPeriodo.Text & " - " & oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), GetLiquidacionPeriodo(Me.txtPeriodo.Text)) & " - " & oLIQUIDACIONES.SELECT_GRUPO(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), GetLiquidacionPeriodo(Me.txtPeriodo.Text))
            nX = 8
            For nItem = 0 To dtColumnasXLSX.Rows.Count - 1
                xlWorksheet.Cells(nX, nItem + 1) = dtColumnasXLSX.Rows(nItem).Item("leyenda")
            Next

            rango = xlWorksheet.Range(xlWorksheet.Cells(nX, 1), xlWorksheet.Cells(nX, dtColumnasXLSX.Rows.Count))
            rango.VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop

            borde = rango.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
            borde.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            borde.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

            borde = rango.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
            borde.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            borde.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

            filter_M = ""
            ' A category filter is built only when some categories are unchecked. When all are
            ' checked, the query covers every receipt of the settlement with no category
            ' condition.
            If lvCategorias.CheckedItems.Count <> lvCategorias.Items.Count Then
                filter_M = "("
                For Each itemX As ListViewItem In lvCategorias.CheckedItems
                    ' catValues.Count is read before Add, so each placeholder number matches the
                    ' index of its value. Example: two checked items give "(… = @CATEGORIA0 OR … =
                    ' @CATEGORIA1 OR ". The Left call below then cuts the trailing four-character
                    ' " OR " and closes the parenthesis.
                    filter_M = filter_M & "LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA = @CATEGORIA" & catValues.Count & " OR "
                    catValues.Add(itemX.SubItems(1).Text)
                Next
                filter_M = Microsoft.VisualBasic.Left(filter_M, filter_M.Length - 4) & ")"
            End If
            SQL_M = ""
            ' The two query variants differ only in the category condition; the grouping and TIPO
            ' limit match the per-category query.
            If filter_M <> "" Then
                SQL_M = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " _
                                                & "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN " _
                                                & "LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO " _
                                                & "AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES " _
                                                & "AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION " _
                                                & "AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " _
                                                & "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) _
                                                & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) _
                                                & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) _
                                                & " AND (" & filter_M & ")" _
                                                & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " _
                                                & "GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
            Else
                SQL_M = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " _
                                                & "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN " _
                                                & "LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO " _
                                                & "AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES " _
                                                & "AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION " _
                                                & "AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " _
                                                & "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) _
                                                & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) _
                                                & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) _
                                                & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " _
                                                & "GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
            End If

            dtExportar.Rows.Clear()
            Using conX As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                conX.Open()
                Using daX As New SqlDataAdapter(SQL_M, conX)
                    ' The parameters are named to match the numbered placeholders in SQL_M. When
                    ' no filter was built, catValues is empty and no parameter is added.
                    For kCat As Integer = 0 To catValues.Count - 1
                        daX.SelectCommand.Parameters.AddWithValue("@CATEGORIA" & kCat, catValues(kCat))
                    Next
                    daX.Fill(dtExportar)
                End Using
            End Using
            ' The same pivot and ORDEN rule as on the category sheets, applied to the combined
            ' result.
            dtTotales.Rows.Clear()
            For Each rX As DataRow In dtExportar.Rows
                Dim nT As DataRow = dtTotales.NewRow
                nT("codigo") = rX("codigo")
                nT("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(CInt(rX("codigo")))
                nT("cantidad") = rX("suma_cantidad")
                nT("remunerativo") = 0
                nT("sac") = 0
                nT("no_remunerativo") = 0
                nT("asignacion_familiar") = 0
                nT("retencion") = 0
                nT("contribucion") = 0
                nT("provision_sac") = 0
                nT("orden") = 10000000 * CInt(rX("tipo")) + CLng(rX("codigo"))
                Select Case CUShort(rX("tipo"))
                    Case 1
                        nT("remunerativo") = rX("suma_monto")
                    Case 2
                        nT("remunerativo") = -CDec(rX("suma_monto"))
                    Case 3
                        nT("sac") = rX("suma_monto")
                    Case 4
                        nT("no_remunerativo") = rX("suma_monto")
                    Case 5
                        nT("no_remunerativo") = rX("suma_monto")
                    Case 6
                        nT("asignacion_familiar") = rX("suma_monto")
                    Case 7
                        nT("retencion") = rX("suma_monto")
                    Case 8
                        nT("contribucion") = rX("suma_monto")
                    Case 9
                        nT("provision_sac") = rX("suma_monto")
                End Select
                dtTotales.Rows.Add(nT)
            Next
            dtTotales.DefaultView.Sort = "ORDEN"
            For jItem = 0 To dtTotales.Rows.Count - 1
                For nItem = 0 To dtColumnasXLSX.Rows.Count - 1
                    xlWorksheet.Cells(nX + 1 + jItem, nItem + 1) = dtTotales.DefaultView(jItem).Item(dtColumnasXLSX.Rows(nItem).Item("campo").ToString)
                Next
            Next
            For nItem = 0 To dtColumnasXLSX.Rows.Count - 1
                If dtColumnasXLSX.Rows(nItem).Item("formato").ToString <> "" Then
                    xlWorksheet.Range(xlWorksheet.Cells(nX + 1, nItem + 1), xlWorksheet.Cells(nX + dtTotales.Rows.Count, nItem + 1)).NumberFormat = dtColumnasXLSX.Rows(nItem).Item("formato").ToString
                End If
            Next
            For nItem = 0 To dtColumnasXLSX.Rows.Count - 1
                If dtColumnasXLSX.Rows(nItem).Item("alineado").ToString = "DERECHA" Then
                    xlWorksheet.Range(xlWorksheet.Cells(nX, nItem + 1), xlWorksheet.Cells(nX + dtTotales.Rows.Count, nItem + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                End If
            Next

            borde = xlWorksheet.Range(xlWorksheet.Cells(nX + dtTotales.Rows.Count, 1), xlWorksheet.Cells(nX + dtTotales.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
            borde.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            borde.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

            xlWorksheet.Range(xlWorksheet.Cells(nX, 1), xlWorksheet.Cells(nX + dtTotales.Rows.Count, xlWorksheet.Columns.Count)).Columns.AutoFit()

            ' The cursor is reset here before saving and again in Finally, which also covers the
            ' path where an exception skips this line.
            Me.Cursor = Cursors.Default

            Try
                ' A SaveAs failure is caught and shown to the user, and ok becomes False so that
                ' the file is not opened afterwards.
                xlWorkbook.SaveAs(ARCHIVO, , , , , , Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange, , , , , )
                ok = True
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                ok = False
            End Try
            Finally
            Me.Cursor = Cursors.Default
            ' Close(False) closes without prompting and saves nothing further, since the file was
            ' already written by SaveAs. Quit ends the Excel instance started before the Try.
            xlWorkbook.Close(False)
            xlApp.Quit()
            xlApp = Nothing
            End Try
            ' The completion message appears after the Excel cleanup, and the exported file is
            ' opened only when the save succeeded.
            MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            If ok Then AbrirArchivo(ARCHIVO)
        End If

    End Sub


    End Class
