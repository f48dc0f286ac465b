' Builds an Excel workbook for one concept code and period, with one worksheet per checked item in
' lvAreas or lvCategorias, and saves it to the given path. Each sheet gets the organization
' header, title lines, a column header row and the matching receipt lines read from SQL Server.
' The columns are not fixed. Each dtEncabezadoXLSX row supplies a heading (leyenda), the result
' column to read (campo), an optional number format (formato) and whether the column is right
' aligned (alineado). Sheet names pass through NombreHojaValido before they are assigned, and a
' Finally block closes the workbook and quits Excel whether or not the export succeeds.
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports BrimeLin
Partial Public Class frmListadosMovimientosMensualListadoConceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one sheet per checked area. SubItems(1) of each item is the area code for the query,
    ''' and SubItems(2) is the description used for the sheet name and row 8. With no checked areas
    ''' the loop is skipped, and the workbook is saved with the sheets it was created with.
    ''' </summary>
    Private Sub GrabarExcelAgrupadoArea(PathArchivoXLSX As String)
        Dim ExcelApp As New Excel.Application
        Dim ExcelWkBk As Excel.Workbook
        Dim Hoja As Excel.Worksheet

        ' The Try starts only after the workbook exists, so its Finally always has a workbook to
        ' close.
        ExcelWkBk = ExcelApp.Workbooks.Add
        Try
        For k = 0 To lvAreas.CheckedItems.Count - 1
            Dim Item = lvAreas.CheckedItems(k)
            ' Existing sheets are reused in position order before any are added. k = 0 takes sheet
            ' 1. Once the workbook runs out, the sheet for k is added after sheet k, the last one
            ' filled, so sheet order follows the order of the checked items.
            If ExcelWkBk.Worksheets.Count >= k + 1 Then
                Hoja = ExcelWkBk.Worksheets(k + 1)
            Else
                Hoja = ExcelWkBk.Worksheets.Add(, ExcelWkBk.Worksheets(k))
            End If
            ' Excel needs sheet names to be unique within the workbook and inside its naming
            ' limits. The description is adjusted to fit them before it is assigned.
            Hoja.Name = NombreHojaValido(ExcelWkBk, Hoja, Item.SubItems(2).Text)

            ' Rows 1 to 3 hold the organization header, and row 4 is left blank.
            Hoja.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE
            Hoja.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION
            ' The leading apostrophe makes Excel keep the CUIT as text instead of converting it to
            ' a number.
            Hoja.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT

            Hoja.Cells(5, 1) = "LISTADO POR CONCEPTO"
            Hoja.Range(Hoja.Cells(5, 1), Hoja.Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            Hoja.Cells(6, 1) = "CODIGO: " & txtCodigo.Text & " - " & txtDescripcion.Text
            Hoja.Range(Hoja.Cells(6, 1), Hoja.Cells(6, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            Hoja.Cells(7, 1) = "AGRUPADO POR AREA"
            Hoja.Range(Hoja.Cells(7, 1), Hoja.Cells(7, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            ' Row 8 names the group as code and description, taken from the checked item.
            Hoja.Cells(8, 1) = "AREA: " & Item.SubItems(1).Text & " - " & Item.SubItems(2).Text

            ' Row 9 is the column header row and data starts at row 10. With 3 result rows, the
            ' data fills rows 10 to 12.
            Dim FilaActual As Integer = 9
            For i = 0 To dtEncabezadoXLSX.Rows.Count - 1
                Hoja.Cells(FilaActual, i + 1) = dtEncabezadoXLSX.Rows(i)("leyenda")
            Next
            ' The header range runs from column 1 to one column per dtEncabezadoXLSX row.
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

            Dim dt As New DataTable
            ' A separate connection and query run for each sheet, returning that area's lines for
            ' the concept code, ordered by employee name. The year and month taken from txtPeriodo
            ' are concatenated into the SQL text, while the concept and area codes are passed as
            ' parameters.
            Using Conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER())
                Using Adapter As New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS.LIQUIDACION, LIQUIDACIONES_RECIBOS.LEGAJO, LIQUIDACIONES_RECIBOS.NOMBRE, LIQUIDACIONES_RECIBOS.CUIL, LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, LIQUIDACIONES_RECIBOS.DESCRIPCION_SITUACION, LIQUIDACIONES_RECIBOS.CODIGO_AREA, LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA, LIQUIDACIONES_RECIBOS.CODIGO_PARTICION, " &
                                                    "LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE, LIQUIDACIONES_RECIBOS_CONCEPTOS.PORCENTAJE, LIQUIDACIONES_RECIBOS_CONCEPTOS.PRECIO, LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD, LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                                                    "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO AND CODIGO_AREA = @CODIGO_AREA ORDER BY LIQUIDACIONES_RECIBOS.NOMBRE", Conexion)
                    Adapter.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                    Adapter.SelectCommand.Parameters.AddWithValue("@CODIGO_AREA", Item.SubItems(1).Text)
                    Adapter.Fill(dt)
                End Using
            End Using

            For i2 = 0 To dt.Rows.Count - 1
                For i = 0 To dtEncabezadoXLSX.Rows.Count - 1
                    ' Each campo value must name a column selected by the query. A DataTable
                    ' lookup by an unknown column name throws, which ends the export through the
                    ' Finally.
                    Hoja.Cells(FilaActual + 1 + i2, i + 1) = dt.Rows(i2).Item(dtEncabezadoXLSX.Rows(i)("campo").ToString)
                Next
            Next

            For i = 0 To dtEncabezadoXLSX.Rows.Count - 1
                If dtEncabezadoXLSX.Rows(i)("formato").ToString <> "" Then
                    ' Number formats cover only the data rows, from FilaActual + 1 to FilaActual +
                    ' dt.Rows.Count.
                    Hoja.Range(Hoja.Cells(FilaActual + 1, i + 1), Hoja.Cells(FilaActual + dt.Rows.Count, i + 1)).NumberFormat = dtEncabezadoXLSX.Rows(i)("formato").ToString
                End If
            Next
            For i = 0 To dtEncabezadoXLSX.Rows.Count - 1
                ' Unlike the number format, right alignment also covers the header row, so
                ' headings line up with their figures.
                If dtEncabezadoXLSX.Rows(i)("alineado").ToString = "DERECHA" Then
                    Hoja.Range(Hoja.Cells(FilaActual, i + 1), Hoja.Cells(FilaActual + dt.Rows.Count, i + 1)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                End If
            Next
            ' The closing border goes under the last data row. With no rows, FilaActual + 0 is the
            ' header row, which already has a bottom border.
            With Hoja.Range(Hoja.Cells(FilaActual + dt.Rows.Count, 1), Hoja.Cells(FilaActual + dt.Rows.Count, dtEncabezadoXLSX.Rows.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
            End With
            ' AutoFit runs over every column of the sheet but sizes them only from the header and
            ' data rows. The long title lines in rows 1 to 8 therefore do not widen column 1.
            Hoja.Range(Hoja.Cells(FilaActual, 1), Hoja.Cells(FilaActual + dt.Rows.Count, Hoja.Columns.Count)).Columns.AutoFit()
        Next k

        ' The cursor is reset once every sheet is written and before the save is attempted.
        Me.Cursor = Cursors.Default

        Try
            ' A failed save is rethrown to the caller, and the outer Finally still closes the
            ' workbook and quits Excel.
            ExcelWkBk.SaveAs(PathArchivoXLSX)
        Catch ex As System.Exception
            Throw ex
        End Try
        Finally
            ' Close(False) discards changes without prompting, and a file already written by
            ' SaveAs stays as saved. Quit then closes the Excel instance created at the start of
            ' the method.
            ExcelWkBk.Close(False)
            ExcelApp.Quit()
        End Try
        ExcelApp = Nothing
    End Sub
    ''' <summary>
    ''' Follows the same layout and steps as GrabarExcelAgrupadoArea, driven by lvCategorias
    ''' instead. SubItems(1) is the category code matched against CODIGO_CATEGORIA, and SubItems(2)
    ''' names the sheet and fills row 8.
    ''' </summary>
    Private Sub GrabarExcelAgrupadoCategoria(PathArchivoXLSX As String)
        Dim ExcelApp As New Excel.Application
        Dim ExcelWkBk As Excel.Workbook
        Dim Hoja As Excel.Worksheet

        ExcelWkBk = ExcelApp.Workbooks.Add
        Try
        For k = 0 To lvCategorias.CheckedItems.Count - 1
            Dim Item = lvCategorias.CheckedItems(k)
            If ExcelWkBk.Worksheets.Count >= k + 1 Then
                Hoja = ExcelWkBk.Worksheets(k + 1)
            Else
                ' As in the area export, a new sheet is placed after sheet k so the sheets keep
                ' the checked-item order.
                Hoja = ExcelWkBk.Worksheets.Add(, ExcelWkBk.Worksheets(k))
            End If
            Hoja.Name = NombreHojaValido(ExcelWkBk, Hoja, Item.SubItems(2).Text)

            Hoja.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE
            Hoja.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION
            Hoja.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT

            Hoja.Cells(5, 1) = "LISTADO POR CONCEPTO"
            Hoja.Range(Hoja.Cells(5, 1), Hoja.Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            Hoja.Cells(6, 1) = "CODIGO: " & txtCodigo.Text & " - " & txtDescripcion.Text
            Hoja.Range(Hoja.Cells(6, 1), Hoja.Cells(6, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            Hoja.Cells(7, 1) = "AGRUPADO POR CATEGORIA"
            Hoja.Range(Hoja.Cells(7, 1), Hoja.Cells(7, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            Hoja.Cells(8, 1) = "CATEGORIA: " & Item.SubItems(1).Text & " - " & Item.SubItems(2).Text

            Dim FilaActual As Integer = 9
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

            Dim dt As New DataTable
            Using Conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER())
                ' Only the filter differs from the area export: CODIGO_CATEGORIA =
                ' @CODIGO_CATEGORIA replaces the area condition, and columns, join, period and
                ' ordering are the same.
                Using Adapter As New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS.LIQUIDACION, LIQUIDACIONES_RECIBOS.LEGAJO, LIQUIDACIONES_RECIBOS.NOMBRE, LIQUIDACIONES_RECIBOS.CUIL, LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, LIQUIDACIONES_RECIBOS.DESCRIPCION_SITUACION, LIQUIDACIONES_RECIBOS.CODIGO_AREA, LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA, LIQUIDACIONES_RECIBOS.CODIGO_PARTICION, " &
                                                    "LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE, LIQUIDACIONES_RECIBOS_CONCEPTOS.PORCENTAJE, LIQUIDACIONES_RECIBOS_CONCEPTOS.PRECIO, LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD, LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                                                    "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO AND CODIGO_CATEGORIA = @CODIGO_CATEGORIA ORDER BY LIQUIDACIONES_RECIBOS.NOMBRE", Conexion)
                    Adapter.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                    Adapter.SelectCommand.Parameters.AddWithValue("@CODIGO_CATEGORIA", Item.SubItems(1).Text)
                    Adapter.Fill(dt)
                End Using
            End Using

            For i2 = 0 To dt.Rows.Count - 1
                For i = 0 To dtEncabezadoXLSX.Rows.Count - 1
                    ' Rows land at FilaActual + 1 + i2, so result row 0 goes to row 10, directly
                    ' below the header.
                    Hoja.Cells(FilaActual + 1 + i2, i + 1) = dt.Rows(i2).Item(dtEncabezadoXLSX.Rows(i)("campo").ToString)
                Next
            Next

            For i = 0 To dtEncabezadoXLSX.Rows.Count - 1
                If dtEncabezadoXLSX.Rows(i)("formato").ToString <> "" Then
                    Hoja.Range(Hoja.Cells(FilaActual + 1, i + 1), Hoja.Cells(FilaActual + dt.Rows.Count, i + 1)).NumberFormat = dtEncabezadoXLSX.Rows(i)("formato").ToString
                End If
            Next
            For i = 0 To dtEncabezadoXLSX.Rows.Count - 1
                If dtEncabezadoXLSX.Rows(i)("alineado").ToString = "DERECHA" Then
                    Hoja.Range(Hoja.Cells(FilaActual, i + 1), Hoja.Cells(FilaActual + dt.Rows.Count, i + 1)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                End If
            Next
            With Hoja.Range(Hoja.Cells(FilaActual + dt.Rows.Count, 1), Hoja.Cells(FilaActual + dt.Rows.Count, dtEncabezadoXLSX.Rows.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
            End With
            ' AutoFit, as in the area export, sizes columns from rows 9 to the last data row only.
            Hoja.Range(Hoja.Cells(FilaActual, 1), Hoja.Cells(FilaActual + dt.Rows.Count, Hoja.Columns.Count)).Columns.AutoFit()
        Next k

        Me.Cursor = Cursors.Default

        Try
            ExcelWkBk.SaveAs(PathArchivoXLSX)
        Catch ex As System.Exception
            Throw ex
        End Try
        Finally
            ' This runs on both success and failure, so no Excel instance is left open by this
            ' method's own path.
            ExcelWkBk.Close(False)
            ExcelApp.Quit()
        End Try
        ExcelApp = Nothing
    End Sub

    ''' <summary>
    ''' Returns Texto as a sheet name Excel accepts: its forbidden characters replaced, at most 31
    ''' characters, and unique in Libro (Actual is the sheet being named).
    ''' </summary>
    Private Function NombreHojaValido(Libro As Excel.Workbook, Actual As Excel.Worksheet, Texto As String) As String
        Dim Nombre As String = Texto
        ' Each character Excel forbids in sheet names is replaced by an underscore, so "A/B"
        ' becomes "A_B".
        For Each c As Char In ":\/?*[]"
            Nombre = Nombre.Replace(c, "_"c)
        Next
        ' The cut to 31 characters happens before apostrophes are trimmed. Excel does not allow an
        ' apostrophe at the start or end of a sheet name.
        If Nombre.Length > 31 Then Nombre = Nombre.Substring(0, 31)
        Nombre = Nombre.Trim("'"c)
        ' A description that is empty or made only of apostrophes would leave no name, and Excel
        ' rejects a blank sheet name.
        If Nombre = "" Then Nombre = "_"
        ' Base keeps the name without a suffix, so each retry builds from it and suffixes do not
        ' pile up.
        Dim Base As String = Nombre
        Dim n As Integer = 1
        Dim Usado As Boolean = True
        ' Each pass rescans all sheets, since a suffixed candidate may itself be taken. The
        ' comparison ignores case because Excel treats names that differ only in case as equal.
        Do While Usado
            Usado = False
            For Each Otra As Excel.Worksheet In Libro.Worksheets
                ' Sheet names are unique in a workbook, so Actual is the sheet with its own name.
                If Otra.Name <> Actual.Name AndAlso String.Equals(Otra.Name, Nombre, StringComparison.OrdinalIgnoreCase) Then Usado = True
            Next
            ' Numbering starts at 2: if "VENTAS" is taken the next try is "VENTAS (2)", then
            ' "VENTAS (3)". For a 31-character base, the suffix " (2)" has 4 characters, so the
            ' base is cut to 27 to keep the total at 31.
            If Usado Then
                n += 1
                Dim Sufijo As String = " (" & n & ")"
                Nombre = Base.Substring(0, Math.Min(Base.Length, 31 - Sufijo.Length)) & Sufijo
            End If
        Loop
        Return Nombre
    End Function

End Class
