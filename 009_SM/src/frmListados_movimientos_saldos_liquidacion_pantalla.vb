''' <summary>
''' Shows the SALDOS_HABERES rows of a caller-supplied dataset in a grid and totals their net, paid
''' and balance amounts. The caller sets ds before showing the form; Load binds the grid and then
''' runs TOTALIZA once, so totals reflect the rows present at load.
''' </summary>
Public Class frmListados_movimientos_saldos_liquidacion_pantalla

    Public ds As DataSetListados_movimientos_saldos_liquidacion
    Dim bs As New BindingSource

    Private Sub frmListados_movimientos_saldos_liquidacion_pantalla_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        bs.DataSource = ds.SALDOS_HABERES
        ' Only columns already defined on dg appear.
        dg.AutoGenerateColumns = False
        dg.DataSource = bs

        TOTALIZA()
    End Sub

    Private Sub frmListados_movimientos_saldos_liquidacion_pantalla_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

#Region "TOTALES"
    Sub TOTALIZA()
        Dim totalNeto As Decimal = 0
        Dim totalPagado As Decimal = 0
        Dim totalSaldo As Decimal = 0

        ' Sums the table itself, not bs, so any binding filter is ignored; two rows with net
        ' 100.50 and 200.25 give 300.75.
        For Each R As DataSetListados_movimientos_saldos_liquidacion.SALDOS_HABERESRow In ds.SALDOS_HABERES
            totalNeto = totalNeto + R.IMPORTE_NETO
            totalPagado = totalPagado + R.IMPORTE_PAGADO
            totalSaldo = totalSaldo + R.IMPORTE_SALDO
        Next

        txtTotal_neto.Text = Format(totalNeto, CONST_FORMATO_DOS_DECIMALES)
        txtTotal_pagado.Text = Format(totalPagado, CONST_FORMATO_DOS_DECIMALES)
        txtTotal_saldo.Text = Format(totalSaldo, CONST_FORMATO_DOS_DECIMALES)

    End Sub
#End Region

End Class
