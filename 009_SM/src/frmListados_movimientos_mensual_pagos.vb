Imports System.Data.SqlClient
Imports BrimeLin
Imports QuaneVan

''' <summary>
''' The counter payments of one month (Movimientos > Pagos por ventanilla, every liquidation of the
''' month), shown on frmListados_movimientos_mensual_pagos_por_pantalla with their total.
''' </summary>
Public Class frmListados_movimientos_mensual_pagos

    ''' <summary>
    ''' When a year has been activated, Load fills the period with PERIODO_ACTIVO, so the active
    ''' month can be listed without typing. The form is also placed at the top-left of its
    ''' container.
    ''' </summary>
    Private Sub frmListados_movimientos_mensual_pagos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        ' An ANIO_ACTIVADO of 0 is taken to mean that no period is active, and the box then stays
        ' empty.
        If ANIO_ACTIVADO <> 0 Then
            txtPeriodo.Text = PERIODO_ACTIVO()
        End If
    End Sub

    ''' <summary>
    ''' One PAGOS_VENTANILLA row per employee and payment list of the month.
    ''' </summary>
    Private Function GenerarPagos(anio As Short, mes As Short) As DataSetListados_movimientos_mensual_pagos
        Dim ds As New DataSetListados_movimientos_mensual_pagos
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' Only the year and month are filtered, so payments of every liquidation of the month
            ' come back. The inner join drops payment lines without a matching list header. The
            ' left joins keep a line whose payment type or employee is missing, with those columns
            ' left null. Ordering by name, then by liquidation and number, keeps each employee's
            ' payments together.
            Using da As New SqlDataAdapter("SELECT LIQUIDACIONES_PAGOS2.LEGAJO, LEGAJOS.NOMBRE, LEGAJOS.CUIL, LIQUIDACIONES_PAGOS2.NUMERO, LIQUIDACIONES_PAGOS1.DETALLE, TIPOS_PAGO_VENTANILLA.DESCRIPCION AS DESCRIPCION_TIPO_PAGO, LIQUIDACIONES_PAGOS2.IMPORTE FROM LIQUIDACIONES_PAGOS2 INNER JOIN LIQUIDACIONES_PAGOS1 ON LIQUIDACIONES_PAGOS1.ANIO = LIQUIDACIONES_PAGOS2.ANIO AND LIQUIDACIONES_PAGOS1.MES = LIQUIDACIONES_PAGOS2.MES AND LIQUIDACIONES_PAGOS1.LIQUIDACION = LIQUIDACIONES_PAGOS2.LIQUIDACION AND LIQUIDACIONES_PAGOS1.NUMERO = LIQUIDACIONES_PAGOS2.NUMERO LEFT JOIN TIPOS_PAGO_VENTANILLA ON TIPOS_PAGO_VENTANILLA.TIPO = LIQUIDACIONES_PAGOS1.TIPO_PAGO LEFT JOIN LEGAJOS ON LEGAJOS.LEGAJO = LIQUIDACIONES_PAGOS2.LEGAJO WHERE LIQUIDACIONES_PAGOS2.ANIO = @ANIO AND LIQUIDACIONES_PAGOS2.MES = @MES ORDER BY LEGAJOS.NOMBRE, LIQUIDACIONES_PAGOS2.LIQUIDACION, LIQUIDACIONES_PAGOS2.NUMERO", cn)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", anio)
                da.SelectCommand.Parameters.AddWithValue("@MES", mes)
                ' Fill matches result columns to the typed table by name. A month without payments
                ' gives an empty table, not an error.
                da.Fill(ds.PAGOS_VENTANILLA)
            End Using
        End Using
        ' The Using blocks have closed the connection by now, and the dataset keeps the rows it
        ' was filled with.
        Return ds
    End Function

    Private Sub PantallaToolStripButton_Click(sender As Object, e As EventArgs) Handles PantallaToolStripButton.Click
        ' A period that fails PeriodoOk stops here before any query runs, and focus goes back to
        ' the box.
        If Not PeriodoOk(txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        ' GetAnioPeriodo and GetMesPeriodo split the same period text into the two Short values
        ' that GenerarPagos filters on.
        Dim ds As DataSetListados_movimientos_mensual_pagos = GenerarPagos(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text))
        Cursor = Cursors.Default
        ' The dataset is handed to the display form's default instance before ShowDialog. Dispose
        ' after the dialog closes means the next click builds a fresh form.
        With frmListados_movimientos_mensual_pagos_por_pantalla
            .ds = ds
            .Text = "Pagos por ventanilla del mes " & txtPeriodo.Text
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub txtPeriodo_GotFocus(sender As Object, e As EventArgs) Handles txtPeriodo.GotFocus
        ' With the whole text selected, typing replaces the period instead of appending to it.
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
