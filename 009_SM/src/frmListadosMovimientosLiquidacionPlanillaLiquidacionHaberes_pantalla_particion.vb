' Shows the employee receipts of one payroll run, split by area and partition. Fields anio, mes
' and liquidacion must be set before a row in lv is selected. Selecting a row queries the receipts
' for that run whose area and partition codes match the row's subitems 1 and 3. The receipts are
' bound to dg, each with totals summed from its concept rows.
Imports System.Data.SqlClient
Imports BrimeLin.Module1

Public Class frmListadosMovimientosLiquidacionPlanillaLiquidacionHaberes_pantalla_particion

    ''' <summary>
    ''' These three values are concatenated into the query text as numbers, while the area and
    ''' partition codes go in as parameters.
    ''' </summary>
    Public anio As Short
    Public mes As Short
    Public liquidacion As Short

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click

        Me.Close()

    End Sub

    Private Sub lv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv.SelectedIndexChanged

        ' The grid is cleared first, so it is left empty when a selection is removed and Count is
        ' zero.
        dg.DataSource = Nothing

        If lv.SelectedItems.Count = 0 Then

            Exit Sub

        End If

        Dim li As ListViewItem

        ' Only the first selected item is used, even when several are selected.
        li = lv.SelectedItems(0)

        Dim dt As New DataTable

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cn.Open()

            ' Each subquery sums the concept rows with the same year, month, run and legajo. In
            ' TOTAL_REMUNERATIVO, TIPO 1 adds and TIPO 2 subtracts, so 1000 and 150 give 850. The
            ' other totals sum TIPO 3, TIPO 4 or 5, TIPO 6 and TIPO 7. A receipt with no concept
            ' rows gets NULL, not zero, in these columns.
            Using da As New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS.LEGAJO, LIQUIDACIONES_RECIBOS.NOMBRE, LIQUIDACIONES_RECIBOS.CUIL, LIQUIDACIONES_RECIBOS.CODIGO_AREA, LIQUIDACIONES_RECIBOS.CODIGO_PARTICION, LIQUIDACIONES_RECIBOS.NETO, " & _
                                     "(SELECT SUM(CASE WHEN TIPO = 1 THEN MONTO WHEN TIPO = 2 THEN -1 * MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_REMUNERATIVO, " & _
                                     "(SELECT SUM(CASE WHEN TIPO = 3 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_SAC, " & _
                                     "(SELECT SUM(CASE WHEN TIPO = 4 OR TIPO = 5 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_NO_REMUNERATIVO, " & _
                                     "(SELECT SUM(CASE WHEN TIPO = 6 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_ASIGNACION_FAMILIAR, " & _
                                     "(SELECT SUM(CASE WHEN TIPO = 7 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_RETENCION " & _
                                     "FROM LIQUIDACIONES_RECIBOS WHERE LIQUIDACIONES_RECIBOS.ANIO = " & anio & " AND LIQUIDACIONES_RECIBOS.MES = " & mes & " AND LIQUIDACIONES_RECIBOS.LIQUIDACION = " & liquidacion & " AND LIQUIDACIONES_RECIBOS.CODIGO_AREA = @codigo_area AND LIQUIDACIONES_RECIBOS.CODIGO_PARTICION = @codigo_particion ORDER BY LIQUIDACIONES_RECIBOS.NOMBRE", cn)
                ' The subitem text is passed as a string, so the codes are compared as they appear
                ' in the list.
                da.SelectCommand.Parameters.AddWithValue("@codigo_area", li.SubItems(1).Text)
                da.SelectCommand.Parameters.AddWithValue("@codigo_particion", li.SubItems(3).Text)
                da.Fill(dt)
            End Using

        End Using

        ' With column generation off, dg shows only the columns already defined on it.
        dg.AutoGenerateColumns = False
        dg.DataSource = dt

        ' This is the number of receipts loaded for the selected area and partition.
        RegistrosToolStripStatusLabel.Text = "Registros: " & dt.Rows.Count.ToString

    End Sub

End Class
