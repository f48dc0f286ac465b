' Exports the receipt lines of one concept code for the period in txtPeriodo to an Excel workbook
' through Office interop, writing one worksheet for each checked item in either the situation list
' or the liquidation list. Both routines follow the same path: reuse or add a sheet, write the
' organization header and titles in rows 1 to 8, write column headings in row 9 from
' dtEncabezadoXLSX, query SQL Server for the matching lines, then fill, format, border and autofit
' the data below. The column layout comes entirely from dtEncabezadoXLSX, so each of its 'campo'
' values must name a column that the query returns. After every sheet is built the workbook is
' saved to the given path, and the Finally block closes the workbook and quits Excel whether or
' not a step failed.
Imports BrimeLin

Partial Public Class frmListadosMovimientosMensualListadoConceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one sheet per checked item in lvSituacion, filtering rows by the situation code in
    ''' SubItems(1) and naming the sheet from SubItems(2).
    ''' </summary>
    Private Sub GrabarExcelAgrupadoSituacion(ByVal PathArchivoXLSX As String)
        Dim oExcel As New Microsoft.Office.Interop.Excel.Application
        Dim oBooK As Microsoft.Office.Interop.Excel.Workbook = oExcel.Workbooks.Add
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
        Try
        ' Sheets follow the order of CheckedItems, so the first checked item lands on worksheet 1;
        ' with nothing checked, the workbook is saved with its default sheets untouched.
        For iHoja As Integer = 0 To Me.lvSituacion.CheckedItems.Count - 1
            Dim Item As ListViewItem = Me.lvSituacion.CheckedItems.Item(iHoja)
            ' Excel worksheet indexes start at 1, so item iHoja maps to sheet iHoja+1. A default
            ' sheet is reused while one exists; otherwise a new sheet is added after the previous
            ' one. For example, with one default sheet, the second item (iHoja=1) finds Count 1 <
            ' 2 and adds a sheet after sheet 1.
            If oBooK.Worksheets.Count >= iHoja + 1 Then
                oSheet = oBooK.Worksheets.Item(iHoja + 1)
            Else
                oSheet = oBooK.Worksheets.Add(, oBooK.Worksheets.Item(iHoja))
            End If
            Dim dt As DataTable

            ' Excel rejects sheet names that are too long or already used in the workbook, so a
            ' long or repeated description in SubItems(2) makes this assignment throw.
            oSheet.Name = Item.SubItems(2).Text
            oSheet.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE
            oSheet.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION
            ' The leading apostrophe makes Excel store the value as text instead of parsing it as
            ' a number or formula.
            oSheet.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT
            oSheet.Cells(5, 1) = "LISTADO POR CONCEPTO"
            oSheet.Range(oSheet.Cells(5, 1), oSheet.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            oSheet.Cells(6, 1) = "CODIGO: " & Me.txtCodigo.Text & " - " & Me.txtDescripcion.Text
            oSheet.Range(oSheet.Cells(6, 1), oSheet.Cells(6, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            oSheet.Cells(7, 1) = "AGRUPADO POR SITUACION DE REVISTA"
            oSheet.Range(oSheet.Cells(7, 1), oSheet.Cells(7, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            oSheet.Cells(8, 1) = "SITUACION DE REVISTA: " & Item.SubItems(1).Text & " - " & Item.SubItems(2).Text
            Dim iFila As Integer = 9
            ' Each row of dtEncabezadoXLSX defines one output column: 'leyenda' is the heading,
            ' 'campo' the query column, 'formato' an optional number format and 'alineado' the
            ' alignment. Row index i becomes Excel column i+1.
            For iColumna As Integer = 0 To Me.dtEncabezadoXLSX.Rows.Count - 1
                oSheet.Cells(iFila, iColumna + 1) = dtEncabezadoXLSX.Rows(iColumna).Item("leyenda")
            Next
            ' The heading row gets top and bottom borders across exactly as many columns as
            ' dtEncabezadoXLSX has rows.
            With oSheet.Range(oSheet.Cells(iFila, 1), oSheet.Cells(iFila, Me.dtEncabezadoXLSX.Rows.Count))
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

            dt = New DataTable
            ' The query joins concept lines to their receipts on year, month, liquidation and
            ' LEGAJO, keeps only the period's year and month, the concept code and the checked
            ' situation, and sorts by NOMBRE. The period values are built into the text, while the
            ' code and situation are passed as parameters.
            Dim strSQL As String = "SELECT LIQUIDACIONES_RECIBOS.LIQUIDACION, LIQUIDACIONES_RECIBOS.LEGAJO, LIQUIDACIONES_RECIBOS.NOMBRE, LIQUIDACIONES_RECIBOS.CUIL, " &
                        "LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, " &
                        "LIQUIDACIONES_RECIBOS.DESCRIPCION_SITUACION, LIQUIDACIONES_RECIBOS.CODIGO_AREA, LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA, " &
                        "LIQUIDACIONES_RECIBOS.CODIGO_PARTICION, LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE, LIQUIDACIONES_RECIBOS_CONCEPTOS.PORCENTAJE, " &
                        "LIQUIDACIONES_RECIBOS_CONCEPTOS.PRECIO, LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD, LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO " &
                        "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO " &
                        "AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                        "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(Me.txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(Me.txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO AND CODIGO_SITUACION = @CODIGO_SITUACION ORDER BY LIQUIDACIONES_RECIBOS.NOMBRE"
            ' A new connection is opened and disposed for each sheet. Fill opens the closed
            ' connection itself and closes it again when it finishes.
            Using oCONNECTION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue)),
                oADAPTER As New SqlClient.SqlDataAdapter(strSQL, oCONNECTION)
                oADAPTER.SelectCommand.Parameters.AddWithValue("@CODIGO", Me.txtCodigo.Text)
                ' The situation code is sent as the subitem's text, so the parameter is typed as a
                ' string.
                oADAPTER.SelectCommand.Parameters.AddWithValue("@CODIGO_SITUACION", Item.SubItems(1).Text)
                oADAPTER.Fill(dt)
            End Using

            ' Data starts one row below the headings. With three result rows and iFila 9, the data
            ' occupies rows 10 to 12.
            For iFilasDTConsumo As Integer = 0 To dt.Rows.Count - 1
                For iColumna As Integer = 0 To Me.dtEncabezadoXLSX.Rows.Count - 1
                    ' Item(campo) throws if a 'campo' value is not among the selected columns, and
                    ' that aborts the whole export.
                    oSheet.Cells(iFila + 1 + iFilasDTConsumo, iColumna + 1) = dt.Rows(iFilasDTConsumo).Item(dtEncabezadoXLSX.Rows(iColumna).Item("campo").ToString)
                Next
            Next
            ' SETEO EL FORMATO
            For iColumna As Integer = 0 To Me.dtEncabezadoXLSX.Rows.Count - 1
                ' Number formats cover data rows only, from iFila+1 to iFila+n, and skip the
                ' heading row. Columns with an empty 'formato' keep Excel's default format.
                If dtEncabezadoXLSX.Rows(iColumna).Item("formato").ToString <> "" Then
                    oSheet.Range(oSheet.Cells(iFila + 1, iColumna + 1), oSheet.Cells(iFila + dt.Rows.Count, iColumna + 1)).NumberFormat = dtEncabezadoXLSX.Rows(iColumna).Item("formato").ToString
                End If
            Next
            'SETEO LA ALINEACION
            For iColumna As Integer = 0 To Me.dtEncabezadoXLSX.Rows.Count - 1
                ' Right alignment starts at the heading row, so each heading lines up with its
                ' numbers. Only the exact text "DERECHA" triggers it.
                If dtEncabezadoXLSX.Rows(iColumna).Item("alineado").ToString = "DERECHA" Then
                    oSheet.Range(oSheet.Cells(iFila, iColumna + 1), oSheet.Cells(iFila + dt.Rows.Count, iColumna + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                End If
            Next
            ' The bottom border goes under the last data row, which is row iFila+n. When the query
            ' returns no rows, this border falls on the heading row itself.
            With oSheet.Range(oSheet.Cells(iFila + dt.Rows.Count, 1), oSheet.Cells(iFila + dt.Rows.Count, Me.dtEncabezadoXLSX.Rows.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With
            ' AutoFit spans every column of the sheet across the heading and data rows, so column
            ' widths ignore the longer title texts in rows 1 to 8.
            oSheet.Range(oSheet.Cells(iFila, 1), oSheet.Cells(iFila + dt.Rows.Count, oSheet.Columns.Count)).Columns.AutoFit()
        Next
        ' This line runs only after every sheet has been built. If an earlier step throws, the
        ' cursor is left as it was, while the Finally block still shuts Excel down.
        Me.Cursor = Cursors.Default
        Try
            oBooK.SaveAs(PathArchivoXLSX)
        Catch ex As Exception
            ' The save failure goes back to the caller, and on the way out the Finally block still
            ' closes the workbook and quits Excel.
            Throw ex
        End Try
        Finally
        ' Close(False) discards unsaved changes without a prompt, so a failed run leaves no file.
        ' Quit ends the Excel instance created at the start of the method.
        oBooK.Close(False)
        oExcel.Quit()
        oExcel = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the situation export, but uses lvLiquidacion and filters by liquidation number.
    ''' SubItems(1) serves at once as the sheet name, the query filter and the number for the
    ''' description lookups.
    ''' </summary>
    Private Sub GrabarExcelAgrupadoLiquidacion(ByVal PathArchivoXLSX As String)
        Dim oExcel As New Microsoft.Office.Interop.Excel.Application
        Dim oBooK As Microsoft.Office.Interop.Excel.Workbook = oExcel.Workbooks.Add
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
        Try
        For iHoja As Integer = 0 To Me.lvLiquidacion.CheckedItems.Count - 1
            Dim Item As ListViewItem = Me.lvLiquidacion.CheckedItems.Item(iHoja)
            If oBooK.Worksheets.Count >= iHoja + 1 Then
                oSheet = oBooK.Worksheets.Item(iHoja + 1)
            Else
                ' A new sheet is added after the last one present, so sheet order matches the
                ' checked order here as well.
                oSheet = oBooK.Worksheets.Add(, oBooK.Worksheets.Item(iHoja))
            End If
            Dim dt As DataTable

            oSheet.Name = Item.SubItems(1).Text
            oSheet.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE
            oSheet.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION
            oSheet.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT
            oSheet.Cells(5, 1) = "LISTADO POR CONCEPTO"
            oSheet.Range(oSheet.Cells(5, 1), oSheet.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            oSheet.Cells(6, 1) = "CODIGO: " & Me.txtCodigo.Text & " - " & Me.txtDescripcion.Text
            oSheet.Range(oSheet.Cells(6, 1), oSheet.Cells(6, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            oSheet.Cells(7, 1) = "AGRUPADO POR LIQUIDACION"
            oSheet.Range(oSheet.Cells(7, 1), oSheet.Cells(7, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            ' Short.Parse throws if SubItems(1) is not a whole number in Short range, which stops
            ' the export before any query runs for that sheet. Description and group are each
            ' looked up separately for the same period and liquidation.
            oSheet.Cells(8, 1) = "LIQUIDACION: " & Item.SubItems(1).Text & " - " & oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), Short.Parse(Item.SubItems(1).Text)) & " - " & oLIQUIDACIONES.SELECT_GRUPO(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), Short.Parse(Item.SubItems(1).Text))

            Dim iFila As Integer = 9
            For iColumna As Integer = 0 To Me.dtEncabezadoXLSX.Rows.Count - 1
                oSheet.Cells(iFila, iColumna + 1) = dtEncabezadoXLSX.Rows(iColumna).Item("leyenda")
            Next
            With oSheet.Range(oSheet.Cells(iFila, 1), oSheet.Cells(iFila, Me.dtEncabezadoXLSX.Rows.Count))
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

            dt = New DataTable
            ' Differs from the situation query only in its last filter, which keeps receipts of
            ' the checked liquidation instead of a situation code.
            Dim strSQL As String = "SELECT LIQUIDACIONES_RECIBOS.LIQUIDACION, LIQUIDACIONES_RECIBOS.LEGAJO, LIQUIDACIONES_RECIBOS.NOMBRE, LIQUIDACIONES_RECIBOS.CUIL, " &
                        "LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, " &
                        "LIQUIDACIONES_RECIBOS.DESCRIPCION_SITUACION, LIQUIDACIONES_RECIBOS.CODIGO_AREA, LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA, " &
                        "LIQUIDACIONES_RECIBOS.CODIGO_PARTICION, LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE, LIQUIDACIONES_RECIBOS_CONCEPTOS.PORCENTAJE, " &
                        "LIQUIDACIONES_RECIBOS_CONCEPTOS.PRECIO, LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD, LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO " &
                        "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO " &
                        "AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                        "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(Me.txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(Me.txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO AND LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION ORDER BY LIQUIDACIONES_RECIBOS.NOMBRE"
            Using oCONNECTION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue)),
                    oADAPTER As New SqlClient.SqlDataAdapter(strSQL, oCONNECTION)
                oADAPTER.SelectCommand.Parameters.AddWithValue("@CODIGO", Me.txtCodigo.Text)
                ' The liquidation number is bound as text, not as the Short used for the
                ' description lookups.
                oADAPTER.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", Item.SubItems(1).Text)
                oADAPTER.Fill(dt)
            End Using

            ' Rows are written cell by cell with the same layout as the situation sheets: data
            ' from row 10 down, one column per row of dtEncabezadoXLSX.
            For iFilasDTConsumo As Integer = 0 To dt.Rows.Count - 1
                For iColumna As Integer = 0 To Me.dtEncabezadoXLSX.Rows.Count - 1
                    oSheet.Cells(iFila + 1 + iFilasDTConsumo, iColumna + 1) = dt.Rows(iFilasDTConsumo).Item(dtEncabezadoXLSX.Rows(iColumna).Item("campo").ToString)
                Next
            Next
            ' SETEO EL FORMATO
            For iColumna As Integer = 0 To Me.dtEncabezadoXLSX.Rows.Count - 1
                If dtEncabezadoXLSX.Rows(iColumna).Item("formato").ToString <> "" Then
                    oSheet.Range(oSheet.Cells(iFila + 1, iColumna + 1), oSheet.Cells(iFila + dt.Rows.Count, iColumna + 1)).NumberFormat = dtEncabezadoXLSX.Rows(iColumna).Item("formato").ToString
                End If
            Next
            'SETEO LA ALINEACION
            For iColumna As Integer = 0 To Me.dtEncabezadoXLSX.Rows.Count - 1
                If dtEncabezadoXLSX.Rows(iColumna).Item("alineado").ToString = "DERECHA" Then
                    ' Alignment again covers the heading row plus all data rows for each column
                    ' marked "DERECHA".
                    oSheet.Range(oSheet.Cells(iFila, iColumna + 1), oSheet.Cells(iFila + dt.Rows.Count, iColumna + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                End If
            Next
            With oSheet.Range(oSheet.Cells(iFila + dt.Rows.Count, 1), oSheet.Cells(iFila + dt.Rows.Count, Me.dtEncabezadoXLSX.Rows.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With
            ' With zero data rows this range shrinks to the heading row alone, so widths then fit
            ' the headings only.
            oSheet.Range(oSheet.Cells(iFila, 1), oSheet.Cells(iFila + dt.Rows.Count, oSheet.Columns.Count)).Columns.AutoFit()
        Next
        Me.Cursor = Cursors.Default
        Try
            ' SaveAs writes to PathArchivoXLSX using Excel's own save behaviour for that path.
            oBooK.SaveAs(PathArchivoXLSX)
        Catch ex As Exception
            Throw ex
        End Try
        Finally
        ' Runs even after a failed save or query, so Excel never stays open from this method.
        oBooK.Close(False)
        oExcel.Quit()
        oExcel = Nothing
        End Try
    End Sub
End Class
