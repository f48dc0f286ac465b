Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan

''' <summary>
''' Balance of one month: for every employee paid in the month, the net pay of all the month's
''' liquidations, what was already paid of them (oLIQUIDACIONES_CR_MACRO2.SELECT_SUM of each
''' liquidation) and what is still owed. Shown on screen or printed.
''' </summary>
Public Class frmListados_movimientos_saldos_mensual

    ''' <summary>
    ''' Unlike the liquidation listing, Load uses PERIODO_ACTIVO, and no description is looked up.
    ''' </summary>
    Private Sub frmListados_movimientos_saldos_mensual_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        If ANIO_ACTIVADO <> 0 Then
            txtPeriodo.Text = PERIODO_ACTIVO()
        End If
    End Sub

    ''' <summary>
    ''' One SALDOS_HABERES row per employee with receipts in the month, ordered by name; the
    ''' amounts add up all his receipts of the month.
    ''' </summary>
    Private Function GenerarSaldos(anio As Short, mes As Short) As DataSetListados_movimientos_saldos_liquidacion
        ' The liquidation listing's dataset type is reused, so the same rows and report layout
        ' serve both listings.
        Dim ds As New DataSetListados_movimientos_saldos_liquidacion
        Dim dt As New DataTable
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' Only the year and month are filtered, so every receipt of the month is read.
            ' Ordering by name, then employee, then liquidation puts each employee's receipts next
            ' to each other, which the grouping loop relies on. Two employees with the same name
            ' stay apart because LEGAJO is the second sort key.
            Using da As New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS.LIQUIDACION, LIQUIDACIONES_RECIBOS.LEGAJO, LIQUIDACIONES_RECIBOS.NOMBRE, LIQUIDACIONES_RECIBOS.NUMERO_DOCUMENTO, LIQUIDACIONES_RECIBOS.CUIL, LEGAJOS.CR_CUENTA, LIQUIDACIONES_RECIBOS.NETO FROM LIQUIDACIONES_RECIBOS LEFT JOIN LEGAJOS ON LEGAJOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO WHERE LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND LIQUIDACIONES_RECIBOS.MES = @MES ORDER BY LIQUIDACIONES_RECIBOS.NOMBRE, LIQUIDACIONES_RECIBOS.LEGAJO, LIQUIDACIONES_RECIBOS.LIQUIDACION", cn)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", anio)
                da.SelectCommand.Parameters.AddWithValue("@MES", mes)
                da.Fill(dt)
            End Using
        End Using

        ' r is the row being accumulated for the current employee, and it stays Nothing until the
        ' first receipt.
        Dim r As DataSetListados_movimientos_saldos_liquidacion.SALDOS_HABERESRow = Nothing
        For Each dr As DataRow In dt.Rows
            ' The rows come ordered by employee, so a new employee starts a new balance row.
            If r Is Nothing OrElse r.LEGAJO <> CLng(dr("LEGAJO")) Then
                r = ds.SALDOS_HABERES.NewSALDOS_HABERESRow
                r.LEGAJO = CLng(dr("LEGAJO"))
                r.NOMBRE = dr("NOMBRE").ToString
                If IsNumeric(dr("NUMERO_DOCUMENTO").ToString) Then r.NUMERO_DOCUMENTO = CLng(dr("NUMERO_DOCUMENTO"))
                r.CUIL = dr("CUIL").ToString
                r.NUMERO_CUENTA = dr("CR_CUENTA").ToString
                ' Both totals start at zero, because the lines after the If add in every receipt,
                ' including the first one.
                r.IMPORTE_NETO = 0
                r.IMPORTE_PAGADO = 0
                ' The row is added at once. Later receipts keep updating it through r, which
                ' refers to the same row.
                ds.SALDOS_HABERES.AddSALDOS_HABERESRow(r)
            End If
            ' For example, receipts with nets of 80000 and 20000 and payments of 50000 and 20000
            ' give a net of 100000, 70000 paid and 30000 owed.
            r.IMPORTE_NETO += If(IsDBNull(dr("NETO")), 0D, CDec(dr("NETO")))
            ' SELECT_SUM takes a liquidation number, so the paid amount is summed liquidation by
            ' liquidation, using each receipt's LIQUIDACION.
            r.IMPORTE_PAGADO += oLIQUIDACIONES_CR_MACRO2.SELECT_SUM(anio, mes, CShort(dr("LIQUIDACION")), r.LEGAJO)
            ' The balance is recomputed after every receipt, so it is correct once the employee's
            ' last receipt has been added.
            r.IMPORTE_SALDO = r.IMPORTE_NETO - r.IMPORTE_PAGADO
        Next
        Return ds
    End Function

    ''' <summary>
    ''' A monthly period is only checked for format. Unlike the liquidation listing, there is no
    ''' existence check.
    ''' </summary>
    Private Function PeriodoValido() As Boolean
        If Not PeriodoOk(txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Return False
        End If
        Return True
    End Function

    Private Sub PantallaToolStripButton_Click(sender As Object, e As EventArgs) Handles PantallaToolStripButton.Click
        If Not PeriodoValido() Then Exit Sub
        Cursor = Cursors.WaitCursor
        Dim ds As DataSetListados_movimientos_saldos_liquidacion = GenerarSaldos(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text))
        Cursor = Cursors.Default
        ' The monthly screen form gets the same dataset type as the liquidation one.
        With frmListados_movimientos_saldos_mensual_pantalla
            .ds = ds
            .Text = "Saldos del mes " & txtPeriodo.Text
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub ImpresoraToolStripButton_Click(sender As Object, e As EventArgs) Handles ImpresoraToolStripButton.Click
        If Not PeriodoValido() Then Exit Sub
        Cursor = Cursors.WaitCursor
        ' As in the liquidation listing, errors from the query or the report are shown as a
        ' message, and the cursor is reset afterwards.
        Try
            Dim ds As DataSetListados_movimientos_saldos_liquidacion = GenerarSaldos(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text))
            ' The monthly balance has the same layout as the liquidation one, so it prints on the
            ' same report; it gets no liquidation number.
            Dim oReporte As New crListados_movimientos_saldos_liquidacion
            oReporte.SetDataSource(ds)
            oReporte.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
            oReporte.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
            oReporte.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)
            oReporte.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
            oReporte.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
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

    Private Sub txtPeriodo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPeriodo.KeyPress
        ' KeyPressed in Entero mode filters the keystrokes typed into the period.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
