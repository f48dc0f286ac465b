Imports BrimeLin

''' <summary>
''' Writes a listing to a workbook, in the layout the listings of the Archivos tables use: company
''' name, address and tax number on rows 1 to 3, the title on row 5, an optional subtitle on row
''' 6, the column headers on row 7 and the data from row 8 on.
''' </summary>
Friend Module mListadosExcel

    ''' <summary>
    ''' Writes every visible column of dg, in display order, with its header text.
    ''' </summary>
    Friend Function ExportarGrilla(dg As DataGridView, SaveDlg As SaveFileDialog, nombreArchivo As String, titulo As String, subtitulo As String) As Boolean
        Dim columnas As New List(Of DataGridViewColumn)
        For Each c As DataGridViewColumn In dg.Columns
            If c.Visible Then columnas.Add(c)
        Next
        columnas.Sort(Function(a, b) a.DisplayIndex.CompareTo(b.DisplayIndex))

        Dim encabezados As New List(Of String)
        For Each c As DataGridViewColumn In columnas
            encabezados.Add(c.HeaderText)
        Next
        Return Exportar(SaveDlg, nombreArchivo, titulo, subtitulo, encabezados, dg.Rows.Count,
                        Function(fila, columna) dg.Rows(fila).Cells(columnas(columna).Index).Value)
    End Function

    ''' <summary>
    ''' Writes every column of dt, headed by its name with underscores read as spaces.
    ''' </summary>
    Friend Function ExportarTabla(dt As DataTable, SaveDlg As SaveFileDialog, nombreArchivo As String, titulo As String, subtitulo As String) As Boolean
        Dim encabezados As New List(Of String)
        For Each c As DataColumn In dt.Columns
            encabezados.Add(c.ColumnName.Replace("_", " "))
        Next
        Return Exportar(SaveDlg, nombreArchivo, titulo, subtitulo, encabezados, dt.Rows.Count,
                        Function(fila, columna) dt.Rows(fila)(columna))
    End Function

    ''' <summary>
    ''' Asks for the file with SaveDlg (suggesting nombreArchivo in the documents folder), writes
    ''' the sheet and opens the saved workbook. Returns False when the user cancels or the file
    ''' cannot be saved.
    ''' </summary>
    Private Function Exportar(SaveDlg As SaveFileDialog, nombreArchivo As String, titulo As String, subtitulo As String,
                              encabezados As List(Of String), filas As Integer, valor As Func(Of Integer, Integer, Object)) As Boolean

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = nombreArchivo
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        If SaveDlg.ShowDialog() = DialogResult.Cancel Then Return False

        Dim sArch As String = SaveDlg.FileName
        Dim oExcel As New Microsoft.Office.Interop.Excel.Application
        Dim oBook As Microsoft.Office.Interop.Excel.Workbook = oExcel.Workbooks.Add
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet = oBook.Worksheets(1)

        oSheet.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE
        oSheet.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION
        ' The leading apostrophe keeps the tax number as text.
        oSheet.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT
        oSheet.Cells(5, 1) = titulo
        oSheet.Range(oSheet.Cells(5, 1), oSheet.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
        If subtitulo <> "" Then oSheet.Cells(6, 1) = subtitulo

        For i As Integer = 0 To encabezados.Count - 1
            oSheet.Cells(7, i + 1) = encabezados(i)
        Next
        If encabezados.Count > 0 Then
            With oSheet.Range(oSheet.Cells(7, 1), oSheet.Cells(7, encabezados.Count))
                .VerticalAlignment = Microsoft.Office.Interop.Excel.XlTopBottom.xlTop10Top
                With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With
                With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With
            End With
        End If

        For j As Integer = 0 To filas - 1
            For i As Integer = 0 To encabezados.Count - 1
                Dim v As Object = valor(j, i)
                oSheet.Cells(8 + j, i + 1) = If(IsDBNull(v), Nothing, v)
            Next
        Next

        If encabezados.Count > 0 Then
            oSheet.Range(oSheet.Cells(7, 1), oSheet.Cells(7 + filas, encabezados.Count)).Columns.AutoFit()
        End If

        Dim bExportOK As Boolean
        Try
            oBook.SaveAs(sArch)
            bExportOK = True
        Catch ex As Exception
            bExportOK = False
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        oBook.Close()
        oExcel.Quit()

        If bExportOK Then
            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            AbrirArchivo(sArch)
        End If
        Return bExportOK

    End Function

    ''' <summary>
    ''' Opens a saved file with the program associated with it; where there is none (Mono opens
    ''' no document with Process.Start), says where the file was saved.
    ''' </summary>
    Friend Sub AbrirArchivo(sArch As String)
        Try
            Process.Start(sArch)
        Catch ex As System.ComponentModel.Win32Exception
            MessageBox.Show("El archivo se grabó en " & sArch & ".", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

End Module
