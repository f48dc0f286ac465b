' Exports monthly payroll concept totals to a new Excel workbook, with one sheet for each payroll
' sheet checked in lvPlanillas and then a final "TOTAL GENERAL" sheet. For each sheet, a SQL query
' sums CANTIDAD and MONTO per concept code and type. Each result row is reshaped into
' dtMovimientosFINAL so its amount lands in the column for its type. The rows are then written in
' ORDEN order, with dtColumnasXLSX supplying the field, heading, number format and alignment of
' every column. dtMovimientos and dtMovimientosFINAL are shared by all sheets and cleared before
' each one, and the file is opened afterwards only when SaveAs succeeded.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports BrimeLin
Imports Microsoft.Office.Interop


Partial Public Class frmListadosMovimientosMensualTotalesGenerales
    Inherits System.Windows.Forms.Form

#Region "SUB EXPORTAR EXCEL AGRUPADO PLANILLA"
    ''' <summary>
    ''' Runs the whole export synchronously on the UI thread. It reads year, month and liquidation
    ''' from txtPeriodo.Text through GetAnioPeriodo, GetMesPeriodo and GetLiquidacionPeriodo, and it
    ''' reads dtColumnasXLSX through its campo, leyenda, formato and alineado columns, so both must
    ''' be filled before it is called.
    ''' </summary>
    Private Sub ExportarExcelAgrupadoPlanilla()

        ' With nothing checked there would be no sheet to build, so the user is told before any
        ' dialog opens or Excel starts, and the method returns.
        If lvPlanillas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim id As Integer

        ' Holds the raw grouped query result. Its columns (CODIGO, TIPO, SUMA_CANTIDAD,
        ' SUMA_MONTO) are created by the first Fill and reused by later fills, which is why only
        ' its Rows are cleared between sheets.
        Dim dtMovimientos As New DataTable
        ' One row per code and type pair, with the amount placed in one amount column and every
        ' other amount column at zero. The lowercase names used with DataRow below still find
        ' these uppercase columns because DataTable column lookup falls back to a case-insensitive
        ' match.
        Dim dtMovimientosFINAL As New DataTable

        Dim dr As DataRow

        dtMovimientosFINAL.Columns.Add("ORDEN", GetType(Integer))
        dtMovimientosFINAL.Columns.Add("CODIGO", GetType(Integer))
        dtMovimientosFINAL.Columns.Add("DESCRIPCION", GetType(String))
        dtMovimientosFINAL.Columns.Add("CANTIDAD", GetType(Decimal))
        dtMovimientosFINAL.Columns.Add("REMUNERATIVO", GetType(Decimal))
        dtMovimientosFINAL.Columns.Add("SAC", GetType(Decimal))
        dtMovimientosFINAL.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
        dtMovimientosFINAL.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
        dtMovimientosFINAL.Columns.Add("RETENCION", GetType(Decimal))
        dtMovimientosFINAL.Columns.Add("CONTRIBUCION", GetType(Decimal))
        dtMovimientosFINAL.Columns.Add("PROVISION_SAC", GetType(Decimal))
        ' The view stays sorted as rows are added, and the writing loops read through
        ' DefaultView(index), so the sheet lists rows grouped by type and then by code rather than
        ' in query order.
        dtMovimientosFINAL.DefaultView.Sort = "ORDEN"

        ' Set again in both branches of the SaveAs Try below, and it decides whether AbrirArchivo
        ' runs at the end.
        Dim ARCHIVO_GUARDADO As Boolean = True
        Dim ARCHIVO As String = ""

        '-----------------------------------------------------------------------------------------
        '0. DEFINO FILTRO EN ARCHIVO
        '-----------------------------------------------------------------------------------------
        ARCHIVO = "TOTALES GENERALES AGRUPADO POR PLANILLA " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00")

        'CARGO EL DIALOGO DE GUARDADO DEL ARCHIVO
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        ' The suggested name ends with the period as a four-digit year and a two-digit month, so a
        ' month of 3 is written as 03.
        SaveDlg.FileName = ARCHIVO
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        ' Cancelling returns before Excel is started, so there is no instance to close.
        If SaveDlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        ARCHIVO = SaveDlg.FileName

        Me.Cursor = Cursors.WaitCursor

        Dim oExcel As New Excel.Application
        Dim oBooK As Excel.Workbook
        Dim oSheet As Excel.Worksheet

        ' The new workbook may already contain several sheets, depending on the user's Excel
        ' settings, which is why the loops below reuse a sheet by index before adding one.
        oBooK = oExcel.Workbooks.Add

        ' This Try has no Catch. If building a sheet fails, the Finally still closes Excel, but
        ' the exception then leaves the method, so neither the completion message nor AbrirArchivo
        ' is reached.
        Try

        '-----------------------------------------------------------------------------------------
        '1. PLANILLAS AGRUPADAS
        '-----------------------------------------------------------------------------------------
        Me.Cursor = Cursors.WaitCursor

        ' Checked item i goes to sheet i+1, which is named after that number; for example, the
        ' third checked planilla is written to sheet 3, named "3".
        For i As Integer = 0 To lvPlanillas.CheckedItems.Count - 1

            Dim lvi As ListViewItem = lvPlanillas.CheckedItems(i)

            'CREO LA HOJA
            If oBooK.Worksheets.Count() >= i + 1 Then
                ' Reuses a sheet that the new workbook already had.
                oSheet = oBooK.Worksheets(i + 1)
            Else
                ' Add's second argument is After, so the new sheet goes right after sheet i and
                ' the sheet order follows the checked order.
                oSheet = oBooK.Worksheets.Add(, oBooK.Worksheets(i))
            End If
            oSheet.Name = CStr(i + 1)

            With oSheet
                .Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE()
                .Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION()
                ' The leading apostrophe makes Excel store the identifier as text instead of
                ' converting it to a number.
                .Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT()
                .Cells(5, 1) = "TOTALES GENERALES"
                .Range(.Cells(5, 1), .Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                .Cells(6, 1) = "AGRUPADO POR PLANILLA"
                .Range(.Cells(6, 1), .Cells(6, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                ' Shows the period text followed by the description and the group that
                ' oLIQUIDACIONES returns for the year, month and liquidation parsed from that same
                ' text.
                .Cells(7, 1) = "PERIODO: " & txtPeriodo.Text & " - " & oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oLIQUIDACIONES.SELECT_GRUPO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
                .Range(.Cells(7, 1), .Cells(7, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                ' SubItems(2) is converted with CShort, so a non-numeric value there throws inside
                ' the Try and ends the export.
                .Cells(8, 1) = "AREA: " & lvi.SubItems(2).Text & " - " & oAREAS.SELECT_DESCRIPCION(CShort(lvi.SubItems(2).Text))
                .Range(.Cells(8, 1), .Cells(8, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                .Cells(10, 1) = "PLANILLA: " & lvi.SubItems(4).Text
                .Range(.Cells(10, 1), .Cells(10, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                ' Row 11 holds the column headings and data starts at row id+1; the header lines
                ' above occupy rows 1 to 10.
                id = 11
                ' One heading per dtColumnasXLSX row, in that table's order; the data, number
                ' format and alignment loops below use the same index, so column ic+1 always means
                ' the same definition.
                For ic As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                    .Cells(id, ic + 1) = dtColumnasXLSX.Rows(ic).Item("leyenda")
                Next

                ' Draws lines above and below the heading row, spanning only the columns defined
                ' in dtColumnasXLSX.
                With .Range(.Cells(id, 1), .Cells(id, dtColumnasXLSX.Rows.Count))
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

                '-----------------------------------------------------------------------------------------
                '2. CARGO DETALLES POR PLANILLA
                '-----------------------------------------------------------------------------------------
                dtMovimientos.Rows.Clear()

                Dim sSQL_Planillas As String = ""

                ' Grouping by CODIGO and TIPO yields one row per concept code and type. TIPO <= 9
                ' keeps to the types the Select Case below distinguishes, and the values are
                ' passed as parameters rather than joined into the text.
                sSQL_Planillas = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " & _
                                    "SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " & _
                                    "SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                                    "INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO " & _
                                    "AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES " & _
                                    "AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION " & _
                                    "AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                                    "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES " & _
                                    "AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @LIQUIDACION " & _
                                    "AND LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA = @NUMERO_PLANILLA AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " & _
                                    "GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"

                Using SQLconn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    SQLconn.Open()
                    Using cmd As New SqlCommand(sSQL_Planillas, SQLconn)
                        ' Year and month are converted to Integer, while liquidation and planilla
                        ' number are passed as the checked item's sub-item text.
                        cmd.Parameters.AddWithValue("@ANIO", CInt(GetAnioPeriodo(txtPeriodo.Text)))
                        cmd.Parameters.AddWithValue("@MES", CInt(GetMesPeriodo(txtPeriodo.Text)))
                        cmd.Parameters.AddWithValue("@LIQUIDACION", lvi.SubItems(1).Text)
                        cmd.Parameters.AddWithValue("@NUMERO_PLANILLA", lvi.SubItems(4).Text)
                        Using adapter As New SqlDataAdapter(cmd)
                            adapter.Fill(dtMovimientos)
                        End Using
                    End Using
                End Using

                ' Cleared for each sheet so rows from the previous planilla are not written again.
                dtMovimientosFINAL.Rows.Clear()


                For Each drM As DataRow In dtMovimientos.Rows

                    dr = dtMovimientosFINAL.NewRow

                    dr("codigo") = drM("codigo")
                    ' Looks up the concept description separately for every result row.
                    dr("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(CInt(drM("codigo")))
                    dr("cantidad") = drM("suma_cantidad")
                    dr("remunerativo") = 0
                    dr("sac") = 0
                    dr("no_remunerativo") = 0
                    dr("asignacion_familiar") = 0
                    dr("retencion") = 0
                    dr("contribucion") = 0
                    dr("provision_sac") = 0
                    ' Packs the type into the high part and the code into the low part, so one
                    ' integer sort orders rows by type and then by code. For example, tipo 2 with
                    ' codigo 150 gives 20000150, which sorts before tipo 3 with codigo 5
                    ' (30000005). This holds while codes stay below 10000000.
                    dr("orden") = 10000000 * CInt(drM("tipo")) + CLng(drM("codigo"))

                    ' A type with no Case, such as 0, keeps every amount column at zero, but the
                    ' row still appears with its quantity.
                    Select Case CUShort(drM("tipo"))
                        Case 1
                            dr("remunerativo") = drM("suma_monto")
                        Case 2
                            ' Type 2 amounts are stored negated in the same REMUNERATIVO column as
                            ' type 1; for example, a SUMA_MONTO of 500 is written as -500.
                            dr("remunerativo") = -CDec(drM("suma_monto"))
                        Case 3
                            dr("sac") = drM("suma_monto")
                        Case 4
                            ' Types 4 and 5 both fill NO_REMUNERATIVO, so within that column they
                            ' are told apart only by their place in the ORDEN sort.
                            dr("no_remunerativo") = drM("suma_monto")
                        Case 5
                            dr("no_remunerativo") = drM("suma_monto")
                        Case 6
                            dr("asignacion_familiar") = drM("suma_monto")
                        Case 7
                            dr("retencion") = drM("suma_monto")
                        Case 8
                            dr("contribucion") = drM("suma_monto")
                        Case 9
                            dr("provision_sac") = drM("suma_monto")
                    End Select
                    dtMovimientosFINAL.Rows.Add(dr)

                Next

                ' Writes row iuv of the sorted view to sheet row id+1+iuv. Each cell is taken from
                ' the dtMovimientosFINAL column whose name is given by that definition's campo, so
                ' every campo value must match one of the columns added above.
                For iuv As Integer = 0 To dtMovimientosFINAL.Rows.Count - 1
                    For ic As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                        .Cells(id + 1 + iuv, ic + 1) = dtMovimientosFINAL.DefaultView(iuv).Item(dtColumnasXLSX.Rows(ic).Item("campo").ToString)
                    Next
                Next

                For ic As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                    ' Applies a number format only to columns that define one, over the data rows.
                    ' With zero data rows the range runs from row id+1 back to row id, so the
                    ' heading row also receives the format.
                    If dtColumnasXLSX.Rows(ic).Item("formato").ToString <> "" Then
                        .Range(.Cells(id + 1, ic + 1), .Cells(id + dtMovimientosFINAL.Rows.Count, ic + 1)).NumberFormat = dtColumnasXLSX.Rows(ic).Item("formato").ToString
                    End If
                Next

                For ic As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                    ' The range starts at the heading row, so right-aligned columns have their
                    ' heading aligned with their numbers.
                    If dtColumnasXLSX.Rows(ic).Item("alineado").ToString = "DERECHA" Then
                        .Range(.Cells(id, ic + 1), .Cells(id + dtMovimientosFINAL.Rows.Count, ic + 1)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                    End If
                Next

                ' Draws a line under the last data row; with no data this line falls on the
                ' heading row.
                With .Range(.Cells(id + dtMovimientosFINAL.Rows.Count, 1), .Cells(id + dtMovimientosFINAL.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                End With

                ' AutoFit covers only the rows from the headings to the last data row, across
                ' every sheet column. The long header lines in rows 1 to 10 therefore do not widen
                ' column 1.
                .Range(.Cells(id, 1), .Cells(id + dtMovimientosFINAL.Rows.Count, .Columns.Count)).Columns.AutoFit()

            End With

        Next
        '-----------------------------------------------------------------------------------------

        '-----------------------------------------------------------------------------------------
        '3. TOTAL GENERAL
        '-----------------------------------------------------------------------------------------

        'CREO LA HOJA
        If oBooK.Worksheets.Count() >= lvPlanillas.CheckedItems.Count() + 1 Then
            ' Places the summary right after the last planilla sheet, reusing a leftover default
            ' sheet at that position if one exists.
            oSheet = oBooK.Worksheets(lvPlanillas.CheckedItems.Count() + 1)
        Else
            ' The previous sheet is the last planilla sheet, so the summary is added after it.
            oSheet = oBooK.Worksheets.Add(, oBooK.Worksheets(lvPlanillas.CheckedItems.Count()))
        End If
        oSheet.Name = "TOTAL GENERAL"

        With oSheet
            .Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE()
            .Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION()
            .Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT()
            .Cells(5, 1) = "TOTALES GENERALES"
            .Range(.Cells(5, 1), .Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            .Cells(7, 1) = "PERIODO: " & txtPeriodo.Text & " - " & oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oLIQUIDACIONES.SELECT_GRUPO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
            ' This sheet has no area or planilla lines, so its headings sit at row 8 instead of
            ' 11.
            id = 8
            For ic As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                .Cells(id, ic + 1) = dtColumnasXLSX.Rows(ic).Item("leyenda")
            Next

            With .Range(.Cells(id, 1), .Cells(id, dtColumnasXLSX.Rows.Count))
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

            '-----------------------------------------------------------------------------------------
            '2. CARGO DETALLES
            '-----------------------------------------------------------------------------------------
            Dim sFiltro_Planillas As String = ""
            Dim parametrosFiltro As New List(Of SqlParameter)
            ' A filter is built only when some, but not all, items are checked; when every item is
            ' checked, the query covers the whole year and month.
            If lvPlanillas.CheckedItems.Count <> lvPlanillas.Items.Count Then
                sFiltro_Planillas = "("
                Dim nFiltro As Integer = 0
                For Each lvli As ListViewItem In lvPlanillas.CheckedItems
                    ' Each checked item adds an area-and-partition pair, and the pairs are joined
                    ' by OR. Because AND binds tighter than OR in SQL, each pair stays together.
                    ' Numbered names keep the values apart; for example, two items use @AREA0 with
                    ' @PARTICION0 and @AREA1 with @PARTICION1.
                    sFiltro_Planillas = sFiltro_Planillas & "LIQUIDACIONES_RECIBOS.CODIGO_AREA = @AREA" & nFiltro & " AND " & _
                                                            "LIQUIDACIONES_RECIBOS.CODIGO_PARTICION = @PARTICION" & nFiltro & " OR "
                    parametrosFiltro.Add(New SqlParameter("@AREA" & nFiltro, lvli.SubItems(1).Text))
                    parametrosFiltro.Add(New SqlParameter("@PARTICION" & nFiltro, lvli.SubItems(3).Text))
                    nFiltro += 1
                Next
                ' Drops the trailing " OR " (four characters) and closes the parenthesis, giving,
                ' for example, "(pair0 OR pair1)". The query wraps this in a further pair of
                ' parentheses so the ORs cannot escape the ANDs on year and month.
                sFiltro_Planillas = Strings.Left(sFiltro_Planillas, sFiltro_Planillas.Length - 4) & ")"
            End If

            Dim sSQL_Planillas As String = ""
            If sFiltro_Planillas <> "" Then
                sSQL_Planillas = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " & _
                                    "SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " & _
                                    "SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                                    "INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO " & _
                                    "AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES " & _
                                    "AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION " & _
                                    "AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                                    "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES " & _
                                    "AND (" & sFiltro_Planillas & ") AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " & _
                                    "GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"

            Else
                sSQL_Planillas = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " & _
                                    "SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " & _
                                    "SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                                    "INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO " & _
                                    "AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES " & _
                                    "AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION " & _
                                    "AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                                    "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES " & _
                                    "AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " & _
                                    "GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
            End If


            ' Repeats the query-and-reshape steps of the planilla sheets on the shared tables,
            ' clearing the result rows left from the last planilla first.
            dtMovimientos.Rows.Clear()
            Using SQLconn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                SQLconn.Open()
                Using cmd As New SqlCommand(sSQL_Planillas, SQLconn)
                    cmd.Parameters.AddWithValue("@ANIO", CInt(GetAnioPeriodo(txtPeriodo.Text)))
                    cmd.Parameters.AddWithValue("@MES", CInt(GetMesPeriodo(txtPeriodo.Text)))
                    ' The list is empty when no filter was built, which matches the unfiltered
                    ' query having no area or partition placeholders.
                    For Each prm As SqlParameter In parametrosFiltro
                        cmd.Parameters.Add(prm)
                    Next
                    Using adapter As New SqlDataAdapter(cmd)
                        adapter.Fill(dtMovimientos)
                    End Using
                End Using
            End Using

            dtMovimientosFINAL.Rows.Clear()

            For Each drM As DataRow In dtMovimientos.Rows

                dr = dtMovimientosFINAL.NewRow

                dr("codigo") = drM("codigo")
                dr("descripcion") = oCONCEPTOS.SELECT_DESCRIPCION(CInt(drM("codigo")))
                dr("cantidad") = drM("suma_cantidad")
                dr("remunerativo") = 0
                dr("sac") = 0
                dr("no_remunerativo") = 0
                dr("asignacion_familiar") = 0
                dr("retencion") = 0
                dr("contribucion") = 0
                dr("provision_sac") = 0
                dr("orden") = 10000000 * CInt(drM("tipo")) + CLng(drM("codigo"))

                Select Case CUShort(drM("tipo"))
                    Case 1
                        dr("remunerativo") = drM("suma_monto")
                    Case 2
                        dr("remunerativo") = -CDec(drM("suma_monto"))
                    Case 3
                        dr("sac") = drM("suma_monto")
                    Case 4
                        dr("no_remunerativo") = drM("suma_monto")
                    Case 5
                        dr("no_remunerativo") = drM("suma_monto")
                    Case 6
                        dr("asignacion_familiar") = drM("suma_monto")
                    Case 7
                        dr("retencion") = drM("suma_monto")
                    Case 8
                        dr("contribucion") = drM("suma_monto")
                    Case 9
                        dr("provision_sac") = drM("suma_monto")
                End Select
                dtMovimientosFINAL.Rows.Add(dr)

            Next

            For iuv As Integer = 0 To dtMovimientosFINAL.Rows.Count - 1
                For ic As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                    .Cells(id + 1 + iuv, ic + 1) = dtMovimientosFINAL.DefaultView(iuv).Item(dtColumnasXLSX.Rows(ic).Item("campo").ToString)
                Next
            Next

            For ic As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                If dtColumnasXLSX.Rows(ic).Item("formato").ToString <> "" Then
                    .Range(.Cells(id + 1, ic + 1), .Cells(id + dtMovimientosFINAL.Rows.Count, ic + 1)).NumberFormat = dtColumnasXLSX.Rows(ic).Item("formato").ToString
                End If
            Next

            For ic As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                If dtColumnasXLSX.Rows(ic).Item("alineado").ToString = "DERECHA" Then
                    .Range(.Cells(id, ic + 1), .Cells(id + dtMovimientosFINAL.Rows.Count, ic + 1)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                End If
            Next

            With .Range(.Cells(id + dtMovimientosFINAL.Rows.Count, 1), .Cells(id + dtMovimientosFINAL.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            .Range(.Cells(id, 1), .Cells(id + dtMovimientosFINAL.Rows.Count, .Columns.Count)).Columns.AutoFit()

        End With
        ' Restores the cursor before SaveAs so that any error message appears with the normal
        ' cursor; the Finally block restores it again.
        Me.Cursor = Cursors.Default

        '-----------------------------------------------------------------------------------------
        'GUARDO EN EXCEL
        '-----------------------------------------------------------------------------------------
        Try
            ' A failure here, such as a path that cannot be written, is shown to the user. Cleanup
            ' and the completion message still follow, but the file is not opened afterwards.
            oBooK.SaveAs(ARCHIVO)
            ARCHIVO_GUARDADO = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ARCHIVO_GUARDADO = False
        End Try

        Finally
        ' Closing the workbook and quitting ends the Excel instance created for this export,
        ' whether or not the export and save worked.
        Me.Cursor = Cursors.Default
        ' Close(False) discards changes without prompting; after a successful SaveAs the file on
        ' disk already holds the content.
        oBooK.Close(False)
        oExcel.Quit()
        oExcel = Nothing
        End Try

        '-----------------------------------------------------------------------------------------
        'FIN DE EXPORTACION
        '-----------------------------------------------------------------------------------------
        MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        '-----------------------------------------------------------------------------------------

        If ARCHIVO_GUARDADO Then AbrirArchivo(ARCHIVO)


    End Sub
#End Region

End Class
