Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports BrimeLin
Partial Public Class frmListadosMovimientosMensualListadoConceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exports one sheet per checked planilla (liquidation, area and partition of the period) to a
    ''' new Excel workbook at PathArchivoXLSX, laid out like the other groupings: the organization
    ''' header, titles, the layout header row and that planilla's concept lines.
    ''' </summary>
    Private Sub GrabarExcelAgrupadoPlanilla(PathArchivoXLSX As String)
        ' Excel is driven through COM interop. This instance lives for the whole export and is
        ' quit only after every sheet is filled and the workbook is saved and closed.
        Dim ExcelApp As New Excel.Application
        Dim ExcelWkBk As Excel.Workbook
        Dim Hoja As Excel.Worksheet

        ExcelWkBk = ExcelApp.Workbooks.Add
        ' Checked planillas map to sheets in list order. Item k goes to sheet k+1, and if the new
        ' workbook has fewer sheets, one is added after sheet k. When fewer items are checked than
        ' the workbook starts with, the extra sheets stay blank in the saved file.
        For k = 0 To lvPlanillas.CheckedItems.Count - 1
            Dim Item = lvPlanillas.CheckedItems(k)
            If ExcelWkBk.Worksheets.Count >= k + 1 Then
                Hoja = ExcelWkBk.Worksheets(k + 1)
            Else
                Hoja = ExcelWkBk.Worksheets.Add(, ExcelWkBk.Worksheets(k))
            End If
            ' Excel needs sheet names to be unique and at most 31 characters, so the column 6 text
            ' must differ among the checked items and stay short enough for this prefix.
            Hoja.Name = "PLANILLA " & Item.SubItems(6).Text

            Hoja.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE
            Hoja.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION
            ' The leading apostrophe makes Excel keep the CUIT as text instead of turning it into
            ' a number.
            Hoja.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT

            Hoja.Cells(5, 1) = "LISTADO POR CONCEPTO"
            Hoja.Range(Hoja.Cells(5, 1), Hoja.Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            Hoja.Cells(6, 1) = "CODIGO: " & txtCodigo.Text & " - " & txtDescripcion.Text
            Hoja.Range(Hoja.Cells(6, 1), Hoja.Cells(6, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            Hoja.Cells(7, 1) = "AGRUPADO POR PLANILLA"
            Hoja.Range(Hoja.Cells(7, 1), Hoja.Cells(7, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            ' Subitems 1, 2 and 4 also become the query parameters below. Subitems 3 and 5 appear
            ' only in this title line.
            Hoja.Cells(8, 1) = "LIQUIDACION: " & Item.SubItems(1).Text & " - AREA: " & Item.SubItems(2).Text & " - " & Item.SubItems(3).Text & " - PARTICION: " & Item.SubItems(4).Text & " - " & Item.SubItems(5).Text & " - PLANILLA: " & Item.SubItems(6).Text

            ' Row 9 holds the column headers, and data starts at row FilaActual + 1 + i2. The
            ' first record lands on row 10 and the third on row 12.
            Dim FilaActual As Integer = 9
            ' Each row of dtEncabezadoXLSX is one output column: leyenda is its header, campo
            ' names the query column to copy, formato is its number format and alineado its
            ' alignment. The row order sets the column order.
            For i = 0 To dtEncabezadoXLSX.Rows.Count - 1
                Hoja.Cells(FilaActual, i + 1) = dtEncabezadoXLSX.Rows(i)("leyenda")
            Next
            With Hoja.Range(Hoja.Cells(FilaActual, 1), Hoja.Cells(FilaActual, dtEncabezadoXLSX.Rows.Count))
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

            ' A fresh table and query per planilla keep each sheet limited to its own liquidation,
            ' area and partition.
            Dim dt As New DataTable
            Using Conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER())
                Using Adapter As New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS.LIQUIDACION, LIQUIDACIONES_RECIBOS.LEGAJO, LIQUIDACIONES_RECIBOS.NOMBRE, LIQUIDACIONES_RECIBOS.CUIL, LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, LIQUIDACIONES_RECIBOS.DESCRIPCION_SITUACION, LIQUIDACIONES_RECIBOS.CODIGO_AREA, LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA, LIQUIDACIONES_RECIBOS.CODIGO_PARTICION, " &
                                                    "LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE, LIQUIDACIONES_RECIBOS_CONCEPTOS.PORCENTAJE, LIQUIDACIONES_RECIBOS_CONCEPTOS.PRECIO, LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD, LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                                                    "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO AND LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION AND CODIGO_AREA = @CODIGO_AREA AND CODIGO_PARTICION = @CODIGO_PARTICION ORDER BY LIQUIDACIONES_RECIBOS.NOMBRE", Conexion)
                    ' The year and month both come from txtPeriodo. Together with the concept code
                    ' and the item's codes they narrow the rows, and the query returns them sorted
                    ' by NOMBRE.
                    Adapter.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                    Adapter.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                    Adapter.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                    Adapter.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", Item.SubItems(1).Text)
                    Adapter.SelectCommand.Parameters.AddWithValue("@CODIGO_AREA", Item.SubItems(2).Text)
                    Adapter.SelectCommand.Parameters.AddWithValue("@CODIGO_PARTICION", Item.SubItems(4).Text)
                    Adapter.Fill(dt)
                End Using
            End Using

            For i2 = 0 To dt.Rows.Count - 1
                For i = 0 To dtEncabezadoXLSX.Rows.Count - 1
                    ' Every campo value must name a column selected by the query above, or the
                    ' DataRow lookup throws.
                    Hoja.Cells(FilaActual + 1 + i2, i + 1) = dt.Rows(i2).Item(dtEncabezadoXLSX.Rows(i)("campo").ToString)
                Next
            Next

            For i = 0 To dtEncabezadoXLSX.Rows.Count - 1
                ' An empty formato leaves the column in Excel's default format.
                If dtEncabezadoXLSX.Rows(i)("formato").ToString <> "" Then
                    ' The range spans only the data rows. With 5 records it covers rows 10 to 14
                    ' of that column.
                    Hoja.Range(Hoja.Cells(FilaActual + 1, i + 1), Hoja.Cells(FilaActual + dt.Rows.Count, i + 1)).NumberFormat = dtEncabezadoXLSX.Rows(i)("formato").ToString
                End If
            Next
            For i = 0 To dtEncabezadoXLSX.Rows.Count - 1
                If dtEncabezadoXLSX.Rows(i)("alineado").ToString = "DERECHA" Then
                    ' This range starts at the header row, so the header lines up with the
                    ' right-aligned figures under it.
                    Hoja.Range(Hoja.Cells(FilaActual, i + 1), Hoja.Cells(FilaActual + dt.Rows.Count, i + 1)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                End If
            Next
            ' The bottom border goes under the last record, closing the table. With no records it
            ' falls on the header row.
            With Hoja.Range(Hoja.Cells(FilaActual + dt.Rows.Count, 1), Hoja.Cells(FilaActual + dt.Rows.Count, dtEncabezadoXLSX.Rows.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
            End With
            ' AutoFit starts at the header row, so the long titles in rows 1 to 8 do not widen
            ' column A.
            Hoja.Range(Hoja.Cells(FilaActual, 1), Hoja.Cells(FilaActual + dt.Rows.Count, Hoja.Columns.Count)).Columns.AutoFit()
        Next k

        Me.Cursor = Cursors.Default

        ' The file is written once, after every checked planilla has its sheet.
        ExcelWkBk.SaveAs(PathArchivoXLSX)

        ' The workbook is closed before Quit, so Excel has no open workbook when it is told to
        ' exit.
        ExcelWkBk.Close()
        ExcelApp.Quit()
        ExcelApp = Nothing
    End Sub

End Class
