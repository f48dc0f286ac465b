' Reads and writes absence records in LEGAJOS_FALTAS, where a row is identified by legajo and
' date. Each routine opens its own connection from CADENA_CONEXION_SQLSERVER(Integer.MinValue),
' runs one parameterized command and closes it on exit, so calls share no connection or
' transaction. A caller can check EXISTE_LEGAJOS_FALTAS before choosing insert or update, but
' these are separate round trips.
Imports BrimeLin

Module mPersonalLegajosFaltas
    ''' <summary>
    ''' Stores the date as passed, time part included. F_ALTA gets the current local time and
    ''' USUARIO gets the module-level USUARIO value. Any database error surfaces as an exception
    ''' from ExecuteNonQuery.
    ''' </summary>
    Sub INSERT_LEGAJOS_FALTAS(legajo As Long, fecha As Date, tipo As Short, conpresentismo As Boolean, anio_presentismo As Short, mes_presentismo As Short, comentarios As String)
        Using CN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            CN.Open()
            Using CMD As New SqlClient.SqlCommand("INSERT INTO LEGAJOS_FALTAS (LEGAJO, FECHA, TIPO, PRESENTISMO, ANIO, MES, COMENTARIOS, F_ALTA, USUARIO) VALUES (@LEGAJO, @FECHA, @TIPO, @PRESENTISMO, @ANIO, @MES, @COMENTARIOS, @F_ALTA, @USUARIO)", CN)
                CMD.Parameters.AddWithValue("@LEGAJO", legajo)
                CMD.Parameters.AddWithValue("@FECHA", fecha)
                CMD.Parameters.AddWithValue("@TIPO", tipo)
                CMD.Parameters.AddWithValue("@PRESENTISMO", conpresentismo)
                CMD.Parameters.AddWithValue("@ANIO", anio_presentismo)
                CMD.Parameters.AddWithValue("@MES", mes_presentismo)
                CMD.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                CMD.Parameters.AddWithValue("@F_ALTA", Date.Now)
                CMD.Parameters.AddWithValue("@USUARIO", USUARIO)
                CMD.ExecuteNonQuery()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Matches FECHA exactly as passed, time part included, so it only finds a row stored with that
    ''' same time. If nothing matches, no row changes and no error is raised. F_ALTA is left
    ''' untouched while F_MODI is set to now.
    ''' </summary>
    Sub UPDATE_LEGAJOS_FALTAS(legajo As Long, fecha As Date, tipo As Short, conpresentismo As Boolean, anio_presentismo As Short, mes_presentismo As Short, comentarios As String)
        Using CN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            CN.Open()
            Using CMD As New SqlClient.SqlCommand("UPDATE LEGAJOS_FALTAS SET TIPO = @TIPO, COMENTARIOS = @COMENTARIOS, PRESENTISMO = @PRESENTISMO, ANIO = @ANIO, MES = @MES, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE LEGAJO = @LEGAJO AND FECHA = @FECHA", CN)
                CMD.Parameters.AddWithValue("@LEGAJO", legajo)
                CMD.Parameters.AddWithValue("@FECHA", fecha)
                CMD.Parameters.AddWithValue("@TIPO", tipo)
                CMD.Parameters.AddWithValue("@PRESENTISMO", conpresentismo)
                CMD.Parameters.AddWithValue("@ANIO", anio_presentismo)
                CMD.Parameters.AddWithValue("@MES", mes_presentismo)
                CMD.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                CMD.Parameters.AddWithValue("@F_MODI", Date.Now)
                CMD.Parameters.AddWithValue("@USUARIO", USUARIO)
                CMD.ExecuteNonQuery()
            End Using
        End Using
    End Sub
    Sub DELETE_LEGAJOS_FALTAS(legajo As Long, fecha As Date)
        Using CN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            CN.Open()
            Using CMD As New SqlClient.SqlCommand("DELETE FROM LEGAJOS_FALTAS WHERE LEGAJO = @LEGAJO AND FECHA = @FECHA", CN)
                CMD.Parameters.AddWithValue("@LEGAJO", legajo)
                ' Only the date part is sent, so 5 March 10:30 becomes 5 March 00:00 and matches a
                ' row stored at midnight.
                CMD.Parameters.AddWithValue("@FECHA", fecha.Date)
                CMD.ExecuteNonQuery()
            End Using
        End Using
    End Sub
    Function EXISTE_LEGAJOS_FALTAS(legajo As Long, fecha As Date) As Boolean
        Using CN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            CN.Open()
            Using CMD As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LEGAJOS_FALTAS WHERE LEGAJO = @LEGAJO AND FECHA = @FECHA", CN)
                CMD.Parameters.AddWithValue("@LEGAJO", legajo)
                CMD.Parameters.AddWithValue("@FECHA", fecha.Date)
                ' COUNT(*) returns 0 rather than null when no row matches, so the conversion
                ' always yields a number.
                If CInt(CMD.ExecuteScalar) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function
End Module
