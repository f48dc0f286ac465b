' Exports payroll-settlement totals for the period in txtPeriodo to an Excel workbook through
' Office interop, with one sheet per checked item of lvSituacion followed by a closing "TOTAL
' GENERAL" sheet. For each sheet it sums quantities and amounts per concept code and type from SQL
' Server. It then spreads each (code, type) row into one amount column chosen by the type, and
' writes the rows in type-then-code order. The layout of every sheet comes from dtColumnasXLSX,
' whose rows give each output column's header (leyenda), source field (campo), number format
' (formato) and alignment (alineado). After saving, Excel is always quit in a Finally block, and
' the file is opened only if the save succeeded.
Imports BrimeLin

Partial Public Class frmListadosMovimientosLiquidacionTotalesGenerales
    Inherits System.Windows.Forms.Form

#Region "Exportar Excel Agrupado Situaciones"

    ''' <summary>
    ''' Requires at least one checked situation and an existing dtColumnasXLSX; everything else is
    ''' read from txtPeriodo and the form's data objects at call time.
    ''' </summary>
    Private Sub ExportarExcelAgrupadoSituacion()
        ' With nothing checked the user gets an error message and no dialog or Excel instance is
        ' created.
        If lvSituacion.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim iRow As Integer
        ' dtOrigen gets its columns from the first Fill and is then reused, cleared before every
        ' query.
        Dim dtOrigen As DataTable = New DataTable
        ' dtTemporal is the pivoted form of the query result: one row per concept code and type,
        ' with the amount placed in the single column that matches its type.
        Dim dtTemporal As DataTable = New DataTable
        dtTemporal.Columns.Add("ORDEN", Type.GetType("System.Int32"))
        dtTemporal.Columns.Add("CODIGO", Type.GetType("System.Int32"))
        dtTemporal.Columns.Add("DESCRIPCION", Type.GetType("System.String"))
        dtTemporal.Columns.Add("CANTIDAD", Type.GetType("System.Decimal"))
        dtTemporal.Columns.Add("REMUNERATIVO", Type.GetType("System.Decimal"))
        dtTemporal.Columns.Add("SAC", Type.GetType("System.Decimal"))
        dtTemporal.Columns.Add("NO_REMUNERATIVO", Type.GetType("System.Decimal"))
        dtTemporal.Columns.Add("ASIGNACION_FAMILIAR", Type.GetType("System.Decimal"))
        dtTemporal.Columns.Add("RETENCION", Type.GetType("System.Decimal"))
        dtTemporal.Columns.Add("CONTRIBUCION", Type.GetType("System.Decimal"))
        dtTemporal.Columns.Add("PROVISION_SAC", Type.GetType("System.Decimal"))
        ' Sorting only the DefaultView leaves Rows in insertion order; the cell-writing loops read
        ' DefaultView(i), so output follows ORDEN.
        dtTemporal.DefaultView.Sort = "ORDEN"
        Dim bAbrirArchivo As Boolean = True
        ' Used first as the suggested file name, with the year padded to four digits and the month
        ' to two (month 3 becomes "03"), then replaced by the path the user picks.
        Dim sEnunciado As String = "TOTALES GENERALES AGRUPADO POR SITUACION DE REVISTA " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & GetLiquidacionPeriodo(txtPeriodo.Text)
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = sEnunciado
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        ' Any result other than Cancel proceeds; cancelling leaves the method without starting
        ' Excel.
        If SaveDlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            sEnunciado = SaveDlg.FileName
            Cursor = Cursors.WaitCursor
            ' Created before the Try so the Finally block can always reach the instance and quit
            ' it, even when a query or cell write throws.
            Dim appXls As New Microsoft.Office.Interop.Excel.Application
            Try
            Dim wb As Microsoft.Office.Interop.Excel.Workbook
            wb = appXls.Workbooks.Add
            Cursor = Cursors.WaitCursor
            Dim ws As Microsoft.Office.Interop.Excel.Worksheet
            ' One worksheet per checked item, in the order the ListView reports them.
            For iItem As Integer = 0 To lvSituacion.CheckedItems.Count - 1
                Dim li As ListViewItem
                li = lvSituacion.CheckedItems.Item(iItem)
                ' Worksheet indexes are 1-based. Existing default sheets are reused, and once they
                ' run out a new sheet is added after the previous one. For example, with one
                ' default sheet, iItem 1 adds a sheet after Worksheets(1).
                If wb.Worksheets.Count >= iItem + 1 Then
                    ws = wb.Worksheets(iItem + 1)
                Else
                    ws = wb.Worksheets.Add(, wb.Worksheets(iItem), , )
                End If
                ' Excel rejects sheet names that repeat or break its naming rules; the exception
                ' leaves the loop and the Finally still quits Excel.
                ws.Name = li.SubItems(2).Text
                ws.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE
                ws.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION
                ' The leading apostrophe makes Excel keep the value as text instead of converting
                ' it to a number.
                ws.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT
                ws.Cells(5, 1) = "TOTALES GENERALES"
                ws.Range(ws.Cells(5, 1), ws.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                ws.Cells(6, 1) = "AGRUPADO POR SITUACION DE REVISTA"
                ws.Range(ws.Cells(6, 1), ws.Cells(6, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                ws.Cells(7, 1) = "PERIODO: " & txtPeriodo.Text & " - " & oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oLIQUIDACIONES.SELECT_GRUPO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
                ws.Range(ws.Cells(7, 1), ws.Cells(7, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                ' SubItems(1) carries the situation code; CShort throws if that text is not a
                ' valid Short.
                ws.Cells(8, 1) = "SITUACION: " & li.SubItems(1).Text & " - " & oSITUACIONES_REVISTA.SELECT_SITUACIONES_REVISTA_DESCRIPCION(CShort(li.SubItems(1).Text))
                ws.Range(ws.Cells(8, 1), ws.Cells(8, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                ' Title rows occupy 1 to 8, the column headers go on row 9 and data starts on row
                ' 10.
                iRow = 9
                ' Header cells come from leyenda, one per dtColumnasXLSX row, so the column count
                ' of every sheet equals that table's row count.
                For i As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                    ws.Cells(iRow, i + 1) = dtColumnasXLSX.Rows(i)("leyenda")
                Next
                ' Top and bottom borders frame the header row across exactly the configured
                ' columns.
                With ws.Range(ws.Cells(iRow, 1), ws.Cells(iRow, dtColumnasXLSX.Rows.Count))
                    .VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
                    With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                        .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                        .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                    End With
                    With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                        .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                        .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                    End With
                End With
                dtOrigen.Rows.Clear()
                ' A new connection is opened and disposed for each sheet.
                Using connection As System.Data.SqlClient.SqlConnection = New System.Data.SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    connection.Open()
                    ' The join to LIQUIDACIONES_RECIBOS supplies CODIGO_SITUACION for filtering.
                    ' TIPO <= 9 limits the result to the types handled by the Select Case below,
                    ' and the GROUP BY yields one summed row per code and type.
                    Using adapter As System.Data.SqlClient.SqlDataAdapter = New System.Data.SqlClient.SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = @CODIGO_SITUACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO", connection)
                        ' The situation code is sent as the text taken from the ListView item.
                        adapter.SelectCommand.Parameters.AddWithValue("@CODIGO_SITUACION", li.SubItems(1).Text)
                        adapter.Fill(dtOrigen)
                    End Using
                End Using
                dtTemporal.Rows.Clear()
                For Each dr As DataRow In dtOrigen.Rows
                    Dim drT As DataRow = dtTemporal.NewRow
                    ' DataRow lookups by name ignore case here, so "codigo" matches the CODIGO
                    ' column returned by the query.
                    drT("codigo") = dr("codigo")
                    drT("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(CInt(dr("codigo")))
                    drT("cantidad") = dr("suma_cantidad")
                    ' Every amount column starts at zero so that, after the Select Case, only the
                    ' column for the row's type carries a value. A type matching no case, such as
                    ' 0, leaves the whole row at zero.
                    drT("remunerativo") = 0
                    drT("sac") = 0
                    drT("no_remunerativo") = 0
                    drT("asignacion_familiar") = 0
                    drT("retencion") = 0
                    drT("contribucion") = 0
                    drT("provision_sac") = 0
                    ' ORDEN groups by type, then by code. Type 2 with code 150 gives 20000150,
                    ' which sorts after every type-1 row and before every type-3 row while codes
                    ' stay below 10000000.
                    drT("orden") = 10000000 * CInt(dr("tipo")) + CLng(dr("codigo"))
                    ' Types 1 and 2 share the REMUNERATIVO column, with type 2 stored negated: a
                    ' type-2 sum of 500 is written as -500. Types 4 and 5 both land in
                    ' NO_REMUNERATIVO.
                    Select Case CUShort(dr("tipo"))
                        Case 1
                            drT("remunerativo") = dr("suma_monto")
                        Case 2
                            drT("remunerativo") = -CDec(dr("suma_monto"))
                        Case 3
                            drT("sac") = dr("suma_monto")
                        Case 4, 5
                            drT("no_remunerativo") = dr("suma_monto")
                        Case 6
                            drT("asignacion_familiar") = dr("suma_monto")
                        Case 7
                            drT("retencion") = dr("suma_monto")
                        Case 8
                            drT("contribucion") = dr("suma_monto")
                        Case 9
                            drT("provision_sac") = dr("suma_monto")
                    End Select
                    dtTemporal.Rows.Add(drT)
                Next
                ' Rows go out sorted by ORDEN, one cell at a time, reading the field named by
                ' each column's campo.
                For i As Integer = 0 To dtTemporal.Rows.Count - 1
                    For j As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                        ' Each campo must name a dtTemporal column, otherwise the lookup throws.
                        ' For i = 0 the values land on row iRow + 1, which is 10.
                        ws.Cells(iRow + 1 + i, j + 1) = dtTemporal.DefaultView(i)(dtColumnasXLSX.Rows(j)("campo").ToString)
                    Next
                Next
                ' Formats apply from the first data row to the last; an empty formato leaves
                ' Excel's default format.
                For i As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                    If dtColumnasXLSX.Rows(i)("formato").ToString <> "" Then
                        ws.Range(ws.Cells(iRow + 1, i + 1), ws.Cells(iRow + dtTemporal.Rows.Count, i + 1)).NumberFormat = dtColumnasXLSX.Rows(i)("formato").ToString
                    End If
                Next
                For i As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                    ' Right alignment covers the header cell as well as the data below it in that
                    ' column.
                    If dtColumnasXLSX.Rows(i)("alineado").ToString = "DERECHA" Then
                        ws.Range(ws.Cells(iRow, i + 1), ws.Cells(iRow + dtTemporal.Rows.Count, i + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                    End If
                Next
                ' The closing border goes under the last written row; with no data rows that is
                ' the header row itself.
                With ws.Range(ws.Cells(iRow + dtTemporal.Rows.Count, 1), ws.Cells(iRow + dtTemporal.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With
                ' AutoFit spans every sheet column over the header and data rows, so widths follow
                ' the longest text in each.
                ws.Range(ws.Cells(iRow, 1), ws.Cells(iRow + dtTemporal.Rows.Count, ws.Columns.Count)).Columns.AutoFit()
            Next
            ' The summary sheet goes right after the situation sheets, reusing a default sheet if
            ' one is still left.
            If wb.Worksheets.Count >= lvSituacion.CheckedItems.Count + 1 Then
                ws = wb.Worksheets(lvSituacion.CheckedItems.Count + 1)
            Else
                ws = wb.Worksheets.Add(, wb.Worksheets(lvSituacion.CheckedItems.Count), , )
            End If
            ws.Name = "TOTAL GENERAL"
            ws.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE
            ws.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION
            ws.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT
            ws.Cells(5, 1) = "TOTALES GENERALES"
            ws.Range(ws.Cells(5, 1), ws.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            ' The summary sheet has no subtitle on row 6 and no situation line, so its header sits
            ' on row 8 and data starts on row 9.
            ws.Cells(7, 1) = "PERIODO: " & txtPeriodo.Text & " - " & oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oLIQUIDACIONES.SELECT_GRUPO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
            iRow = 8
            For i As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                ws.Cells(iRow, i + 1) = dtColumnasXLSX.Rows(i)("leyenda")
            Next
            With ws.Range(ws.Cells(iRow, 1), ws.Cells(iRow, dtColumnasXLSX.Rows.Count))
                .VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
                With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With
                With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With
            End With
            ' sCriterio stays empty when every item is checked, and the summary query then covers
            ' all receipts of the period whatever their situation.
            Dim sCriterio As String = ""
            Dim lstSituaciones As New List(Of String)
            If lvSituacion.CheckedItems.Count <> lvSituacion.Items.Count Then
                sCriterio = "("
                For Each li As ListViewItem In lvSituacion.CheckedItems
                    ' Placeholders are numbered from the list count before each Add, so
                    ' @SITUACION0 pairs with lstSituaciones(0). With two checked items the text
                    ' ends in "@SITUACION1 OR ", and the next step trims those four trailing
                    ' characters and closes the parenthesis.
                    sCriterio = sCriterio & "LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = @SITUACION" & lstSituaciones.Count & " OR "
                    lstSituaciones.Add(li.SubItems(1).Text)
                Next
                sCriterio = Microsoft.VisualBasic.Left(sCriterio, sCriterio.Length - 4) & ")"
            End If
            Dim sSQL As String = ""
            If sCriterio <> "" Then
                ' Same aggregation as the per-sheet query, with the OR list in place of the single
                ' situation filter.
                sSQL = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND (" & sCriterio & ") AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9" & " GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
            Else
                sSQL = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9" & " GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
            End If
            dtOrigen.Rows.Clear()
            Using connection As System.Data.SqlClient.SqlConnection = New System.Data.SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                connection.Open()
                Using adapter As System.Data.SqlClient.SqlDataAdapter = New System.Data.SqlClient.SqlDataAdapter(sSQL, connection)
                    ' One parameter per placeholder; when no filter was built the list is empty
                    ' and no parameters are added.
                    For iParametro As Integer = 0 To lstSituaciones.Count - 1
                        adapter.SelectCommand.Parameters.AddWithValue("@SITUACION" & iParametro, lstSituaciones(iParametro))
                    Next
                    adapter.Fill(dtOrigen)
                End Using
            End Using
            ' The same pivot and ORDEN rule as the per-sheet pass, now over the combined totals.
            dtTemporal.Rows.Clear()
            For Each dr As DataRow In dtOrigen.Rows
                Dim drT As DataRow = dtTemporal.NewRow
                drT("codigo") = dr("codigo")
                drT("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(CInt(dr("codigo")))
                drT("cantidad") = dr("suma_cantidad")
                drT("remunerativo") = 0
                drT("sac") = 0
                drT("no_remunerativo") = 0
                drT("asignacion_familiar") = 0
                drT("retencion") = 0
                drT("contribucion") = 0
                drT("provision_sac") = 0
                drT("orden") = 10000000 * CInt(dr("tipo")) + CLng(dr("codigo"))
                Select Case CUShort(dr("tipo"))
                    Case 1
                        drT("remunerativo") = dr("suma_monto")
                    Case 2
                        drT("remunerativo") = -CDec(dr("suma_monto"))
                    Case 3
                        drT("sac") = dr("suma_monto")
                    Case 4, 5
                        drT("no_remunerativo") = dr("suma_monto")
                    Case 6
                        drT("asignacion_familiar") = dr("suma_monto")
                    Case 7
                        drT("retencion") = dr("suma_monto")
                    Case 8
                        drT("contribucion") = dr("suma_monto")
                    Case 9
                        drT("provision_sac") = dr("suma_monto")
                End Select
                dtTemporal.Rows.Add(drT)
            Next
            ' Cells are filled through the sorted DefaultView, as on the situation sheets, using
            ' the columns set by dtColumnasXLSX.
            For i As Integer = 0 To dtTemporal.Rows.Count - 1
                For j As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                    ws.Cells(iRow + 1 + i, j + 1) = dtTemporal.DefaultView(i)(dtColumnasXLSX.Rows(j)("campo").ToString)
                Next
            Next
            For i As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                If dtColumnasXLSX.Rows(i)("formato").ToString <> "" Then
                    ws.Range(ws.Cells(iRow + 1, i + 1), ws.Cells(iRow + dtTemporal.Rows.Count, i + 1)).NumberFormat = dtColumnasXLSX.Rows(i)("formato").ToString
                End If
            Next
            For i As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                If dtColumnasXLSX.Rows(i)("alineado").ToString = "DERECHA" Then
                    ws.Range(ws.Cells(iRow, i + 1), ws.Cells(iRow + dtTemporal.Rows.Count, i + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                End If
            Next
            With ws.Range(ws.Cells(iRow + dtTemporal.Rows.Count, 1), ws.Cells(iRow + dtTemporal.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With
            ws.Range(ws.Cells(iRow, 1), ws.Cells(iRow + dtTemporal.Rows.Count, ws.Columns.Count)).Columns.AutoFit()
            ' The wait cursor is dropped before saving so the error message box, if any, shows
            ' with the normal cursor.
            Cursor = Cursors.Default
            ' A failed save is reported and clears bAbrirArchivo, and the workbook is still closed
            ' afterwards.
            Try
                wb.SaveAs(sEnunciado)
                bAbrirArchivo = True
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                bAbrirArchivo = False
            End Try
            ' Closing without saving changes discards any state left after SaveAs, so Excel shows
            ' no save prompt.
            wb.Close(False)
            Finally
            Cursor = Cursors.Default
            ' Alerts are turned off before Quit so Excel cannot stop on a prompt, and this runs
            ' whether or not an exception was raised above.
            appXls.DisplayAlerts = False
            appXls.Quit()
            End Try
            appXls = Nothing
            ' The completion message shows whether or not the save succeeded; only opening the
            ' file depends on bAbrirArchivo.
            MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            If bAbrirArchivo Then
                ' Reached only after a successful SaveAs, with sEnunciado holding the full path
                ' chosen in the dialog.
                AbrirArchivo(sEnunciado)
            End If
        End If
    End Sub

#End Region

End Class
