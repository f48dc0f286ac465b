Imports BrimeLin

''' <summary>
''' Writes a grid or a table to a workbook the user names, in the program's listing layout
''' (ClassExportarExcel): company name, address and tax number on rows 1 to 3, the title on row 5,
''' the subtitle on row 6, the column headers and the data below them.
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

        Dim oExp As New ClassExportarExcel
        For i As Integer = 0 To columnas.Count - 1
            oExp.AgregarCampo("C" & i, columnas(i).HeaderText, "IZQUIERDA", False)
        Next
        Return Exportar(SaveDlg, nombreArchivo, titulo, subtitulo, oExp, ValoresGrilla(dg, columnas))
    End Function

    ''' <summary>
    ''' Writes every column of dg in column order (the grid export of the per-concept screens): the
    ''' numeric columns of dt right-aligned, the decimal ones in the grid's format.
    ''' </summary>
    Friend Function ExportarGrilla(dg As DataGridView, dt As DataTable, SaveDlg As SaveFileDialog, nombreArchivo As String, titulo As String, subtitulo As String) As Boolean
        Dim columnas As New List(Of DataGridViewColumn)
        Dim oExp As New ClassExportarExcel
        For Each c As DataGridViewColumn In dg.Columns
            Dim tipo As Type = If(c.DataPropertyName <> "" AndAlso dt.Columns.Contains(c.DataPropertyName), dt.Columns(c.DataPropertyName).DataType, Nothing)
            Dim decimales As Boolean = tipo Is GetType(Decimal) OrElse tipo Is GetType(Double) OrElse tipo Is GetType(Single)
            Dim numero As Boolean = decimales OrElse tipo Is GetType(Integer) OrElse tipo Is GetType(Long) OrElse tipo Is GetType(Short)
            oExp.AgregarCampo("C" & columnas.Count, c.HeaderText, If(numero, "DERECHA", "IZQUIERDA"), False, If(decimales, c.DefaultCellStyle.Format, ""))
            columnas.Add(c)
        Next
        Return Exportar(SaveDlg, nombreArchivo, titulo, subtitulo, oExp, ValoresGrilla(dg, columnas))
    End Function

    ''' <summary>
    ''' Writes every column of dt, headed by its name with underscores read as spaces.
    ''' </summary>
    Friend Function ExportarTabla(dt As DataTable, SaveDlg As SaveFileDialog, nombreArchivo As String, titulo As String, subtitulo As String) As Boolean
        Dim oExp As New ClassExportarExcel
        For Each c As DataColumn In dt.Columns
            oExp.AgregarCampo(c.ColumnName, c.ColumnName.Replace("_", " "), "IZQUIERDA", False)
        Next
        Return Exportar(SaveDlg, nombreArchivo, titulo, subtitulo, oExp, dt)
    End Function

    ''' <summary>
    ''' The grid's rows as a table with one column per listed grid column, C0, C1, … in list order.
    ''' </summary>
    Private Function ValoresGrilla(dg As DataGridView, columnas As List(Of DataGridViewColumn)) As DataTable
        Dim dt As New DataTable
        For i As Integer = 0 To columnas.Count - 1
            dt.Columns.Add("C" & i, GetType(Object))
        Next
        For Each r As DataGridViewRow In dg.Rows
            Dim fila As DataRow = dt.NewRow
            For i As Integer = 0 To columnas.Count - 1
                fila(i) = If(r.Cells(columnas(i).Index).Value, DBNull.Value)
            Next
            dt.Rows.Add(fila)
        Next
        Return dt
    End Function

    ''' <summary>
    ''' Asks for the file with SaveDlg (suggesting nombreArchivo, without the characters a file
    ''' name cannot hold, in the documents folder), writes the sheet and opens the saved workbook.
    ''' Returns False when the user cancels or the file cannot be saved.
    ''' </summary>
    Private Function Exportar(SaveDlg As SaveFileDialog, nombreArchivo As String, titulo As String, subtitulo As String,
                              oExp As ClassExportarExcel, dt As DataTable) As Boolean

        For Each c As Char In IO.Path.GetInvalidFileNameChars()
            nombreArchivo = nombreArchivo.Replace(c, "_"c)
        Next
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = nombreArchivo
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        If SaveDlg.ShowDialog() = DialogResult.Cancel Then Return False

        Dim sArch As String = SaveDlg.FileName
        Dim oExcel As New Microsoft.Office.Interop.Excel.Application
        oExcel.DisplayAlerts = False
        Dim oBook As Microsoft.Office.Interop.Excel.Workbook = oExcel.Workbooks.Add
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet = oBook.Worksheets(1)
        oExp.Exportar(oSheet, titulo, subtitulo, "", dt, False)

        Dim bExportOK As Boolean
        Try
            oBook.SaveAs(sArch)
            bExportOK = True
        Catch ex As Exception
            bExportOK = False
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        oBook.Close(False)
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
