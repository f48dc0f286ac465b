' Looks up the description text for a short type code, in either TIPOS_ACTIVACION or
' TIPOS_CALCULO. Each call opens its own connection and runs one parameterized query.
Imports System.Data.SqlClient
Imports BrimeLin

Module mTiposCalculo
#Region "Consultas"
    Public Function SELECT_TIPOS_ACTIVO_DESCRIPCION(ByVal tipo As Short) As String
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Using cm As New SqlCommand("SELECT DESCRIPCION FROM TIPOS_ACTIVACION WHERE TIPO = @TIPO", cn)
                cm.Parameters.AddWithValue("@TIPO", tipo)
                ' When no row matches, ExecuteScalar yields Nothing, so the caller gets Nothing
                ' rather than an empty string. With several matches, only the first row's value is
                ' returned.
                Return cm.ExecuteScalar()
            End Using
        End Using
    End Function
    Public Function SELECT_TIPOS_CALCULO_DESCRIPCION(ByVal tipo As Short) As String
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Using cm As New SqlCommand("SELECT DESCRIPCION FROM TIPOS_CALCULO WHERE TIPO = @TIPO", cn)
                cm.Parameters.AddWithValue("@TIPO", tipo)
                ' Behaves like the activation lookup: an unknown code returns Nothing.
                Return cm.ExecuteScalar()
            End Using
        End Using
    End Function
#End Region
End Module
