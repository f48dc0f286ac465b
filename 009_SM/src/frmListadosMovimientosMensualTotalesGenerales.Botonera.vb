' Fills four check lists (planillas, areas, categories and situations) from the payroll receipt
' tables for the year and month typed in txtPeriodo. The checked entries then go to a screen form,
' an Excel export or a pair of Crystal reports, picked by the title of the selected tab.
' txtPeriodo_LostFocus controls loading: it empties the lists and reloads them through CargarLV
' only when the text passes PeriodoOk, then records the text in periodo_mostrado so that unchanged
' text causes no reload. Each output button checks the print permission and the period before
' dispatching, so the lists must be loaded before any output is useful.
Imports System.Data.SqlClient
Imports BrimeLin
Imports GarvoTia.ModuloExportarExcel
Imports GarvoTia.ModuloImprimirManualReportViewer
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmListadosMovimientosMensualTotalesGenerales
    Inherits System.Windows.Forms.Form

#Region "UtilidadesLocales"
    ''' <summary>
    ''' Clears the lists first, then runs four queries on a single connection and fills the lists
    ''' only after all four have succeeded. A failure in any query therefore leaves all four lists
    ''' empty rather than partly filled. Each item gets an empty first column, and the data start at
    ''' subitem 1, which is the index scheme ImprimirAgrupadoPlanilla relies on when it reads
    ''' SubItems 1, 2 and 4.
    ''' </summary>
    Private Sub CargarLV()
        Me.lvPlanillas.Items.Clear()
        Me.lvAreas.Items.Clear()
        Me.lvCategorias.Items.Clear()
        Me.lvSituacion.Items.Clear()

        Dim dtPlanillas As New DataTable
        Dim dtAreas As New DataTable
        Dim dtCategorias As New DataTable
        Dim dtSituacion As New DataTable
        ' Set only in the Catch block; it keeps tables that may be partly filled from reaching the
        ' lists.
        Dim error_encontrado As Boolean = False
        Me.Cursor = Cursors.WaitCursor
        Try
            Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                cnn.Open()

                ' Groups by period text, liquidation, area and planilla number, so each
                ' combination appears once. The period text is the year, a slash and the month
                ' padded by RIGHT('00' + ...), 2): MES 3 gives '003' and then '03'. Unlike the
                ' next three queries, this one has no EXISTS filter on the concept rows.
                Using da_planilla As New SqlDataAdapter("SELECT LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) AS PERIODO, LIQUIDACION, LIQUIDACIONES_RECIBOS.CODIGO_AREA, AREAS.DESCRIPCION AS DESCRIPCION_AREA, NUMERO_PLANILLA " & _
                                                         "FROM LIQUIDACIONES_RECIBOS INNER JOIN AREAS ON AREAS.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA " & _
                                                         "WHERE ANIO = " & GetAnioPeriodo(Me.txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(Me.txtPeriodo.Text) & " " & _
                                                         "GROUP BY LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2), LIQUIDACION, LIQUIDACIONES_RECIBOS.CODIGO_AREA, AREAS.DESCRIPCION, NUMERO_PLANILLA " & _
                                                         "ORDER BY LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2), LIQUIDACION, LIQUIDACIONES_RECIBOS.CODIGO_AREA, AREAS.DESCRIPCION, NUMERO_PLANILLA", cnn)
                    da_planilla.Fill(dtPlanillas)
                End Using

                ' Lists an area only if at least one of its receipts for the period has a concept
                ' row with TIPO up to 9 for the same year, month, liquidation and legajo. GROUP BY
                ' makes each area code appear once, in code order.
                Using da_areas As New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS.CODIGO_AREA AS CODIGO, AREAS.DESCRIPCION " & _
                                                     "FROM LIQUIDACIONES_RECIBOS INNER JOIN AREAS ON AREAS.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA " & _
                                                     "WHERE LIQUIDACIONES_RECIBOS.ANIO = " & GetAnioPeriodo(Me.txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS.MES = " & GetMesPeriodo(Me.txtPeriodo.Text) & " " & _
                                                     "AND EXISTS (SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND TIPO <= 9) " & _
                                                     "GROUP BY LIQUIDACIONES_RECIBOS.CODIGO_AREA, AREAS.DESCRIPCION " & _
                                                     "ORDER BY LIQUIDACIONES_RECIBOS.CODIGO_AREA", cnn)
                    da_areas.Fill(dtAreas)
                End Using

                ' Uses the same EXISTS filter and grouping as the area query, applied to category
                ' codes.
                Using da_categorias As New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA AS CODIGO, CATEGORIAS.DESCRIPCION " & _
                                                          "FROM LIQUIDACIONES_RECIBOS INNER JOIN CATEGORIAS ON CATEGORIAS.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA " & _
                                                          "WHERE LIQUIDACIONES_RECIBOS.ANIO = " & GetAnioPeriodo(Me.txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS.MES = " & GetMesPeriodo(Me.txtPeriodo.Text) & " " & _
                                                          "AND EXISTS (SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND TIPO <= 9) " & _
                                                          "GROUP BY LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, CATEGORIAS.DESCRIPCION " & _
                                                          "ORDER BY LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA", cnn)
                    da_categorias.Fill(dtCategorias)
                End Using

                ' Uses the same EXISTS filter and grouping as the area query, applied to situation
                ' codes.
                Using da_situacion As New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS.CODIGO_SITUACION AS CODIGO, SITUACIONES_REVISTA.DESCRIPCION " & _
                                                         "FROM LIQUIDACIONES_RECIBOS INNER JOIN SITUACIONES_REVISTA ON SITUACIONES_REVISTA.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_SITUACION " & _
                                                         "WHERE LIQUIDACIONES_RECIBOS.ANIO = " & GetAnioPeriodo(Me.txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS.MES = " & GetMesPeriodo(Me.txtPeriodo.Text) & " " & _
                                                         "AND EXISTS (SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND TIPO <= 9) " & _
                                                         "GROUP BY LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, SITUACIONES_REVISTA.DESCRIPCION " & _
                                                         "ORDER BY LIQUIDACIONES_RECIBOS.CODIGO_SITUACION", cnn)
                    da_situacion.Fill(dtSituacion)
                End Using
            End Using
        Catch ex As Exception
            ' The error is only shown and not rethrown, so callers such as txtPeriodo_LostFocus
            ' continue as if the load had finished.
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            error_encontrado = True
        End Try
        ' Placed after the Try block so the wait cursor is cleared whether the queries succeed or
        ' fail.
        Me.Cursor = Cursors.Default

        If error_encontrado = False Then
            For Each dr_situacion As DataRow In dtSituacion.Rows
                Dim item As ListViewItem = Me.lvSituacion.Items.Add("")
                item.SubItems.Add(dr_situacion("codigo").ToString)
                item.SubItems.Add(dr_situacion("descripcion").ToString)
            Next
            For Each dr_planilla As DataRow In dtPlanillas.Rows
                Dim item As ListViewItem = Me.lvPlanillas.Items.Add("")
                item.SubItems.Add(dr_planilla("liquidacion").ToString)
                item.SubItems.Add(dr_planilla("codigo_area").ToString)
                item.SubItems.Add(dr_planilla("descripcion_area").ToString)
                ' Pads the planilla number to six digits, for example 42 becomes "000042".
                ' ImprimirAgrupadoPlanilla places this padded text in both the selection formula
                ' and the report header.
                item.SubItems.Add(Format(dr_planilla("numero_planilla"), "000000"))
            Next
            For Each dr_area As DataRow In dtAreas.Rows
                Dim item As ListViewItem = Me.lvAreas.Items.Add("")
                item.SubItems.Add(dr_area("codigo").ToString)
                item.SubItems.Add(dr_area("descripcion").ToString)
            Next
            For Each dr_categoria As DataRow In dtCategorias.Rows
                Dim item As ListViewItem = Me.lvCategorias.Items.Add("")
                item.SubItems.Add(dr_categoria("codigo").ToString)
                item.SubItems.Add(dr_categoria("descripcion").ToString)
            Next
        End If
    End Sub
#End Region

#Region "Botonera"

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Has no Handles clause and is reached through F3 in txtPeriodo_KeyDown. When the search form
    ''' is accepted, the text becomes year, "/", a two-digit month, "-" and a two-digit liquidation;
    ''' for example, month 5 and liquidation 1 give ".../05-01".
    ''' </summary>
    Private Sub cmdBuscarPeriodo_Click(sender As System.Object, e As System.EventArgs)
        With frmBuscarLiquidacion
            .ShowDialog()
            If .cancelado = False Then
                Me.txtPeriodo.Text = .anio.ToString & "/" & Format(.mes, "00") & "-" & Format(.liquidacion, "00")
                Me.txtPeriodo.Focus()
                ' The handler is called directly because txtPeriodo may already have focus, as it
                ' does when F3 opened the search. In that case no LostFocus event would fire to
                ' reload the lists.
                txtPeriodo_LostFocus(sender, e)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Each branch copies clones of the checked items into the target form's lv, because a
    ''' ListViewItem cannot belong to two ListViews at once. The form is shown modally and then
    ''' disposed, so the next use of that default instance starts with an empty lv.
    ''' </summary>
    Private Sub PantallaToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PantallaToolStripButton.Click
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "POR LIQUIDACION - TOTALES GENERALES") = False Then
            Exit Sub
        End If
        If PeriodoOk(Me.txtPeriodo.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtPeriodo.Focus()
            Exit Sub
        End If

        ' Branches match the tab titles as literal strings; renaming a tab page makes its button
        ' do nothing, since there is no Case Else.
        Select Case Me.tc.TabPages.Item(Me.tc.SelectedIndex).Text
            Case "Agrupado por Planilla"
                If Me.lvPlanillas.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                With frmListadosMovimientosMensualTotalesGenerales_pantalla_planilla
                    .anio = GetAnioPeriodo(Me.txtPeriodo.Text)
                    .mes = GetMesPeriodo(Me.txtPeriodo.Text)
                    For Each item As ListViewItem In Me.lvPlanillas.CheckedItems
                        .lv.Items.Add(CType(item.Clone, ListViewItem))
                    Next
                    .ShowDialog()
                    .Dispose()
                End With
            Case "Agrupado por Area"
                If Me.lvAreas.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                With frmListadosMovimientosMensualTotalesGenerales_pantalla_area
                    .anio = GetAnioPeriodo(Me.txtPeriodo.Text)
                    .mes = GetMesPeriodo(Me.txtPeriodo.Text)
                    For Each item As ListViewItem In Me.lvAreas.CheckedItems
                        .lv.Items.Add(CType(item.Clone, ListViewItem))
                    Next
                    .ShowDialog()
                    .Dispose()
                End With
            Case "Agrupado por Categoria"
                If Me.lvCategorias.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                With frmListadosMovimientosMensualTotalesGenerales_pantalla_categoria
                    .anio = GetAnioPeriodo(Me.txtPeriodo.Text)
                    .mes = GetMesPeriodo(Me.txtPeriodo.Text)
                    For Each item As ListViewItem In Me.lvCategorias.CheckedItems
                        .lv.Items.Add(CType(item.Clone, ListViewItem))
                    Next
                    .ShowDialog()
                    .Dispose()
                End With
            Case "Agrupado por Situación de Revista"
                If Me.lvSituacion.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                With frmListadosMovimientosMensualTotalesGenerales_pantalla_situacion
                    .anio = GetAnioPeriodo(Me.txtPeriodo.Text)
                    .mes = GetMesPeriodo(Me.txtPeriodo.Text)
                    For Each item As ListViewItem In Me.lvSituacion.CheckedItems
                        .lv.Items.Add(CType(item.Clone, ListViewItem))
                    Next
                    .ShowDialog()
                    .Dispose()
                End With
        End Select
    End Sub
    ''' <summary>
    ''' Follows the same permission and period checks as the screen button, then passes the tab
    ''' choice to one of the four export routines.
    ''' </summary>
    Private Sub ExcelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelToolStripButton.Click
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "POR LIQUIDACION - TOTALES GENERALES") = False Then
            Exit Sub
        End If
        If PeriodoOk(Me.txtPeriodo.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtPeriodo.Focus()
            Exit Sub
        End If

        Select Case Me.tc.TabPages.Item(Me.tc.SelectedIndex).Text
            Case "Agrupado por Planilla"
                ExportarExcelAgrupadoPlanilla()
            Case "Agrupado por Area"
                ExportarExcelAgrupadoArea()
            Case "Agrupado por Categoria"
                ExportarExcelAgrupadoCategoria()
            Case "Agrupado por Situación de Revista"
                ExportarExcelAgrupadoSituacion()
        End Select
    End Sub
    ''' <summary>
    ''' Selecting all on focus lets a newly typed period replace the old one instead of being
    ''' appended to it.
    ''' </summary>
    Private Sub txtPeriodo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.GotFocus
        Me.txtPeriodo.SelectAll()
    End Sub
    ''' <summary>
    ''' F3 is marked as handled so the key is not processed further by the text box once the search
    ''' dialog has opened.
    ''' </summary>
    Private Sub txtPeriodo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPeriodo.KeyDown
        If e.KeyCode = Keys.F3 Then
            e.Handled = True
            cmdBuscarPeriodo_Click(sender, e)
        End If
    End Sub
    Private Sub txtPeriodo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress
        Comunes.KeyPressed(e, Comunes.KeyPressedEnum.Entero)
    End Sub
    Private Sub txtPeriodo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.LostFocus
        ' Lists are reloaded only when the text differs from the last period loaded.
        ' periodo_mostrado is cleared with the lists and set again only when the text passes PeriodoOk.
        If Me.txtPeriodo.Text <> periodo_mostrado Then
            Me.lvPlanillas.Items.Clear()
            Me.lvAreas.Items.Clear()
            Me.lvCategorias.Items.Clear()
            Me.lvSituacion.Items.Clear()
            periodo_mostrado = ""
            If PeriodoOk(Me.txtPeriodo.Text) Then
                CargarLV()
                SeleccionarTodoToolStripButton_Click(sender, e)
                ' Set only after CargarLV returns. Because CargarLV handles its own errors, a
                ' failed load still records this text, and losing focus again with the same text
                ' will not retry the load.
                periodo_mostrado = Me.txtPeriodo.Text
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same permission and period checks as the other outputs, dispatched by tab title to the four
    ''' print routines.
    ''' </summary>
    Private Sub ImpresoraToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImpresoraToolStripButton.Click
        If QuaneVan.oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "POR LIQUIDACION - TOTALES GENERALES") = False Then
            Exit Sub
        End If
        If PeriodoOk(Me.txtPeriodo.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtPeriodo.Focus()
            Exit Sub
        End If

        Select Case Me.tc.TabPages.Item(Me.tc.SelectedIndex).Text
            Case "Agrupado por Planilla"
                ImprimirAgrupadoPlanilla()
            Case "Agrupado por Area"
                ImprimirAgrupadoArea()
            Case "Agrupado por Categoria"
                ImprimirAgrupadoCategoria()
            Case "Agrupado por Situación de Revista"
                ImprimirAgrupadoSituacion()
        End Select
    End Sub
    ''' <summary>
    ''' Builds one selection formula shared by two reports: crv1 gets the per-planilla report and
    ''' crv2 gets the general report. When every item is checked, both the formula and the header
    ''' stay empty, so the reports keep their own stored record selection and show no RANGO text.
    ''' </summary>
    Private Sub ImprimirAgrupadoPlanilla()
        If Me.lvPlanillas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor

        Dim selec_formula As String = ""
        Dim selec_formula_cabecera As String = ""
        ' Filtering is added only for a partial selection; with all planillas checked, extra
        ' conditions would select nothing new.
        If Me.lvPlanillas.CheckedItems.Count <> Me.lvPlanillas.Items.Count Then
            selec_formula = " AND ("
            selec_formula_cabecera = "PLANILLAS: "
            For Each item As ListViewItem In Me.lvPlanillas.CheckedItems
                ' Each checked item adds "liquidation AND area AND planilla OR". Because AND binds
                ' tighter than OR, each item's three conditions form one group. Two items give "
                ' AND (L1 AND A1 AND P1 OR L2 AND A2 AND P2)".
                selec_formula &= "{LIQUIDACIONES_RECIBOS.LIQUIDACION} = " & item.SubItems.Item(1).Text & " AND " & _
                                 "{LIQUIDACIONES_RECIBOS.CODIGO_AREA} = " & item.SubItems.Item(2).Text & " AND " & _
                                 "{LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA} = " & item.SubItems.Item(4).Text & " OR "
                selec_formula_cabecera &= item.SubItems.Item(4).Text & ", "
            Next
            ' Removes the trailing " OR " (four characters) left by the last item and closes the
            ' parenthesis opened by " AND (".
            selec_formula = Microsoft.VisualBasic.Left(selec_formula, selec_formula.Length - 4) & ")"
            ' Removes the trailing ", " (two characters), so the header for two items reads
            ' "PLANILLAS: 000012, 000034".
            selec_formula_cabecera = Microsoft.VisualBasic.Left(selec_formula_cabecera, selec_formula_cabecera.Length - 2)
        End If

        ' Both reports are pointed at the server, database and login from the CONFIG values. They
        ' are refreshed and verified against the database before their parameters are set.
        Dim crTotalesGenerales As New crTotalesGeneralesMensual_planilla
        crTotalesGenerales.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        crTotalesGenerales.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        crTotalesGenerales.Refresh()
        crTotalesGenerales.VerifyDatabase()
        crTotalesGenerales.SetParameterValue("NOMBRE_EMPRESA", BrimeLin.oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        crTotalesGenerales.SetParameterValue("DIRECCION_EMPRESA", BrimeLin.oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
        crTotalesGenerales.SetParameterValue("CUIT_EMPRESA", BrimeLin.oORGANIZACION.SELECT_PARAMETROS_CUIT)
        crTotalesGenerales.SetParameterValue("ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
        crTotalesGenerales.SetParameterValue("MES", GetMesPeriodo(Me.txtPeriodo.Text))

        ' Appended with &=, so the leading " AND (" joins the report's stored formula rather than
        ' replacing it.
        crTotalesGenerales.RecordSelectionFormula &= selec_formula

        ' The viewer's previous report source is passed to LiberarReporte before it is replaced,
        ' because the viewer form is reused on every print.
        LiberarReporte(frmReportesViewerTotalesGenerales.crv1.ReportSource)
        frmReportesViewerTotalesGenerales.crv1.ReportSource = crTotalesGenerales

        Dim crGeneral As New crTotalesGeneralesMensual
        crGeneral.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        crGeneral.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        crGeneral.Refresh()
        crGeneral.VerifyDatabase()
        crGeneral.SetParameterValue("NOMBRE_EMPRESA", BrimeLin.oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        crGeneral.SetParameterValue("DIRECCION_EMPRESA", BrimeLin.oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
        crGeneral.SetParameterValue("CUIT_EMPRESA", BrimeLin.oORGANIZACION.SELECT_PARAMETROS_CUIT)
        crGeneral.SetParameterValue("ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
        crGeneral.SetParameterValue("MES", GetMesPeriodo(Me.txtPeriodo.Text))
        ' Only the general report receives RANGO, the list of selected planilla numbers; the
        ' per-planilla report relies on the formula alone.
        crGeneral.SetParameterValue("RANGO", selec_formula_cabecera)

        crGeneral.RecordSelectionFormula &= selec_formula

        LiberarReporte(frmReportesViewerTotalesGenerales.crv2.ReportSource)
        frmReportesViewerTotalesGenerales.crv2.ReportSource = crGeneral
        frmReportesViewerTotalesGenerales.WindowState = FormWindowState.Maximized
        frmReportesViewerTotalesGenerales.Text = Me.Text & " - " & Me.tc.TabPages.Item(Me.tc.SelectedIndex).Text
        ' Show is non-modal, so the cursor is restored at once, while the user is still viewing
        ' both reports.
        frmReportesViewerTotalesGenerales.Show()

        Me.Cursor = Cursors.Default
    End Sub
#End Region

End Class
