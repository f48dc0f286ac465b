' Drives the three outputs of the period general-totals listing: on screen, Excel and a printable
' report viewer. Each path first checks that the user may print this listing, then validates both
' period boxes, and only then acts. The tab page selected in tc decides the grouping (area,
' category or situation) and which checked ListView supplies the selection. The screen path copies
' the checked rows into a modal grouping form. The printer path builds two Crystal Reports
' documents, one grouped and one of general totals, filtered by the same checked codes, and shows
' them in one reused viewer form after closing the reports it held before.
Imports BrimeLin.Module1
Imports BrimeLin.oORGANIZACION
Imports QuaneVan.oSeguridad
Imports Microsoft.Reporting.WinForms
Partial Public Class frmListadosMovimientosPeriodosTotalesGenerales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the grouped totals in a modal form instead of a report: the period bounds and copies
    ''' of the checked rows of the active tab's list are handed over, and nothing opens when no row
    ''' is checked.
    ''' </summary>
    Private Sub PantallaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PantallaToolStripButton.Click

        ' The permission check runs before any validation, so a user without print rights for this
        ' listing never sees the period messages.
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(BrimeLin.USUARIO, "SUELDOS", "LISTADOS", "POR PERIODOS - TOTALES GENERALES") = False Then Exit Sub

        'Validar
        If PeriodoOk(txtDesde.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtDesde.Focus()
            Exit Sub
        ElseIf PeriodoOk(txtHasta.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtHasta.Focus()
            Exit Sub
        End If

        ' Dispatch is on the tab caption text, so a tab page whose caption matches none of these
        ' strings makes the button do nothing.
        Select Case tc.TabPages(tc.SelectedIndex).Text
            Case "Agrupado por Area"
                If lvAreas.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Exit Sub
                Else
                    ' This is the form's default instance; disposing it after ShowDialog returns
                    ' means the next use of the name gets a fresh form, so rows from earlier runs
                    ' do not pile up in .lv.
                    With frmListadosMovimientosPeriodosTotalesGenerales_pantalla_area
                        .desde = txtDesde.Text
                        .hasta = txtHasta.Text

                        Dim i1 As System.Windows.Forms.ListViewItem
                        For Each i1 In lvAreas.CheckedItems
                            ' Each item is cloned because a ListViewItem can belong to only one
                            ' ListView at a time; adding the original, still owned by lvAreas,
                            ' would raise an ArgumentException.
                            .lv.Items.Add(CType(i1.Clone, System.Windows.Forms.ListViewItem))
                        Next
                        .ShowDialog()
                        .Dispose()
                    End With
                End If
            Case "Agrupado por Categoria"
                If lvCategorias.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Exit Sub
                Else
                    ' Same flow as the area branch, filling the category form from lvCategorias.
                    With frmListadosMovimientosPeriodoTotalesGenerales_pantalla_categoria
                        .desde = txtDesde.Text
                        .hasta = txtHasta.Text

                        Dim i1 As System.Windows.Forms.ListViewItem
                        For Each i1 In lvCategorias.CheckedItems
                            .lv.Items.Add(CType(i1.Clone, System.Windows.Forms.ListViewItem))
                        Next
                        .ShowDialog()
                        .Dispose()
                    End With
                End If
            Case "Agrupado por Situación de Revista"
                If lvSituacion.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Exit Sub
                Else
                    ' Same flow again, filling the situation form from lvSituacion.
                    With frmListadosMovimientosPeriodoTotalesGenerales_pantalla_situacion
                        .desde = txtDesde.Text
                        .hasta = txtHasta.Text

                        Dim i1 As System.Windows.Forms.ListViewItem
                        For Each i1 In lvSituacion.CheckedItems
                            .lv.Items.Add(CType(i1.Clone, System.Windows.Forms.ListViewItem))
                        Next
                        .ShowDialog()
                        .Dispose()
                    End With
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Excel export passes through the same permission and period checks, then hands off to the
    ''' export routine for the active tab; an unmatched caption does nothing.
    ''' </summary>
    Private Sub ExcelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelToolStripButton.Click

        If SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(BrimeLin.USUARIO, "SUELDOS", "LISTADOS", "POR PERIODOS - TOTALES GENERALES") = False Then Exit Sub

        'Validar
        If PeriodoOk(txtDesde.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtDesde.Focus()
            Exit Sub
        ElseIf PeriodoOk(txtHasta.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtHasta.Focus()
            Exit Sub
        End If

        Select Case tc.TabPages(tc.SelectedIndex).Text
            Case "Agrupado por Area"
                ExportarExcelAgrupadoArea()
            Case "Agrupado por Categoria"
                ExportarExcelAgrupadoCategoria()
            Case "Agrupado por Situación de Revista"
                ExportarExcelAgrupadoSituacion()
        End Select
    End Sub

    ''' <summary>
    ''' Printer path: same gates, then builds the reports for the active tab. The check for at least
    ''' one checked row happens inside each Imprimir method, not here.
    ''' </summary>
    Private Sub ImpresoraToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpresoraToolStripButton.Click

        If SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(BrimeLin.USUARIO, "SUELDOS", "LISTADOS", "POR PERIODOS - TOTALES GENERALES") = False Then Exit Sub

        'Validar
        If PeriodoOk(txtDesde.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtDesde.Focus()
            Exit Sub
        ElseIf PeriodoOk(txtHasta.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtHasta.Focus()
            Exit Sub
        End If

        Select Case tc.TabPages(tc.SelectedIndex).Text
            Case "Agrupado por Area"
                ImprimirAgrupadoArea()
            Case "Agrupado por Categoria"
                ImprimirAgrupadoCategoria()
            Case "Agrupado por Situación de Revista"
                ImprimirAgrupadoSituacion()
        End Select
    End Sub

    ''' <summary>
    ''' Builds the category-grouped report and the general-totals report for the checked categories
    ''' and shows both in the viewer form.
    ''' </summary>
    Private Sub ImprimirAgrupadoCategoria()
        If lvCategorias.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor

        Dim rs As String = ""
        Dim concepto As String = ""

        ' A filter is built only for a partial selection; when every row is checked rs stays
        ' empty, and both reports keep their own saved selection formula unchanged.
        If lvCategorias.CheckedItems.Count <> lvCategorias.Items.Count Then
            rs = " AND ("
            concepto = "CATEGORIAS: "

            Dim i1 As System.Windows.Forms.ListViewItem
            For Each i1 In lvCategorias.CheckedItems
                ' The category code comes from the second column of the row. With codes 3 and 7
                ' checked, the loop gives " AND ({LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA} = 3 OR
                ' {LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA} = 7 OR ".
                rs = rs & "{LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA} = " & i1.SubItems(1).Text & " OR "
                concepto = concepto & i1.SubItems(1).Text & ", "
            Next
            ' Cuts the four characters of the trailing " OR " and closes the parenthesis, so the
            ' example ends "... = 7)". The Exit Sub above guarantees at least one term, so the cut
            ' never reaches into " AND (".
            rs = Microsoft.VisualBasic.Left(rs, rs.Length - 4) & ")"
            ' Drops the trailing ", " the same way, giving "CATEGORIAS: 3, 7" in the example.
            concepto = Microsoft.VisualBasic.Left(concepto, concepto.Length - 2)

        End If

        Dim rep1 As New crTotalesGeneralesPeriodos_categoria
        ' The connection and logon come from configuration and are set before Refresh and
        ' VerifyDatabase, so the report reads that server and database rather than the one stored
        ' with the report.
        rep1.DataSourceConnections(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        rep1.DataSourceConnections(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        rep1.Refresh()
        rep1.VerifyDatabase()
        ' Header parameters come from the stored company settings; PERIODO1 and PERIODO2 take the
        ' raw text of the two boxes already validated above.
        rep1.SetParameterValue("NOMBRE_EMPRESA", SELECT_PARAMETROS_NOMBRE)
        rep1.SetParameterValue("DIRECCION_EMPRESA", SELECT_PARAMETROS_DIRECCION)
        rep1.SetParameterValue("CUIT_EMPRESA", SELECT_PARAMETROS_CUIT)
        rep1.SetParameterValue("PERIODO1", txtDesde.Text)
        rep1.SetParameterValue("PERIODO2", txtHasta.Text)
        ' rs starts with " AND (", so the checked codes narrow the report's existing formula
        ' instead of replacing it.
        rep1.RecordSelectionFormula = rep1.RecordSelectionFormula & rs
        ' The report currently bound to crv1 is closed and disposed before the new one is
        ' assigned, so repeated printing does not leave earlier documents open.
        CerrarReporte(frmReportesViewerTotalesGenerales.crv1.ReportSource)
        frmReportesViewerTotalesGenerales.crv1.ReportSource = rep1

        ' The second report holds the general totals with the same parameters and filter and goes
        ' to crv2, beside the grouped one.
        Dim rep2 As New crTotalesGeneralesPeriodos
        rep2.DataSourceConnections(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        rep2.DataSourceConnections(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        rep2.Refresh()
        rep2.VerifyDatabase()
        rep2.SetParameterValue("NOMBRE_EMPRESA", SELECT_PARAMETROS_NOMBRE)
        rep2.SetParameterValue("DIRECCION_EMPRESA", SELECT_PARAMETROS_DIRECCION)
        rep2.SetParameterValue("CUIT_EMPRESA", SELECT_PARAMETROS_CUIT)
        rep2.SetParameterValue("PERIODO1", txtDesde.Text)
        rep2.SetParameterValue("PERIODO2", txtHasta.Text)
        rep2.RecordSelectionFormula = rep2.RecordSelectionFormula & rs
        CerrarReporte(frmReportesViewerTotalesGenerales.crv2.ReportSource)
        frmReportesViewerTotalesGenerales.crv2.ReportSource = rep2

        ' The viewer opens modeless with Show, so this form stays usable, and the next print
        ' reuses the same viewer and swaps both of its reports.
        frmReportesViewerTotalesGenerales.WindowState = FormWindowState.Maximized
        frmReportesViewerTotalesGenerales.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewerTotalesGenerales.Show()

        ' The wait cursor is restored only after both reports are bound and the viewer is shown.
        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Releases a report previously bound to a viewer. TryCast yields Nothing when the source is
    ''' empty or is not a ReportDocument, so the first print, with an empty viewer, simply skips the
    ''' close.
    ''' </summary>
    Private Sub CerrarReporte(ByVal fuente As Object)
        Dim doc As CrystalDecisions.CrystalReports.Engine.ReportDocument = TryCast(fuente, CrystalDecisions.CrystalReports.Engine.ReportDocument)
        If doc IsNot Nothing Then
            doc.Close()
            doc.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Area version of the category routine: filters on CODIGO_AREA, uses the area-grouped report
    ''' in crv1 and the same general-totals report in crv2.
    ''' </summary>
    Private Sub ImprimirAgrupadoArea()
        If lvAreas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor

        Dim rs As String = ""
        Dim concepto As String = ""

        ' Partial selection only; with every area checked no filter is added.
        If lvAreas.CheckedItems.Count <> lvAreas.Items.Count Then
            rs = " AND ("
            concepto = "AREAS: "

            Dim i1 As System.Windows.Forms.ListViewItem
            For Each i1 In lvAreas.CheckedItems
                ' With areas 2 and 5 checked, the result after trimming is " AND
                ' ({LIQUIDACIONES_RECIBOS.CODIGO_AREA} = 2 OR {LIQUIDACIONES_RECIBOS.CODIGO_AREA}
                ' = 5)".
                rs = rs & "{LIQUIDACIONES_RECIBOS.CODIGO_AREA} = " & i1.SubItems(1).Text & " OR "
                concepto = concepto & i1.SubItems(1).Text & ", "
            Next
            rs = Microsoft.VisualBasic.Left(rs, rs.Length - 4) & ")"
            concepto = Microsoft.VisualBasic.Left(concepto, concepto.Length - 2)

        End If

        Dim rep1 As New crTotalesGeneralesPeriodos_area
        rep1.DataSourceConnections(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        rep1.DataSourceConnections(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        rep1.Refresh()
        rep1.VerifyDatabase()
        rep1.SetParameterValue("NOMBRE_EMPRESA", SELECT_PARAMETROS_NOMBRE)
        rep1.SetParameterValue("DIRECCION_EMPRESA", SELECT_PARAMETROS_DIRECCION)
        rep1.SetParameterValue("CUIT_EMPRESA", SELECT_PARAMETROS_CUIT)
        rep1.SetParameterValue("PERIODO1", txtDesde.Text)
        rep1.SetParameterValue("PERIODO2", txtHasta.Text)
        rep1.RecordSelectionFormula = rep1.RecordSelectionFormula & rs
        ' The previous viewer report is closed before replacement, as in the category routine.
        CerrarReporte(frmReportesViewerTotalesGenerales.crv1.ReportSource)
        frmReportesViewerTotalesGenerales.crv1.ReportSource = rep1

        Dim rep2 As New crTotalesGeneralesPeriodos
        rep2.DataSourceConnections(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        rep2.DataSourceConnections(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        rep2.Refresh()
        rep2.VerifyDatabase()
        rep2.SetParameterValue("NOMBRE_EMPRESA", SELECT_PARAMETROS_NOMBRE)
        rep2.SetParameterValue("DIRECCION_EMPRESA", SELECT_PARAMETROS_DIRECCION)
        rep2.SetParameterValue("CUIT_EMPRESA", SELECT_PARAMETROS_CUIT)
        rep2.SetParameterValue("PERIODO1", txtDesde.Text)
        rep2.SetParameterValue("PERIODO2", txtHasta.Text)
        rep2.RecordSelectionFormula = rep2.RecordSelectionFormula & rs
        CerrarReporte(frmReportesViewerTotalesGenerales.crv2.ReportSource)
        frmReportesViewerTotalesGenerales.crv2.ReportSource = rep2

        frmReportesViewerTotalesGenerales.WindowState = FormWindowState.Maximized
        frmReportesViewerTotalesGenerales.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text
        ' The caption combines this form's title with the active tab caption, so the viewer shows
        ' which grouping produced it.
        frmReportesViewerTotalesGenerales.Show()

        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Situation version: filters on CODIGO_SITUACION, uses the situation-grouped report in crv1
    ''' and the general-totals report in crv2.
    ''' </summary>
    Private Sub ImprimirAgrupadoSituacion()
        If lvSituacion.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor

        Dim rs As String = ""
        Dim concepto As String = ""

        ' Partial selection only; checking every situation leaves rs empty.
        If lvSituacion.CheckedItems.Count <> lvSituacion.Items.Count Then
            rs = " AND ("
            concepto = "SITUACIONES DE REVISTA: "

            Dim i1 As System.Windows.Forms.ListViewItem
            For Each i1 In lvSituacion.CheckedItems
                ' The code is read from the second column and written into the formula as is,
                ' unquoted, so the formula expects a numeric field.
                rs = rs & "{LIQUIDACIONES_RECIBOS.CODIGO_SITUACION} = " & i1.SubItems(1).Text & " OR "
                concepto = concepto & i1.SubItems(1).Text & ", "
            Next
            rs = Microsoft.VisualBasic.Left(rs, rs.Length - 4) & ")"
            concepto = Microsoft.VisualBasic.Left(concepto, concepto.Length - 2)

        End If

        Dim rep1 As New crTotalesGeneralesPeriodos_situacion
        rep1.DataSourceConnections(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        rep1.DataSourceConnections(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        rep1.Refresh()
        rep1.VerifyDatabase()
        rep1.SetParameterValue("NOMBRE_EMPRESA", SELECT_PARAMETROS_NOMBRE)
        rep1.SetParameterValue("DIRECCION_EMPRESA", SELECT_PARAMETROS_DIRECCION)
        rep1.SetParameterValue("CUIT_EMPRESA", SELECT_PARAMETROS_CUIT)
        rep1.SetParameterValue("PERIODO1", txtDesde.Text)
        rep1.SetParameterValue("PERIODO2", txtHasta.Text)
        rep1.RecordSelectionFormula = rep1.RecordSelectionFormula & rs
        ' The earlier report in crv1 is released first, as in the other routines.
        CerrarReporte(frmReportesViewerTotalesGenerales.crv1.ReportSource)
        frmReportesViewerTotalesGenerales.crv1.ReportSource = rep1

        Dim rep2 As New crTotalesGeneralesPeriodos
        rep2.DataSourceConnections(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        rep2.DataSourceConnections(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        rep2.Refresh()
        rep2.VerifyDatabase()
        rep2.SetParameterValue("NOMBRE_EMPRESA", SELECT_PARAMETROS_NOMBRE)
        rep2.SetParameterValue("DIRECCION_EMPRESA", SELECT_PARAMETROS_DIRECCION)
        rep2.SetParameterValue("CUIT_EMPRESA", SELECT_PARAMETROS_CUIT)
        rep2.SetParameterValue("PERIODO1", txtDesde.Text)
        rep2.SetParameterValue("PERIODO2", txtHasta.Text)
        rep2.RecordSelectionFormula = rep2.RecordSelectionFormula & rs
        CerrarReporte(frmReportesViewerTotalesGenerales.crv2.ReportSource)
        frmReportesViewerTotalesGenerales.crv2.ReportSource = rep2

        frmReportesViewerTotalesGenerales.WindowState = FormWindowState.Maximized
        frmReportesViewerTotalesGenerales.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewerTotalesGenerales.Show()

        Cursor = Cursors.Default

    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click

        ' Closes only this form; a viewer already opened with Show is a separate window and stays
        ' open.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Checks every row of the active tab's list. With all rows checked, the print methods add no
    ''' selection filter.
    ''' </summary>
    Private Sub SeleccionarTodoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeleccionarTodoToolStripButton.Click

        ' Same caption-based dispatch as the toolbar buttons; an unmatched caption checks nothing.
        Select Case tc.TabPages(tc.SelectedIndex).Text
            Case "Agrupado por Area"
                For Each li As ListViewItem In lvAreas.Items
                    li.Checked = True
                Next
            Case "Agrupado por Categoria"
                For Each li As ListViewItem In lvCategorias.Items
                    li.Checked = True
                Next

            Case "Agrupado por Situación de Revista"
                For Each li As ListViewItem In lvSituacion.Items
                    li.Checked = True
                Next

        End Select
    End Sub

End Class
