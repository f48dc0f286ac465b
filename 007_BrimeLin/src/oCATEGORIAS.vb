' Reads and writes rows of the CATEGORIAS table in SQL Server through shared methods. Each method
' opens its own connection from CADENA_CONEXION_SQLSERVER, and the connection closes when its
' Using block ends, so nothing is held between calls. No method checks for existence on its own.
' An INSERT with a CODIGO that already exists succeeds or fails as the table's constraints decide,
' and an UPDATE or DELETE on a missing code affects no rows. Values always travel as command
' parameters rather than being concatenated into the SQL text.
Imports System.Data.DataTable
Imports System.Data.SqlClient
Public Class oCATEGORIAS

    ''' <summary>
    ''' Joins each category to its convenio description. The LEFT JOIN keeps categories whose
    ''' CODIGO_CONVENIO matches no CONVENIOS row and leaves DESCRIPCION_CONVENIO null for them.
    ''' SELECT_ALL does not use this constant.
    ''' </summary>
    Public Const SQL As String = "SELECT CATEGORIAS.*, CONVENIOS.DESCRIPCION AS DESCRIPCION_CONVENIO FROM CATEGORIAS LEFT JOIN CONVENIOS ON CONVENIOS.CODIGO = CATEGORIAS.CODIGO_CONVENIO"

    ''' <summary>
    ''' AddWithValue infers each parameter's SQL type from the .NET argument: Integer for the codes,
    ''' Decimal for BASICO and CORRECTOR, and a string type for DESCRIPCION and TIPO.
    ''' </summary>
    Public Shared Sub INSERT(codigo As Integer, descripcion As String, basico As Decimal, corrector As Decimal, tipo As String, codigo_convenio As Integer)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using cm As New SqlCommand("INSERT INTO CATEGORIAS (CODIGO, DESCRIPCION, BASICO, CORRECTOR, TIPO, CODIGO_CONVENIO) VALUES (@CODIGO, @DESCRIPCION, @BASICO, @CORRECTOR, @TIPO, @CODIGO_CONVENIO)", cn)
                cm.Parameters.AddWithValue("@CODIGO", codigo)
                cm.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                cm.Parameters.AddWithValue("@BASICO", basico)
                cm.Parameters.AddWithValue("@CORRECTOR", corrector)
                cm.Parameters.AddWithValue("@TIPO", tipo)
                cm.Parameters.AddWithValue("@CODIGO_CONVENIO", codigo_convenio)
                cm.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Shared Sub DELETE(codigo As Integer)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using cm As New SqlCommand("DELETE FROM CATEGORIAS WHERE CODIGO = @CODIGO", cn)
                cm.Parameters.AddWithValue("@CODIGO", codigo)
                cm.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Shared Sub UPDATE(codigo As Integer, descripcion As String, basico As Decimal, corrector As Decimal, tipo As String, codigo_convenio As Integer)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cm As New SqlCommand("UPDATE CATEGORIAS SET DESCRIPCION = @DESCRIPCION, BASICO = @BASICO, CORRECTOR = @CORRECTOR, TIPO = @TIPO, CODIGO_CONVENIO = @CODIGO_CONVENIO WHERE CODIGO = @CODIGO", cn)
                cm.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                cm.Parameters.AddWithValue("@BASICO", basico)
                cm.Parameters.AddWithValue("@CORRECTOR", corrector)
                cm.Parameters.AddWithValue("@TIPO", tipo)
                cm.Parameters.AddWithValue("@CODIGO_CONVENIO", codigo_convenio)
                cm.Parameters.AddWithValue("@CODIGO", codigo)
                cm.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Shared Function EXISTE(codigo As Integer) As Boolean
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using cm As New SqlCommand("SELECT COUNT(*) FROM CATEGORIAS WHERE CODIGO = @CODIGO", cn)
                cm.Parameters.AddWithValue("@CODIGO", codigo)
                ' The COUNT comes back from ExecuteScalar as an Object and is converted to Long.
                ' Because the test is greater than zero, a code stored twice still gives True.
                Dim cuenta As Long = cm.ExecuteScalar
                Return cuenta > 0
            End Using
        End Using
    End Function

    Public Shared Function SELECT_DESCRIPCION(codigo As Integer) As String
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using cm As New SqlCommand("SELECT DESCRIPCION FROM CATEGORIAS WHERE CODIGO = @CODIGO", cn)
                cm.Parameters.AddWithValue("@CODIGO", codigo)
                ' Returns DESCRIPCION from the first matching row. When no row matches,
                ' ExecuteScalar gives Nothing, while a stored NULL arrives as DBNull, which the
                ' implicit conversion to String rejects.
                Return cm.ExecuteScalar
            End Using
        End Using
    End Function

    Public Shared Function SELECT_CODIGO_CONVENIO(codigo As Integer) As Integer
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using cm As New SqlCommand("SELECT CODIGO_CONVENIO FROM CATEGORIAS WHERE CODIGO = @CODIGO", cn)
                cm.Parameters.AddWithValue("@CODIGO", codigo)

                ' When no row matches, ExecuteScalar gives Nothing, which converts to 0. A missing
                ' category therefore looks the same as one whose convenio code is 0.
                Return cm.ExecuteScalar
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Fills a new table with every column of CATEGORIAS but without the convenio description that
    ''' the SQL constant adds. An empty table still returns a DataTable with zero rows, not Nothing.
    ''' </summary>
    Public Shared Function SELECT_ALL() As DataTable
        Dim dt As New DataTable

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using tb As New SqlDataAdapter("SELECT * FROM CATEGORIAS", cn)
                tb.Fill(dt)
            End Using
        End Using

        Return dt
    End Function

End Class
