Imports Microsoft.Office.Interop

''' <summary>
''' Writes a query result to an Excel sheet in the program's listing layout: the organization
''' block, up to three titles, a row of column titles between lines, the rows, and a totals row
''' when a field adds up. The fields are listed first with AgregarCampo, in the order of the
''' sheet's columns; each names a column of the DataTable given to Exportar.
''' </summary>
Public Class ClassExportarExcel

    Private ReadOnly dtCampos As New DataTable

    Public Sub New()
        dtCampos.Columns.Add("CAMPO", GetType(String))
        dtCampos.Columns.Add("LEYENDA", GetType(String))
        dtCampos.Columns.Add("ALINEADO", GetType(String))
        dtCampos.Columns.Add("TOTALIZA", GetType(Boolean))
        dtCampos.Columns.Add("FORMATO", GetType(String))
    End Sub

    ''' <summary>
    ''' Adds a column: campo is the DataTable column, leyenda its title, alineado "IZQUIERDA" or
    ''' "DERECHA", totaliza whether its values add up in the totals row, formato the Excel number
    ''' format of its values ("" keeps Excel's own).
    ''' </summary>
    Public Sub AgregarCampo(ByVal campo As String, ByVal leyenda As String, ByVal alineado As String, ByVal totaliza As Boolean, Optional ByVal formato As String = "")
        dtCampos.Rows.Add(campo, leyenda, alineado, totaliza, formato)
    End Sub

    ''' <summary>
    ''' Fills hoja with the rows of dt. titulo3 is left out when empty. With OcultarEncabezado the
    ''' organization and titles are left out and the column titles go in the first row, as a plain
    ''' table.
    ''' </summary>
    Public Sub Exportar(ByVal hoja As Excel.Worksheet, ByVal titulo1 As String, ByVal titulo2 As String, ByVal titulo3 As String, ByVal dt As DataTable, ByVal OcultarEncabezado As Boolean)
        Dim filaTitulos As Integer = 1
        If Not OcultarEncabezado Then
            hoja.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE
            hoja.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION
            ' The apostrophe keeps the CUIT as text.
            hoja.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT
            hoja.Cells(5, 1) = titulo1
            hoja.Range(hoja.Cells(5, 1), hoja.Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            hoja.Cells(6, 1) = titulo2
            filaTitulos = 8
            If titulo3 <> "" Then
                hoja.Cells(7, 1) = titulo3
                filaTitulos = 9
            End If
        End If

        Dim columnas As Integer = dtCampos.Rows.Count
        If columnas = 0 Then Exit Sub
        For c As Integer = 0 To columnas - 1
            hoja.Cells(filaTitulos, c + 1) = dtCampos.Rows(c)("LEYENDA").ToString
        Next
        With hoja.Range(hoja.Cells(filaTitulos, 1), hoja.Cells(filaTitulos, columnas))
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

        ' Row r of dt goes to row filaTitulos + 1 + r. A DBNull leaves its cell empty.
        Dim totales(columnas - 1) As Decimal
        Dim hayTotales As Boolean = False
        For r As Integer = 0 To dt.Rows.Count - 1
            For c As Integer = 0 To columnas - 1
                Dim valor As Object = dt.Rows(r)(dtCampos.Rows(c)("CAMPO").ToString)
                If valor IsNot DBNull.Value Then
                    hoja.Cells(filaTitulos + 1 + r, c + 1) = valor
                    If CBool(dtCampos.Rows(c)("TOTALIZA")) AndAlso IsNumeric(valor) Then totales(c) += CDec(valor)
                End If
            Next
        Next
        Dim ultimaFila As Integer = filaTitulos + dt.Rows.Count
        For c As Integer = 0 To columnas - 1
            If CBool(dtCampos.Rows(c)("TOTALIZA")) Then
                hayTotales = True
                hoja.Cells(ultimaFila + 1, c + 1) = totales(c)
            End If
        Next
        If hayTotales Then
            ultimaFila += 1
            With hoja.Range(hoja.Cells(ultimaFila, 1), hoja.Cells(ultimaFila, columnas)).Borders(Excel.XlBordersIndex.xlEdgeTop)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
            End With
        End If

        For c As Integer = 0 To columnas - 1
            If dtCampos.Rows(c)("FORMATO").ToString <> "" AndAlso ultimaFila > filaTitulos Then
                hoja.Range(hoja.Cells(filaTitulos + 1, c + 1), hoja.Cells(ultimaFila, c + 1)).NumberFormat = dtCampos.Rows(c)("FORMATO").ToString
            End If
            If dtCampos.Rows(c)("ALINEADO").ToString = "DERECHA" Then
                ' From the title row, so each title sits over its values.
                hoja.Range(hoja.Cells(filaTitulos, c + 1), hoja.Cells(ultimaFila, c + 1)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
            End If
        Next
        With hoja.Range(hoja.Cells(ultimaFila, 1), hoja.Cells(ultimaFila, columnas)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
            .LineStyle = Excel.XlLineStyle.xlContinuous
            .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
        End With
        ' From the title row, so the titles above do not widen column A.
        hoja.Range(hoja.Cells(filaTitulos, 1), hoja.Cells(ultimaFila, hoja.Columns.Count)).Columns.AutoFit()
    End Sub

End Class
