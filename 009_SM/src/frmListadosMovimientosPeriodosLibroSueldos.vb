' Lets the user choose a payroll period range ("desde"/"hasta"), see which areas, categories and
' situations have receipts in that range, tick some of them, and then open an on-screen listing
' form or a printed report for the selected tab. CargarLV fills the three check lists from SQL
' Server and is rerun whenever a period box loses focus with changed, valid text. The
' periodo_*_mostrado fields record the last text the lists were loaded for, so unchanged boxes do
' not trigger a reload. Both output buttons check the print permission and both periods first,
' then dispatch on the selected tab's caption.
Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan
Public Class frmListadosMovimientosPeriodosLibroSueldos
    ''' <summary>
    ''' Places the form at the top-left corner and, only when an active year exists, fills both
    ''' period boxes with the active period and loads the lists. Otherwise the boxes and lists stay
    ''' empty until the user types a period.
    ''' </summary>
    Private Sub frmListadosMovimientosLibroSueldos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Top = 0
        Me.Left = 0
        If ANIO_ACTIVADO <> 0 Then
            txtDesde.Text = PERIODO_ACTIVO()
            txtHasta.Text = PERIODO_ACTIVO()
            ' Recording the loaded values here means the first focus loss on either box sees no
            ' change and does not query the database a second time.
            periodo_desde_mostrado = txtDesde.Text
            periodo_hasta_mostrado = txtHasta.Text
            CargarLV()
        End If
    End Sub

    Private Sub txtDesde_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesde.GotFocus
        txtDesde.SelectAll()
    End Sub

    ''' <summary>
    ''' Each keystroke is handed to the shared KeyPressed helper with KeyPressedEnum.Entero, which
    ''' decides whether the character is kept.
    ''' </summary>
    Private Sub txtDesde_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDesde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Text of txtDesde the lists were last loaded for; an empty value forces the next focus loss
    ''' to be treated as a change.
    ''' </summary>
    Dim periodo_desde_mostrado As String = ""
    Private Sub txtDesde_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesde.LostFocus
        ' The lists are cleared before validation, so an invalid period leaves them empty rather
        ' than showing rows for an earlier range.
        If txtDesde.Text <> periodo_desde_mostrado Then
            lvAreas.Items.Clear()
            lvCategorias.Items.Clear()
            lvSituacion.Items.Clear()
            If PeriodoOk(txtDesde.Text) Then
                CargarLV()
                periodo_desde_mostrado = txtDesde.Text
            Else
                ' Resetting to "" makes the same invalid text count as changed on every later
                ' focus loss, so it is rechecked and the lists stay cleared until a valid period
                ' is entered.
                periodo_desde_mostrado = ""
            End If
        End If
    End Sub

    Private Sub txtHasta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHasta.GotFocus
        txtHasta.SelectAll()
    End Sub

    Private Sub txtHasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Same role as periodo_desde_mostrado, for txtHasta.
    ''' </summary>
    Dim periodo_hasta_mostrado As String = ""
    Private Sub txtHasta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHasta.LostFocus
        ' Same flow as txtDesde_LostFocus: clear, validate this box, reload with both boxes and
        ' remember the text only when valid.
        If txtHasta.Text <> periodo_hasta_mostrado Then
            lvAreas.Items.Clear()
            lvCategorias.Items.Clear()
            lvSituacion.Items.Clear()
            If PeriodoOk(txtHasta.Text) Then
                CargarLV()
                periodo_hasta_mostrado = txtHasta.Text
            Else
                periodo_hasta_mostrado = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs three grouped queries over one connection and fills lvAreas, lvCategorias and
    ''' lvSituacion with one row per distinct code. Tables are filled inside the Try and copied to
    ''' the list views only afterwards, so a failure in any query leaves all three lists empty,
    ''' because they are cleared first.
    ''' </summary>
    Private Sub CargarLV()
        Dim dtAreas As New DataTable
        Dim dtCategorias As New DataTable
        Dim dtSituacion As New DataTable
        lvAreas.Items.Clear()
        lvCategorias.Items.Clear()
        lvSituacion.Items.Clear()
        ' Set by the Catch block so the copy loops below are skipped when any query failed.
        Dim existe_error As Boolean = False
        Me.Cursor = Cursors.WaitCursor
        Try
            ' One connection is opened once and shared by all three adapters; the Using block
            ' closes it even when a query throws.
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cn.Open()
                ' Each receipt's year and month are turned into text such as ANIO 2023, MES 5 →
                ' "2023" + "/" + RIGHT("005", 2) = "2023/05" and compared as strings with @desde
                ' and @hasta, so the boxes must hold the same zero-padded year/month layout for
                ' the range to match. A receipt counts only if it has at least one concept row
                ' with TIPO <= 9 for the same ANIO, MES, LIQUIDACION and LEGAJO. Grouping by code
                ' and description yields each area once, ordered by code.
                Using da As New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS.CODIGO_AREA AS CODIGO, AREAS.DESCRIPCION FROM LIQUIDACIONES_RECIBOS " +
                                               "INNER JOIN AREAS ON AREAS.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA " +
                                               "WHERE LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) >= @desde " +
                                               "AND LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) <= @hasta " +
                                               "AND EXISTS (SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO" +
                                                                " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES" +
                                                                " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION" +
                                                                " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO" +
                                                                " AND TIPO <= 9) " +
                                               "GROUP BY LIQUIDACIONES_RECIBOS.CODIGO_AREA, AREAS.DESCRIPCION " +
                                               "ORDER BY LIQUIDACIONES_RECIBOS.CODIGO_AREA", cn)
                    ' The period texts travel as parameters, so the comparison above is done
                    ' against exactly what the user typed.
                    da.SelectCommand.Parameters.AddWithValue("@desde", txtDesde.Text)
                    da.SelectCommand.Parameters.AddWithValue("@hasta", txtHasta.Text)
                    da.Fill(dtAreas)
                End Using
                ' Same filter and grouping as the area query, joined to CATEGORIAS on the
                ' receipt's category code.
                Using da As New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA AS CODIGO, CATEGORIAS.DESCRIPCION FROM LIQUIDACIONES_RECIBOS " +
                                               "INNER JOIN CATEGORIAS ON CATEGORIAS.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA " +
                                               "WHERE LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) >= @desde " +
                                               "AND LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) <= @hasta " +
                                               "AND EXISTS (SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO" +
                                                                " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES" +
                                                                " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION" +
                                                                " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO" +
                                                                " AND TIPO <= 9) " +
                                               "GROUP BY LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, CATEGORIAS.DESCRIPCION " +
                                               "ORDER BY LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA", cn)
                    da.SelectCommand.Parameters.AddWithValue("@desde", txtDesde.Text)
                    da.SelectCommand.Parameters.AddWithValue("@hasta", txtHasta.Text)
                    da.Fill(dtCategorias)
                End Using
                ' Same filter and grouping again, joined to SITUACIONES_REVISTA on the receipt's
                ' situation code.
                Using da As New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS.CODIGO_SITUACION AS CODIGO, SITUACIONES_REVISTA.DESCRIPCION FROM LIQUIDACIONES_RECIBOS " +
                                               "INNER JOIN SITUACIONES_REVISTA ON SITUACIONES_REVISTA.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_SITUACION " +
                                               "WHERE LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) >= @desde " +
                                               "AND LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) <= @hasta " +
                                               "AND EXISTS (SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO" +
                                                                " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES" +
                                                                " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION" +
                                                                " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO" +
                                                                " AND TIPO <= 9) " +
                                               "GROUP BY LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, SITUACIONES_REVISTA.DESCRIPCION " +
                                               "ORDER BY LIQUIDACIONES_RECIBOS.CODIGO_SITUACION", cn)
                    da.SelectCommand.Parameters.AddWithValue("@desde", txtDesde.Text)
                    da.SelectCommand.Parameters.AddWithValue("@hasta", txtHasta.Text)
                    da.Fill(dtSituacion)
                End Using
            End Using
        Catch ex As Exception
            ' The error text is shown and the lists stay empty; the form stays open so the user
            ' can correct the periods and retry.
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            existe_error = True
        End Try
        ' Reset outside the Try so the wait cursor is cleared whether or not a query failed.
        Me.Cursor = Cursors.Default
        If Not existe_error Then
            For Each dr As DataRow In dtAreas.Rows
                ' The item text (SubItems(0)) is left blank, so the code lands in SubItems(1) and
                ' the description in SubItems(2); the Imprimir methods read the code from
                ' SubItems(1).
                Dim item As ListViewItem = lvAreas.Items.Add("")
                item.SubItems.Add(dr("codigo").ToString)
                item.SubItems.Add(dr("descripcion").ToString)
            Next
            For Each dr As DataRow In dtCategorias.Rows
                Dim item As ListViewItem = lvCategorias.Items.Add("")
                item.SubItems.Add(dr("codigo").ToString)
                item.SubItems.Add(dr("descripcion").ToString)
            Next
            For Each dr As DataRow In dtSituacion.Rows
                Dim item As ListViewItem = lvSituacion.Items.Add("")
                item.SubItems.Add(dr("codigo").ToString)
                item.SubItems.Add(dr("descripcion").ToString)
            Next
        End If
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub PantallaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PantallaToolStripButton.Click
        ' Nothing happens at all when the user lacks print permission for this listing.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "POR PERIODOS - LIBRO DE SUELDOS") Then
            ' Both periods are rechecked here because the lists may have been loaded for earlier
            ' text, and the faulty box gets focus so the user can correct it.
            If Not PeriodoOk(txtDesde.Text) Then
                MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                txtDesde.Focus()
                Exit Sub
            End If
            If Not PeriodoOk(txtHasta.Text) Then
                MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                txtHasta.Focus()
                Exit Sub
            End If
            ' Dispatch is on the tab caption, so these strings must match the designer captions
            ' exactly, accent included; a tab with any other caption does nothing.
            Select Case tc.TabPages(tc.SelectedIndex).Text
                Case "No agrupado"
                    ' The ungrouped listing needs only the period range, so no selection check is
                    ' made.
                    With frmListadosMovimientosPeriodosLibroSueldos_pantalla_no_agrupado
                        .desde = txtDesde.Text
                        .hasta = txtHasta.Text
                        .ShowDialog()
                        .Dispose()
                    End With
                Case "Agrupado por Area"
                    ' A grouped listing with nothing ticked is refused rather than opened empty.
                    If lvAreas.CheckedItems.Count = 0 Then
                        MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Else
                        With frmListadosMovimientosPeriodosLibroSueldos_pantalla_area
                            .desde = txtDesde.Text
                            .hasta = txtHasta.Text
                            For Each item As ListViewItem In lvAreas.CheckedItems
                                ' A ListViewItem can belong to only one ListView, so each ticked
                                ' row is cloned before being added to the target form's lv; the
                                ' originals stay in this form.
                                .lv.Items.Add(CType(item.Clone, ListViewItem))
                            Next
                            ' ShowDialog blocks until the listing is closed; disposing it
                            ' afterwards means the next use of this default form instance starts
                            ' from a newly created form instead of keeping the rows added above.
                            .ShowDialog()
                            .Dispose()
                        End With
                    End If
                Case "Agrupado por Categoria"
                    If lvCategorias.CheckedItems.Count = 0 Then
                        MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Else
                        With frmListadosMovimientosPeriodosLibroSueldos_pantalla_categoria
                            .desde = txtDesde.Text
                            .hasta = txtHasta.Text
                            For Each item As ListViewItem In lvCategorias.CheckedItems
                                .lv.Items.Add(CType(item.Clone, ListViewItem))
                            Next
                            .ShowDialog()
                            .Dispose()
                        End With
                    End If
                Case "Agrupado por Situación de Revista"
                    If lvSituacion.CheckedItems.Count = 0 Then
                        MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Else
                        With frmListadosMovimientosPeriodosLibroSueldos_pantalla_situacion
                            .desde = txtDesde.Text
                            .hasta = txtHasta.Text
                            For Each item As ListViewItem In lvSituacion.CheckedItems
                                .lv.Items.Add(CType(item.Clone, ListViewItem))
                            Next
                            .ShowDialog()
                            .Dispose()
                        End With
                    End If
            End Select
        End If
    End Sub

    Private Sub txtPeriodo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        lvAreas.Items.Clear()
        lvCategorias.Items.Clear()
        lvSituacion.Items.Clear()
        CargarLV()
    End Sub

    ''' <summary>
    ''' Ticks every row of the list on the current tab; on "No agrupado" no case matches and nothing
    ''' changes.
    ''' </summary>
    Private Sub SeleccionarTodoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeleccionarTodoToolStripButton.Click
        Select Case tc.TabPages(tc.SelectedIndex).Text
            Case "Agrupado por Area"
                For Each item As ListViewItem In lvAreas.Items
                    item.Checked = True
                Next
            Case "Agrupado por Categoria"
                For Each item As ListViewItem In lvCategorias.Items
                    item.Checked = True
                Next
            Case "Agrupado por Situación de Revista"
                For Each item As ListViewItem In lvSituacion.Items
                    item.Checked = True
                Next
        End Select
    End Sub

    Private Sub ImpresoraToolStripButton_Click(sender As Object, e As EventArgs) Handles ImpresoraToolStripButton.Click
        ' Same permission and period checks as the on-screen button, then the report matching the
        ' selected tab is built and shown in frmReportesViewer.
        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "POR PERIODOS - LIBRO DE SUELDOS") Then
            If Not PeriodoOk(txtDesde.Text) Then
                MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                txtDesde.Focus()
                Exit Sub
            End If
            If Not PeriodoOk(txtHasta.Text) Then
                MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                txtHasta.Focus()
                Exit Sub
            End If
            Select Case tc.TabPages(tc.SelectedIndex).Text
                Case "No agrupado"
                    ImprimirNoAgrupado()
                Case "Agrupado por Area"
                    ImprimirAgrupadoArea()
                Case "Agrupado por Categoria"
                    ImprimirAgrupadoCategoria()
                Case "Agrupado por Situación de Revista"
                    ImprimirAgrupadoSituacion()
            End Select
        End If
    End Sub

    Private Sub ImprimirNoAgrupado()
        Me.Cursor = Cursors.WaitCursor
        ' Builds the ungrouped report for the period range, with no record filter added.
        Dim cr As New crLibro_sueldos_sumarizado_no_agrupado
        ' The report's first data source is pointed at the configured server and payroll database
        ' and logged on before Refresh and VerifyDatabase, so it reads from that database.
        cr.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        cr.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        cr.Refresh()
        cr.VerifyDatabase()
        ' Company name, address and CUIT come from oORGANIZACION; PERIODO1 and PERIODO2 carry the
        ' typed period texts.
        cr.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        cr.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
        cr.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)
        cr.SetParameterValue("PERIODO1", txtDesde.Text)
        cr.SetParameterValue("PERIODO2", txtHasta.Text)
        AsignarReporte(cr)
        frmReportesViewer.WindowState = FormWindowState.Maximized
        ' The viewer caption joins this form's title with the selected tab's caption, for example
        ' "<form title> - No agrupado".
        frmReportesViewer.Text = Me.Text + " - " + tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewer.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ImprimirAgrupadoArea()
        ' An empty selection stops here before the wait cursor is set or a report is created.
        If lvAreas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim filtro As String = ""
        Dim filtro_parametro As String = ""
        ' A filter is built only for a partial selection; when every row is ticked, filtro stays
        ' "" and the report keeps its own selection formula unchanged.
        If lvAreas.CheckedItems.Count <> lvAreas.Items.Count Then
            filtro = " AND ("
            filtro_parametro = "AREAS: "
            For Each item As ListViewItem In lvAreas.CheckedItems
                ' Codes are written into the formula as bare values taken from SubItems(1), one
                ' equality per ticked row joined by " OR ".
                filtro = filtro + "{LIQUIDACIONES_RECIBOS.CODIGO_AREA} = " + item.SubItems(1).Text + " OR "
                filtro_parametro = filtro_parametro + item.SubItems(1).Text + ", "
            Next
            ' Cutting the last 4 characters removes the trailing " OR ". Example with codes 3 and
            ' 7: " AND ({...CODIGO_AREA} = 3 OR {...CODIGO_AREA} = 7 OR " becomes " AND
            ' ({...CODIGO_AREA} = 3 OR {...CODIGO_AREA} = 7)".
            filtro = Strings.Left(filtro, filtro.Length - 4) + ")"
            filtro_parametro = Strings.Left(filtro_parametro, filtro_parametro.Length - 2)
        End If
        Dim cr As New crLibro_sueldos_sumarizado_area
        cr.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        cr.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        cr.Refresh()
        cr.VerifyDatabase()
        cr.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        cr.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
        cr.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)
        cr.SetParameterValue("PERIODO1", txtDesde.Text)
        cr.SetParameterValue("PERIODO2", txtHasta.Text)
        ' The clause starts with " AND ", so it narrows the selection formula already defined in
        ' the report instead of replacing it.
        cr.RecordSelectionFormula += filtro
        AsignarReporte(cr)
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text + " - " + tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewer.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same flow as ImprimirAgrupadoArea, using lvCategorias and the receipt's category code.
    ''' </summary>
    Private Sub ImprimirAgrupadoCategoria()
        If lvCategorias.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim filtro As String = ""
        Dim filtro_parametro As String = ""
        If lvCategorias.CheckedItems.Count <> lvCategorias.Items.Count Then
            filtro = " AND ("
            filtro_parametro = "CATEGORIAS: "
            For Each item As ListViewItem In lvCategorias.CheckedItems
                filtro = filtro + "{LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA} = " + item.SubItems(1).Text + " OR "
                filtro_parametro = filtro_parametro + item.SubItems(1).Text + ", "
            Next
            filtro = Strings.Left(filtro, filtro.Length - 4) + ")"
            filtro_parametro = Strings.Left(filtro_parametro, filtro_parametro.Length - 2)
        End If
        Dim cr As New crLibro_sueldos_sumarizado_categoria
        cr.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        cr.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        cr.Refresh()
        cr.VerifyDatabase()
        cr.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        cr.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
        cr.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)
        cr.SetParameterValue("PERIODO1", txtDesde.Text)
        cr.SetParameterValue("PERIODO2", txtHasta.Text)
        ' Narrows the category report to the ticked codes; an empty filtro leaves the formula as
        ' it was.
        cr.RecordSelectionFormula += filtro
        AsignarReporte(cr)
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text + " - " + tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewer.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same flow as ImprimirAgrupadoArea, using lvSituacion and the receipt's situation code.
    ''' </summary>
    Private Sub ImprimirAgrupadoSituacion()
        If lvSituacion.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim filtro As String = ""
        Dim filtro_parametro As String = ""
        If lvSituacion.CheckedItems.Count <> lvSituacion.Items.Count Then
            filtro = " AND ("
            filtro_parametro = "SITUACION DE REVISTA: "
            For Each item As ListViewItem In lvSituacion.CheckedItems
                filtro = filtro + "{LIQUIDACIONES_RECIBOS.CODIGO_SITUACION} = " + item.SubItems(1).Text + " OR "
                filtro_parametro = filtro_parametro + item.SubItems(1).Text + ", "
            Next
            filtro = Strings.Left(filtro, filtro.Length - 4) + ")"
            filtro_parametro = Strings.Left(filtro_parametro, filtro_parametro.Length - 2)
        End If
        Dim cr As New crLibro_sueldos_sumarizado_situacion
        cr.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        cr.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        cr.Refresh()
        cr.VerifyDatabase()
        cr.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        cr.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
        cr.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)
        cr.SetParameterValue("PERIODO1", txtDesde.Text)
        cr.SetParameterValue("PERIODO2", txtHasta.Text)
        ' Narrows the situation report to the ticked codes; an empty filtro leaves the formula as
        ' it was.
        cr.RecordSelectionFormula += filtro
        AsignarReporte(cr)
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text + " - " + tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewer.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Swaps the report shown in the shared viewer and releases the one it showed before, so
    ''' repeated printing does not keep old report objects alive.
    ''' </summary>
    Private Sub AsignarReporte(ByVal cr As Object)
        ' The previous source is captured before reassignment; TryCast yields Nothing when the
        ' viewer had no source or one that is not IDisposable.
        Dim anterior As IDisposable = TryCast(frmReportesViewer.crv.ReportSource, IDisposable)
        frmReportesViewer.crv.ReportSource = cr
        ' Disposal happens only after the viewer holds the new report, and it is skipped when the
        ' same object is assigned again, so the viewer never shows a disposed report.
        If anterior IsNot Nothing AndAlso anterior IsNot cr Then anterior.Dispose()
    End Sub

    ''' <summary>
    ''' Unticks every row of the list on the current tab; as with select-all, the "No agrupado" tab
    ''' has no list and nothing changes.
    ''' </summary>
    Private Sub DeseleccionarTodoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeseleccionarTodoToolStripButton.Click
        Select Case tc.TabPages(tc.SelectedIndex).Text
            Case "Agrupado por Area"
                For Each item As ListViewItem In lvAreas.Items
                    item.Checked = False
                Next
            Case "Agrupado por Categoria"
                For Each item As ListViewItem In lvCategorias.Items
                    item.Checked = False
                Next
            Case "Agrupado por Situación de Revista"
                For Each item As ListViewItem In lvSituacion.Items
                    item.Checked = False
                Next
        End Select
    End Sub
End Class
