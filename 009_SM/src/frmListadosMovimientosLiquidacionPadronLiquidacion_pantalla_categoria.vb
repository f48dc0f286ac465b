' Lists the employees of one payroll period who belong to the category picked in the list view.
' The caller must set anio, mes and liquidacion before a selection is made, because the query
' reads them. Each selection change clears the grid, queries LIQUIDACIONES_RECIBOS for that period
' and the selected category, binds the result sorted by NOMBRE, and shows the row count in the
' status bar.
Imports System.Data.SqlClient
Imports BrimeLin

Public Class frmListadosMovimientosLiquidacionPadronLiquidacion_pantalla_categoria


    ''' <summary>
    ''' These values are matched against ANIO, MES and LIQUIDACION by being concatenated into the
    ''' query text.
    ''' </summary>
    Public anio As Short
    Public mes As Short
    Public liquidacion As Short

    
    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub


    Private Sub lv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv.SelectedIndexChanged

        ' Clearing first leaves the grid empty when the selection is removed.
        Me.dg.DataSource = Nothing

        If Me.lv.SelectedItems.Count <> 0 Then

            Dim row As ListViewItem = Me.lv.SelectedItems(0)
            Dim dtDatos As DataTable = New DataTable

            ' The connection and adapter are disposed before binding, but the filled DataTable
            ' stays usable.
            Using sqlconn As New Data.SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                sqlconn.Open()

                Using sqldtDatos As New SqlClient.SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS.LEGAJO, LIQUIDACIONES_RECIBOS.NOMBRE, LIQUIDACIONES_RECIBOS.CUIL, LIQUIDACIONES_RECIBOS.INGRESO, LIQUIDACIONES_RECIBOS.EGRESO, LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, LIQUIDACIONES_RECIBOS.DESCRIPCION_SITUACION, LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, LIQUIDACIONES_RECIBOS.CODIGO_AREA, LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA FROM LIQUIDACIONES_RECIBOS WHERE LIQUIDACIONES_RECIBOS.ANIO = " & anio.ToString & " AND LIQUIDACIONES_RECIBOS.MES = " & mes.ToString & " AND LIQUIDACIONES_RECIBOS.LIQUIDACION = " & liquidacion.ToString & " AND LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA = @codigo_categoria ORDER BY LIQUIDACIONES_RECIBOS.NOMBRE", sqlconn)

                    ' The category code is read from the second column of the selected row and
                    ' sent as a parameter.
                    sqldtDatos.SelectCommand.Parameters.AddWithValue("@codigo_categoria", row.SubItems(1).Text)
                    sqldtDatos.Fill(dtDatos)

                End Using
            End Using

            ' With auto generation off, dg shows only its predefined columns, filled from the
            ' matching query fields.
            Me.dg.AutoGenerateColumns = False
            Me.dg.DataSource = dtDatos

            RegistrosToolStripStatusLabel.Text = "Registros: " & dtDatos.Rows.Count.ToString

        End If

    End Sub


End Class
