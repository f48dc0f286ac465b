Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan

''' <summary>
''' Padrón of one liquidation, ungrouped or grouped by area, category or service situation. The
''' screen outputs are the …PadronLiquidacion_pantalla_* forms; printing goes through
''' oListadosLiquidacionPadron, which takes the checked groups in its data set.
''' </summary>
Public Class frmListadosMovimientosLiquidacionPadronLiquidacion

    ''' <summary>
    ''' Period text for which the lists were loaded, compared in txtPeriodo_LostFocus.
    ''' </summary>
    Private periodo_mostrado As String = ""

    ''' <summary>
    ''' Calling txtPeriodo_LostFocus directly loads the lists at open; since periodo_mostrado starts
    ''' empty, any non-empty period differs from it and triggers the load.
    ''' </summary>
    Private Sub frmListadosMovimientosLiquidacionPadronLiquidacion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        If ANIO_ACTIVADO <> 0 Then
            txtPeriodo.Text = PERIODO_LIQUIDACION_ACTIVO()
            txtPeriodo_LostFocus(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Fills the three lists with the areas, categories and situations that have receipts in the
    ''' liquidation, every item checked.
    ''' </summary>
    Private Sub CargarLV()
        ' Clearing first keeps a reload from appending a second copy of each group.
        lvAreas.Items.Clear()
        lvCategorias.Items.Clear()
        lvSituacion.Items.Clear()

        ' The period text is split by the Get*Periodo helpers; cmdBuscarPeriodo builds it as year,
        ' "/", two-digit month, "-", two-digit number.
        Dim anio As Short = GetAnioPeriodo(txtPeriodo.Text)
        Dim mes As Short = GetMesPeriodo(txtPeriodo.Text)
        Dim liquidacion As Short = GetLiquidacionPeriodo(txtPeriodo.Text)

        ' The cursor is reset after the Try, so it returns to normal on failure too, since the
        ' Catch swallows the error.
        Cursor = Cursors.WaitCursor
        Try
            ' One connection serves all three queries, and Using closes it even when one of them
            ' throws.
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cn.Open()
                ' Grouping by code and description gives each code once, ordered by code; the
                ' inner join lists only codes that have receipts in this liquidation and a
                ' matching row in the master table.
                Llenar(lvAreas, cn, "SELECT LIQUIDACIONES_RECIBOS.CODIGO_AREA AS CODIGO, AREAS.DESCRIPCION FROM LIQUIDACIONES_RECIBOS INNER JOIN AREAS ON AREAS.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA WHERE LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND LIQUIDACIONES_RECIBOS.MES = @MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION GROUP BY LIQUIDACIONES_RECIBOS.CODIGO_AREA, AREAS.DESCRIPCION ORDER BY LIQUIDACIONES_RECIBOS.CODIGO_AREA", anio, mes, liquidacion)
                Llenar(lvCategorias, cn, "SELECT LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA AS CODIGO, CATEGORIAS.DESCRIPCION FROM LIQUIDACIONES_RECIBOS INNER JOIN CATEGORIAS ON CATEGORIAS.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA WHERE LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND LIQUIDACIONES_RECIBOS.MES = @MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION GROUP BY LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, CATEGORIAS.DESCRIPCION ORDER BY LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA", anio, mes, liquidacion)
                Llenar(lvSituacion, cn, "SELECT LIQUIDACIONES_RECIBOS.CODIGO_SITUACION AS CODIGO, SITUACIONES_REVISTA.DESCRIPCION FROM LIQUIDACIONES_RECIBOS INNER JOIN SITUACIONES_REVISTA ON SITUACIONES_REVISTA.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_SITUACION WHERE LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND LIQUIDACIONES_RECIBOS.MES = @MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION GROUP BY LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, SITUACIONES_REVISTA.DESCRIPCION ORDER BY LIQUIDACIONES_RECIBOS.CODIGO_SITUACION", anio, mes, liquidacion)
            End Using
            ' Recorded only after all three lists load; on failure it stays empty, so the next
            ' LostFocus tries again.
            periodo_mostrado = txtPeriodo.Text
        Catch ex As Exception
            ' After an error some lists may already be filled while later ones are empty.
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' One checked item per row: SubItems(1) the code and SubItems(2) the description, as the
    ''' screen outputs read them.
    ''' </summary>
    Private Sub Llenar(lv As ListView, cn As SqlConnection, sql As String, anio As Short, mes As Short, liquidacion As Short)
        Dim dt As New DataTable
        ' The three values go in as parameters, never joined into the SQL text.
        Using da As New SqlDataAdapter(sql, cn)
            da.SelectCommand.Parameters.AddWithValue("@ANIO", anio)
            da.SelectCommand.Parameters.AddWithValue("@MES", mes)
            da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            da.Fill(dt)
        End Using
        For Each dr As DataRow In dt.Rows
            ' The item's own text stays empty so that SubItems(1) and SubItems(2) hold the code
            ' and description; dr("codigo") finds the CODIGO alias because DataRow name lookup
            ' ignores case.
            Dim lvi As ListViewItem = lv.Items.Add("")
            lvi.SubItems.Add(dr("codigo").ToString)
            lvi.SubItems.Add(dr("descripcion").ToString)
            ' Every group starts checked, so all are printed unless the user unchecks some.
            lvi.Checked = True
        Next
    End Sub

    Private Function PeriodoValido() As Boolean
        ' The message and focus are handled here, so callers only need to exit on False.
        If Not PeriodoOk(txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The list of the selected tab, or Nothing on the ungrouped tab.
    ''' </summary>
    Private Function ListaActual() As ListView
        ' Tabs are matched by their Name, as in the other Select blocks here; renaming a tab page
        ' breaks all of them.
        Select Case tc.SelectedTab.Name
            Case "TabPageArea" : Return lvAreas
            Case "TabPageCategoria" : Return lvCategorias
            Case "TabPageSituacion" : Return lvSituacion
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' There is a screen output for the ungrouped padrón and for areas and categories, none for
    ''' situations.
    ''' </summary>
    Private Sub tc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tc.SelectedIndexChanged
        PantallaToolStripButton.Enabled = (tc.SelectedTab.Name <> "TabPageSituacion")
    End Sub

    Private Sub PantallaToolStripButton_Click(sender As Object, e As EventArgs) Handles PantallaToolStripButton.Click
        ' Permission is checked before the period, so a user without the right sees no validation
        ' message.
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "POR LIQUIDACION - PADRON DE LIQUIDACION") Then Exit Sub
        If Not PeriodoValido() Then Exit Sub

        Dim anio As Short = GetAnioPeriodo(txtPeriodo.Text)
        Dim mes As Short = GetMesPeriodo(txtPeriodo.Text)
        Dim liquidacion As Short = GetLiquidacionPeriodo(txtPeriodo.Text)

        ' The situation tab has no case, so a click there does nothing even if the button were
        ' enabled.
        Select Case tc.SelectedTab.Name
            Case "TabPageNoAgrupado"
                ' The ungrouped output needs only the period, no list items.
                With frmListadosMovimientosLiquidacionPadronLiquidacion_pantalla_noagrupado
                    .anio = anio
                    .mes = mes
                    .liquidacion = liquidacion
                    .ShowDialog()
                    .Dispose()
                End With
            Case "TabPageArea"
                ' Opening the grouped screen with no checked group is refused.
                If lvAreas.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                With frmListadosMovimientosLiquidacionPadronLiquidacion_pantalla_area
                    .anio = anio
                    .mes = mes
                    .liquidacion = liquidacion
                    ' A ListViewItem belongs to one list only, so clones go to the screen output.
                    For Each lvi As ListViewItem In lvAreas.CheckedItems
                        .lv.Items.Add(CType(lvi.Clone, ListViewItem))
                    Next
                    .ShowDialog()
                    .Dispose()
                End With
            Case "TabPageCategoria"
                If lvCategorias.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                With frmListadosMovimientosLiquidacionPadronLiquidacion_pantalla_categoria
                    .anio = anio
                    .mes = mes
                    .liquidacion = liquidacion
                    For Each lvi As ListViewItem In lvCategorias.CheckedItems
                        .lv.Items.Add(CType(lvi.Clone, ListViewItem))
                    Next
                    .ShowDialog()
                    .Dispose()
                End With
        End Select
    End Sub

    ''' <summary>
    ''' The grouped reports read the groups to print from the data set, one row per checked item.
    ''' </summary>
    Private Sub ImpresoraToolStripButton_Click(sender As Object, e As EventArgs) Handles ImpresoraToolStripButton.Click
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "POR LIQUIDACION - PADRON DE LIQUIDACION") Then Exit Sub
        If Not PeriodoValido() Then Exit Sub

        ' The ungrouped tab returns Nothing, which skips the empty-selection check.
        Dim lista As ListView = ListaActual()
        If lista IsNot Nothing AndAlso lista.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim anio As Short = GetAnioPeriodo(txtPeriodo.Text)
        Dim mes As Short = GetMesPeriodo(txtPeriodo.Text)
        Dim liquidacion As Short = GetLiquidacionPeriodo(txtPeriodo.Text)
        ' A new data set on each click keeps groups from a previous print out of this one.
        Dim ds As New DataSetListadosMovimientosLiquidacionPadron

        Cursor = Cursors.WaitCursor
        Try
            Select Case tc.SelectedTab.Name
                Case "TabPageNoAgrupado"
                    frmReportesViewer.crv.ReportSource = oListadosLiquidacionPadron.ReporteNoAgrupado(anio, mes, liquidacion)
                Case "TabPageArea"
                    For Each lvi As ListViewItem In lvAreas.CheckedItems
                        Dim r As DataSetListadosMovimientosLiquidacionPadron.TABLA_AREASRow = ds.TABLA_AREAS.NewTABLA_AREASRow
                        ' Codes are parsed to the column type of each table: Short for areas,
                        ' Integer for categories, Byte for situations; a situation code of 300
                        ' would fail Byte.Parse and end in the Catch below.
                        r.CODIGO_AREA = Short.Parse(lvi.SubItems(1).Text)
                        ds.TABLA_AREAS.AddTABLA_AREASRow(r)
                    Next
                    frmReportesViewer.crv.ReportSource = oListadosLiquidacionPadron.ReportePorArea(ds, anio, mes, liquidacion)
                Case "TabPageCategoria"
                    For Each lvi As ListViewItem In lvCategorias.CheckedItems
                        Dim r As DataSetListadosMovimientosLiquidacionPadron.TABLA_CATEGORIASRow = ds.TABLA_CATEGORIAS.NewTABLA_CATEGORIASRow
                        r.CODIGO_CATEGORIA = Integer.Parse(lvi.SubItems(1).Text)
                        ds.TABLA_CATEGORIAS.AddTABLA_CATEGORIASRow(r)
                    Next
                    frmReportesViewer.crv.ReportSource = oListadosLiquidacionPadron.ReportePorCategoria(ds, anio, mes, liquidacion)
                Case "TabPageSituacion"
                    For Each lvi As ListViewItem In lvSituacion.CheckedItems
                        Dim r As DataSetListadosMovimientosLiquidacionPadron.TABLA_SITUACIONES_REVISTARow = ds.TABLA_SITUACIONES_REVISTA.NewTABLA_SITUACIONES_REVISTARow
                        r.CODIGO_SITUACION = Byte.Parse(lvi.SubItems(1).Text)
                        ds.TABLA_SITUACIONES_REVISTA.AddTABLA_SITUACIONES_REVISTARow(r)
                    Next
                    frmReportesViewer.crv.ReportSource = oListadosLiquidacionPadron.ReportePorSituacionRevista(ds, anio, mes, liquidacion)
            End Select
            ' The viewer is opened with Show, not as a dialog, so this form stays usable; its
            ' title joins this form's title and the tab's caption.
            frmReportesViewer.WindowState = FormWindowState.Maximized
            frmReportesViewer.Text = Me.Text & " - " & tc.SelectedTab.Text
            frmReportesViewer.Show()
        Catch ex As Exception
            ' Errors from building the report are reported and no viewer is opened.
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub SeleccionarTodoToolStripButton_Click(sender As Object, e As EventArgs) Handles SeleccionarTodoToolStripButton.Click
        ' On the ungrouped tab there is no list, so both selection buttons do nothing.
        Dim lista As ListView = ListaActual()
        If lista Is Nothing Then Exit Sub
        For Each lvi As ListViewItem In lista.Items
            lvi.Checked = True
        Next
    End Sub

    Private Sub DeseleccionarTodoToolStripButton_Click(sender As Object, e As EventArgs) Handles DeseleccionarTodoToolStripButton.Click
        Dim lista As ListView = ListaActual()
        If lista Is Nothing Then Exit Sub
        For Each lvi As ListViewItem In lista.Items
            lvi.Checked = False
        Next
    End Sub

    Private Sub txtPeriodo_GotFocus(sender As Object, e As EventArgs) Handles txtPeriodo.GotFocus
        txtPeriodo.SelectAll()
    End Sub

    Private Sub txtPeriodo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPeriodo.KeyDown
        If e.KeyCode = Keys.F3 Then
            ' Handled keeps the F3 key from going on to the text box after the search runs.
            e.Handled = True
            cmdBuscarPeriodo_Click(sender, e)
        End If
    End Sub

    Private Sub txtPeriodo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPeriodo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' A changed period empties the lists; they are reloaded only when the period is valid.
    ''' </summary>
    Private Sub txtPeriodo_LostFocus(sender As Object, e As EventArgs) Handles txtPeriodo.LostFocus
        ' Lists are reloaded only when the text differs from the loaded period, so tabbing through
        ' an unchanged box does not query again.
        If txtPeriodo.Text <> periodo_mostrado Then
            lvAreas.Items.Clear()
            lvCategorias.Items.Clear()
            lvSituacion.Items.Clear()
            ' Cleared so that an invalid or failed period forces a reload the next time the box
            ' loses focus.
            periodo_mostrado = ""
            txtDescripcion.Text = ""
            If PeriodoOk(txtPeriodo.Text) Then
                ' Description and group are looked up separately and joined with " - ".
                txtDescripcion.Text = oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oLIQUIDACIONES.SELECT_GRUPO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
                CargarLV()
            End If
        End If
    End Sub

    Private Sub cmdBuscarPeriodo_Click(sender As Object, e As EventArgs) Handles cmdBuscarPeriodo.Click
        With frmBuscarLiquidacion
            .ShowDialog()
            ' A cancelled search leaves the period box untouched.
            If Not .cancelado Then
                ' Month and number are zero-padded, so month 3 and liquidation 1 give "/03-01"
                ' after the year, the shape the Get*Periodo helpers read.
                txtPeriodo.Text = .anio.ToString & "/" & Format(.mes, "00") & "-" & Format(.liquidacion, "00")
                txtPeriodo.Focus()
                ' Tabbing out raises txtPeriodo_LostFocus, which loads the description and the
                ' lists for the picked period.
                SendTab()
            End If
            .Dispose()
        End With
    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
