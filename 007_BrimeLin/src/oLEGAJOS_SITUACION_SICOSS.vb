' Adds and removes dated situation codes for a LEGAJO in LEGAJOS_SITUACION_SICOSS, always inside a
' transaction the caller supplies and commits or rolls back.
Imports System.Data.SqlClient

Public Class oLEGAJOS_SITUACION_SICOSS

    Public Shared Sub INSERT(ByVal trs As SqlTransaction, ByVal legajo As Int64, ByVal fecha As Date, ByVal situacion As Integer, ByVal detalle As String)
        Dim sSql As String = "INSERT INTO LEGAJOS_SITUACION_SICOSS (LEGAJO, FECHA, CODIGO, DETALLE) VALUES (@LEGAJO, @FECHA, @CODIGO, @DETALLE)"
        Dim cmd_sql As New SqlCommand(sSql, trs.Connection)

        ' The command has to be enlisted in the caller's transaction, because SqlClient refuses to
        ' run a command on a connection that has a pending transaction it is not part of.
        cmd_sql.Transaction = trs
        cmd_sql.Parameters.Clear()
        cmd_sql.Parameters.AddWithValue("@legajo", legajo)
        cmd_sql.Parameters.AddWithValue("@fecha", fecha)
        cmd_sql.Parameters.AddWithValue("@codigo", situacion)
        cmd_sql.Parameters.AddWithValue("@detalle", detalle)
        cmd_sql.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' The time of day is dropped from fecha before comparing, and every row of the LEGAJO that
    ''' matches that value is removed.
    ''' </summary>
    Public Shared Sub DELETE(ByVal trs As SqlTransaction, ByVal legajo As Int64, ByVal fecha As Date)
        Dim sSql As String = "DELETE FROM LEGAJOS_SITUACION_SICOSS WHERE LEGAJO = @LEGAJO AND FECHA = @FECHA"
        Dim cmd_sql As New SqlCommand(sSql, trs.Connection)
        cmd_sql.Transaction = trs
        cmd_sql.Parameters.AddWithValue("@LEGAJO", legajo)
        cmd_sql.Parameters.AddWithValue("@FECHA", fecha.Date)
        cmd_sql.ExecuteNonQuery()
    End Sub
End Class
