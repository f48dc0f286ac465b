' Reads and writes LEGAJOS_EVENTOS rows identified by a legajo and a date. Each routine opens and
' closes its own connection. The insert passes its values as parameters. The existence check and
' the delete build their SQL text directly, with the legajo number and the date formatted as
' yyyyMMdd.
Imports SM
Module mPersonalOtrosEventos
    Public Sub INSERT_LEGAJOS_EVENTOS(ByVal legajo As Long, ByVal fecha As Date, ByVal detalle As String)
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlClient.SqlCommand("INSERT INTO LEGAJOS_EVENTOS (LEGAJO, FECHA, DETALLE) VALUES (@LEGAJO, @FECHA, @DETALLE)", cn)
                cm.Parameters.Clear()
                ' Parameter names differ only in case from those in the SQL text; SQL Server
                ' matches them as the same parameter.
                cm.Parameters.AddWithValue("@legajo", legajo)
                cm.Parameters.AddWithValue("@fecha", fecha)
                cm.Parameters.AddWithValue("@detalle", detalle)
                cm.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Function EXISTE_LEGAJOS_EVENTOS(ByVal legajo As Long, ByVal fecha As Date) As Boolean
        Dim retorno As Boolean = False

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' For example, legajo 15 and 3 March 2021 produce WHERE LEGAJO = 15 AND FECHA =
            ' '20210303'.
            Using cm As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LEGAJOS_EVENTOS WHERE LEGAJO = " & legajo & " AND FECHA = '" & Format(fecha, "yyyyMMdd") & "'", cn)
                ' COUNT(*) is converted to Short; any count above zero returns True.
                retorno = (CShort(cm.ExecuteScalar) > 0)
            End Using
        End Using

        Return retorno
    End Function

    Public Sub DELETE_LEGAJOS_EVENTOS(ByVal legajo As Long, ByVal fecha As Date)
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' Removes every row with that legajo and date, so duplicate rows for one day are all
            ' deleted together.
            Using cm As New SqlClient.SqlCommand("DELETE FROM LEGAJOS_EVENTOS WHERE LEGAJO = " & legajo & " AND FECHA = '" & Format(fecha, "yyyyMMdd") & "'", cn)
                cm.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Module
