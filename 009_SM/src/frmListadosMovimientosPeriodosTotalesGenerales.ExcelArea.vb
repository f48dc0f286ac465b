' Exports summed payroll concept amounts for a period range to an Excel workbook. It writes one
' worksheet per checked area in lvAreas, then a final "TOTAL GENERAL" sheet covering the checked
' areas, or every area when all are checked. For each sheet, a grouped SQL query sums CANTIDAD and
' MONTO by concept CODIGO and TIPO. Each result row is pivoted into dtAgrupadoXConcepto so its
' amount lands in the column for its TIPO, then sorted by ORDEN and written under headings.
' dtColumnasXLSX supplies the heading text ("leyenda"), the source column ("campo"), the number
' format ("formato") and the alignment ("alineado") for every Excel column. Excel is always closed
' in the Finally block, and the saved file is opened only when SaveAs succeeded.
Imports System.Data.SqlClient
Imports BrimeLin
Partial Public Class frmListadosMovimientosPeriodosTotalesGenerales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the whole workbook through Excel interop, so Excel must be installed. Any exception
    ''' outside the inner SaveAs Try, such as a failed query or an invalid sheet name, still closes
    ''' Excel in the Finally block but then propagates to the caller without the completion message.
    ''' </summary>
    Private Sub ExportarExcelAgrupadoArea()
        ' At least one area must be checked, because every per-area sheet and the parameter list
        ' of the total query come from CheckedItems.
        If lvAreas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        ' Reused for every query in this method. Its schema comes from the first Fill, and
        ' Rows.Clear before each later Fill stops the rows of one area from being added to those
        ' of another.
        Dim dtLiquidacionesRecibosConceptos As New DataTable

        ' Each grouped SQL row becomes one row here. Exactly one amount column is filled, chosen
        ' by TIPO, and the rest stay 0, so every amount column can be summed without
        ' cross-counting. The "campo" values in dtColumnasXLSX select which of these columns are
        ' exported.
        Dim dtAgrupadoXConcepto As New DataTable
        dtAgrupadoXConcepto.Columns.Add("ORDEN", GetType(Integer))
        dtAgrupadoXConcepto.Columns.Add("CODIGO", GetType(Integer))
        dtAgrupadoXConcepto.Columns.Add("DESCRIPCION", GetType(String))
        dtAgrupadoXConcepto.Columns.Add("CANTIDAD", GetType(Decimal))
        dtAgrupadoXConcepto.Columns.Add("REMUNERATIVO", GetType(Decimal))
        dtAgrupadoXConcepto.Columns.Add("SAC", GetType(Decimal))
        dtAgrupadoXConcepto.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
        dtAgrupadoXConcepto.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
        dtAgrupadoXConcepto.Columns.Add("RETENCION", GetType(Decimal))
        dtAgrupadoXConcepto.Columns.Add("CONTRIBUCION", GetType(Decimal))
        dtAgrupadoXConcepto.Columns.Add("PROVISION_SAC", GetType(Decimal))

        Dim nameFile As String
        ' Starts True so that only a successful SaveAs clears it. It then decides whether the file
        ' is opened at the end.
        Dim hayError As Boolean = True

        Dim sNameFileDefault As String = ""

        ' Example: with GetAnioPeriodo and GetMesPeriodo returning 2023 and 4 for txtDesde and
        ' 2023 and 12 for txtHasta, the suggested name ends "DESDE 2023-04 - HASTA 2023-12".
        sNameFileDefault = "TOTALES GENERALES AGRUPADO POR AREA DESDE " + Format(GetAnioPeriodo(txtDesde.Text), "0000") + "-" + Format(GetMesPeriodo(txtDesde.Text), "00") + " - HASTA " + Format(GetAnioPeriodo(txtHasta.Text), "0000") + "-" + Format(GetMesPeriodo(txtHasta.Text), "00")

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = sNameFileDefault
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        ' Cancelling the dialog skips everything, so Excel is never started and no message is
        ' shown.
        If SaveDlg.ShowDialog() <> DialogResult.Cancel Then

            nameFile = SaveDlg.FileName
            Me.Cursor = Cursors.WaitCursor

            ' Declared outside the Try so the Finally block can close the workbook and quit Excel
            ' even when building the sheets fails part way.
            Dim oXLApp As Microsoft.Office.Interop.Excel.Application = Nothing
            Dim oXLBook As Microsoft.Office.Interop.Excel.Workbook = Nothing
            Dim oXLSheet As Microsoft.Office.Interop.Excel.Worksheet
            Try
            oXLApp = New Microsoft.Office.Interop.Excel.Application
            oXLBook = oXLApp.Workbooks.Add()

            Dim celda As Integer
            Dim cellrange As Microsoft.Office.Interop.Excel.Range

            Me.Cursor = Cursors.WaitCursor

            ' Sheet I + 1 holds area I, in the order of CheckedItems. The total query later binds
            ' @area0, @area1… in this same order.
            For I As Integer = 0 To lvAreas.CheckedItems.Count - 1

                Dim area As ListViewItem = lvAreas.CheckedItems.Item(I)

                If oXLBook.Worksheets.Count >= I + 1 Then
                    oXLSheet = oXLBook.Worksheets.Item(I + 1)
                Else
                    oXLSheet = oXLBook.Worksheets.Add(, oXLBook.Worksheets.Item(I))
                End If

                ' SubItems(2) supplies the tab name. Excel rejects names that are invalid or that
                ' repeat another sheet's name, and that rejection ends the export through the
                ' Finally block.
                oXLSheet.Name = area.SubItems(2).Text

                oXLSheet.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE
                oXLSheet.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION
                ' The leading apostrophe makes Excel store the value as text, so it is not turned
                ' into a number or reformatted.
                oXLSheet.Cells(3, 1) = "'" + oORGANIZACION.SELECT_PARAMETROS_CUIT

                oXLSheet.Cells(5, 1) = "TOTALES GENERALES"

                With oXLSheet
                    .Range(.Cells(5, 1), .Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                End With

                oXLSheet.Cells(6, 1) = "AGRUPADO POR AREA"

                With oXLSheet
                    .Range(.Cells(6, 1), .Cells(6, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                End With

                oXLSheet.Cells(7, 1) = "PERIODO DESDE " + txtDesde.Text + " - HASTA: " + txtHasta.Text


                With oXLSheet
                    .Range(.Cells(7, 1), .Cells(7, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                End With

                ' SubItems(1) is the area code. It must convert with CShort for the description
                ' lookup, and it is also the value bound to @area in the query below.
                oXLSheet.Cells(8, 1) = "AREA: " + area.SubItems(1).Text + " - " + oAREAS.SELECT_DESCRIPCION(CShort(area.SubItems(1).Text))

                With oXLSheet
                    .Range(.Cells(8, 1), .Cells(8, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                End With

                ' Row 9 holds the column headings, and data rows start at celda + 1. The
                ' formatting and border ranges below are all computed from celda and the row
                ' count.
                celda = 9

                ' Column C + 1 in Excel corresponds to row C of dtColumnasXLSX. The data loop uses
                ' the same mapping, so headings and values line up.
                For C As Integer = 0 To dtColumnasXLSX.Rows.Count - 1

                    oXLSheet.Cells(celda, C + 1) = dtColumnasXLSX.Rows(C)("leyenda")

                Next

                ' The heading band spans exactly as many columns as dtColumnasXLSX has rows. It
                ' gets top and bottom borders.
                With oXLSheet
                    cellrange = .Range(.Cells(celda, 1), .Cells(celda, dtColumnasXLSX.Rows.Count))
                End With

                cellrange.VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop

                With cellrange.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With

                With cellrange.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With

                dtLiquidacionesRecibosConceptos.Rows.Clear()

                Using cn As New Data.SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())

                    cn.Open()

                    ' The period filter compares text. ANIO and MES are rebuilt as "YYYY/MM", with
                    ' RIGHT('00' + …, 2) padding the month, e.g. 2023 and 4 give "2023/04". That
                    ' text is compared with txtDesde and txtHasta, so those must use the same
                    ' zero-padded form for the ordering to hold. TIPO above 9 is excluded because
                    ' the pivot below has no column for it.
                    Using da As New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) >= @desde AND LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) <= @hasta AND LIQUIDACIONES_RECIBOS.CODIGO_AREA = @area AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO", cn)

                        ' Values are bound as parameters rather than concatenated into the SQL
                        ' text.
                        da.SelectCommand.Parameters.AddWithValue("@desde", txtDesde.Text)
                        da.SelectCommand.Parameters.AddWithValue("@hasta", txtHasta.Text)
                        da.SelectCommand.Parameters.AddWithValue("@area", area.SubItems(1).Text)

                        da.Fill(dtLiquidacionesRecibosConceptos)

                    End Using

                End Using

                ' Clearing first keeps this area's rows from mixing with the previous area's rows.
                dtAgrupadoXConcepto.Rows.Clear()

                For Each dr As DataRow In dtLiquidacionesRecibosConceptos.Rows

                    Dim drInsert As DataRow = dtAgrupadoXConcepto.NewRow()

                    ' DataRow lookups by column name ignore case here, so "codigo" matches CODIGO
                    ' and "suma_cantidad" matches the SQL alias SUMA_CANTIDAD.
                    drInsert("codigo") = dr("codigo")
                    drInsert("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(CInt(dr("codigo")))
                    drInsert("cantidad") = dr("suma_cantidad")
                    drInsert("remunerativo") = 0
                    drInsert("sac") = 0
                    drInsert("no_remunerativo") = 0
                    drInsert("asignacion_familiar") = 0
                    drInsert("retencion") = 0
                    drInsert("contribucion") = 0
                    drInsert("provision_sac") = 0
                    ' Sorting key: TIPO fills the high digits and CODIGO the low ones. Example:
                    ' TIPO 3, CODIGO 120 gives 30000120, so all type-1 rows come before type-2
                    ' rows, each ordered by code, as long as codes stay below 10000000. With TIPO
                    ' at most 9 the product stays within Integer range.
                    drInsert("orden") = 10000000 * CInt(dr("tipo")) + CLng(dr("codigo"))

                    ' The query returns one row per CODIGO and TIPO pair. A code that appears with
                    ' two types therefore yields two rows, each with its own amount column filled.
                    Select Case CUShort(dr("tipo"))

                        Case 1
                            drInsert("remunerativo") = dr("suma_monto")
                        Case 2
                            ' Type 2 amounts are stored negated in REMUNERATIVO. Summing that
                            ' column then nets type 1 against type 2, e.g. 1000 of type 1 and 200
                            ' of type 2 show as 1000 and -200.
                            drInsert("remunerativo") = -CDec(dr("suma_monto"))
                        Case 3
                            drInsert("sac") = dr("suma_monto")
                        Case 4
                            ' Types 4 and 5 both feed NO_REMUNERATIVO, so that column cannot tell
                            ' them apart.
                            drInsert("no_remunerativo") = dr("suma_monto")
                        Case 5
                            drInsert("no_remunerativo") = dr("suma_monto")
                        Case 6
                            drInsert("asignacion_familiar") = dr("suma_monto")
                        Case 7
                            drInsert("retencion") = dr("suma_monto")
                        Case 8
                            drInsert("contribucion") = dr("suma_monto")
                        Case 9
                            drInsert("provision_sac") = dr("suma_monto")

                    End Select


                    dtAgrupadoXConcepto.Rows.Add(drInsert)

                Next


                ' An empty filter selects every row, and the "ORDEN" argument sorts them. The Rows
                ' collection itself stays in query order.
                Dim drsLiquidacion() As DataRow = dtAgrupadoXConcepto.Select("", "ORDEN")

                For A As Integer = 0 To drsLiquidacion.Count - 1

                    For B As Integer = 0 To dtColumnasXLSX.Rows.Count - 1

                        ' "campo" must name a column of dtAgrupadoXConcepto, otherwise the lookup
                        ' throws.
                        oXLSheet.Cells(celda + 1 + A, B + 1) = drsLiquidacion(A)(dtColumnasXLSX.Rows(B)("campo").ToString)

                    Next

                Next


                ' Number formats cover only data rows, from celda + 1 to celda + Rows.Count, so
                ' the heading text is left untouched. An empty "formato" keeps Excel's default.
                For B As Integer = 0 To dtColumnasXLSX.Rows.Count - 1

                    If dtColumnasXLSX.Rows(B)("formato").ToString <> "" Then
                        With oXLSheet
                            .Range(.Cells(celda + 1, B + 1), .Cells(celda + dtAgrupadoXConcepto.Rows.Count, B + 1)).NumberFormat = dtColumnasXLSX.Rows(B)("formato").ToString
                        End With
                    End If
                Next


                ' Right alignment starts at celda, so the heading of a "DERECHA" column is aligned
                ' along with its numbers.
                For B As Integer = 0 To dtColumnasXLSX.Rows.Count - 1

                    If dtColumnasXLSX.Rows(B)("alineado").ToString = "DERECHA" Then

                        With oXLSheet
                            .Range(.Cells(celda, B + 1), .Cells(celda + dtAgrupadoXConcepto.Rows.Count, B + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                        End With
                    End If
                Next

                With oXLSheet

                    ' This range is the last data row. With no rows it falls on the heading row,
                    ' which then receives the closing bottom border.
                    cellrange = .Range(.Cells(celda + dtAgrupadoXConcepto.Rows.Count, 1), .Cells(celda + dtAgrupadoXConcepto.Rows.Count, dtColumnasXLSX.Rows.Count))

                End With

                With cellrange.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With

                With oXLSheet
                    ' AutoFit runs over every worksheet column from the heading down to the last
                    ' data row.
                    .Range(.Cells(celda, 1), .Cells(celda + dtAgrupadoXConcepto.Rows.Count, .Columns.Count)).Columns.AutoFit()
                End With

            Next

            ' The total sheet goes right after the last area sheet. It reuses a default sheet when
            ' one is left, otherwise it is added after sheet CheckedItems.Count.
            If oXLBook.Worksheets.Count >= lvAreas.CheckedItems.Count + 1 Then
                oXLSheet = oXLBook.Worksheets.Item(lvAreas.CheckedItems.Count + 1)
            Else
                oXLSheet = oXLBook.Worksheets.Add(, oXLBook.Worksheets.Item(lvAreas.CheckedItems.Count))
            End If

            oXLSheet.Name = "TOTAL GENERAL"

            oXLSheet.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE
            oXLSheet.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION
            oXLSheet.Cells(3, 1) = "'" + oORGANIZACION.SELECT_PARAMETROS_CUIT
            oXLSheet.Cells(5, 1) = "TOTALES GENERALES"
            With oXLSheet
                .Range(.Cells(5, 1), .Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            End With
            ' The total sheet omits the "AGRUPADO POR AREA" and "AREA" lines, so its headings sit
            ' one row higher at row 8.
            oXLSheet.Cells(7, 1) = "PERIODO DESDE: " + txtDesde.Text + " - HASTA: " + txtHasta.Text

            celda = 8

            For C As Integer = 0 To dtColumnasXLSX.Rows.Count - 1

                oXLSheet.Cells(celda, C + 1) = dtColumnasXLSX.Rows(C)("leyenda")

            Next

            With oXLSheet
                cellrange = .Range(.Cells(celda, 1), .Cells(celda, dtColumnasXLSX.Rows.Count))
            End With

            cellrange.VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop

            With cellrange.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            With cellrange.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            Dim sAreas As String = ""

            ' The area filter is built only when some areas are unchecked. When every item is
            ' checked, sAreas stays empty and the query has no area condition at all.
            If lvAreas.CheckedItems.Count <> lvAreas.Items.Count Then

                sAreas = "("

                Dim nArea As Integer = 0

                For Each area As ListViewItem In lvAreas.CheckedItems

                    ' One numbered parameter per checked area. Example: two areas give
                    ' "(LIQUIDACIONES_RECIBOS.CODIGO_AREA = @area0 OR
                    ' LIQUIDACIONES_RECIBOS.CODIGO_AREA = @area1 OR ", before trimming.
                    sAreas += "LIQUIDACIONES_RECIBOS.CODIGO_AREA = @area" + nArea.ToString + " OR "
                    nArea += 1

                Next

                ' Removes the final " OR " (four characters) and closes the parenthesis. The query
                ' then wraps this in one more pair of parentheses, which does not change the
                ' result.
                sAreas = Microsoft.VisualBasic.Strings.Left(sAreas, sAreas.Length - 4) + ")"

            End If

            Dim sqlTotal As String = ""

            ' The empty check on sAreas chooses the query here, and the same check chooses whether
            ' area parameters are bound below, so the two decisions always agree.
            If sAreas <> "" Then
                sqlTotal = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) >= @desde AND LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) <= @hasta AND (" + sAreas + ") AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
            Else
                sqlTotal = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) >= @desde AND LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) <= @hasta AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
            End If

            dtLiquidacionesRecibosConceptos.Rows.Clear()

            Using cn As New Data.SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())

                cn.Open()

                Using da As New SqlDataAdapter(sqlTotal, cn)

                    da.SelectCommand.Parameters.AddWithValue("@desde", txtDesde.Text)
                    da.SelectCommand.Parameters.AddWithValue("@hasta", txtHasta.Text)

                    ' P follows the same CheckedItems order as nArea did, so each @areaN gets the
                    ' code of the Nth checked area.
                    If sAreas <> "" Then
                        For P As Integer = 0 To lvAreas.CheckedItems.Count - 1
                            da.SelectCommand.Parameters.AddWithValue("@area" + P.ToString, lvAreas.CheckedItems.Item(P).SubItems(1).Text)
                        Next
                    End If

                    da.Fill(dtLiquidacionesRecibosConceptos)

                End Using

            End Using

            ' The total sheet repeats the per-area pivot exactly, with the same TIPO-to-column
            ' mapping and the same ORDEN key.
            dtAgrupadoXConcepto.Rows.Clear()

            For Each dr As DataRow In dtLiquidacionesRecibosConceptos.Rows

                Dim drInsert As DataRow = dtAgrupadoXConcepto.NewRow()

                drInsert("codigo") = dr("codigo")
                drInsert("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(CInt(dr("codigo")))
                drInsert("cantidad") = dr("suma_cantidad")
                drInsert("remunerativo") = 0
                drInsert("sac") = 0
                drInsert("no_remunerativo") = 0
                drInsert("asignacion_familiar") = 0
                drInsert("retencion") = 0
                drInsert("contribucion") = 0
                drInsert("provision_sac") = 0
                drInsert("orden") = 10000000 * CInt(dr("tipo")) + CLng(dr("codigo"))

                Select Case CUShort(dr("tipo"))

                    Case 1
                        drInsert("remunerativo") = dr("suma_monto")
                    Case 2
                        drInsert("remunerativo") = -CDec(dr("suma_monto"))
                    Case 3
                        drInsert("sac") = dr("suma_monto")
                    Case 4
                        drInsert("no_remunerativo") = dr("suma_monto")
                    Case 5
                        drInsert("no_remunerativo") = dr("suma_monto")
                    Case 6
                        drInsert("asignacion_familiar") = dr("suma_monto")
                    Case 7
                        drInsert("retencion") = dr("suma_monto")
                    Case 8
                        drInsert("contribucion") = dr("suma_monto")
                    Case 9
                        drInsert("provision_sac") = dr("suma_monto")

                End Select


                dtAgrupadoXConcepto.Rows.Add(drInsert)

            Next

            ' The sorted totals are written from celda + 1 = row 9 on the total sheet.
            Dim drsTotales() As DataRow = dtAgrupadoXConcepto.Select("", "ORDEN")

            For A As Integer = 0 To drsTotales.Count - 1

                For B As Integer = 0 To dtColumnasXLSX.Rows.Count - 1

                    oXLSheet.Cells(celda + 1 + A, B + 1) = drsTotales(A)(dtColumnasXLSX.Rows(B)("campo").ToString)

                Next

            Next


            For B As Integer = 0 To dtColumnasXLSX.Rows.Count - 1

                If dtColumnasXLSX.Rows(B)("formato").ToString <> "" Then
                    With oXLSheet
                        .Range(.Cells(celda + 1, B + 1), .Cells(celda + dtAgrupadoXConcepto.Rows.Count, B + 1)).NumberFormat = dtColumnasXLSX.Rows(B)("formato").ToString
                    End With
                End If
            Next


            For B As Integer = 0 To dtColumnasXLSX.Rows.Count - 1

                If dtColumnasXLSX.Rows(B)("alineado").ToString = "DERECHA" Then

                    With oXLSheet
                        .Range(.Cells(celda, B + 1), .Cells(celda + dtAgrupadoXConcepto.Rows.Count, B + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                    End With
                End If
            Next

            With oXLSheet

                cellrange = .Range(.Cells(celda + dtAgrupadoXConcepto.Rows.Count, 1), .Cells(celda + dtAgrupadoXConcepto.Rows.Count, dtColumnasXLSX.Rows.Count))

            End With

            With cellrange.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            With oXLSheet
                .Range(.Cells(celda, 1), .Cells(celda + dtAgrupadoXConcepto.Rows.Count, .Columns.Count)).Columns.AutoFit()
            End With

            Me.Cursor = Cursors.Default

            ' Suppresses Excel prompts, so SaveAs overwrites an existing file of the same name
            ' without asking.
            oXLApp.DisplayAlerts = False
            Try
                ' A save failure is reported here and not rethrown. hayError then stays True, so
                ' the file is not opened afterwards.
                oXLBook.SaveAs(nameFile)
                hayError = False

            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                hayError = True
            End Try

            Finally
                ' Close(False) discards the in-memory workbook without a second save, and Quit
                ' ends the Excel instance started above. Both run whether or not the sheets were
                ' built.
                Me.Cursor = Cursors.Default
                If oXLBook IsNot Nothing Then oXLBook.Close(False)
                If oXLApp IsNot Nothing Then oXLApp.Quit()
            End Try
            oXLApp = Nothing

            ' This message appears even after a failed SaveAs, because that error was caught
            ' above.
            MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' AbrirArchivo receives the path only when SaveAs completed.
            If hayError = False Then
                AbrirArchivo(nameFile)
            End If

        End If

    End Sub

End Class
