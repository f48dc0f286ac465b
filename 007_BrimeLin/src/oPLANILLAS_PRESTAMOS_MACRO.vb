''' <summary>
''' Reads and writes rows of the PLANILLAS_PRESTAMOS_MACRO table through four shared methods, each
''' of which opens and closes its own connection, so no two calls share a transaction. Update and
''' delete find a row by year, month, LEGAJO and loan number, while the existence check uses only
''' year, month and loan number. The caller chooses between insert and update. Insert stamps F_ALTA
''' and update stamps F_MODI, and both record the USUARIO value in scope.
''' </summary>
Public Class oPLANILLAS_PRESTAMOS_MACRO

    ''' <summary>
    ''' Overwrites the payer, amount, discount flag and comments of the row with that year, month,
    ''' legajo and loan number. If no row matches, nothing changes and no error is raised, since the
    ''' affected-row count is not read.
    ''' </summary>
    Public Shared Sub UPDATE_PLANILLAS_PRESTAMOS_MACRO(anio As Short, mes As Short, legajo As Long, numero_prestamo As String, legajo_pagador As Long, importe As Decimal, descontar As Boolean,
                                           comentarios As String)

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("UPDATE PLANILLAS_PRESTAMOS_MACRO SET LEGAJO_PAGADOR = @LEGAJO_PAGADOR, " &
                                         "IMPORTE = @IMPORTE, DESCONTAR = @DESCONTAR, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, " &
                                         "USUARIO = @USUARIO WHERE ANIO = @ANIO AND MES = @MES AND LEGAJO = @LEGAJO AND " &
                                        "NUMERO_PRESTAMO = @NUMERO_PRESTAMO", cnn)

                ' Long.MinValue means no payer and is stored as NULL, so passing Long.MinValue
                ' writes NULL while passing 1234 writes 1234.
                If (legajo_pagador <> Long.MinValue) Then
                    cmd.Parameters.AddWithValue("@LEGAJO_PAGADOR", legajo_pagador)
                Else
                    cmd.Parameters.AddWithValue("@LEGAJO_PAGADOR", DBNull.Value)
                End If
                cmd.Parameters.AddWithValue("@IMPORTE", importe)
                cmd.Parameters.AddWithValue("@DESCONTAR", descontar)
                ' A comentarios of Nothing leaves @COMENTARIOS without a value, and SqlClient
                ' rejects that when the command runs.
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                ' Date.Now is the local clock of the machine running the program, not the database
                ' server's time.
                cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
                cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@NUMERO_PRESTAMO", numero_prestamo)
                cmd.ExecuteNonQuery()
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Removes every row matching all four values. A combination that matches nothing deletes
    ''' nothing and raises no error.
    ''' </summary>
    Public Shared Sub DELETE_PLANILLAS_PRESTAMOS_MACRO(anio As Short, mes As Short, legajo As Long, numero_prestamo As String)

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("DELETE FROM PLANILLAS_PRESTAMOS_MACRO WHERE ANIO = @ANIO AND " &
                                                  "MES = @MES AND LEGAJO = @LEGAJO AND NUMERO_PRESTAMO = @NUMERO_PRESTAMO", cnn)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@NUMERO_PRESTAMO", numero_prestamo)
                cmd.ExecuteNonQuery()
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Counts rows for a year, month and loan number regardless of LEGAJO, so it returns True when
    ''' any legajo already has that loan in that month.
    ''' </summary>
    Public Shared Function EXISTE_PLANILLAS_PRESTAMOS_MACRO(anio As Short, mes As Short, numero_prestamo As String) As Boolean

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM PLANILLAS_PRESTAMOS_MACRO WHERE ANIO = @ANIO AND " &
                                                  "MES = @MES AND NUMERO_PRESTAMO = @NUMERO_PRESTAMO", cnn)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@NUMERO_PRESTAMO", numero_prestamo)
                ' COUNT(*) comes back as an Integer and is widened to Long. For example, 2
                ' matching rows give reg = 2 and True, while 0 rows give False.
                Dim reg As Long = cmd.ExecuteScalar
                If (reg > 0) Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Adds one row with the key columns plus the same fields the update writes, stamping F_ALTA
    ''' instead of F_MODI.
    ''' </summary>
    Public Shared Sub INSERT_PLANILLAS_PRESTAMOS_MACRO(anio As Short, mes As Short, legajo As Long, numero_prestamo As String,
                                               legajo_pagador As Long, importe As Decimal, descontar As Boolean, comentarios As String)

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("INSERT INTO PLANILLAS_PRESTAMOS_MACRO (ANIO, MES, LEGAJO, NUMERO_PRESTAMO, LEGAJO_PAGADOR, " &
                                                  "IMPORTE, DESCONTAR, COMENTARIOS, F_ALTA, USUARIO) " &
                                                  "VALUES (@ANIO, @MES, @LEGAJO, @NUMERO_PRESTAMO, @LEGAJO_PAGADOR, @IMPORTE, @DESCONTAR, " &
                                                  "@COMENTARIOS, @F_ALTA, @USUARIO)", cnn)

                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@NUMERO_PRESTAMO", numero_prestamo)

                ' Uses the same rule as the update: Long.MinValue becomes NULL in LEGAJO_PAGADOR.
                If (legajo_pagador <> Long.MinValue) Then
                    cmd.Parameters.AddWithValue("@LEGAJO_PAGADOR", legajo_pagador)
                Else
                    cmd.Parameters.AddWithValue("@LEGAJO_PAGADOR", DBNull.Value)
                End If
                cmd.Parameters.AddWithValue("@IMPORTE", importe)
                cmd.Parameters.AddWithValue("@DESCONTAR", descontar)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
                cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmd.ExecuteNonQuery()
            End Using
        End Using

    End Sub


End Class
