' Exports payroll concept totals for a period range to an Excel workbook, with one worksheet per
' checked row of lvSituacion and a final "TOTAL GENERAL" sheet. ExportarExcelAgrupadoSituacion is
' the only method here. It drives Excel through COM interop, queries SQL Server for summed
' quantities and amounts grouped by concept code and type, and spreads each amount into the
' matching column of an in-memory table. The dtColumnasXLSX rows decide the layout of every sheet:
' title text, source column, number format and alignment. The workbook is saved to the path chosen
' in SaveDlg, Excel is closed, and the file is opened with AbrirArchivo if SaveAs succeeded.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.Reporting.WinForms
Imports SM.Datos
Imports Fenix
Imports SM.Seguridad
Imports SM.Datos.Modulos
Imports BrimeLin
Partial Public Class frmListadosMovimientosPeriodosTotalesGenerales
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Builds every sheet inside one Try whose Finally closes the workbook and quits Excel, so an
    ''' exception from a query, a lookup or a sheet rename still shuts Excel down before it
    ''' propagates to the caller.
    ''' </summary>
    Private Sub ExportarExcelAgrupadoSituacion()
        Dim FilaTitulos As Integer

        ' Nothing is exported without at least one checked situation, because both the per-sheet
        ' loop and the situation filter of the total query are built from CheckedItems.
        If lvSituacion.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        ' dt receives the raw grouped query result and is reused for every sheet; it gets its
        ' columns from the first Fill and is cleared before each later Fill.
        Dim dt As New System.Data.DataTable
        ' dtContenido holds one row per concept code and type, with the amount in exactly one
        ' money column and zero in the rest; it is also rebuilt for every sheet.
        Dim dtContenido As New System.Data.DataTable
        Dim blnExportado As Boolean
        Dim strNombreArchivo As String

        ' Column names are upper case, but the later Item("codigo") style lookups still resolve
        ' because DataTable column lookup ignores case when the name is unambiguous; each "campo"
        ' value in dtColumnasXLSX must name one of these columns.
        dtContenido.Columns.Add("ORDEN", GetType(Integer))
        dtContenido.Columns.Add("CODIGO", GetType(Integer))
        dtContenido.Columns.Add("DESCRIPCION", GetType(String))
        dtContenido.Columns.Add("CANTIDAD", GetType(Decimal))
        dtContenido.Columns.Add("REMUNERATIVO", GetType(Decimal))
        dtContenido.Columns.Add("SAC", GetType(Decimal))
        dtContenido.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
        dtContenido.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
        dtContenido.Columns.Add("RETENCION", GetType(Decimal))
        dtContenido.Columns.Add("CONTRIBUCION", GetType(Decimal))
        dtContenido.Columns.Add("PROVISION_SAC", GetType(Decimal))

        blnExportado = True

        ' The suggested file name takes the four-digit year and two-digit month of each period
        ' box, for example year part 5 and month part 3 give "0005-03".
        strNombreArchivo = "TOTALES GENERALES AGRUPADO POR SITUACION DE REVISTA DESDE " & Format(GetAnioPeriodo(txtDesde.Text), "0000") & "-" & Format(GetMesPeriodo(txtDesde.Text), "00") & " - HASTA " & Format(GetAnioPeriodo(txtHasta.Text), "0000") & "-" & Format(GetMesPeriodo(txtHasta.Text), "00")

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = strNombreArchivo
        SaveDlg.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        ' Any dialog result other than Cancel proceeds with the export and replaces the suggested
        ' name with the chosen path.
        If SaveDlg.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            strNombreArchivo = SaveDlg.FileName

            Cursor = Cursors.WaitCursor

            ' A new Excel instance is started for this export only and is quit in the Finally
            ' block.
            Dim oExcel As New Excel.Application
            Dim oBook As Excel.Workbook = Nothing
            Dim oSheet As Excel.Worksheet
            Dim oRango As Excel.Range

            Try
            ' A new workbook already contains Excel's default sheets, which the loop below reuses
            ' before adding more.
            oBook = oExcel.Workbooks.Add

            Cursor = Cursors.WaitCursor

            ' Sheet k+1 is built for the k-th checked situation, so sheet order follows the order
            ' of CheckedItems.
            For k As Integer = 0 To lvSituacion.CheckedItems.Count - 1
                Dim oItem As ListViewItem = lvSituacion.CheckedItems.Item(k)

                ' Reuses an existing sheet when the workbook already has one at position k+1;
                ' otherwise the new sheet goes after sheet k, the one just filled (Worksheets is
                ' 1-based), keeping sheets in order.
                If oBook.Worksheets.Count >= k + 1 Then
                    oSheet = oBook.Worksheets(k + 1)
                Else
                    oSheet = oBook.Worksheets.Add(After:=oBook.Worksheets.Item(k))
                End If

                ' The sheet name comes from the third column of the list item; Excel rejects names
                ' that are too long, contain certain characters or repeat an existing sheet, and
                ' that error would end the export through the Finally block.
                oSheet.Name = oItem.SubItems(2).Text

                'Encabezado
                oSheet.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE
                oSheet.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION
                ' The leading apostrophe makes Excel store the value as text, so it is not read as
                ' a number or reformatted.
                oSheet.Cells(3, 1) = "'" + oORGANIZACION.SELECT_PARAMETROS_CUIT

                oSheet.Cells(5, 1) = "TOTALES GENERALES"
                oSheet.Range(oSheet.Cells(5, 1), oSheet.Cells(5, 1)).Font.Underline = XlUnderlineStyle.xlUnderlineStyleSingle
                oSheet.Cells(6, 1) = "AGRUPADO POR SITUACION DE REVISTA"
                oSheet.Range(oSheet.Cells(6, 1), oSheet.Cells(6, 1)).Font.Underline = XlUnderlineStyle.xlUnderlineStyleSingle
                oSheet.Cells(7, 1) = "PERIODO DESDE " & txtDesde.Text & " - HASTA: " & txtHasta.Text
                oSheet.Range(oSheet.Cells(7, 1), oSheet.Cells(7, 1)).Font.Underline = XlUnderlineStyle.xlUnderlineStyleSingle
                ' The situation code in the second list column is shown with its description,
                ' looked up after converting the code to Short; non-numeric text there would
                ' throw.
                oSheet.Cells(8, 1) = "SITUACION: " & oItem.SubItems(1).Text & " - " & oSITUACIONES_REVISTA.SELECT_SITUACIONES_REVISTA_DESCRIPCION(CShort(oItem.SubItems(1).Text))
                oSheet.Range(oSheet.Cells(8, 1), oSheet.Cells(8, 1)).Font.Underline = XlUnderlineStyle.xlUnderlineStyleSingle

                'Títulos
                FilaTitulos = 9
                ' One title cell per dtColumnasXLSX row, written left to right from column 1 on
                ' row 9, the row just under the eight header rows.
                For c As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                    oSheet.Cells(FilaTitulos, c + 1) = dtColumnasXLSX.Rows(c).Item("leyenda")
                Next

                'Aplico la alineación vertical del texto de los títulos de la hoja
                oRango = oSheet.Range(oSheet.Cells(FilaTitulos, 1), oSheet.Cells(FilaTitulos, dtColumnasXLSX.Rows.Count))
                ' The title row gets a top and a bottom border across exactly as many columns as
                ' dtColumnasXLSX has rows.
                oRango.VerticalAlignment = XlVAlign.xlVAlignTop

                With oRango.Borders(XlBordersIndex.xlEdgeTop)
                    .LineStyle = XlLineStyle.xlContinuous
                    .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                End With

                With oRango.Borders(XlBordersIndex.xlEdgeBottom)
                    .LineStyle = XlLineStyle.xlContinuous
                    .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                End With

                'Cargo los datos del recordset
                dt.Rows.Clear()

                ' A connection is opened per sheet and disposed by the Using block as soon as the
                ' rows are loaded.
                Using Connection As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER())
                    Connection.Open()
                    ' Each receipt's ANIO and MES become year text plus "/" plus a two-digit month
                    ' (month 4 gives "04"), compared as strings with the period boxes; this orders
                    ' chronologically only when those boxes hold the same form. Only concept types
                    ' up to 9 are summed, grouped by code and type.
                    Using sdaConceptos As New SqlClient.SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) >= @DESDE AND LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) <= @HASTA AND LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = @SITUACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO", Connection)
                        sdaConceptos.SelectCommand.Parameters.AddWithValue("@DESDE", txtDesde.Text)
                        sdaConceptos.SelectCommand.Parameters.AddWithValue("@HASTA", txtHasta.Text)
                        ' The situation code goes to SQL as the list item text, leaving conversion
                        ' to the server.
                        sdaConceptos.SelectCommand.Parameters.AddWithValue("@SITUACION", oItem.SubItems(1).Text)
                        ' Fill appends to dt, which is why its rows are cleared just before each
                        ' query.
                        sdaConceptos.Fill(dt)
                    End Using
                End Using

                ' Every grouped row becomes one content row; types not matched by the Select Case
                ' below keep zero in all money columns but still show code, description and
                ' quantity.
                dtContenido.Rows.Clear()
                For Each oRowConcepto As DataRow In dt.Rows
                    Dim oRowContenido As DataRow = dtContenido.NewRow
                    oRowContenido.Item("codigo") = oRowConcepto.Item("codigo")
                    oRowContenido.Item("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(oRowConcepto.Item("codigo"))
                    oRowContenido.Item("cantidad") = oRowConcepto.Item("suma_cantidad")
                    oRowContenido.Item("remunerativo") = 0
                    oRowContenido.Item("sac") = 0
                    oRowContenido.Item("no_remunerativo") = 0
                    oRowContenido.Item("asignacion_familiar") = 0
                    oRowContenido.Item("retencion") = 0
                    oRowContenido.Item("contribucion") = 0
                    oRowContenido.Item("provision_sac") = 0

                    ' The sort key puts type first and code second, for example type 3 and code
                    ' 125 give 30000125; this keeps types apart only while codes stay below
                    ' 10,000,000.
                    oRowContenido.Item("orden") = CInt(oRowConcepto.Item("tipo")) * 10000000 + CLng(oRowConcepto.Item("codigo"))

                    ' Exactly one money column receives the summed amount, chosen by the concept
                    ' type.
                    Select Case CUShort(oRowConcepto.Item("tipo"))
                        Case Modulos.enumTipoConcepto.TOTAL_HABERES_REMUNERATIVOS
                            oRowContenido.Item("remunerativo") = oRowConcepto.Item("suma_monto")

                        Case Modulos.enumTipoConcepto.TOTAL_DESCUENTOS
                            ' Discount totals are negated and shown in the remunerative column, so
                            ' they appear as negative amounts next to the remunerative earnings.
                            oRowContenido.Item("remunerativo") = -CDec(oRowConcepto.Item("suma_monto"))

                        Case Modulos.enumTipoConcepto.TOTAL_SAC
                            oRowContenido.Item("sac") = oRowConcepto.Item("suma_monto")

                        Case Modulos.enumTipoConcepto.TOTAL_NO_REMUNERATIVOS_1
                            oRowContenido.Item("no_remunerativo") = oRowConcepto.Item("suma_monto")

                        ' Both non-remunerative types feed the same column; they stay on separate
                        ' rows because the query groups by type as well as code.
                        Case Modulos.enumTipoConcepto.TOTAL_NO_REMUNERATIVOS_2
                            oRowContenido.Item("no_remunerativo") = oRowConcepto.Item("suma_monto")

                        Case Modulos.enumTipoConcepto.TOTAL_ASIGNACION_FAMILIAR
                            oRowContenido.Item("asignacion_familiar") = oRowConcepto.Item("suma_monto")

                        Case Modulos.enumTipoConcepto.TOTAL_RETENCIONES
                            oRowContenido.Item("retencion") = oRowConcepto.Item("suma_monto")

                        Case Modulos.enumTipoConcepto.TOTAL_CONTRIBUCIONES
                            oRowContenido.Item("contribucion") = oRowConcepto.Item("suma_monto")

                        Case Modulos.enumTipoConcepto.TOTAL_PROVISION_SAC
                            oRowContenido.Item("provision_sac") = oRowConcepto.Item("suma_monto")
                    End Select

                    dtContenido.Rows.Add(oRowContenido)
                Next

                Dim dr() As DataRow
                ' An empty filter with sort "ORDEN" returns every row ordered by type, then code.
                dr = dtContenido.Select("", "ORDEN")

                For r As Integer = 0 To dr.Count - 1
                    For c As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                        ' Data starts on the row after the titles; the "campo" value of each
                        ' dtColumnasXLSX row picks which dtContenido column fills that sheet
                        ' column.
                        oSheet.Cells(FilaTitulos + 1 + r, c + 1) = dr(r).Item(dtColumnasXLSX.Rows(c).Item("campo").ToString)
                    Next
                Next

                'Aplico el formato de los datos del recordset
                For x As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                    ' A number format is applied only where "formato" is not empty, over the data
                    ' rows of that column.
                    If dtColumnasXLSX.Rows(x).Item("formato").ToString <> "" Then
                        oSheet.Range(oSheet.Cells(FilaTitulos + 1, x + 1), oSheet.Cells(FilaTitulos + dtContenido.Rows.Count, x + 1)).NumberFormat = dtColumnasXLSX.Rows(x).Item("formato").ToString
                    End If
                Next

                'Alineo a la derecha si corresponde
                For x As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                    ' Columns marked "DERECHA" are right-aligned from the title row down to the
                    ' last data row.
                    If dtColumnasXLSX.Rows(x).Item("alineado").ToString = "DERECHA" Then
                        oSheet.Range(oSheet.Cells(FilaTitulos, x + 1), oSheet.Cells(FilaTitulos + dtContenido.Rows.Count, x + 1)).HorizontalAlignment = XlHAlign.xlHAlignRight
                    End If
                Next

                ' The bottom border goes under the last data row; with no rows it falls on the
                ' title row itself.
                With oSheet.Range(oSheet.Cells(FilaTitulos + dtContenido.Rows.Count, 1), oSheet.Cells(FilaTitulos + dtContenido.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(XlBordersIndex.xlEdgeBottom)
                    .LineStyle = XlLineStyle.xlContinuous
                    .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                End With

                'Ajustar las columnas al ancho de los datos.
                oSheet.Range(oSheet.Cells(FilaTitulos, 1), oSheet.Cells(FilaTitulos + dtContenido.Rows.Count, oSheet.Columns.Count)).Columns.AutoFit()
            Next

            ' The total sheet goes right after the per-situation sheets, reusing a default sheet
            ' if one is still unused.
            If oBook.Worksheets.Count >= lvSituacion.CheckedItems.Count + 1 Then
                oSheet = oBook.Worksheets(lvSituacion.CheckedItems.Count + 1)
            Else
                oSheet = oBook.Worksheets.Add(After:=oBook.Worksheets.Item(lvSituacion.CheckedItems.Count))
            End If

            ' This sheet's header has no subtitle or situation line, so its titles start on row 8
            ' instead of 9.
            oSheet.Name = "TOTAL GENERAL"

            'Encabezado
            oSheet.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE
            oSheet.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION
            oSheet.Cells(3, 1) = "'" + oORGANIZACION.SELECT_PARAMETROS_CUIT

            oSheet.Cells(5, 1) = "TOTALES GENERALES"
            oSheet.Range(oSheet.Cells(5, 1), oSheet.Cells(5, 1)).Font.Underline = XlUnderlineStyle.xlUnderlineStyleSingle
            oSheet.Cells(7, 1) = "PERIODO DESDE " & txtDesde.Text & " - HASTA: " & txtHasta.Text

            'Títulos
            FilaTitulos = 8
            ' Titles, borders, formats and alignment repeat the same dtColumnasXLSX layout as the
            ' per-situation sheets.
            For c As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                oSheet.Cells(FilaTitulos, c + 1) = dtColumnasXLSX.Rows(c).Item("leyenda")
            Next

            'Aplico la alineación vertical del texto de los títulos de la hoja
            oRango = oSheet.Range(oSheet.Cells(FilaTitulos, 1), oSheet.Cells(FilaTitulos, dtColumnasXLSX.Rows.Count))
            oRango.VerticalAlignment = XlVAlign.xlVAlignTop

            With oRango.Borders(XlBordersIndex.xlEdgeTop)
                .LineStyle = XlLineStyle.xlContinuous
                .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            With oRango.Borders(XlBordersIndex.xlEdgeBottom)
                .LineStyle = XlLineStyle.xlContinuous
                .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            'Cargo los datos del recordset
            Dim strSituaciones As String
            Dim lstSituaciones As New List(Of String)

            strSituaciones = ""
            ' When every situation is checked no situation condition is added, so the total covers
            ' receipts with any situation code; otherwise only the checked codes are included.
            If lvSituacion.CheckedItems.Count <> lvSituacion.Items.Count Then
                strSituaciones = "("
                For Each oItemSit As ListViewItem In lvSituacion.CheckedItems
                    ' Parameter names are numbered by the list size before each Add, so with two
                    ' checked items the text becomes "(... = @SITUACION0 OR ... = @SITUACION1 OR "
                    ' and each index matches the list position used when the values are bound.
                    strSituaciones = strSituaciones & "LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = @SITUACION" & lstSituaciones.Count & " OR "
                    lstSituaciones.Add(oItemSit.SubItems(1).Text)
                Next
                ' Drops the trailing " OR " (four characters) and closes the parenthesis.
                strSituaciones = Strings.Left(strSituaciones, strSituaciones.Length - 4) & ")"
            End If

            Dim strSQL As String = ""
            ' The two statements differ only in the situation condition; both keep the same period
            ' range and type filter as the per-sheet query.
            If strSituaciones <> "" Then
                strSQL = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) >= @DESDE AND LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) <= @HASTA AND (" & strSituaciones & ") AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
            Else
                strSQL = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) >= @DESDE AND LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) <= @HASTA AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
            End If

            ' dt still holds the last situation's rows, so it is cleared before the total query
            ' fills it.
            dt.Rows.Clear()


            Using Connection As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER())
                Connection.Open()
                Using sdaConceptos1 As New SqlClient.SqlDataAdapter(strSQL, Connection)
                    sdaConceptos1.SelectCommand.Parameters.AddWithValue("@DESDE", txtDesde.Text)
                    sdaConceptos1.SelectCommand.Parameters.AddWithValue("@HASTA", txtHasta.Text)
                    ' Binds one value per numbered placeholder; when all situations are checked
                    ' the list is empty and no situation parameter is added.
                    For nSituacion As Integer = 0 To lstSituaciones.Count - 1
                        sdaConceptos1.SelectCommand.Parameters.AddWithValue("@SITUACION" & nSituacion, lstSituaciones(nSituacion))
                    Next
                    sdaConceptos1.Fill(dt)
                End Using
            End Using

            ' Same spreading of amounts into columns and same sort key as the per-sheet loop, now
            ' over the combined situations.
            dtContenido.Rows.Clear()
            For Each oRowConcepto As DataRow In dt.Rows
                Dim oRowContenido As DataRow = dtContenido.NewRow
                oRowContenido.Item("codigo") = oRowConcepto.Item("codigo")
                oRowContenido.Item("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(oRowConcepto.Item("codigo"))
                oRowContenido.Item("cantidad") = oRowConcepto.Item("suma_cantidad")
                oRowContenido.Item("remunerativo") = 0
                oRowContenido.Item("sac") = 0
                oRowContenido.Item("no_remunerativo") = 0
                oRowContenido.Item("asignacion_familiar") = 0
                oRowContenido.Item("retencion") = 0
                oRowContenido.Item("contribucion") = 0
                oRowContenido.Item("provision_sac") = 0

                oRowContenido.Item("orden") = CInt(oRowConcepto.Item("tipo")) * 10000000 + CLng(oRowConcepto.Item("codigo"))

                Select Case CUShort(oRowConcepto.Item("tipo"))
                    Case Modulos.enumTipoConcepto.TOTAL_HABERES_REMUNERATIVOS
                        oRowContenido.Item("remunerativo") = oRowConcepto.Item("suma_monto")

                    Case Modulos.enumTipoConcepto.TOTAL_DESCUENTOS
                        oRowContenido.Item("remunerativo") = -CDec(oRowConcepto.Item("suma_monto"))

                    Case Modulos.enumTipoConcepto.TOTAL_SAC
                        oRowContenido.Item("sac") = oRowConcepto.Item("suma_monto")

                    Case Modulos.enumTipoConcepto.TOTAL_NO_REMUNERATIVOS_1
                        oRowContenido.Item("no_remunerativo") = oRowConcepto.Item("suma_monto")

                    Case Modulos.enumTipoConcepto.TOTAL_NO_REMUNERATIVOS_2
                        oRowContenido.Item("no_remunerativo") = oRowConcepto.Item("suma_monto")

                    Case Modulos.enumTipoConcepto.TOTAL_ASIGNACION_FAMILIAR
                        oRowContenido.Item("asignacion_familiar") = oRowConcepto.Item("suma_monto")

                    Case Modulos.enumTipoConcepto.TOTAL_RETENCIONES
                        oRowContenido.Item("retencion") = oRowConcepto.Item("suma_monto")

                    Case Modulos.enumTipoConcepto.TOTAL_CONTRIBUCIONES
                        oRowContenido.Item("contribucion") = oRowConcepto.Item("suma_monto")

                    Case Modulos.enumTipoConcepto.TOTAL_PROVISION_SAC
                        oRowContenido.Item("provision_sac") = oRowConcepto.Item("suma_monto")
                End Select

                dtContenido.Rows.Add(oRowContenido)
            Next

            Dim dr1() As DataRow
            ' Rows are written in ORDEN order, exactly as on the per-situation sheets.
            dr1 = dtContenido.Select("", "ORDEN")

            For r As Integer = 0 To dr1.Count - 1
                For c As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                    oSheet.Cells(FilaTitulos + 1 + r, c + 1) = dr1(r).Item(dtColumnasXLSX.Rows(c).Item("campo").ToString)
                Next
            Next

            'Aplico el formato de los datos del recordset
            For x As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                If dtColumnasXLSX.Rows(x).Item("formato").ToString <> "" Then
                    oSheet.Range(oSheet.Cells(FilaTitulos + 1, x + 1), oSheet.Cells(FilaTitulos + dtContenido.Rows.Count, x + 1)).NumberFormat = dtColumnasXLSX.Rows(x).Item("formato").ToString
                End If
            Next

            'Alineo a la derecha si corresponde
            For x As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                If dtColumnasXLSX.Rows(x).Item("alineado").ToString = "DERECHA" Then
                    oSheet.Range(oSheet.Cells(FilaTitulos, x + 1), oSheet.Cells(FilaTitulos + dtContenido.Rows.Count, x + 1)).HorizontalAlignment = XlHAlign.xlHAlignRight
                End If
            Next

            ' Closes the data block with a bottom border under the last total row.
            With oSheet.Range(oSheet.Cells(FilaTitulos + dtContenido.Rows.Count, 1), oSheet.Cells(FilaTitulos + dtContenido.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(XlBordersIndex.xlEdgeBottom)
                .LineStyle = XlLineStyle.xlContinuous
                .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            'Ajustar las columnas al ancho de los datos.
            oSheet.Range(oSheet.Cells(FilaTitulos, 1), oSheet.Cells(FilaTitulos + dtContenido.Rows.Count, oSheet.Columns.Count)).Columns.AutoFit()

            ' The wait cursor is cleared before SaveAs, because an error message may be shown from
            ' the inner Catch.
            Cursor = Cursors.Default

            Try
                ' A save failure is caught here so the user sees its message and blnExportado
                ' turns False, which skips opening the file later.
                oBook.SaveAs(strNombreArchivo)
                blnExportado = True
            Catch Excep As Exception
                blnExportado = False
                MessageBox.Show(Excep.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try

            Finally
                Cursor = Cursors.Default
                ' The workbook is closed without saving again, since SaveAs has already written it
                ' or failed; oBook can be Nothing only if Workbooks.Add threw.
                If oBook IsNot Nothing Then oBook.Close(False)
                oExcel.Quit()
                oExcel = Nothing
            End Try

            ' This message appears after the Finally block whenever no exception escaped, even
            ' when SaveAs failed.
            MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' The file is opened with AbrirArchivo only when SaveAs succeeded.
            If blnExportado = True Then
                AbrirArchivo(strNombreArchivo)
            End If
        End If

    End Sub

End Class
