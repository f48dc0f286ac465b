' Shows the PAGOS_VENTANILLA rows of a caller-supplied dataset in a grid sorted by NOMBRE, and
' shows the sum of their IMPORTE. The caller must assign ds before the form loads, because Load
' reads it at once.
Imports SM.DataSetListados_movimientos_mensual_pagosTableAdapters

Public Class frmListados_movimientos_mensual_pagos_por_pantalla
    Public ds As DataSetListados_movimientos_mensual_pagos
    Dim bs As New BindingSource


    Private Sub frmListados_movimientos_mensual_pagos_por_pantalla_Load(sender As Object, e As EventArgs) Handles Me.Load
        bs.DataSource = ds.PAGOS_VENTANILLA
        dg.AutoGenerateColumns = False
        dg.DataSource = bs
        bs.Sort = "NOMBRE"

        TOTALIZA()
    End Sub

    Private Sub frmListados_movimientos_mensual_pagos_por_pantalla_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Sub TOTALIZA()
        Dim tot As Decimal = 0
        ' Iterates the table, not the sorted view, so every row counts: IMPORTE 10.50 and 4.25
        ' totals 14.75.
        For Each r As DataSetListados_movimientos_mensual_pagos.PAGOS_VENTANILLARow In ds.PAGOS_VENTANILLA
            tot = tot + r.IMPORTE
        Next
        Me.txtTotal_importe.Text = Format(tot, CONST_FORMATO_DOS_DECIMALES)
    End Sub

End Class
