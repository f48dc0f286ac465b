' Refreshes the status-bar labels with row counts for four tables and, for the quantity and amount
' tables, a formatted sum of one column. Each method reads its table as it stands when called.
Partial Public Class frmMovimientosPeriodosLiquidacionConceptos
    Inherits System.Windows.Forms.Form

#Region "Totales"
    Private Sub MuestraTotalesCantidad()
        '-- Calculo del total
        Dim total As Decimal = 0D
        For Each fila As DataRow In dtCantidad.Rows
            ' CDec fails on a null or non-numeric cell; an empty table leaves the total at 0.
            total = total + CDec(fila("cantidad"))
        Next
        ' The pattern puts 1234.5 as "TOTAL: 1,234.50", and zero as "0.00".
        Me.TotalCantidadToolStripStatusLabel3.Text = "TOTAL: " & Format(total, "#,###,##0.00")
        Me.CantidadCantidadToolStripStatusLabel.Text = "CANTIDAD: " & dtCantidad.Rows.Count.ToString
    End Sub

    Private Sub MuestraTotalesMonto()
        '-- Calculo del total
        Dim total As Decimal = 0D
        For Each fila As DataRow In dtMonto.Rows
            total = total + CDec(fila("Monto"))
        Next
        Me.TotalMontoToolStripStatusLabel.Text = "TOTAL: " & Format(total, "#,###,##0.00")
        Me.CantidadMontoToolStripStatusLabel.Text = "CANTIDAD: " & dtMonto.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Only a row count is shown here, with no sum.
    ''' </summary>
    Private Sub MuestraTotalesIncluir()
        Me.CantidadIncluirToolStripStatusLabel.Text = "CANTIDAD: " & dtIncluir.Rows.Count.ToString
    End Sub

    Private Sub MuestraTotalesValido()
        Me.CantidadValidoToolStripStatusLabel.Text = "CANTIDAD: " & dtValido.Rows.Count.ToString
    End Sub
#End Region

End Class
