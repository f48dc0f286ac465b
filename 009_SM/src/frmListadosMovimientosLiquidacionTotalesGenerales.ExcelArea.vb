' Builds an Excel workbook through Office interop with liquidation concept totals for the period
' in txtPeriodo: one sheet per area checked in lvAreas, then a final "TOTAL GENERAL" sheet
' covering the checked areas together. For each sheet, ExportarExcelAgrupadoArea writes an
' organization and period header and column titles taken from dtColumnasXLSX. It queries SQL
' Server for quantity and amount sums per concept code and type, spreads each amount into one
' column by type, and writes the rows ordered by type and code. NombreHojaUnico turns each area
' description into a valid sheet name that no other sheet uses. After all sheets are built the
' workbook is saved, Excel is closed, and the file is opened only if the save succeeded.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms

Imports System.IO.Compression

Imports BrimeLin

Partial Public Class frmListadosMovimientosLiquidacionTotalesGenerales
    Inherits System.Windows.Forms.Form

    Private Sub ExportarExcelAgrupadoArea()

        ' With nothing checked, the method stops here, before any dialog is shown or Excel is
        ' started.
        If lvAreas.CheckedItems.Count = 0 Then

            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Exit Sub

        End If

        Dim objItem As ListViewItem

        Dim IndiceFila As Integer

        ' dtx receives the raw grouped query results and is reused for every sheet. dt holds the
        ' same rows reshaped into report columns, whose names must match the "campo" values in
        ' dtColumnasXLSX. DataTable column lookup ignores case, so "codigo" later finds "CODIGO".
        Dim dtx As New DataTable()
        Dim dt As New DataTable()
        dt.Columns.Add("ORDEN", GetType(Integer))
        dt.Columns.Add("CODIGO", GetType(Integer))
        dt.Columns.Add("DESCRIPCION", GetType(String))
        dt.Columns.Add("CANTIDAD", GetType(Decimal))
        dt.Columns.Add("REMUNERATIVO", GetType(Decimal))
        dt.Columns.Add("SAC", GetType(Decimal))
        dt.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
        dt.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
        dt.Columns.Add("RETENCION", GetType(Decimal))
        dt.Columns.Add("CONTRIBUCION", GetType(Decimal))
        dt.Columns.Add("PROVISION_SAC", GetType(Decimal))
        ' Rows are written through DefaultView, so this sort decides the order of lines on every
        ' sheet. The sort stays in force when dt is cleared and refilled.
        dt.DefaultView.Sort = "ORDEN"

        Dim ok As Boolean = True
        Dim nomArhExp As String = ""

        ' Builds the suggested file name from the period, with the year padded to four digits, the
        ' month to two, and the liquidation number appended as is.
        nomArhExp = "TOTALES GENERALES AGRUPADO POR AREA " + Format(GetAnioPeriodo(txtPeriodo.Text), "0000") + "-" + Format(GetMesPeriodo(txtPeriodo.Text), "00") + "-" + CStr(GetLiquidacionPeriodo(txtPeriodo.Text))

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = nomArhExp

        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        Dim sfilename As String

        ' Cancelling the dialog skips the whole export, so no Excel process is created.
        If SaveDlg.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then

            sfilename = SaveDlg.FileName

            Me.Cursor = Cursors.WaitCursor

            'INSTANCIAMOS LAS VARIABLES 
            '*********************************************************************************************
            Dim appEXCEL As Microsoft.Office.Interop.Excel.Application
            Dim libroEXCEL As Microsoft.Office.Interop.Excel.Workbook

            ' Excel is started outside the Try, but every path after this point reaches the
            ' Finally. The Finally closes the workbook and quits Excel even when building a sheet
            ' throws.
            appEXCEL = New Microsoft.Office.Interop.Excel.Application

            Try

            'AGREGAMOS UNA HOJA AL LIBRO
            '*********************************************************************************************
            libroEXCEL = appEXCEL.Workbooks.Add

            'SELECCIONAMOS LA HOJA DONDE VAMOS A TRABAJAR.
            '*********************************************************************************************
            Dim hoja As Microsoft.Office.Interop.Excel.Worksheet

            Me.Cursor = Cursors.WaitCursor

            Dim sSQL As String

            ' Each checked area gets its own sheet, in the order of lvAreas.CheckedItems. Area
            ' code and description come from SubItems 1 and 2.
            For iHoja As Integer = 0 To lvAreas.CheckedItems.Count - 1

                objItem = lvAreas.CheckedItems(iHoja)

                ' A new workbook may already contain sheets, so existing ones are reused by their
                ' 1-based position before new ones are added. For example, at iHoja = 1 with a
                ' single default sheet, a new sheet is added after sheet 1 and becomes sheet 2.
                If libroEXCEL.Worksheets.Count >= iHoja + 1 Then

                    hoja = libroEXCEL.Worksheets(iHoja + 1)

                Else

                    hoja = libroEXCEL.Worksheets.Add(, libroEXCEL.Worksheets(iHoja))

                End If

                ' AGREGAMOS LOS TÍTULOS A LAS COLUMNAS USANDO ACCESO MATRICIAL, NOS PARAMOS SOBRE UN CAMPO (CELDA) Y LE INGRESAMOS UN VALOR
                '*********************************************************************************************

                hoja.Name = NombreHojaUnico(libroEXCEL, hoja, objItem.SubItems(2).Text)

                hoja.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE()
                hoja.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION()
                ' The leading apostrophe makes Excel keep the CUIT as text instead of converting
                ' it to a number.
                hoja.Cells(3, 1) = "'" + oORGANIZACION.SELECT_PARAMETROS_CUIT()

                hoja.Cells(5, 1) = "TOTALES GENERALES"

                hoja.Range(hoja.Cells(5, 1), hoja.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                hoja.Cells(6, 1) = "AGRUPADO POR AREA"

                hoja.Range(hoja.Cells(6, 1), hoja.Cells(6, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                hoja.Cells(7, 1) = "PERIODO: " + txtPeriodo.Text + " - " + oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) + " - " + oLIQUIDACIONES.SELECT_GRUPO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))

                hoja.Range(hoja.Cells(7, 1), hoja.Cells(7, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle


                hoja.Cells(8, 1) = "AREA: " + objItem.SubItems(1).Text + " - " + objItem.SubItems(2).Text

                hoja.Range(hoja.Cells(8, 1), hoja.Cells(8, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                ' Row 9 holds the column titles on area sheets, so data starts at row 10, below
                ' the eight header lines.
                IndiceFila = 9

                For c As Integer = 0 To dtColumnasXLSX.Rows.Count - 1

                    hoja.Cells(IndiceFila, c + 1) = dtColumnasXLSX.Rows(c)("leyenda")

                Next


                ' The title row's borders span exactly as many columns as dtColumnasXLSX defines.
                With hoja.Range(hoja.Cells(IndiceFila, 1), hoja.Cells(IndiceFila, dtColumnasXLSX.Rows.Count))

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

                ' Clears the previous area's rows. The schema created by the first Fill is kept,
                ' and each later Fill adds rows to it.
                dtx.Rows.Clear()

                ' Sums CANTIDAD and MONTO per concept code and type for the period's year, month
                ' and liquidation, limited to receipts of this area and to types up to 9. The
                ' period numbers are concatenated into the text, while the area code goes in as a
                ' parameter.
                sSQL = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO" + _
                                          ", LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO" + _
                                          ", SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD" + _
                                          ", SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " + _
                                    "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " + _
                                    "INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " + _
                                    "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " + CStr(GetAnioPeriodo(txtPeriodo.Text)) + " AND " + _
                                          "LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " + CStr(GetMesPeriodo(txtPeriodo.Text)) + " AND " + _
                                          "LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " + CStr(GetLiquidacionPeriodo(txtPeriodo.Text)) + " AND " + _
                                          "LIQUIDACIONES_RECIBOS.CODIGO_AREA = @CODIGO_AREA" + _
                                          " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " + _
                                "GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO" + _
                                       ", LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"

                ' A new connection and adapter are opened and disposed for each area, so no
                ' connection stays open while Excel is being filled.
                Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue)), da As New SqlClient.SqlDataAdapter(sSQL, cn)
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO_AREA", objItem.SubItems(1).Text)
                    cn.Open()
                    da.Fill(dtx)
                End Using

                ' dt is emptied so each sheet shows only its own area's rows.
                dt.Rows.Clear()

                Dim dw As DataRow

                For Each dr As DataRow In dtx.Rows

                    dw = dt.NewRow

                    dw("codigo") = dr("codigo")
                    dw("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(CInt(dr("codigo")))
                    dw("cantidad") = dr("suma_cantidad")
                    dw("remunerativo") = 0
                    dw("sac") = 0
                    dw("no_remunerativo") = 0
                    dw("asignacion_familiar") = 0
                    dw("retencion") = 0
                    dw("contribucion") = 0
                    dw("provision_sac") = 0
                    ' ORDEN puts the type in the high part of the number and the code in the low
                    ' part. For example, type 2 with code 150 gives 20000150, which sorts after
                    ' every type 1 row. This holds while codes stay below 10000000.
                    dw("orden") = 10000000 * CInt(dr("tipo")) + CLng(dr("codigo"))

                    ' Every amount column starts at zero, and only the column chosen by the type
                    ' receives the summed amount. Types 4 and 5 both go to NO_REMUNERATIVO. A type
                    ' not listed here leaves every amount column at zero, but the row is still
                    ' written.
                    Select Case CUShort(dr("tipo"))

                        Case 1

                            dw("remunerativo") = dr("suma_monto")

                        Case 2

                            ' Type 2 amounts share the REMUNERATIVO column with type 1, but with
                            ' the sign flipped.
                            dw("remunerativo") = -CDec(dr("suma_monto"))

                        Case 3

                            dw("sac") = dr("suma_monto")

                        Case 4

                            dw("no_remunerativo") = dr("suma_monto")

                        Case 5

                            dw("no_remunerativo") = dr("suma_monto")

                        Case 6

                            dw("asignacion_familiar") = dr("suma_monto")

                        Case 7

                            dw("retencion") = dr("suma_monto")

                        Case 8

                            dw("contribucion") = dr("suma_monto")

                        Case 9

                            dw("provision_sac") = dr("suma_monto")

                    End Select

                    dt.Rows.Add(dw)

                Next

                ' Cells are filled row by row from the sorted view. For each column, the field
                ' named in that column's "campo" entry of dtColumnasXLSX is read.
                For iFila As Integer = 0 To dt.Rows.Count - 1

                    For iColumna As Integer = 0 To dtColumnasXLSX.Rows.Count - 1

                        hoja.Cells(IndiceFila + 1 + iFila, iColumna + 1) = dt.DefaultView(iFila).Item(dtColumnasXLSX.Rows(iColumna)("campo").ToString)

                    Next

                Next


                ' The number format covers only data rows. With zero rows the range runs from row
                ' 10 back up to row 9, so the title cell is formatted too.
                For iColumna As Integer = 0 To dtColumnasXLSX.Rows.Count - 1

                    If dtColumnasXLSX.Rows(iColumna)("formato").ToString <> "" Then

                        hoja.Range(hoja.Cells(IndiceFila + 1, iColumna + 1), hoja.Cells(IndiceFila + dt.Rows.Count, iColumna + 1)).NumberFormat = dtColumnasXLSX.Rows(iColumna)("formato").ToString

                    End If

                Next


                ' Right alignment starts at the title row so that headings line up with their
                ' numbers.
                For iColumna As Integer = 0 To dtColumnasXLSX.Rows.Count - 1

                    If dtColumnasXLSX.Rows(iColumna)("alineado").ToString = "DERECHA" Then

                        hoja.Range(hoja.Cells(IndiceFila, iColumna + 1), hoja.Cells(IndiceFila + dt.Rows.Count, iColumna + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight

                    End If


                Next

                ' LINEA INFERIOR
                '*********************************************************************************************
                With hoja.Range(hoja.Cells(IndiceFila + dt.Rows.Count, 1), hoja.Cells(IndiceFila + dt.Rows.Count, dtColumnasXLSX.Rows.Count))

                    .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous

                    .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

                End With

                ' AutoFit starts at the title row, so the long header texts in rows 1 to 8 do not
                ' widen column A.
                hoja.Range(hoja.Cells(IndiceFila, 1), hoja.Cells(IndiceFila + dt.Rows.Count, hoja.Columns.Count)).Columns.AutoFit()

            Next

            ' lstAreas collects the codes bound to @AREA0, @AREA1 and so on for the summary query.
            ' It stays empty when every area is checked.
            Dim cValor As String
            Dim lstAreas As New List(Of String)

            ' The summary sheet goes directly after the area sheets, at position
            ' CheckedItems.Count + 1. An existing sheet at that position is reused.
            If libroEXCEL.Worksheets.Count >= lvAreas.CheckedItems.Count + 1 Then

                hoja = libroEXCEL.Worksheets(lvAreas.CheckedItems.Count + 1)

            Else

                hoja = libroEXCEL.Worksheets.Add(, libroEXCEL.Worksheets(lvAreas.CheckedItems.Count))

            End If

            hoja.Name = "TOTAL GENERAL"

            hoja.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE()
            hoja.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION()
            hoja.Cells(3, 1) = "'" + oORGANIZACION.SELECT_PARAMETROS_CUIT()

            hoja.Cells(5, 1) = "TOTALES GENERALES"
            hoja.Range(hoja.Cells(5, 1), hoja.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            hoja.Cells(7, 1) = "PERIODO: " + txtPeriodo.Text + " - " + oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) + " - " + oLIQUIDACIONES.SELECT_GRUPO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))

            ' The summary sheet has no area line, so its titles sit at row 8, one row higher than
            ' on the area sheets.
            IndiceFila = 8

            For c As Integer = 0 To dtColumnasXLSX.Rows.Count - 1

                hoja.Cells(IndiceFila, c + 1) = dtColumnasXLSX.Rows(c)("leyenda")

            Next


            With hoja.Range(hoja.Cells(IndiceFila, 1), hoja.Cells(IndiceFila, dtColumnasXLSX.Rows.Count))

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

            cValor = ""

            ' An area filter is built only when some areas are unchecked. When all are checked,
            ' the summary query has no area condition.
            If lvAreas.CheckedItems.Count <> lvAreas.Items.Count Then

                cValor = "("

                For Each objItem In lvAreas.CheckedItems

                    ' The parameter index is read from lstAreas.Count before the Add, so @AREA0
                    ' pairs with the first code added, @AREA1 with the second, and so on.
                    cValor = cValor + "LIQUIDACIONES_RECIBOS.CODIGO_AREA = @AREA" + CStr(lstAreas.Count) + " OR "
                    lstAreas.Add(objItem.SubItems(1).Text)

                Next

                ' Removes the trailing " OR " (four characters) and closes the group. Two areas
                ' give "(LIQUIDACIONES_RECIBOS.CODIGO_AREA = @AREA0 OR
                ' LIQUIDACIONES_RECIBOS.CODIGO_AREA = @AREA1)".
                cValor = Microsoft.VisualBasic.Left(cValor, cValor.Length - 4) & ")"

            End If

            sSQL = ""

            If cValor <> "" Then

                ' This is the same grouping as the per-area query, but the area test here is the
                ' OR group, so the sums cover all checked areas together.
                sSQL = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO" + _
                                          ", LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO" + _
                                          ", SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD" + _
                                          ", SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " + _
                                        "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " + _
                                        "INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " + _
                                        "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " + CStr(GetAnioPeriodo(txtPeriodo.Text)) + " AND " + _
                                              "LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " + CStr(GetMesPeriodo(txtPeriodo.Text)) + " AND " + _
                                              "LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " + CStr(GetLiquidacionPeriodo(txtPeriodo.Text)) + " AND " + _
                                              "(" + cValor + ") AND " + _
                                              "LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " + _
                                    "GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO" + _
                                           ", LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"

            Else

                ' With every area checked, the totals include every receipt of the period,
                ' whatever its area.
                sSQL = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO" + _
                                          ", LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO" + _
                                          ", SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD" + _
                                          ", SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " + _
                                        "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " + _
                                        "INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " + _
                                        "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " + CStr(GetAnioPeriodo(txtPeriodo.Text)) + " AND " + _
                                              "LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " + CStr(GetMesPeriodo(txtPeriodo.Text)) + " AND " + _
                                              "LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " + CStr(GetLiquidacionPeriodo(txtPeriodo.Text)) + " AND " + _
                                              "LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " + _
                                    "GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO" + _
                                           ", LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"

            End If

            ' The last area's rows are still in dtx and are cleared before the summary results
            ' load.
            dtx.Rows.Clear()

            Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue)), da As New SqlClient.SqlDataAdapter(sSQL, cn)
                ' Binds one value per placeholder in cValor. No parameters are added when lstAreas
                ' is empty, which matches the query that has no area filter.
                For iArea As Integer = 0 To lstAreas.Count - 1
                    da.SelectCommand.Parameters.AddWithValue("@AREA" + CStr(iArea), lstAreas(iArea))
                Next
                cn.Open()
                da.Fill(dtx)
            End Using

            ' The summary rows go through the same type-to-column mapping and ORDEN key as the
            ' area sheets, so both kinds of sheet read the same way.
            dt.Rows.Clear()

            Dim dw1 As DataRow

            For Each dr As DataRow In dtx.Rows

                dw1 = dt.NewRow

                dw1("codigo") = dr("codigo")
                dw1("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(CInt(dr("codigo")))
                dw1("cantidad") = dr("suma_cantidad")
                dw1("remunerativo") = 0
                dw1("sac") = 0
                dw1("no_remunerativo") = 0
                dw1("asignacion_familiar") = 0
                dw1("retencion") = 0
                dw1("contribucion") = 0
                dw1("provision_sac") = 0
                dw1("orden") = 10000000 * CInt(dr("tipo")) + CLng(dr("codigo"))

                Select Case CUShort(dr("tipo"))

                    Case 1

                        dw1("remunerativo") = dr("suma_monto")

                    Case 2

                        dw1("remunerativo") = -CDec(dr("suma_monto"))

                    Case 3

                        dw1("sac") = dr("suma_monto")

                    Case 4

                        dw1("no_remunerativo") = dr("suma_monto")

                    Case 5

                        dw1("no_remunerativo") = dr("suma_monto")

                    Case 6

                        dw1("asignacion_familiar") = dr("suma_monto")

                    Case 7

                        dw1("retencion") = dr("suma_monto")

                    Case 8

                        dw1("contribucion") = dr("suma_monto")

                    Case 9

                        dw1("provision_sac") = dr("suma_monto")

                End Select

                dt.Rows.Add(dw1)

            Next

            ' Data starts at row 9 here, just below the summary title row.
            For iFila As Integer = 0 To dt.Rows.Count - 1

                For iColumna As Integer = 0 To dtColumnasXLSX.Rows.Count - 1

                    hoja.Cells(IndiceFila + 1 + iFila, iColumna + 1) = dt.DefaultView(iFila).Item(dtColumnasXLSX.Rows(iColumna)("campo").ToString)

                Next

            Next


            ' The per-column formats from dtColumnasXLSX apply here exactly as on the area sheets.
            For iColumna As Integer = 0 To dtColumnasXLSX.Rows.Count - 1

                If dtColumnasXLSX.Rows(iColumna)("formato").ToString <> "" Then

                    hoja.Range(hoja.Cells(IndiceFila + 1, iColumna + 1), hoja.Cells(IndiceFila + dt.Rows.Count, iColumna + 1)).NumberFormat = dtColumnasXLSX.Rows(iColumna)("formato").ToString

                End If

            Next


            For iColumna As Integer = 0 To dtColumnasXLSX.Rows.Count - 1

                If dtColumnasXLSX.Rows(iColumna)("alineado").ToString = "DERECHA" Then

                    hoja.Range(hoja.Cells(IndiceFila, iColumna + 1), hoja.Cells(IndiceFila + dt.Rows.Count, iColumna + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight

                End If


            Next

            ' LINEA INFERIOR
            '*********************************************************************************************
            With hoja.Range(hoja.Cells(IndiceFila + dt.Rows.Count, 1), hoja.Cells(IndiceFila + dt.Rows.Count, dtColumnasXLSX.Rows.Count))

                .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous

                .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

            End With

            ' AutoFit again starts at the title row so that the header lines do not set the column
            ' widths.
            hoja.Range(hoja.Cells(IndiceFila, 1), hoja.Cells(IndiceFila + dt.Rows.Count, hoja.Columns.Count)).Columns.AutoFit()

            ' The cursor is reset before saving, so an error message from SaveAs appears with the
            ' normal cursor.
            Me.Cursor = Cursors.Default

            ' A failed save is reported, and ok becomes False so the file is not opened
            ' afterwards. Errors from building the sheets are not caught here and leave the method
            ' after the Finally.
            Try
                libroEXCEL.SaveAs(sfilename)

                ok = True

            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

                ok = False
            End Try

            Finally
            Me.Cursor = Cursors.Default
            ' Closes without saving because the workbook was already written by SaveAs. The check
            ' covers a failure in Workbooks.Add, which leaves libroEXCEL unset.
            If libroEXCEL IsNot Nothing Then libroEXCEL.Close(False)

            ' Quitting Excel here keeps the Excel process from outliving the export.
            appEXCEL.Quit()
            appEXCEL = Nothing
            End Try

            ' This message appears after both a successful and a failed save. It is skipped only
            ' when an exception leaves the method.
            MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            If ok Then

                ' AbrirArchivo runs only after a successful SaveAs, so it never receives a file
                ' that was not written.
                AbrirArchivo(sfilename)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Returns a sheet name based on texto that Excel accepts and that no other sheet in libro
    ''' uses. Characters Excel forbids become underscores, the name is cut to 31 characters, and a
    ''' leading or trailing apostrophe becomes an underscore. On a clash, suffixes " (2)", " (3)"
    ''' and so on are tried until the name is free.
    ''' </summary>
    Private Function NombreHojaUnico(ByVal libro As Microsoft.Office.Interop.Excel.Workbook, ByVal hojaActual As Microsoft.Office.Interop.Excel.Worksheet, ByVal texto As String) As String
        Dim baseNombre As String = texto
        For Each ch As Char In ":\/?*[]"
            baseNombre = baseNombre.Replace(ch, "_"c)
        Next
        ' Truncation happens before the apostrophe checks, so a cut that ends on an apostrophe is
        ' still handled.
        If baseNombre.Length > 31 Then baseNombre = baseNombre.Substring(0, 31)
        If baseNombre.StartsWith("'") Then baseNombre = "_" & baseNombre.Substring(1)
        If baseNombre.EndsWith("'") Then baseNombre = baseNombre.Substring(0, baseNombre.Length - 1) & "_"
        Dim nombre As String = baseNombre
        Dim n As Integer = 1
        Dim repetido As Boolean = True
        While repetido
            repetido = False
            For Each h As Microsoft.Office.Interop.Excel.Worksheet In libro.Worksheets
                ' The sheet being renamed is skipped by its current name, so it never clashes with
                ' itself. Comparisons ignore case, as Excel does for sheet names.
                If String.Compare(h.Name, hojaActual.Name, True) <> 0 AndAlso String.Compare(h.Name, nombre, True) = 0 Then repetido = True
            Next
            If repetido Then
                n += 1
                Dim sufijo As String = " (" & CStr(n) & ")"
                ' The base is shortened to leave room for the suffix. A 31-character base with "
                ' (2)" keeps 27 characters plus the four suffix characters.
                nombre = baseNombre.Substring(0, Math.Min(baseNombre.Length, 31 - sufijo.Length)) & sufijo
            End If
        End While
        Return nombre
    End Function


End Class
