''' <summary>
''' Holds monthly amounts per employee and concept code in LEGAJOS_CONCEPTOS_MENSUALES_MONTO, one
''' row per legajo, year, month and code. Each method opens a separate connection for a single
''' parameterized statement, so each write stands on its own and calls share no state. The existence
''' query lets a caller choose insert for a new key and update for an existing one, because the
''' writes never look first. Both writes save the description from oCONCEPTOS alongside the amount
''' and the USUARIO in scope.
''' </summary>
Public Class oLEGAJOS_CONCEPTOS_MENSUALES_MONTO
    Public Shared Function EXISTE_LEGAJOS_CONCEPTOS_MENSUALES_MONTO(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short, ByVal codigo As Integer) As Boolean
        Dim EXISTE As Boolean
        Using DB As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            DB.Open()
            Using COMANDO As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONCEPTOS_MENSUALES_MONTO WHERE " &
                                                    "LEGAJO = @LEGAJO AND " &
                                                    "ANIO = @ANIO AND " &
                                                    "MES = @MES AND " &
                                                    "CODIGO = @CODIGO", DB)
                With COMANDO.Parameters
                    .AddWithValue("@LEGAJO", legajo)
                    .AddWithValue("@ANIO", anio)
                    .AddWithValue("@MES", mes)
                    .AddWithValue("@CODIGO", codigo)
                End With
                ' COUNT(*) arrives as a boxed Integer. Once CLng converts it, any value above zero
                ' means at least one row carries these four keys.
                EXISTE = CLng(COMANDO.ExecuteScalar) > 0
            End Using
        End Using
        Return EXISTE
    End Function
    ''' <summary>
    ''' The amount is a Decimal, so AddWithValue sends it as a SQL decimal parameter, with no detour
    ''' through floating point.
    ''' </summary>
    Public Shared Sub INSERT_LEGAJOS_CONCEPTOS_MENSUALES_MONTO(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short, ByVal codigo As Integer, ByVal monto As Decimal, ByVal comentarios As String, ByVal f_alta As Date)
        Dim DB As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim COMANDO As New SqlClient.SqlCommand("INSERT INTO LEGAJOS_CONCEPTOS_MENSUALES_MONTO " &
                                                "(LEGAJO,ANIO,MES,CODIGO,DESCRIPCION,MONTO,COMENTARIOS,F_ALTA,USUARIO) VALUES" &
                                                "(@LEGAJO,@ANIO,@MES,@CODIGO,@DESCRIPCION,@MONTO,@COMENTARIOS,@F_ALTA,@USUARIO)", DB)
        With COMANDO.Parameters
            .AddWithValue("@LEGAJO", legajo)
            .AddWithValue("@ANIO", anio)
            .AddWithValue("@MES", mes)
            .AddWithValue("@CODIGO", codigo)
            .AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
            .AddWithValue("@MONTO", monto)
            .AddWithValue("@COMENTARIOS", comentarios)
            .AddWithValue("@F_ALTA", f_alta)
            .AddWithValue("@USUARIO", USUARIO)
        End With
        ' Opening just before the insert and closing in Finally keeps the connection from staying
        ' open when the statement throws.
        DB.Open()
        Try
            COMANDO.ExecuteNonQuery()
        Finally
            DB.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Overwrites amount, description, comments, modification date and user on the row whose four
    ''' keys match. The keys appear only in the WHERE clause, so they can't be changed this way, and
    ''' a missing row is not created.
    ''' </summary>
    Public Shared Sub UPDATE_LEGAJOS_CONCEPTOS_MENSUALES_MONTO(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short, ByVal codigo As Integer, ByVal monto As Decimal, ByVal comentarios As String, ByVal f_modi As Date)
        Using DB As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            DB.Open()
            Using COMANDO As New SqlClient.SqlCommand("UPDATE LEGAJOS_CONCEPTOS_MENSUALES_MONTO SET " &
                                                "DESCRIPCION = @DESCRIPCION,MONTO = @MONTO,COMENTARIOS = @COMENTARIOS,F_MODI = @F_MODI,USUARIO = @USUARIO " &
                                                "WHERE " &
                                                "LEGAJO = @LEGAJO AND " &
                                                "ANIO = @ANIO AND " &
                                                "MES = @MES AND " &
                                                "CODIGO = @CODIGO", DB)
                With COMANDO.Parameters
                    .AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
                    .AddWithValue("@MONTO", monto)
                    .AddWithValue("@COMENTARIOS", comentarios)
                    .AddWithValue("@F_MODI", f_modi)
                    .AddWithValue("@USUARIO", USUARIO)
                    ' The key parameters come last here, which works because SqlClient matches
                    ' them by name, not position.
                    .AddWithValue("@LEGAJO", legajo)
                    .AddWithValue("@ANIO", anio)
                    .AddWithValue("@MES", mes)
                    .AddWithValue("@CODIGO", codigo)
                End With
                COMANDO.ExecuteNonQuery()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Deletes the single key combination. If nothing matches, no rows are affected and no
    ''' exception is raised.
    ''' </summary>
    Public Shared Sub DELETE_LEGAJOS_CONCEPTOS_MENSUALES_MONTO(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short, ByVal codigo As Integer)
        Dim DB As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim COMANDO As New SqlClient.SqlCommand("DELETE LEGAJOS_CONCEPTOS_MENSUALES_MONTO WHERE " &
                                                "LEGAJO = @LEGAJO AND " &
                                                "ANIO = @ANIO AND " &
                                                "MES = @MES AND " &
                                                "CODIGO = @CODIGO", DB)
        With COMANDO.Parameters
            .AddWithValue("@LEGAJO", legajo)
            .AddWithValue("@ANIO", anio)
            .AddWithValue("@MES", mes)
            .AddWithValue("@CODIGO", codigo)
        End With
        DB.Open()
        Try
            COMANDO.ExecuteNonQuery()
        Finally
            DB.Close()
        End Try
    End Sub
End Class
