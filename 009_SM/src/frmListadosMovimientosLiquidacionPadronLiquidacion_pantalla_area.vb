' Shows the receipts of one pay period and area: selecting a row in the list view queries
' LIQUIDACIONES_RECIBOS for the period in anio, mes and liquidacion and that row's area code, then
' fills the grid ordered by name and shows the row count. The three public fields must be set
' before any selection, because the query reads them directly.
Imports SM
Public Class frmListadosMovimientosLiquidacionPadronLiquidacion_pantalla_area
    Public anio As Int16
    Public mes As Int16
    Public liquidacion As Int16
    Private Sub cmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
    Private Sub lv_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lv.SelectedIndexChanged

        ' Clearing the grid first means an empty selection leaves no stale rows on screen.
        dg.DataSource = Nothing
        If lv.SelectedItems.Count = 0 Then
            RegistrosToolStripStatusLabel.Text = "Registros: 0"
            Exit Sub
        End If
        Dim lvw As ListViewItem
        lvw = lv.SelectedItems.Item(0)


        Dim dt As New DataTable
        Using cnn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using dad As New SqlClient.SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS.LEGAJO, LIQUIDACIONES_RECIBOS.NOMBRE, LIQUIDACIONES_RECIBOS.CUIL, LIQUIDACIONES_RECIBOS.INGRESO, LIQUIDACIONES_RECIBOS.EGRESO, LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, LIQUIDACIONES_RECIBOS.DESCRIPCION_SITUACION, LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, LIQUIDACIONES_RECIBOS.CODIGO_AREA, LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA FROM LIQUIDACIONES_RECIBOS" & " WHERE LIQUIDACIONES_RECIBOS.ANIO = " & anio & " AND LIQUIDACIONES_RECIBOS.MES = " & mes & " AND LIQUIDACIONES_RECIBOS.LIQUIDACION = " & liquidacion & " AND LIQUIDACIONES_RECIBOS.CODIGO_AREA = @CODIGO_AREA ORDER BY LIQUIDACIONES_RECIBOS.NOMBRE", cnn)
                ' The area code comes from the selected item's second column (SubItems(1)).
                dad.SelectCommand.Parameters.AddWithValue("@CODIGO_AREA", lvw.SubItems(1).Text)
                dad.Fill(dt)
            End Using
        End Using
        ' With column generation off, only columns already defined on the grid are shown.
        dg.AutoGenerateColumns = False
        dg.DataSource = dt

        RegistrosToolStripStatusLabel.Text = "Registros: " & dt.Rows.Count.ToString
    End Sub
End Class
