Imports System
Imports BrimeLin
Imports CrystalDecisions.CrystalReports.Engine
Imports SM.crPrestadores931
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices.Marshal

Public Class oMovimientosPrestadores


    ''' <summary>
    ''' Points the report's first data source at the configured server and payroll database with a
    ''' SQL login. It then passes the company name, the CUIT and the activated year and month as
    ''' parameters, and shows the report in the shared viewer.
    ''' </summary>
    Public Shared Sub Imprimir()

        Dim rep As New crPrestadores931

        rep.DataSourceConnections(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        rep.DataSourceConnections(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        rep.Refresh()
        rep.VerifyDatabase()

        rep.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        rep.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)
        rep.SetParameterValue("ANIO", ANIO_ACTIVADO)
        rep.SetParameterValue("MES", MES_ACTIVADO)



        ' The viewer's default instance is shown modeless, so Imprimir returns at once while the
        ' report stays open.
        frmReportesViewer.crv.ReportSource = rep
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = "NOMINA DE PRESTADORES"
        frmReportesViewer.Show()


    End Sub

    ''' <summary>
    ''' Copies the grid's header texts and cell values into a new workbook, below a company header.
    ''' It adds SUM totals for columns marked TOTALIZA, saves to the file the user picks, and opens
    ''' the file only if the save succeeded.
    ''' </summary>
    Public Shared Sub Excel(ByVal dg As DataGridView)

        Dim sfd As New SaveFileDialog
        Dim ArchivoDialogo As String = ""
        Dim ArchivoLibro As String = ""
        Dim Abrir As Boolean

        ' The month is zero-padded, so month 3 appears as "03" in the suggested file name.
        ArchivoDialogo = "NOMINA PRESTADORES " & ANIO_ACTIVADO.ToString & "-" & Format(MES_ACTIVADO, "00") & ".XLSX"
        sfd.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        sfd.DefaultExt = "XLSX"
        sfd.FileName = ArchivoDialogo
        sfd.InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments)
        ' Cancelling the save dialog skips the export entirely and shows no message.
        If sfd.ShowDialog <> Windows.Forms.DialogResult.Cancel Then


            ArchivoLibro = sfd.FileName

            ' Excel is started through COM. The Finally below closes the workbook and quits Excel
            ' whether or not the export steps throw.
            Dim app As New Microsoft.Office.Interop.Excel.Application
            Dim wb As Microsoft.Office.Interop.Excel.Workbook = app.Workbooks.Add
            Dim ws As Microsoft.Office.Interop.Excel.Worksheet = wb.Worksheets(1)
            Try


            ws.Name = "Hoja1"

            ws.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE
            ws.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION
            ' The leading apostrophe makes Excel keep the CUIT as text instead of parsing it as a
            ' number.
            ws.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT
            ws.Cells(5, 1) = "PRESTADORES DE SERVICIO " & Format(MES_ACTIVADO, "00") & "/" & Format(ANIO_ACTIVADO, "0000")
            ws.Range(ws.Cells(5, 1), ws.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            ' Company data fills rows 1–3 and the title row 5. Column titles go in row 7 and data
            ' starts at row 8, so 10 grid rows fill rows 8–17 and any total lands in row 18.
            Dim filInicio As Integer = 7

            ' Worksheet cells are 1-based while grid columns are 0-based, hence the -1 offset.
            For columnasX = 1 To dg.Columns.Count
                ws.Cells(filInicio, columnasX) = dg.Columns(columnasX - 1).HeaderText
            Next

            With ws.Range(ws.Cells(filInicio, 1), ws.Cells(filInicio, dg.Columns.Count))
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

            For FilasX = 0 To dg.Rows.Count - 1
                For ColumnasX = 0 To dg.Columns.Count - 1
                    ' Values are copied by column index, so the workbook columns follow the grid's
                    ' column order.
                    ws.Cells(filInicio + 1 + FilasX, ColumnasX + 1) = dg.Rows(FilasX).Cells(ColumnasX).Value
                Next
            Next

            For i = 0 To dg.Columns.Count - 1
                ' The total marker is read from the column's ToolTipText. Every marked column
                ' rewrites the same "TOTAL" label in column 1.
                If dg.Columns(i).ToolTipText = "TOTALIZA" Then
                    ws.Cells(filInicio + dg.Rows.Count + 1, 1) = "TOTAL"
                    ' The R1C1 formula is relative to the total cell. With 10 rows it reads
                    ' =SUM(R[-10]C:R[-1]C), which covers rows 8–17 of the same column.
                    ws.Range(ws.Cells(filInicio + dg.Rows.Count + 1, i + 1), ws.Cells(filInicio + dg.Rows.Count + 1, i + 1)).FormulaR1C1 = "=SUM(R[-" & dg.Rows.Count & "]C:R[-1]C)"
                    ws.Range(ws.Cells(filInicio + dg.Rows.Count + 1, i + 1), ws.Cells(filInicio + dg.Rows.Count + 1, i + 1)).NumberFormat = "#,###,###,##0.00"
                End If
            Next

            For i = 0 To dg.Columns.Count - 1
                ' Only the column named dgcImporte takes the grid's display format. It is also
                ' right-aligned from its header down to the last data row.
                If dg.Columns(i).Name = "dgcImporte" Then
                    ws.Range(ws.Cells(filInicio + 1, i + 1), ws.Cells(filInicio + dg.Rows.Count, i + 1)).NumberFormat = dg.Columns(i).DefaultCellStyle.Format
                    ws.Range(ws.Cells(filInicio, i + 1), ws.Cells(filInicio + dg.Rows.Count, i + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                End If
            Next

            ' Draws a bottom border under the last data row. With zero rows, that row is the
            ' header row.
            With ws.Range(ws.Cells(filInicio + dg.Rows.Count, 1), ws.Cells(filInicio + dg.Rows.Count, dg.Columns.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            ' The total row's border is drawn once, and only when at least one column totals; Exit
            ' For stops it from repeating.
            For i = 0 To dg.Columns.Count - 1
                If dg.Columns(i).ToolTipText = "TOTALIZA" Then
                    With ws.Range(ws.Cells(filInicio + dg.Rows.Count + 1, 1), ws.Cells(filInicio + dg.Rows.Count + 1, dg.Columns.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                        .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                        .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                    End With
                    Exit For
                End If
            Next

            ' Widths are fitted from the header row to the total row across the sheet's columns,
            ' so the company lines in rows 1–5 do not set the widths.
            With ws.Range(ws.Cells(filInicio, 1), ws.Cells(filInicio + dg.Rows.Count + 1, ws.Columns.Count))
                .Columns.AutoFit()
            End With

            Try
                ' A failed save is reported here and leaves Abrir False. The outer Finally still
                ' closes Excel.
                wb.SaveAs(ArchivoLibro)      'True = Guarda Ok
                Abrir = True
            Catch ex As Exception
                Abrir = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            Finally
                ' Close(False) discards pending changes, because saving already happened above or
                ' failed.
                wb.Close(False)
                app.Quit()
                app = Nothing
            End Try
            MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' AbrirArchivo runs only after SaveAs succeeded, using the path the user chose.
            If Abrir Then
                AbrirArchivo(ArchivoLibro)
            End If

        End If


    End Sub
End Class
