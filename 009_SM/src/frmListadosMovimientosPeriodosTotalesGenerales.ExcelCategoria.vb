' Exports payroll concept totals for a chosen period range to an Excel workbook, with one sheet
' per checked category in lvCategorias and a final sheet covering all of them together. For each
' sheet it sums concept quantities and amounts in SQL Server, grouped by concept code and type. It
' moves each amount into the column for its type and sorts the rows by type, then code. The rows
' of dtColumnasXLSX decide which columns are written and in what order, with their header text,
' number format and alignment. The Excel instance is quit on any failure, and the file is saved
' only after every sheet is built.
Imports System.Data.SqlClient
Imports BrimeLin

Partial Public Class frmListadosMovimientosPeriodosTotalesGenerales
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Builds the whole workbook in memory through Excel interop, then asks for no more input
	''' except when saving fails. The period text boxes are read both as typed and through the
	''' BrimeLin year and month helpers.
	''' </summary>
	Private Sub ExportarExcelAgrupadoCategoria()
		' Without a checked category there would be no category sheet to build, so the export
		' stops before any dialog or Excel instance is opened.
		If lvCategorias.CheckedItems.Count = 0 Then
			MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		Dim iFila As Integer
		Dim dt As New DataTable
		Dim dtOrdenado As New DataTable
		' The column names are upper case here but written in lower case further down; both refer
		' to the same columns because DataTable column lookup ignores case.
		dtOrdenado.Columns.Add("ORDEN", GetType(Integer))
		dtOrdenado.Columns.Add("CODIGO", GetType(Integer))
		dtOrdenado.Columns.Add("DESCRIPCION", GetType(String))
		dtOrdenado.Columns.Add("CANTIDAD", GetType(Decimal))
		dtOrdenado.Columns.Add("REMUNERATIVO", GetType(Decimal))
		dtOrdenado.Columns.Add("SAC", GetType(Decimal))
		dtOrdenado.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
		dtOrdenado.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
		dtOrdenado.Columns.Add("DESCUENTOS", GetType(Decimal))
		dtOrdenado.Columns.Add("RETENCION", GetType(Decimal))
		dtOrdenado.Columns.Add("CONTRIBUCION", GetType(Decimal))
		dtOrdenado.Columns.Add("PROVISION_SAC", GetType(Decimal))
		Dim bApertura As Boolean = True
		Dim sNombreArchivo As String = ""

		' Suggested file name, for example "... DESDE 2023-01 - HASTA 2023-06". The year is padded
		' to four digits and the month to two.
		sNombreArchivo = "TOTALES GENERALES AGRUPADO POR CATEGORIA DESDE " & Format(BrimeLin.GetAnioPeriodo(txtDesde.Text), "0000") & "-" & Format(BrimeLin.GetMesPeriodo(txtDesde.Text), "00") & " - HASTA " & Format(BrimeLin.GetAnioPeriodo(txtHasta.Text), "0000") & "-" & Format(BrimeLin.GetMesPeriodo(txtHasta.Text), "00")

		SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
		SaveDlg.DefaultExt = "XLSX"
		SaveDlg.FileName = sNombreArchivo
		SaveDlg.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
		' Cancelling returns before Excel is started, so there is nothing to release.
		If SaveDlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

		sNombreArchivo = SaveDlg.FileName
		Cursor = Cursors.WaitCursor

		' The application object is created outside the Try, so the Catch below can always call
		' Quit on it.
		Dim app As New Microsoft.Office.Interop.Excel.Application
		Dim wb As Microsoft.Office.Interop.Excel.Workbook = Nothing
		Dim ws As Microsoft.Office.Interop.Excel.Worksheet
		Try
		wb = app.Workbooks.Add

		Cursor = Cursors.WaitCursor

		' Sheets are matched by 1-based position. Sheets that a new workbook already has are
		' reused, and any further sheet is added after the previous one. With one default sheet,
		' index 0 reuses sheet 1 and index 1 adds a sheet after sheet 1.
		For iIndice As Integer = 0 To lvCategorias.CheckedItems.Count - 1
			Dim t As ListViewItem = lvCategorias.CheckedItems(iIndice)
			If wb.Worksheets.Count >= iIndice + 1 Then
				ws = wb.Worksheets(iIndice + 1)
			Else
				ws = wb.Worksheets.Add(, wb.Worksheets(iIndice))
			End If

			' Excel raises an error if it rejects this name, for instance when it repeats another
			' sheet's name. That error reaches the outer Catch, which closes the workbook without
			' saving.
			ws.Name = t.SubItems(2).Text

			ws.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE()
			ws.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION()
			' The leading apostrophe makes Excel keep the value as literal text instead of parsing
			' it as a number or a date.
			ws.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT()

			ws.Cells(5, 1) = "TOTALES GENERALES"
			ws.Range(ws.Cells(5, 1), ws.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

			ws.Cells(6, 1) = "AGRUPADO POR CATEGORIA"
			ws.Range(ws.Cells(6, 1), ws.Cells(6, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

			ws.Cells(7, 1) = "PERIODO DESDE: " & Format(BrimeLin.GetAnioPeriodo(txtDesde.Text), "0000") & "-" & Format(BrimeLin.GetMesPeriodo(txtDesde.Text), "00") & " - HASTA: " & Format(BrimeLin.GetAnioPeriodo(txtHasta.Text), "0000") & "-" & Format(BrimeLin.GetMesPeriodo(txtHasta.Text), "00")
			ws.Range(ws.Cells(7, 1), ws.Cells(7, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

			' CShort fails on a category code that is not numeric, and that failure aborts the
			' whole export through the outer Catch.
			ws.Cells(8, 1) = "CATEGORIA: " & t.SubItems(1).Text & " - " & oCATEGORIAS.SELECT_DESCRIPCION(CShort(t.SubItems(1).Text))
			ws.Range(ws.Cells(8, 1), ws.Cells(8, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

			' Row 9 is the header row, so data rows start at row 10. Each dtColumnasXLSX row
			' supplies "leyenda" as the header text here; its "campo" later names the dtOrdenado
			' column to copy.
			iFila = 9
			For iColumna As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
				ws.Cells(iFila, iColumna + 1) = dtColumnasXLSX.Rows(iColumna)("leyenda")
			Next
			With ws.Range(ws.Cells(iFila, 1), ws.Cells(iFila, dtColumnasXLSX.Rows.Count))
				.VerticalAlignment = Global.Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
				With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
					.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
					.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
				End With
				With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
					.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
					.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
				End With
			End With

			' dt is shared by every sheet. Clearing only its rows keeps the schema from the first
			' Fill, so the next Fill appends into the same columns.
			dt.Rows.Clear()
			' Read existing recordsets
			Using connection As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
				connection.Open()
				' Each receipt's period is rebuilt as text like "2023/03" and compared with the
				' text boxes as strings. The order is correct only when the text boxes use the
				' same four-digit year, slash and two-digit month form. A code that occurs under
				' two types produces two separate rows.
				Using oCommand As SqlDataAdapter = New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) >= @Desde AND LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) <= @Hasta AND LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA = @Categoria AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO", connection)
					oCommand.SelectCommand.Parameters.AddWithValue("@Desde", txtDesde.Text)
					oCommand.SelectCommand.Parameters.AddWithValue("@Hasta", txtHasta.Text)
					' The category code goes in as text, and SQL Server converts it to
					' CODIGO_CATEGORIA's type when comparing.
					oCommand.SelectCommand.Parameters.AddWithValue("@Categoria", t.SubItems(1).Text)
					oCommand.Fill(dt)
				End Using
			End Using
			' Each summed row becomes one output row. Every amount column starts at zero and only
			' the column chosen by the type receives the sum; PROVISION_SAC is always left at zero
			' in this method.
			dtOrdenado.Rows.Clear()
			For Each drConcepto As DataRow In dt.Rows
				Dim drOrdenado As DataRow = dtOrdenado.NewRow
				drOrdenado("codigo") = drConcepto("codigo")
				drOrdenado("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(CInt(drConcepto("codigo")))
				drOrdenado("cantidad") = drConcepto("suma_cantidad")
				drOrdenado("remunerativo") = 0
				drOrdenado("sac") = 0
				drOrdenado("no_remunerativo") = 0
				drOrdenado("asignacion_familiar") = 0
				drOrdenado("descuentos") = 0
				drOrdenado("retencion") = 0
				drOrdenado("contribucion") = 0
				drOrdenado("provision_sac") = 0

				' The sort key puts the type in the high digits, so rows sort by type and then by
				' code while codes stay below 10,000,000. For example, type 2 with code 150 gives
				' 20,000,150, which sorts after every type-1 row. With types at most 9 the key
				' fits in an Integer.
				drOrdenado("orden") = 10000000 * CInt(drConcepto("tipo")) + CLng(drConcepto("codigo"))

				' Type 2 amounts are stored with their sign reversed, so they reduce the
				' remunerative column; every other type keeps its sum as returned. A type of 0
				' matches no case and leaves all amount columns at zero.
				Select Case CUShort(drConcepto("tipo"))
					Case 1 ' REMUNERATIVO
						drOrdenado("remunerativo") = drConcepto("suma_monto")
					Case 2 ' DESCUENTO REMUNERATIVO
						drOrdenado("remunerativo") = -CDec(drConcepto("suma_monto"))
					Case 3 ' SAC
						drOrdenado("sac") = drConcepto("suma_monto")
					Case 4 ' NO REMUNERATIVO
						drOrdenado("no_remunerativo") = drConcepto("suma_monto")
					Case 5 ' DESCUENTO NO REMUNERATIVO
						drOrdenado("no_remunerativo") = drConcepto("suma_monto")
					Case 6 ' ASIGNACION FAMILIAR
						drOrdenado("asignacion_familiar") = drConcepto("suma_monto")
					Case 7 ' DESCUENTO
						drOrdenado("descuentos") = drConcepto("suma_monto")
					Case 8 ' RETENCION
						drOrdenado("retencion") = drConcepto("suma_monto")
					Case 9 ' CONTRIBUCION
						drOrdenado("contribucion") = drConcepto("suma_monto")
				End Select
				dtOrdenado.Rows.Add(drOrdenado)
			Next

			Dim orows() As DataRow
			' An empty filter returns every row, and the sort string orders them by ORDEN
			' ascending without changing dtOrdenado itself.
			orows = dtOrdenado.Select("", "ORDEN")
			For iFilaRev As Integer = 0 To orows.Count - 1
				For iColumna As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
					' Cells are filled row by row and column by column, with the value looked up
					' through the dtColumnasXLSX "campo" name.
					ws.Cells(iFila + iFilaRev + 1, iColumna + 1) = orows(iFilaRev).Item(dtColumnasXLSX.Rows(iColumna)("campo").ToString)
				Next
			Next

			For iColumna As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
				If dtColumnasXLSX.Rows(iColumna)("formato").ToString <> "" Then
					' A format is applied only where "formato" is not blank. It covers the data
					' rows from the row below the header to the last written row.
					ws.Range(ws.Cells(iFila + 1, iColumna + 1), ws.Cells(iFila + dtOrdenado.Rows.Count, iColumna + 1)).NumberFormat = dtColumnasXLSX.Rows(iColumna)("formato").ToString()
				End If
			Next

			For iColumna As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
				' Only the literal "DERECHA" right-aligns a column, and the alignment includes
				' that column's header cell.
				If dtColumnasXLSX.Rows(iColumna)("alineado").ToString() = "DERECHA" Then
					ws.Range(ws.Cells(iFila, iColumna + 1), ws.Cells(iFila + dtOrdenado.Rows.Count, iColumna + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
				End If
			Next
			' Draws a rule under the last data row. When there are no rows, that row is the header
			' row itself.
			With ws.Range(ws.Cells(iFila + dtOrdenado.Rows.Count, 1), ws.Cells(iFila + dtOrdenado.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
				.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
				.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
			End With
			' AutoFit runs over every sheet column from the header to the last data row, so unused
			' columns are measured as well.
			ws.Range(ws.Cells(iFila, 1), ws.Cells(iFila + dtOrdenado.Rows.Count, ws.Columns.Count)).Columns.AutoFit()
		Next
		' The summary sheet takes the position after the last category sheet, chosen the same way
		' as the category sheets.
		If wb.Worksheets.Count >= lvCategorias.CheckedItems.Count + 1 Then
			ws = wb.Worksheets(lvCategorias.CheckedItems.Count + 1)
		Else
			ws = wb.Worksheets.Add(, wb.Worksheets(lvCategorias.CheckedItems.Count))
		End If
		ws.Name = "TOTAL GENERAL"

		ws.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE()
		ws.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION()
		ws.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT()

		ws.Cells(5, 1) = "TOTALES GENERALES"
		ws.Range(ws.Cells(5, 1), ws.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

		' Unlike the category sheets, the period is shown here exactly as typed in the text boxes.
		ws.Cells(7, 1) = "PERIODO DESDE:" & txtDesde.Text & " - HASTA: " & txtHasta.Text

		' This sheet has no category line, so its header sits on row 8 and its data starts on row
		' 9.
		iFila = 8
		For iColumna As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
			ws.Cells(iFila, iColumna + 1) = dtColumnasXLSX.Rows(iColumna)("leyenda")
		Next

		With ws.Range(ws.Cells(iFila, 1), ws.Cells(iFila, dtColumnasXLSX.Rows.Count))
			.VerticalAlignment = Global.Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
			With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
				.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
				.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
			End With
			With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
				.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
				.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
			End With
		End With

		Dim sFilt As String = ""
		' A category condition is added only when some listed category is unchecked; with all
		' checked, every receipt in the period counts. Three checked items give "(... =
		' @Categoria0 OR ... = @Categoria1 OR ... = @Categoria2)". Left drops the trailing " OR ".
		If lvCategorias.CheckedItems.Count <> lvCategorias.Items.Count Then
			sFilt = "("
			Dim iCategoria As Integer = 0
			For Each i As ListViewItem In lvCategorias.CheckedItems
				sFilt = sFilt & "LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA = @Categoria" & iCategoria & " OR "
				iCategoria += 1
			Next
			sFilt = Microsoft.VisualBasic.Left(sFilt, sFilt.Length - 4) & ")"
		End If

		Dim sSQL As String = ""
		If sFilt <> "" Then
			sSQL = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) >= @Desde AND LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) <= @Hasta AND (" & sFilt & ")" & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
		Else
			sSQL = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) >= @Desde AND LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) <= @Hasta AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
		End If

		dt.Rows.Clear()
		' Read existing recordsets
		Using connection As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
			connection.Open()
			Using oCommand As SqlDataAdapter = New SqlDataAdapter(sSQL, connection)
				oCommand.SelectCommand.Parameters.AddWithValue("@Desde", txtDesde.Text)
				oCommand.SelectCommand.Parameters.AddWithValue("@Hasta", txtHasta.Text)
				If sFilt <> "" Then
					' Parameters are numbered in the same CheckedItems order used to build sFilt,
					' so each @CategoriaN placeholder receives the matching code.
					For iParametro As Integer = 0 To lvCategorias.CheckedItems.Count - 1
						oCommand.SelectCommand.Parameters.AddWithValue("@Categoria" & iParametro, lvCategorias.CheckedItems(iParametro).SubItems(1).Text)
					Next
				End If
				oCommand.Fill(dt)
			End Using
		End Using
		' Same conversion, sort key and type-to-column rules as for each category sheet, now
		' applied to the combined totals.
		dtOrdenado.Rows.Clear()
		For Each drConcepto As DataRow In dt.Rows
			Dim drOrdenado As DataRow = dtOrdenado.NewRow
			drOrdenado("codigo") = drConcepto("codigo")
			drOrdenado("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(CInt(drConcepto("codigo")))
			drOrdenado("cantidad") = drConcepto("suma_cantidad")
			drOrdenado("remunerativo") = 0
			drOrdenado("sac") = 0
			drOrdenado("no_remunerativo") = 0
			drOrdenado("asignacion_familiar") = 0
			drOrdenado("descuentos") = 0
			drOrdenado("retencion") = 0
			drOrdenado("contribucion") = 0
			drOrdenado("provision_sac") = 0

			drOrdenado("orden") = 10000000 * CInt(drConcepto("tipo")) + CLng(drConcepto("codigo"))

			Select Case CUShort(drConcepto("tipo"))
				Case 1 ' REMUNERATIVO
					drOrdenado("remunerativo") = drConcepto("suma_monto")
				Case 2 ' DESCUENTO REMUNERATIVO
					drOrdenado("remunerativo") = -CDec(drConcepto("suma_monto"))
				Case 3 ' SAC
					drOrdenado("sac") = drConcepto("suma_monto")
				Case 4 ' NO REMUNERATIVO
					drOrdenado("no_remunerativo") = drConcepto("suma_monto")
				Case 5 ' DESCUENTO NO REMUNERATIVO
					drOrdenado("no_remunerativo") = drConcepto("suma_monto")
				Case 6 ' ASIGNACION FAMILIAR
					drOrdenado("asignacion_familiar") = drConcepto("suma_monto")
				Case 7 ' DESCUENTO
					drOrdenado("descuentos") = drConcepto("suma_monto")
				Case 8 ' RETENCION
					drOrdenado("retencion") = drConcepto("suma_monto")
				Case 9 ' CONTRIBUCION
					drOrdenado("contribucion") = drConcepto("suma_monto")
			End Select
			dtOrdenado.Rows.Add(drOrdenado)
		Next

		Dim rows() As DataRow
		rows = dtOrdenado.Select("", "ORDEN")
		For iFilaRev As Integer = 0 To rows.Count - 1
			For iColumna As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
				ws.Cells(iFila + iFilaRev + 1, iColumna + 1) = rows(iFilaRev).Item(dtColumnasXLSX.Rows(iColumna)("campo").ToString)
			Next
		Next

		For iColumna As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
			If dtColumnasXLSX.Rows(iColumna)("formato").ToString <> "" Then
				ws.Range(ws.Cells(iFila + 1, iColumna + 1), ws.Cells(iFila + dtOrdenado.Rows.Count, iColumna + 1)).NumberFormat = dtColumnasXLSX.Rows(iColumna)("formato").ToString()
			End If
		Next

		For iColumna As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
			If dtColumnasXLSX.Rows(iColumna)("alineado").ToString() = "DERECHA" Then
				ws.Range(ws.Cells(iFila, iColumna + 1), ws.Cells(iFila + dtOrdenado.Rows.Count, iColumna + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
			End If
		Next
		With ws.Range(ws.Cells(iFila + dtOrdenado.Rows.Count, 1), ws.Cells(iFila + dtOrdenado.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
			.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
			.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
		End With
		ws.Range(ws.Cells(iFila, 1), ws.Cells(iFila + dtOrdenado.Rows.Count, ws.Columns.Count)).Columns.AutoFit()


		Catch
			' On any failure while building, the cursor is restored, the workbook is closed
			' unsaved and Excel is quit before the exception is rethrown to the caller.
			Cursor = Cursors.Default
			If wb IsNot Nothing Then wb.Close(False)
			app.Quit()
			app = Nothing
			Throw
		End Try

		Cursor = Cursors.Default

		' A failed save is reported to the user but not rethrown, and bApertura then stops the
		' file from being opened.
		Try
			wb.SaveAs(sNombreArchivo)
			bApertura = True
		Catch ex As Exception
			MessageBox.Show(ex.Message, "ATENCION", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
			bApertura = False
		End Try
		' Closing with False skips Excel's save prompt; the file was either written by SaveAs
		' already or cannot be saved at all.
		wb.Close(False)

		app.Quit()

		app = Nothing

		' This message appears even when the save failed.
		MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

		If bApertura Then
			' AbrirArchivo is called only when SaveAs succeeded.
			AbrirArchivo(sNombreArchivo)
		End If
	End Sub
End Class
