' Builds the monthly per-concept listing from Crystal Reports templates grouped by situation,
' category, liquidation or area, or ungrouped. The GrabarPDF methods export it to a PDF at a given
' path, and the Imprimir methods show it in the shared viewer form. Each method follows the same
' order: turn the checked rows of one list view into an OR filter on a LIQUIDACIONES_RECIBOS
' field, create the report, point its first data source at the configured server and credentials,
' refresh and verify it, fill the shared parameters, and append the filter to the report's record
' selection formula. The PDF methods close and dispose the report in a Finally block, while the
' viewer methods leave it bound to the viewer.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports BrimeLin

Partial Public Class frmListadosMovimientosMensualListadoConceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the situation-grouped report to the file named by PathPDF, restricted to the rows
    ''' checked in lvSituacion; the text of column 1 of each checked row is the code that goes into
    ''' the filter.
    ''' </summary>
    Private Sub GrabarPDFAgrupadoSituacion(ByVal PathPDF As String)
        Me.Cursor = Cursors.WaitCursor
        Dim cConsulta As String = ""
        Dim cTitulo As String = ""

        ' A filter is built only when the checked count differs from the row count. Example: with
        ' codes 3 and 7 checked out of ten rows, the loop leaves " AND
        ' ({LIQUIDACIONES_RECIBOS.CODIGO_SITUACION} = 3 OR
        ' {LIQUIDACIONES_RECIBOS.CODIGO_SITUACION} = 7 OR " before trimming.
        If lvSituacion.CheckedItems.Count <> lvSituacion.Items.Count Then
            cConsulta = " AND ("
            cTitulo = "SITUACION DE REVISTA : "
            For Each li As ListViewItem In lvSituacion.CheckedItems
                ' The subitem text is concatenated without quotes, so the formula compares the
                ' field against whatever literal that text forms.
                cConsulta &= "{LIQUIDACIONES_RECIBOS.CODIGO_SITUACION} = " & li.SubItems.Item(1).Text & " OR "
                cTitulo &= li.SubItems.Item(1).Text & ", "
            Next
            ' Dropping the last four characters removes the trailing " OR " and the appended
            ' parenthesis closes the group, turning the example into "... = 3 OR ... = 7)". The
            ' title loses its trailing ", " the same way, giving "SITUACION DE REVISTA : 3, 7".
            cConsulta = Microsoft.VisualBasic.Left(cConsulta, cConsulta.Length - 4) & ")"
            cTitulo = Microsoft.VisualBasic.Left(cTitulo, cTitulo.Length - 2)
        End If

        Dim oReporte As ReportDocument
        ' The concrete report class fixes the grouping; holding it as a ReportDocument means the
        ' rest of the method uses only ReportDocument members.
        oReporte = New crListadoMensualConceptos_situacion
        ' Try begins after construction, so Finally runs only for a report that exists, and Close
        ' and Dispose happen whether or not a later step throws.
        Try
        ' Only the first data source connection is repointed, to CONFIG_SERVIDOR_INSTANCIA and
        ' CONFIG_BASE_SUELDOS; the False argument turns off integrated security, so the user and
        ' password given to SetLogon are what authenticate.
        oReporte.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        oReporte.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        ' Refresh and VerifyDatabase come after the connection and logon are set, so they work
        ' against the configured database rather than the one saved in the template.
        oReporte.Refresh()
        oReporte.VerifyDatabase()
        ' Header values come from oORGANIZACION; GetAnioPeriodo and GetMesPeriodo both read the
        ' same period text box to fill ANIO and MES, and CODIGO is passed as the raw text of
        ' txtCodigo.
        oReporte.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        oReporte.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
        oReporte.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT())
        oReporte.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        oReporte.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        oReporte.SetParameterValue("CODIGO", txtCodigo.Text)
        oReporte.SetParameterValue("IMPRIMIR_TOTAL_GENERAL", True)
        ' The filter is appended last. When every row is checked, cConsulta is empty and the
        ' template's formula stays as designed; otherwise the leading AND extends the condition
        ' the template already holds.
        oReporte.RecordSelectionFormula = oReporte.RecordSelectionFormula & cConsulta

        Dim oExportOptions As CrystalDecisions.Shared.ExportOptions
        ' The destination and format objects are attached to the report's own ExportOptions, so
        ' the Export call below writes PDF to PathPDF.
        Dim oDiskFileDestinationOptions As New CrystalDecisions.Shared.DiskFileDestinationOptions()
        Dim oFormatOptions As New CrystalDecisions.Shared.PdfRtfWordFormatOptions()
        oDiskFileDestinationOptions.DiskFileName = PathPDF
        oExportOptions = oReporte.ExportOptions

        With oExportOptions
            .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
            .ExportFormatType = ExportFormatType.PortableDocFormat
            .DestinationOptions = oDiskFileDestinationOptions
            .FormatOptions = oFormatOptions
        End With

        oReporte.Export()
        Finally
            ' Close precedes Dispose so the loaded report is released even when the refresh, a
            ' parameter or the export raised.
            oReporte.Close()
            oReporte.Dispose()
        End Try
        ' The default cursor returns only after the Try block finishes normally.
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Same export sequence as the situation PDF, but on the category-grouped report, with the
    ''' filter on CODIGO_CATEGORIA taken from column 1 of lvCategorias.
    ''' </summary>
    Private Sub GrabarPDFAgrupadoCategoria(ByVal PathPDF As String)
        Me.Cursor = Cursors.WaitCursor
        Dim cConsulta As String = ""
        Dim cTitulo As String = ""

        ' Example: checking only category 12 out of five rows yields " AND
        ' ({LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA} = 12)" after trimming, and the title
        ' "CATEGORIAS : 12".
        If lvCategorias.CheckedItems.Count <> lvCategorias.Items.Count Then
            cConsulta = " AND ("
            cTitulo = "CATEGORIAS : "
            For Each li As ListViewItem In lvCategorias.CheckedItems
                cConsulta &= "{LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA} = " & li.SubItems.Item(1).Text & " OR "
                cTitulo &= li.SubItems.Item(1).Text & ", "
            Next
            cConsulta = Microsoft.VisualBasic.Left(cConsulta, cConsulta.Length - 4) & ")"
            cTitulo = Microsoft.VisualBasic.Left(cTitulo, cTitulo.Length - 2)
        End If

        Dim oReporte As ReportDocument
        ' The category template supplies the grouping; every step after this mirrors the other PDF
        ' methods.
        oReporte = New crListadoMensualConceptos_categoria
        Try
        oReporte.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        oReporte.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        oReporte.Refresh()
        oReporte.VerifyDatabase()
        oReporte.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        oReporte.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
        oReporte.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT())
        oReporte.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        oReporte.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        oReporte.SetParameterValue("CODIGO", txtCodigo.Text)
        oReporte.SetParameterValue("IMPRIMIR_TOTAL_GENERAL", True)
        ' With all categories checked nothing is appended, so the report covers every category its
        ' template formula admits.
        oReporte.RecordSelectionFormula = oReporte.RecordSelectionFormula & cConsulta

        Dim oExportOptions As CrystalDecisions.Shared.ExportOptions
        Dim oDiskFileDestinationOptions As New CrystalDecisions.Shared.DiskFileDestinationOptions()
        Dim oFormatOptions As New CrystalDecisions.Shared.PdfRtfWordFormatOptions()
        oDiskFileDestinationOptions.DiskFileName = PathPDF
        oExportOptions = oReporte.ExportOptions

        With oExportOptions
            .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
            .ExportFormatType = ExportFormatType.PortableDocFormat
            .DestinationOptions = oDiskFileDestinationOptions
            .FormatOptions = oFormatOptions
        End With

        oReporte.Export()
        Finally
            oReporte.Close()
            oReporte.Dispose()
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Exports the liquidation-grouped report to PathPDF, filtered on the LIQUIDACION field by the
    ''' rows checked in lvLiquidacion.
    ''' </summary>
    Private Sub GrabarPDFAgrupadoLiquidacion(ByVal PathPDF As String)
        Me.Cursor = Cursors.WaitCursor
        Dim cConsulta As String = ""
        Dim cTitulo As String = ""

        ' When all rows are checked the counts match, cConsulta stays empty and no liquidation
        ' filter is added.
        If lvLiquidacion.CheckedItems.Count <> lvLiquidacion.Items.Count Then
            cConsulta = " AND ("
            cTitulo = "LIQUIDACION : "
            For Each li As ListViewItem In lvLiquidacion.CheckedItems
                ' Each checked liquidation adds one equality term, so two checked rows give two
                ' terms joined by OR inside one parenthesised group.
                cConsulta &= "{LIQUIDACIONES_RECIBOS.LIQUIDACION} = " & li.SubItems.Item(1).Text & " OR "
                cTitulo &= li.SubItems.Item(1).Text & ", "
            Next
            cConsulta = Microsoft.VisualBasic.Left(cConsulta, cConsulta.Length - 4) & ")"
            cTitulo = Microsoft.VisualBasic.Left(cTitulo, cTitulo.Length - 2)
        End If

        Dim oReporte As ReportDocument
        ' The liquidation template is shared with ImprimirAgrupadoLiquidacion, which builds the
        ' identical filter for on-screen display.
        oReporte = New crListadoMensualConceptos_liquidacion
        Try
        oReporte.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        oReporte.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        oReporte.Refresh()
        oReporte.VerifyDatabase()
        oReporte.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        oReporte.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
        oReporte.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT())
        oReporte.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        oReporte.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        oReporte.SetParameterValue("CODIGO", txtCodigo.Text)
        oReporte.SetParameterValue("IMPRIMIR_TOTAL_GENERAL", True)
        oReporte.RecordSelectionFormula = oReporte.RecordSelectionFormula & cConsulta

        Dim oExportOptions As CrystalDecisions.Shared.ExportOptions
        Dim oDiskFileDestinationOptions As New CrystalDecisions.Shared.DiskFileDestinationOptions()
        Dim oFormatOptions As New CrystalDecisions.Shared.PdfRtfWordFormatOptions()
        oDiskFileDestinationOptions.DiskFileName = PathPDF
        oExportOptions = oReporte.ExportOptions

        With oExportOptions
            .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
            .ExportFormatType = ExportFormatType.PortableDocFormat
            .DestinationOptions = oDiskFileDestinationOptions
            .FormatOptions = oFormatOptions
        End With

        oReporte.Export()
        Finally
            oReporte.Close()
            oReporte.Dispose()
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Exports the ungrouped report; no list view is read, so no filter is built and the record
    ''' selection formula is left exactly as the template defines it.
    ''' </summary>
    Private Sub GrabarPDFNoagrupado(ByVal PathPDF As String)
        Me.Cursor = Cursors.WaitCursor

        Dim oReporte As ReportDocument
        oReporte = New crListadoMensualConceptos_no_agrupado
        Try
        oReporte.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        oReporte.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        oReporte.Refresh()
        oReporte.VerifyDatabase()
        oReporte.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        oReporte.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
        oReporte.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT())
        oReporte.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        oReporte.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        oReporte.SetParameterValue("CODIGO", txtCodigo.Text)
        ' IMPRIMIR_TOTAL_GENERAL is set to True in every method of this file, so each output
        ' requests the grand total.
        oReporte.SetParameterValue("IMPRIMIR_TOTAL_GENERAL", True)

        Dim oExportOptions As CrystalDecisions.Shared.ExportOptions
        Dim oDiskFileDestinationOptions As New CrystalDecisions.Shared.DiskFileDestinationOptions()
        Dim oFormatOptions As New CrystalDecisions.Shared.PdfRtfWordFormatOptions()
        oDiskFileDestinationOptions.DiskFileName = PathPDF
        oExportOptions = oReporte.ExportOptions

        With oExportOptions
            .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
            .ExportFormatType = ExportFormatType.PortableDocFormat
            .DestinationOptions = oDiskFileDestinationOptions
            .FormatOptions = oFormatOptions
        End With

        ' The ungrouped export also runs inside Try, so the report is closed and disposed even if
        ' Export fails.
        oReporte.Export()
        Finally
            oReporte.Close()
            oReporte.Dispose()
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Shows the liquidation-grouped report in the viewer instead of exporting it; at least one row
    ''' must be checked, otherwise an error box appears and no report is built.
    ''' </summary>
    Private Sub ImprimirAgrupadoLiquidacion()
        If lvLiquidacion.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The wait cursor is set only after the check passes, so the early exit leaves the cursor
        ' as it was.
        Me.Cursor = Cursors.WaitCursor
        Dim cConsulta As String = ""
        Dim cTitulo As String = ""

        If lvLiquidacion.CheckedItems.Count <> lvLiquidacion.Items.Count Then
            cConsulta = " AND ("
            cTitulo = "LIQUIDACION : "
            For Each li As ListViewItem In lvLiquidacion.CheckedItems
                cConsulta &= "{LIQUIDACIONES_RECIBOS.LIQUIDACION} = " & li.SubItems.Item(1).Text & " OR "
                cTitulo &= li.SubItems.Item(1).Text & ", "
            Next
            cConsulta = Microsoft.VisualBasic.Left(cConsulta, cConsulta.Length - 4) & ")"
            cTitulo = Microsoft.VisualBasic.Left(cTitulo, cTitulo.Length - 2)
        End If

        ' No Try/Finally here: the report is not closed because it stays bound to the viewer after
        ' this method returns.
        Dim oReporte As New crListadoMensualConceptos_liquidacion
        oReporte.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        oReporte.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        oReporte.Refresh()
        oReporte.VerifyDatabase()
        oReporte.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        oReporte.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
        oReporte.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT())
        oReporte.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        oReporte.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        oReporte.SetParameterValue("CODIGO", txtCodigo.Text)
        oReporte.SetParameterValue("IMPRIMIR_TOTAL_GENERAL", True)
        oReporte.RecordSelectionFormula = oReporte.RecordSelectionFormula & cConsulta

        ' frmReportesViewer is used through its default instance, so each call replaces the
        ' ReportSource of that one viewer window.
        frmReportesViewer.crv.ReportSource = oReporte
        frmReportesViewer.WindowState = FormWindowState.Maximized
        ' The viewer caption joins this form's text and the caption of the currently selected tab,
        ' as "<form text> - <tab text>".
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages.Item(tc.SelectedIndex).Text
        frmReportesViewer.Show()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Shows the area-grouped report, filtered on CODIGO_AREA from lvAreas; in this file the area
    ''' grouping is reached only through the viewer, not through a PDF export.
    ''' </summary>
    Private Sub ImprimirAgrupadoArea()
        If lvAreas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Dim cConsulta As String = ""
        Dim cTitulo As String = ""

        ' Example: areas 4 and 9 checked out of six rows give " AND
        ' ({LIQUIDACIONES_RECIBOS.CODIGO_AREA} = 4 OR {LIQUIDACIONES_RECIBOS.CODIGO_AREA} = 9)"
        ' and the title "AREAS: 4, 9".
        If lvAreas.CheckedItems.Count <> lvAreas.Items.Count Then
            cConsulta = " AND ("
            cTitulo = "AREAS: "
            For Each li As ListViewItem In lvAreas.CheckedItems
                cConsulta &= "{LIQUIDACIONES_RECIBOS.CODIGO_AREA} = " & li.SubItems.Item(1).Text & " OR "
                cTitulo &= li.SubItems.Item(1).Text & ", "
            Next
            cConsulta = Microsoft.VisualBasic.Left(cConsulta, cConsulta.Length - 4) & ")"
            cTitulo = Microsoft.VisualBasic.Left(cTitulo, cTitulo.Length - 2)
        End If

        Dim oReporte As New crListadoMensualConceptos_area
        oReporte.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        oReporte.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        oReporte.Refresh()
        oReporte.VerifyDatabase()
        oReporte.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        oReporte.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
        oReporte.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT())
        oReporte.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        oReporte.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        oReporte.SetParameterValue("CODIGO", txtCodigo.Text)
        oReporte.SetParameterValue("IMPRIMIR_TOTAL_GENERAL", True)
        oReporte.RecordSelectionFormula = oReporte.RecordSelectionFormula & cConsulta

        ' As in the other viewer methods, showing the form keeps the report open for the viewer to
        ' render.
        frmReportesViewer.crv.ReportSource = oReporte
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages.Item(tc.SelectedIndex).Text
        frmReportesViewer.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Viewer counterpart of GrabarPDFAgrupadoCategoria: same category filter, but the result is
    ''' displayed rather than written to disk.
    ''' </summary>
    Private Sub ImprimirAgrupadoCategoria()
        If lvCategorias.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Dim cConsulta As String = ""
        Dim cTitulo As String = ""

        ' The filter is skipped when every category is checked, so the template's own selection
        ' decides the rows.
        If lvCategorias.CheckedItems.Count <> lvCategorias.Items.Count Then
            cConsulta = " AND ("
            cTitulo = "CATEGORIAS : "
            For Each li As ListViewItem In lvCategorias.CheckedItems
                cConsulta &= "{LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA} = " & li.SubItems.Item(1).Text & " OR "
                cTitulo &= li.SubItems.Item(1).Text & ", "
            Next
            cConsulta = Microsoft.VisualBasic.Left(cConsulta, cConsulta.Length - 4) & ")"
            cTitulo = Microsoft.VisualBasic.Left(cTitulo, cTitulo.Length - 2)
        End If

        Dim oReporte As New crListadoMensualConceptos_categoria
        oReporte.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        oReporte.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        oReporte.Refresh()
        oReporte.VerifyDatabase()
        oReporte.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        oReporte.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
        oReporte.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT())
        oReporte.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        oReporte.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        oReporte.SetParameterValue("CODIGO", txtCodigo.Text)
        oReporte.SetParameterValue("IMPRIMIR_TOTAL_GENERAL", True)
        oReporte.RecordSelectionFormula = oReporte.RecordSelectionFormula & cConsulta

        frmReportesViewer.crv.ReportSource = oReporte
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages.Item(tc.SelectedIndex).Text
        frmReportesViewer.Show()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Viewer counterpart of GrabarPDFAgrupadoSituacion, using the same situation template and the
    ''' same CODIGO_SITUACION filter from lvSituacion.
    ''' </summary>
    Private Sub ImprimirAgrupadoSituacion()
        If lvSituacion.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Dim cConsulta As String = ""
        Dim cTitulo As String = ""

        ' Example: situation 2 checked out of three rows gives " AND
        ' ({LIQUIDACIONES_RECIBOS.CODIGO_SITUACION} = 2)" and the title "SITUACION DE REVISTA :
        ' 2".
        If lvSituacion.CheckedItems.Count <> lvSituacion.Items.Count Then
            cConsulta = " AND ("
            cTitulo = "SITUACION DE REVISTA : "
            For Each li As ListViewItem In lvSituacion.CheckedItems
                cConsulta &= "{LIQUIDACIONES_RECIBOS.CODIGO_SITUACION} = " & li.SubItems.Item(1).Text & " OR "
                cTitulo &= li.SubItems.Item(1).Text & ", "
            Next
            cConsulta = Microsoft.VisualBasic.Left(cConsulta, cConsulta.Length - 4) & ")"
            cTitulo = Microsoft.VisualBasic.Left(cTitulo, cTitulo.Length - 2)
        End If

        Dim oReporte As New crListadoMensualConceptos_situacion
        oReporte.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        oReporte.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        oReporte.Refresh()
        oReporte.VerifyDatabase()
        oReporte.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        oReporte.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
        oReporte.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT())
        oReporte.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        oReporte.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        oReporte.SetParameterValue("CODIGO", txtCodigo.Text)
        oReporte.SetParameterValue("IMPRIMIR_TOTAL_GENERAL", True)
        ' The filter is appended after all parameters are set, which is the same order used by
        ' every method in this file.
        oReporte.RecordSelectionFormula = oReporte.RecordSelectionFormula & cConsulta

        frmReportesViewer.crv.ReportSource = oReporte
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages.Item(tc.SelectedIndex).Text
        frmReportesViewer.Show()
        Me.Cursor = Cursors.Default
    End Sub

End Class
