Imports System.Data.SqlClient

Public Class oLIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD
    ''' <summary>
    ''' ANIO, MES, LIQUIDACION, LEGAJO and CODIGO together select the row; any count above zero
    ''' gives True.
    ''' </summary>
    Public Shared Function EXISTE(anio As Short, mes As Short, liquidacion As Short, legajo As Long, codigo As Integer) As Boolean
        ' COUNT(*) comes back as an Integer from ExecuteScalar and is widened with CLng, so a
        ' match on two rows gives 2 and still returns True.
        Dim cant As Long
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        ' The five key values are joined into the SQL text as numbers, so the query depends on
        ' their string forms (CStr of Short, implicit conversion of Long and Integer) rather than
        ' on parameters.
        Using cmd As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD" &
                                  " WHERE ANIO = " & CStr(anio) & " AND MES = " & CStr(mes) & " AND LIQUIDACION = " & CStr(liquidacion) &
                                  " AND LEGAJO = " & legajo & " AND CODIGO = " & codigo, cn)
        cn.Open()
        cant = CLng(cmd.ExecuteScalar())
        cn.Close()
        End Using
        End Using
        Return (cant > 0)
    End Function
    ''' <summary>
    ''' Writes through the caller's transaction and neither opens, commits nor rolls back anything,
    ''' so the row is kept only if the caller later commits trs.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlTransaction, anio As Short, mes As Short, liquidacion As Short, legajo As Long, codigo As Integer,
                             cantidad As Decimal, comentarios As String, f_alta As Date)
        ' Both trs.Connection and trs are passed because SqlClient refuses to run a command on a
        ' connection with a pending local transaction unless the command is enlisted in it.
        Using cmdx As New SqlCommand("INSERT INTO LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD (ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, CANTIDAD, COMENTARIOS, F_ALTA, USUARIO) VALUES " &
                                    "(@ANIO, @MES, @LIQUIDACION, @LEGAJO, @CODIGO, @DESCRIPCION, @CANTIDAD, @COMENTARIOS, @F_ALTA, @USUARIO)", trs.Connection, trs)
            ' AddWithValue takes the SQL type from the .NET type: Short as smallint, Long as
            ' bigint, Integer as int, Decimal as decimal, Date as datetime, String as nvarchar.
            cmdx.Parameters.AddWithValue("@ANIO", anio)
            cmdx.Parameters.AddWithValue("@MES", mes)
            cmdx.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmdx.Parameters.AddWithValue("@LEGAJO", legajo)
            cmdx.Parameters.AddWithValue("@CODIGO", codigo)
            ' DESCRIPCION is not passed in. The stored text is whatever SELECT_DESCRIPCION returns
            ' for codigo at the moment of the write.
            cmdx.Parameters.AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
            cmdx.Parameters.AddWithValue("@CANTIDAD", cantidad)
            ' A comentarios of Nothing leaves the parameter value unset, which SqlClient reports
            ' as a missing parameter rather than storing NULL.
            cmdx.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            cmdx.Parameters.AddWithValue("@F_ALTA", f_alta)
            cmdx.Parameters.AddWithValue("@USUARIO", USUARIO)
            ' Any database error surfaces here as an exception to the caller, which then decides
            ' whether to roll back trs.
            cmdx.ExecuteNonQuery()
        End Using
    End Sub
    ''' <summary>
    ''' Runs on its own connection, outside any caller transaction. DESCRIPCION is read again, so a
    ''' changed concept text replaces the stored one.
    ''' </summary>
    Public Shared Sub UPDATE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal legajo As Long,
                                    ByVal codigo As Integer, ByVal cantidad As Decimal, ByVal comentarios As String,
                                     ByVal f_modi As Date)
        ' Opening a separate connection means the UPDATE commits at once, and it cannot see
        ' uncommitted rows written by INSERT under another open transaction.
        Using cnx = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnx.Open()
            ' F_ALTA is not in the SET list, so the creation date stays as it was and only F_MODI
            ' records the change.
            Using cmdx = New SqlCommand("UPDATE LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD SET DESCRIPCION = @DESCRIPCION, CANTIDAD = @CANTIDAD, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE" &
                                        " ANIO =  " & CStr(anio) & " AND MES = " & CStr(mes) & " AND LIQUIDACION = " & CStr(liquidacion) & " AND LEGAJO = " & CStr(legajo) & " AND CODIGO = " & CStr(codigo), cnx)
                cmdx.Parameters.AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
                cmdx.Parameters.AddWithValue("@CANTIDAD", cantidad)
                cmdx.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                cmdx.Parameters.AddWithValue("@F_MODI", f_modi)
                cmdx.Parameters.AddWithValue("@USUARIO", USUARIO)
                ' The affected-row count is discarded, so an update that matches no row passes
                ' silently.
                cmdx.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Uses its own connection; when no row matches, nothing is deleted and no error is raised.
    ''' </summary>
    Public Shared Sub DELETE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal legajo As Long, ByVal codigo As Integer)
        Using cnx = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnx.Open()
            ' T-SQL accepts DELETE without FROM; the same concatenated key filter as EXISTE
            ' selects the rows.
            Using cmdx = New SqlCommand("DELETE LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD WHERE ANIO = " & CStr(anio) & " AND MES = " & CStr(mes) & " AND LIQUIDACION = " & CStr(liquidacion) & " AND LEGAJO = " & CStr(legajo) & " AND CODIGO = " & CStr(codigo), cnx)
                cmdx.ExecuteNonQuery()
            End Using
        End Using
    End Sub

End Class
