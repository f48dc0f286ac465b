' Lists the concepts (CONCEPTOS joined to CUENTAS and TIPOS_CONCEPTO) in three layouts, chosen by
' the caption of the selected tab: ungrouped, one block per checked type, or one block per checked
' account. Load fills the lvTipos and lvCuentas check lists and builds dtColumnasXLSX, the column
' map that every Excel export walks. The export, print and screen handlers read the code from
' SubItems(1) and the description from SubItems(2) of the checked items. Excel output goes through
' Office interop into a workbook saved at the path the user picks. Print output hands a report
' object to frmReportesViewer, and screen output opens a form per layout after a permission check.
Imports BrimeLin
Imports QuaneVan

Public Class frmListadosArchivosConceptos
    ''' <summary>
    ''' Ordered column map for the Excel exports. In each row, CAMPO names a column of the query
    ''' result and LEYENDA is its header text, and row order gives the sheet column, so row 0 goes
    ''' to column A.
    ''' </summary>
    Private dtColumnasXLSX As New DataTable

    ''' <summary>
    ''' Runs once per form instance, so the column map is built once. Both list views get an empty
    ''' item text followed by code and description sub-items.
    ''' </summary>
    Private Sub frmListadosArchivosAreas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0

        Me.lvTipos.Items.Clear()

        Dim dt As New DataTable

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using da As New SqlClient.SqlDataAdapter("SELECT * FROM TIPOS_CONCEPTO ORDER BY TIPO", cn)
                da.Fill(dt)
            End Using
        End Using

        For Each r As DataRow In dt.Rows
            ' The item text stays empty, so the code lands at SubItems(1) and the description at
            ' SubItems(2), the positions every handler below reads.
            Dim it As ListViewItem = Me.lvTipos.Items.Add("")
            it.SubItems.Add(r("tipo").ToString)
            it.SubItems.Add(r("descripcion").ToString)
        Next

        Me.lvCuentas.Items.Clear()
        ' Clear removes the rows of the types query but keeps its columns. Fill then adds the
        ' CUENTAS columns to the same table, so only the rows are new, and reading codigo and
        ' descripcion by name still works.
        dt.Clear()
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using da As New SqlClient.SqlDataAdapter("SELECT * FROM CUENTAS ORDER BY CODIGO", cn)
                da.Fill(dt)
            End Using
        End Using

        For Each r As DataRow In dt.Rows
            Dim it As ListViewItem = Me.lvCuentas.Items.Add("")
            it.SubItems.Add(r("codigo").ToString)
            it.SubItems.Add(r("descripcion").ToString)
        Next

        ' Only CAMPO and LEYENDA are read by the exports in this form.
        dtColumnasXLSX.Columns.Add("CAMPO", GetType(String))
        dtColumnasXLSX.Columns.Add("LEYENDA", GetType(String))
        dtColumnasXLSX.Columns.Add("ALINEADO", GetType(String))
        dtColumnasXLSX.Columns.Add("FORMATO", GetType(String))

        ' Six entries, in the order they appear as sheet columns A to F. Each CAMPO must match a
        ' column name of the export query, or dt.Rows(i).Item(name) throws. DESCRIPCION_TIPO and
        ' DESCRIPCION_CUENTA exist only as aliases in that query.
        Dim nr As DataRow
        nr = dtColumnasXLSX.NewRow
        nr("campo") = "CODIGO"
        nr("leyenda") = "CODIGO"
        nr("alineado") = "IZQUIERDA"
        nr("formato") = ""
        dtColumnasXLSX.Rows.Add(nr)

        nr = dtColumnasXLSX.NewRow
        nr("campo") = "DESCRIPCION"
        nr("leyenda") = "DESCRIPCION"
        nr("alineado") = "IZQUIERDA"
        nr("formato") = ""
        dtColumnasXLSX.Rows.Add(nr)

        nr = dtColumnasXLSX.NewRow
        nr("campo") = "DESCRIPCION_TIPO"
        nr("leyenda") = "DESCRIPCION TIPO"
        nr("alineado") = "IZQUIERDA"
        nr("formato") = ""
        dtColumnasXLSX.Rows.Add(nr)

        nr = dtColumnasXLSX.NewRow
        nr("campo") = "CODIGO_CUENTA"
        nr("leyenda") = "CODIGO CUENTA"
        nr("alineado") = "IZQUIERDA"
        nr("formato") = ""
        dtColumnasXLSX.Rows.Add(nr)

        nr = dtColumnasXLSX.NewRow
        nr("campo") = "DESCRIPCION_CUENTA"
        nr("leyenda") = "DESCRIPCION CUENTA"
        nr("alineado") = "IZQUIERDA"
        nr("formato") = ""
        dtColumnasXLSX.Rows.Add(nr)

        nr = dtColumnasXLSX.NewRow
        nr("campo") = "COMENTARIOS"
        nr("leyenda") = "COMENTARIOS"
        nr("alineado") = "IZQUIERDA"
        nr("formato") = ""
        dtColumnasXLSX.Rows.Add(nr)
    End Sub


    ''' <summary>
    ''' Dispatch depends on the exact tab captions, and a caption not listed here makes the click do
    ''' nothing. Renaming a tab page therefore means updating this Select Case and the ones in the
    ''' print, screen and select-all handlers.
    ''' </summary>
    Private Sub ExportarExcelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarExcelToolStripButton.Click
        Dim tab As String = tc.TabPages(tc.SelectedIndex).Text
        Select Case tab
            Case "No agrupado"
                Exportar_no_agrupado()
            Case "Agrupado por Tipo"
                Exportar_agrupado_tipo()
            Case "Agrupado por Cuenta"
                Exportar_agrupado_cuenta()
        End Select
    End Sub

    ''' <summary>
    ''' Exports every concept to a single sheet: organization heading in rows 1 to 3, title in row
    ''' 5, headers in row 7 and one row per concept from row 8. Cancelling the save dialog exits
    ''' before Excel is started.
    ''' </summary>
    Private Sub Exportar_no_agrupado()
        Dim blnARCHIVOAbierto As Boolean
        Dim strArchivo As String = ""

        strArchivo = "CONCEPTOS"
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = strArchivo
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        If SaveDlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            strArchivo = SaveDlg.FileName

            ' A new Excel instance is started for each export and quit at the end, whether or not
            ' the save succeeds.
            Dim app As New Microsoft.Office.Interop.Excel.Application
            Dim libro As Microsoft.Office.Interop.Excel.Workbook = app.Workbooks.Add
            Me.Cursor = Cursors.WaitCursor
            Dim hoja As Microsoft.Office.Interop.Excel.Worksheet
            hoja = libro.Worksheets.Item(1)
            hoja.Name = "Hola1"
            hoja.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE
            hoja.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION
            ' The leading apostrophe makes Excel store the value as text instead of converting it
            ' to a number.
            hoja.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT


            hoja.Cells(5, 1) = "CONCEPTOS"
            hoja.Range(hoja.Cells(5, 1), hoja.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            Dim fila_inicio As Integer = 7

            ' The header for map row i goes to column i + 1 because Excel cells are 1-based.
            For i As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                hoja.Cells(fila_inicio, i + 1) = dtColumnasXLSX.Rows(i).Item("leyenda").ToString
            Next

            ' Top and bottom borders frame the header row across columns 1 to 6, the number of map
            ' rows.
            With hoja.Range(hoja.Cells(fila_inicio, 1), hoja.Cells(fila_inicio, dtColumnasXLSX.Rows.Count))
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

            Dim dt As New DataTable
            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()
                ' SELECT * over two joins returns several CODIGO and DESCRIPCION columns, and the
                ' adapter renames the later duplicates. The unaliased names therefore resolve to
                ' the first such column, and SELECT * lists the CONCEPTOS columns first. The
                ' aliases give the joined descriptions their own names. The inner joins leave out
                ' concepts without a matching account or type.
                Using da As New SqlClient.SqlDataAdapter("SELECT *, CUENTAS.DESCRIPCION AS DESCRIPCION_CUENTA, TIPOS_CONCEPTO.DESCRIPCION AS DESCRIPCION_TIPO FROM CONCEPTOS INNER JOIN CUENTAS ON CUENTAS.CODIGO = CONCEPTOS.CODIGO_CUENTA INNER JOIN TIPOS_CONCEPTO ON TIPOS_CONCEPTO.TIPO = CONCEPTOS.TIPO ORDER BY CONCEPTOS.CODIGO", cn)
                    da.Fill(dt)
                End Using
            End Using

            For i As Integer = 0 To dt.Rows.Count - 1
                For j As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                    ' Result row i goes to sheet row fila_inicio + 1 + i, taking its value from
                    ' the column named by the map's CAMPO; with 3 concepts they fill rows 8, 9 and
                    ' 10.
                    hoja.Cells(fila_inicio + 1 + i, j + 1) = dt.Rows(i).Item(dtColumnasXLSX.Rows(j).Item("campo").ToString)
                Next
            Next

            ' The bottom border goes on row fila_inicio + count. With 3 concepts that is row 10;
            ' with none it falls on the header row 7.
            With hoja.Range(hoja.Cells(fila_inicio + dt.Rows.Count, 1), hoja.Cells(fila_inicio + dt.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            ' AutoFit spans from the header row to the last data row across every sheet column, so
            ' column widths follow both headers and data.
            hoja.Range(hoja.Cells(fila_inicio, 1), hoja.Cells(fila_inicio + dt.Rows.Count, hoja.Columns.Count)).Columns.AutoFit()

            Me.Cursor = Cursors.Default

            ' If the save fails, the error is shown and the file is not opened. Below, the
            ' workbook is still closed without saving and Excel is quit.
            Try
                libro.SaveAs(strArchivo)
                blnARCHIVOAbierto = True
            Catch ex As Exception
                blnARCHIVOAbierto = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            libro.Close(False)
            app.Quit()
            app = Nothing
            ' This message appears after a failed save as well as after a successful one.
            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            If blnARCHIVOAbierto Then
                ' Receives the path chosen in the save dialog, and only when SaveAs did not throw.
                AbrirArchivo(strArchivo)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes one sheet per checked type, each with its own heading, a header row at row 8 and only
    ''' that type's concepts from row 9. With no checked types the loop does not run, and the new
    ''' workbook is saved with only its default empty sheets.
    ''' </summary>
    Private Sub Exportar_agrupado_tipo()
        Dim blnARCHIVOAbierto As Boolean
        Dim strArchivo As String = ""

        strArchivo = "CONCEPTOS AGRUPADO POR TIPO"
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = strArchivo
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        If SaveDlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            strArchivo = SaveDlg.FileName

            Dim app As New Microsoft.Office.Interop.Excel.Application
            Dim libro As Microsoft.Office.Interop.Excel.Workbook = app.Workbooks.Add
            Me.Cursor = Cursors.WaitCursor
            Dim hoja As Microsoft.Office.Interop.Excel.Worksheet
            For k As Integer = 0 To lvTipos.CheckedItems.Count - 1
                Dim it As ListViewItem = lvTipos.CheckedItems.Item(k)

                ' A new workbook has as many sheets as Excel is set to create, so existing sheets
                ' are reused first and only then added. Add's second argument places the new sheet
                ' after sheet k, the one just filled. With one default sheet and three checked
                ' types: k=0 reuses sheet 1, k=1 adds after sheet 1, and k=2 adds after sheet 2.
                If libro.Worksheets.Count >= k + 1 Then
                    hoja = libro.Worksheets.Item(k + 1)
                Else
                    hoja = libro.Worksheets.Add(Type.Missing, libro.Worksheets.Item(k))
                End If
                ' Excel limits sheet names to 31 characters, so the type description is cut to
                ' that length.
                hoja.Name = Microsoft.VisualBasic.Left(it.SubItems(2).Text, 31)
                hoja.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE
                hoja.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION
                hoja.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT

                hoja.Cells(5, 1) = "CONCEPTOS"
                hoja.Range(hoja.Cells(5, 1), hoja.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                hoja.Cells(6, 1) = "AGRUPADO: TIPO"
                hoja.Range(hoja.Cells(6, 1), hoja.Cells(6, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                ' The caption reads "TIPO: code - description", built from SubItems(1) and
                ' SubItems(2) of the checked item.
                hoja.Cells(7, 1) = "TIPO: " & it.SubItems(1).Text & " - " & it.SubItems(2).Text
                hoja.Range(hoja.Cells(7, 1), hoja.Cells(7, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                ' One row lower than in the ungrouped export because row 7 holds the type caption,
                ' so data starts at row 9.
                Dim fila_inicio As Integer = 8

                For i As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                    hoja.Cells(fila_inicio, i + 1) = dtColumnasXLSX.Rows(i).Item("leyenda")
                Next

                With hoja.Range(hoja.Cells(fila_inicio, 1), hoja.Cells(fila_inicio, dtColumnasXLSX.Rows.Count))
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

                Dim dt As New DataTable
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Using da As New SqlClient.SqlDataAdapter("SELECT *, CUENTAS.DESCRIPCION AS DESCRIPCION_CUENTA, TIPOS_CONCEPTO.DESCRIPCION AS DESCRIPCION_TIPO FROM CONCEPTOS INNER JOIN CUENTAS ON CUENTAS.CODIGO = CONCEPTOS.CODIGO_CUENTA INNER JOIN TIPOS_CONCEPTO ON TIPOS_CONCEPTO.TIPO = CONCEPTOS.TIPO WHERE CONCEPTOS.TIPO = @TIPO ORDER BY CONCEPTOS.CODIGO", cn)
                        ' The type code is sent as a string parameter taken from the list view
                        ' text.
                        da.SelectCommand.Parameters.AddWithValue("@TIPO", it.SubItems(1).Text)
                        da.Fill(dt)
                    End Using
                End Using


                For i As Integer = 0 To dt.Rows.Count - 1
                    For j As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                        hoja.Cells(fila_inicio + 1 + i, j + 1) = dt.Rows(i).Item(dtColumnasXLSX.Rows(j).Item("campo").ToString)
                    Next
                Next

                ' With 2 concepts the data fills rows 9 and 10 and this border goes on row 10;
                ' with none it lands on the header row 8.
                With hoja.Range(hoja.Cells(fila_inicio + dt.Rows.Count, 1), hoja.Cells(fila_inicio + dt.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With

                hoja.Range(hoja.Cells(fila_inicio, 1), hoja.Cells(fila_inicio + dt.Rows.Count, hoja.Columns.Count)).Columns.AutoFit()
            Next
            Me.Cursor = Cursors.Default

            Try
                libro.SaveAs(strArchivo)
                blnARCHIVOAbierto = True
            Catch ex As Exception
                blnARCHIVOAbierto = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            libro.Close(False)
            app.Quit()
            app = Nothing
            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            If blnARCHIVOAbierto Then
                AbrirArchivo(strArchivo)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same sheet-per-item layout as the type export, but driven by the accounts checked in
    ''' lvCuentas, with concepts filtered by CODIGO_CUENTA.
    ''' </summary>
    Private Sub Exportar_agrupado_cuenta()
        Dim blnARCHIVOAbierto As Boolean
        Dim strArchivo As String = ""

        strArchivo = "CONCEPTOS AGRUPADO POR CUENTA"
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = strArchivo
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        If SaveDlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            strArchivo = SaveDlg.FileName

            Dim app As New Microsoft.Office.Interop.Excel.Application
            Dim libro As Microsoft.Office.Interop.Excel.Workbook = app.Workbooks.Add
            Me.Cursor = Cursors.WaitCursor
            Dim hoja As Microsoft.Office.Interop.Excel.Worksheet
            For k As Integer = 0 To lvCuentas.CheckedItems.Count - 1
                Dim it As ListViewItem = lvCuentas.CheckedItems.Item(k)

                ' Same reuse-then-add rule as the type export, so sheet k + 1 holds checked
                ' account k.
                If libro.Worksheets.Count >= k + 1 Then
                    hoja = libro.Worksheets.Item(k + 1)
                Else
                    hoja = libro.Worksheets.Add(Type.Missing, libro.Worksheets.Item(k))
                End If
                ' The account description is cut to Excel's 31-character limit for sheet names.
                hoja.Name = Microsoft.VisualBasic.Left(it.SubItems(2).Text, 31)
                hoja.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE
                hoja.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION
                hoja.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT

                hoja.Cells(5, 1) = "CONCEPTOS"
                hoja.Range(hoja.Cells(5, 1), hoja.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                hoja.Cells(6, 1) = "AGRUPADO: CUENTA"
                hoja.Range(hoja.Cells(6, 1), hoja.Cells(6, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                hoja.Cells(7, 1) = "CUENTA: " & it.SubItems(1).Text & " - " & it.SubItems(2).Text
                hoja.Range(hoja.Cells(7, 1), hoja.Cells(7, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                Dim fila_inicio As Integer = 8

                For i As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                    hoja.Cells(fila_inicio, i + 1) = dtColumnasXLSX.Rows(i).Item("leyenda")
                Next

                With hoja.Range(hoja.Cells(fila_inicio, 1), hoja.Cells(fila_inicio, dtColumnasXLSX.Rows.Count))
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

                Dim dt As New DataTable
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Using da As New SqlClient.SqlDataAdapter("SELECT *, CUENTAS.DESCRIPCION AS DESCRIPCION_CUENTA, TIPOS_CONCEPTO.DESCRIPCION AS DESCRIPCION_TIPO FROM CONCEPTOS INNER JOIN CUENTAS ON CUENTAS.CODIGO = CONCEPTOS.CODIGO_CUENTA INNER JOIN TIPOS_CONCEPTO ON TIPOS_CONCEPTO.TIPO = CONCEPTOS.TIPO WHERE CONCEPTOS.CODIGO_CUENTA = @CODIGO_CUENTA ORDER BY CONCEPTOS.CODIGO", cn)
                        ' The account code is passed as text taken from SubItems(1) of the checked
                        ' item.
                        da.SelectCommand.Parameters.AddWithValue("@CODIGO_CUENTA", it.SubItems(1).Text)
                        da.Fill(dt)
                    End Using
                End Using


                For i As Integer = 0 To dt.Rows.Count - 1
                    For j As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                        hoja.Cells(fila_inicio + 1 + i, j + 1) = dt.Rows(i).Item(dtColumnasXLSX.Rows(j).Item("campo").ToString)
                    Next
                Next

                With hoja.Range(hoja.Cells(fila_inicio + dt.Rows.Count, 1), hoja.Cells(fila_inicio + dt.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With

                hoja.Range(hoja.Cells(fila_inicio, 1), hoja.Cells(fila_inicio + dt.Rows.Count, hoja.Columns.Count)).Columns.AutoFit()
            Next
            Me.Cursor = Cursors.Default

            Try
                libro.SaveAs(strArchivo)
                blnARCHIVOAbierto = True
            Catch ex As Exception
                blnARCHIVOAbierto = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            libro.Close(False)
            app.Quit()
            app = Nothing
            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            If blnARCHIVOAbierto Then
                AbrirArchivo(strArchivo)
            End If
        End If
    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Uses the same tab captions as the export dispatch, so both must change together.
    ''' </summary>
    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click
        Dim tab As String = tc.TabPages(tc.SelectedIndex).Text
        Select Case tab
            Case "No agrupado"
                Imprimir_no_agrupado()
            Case "Agrupado por Tipo"
                Imprimir_agrupado_tipo()
            Case "Agrupado por Cuenta"
                Imprimir_agrupado_cuenta()
        End Select
    End Sub

    ''' <summary>
    ''' The ungrouped report needs no selection. Its first data source is pointed at the configured
    ''' server, database and login before Refresh so that it reads from that database. The three
    ''' organization values fill its heading parameters.
    ''' </summary>
    Private Sub Imprimir_no_agrupado()
        Me.Cursor = Cursors.WaitCursor

        Dim objrep As New crArchivosConceptos_no_agrupado
        objrep.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        objrep.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        objrep.Refresh()
        objrep.VerifyDatabase()
        objrep.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        objrep.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
        objrep.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)

        ' frmReportesViewer is shown without waiting, so this method returns while the report is
        ' still open.
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.crv.ReportSource = objrep
        frmReportesViewer.Text = Me.Text
        frmReportesViewer.Show()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Requires at least one checked type; otherwise it warns and returns before any report is
    ''' created.
    ''' </summary>
    Private Sub Imprimir_agrupado_tipo()
        If lvTipos.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim rec As String = ""

        ' A filter is built only for a partial selection. When every type is checked, rec stays
        ' empty, so the report gets no selection formula and lists all types.
        If lvTipos.CheckedItems.Count <> lvTipos.Items.Count Then
            For Each it As ListViewItem In lvTipos.CheckedItems
                ' Each checked code adds a clause ending in " OR ", and Left then cuts those last
                ' four characters. With codes 1 and 3 checked, rec becomes "{CONCEPTOS.TIPO} = 1
                ' OR {CONCEPTOS.TIPO} = 3".
                rec &= "{CONCEPTOS.TIPO} = " & it.SubItems(1).Text & " OR "
            Next
            rec = Microsoft.VisualBasic.Left(rec, rec.Length - 4)
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim objrep As New crArchivosConceptos_tipo
        objrep.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        objrep.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        objrep.Refresh()
        objrep.VerifyDatabase()
        objrep.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        objrep.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
        objrep.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)
        ' The formula is assigned after the parameters and before the report reaches the viewer.
        objrep.RecordSelectionFormula = rec
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.crv.ReportSource = objrep
        frmReportesViewer.Text = Me.Text
        frmReportesViewer.Show()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same flow as the type report, but the clauses compare CONCEPTOS.CODIGO_CUENTA with the
    ''' checked account codes.
    ''' </summary>
    Private Sub Imprimir_agrupado_cuenta()
        If lvCuentas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim rec As String = ""

        ' When every account is checked, rec stays empty and all accounts are listed. With codes
        ' 10 and 20 checked, the trimmed formula is "{CONCEPTOS.CODIGO_CUENTA} = 10 OR
        ' {CONCEPTOS.CODIGO_CUENTA} = 20".
        If lvCuentas.CheckedItems.Count <> lvCuentas.Items.Count Then
            For Each it As ListViewItem In lvCuentas.CheckedItems
                rec &= "{CONCEPTOS.CODIGO_CUENTA} = " & it.SubItems(1).Text & " OR "
            Next
            rec = Microsoft.VisualBasic.Left(rec, rec.Length - 4)
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim objrep As New crArchivosConceptos_cuenta
        objrep.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        objrep.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        objrep.Refresh()
        objrep.VerifyDatabase()
        objrep.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        objrep.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
        objrep.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)
        objrep.RecordSelectionFormula = rec
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.crv.ReportSource = objrep
        frmReportesViewer.Text = Me.Text
        frmReportesViewer.Show()

        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' The screen listings open only when the permission check for USUARIO on SUELDOS, LISTADOS and
    ''' CONCEPTOS returns True. Otherwise the click does nothing and shows no message.
    ''' </summary>
    Private Sub PantallaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PantallaToolStripButton.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "CONCEPTOS") Then
            Dim tab As String = tc.TabPages(tc.SelectedIndex).Text
            Select Case tab
                Case "No agrupado"
                    ' The form's default instance is shown modally and disposed afterwards, so the
                    ' next use of the same name creates a fresh form.
                    With frmListadosArchivosConceptos_pantalla_no_agrupado
                        .ShowDialog()
                        .Dispose()
                    End With
                Case "Agrupado por Tipo"
                    If lvTipos.CheckedItems.Count = 0 Then
                        MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    ' The target form starts with an empty lv because the previous instance was
                    ' disposed, so only the currently checked types are added.
                    With frmListadosArchivosConceptos_pantalla_agrupado_tipo
                        For Each it As ListViewItem In lvTipos.CheckedItems
                            ' Items are cloned because a ListViewItem can belong to only one
                            ' ListView, and adding the original while it is still in lvTipos would
                            ' throw.
                            .lv.Items.Add(CType(it.Clone, ListViewItem))
                        Next
                        .ShowDialog()
                        .Dispose()
                    End With

                Case "Agrupado por Cuenta"
                    If lvCuentas.CheckedItems.Count = 0 Then
                        MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    With frmListadosArchivosConceptos_pantalla_agrupado_cuenta
                        For Each it As ListViewItem In lvCuentas.CheckedItems
                            ' Cloning keeps the checked accounts in lvCuentas, for the same reason
                            ' as with the types.
                            .lv.Items.Add(CType(it.Clone, ListViewItem))
                        Next
                        .ShowDialog()
                        .Dispose()
                    End With
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Only checks items and never unchecks them; on the ungrouped tab the click does nothing.
    ''' </summary>
    Private Sub SeleccionarTodoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeleccionarTodoToolStripButton.Click
        Dim tab As String = tc.TabPages(tc.SelectedIndex).Text
        Select Case tab
            Case "Agrupado por Tipo"
                For Each it As ListViewItem In lvTipos.Items
                    it.Checked = True
                Next
            Case "Agrupado por Cuenta"
                For Each it As ListViewItem In lvCuentas.Items
                    it.Checked = True
                Next
        End Select
    End Sub

End Class
