' Prints general payroll-settlement totals as Crystal Reports filtered by area or by employment
' situation, and handles the toolbar's select-all and exit buttons. Each print routine requires at
' least one checked row in its list view. It turns the checked codes into an extra
' record-selection clause and sets up two reports with the same connection, logon, parameters and
' clause. It then places them in the two viewers of frmReportesViewerTotalesGenerales and shows
' that form maximized.
Imports BrimeLin
Partial Public Class frmListadosMovimientosLiquidacionTotalesGenerales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills crv1 with the report grouped by area and crv2 with crTotalesGeneralesLiquidacion, both
    ''' restricted to the checked areas.
    ''' </summary>
    Private Sub ImprimirAgrupadoArea()
        ' Returns before the wait cursor is set, so nothing needs restoring on this path.
        If lvAreas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor

        Dim stletra, stRazon As String
        Dim lvItem As ListViewItem
        stletra = ""
        stRazon = ""

        ' When every area is checked, no clause is added and the reports keep their built-in
        ' selection formula unchanged.
        If lvAreas.CheckedItems.Count <> lvAreas.Items.Count Then
            stletra = " AND ("
            stRazon = "AREAS: "
            For Each lvItem In lvAreas.CheckedItems
                ' The code comes from the second column and is inserted unquoted, so it must read
                ' as a numeric literal in Crystal formula syntax.
                stletra = stletra & "{LIQUIDACIONES_RECIBOS.CODIGO_AREA} = " & lvItem.SubItems(1).Text & " OR "
                stRazon = stRazon & lvItem.SubItems(1).Text & ", "
            Next
            ' Drops the trailing " OR " (four characters) and closes the group; with codes 3 and 7
            ' checked this gives " AND ({LIQUIDACIONES_RECIBOS.CODIGO_AREA} = 3 OR
            ' {LIQUIDACIONES_RECIBOS.CODIGO_AREA} = 7)".
            stletra = Microsoft.VisualBasic.Left(stletra, stletra.Length - 4) & ")"
            stRazon = Microsoft.VisualBasic.Left(stRazon, stRazon.Length - 2)
        End If

        Dim oRpt As New crTotalesGeneralesLiquidacion_area

        ' Connection and logon are applied before Refresh and VerifyDatabase, so the check runs
        ' against the configured server and payroll database.
        oRpt.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        oRpt.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)

        oRpt.Refresh()
        oRpt.VerifyDatabase()

        oRpt.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        oRpt.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
        oRpt.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT())
        ' Year, month and settlement number are all extracted from the single period text box by
        ' helper functions.
        oRpt.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        oRpt.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        oRpt.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        ' The clause is appended with AND, so it narrows the report's existing selection rather
        ' than replacing it.
        oRpt.RecordSelectionFormula = oRpt.RecordSelectionFormula & stletra
        frmReportesViewerTotalesGenerales.crv1.ReportSource = oRpt

        ' The second report receives the same parameters and clause, so both viewers cover the
        ' same set of records.
        Dim oRpt2 As New crTotalesGeneralesLiquidacion
        oRpt2.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        oRpt2.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        oRpt2.Refresh()
        oRpt2.VerifyDatabase()
        oRpt2.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        oRpt2.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
        oRpt2.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT())
        oRpt2.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        oRpt2.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        oRpt2.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        oRpt2.RecordSelectionFormula = oRpt2.RecordSelectionFormula & stletra
        frmReportesViewerTotalesGenerales.crv2.ReportSource = oRpt2

        frmReportesViewerTotalesGenerales.WindowState = FormWindowState.Maximized
        ' The window title joins this form's caption with the caption of the active tab.
        frmReportesViewerTotalesGenerales.Text = Me.Text & " - " & tc.TabPages.Item(tc.SelectedIndex).Text
        frmReportesViewerTotalesGenerales.Show()

        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Same sequence as the area routine, but it filters on CODIGO_SITUACION using the checked rows
    ''' of lvSituacion, and it puts the situation-grouped report in crv1.
    ''' </summary>
    Private Sub ImprimirAgrupadoSituacion()
        If lvSituacion.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor

        Dim stletra, stRazon As String
        Dim lvItem As ListViewItem
        stletra = ""
        stRazon = ""

        ' If every situation is checked, no filter is added.
        If lvSituacion.CheckedItems.Count <> lvSituacion.Items.Count Then
            stletra = " AND ("
            stRazon = "SITUACIONES DE REVISTA: "
            For Each lvItem In lvSituacion.CheckedItems
                stletra = stletra & "{LIQUIDACIONES_RECIBOS.CODIGO_SITUACION} = " & lvItem.SubItems(1).Text & " OR "
                stRazon = stRazon & lvItem.SubItems(1).Text & ", "
            Next
            ' Removes the final " OR " and closes the parenthesis, as in the area routine; at
            ' least one item is checked here, so the string is always long enough to trim.
            stletra = Microsoft.VisualBasic.Left(stletra, stletra.Length - 4) & ")"
            stRazon = Microsoft.VisualBasic.Left(stRazon, stRazon.Length - 2)
        End If

        Dim oRpt As New crTotalesGeneralesLiquidacion_situacion
        oRpt.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        oRpt.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        oRpt.Refresh()
        oRpt.VerifyDatabase()
        oRpt.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        oRpt.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
        oRpt.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT())
        oRpt.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        oRpt.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        oRpt.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        oRpt.RecordSelectionFormula = oRpt.RecordSelectionFormula & stletra
        frmReportesViewerTotalesGenerales.crv1.ReportSource = oRpt

        ' The companion report is built exactly as in the area routine, with the situation clause
        ' appended.
        Dim oRpt2 As New crTotalesGeneralesLiquidacion
        oRpt2.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        oRpt2.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        oRpt2.Refresh()
        oRpt2.VerifyDatabase()
        oRpt2.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        oRpt2.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
        oRpt2.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT())
        oRpt2.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        oRpt2.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        oRpt2.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        oRpt2.RecordSelectionFormula = oRpt2.RecordSelectionFormula & stletra
        frmReportesViewerTotalesGenerales.crv2.ReportSource = oRpt2

        frmReportesViewerTotalesGenerales.WindowState = FormWindowState.Maximized
        frmReportesViewerTotalesGenerales.Text = Me.Text & " - " & tc.TabPages.Item(tc.SelectedIndex).Text
        frmReportesViewerTotalesGenerales.Show()

        Cursor = Cursors.Default

    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Chooses the list by matching the selected tab's caption literally, so renaming a tab without
    ''' updating these strings makes the button do nothing. A tab whose caption is not listed is
    ''' ignored as well.
    ''' </summary>
    Private Sub SeleccionarTodoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeleccionarTodoToolStripButton.Click
        Dim lvItem As ListViewItem
        Select Case tc.TabPages.Item(tc.SelectedIndex).Text
            Case "Agrupado por Planilla"
                For Each lvItem In lvPlanillas.Items
                    lvItem.Checked = True
                Next
            Case "Agrupado por Area"
                For Each lvItem In lvAreas.Items
                    lvItem.Checked = True
                Next
            Case "Agrupado por Categoria"
                For Each lvItem In lvCategorias.Items
                    lvItem.Checked = True
                Next
            Case "Agrupado por Situación de Revista"
                For Each lvItem In lvSituacion.Items
                    lvItem.Checked = True
                Next
        End Select
    End Sub

End Class
