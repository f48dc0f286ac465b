' Fills a grid with the receipt rows of one payroll run, chosen by the public anio, mes and
' liquidacion fields. The caller must set those fields before the form is shown, because the Load
' handler reads them only once. The handler queries LIQUIDACIONES_RECIBOS for each employee's
' identity, situation, category and area, ordered by name. It then fills a DataTable, binds it to
' the grid and shows the row count.
Imports SM
Imports System.Data.SqlClient


Public Class frmListadosMovimientosLiquidacionPadronLiquidacion_pantalla_noagrupado

    ''' <summary>
    ''' If left unset these stay 0, and the query then matches only rows whose year, month and run
    ''' are 0.
    ''' </summary>
    Public anio, mes, liquidacion As Short

    Private Sub frmListadosMovimientosLiquidacionPadronLiquidacion_todo_pantalla_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim sql As String
        Dim dt As New DataTable

        Using cn As New Data.SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()

            sql = "SELECT LIQUIDACIONES_RECIBOS.LEGAJO, " +
                    "LIQUIDACIONES_RECIBOS.NOMBRE, " +
                    "LIQUIDACIONES_RECIBOS.CUIL, " +
                    "LIQUIDACIONES_RECIBOS.INGRESO, " +
                    "LIQUIDACIONES_RECIBOS.EGRESO, " +
                    "LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, " +
                    "LIQUIDACIONES_RECIBOS.DESCRIPCION_SITUACION, " +
                    "LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, " +
                    "LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, " +
                    "LIQUIDACIONES_RECIBOS.CODIGO_AREA, " +
                    "LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA " +
                    "FROM LIQUIDACIONES_RECIBOS " +
                    "WHERE LIQUIDACIONES_RECIBOS.ANIO = " + CStr(anio) + " " +
                    "AND LIQUIDACIONES_RECIBOS.MES = " + CStr(mes) + " " +
                    "AND LIQUIDACIONES_RECIBOS.LIQUIDACION = " + CStr(liquidacion) + " " +
                    "ORDER BY LIQUIDACIONES_RECIBOS.NOMBRE"


            ' The adapter and the connection are both disposed before binding, so the grid reads
            ' only the in-memory table.
            Using da As New SqlDataAdapter(sql, cn)
                da.Fill(dt)
            End Using
        End Using

        '* Carga el DataGrid
        dg.AutoGenerateColumns = False
        ' With AutoGenerateColumns off, only dg's predefined columns whose DataPropertyName
        ' matches a selected field display data.
        dg.DataSource = dt
        ' An empty result still binds and shows "Registros: 0".
        RegistrosToolStripStatusLabel.Text = "Registros: " + dt.Rows.Count.ToString

    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
End Class
