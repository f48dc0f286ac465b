' Shows the table CONVENIOS in the grid dg, exports that grid to an Excel workbook, or prints it
' through the Crystal report crArchivosConvenios. Each of the three actions runs only if
' SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR allows the current user the SUELDOS / LISTADOS /
' CONVENIOS entry. Export first calls the show handler, so the workbook always holds freshly read
' rows rather than whatever the grid held before. Both export and print put the company name,
' address and CUIT from the SELECT_PARAMETROS_ functions at the top of the output.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports QuaneVan.oSeguridad
Imports BrimeLin.oORGANIZACION
Imports BrimeLin.Module1
Imports BrimeLin.FUNCIONES_USUARIO
Imports BrimeLin.oARCHIVOS
Imports GarvoTia

Public Class frmListadosArchivosConvenios

    Private Sub frmListadosArchivosAreas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Places the form at the top-left corner of its container each time it loads.
        Me.Top = 0
        Me.Left = 0
    End Sub

    Private Sub MostrarToolStripButton_Click(sender As Object, e As EventArgs) Handles MostrarToolStripButton.Click

        If SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(BrimeLin.USUARIO, "SUELDOS", "LISTADOS", "CONVENIOS") Then

            Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                con.Open()
                ' With SELECT * the grid columns, and so the exported columns, follow the table's
                ' schema, and ORDER BY CODIGO fixes the row order.
                Using da As New SqlDataAdapter("SELECT * FROM CONVENIOS ORDER BY CODIGO", con)
                    Dim dt As New System.Data.DataTable
                    da.Fill(dt)
                    ' Binding a new DataTable replaces the previous contents of the grid rather
                    ' than appending to them.
                    dg.DataSource = dt
                End Using
            End Using

        End If

    End Sub

    Private Sub ExportarExcelToolStripButton_Click(sender As Object, e As EventArgs) Handles ExportarExcelToolStripButton.Click

        If SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(BrimeLin.USUARIO, "SUELDOS", "LISTADOS", "CONVENIOS") Then

            ' Reloads the grid from the database before export. The call repeats the same
            ' permission check, which passes here because it already passed above.
            Me.MostrarToolStripButton_Click(sender, e)

            Dim MostrarPlanilla As Boolean

            Dim ArchivoExcel As String = ""
            ArchivoExcel = "CONVENIOS"

            Me.SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
            Me.SaveDlg.DefaultExt = "XLSX"
            Me.SaveDlg.FileName = ArchivoExcel
            Me.SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

            ' Any result other than Cancel proceeds with the chosen path.
            If Me.SaveDlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then

                ArchivoExcel = Me.SaveDlg.FileName

                Dim xLibro As Excel.Application
                Dim xLibros As Excel.Workbooks
                Dim xHoja As Excel.Worksheets

                xLibro = New Excel.Application
                xLibros = xLibro.Workbooks
                xLibros.Add()
                ' This is the sheets collection of the new workbook. xHoja(1) below is its first
                ' sheet, since Excel indexes from 1.
                xHoja = CType(xLibro.ActiveWorkbook.Worksheets, Excel.Worksheets)

                Me.Cursor = Cursors.WaitCursor

                With CType(xHoja(1), Excel.Worksheet)
                    .Name = "Hola1"

                    .Cells(1, 1) = SELECT_PARAMETROS_NOMBRE()
                    .Cells(2, 1) = SELECT_PARAMETROS_DIRECCION()
                    ' The leading apostrophe makes Excel store the CUIT as text exactly as
                    ' returned, instead of converting it to a number.
                    .Cells(3, 1) = "'" & SELECT_PARAMETROS_CUIT()

                    .Cells(5, 1) = "CONVENIOS"
                    .Range(.Cells(5, 1), .Cells(5, 1)).Font.Underline = XlUnderlineStyle.xlUnderlineStyleSingle

                    ' Row 7 holds the column headers, which leaves row 6 blank under the title in
                    ' row 5.
                    Dim pIndex0 As Integer = 7

                    'EL NOMBRE DE LAS COLUMNAS
                    For pIndex As Integer = 0 To dg.Columns.Count - 1
                        ' Grid columns are numbered from 0 and Excel columns from 1, hence pIndex
                        ' + 1.
                        .Cells(pIndex0, pIndex + 1) = dg.Columns(pIndex).HeaderText
                    Next

                    Dim Region As Excel.Range = .Range(.Cells(pIndex0, 1), .Cells(pIndex0, dg.Columns.Count))
                    Region.VerticalAlignment = XlVAlign.xlVAlignTop
                    With Region.Borders(XlBordersIndex.xlEdgeTop)
                        .LineStyle = XlLineStyle.xlContinuous
                        .ColorIndex = XlColorIndex.xlColorIndexAutomatic
                    End With
                    With Region.Borders(XlBordersIndex.xlEdgeBottom)
                        .LineStyle = XlLineStyle.xlContinuous
                        .ColorIndex = XlColorIndex.xlColorIndexAutomatic
                    End With

                    Dim pIndex1 As Integer

                    'LOS DATOS DEL DATAGRID
                    For pIndex As Integer = 0 To dg.Rows.Count - 1
                        For pIndex1 = 0 To dg.Columns.Count - 1
                            ' Data starts one row below the header. For example, grid row 0 goes
                            ' to sheet row 8 and grid row 2 to sheet row 10.
                            .Cells(pIndex0 + 1 + pIndex, pIndex1 + 1) = dg.Rows(pIndex).Cells(pIndex1).Value
                        Next
                    Next

                    'LE AGREGO UN BORDE AL PIE

                    With .Range(.Cells(pIndex0 + dg.Rows.Count, 1), .Cells(pIndex0 + dg.Rows.Count, dg.Columns.Count))
                        ' The border goes on row pIndex0 + dg.Rows.Count, which is the last data
                        ' row. With 3 rows that is 7 + 3 = 10.
                        With .Borders(XlBordersIndex.xlEdgeBottom)
                            .LineStyle = XlLineStyle.xlContinuous
                            .ColorIndex = XlColorIndex.xlColorIndexAutomatic
                        End With
                    End With

                    'ME FIJO LO ANCHO DE LAS COLUMNAS
                    .Range(.Cells(pIndex0, 1), .Cells(pIndex0 + dg.Rows.Count, .Columns.Count)).Columns.AutoFit()

                End With

                Me.Cursor = Cursors.Default

                Try
                    ' If SaveAs fails, the message is shown and MostrarPlanilla stays False, so
                    ' the file is not opened afterwards.
                    xLibro.ActiveWorkbook.SaveAs(ArchivoExcel)
                    MostrarPlanilla = True
                Catch EX As Exception
                    MessageBox.Show(EX.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    MostrarPlanilla = False
                End Try

                ' Closing without saving discards nothing that matters, because a successful
                ' SaveAs has already written the file. Quit then ends the Excel process whether or
                ' not the save succeeded.
                xLibro.ActiveWorkbook.Close(False)
                xLibro.Quit()
                xLibro = Nothing

                MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                If MostrarPlanilla Then
                    ' The file is opened only after a successful save.
                    AbrirArchivo(ArchivoExcel)
                End If

            End If

        End If

    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub ImprimirToolStripButton_Click(sender As Object, e As EventArgs) Handles ImprimirToolStripButton.Click

        If SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(BrimeLin.USUARIO, "SUELDOS", "LISTADOS", "CONVENIOS") Then

            Dim cr As New crArchivosConvenios
            '======================================================================
            cr.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
            ' Only the report's first data source connection gets the configured server, database
            ' and credentials.
            cr.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
            '============================================================================
            cr.Refresh()
            ' The report is refreshed and then checked against the database before any parameters
            ' are set.
            cr.VerifyDatabase()
            '============================================================================
            cr.SetParameterValue("NOMBRE_EMPRESA", SELECT_PARAMETROS_NOMBRE())
            cr.SetParameterValue("DIRECCION_EMPRESA", SELECT_PARAMETROS_DIRECCION())
            cr.SetParameterValue("CUIT_EMPRESA", SELECT_PARAMETROS_CUIT())
            '============================================================================
            My.Forms.frmReportesViewer.WindowState = FormWindowState.Maximized
            ' My.Forms returns the single default viewer instance, so each print replaces the
            ' report shown in the same window.
            My.Forms.frmReportesViewer.crv.ReportSource = cr
            My.Forms.frmReportesViewer.Text = Me.Text
            My.Forms.frmReportesViewer.Show()
            '============================================================================
        End If

    End Sub
End Class
