Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan

''' <summary>
''' Salary sheet of one liquidation, by area and partition. The checked rows go to the screen
''' output (…PlanillaLiquidacionHaberes_pantalla_particion) or, through
''' oListadosMovimientosPlanillaLiquidacionHaberes, to the printed sheet, the signature sheet or
''' the workbook.
''' </summary>
Public Class frmListadosMovimientosLiquidacionPlanillaLiquidacionHaberes

    ''' <summary>
    ''' Text of the period whose rows are loaded in lvParticiones; txtPeriodo_LostFocus compares
    ''' against it to skip reloading when the period is unchanged, and an empty value means nothing
    ''' is loaded.
    ''' </summary>
    Private periodo_mostrado As String = ""

    Private Sub frmListadosMovimientosLiquidacionPlanillaLiquidacionHaberes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        ' Assigning the text does not raise LostFocus, so the handler is called directly to load
        ' the description and the list for the active period.
        If ANIO_ACTIVADO <> 0 Then
            txtPeriodo.Text = PERIODO_LIQUIDACION_ACTIVO()
            txtPeriodo_LostFocus(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' One checked row per area and partition with receipts in the liquidation. The subitems are
    ''' area code, area, partition code, partition and sheet number, in the order the screen
    ''' output reads them.
    ''' </summary>
    Private Sub CargarLV()
        ' Cleared before querying, so a failed query leaves the list empty instead of showing the
        ' previous period's rows.
        lvParticiones.Items.Clear()
        Dim dt As New DataTable
        Cursor = Cursors.WaitCursor
        Try
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cn.Open()
                ' The GROUP BY over all five selected columns yields one row per distinct area,
                ' partition and sheet. The INNER JOIN drops receipts whose area is not in AREAS.
                ' The LEFT JOIN keeps receipts without a matching partition row, giving a null
                ' description that ToString turns into an empty subitem.
                Using da As New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS.CODIGO_AREA, AREAS.DESCRIPCION AS DESCRIPCION_AREA, LIQUIDACIONES_RECIBOS.CODIGO_PARTICION, AREAS_PARTICIONES.DESCRIPCION AS DESCRIPCION_PARTICION, LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA " &
                                               "FROM LIQUIDACIONES_RECIBOS INNER JOIN AREAS ON AREAS.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA " &
                                               "LEFT JOIN AREAS_PARTICIONES ON AREAS_PARTICIONES.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA AND AREAS_PARTICIONES.CODIGO_PARTICION = LIQUIDACIONES_RECIBOS.CODIGO_PARTICION " &
                                               "WHERE LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND LIQUIDACIONES_RECIBOS.MES = @MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION " &
                                               "GROUP BY LIQUIDACIONES_RECIBOS.CODIGO_AREA, AREAS.DESCRIPCION, LIQUIDACIONES_RECIBOS.CODIGO_PARTICION, AREAS_PARTICIONES.DESCRIPCION, LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA " &
                                               "ORDER BY LIQUIDACIONES_RECIBOS.CODIGO_AREA, LIQUIDACIONES_RECIBOS.CODIGO_PARTICION, LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA", cn)
                    da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                    da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                    da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                    da.Fill(dt)
                End Using
            End Using
            For Each dr As DataRow In dt.Rows
                ' The item's own text is left empty and carries only the check box, so the data
                ' starts at SubItems(1); ParticionesMarcadas reads area from index 1 and partition
                ' from index 3.
                Dim lvi As ListViewItem = lvParticiones.Items.Add("")
                lvi.SubItems.Add(dr("codigo_area").ToString)
                lvi.SubItems.Add(dr("descripcion_area").ToString)
                lvi.SubItems.Add(dr("codigo_particion").ToString)
                lvi.SubItems.Add(dr("descripcion_particion").ToString)
                ' The sheet number is padded to six digits, for example 42 becomes "000042"; a
                ' null number leaves the column empty.
                lvi.SubItems.Add(If(IsDBNull(dr("numero_planilla")), "", Format(dr("numero_planilla"), "000000")))
                lvi.Checked = True
            Next
            ' Reached only when the fill succeeds; after an exception it stays empty, so the next
            ' focus loss on the period retries the load.
            periodo_mostrado = txtPeriodo.Text
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Outside the Try, so the cursor is restored after an error too.
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Checks the print permission, the period and that some row is checked.
    ''' </summary>
    Private Function Listo() As Boolean
        ' A denied permission returns False without any message from this form.
        If Not oSeguridad.SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(USUARIO, "SUELDOS", "LISTADOS", "PLANILLA DE LIQUIDACION DE HABERES") Then Return False
        If Not PeriodoOk(txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Return False
        End If
        If lvParticiones.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The sheet report prints the areas and partitions held in TABLA_AREAS_PARTICIONES; an area
    ''' split into several sheets is listed once.
    ''' </summary>
    Private Function ParticionesMarcadas() As DataSetListadosLiquidacionHaberes
        Dim ds As New DataSetListadosLiquidacionHaberes
        For Each lvi As ListViewItem In lvParticiones.CheckedItems
            ' Both codes are parsed to Short, so the Select filter below compares numbers rather
            ' than text.
            Dim area As Short = Short.Parse(lvi.SubItems(1).Text)
            Dim particion As Short = Short.Parse(lvi.SubItems(3).Text)
            ' Rows already added for the same area and partition are skipped; for example area 3,
            ' partition 1 checked on sheets 1 and 2 yields a single row.
            If ds.TABLA_AREAS_PARTICIONES.Select("CODIGO_AREA = " & area.ToString & " AND CODIGO_PARTICION = " & particion.ToString).Length = 0 Then
                Dim r As DataRow = ds.TABLA_AREAS_PARTICIONES.NewRow
                r("CODIGO_AREA") = area
                r("CODIGO_PARTICION") = particion
                ds.TABLA_AREAS_PARTICIONES.Rows.Add(r)
            End If
        Next
        Return ds
    End Function

    Private Sub PantallaToolStripButton_Click(sender As Object, e As EventArgs) Handles PantallaToolStripButton.Click
        If Not Listo() Then Exit Sub
        ' Default instance, disposed after ShowDialog so the next use starts with an empty list.
        With frmListadosMovimientosLiquidacionPlanillaLiquidacionHaberes_pantalla_particion
            .anio = GetAnioPeriodo(txtPeriodo.Text)
            .mes = GetMesPeriodo(txtPeriodo.Text)
            .liquidacion = GetLiquidacionPeriodo(txtPeriodo.Text)
            For Each lvi As ListViewItem In lvParticiones.CheckedItems
                ' Clones are added because a ListViewItem can belong to only one ListView, and the
                ' originals stay in lvParticiones.
                .lv.Items.Add(CType(lvi.Clone, ListViewItem))
            Next
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub ImpresoraToolStripButton_Click(sender As Object, e As EventArgs) Handles ImpresoraToolStripButton.Click
        If Not Listo() Then Exit Sub
        Cursor = Cursors.WaitCursor
        Try
            ' Only the deduplicated area and partition pairs reach the report, so the sheet-number
            ' column does not narrow what is printed.
            frmReportesViewer.crv.ReportSource = oListadosMovimientosPlanillaLiquidacionHaberes.ReportePorParticion(ParticionesMarcadas(), GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
            frmReportesViewer.WindowState = FormWindowState.Maximized
            frmReportesViewer.Text = Me.Text
            frmReportesViewer.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub FirmasToolStripButton_Click(sender As Object, e As EventArgs) Handles FirmasToolStripButton.Click
        If Not Listo() Then Exit Sub
        Cursor = Cursors.WaitCursor
        Try
            ' Gets the same partition set as the printed sheet; the caption suffix tells the two
            ' viewer windows apart.
            frmReportesViewer.crv.ReportSource = oListadosMovimientosPlanillaLiquidacionHaberes.ReportePlanillaFirmas(ParticionesMarcadas(), GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
            frmReportesViewer.WindowState = FormWindowState.Maximized
            frmReportesViewer.Text = Me.Text & " - Firmas"
            frmReportesViewer.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The workbook covers every sheet of the liquidation, one worksheet per area and sheet.
    ''' </summary>
    Private Sub ExcelToolStripButton_Click(sender As Object, e As EventArgs) Handles ExcelToolStripButton.Click
        If Not Listo() Then Exit Sub
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        ' The year is padded to four digits and the month to two, while the liquidation number is
        ' not padded; month 3, liquidation 2 give "…-03-2".
        SaveDlg.FileName = "PLANILLA DE LIQUIDACION DE HABERES " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & GetLiquidacionPeriodo(txtPeriodo.Text).ToString
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        ' Cancel leaves without writing a file.
        If SaveDlg.ShowDialog() = DialogResult.Cancel Then Exit Sub
        Cursor = Cursors.WaitCursor
        Try
            ' Only the period is passed, so the checked rows matter here just through the check in
            ' Listo.
            oListadosMovimientosPlanillaLiquidacionHaberes.ExportarExcel(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), SaveDlg.FileName)
            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub SeleccionarTodoToolStripButton_Click(sender As Object, e As EventArgs) Handles SeleccionarTodoToolStripButton.Click
        For Each lvi As ListViewItem In lvParticiones.Items
            lvi.Checked = True
        Next
    End Sub

    Private Sub DeseleccionarTodoToolStripButton_Click(sender As Object, e As EventArgs) Handles DeseleccionarTodoToolStripButton.Click
        For Each lvi As ListViewItem In lvParticiones.Items
            lvi.Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Selecting the whole text lets a new period be typed over the old one.
    ''' </summary>
    Private Sub txtPeriodo_GotFocus(sender As Object, e As EventArgs) Handles txtPeriodo.GotFocus
        txtPeriodo.SelectAll()
    End Sub

    Private Sub txtPeriodo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPeriodo.KeyDown
        If e.KeyCode = Keys.F3 Then
            ' Marked handled so the key goes no further once the search opens.
            e.Handled = True
            cmdBuscarPeriodo_Click(sender, e)
        End If
    End Sub

    Private Sub txtPeriodo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPeriodo.KeyPress
        ' Keystrokes are filtered by KeyPressed in its Entero mode.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtPeriodo_LostFocus(sender As Object, e As EventArgs) Handles txtPeriodo.LostFocus
        ' Any change empties the list and description; both are refilled only for a valid period,
        ' and CargarLV records the new period only after it loads.
        If txtPeriodo.Text <> periodo_mostrado Then
            lvParticiones.Items.Clear()
            periodo_mostrado = ""
            txtDescripcion.Text = ""
            If PeriodoOk(txtPeriodo.Text) Then
                ' Shown as the liquidation's description and group joined by " - ".
                txtDescripcion.Text = oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oLIQUIDACIONES.SELECT_GRUPO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
                CargarLV()
            End If
        End If
    End Sub

    Private Sub cmdBuscarPeriodo_Click(sender As Object, e As EventArgs) Handles cmdBuscarPeriodo.Click
        With frmBuscarLiquidacion
            .ShowDialog()
            If Not .cancelado Then
                ' Builds the period as year, "/", two-digit month, "-", two-digit liquidation,
                ' e.g. month 3 and liquidation 1 give ".../03-01".
                txtPeriodo.Text = .anio.ToString & "/" & Format(.mes, "00") & "-" & Format(.liquidacion, "00")
                txtPeriodo.Focus()
                ' Moving focus on from the period raises LostFocus, which loads the chosen period.
                SendTab()
            End If
            ' Disposing the default instance makes the next search start from a fresh form.
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Closes the form, as cmdSalir does below.
    ''' </summary>
    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
