' Loads the vacation records whose period overlaps a date range, binds them to a grid and shows
' the row count in the status bar. The caller must set fecha_desde and fecha_hasta before the form
' loads, because Load reads them once.
Imports System.Data.SqlClient
Imports BrimeLin.Module1

Public Class frmListados_movimientos_vacaciones_pantalla
    Public fecha_desde As Date
    Public fecha_hasta As Date

    Private Sub frmListadosMovimientosEventos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' A record matches when it starts on or before the range end and ends on or after the
            ' range start. For example, with the range set to one month, a vacation that begins in
            ' the previous month and ends inside this one is still listed. The LEFT JOIN keeps
            ' vacation rows that have no matching LEGAJOS entry, and their NOMBRE is left null.
            Dim sqlstr As String = "SELECT LEGAJOS_VACACIONES.*, LEGAJOS.NOMBRE FROM LEGAJOS_VACACIONES LEFT JOIN LEGAJOS ON LEGAJOS.LEGAJO = LEGAJOS_VACACIONES.LEGAJO WHERE DESDE <= @FECHA_HASTA AND HASTA >= @FECHA_DESDE ORDER BY LEGAJOS.NOMBRE"
            Using sda As New SqlDataAdapter(sqlstr, cn)
                ' Both bounds are sent as yyyyMMdd strings rather than as Date values.
                sda.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Format(fecha_hasta, "yyyyMMdd"))
                sda.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Format(fecha_desde, "yyyyMMdd"))
                Dim dt As New DataTable
                sda.Fill(dt)
                ' Only the columns already defined on the grid are shown.
                dg.AutoGenerateColumns = False
                dg.DataSource = dt
                Totaliza()
            End Using
        End Using
        ' The check is needed because Rows(0) would fail on an empty result.
        If dg.Rows.Count > 0 Then
            dg.CurrentCell = dg.Rows(0).Cells(0)
        End If
    End Sub
    Private Sub Totaliza()
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg.Rows.Count.ToString
    End Sub
End Class
