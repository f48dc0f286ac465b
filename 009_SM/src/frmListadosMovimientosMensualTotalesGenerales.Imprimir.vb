' Builds two Crystal Reports for a monthly general-totals listing, grouped by category, area or
' situation, and shows them side by side in the crv1 and crv2 viewers of
' frmReportesViewerTotalesGenerales. Each print routine follows the same path. It checks that at
' least one item is checked in its list, builds a selection fragment and a label from the checked
' items, and points both reports at the payroll database. It then fills the company, year and
' month parameters, appends the fragment to each report's formula, and swaps the new documents
' into the shared viewer form. LiberarReporte closes and disposes the document a viewer already
' holds before it gets a new one, so repeated prints do not pile up open reports.
Imports BrimeLin
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmListadosMovimientosMensualTotalesGenerales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints the category grouping. Example: if checked items carry 3 and 7 in their second
    ''' column, sel becomes " AND ({LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA} = 3 OR
    ''' {LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA} = 7)" and rango becomes "CATEGORIAS: 3, 7".
    ''' </summary>
    Private Sub ImprimirAgrupadoCategoria()
        ' With nothing checked, the routine shows an error and returns before touching the cursor
        ' or the viewer form.
        If Me.lvCategorias.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else
            Me.Cursor = Cursors.WaitCursor

            Dim sel As String = ""
            Dim rango As String = ""
            ' When every item is checked, sel and rango stay empty, so each report keeps its own
            ' selection formula unchanged and RANGO is passed as an empty string.
            If Me.lvCategorias.CheckedItems.Count <> Me.lvCategorias.Items.Count Then
                sel = " AND ("
                rango = "CATEGORIAS: "
                For Each o As ListViewItem In Me.lvCategorias.CheckedItems
                    ' The code is taken from the item's second column and placed unquoted in the
                    ' formula, so that column must hold a value the formula can compare to the
                    ' field.
                    sel = sel & "{LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA} = " & o.SubItems(1).Text & " OR "
                    rango = rango & o.SubItems(1).Text & ", "
                Next
                ' Drops the trailing " OR " (four characters) and closes the parenthesis. The loop
                ' has run at least once here because the checked count is above zero and differs
                ' from the total.
                sel = Strings.Left(sel, sel.Length - 4) & ")"
                ' Drops the trailing ", " (two characters) left after the last code in the label.
                rango = Strings.Left(rango, rango.Length - 2)
            End If

            ' report1 uses the category-specific layout for crv1, while report2 uses the shared
            ' general layout for crv2, which also receives the RANGO label.
            Dim report1 As New crTotalesGeneralesMensual_categoria
            ' Connection and logon are set on the first data source before Refresh and
            ' VerifyDatabase, so both run against the configured server and database.
            report1.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
            report1.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
            report1.Refresh()
            report1.VerifyDatabase()
            ' Parameters are set only after the refresh and verification steps, and every
            ' parameter the report uses must get a value here.
            report1.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
            report1.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
            report1.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)
            ' Year and month both come from the same period text box, split by GetAnioPeriodo and
            ' GetMesPeriodo.
            report1.SetParameterValue("ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
            report1.SetParameterValue("MES", GetMesPeriodo(Me.txtPeriodo.Text))
            ' The fragment is appended to the formula already stored in the report. It starts with
            ' " AND (" so the existing condition is narrowed rather than replaced.
            report1.RecordSelectionFormula = report1.RecordSelectionFormula & sel
            ' The document currently shown in crv1 is freed before the viewer receives report1.
            LiberarReporte(frmReportesViewerTotalesGenerales.crv1.ReportSource)
            frmReportesViewerTotalesGenerales.crv1.ReportSource = report1

            ' The second report gets the same connection, parameters and filter as the first, plus
            ' the human-readable list of selected codes.
            Dim report2 As New crTotalesGeneralesMensual
            report2.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
            report2.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
            report2.Refresh()
            report2.VerifyDatabase()
            report2.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
            report2.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
            report2.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)
            report2.SetParameterValue("ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
            report2.SetParameterValue("MES", GetMesPeriodo(Me.txtPeriodo.Text))
            report2.SetParameterValue("RANGO", rango)
            report2.RecordSelectionFormula = report2.RecordSelectionFormula & sel
            ' The document currently shown in crv2 is freed before the viewer receives report2.
            LiberarReporte(frmReportesViewerTotalesGenerales.crv2.ReportSource)
            frmReportesViewerTotalesGenerales.crv2.ReportSource = report2

            frmReportesViewerTotalesGenerales.WindowState = FormWindowState.Maximized
            ' The viewer caption joins this form's title and the caption of the selected tab.
            frmReportesViewerTotalesGenerales.Text = Me.Text & " - " & Me.tc.TabPages(Me.tc.SelectedIndex).Text
            frmReportesViewerTotalesGenerales.Show()
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Prints the area grouping. It follows the same steps as the category version but filters on
    ''' CODIGO_AREA, labels the range "AREAS: " and uses the area layout for crv1.
    ''' </summary>
    Private Sub ImprimirAgrupadoArea()
        If Me.lvAreas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else
            Me.Cursor = Cursors.WaitCursor

            Dim sel As String = ""
            Dim rango As String = ""
            ' Only a partial selection adds a filter; checking all areas leaves the reports
            ' unfiltered by area.
            If Me.lvAreas.CheckedItems.Count <> Me.lvAreas.Items.Count Then
                sel = " AND ("
                rango = "AREAS: "
                For Each o As ListViewItem In Me.lvAreas.CheckedItems
                    sel = sel & "{LIQUIDACIONES_RECIBOS.CODIGO_AREA} = " & o.SubItems(1).Text & " OR "
                    rango = rango & o.SubItems(1).Text & ", "
                Next
                ' Trims the final " OR " and closes the OR group opened by " AND (".
                sel = Strings.Left(sel, sel.Length - 4) & ")"
                rango = Strings.Left(rango, rango.Length - 2)
            End If

            ' The area-specific layout goes to crv1; crv2 again gets the general layout.
            Dim report1 As New crTotalesGeneralesMensual_area
            report1.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
            report1.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
            report1.Refresh()
            report1.VerifyDatabase()
            report1.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
            report1.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
            report1.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)
            report1.SetParameterValue("ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
            report1.SetParameterValue("MES", GetMesPeriodo(Me.txtPeriodo.Text))
            ' Appending keeps the report's stored formula and narrows it to the checked areas.
            report1.RecordSelectionFormula = report1.RecordSelectionFormula & sel
            LiberarReporte(frmReportesViewerTotalesGenerales.crv1.ReportSource)
            frmReportesViewerTotalesGenerales.crv1.ReportSource = report1

            Dim report2 As New crTotalesGeneralesMensual
            report2.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
            report2.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
            report2.Refresh()
            report2.VerifyDatabase()
            report2.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
            report2.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
            report2.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)
            report2.SetParameterValue("ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
            report2.SetParameterValue("MES", GetMesPeriodo(Me.txtPeriodo.Text))
            report2.SetParameterValue("RANGO", rango)
            report2.RecordSelectionFormula = report2.RecordSelectionFormula & sel
            LiberarReporte(frmReportesViewerTotalesGenerales.crv2.ReportSource)
            frmReportesViewerTotalesGenerales.crv2.ReportSource = report2

            frmReportesViewerTotalesGenerales.WindowState = FormWindowState.Maximized
            frmReportesViewerTotalesGenerales.Text = Me.Text & " - " & Me.tc.TabPages(Me.tc.SelectedIndex).Text
            frmReportesViewerTotalesGenerales.Show()
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Prints the grouping by situation, following the same steps with CODIGO_SITUACION, the
    ''' "SITUACIONES DE REVISTA: " label and the situation layout for crv1.
    ''' </summary>
    Private Sub ImprimirAgrupadoSituacion()
        If Me.lvSituacion.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else
            Me.Cursor = Cursors.WaitCursor

            Dim sel As String = ""
            Dim rango As String = ""
            ' Checking every situation skips the filter, so no OR list is built.
            If Me.lvSituacion.CheckedItems.Count <> Me.lvSituacion.Items.Count Then
                sel = " AND ("
                rango = "SITUACIONES DE REVISTA: "
                For Each o As ListViewItem In Me.lvSituacion.CheckedItems
                    sel = sel & "{LIQUIDACIONES_RECIBOS.CODIGO_SITUACION} = " & o.SubItems(1).Text & " OR "
                    rango = rango & o.SubItems(1).Text & ", "
                Next
                ' Removes the last " OR " and closes the group of alternatives.
                sel = Strings.Left(sel, sel.Length - 4) & ")"
                rango = Strings.Left(rango, rango.Length - 2)
            End If

            Dim report1 As New crTotalesGeneralesMensual_situacion
            report1.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
            report1.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
            report1.Refresh()
            report1.VerifyDatabase()
            report1.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
            report1.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
            report1.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)
            report1.SetParameterValue("ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
            report1.SetParameterValue("MES", GetMesPeriodo(Me.txtPeriodo.Text))
            ' The situation filter is appended after the stored formula, so it must begin with "
            ' AND ".
            report1.RecordSelectionFormula = report1.RecordSelectionFormula & sel
            LiberarReporte(frmReportesViewerTotalesGenerales.crv1.ReportSource)
            frmReportesViewerTotalesGenerales.crv1.ReportSource = report1

            Dim report2 As New crTotalesGeneralesMensual
            report2.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
            report2.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
            report2.Refresh()
            report2.VerifyDatabase()
            report2.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
            report2.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
            report2.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)
            report2.SetParameterValue("ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
            report2.SetParameterValue("MES", GetMesPeriodo(Me.txtPeriodo.Text))
            report2.SetParameterValue("RANGO", rango)
            report2.RecordSelectionFormula = report2.RecordSelectionFormula & sel
            LiberarReporte(frmReportesViewerTotalesGenerales.crv2.ReportSource)
            frmReportesViewerTotalesGenerales.crv2.ReportSource = report2

            frmReportesViewerTotalesGenerales.WindowState = FormWindowState.Maximized
            frmReportesViewerTotalesGenerales.Text = Me.Text & " - " & Me.tc.TabPages(Me.tc.SelectedIndex).Text
            frmReportesViewerTotalesGenerales.Show()
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Frees a report held by a viewer. TryCast gives Nothing when the viewer is still empty or
    ''' holds something other than a ReportDocument, and in that case nothing is closed.
    ''' </summary>
    Private Sub LiberarReporte(ByVal fuente As Object)
        Dim anterior As ReportDocument = TryCast(fuente, ReportDocument)
        If anterior IsNot Nothing Then
            ' Close runs before Dispose, matching the order in which the document's resources are
            ' released.
            anterior.Close()
            anterior.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Closes this form; the viewer form it opened is left as it is.
    ''' </summary>
    Private Sub SalirToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripButton.Click
        Call Me.Close()
    End Sub

    ''' <summary>
    ''' Checks every item in the list that belongs to the selected tab. The match is on the exact
    ''' tab caption, including the accent in "Situación", so a caption that matches none of the
    ''' cases changes nothing.
    ''' </summary>
    Private Sub SeleccionarTodoToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles SeleccionarTodoToolStripButton.Click
        Select Case Me.tc.TabPages(Me.tc.SelectedIndex).Text
            Case "Agrupado por Planilla"
                For Each o As ListViewItem In Me.lvPlanillas.Items
                    o.Checked = True
                Next
            Case "Agrupado por Area"
                For Each o As ListViewItem In Me.lvAreas.Items
                    o.Checked = True
                Next
            Case "Agrupado por Categoria"
                For Each o As ListViewItem In Me.lvCategorias.Items
                    o.Checked = True
                Next
            Case "Agrupado por Situación de Revista"
                For Each o As ListViewItem In Me.lvSituacion.Items
                    o.Checked = True
                Next
        End Select
    End Sub

End Class
