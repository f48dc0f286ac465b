' Lists the areas and planilla numbers that have receipts in one payroll liquidation period and
' prints an imputation report for the areas the user leaves checked. The period comes from the
' text box, which is filled from the active liquidation on load or from the search dialog. Leaving
' the box reloads the description and the area list. periodo_mostrado records which period the
' list currently shows. Printing reloads first when the box no longer matches it, so the report
' always uses the period that is on screen.
Option Explicit On

Imports System.Data.SqlClient
Imports CodigoEstatico

Public Class frmListadosMovimientosLiquidacionPlanillaImputacionContable
    Dim bs As New BindingSource

    ''' <summary>
    ''' Holds the period text whose areas fill lvAreas, or empty when the list was cleared or the
    ''' last load failed.
    ''' </summary>
    Private periodo_mostrado As String = ""

    Private Sub frmListadosMovimientosLibro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0

        ' When a liquidation is active, its period is written into the box and the LostFocus
        ' handler is called directly, so the list loads without the user leaving the box.
        If ANIO_ACTIVADO <> 0 Then
            txtPeriodo.Text = PERIODO_ACTIVO() + "-" + Format(LIQUIDACION_ACTIVADO, "00")
            txtPeriodo_LostFocus(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' Queries the distinct area and planilla pairs for the year, month and liquidation parsed from
    ''' the box. Each pair becomes one checked row in lvAreas.
    ''' </summary>
    Private Sub CargarLV()
        Dim dtA As New DataTable
        lvAreas.Items.Clear()

        ' An invalid period leaves the list empty and periodo_mostrado unchanged.
        If PeriodoOk(txtPeriodo.Text) Then
            Dim error_de_datos As Boolean = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Using da As New SqlDataAdapter("
               SELECT LIQUIDACIONES_RECIBOS.CODIGO_AREA, 
               AREAS.DESCRIPCION AS DESCRIPCION_AREA, 
               LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA 
               FROM LIQUIDACIONES_RECIBOS 
               INNER JOIN AREAS ON AREAS.CODIGO = LIQUIDACIONES_RECIBOS.CODIGO_AREA 
               WHERE 
               LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND 
               LIQUIDACIONES_RECIBOS.MES = @MES AND 
               LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION 
               GROUP BY 
               LIQUIDACIONES_RECIBOS.CODIGO_AREA, 
               AREAS.DESCRIPCION, 
               LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA 
               ORDER BY 
               LIQUIDACIONES_RECIBOS.CODIGO_AREA, 
               AREAS.DESCRIPCION, 
               LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA", cn)
                        da.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(GetAnioPeriodo(txtPeriodo.Text)))
                        da.SelectCommand.Parameters.AddWithValue("@MES", CInt(GetMesPeriodo(txtPeriodo.Text)))
                        da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", CInt(GetLiquidacionPeriodo(txtPeriodo.Text)))
                        da.Fill(dtA)
                    End Using
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                error_de_datos = True
            End Try
            ' The cursor is reset after the Try block, so it returns to default whether the query
            ' succeeded or failed.
            Me.Cursor = Cursors.Default
            If Not error_de_datos Then
                For Each drA As DataRow In dtA.Rows
                    ' The main item is left blank, so the area code sits at SubItems(1), the
                    ' description at 2 and the planilla at 3. Imprimir reads index 1.
                    Dim oI As ListViewItem = lvAreas.Items.Add("")
                    oI.SubItems.Add(drA.Item("codigo_area").ToString)
                    oI.SubItems.Add(drA.Item("descripcion_area").ToString)
                    ' The planilla number is zero-padded to six digits, so 42 is shown as 000042.
                    oI.SubItems.Add(Format(drA.Item("numero_planilla"), "000000"))
                    oI.Checked = True
                Next
                ' periodo_mostrado is set only after a successful load, so a failed query keeps it
                ' empty.
                periodo_mostrado = txtPeriodo.Text
            End If
        End If

    End Sub

    Private Sub txtPeriodo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.LostFocus
        ' The reload is skipped when the box still holds the period already shown. Clearing
        ' periodo_mostrado before loading means that a failed or invalid load leaves the form
        ' marked as showing nothing.
        If txtPeriodo.Text <> periodo_mostrado Then
            lvAreas.Items.Clear()
            periodo_mostrado = ""

            txtDescripcion.Text = ""
            If PeriodoOk(txtPeriodo.Text) Then
                txtDescripcion.Text = oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oLIQUIDACIONES.SELECT_GRUPO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
                CargarLV()
            End If
        End If
    End Sub

    Private Sub txtPeriodo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.GotFocus
        txtPeriodo.SelectAll()
    End Sub
    Private Sub txtPeriodo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPeriodo.KeyDown
        If e.KeyCode = Keys.F3 Then
            cmdBuscarPeriodo_Click(sender, e)
        End If

    End Sub

    Private Sub cmdBuscarPeriodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarPeriodo.Click
        With frmBuscarLiquidacion
            .ShowDialog()
            If Not .cancelado Then
                ' Builds the period text from the dialog's parts. For example, year 2024, month 3
                ' and liquidation 1 give 2024/03-01.
                txtPeriodo.Text = .anio.ToString + "/" + Format(.mes, "00") + "-" + Format(.liquidacion, "00")
                txtPeriodo.Focus()
                SendTab()
            End If
            .Dispose()
        End With
    End Sub

    Private Sub txtPeriodo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub ImpresoraToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpresoraToolStripButton.Click
        If Not PeriodoOk(txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub
        End If
        ' If the box was edited without leaving it, the list is reloaded first. If it still does
        ' not match afterwards, the load failed and printing stops.
        If txtPeriodo.Text <> periodo_mostrado Then
            txtPeriodo_LostFocus(sender, e)
            If txtPeriodo.Text <> periodo_mostrado Then Exit Sub
        End If
        Imprimir()
    End Sub

    Private Sub Imprimir()
        Me.Cursor = Cursors.WaitCursor
        Dim ds As New DataSetListadosImputacionContable
        Dim oReporte As crPlanillaImputacionContable

        ' Only checked rows go into TABLA_AREAS. An area that appears with several planillas is
        ' added once for each checked row.
        For Each oI As ListViewItem In lvAreas.CheckedItems
            Dim oRow As DataSetListadosImputacionContable.TABLA_AREASRow = ds.TABLA_AREAS.NewTABLA_AREASRow
            oRow.CODIGO_AREA = Short.Parse(oI.SubItems(1).Text)
            ds.TABLA_AREAS.AddTABLA_AREASRow(oRow)
        Next

        ' The report receives the table of area codes together with the year, month and
        ' liquidation parsed from the box.
        oReporte = oListadosMovimientosPlanillaImputacionContable.ReportePorParticion(ds, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))

        With frmReportesViewer
            .crv.ReportSource = oReporte
            .WindowState = FormWindowState.Maximized
            .Text = Me.Text
            .ShowDialog()
            .Dispose()
        End With

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' These buttons only change the check state. The next print uses whichever rows are checked at
    ''' that moment.
    ''' </summary>
    Private Sub SeleccionarTodoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeleccionarTodoToolStripButton.Click
        For Each li As ListViewItem In lvAreas.Items
            li.Checked = True
        Next
    End Sub

    Private Sub DeseleccionarTodoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeseleccionarTodoToolStripButton.Click
        For Each li As ListViewItem In lvAreas.Items
            li.Checked = False
        Next
    End Sub

End Class
