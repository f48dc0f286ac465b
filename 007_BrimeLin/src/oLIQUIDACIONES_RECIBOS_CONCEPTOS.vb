' Writes payslip concept rows into LIQUIDACIONES_RECIBOS_CONCEPTOS and reads back sums of their
' MONTO column for one legajo. The insert joins a transaction that the caller owns. Every read
' opens, uses and disposes its own connection from CADENA_CONEXION_SQLSERVER, so reads run outside
' that transaction. Each total filters on a fixed TIPO code: the per-liquidation variants also
' match LIQUIDACION, while the _MENSUAL variants add up every liquidation of the month.
' SELECT_BRUTO combines four monthly totals into one figure by issuing four separate queries.
Imports System
Imports System.Data.SqlClient

Imports Microsoft.VisualBasic
Imports Newtonsoft.Json

Imports Melrilia_Tipos_SM

Public Class oLIQUIDACIONES_RECIBOS_CONCEPTOS


#Region "INSERT"

   ''' <summary>
   ''' Adds one concept row inside the caller's transaction, so it commits or rolls back with the
   ''' rest of that work; the connection is neither opened nor closed here. Nothing checks for an
   ''' existing row first, so a repeated call stores another row unless a table constraint rejects
   ''' it, and every extra row is counted again by the sums below.
   ''' </summary>
   Public Shared Sub INSERT_LIQUIDACIONES_RECIBOS_CONCEPTOS(ByVal trs As SqlClient.SqlTransaction, ByVal anio As Integer, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal legajo As Long, ByVal codigo As Integer, ByVal descripcion As String, ByVal tipo As String, ByVal importe As Decimal, ByVal porcentaje As Decimal, ByVal precio As Decimal, ByVal cantidad As Decimal, ByVal monto As Decimal, ByVal print_porcentaje As Boolean, ByVal print_cantidad As Boolean, ByVal print_precio As Boolean, ByVal tipo_ganancias As Int16, ByVal prorratear_ganancias As Boolean, ByVal calculo_activo As Byte, ByVal calculo_monto As Byte, ByVal calculo_importe As Byte, ByVal calculo_porcentaje As Byte, ByVal calculo_precio As Byte, ByVal calculo_cantidad As Byte, ByVal calculo_valido As Byte)

      Dim cnn As SqlClient.SqlConnection = trs.Connection
      Dim sSQL As String = "INSERT INTO LIQUIDACIONES_RECIBOS_CONCEPTOS (ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, TIPO, IMPORTE, PORCENTAJE, PRECIO, CANTIDAD, MONTO, PRINT_PORCENTAJE, PRINT_PRECIO, PRINT_CANTIDAD, TIPO_GANANCIAS, PRORRATEAR_GANANCIAS, CALCULO_ACTIVO, CALCULO_MONTO, CALCULO_IMPORTE, CALCULO_PORCENTAJE, CALCULO_PRECIO, CALCULO_CANTIDAD, CALCULO_VALIDO) VALUES (@ANIO, @MES, @LIQUIDACION, @LEGAJO, @CODIGO, @DESCRIPCION, @TIPO, @IMPORTE, @PORCENTAJE, @PRECIO, @CANTIDAD, @MONTO, @PRINT_PORCENTAJE, @PRINT_PRECIO, @PRINT_CANTIDAD, @TIPO_GANANCIAS, @PRORRATEAR_GANANCIAS, @CALCULO_ACTIVO, @CALCULO_MONTO, @CALCULO_IMPORTE, @CALCULO_PORCENTAJE, @CALCULO_PRECIO, @CALCULO_CANTIDAD, @CALCULO_VALIDO)"

      ' Giving the command both trs.Connection and trs is what enlists it; SqlCommand refuses to
      ' execute on a connection with a pending local transaction unless that transaction is set on
      ' the command.
      Dim cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)

      ' Parameters are matched by name, so their order need not follow the column list;
      ' print_precio and print_cantidad reach their own columns even though the signature lists
      ' them the other way round.
      cmd.Parameters.AddWithValue("@ANIO", anio)
      cmd.Parameters.AddWithValue("@MES", mes)
      cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
      cmd.Parameters.AddWithValue("@LEGAJO", legajo)
      cmd.Parameters.AddWithValue("@CODIGO", codigo)
      cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
      cmd.Parameters.AddWithValue("@TIPO", tipo)
      cmd.Parameters.AddWithValue("@IMPORTE", importe)
      cmd.Parameters.AddWithValue("@PORCENTAJE", porcentaje)
      cmd.Parameters.AddWithValue("@PRECIO", precio)
      cmd.Parameters.AddWithValue("@CANTIDAD", cantidad)
      cmd.Parameters.AddWithValue("@MONTO", monto)
      cmd.Parameters.AddWithValue("@PRINT_PORCENTAJE", print_porcentaje)
      cmd.Parameters.AddWithValue("@PRINT_PRECIO", print_precio)
      cmd.Parameters.AddWithValue("@PRINT_CANTIDAD", print_cantidad)
      cmd.Parameters.AddWithValue("@TIPO_GANANCIAS", tipo_ganancias)
      cmd.Parameters.AddWithValue("@PRORRATEAR_GANANCIAS", prorratear_ganancias)
      cmd.Parameters.AddWithValue("@CALCULO_ACTIVO", calculo_activo)
      cmd.Parameters.AddWithValue("@CALCULO_MONTO", calculo_monto)
      cmd.Parameters.AddWithValue("@CALCULO_IMPORTE", calculo_importe)
      cmd.Parameters.AddWithValue("@CALCULO_PORCENTAJE", calculo_porcentaje)
      cmd.Parameters.AddWithValue("@CALCULO_PRECIO", calculo_precio)
      cmd.Parameters.AddWithValue("@CALCULO_CANTIDAD", calculo_cantidad)
      cmd.Parameters.AddWithValue("@CALCULO_VALIDO", calculo_valido)

      ' A type, length or key error surfaces as a SqlException; nothing here rolls back, so the
      ' caller's transaction decides what happens to the rest of its work.
      cmd.ExecuteNonQuery()

   End Sub

#End Region


#Region "SELECT"

   ''' <summary>
   ''' Sums MONTO of the TIPO 1 rows for one liquidation of the legajo in that month. ISNULL turns
   ''' the NULL that SUM yields over zero rows into 0, so CDec always receives a number. Example:
   ''' rows of 1500.00 and 250.50 return 1750.50; no rows return 0.
   ''' </summary>
   Public Shared Function SELECT_TOTAL_REMUNERATIVOS(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal legajo As Long) As Decimal

      Dim nReturn As Decimal

      ' A fresh connection rather than any caller transaction; the Using blocks close it even when
      ' the query throws.
      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

         cnn.Open()
         Dim sSQL As String = "
            SELECT 
            ISNULL(SUM(MONTO), 0) 
            FROM LIQUIDACIONES_RECIBOS_CONCEPTOS 
            WHERE 
            ANIO = @ANIO AND 
            MES = @MES AND 
            LIQUIDACION = @LIQUIDACION AND 
            LEGAJO = @LEGAJO AND TIPO = 1"

         Using cmd As New SqlClient.SqlCommand(sSQL, cnn)

            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            nReturn = CDec(cmd.ExecuteScalar)
         End Using

      End Using

      Return nReturn

   End Function


   ''' <summary>
   ''' Same query shape as SELECT_TOTAL_REMUNERATIVOS but over TIPO 2 rows. The sum is returned as
   ''' stored, with no sign change, and any subtraction is left to the caller.
   ''' </summary>
   Public Shared Function SELECT_TOTAL_DESUCENTOS(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal legajo As Long) As Decimal

      Dim nReturn As Decimal

      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

         cnn.Open()
         Dim sSQL As String = "
            SELECT 
            ISNULL(SUM(MONTO), 0) 
            FROM LIQUIDACIONES_RECIBOS_CONCEPTOS 
            WHERE 
            ANIO = @ANIO AND 
            MES = @MES AND 
            LIQUIDACION = @LIQUIDACION AND 
            LEGAJO = @LEGAJO AND TIPO = 2"

         Using cmd As New SqlClient.SqlCommand(sSQL, cnn)

            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            nReturn = CDec(cmd.ExecuteScalar)
         End Using

      End Using

      Return nReturn

   End Function


   ''' <summary>
   ''' TIPO 3 rows of a single liquidation, summed the same way; 0 when none match.
   ''' </summary>
   Public Shared Function SELECT_TOTAL_SAC(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal legajo As Long) As Decimal

      Dim nReturn As Decimal

      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

         cnn.Open()
         Dim sSQL As String = "
            SELECT 
            ISNULL(SUM(MONTO), 0) 
            FROM LIQUIDACIONES_RECIBOS_CONCEPTOS 
            WHERE 
            ANIO = @ANIO AND 
            MES = @MES AND 
            LIQUIDACION = @LIQUIDACION AND 
            LEGAJO = @LEGAJO AND TIPO = 3"

         Using cmd As New SqlClient.SqlCommand(sSQL, cnn)

            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            nReturn = CDec(cmd.ExecuteScalar)
         End Using

      End Using

      Return nReturn

   End Function


   ''' <summary>
   ''' TIPO 4 rows of a single liquidation, summed the same way; 0 when none match.
   ''' </summary>
   Public Shared Function SELECT_TOTAL_NO_REMUNERATIVO(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal legajo As Long) As Decimal

      Dim nReturn As Decimal

      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

         cnn.Open()
         Dim sSQL As String = "
            SELECT 
            ISNULL(SUM(MONTO), 0) 
            FROM LIQUIDACIONES_RECIBOS_CONCEPTOS 
            WHERE 
            ANIO = @ANIO AND 
            MES = @MES AND 
            LIQUIDACION = @LIQUIDACION AND 
            LEGAJO = @LEGAJO AND TIPO = 4"

         Using cmd As New SqlClient.SqlCommand(sSQL, cnn)

            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            nReturn = CDec(cmd.ExecuteScalar)
         End Using

      End Using

      Return nReturn

   End Function


   ''' <summary>
   ''' TIPO 7 rows of a single liquidation. SELECT_BRUTO does not use this total, nor the TIPO 6
   ''' total below.
   ''' </summary>
   Public Shared Function SELECT_TOTAL_RETENCIONES(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal legajo As Long) As Decimal

      Dim nReturn As Decimal

      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

         cnn.Open()
         Dim sSQL As String = "
            SELECT 
            ISNULL(SUM(MONTO), 0) 
            FROM LIQUIDACIONES_RECIBOS_CONCEPTOS 
            WHERE 
            ANIO = @ANIO AND 
            MES = @MES AND 
            LIQUIDACION = @LIQUIDACION AND 
            LEGAJO = @LEGAJO AND TIPO = 7"

         Using cmd As New SqlClient.SqlCommand(sSQL, cnn)

            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            nReturn = CDec(cmd.ExecuteScalar)
         End Using

      End Using

      Return nReturn

   End Function


   ''' <summary>
   ''' TIPO 6 rows of a single liquidation; 0 when none match.
   ''' </summary>
   Public Shared Function SELECT_TOTAL_ASIGNACIONES_FAMILIARES(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal legajo As Long) As Decimal

      Dim nReturn As Decimal

      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

         cnn.Open()
         Dim sSQL As String = "
            SELECT 
            ISNULL(SUM(MONTO), 0) 
            FROM LIQUIDACIONES_RECIBOS_CONCEPTOS 
            WHERE 
            ANIO = @ANIO AND 
            MES = @MES AND 
            LIQUIDACION = @LIQUIDACION AND 
            LEGAJO = @LEGAJO AND TIPO = 6"

         Using cmd As New SqlClient.SqlCommand(sSQL, cnn)

            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            nReturn = CDec(cmd.ExecuteScalar)
         End Using

      End Using

      Return nReturn

   End Function


   ''' <summary>
   ''' Without the LIQUIDACION filter, TIPO 1 rows from every liquidation of the month for the
   ''' legajo are added together. Example: 1000 in liquidation 1 and 300 in liquidation 2 return
   ''' 1300, where SELECT_TOTAL_REMUNERATIVOS would return 1000 or 300.
   ''' </summary>
   Public Shared Function SELECT_TOTAL_REMUNERATIVOS_MENSUAL(ByVal anio As Int16, ByVal mes As Int16, ByVal legajo As Long) As Decimal

      Dim nReturn As Decimal

      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

         cnn.Open()
         Dim sSQL As String = "SELECT ISNULL(SUM(MONTO), 0) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = @ANIO AND MES = @MES AND LEGAJO = @LEGAJO AND TIPO = 1"

         Using cmd As New SqlClient.SqlCommand(sSQL, cnn)

            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            nReturn = CDec(cmd.ExecuteScalar)
         End Using

      End Using

      Return nReturn

   End Function


   ''' <summary>
   ''' TIPO 3 rows across all liquidations of the month; 0 when none.
   ''' </summary>
   Public Shared Function SELECT_TOTAL_SAC_MENSUAL(ByVal anio As Int16, ByVal mes As Int16, ByVal legajo As Long) As Decimal

      Dim nReturn As Decimal

      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

         cnn.Open()
         Dim sSQL As String = "SELECT ISNULL(SUM(MONTO), 0) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = @ANIO AND MES = @MES AND LEGAJO = @LEGAJO AND TIPO = 3"

         Using cmd As New SqlClient.SqlCommand(sSQL, cnn)

            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            nReturn = CDec(cmd.ExecuteScalar)
         End Using

      End Using

      Return nReturn

   End Function


   ''' <summary>
   ''' TIPO 2 rows across all liquidations of the month, returned with their stored sign;
   ''' SELECT_BRUTO is what subtracts this total.
   ''' </summary>
   Public Shared Function SELECT_TOTAL_DESCUENTOS_MENSUAL(ByVal anio As Int16, ByVal mes As Int16, ByVal legajo As Long) As Decimal

      Dim nReturn As Decimal

      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

         cnn.Open()
         Dim sSQL As String = "SELECT ISNULL(SUM(MONTO), 0) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = @ANIO AND MES = @MES AND LEGAJO = @LEGAJO AND TIPO = 2"

         Using cmd As New SqlClient.SqlCommand(sSQL, cnn)

            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            nReturn = CDec(cmd.ExecuteScalar)
         End Using

      End Using

      Return nReturn

   End Function


   ''' <summary>
   ''' TIPO 4 rows across all liquidations of the month; 0 when none.
   ''' </summary>
   Public Shared Function SELECT_TOTAL_NO_REMUNERATIVOS_MENSUAL(ByVal anio As Int16, ByVal mes As Int16, ByVal legajo As Long) As Decimal

      Dim nReturn As Decimal

      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

         cnn.Open()
         Dim sSQL As String = "SELECT ISNULL(SUM(MONTO), 0) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = @ANIO AND MES = @MES AND LEGAJO = @LEGAJO AND TIPO = 4"

         Using cmd As New SqlClient.SqlCommand(sSQL, cnn)

            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            nReturn = CDec(cmd.ExecuteScalar)
         End Using

      End Using

      Return nReturn

   End Function


   ''' <summary>
   ''' Monthly figure equal to the TIPO 1 total minus the TIPO 2 total plus the TIPO 3 and TIPO 4
   ''' totals. Each is fetched by its own query on its own connection, one after another, so rows
   ''' written between the reads can land in some terms and not others. Example: 10000 - 1700 + 5000
   ''' + 800 = 14100. TIPO 6 and TIPO 7 rows never enter it.
   ''' </summary>
   Public Shared Function SELECT_BRUTO(ByVal anio As Int16, ByVal mes As Int16, ByVal legajo As Long) As Decimal

      Return SELECT_TOTAL_REMUNERATIVOS_MENSUAL(anio, mes, legajo) - SELECT_TOTAL_DESCUENTOS_MENSUAL(anio, mes, legajo) + SELECT_TOTAL_SAC_MENSUAL(anio, mes, legajo) + SELECT_TOTAL_NO_REMUNERATIVOS_MENSUAL(anio, mes, legajo)

   End Function


   ''' <summary>
   ''' Sums MONTO for one CODIGO over every liquidation of the month, whatever its TIPO; a code with
   ''' no rows gives 0.
   ''' </summary>
   Public Shared Function SELECT_TOTAL_CONCEPTOS(ByVal anio As Int16, ByVal mes As Int16, ByVal legajo As Long, ByVal codigo As Integer) As Decimal

      Dim nReturn As Decimal

      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

         cnn.Open()
         Dim sSQL As String = "SELECT ISNULL(SUM(MONTO), 0) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = @ANIO AND MES = @MES AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO"

         Using cmd As New SqlClient.SqlCommand(sSQL, cnn)

            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            nReturn = CDec(cmd.ExecuteScalar)
         End Using

      End Using

      Return nReturn

   End Function

#End Region


End Class
