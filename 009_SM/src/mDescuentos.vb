''' <summary>
''' Reads and writes per-month rows of the LEGAJOS_DESCUENTOS table, keyed by legajo, year and
''' month, and looks up type descriptions in TIPOS_DESCUENTO. Every routine builds its own
''' connection from BrimeLin.CADENA_CONEXION_SQLSERVER(Integer.MinValue), opens it and disposes it
''' on exit, so no connection or state is shared between calls. The insert and the update do not
''' check whether a row exists. A caller can ask EXISTE_LEGAJOS_DESCUENTOS first to choose between
''' them.
''' </summary>
Module mDescuentos

    ''' <summary>
    ''' Sets F_ALTA but not F_MODI. Nothing here prevents a second row for the same legajo, year and
    ''' month, so any uniqueness depends on the table itself.
    ''' </summary>
    Sub INSERT_LEGAJOS_DESCUENTOS(legajo As Long, anio As Short, mes As Short, dias As Decimal, tipo As Byte, comentarios As String, f_alta As Date, usuario As String)

        Using cn As New SqlClient.SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()

            Using cm As New SqlClient.SqlCommand("INSERT INTO LEGAJOS_DESCUENTOS (LEGAJO, ANIO, MES, DIAS, TIPO, COMENTARIOS, F_ALTA, USUARIO) VALUES (@LEGAJO, @ANIO, @MES, @DIAS, @TIPO, @COMENTARIOS, @F_ALTA, @USUARIO)", cn)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@ANIO", anio)
                cm.Parameters.AddWithValue("@MES", mes)
                cm.Parameters.AddWithValue("@DIAS", dias)
                cm.Parameters.AddWithValue("@TIPO", tipo)
                cm.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                cm.Parameters.AddWithValue("@F_ALTA", f_alta)
                cm.Parameters.AddWithValue("@USUARIO", usuario)
                cm.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Overwrites DIAS, TIPO, COMENTARIOS, USUARIO and F_MODI on each row matching the legajo, year
    ''' and month. If no row matches, nothing changes and no error is raised, because the
    ''' affected-row count from ExecuteNonQuery is ignored.
    ''' </summary>
    Sub UPDATE_LEGAJOS_DESCUENTOS(legajo As Long, anio As Short, mes As Short, dias As Decimal, tipo As Byte, comentarios As String, f_modi As Date, usuario As String)

        Using cn As New SqlClient.SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()

            Using cm As New SqlClient.SqlCommand("UPDATE LEGAJOS_DESCUENTOS SET DIAS = @DIAS, TIPO = @TIPO, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", cn)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@ANIO", anio)
                cm.Parameters.AddWithValue("@MES", mes)
                cm.Parameters.AddWithValue("@DIAS", dias)
                cm.Parameters.AddWithValue("@TIPO", tipo)
                cm.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                cm.Parameters.AddWithValue("@F_MODI", f_modi)
                cm.Parameters.AddWithValue("@USUARIO", usuario)
                cm.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Removes every row for the given legajo, year and month; with no match it does nothing and
    ''' returns silently.
    ''' </summary>
    Sub DELETE_LEGAJOS_DESCUENTOS(legajo As Long, anio As Short, mes As Short)

        Using cn As New SqlClient.SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()

            Using cm As New SqlClient.SqlCommand("DELETE FROM LEGAJOS_DESCUENTOS WHERE LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", cn)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@ANIO", anio)
                cm.Parameters.AddWithValue("@MES", mes)
                cm.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    Function EXISTE_LEGAJOS_DESCUENTOS(legajo As Long, anio As Short, mes As Short) As Boolean

        Using cn As New SqlClient.SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cn.Open()

            Using cm As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LEGAJOS_DESCUENTOS WHERE LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", cn)

                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@ANIO", anio)
                cm.Parameters.AddWithValue("@MES", mes)

                ' COUNT(*) comes back as a boxed integer, so CLng converts it before comparing.
                ' For example, two matching rows give 2 > 0, which returns True, while none gives
                ' 0, which returns False.
                If CLng(cm.ExecuteScalar) > 0 Then
                    Return True
                Else
                    Return False
                End If

            End Using

        End Using

    End Function

    Function DESCRIPCION_TIPOS_DESCUENTO(tipo As Byte) As String

        Using cn As New SqlClient.SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()

            Using cm As New SqlClient.SqlCommand("SELECT DESCRIPCION FROM TIPOS_DESCUENTO WHERE TIPO = @TIPO", cn)

                cm.Parameters.AddWithValue("@TIPO", tipo)
                ' The scalar is converted implicitly to String. When no TIPOS_DESCUENTO row has
                ' this TIPO, ExecuteScalar yields Nothing, so the function returns Nothing.
                Return cm.ExecuteScalar

            End Using

        End Using

    End Function

End Module
