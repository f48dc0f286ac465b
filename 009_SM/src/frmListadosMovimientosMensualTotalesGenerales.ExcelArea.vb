' Exports the payroll concept totals of one period to an Excel workbook, with one worksheet per
' area checked in lvAreas and a final "TOTAL GENERAL" sheet for the checked areas together. For
' each sheet, amounts are summed in SQL Server by concept code and type. They are then reshaped
' into dtDetalle so each type's amount lands in its own column, and written cell by cell in the
' column layout given by dtColumnasXLSX. dtConceptos and dtDetalle are cleared and refilled for
' every sheet, so sheets are built strictly one after another. Excel is driven through COM
' interop; it is quit on any error while building, and the saved file is opened only if SaveAs
' succeeded.
Imports System.Data.SqlClient

Imports Microsoft.Office.Interop

Imports BrimeLin
Imports BrimeLin.Module1

Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmListadosMovimientosMensualTotalesGenerales
    Inherits System.Windows.Forms.Form

#Region " Exportar Excel AGRUPADO AREA "


    ''' <summary>
    ''' Reads the period from txtPeriodo and the areas from the checked items of lvAreas. In each
    ''' item, SubItems(1) holds the area code sent to SQL and SubItems(2) the text used as the sheet
    ''' name. Nothing is written unless at least one area is checked and the save dialog is not
    ''' cancelled.
    ''' </summary>
    Private Sub ExportarExcelAgrupadoArea()


        ' Row of the column headings on the current sheet; data rows start at nFila + 1, so area
        ' sheets have headings on row 9 and data from row 10, the total sheet on rows 8 and 9.
        Dim nFila As Integer
        ' Raw query result with one row per concept code and type pair; the first Fill builds its
        ' columns and later fills reuse them.
        Dim dtConceptos As New DataTable
        ' Wide per-sheet table: each query row becomes one row here, with its amount in the one
        ' column matching its type and zero in the others.
        Dim dtDetalle As New DataTable

        ' Returns before the save dialog is shown or Excel is started, so no empty workbook is
        ' created.
        If lvAreas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        ' The "campo" values of dtColumnasXLSX must name these columns; DataRow lookups by name
        ' fall back to a case-insensitive match, which is how the lowercase names used below reach
        ' these uppercase columns.
        dtDetalle.Columns.Add("ORDEN", GetType(Integer))
        dtDetalle.Columns.Add("CODIGO", GetType(Integer))
        dtDetalle.Columns.Add("DESCRIPCION", GetType(String))
        dtDetalle.Columns.Add("CANTIDAD", GetType(Decimal))
        dtDetalle.Columns.Add("REMUNERATIVO", GetType(Decimal))
        dtDetalle.Columns.Add("SAC", GetType(Decimal))
        dtDetalle.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
        dtDetalle.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
        dtDetalle.Columns.Add("RETENCION", GetType(Decimal))
        dtDetalle.Columns.Add("CONTRIBUCION", GetType(Decimal))
        dtDetalle.Columns.Add("PROVISION_SAC", GetType(Decimal))
        ' Rows are written through DefaultView, so this sort, not the query order, decides the row
        ' order on each sheet; the sort stays in force while rows are cleared and added.
        dtDetalle.DefaultView.Sort = "ORDEN"

        Dim ok As Boolean = True

        Dim sNombreArchivo As String = ""

        ' The suggested file name carries the year padded to four digits, the month padded to two,
        ' and the liquidation part of the period.
        sNombreArchivo = "TOTALES GENERALES AGRUPADO POR AREA " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & GetLiquidacionPeriodo(txtPeriodo.Text)

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = sNombreArchivo
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        If SaveDlg.ShowDialog <> DialogResult.Cancel Then

            ' From here on the path chosen in the dialog is the one used by SaveAs and
            ' AbrirArchivo.
            sNombreArchivo = SaveDlg.FileName

            Me.Cursor = Cursors.WaitCursor

            ' A new Excel instance is started for each export; both the error path and the normal
            ' path below quit it.
            Dim app As New Excel.Application
            Dim book As Excel.Workbook = Nothing
            Dim sheet As Excel.Worksheet

            ' Any failure while building sheets, including SQL errors and sheet names Excel
            ' rejects, lands in the Catch, which discards the workbook and rethrows to the caller.
            Try
            book = app.Workbooks.Add
            Me.Cursor = Cursors.WaitCursor

            Dim sSQL As String
            Dim filtro As String
            ' CheckedItems index i maps to worksheet i + 1 because Excel worksheet collections are
            ' 1-based.
            For i As Integer = 0 To lvAreas.CheckedItems.Count - 1
                With lvAreas.CheckedItems(i)

                    ' A new workbook may already hold default sheets; they are reused in order,
                    ' and only when they run out is a sheet added after the previous one, so sheet
                    ' order follows the list order.
                    If book.Worksheets.Count >= i + 1 Then
                        sheet = book.Worksheets(i + 1)
                    Else
                        sheet = book.Worksheets.Add(Type.Missing, book.Worksheets(i), Type.Missing, Type.Missing)
                    End If
                    ' Excel restricts sheet names in length, characters and uniqueness, so an area
                    ' text it refuses raises an error that goes to the Catch.
                    sheet.Name = .SubItems(2).Text

                    sheet.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE()
                    sheet.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION()
                    ' The leading apostrophe makes Excel store the value as text, so it is shown
                    ' as typed rather than converted to a number.
                    sheet.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT()
                    sheet.Cells(5, 1) = "TOTALES GENERALES"
                    sheet.Range(sheet.Cells(5, 1), sheet.Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                    sheet.Cells(6, 1) = "AGRUPADO POR AREA"
                    sheet.Range(sheet.Cells(6, 1), sheet.Cells(6, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                    ' The period line joins the raw period text with the liquidation description
                    ' and group looked up for the year, month and liquidation parsed from it.
                    sheet.Cells(7, 1) = "PERIODO: " & txtPeriodo.Text & " - " & oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oLIQUIDACIONES.SELECT_GRUPO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
                    sheet.Range(sheet.Cells(7, 1), sheet.Cells(7, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                    sheet.Cells(8, 1) = "AREA: " & .SubItems(1).Text & " - " & .SubItems(2).Text
                    sheet.Range(sheet.Cells(8, 1), sheet.Cells(8, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                    nFila = 9

                    ' One heading per dtColumnasXLSX row, so that table's row order is the sheet's
                    ' column order from column A rightwards.
                    For x = 0 To dtColumnasXLSX.Rows.Count - 1
                        sheet.Cells(nFila, x + 1) = dtColumnasXLSX.Rows(x).Item("leyenda")
                    Next
                    ' The heading row gets top and bottom borders across exactly as many columns
                    ' as dtColumnasXLSX defines.
                    With sheet.Range(sheet.Cells(nFila, 1), sheet.Cells(nFila, dtColumnasXLSX.Rows.Count))
                        .VerticalAlignment = Excel.XlVAlign.xlVAlignTop

                        With .Borders(Excel.XlBordersIndex.xlEdgeTop)
                            .LineStyle = Excel.XlLineStyle.xlContinuous
                            .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                        End With

                        With .Borders(Excel.XlBordersIndex.xlEdgeBottom)
                            .LineStyle = Excel.XlLineStyle.xlContinuous
                            .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                        End With
                    End With
                    ' Clearing keeps the columns built by the first Fill, so this area's results
                    ' replace the previous area's instead of appending to them.
                    dtConceptos.Rows.Clear()
                    Using Cnx As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                        Cnx.Open()
                        ' Sums quantity and amount per concept code and type for the year and
                        ' month of the period, for this one area and for types up to 9; year and
                        ' month are joined into the text as numbers while the area code is a
                        ' parameter.
                        Using DtA As New SqlClient.SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS.CODIGO_AREA = @CODIGO_AREA AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO", Cnx)
                            ' The area code is bound as the text shown in SubItems(1).
                            DtA.SelectCommand.Parameters.AddWithValue("@CODIGO_AREA", .SubItems(1).Text)
                            DtA.Fill(dtConceptos)
                        End Using
                    End Using
                    dtDetalle.Rows.Clear()

                    ' Each result row maps to exactly one dtDetalle row; the same code under two
                    ' types gives two separate rows.
                    For Each dr As DataRow In dtConceptos.Rows
                        Dim nF As DataRow
                        nF = dtDetalle.NewRow
                        nF("codigo") = dr("codigo")
                        nF("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(CInt(dr("codigo")))
                        nF("cantidad") = dr("suma_cantidad")
                        ' Every amount column starts at zero, so cells of the other types show 0
                        ' rather than staying empty.
                        nF("remunerativo") = 0
                        nF("sac") = 0
                        nF("no_remunerativo") = 0
                        nF("asignacion_familiar") = 0
                        nF("retencion") = 0
                        nF("contribucion") = 0
                        nF("provision_sac") = 0

                        ' The sort key groups rows by type, then code: type 2 with code 150 gives
                        ' 20,000,000 + 150 = 20000150, after every type 1 row as long as codes
                        ' stay below 10,000,000.
                        nF("orden") = (10000000 * CInt(dr("tipo"))) + CLng(dr("codigo"))

                        ' A type matching no case, such as 0, leaves all amount columns at zero
                        ' while the row still appears with its quantity.
                        Select Case CUShort(dr("tipo"))
                            Case 1
                                'REMUNERATIVOS
                                nF("remunerativo") = dr("suma_monto")
                            Case 2
                                'DESCUENTOS
                                nF("remunerativo") = -CDec(dr("suma_monto"))
                            Case 3
                                'SAC
                                nF("sac") = dr("suma_monto")
                            Case 4
                                'NO REMUNERATIVOS
                                nF("no_remunerativo") = dr("suma_monto")
                            Case 5
                                'CONCEPTOS COMPLETAR HABERES
                                nF("no_remunerativo") = dr("suma_monto")
                            Case 6
                                'ASIGNACIONES FAMILIARES
                                nF("asignacion_familiar") = dr("suma_monto")
                            Case 7
                                'RETENCION
                                nF("retencion") = dr("suma_monto")
                            Case 8
                                'CONTRIBUCION
                                nF("contribucion") = dr("suma_monto")
                            Case 9
                                'PROVISION SAC
                                nF("provision_sac") = dr("suma_monto")
                        End Select

                        dtDetalle.Rows.Add(nF)
                    Next
                    ' x walks the sorted view, so sheet row nFila + 1 + x holds the x-th row by
                    ' ORDEN, and each column takes the dtDetalle field named in "campo".
                    For x = 0 To dtDetalle.Rows.Count - 1
                        For y As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                            sheet.Cells(nFila + x + 1, y + 1) = dtDetalle.DefaultView(x).Item(dtColumnasXLSX.Rows(y).Item("campo").ToString)
                        Next
                    Next
                    ' Number formats apply to data rows only, from nFila + 1 to nFila + row count,
                    ' and only for columns with a non-empty "formato".
                    For y As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                        If dtColumnasXLSX.Rows(y).Item("formato").ToString <> "" Then
                            sheet.Range(sheet.Cells(nFila + 1, y + 1), sheet.Cells(nFila + dtDetalle.Rows.Count, y + 1)).NumberFormat = dtColumnasXLSX.Rows(y).Item("formato").ToString
                        End If
                    Next
                    ' Right alignment covers the heading row as well as the data rows.
                    For y As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                        If dtColumnasXLSX.Rows(y).Item("alineado").ToString = "DERECHA" Then
                            sheet.Range(sheet.Cells(nFila, y + 1), sheet.Cells(nFila + dtDetalle.Rows.Count, y + 1)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                        End If
                    Next
                    ' The closing border goes under the last data row; with no data rows this is
                    ' the heading row itself.
                    With sheet.Range(sheet.Cells(nFila + dtDetalle.Rows.Count, 1), sheet.Cells(nFila + dtDetalle.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
                        .LineStyle = Excel.XlLineStyle.xlContinuous
                        .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                    End With
                    ' AutoFit spans every sheet column from the heading row down, not only the
                    ' defined ones.
                    sheet.Range(sheet.Cells(nFila, 1), sheet.Cells(nFila + dtDetalle.Rows.Count, sheet.Columns.Count)).Columns.AutoFit()
                End With

            Next
            ' The total sheet follows the last area sheet, reusing a leftover default sheet if
            ' there is one, otherwise added after the last area sheet.
            If book.Worksheets.Count >= lvAreas.CheckedItems.Count + 1 Then
                sheet = book.Worksheets(lvAreas.CheckedItems.Count + 1)
            Else
                sheet = book.Worksheets.Add(Type.Missing, book.Worksheets(lvAreas.CheckedItems.Count), Type.Missing, Type.Missing)
            End If
            sheet.Name = "TOTAL GENERAL"

            sheet.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE()
            sheet.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION()
            sheet.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT()
            sheet.Cells(5, 1) = "TOTALES GENERALES"
            sheet.Range(sheet.Cells(5, 1), sheet.Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            ' The total sheet has no row 6 subtitle and no area line, so its headings move up to
            ' row 8.
            sheet.Cells(7, 1) = "PERIODO: " & txtPeriodo.Text & " - " & oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oLIQUIDACIONES.SELECT_GRUPO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
            nFila = 8
            For x = 0 To dtColumnasXLSX.Rows.Count - 1
                sheet.Cells(nFila, x + 1) = dtColumnasXLSX.Rows(x).Item("leyenda")
            Next
            With sheet.Range(sheet.Cells(nFila, 1), sheet.Cells(nFila, dtColumnasXLSX.Rows.Count))
                .VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                With .Borders(Excel.XlBordersIndex.xlEdgeTop)
                    .LineStyle = Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                End With

                With .Borders(Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                End With
            End With
            ' An empty filter means every area in the list is checked, and the total query then
            ' needs no area condition at all.
            filtro = ""
            If lvAreas.CheckedItems.Count <> lvAreas.Items.Count Then
                filtro = "("
                Dim nArea As Integer = 0
                For Each li As ListViewItem In lvAreas.CheckedItems
                    ' One numbered parameter per checked area; with two areas the text ends in
                    ' "... = @CODIGO_AREA1 OR ".
                    filtro += "LIQUIDACIONES_RECIBOS.CODIGO_AREA = @CODIGO_AREA" & nArea & " OR "
                    nArea += 1
                Next
                ' Left drops the trailing " OR " (four characters) and closes the parenthesis,
                ' giving "(LIQUIDACIONES_RECIBOS.CODIGO_AREA = @CODIGO_AREA0 OR
                ' LIQUIDACIONES_RECIBOS.CODIGO_AREA = @CODIGO_AREA1)" for two areas.
                filtro = Strings.Left(filtro, filtro.Length - 4) & ")"
            End If

            sSQL = ""
            If filtro <> "" Then
                ' Same query as on the area sheets, with the single-area condition replaced by the
                ' OR filter.
                sSQL = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND (" & filtro & ") AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
            Else
                sSQL = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"

            End If

            ' Same clearing as per area; the total sheet's rows replace those of the last area.
            dtConceptos.Rows.Clear()
            Using Cnx As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                Cnx.Open()
                Using DtA As New SqlClient.SqlDataAdapter(sSQL, Cnx)
                    ' Parameters are bound only when the filter was built; j walks CheckedItems in
                    ' the same order nArea did, so each @CODIGO_AREAj gets the code the filter
                    ' expects.
                    If filtro <> "" Then
                        For j As Integer = 0 To lvAreas.CheckedItems.Count - 1
                            DtA.SelectCommand.Parameters.AddWithValue("@CODIGO_AREA" & j, lvAreas.CheckedItems(j).SubItems(1).Text)
                        Next
                    End If
                    DtA.Fill(dtConceptos)
                End Using
            End Using
            dtDetalle.Rows.Clear()

            ' Same mapping as for the area sheets; a change to one copy has to be repeated in the
            ' other to keep the sheets consistent.
            For Each dr As DataRow In dtConceptos.Rows
                Dim nF As DataRow
                nF = dtDetalle.NewRow
                nF("codigo") = dr("codigo")
                nF("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(CInt(dr("codigo")))
                nF("cantidad") = dr("suma_cantidad")
                nF("remunerativo") = 0
                nF("sac") = 0
                nF("no_remunerativo") = 0
                nF("asignacion_familiar") = 0
                nF("retencion") = 0
                nF("contribucion") = 0
                nF("provision_sac") = 0
                nF("orden") = (10000000 * CInt(dr("tipo"))) + CLng(dr("codigo"))
                Select Case CUShort(dr("tipo"))
                    Case 1
                        'REMUNERATIVOS
                        nF("remunerativo") = dr("suma_monto")
                    Case 2
                        'DESCUENTOS
                        nF("remunerativo") = -CDec(dr("suma_monto"))
                    Case 3
                        'SAC
                        nF("sac") = dr("suma_monto")
                    Case 4
                        'NO REMUNERATIVOS
                        nF("no_remunerativo") = dr("suma_monto")
                    Case 5
                        'CONCEPTOS COMPLETAR HABERES
                        nF("no_remunerativo") = dr("suma_monto")
                    Case 6
                        'ASIGNACIONES FAMILIARES
                        nF("asignacion_familiar") = dr("suma_monto")
                    Case 7
                        'RETENCION
                        nF("retencion") = dr("suma_monto")
                    Case 8
                        'CONTRIBUCION
                        nF("contribucion") = dr("suma_monto")
                    Case 9
                        'PROVISION SAC
                        nF("provision_sac") = dr("suma_monto")
                End Select
                dtDetalle.Rows.Add(nF)
            Next
            For x = 0 To dtDetalle.Rows.Count - 1
                For y As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                    sheet.Cells(nFila + x + 1, y + 1) = dtDetalle.DefaultView(x).Item(dtColumnasXLSX.Rows(y).Item("campo").ToString)
                Next
            Next
            For y As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                If dtColumnasXLSX.Rows(y).Item("formato").ToString <> "" Then
                    sheet.Range(sheet.Cells(nFila + 1, y + 1), sheet.Cells(nFila + dtDetalle.Rows.Count, y + 1)).NumberFormat = dtColumnasXLSX.Rows(y).Item("formato").ToString
                End If
            Next
            For y As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                If dtColumnasXLSX.Rows(y).Item("alineado").ToString = "DERECHA" Then
                    sheet.Range(sheet.Cells(nFila, y + 1), sheet.Cells(nFila + dtDetalle.Rows.Count, y + 1)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                End If
            Next

            With sheet.Range(sheet.Cells(nFila + dtDetalle.Rows.Count, 1), sheet.Cells(nFila + dtDetalle.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            sheet.Range(sheet.Cells(nFila, 1), sheet.Cells(nFila + dtDetalle.Rows.Count, sheet.Columns.Count)).Columns.AutoFit()

            Catch
                ' Error path: the cursor is restored, the workbook closed without saving and Excel
                ' quit before the exception goes on to the caller, so no file is written.
                Me.Cursor = Cursors.Default
                If book IsNot Nothing Then book.Close(False)
                app.Quit()
                Throw
            End Try

            ' Building finished without error; a SaveAs failure from here on is only reported, not
            ' thrown.
            Me.Cursor = Cursors.Default
            Try
                ' SaveAs writes to the path chosen in the dialog, whose DefaultExt supplies .XLSX
                ' when the user typed none.
                book.SaveAs(sNombreArchivo)
                ok = True
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' The failure is shown to the user, and the method still closes Excel and returns
                ' normally.
                ok = False
            End Try

            ' Runs whether or not SaveAs succeeded, so Excel is quit in both cases.
            book.Close()
            app.Quit()
            app = Nothing

            ' Both the message and opening the file depend on ok.
            If ok Then
                MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The saved file is opened through AbrirArchivo only after the confirmation
                ' message is dismissed.
                AbrirArchivo(sNombreArchivo)
            End If
        End If

    End Sub

#End Region


End Class
