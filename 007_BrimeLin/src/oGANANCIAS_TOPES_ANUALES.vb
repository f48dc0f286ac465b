''' <summary>
''' Yearly income-tax caps, one row per fiscal year (EJERCICIO): GASTOS_MEDICOS is the cap of the
''' medical-expenses deduction, as a percentage. Each call opens its own connection.
''' </summary>
Public Class oGANANCIAS_TOPES_ANUALES

    ''' <summary>
    ''' Nothing here checks whether the year is already stored; EXISTE tells the caller whether to
    ''' use UPDATE instead.
    ''' </summary>
    Public Shared Sub INSERT(ByVal ejercicio As String, ByVal gastos_medicos As Decimal)

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cnn.Open()

            Using cmd As New SqlClient.SqlCommand("INSERT INTO GANANCIAS_TOPES_ANUALES " & _
                                                  "(EJERCICIO, GASTOS_MEDICOS) " & _
                                                  "VALUES " & _
                                                  "(@EJERCICIO, @GASTOS_MEDICOS)", cnn)

                ' A Nothing year is sent as an empty string, the same substitution UPDATE and
                ' EXISTE make, so a row written without a year is still found by them.
                cmd.Parameters.AddWithValue("@EJERCICIO", If(ejercicio, String.Empty))
                cmd.Parameters.AddWithValue("@GASTOS_MEDICOS", gastos_medicos)

                ' No transaction is involved, so the row is committed as soon as this returns.
                cmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' An unknown year changes no rows and raises no error.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal ejercicio As String, ByVal gastos_medicos As Decimal)

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cnn.Open()

            Using cmd As New SqlClient.SqlCommand("UPDATE GANANCIAS_TOPES_ANUALES " & _
                                                  "SET GASTOS_MEDICOS = @GASTOS_MEDICOS " & _
                                                  "WHERE EJERCICIO = @EJERCICIO", cnn)

                ' The parameters are bound by name, so their order need not follow the SQL text.
                cmd.Parameters.AddWithValue("@GASTOS_MEDICOS", gastos_medicos)
                cmd.Parameters.AddWithValue("@EJERCICIO", If(ejercicio, String.Empty))

                cmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    Public Shared Function EXISTE(ByVal ejercicio As String) As Boolean

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cnn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) " & _
                                                  "FROM GANANCIAS_TOPES_ANUALES " & _
                                                  "WHERE EJERCICIO = @EJERCICIO", cnn)

                cmd.Parameters.AddWithValue("@EJERCICIO", If(ejercicio, String.Empty))

                ' COUNT(*) always yields exactly one row, so ExecuteScalar returns a number here;
                ' two or more rows for the same year also read as True.
                Return CInt(cmd.ExecuteScalar) > 0

            End Using

        End Using

    End Function

End Class
