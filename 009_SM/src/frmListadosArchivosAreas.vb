' Lists the AREAS table of the payroll database for users who hold the print permission for that
' listing. It can show the table in a grid, export it to an Excel workbook or print it through a
' report. The grid is the shared state: the show button fills it, and the export copies it cell by
' cell, which is why the export refills it first. Each action repeats the same permission check
' and does nothing when the check fails.
Imports System.Data.SqlClient
Imports QuaneVan
Imports BrimeLin
Imports BrimeLin.Module1


Public Class frmListadosArchivosAreas

    Private Sub frmListadosArchivosAreas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Places the form at the top-left corner of its container when it opens.
        Top = 0
        Left = 0
    End Sub

    Private Sub MostrarToolStripButton_Click(sender As Object, e As EventArgs) Handles MostrarToolStripButton.Click
        ' Each click queries the table again into a new DataTable bound to the grid. Without
        ' permission the grid keeps whatever it showed before.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "AREAS") = True Then


            Using Conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                Conexion.Open()

                ' Rows come in CODIGO order. The DataTable stays alive after the Using blocks
                ' dispose the adapter and connection, because the grid holds it as its data
                ' source.
                Using da As New SqlDataAdapter("SELECT * FROM AREAS ORDER BY CODIGO", Conexion)
                    Dim dataset As New DataTable
                    da.Fill(dataset)

                    dg.DataSource = dataset
                End Using

            End Using


        End If
    End Sub

    Private Sub ExportarExcelToolStripButton_Click(sender As Object, e As EventArgs) Handles ExportarExcelToolStripButton.Click
        ' Refreshes the grid, then writes it to a new workbook: organization name, address and tax
        ' id in rows 1 to 3, the title in row 5, column headers in row 7 and data from row 8 down.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "AREAS") = True Then
            ' The export reads straight from dg, so the grid must be loaded from the database
            ' before any cell is written.
            MostrarToolStripButton_Click(sender, e)
            'EXPORTA LOS DATOS QUE ESTAN EN EL GRID
            Dim bExportOK As Boolean

            Dim sArch As String = ""
            sArch = "AREAS"
            SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
            SaveDlg.DefaultExt = "XLSX"
            SaveDlg.FileName = sArch
            SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

            ' Any dialog result other than Cancel goes ahead with the chosen path.
            If SaveDlg.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                sArch = SaveDlg.FileName
                '---------------------------------------
                'GENERACION DEL ARCHIVO
                '---------------------------------------
                Dim oExcel As New Microsoft.Office.Interop.Excel.Application
                Dim oBooks As Microsoft.Office.Interop.Excel.Workbooks = Nothing
                Dim oBook As Microsoft.Office.Interop.Excel.Workbook = Nothing
                Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet = Nothing

                Try
                ' Crear una Instancia de Excel y obtener la Aplicación.
                oBooks = oExcel.Workbooks
                oBook = oBooks.Add
                Cursor = Cursors.WaitCursor

                oSheet = oBook.Worksheets(1)
                oSheet.Name = "Hola1"
                '-----------------CABECERA---------------------------------
                oSheet.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE
                oSheet.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION
                ' The leading apostrophe makes Excel keep the tax id as text, so it is not read as
                ' a number or reformatted.
                oSheet.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT
                'SUBTITULO: NOMBRE DEL LISTADO 
                oSheet.Cells(5, 1) = "AREAS"
                oSheet.Range(oSheet.Cells(5, 1), oSheet.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                '-------------------------------------------------
                Dim i, j As Integer

                'COLUMNAS: ESCRIBO LOS TEXTOS DE CABECERAS DE COLUMNAS
                For i = 0 To dg.Columns.Count - 1
                    ' Grid columns are zero-based while Excel cells start at 1, hence i + 1: grid
                    ' column 0 lands in column A.
                    oSheet.Cells(7, i + 1) = dg.Columns(i).HeaderText  'Nombre Campo
                Next

                'RANGO CON EL TAMAÑO DE LAS COLUMNAS
                With oSheet.Range(oSheet.Cells(7, 1), oSheet.Cells(7, dg.Columns.Count))
                    'ALINEACION VERTICAL DE LAS CABECERAS DE COLUMNAS
                    .VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop

                    'BORDE ARRIBA
                    With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                        .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                        .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                    End With
                    'BORDE ABAJO
                    With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                        .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                        .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                    End With

                End With

                'FILAS Y CELDAS DE DATOS.....
                For j = 0 To dg.Rows.Count - 1
                    'COLUMNAS
                    For i = 0 To dg.Columns.Count - 1
                        ' Cells only by numbers!!!!
                        oSheet.Cells(8 + j, i + 1) = dg.Rows(j).Cells(i).Value  'Nombre y valor del campo
                    Next
                Next

                'BORDE ABAJO de la ultima linea Estilo texto BORDE SOLO EN LA PARTE INFERIOR
                With oSheet.Range(oSheet.Cells(7 + dg.Rows.Count, 1), oSheet.Cells(7 + dg.Rows.Count, dg.Columns.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                    ' This border goes under row 7 + Rows.Count, the last data row. With 3 rows,
                    ' the data fills rows 8 to 10 and the border sits under row 10. With no rows,
                    ' it falls on header row 7.
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With

                'DEFINICION DE ANCHO AUTOMATICO O AJUSTADO DE COLUMNAS
                oSheet.Range(oSheet.Cells(7, 1), oSheet.Cells(7 + dg.Rows.Count, oSheet.Columns.Count)).Columns.AutoFit()

                'GUARDA DE EXCEL
                Cursor = Cursors.Default
                ' Grabar el libro
                Try
                    ' A save error is caught here, so the outer Finally still closes the workbook
                    ' and Excel, and the flag records the outcome for later.
                    oBook.SaveAs(sArch)
                    bExportOK = True
                Catch ex As Exception
                    bExportOK = False
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                Finally
                    Cursor = Cursors.Default
                    ' Close(False) discards the workbook without a save prompt. Quit then shuts
                    ' the Excel instance this method started.
                    If oBook IsNot Nothing Then oBook.Close(False)
                    ' Salir de esta instancia de Excel
                    oExcel.Quit()
                    ' Liberar la referencia a la instancia de Excel
                    oSheet = Nothing
                    oBook = Nothing
                    oBooks = Nothing
                    oExcel = Nothing
                    ' Dropping every reference to the Excel objects, then forcing a collection and
                    ' waiting for finalizers, lets the runtime release them so the Excel process
                    ' can end.
                    GC.Collect()
                    GC.WaitForPendingFinalizers()
                End Try
                ' This message appears whether or not the save succeeded. Only bExportOK decides
                ' whether the saved file is opened.
                MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                If bExportOK Then
                    AbrirArchivo(sArch)
                End If


            End If

        End If
    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Close()
    End Sub

    Private Sub ImprimirToolStripButton_Click(sender As Object, e As EventArgs) Handles ImprimirToolStripButton.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "AREAS") = True Then
            Try
                ' Each print builds a new report object. Its first data source gets the configured
                ' server, database and logon before Refresh and VerifyDatabase read the data.
                Dim oReporte As New crArchivosAreas
                'SE HACE ESTO PARA QUE NO PIDA DIALOGO PARA CONECTARSE A LA BASE
                oReporte.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
                oReporte.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
                oReporte.Refresh()
                oReporte.VerifyDatabase()
                ' These three parameters carry the same organization header that the Excel export
                ' writes in its first rows.
                oReporte.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
                oReporte.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
                oReporte.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)

                ' The shared viewer form is reused: it is maximized, given this report and this
                ' form's caption, then shown without blocking.
                frmReportesViewer.WindowState = FormWindowState.Maximized
                frmReportesViewer.crv.ReportSource = oReporte
                frmReportesViewer.Text = Text
                frmReportesViewer.Show()
            Catch ex As Exception
                ' A failure anywhere before Show is reported here, and the viewer is not opened.
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub
End Class
