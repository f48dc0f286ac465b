''' <summary>
''' Maintains TIPOS_LIQUIDACION rows, which the queries here identify by DESCRIPCION, each with a
''' CLASE, a LICENCIAS flag and a GENERAR_F1357 flag. Most methods open their own connection. DELETE
''' instead runs in the caller's transaction, so removing a type and its CONCEPTOS_TIPOS_LIQUIDACION
''' links commits or fails together with the caller's other work.
''' </summary>
Public Class oTIPOS_LIQUIDACION

    Public Shared Sub INSERT(descripcion As String, clase As Short, licencias As Boolean, generar_f1357 As Boolean)
        Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd = New SqlClient.SqlCommand("INSERT INTO TIPOS_LIQUIDACION (DESCRIPCION, CLASE, LICENCIAS, GENERAR_F1357) VALUES (@DESCRIPCION, @CLASE, @LICENCIAS, @GENERAR_F1357)", cnn)
                cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                cmd.Parameters.AddWithValue("@CLASE", clase)
                cmd.Parameters.AddWithValue("@LICENCIAS", licencias)
                cmd.Parameters.AddWithValue("@GENERAR_F1357", generar_f1357)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Matches on DESCRIPCION and rewrites only the other three columns, so a description cannot be
    ''' changed here; an unknown description updates nothing.
    ''' </summary>
    Public Shared Sub UPDATE(descripcion As String, clase As Short, licencias As Boolean, generar_f1357 As Boolean)
        Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd = New SqlClient.SqlCommand("UPDATE TIPOS_LIQUIDACION SET CLASE = @CLASE, LICENCIAS = @LICENCIAS, GENERAR_F1357 = @GENERAR_F1357 WHERE DESCRIPCION = @DESCRIPCION", cnn)
                cmd.Parameters.AddWithValue("@CLASE", clase)
                cmd.Parameters.AddWithValue("@LICENCIAS", licencias)
                cmd.Parameters.AddWithValue("@GENERAR_F1357", generar_f1357)
                cmd.Parameters.AddWithValue("@DESCRIPCION", If(descripcion, ""))
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Shared Sub DELETE(trs As SqlClient.SqlTransaction, descripcion As String)
        Using cmd = New SqlClient.SqlCommand("DELETE FROM TIPOS_LIQUIDACION WHERE DESCRIPCION = @DESCRIPCION", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@DESCRIPCION", If(descripcion, ""))
            cmd.ExecuteNonQuery()
        End Using
        ' Linked rows in CONCEPTOS_TIPOS_LIQUIDACION hold the type's description in TIPO, so the
        ' same text removes them.
        Using cmd = New SqlClient.SqlCommand("DELETE FROM CONCEPTOS_TIPOS_LIQUIDACION WHERE TIPO = @TIPO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@TIPO", If(descripcion, ""))
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Function EXISTE(descripcion As String) As Boolean
        Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd = New SqlClient.SqlCommand("SELECT COUNT(*) FROM TIPOS_LIQUIDACION WHERE DESCRIPCION = @DESCRIPCION", cnn)
                ' A Nothing description is sent as an empty string, so it matches only a row with
                ' an empty DESCRIPCION.
                cmd.Parameters.AddWithValue("@DESCRIPCION", If(descripcion, ""))
                Dim result = CLng(cmd.ExecuteScalar())
                Return result > 0
            End Using
        End Using
    End Function

    Public Shared Function SELECT_GENERA_F1357(descripcion As String) As Boolean
        Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd = New SqlClient.SqlCommand("SELECT GENERAR_F1357 FROM TIPOS_LIQUIDACION WHERE DESCRIPCION = @DESCRIPCION", cnn)
                cmd.Parameters.AddWithValue("@DESCRIPCION", If(descripcion, ""))
                ' ExecuteScalar returns Nothing when no row matches, and CBool(Nothing) is False,
                ' so an unknown description reads as not generating F1357.
                Return CBool(cmd.ExecuteScalar)
            End Using
        End Using
    End Function

End Class
