''' <summary>
''' Personal deductions of the income tax, one row per period (yyyy/MM) and deduction table
''' (TABLA, see TIPOS_TABLA_DEDUCCION_GANANCIAS): the non-taxable minimum, spouse, child,
''' incapacitated child, other relative and the special deduction, accumulated to the month.
''' Writes run on the caller's transaction; reads open their own connection.
''' </summary>
Public Class oGANANCIAS_DEDUCCIONES

    ''' <summary>
    ''' Runs on trs.Connection inside trs; the caller commits or rolls back.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction,
                             ByVal periodo As String,
                             ByVal tabla As Short,
                             ByVal minimo As Decimal,
                             ByVal conyuge As Decimal,
                             ByVal hijo As Decimal,
                             ByVal hijo_incapacitado As Decimal,
                             ByVal familiar As Decimal,
                             ByVal especial As Decimal)

        Using cmd As New SqlClient.SqlCommand("INSERT INTO GANANCIAS_DEDUCCIONES " & _
                                              "(PERIODO, TABLA, MINIMO, CONYUGE, HIJO, HIJO_INCAPACITADO, FAMILIAR, ESPECIAL) " & _
                                              "VALUES " & _
                                              "(@PERIODO, @TABLA, @MINIMO, @CONYUGE, @HIJO, @HIJO_INCAPACITADO, @FAMILIAR, @ESPECIAL)", trs.Connection, trs)

            cmd.Parameters.AddWithValue("@PERIODO", If(periodo, String.Empty))
            cmd.Parameters.AddWithValue("@TABLA", tabla)
            cmd.Parameters.AddWithValue("@MINIMO", minimo)
            cmd.Parameters.AddWithValue("@CONYUGE", conyuge)
            cmd.Parameters.AddWithValue("@HIJO", hijo)
            cmd.Parameters.AddWithValue("@HIJO_INCAPACITADO", hijo_incapacitado)
            cmd.Parameters.AddWithValue("@FAMILIAR", familiar)
            cmd.Parameters.AddWithValue("@ESPECIAL", especial)

            cmd.ExecuteNonQuery()

        End Using

    End Sub

    ''' <summary>
    ''' Overwrites the amounts of one period and table within trs. An unknown period or table
    ''' changes no rows and raises no error.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal trs As SqlClient.SqlTransaction,
                             ByVal periodo As String,
                             ByVal tabla As Short,
                             ByVal minimo As Decimal,
                             ByVal conyuge As Decimal,
                             ByVal hijo As Decimal,
                             ByVal hijo_incapacitado As Decimal,
                             ByVal familiar As Decimal,
                             ByVal especial As Decimal)

        Using cmd As New SqlClient.SqlCommand("
         UPDATE GANANCIAS_DEDUCCIONES 
         SET 
         MINIMO = @MINIMO, 
         CONYUGE = @CONYUGE, 
         HIJO = @HIJO, 
         HIJO_INCAPACITADO = @HIJO_INCAPACITADO, 
         FAMILIAR = @FAMILIAR, 
         ESPECIAL = @ESPECIAL 
         WHERE 
         PERIODO = @PERIODO AND TABLA = @TABLA", trs.Connection, trs)

            cmd.Parameters.AddWithValue("@MINIMO", minimo)
            cmd.Parameters.AddWithValue("@CONYUGE", conyuge)
            cmd.Parameters.AddWithValue("@HIJO", hijo)
            cmd.Parameters.AddWithValue("@HIJO_INCAPACITADO", hijo_incapacitado)
            cmd.Parameters.AddWithValue("@FAMILIAR", familiar)
            cmd.Parameters.AddWithValue("@ESPECIAL", especial)
            cmd.Parameters.AddWithValue("@PERIODO", If(periodo, String.Empty))
            cmd.Parameters.AddWithValue("@TABLA", tabla)

            cmd.ExecuteNonQuery()

        End Using

    End Sub

    Public Shared Function EXISTE(ByVal periodo As String, ByVal tabla As Short) As Boolean

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cnn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) " & _
                                                  "FROM GANANCIAS_DEDUCCIONES " & _
                                                  "WHERE PERIODO = @PERIODO AND TABLA = @TABLA", cnn)

                cmd.Parameters.AddWithValue("@PERIODO", If(periodo, String.Empty))
                cmd.Parameters.AddWithValue("@TABLA", tabla)

                Return CInt(cmd.ExecuteScalar) > 0

            End Using

        End Using

    End Function

    ''' <summary>
    ''' Each reader below returns one amount of one period and table. A missing row or a NULL
    ''' amount reads as 0, as in oGANANCIAS_TOPES_DEDUCCIONES.
    ''' </summary>
    Public Shared Function SELECT_MINIMO(ByVal periodo As String, ByVal tabla As Short) As Decimal
        Return SELECT_COLUMNA("MINIMO", periodo, tabla)
    End Function

    Public Shared Function SELECT_CONYUGE(ByVal periodo As String, ByVal tabla As Short) As Decimal
        Return SELECT_COLUMNA("CONYUGE", periodo, tabla)
    End Function

    Public Shared Function SELECT_HIJO(ByVal periodo As String, ByVal tabla As Short) As Decimal
        Return SELECT_COLUMNA("HIJO", periodo, tabla)
    End Function

    Public Shared Function SELECT_FAMILIAR(ByVal periodo As String, ByVal tabla As Short) As Decimal
        Return SELECT_COLUMNA("FAMILIAR", periodo, tabla)
    End Function

    Public Shared Function SELECT_ESPECIAL(ByVal periodo As String, ByVal tabla As Short) As Decimal
        Return SELECT_COLUMNA("ESPECIAL", periodo, tabla)
    End Function

    Private Shared Function SELECT_COLUMNA(ByVal columna As String, ByVal periodo As String, ByVal tabla As Short) As Decimal

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cnn.Open()

            ' columna is one of the fixed names above, never text from the user.
            Using cmd As New SqlClient.SqlCommand("SELECT " & columna & " " & _
                                                  "FROM GANANCIAS_DEDUCCIONES " & _
                                                  "WHERE PERIODO = @PERIODO AND TABLA = @TABLA", cnn)

                cmd.Parameters.AddWithValue("@PERIODO", If(periodo, String.Empty))
                cmd.Parameters.AddWithValue("@TABLA", tabla)

                Dim valor As Object = cmd.ExecuteScalar
                If valor Is Nothing OrElse IsDBNull(valor) Then Return 0
                Return CDec(valor)

            End Using

        End Using

    End Function

End Class
