' Handles the toolbar and the period box of the form that lists general liquidation totals. The
' screen, Excel and printer buttons each check the user's print permission for this listing and
' validate the period text, then branch on the caption of the selected tab (grouping by planilla,
' area, category or situation). The screen path copies the checked rows into a modal detail form,
' while the printer path turns the checked rows into a Crystal Reports record filter and loads two
' reports into one viewer. The period box keeps periodo_mostrado as the period whose lists are
' loaded, and each output action reads year, month and liquidation back from the same text.
Imports QuaneVan.oSeguridad

Imports BrimeLin.Module1
Imports BrimeLin.oORGANIZACION
Imports BrimeLin.oLIQUIDACIONES

Imports excel = Microsoft.Office.Interop.Excel

Imports System.Runtime.InteropServices

Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmListadosMovimientosLiquidacionTotalesGenerales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the on-screen detail form for the active tab, passing the period split into year,
    ''' month and liquidation plus copies of the checked rows.
    ''' </summary>
    Private Sub PantallaToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PantallaToolStripButton.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(BrimeLin.USUARIO, "SUELDOS", "LISTADOS", "POR LIQUIDACION - TOTALES GENERALES") = True Then
            If PeriodoOk(txtPeriodo.Text) = False Then
                MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtPeriodo.Focus()
                Exit Sub
            End If
            ' Branch selection depends on the exact tab captions, accents included; if the caption
            ' matches none of the four cases, the click does nothing.
            Select Case tc.TabPages(tc.SelectedIndex).Text
                Case "Agrupado por Planilla"
                    If lvPlanillas.CheckedItems.Count = 0 Then
                        MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    ' The form is used through its default instance, so the values set here are
                    ' read by that form when it loads during ShowDialog.
                    With frmListadosMovimientosLiquidacionTotalesGenerales_pantalla_planilla
                        .anio = GetAnioPeriodo(txtPeriodo.Text)
                        .mes = GetMesPeriodo(txtPeriodo.Text)
                        .liquidacion = GetLiquidacionPeriodo(txtPeriodo.Text)
                        Dim oListViewItem As ListViewItem
                        For Each oListViewItem In lvPlanillas.CheckedItems
                            ' Clones are added because a ListViewItem can belong to only one
                            ' ListView at a time; adding the original would fail while it is still
                            ' in lvPlanillas.
                            .lv.Items.Add(oListViewItem.Clone)
                        Next
                        .ShowDialog()
                        ' Disposing after the modal dialog closes makes the next access to the
                        ' default instance build a new form, so rows from this call do not pile up
                        ' on the next one.
                        .Dispose()
                    End With
                Case "Agrupado por Area"
                    If lvAreas.CheckedItems.Count = 0 Then
                        MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    With frmListadosMovimientosLiquidacionTotalesGenerales_pantalla_area
                        .anio = GetAnioPeriodo(txtPeriodo.Text)
                        .mes = GetMesPeriodo(txtPeriodo.Text)
                        .liquidacion = GetLiquidacionPeriodo(txtPeriodo.Text)
                        Dim oListViewItem As ListViewItem
                        For Each oListViewItem In lvAreas.CheckedItems
                            .lv.Items.Add(oListViewItem.Clone)
                        Next
                        .ShowDialog()
                        .Dispose()
                    End With
                Case "Agrupado por Categoria"
                    If lvCategorias.CheckedItems.Count = 0 Then
                        MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    With frmListadosMovimientosLiquidacionTotalesGenerales_pantalla_categoria
                        .anio = GetAnioPeriodo(txtPeriodo.Text)
                        .mes = GetMesPeriodo(txtPeriodo.Text)
                        .liquidacion = GetLiquidacionPeriodo(txtPeriodo.Text)
                        Dim oListViewItem As ListViewItem
                        For Each oListViewItem In lvCategorias.CheckedItems
                            .lv.Items.Add(oListViewItem.Clone)
                        Next
                        .ShowDialog()
                        .Dispose()
                    End With
                Case "Agrupado por Situación de Revista"
                    If lvSituacion.CheckedItems.Count = 0 Then
                        MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    With frmListadosMovimientosLiquidacionTotalesGenerales_pantalla_situacion
                        .anio = GetAnioPeriodo(txtPeriodo.Text)
                        .mes = GetMesPeriodo(txtPeriodo.Text)
                        .liquidacion = GetLiquidacionPeriodo(txtPeriodo.Text)
                        ' Same copy as the other tabs, with the loop variable declared inline
                        ' instead of before the loop.
                        For Each oListViewItem As ListViewItem In lvSituacion.CheckedItems
                            .lv.Items.Add(oListViewItem.Clone)
                        Next
                        .ShowDialog()
                        .Dispose()
                    End With
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Applies the same permission and period checks as the screen button, then hands off to the
    ''' export routine for the active tab; any check for selected rows is left to those routines.
    ''' </summary>
    Private Sub ExcelToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExcelToolStripButton.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(BrimeLin.USUARIO, "SUELDOS", "LISTADOS", "POR LIQUIDACION - TOTALES GENERALES") = True Then
            If PeriodoOk(txtPeriodo.Text) = False Then
                MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtPeriodo.Focus()
                Exit Sub
            End If
            Select Case tc.TabPages(tc.SelectedIndex).Text
                Case "Agrupado por Planilla"
                    ExportarExcelAgrupadoPlanilla()
                Case "Agrupado por Area"
                    ExportarExcelAgrupadoArea()
                Case "Agrupado por Categoria"
                    ExportarExcelAgrupadoCategoria()
                Case "Agrupado por Situación de Revista"
                    ExportarExcelAgrupadoSituacion()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Selecting all the text on entry lets a new period be typed over the old one.
    ''' </summary>
    Private Sub txtPeriodo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.GotFocus
        txtPeriodo.SelectAll()
    End Sub
    Private Sub txtPeriodo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPeriodo.KeyDown
        If e.KeyCode = Keys.F3 Then
            ' Marking F3 as handled keeps the key from being processed further once the period
            ' search runs.
            e.Handled = True
            cmdBuscarPeriodo_Click(sender, e)
        End If
    End Sub
    Private Sub txtPeriodo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress
        ' Every keystroke is filtered by Comunes.KeyPressed in its Entero mode.
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub
    ''' <summary>
    ''' Reloads only when the text differs from the last loaded period, so leaving the box without a
    ''' change keeps the current checks in all four lists.
    ''' </summary>
    Private Sub txtPeriodo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.LostFocus
        If txtPeriodo.Text <> periodo_mostrado Then
            lvPlanillas.Items.Clear()
            lvAreas.Items.Clear()
            lvCategorias.Items.Clear()
            lvSituacion.Items.Clear()

            txtDescripcion.Text = ""
            ' Clearing the marker before validating means an invalid period leaves nothing marked
            ' as loaded, and returning to any valid period later forces a reload.
            periodo_mostrado = ""
            If PeriodoOk(txtPeriodo.Text) = True Then
                ' The description shown is the liquidation description and its group, joined by "
                ' - ", both looked up for the same year, month and liquidation.
                txtDescripcion.Text = SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) + " - " + SELECT_GRUPO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
                CargarLV()
                ' Recorded only after the lists are loaded, so periodo_mostrado always names a
                ' period whose data is in the lists.
                periodo_mostrado = txtPeriodo.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same checks as the other two buttons, then routes to the print routine for the
    ''' active tab.
    ''' </summary>
    Private Sub ImpresoraToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImpresoraToolStripButton.Click
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(BrimeLin.USUARIO, "SUELDOS", "LISTADOS", "POR LIQUIDACION - TOTALES GENERALES") = True Then
            If PeriodoOk(txtPeriodo.Text) = False Then
                MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtPeriodo.Focus()
                Exit Sub
            End If
            Select Case tc.TabPages(tc.SelectedIndex).Text
                Case "Agrupado por Planilla"
                    ImprimirAgrupadoPlanilla()
                Case "Agrupado por Area"
                    ImprimirAgrupadoArea()
                Case "Agrupado por Categoria"
                    ImprimirAgrupadoCategoria()
                Case "Agrupado por Situación de Revista"
                    ImprimirAgrupadoSituacion()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Builds the planilla-filtered report in crv1 and the general report in crv2 with the same
    ''' parameters and filter, then shows the shared viewer without blocking this form.
    ''' </summary>
    Private Sub ImprimirAgrupadoPlanilla()
        If lvPlanillas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor


        ' strSeleccion stays empty when every row is checked, so the reports keep their stored
        ' formula and include all planillas.
        Dim strSeleccion As String = ""
        Dim strCriterios As String = ""
        Dim oListViewItem As ListViewItem
        If lvPlanillas.CheckedItems.Count <> lvPlanillas.Items.Count Then
            strSeleccion = " AND ("
            strCriterios = "PLANILLAS: "
            For Each oListViewItem In lvPlanillas.CheckedItems
                ' A planilla is identified by area code (column 1) and planilla number (column 3)
                ' together. Example: rows (3, 10) and (3, 12) give " AND
                ' ({LIQUIDACIONES_RECIBOS.CODIGO_AREA} = 3 AND
                ' {LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA} = 10 OR
                ' {LIQUIDACIONES_RECIBOS.CODIGO_AREA} = 3 AND
                ' {LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA} = 12)" once trimmed.
                strSeleccion = strSeleccion + "{LIQUIDACIONES_RECIBOS.CODIGO_AREA} = " + oListViewItem.SubItems(1).Text + " AND {LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA} = " + oListViewItem.SubItems(3).Text + " OR "
                strCriterios = strCriterios + oListViewItem.SubItems(3).Text + ", "
            Next
            ' Removes the four characters of the trailing " OR " and closes the parenthesis; the
            ' guard above ensures at least one row was added.
            strSeleccion = Microsoft.VisualBasic.Left(strSeleccion, strSeleccion.Length - 4) + ")"
            ' Trims the last ", " so the text reads, for example, "PLANILLAS: 10, 12".
            strCriterios = Microsoft.VisualBasic.Left(strCriterios, strCriterios.Length - 2)
        End If

        Dim cr_Planilla As New crTotalesGeneralesLiquidacion_planilla
        ' Connection and logon come from the shared configuration values and must be set before
        ' Refresh and VerifyDatabase, which work against that connection.
        cr_Planilla.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        cr_Planilla.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        cr_Planilla.Refresh()
        cr_Planilla.VerifyDatabase()
        ' Parameters are set after VerifyDatabase, and every parameter the report declares needs a
        ' value here for it to run without prompting.
        cr_Planilla.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        cr_Planilla.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
        cr_Planilla.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT())
        cr_Planilla.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        cr_Planilla.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        cr_Planilla.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        ' The fragment begins with " AND (", so it extends the selection formula already stored in
        ' the report instead of replacing it.
        cr_Planilla.RecordSelectionFormula = cr_Planilla.RecordSelectionFormula + strSeleccion
        frmReportesViewerTotalesGenerales.crv1.ReportSource = cr_Planilla

        ' The general report gets the same connection, parameters and filter as the grouped one,
        ' so both tabs of the viewer cover the same records.
        Dim cr_General As New crTotalesGeneralesLiquidacion
        cr_General.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        cr_General.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        cr_General.Refresh()
        cr_General.VerifyDatabase()
        cr_General.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        cr_General.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
        cr_General.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT())
        cr_General.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        cr_General.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        cr_General.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        cr_General.RecordSelectionFormula = cr_General.RecordSelectionFormula + strSeleccion
        frmReportesViewerTotalesGenerales.crv2.ReportSource = cr_General

        ' The viewer title joins this form's caption and the active tab's caption, showing which
        ' grouping was printed.
        frmReportesViewerTotalesGenerales.WindowState = FormWindowState.Maximized
        frmReportesViewerTotalesGenerales.Text = Me.Text + " - " + tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewerTotalesGenerales.Show()

        ' Restoring the cursor is the last step; the early exit above returns before the wait
        ' cursor is set.
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Same flow as the planilla print, but the grouped report is the category report and the
    ''' filter uses only the category code.
    ''' </summary>
    Private Sub ImprimirAgrupadoCategoria()
        If lvCategorias.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor


        Dim strSeleccion As String = ""
        Dim strCriterios As String = ""
        Dim oListViewItem As ListViewItem
        ' As with planillas, checking every category adds no filter at all.
        If lvCategorias.CheckedItems.Count <> lvCategorias.Items.Count Then
            strSeleccion = " AND ("
            strCriterios = "CATEGORIAS: "
            For Each oListViewItem In lvCategorias.CheckedItems
                ' Column 1 holds the category code. Example: codes 4 and 7 give " AND
                ' ({LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA} = 4 OR
                ' {LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA} = 7)" after trimming.
                strSeleccion = strSeleccion + "{LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA} = " + oListViewItem.SubItems(1).Text + " OR "
                strCriterios = strCriterios + oListViewItem.SubItems(1).Text + ", "
            Next
            strSeleccion = Microsoft.VisualBasic.Left(strSeleccion, strSeleccion.Length - 4) + ")"
            strCriterios = Microsoft.VisualBasic.Left(strCriterios, strCriterios.Length - 2)
        End If

        ' Goes into crv1, the same viewer slot the planilla report uses, so each print replaces
        ' whatever that viewer held before.
        Dim cr_Categoria As New crTotalesGeneralesLiquidacion_categoria
        cr_Categoria.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        cr_Categoria.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        cr_Categoria.Refresh()
        cr_Categoria.VerifyDatabase()
        cr_Categoria.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        cr_Categoria.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
        cr_Categoria.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT())
        cr_Categoria.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        cr_Categoria.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        cr_Categoria.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        cr_Categoria.RecordSelectionFormula = cr_Categoria.RecordSelectionFormula + strSeleccion
        frmReportesViewerTotalesGenerales.crv1.ReportSource = cr_Categoria

        ' The general report is set up exactly as in the planilla print, differing only in the
        ' filter text it receives.
        Dim cr_General As New crTotalesGeneralesLiquidacion
        cr_General.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        cr_General.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        cr_General.Refresh()
        cr_General.VerifyDatabase()
        cr_General.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        cr_General.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
        cr_General.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT())
        cr_General.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        cr_General.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        cr_General.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        cr_General.RecordSelectionFormula = cr_General.RecordSelectionFormula + strSeleccion
        frmReportesViewerTotalesGenerales.crv2.ReportSource = cr_General

        frmReportesViewerTotalesGenerales.WindowState = FormWindowState.Maximized
        frmReportesViewerTotalesGenerales.Text = Me.Text + " - " + tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewerTotalesGenerales.Show()

        Cursor = Cursors.Default
    End Sub
End Class
