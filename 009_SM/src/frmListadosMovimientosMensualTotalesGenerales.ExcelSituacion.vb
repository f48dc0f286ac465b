' Exports the payroll concept totals for the period in txtPeriodo to a new Excel workbook. The
' workbook gets one sheet for each situation checked in lvSituacion and a final "TOTAL GENERAL"
' sheet. For each sheet, the code sums quantities and amounts per concept code and type from SQL
' Server. It then pivots each sum into a DataTable column chosen by the type and writes the rows
' sorted by type, then code. The shared table dtColumnasXLSX supplies the sheet columns, their
' captions, number formats and alignment; its "campo" values must name dtPivot columns. The
' workbook is saved to the path picked in SaveDlg, and AbrirArchivo opens it only when saving
' succeeded.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Imports BrimeLin


Partial Public Class frmListadosMovimientosMensualTotalesGenerales
   Inherits System.Windows.Forms.Form

#Region "METODOS PRIVADOS"

   ' ============================================================================
   '   CODIGO_EXPORTACION   
   ' ============================================================================
   Private Sub ExportarExcelAgrupadoSituacion()
      ' Nothing is exported, not even the total sheet, unless at least one situation is checked.
      If lvSituacion.CheckedItems.Count = 0 Then
         MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
         Exit Sub
      End If

      Dim ln As Integer
      Dim dtConceptos As New DataTable
      Dim dtPivot As DataTable

      dtPivot = New DataTable
      ' dtPivot is built once and reused for every sheet, with its rows cleared and refilled
      ' before each write. DataTable column lookup ignores case, so the lowercase names used below
      ' and the "campo" values in dtColumnasXLSX both reach these columns.
      dtPivot.Columns.Add("ORDEN", GetType(System.Int32))
      dtPivot.Columns.Add("CODIGO", GetType(System.Int32))
      dtPivot.Columns.Add("DESCRIPCION", GetType(System.String))
      dtPivot.Columns.Add("CANTIDAD", GetType(System.Decimal))
      dtPivot.Columns.Add("REMUNERATIVO", GetType(System.Decimal))
      dtPivot.Columns.Add("SAC", GetType(System.Decimal))
      dtPivot.Columns.Add("NO_REMUNERATIVO", GetType(System.Decimal))
      dtPivot.Columns.Add("ASIGNACION_FAMILIAR", GetType(System.Decimal))
      dtPivot.Columns.Add("RETENCION", GetType(System.Decimal))
      dtPivot.Columns.Add("CONTRIBUCION", GetType(System.Decimal))
      dtPivot.Columns.Add("PROVISION_SAC", GetType(System.Decimal))
      ' Rows are written through DefaultView, so this sort on ORDEN, not insertion order, sets the
      ' row order on every sheet.
      dtPivot.DefaultView.Sort = "ORDEN"

      Dim bExito = True
      Dim sArchivo As String = ""

      ' The default file name ends in year-month-settlement taken from the period, and Format pads
      ' the parts, so month 3 becomes "03" and the year always has four digits.
      sArchivo = "TOTALES GENERALES AGRUPADO POR SITUACION DE REVISTA " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & GetLiquidacionPeriodo(txtPeriodo.Text)
      SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
      SaveDlg.DefaultExt = "XLSX"
      SaveDlg.FileName = sArchivo
      SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

      ' Cancelling the dialog leaves the method before Excel is started or any query runs.
      If SaveDlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
         sArchivo = SaveDlg.FileName

         Me.Cursor = Cursors.WaitCursor

         Dim oXls As Excel.Application
         ' This Excel instance is never shown, and it is closed and quit only at the end, after
         ' the save attempt.
         oXls = New Excel.Application
         Dim oWb As Excel.Workbook = oXls.Workbooks.Add()


         Me.Cursor = Cursors.WaitCursor

         Dim oSheet As Excel.Worksheet
         ' One sheet per checked item, in CheckedItems order. Each sheet gets the same layout:
         ' organization data in rows 1-3, titles in rows 5-8, column captions in row 9 and data
         ' from row 10.
         For nSituacion As Integer = 0 To lvSituacion.CheckedItems.Count - 1
            Dim oRow As ListViewItem = lvSituacion.CheckedItems(nSituacion)

            ' A new workbook already holds a number of sheets set by Excel's options. Those are
            ' reused first, and only then is a sheet added after the previous one. Worksheets is
            ' 1-based, so index nSituacion is the sheet before this one.
            If oWb.Worksheets.Count >= (nSituacion + 1) Then
                  oSheet = CType(oWb.Worksheets(nSituacion + 1), Excel.Worksheet)
            Else
                  oSheet = oWb.Worksheets.Add(System.Reflection.Missing.Value, oWb.Worksheets(nSituacion), System.Reflection.Missing.Value, System.Reflection.Missing.Value)
            End If

            ' The sheet name comes from the item's third column and must be unique within the
            ' workbook; Excel raises an error when a sheet name is repeated.
            oSheet.Name = oRow.SubItems.Item(2).Text

            oSheet.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE()
            oSheet.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION()
            ' A leading apostrophe makes Excel store the value as text, so it keeps its exact
            ' characters instead of being read as a number.
            oSheet.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT()

            oSheet.Cells(5, 1) = "TOTALES GENERALES"
            oSheet.Range(oSheet.Cells(5, 1), oSheet.Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            oSheet.Cells(6, 1) = "AGRUPADO POR SITUACION DE REVISTA"
            oSheet.Range(oSheet.Cells(6, 1), oSheet.Cells(6, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            oSheet.Cells(7, 1) = "PERIODO: " & txtPeriodo.Text & " - " &  oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oLIQUIDACIONES.SELECT_GRUPO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
            oSheet.Range(oSheet.Cells(7, 1), oSheet.Cells(7, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            ' The item's second column holds the situation code, which is shown here and also
            ' bound to @CODIGO_SITUACION in the query below.
            oSheet.Cells(8, 1) = "SITUACION: " & oRow.SubItems.Item(1).Text & " - " & oSITUACIONES_REVISTA.SELECT_SITUACIONES_REVISTA_DESCRIPCION(oRow.SubItems.Item(1).Text)
            oSheet.Range(oSheet.Cells(8, 1), oSheet.Cells(8, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            ln = 9
            ' dtColumnasXLSX drives the grid: each of its rows becomes one sheet column, in row
            ' order, captioned by its "leyenda" value.
            For i As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
               oSheet.Cells(ln, i + 1) = dtColumnasXLSX.Rows(i).Item("leyenda")
            Next
            ' The caption row gets a line above and below it, across exactly as many columns as
            ' dtColumnasXLSX has rows.
            With oSheet.Range(oSheet.Cells(ln, 1), oSheet.Cells(ln, dtColumnasXLSX.Rows.Count))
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

            ' dtConceptos is reused across sheets and Fill appends rows, so clearing it keeps one
            ' situation's sums from piling onto the next. Its columns come from the first Fill.
            dtConceptos.Rows.Clear()
            Using dbConn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
               dbConn.Open()
                  ' Sums quantity and amount per concept code and type for the period's year and
                  ' month and this situation, keeping types up to 9. A code that appears under two
                  ' types yields two rows.
                  Using Cta As New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = @CODIGO_SITUACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO", dbConn)
                     Cta.SelectCommand.Parameters.AddWithValue("@CODIGO_SITUACION", oRow.SubItems.Item(1).Text)
                     Cta.Fill(dtConceptos)
                  End Using
            End Using

            dtPivot.Rows.Clear()
            ' Each summed row becomes one pivot row. The quantity always goes to CANTIDAD, and the
            ' amount goes to the single amount column chosen by type while the rest stay at zero.
            For Each RowConcepto As DataRow In dtConceptos.Rows
               Dim RowPivot As DataRow = dtPivot.NewRow
               RowPivot("codigo") = RowConcepto("codigo")
               RowPivot("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(RowConcepto("codigo"))
               RowPivot("cantidad") = RowConcepto("suma_cantidad")
               RowPivot("remunerativo") = 0
               RowPivot("sac") = 0
               RowPivot("no_remunerativo") = 0
               RowPivot("asignacion_familiar") = 0
               RowPivot("retencion") = 0
               RowPivot("contribucion") = 0
               RowPivot("provision_sac") = 0
               ' ORDEN puts the type above the code. For type 3 and code 45 it is 30000045, which
               ' sorts after every type-2 row and before every type-4 row as long as codes stay
               ' below 10000000. With types capped at 9 by the query, the product fits in Int32.
               RowPivot("orden") = 10000000 * CInt(RowConcepto("tipo")) + CLng(RowConcepto("codigo"))

               ' A type that matches none of these cases still yields a row with its description
               ' and quantity, but all its amount columns stay zero.
               Select Case CUShort(RowConcepto("tipo"))
                  Case enumTIPO_CONCEPTO.REMUNERATIVOS_CANTIDAD
                        RowPivot("remunerativo") = RowConcepto("suma_monto")

                  Case enumTIPO_CONCEPTO.DESCUENTOS
                        ' Discounts share the remunerative column with their sign flipped, so a
                        ' summed discount of 150 shows as -150 beside the positive remunerative
                        ' amounts.
                        RowPivot("remunerativo") = -CDec(RowConcepto("suma_monto"))

                  Case enumTIPO_CONCEPTO.SAC
                        RowPivot("sac") = RowConcepto("suma_monto")

                  ' This type and the next one both land in the same non-remunerative column.
                  Case enumTIPO_CONCEPTO.NO_REMUNERATIVOS
                        RowPivot("no_remunerativo") = RowConcepto("suma_monto")

                  Case enumTIPO_CONCEPTO.NO_REMUNERATIVOS_CANTIDAD
                        RowPivot("no_remunerativo") = RowConcepto("suma_monto")

                  Case enumTIPO_CONCEPTO.ASIGNACIONES_FAMILIARES
                        RowPivot("asignacion_familiar") = RowConcepto("suma_monto")

                  Case enumTIPO_CONCEPTO.RETENCIONES
                        RowPivot("retencion") = RowConcepto("suma_monto")

                  Case enumTIPO_CONCEPTO.CONTRIBUCIONES
                        RowPivot("contribucion") = RowConcepto("suma_monto")

                  Case enumTIPO_CONCEPTO.PROVISION_SAC
                        RowPivot("provision_sac") = RowConcepto("suma_monto")
               End Select
               dtPivot.Rows.Add(RowPivot)
            Next

            ' Escribir lineas
            For i As Integer = 0 To dtPivot.Rows.Count - 1
               For j As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                  oSheet.Cells(ln + 1 + i, j + 1) = dtPivot.DefaultView(i).Item(dtColumnasXLSX.Rows(j).Item("campo").ToString)
               Next
            Next

            ' Formato NumberFormat
            For x As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
               ' An empty "formato" leaves the column in Excel's default format. Otherwise the
               ' format covers only the data rows, ln+1 through ln+Count.
               If dtColumnasXLSX.Rows(x).Item("formato").ToString <> "" Then
                  oSheet.Range(oSheet.Cells(ln + 1, x + 1), oSheet.Cells(ln + dtPivot.Rows.Count, x + 1)).NumberFormat = dtColumnasXLSX.Rows(x).Item("formato").ToString
               End If
            Next

            ' Formato Alineado
            For x As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
               ' Only the exact text "DERECHA" right-aligns a column, from its caption down to the
               ' last data row.
               If dtColumnasXLSX.Rows(x).Item("alineado").ToString = "DERECHA" Then
                  oSheet.Range(oSheet.Cells(ln, x + 1), oSheet.Cells(ln + dtPivot.Rows.Count, x + 1)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
               End If
            Next

            ' Cierra matriz
            With oSheet.Range(oSheet.Cells(ln + dtPivot.Rows.Count, 1), oSheet.Cells(ln + dtPivot.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
               .LineStyle = Excel.XlLineStyle.xlContinuous
               .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            ' The range starts at the caption row, so widths fit captions and data but not the
            ' titles in the rows above.
            oSheet.Range(oSheet.Cells(ln, 1), oSheet.Cells(ln + dtPivot.Rows.Count, oSheet.Columns.Count)).Columns.AutoFit()
         Next

         ' The total sheet goes right after the last situation sheet. It reuses a still-unused
         ' default sheet first, by the same rule as inside the loop.
         If oWb.Worksheets.Count >= (lvSituacion.CheckedItems.Count + 1) Then
            oSheet = CType(oWb.Worksheets(lvSituacion.CheckedItems.Count + 1), Excel.Worksheet)
         Else
            oSheet = oWb.Worksheets.Add(System.Reflection.Missing.Value, oWb.Worksheets(lvSituacion.CheckedItems.Count), System.Reflection.Missing.Value, System.Reflection.Missing.Value)
         End If

         oSheet.Name = "TOTAL GENERAL"

         oSheet.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE()
         oSheet.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION()
         oSheet.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT()

         oSheet.Cells(5, 1) = "TOTALES GENERALES"
         oSheet.Range(oSheet.Cells(5, 1), oSheet.Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

         ' This sheet has no subtitle in row 6 and no situation line, so the captions move up to
         ' row 8 and the data starts at row 9.
         oSheet.Cells(7, 1) = "PERIODO: " & txtPeriodo.Text & " - " &  oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oLIQUIDACIONES.SELECT_GRUPO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))

         ln = 8
         For i As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
            oSheet.Cells(ln, i + 1) = dtColumnasXLSX.Rows(i).Item("leyenda")
         Next
         With oSheet.Range(oSheet.Cells(ln, 1), oSheet.Cells(ln, dtColumnasXLSX.Rows.Count))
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

         Dim sCriterio As String = ""
         Dim lstSituaciones As New List(Of String)
         ' When every item is checked, no situation condition is added and the totals cover the
         ' whole period. Otherwise an OR group limits them to the checked codes.
         If lvSituacion.CheckedItems.Count <> lvSituacion.Items.Count Then
            sCriterio = "("
            For Each oRow As ListViewItem In lvSituacion.CheckedItems
               ' The parameter number is taken from the list count before the code is added, so
               ' @SITUACION0, @SITUACION1 and so on match the list indexes bound below. With two
               ' items the loop leaves "(... = @SITUACION0 OR ... = @SITUACION1 OR ". Cutting the
               ' last four characters, " OR ", and appending ")" closes the group.
               sCriterio &= "LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = @SITUACION" & lstSituaciones.Count & " OR "
               lstSituaciones.Add(oRow.SubItems.Item(1).Text)
            Next
            sCriterio = Strings.Left(sCriterio, sCriterio.Length - 4) & ")"
         End If

         Dim SQL As String = ""
         ' The two statements differ only in the situation condition. Their grouping and type
         ' limit match the per-sheet query, so the totals line up with the sheets.
         If sCriterio <> "" Then
            SQL = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND (" & sCriterio & ") AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
         Else
            SQL = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
         End If

         dtConceptos.Rows.Clear()
         Using dbConn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            dbConn.Open()
                Using Cta As New SqlDataAdapter(SQL, dbConn)
                    ' Binds one value for each placeholder. With no condition the list is empty
                    ' and nothing is bound.
                    For nParam As Integer = 0 To lstSituaciones.Count - 1
                        Cta.SelectCommand.Parameters.AddWithValue("@SITUACION" & nParam, lstSituaciones(nParam))
                    Next
                    Cta.Fill(dtConceptos)
                End Using
            End Using

        ' This pivot repeats the per-situation one and must stay in step with it, so that the
        ' total sheet's columns mean the same as the other sheets'.
        dtPivot.Rows.Clear()
        For Each RowConcepto As DataRow In dtConceptos.Rows
            Dim RowPivot As DataRow = dtPivot.NewRow
            RowPivot("codigo") = RowConcepto("codigo")
            RowPivot("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(RowConcepto("codigo"))
            RowPivot("cantidad") = RowConcepto("suma_cantidad")
            RowPivot("remunerativo") = 0
            RowPivot("sac") = 0
            RowPivot("no_remunerativo") = 0
            RowPivot("asignacion_familiar") = 0
            RowPivot("retencion") = 0
            RowPivot("contribucion") = 0
            RowPivot("provision_sac") = 0
            ' The same ORDEN packing as on the situation sheets, so the total rows sort by type,
            ' then code.
            RowPivot("orden") = 10000000 * CInt(RowConcepto("tipo")) + CLng(RowConcepto("codigo"))

                Select Case CUShort(RowConcepto("tipo"))
                    Case enumTIPO_CONCEPTO.REMUNERATIVOS_CANTIDAD
                        RowPivot("remunerativo") = RowConcepto("suma_monto")

                Case enumTIPO_CONCEPTO.DESCUENTOS
                    ' The sign flip matches the situation sheets, so discounts reduce the
                    ' remunerative total here too.
                    RowPivot("remunerativo") = -CDec(RowConcepto("suma_monto"))

                Case enumTIPO_CONCEPTO.SAC
                    RowPivot("sac") = RowConcepto("suma_monto")

                Case enumTIPO_CONCEPTO.NO_REMUNERATIVOS
                    RowPivot("no_remunerativo") = RowConcepto("suma_monto")

                Case enumTIPO_CONCEPTO.NO_REMUNERATIVOS_CANTIDAD
                    RowPivot("no_remunerativo") = RowConcepto("suma_monto")

                Case enumTIPO_CONCEPTO.ASIGNACIONES_FAMILIARES
                    RowPivot("asignacion_familiar") = RowConcepto("suma_monto")

                Case enumTIPO_CONCEPTO.RETENCIONES
                    RowPivot("retencion") = RowConcepto("suma_monto")

                Case enumTIPO_CONCEPTO.CONTRIBUCIONES
                    RowPivot("contribucion") = RowConcepto("suma_monto")

                Case enumTIPO_CONCEPTO.PROVISION_SAC
                    RowPivot("provision_sac") = RowConcepto("suma_monto")
            End Select
            dtPivot.Rows.Add(RowPivot)
        Next

        ' Escribir lineas
        For i As Integer = 0 To dtPivot.Rows.Count - 1
            For j As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                ' The data rows start at row 9 here because ln is 8 on this sheet.
                oSheet.Cells(ln + 1 + i, j + 1) = dtPivot.DefaultView(i).Item(dtColumnasXLSX.Rows(j).Item("campo").ToString)
            Next
        Next

        ' Formato NumberFormat
        For x As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
            ' As on the other sheets, a format covers only the data rows below the captions.
            If dtColumnasXLSX.Rows(x).Item("formato").ToString <> "" Then
                oSheet.Range(oSheet.Cells(ln + 1, x + 1), oSheet.Cells(ln + dtPivot.Rows.Count, x + 1)).NumberFormat = dtColumnasXLSX.Rows(x).Item("formato").ToString
            End If
        Next

        ' Formato Alineado
        For x As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
            If dtColumnasXLSX.Rows(x).Item("alineado").ToString = "DERECHA" Then
                oSheet.Range(oSheet.Cells(ln, x + 1), oSheet.Cells(ln + dtPivot.Rows.Count, x + 1)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
            End If
        Next

        ' Cierra matriz
        With oSheet.Range(oSheet.Cells(ln + dtPivot.Rows.Count, 1), oSheet.Cells(ln + dtPivot.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
            .LineStyle = Excel.XlLineStyle.xlContinuous
            .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
        End With

        ' Fits the column widths of the total sheet to its captions and data.
        oSheet.Range(oSheet.Cells(ln, 1), oSheet.Cells(ln + dtPivot.Rows.Count, oSheet.Columns.Count)).Columns.AutoFit()

        ' The cursor is restored before the save, so any error message appears with the normal
        ' cursor.
        Me.Cursor = Cursors.Default

        Try
            ' A failed save is reported to the user and only clears bExito; the code below still
            ' runs.
            oWb.SaveAs(sArchivo)
            bExito = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bExito = False
        End Try

        ' The workbook is closed and Excel quits whether or not the save worked.
        oWb.Close()
        oXls.Quit()
        oXls = Nothing

        ' This message appears even after a failed save; only opening the file depends on bExito.
        MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        If bExito = True Then
            AbrirArchivo(sArchivo)
        End If
      End If
    End Sub

#End Region

End Class
