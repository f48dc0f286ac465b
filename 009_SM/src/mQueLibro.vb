''' <summary>
''' The sheet picker of the spreadsheet imports, shared by the fixed-concept and the variable-concept
''' screens.
''' </summary>
Module mQueLibro
    ''' <summary>
    ''' Returns the name of the sheet to import from ArchivoXLS: either the only sheet's name, or
    ''' the one picked in frmBuscarLibroExcel. It returns an empty string when the picker closes
    ''' without a sheet chosen.
    ''' </summary>
    Public Function QueLibro(ArchivoXLS As String) As String
        Dim vlibro As String = ""
        Dim xlApp As New Microsoft.Office.Interop.Excel.Application
        Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook = xlApp.Workbooks.Open(ArchivoXLS)
        ' A workbook with a single sheet leaves nothing to choose, so the picker is skipped.
        If xlWorkBook.Sheets.Count > 1 Then
            For Each libro As Microsoft.Office.Interop.Excel.Worksheet In xlWorkBook.Sheets
                frmBuscarLibroExcel.lb.Items.Add(libro.Name)
            Next
            With frmBuscarLibroExcel
                .ShowDialog()
                If Not .Libro = "" Then vlibro = .Libro
                .Dispose()
            End With
        Else
            vlibro = CType(xlWorkBook.Worksheets(1), Microsoft.Office.Interop.Excel.Worksheet).Name
        End If
        ' Closing the workbook and quitting ends the Excel instance opened above, on both paths.
        xlWorkBook.Close()
        xlApp.Quit()
        Return vlibro
    End Function
End Module
