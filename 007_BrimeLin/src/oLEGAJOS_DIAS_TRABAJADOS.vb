''' <summary>
''' Keeps a day count per LEGAJO, ANIO and MES in LEGAJOS_DIAS_TRABAJADOS, together with comments
''' and audit fields. Each method opens and closes its own connection, and no transaction spans
''' them. So a caller that checks EXISTE and then calls INSERT or UPDATE makes two separate round
''' trips, with nothing holding the state between them. INSERT and UPDATE stamp the current local
''' time and the USUARIO value in scope. SELECT_CANTIDAD returns 0 when no row matches.
''' </summary>
Public Class oLEGAJOS_DIAS_TRABAJADOS

    ''' <summary>
    ''' Adds a row for the LEGAJO, ANIO and MES, with F_ALTA set to the current time. There is no
    ''' check for an existing row with the same three values.
    ''' </summary>
    Public Shared Sub INSERT(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short, ByVal cantidad As Short, ByVal comentarios As String)

        Using cnn As New Data.SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cnn.Open()

            Using cmd As New Data.SqlClient.SqlCommand("INSERT INTO LEGAJOS_DIAS_TRABAJADOS " & _
                                                       "(LEGAJO, ANIO, MES, CANTIDAD, COMENTARIOS, F_ALTA, USUARIO) " & _
                                                       "VALUES " & _
                                                       "(@LEGAJO, @ANIO, @MES, @CANTIDAD, @COMENTARIOS, @F_ALTA, @USUARIO)", cnn)

                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@CANTIDAD", cantidad)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                ' Date.Now is the local clock of the machine running this code, not the database
                ' server's clock.
                cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
                ' USUARIO is not a parameter of this method, so whatever value it holds at call
                ' time is recorded.
                cmd.Parameters.AddWithValue("@USUARIO", USUARIO)

                cmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Changes CANTIDAD and COMENTARIOS on every row matching the three key values and records
    ''' F_MODI and USUARIO. F_ALTA keeps its insert time. If no row matches, nothing changes and no
    ''' error is raised.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short, ByVal cantidad As Short, ByVal comentarios As String)

        Using cnn As New Data.SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cnn.Open()

            Using cmd As New Data.SqlClient.SqlCommand("UPDATE LEGAJOS_DIAS_TRABAJADOS " & _
                                                       "SET CANTIDAD = @CANTIDAD, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO " & _
                                                       "WHERE LEGAJO = @LEGAJO " & _
                                                       "AND ANIO = @ANIO " & _
                                                       "AND MES = @MES", cnn)

                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@CANTIDAD", cantidad)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                ' On updates the timestamp goes to F_MODI, not F_ALTA.
                cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
                ' USUARIO is overwritten, so after an update it holds the value at the time of the
                ' last change rather than the one from INSERT.
                cmd.Parameters.AddWithValue("@USUARIO", USUARIO)

                cmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Returns True when at least one row matches all three key values.
    ''' </summary>
    Public Shared Function EXISTE(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short) As Boolean

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cnn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) " & _
                                                  "FROM LEGAJOS_DIAS_TRABAJADOS " & _
                                                  "WHERE LEGAJO = @LEGAJO " & _
                                                  "AND ANIO = @ANIO " & _
                                                  "AND MES = @MES", cnn)

                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)

                ' CLng converts the int that COUNT(*) returns; any count above zero means the row
                ' exists.
                If CLng(cmd.ExecuteScalar) > 0 Then
                    Return True
                Else
                    Return False
                End If

            End Using

        End Using

    End Function

    ''' <summary>
    ''' Removes every row matching the three values. Finding no match is not an error.
    ''' </summary>
    Public Shared Sub DELETE(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short)

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cnn.Open()

            Using cmd As New SqlClient.SqlCommand("DELETE FROM LEGAJOS_DIAS_TRABAJADOS " & _
                                                  "WHERE LEGAJO = @LEGAJO " & _
                                                  "AND ANIO = @ANIO " & _
                                                  "AND MES = @MES", cnn)

                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)

                cmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Returns the stored CANTIDAD converted to Integer, or 0 when no row matches.
    ''' </summary>
    Public Shared Function SELECT_CANTIDAD(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short) As Integer

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cnn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT CANTIDAD " & _
                                                  "FROM LEGAJOS_DIAS_TRABAJADOS " & _
                                                  "WHERE LEGAJO = @LEGAJO " & _
                                                  "AND ANIO = @ANIO " & _
                                                  "AND MES = @MES", cnn)

                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
                ' Only the first row is read, even if several rows share the key.
                If dr.Read Then
                    ' A NULL CANTIDAD arrives as DBNull, and Convert.ToInt32 then throws
                    ' InvalidCastException.
                    Return Convert.ToInt32(dr.Item(0))
                Else
                    ' A missing row and a stored count of 0 both return 0; EXISTE tells the two
                    ' cases apart.
                    Return 0
                End If

            End Using

        End Using

    End Function

End Class
