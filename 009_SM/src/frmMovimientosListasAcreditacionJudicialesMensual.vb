' Shows, for one payroll period, the judicial deductions to be credited, one row per employee and
' concept with the period's amounts summed, and turns that list into a tab-separated text file, an
' Excel workbook or a Crystal report. Procesar runs the query into the typed dataset's LISTA
' table, binds it through a BindingSource sorted by name and numbers the grid rows. The export,
' print and remove routines then read either the grid or that table, so Procesar has to run first.
' These routines are Friend Shared and receive the grid, binding source and dataset as arguments
' instead of using the form's fields. Quitar deletes rows from the grid, and through the binding
' from LISTA, so later exports leave them out.
Option Explicit On
Option Strict On
Imports BrimeLin
Imports Sylania_Mensajes_Pantalla
Imports LansaLin
Imports QuaneVan
Imports Microsoft.Office.Interop

Public Class frmMovimientosListasAcreditacionJudicialesMensual

    ''' <summary>
    ''' Owned by this form and refilled on each Procesar; its LISTA table is what the text export
    ''' and the report read.
    ''' </summary>
    Dim dsLista As New DataSetMovimientosListaAcreditacionJudicialesPorLiquidacion
    ''' <summary>
    ''' Sits between LISTA and the grid so the grid can show the rows sorted by NOMBRE without
    ''' reordering the table itself.
    ''' </summary>
    Dim bs As New BindingSource

    Public Sub New()
        InitializeComponent()
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub frmMovimientosListasAcreditacionJudicialesMensual_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Pre-fills the period box only when an active period exists; otherwise the user must type
        ' one before processing.
        If PERIODO_ACTIVO() <> "" Then
            txtPeriodo.Text = PERIODO_ACTIVO()
        End If
    End Sub

    Private Sub ProcesarToolStripButton_Click(sender As Object, e As EventArgs) Handles ProcesarToolStripButton.Click

        If Not PeriodoOk(txtPeriodo.Text) Then
            oMessageBox.MostrarError("Período inválido.", "Listados > Listas acreditación de descuentos judiciales > Procesar")
            txtPeriodo.Focus()
            Return
        End If

        ' Passing 0 as the liquidation makes Procesar total every liquidation of the month.
        Procesar(dg, bs, dsLista, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), 0)
    End Sub

    ''' <summary>
    ''' Fills the list of the month, or of its liquidation liquidacion when that is not 0 (the
    ''' screen per liquidation, frmMovimientosListasAcreditacionJudiciales).
    ''' </summary>
    Friend Shared Sub Procesar(dg As DataGridView, bs As BindingSource, dsLista As DataSetMovimientosListaAcreditacionJudicialesPorLiquidacion, anio As Short, mes As Short, liquidacion As Short)
        Dim sSQL As String
        ' Amounts are grouped per employee and judicial concept and summed. With liquidacion 0 the
        ' sum spans the whole month, e.g. 1000 in one liquidation and 500 in another give one row
        ' of 1500, while a nonzero value keeps only that liquidation's amount. Concepts with no
        ' judicial name, or with neither account nor CBU, are excluded, and HAVING drops totals of
        ' zero or less. RENGLON comes back as 0 and is numbered after binding.
        sSQL = "
         SELECT 
         0 AS RENGLON, 
         LEGAJOS.LEGAJO,
         LEGAJOS.NOMBRE,
         CONCEPTOS.CUENTA_JUDICIAL,
         CONCEPTOS.NOMBRE_JUDICIAL,
         CONCEPTOS.CODIGO AS CODIGO_CONCEPTO,
         CONCEPTOS.DESCRIPCION AS DESCRIPCION_CONCEPTO,
         CBU_JUDICIAL,
         SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS IMPORTE_JUDICIAL
         FROM LIQUIDACIONES_RECIBOS_CONCEPTOS 
         INNER JOIN CONCEPTOS ON 
         CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO
         LEFT JOIN LIQUIDACIONES_RECIBOS ON
         LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND
         LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND
         LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND
         LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO 
         LEFT JOIN AREAS ON 
         AREAS.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA 
         LEFT JOIN LEGAJOS ON
         LEGAJOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO
         WHERE 
         LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND
         LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND
         CONCEPTOS.NOMBRE_JUDICIAL <> '' AND
         (CONCEPTOS.CUENTA_JUDICIAL <> '' OR CONCEPTOS.CBU_JUDICIAL <> '')
         " & If(liquidacion <> 0, "AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @LIQUIDACION", "") & "
         GROUP BY 
         LEGAJOS.LEGAJO,
         LEGAJOS.NOMBRE,
         CONCEPTOS.CUENTA_JUDICIAL,
         CONCEPTOS.CODIGO,
         CONCEPTOS.DESCRIPCION,
         CONCEPTOS.CBU_JUDICIAL,
         CONCEPTOS.NOMBRE_JUDICIAL
         HAVING SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) > 0
         "

        ' Fill appends to the table, so clearing first keeps rows from a previous period out of
        ' the new result.
        dsLista.LISTA.Clear()

        Using da As New SqlClient.SqlDataAdapter(sSQL, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@ANIO", anio)
            da.SelectCommand.Parameters.AddWithValue("@MES", mes)
            ' Always added; when liquidacion is 0 the SQL text has no @LIQUIDACION and the value
            ' goes unused.
            da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            da.Fill(dsLista.LISTA)
        End Using

        bs.DataSource = dsLista.LISTA
        ' Sorting happens in the binding, not in the table, so grid order and LISTA row order can
        ' differ.
        bs.Sort = "NOMBRE"

        ' Keeps the designer's columns, such as dgcRenglon, instead of generating one column per
        ' table field.
        dg.AutoGenerateColumns = False
        dg.DataSource = bs

        Dim i As Integer

        ' Numbers rows in the displayed, name-sorted order: the alphabetically first name gets 1.
        For i = 0 To dg.Rows.Count - 1
            dg.Rows(i).Cells("dgcRenglon").Value = i + 1
        Next

        ' Makes the current values the rows' baseline, so a later delete through the grid followed
        ' by AcceptChanges removes rows from LISTA outright instead of leaving them in the Deleted
        ' state.
        dsLista.LISTA.AcceptChanges()

    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub ExportarToolStripButton_Click(sender As Object, e As EventArgs) Handles ExportarToolStripButton.Click

        ' The default button is No, so pressing Enter cancels the export.
        If MessageBox.Show("Tenga en cuenta que este proceso arroja un archivo de acreditación con las retenciones sumadas del mes." & vbNewLine _
                           & "También tiene la opción de ingresar por lista de acreditación de retenciones por liquidación." & vbNewLine & vbNewLine _
                           & "Continuar?",
                           "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' The year is inserted unformatted and the month padded to two digits, so month 3 appears
        ' as 03.
        ExportarTXT(Me, dg, dsLista, "LISTA JU MENSUAL - " & GetAnioPeriodo(txtPeriodo.Text) & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00"))
    End Sub

    Friend Shared Sub ExportarTXT(f As Form, dg As DataGridView, dsLista As DataSetMovimientosListaAcreditacionJudicialesPorLiquidacion, NombreArchivo As String)
        Dim fd As New SaveFileDialog
        fd.DefaultExt = "TXT"
        fd.Filter = "Archivo de Texto para MacroSueldo sin Encriptar (.TXT)|*.TXT"
        fd.FileName = NombreArchivo

        ' Cancelling or an empty file name returns without writing anything or showing the
        ' completion message.
        If fd.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
        If fd.FileName = "" Then Exit Sub

        ' GenerarNuevo catches its own errors, so the completion message below appears even after
        ' a failed write.
        f.Cursor = Cursors.WaitCursor
        GenerarNuevo(fd.FileName, dg, dsLista)
        f.Cursor = Cursors.Default

        oMessageBox.MostrarInformacion("Proceso conclído.", "LISTADOS > MOVIMIENTOS > Lista de acreditación judiciales por liquidación.")
    End Sub


    ''' <summary>
    ''' Writes one line per LISTA row in table order, not the grid's sorted order, so its row
    ''' numbers can differ from dgcRenglon. Each line has seven tab-separated fields: number, empty
    ''' agency, name, account, CBU, amount and an empty last field. A progress form tracks the rows
    ''' written.
    ''' </summary>
    Private Shared Sub GenerarNuevo(ByVal NombreArchivoTXT As String, dg As DataGridView, dsLista As DataSetMovimientosListaAcreditacionJudicialesPorLiquidacion)

        ' False overwrites any existing file at the chosen path.
        Dim sw As New IO.StreamWriter(NombreArchivoTXT, False, System.Text.Encoding.UTF8)
        Dim i As Integer

        SM.frmProgreso.pb.Minimum = 0
        SM.frmProgreso.pb.Maximum = dg.Rows.Count
        SM.frmProgreso.Show()

        Try

            For i = 0 To dsLista.LISTA.Rows.Count - 1

                Dim Renglon As String = (i + 1).ToString.Trim
                Dim Agencia As String = ""
                ' Padded with spaces and cut to exactly 64 characters: a 10-character name gets 54
                ' trailing spaces, a 70-character one loses its last 6.
                Dim Nombre As String = (dsLista.LISTA.Rows(i)("NOMBRE_JUDICIAL").ToString() & New String(" "c, 64)).Substring(0, 64)
                Dim Cuenta As String = dsLista.LISTA.Rows(i)("CUENTA_JUDICIAL").ToString()
                Dim CBU As String = dsLista.LISTA.Rows(i)("CBU_JUDICIAL").ToString()
                Dim Importe As Decimal = CDec(dsLista.LISTA.Rows(i)("IMPORTE_JUDICIAL"))
                Dim Altas As String = ""

                sw.Write(Renglon & vbTab, System.Text.Encoding.UTF8)
                sw.Write(Agencia & vbTab, System.Text.Encoding.UTF8)
                sw.Write(Nombre & vbTab, System.Text.Encoding.UTF8)
                ' When an account is present it fills the fourth field and the CBU field stays
                ' empty. The CBU is written only when there is no account, so a concept with both
                ' exports just the account.
                If Cuenta <> "" Then
                    sw.Write(Cuenta & vbTab, System.Text.Encoding.UTF8)
                    sw.Write("" & vbTab, System.Text.Encoding.UTF8)
                Else
                    sw.Write("" & vbTab, System.Text.Encoding.UTF8)
                    sw.Write(CBU & vbTab, System.Text.Encoding.UTF8)
                End If
                ' Pattern 0.00 gives two decimals, e.g. 1234.5 is written as 1234.50.
                sw.Write(FormatConPuntoDecimal(Importe, "0.00") & vbTab, System.Text.Encoding.UTF8)
                sw.Write(Altas, System.Text.Encoding.UTF8)
                sw.WriteLine()

                SM.frmProgreso.pb.Value = i + 1

            Next

        Catch ex As Exception
            oMessageBox.MostrarExepcion("Error mientras se generaba el arhivo.", "LISTADOS > LISTA DE ACREDITACION JUDICIALES > Exportar", ex)
        End Try

        ' Closed after the Try so the file is released even when a row fails; lines written before
        ' the failure stay in it.
        sw.Close()

        ' The progress form is disposed once writing ends, whether or not it failed.
        SM.frmProgreso.Dispose()

    End Sub


    Private Sub frmMovimientosListasAcreditacionJudiciales_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Forces the window back to maximized every time it is activated.
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub GenerarXSLXToolStripButton1_Click(sender As Object, e As EventArgs) Handles GenerarXSLXToolStripButton1.Click
        ' Pads the year to four digits and the month to two, giving the yyyy-mm list label.
        GenerarXLSX(Me, dg, "MES", Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00"))
    End Sub

    ''' <summary>
    ''' The shown list as a workbook: "por" is MES or LIQUIDACION, lista the period as yyyy-mm or
    ''' yyyy-mm-ll.
    ''' </summary>
    Friend Shared Sub GenerarXLSX(f As Form, dg As DataGridView, Por As String, Lista As String)

        ' Returns silently when the user lacks the print permission for this entry.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS",
            "MOVIMIENTOS", "LISTAS DE ACREDITACION DE SUELDOS") = False Then
            Exit Sub
        End If

        If dg.Rows.Count = 0 Then
            MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Starts True and turns False only if SaveAs throws; it decides whether the file is opened
        ' at the end.
        Dim Guardado As Boolean = True

        Dim NombreArchivo As String = "LISTA DE ACREDITACION JUDICIALES POR " & Por & " " & Lista

        Dim r As New SaveFileDialog
        r.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        r.DefaultExt = "XLSX"
        r.FileName = NombreArchivo
        r.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        If r.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
        NombreArchivo = r.FileName

        f.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Starts an Excel instance through COM interop; Quit below closes it after the save
        ' attempt.
        Dim Aplicacion As New Excel.Application
        Dim Libro As Excel.Workbook = Aplicacion.Workbooks.Add()
        Dim Hoja As Excel.Worksheet = CType(Libro.Worksheets(1), Excel.Worksheet)

        Hoja.Cells(1, 1) = oORGANIZACION.SELECT_PARAMETROS_NOMBRE

        Hoja.Cells(2, 1) = oORGANIZACION.SELECT_PARAMETROS_DIRECCION

        ' The leading apostrophe makes Excel store the CUIT as text instead of converting it to a
        ' number.
        Hoja.Cells(3, 1) = "'" & oORGANIZACION.SELECT_PARAMETROS_CUIT

        Hoja.Cells(5, 1) = "LISTA DE ACREDITACION POR " & Por

        Hoja.Range(Hoja.Cells(5, 1), Hoja.Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

        Hoja.Cells(8, 1) = "LISTA : " & Lista

        ' Row 9 holds the headers and data starts at row 10; with 3 grid rows the data fills rows
        ' 10 to 12 and the closing border goes under row 12.
        Dim c As Integer = 9

        For i = 0 To dg.Columns.Count - 1
            Hoja.Cells(c, i + 1) = dg.Columns(i).HeaderText
        Next

        Dim r1 As Excel.Range = Hoja.Range(Hoja.Cells(c, 1), Hoja.Cells(c, dg.Columns.Count))

        r1.VerticalAlignment = Excel.XlVAlign.xlVAlignTop

        Dim Bt As Excel.Border = r1.Borders(Excel.XlBordersIndex.xlEdgeTop)
        Bt.LineStyle = Excel.XlLineStyle.xlContinuous
        Bt.ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic

        Dim B As Excel.Border = r1.Borders(Excel.XlBordersIndex.xlEdgeBottom)
        B.LineStyle = Excel.XlLineStyle.xlContinuous
        B.ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic

        For i = 0 To dg.Rows.Count - 1
            For j = 0 To dg.Columns.Count - 1
                ' The CUENTA column is written as text with an apostrophe, so long account numbers
                ' keep leading zeros and all their digits; other cells are copied as values.
                If dg.Columns(j).HeaderText <> "CUENTA" Then
                    Hoja.Cells(c + 1 + i, j + 1) = dg.Rows(i).Cells(j).Value
                Else
                    Hoja.Cells(c + 1 + i, j + 1) = "'" & dg.Rows(i).Cells(j).Value.ToString
                End If
            Next
        Next

        For i = 0 To dg.Columns.Count - 1

            ' Grid format strings are copied as Excel number formats over the data rows, only for
            ' columns that have one.
            If dg.Columns(i).DefaultCellStyle.Format <> "" Then
                Hoja.Range(Hoja.Cells(c + 1, i + 1),
                                                Hoja.Cells(c + dg.Rows.Count, i + 1)).NumberFormat = dg.Columns(i).DefaultCellStyle.Format
            End If

        Next

        For i = 0 To dg.Columns.Count - 1
            ' Right-aligned grid columns stay right-aligned in Excel, header cell included.
            If dg.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight Then
                Hoja.Range(Hoja.Cells(c, i + 1),
                                                Hoja.Cells(c + dg.Rows.Count, i + 1)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
            End If
        Next

        Dim b2 As Microsoft.Office.Interop.Excel.Border = Hoja.Range(Hoja.Cells(c + dg.Rows.Count, 1), Hoja.Cells(c + dg.Rows.Count, dg.Columns.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
        b2.LineStyle = Excel.XlLineStyle.xlContinuous
        b2.ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic

        ' Autofits every sheet column over the header and data rows.
        Hoja.Range(Hoja.Cells(c, 1), Hoja.Cells(c + dg.Rows.Count, Hoja.Columns.Count)).Columns.AutoFit()
        f.Cursor = Cursors.Default

        Try
            Libro.SaveAs(NombreArchivo)
            Guardado = True
        Catch ex As Exception
            Guardado = False
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' False closes the workbook without a save prompt, whether or not SaveAs succeeded.
        Libro.Close(False)
        Aplicacion.Quit()
        Aplicacion = Nothing

        ' Shown even when the save failed; only opening the file depends on Guardado.
        MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        If Guardado Then AbrirArchivo(NombreArchivo)
    End Sub

    Private Sub ImprimirToolStripButton1_Click(sender As Object, e As EventArgs) Handles ImprimirToolStripButton1.Click
        ' The month has no leading zeros, so month 03 is passed as "3-" followed by the year.
        Imprimir(Me, dg, dsLista, New crMovimientosListasAcreditacionJudicialesMensual(), GetMesPeriodo(txtPeriodo.Text) & "-" & GetAnioPeriodo(txtPeriodo.Text))
    End Sub

    ''' <summary>
    ''' Feeds the whole dataset to the given report, adds the organization's name, address and CUIT
    ''' plus the period text as parameters, and shows it in the report viewer titled after the
    ''' calling form.
    ''' </summary>
    Friend Shared Sub Imprimir(f As Form, dg As DataGridView, dsLista As DataSetMovimientosListaAcreditacionJudicialesPorLiquidacion, rpt As CrystalDecisions.CrystalReports.Engine.ReportClass, Periodo As String)

        If dg.Rows.Count = 0 Then
            MessageBox.Show("No ha registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        rpt.SetDataSource(dsLista)
        rpt.Refresh()
        rpt.VerifyDatabase()

        rpt.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        rpt.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
        rpt.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)

        rpt.SetParameterValue("PERIODO", Periodo)

        ' Uses the viewer's default form instance, so every print reuses the same viewer window.
        frmReportesViewer.WindowState = FormWindowState.Maximized

        frmReportesViewer.crv.ReportSource = rpt

        frmReportesViewer.Text = f.Text
        frmReportesViewer.Show()

    End Sub

    Private Sub frmMovimientosListasAcreditacionJudicialesMensual_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the screen like the Salir button.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub QuitarToolStripButton1_Click(sender As Object, e As EventArgs) Handles QuitarToolStripButton1.Click
        Quitar(dg, dsLista)
    End Sub

    Friend Shared Sub Quitar(dg As DataGridView, dsLista As DataSetMovimientosListaAcreditacionJudicialesPorLiquidacion)

        ' With nothing selected, the current row gets selected and is removed; the error appears
        ' only when the grid has no current row.
        If dg.SelectedRows.Count = 0 Then
            If dg.CurrentRow Is Nothing Then
                oMessageBox.MostrarError("Seleccione una o mas filas.", "MOVIMIENTOS > LISTAS ACREDITACION JUDICIALES MENSUAL")
                Exit Sub
            Else
                dg.CurrentRow.Selected = True
            End If
        End If

        Dim i As Integer

        ' The loop count is fixed at the start, and each pass removes the first selected row,
        ' shrinking the collection; with 3 selected rows, three passes each take index 0. On the
        ' bound grid each removal deletes the DataRow through the binding source.
        For i = 0 To dg.SelectedRows.Count - 1
            dg.Rows.Remove(dg.SelectedRows(0))
        Next

        ' Commits those deletions so the removed rows leave LISTA entirely and the text export and
        ' report no longer see them.
        dsLista.LISTA.AcceptChanges()

    End Sub
End Class
