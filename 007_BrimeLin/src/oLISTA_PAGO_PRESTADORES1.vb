' Maintains the header table LISTA_PAGO_PRESTADORES1: creating it, adding and renaming a list,
' flagging it as generated, deleting it together with its detail rows, and reading single fields
' back. Every list is addressed by the (ANIO, MES, NUMERO) triple that forms the primary key.
' CREATE, and DELETE when given a transaction, run inside the caller's transaction; every other
' method opens and disposes its own connection from CADENA_CONEXION_SQLSERVER. A new list starts
' ungenerated with no generation date, and UPDATE_GENERADO is the only method here that later sets
' GENERADO and FECHA_GENERADO.
Imports System
Imports System.Data
Imports System.Data.SqlClient

Imports Microsoft.VisualBasic
Imports Newtonsoft.Json

''' <summary>
''' Header rows of monthly provider payment lists, keyed by (ANIO, MES, NUMERO). Their detail
''' rows sit in LISTA_PAGO_PRESTADORES2 under the same key.
''' </summary>
Public Class oLISTA_PAGO_PRESTADORES1


#Region "CREATE"

   ''' <summary>
   ''' Runs inside the caller's transaction. Nothing checks whether the table already exists, so a
   ''' second run raises a SqlException. FECHA_GENERADO, F_ALTA, FECHA_PAGO and TIPO_PAGO are
   ''' nullable; the other columns must be supplied on every insert.
   ''' </summary>
   Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)

      Dim sSQL As String

      sSQL = "
         CREATE TABLE LISTA_PAGO_PRESTADORES1 (
	      ANIO SMALLINT NOT NULL,
	      MES SMALLINT NOT NULL,
	      NUMERO SMALLINT NOT NULL,
	      DESCRIPCION NVARCHAR(50) NOT NULL,
	      GENERADO bit NOT NULL,
	      FECHA_GENERADO DATETIME NULL,
	      F_ALTA DATETIME NULL,
	      FECHA_PAGO DATETIME NULL,
	      TIPO_PAGO tinyint NULL,
         CONSTRAINT PK_LISTA_PAGO_PRESTADORES1 PRIMARY KEY CLUSTERED 
         (
	         ANIO ASC,
	         MES ASC,
	         NUMERO ASC
         ))
         "

      Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)

         cmd.ExecuteNonQuery()
      End Using

   End Sub


#End Region


#Region "INSERT"

   ''' <summary>
   ''' A new list gets GENERADO False, FECHA_GENERADO NULL and F_ALTA from the local clock, while
   ''' FECHA_PAGO and TIPO_PAGO stay NULL. descripcion must fit NVARCHAR(50) and be non-null.
   ''' Reusing an existing triple violates the primary key and throws; EXISTE reports whether a
   ''' triple is taken.
   ''' </summary>
   Public Shared Sub INSERT(ByVal anio As Int16, ByVal mes As Int16, ByVal numero As Int16, ByVal descripcion As String)

      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

         cnn.Open()
         Dim sSQL As String = "INSERT INTO LISTA_PAGO_PRESTADORES1 (ANIO, MES, NUMERO, DESCRIPCION, GENERADO, FECHA_GENERADO, F_ALTA) VALUES (@ANIO, @MES, @NUMERO, @DESCRIPCION, @GENERADO, @FECHA_GENERADO, @F_ALTA)"

         Using cmd As New SqlClient.SqlCommand(sSQL, cnn)

            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@NUMERO", numero)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.Parameters.AddWithValue("@GENERADO", False)
            cmd.Parameters.AddWithValue("@FECHA_GENERADO", DBNull.Value)
            cmd.Parameters.AddWithValue("@F_ALTA", System.DateTime.Now)

            cmd.ExecuteNonQuery()
         End Using

      End Using

   End Sub

#End Region


#Region "UPDATE"

   ''' <summary>
   ''' Changes only DESCRIPCION; GENERADO and the dates are left as they are. A triple that matches
   ''' no row updates nothing and raises no error.
   ''' </summary>
   Public Shared Sub UPDATE(ByVal anio As Int16, ByVal mes As Int16, ByVal numero As Int16, ByVal descripcion As String)

      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

         cnn.Open()
         Dim sSQL As String = "UPDATE LISTA_PAGO_PRESTADORES1 SET DESCRIPCION = @DESCRIPCION WHERE ANIO = @ANIO AND MES = @MES AND NUMERO = @NUMERO"

         Using cmd As New SqlClient.SqlCommand(sSQL, cnn)

            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@NUMERO", numero)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)

            cmd.ExecuteNonQuery()
         End Using

      End Using

   End Sub


   ''' <summary>
   ''' Writes the given GENERADO value and stamps FECHA_GENERADO with the current local time either
   ''' way, so a call with False still records a date.
   ''' </summary>
   Public Shared Sub UPDATE_GENERADO(ByVal anio As Int16, ByVal mes As Int16, ByVal numero As Int16, ByVal generado As Boolean)


      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

         cnn.Open()
         Dim sSQL As String = "
         UPDATE 
         LISTA_PAGO_PRESTADORES1 
         SET 
         GENERADO = @GENERADO, 
         FECHA_GENERADO = @FECHA_GENERADO 
         WHERE 
         ANIO = @ANIO AND 
         MES = @MES AND 
         NUMERO = @NUMERO"

         Using cmd As New SqlClient.SqlCommand(sSQL, cnn)

            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@NUMERO", numero)
            cmd.Parameters.AddWithValue("@GENERADO", generado)
            cmd.Parameters.AddWithValue("@FECHA_GENERADO", System.DateTime.Now)

            cmd.ExecuteNonQuery()
         End Using

      End Using

   End Sub


#End Region


#Region "DELETE"

   ''' <summary>
   ''' Removes the header first, then its LISTA_PAGO_PRESTADORES2 rows with the same key. With trs
   ''' both run inside that transaction; with Nothing each statement completes on its own, so if the
   ''' second one fails the header is already gone.
   ''' </summary>
   Public Shared Sub DELETE(ByVal trs As SqlClient.SqlTransaction, ByVal anio As Int16, ByVal mes As Int16, ByVal numero As Int16)

      ' A connection of its own is created only when trs is Nothing. With a transaction the Using
      ' holds Nothing, which VB accepts, and the caller's connection stays open for it to commit
      ' or roll back.
      Using cnnPropia As SqlClient.SqlConnection = If(trs Is Nothing, New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue)), Nothing)

         If trs Is Nothing Then cnnPropia.Open()
         Dim cnn As SqlClient.SqlConnection = If(trs Is Nothing, cnnPropia, trs.Connection)
         Dim sSQL As String = "DELETE LISTA_PAGO_PRESTADORES1 WHERE ANIO = @ANIO AND MES = @MES AND NUMERO = @NUMERO"

         ' The same trs, possibly Nothing, goes to both commands so they share one connection and,
         ' when given, one transaction.
         Using cmd As New SqlClient.SqlCommand(sSQL, cnn, trs)

            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@NUMERO", numero)

            cmd.ExecuteNonQuery()
         End Using

         ' The detail delete reuses the same key values. A list that never had detail rows simply
         ' removes zero rows here.
         sSQL = "DELETE LISTA_PAGO_PRESTADORES2 WHERE ANIO = @ANIO AND MES = @MES AND NUMERO = @NUMERO"

         Using cmd As New SqlClient.SqlCommand(sSQL, cnn, trs)

            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@NUMERO", numero)

            cmd.ExecuteNonQuery()
         End Using

      End Using

   End Sub


#End Region

#Region "SELECT"

   ''' <summary>
   ''' COUNT(*) always returns one row, so the scalar is never empty; because the triple is the
   ''' primary key, the count is 0 or 1.
   ''' </summary>
   Public Shared Function EXISTE(ByVal anio As Int16, ByVal mes As Int16, ByVal numero As Int16) As Boolean

      Dim bReturn As Boolean

      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

         cnn.Open()
         Dim sSQL As String = "SELECT COUNT(*) FROM LISTA_PAGO_PRESTADORES1 WHERE ANIO = @ANIO AND MES = @MES AND NUMERO = @NUMERO"

         Using cmd As New SqlClient.SqlCommand(sSQL, cnn)

            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@NUMERO", numero)
            bReturn = CLng(cmd.ExecuteScalar) > 0
         End Using

      End Using

      Return bReturn

   End Function


   ''' <summary>
   ''' With no matching row ExecuteScalar returns Nothing, which CBool turns into False, the same
   ''' answer as an existing ungenerated list; EXISTE tells the two cases apart.
   ''' </summary>
   Public Shared Function SELECT_GENERADO1(ByVal anio As Int16, ByVal mes As Int16, ByVal numero As Int16) As Boolean

      Dim bReturn As Boolean

      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

         cnn.Open()
         Dim sSQL As String = "SELECT GENERADO FROM LISTA_PAGO_PRESTADORES1 WHERE ANIO = @ANIO AND MES = @MES AND NUMERO = @NUMERO"

         Using cmd As New SqlClient.SqlCommand(sSQL, cnn)

            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@NUMERO", numero)
            bReturn = CBool(cmd.ExecuteScalar)
         End Using

      End Using

      Return bReturn

   End Function


   ''' <summary>
   ''' FECHA_GENERADO stays NULL until UPDATE_GENERADO runs, and CDate throws InvalidCastException
   ''' on DBNull. A missing row instead yields Nothing, which converts to the default DateTime.
   ''' </summary>
   Public Shared Function SELECT_FECHA_GENERADO(ByVal anio As Int16, ByVal mes As Int16, ByVal numero As Int16) As DateTime

      Dim dReturn As DateTime

      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

         cnn.Open()
         Dim sSQL As String = "SELECT FECHA_GENERADO FROM LISTA_PAGO_PRESTADORES1 WHERE ANIO = @ANIO AND MES = @MES AND NUMERO = @NUMERO"

         Using cmd As New SqlClient.SqlCommand(sSQL, cnn)

            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@NUMERO", numero)
            dReturn = CDate(cmd.ExecuteScalar)
         End Using

      End Using

      Return dReturn

   End Function


   ''' <summary>
   ''' No method in this class writes FECHA_PAGO, so for lists created through INSERT the value is
   ''' NULL and CDate throws. A missing row gives the default DateTime.
   ''' </summary>
   Public Shared Function SELECT_FECHA_PAGO(ByVal anio As Int16, ByVal mes As Int16, ByVal numero As Int16) As DateTime

      Dim dReturn As DateTime

      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

         cnn.Open()
         Dim sSQL As String = "SELECT FECHA_PAGO FROM LISTA_PAGO_PRESTADORES1 WHERE ANIO = @ANIO AND MES = @MES AND NUMERO = @NUMERO"

         Using cmd As New SqlClient.SqlCommand(sSQL, cnn)

            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@NUMERO", numero)
            dReturn = CDate(cmd.ExecuteScalar)
         End Using

      End Using

      Return dReturn

   End Function


   ''' <summary>
   ''' MAX over zero rows still returns one row holding NULL, which maps to 0, so adding one gives 1
   ''' for the first list of a month. Example: lists 1, 2 and 5 return 5. Reading the maximum and
   ''' inserting the next number are separate steps on separate connections.
   ''' </summary>
   Public Shared Function SELECT_ULTIMO_NUMERO_LISTA(ByVal anio As Int16, ByVal mes As Int16) As Int16

      Dim inReturn As Int16 = 0

      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

         cnn.Open()
         Dim sSQL As String = "SELECT MAX(NUMERO) FROM LISTA_PAGO_PRESTADORES1 WHERE ANIO = @ANIO AND MES = @MES"

         Using cmd As New SqlClient.SqlCommand(sSQL, cnn)

            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)

            Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader

            dr.Read()

            If Not IsDBNull(dr(0)) Then
               inReturn = CShort(dr(0))
            Else
               inReturn = 0
            End If

            dr.Close()

         End Using

      End Using

      Return inReturn

   End Function


   ''' <summary>
   ''' Counts rows of LIQUIDACIONES_CR_MACRO2, not of this class's table, for the given triple; 0
   ''' when none match.
   ''' </summary>
   Public Shared Function COUNT(ByVal anio As Int16, ByVal mes As Int16, ByVal numero As Int16) As Integer

      Dim iReturn As Integer

      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

         cnn.Open()
         Dim sSQL As String = "SELECT COUNT(*) FROM LIQUIDACIONES_CR_MACRO2 WHERE ANIO = @ANIO AND MES = @MES AND NUMERO = @NUMERO"

         Using cmd As New SqlClient.SqlCommand(sSQL, cnn)

            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@NUMERO", numero)
            iReturn = CInt(cmd.ExecuteScalar)
         End Using

      End Using

      Return iReturn

   End Function


#End Region


End Class
