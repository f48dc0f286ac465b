Imports BrimeLin

''' <summary>
''' The grid export of the per-concept screens (moved here from
''' frmMovimientosPeriodosLiquidacionLegajosConceptos so frmLegajosConceptosFijosPorConcepto calls
''' the same one).
''' </summary>
Module mExportarGrillaExcel

    ''' <summary>
    ''' Exports the grid of one tab to a workbook the user names: the organization block, the
    ''' title, the subtitle (when there is one), the grid's column titles and its rows in the
    ''' grid's order, with the decimal columns in the grid's format and the numbers right-aligned.
    ''' The file is opened after it is saved.
    ''' </summary>
    Public Sub ExportarGrillaExcel(ByVal owner As Form, ByVal SaveDlg As SaveFileDialog, ByVal titulo As String, ByVal subtitulo As String, ByVal filename As String, ByVal dt As DataTable, ByVal dg As DataGridView)

        For Each c As Char In IO.Path.GetInvalidFileNameChars()
            filename = filename.Replace(c, "_"c)
        Next

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = filename
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        If SaveDlg.ShowDialog() = DialogResult.Cancel Then Exit Sub
        filename = SaveDlg.FileName

        owner.Cursor = Cursors.WaitCursor

        Dim objExcel As New Microsoft.Office.Interop.Excel.Application
        Dim objWorkBook As Microsoft.Office.Interop.Excel.Workbook = objExcel.Workbooks.Add
        objExcel.DisplayAlerts = False
        Dim objWorkSheet As Microsoft.Office.Interop.Excel.Worksheet = CType(objWorkBook.Worksheets(1), Microsoft.Office.Interop.Excel.Worksheet)
        objWorkSheet.Name = "Hoja1"

        objWorkSheet.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE
        objWorkSheet.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION
        objWorkSheet.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT
        objWorkSheet.Cells(5, 1) = titulo
        objWorkSheet.Range(objWorkSheet.Cells(5, 1), objWorkSheet.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
        If subtitulo <> "" Then objWorkSheet.Cells(7, 1) = subtitulo

        ' Column titles on row 9, the rows from row 10 in grid order.
        Dim iExcelRow As Integer = 9
        For NroCol As Integer = 0 To dg.Columns.Count - 1
            objWorkSheet.Cells(iExcelRow, NroCol + 1) = dg.Columns(NroCol).HeaderText
        Next
        With objWorkSheet.Range(objWorkSheet.Cells(iExcelRow, 1), objWorkSheet.Cells(iExcelRow, dg.Columns.Count))
            .VerticalAlignment = Microsoft.Office.Interop.Excel.XlTopBottom.xlTop10Top
            .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
        End With
        For NroRow As Integer = 0 To dg.Rows.Count - 1
            For NroCol As Integer = 0 To dg.Columns.Count - 1
                objWorkSheet.Cells(iExcelRow + 1 + NroRow, NroCol + 1) = dg.Rows.Item(NroRow).Cells(NroCol).Value
            Next
        Next
        For NroCol As Integer = 0 To dg.Columns.Count - 1
            Dim propiedad As String = dg.Columns.Item(NroCol).DataPropertyName
            If propiedad = "" OrElse Not dt.Columns.Contains(propiedad) Then Continue For
            Dim tipo As Type = dt.Columns.Item(propiedad).DataType
            If tipo Is GetType(Decimal) OrElse tipo Is GetType(Double) OrElse tipo Is GetType(Single) Then
                If dg.Columns.Item(NroCol).DefaultCellStyle.Format <> "" AndAlso dg.Rows.Count > 0 Then
                    objWorkSheet.Range(objWorkSheet.Cells(iExcelRow + 1, NroCol + 1), objWorkSheet.Cells(iExcelRow + dg.Rows.Count, NroCol + 1)).NumberFormat = dg.Columns.Item(NroCol).DefaultCellStyle.Format
                End If
                objWorkSheet.Range(objWorkSheet.Cells(iExcelRow, NroCol + 1), objWorkSheet.Cells(iExcelRow + dg.Rows.Count, NroCol + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
            ElseIf tipo Is GetType(Integer) OrElse tipo Is GetType(Long) OrElse tipo Is GetType(Short) Then
                objWorkSheet.Range(objWorkSheet.Cells(iExcelRow, NroCol + 1), objWorkSheet.Cells(iExcelRow + dg.Rows.Count, NroCol + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
            End If
        Next
        objWorkSheet.Range(objWorkSheet.Cells(iExcelRow + dg.Rows.Count, 1), objWorkSheet.Cells(iExcelRow + dg.Rows.Count, dg.Columns.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
        objWorkSheet.Range(objWorkSheet.Cells(iExcelRow, 1), objWorkSheet.Cells(iExcelRow + dg.Rows.Count, objWorkSheet.Columns.Count)).Columns.AutoFit()

        owner.Cursor = Cursors.Default

        Dim grabado As Boolean
        Try
            objWorkBook.SaveAs(filename)
            grabado = True
        Catch ex As Exception
            grabado = False
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        objWorkBook.Close()
        objExcel.Quit()

        If grabado Then
            Try
                Process.Start(filename)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try
        End If
    End Sub

End Module
