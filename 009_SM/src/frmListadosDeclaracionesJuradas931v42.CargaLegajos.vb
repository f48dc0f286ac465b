' Builds the employee list for the activated month and year, then loads that month's
' PRESTADORES_931 rows. Each LEGAJOS row that is active, or has a receipt for the period, goes to
' PROCESO_LEGAJO_AGREGAR with a flag saying whether its employment span overlaps the month.
' Setting cancelado stops the loop early.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports BrimeLin.Module1
Imports LansaLin
Imports GarvoTia
Imports BrareTor.Module1
Imports QuaneVan
Imports QuaneVan.Module1
Imports BrimeLin

Partial Public Class frmListadosDeclaracionesJuradas931v42
    Inherits System.Windows.Forms.Form

#Region "Carga de legajos"

    Private Sub PROCESO_LEGAJOS()

        ' Reset so a cancellation left from an earlier run does not end this run at once.
        cancelado = False

        Dim PRIMER_DIA As Date = DateSerial(ANIO_ACTIVADO, MES_ACTIVADO, 1)
        ' Day 0 of the next month rolls back to the last day of the activated month, so month 4
        ' gives day 30.
        Dim ULTIMO_DIA As Date = DateSerial(ANIO_ACTIVADO, MES_ACTIVADO + 1, 0)

        Using con As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            con.Open()

            Dim dtLegajos As New DataTable

            ' Inactive employees are still read when a receipt exists for the same year and month.
            Using cmd As New SqlClient.SqlCommand("SELECT LEGAJOS.LEGAJO, LEGAJOS.INGRESO, LEGAJOS.EGRESO, LEGAJOS.ACTIVO FROM LEGAJOS WHERE LEGAJOS.ACTIVO = 1 OR EXISTS (SELECT 1 FROM LIQUIDACIONES_RECIBOS WHERE LIQUIDACIONES_RECIBOS.LEGAJO = LEGAJOS.LEGAJO AND LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND LIQUIDACIONES_RECIBOS.MES = @MES)", con)
                cmd.Parameters.AddWithValue("@ANIO", ANIO_ACTIVADO)
                cmd.Parameters.AddWithValue("@MES", MES_ACTIVADO)

                cmd.Parameters.AddWithValue("@PRIMER_DIA", PRIMER_DIA)
                cmd.Parameters.AddWithValue("@ULTIMO_DIA", ULTIMO_DIA)

                Using da As New SqlClient.SqlDataAdapter(cmd)
                    da.Fill(dtLegajos)
                End Using

            End Using

            ToolStripProgressBar.Minimum = 0
            ToolStripProgressBar.Maximum = dtLegajos.Rows.Count

            For i = 0 To dtLegajos.Rows.Count - 1

                If cancelado Then
                    Exit For
                End If

                Dim rowLegajo As DataRow = dtLegajos.Rows(i)
                ' True when entry is on or before the month's last day and exit is null or on or
                ' after its first day; an exit before day 1 gives False.
                If CDate(rowLegajo.Item("INGRESO")) <= DateSerial(ANIO_ACTIVADO, MES_ACTIVADO + 1, 0) And (rowLegajo.Item("EGRESO") Is DBNull.Value OrElse CDate(rowLegajo.Item("EGRESO")) >= DateSerial(ANIO_ACTIVADO, MES_ACTIVADO, 1)) Then
                    PROCESO_LEGAJO_AGREGAR(CLng(rowLegajo.Item("LEGAJO")), True)
                Else
                    PROCESO_LEGAJO_AGREGAR(CLng(rowLegajo.Item("LEGAJO")), False)
                End If

                ToolStripProgressBar.Value = i
                ' Lets the progress bar repaint and lets UI events run, so a change to cancelado
                ' is seen at the top of the next pass.
                Application.DoEvents()
            Next

        End Using

        'CARGA DE LEGAJOS_931
        dtPrestadores = New DataTable
        Using con As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            con.Open()
            Using da As New SqlClient.SqlDataAdapter("SELECT *, 0 AS RENGLON FROM PRESTADORES_931 WHERE ANIO = @ANIO AND MES = @MES ORDER BY NOMBRE", con)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", ANIO_ACTIVADO)
                da.SelectCommand.Parameters.AddWithValue("@MES", MES_ACTIVADO)
                da.Fill(dtPrestadores)

                ' RENGLON comes back from the query as 0 and is renumbered 1 to n in NOMBRE order.
                For i = 0 To dtPrestadores.Rows.Count - 1
                    dtPrestadores.Rows(i).Item("RENGLON") = i + 1
                Next

            End Using
        End Using

    End Sub

#End Region

End Class
