' Keeps the CUENTAS table of accounts up to date through shared methods, each of which opens its
' own SQL Server connection, runs one or two statements and disposes the connection. Accounts are
' identified by the integer CODIGO. UPDATE can change that code, and it carries the change into
' CONCEPTOS.CODIGO_CUENTA inside one transaction so that concept rows keep pointing at the renamed
' account. Both INSERT and UPDATE write an imputation type of zero as NULL.
Imports Melrilia_Tipos_SM.mTipos

Public Class oCUENTAS

    ''' <summary>
    ''' Removes the account row with the given code; a code with no row affects nothing and raises
    ''' no error.
    ''' </summary>
    Public Shared Sub DELETE(codigo As Integer)
        Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Dim sql = "DELETE FROM CUENTAS WHERE CODIGO = " & codigo
            Using cmd = New SqlClient.SqlCommand(sql, cnn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Shared Sub INSERT(codigo As Integer, descripcion As String, tipo_imputacion As TiposImputacionContableENUM)
        Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Dim sql = "INSERT INTO CUENTAS (CODIGO, DESCRIPCION, TIPO_IMPUTACION) VALUES (@CODIGO, @DESCRIPCION, @TIPO_IMPUTACION)"
            Using cmd = New SqlClient.SqlCommand(sql, cnn)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                ' The enum's zero value is stored as NULL rather than 0, so zero never reaches
                ' TIPO_IMPUTACION as a number.
                If tipo_imputacion <> 0 Then
                    cmd.Parameters.AddWithValue("@TIPO_IMPUTACION", tipo_imputacion)
                Else
                    cmd.Parameters.AddWithValue("@TIPO_IMPUTACION", DBNull.Value)
                End If
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Shared Sub UPDATE(codigo As Integer, nuevo_codigo As Integer, descripcion As String, tipo_imputacion As TiposImputacionContableENUM)
        Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            ' The account update and the CONCEPTOS update both run in this transaction and are
            ' committed together at the end; if either statement throws, Commit is never reached.
            Dim trs = cnn.BeginTransaction
            'UPDATE CUENTAS
            Using cmd = New SqlClient.SqlCommand("UPDATE CUENTAS SET CODIGO = @NUEVO_CODIGO, DESCRIPCION = @DESCRIPCION, TIPO_IMPUTACION = @TIPO_IMPUTACION WHERE CODIGO = @CODIGO", trs.Connection, trs)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                cmd.Parameters.AddWithValue("@NUEVO_CODIGO", nuevo_codigo)
                cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                If tipo_imputacion <> 0 Then
                    cmd.Parameters.AddWithValue("@TIPO_IMPUTACION", tipo_imputacion)
                Else
                    cmd.Parameters.AddWithValue("@TIPO_IMPUTACION", DBNull.Value)
                End If
                cmd.ExecuteNonQuery()
            End Using
            'UPDATE CONCEPTOS
            Using cmd = New SqlClient.SqlCommand("UPDATE CONCEPTOS SET CODIGO_CUENTA = @NUEVO_CODIGO WHERE CODIGO_CUENTA = @CODIGO_CUENTA", trs.Connection, trs)
                cmd.Parameters.AddWithValue("@CODIGO_CUENTA", codigo)
                cmd.Parameters.AddWithValue("@NUEVO_CODIGO", nuevo_codigo)
                cmd.ExecuteNonQuery()
            End Using
            trs.Commit()
        End Using
    End Sub

    Public Shared Function EXISTE(codigo As Integer) As Boolean
        Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Dim sql = "SELECT COUNT(*) FROM CUENTAS WHERE CODIGO = " & codigo
            Using cmd = New SqlClient.SqlCommand(sql, cnn)
                ' COUNT(*) comes back as a boxed Integer, and CLng converts it so that any
                ' positive count means the code exists.
                Dim result = CLng(cmd.ExecuteScalar())
                Return result > 0
            End Using
        End Using
    End Function

    Public Shared Function SELECT_DESCRIPCION(codigo As Integer) As String
        Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim sql = "SELECT DESCRIPCION FROM CUENTAS WHERE CODIGO = " & codigo
        Dim cmd = New SqlClient.SqlCommand(sql, cnn)
        cnn.Open()
        Using reader = cmd.ExecuteReader
        ' A NULL DESCRIPCION becomes an empty string through DBNull.ToString, and a missing code
        ' also returns an empty string, so callers cannot tell the two cases apart.
        If reader.Read Then
            Dim value = reader("descripcion").ToString
            reader.Close()
            cnn.Close()
            Return value
        Else
            reader.Close()
            cnn.Close()
            Return ""
        End If
        End Using
        End Using
    End Function

End Class
