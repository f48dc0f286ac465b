' Lets the user pick a date range and list vacation periods from LEGAJOS_VACACIONES in one of
' three ways: a separate on-screen form, a report shown in the shared report viewer, or an Excel
' workbook built cell by cell through Office interop. On load, the two date boxes are preset from
' the stored data. Every output button follows the same order: first the user's print permission
' for the vacation listing is checked, then ValidaDatos must accept both boxes, and only then are
' the texts parsed and used. The Excel path describes its columns in a COLUMNAS table that drives
' both the header row and which query field fills each column.
Imports System.Data.SqlClient
Imports BrimeLin
Imports BrimeLin.Module1
Imports QuaneVan

Public Class frmListados_movimientos_vacaciones
    Dim FiltroSelect As String = "1 = 1"
    Dim TituloFiltro As String = ""
    Dim lvActualizados As Boolean = False

    Private Sub frmListadosMovimientosEventos_licencias_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Both boxes are preset from the earliest and latest DESDE in LEGAJOS_VACACIONES. When that
        ' table is empty, MIN and MAX return NULL and the boxes stay blank.
        Using SQLConn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            ' One open connection serves both preset queries, and it is closed when the outer
            ' Using block ends.
            SQLConn.Open()

            Using Comm As New SqlCommand("SELECT MIN(DESDE) FROM LEGAJOS_VACACIONES", SQLConn)
                Dim Reader As SqlDataReader = Comm.ExecuteReader
                If (Reader.Read() = True) Then
                    If Reader(0) IsNot DBNull.Value Then
                        ' The box gets day/month/year text, which later reaches Date.TryParse and
                        ' DateTime.Parse under the current culture, so the round trip depends on
                        ' how that culture reads it.
                        txtFecha_desde.Text = Format(Reader(0), "dd/MM/yyyy")
                    End If
                End If
                ' SqlClient allows only one open reader per connection unless multiple active
                ' result sets are enabled, so this reader must be closed before the MAX query
                ' below runs on the same connection.
                Reader.Close()
            End Using

            Using Comm As New SqlCommand("SELECT MAX(DESDE) FROM LEGAJOS_VACACIONES", SQLConn)
                Dim Reader As SqlDataReader = Comm.ExecuteReader
                If (Reader.Read() = True) Then
                    If Reader(0) IsNot DBNull.Value Then
                        txtFecha_hasta.Text = Format(Reader(0), "dd/MM/yyyy")
                    End If
                End If
            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Selecting the whole text on focus means the first keystroke replaces the preset date rather
    ''' than being inserted into it.
    ''' </summary>
    Private Sub txtDesde_desde_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFecha_desde.GotFocus
        Me.txtFecha_desde.SelectAll()
    End Sub

    ''' <summary>
    ''' Every keystroke in the start box goes to the shared KeyPressed helper in Entero mode, so
    ''' what that helper accepts is what can be typed here.
    ''' </summary>
    Private Sub txtDesde_hata_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtDesde_hasta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFecha_hasta.GotFocus
        Me.txtFecha_hasta.SelectAll()
    End Sub

    Private Sub txtDesde_hasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' This handler also subscribes to txtFecha_desde.GotFocus, so it and the earlier handler both
    ''' run on each focus; the second SelectAll has the same effect as the first.
    ''' </summary>
    Private Sub txtHasta_desde_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFecha_desde.GotFocus
        Me.txtFecha_desde.SelectAll()
    End Sub

    Private Sub txtHasta_hata_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtHasta_hasta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFecha_hasta.GotFocus
        Me.txtFecha_hasta.SelectAll()
    End Sub

    Private Sub txtHasta_hasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_hasta_hasta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.lvActualizados = False
    End Sub

    Private Sub txtFecha_hasta_desde_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.lvActualizados = False
    End Sub

    Private Sub PantallaToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PantallaToolStripButton.Click
        ' When the permission check returns anything other than True, this handler does nothing
        ' further.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "LISTADO DE VACACIONES") = True Then
            If ValidaDatos() = True Then
                ' frmListados_movimientos_vacaciones_pantalla is the form's default instance.
                ' Disposing it after the modal dialog closes means the next click gets a fresh
                ' instance with the new dates instead of a disposed one.
                With frmListados_movimientos_vacaciones_pantalla
                    ' DateTime.Parse reads the same texts that ValidaDatos just accepted with
                    ' Date.TryParse under the same culture, so it does not throw here.
                    .fecha_desde = DateTime.Parse(txtFecha_desde.Text)
                    .fecha_hasta = DateTime.Parse(txtFecha_hasta.Text)
                    .ShowDialog()
                    .Dispose()
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' The boxes are checked in order, and the first one that fails is reported and focused, so the
    ''' user sees one message at a time. Only parseability is tested, not which date is earlier.
    ''' </summary>
    Private Function ValidaDatos() As Boolean
        Dim FechaDesde As Date
        Dim FechaHasta As Date

        ' Date.TryParse uses the current culture, so the accepted text forms are the ones that
        ' culture recognizes.
        If Date.TryParse(txtFecha_desde.Text, FechaDesde) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_desde.Focus()
            Return False
        End If
        If Date.TryParse(txtFecha_hasta.Text, FechaHasta) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_hasta.Focus()
            Return False
        End If
        Return True
    End Function

    Private Sub ImprimirToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImprimirToolStripButton.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "LISTADO DE VACACIONES") = True Then
            If ValidaDatos() = True Then
                Dim oReporte = New crListados_movimientos_vacaciones
                ' The report's first data source is pointed at the configured server instance and
                ' the CONFIG_BASE_SUELDOS database and logged on with the configured credentials.
                ' VerifyDatabase then checks the report against that database before any parameter
                ' is set.
                oReporte.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
                oReporte.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
                oReporte.VerifyDatabase()

                oReporte.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
                oReporte.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION())

                ' DESDE and HASTA receive the box texts as typed rather than parsed dates, so the
                ' report shows the same strings the user sees.
                oReporte.SetParameterValue("DESDE", txtFecha_desde.Text)
                oReporte.SetParameterValue("HASTA", txtFecha_hasta.Text)

                oReporte.SetParameterValue("NOMBRE_SOFTWARE", "Melrilia Sueldos y Jornales Municipal (SM)")

                ' frmReportesViewer is used through its default instance: it is maximized, given
                ' this form's caption and shown modally, so this handler waits until the viewer
                ' closes.
                frmReportesViewer.WindowState = FormWindowState.Maximized
                frmReportesViewer.crv.ReportSource = oReporte
                frmReportesViewer.Text = Me.Text
                frmReportesViewer.ShowDialog()
            End If
        End If
    End Sub

    Private Sub ExportarExcelToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExportarExcelToolStripButton.Click
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "LISTADO DE VACACIONES") = True Then
            If ValidaDatos() = True Then

                Dim pudo_grabar As Boolean
                '-- titulos
                Dim COLUMNAS As New DataSetEXPORTAR_EXCEL.COLUMNASDataTable
                ' A new row is appended and then filled through index Rows.Count - 1, which points
                ' at the row just added.
                COLUMNAS.AddCOLUMNASRow(COLUMNAS.NewCOLUMNASRow)
                COLUMNAS.Item(COLUMNAS.Rows.Count - 1).CAMPO = "LEGAJO"
                COLUMNAS.Item(COLUMNAS.Rows.Count - 1).LEYENDA = "LEGAJO"
                COLUMNAS.Item(COLUMNAS.Rows.Count - 1).ALINEADO = "IZQUIERDA"
                COLUMNAS.Item(COLUMNAS.Rows.Count - 1).FORMATO = ""

                COLUMNAS.AddCOLUMNASRow(COLUMNAS.NewCOLUMNASRow)
                COLUMNAS.Item(COLUMNAS.Rows.Count - 1).CAMPO = "NOMBRE"
                COLUMNAS.Item(COLUMNAS.Rows.Count - 1).LEYENDA = "NOMBRE"
                COLUMNAS.Item(COLUMNAS.Rows.Count - 1).ALINEADO = "IZQUIERDA"
                COLUMNAS.Item(COLUMNAS.Rows.Count - 1).FORMATO = ""

                COLUMNAS.AddCOLUMNASRow(COLUMNAS.NewCOLUMNASRow)
                COLUMNAS.Item(COLUMNAS.Rows.Count - 1).CAMPO = "RESOLUCION"
                COLUMNAS.Item(COLUMNAS.Rows.Count - 1).LEYENDA = "RESOLUCION"
                COLUMNAS.Item(COLUMNAS.Rows.Count - 1).ALINEADO = "IZQUIERDA"
                COLUMNAS.Item(COLUMNAS.Rows.Count - 1).FORMATO = ""

                COLUMNAS.AddCOLUMNASRow(COLUMNAS.NewCOLUMNASRow)
                COLUMNAS.Item(COLUMNAS.Rows.Count - 1).CAMPO = "DIAS_VACACIONES"
                ' Only here does the header differ from the field name: the DIAS_VACACIONES field
                ' is shown under the heading DIAS.
                COLUMNAS.Item(COLUMNAS.Rows.Count - 1).LEYENDA = "DIAS"
                COLUMNAS.Item(COLUMNAS.Rows.Count - 1).ALINEADO = "IZQUIERDA"
                COLUMNAS.Item(COLUMNAS.Rows.Count - 1).FORMATO = ""

                COLUMNAS.AddCOLUMNASRow(COLUMNAS.NewCOLUMNASRow)
                COLUMNAS.Item(COLUMNAS.Rows.Count - 1).CAMPO = "DESDE"
                COLUMNAS.Item(COLUMNAS.Rows.Count - 1).LEYENDA = "DESDE"
                COLUMNAS.Item(COLUMNAS.Rows.Count - 1).ALINEADO = "IZQUIERDA"
                COLUMNAS.Item(COLUMNAS.Rows.Count - 1).FORMATO = "dd/MM/yyyy"

                COLUMNAS.AddCOLUMNASRow(COLUMNAS.NewCOLUMNASRow)
                COLUMNAS.Item(COLUMNAS.Rows.Count - 1).CAMPO = "HASTA"
                COLUMNAS.Item(COLUMNAS.Rows.Count - 1).LEYENDA = "HASTA"
                COLUMNAS.Item(COLUMNAS.Rows.Count - 1).ALINEADO = "IZQUIERDA"
                COLUMNAS.Item(COLUMNAS.Rows.Count - 1).FORMATO = "dd/MM/yyyy"

                COLUMNAS.AddCOLUMNASRow(COLUMNAS.NewCOLUMNASRow)
                COLUMNAS.Item(COLUMNAS.Rows.Count - 1).CAMPO = "COMENTARIOS"
                COLUMNAS.Item(COLUMNAS.Rows.Count - 1).LEYENDA = "COMENTARIOS"
                COLUMNAS.Item(COLUMNAS.Rows.Count - 1).ALINEADO = "IZQUIERDA"
                COLUMNAS.Item(COLUMNAS.Rows.Count - 1).FORMATO = ""

                Dim NombreArchivo As String = ""
                NombreArchivo = "VACACIONES"
                SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
                SaveDlg.DefaultExt = "XLSX"
                SaveDlg.FileName = NombreArchivo
                SaveDlg.InitialDirectory = (Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments))

                ' Any result other than Cancel continues with the file name chosen in the dialog.
                If SaveDlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                    NombreArchivo = SaveDlg.FileName

                    Me.Cursor = Cursors.WaitCursor

                    Dim _Excel As Microsoft.Office.Interop.Excel.Application
                    Dim _Libro As Microsoft.Office.Interop.Excel.Workbook
                    Dim _WorkSheet As Microsoft.Office.Interop.Excel.Worksheet
                    Dim Rango As Microsoft.Office.Interop.Excel.Range
                    Dim Border As Microsoft.Office.Interop.Excel.Border

                    _Excel = New Microsoft.Office.Interop.Excel.Application
                    _Libro = _Excel.Workbooks.Add

                    ' With alerts off, SaveAs replaces an existing file of the same name without
                    ' Excel asking first.
                    _Excel.DisplayAlerts = False

                    _WorkSheet = DirectCast(_Libro.Worksheets(1), Microsoft.Office.Interop.Excel.Worksheet)
                    _WorkSheet.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE()
                    _WorkSheet.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION()
                    ' The leading apostrophe makes Excel store the value as text, so it is not
                    ' converted to a number and keeps its exact characters.
                    _WorkSheet.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT()

                    _WorkSheet.Cells(5, 1) = "LISTADO DE EVENTOS"
                    _WorkSheet.Range(_WorkSheet.Cells(5, 1), _WorkSheet.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                    _WorkSheet.Cells(6, 1) = "DESDE: " & txtFecha_desde.Text & " - HASTA: " & txtFecha_hasta.Text

                    ' Rows 1 to 3 hold organization data, row 5 the title and row 6 the range,
                    ' while row 7 stays empty. Row 8 holds the headers, and records start at row
                    ' 9.
                    Dim inicio As Integer = 8

                    For Col As Integer = 0 To COLUMNAS.Rows.Count - 1
                        _WorkSheet.Cells(inicio, Col + 1) = COLUMNAS.Rows(Col).Item("leyenda")
                    Next

                    ' The header band spans row 8 from column 1 to the column count. It gets top
                    ' and bottom borders and a slightly darkened light theme fill.
                    Rango = _WorkSheet.Range(_WorkSheet.Cells(inicio, 1), _WorkSheet.Cells(inicio, COLUMNAS.Rows.Count))
                    Rango.VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
                    Border = Rango.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                    Border.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    Border.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                    Border = Rango.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                    Border.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    Border.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                    Rango.Interior.Pattern = Microsoft.Office.Interop.Excel.Constants.xlBoth
                    Rango.Interior.PatternColorIndex = Microsoft.Office.Interop.Excel.Constants.xlAutomatic
                    Rango.Interior.ThemeColor = Microsoft.Office.Interop.Excel.XlThemeColor.xlThemeColorDark1
                    Rango.Interior.TintAndShade = -0.0499893185216834
                    Rango.Interior.PatternTintAndShade = 0

                    Dim datos_vacaciones As New DataTable
                    Using SQLConn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                        ' A period is listed when it overlaps the chosen range: it must start on
                        ' or before the end date and end on or after the start date. For example,
                        ' a period running from the 20th of one month to the 5th of the next is
                        ' listed for a range covering only that next month. Both dates go in as
                        ' yyyyMMdd literals, a form SQL Server reads the same way under any
                        ' language setting.
                        Dim strSQL As String = String.Concat("SELECT LEGAJOS_VACACIONES.LEGAJO, LEGAJOS.NOMBRE, LEGAJOS_VACACIONES.RESOLUCION, LEGAJOS_VACACIONES.DIAS_VACACIONES, LEGAJOS_VACACIONES.DESDE, LEGAJOS_VACACIONES.HASTA, LEGAJOS_VACACIONES.COMENTARIOS ", _
                                      "FROM LEGAJOS_VACACIONES ", _
                                      "INNER JOIN LEGAJOS ON LEGAJOS.LEGAJO = LEGAJOS_VACACIONES.LEGAJO ", _
                                      "WHERE LEGAJOS_VACACIONES.DESDE <= '", Format(Date.Parse(txtFecha_hasta.Text), "yyyyMMdd"), "' AND LEGAJOS_VACACIONES.HASTA >= '", Format(Date.Parse(txtFecha_desde.Text), "yyyyMMdd"), "' ", _
                                      "ORDER BY LEGAJOS.NOMBRE")

                        Using sqlAdap = New SqlClient.SqlDataAdapter(strSQL, SQLConn)
                            sqlAdap.Fill(datos_vacaciones)
                        End Using
                    End Using

                    ' The outer loop walks columns and the inner loop walks records, so record r
                    ' lands in row inicio + r + 1. With three records they fill rows 9, 10 and 11,
                    ' taking one interop call per cell, with each value looked up by its CAMPO
                    ' name.
                    For I As Integer = 0 To COLUMNAS.Rows.Count - 1
                        For Col_Datos As Integer = 0 To datos_vacaciones.Rows.Count - 1
                            _WorkSheet.Cells(inicio + Col_Datos + 1, I + 1) = datos_vacaciones.Rows(Col_Datos).Item(COLUMNAS.Rows(I).Item("campo").ToString)
                        Next
                    Next

                    ' Right alignment covers the header row through the last record row. Every
                    ' column here is IZQUIERDA, so this loop changes nothing unless an ALINEADO is
                    ' set to DERECHA.
                    For IE As Integer = 0 To COLUMNAS.Rows.Count - 1
                        If COLUMNAS.Rows(IE).Item("alineado").ToString = "DERECHA" Then
                            _WorkSheet.Range(_WorkSheet.Cells(inicio, IE + 1), _WorkSheet.Cells(inicio + datos_vacaciones.Rows.Count, (IE + 1))).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                        End If
                    Next

                    ' The closing bottom border goes under row inicio + record count, which is the
                    ' last record row; with no records it falls on the header row itself.
                    Border = _WorkSheet.Range(_WorkSheet.Cells(inicio + datos_vacaciones.Rows.Count, 1), _WorkSheet.Cells(inicio + datos_vacaciones.Rows.Count, COLUMNAS.Rows.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                    Border.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    Border.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

                    ' AutoFit runs over all worksheet columns but only for the header and record
                    ' rows, so widths come from row 8 down and not from the title lines above.
                    _WorkSheet.Range(_WorkSheet.Cells(inicio, 1), _WorkSheet.Cells(inicio + datos_vacaciones.Rows.Count, _WorkSheet.Columns.Count)).Columns.AutoFit()

                    ' The cursor is restored before saving, so the result message appears with the
                    ' normal cursor.
                    Me.Cursor = Cursors.Default

                    ' A failed SaveAs is reported with the exception text instead of ending the
                    ' handler, so the workbook is still closed and Excel still quit below.
                    Try
                        _Libro.SaveAs(NombreArchivo)
                        pudo_grabar = True
                        MessageBox.Show("Archivo guardado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Catch ex As System.Exception
                        pudo_grabar = False
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                    ' Closing with False discards the workbook without another save prompt, and
                    ' Quit then ends the Excel instance created above; setting the variable to
                    ' Nothing only drops this reference.
                    _Libro.Close(False)
                    _Excel.Quit()
                    _Excel = Nothing
                    ' AbrirArchivo is called only when SaveAs succeeded, so a failed save never
                    ' tries to open the file.
                    If pudo_grabar = True Then
                        AbrirArchivo(NombreArchivo)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closes this form directly, with no prompt and no save.
    ''' </summary>
    Private Sub SalirToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

End Class
