' Exports the liquidation totals for the period typed in txtPeriodo to an Excel workbook, with one
' worksheet per checked row of lvPlanillas followed by a "TOTAL GENERAL" sheet. For each sheet the
' code sums concept quantities and amounts per concept code and type from
' LIQUIDACIONES_RECIBOS_CONCEPTOS joined to LIQUIDACIONES_RECIBOS. It spreads each sum into one
' amount column of dtCamposXLSX according to its type and writes the rows ordered by a
' type-then-code key. The data columns (heading, source field, number format, alignment) come row
' by row from dtColumnasXLSX, which must already be filled. Excel is driven through COM Interop:
' the workbook is saved to the path chosen in SaveDlg, then closed and Excel quit, and the file is
' opened only if the save succeeded.
Imports BrimeLin
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class frmListadosMovimientosLiquidacionTotalesGenerales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds every sheet in one pass inside a single Excel instance; dtDatosXLSX (raw query
    ''' result) and dtCamposXLSX (one formatted row per code and type) are reused for each sheet, so
    ''' both are cleared before each refill.
    ''' </summary>
    Private Sub ExportarExcelAgrupadoPlanilla()
        Dim i As Integer
        ' With nothing checked there would be no per-planilla sheet, so the export stops before
        ' any dialog or Excel instance is created.
        If lvPlanillas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim dtDatosXLSX As New DataTable
        Dim dtCamposXLSX As New DataTable
        ' Column names here are matched case-insensitively by the later newRow("codigo") style
        ' lookups and by the "campo" values of dtColumnasXLSX.
        dtCamposXLSX.Columns.Add("ORDEN", Type.GetType("System.Int32"))
        dtCamposXLSX.Columns.Add("CODIGO", Type.GetType("System.Int32"))
        dtCamposXLSX.Columns.Add("DESCRIPCION", Type.GetType("System.String"))
        dtCamposXLSX.Columns.Add("CANTIDAD", Type.GetType("System.Decimal"))
        dtCamposXLSX.Columns.Add("REMUNERATIVO", Type.GetType("System.Decimal"))
        dtCamposXLSX.Columns.Add("SAC", Type.GetType("System.Decimal"))
        dtCamposXLSX.Columns.Add("NO_REMUNERATIVO", Type.GetType("System.Decimal"))
        dtCamposXLSX.Columns.Add("ASIGNACION_FAMILIAR", Type.GetType("System.Decimal"))
        dtCamposXLSX.Columns.Add("RETENCION", Type.GetType("System.Decimal"))
        dtCamposXLSX.Columns.Add("CONTRIBUCION", Type.GetType("System.Decimal"))
        dtCamposXLSX.Columns.Add("PROVISION_SAC", Type.GetType("System.Decimal"))
        ' The sort is on the view only; the write loops read DefaultView(row_), so rows come out
        ' ordered by ORDEN, while Rows.Count is used just for range sizes.
        dtCamposXLSX.DefaultView.Sort = "ORDEN"
        ' Starts True and is set False only when SaveAs throws, which is the one case where the
        ' file is not opened at the end.
        Dim ExcelOK As Boolean = True
        Dim sArchivo As String = ""
        ' Default file name carries the year padded to four digits, the month padded to two (month
        ' 3 becomes "03") and the liquidation number, each taken from txtPeriodo.
        sArchivo = "TOTALES GENERALES AGRUPADO POR PLANILLA " &
                                                        Format(GetAnioPeriodo(txtPeriodo.Text), "0000") &
                                                        "-" &
                                                        Format(GetMesPeriodo(txtPeriodo.Text), "00") &
                                                        "-" &
                                                        CStr(GetLiquidacionPeriodo(txtPeriodo.Text))
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = sArchivo
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        ' Any result other than Cancel proceeds, and the chosen path replaces the suggested name.
        If Not SaveDlg.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
            sArchivo = SaveDlg.FileName
            Me.Cursor = Cursors.WaitCursor
            Dim oApp As New Microsoft.Office.Interop.Excel.Application
            Dim oBooks As Microsoft.Office.Interop.Excel.Workbook = Nothing
            Try
            ' A new workbook comes with Excel's default number of sheets; the loop below reuses
            ' those before adding more.
            oBooks = oApp.Workbooks.Add(Type.Missing)
            Me.Cursor = Cursors.WaitCursor
            Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
            ' Sheet i+1 belongs to the i-th checked item, so sheet order follows the order of
            ' CheckedItems.
            For i = 0 To lvPlanillas.CheckedItems.Count - 1
                With lvPlanillas.CheckedItems(i)
                    ' Reuse an existing sheet when the workbook already has one at this position;
                    ' otherwise add one after the previous sheet. Example: with one default sheet
                    ' and three checked items, i=0 uses sheet 1, i=1 adds after sheet 1 and i=2
                    ' adds after sheet 2.
                    If oBooks.Worksheets.Count >= i + 1 Then
                        oSheet = oBooks.Worksheets.Item(i + 1)
                    Else
                        oSheet = oBooks.Worksheets.Add(Type.Missing, oBooks.Worksheets.Item(i), Type.Missing, Type.Missing)
                    End If
                    ' The integer is converted to text, so sheets are named "1", "2" and so on.
                    oSheet.Name = i + 1
                    oSheet.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE()
                    oSheet.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION()
                    ' The leading apostrophe makes Excel store the value as text instead of
                    ' converting it to a number.
                    oSheet.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT()
                    oSheet.Cells(5, 1) = "TOTALES GENERALES"
                    oSheet.Range(oSheet.Cells(5, 1), oSheet.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                    oSheet.Cells(6, 1) = "AGRUPADO POR PLANILLA"
                    oSheet.Range(oSheet.Cells(6, 1), oSheet.Cells(6, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                    ' Period line: the raw period text, then the liquidation description and group
                    ' looked up with the year, month and liquidation parsed from it.
                    oSheet.Cells(7, 1) = "PERIODO: " & txtPeriodo.Text & " - " & oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oLIQUIDACIONES.SELECT_GRUPO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
                    oSheet.Range(oSheet.Cells(7, 1), oSheet.Cells(7, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                    ' SubItems(1) holds the area code; it is printed with its description and is
                    ' also the @CODIGO_AREA filter of the query below.
                    oSheet.Cells(8, 1) = "AREA: " & .SubItems(1).Text & " - " & oAREAS.SELECT_DESCRIPCION(.SubItems(1).Text)
                    oSheet.Range(oSheet.Cells(8, 1), oSheet.Cells(8, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                    oSheet.Cells(10, 1) = "PLANILLA: " & .SubItems(3).Text
                    oSheet.Range(oSheet.Cells(10, 1), oSheet.Cells(10, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                    ' Rows 1 to 10 hold the heading block, row 11 takes the column headings and
                    ' data starts at row 12.
                    Dim fila_leyenda As Integer = 11
                    ' One heading cell per dtColumnasXLSX row, so the number of output columns
                    ' equals its row count.
                    For contador As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                        oSheet.Cells(fila_leyenda, contador + 1) = dtColumnasXLSX.Rows(contador).Item("leyenda")
                    Next
                    ' The heading row spans exactly those columns and gets a top and bottom
                    ' border.
                    With oSheet.Range(oSheet.Cells(fila_leyenda, 1), oSheet.Cells(fila_leyenda, dtColumnasXLSX.Rows.Count))
                        .VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
                        With .Borders(Excel.XlBordersIndex.xlEdgeTop)
                            .LineStyle = Excel.XlLineStyle.xlContinuous
                            .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                        End With
                        With .Borders(Excel.XlBordersIndex.xlEdgeBottom)
                            .LineStyle = Excel.XlLineStyle.xlContinuous
                            .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                        End With
                    End With
                    ' Cleared because the table still holds the previous planilla's rows; Fill
                    ' would otherwise append to them.
                    dtDatosXLSX.Rows.Clear()
                    Using oCnx As SqlClient.SqlConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                        oCnx.Open()
                        ' Rows are matched on the area code and on the planilla number in
                        ' SubItems(3), which is also printed in the sheet heading.
                        Using oDad As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter("SELECT " &
                              "LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " &
                              "LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " &
                              "SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " &
                              "SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " &
                              "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                              "INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                              "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND " &
                              "LIQUIDACIONES_RECIBOS.CODIGO_AREA = @CODIGO_AREA AND " &
                              "LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA = @NUMERO_PLANILLA AND " &
                              "LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " &
                              "GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO", oCnx)
                            ' Area code is passed as text; the planilla number is converted with
                            ' CInt, so non-numeric text there throws, and the exception leaves
                            ' through the outer Try after Excel is closed in Finally.
                            oDad.SelectCommand.Parameters.AddWithValue("@CODIGO_AREA", .SubItems(1).Text)
                            oDad.SelectCommand.Parameters.AddWithValue("@NUMERO_PLANILLA", CInt(.SubItems(3).Text))
                            ' Returns one row per concept code and type, with SUMA_CANTIDAD and
                            ' SUMA_MONTO summed over every receipt of that area and planilla in
                            ' the period.
                            oDad.Fill(dtDatosXLSX)
                        End Using
                    End Using
                    dtCamposXLSX.Rows.Clear()
                    For Each it As DataRow In dtDatosXLSX.Rows
                        Dim newRow As DataRow
                        newRow = dtCamposXLSX.NewRow()
                        newRow("codigo") = it("codigo")
                        ' The description is looked up per row, one call for each code returned.
                        newRow("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(it("codigo"))
                        newRow("cantidad") = it("suma_cantidad")
                        ' All amount columns start at zero so only the column chosen by the type
                        ' carries the amount.
                        newRow("remunerativo") = 0
                        newRow("sac") = 0
                        newRow("no_remunerativo") = 0
                        newRow("asignacion_familiar") = 0
                        newRow("retencion") = 0
                        newRow("contribucion") = 0
                        newRow("provision_sac") = 0
                        ' Sort key puts the type in the high digits and the code below it, so rows
                        ' group by type and then by code. Example: type 2, code 150 gives
                        ' 20000150, and it sorts after every type-1 row.
                        newRow("orden") = (10000000 * CInt(it("tipo"))) + CLng(it("codigo"))
                        ' Each type sends SUMA_MONTO to one column; a type outside 1 to 9 (the
                        ' query allows 0 or less) keeps every amount at zero and shows only the
                        ' quantity.
                        Select Case CUShort(it("tipo"))
                            Case 1 'REMUNERATIVO
                                newRow("remunerativo") = it("suma_monto")
                            Case 2 'REMUNERATIVO_RESTADO
                                ' Type 2 amounts are negated into the same remunerativo column as
                                ' type 1, so they appear as deductions there.
                                newRow("remunerativo") = -CDec(it("suma_monto"))
                            Case 3 'SAC
                                newRow("sac") = it("suma_monto")
                            Case 4 'NO_REMUNERATIVO
                                newRow("no_remunerativo") = it("suma_monto")
                            Case 5 'HORAS_EXTRAS
                                ' Types 4 and 5 share the no_remunerativo column but stay on
                                ' separate rows, since rows are grouped by code and type and their
                                ' ORDEN ranges differ.
                                newRow("no_remunerativo") = it("suma_monto")
                            Case 6 'ASIGNACIONES FAMILIARES
                                newRow("asignacion_familiar") = it("suma_monto")
                            Case 7 'RETENCION
                                newRow("retencion") = it("suma_monto")
                            Case 8 'CONTRIBUCION
                                newRow("contribucion") = it("suma_monto")
                            Case 9 'PROVISION SAC
                                newRow("provision_sac") = it("suma_monto")
                        End Select
                        dtCamposXLSX.Rows.Add(newRow)
                    Next
                    For row_ As Integer = 0 To dtCamposXLSX.Rows.Count - 1
                        For colum_ As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                            ' Each cell takes the dtCamposXLSX field named by the "campo" value of
                            ' that column's definition, reading rows in ORDEN order.
                            oSheet.Cells(fila_leyenda + 1 + row_, colum_ + 1) = dtCamposXLSX.DefaultView(row_).Item(dtColumnasXLSX.Rows(colum_).Item("campo").ToString)
                        Next
                    Next
                    For colum_ As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                        ' Columns with an empty "formato" keep Excel's default format; others get
                        ' it over the data rows only.
                        If Not dtColumnasXLSX.Rows(colum_).Item("formato").ToString = "" Then
                            oSheet.Range(oSheet.Cells(fila_leyenda + 1, colum_ + 1), oSheet.Cells(fila_leyenda + dtCamposXLSX.Rows.Count, colum_ + 1)).NumberFormat = dtColumnasXLSX.Rows(colum_).Item("formato").ToString
                        End If
                    Next
                    For colum_ As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                        ' Only "DERECHA" is acted on, and the range includes the heading cell so
                        ' heading and values align right together.
                        If dtColumnasXLSX.Rows(colum_).Item("alineado").ToString = "DERECHA" Then
                            oSheet.Range(oSheet.Cells(fila_leyenda, colum_ + 1), oSheet.Cells(fila_leyenda + dtCamposXLSX.Rows.Count, colum_ + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                        End If
                    Next
                    ' Bottom border under the last data row; with no data rows this lands on the
                    ' heading row itself.
                    With oSheet.Range(oSheet.Cells(fila_leyenda + dtCamposXLSX.Rows.Count, 1), oSheet.Cells(fila_leyenda + dtCamposXLSX.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
                        .LineStyle = Excel.XlLineStyle.xlContinuous
                        .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                    End With
                    ' Autofits every column of the sheet over the heading and data rows, not only
                    ' the defined ones.
                    oSheet.Range(oSheet.Cells(fila_leyenda, 1), oSheet.Cells(fila_leyenda + dtCamposXLSX.Rows.Count, oSheet.Columns.Count)).Columns.AutoFit()
                End With
            Next
            ' The total sheet goes at position CheckedItems.Count + 1, reusing a default sheet if
            ' one remains there or adding one after the last planilla sheet.
            If oBooks.Worksheets.Count >= lvPlanillas.CheckedItems.Count + 1 Then
                oSheet = oBooks.Worksheets.Item(lvPlanillas.CheckedItems.Count + 1)
            Else
                oSheet = oBooks.Worksheets.Add(Type.Missing, oBooks.Worksheets.Item(lvPlanillas.CheckedItems.Count), Type.Missing, Type.Missing)
            End If
            oSheet.Name = "TOTAL GENERAL"
            oSheet.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE()
            oSheet.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION()
            oSheet.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT()
            oSheet.Cells(5, 1) = "TOTALES GENERALES"
            oSheet.Range(oSheet.Cells(5, 1), oSheet.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            ' The total sheet has no area or planilla lines, so its heading row sits at row 8 and
            ' data starts at row 9.
            oSheet.Cells(7, 1) = "PERIODO: " & txtPeriodo.Text & " - " & oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oLIQUIDACIONES.SELECT_GRUPO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
            Dim fila_leyenda1 As Integer = 8
            For contador As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                oSheet.Cells(fila_leyenda1, contador + 1) = dtColumnasXLSX.Rows(contador).Item("leyenda")
            Next
            With oSheet.Range(oSheet.Cells(fila_leyenda1, 1), oSheet.Cells(fila_leyenda1, dtColumnasXLSX.Rows.Count))
                .VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
                With .Borders(Excel.XlBordersIndex.xlEdgeTop)
                    .LineStyle = Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With
                With .Borders(Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With
            End With
            ' Stays empty when every item in lvPlanillas is checked, and then the total covers the
            ' whole liquidation with no area filter.
            Dim vrWhere As String = ""
            Dim vrParametros As New List(Of SqlClient.SqlParameter)
            If lvPlanillas.CheckedItems.Count <> lvPlanillas.Items.Count Then
                vrWhere = "("
                For Each r As ListViewItem In lvPlanillas.CheckedItems
                    ' Parameter suffix is the list size before adding, which grows by two per
                    ' item, giving suffixes 0, 2, 4 and so on.
                    Dim nro As String = CStr(vrParametros.Count)
                    ' Each item adds an area-and-partition pair joined by OR; SQL binds AND
                    ' tighter than OR, so each pair is tested as a unit. SubItems(3) is compared
                    ' here with CODIGO_PARTICION.
                    vrWhere = vrWhere & "LIQUIDACIONES_RECIBOS.CODIGO_AREA = @AREA" & nro & " AND LIQUIDACIONES_RECIBOS.CODIGO_PARTICION = @PARTICION" & nro & " OR "
                    vrParametros.Add(New SqlClient.SqlParameter("@AREA" & nro, r.SubItems(1).Text))
                    vrParametros.Add(New SqlClient.SqlParameter("@PARTICION" & nro, r.SubItems(3).Text))
                Next
                ' Drops the trailing " OR " (four characters). Example with two items:
                ' "(...CODIGO_AREA = @AREA0 AND ...CODIGO_PARTICION = @PARTICION0 OR
                ' ...CODIGO_AREA = @AREA2 AND ...CODIGO_PARTICION = @PARTICION2)".
                vrWhere = Strings.Left(vrWhere, vrWhere.Length - 4) & ")"
            End If
            Dim vrSQL As String = ""
            If vrWhere <> "" Then
                ' Same aggregation as the per-planilla query, with the built condition in place of
                ' the single area and planilla filter.
                vrSQL = "SELECT " &
                              "LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " &
                              "LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " &
                              "SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " &
                              "SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " &
                              "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                              "INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                              "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND " &
                              "(" & vrWhere & ") AND " &
                              "LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " &
                              "GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
            Else
                ' Unfiltered form, used when all planillas are checked.
                vrSQL = "SELECT " &
                              "LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " &
                              "LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " &
                              "SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " &
                              "SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " &
                              "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                              "INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                              "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND " &
                              "LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " &
                              "GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
            End If
            ' Cleared to drop the last planilla's rows before filling the totals.
            dtDatosXLSX.Rows.Clear()
            Using oCnx As SqlClient.SqlConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                oCnx.Open()
                Using oDad As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(vrSQL, oCnx)
                    ' With an empty list no parameters are added, which matches the unfiltered SQL
                    ' that has no placeholders.
                    oDad.SelectCommand.Parameters.AddRange(vrParametros.ToArray())
                    oDad.Fill(dtDatosXLSX)
                End Using
            End Using
            dtCamposXLSX.Rows.Clear()
            ' Same mapping as for the planilla sheets: one row per code and type, amount placed by
            ' type, ORDEN built as type times 10000000 plus code.
            For Each it As DataRow In dtDatosXLSX.Rows
                Dim newRow As DataRow
                newRow = dtCamposXLSX.NewRow()
                newRow("codigo") = it("codigo")
                newRow("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(it("codigo"))
                newRow("cantidad") = it("suma_cantidad")
                newRow("remunerativo") = 0
                newRow("sac") = 0
                newRow("no_remunerativo") = 0
                newRow("asignacion_familiar") = 0
                newRow("retencion") = 0
                newRow("contribucion") = 0
                newRow("provision_sac") = 0
                newRow("orden") = (10000000 * CInt(it("tipo"))) + CLng(it("codigo"))
                Select Case CUShort(it("tipo"))
                    Case 1 'REMUNERATIVO
                        newRow("remunerativo") = it("suma_monto")
                    Case 2 'REMUNERATIVO_RESTADO
                        newRow("remunerativo") = -CDec(it("suma_monto"))
                    Case 3 'SAC
                        newRow("sac") = it("suma_monto")
                    Case 4 'NO_REMUNERATIVO
                        newRow("no_remunerativo") = it("suma_monto")
                    Case 5 'HORAS_EXTRAS
                        newRow("no_remunerativo") = it("suma_monto")
                    Case 6 'ASIGNACIONES FAMILIARES
                        newRow("asignacion_familiar") = it("suma_monto")
                    Case 7 'RETENCION
                        newRow("retencion") = it("suma_monto")
                    Case 8 'CONTRIBUCION
                        newRow("contribucion") = it("suma_monto")
                    Case 9 'PROVISION SAC
                        newRow("provision_sac") = it("suma_monto")
                End Select
                dtCamposXLSX.Rows.Add(newRow)
            Next
            ' Written through DefaultView so the total sheet follows the same type-then-code order
            ' as the others.
            For row_ As Integer = 0 To dtCamposXLSX.Rows.Count - 1
                For colum_ As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                    oSheet.Cells(fila_leyenda1 + 1 + row_, colum_ + 1) = dtCamposXLSX.DefaultView(row_).Item(dtColumnasXLSX.Rows(colum_).Item("campo").ToString)
                Next
            Next
            ' Number formats and alignment come from the same column definitions, so both sheet
            ' kinds share one layout.
            For colum_ As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                If Not dtColumnasXLSX.Rows(colum_).Item("formato").ToString = "" Then
                    oSheet.Range(oSheet.Cells(fila_leyenda1 + 1, colum_ + 1), oSheet.Cells(fila_leyenda1 + dtCamposXLSX.Rows.Count, colum_ + 1)).NumberFormat = dtColumnasXLSX.Rows(colum_).Item("formato").ToString
                End If
            Next
            For colum_ As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                If dtColumnasXLSX.Rows(colum_).Item("alineado").ToString = "DERECHA" Then
                    oSheet.Range(oSheet.Cells(fila_leyenda1, colum_ + 1), oSheet.Cells(fila_leyenda1 + dtCamposXLSX.Rows.Count, colum_ + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                End If
            Next
            With oSheet.Range(oSheet.Cells(fila_leyenda1 + dtCamposXLSX.Rows.Count, 1), oSheet.Cells(fila_leyenda1 + dtCamposXLSX.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With
            ' Autofit covers the total sheet's heading and data rows across all columns.
            oSheet.Range(oSheet.Cells(fila_leyenda1, 1), oSheet.Cells(fila_leyenda1 + dtCamposXLSX.Rows.Count, oSheet.Columns.Count)).Columns.AutoFit()
            Me.Cursor = Cursors.Default
            ' Save errors are caught here so a failed save shows its message and marks ExcelOK
            ' False, without skipping the cleanup below.
            Try
                ' Saves under the path chosen in SaveDlg; only the file name and the access mode
                ' are given, everything else takes Excel's default.
                oBooks.SaveAs(sArchivo, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing)
                ExcelOK = True
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ExcelOK = False
            End Try
            Finally
                Me.Cursor = Cursors.Default
                ' Closes without saving again (False) and quits Excel, so the instance is shut
                ' down whether the build succeeded or threw.
                If oBooks IsNot Nothing Then oBooks.Close(False, Type.Missing, Type.Missing)
                oApp.Quit()
                oApp = Nothing
            End Try
            ' The completion message is shown whenever the block above finishes; only the opening
            ' of the file depends on ExcelOK.
            MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            If ExcelOK Then
                ' Opens the saved workbook with the program associated with its extension.
                AbrirArchivo(sArchivo)
            End If
        End If
    End Sub

End Class
