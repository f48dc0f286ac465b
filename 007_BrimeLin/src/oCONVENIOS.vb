''' <summary>
''' Keeps the CONVENIOS table in SQL Server in step with the program. Each shared method opens its
''' own connection from CADENA_CONEXION_SQLSERVER(), runs one parameterized statement keyed on
''' CODIGO, and disposes of the connection when it leaves, so no two calls share a transaction.
''' INSERT does not look for an existing code, so EXISTE is how a caller chooses between INSERT and
''' UPDATE. The two SELECT_ functions each read one column of a single convenio by its code.
''' </summary>
Public Class oCONVENIOS


   Public Shared Sub DELETE(codigo As Integer)
      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
         cnn.Open()
         Using cmm As New SqlClient.SqlCommand("DELETE FROM CONVENIOS WHERE CODIGO = @CODIGO", cnn)
            cmm.Parameters.AddWithValue("@CODIGO", codigo)
            ' Removes every row whose CODIGO matches; an unknown code affects no rows and raises
            ' no error.
            cmm.ExecuteNonQuery()
         End Using
      End Using
   End Sub
   Public Shared Sub INSERT(codigo As Integer, descripcion As String,
                         sicoss_unidad_tiempo As Int16)
      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
         cnn.Open()
         Using cmm As New SqlClient.SqlCommand("INSERT INTO CONVENIOS (CODIGO, DESCRIPCION, SICOSS_UNIDAD_TIEMPO)" &
                                           " VALUES (@CODIGO, @DESCRIPCION, @SICOSS_UNIDAD_TIEMPO)", cnn)
            cmm.Parameters.AddWithValue("@CODIGO", codigo)
            cmm.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmm.Parameters.AddWithValue("@SICOSS_UNIDAD_TIEMPO", sicoss_unidad_tiempo)
            cmm.ExecuteNonQuery()
         End Using
      End Using
   End Sub
   Public Shared Sub UPDATE(codigo As Integer, descripcion As String, sicoss_unidad_tiempo As Int16)
      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
         cnn.Open()
         ' An unknown CODIGO updates zero rows and nothing signals it, so the new values are not
         ' stored anywhere unless EXISTE was checked first.
         Using cmm As New SqlClient.SqlCommand("UPDATE CONVENIOS SET DESCRIPCION = @DESCRIPCION, SICOSS_UNIDAD_TIEMPO = @SICOSS_UNIDAD_TIEMPO WHERE CODIGO = @CODIGO", cnn)
            cmm.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmm.Parameters.AddWithValue("@SICOSS_UNIDAD_TIEMPO", sicoss_unidad_tiempo)
            cmm.Parameters.AddWithValue("@CODIGO", codigo)
            cmm.ExecuteNonQuery()
         End Using
      End Using
   End Sub
   Public Shared Function EXISTE(codigo As Integer) As Boolean
      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
         cnn.Open()
         Using cmm As New SqlClient.SqlCommand("SELECT COUNT(*) FROM CONVENIOS WHERE CODIGO = @CODIGO", cnn)
            cmm.Parameters.AddWithValue("@CODIGO", codigo)
            ' COUNT(*) always yields one row, so ExecuteScalar never returns Nothing here; any
            ' match, duplicates included, gives True.
            Dim resultado = CLng(cmm.ExecuteScalar)
            Return resultado > 0
         End Using
      End Using
   End Function
   Public Shared Function SELECT_SICOSS_UNIDAD_TIEMPO(codigo As Integer) As Int16
      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
         cnn.Open()
         Using cmm As New SqlClient.SqlCommand("SELECT SICOSS_UNIDAD_TIEMPO FROM CONVENIOS WHERE CODIGO = @CODIGO", cnn)
            cmm.Parameters.AddWithValue("@CODIGO", codigo)
            ' With no matching row ExecuteScalar returns Nothing, which CType turns into 0; a NULL
            ' SICOSS_UNIDAD_TIEMPO arrives as DBNull, and the conversion then throws
            ' InvalidCastException.
            SELECT_SICOSS_UNIDAD_TIEMPO = CType(cmm.ExecuteScalar, Int16)
         End Using
      End Using
   End Function
   Public Shared Function SELECT_DESCRIPCION(Codigo As Integer) As String
      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
         cnn.Open()
         Using cmm As New SqlClient.SqlCommand("SELECT DESCRIPCION FROM CONVENIOS WHERE CODIGO = @CODIGO", cnn)
            cmm.Parameters.AddWithValue("@CODIGO", Codigo)
            ' An unknown code (a convenio typed in Categorías) or a NULL description comes back
            ' as an empty string.
            SELECT_DESCRIPCION = Convert.ToString(cmm.ExecuteScalar)
         End Using
      End Using
   End Function

End Class
