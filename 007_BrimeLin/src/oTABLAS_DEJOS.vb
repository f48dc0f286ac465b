' Returns the description stored for a numeric code, read from one of two SQL Server tables. Each
' shared method opens its own connection for one parameterized query.
Imports System.Data.SqlClient
Public Class oTABLAS_DEJOS

    Public Shared Function DESCRIPCION(ByVal codigo As Int16) As String
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using comando As New SqlClient.SqlCommand("SELECT DESCRIPCION FROM DEJOS_FUNCIONES WHERE CODIGO = @CODIGO", cn)
                ' CInt widens the Int16 so that AddWithValue binds the parameter as a 32-bit int.
                comando.Parameters.AddWithValue("@CODIGO", CInt(codigo))
                Dim datos As SqlClient.SqlDataReader = comando.ExecuteReader()
                If datos.Read() Then
                    Return datos("descripcion").ToString
                Else
                    ' An unknown code yields an empty string rather than Nothing.
                    Return ""
                End If
            End Using
        End Using
    End Function

    Public Shared Function DESC(ByVal codigo As Integer) As String
        Dim cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim comando As New SqlCommand("SELECT [DESC] FROM TAB_PORC WHERE CODIGO = @CODIGO", cn)
        comando.Parameters.AddWithValue("@CODIGO", codigo)
        cn.Open()
        Try
            ' ExecuteScalar gives the first column of the first row, so with no matching row the
            ' result is Nothing.
            DESC = comando.ExecuteScalar
        Finally
            cn.Close()
        End Try
    End Function

End Class
