' Inserts, updates and deletes LEGAJOS_VACACIONES rows, each using its own connection. Rows have
' no separate key here: a row is located by legajo together with its desde and hasta dates,
' formatted as yyyyMMdd in the SQL text. For that reason the update takes both the old dates, used
' to find the row, and the new values to write. Only the insert records audit data, stamping
' F_ALTA with the current time and USUARIO with the global user.
Imports SM
Module mPersonalVacaciones
    Public Sub INSERT_LEGAJOS_VACACIONES(ByVal legajo As Long, ByVal anio As Short, ByVal dias_vacaciones As Short, ByVal desde As Date, ByVal hasta As Date, ByVal resolucion As String, ByVal comentarios As String)
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlClient.SqlCommand("INSERT INTO LEGAJOS_VACACIONES (LEGAJO, ANIO, DIAS_VACACIONES, DESDE, HASTA, RESOLUCION, COMENTARIOS, F_ALTA, USUARIO) VALUES (@LEGAJO, @ANIO, @DIAS_VACACIONES, @DESDE, @HASTA, @RESOLUCION, @COMENTARIOS, @F_ALTA, @USUARIO)", cn)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@ANIO", anio)
                cm.Parameters.AddWithValue("@DIAS_VACACIONES", dias_vacaciones)
                cm.Parameters.AddWithValue("@DESDE", desde)
                cm.Parameters.AddWithValue("@HASTA", hasta)
                cm.Parameters.AddWithValue("@RESOLUCION", resolucion)
                cm.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                ' Audit columns are set here and nowhere else; an update leaves F_ALTA and USUARIO
                ' unchanged.
                cm.Parameters.AddWithValue("@F_ALTA", Now)
                cm.Parameters.AddWithValue("@USUARIO", USUARIO)
                cm.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Sub UPDATE_LEGAJOS_VACACIONES(ByVal legajo As Long, ByVal desdeantes As Date, ByVal hastaantes As Date, ByVal anio As Short, ByVal dias_vacaciones As Short, ByVal desdenuevo As Date, ByVal hastanuevo As Date, ByVal resolucion As String, ByVal comentarios As String)
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' The old desdeantes and hastaantes values locate the row, and the parameters carry
            ' the replacement values. For example, changing a period from 2021-01-04 to 2021-01-18
            ' matches on DESDE = '20210104' AND HASTA = '20210118'. Every row with the same legajo
            ' and date pair is updated.
            Using cm As New SqlClient.SqlCommand("UPDATE LEGAJOS_VACACIONES SET ANIO = @ANIO, DIAS_VACACIONES = @DIAS_VACACIONES, DESDE = @DESDE, HASTA = @HASTA, RESOLUCION = @RESOLUCION, COMENTARIOS = @COMENTARIOS WHERE LEGAJO = " & legajo & " AND DESDE = '" & Format(desdeantes, "yyyyMMdd") & "' AND HASTA = '" & Format(hastaantes, "yyyyMMdd") & "'", cn)
                cm.Parameters.AddWithValue("@ANIO", anio)
                cm.Parameters.AddWithValue("@DIAS_VACACIONES", dias_vacaciones)
                cm.Parameters.AddWithValue("@DESDE", desdenuevo)
                cm.Parameters.AddWithValue("@HASTA", hastanuevo)
                cm.Parameters.AddWithValue("@RESOLUCION", resolucion)
                cm.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                cm.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Sub DELETE_LEGAJOS_VACACIONES(ByVal legajo As Long, ByVal desde As Date, ByVal hasta As Date)
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' Deletes all rows that match the legajo and the exact desde and hasta pair.
            Using cm As New SqlClient.SqlCommand("DELETE FROM LEGAJOS_VACACIONES WHERE LEGAJO = " & legajo & " AND DESDE = '" & Format(desde, "yyyyMMdd") & "' AND HASTA = '" & Format(hasta, "yyyyMMdd") & "'", cn)
                cm.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Module
