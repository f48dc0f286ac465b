' Maintains the LISTAS_CR code-description table using Short codes. It follows the same
' one-connection-per-call pattern as oCATEGORIAS and adds a helper that pads category codes to a
' fixed width.
Imports System.Data.DataTable
Imports System.Data.SqlClient
Public Class oLISTAS_CR

    Public Shared Sub DELETE(codigo As Short)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using cm As New SqlCommand("DELETE FROM LISTAS_CR WHERE CODIGO = @CODIGO", cn)
                cm.Parameters.AddWithValue("@CODIGO", codigo)
                cm.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Shared Sub INSERT(codigo As Short, descripcion As String)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using cm As New SqlCommand("INSERT INTO LISTAS_CR (CODIGO, DESCRIPCION) VALUES (@CODIGO, @DESCRIPCION)", cn)
                cm.Parameters.AddWithValue("@CODIGO", codigo)
                cm.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                cm.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Shared Sub UPDATE(codigo As Short, descripcion As String)

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cm As New SqlCommand("UPDATE LISTAS_CR SET DESCRIPCION = @DESCRIPCION WHERE CODIGO = @CODIGO", cn)
                cm.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                cm.Parameters.AddWithValue("@CODIGO", codigo)
                cm.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Shared Function EXISTE(codigo As Short) As Boolean
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using cm As New SqlCommand("SELECT COUNT(*) FROM LISTAS_CR WHERE CODIGO = @CODIGO", cn)
                cm.Parameters.AddWithValue("@CODIGO", codigo)
                ' The same COUNT check as elsewhere: the scalar is converted to Long, and any
                ' count above zero means the code exists.
                Dim cuenta As Long = cm.ExecuteScalar
                Return cuenta > 0
            End Using
        End Using
    End Function


    Public Shared Function SELECT_DESCRIPCION(codigo As Short) As String
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
        Using cm As New SqlCommand("SELECT DESCRIPCION FROM LISTAS_CR WHERE CODIGO = @CODIGO", cn)
        cm.Parameters.AddWithValue("@CODIGO", codigo)
        ' The command is built before the connection opens, and the explicit Close just ends the
        ' connection before End Using would. A missing code returns Nothing.
        cn.Open()
        SELECT_DESCRIPCION = cm.ExecuteScalar
        cn.Close()
        End Using
        End Using
    End Function

    Public Shared Function FormatCodigoCategoria(codigo As String) As String
        ' Prefixes six zeros and keeps the rightmost six characters, so "42" becomes "000042". A
        ' code longer than six characters loses its leading characters, so "1234567" becomes
        ' "234567".
        FormatCodigoCategoria = Right("000000" & codigo, 6)
    End Function


End Class
