''' <summary>
''' Saves named formula texts in FORMULAS_FUNCIONES, and every statement finds its rows by NOMBRE.
''' Each method opens and closes its own connection, so the calls are independent and share no
''' transaction. INSERT does not check for an existing name, so EXISTE is the way to choose between
''' INSERT and UPDATE.
''' </summary>
Public Class oFORMULAS_FUNCIONES

   Public Shared Sub INSERT(nombre As String, formula As String)
      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
         cnn.Open()
         Using cmm As New SqlClient.SqlCommand("INSERT INTO FORMULAS_FUNCIONES (NOMBRE, FORMULA) VALUES (@NOMBRE, @FORMULA)", cnn)
            cmm.Parameters.AddWithValue("@NOMBRE", nombre)
            cmm.Parameters.AddWithValue("@FORMULA", formula)
            cmm.ExecuteNonQuery()
         End Using
      End Using
   End Sub
   Public Shared Sub UPDATE(nombre As String, formula As String)
      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
         cnn.Open()
         ' Only FORMULA changes. An unknown NOMBRE updates nothing and raises no error.
         Using cmm As New SqlClient.SqlCommand("UPDATE FORMULAS_FUNCIONES SET FORMULA = @FORMULA WHERE NOMBRE = @NOMBRE", cnn)
            cmm.Parameters.AddWithValue("@NOMBRE", nombre)
            cmm.Parameters.AddWithValue("@FORMULA", formula)
            cmm.ExecuteNonQuery()
         End Using
      End Using
   End Sub
   Public Shared Sub DELETE(nombre As String)
      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
         cnn.Open()
         ' Removes every row that carries this name.
         Using cmm As New SqlClient.SqlCommand("DELETE FROM FORMULAS_FUNCIONES WHERE NOMBRE = @NOMBRE", cnn)
            cmm.Parameters.AddWithValue("@NOMBRE", nombre)
            cmm.ExecuteNonQuery()
         End Using
      End Using
   End Sub
   Public Shared Function EXISTE(nombre As String) As Boolean
      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
         cnn.Open()
         Using cmm As New SqlClient.SqlCommand("SELECT COUNT(*) FROM FORMULAS_FUNCIONES WHERE NOMBRE = @NOMBRE", cnn)
            cmm.Parameters.AddWithValue("@NOMBRE", nombre)
            ' COUNT(*) returns one row even when nothing matches, so the conversion always
            ' receives a number.
            Dim resultado = CLng(cmm.ExecuteScalar)
            If resultado > 0 Then
               Return True
            Else
               Return False
            End If
         End Using
      End Using
   End Function

End Class
