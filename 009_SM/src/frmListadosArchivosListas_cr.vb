' Lists every row of the LISTAS_CR table, ordered by CODIGO, in the grid; exports that grid to an
' Excel workbook; or opens a report in the shared viewer form. Each of the three actions first
' checks the user's print permission for the same section and exits silently when it is denied.
' The export reruns the grid query before writing, so the workbook holds the table's current
' contents. The report path sets connection, logon and company parameters, then swaps the report
' into the viewer and disposes the one it replaces.
Imports Microsoft.Office.Interop
Imports BrimeLin

Public Class frmListadosArchivosListas_cr

    Private Sub frmListadosArchivosListas_cr_Load(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles Me.Load
        Me.Top = 0
        Me.Left = 0

    End Sub

    Private Sub MostrarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MostrarToolStripButton.Click
        Dim tsql As String
        ' A denied permission ends the click with no message.
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "LISTAS DE ACREDITACION DE SUELDOS") = False Then Exit Sub

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            ' The Using blocks close the connection and dispose the adapter even if Fill throws.
            cnn.Open()
            tsql = "" & _
                "SELECT * FROM LISTAS_CR " & _
                "ORDER BY CODIGO" & _
                ""
            Using cmd As New SqlClient.SqlDataAdapter(tsql, cnn)
                Dim dt As New DataTable
                cmd.Fill(dt)
                Me.dg.DataSource = dt
            End Using
        End Using
    End Sub

    Private Sub ExportarExcelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarExcelToolStripButton.Click
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "LISTAS DE ACREDITACION DE SUELDOS") = False Then Exit Sub

        ' Reloads the grid from the database and repeats the permission check.
        Me.MostrarToolStripButton_Click(sender, e)
        Dim cancelado As Boolean
        Dim nombre_archivo_excel As String = "" : nombre_archivo_excel = ""
        nombre_archivo_excel = "LISTAS DE ACREDITACION"
        Me.SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        Me.SaveDlg.DefaultExt = "XLSX"
        Me.SaveDlg.FileName = nombre_archivo_excel
        Me.SaveDlg.InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)
        ' Any dialog result other than Cancel goes on to the export.
        If Me.SaveDlg.ShowDialog() <> DialogResult.Cancel Then
            nombre_archivo_excel = SaveDlg.FileName

            ' Starts a separate Excel instance through COM interop; it is closed and quit further
            ' down whether or not the save succeeds.
            Dim ProgramaExcel As New Excel.Application
            Dim LibroExcel As Excel.Workbook
            Dim HojaExcel As Excel.Worksheet
            Dim Fila As Integer

            LibroExcel = ProgramaExcel.Workbooks.Add
            Cursor = Cursors.WaitCursor
            HojaExcel = LibroExcel.Worksheets(1)
            HojaExcel.Name = "Hola1"
            With HojaExcel
                .Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE()
                .Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION()
                ' The leading apostrophe makes Excel keep the CUIT as text instead of converting
                ' it to a number.
                .Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT()

                .Cells(5, 1) = "LISTAS DE ACREDITACION"
                .Range(.Cells(5, 1), .Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                'aca van los datos de la grilla.
                Fila = 7
                ' The layout is company name, address and CUIT in rows 1 to 3, the title in row 5,
                ' and grid headers in row 7.
                For i = 0 To dg.Columns.Count - 1
                    .Cells(Fila, i + 1) = dg.Columns(i).HeaderText
                Next


                With .Range(.Cells(Fila, 1), .Cells(Fila, dg.Columns.Count))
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


                ' Grid row i goes to sheet row Fila + 1 + i; for example, three grid rows fill
                ' sheet rows 8, 9 and 10.
                For i = 0 To dg.Rows.Count - 1
                    For x = 0 To dg.Columns.Count - 1
                        .Cells(Fila + 1 + i, x + 1) = dg.Rows.Item(i).Cells(x).Value
                    Next
                Next
                ' Fila + Rows.Count is the last data row (7 + 3 = 10 in the example). With an
                ' empty grid it is the header row itself.
                With .Range(.Cells(Fila + dg.Rows.Count, 1), .Cells(Fila + dg.Rows.Count, dg.Columns.Count))
                    With .Borders(Excel.XlBordersIndex.xlEdgeBottom)
                        .LineStyle = Excel.XlLineStyle.xlContinuous
                        .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                    End With
                End With
                ' Here .Columns.Count is the worksheet's column count, not the grid's, so the
                ' autofit range reaches the sheet's last column.
                .Range(.Cells(Fila, 1), .Cells(Fila + dg.Rows.Count, .Columns.Count)).Columns.AutoFit()
            End With
            Cursor = Cursors.Default
            ' A failed save shows the error and marks the export as cancelled, so the file is not
            ' opened afterwards.
            Try
                LibroExcel.SaveAs(nombre_archivo_excel)
                cancelado = False
            Catch ex As Exception
                cancelado = True
                MessageBox.Show(ex.Message, "ATENCION", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' Passing False closes without saving, so Excel does not prompt for the unsaved
            ' workbook.
            LibroExcel.Close(False)
            ProgramaExcel.Quit()
            ProgramaExcel = Nothing

            ' This message appears even when the save failed.
            MessageBox.Show("Proceso concluído.", "ATENCION", _
                MessageBoxButtons.OK, MessageBoxIcon.Information)

            If Not cancelado Then AbrirArchivo(nombre_archivo_excel)
        End If
    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "LISTAS DE ACREDITACION DE SUELDOS") = False Then Exit Sub

        ' Each click builds a new report object, which the viewer takes over.
        Dim oREPORTE As New crArchivosListas_cr

        ' Points the first data source at the configured server and database, with the logon
        ' supplied on the next line.
        oREPORTE.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        oREPORTE.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        oREPORTE.Refresh()
        oREPORTE.VerifyDatabase()
        oREPORTE.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        oREPORTE.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
        oREPORTE.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT())

        My.Forms.frmReportesViewer.WindowState = FormWindowState.Maximized
        ' Keeps the previous report source so it can be disposed after the swap; the identity
        ' check avoids disposing the report just assigned.
        Dim oREPORTE_ANTERIOR As IDisposable = TryCast(My.Forms.frmReportesViewer.crv.ReportSource, IDisposable)
        My.Forms.frmReportesViewer.crv.ReportSource = oREPORTE
        If oREPORTE_ANTERIOR IsNot Nothing AndAlso oREPORTE_ANTERIOR IsNot oREPORTE Then oREPORTE_ANTERIOR.Dispose()
        My.Forms.frmReportesViewer.Text = Me.Text
        ' The viewer is the default form instance shared by every report and is shown non-modally.
        My.Forms.frmReportesViewer.Show()
    End Sub
End Class
