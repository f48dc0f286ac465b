' Lists the payroll liquidation groups in three ways: in the grid, as an Excel workbook and as a
' Crystal report. Each of the three toolbar actions first checks the current user's print
' permission for the same module and listing, and does nothing if it is denied. The grid `dg` is
' the shared state: the show action fills it from the GRUPOS_LIQUIDACION table, and the export
' action refreshes it through that same handler before copying its headers and cells into a new
' sheet. The print action does not use the grid and reads its data through the report's own
' database connection.
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.Office.Interop
Imports BrimeLin
Imports QuaneVan

Public Class frmListadosArchivosGruposLiquidacion

    ''' <summary>
    ''' Places the form at the top-left corner of the area that contains it.
    ''' </summary>
    Private Sub frmListadosArchivosAreas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
    End Sub

    Private Sub MostrarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MostrarToolStripButton.Click
        ' If permission is denied the handler returns silently, without a message.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "GRUPOS DE LIQUIDACION") Then
            Using oCon As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                oCon.Open()
                ' Every table column is loaded, sorted by DESCRIPCION, so the grid's columns and
                ' the exported sheet's columns follow the table's layout.
                Using oDad As New SqlClient.SqlDataAdapter("SELECT * FROM GRUPOS_LIQUIDACION ORDER BY DESCRIPCION", oCon)
                    Dim oTab As New DataTable
                    oDad.Fill(oTab)
                    ' Setting a new DataTable replaces whatever the grid showed before; the export
                    ' reads its cells from here.
                    dg.DataSource = oTab
                End Using
            End Using
        End If
    End Sub

    Private Sub ExportarExcelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarExcelToolStripButton.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "GRUPOS DE LIQUIDACION") Then
            ' Reloads the grid so the file matches the current table contents; this checks the
            ' permission a second time.
            MostrarToolStripButton_Click(sender, e)

            Dim bExportOK As Boolean
            Dim sNombreArchivoExcel As String = ""

            sNombreArchivoExcel = "GRUPOS DE LIQUIDACION"
            SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
            SaveDlg.DefaultExt = "XLSX"
            SaveDlg.FileName = sNombreArchivoExcel
            SaveDlg.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            ' Cancelling the dialog leaves before Excel is started, so no Excel process is left
            ' behind.
            If SaveDlg.ShowDialog = DialogResult.Cancel Then
                Exit Sub
            End If
            sNombreArchivoExcel = SaveDlg.FileName

            Dim oApp As New Microsoft.Office.Interop.Excel.Application
            Dim oLibro As Microsoft.Office.Interop.Excel.Workbook
            '//OBJETO LIBRO DE TRABAJO
            oLibro = oApp.Workbooks.Add() '//AGREGO EL LIBRO DE TRABAJO
            Dim objError = System.Reflection.Missing.Value

            Me.Cursor = Cursors.WaitCursor
            '//NOMBRE DE LA PRIMERA HOJA DEL LIBRO
            Dim oHoja As Microsoft.Office.Interop.Excel.Worksheet
            '//OBJETO HOJA EXCEL
            oHoja = oLibro.Worksheets(1)
            oHoja.Name = "Hola1"
            ' Rows 1 to 3 hold the organization's name, address and CUIT. The leading apostrophe
            ' makes Excel keep the CUIT as text rather than converting it to a number.
            oHoja.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE()
            oHoja.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION()
            oHoja.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT()
            oHoja.Cells(5, 1) = "GRUPOS DE LIQUIDACION"
            oHoja.Range(oHoja.Cells(5, 1), oHoja.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            ' Row 7 holds the column headers and data starts on row 8.
            Dim i As Integer = 7
            Dim c As Integer
            For c = 0 To dg.Columns.Count - 1
                oHoja.Cells(i, c + 1) = dg.Columns(c).HeaderText
            Next

            '//Despues del FOR
            Dim vRangoExcel As Microsoft.Office.Interop.Excel.Range
            vRangoExcel = oHoja.Range(oHoja.Cells(i, 1), oHoja.Cells(i, dg.Columns.Count))
            vRangoExcel.VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
            With vRangoExcel.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With
            With vRangoExcel.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            ' Grid row f goes to sheet row i + 1 + f. For example, with 3 rows the data fills rows
            ' 8 to 10, and the closing bottom border goes on row i + Rows.Count, which is 10.
            For f As Integer = 0 To dg.Rows.Count - 1
                For c = 0 To dg.Columns.Count - 1
                    oHoja.Cells(i + 1 + f, c + 1) = dg.Rows(f).Cells(c).Value
                Next
            Next
            '//Al FINAL del FOR
            With oHoja.Range(oHoja.Cells(i + dg.Rows.Count, 1), oHoja.Cells(i + dg.Rows.Count, dg.Columns.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With
            ' AutoFit covers every column of the sheet from the header row down to the last data
            ' row, not only the grid's columns.
            oHoja.Range(oHoja.Cells(i, 1), oHoja.Cells(i + dg.Rows.Count, oHoja.Columns.Count)).Columns.AutoFit()

            Me.Cursor = Cursors.Default

            Try
                ' Missing.Value fills the optional COM arguments. A failed save is reported and
                ' clears bExportOK.
                oLibro.SaveAs(sNombreArchivoExcel, objError, objError, objError, objError, objError, Excel.XlSaveAsAccessMode.xlNoChange, objError, objError, objError, objError, objError)
                bExportOK = True
            Catch ex As Exception
                bExportOK = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' The workbook is closed without saving again and Excel quits whether or not the save
            ' worked. The completion message appears in both cases, but the file is opened only
            ' after a successful save.
            oLibro.Close(False, objError, objError)
            oApp.Quit()
            oApp = Nothing
            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            If bExportOK = True Then AbrirArchivo(sNombreArchivoExcel)
        End If
    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "GRUPOS DE LIQUIDACION") Then
            Dim oRep As New crArchivosGruposLiquidacion

            ' The report's stored connection is replaced with the configured server, database and
            ' credentials. The data is refreshed and checked before the organization parameters
            ' are set.
            oRep.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
            oRep.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
            oRep.Refresh()
            oRep.VerifyDatabase()
            oRep.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
            oRep.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
            oRep.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT())

            ' The viewer is the form's default instance, so each print replaces the report it is
            ' currently showing.
            My.Forms.frmReportesViewer.WindowState = FormWindowState.Maximized
            My.Forms.frmReportesViewer.crv.ReportSource = oRep
            My.Forms.frmReportesViewer.Text = Me.Text
            My.Forms.frmReportesViewer.Show()
        End If
    End Sub

End Class
