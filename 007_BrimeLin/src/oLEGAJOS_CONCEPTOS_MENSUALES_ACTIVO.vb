''' <summary>
''' Keeps a monthly on/off flag per employee and concept code in LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO,
''' where a row is located by legajo, year, month and code together. Each shared method opens its
''' own SQL Server connection, runs one parameterized statement and disposes it, so calls share no
''' state. The existence check is how a caller chooses between inserting and updating. Insert never
''' looks first, and update changes nothing when no row matches. Both writes store the concept
''' description fetched from oCONCEPTOS and stamp the USUARIO value in scope.
''' </summary>
Public Class oLEGAJOS_CONCEPTOS_MENSUALES_ACTIVO
    Public Shared Function EXISTE_LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short, ByVal codigo As Integer) As Boolean
        Dim EXISTE As Boolean
        Using DB As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            DB.Open()
            Using COMANDO As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO WHERE " &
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
                ' COUNT(*) comes back as a boxed Integer that CLng converts. Any count above zero,
                ' 1 or 2 alike, reports the row as present.
                EXISTE = CLng(COMANDO.ExecuteScalar) > 0
            End Using
        End Using
        Return EXISTE
    End Function
    ''' <summary>
    ''' Adds a new row without checking for an existing one. Whether a second row with the same four
    ''' keys is rejected depends on the table, not on this method.
    ''' </summary>
    Public Shared Sub INSERT_LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short, ByVal codigo As Integer, ByVal activo As Boolean, ByVal comentarios As String, ByVal f_alta As Date)
        Using DB As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Using COMANDO As New SqlClient.SqlCommand("INSERT INTO LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO " &
                                                "(LEGAJO,ANIO,MES,CODIGO,DESCRIPCION,ACTIVO,COMENTARIOS,F_ALTA,USUARIO) VALUES" &
                                                "(@LEGAJO,@ANIO,@MES,@CODIGO,@DESCRIPCION,@ACTIVO,@COMENTARIOS,@F_ALTA,@USUARIO)", DB)
        With COMANDO.Parameters
            .AddWithValue("@LEGAJO", legajo)
            .AddWithValue("@ANIO", anio)
            .AddWithValue("@MES", mes)
            .AddWithValue("@CODIGO", codigo)
            ' The description is copied into the row at write time from oCONCEPTOS for this code,
            ' so it holds the text as it was when saved.
            .AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
            .AddWithValue("@ACTIVO", activo)
            .AddWithValue("@COMENTARIOS", comentarios)
            .AddWithValue("@F_ALTA", f_alta)
            .AddWithValue("@USUARIO", USUARIO)
        End With
        ' The connection opens only after every parameter is built, so the description lookup
        ' above finishes before this connection is held open.
        DB.Open()
        COMANDO.ExecuteNonQuery()
        DB.Close()
        End Using
        End Using
    End Sub
    ''' <summary>
    ''' Rewrites description, flag, comments, modification date and user on the row matched by the
    ''' four keys, which themselves can't be changed here. With no match, zero rows are affected and
    ''' no error is raised.
    ''' </summary>
    Public Shared Sub UPDATE_LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short, ByVal codigo As Integer, ByVal activo As Boolean, ByVal comentarios As String, ByVal f_modi As Date)
        Using DB As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            DB.Open()
            Using COMANDO As New SqlClient.SqlCommand("UPDATE LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO SET " &
                                                "DESCRIPCION = @DESCRIPCION,ACTIVO = @ACTIVO,COMENTARIOS = @COMENTARIOS,F_MODI = @F_MODI,USUARIO = @USUARIO " &
                                                "WHERE " &
                                                "LEGAJO = @LEGAJO AND " &
                                                "ANIO = @ANIO AND " &
                                                "MES = @MES AND " &
                                                "CODIGO = @CODIGO", DB)
                With COMANDO.Parameters
                    .AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
                    .AddWithValue("@ACTIVO", activo)
                    .AddWithValue("@COMENTARIOS", comentarios)
                    .AddWithValue("@F_MODI", f_modi)
                    .AddWithValue("@USUARIO", USUARIO)
                    ' SqlClient binds parameters by name, so adding the WHERE values after the SET
                    ' values need not follow their order in the SQL text.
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
    ''' Deletes by the full four-part key. A call for a missing row affects nothing and does not
    ''' throw.
    ''' </summary>
    Public Shared Sub DELETE_LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short, ByVal codigo As Integer)
        Using DB As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            DB.Open()
            Using COMANDO As New SqlClient.SqlCommand("DELETE LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO WHERE " &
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
                COMANDO.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Class
