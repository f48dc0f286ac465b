' Shows a month's payroll-book listing in several groupings: by employee file, area, category,
' service situation or liquidation. The user enters a period in txtPeriodo, and CargarLV fills
' four checkable list views with the codes that have receipt concept rows in that period. It runs
' on load when a period is active, and again when the period text loses focus after changing;
' periodo_mostrado tracks the last text handled. The screen, print and select buttons branch on
' the selected tab's caption, so tab captions must match the Case strings exactly. Area, category
' and situation printing narrow the report only when some items are checked, while liquidation
' printing builds a dataset of the checked codes.
Imports BrimeLin
Imports System.Data.SqlClient
Imports QuaneVan


Public Class frmListadosMovimientosMensualesLibroSueldos

    ''' <summary>
    ''' Period text that the lists were last loaded for, or last cleared for. LostFocus compares it
    ''' with txtPeriodo so the four queries rerun only when the text has actually changed.
    ''' </summary>
    Private periodo_mostrado As String = ""

    ''' <summary>
    ''' Places the form at the screen's top-left corner. A period is loaded only when ANIO_ACTIVADO
    ''' is not PERIODO.NINGUNO. periodo_mostrado is set before CargarLV, so leaving the box without
    ''' editing it does not trigger a second load.
    ''' </summary>
    Private Sub frmListadosMovimientosLibroSueldos_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Me.Top = 0
        Me.Left = 0

        If ANIO_ACTIVADO <> PERIODO.NINGUNO Then
            txtPeriodo.Text = PERIODO_ACTIVO()
            periodo_mostrado = txtPeriodo.Text
            CargarLV()
        End If

    End Sub

    ''' <summary>
    ''' Clears the four lists, then runs four grouped queries on one connection, all for the year
    ''' and month parsed from txtPeriodo. Each EXISTS clause keeps only codes with at least one
    ''' LIQUIDACIONES_RECIBOS_CONCEPTOS row of TIPO &lt;= 7 for the same year, month and liquidation
    ''' (and the same employee file for the first three queries). Callers guarantee a valid period
    ''' first: Load uses PERIODO_ACTIVO and LostFocus checks PeriodoOk.
    ''' </summary>
    Private Sub CargarLV()

        lvAreas.Items.Clear()
        lvCategorias.Items.Clear()
        lvSituacion.Items.Clear()
        lvLiquidacion.Items.Clear()

        Dim tabla_area As New DataTable
        Dim tabla_categoria As New DataTable
        Dim tabla_situacion As New DataTable
        Dim tabla_liquidacion As New DataTable

        ' Set only in the Catch block. No list is filled unless all four queries succeeded, so a
        ' failure part-way leaves every list empty rather than some lists filled.
        Dim error_ As Boolean = False

        Me.Cursor = Cursors.WaitCursor

        Try
            ' Using closes the connection even when a Fill throws. Control then goes to the Catch
            ' block, which shows the message.
            Using conn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())

                conn.Open()

                ' Grouping by code and description yields one row per area present in the period,
                ' ordered by area code. The category and situation queries below follow the same
                ' pattern with their own lookup tables.
                Using da As New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS.CODIGO_AREA AS CODIGO, AREAS.DESCRIPCION FROM LIQUIDACIONES_RECIBOS INNER JOIN AREAS ON AREAS.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA WHERE LIQUIDACIONES_RECIBOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND EXISTS (SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 7) GROUP BY LIQUIDACIONES_RECIBOS.CODIGO_AREA, AREAS.DESCRIPCION ORDER BY LIQUIDACIONES_RECIBOS.CODIGO_AREA", conn)
                    da.Fill(tabla_area)
                End Using

                Using da As New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA AS CODIGO, CATEGORIAS.DESCRIPCION FROM LIQUIDACIONES_RECIBOS INNER JOIN CATEGORIAS ON CATEGORIAS.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA WHERE LIQUIDACIONES_RECIBOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND EXISTS (SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 7) GROUP BY LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, CATEGORIAS.DESCRIPCION ORDER BY LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA", conn)
                    da.Fill(tabla_categoria)
                End Using

                Using da As New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS.CODIGO_SITUACION AS CODIGO, SITUACIONES_REVISTA.DESCRIPCION FROM LIQUIDACIONES_RECIBOS INNER JOIN SITUACIONES_REVISTA ON SITUACIONES_REVISTA.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_SITUACION WHERE LIQUIDACIONES_RECIBOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES_RECIBOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND EXISTS (SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 7) GROUP BY LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, SITUACIONES_REVISTA.DESCRIPCION ORDER BY LIQUIDACIONES_RECIBOS.CODIGO_SITUACION", conn)
                    da.Fill(tabla_situacion)
                End Using

                ' Reads LIQUIDACIONES directly instead of the receipts. Here EXISTS matches on
                ' year, month and liquidation only, and GRUPO is returned as a third column.
                Using da As New SqlDataAdapter("SELECT LIQUIDACION, DESCRIPCION, GRUPO FROM LIQUIDACIONES WHERE LIQUIDACIONES.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND LIQUIDACIONES.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND EXISTS (SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <=7) ORDER BY LIQUIDACION", conn)
                    da.Fill(tabla_liquidacion)
                End Using

            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            error_ = True
        End Try

        ' Restored after the Try block, so the wait cursor is cleared on both success and error.
        Me.Cursor = Cursors.Default

        If error_ = False Then

            ' Each row gets an empty first column, the code in SubItems(1) and the description in
            ' SubItems(2). The print methods read the code from SubItems(1), so this layout must
            ' stay in step with them. The lowercase column names still resolve against the
            ' uppercase aliases because DataRow lookup by name falls back to a case-insensitive
            ' match.
            For Each item As DataRow In tabla_area.Rows
                Dim lvi As ListViewItem = lvAreas.Items.Add("")
                lvi.SubItems.Add(item("codigo").ToString)
                lvi.SubItems.Add(item("descripcion").ToString)
            Next

            For Each item As DataRow In tabla_categoria.Rows
                Dim lvi As ListViewItem = lvCategorias.Items.Add("")
                lvi.SubItems.Add(item("codigo").ToString)
                lvi.SubItems.Add(item("descripcion").ToString)
            Next

            For Each item As DataRow In tabla_situacion.Rows
                Dim lvi As ListViewItem = lvSituacion.Items.Add("")
                lvi.SubItems.Add(item("codigo").ToString)
                lvi.SubItems.Add(item("descripcion").ToString)
            Next

            ' Liquidation rows also carry GRUPO in SubItems(3). ImprimirAgrupadoLiquidacion later
            ' parses SubItems(1) as a Short, so it must hold a numeric liquidation code.
            For Each item As DataRow In tabla_liquidacion.Rows
                Dim lvi As ListViewItem = lvLiquidacion.Items.Add("")
                lvi.SubItems.Add(item("liquidacion").ToString)
                lvi.SubItems.Add(item("descripcion").ToString)
                lvi.SubItems.Add(item("grupo").ToString)
            Next

        End If

    End Sub
    Private Sub txtPeriodo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress
        ' Hands every keystroke to the shared KeyPressed helper in integer mode before the text
        ' box accepts it.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub cmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub SalirToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks the user's print permission for this listing, then validates the period. It then
    ''' opens, as a modal dialog, the screen form that matches the selected tab. Each form is used
    ''' through its default instance and disposed after ShowDialog, so the next click starts with a
    ''' fresh form and an empty lv. If no Case matches the tab caption, nothing is shown.
    ''' </summary>
    Private Sub PantallaToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles PantallaToolStripButton.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "POR MES - LIBRO DE SUELDOS") = False Then Exit Sub

        If PeriodoOk(txtPeriodo.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub
        End If

        Dim titulopestaña As String = tc.TabPages.Item(tc.SelectedIndex).Text

        Select Case titulopestaña

            Case "Agrupado por Legajo"

                ' The employee-file grouping needs no selection; only the year and month are
                ' passed.
                With frmListadosMovimientosMensualesLibroSueldos_pantalla_no_agrupado
                    .anio = GetAnioPeriodo(txtPeriodo.Text)
                    .mes = GetMesPeriodo(txtPeriodo.Text)
                    .ShowDialog()
                    .Dispose()
                End With

            Case "Agrupado por Area"

                ' Grouped views require at least one checked item. The print path repeats this
                ' check in each Imprimir method.
                If lvAreas.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                With frmListadosMovimientosMensualesLibroSueldos_pantalla_area
                    .anio = GetAnioPeriodo(txtPeriodo.Text)
                    .mes = GetMesPeriodo(txtPeriodo.Text)
                    Dim lvi As ListViewItem
                    ' Checked items are cloned because a ListViewItem can belong to only one
                    ' ListView at a time. Adding the originals to the dialog's lv would fail while
                    ' they are still in lvAreas.
                    For Each lvi In lvAreas.CheckedItems
                        .lv.Items.Add(lvi.Clone)
                    Next
                    .ShowDialog()
                    .Dispose()
                End With

            Case "Agrupado por Categoria"

                If lvCategorias.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                With frmListadosMovimientosMensualesLibroSueldos_pantalla_categoria
                    .anio = GetAnioPeriodo(txtPeriodo.Text)
                    .mes = GetMesPeriodo(txtPeriodo.Text)
                    Dim lvi As ListViewItem
                    For Each lvi In lvCategorias.CheckedItems
                        .lv.Items.Add(lvi.Clone)
                    Next
                    .ShowDialog()
                    .Dispose()
                End With

            Case "Agrupado por Situación de Revista"

                If lvSituacion.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                With frmListadosMovimientosMensualesLibroSueldos_pantalla_situacion
                    .anio = GetAnioPeriodo(txtPeriodo.Text)
                    .mes = GetMesPeriodo(txtPeriodo.Text)
                    Dim lvi As ListViewItem
                    For Each lvi In lvSituacion.CheckedItems
                        .lv.Items.Add(lvi.Clone)
                    Next
                    .ShowDialog()
                    .Dispose()
                End With

            Case "Agrupado por Liquidación"

                If lvLiquidacion.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                ' This form takes its year and month through PARAMETRO_ properties instead of anio
                ' and mes.
                With frmListadosMovimientosMensualesLibroSueldos_pantalla_liquidacion
                    .PARAMETRO_ANIO = GetAnioPeriodo(txtPeriodo.Text)
                    .PARAMETRO_MES = GetMesPeriodo(txtPeriodo.Text)
                    ' Unlike the other groupings, the liquidation form also receives the
                    ' lvLiquidacion control itself, not a copy, in addition to clones of the
                    ' checked items.
                    .PARAMETRO_LIST = lvLiquidacion
                    Dim lvi As ListViewItem
                    For Each lvi In lvLiquidacion.CheckedItems
                        .lv.Items.Add(lvi.Clone)
                    Next
                    .ShowDialog()
                    .Dispose()
                End With

        End Select

    End Sub

    ''' <summary>
    ''' Runs only when the text differs from the last period handled. The lists are cleared before
    ''' validation, so a changed but invalid period never leaves rows from the previous period on
    ''' screen. periodo_mostrado is updated even when PeriodoOk fails, so the same invalid text is
    ''' not checked again until it changes.
    ''' </summary>
    Private Sub txtPeriodo_LostFocus(sender As Object, e As System.EventArgs) Handles txtPeriodo.LostFocus
        If periodo_mostrado <> txtPeriodo.Text Then
            lvAreas.Items.Clear()
            lvCategorias.Items.Clear()
            lvSituacion.Items.Clear()
            lvLiquidacion.Items.Clear()
            periodo_mostrado = txtPeriodo.Text
            If PeriodoOk(txtPeriodo.Text) = True Then CargarLV()
        End If
    End Sub

    ''' <summary>
    ''' Checks every item in the list of the current tab. The employee-file tab has no list and no
    ''' Case, so the button does nothing there.
    ''' </summary>
    Private Sub SeleccionarTodoToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles SeleccionarTodoToolStripButton.Click

        Dim titulopestaña As String = tc.TabPages.Item(tc.SelectedIndex).Text

        Select Case titulopestaña

            Case "Agrupado por Area"
                Dim lvi As ListViewItem
                For Each lvi In lvAreas.Items
                    lvi.Checked = True
                Next

            Case "Agrupado por Categoria"
                Dim lvi As ListViewItem
                For Each lvi In lvCategorias.Items
                    lvi.Checked = True
                Next

            Case "Agrupado por Situación de Revista"
                Dim lvi As ListViewItem
                For Each lvi In lvSituacion.Items
                    lvi.Checked = True
                Next

            Case "Agrupado por Liquidación"
                Dim lvi As ListViewItem
                For Each lvi In lvLiquidacion.Items
                    lvi.Checked = True
                Next

        End Select

    End Sub

    ''' <summary>
    ''' Applies the same permission check and period validation as the screen button, then hands off
    ''' to the print method for the selected tab. The permission check uses the same module and
    ''' listing name, so one permission governs both screen and print.
    ''' </summary>
    Private Sub ImpresoraToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles ImpresoraToolStripButton.Click

        If oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "POR MES - LIBRO DE SUELDOS") = False Then Exit Sub

        If PeriodoOk(txtPeriodo.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub
        End If

        Dim titulopestaña As String = tc.TabPages.Item(tc.SelectedIndex).Text

        Select Case titulopestaña

            Case "Agrupado por Legajo"
                ImprimirAgrupadoNombre()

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
    ''' Builds the employee-file report with no record filtering. The connection is pointed at the
    ''' configured server and payroll database and logged on before Refresh and VerifyDatabase, so
    ''' the report reads that database rather than the one it was designed against. The company
    ''' name, address and tax id come from oORGANIZACION. The viewer opens non-modally and
    ''' maximized, titled with this form's caption and the tab caption.
    ''' </summary>
    Private Sub ImprimirAgrupadoNombre()
        Me.Cursor = Cursors.WaitCursor

        Dim rp As crLibroSueldos_no_agrupado

        rp = New crLibroSueldos_no_agrupado

        rp.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        rp.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        rp.Refresh()
        rp.VerifyDatabase()

        rp.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        rp.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
        rp.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT())
        rp.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        rp.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        rp.SetParameterValue("IMPRIMIR_TOTAL_MES", True)

        frmReportesViewer.crv.ReportSource = rp

        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages.Item(tc.SelectedIndex).Text
        frmReportesViewer.Show()

        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Builds the area report. When only some areas are checked, it narrows the report's record
    ''' selection to those area codes before showing it in the viewer.
    ''' </summary>
    Private Sub ImprimirAgrupadoArea()

        If lvAreas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim formula_extra As String = ""
        Dim leyenda_extra As String = ""

        ' Filtering is added only for a partial selection; when every area is checked the report's
        ' own formula stays unchanged. For example, with codes 3 and 7 checked out of five, the
        ' loop produces " AND ({LIQUIDACIONES_RECIBOS.CODIGO_AREA} = 3 OR
        ' {LIQUIDACIONES_RECIBOS.CODIGO_AREA} = 7 OR ". Left with length minus 4 removes the
        ' trailing " OR ", and ")" closes the group. The earlier zero-count exit guarantees the
        ' loop adds at least one term before this trim.
        If lvAreas.CheckedItems.Count <> lvAreas.Items.Count Then
            formula_extra = " AND ("
            leyenda_extra = "AREAS: "
            Dim lvi As ListViewItem
            For Each lvi In lvAreas.CheckedItems
                formula_extra = formula_extra & "{LIQUIDACIONES_RECIBOS.CODIGO_AREA} = " & lvi.SubItems(1).Text & " OR "
                leyenda_extra = leyenda_extra & lvi.SubItems(1).Text & ", "
            Next
            formula_extra = Microsoft.VisualBasic.Left(formula_extra, formula_extra.Length - 4) & ")"
            ' Trims the trailing ", " to leave text such as "AREAS: 3, 7".
            leyenda_extra = Microsoft.VisualBasic.Left(leyenda_extra, leyenda_extra.Length - 2)
        End If

        Dim rp As crLibro_sueldos_agrupado_area

        rp = New crLibro_sueldos_agrupado_area

        rp.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        rp.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        rp.Refresh()
        rp.VerifyDatabase()

        rp.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        rp.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
        rp.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT())
        rp.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        rp.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        rp.SetParameterValue("IMPRIMIR_TOTAL_MES", True)

        ' Appends the extra condition to the formula the report already carries, after Refresh and
        ' VerifyDatabase, so the filter joins with AND to the report's own selection.
        rp.RecordSelectionFormula = rp.RecordSelectionFormula + formula_extra

        frmReportesViewer.crv.ReportSource = rp

        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages.Item(tc.SelectedIndex).Text
        frmReportesViewer.Show()

        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Same flow as the area report, filtering on LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA with codes
    ''' taken from lvCategorias.
    ''' </summary>
    Private Sub ImprimirAgrupadoCategoria()

        If lvCategorias.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim formula_extra As String = ""
        Dim leyenda_extra As String = ""

        ' A partial selection builds the OR group of category codes; selecting all categories
        ' leaves the report formula untouched.
        If lvCategorias.CheckedItems.Count <> lvCategorias.Items.Count Then
            formula_extra = " AND ("
            leyenda_extra = "CATEGORIAS: "
            Dim lvi As ListViewItem
            For Each lvi In lvCategorias.CheckedItems
                formula_extra = formula_extra & "{LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA} = " & lvi.SubItems(1).Text & " OR "
                leyenda_extra = leyenda_extra & lvi.SubItems(1).Text & ", "
            Next
            formula_extra = Microsoft.VisualBasic.Left(formula_extra, formula_extra.Length - 4) & ")"
            leyenda_extra = Microsoft.VisualBasic.Left(leyenda_extra, leyenda_extra.Length - 2)
        End If

        Dim rp As crLibroSueldos_agrupado_categoria

        rp = New crLibroSueldos_agrupado_categoria

        rp.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        rp.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        rp.Refresh()
        rp.VerifyDatabase()

        rp.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        rp.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
        rp.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT())
        rp.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        rp.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        rp.SetParameterValue("IMPRIMIR_TOTAL_MES", True)

        rp.RecordSelectionFormula = rp.RecordSelectionFormula + formula_extra

        frmReportesViewer.crv.ReportSource = rp

        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages.Item(tc.SelectedIndex).Text
        frmReportesViewer.Show()

        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Same flow as the area report, filtering on LIQUIDACIONES_RECIBOS.CODIGO_SITUACION with codes
    ''' from lvSituacion.
    ''' </summary>
    Private Sub ImprimirAgrupadoSituacion()

        If lvSituacion.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim formula_extra As String = ""
        Dim leyenda_extra As String = ""

        ' Only a partial selection of situations adds the OR group; the same " OR " and ", "
        ' trimming as the area report applies.
        If lvSituacion.CheckedItems.Count <> lvSituacion.Items.Count Then
            formula_extra = " AND ("
            leyenda_extra = "SITUACION DE REVISTA: "
            Dim lvi As ListViewItem
            For Each lvi In lvSituacion.CheckedItems
                formula_extra = formula_extra & "{LIQUIDACIONES_RECIBOS.CODIGO_SITUACION} = " & lvi.SubItems(1).Text & " OR "
                leyenda_extra = leyenda_extra & lvi.SubItems(1).Text & ", "
            Next
            formula_extra = Microsoft.VisualBasic.Left(formula_extra, formula_extra.Length - 4) & ")"
            leyenda_extra = Microsoft.VisualBasic.Left(leyenda_extra, leyenda_extra.Length - 2)
        End If

        Dim rp As crLibroSueldos_agrupado_situacion

        rp = New crLibroSueldos_agrupado_situacion

        rp.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        rp.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        rp.Refresh()
        rp.VerifyDatabase()

        rp.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        rp.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
        rp.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT())
        rp.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        rp.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        rp.SetParameterValue("IMPRIMIR_TOTAL_MES", True)

        rp.RecordSelectionFormula = rp.RecordSelectionFormula + formula_extra

        frmReportesViewer.crv.ReportSource = rp

        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages.Item(tc.SelectedIndex).Text
        frmReportesViewer.Show()

        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Does not alter a selection formula. Instead it fills a typed dataset with one
    ''' TABLA_LIQUIDACIONES row per checked liquidation, holding the period's year and month and the
    ''' code. It passes that dataset to oInformesMensualesLibroSueldos.ReportPorLiquidacion, which
    ''' returns the report to show. Connection setup and parameters are therefore left to that call,
    ''' not done here.
    ''' </summary>
    Private Sub ImprimirAgrupadoLiquidacion()

        If lvLiquidacion.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim ds As New DataSetListadosMensualesLibroSueldos

        Dim lvi As ListViewItem
        For Each lvi In lvLiquidacion.CheckedItems

            Dim tl As DataSetListadosMensualesLibroSueldos.TABLA_LIQUIDACIONESRow
            tl = ds.TABLA_LIQUIDACIONES.NewTABLA_LIQUIDACIONESRow
            tl.ANIO = GetAnioPeriodo(txtPeriodo.Text)
            tl.MES = GetMesPeriodo(txtPeriodo.Text)
            ' Short.Parse throws on text that is not an integer in Short range. It relies on
            ' SubItems(1) holding the LIQUIDACION value that CargarLV loaded.
            tl.LIQUIDACION = Short.Parse(lvi.SubItems(1).Text)
            ds.TABLA_LIQUIDACIONES.AddTABLA_LIQUIDACIONESRow(tl)

        Next

        Dim rp As crLibroSueldos_agrupado_liquidacion

        rp = oInformesMensualesLibroSueldos.ReportPorLiquidacion(ds)

        frmReportesViewer.crv.ReportSource = rp

        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages.Item(tc.SelectedIndex).Text
        frmReportesViewer.Show()

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub ExcelToolStripButton_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Mirror of the select-all button: unchecks every item in the current tab's list and does
    ''' nothing on the employee-file tab.
    ''' </summary>
    Private Sub DeseleccionarTodoToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles DeseleccionarTodoToolStripButton.Click

        Dim titulopestaña As String = tc.TabPages.Item(tc.SelectedIndex).Text

        Select Case titulopestaña

            Case "Agrupado por Area"
                Dim lvi As ListViewItem
                For Each lvi In lvAreas.Items
                    lvi.Checked = False
                Next

            Case "Agrupado por Categoria"
                Dim lvi As ListViewItem
                For Each lvi In lvCategorias.Items
                    lvi.Checked = False
                Next

            Case "Agrupado por Situación de Revista"
                Dim lvi As ListViewItem
                For Each lvi In lvSituacion.Items
                    lvi.Checked = False
                Next

            Case "Agrupado por Liquidación"
                Dim lvi As ListViewItem
                For Each lvi In lvLiquidacion.Items
                    lvi.Checked = False
                Next

        End Select

    End Sub

End Class
