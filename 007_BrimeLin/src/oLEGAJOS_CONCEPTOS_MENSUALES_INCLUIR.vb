''' <summary>
''' Stores a monthly include flag per employee and concept code in
''' LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR, keyed by legajo, year, month and code. Every method builds
''' one parameterized command on a fresh connection and runs it once, keeping nothing between calls.
''' A caller uses the existence check to pick insert or update, since neither write verifies the row
''' first. Insert and delete open and close the connection by hand in Try/Finally, while the other
''' methods rely on Using blocks.
''' </summary>
Public Class oLEGAJOS_CONCEPTOS_MENSUALES_INCLUIR
    Public Shared Function EXISTE_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short, ByVal codigo As Integer) As Boolean
        Dim EXISTE As Boolean
        Using DB As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            DB.Open()
            Using COMANDO As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR WHERE " &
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
                ' ExecuteScalar yields the single COUNT(*) value, and CLng turns it into a Long. 0
                ' gives False, and 1 or more gives True.
                EXISTE = CLng(COMANDO.ExecuteScalar) > 0
            End Using
        End Using
        Return EXISTE
    End Function
    ''' <summary>
    ''' Writes a new row with the code's description and the current USUARIO. It makes no existence
    ''' check of its own.
    ''' </summary>
    Public Shared Sub INSERT_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short, ByVal codigo As Integer, ByVal incluir As Boolean, ByVal comentarios As String, ByVal f_alta As Date)
        Dim DB As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim COMANDO As New SqlClient.SqlCommand("INSERT INTO LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR " &
                                                "(LEGAJO,ANIO,MES,CODIGO,DESCRIPCION,INCLUIR,COMENTARIOS,F_ALTA,USUARIO) VALUES" &
                                                "(@LEGAJO,@ANIO,@MES,@CODIGO,@DESCRIPCION,@INCLUIR,@COMENTARIOS,@F_ALTA,@USUARIO)", DB)
        With COMANDO.Parameters
            .AddWithValue("@LEGAJO", legajo)
            .AddWithValue("@ANIO", anio)
            .AddWithValue("@MES", mes)
            .AddWithValue("@CODIGO", codigo)
            .AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
            .AddWithValue("@INCLUIR", incluir)
            .AddWithValue("@COMENTARIOS", comentarios)
            .AddWithValue("@F_ALTA", f_alta)
            .AddWithValue("@USUARIO", USUARIO)
        End With
        ' The connection opens once the parameters are ready. Finally closes it whether
        ' ExecuteNonQuery succeeds or throws, so a failed insert leaves no open connection behind.
        DB.Open()
        Try
            COMANDO.ExecuteNonQuery()
        Finally
            DB.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Changes only the non-key columns of the matching row, so moving a flag to another month or
    ''' code means deleting the old row and inserting a new one. No match means zero rows affected,
    ''' not an error.
    ''' </summary>
    Public Shared Sub UPDATE_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short, ByVal codigo As Integer, ByVal incluir As Boolean, ByVal comentarios As String, ByVal f_modi As Date)
        Using DB As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            DB.Open()
            Using COMANDO As New SqlClient.SqlCommand("UPDATE LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR SET " &
                                                      "DESCRIPCION = @DESCRIPCION,INCLUIR = @INCLUIR,COMENTARIOS = @COMENTARIOS,F_MODI = @F_MODI,USUARIO = @USUARIO " &
                                                      "WHERE " &
                                                      "LEGAJO = @LEGAJO AND " &
                                                      "ANIO = @ANIO AND " &
                                                      "MES = @MES AND " &
                                                      "CODIGO = @CODIGO", DB)
                With COMANDO.Parameters
                    ' The description is fetched anew on each update, so the stored text follows
                    ' what oCONCEPTOS returns now rather than at insert time.
                    .AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
                    .AddWithValue("@INCLUIR", incluir)
                    .AddWithValue("@COMENTARIOS", comentarios)
                    .AddWithValue("@F_MODI", f_modi)
                    .AddWithValue("@USUARIO", USUARIO)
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
    ''' Deletes by the full four-part key. Removing a row that is not there is a silent no-op.
    ''' </summary>
    Public Shared Sub DELETE_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short, ByVal codigo As Integer)
        Dim DB As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim COMANDO As New SqlClient.SqlCommand("DELETE LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR WHERE " &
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
        ' As in the insert, Finally releases the connection even if the DELETE fails.
        DB.Open()
        Try
            COMANDO.ExecuteNonQuery()
        Finally
            DB.Close()
        End Try
    End Sub
End Class
