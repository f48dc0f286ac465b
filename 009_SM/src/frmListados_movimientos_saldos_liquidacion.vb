Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan

''' <summary>
''' Balance of one liquidation: for every receipt, the net pay, what was already paid (by bank
''' lists and over the counter, as oLIQUIDACIONES_CR_MACRO2.SELECT_SUM adds them up) and what is
''' still owed. Shown on screen or printed.
''' </summary>
Public Class frmListados_movimientos_saldos_liquidacion

    ''' <summary>
    ''' PERIODO_LIQUIDACION_ACTIVO fills the period, including its liquidation. Setting Text does
    ''' not raise LostFocus, so the handler is called here to fill the description for the prefilled
    ''' period.
    ''' </summary>
    Private Sub frmListados_movimientos_saldos_liquidacion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        If ANIO_ACTIVADO <> 0 Then
            txtPeriodo.Text = PERIODO_LIQUIDACION_ACTIVO()
            txtPeriodo_LostFocus(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' One SALDOS_HABERES row per receipt of the liquidation, ordered by name.
    ''' </summary>
    Private Function GenerarSaldos(anio As Short, mes As Short, liquidacion As Short) As DataSetListados_movimientos_saldos_liquidacion
        Dim ds As New DataSetListados_movimientos_saldos_liquidacion
        ' The query goes into an untyped table because each SALDOS_HABERES row is rebuilt with a
        ' paid amount and a balance, which the query does not return.
        Dim dt As New DataTable
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' The name, document and CUIL come from the receipt itself. The left join keeps a
            ' receipt whose employee record is missing, and its account then comes back null.
            Using da As New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS.LEGAJO, LIQUIDACIONES_RECIBOS.NOMBRE, LIQUIDACIONES_RECIBOS.NUMERO_DOCUMENTO, LIQUIDACIONES_RECIBOS.CUIL, LEGAJOS.CR_CUENTA, LIQUIDACIONES_RECIBOS.NETO FROM LIQUIDACIONES_RECIBOS LEFT JOIN LEGAJOS ON LEGAJOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO WHERE LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND LIQUIDACIONES_RECIBOS.MES = @MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION ORDER BY LIQUIDACIONES_RECIBOS.NOMBRE", cn)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", anio)
                da.SelectCommand.Parameters.AddWithValue("@MES", mes)
                da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                da.Fill(dt)
            End Using
        End Using

        ' Each receipt produces exactly one balance row, so a liquidation with no receipts gives
        ' an empty table.
        For Each dr As DataRow In dt.Rows
            Dim r As DataSetListados_movimientos_saldos_liquidacion.SALDOS_HABERESRow = ds.SALDOS_HABERES.NewSALDOS_HABERESRow
            r.LEGAJO = CLng(dr("LEGAJO"))
            r.NOMBRE = dr("NOMBRE").ToString
            ' A document number that is not a number stays empty.
            If IsNumeric(dr("NUMERO_DOCUMENTO").ToString) Then r.NUMERO_DOCUMENTO = CLng(dr("NUMERO_DOCUMENTO"))
            ' ToString on a DBNull gives an empty string, so a null CUIL or account is stored as
            ' "".
            r.CUIL = dr("CUIL").ToString
            r.NUMERO_CUENTA = dr("CR_CUENTA").ToString
            ' A null net counts as 0, so the subtraction below still gets a number.
            r.IMPORTE_NETO = If(IsDBNull(dr("NETO")), 0D, CDec(dr("NETO")))
            ' The paid amount comes from SELECT_SUM, filtered to this same liquidation and
            ' employee.
            r.IMPORTE_PAGADO = oLIQUIDACIONES_CR_MACRO2.SELECT_SUM(anio, mes, liquidacion, r.LEGAJO)
            ' For example, a net of 150000 with 100000 paid leaves 50000 owed. If more was paid
            ' than the net, the balance goes negative.
            r.IMPORTE_SALDO = r.IMPORTE_NETO - r.IMPORTE_PAGADO
            ds.SALDOS_HABERES.AddSALDOS_HABERESRow(r)
        Next
        Return ds
    End Function

    ''' <summary>
    ''' PeriodoValido is shared by the screen and printer paths. It checks the period's format
    ''' first, then whether the liquidation exists. Each failure shows a message, puts focus back on
    ''' the box and returns False.
    ''' </summary>
    Private Function PeriodoValido() As Boolean
        If Not PeriodoOk(txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Return False
        End If
        ' The existence check uses all three parts of the period, so a well-formed period with an
        ' unknown liquidation is still rejected.
        If Not oLIQUIDACIONES.EXISTE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("Liquidación inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Return False
        End If
        Return True
    End Function

    Private Sub PantallaToolStripButton_Click(sender As Object, e As EventArgs) Handles PantallaToolStripButton.Click
        ' Validation runs before the wait cursor is set, so the error messages never appear under
        ' it.
        If Not PeriodoValido() Then Exit Sub
        Cursor = Cursors.WaitCursor
        Dim ds As DataSetListados_movimientos_saldos_liquidacion = GenerarSaldos(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
        Cursor = Cursors.Default
        With frmListados_movimientos_saldos_liquidacion_pantalla
            .ds = ds
            ' The title joins the period with the description that LostFocus put in
            ' txtDescripcion.
            .Text = "Saldos de liquidación " & txtPeriodo.Text & " - " & txtDescripcion.Text
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub ImpresoraToolStripButton_Click(sender As Object, e As EventArgs) Handles ImpresoraToolStripButton.Click
        If Not PeriodoValido() Then Exit Sub
        Cursor = Cursors.WaitCursor
        ' The printer path wraps the query and the report setup in Try, so any failure shows as a
        ' message. The cursor is reset after either outcome.
        Try
            Dim ds As DataSetListados_movimientos_saldos_liquidacion = GenerarSaldos(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
            ' The balances are computed here, so the report takes them as its data source.
            Dim oReporte As New crListados_movimientos_saldos_liquidacion
            oReporte.SetDataSource(ds)
            ' The header's organization name, address and CUIT come from oORGANIZACION. Parameter
            ' names must match the ones the report defines.
            oReporte.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
            oReporte.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
            oReporte.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)
            oReporte.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
            oReporte.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
            oReporte.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
            ' The viewer is shown without a dialog, so it stays open beside this form. Printing
            ' again reuses the same viewer instance and replaces its report source.
            frmReportesViewer.WindowState = FormWindowState.Maximized
            frmReportesViewer.crv.ReportSource = oReporte
            frmReportesViewer.Text = Me.Text
            frmReportesViewer.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub txtPeriodo_GotFocus(sender As Object, e As EventArgs) Handles txtPeriodo.GotFocus
        txtPeriodo.SelectAll()
    End Sub

    Private Sub txtPeriodo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPeriodo.KeyDown
        If e.KeyCode = Keys.F3 Then
            ' Setting Handled stops F3 from being processed further once it has opened the
            ' liquidation search.
            e.Handled = True
            cmdBuscarPeriodo_Click(sender, e)
        End If
    End Sub

    Private Sub txtPeriodo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPeriodo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtPeriodo_LostFocus(sender As Object, e As EventArgs) Handles txtPeriodo.LostFocus
        ' The description is cleared first, so a period that fails PeriodoOk leaves it empty. A
        ' valid period shows the liquidation's description and its group, joined by " - ".
        txtDescripcion.Text = ""
        If PeriodoOk(txtPeriodo.Text) Then
            txtDescripcion.Text = oLIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oLIQUIDACIONES.SELECT_GRUPO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
        End If
    End Sub

    Private Sub cmdBuscarPeriodo_Click(sender As Object, e As EventArgs) Handles cmdBuscarPeriodo.Click
        With frmBuscarLiquidacion
            .ShowDialog()
            If Not .cancelado Then
                ' The result is written as anio, a slash, the month padded to two digits, a dash,
                ' and the liquidation padded to two. Month 4 with liquidation 1 therefore ends in
                ' "/04-01".
                txtPeriodo.Text = .anio.ToString & "/" & Format(.mes, "00") & "-" & Format(.liquidacion, "00")
                txtPeriodo.Focus()
                ' Focusing the box and then sending Tab moves focus on, which raises LostFocus and
                ' refreshes the description for the chosen liquidation.
                SendTab()
            End If
            ' The dialog's anio, mes and liquidacion are read above, before Dispose releases the
            ' form.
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
