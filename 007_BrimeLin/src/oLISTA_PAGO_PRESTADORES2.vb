''' <summary>
''' Records payment list lines in LISTA_PAGO_PRESTADORES2, one amount per CUIT within a list
''' identified by ANIO, MES and NUMERO. CREATE runs on a caller's transaction, and every other
''' method opens its own connection and runs alone. INSERT stores each row with RENGLON set to 0,
''' and UPDATE_RENGLON is the method that changes that value later. EXISTE, COUNT and SELECT_SUM
''' read back either one list, or all lists of a month for a given CUIT.
''' </summary>
Public Class oLISTA_PAGO_PRESTADORES2

   Public Shared Sub [CREATE](trs As SqlClient.SqlTransaction)
      Dim _cmd As String
      ' The key (ANIO, MES, NUMERO, CUIT) allows a CUIT only once per list, but in several lists
      ' of the same month. CUIT holds up to 11 characters and CUENTA up to 15; a longer string
      ' makes the INSERT fail.
      _cmd = "
         CREATE TABLE LISTA_PAGO_PRESTADORES2 (
	         ANIO smallint NOT NULL,
	         MES smallint NOT NULL,
	         NUMERO smallint NOT NULL,
	         CUIT NVARCHAR(11) NOT NULL,
	         CUENTA nvarchar(15) NOT NULL,
	         IMPORTE money NOT NULL,
	         RENGLON smallint NOT NULL,
          CONSTRAINT PK_LISTA_PAGO_PRESTADORES2 PRIMARY KEY CLUSTERED 
         (
	         ANIO ASC,
	         MES ASC,
	         NUMERO ASC,
	         CUIT ASC
         ))
         "
      ' Bound to the transaction's connection; the statement fails if the table already exists.
      Using cmm As New SqlClient.SqlCommand(_cmd, trs.Connection, trs)
         cmm.ExecuteNonQuery()
      End Using
   End Sub


   Public Shared Sub INSERT(anio As Int16, mes As Int16, numero As Int16, cuit As String,
                            cuenta As String, importe As Decimal)
      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
         cnn.Open()
         Using cmm As New SqlClient.SqlCommand("INSERT INTO LISTA_PAGO_PRESTADORES2 " _
            & "(ANIO, MES, NUMERO, CUIT,  CUENTA, IMPORTE, RENGLON)" _
            & " VALUES (@ANIO, @MES, @NUMERO, @CUIT, @CUENTA, @IMPORTE, @RENGLON)", cnn)
            cmm.Parameters.AddWithValue("@ANIO", anio)
            cmm.Parameters.AddWithValue("@MES", mes)
            cmm.Parameters.AddWithValue("@NUMERO", numero)
            cmm.Parameters.AddWithValue("@CUIT", cuit)
            cmm.Parameters.AddWithValue("@CUENTA", cuenta)
            cmm.Parameters.AddWithValue("@IMPORTE", importe)
            ' RENGLON is NOT NULL, so 0 is stored until UPDATE_RENGLON sets it. The literal
            ' becomes an Integer parameter, which SQL Server converts to smallint.
            cmm.Parameters.AddWithValue("@RENGLON", 0)
            cmm.ExecuteNonQuery()
         End Using
      End Using
   End Sub
   ''' <summary>
   ''' With the full key the count is 0 or 1, so True means the CUIT is already on that exact list.
   ''' </summary>
   Public Shared Function [EXISTE](anio As Int16, mes As Int16, numero As Int16, cuit As String) As Boolean
      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
         cnn.Open()
         Using cmm As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LISTA_PAGO_PRESTADORES2 WHERE ANIO = @ANIO AND MES = @MES AND NUMERO = @NUMERO AND CUIT = @CUIT", cnn)
            cmm.Parameters.AddWithValue("@ANIO", anio)
            cmm.Parameters.AddWithValue("@MES", mes)
            cmm.Parameters.AddWithValue("@NUMERO", numero)
            cmm.Parameters.AddWithValue("@CUIT", cuit)
            Return CLng(cmm.ExecuteScalar) > 0
         End Using
      End Using

   End Function
   ''' <summary>
   ''' Without NUMERO the check spans every list of the month, so True means the CUIT appears on at
   ''' least one of them.
   ''' </summary>
   Public Shared Function [EXISTE](anio As Int16, mes As Int16, cuit As String) As Boolean
      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
         cnn.Open()
         Using cmm As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LISTA_PAGO_PRESTADORES2 WHERE ANIO = @ANIO AND MES = @MES AND CUIT = @CUIT", cnn)
            cmm.Parameters.AddWithValue("@ANIO", anio)
            cmm.Parameters.AddWithValue("@MES", mes)
            cmm.Parameters.AddWithValue("@CUIT", cuit)
            Return CLng(cmm.ExecuteScalar) > 0
         End Using
      End Using

   End Function
   Public Shared Sub DELETE(anio As Int16, mes As Int16, numero As Int16, cuit As String)
      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
         cnn.Open()
         Using cmm As New SqlClient.SqlCommand("DELETE LISTA_PAGO_PRESTADORES2 WHERE ANIO = @ANIO AND MES = @MES AND NUMERO = @NUMERO AND CUIT = @CUIT", cnn)
            cmm.Parameters.AddWithValue("@ANIO", anio)
            cmm.Parameters.AddWithValue("@MES", mes)
            cmm.Parameters.AddWithValue("@NUMERO", numero)
            cmm.Parameters.AddWithValue("@CUIT", cuit)
            cmm.ExecuteNonQuery()
         End Using
      End Using
   End Sub
   ''' <summary>
   ''' Adds up IMPORTE over all lists of the month for the CUIT. SUM over no rows still returns one
   ''' row holding NULL, which becomes 0D. For example, rows of 100.50 in list 1 and 200 in list 2
   ''' give 300.50.
   ''' </summary>
   Public Shared Function SELECT_SUM(anio As Int16, mes As Int16, cuit As String) As Decimal
      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
         cnn.Open()
         Using cmm As New SqlClient.SqlCommand("SELECT SUM(IMPORTE) FROM LISTA_PAGO_PRESTADORES2 WHERE ANIO = @ANIO AND MES = @MES AND CUIT = @CUIT", cnn)
            cmm.Parameters.AddWithValue("@ANIO", anio)
            cmm.Parameters.AddWithValue("@MES", mes)
            cmm.Parameters.AddWithValue("@CUIT", cuit)
            Dim dr As SqlClient.SqlDataReader
            dr = cmm.ExecuteReader
            dr.Read()
            If Not IsDBNull(dr(0)) Then
               SELECT_SUM = CType(dr(0), Decimal)
            Else
               SELECT_SUM = 0D
            End If
            dr.Close()
         End Using
      End Using
   End Function
   ''' <summary>
   ''' Counts the lines of one list across all CUITs. COUNT(*) yields an int, so the conversion to
   ''' Int32 cannot overflow.
   ''' </summary>
   Public Shared Function [COUNT](anio As Int16, mes As Int16, numero As Int16) As Int32
      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
         cnn.Open()
         Using cmm As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LISTA_PAGO_PRESTADORES2 WHERE ANIO = @ANIO AND MES = @MES AND NUMERO = @NUMERO", cnn)
            cmm.Parameters.AddWithValue("@ANIO", anio)
            cmm.Parameters.AddWithValue("@MES", mes)
            cmm.Parameters.AddWithValue("@NUMERO", numero)
            Return CType(cmm.ExecuteScalar, Int32)
         End Using
      End Using
   End Function
   Public Shared Sub UPDATE_RENGLON(anio As Short, mes As Short, numero As Short, CUIT As String, renglon As Short)
      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         cnn.Open()
         ' The WHERE clause covers the whole key, so at most one row matches; a key that matches
         ' nothing changes nothing.
         Using cmm As New SqlClient.SqlCommand("UPDATE LISTA_PAGO_PRESTADORES2 SET RENGLON = @RENGLON WHERE ANIO = @ANIO AND MES = @MES AND NUMERO = @NUMERO AND CUIT = @CUIT", cnn)
            cmm.Parameters.AddWithValue("@ANIO", anio)
            cmm.Parameters.AddWithValue("@MES", mes)
            cmm.Parameters.AddWithValue("@NUMERO", numero)
            cmm.Parameters.AddWithValue("@CUIT", CUIT)
            cmm.Parameters.AddWithValue("@RENGLON", renglon)
            cmm.ExecuteNonQuery()
         End Using
      End Using
   End Sub

End Class
