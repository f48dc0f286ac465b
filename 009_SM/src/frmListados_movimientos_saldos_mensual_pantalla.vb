' Shows the SALDOS_HABERES table of a caller-supplied dataset in a grid and fills text boxes with
' its net, paid and balance totals. The caller must set ds before the form loads, because Load
' binds and totals it at once.
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmListados_movimientos_saldos_mensual_pantalla

    Public ds As DataSetListados_movimientos_saldos_liquidacion
    Dim bs As New BindingSource

    Private Sub frmListados_movimientos_saldos_liquidacion_pantalla_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        bs.DataSource = ds.SALDOS_HABERES
        ' Columns are not generated from the table, so the grid shows only the columns already
        ' defined on it.
        dg.AutoGenerateColumns = False
        dg.DataSource = bs

        TOTALIZA()
    End Sub

    Private Sub frmListados_movimientos_saldos_liquidacion_pantalla_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Sub TOTALIZA()
        Dim totalImporte_neto As Decimal = 0
        Dim totalImporte_pagado As Decimal = 0
        Dim totalImporte_saldo As Decimal = 0
        ' Sums every row of the table itself rather than the bound view; with no rows all three
        ' totals show zero.
        For Each ROW As DataSetListados_movimientos_saldos_liquidacion.SALDOS_HABERESRow In ds.SALDOS_HABERES
            totalImporte_neto += ROW.IMPORTE_NETO
            totalImporte_pagado += ROW.IMPORTE_PAGADO
            totalImporte_saldo += ROW.IMPORTE_SALDO
        Next

        txtTotal_neto.Text = Format(totalImporte_neto, CONST_FORMATO_DOS_DECIMALES)
        txtTotal_pagado.Text = Format(totalImporte_pagado, CONST_FORMATO_DOS_DECIMALES)
        txtTotal_saldo.Text = Format(totalImporte_saldo, CONST_FORMATO_DOS_DECIMALES)
    End Sub

End Class
