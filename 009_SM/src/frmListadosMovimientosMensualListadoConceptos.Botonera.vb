' Runs the toolbar of the monthly listing-by-concept form: on-screen, printer, Excel and
' select-all buttons, plus helpers that print or export grouped Crystal Reports. Each output
' button first checks the user's print permission, then validates the period text and the concept
' code, and only then branches on the tab selected in tc. Grouped variants narrow the output to
' the items checked in that tab's list view. They do this either by handing cloned items to a
' modal screen form or by appending a record-selection clause to the report. Each report object
' gets the configured server, database and logon before it is refreshed, then company, period and
' code parameters.
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmListadosMovimientosMensualListadoConceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the listing on screen in a modal form chosen by the selected tab; each form receives
    ''' year, month and concept code parsed from the text boxes, and grouped forms also receive the
    ''' checked items.
    ''' </summary>
    Private Sub PantallaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PantallaToolStripButton.Click

        ' When the permission check fails the handler just returns, so no validation message is
        ' shown here.
        If Not QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(BrimeLin.USUARIO, "SUELDOS", "LISTADOS", "POR MES - LISTADOS POR CONCEPTO") Then Exit Sub
        If Not PeriodoOk(txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtPeriodo.Focus()
            Exit Sub
        End If
        ' Integer.Parse is reached only after IsNumeric accepts the text, so the existence check
        ' and the forms below always get the parsed code.
        If Not IsNumeric(txtCodigo.Text) Then
            MessageBox.Show("Código inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtCodigo.Focus()
            Exit Sub
        End If
        If Not BrimeLin.oCONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtCodigo.Focus()
            Exit Sub
        End If
        ' The branch is picked by the tab's caption, so each literal must match the caption
        ' exactly, accents included; a caption that matches no Case makes the button do nothing.
        Select Case tc.TabPages(tc.SelectedIndex).Text
            Case "Agrupado por Planilla"
                ' An empty selection is refused for every grouped tab; the "No agrupado" branch
                ' has no list and no such check.
                If lvPlanillas.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Exit Sub
                End If
                ' Uses the form's default instance through its type name; after Dispose below, the
                ' next use of that name yields a fresh form, so values from an earlier run do not
                ' carry over.
                Dim f As frmListadosMovimientosMensualListadoConceptos_pantalla_planilla = frmListadosMovimientosMensualListadoConceptos_pantalla_planilla
                f.anio = GetAnioPeriodo(txtPeriodo.Text)
                f.mes = GetMesPeriodo(txtPeriodo.Text)
                f.codigo = Integer.Parse(txtCodigo.Text)
                For Each i1 As ListViewItem In lvPlanillas.CheckedItems
                    ' A ListViewItem can belong to only one ListView, so each checked item is
                    ' cloned; adding the original would fail while it still sits in lvPlanillas.
                    f.lv.Items.Add(CType(i1.Clone, ListViewItem))
                Next
                ' ShowDialog blocks until the screen form closes, so Dispose runs only after the
                ' user is done with it.
                f.ShowDialog()
                f.Dispose()
                f = Nothing
            ' Ungrouped listing: only year, month and code are passed, with no list of items.
            Case "No agrupado"
                Dim f As frmListadosMovimientosMensualListadoConceptos_pantalla_no_agrupado = frmListadosMovimientosMensualListadoConceptos_pantalla_no_agrupado
                f.anio = GetAnioPeriodo(txtPeriodo.Text)
                f.mes = GetMesPeriodo(txtPeriodo.Text)
                f.codigo = Integer.Parse(txtCodigo.Text)
                f.ShowDialog()
                f.Dispose()
            Case "Agrupado por Area"
                If lvAreas.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Exit Sub
                End If
                Dim f As frmListadosMovimientosMensualListadoConceptos_pantalla_area = frmListadosMovimientosMensualListadoConceptos_pantalla_area
                f.anio = GetAnioPeriodo(txtPeriodo.Text)
                f.mes = GetMesPeriodo(txtPeriodo.Text)
                f.codigo = Integer.Parse(txtCodigo.Text)
                For Each i1 As ListViewItem In lvAreas.CheckedItems
                    f.lv.Items.Add(CType(i1.Clone, ListViewItem))
                Next
                f.ShowDialog()
                f.Dispose()
                f = Nothing
            Case "Agrupado por Categoria"
                If lvCategorias.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Exit Sub
                End If
                Dim f As frmListadosMovimientosMensualListadoConceptos_pantalla_categoria = frmListadosMovimientosMensualListadoConceptos_pantalla_categoria
                f.anio = GetAnioPeriodo(txtPeriodo.Text)
                f.mes = GetMesPeriodo(txtPeriodo.Text)
                f.codigo = Integer.Parse(txtCodigo.Text)
                For Each i1 As ListViewItem In lvCategorias.CheckedItems
                    f.lv.Items.Add(CType(i1.Clone, ListViewItem))
                Next
                f.ShowDialog()
                f.Dispose()
                f = Nothing
            Case "Agrupado por Situación de Revista"
                If lvSituacion.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Exit Sub
                End If
                Dim f As frmListadosMovimientosMensualListadoConceptos_pantalla_situacion = frmListadosMovimientosMensualListadoConceptos_pantalla_situacion
                f.anio = GetAnioPeriodo(txtPeriodo.Text)
                f.mes = GetMesPeriodo(txtPeriodo.Text)
                f.codigo = Integer.Parse(txtCodigo.Text)
                For Each i1 As ListViewItem In lvSituacion.CheckedItems
                    f.lv.Items.Add(CType(i1.Clone, ListViewItem))
                Next
                f.ShowDialog()
                f.Dispose()
                f = Nothing
            Case "Agrupado por Liquidación"
                If lvLiquidacion.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Exit Sub
                End If
                Dim f As frmListadosMovimientosMensualListadoConceptos_pantalla_liquidacion = frmListadosMovimientosMensualListadoConceptos_pantalla_liquidacion
                f.anio = GetAnioPeriodo(txtPeriodo.Text)
                f.mes = GetMesPeriodo(txtPeriodo.Text)
                f.codigo = Integer.Parse(txtCodigo.Text)
                For Each i1 As ListViewItem In lvLiquidacion.CheckedItems
                    f.lv.Items.Add(CType(i1.Clone, ListViewItem))
                Next
                f.ShowDialog()
                f.Dispose()
                f = Nothing
        End Select

    End Sub

    ''' <summary>
    ''' Checks every item in the list of the selected tab; with all items checked, the print and PDF
    ''' routines add no filter and the report covers all records.
    ''' </summary>
    Private Sub SeleccionarTodoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeleccionarTodoToolStripButton.Click

        ' There is no "No agrupado" case because that tab has no list, so the button does nothing
        ' there.
        Select Case tc.TabPages(tc.SelectedIndex).Text
            Case "Agrupado por Planilla"
                For Each l As ListViewItem In lvPlanillas.Items
                    l.Checked = True
                Next
            Case "Agrupado por Area"
                For Each l As ListViewItem In lvAreas.Items
                    l.Checked = True
                Next
            Case "Agrupado por Categoria"
                For Each l As ListViewItem In lvCategorias.Items
                    l.Checked = True
                Next
            Case "Agrupado por Situación de Revista"
                For Each l As ListViewItem In lvSituacion.Items
                    l.Checked = True
                Next
            Case "Agrupado por Liquidación"
                For Each l As ListViewItem In lvLiquidacion.Items
                    l.Checked = True
                Next
        End Select

    End Sub

    ''' <summary>
    ''' Sends the report to the viewer instead of a modal form; it runs the same permission and
    ''' input checks as the screen button, then hands off to one Imprimir routine per tab caption.
    ''' </summary>
    Private Sub ImpresoraToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpresoraToolStripButton.Click

        If Not QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(BrimeLin.USUARIO, "SUELDOS", "LISTADOS", "POR MES - LISTADOS POR CONCEPTO") Then Exit Sub
        If Not PeriodoOk(txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtPeriodo.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtCodigo.Text) Then
            MessageBox.Show("Código inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtCodigo.Focus()
            Exit Sub
        End If
        If Not BrimeLin.oCONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtCodigo.Focus()
            Exit Sub
        End If
        Select Case tc.TabPages(tc.SelectedIndex).Text
            Case "Agrupado por Planilla"
                ImprimirAgrupadoPlanilla()
            Case "No agrupado"
                ImprimirNoAgrupado()
            Case "Agrupado por Area"
                ImprimirAgrupadoArea()
            Case "Agrupado por Categoria"
                ImprimirAgrupadoCategoria()
            Case "Agrupado por Situación de Revista"
                ImprimirAgrupadoSituacion()
            Case "Agrupado por Liquidación"
                ImprimirAgrupadoLiquidacion()
        End Select


    End Sub

    ''' <summary>
    ''' Saves the selected listing as an Excel workbook at a path the user picks, then opens it.
    ''' </summary>
    Private Sub ExcelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelToolStripButton.Click

        If Not QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(BrimeLin.USUARIO, "SUELDOS", "LISTADOS", "POR MES - LISTADOS POR CONCEPTO") Then Exit Sub
        If Not PeriodoOk(txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtPeriodo.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtCodigo.Text) Then
            MessageBox.Show("Código inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtCodigo.Focus()
            Exit Sub
        End If
        If Not BrimeLin.oCONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtCodigo.Focus()
            Exit Sub
        End If
        ' Builds the suggested file name from the code, the upper-cased tab caption and the
        ' period, with the year padded to four digits, e.g. year 7 becomes "0007".
        Dim sDefault As String = "" : sDefault = "LISTADO POR CONCEPTO " & txtCodigo.Text & " " & UCase(tc.TabPages(tc.SelectedIndex).Text) & " PERIODO " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "")
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = sDefault
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        ' Any result other than Cancel goes ahead with the path the dialog returns.
        If SaveDlg.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            sDefault = SaveDlg.FileName
            Cursor = Cursors.WaitCursor
            Try
                ' Unlike the other handlers, this dispatch compares tab page names rather than
                ' captions, so renaming a caption does not affect it.
                Select Case tc.TabPages(tc.SelectedIndex).Name
                    Case TabPage.Name
                        GrabarExcel(sDefault)
                    Case TabPagePlanilla.Name
                        GrabarExcelAgrupadoPlanilla(sDefault)
                    Case TabPageArea.Name
                        GrabarExcelAgrupadoArea(sDefault)
                    Case TabPageCategoria.Name
                        GrabarExcelAgrupadoCategoria(sDefault)
                    Case TabPageSituacion.Name
                        GrabarExcelAgrupadoSituacion(sDefault)
                    Case TabPageLiquidacion.Name
                        GrabarExcelAgrupadoLiquidacion(sDefault)
                End Select
                ' Opens the saved file with the program associated with its extension (where there
                ' is none, AbrirArchivo says where it was saved). A failure while writing is caught
                ' and shown as a message.
                AbrirArchivo(sDefault)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try
            ' Reached after both success and a caught error, so the wait cursor is always cleared
            ' here.
            Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Opens the per-planilla report in the shared viewer; the report object is not closed here
    ''' because the viewer keeps using it as its source.
    ''' </summary>
    Private Sub ImprimirAgrupadoPlanilla()

        If lvPlanillas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        Dim sF As String = ""
        Dim sT As String = ""
        ' When every item is checked no clause is added, so the report keeps its own selection
        ' formula unchanged.
        If lvPlanillas.CheckedItems.Count <> lvPlanillas.Items.Count Then
            sF = " AND ("
            sT = "PLANILLAS: "
            For Each i1 As ListViewItem In lvPlanillas.CheckedItems
                ' Each checked item adds one group "LIQUIDACION = a AND CODIGO_AREA = b AND
                ' CODIGO_PARTICION = c OR " from subitems 1, 2 and 4; AND binds tighter than OR,
                ' so the groups act as alternatives.
                sF = sF & "{LIQUIDACIONES_RECIBOS.LIQUIDACION} = " & i1.SubItems(1).Text & " AND {LIQUIDACIONES_RECIBOS.CODIGO_AREA} = " & i1.SubItems(2).Text & " AND {LIQUIDACIONES_RECIBOS.CODIGO_PARTICION} = " & i1.SubItems(4).Text & " OR "
                sT = sT & i1.SubItems(5).Text & ", "
            Next
            ' Drops the trailing " OR " (4 characters) and closes the parenthesis; e.g. two items
            ' give " AND (x1 AND y1 AND z1 OR x2 AND y2 AND z2)".
            sF = Microsoft.VisualBasic.Left(sF, sF.Length - 4) & ")"
            sT = Microsoft.VisualBasic.Left(sT, sT.Length - 2)
        End If
        Dim r As crListadoMensualConceptos_planilla = New crListadoMensualConceptos_planilla
        ' Connection and logon go on the first data source before Refresh and VerifyDatabase, so
        ' the report reads from the configured server and payroll database.
        r.DataSourceConnections.Item(0).SetConnection(BrimeLin.CONFIG_SERVIDOR_INSTANCIA, BrimeLin.CONFIG_BASE_SUELDOS, False)
        r.DataSourceConnections.Item(0).SetLogon(BrimeLin.CONFIG_USUARIO, BrimeLin.CONFIG_CONTRASENIA)
        r.Refresh()
        r.VerifyDatabase()
        ' Company name, address and tax number come from the organization settings, and the period
        ' and code come from the same text boxes that were validated by the caller.
        r.SetParameterValue("NOMBRE_EMPRESA", BrimeLin.oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        r.SetParameterValue("DIRECCION_EMPRESA", BrimeLin.oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
        r.SetParameterValue("CUIT_EMPRESA", BrimeLin.oORGANIZACION.SELECT_PARAMETROS_CUIT)
        r.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        r.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        r.SetParameterValue("CODIGO", txtCodigo.Text)
        r.SetParameterValue("IMPRIMIR_TOTAL_GENERAL", True)
        ' The built clause starts with " AND", so it extends the report's existing formula rather
        ' than replacing it.
        r.RecordSelectionFormula = r.RecordSelectionFormula & sF
        ' The viewer is shown non-modally and maximized, titled with this form's caption and the
        ' tab caption.
        frmReportesViewer.crv.ReportSource = r
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewer.Show()
        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Exports the per-area report as a PDF file at PathPDF, filtered to the checked areas unless
    ''' all of them are checked.
    ''' </summary>
    Private Sub GrabarPDFAgrupadoArea(ByVal PathPDF As String)

        Cursor = Cursors.WaitCursor
        Dim sF As String = ""
        Dim sT As String = ""
        If lvAreas.CheckedItems.Count <> lvAreas.Items.Count Then
            sF = " AND ("
            sT = "AREAS: "
            For Each i1 As ListViewItem In lvAreas.CheckedItems
                ' Each checked area adds "CODIGO_AREA = n OR " with n taken from subitem 1; the
                ' trailing " OR " is trimmed after the loop.
                sF = sF & "{LIQUIDACIONES_RECIBOS.CODIGO_AREA} = " & i1.SubItems(1).Text & " OR "
                sT = sT & i1.SubItems(1).Text & ", "
            Next
            sF = Microsoft.VisualBasic.Left(sF, sF.Length - 4) & ")"
            sT = Microsoft.VisualBasic.Left(sT, sT.Length - 2)
        End If
        Dim r As ReportDocument = New crListadoMensualConceptos_area
        ' The report is closed and disposed in Finally even if export fails; the exception still
        ' reaches the caller.
        Try
        r.DataSourceConnections.Item(0).SetConnection(BrimeLin.CONFIG_SERVIDOR_INSTANCIA, BrimeLin.CONFIG_BASE_SUELDOS, False)
        r.DataSourceConnections.Item(0).SetLogon(BrimeLin.CONFIG_USUARIO, BrimeLin.CONFIG_CONTRASENIA)
        r.Refresh()
        r.VerifyDatabase()
        r.SetParameterValue("NOMBRE_EMPRESA", BrimeLin.oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        r.SetParameterValue("DIRECCION_EMPRESA", BrimeLin.oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
        r.SetParameterValue("CUIT_EMPRESA", BrimeLin.oORGANIZACION.SELECT_PARAMETROS_CUIT)
        r.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        r.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        r.SetParameterValue("CODIGO", txtCodigo.Text)
        r.SetParameterValue("IMPRIMIR_TOTAL_GENERAL", True)
        r.RecordSelectionFormula = r.RecordSelectionFormula & sF
        ' Export goes to a disk file in PDF format with default format options, written to the
        ' path given.
        Dim diskOpts As CrystalDecisions.Shared.DiskFileDestinationOptions = New CrystalDecisions.Shared.DiskFileDestinationOptions()
        Dim formatOpts As CrystalDecisions.Shared.PdfRtfWordFormatOptions = New CrystalDecisions.Shared.PdfRtfWordFormatOptions()
        diskOpts.DiskFileName = PathPDF
        With r.ExportOptions
            .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
            .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
            .DestinationOptions = diskOpts
            .FormatOptions = formatOpts
        End With
        r.Export()
        Finally
            r.Close()
            r.Dispose()
        End Try
        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Same PDF export as the per-area routine, but for the per-planilla report and its filter on
    ''' liquidation, area and partition.
    ''' </summary>
    Private Sub GrabarPDFAgrupadoPlanilla(ByVal PathPDF As String)

        Cursor = Cursors.WaitCursor
        Dim sF As String = ""
        Dim sT As String = ""
        If lvPlanillas.CheckedItems.Count <> lvPlanillas.Items.Count Then
            sF = " AND ("
            sT = "PLANILLAS: "
            For Each i1 As ListViewItem In lvPlanillas.CheckedItems
                ' Uses the same subitem positions as ImprimirAgrupadoPlanilla (1, 2 and 4), so the
                ' printed and exported selections match for the same checked items.
                sF = sF & "{LIQUIDACIONES_RECIBOS.LIQUIDACION} = " & i1.SubItems(1).Text & " AND {LIQUIDACIONES_RECIBOS.CODIGO_AREA} = " & i1.SubItems(2).Text & " AND {LIQUIDACIONES_RECIBOS.CODIGO_PARTICION} = " & i1.SubItems(4).Text & " OR "
                sT = sT & i1.SubItems(5).Text & ", "
            Next
            sF = Microsoft.VisualBasic.Left(sF, sF.Length - 4) & ")"
            sT = Microsoft.VisualBasic.Left(sT, sT.Length - 2)
        End If
        Dim r As ReportDocument = New crListadoMensualConceptos_planilla
        Try
        r.DataSourceConnections.Item(0).SetConnection(BrimeLin.CONFIG_SERVIDOR_INSTANCIA, BrimeLin.CONFIG_BASE_SUELDOS, False)
        r.DataSourceConnections.Item(0).SetLogon(BrimeLin.CONFIG_USUARIO, BrimeLin.CONFIG_CONTRASENIA)
        r.Refresh()
        r.VerifyDatabase()
        r.SetParameterValue("NOMBRE_EMPRESA", BrimeLin.oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        r.SetParameterValue("DIRECCION_EMPRESA", BrimeLin.oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
        r.SetParameterValue("CUIT_EMPRESA", BrimeLin.oORGANIZACION.SELECT_PARAMETROS_CUIT)
        r.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        r.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        r.SetParameterValue("CODIGO", txtCodigo.Text)
        r.SetParameterValue("IMPRIMIR_TOTAL_GENERAL", True)
        ' Appends the clause to the report's own selection formula, as in the on-screen print
        ' path.
        r.RecordSelectionFormula = r.RecordSelectionFormula & sF
        Dim diskOpts As CrystalDecisions.Shared.DiskFileDestinationOptions = New CrystalDecisions.Shared.DiskFileDestinationOptions()
        Dim formatOpts As CrystalDecisions.Shared.PdfRtfWordFormatOptions = New CrystalDecisions.Shared.PdfRtfWordFormatOptions()
        diskOpts.DiskFileName = PathPDF
        With r.ExportOptions
            .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
            .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
            .DestinationOptions = diskOpts
            .FormatOptions = formatOpts
        End With
        ' Export writes to PathPDF at this point; the report is released only after that, in
        ' Finally.
        r.Export()
        Finally
            r.Close()
            r.Dispose()
        End Try
        Cursor = Cursors.Default

    End Sub

End Class
