' Reads and writes CONCEPTOS rows and the two per-concept child tables,
' CONCEPTOS_TIPOS_LIQUIDACION and CONCEPTOS_CONVENIOS, all keyed by CODIGO. The insert, update and
' delete methods run every statement on the connection of the SqlTransaction the caller passes. A
' concept and its child rows therefore commit or roll back together, and the caller must open,
' commit or roll back, and dispose that transaction. Child rows are written through
' oCONCEPTOS_TIPOS_LIQUIDACION and oCONCEPTOS_CONVENIOS only after the parent statement has run.
' EXISTE, the SELECT_ readers and the BACKUP_CONCEPTOS1 helpers each open their own short-lived
' connection, so they act outside any caller transaction.
Imports System.Data.SqlClient
Imports Melrilia_Tipos_SM.mTipos

''' <summary>
''' Holds only Shared methods, so callers use it without creating an instance and no state is kept
''' between calls.
''' </summary>
Public Class oCONCEPTOS

   ''' <summary>
   ''' Writes one new concept row, then one CONCEPTOS_TIPOS_LIQUIDACION row per Conceptos2 item and
   ''' one CONCEPTOS_CONVENIOS row per Conceptos3 item, all under trs. A failure at any step raises
   ''' an exception and leaves the earlier statements pending in trs, so the caller's rollback
   ''' undoes the whole concept. Empty collections add no child rows, while a Nothing collection
   ''' makes For Each throw NullReferenceException after the parent row has already been written.
   ''' </summary>
   Public Shared Sub INSERT_CONCEPTOS(ByVal trs As SqlTransaction,
                                      ByVal codigo As Long,
                                      ByVal descripcion As String,
                                      ByVal formula_monto As String,
                                      ByVal formula_incluir As String,
                                      ByVal formula_valida As String,
                                      ByVal mensaje_valida As String,
                                      ByVal formula_importe As String,
                                      ByVal formula_porcentaje As String,
                                      ByVal formula_precio As String,
                                      ByVal formula_cantidad As String,
                                      ByVal tipo As TiposConceptoENUM,
                                      ByVal sac As Boolean,
                                      ByVal tipo_concepto_tc As TiposConceptoTCENUM,
                                      ByVal redondear_monto As Boolean,
                                      ByVal codigo_cuenta As Object,
                                      ByVal desde As String,
                                      ByVal hasta As String,
                                      ByVal print_cantidad As Boolean,
                                      ByVal print_porcentaje As Boolean,
                                      ByVal print_precio As Boolean,
                                      ByVal resolucion As String,
                                      ByVal comentarios As String,
                                      ByVal f_alta As Date,
                                      ByVal tipo_dejos As TiposDejosEnum,
                                      ByVal tipo_sicoss As Short,
                                      ByVal sicoss_tiporem0 As Boolean,
                                      ByVal sicoss_tiporem1 As Boolean,
                                      ByVal sicoss_tiporem2 As Boolean,
                                      ByVal sicoss_tiporem3 As Boolean,
                                      ByVal sicoss_tiporem4 As Boolean,
                                      ByVal sicoss_tiporem5 As Boolean,
                                      ByVal sicoss_tiporem6 As Boolean,
                                      ByVal sicoss_tiporem7 As Boolean,
                                      ByVal sicoss_tiporem8 As Boolean,
                                      ByVal sicoss_tiporem9 As Boolean,
                                      ByVal sicoss_tiporem11 As Boolean,
                                      ByVal tipo_ganancias As TiposConceptoGananciaENUM,
                                      ByVal prorratear_ganancias As Boolean,
                                      ByVal nombre_judicial As String,
                                      ByVal cuenta_judicial As String,
                                      ByVal cbu_judicial As String,
                                      ByVal Conceptos2 As Collection,
                                      ByVal Conceptos3 As Collection)

      ' The column list and the VALUES list must stay in the same order, because SQL Server pairs
      ' them by position. Each @name is then bound by name below, so the order of the AddWithValue
      ' calls does not matter.
      Dim command As New SqlCommand("
      INSERT INTO CONCEPTOS 
      (
      CODIGO, 
      DESCRIPCION, 
      FORMULA_MONTO, 
      FORMULA_INCLUIR, 
      FORMULA_VALIDO, 
      MENSAJE_VALIDO, 
      FORMULA_IMPORTE, 
      FORMULA_PORCENTAJE, 
      FORMULA_PRECIO, 
      FORMULA_CANTIDAD, 
      TIPO, 
      SAC, 
      TIPO_CONCEPTO_TC,
      REDONDEAR_MONTO, 
      CODIGO_CUENTA, 
      DESDE, 
      HASTA, 
      PRINT_CANTIDAD, 
      PRINT_PORCENTAJE, 
      PRINT_PRECIO, 
      RESOLUCION, 
      COMENTARIOS, 
      TIPO_DEJOS, 
      TIPO_SICOSS, 
      SICOSS_TIPOREMT, 
      SICOSS_TIPOREM1, 
      SICOSS_TIPOREM2, 
      SICOSS_TIPOREM3, 
      SICOSS_TIPOREM4, 
      SICOSS_TIPOREM5, 
      SICOSS_TIPOREM6, 
      SICOSS_TIPOREM7, 
      SICOSS_TIPOREM8, 
      SICOSS_TIPOREM9, 
      SICOSS_TIPOREM11, 
      TIPO_GANANCIAS, 
      PRORRATEAR_GANANCIAS, 
      NOMBRE_JUDICIAL,
      CUENTA_JUDICIAL,
      CBU_JUDICIAL, 
      F_ALTA, 
      USUARIO
      ) 
      VALUES 
      (
      @CODIGO, 
      @DESCRIPCION, 
      @FORMULA_MONTO, 
      @FORMULA_INCLUIR, 
      @FORMULA_VALIDO, 
      @MENSAJE_VALIDO, 
      @FORMULA_IMPORTE, 
      @FORMULA_PORCENTAJE, 
      @FORMULA_PRECIO, 
      @FORMULA_CANTIDAD, 
      @TIPO, 
      @SAC, 
      @TIPO_CONCEPTO_TC,
      @REDONDEAR_MONTO, 
      @CODIGO_CUENTA, 
      @DESDE, 
      @HASTA, 
      @PRINT_CANTIDAD, 
      @PRINT_PORCENTAJE, 
      @PRINT_PRECIO, 
      @RESOLUCION,  
      @COMENTARIOS, 
      @TIPO_DEJOS, 
      @TIPO_SICOSS, 
      @SICOSS_TIPOREMT, 
      @SICOSS_TIPOREM1, 
      @SICOSS_TIPOREM2, 
      @SICOSS_TIPOREM3, 
      @SICOSS_TIPOREM4, 
      @SICOSS_TIPOREM5, 
      @SICOSS_TIPOREM6, 
      @SICOSS_TIPOREM7, 
      @SICOSS_TIPOREM8, 
      @SICOSS_TIPOREM9, 
      @SICOSS_TIPOREM11, 
      @TIPO_GANANCIAS, 
      @PRORRATEAR_GANANCIAS, 
      @NOMBRE_JUDICIAL,
      @CUENTA_JUDICIAL,
      @CBU_JUDICIAL, 
      @F_ALTA, 
      @USUARIO)", trs.Connection, trs)

      ' AddWithValue infers each SQL type from the .NET value: Long becomes bigint, Boolean
      ' becomes bit, String becomes nvarchar, and the enum arguments are sent as their underlying
      ' integer. A String left as Nothing counts as not supplied and makes the command fail,
      ' whereas DBNull.Value stores NULL.
      command.Parameters.AddWithValue("@CODIGO", codigo)
      command.Parameters.AddWithValue("@DESCRIPCION", descripcion)
      command.Parameters.AddWithValue("@FORMULA_MONTO", formula_monto)
      command.Parameters.AddWithValue("@FORMULA_INCLUIR", formula_incluir)
      command.Parameters.AddWithValue("@FORMULA_VALIDO", formula_valida)
      command.Parameters.AddWithValue("@MENSAJE_VALIDO", mensaje_valida)
      command.Parameters.AddWithValue("@FORMULA_IMPORTE", formula_importe)
      command.Parameters.AddWithValue("@FORMULA_PORCENTAJE", formula_porcentaje)
      command.Parameters.AddWithValue("@FORMULA_PRECIO", formula_precio)
      command.Parameters.AddWithValue("@FORMULA_CANTIDAD", formula_cantidad)
      command.Parameters.AddWithValue("@TIPO", tipo)
      command.Parameters.AddWithValue("@SAC", sac)
      command.Parameters.AddWithValue("@TIPO_CONCEPTO_TC", tipo_concepto_tc)
      command.Parameters.AddWithValue("@REDONDEAR_MONTO", redondear_monto)
      ' Because codigo_cuenta is an Object, it can carry DBNull.Value to store NULL, and its SQL
      ' type is inferred from whatever value it holds at run time.
      command.Parameters.AddWithValue("@CODIGO_CUENTA", codigo_cuenta)
      command.Parameters.AddWithValue("@DESDE", desde)
      command.Parameters.AddWithValue("@HASTA", hasta)
      command.Parameters.AddWithValue("@PRINT_CANTIDAD", print_cantidad)
      command.Parameters.AddWithValue("@PRINT_PORCENTAJE", print_porcentaje)
      command.Parameters.AddWithValue("@PRINT_PRECIO", print_precio)
      command.Parameters.AddWithValue("@RESOLUCION", resolucion)
      command.Parameters.AddWithValue("@COMENTARIOS", comentarios)
      command.Parameters.AddWithValue("@TIPO_DEJOS", tipo_dejos)
      command.Parameters.AddWithValue("@TIPO_SICOSS", tipo_sicoss)
      ' The SICOSS_TIPOREMT column and parameter take the sicoss_tiporem0 argument. The remaining
      ' flags map by matching digit, for example sicoss_tiporem7 to SICOSS_TIPOREM7.
      command.Parameters.AddWithValue("@SICOSS_TIPOREMT", sicoss_tiporem0)
      command.Parameters.AddWithValue("@SICOSS_TIPOREM1", sicoss_tiporem1)
      command.Parameters.AddWithValue("@SICOSS_TIPOREM2", sicoss_tiporem2)
      command.Parameters.AddWithValue("@SICOSS_TIPOREM3", sicoss_tiporem3)
      command.Parameters.AddWithValue("@SICOSS_TIPOREM4", sicoss_tiporem4)
      command.Parameters.AddWithValue("@SICOSS_TIPOREM5", sicoss_tiporem5)
      command.Parameters.AddWithValue("@SICOSS_TIPOREM6", sicoss_tiporem6)
      command.Parameters.AddWithValue("@SICOSS_TIPOREM7", sicoss_tiporem7)
      command.Parameters.AddWithValue("@SICOSS_TIPOREM8", sicoss_tiporem8)
      command.Parameters.AddWithValue("@SICOSS_TIPOREM9", sicoss_tiporem9)
      command.Parameters.AddWithValue("@SICOSS_TIPOREM11", sicoss_tiporem11)
      command.Parameters.AddWithValue("@TIPO_GANANCIAS", tipo_ganancias)
      command.Parameters.AddWithValue("@PRORRATEAR_GANANCIAS", prorratear_ganancias)
      command.Parameters.AddWithValue("@NOMBRE_JUDICIAL", nombre_judicial)
      command.Parameters.AddWithValue("@CUENTA_JUDICIAL", cuenta_judicial)
      command.Parameters.AddWithValue("@CBU_JUDICIAL", cbu_judicial)
      ' F_ALTA is stamped with the local time of the machine running this code at the moment the
      ' parameters are built.
      command.Parameters.AddWithValue("@F_ALTA", Date.Now)
      ' USUARIO is not a parameter of this method; it binds the value the name USUARIO resolves to
      ' when the command is built.
      command.Parameters.AddWithValue("@USUARIO", USUARIO)

      ' The parent row is inserted first, and the child rows below reuse the same codigo, so they
      ' are written only after this statement succeeds.
      command.ExecuteNonQuery()

      Dim tipo_liq As String
      ' The typed loop variable converts each Collection item to String, and that string is stored
      ' unchanged in the TIPO column. An item that cannot be converted throws
      ' InvalidCastException.
      For Each tipo_liq In Conceptos2
         oCONCEPTOS_TIPOS_LIQUIDACION.INSERT_CONCEPTOS_TIPOS_LIQUIDACION(trs, codigo, tipo_liq)
      Next
      For Each tipo_liq In Conceptos3
         ' Conceptos3 items are parsed as integer convenio codes, for example "12" becomes 12. A
         ' non-numeric item throws FormatException and one outside Integer range throws
         ' OverflowException, leaving the caller's transaction to be rolled back.
         oCONCEPTOS_CONVENIOS.INSERT_CONCEPTOS_CONVENIOS(trs, codigo, Integer.Parse(tipo_liq))
      Next

   End Sub

   ''' <summary>
   ''' Overwrites every column of the concept whose CODIGO equals codigo, then rebuilds its child
   ''' rows by clearing both child tables for that code and refilling them from Conceptos2 and
   ''' Conceptos3. Those collections must therefore hold the complete new set, not only additions.
   ''' If no concept has that code, the UPDATE changes nothing and raises no error, but the child
   ''' tables are still rewritten for the code.
   ''' </summary>
   Public Shared Sub UPDATE_CONCEPTOS(ByVal trs As SqlTransaction,
                                      ByVal codigo As Long,
                                      ByVal descripcion As String,
                                      ByVal formula_monto As String,
                                      ByVal formula_incluir As String,
                                      ByVal formula_valida As String,
                                      ByVal mensaje_valida As String,
                                      ByVal formula_importe As String,
                                      ByVal formula_porcentaje As String,
                                      ByVal formula_precio As String,
                                      ByVal formula_cantidad As String,
                                      ByVal tipo As TiposConceptoENUM,
                                      ByVal sac As Boolean,
                                      ByVal tipo_concepto_tc As TiposConceptoTCENUM,
                                      ByVal redondear_monto As Boolean,
                                      ByVal codigo_cuenta As Object,
                                      ByVal desde As String,
                                      ByVal hasta As String,
                                      ByVal print_cantidad As Boolean,
                                      ByVal print_porcentaje As Boolean,
                                      ByVal print_precio As Boolean,
                                      ByVal resolucion As String,
                                      ByVal comentarios As String,
                                      ByVal f_alta As Date,
                                      ByVal tipo_dejos As TiposDejosEnum,
                                      ByVal tipo_sicoss As TiposConceptoSicossEnum,
                                      ByVal sicoss_tiporem0 As Boolean,
                                      ByVal sicoss_tiporem1 As Boolean,
                                      ByVal sicoss_tiporem2 As Boolean,
                                      ByVal sicoss_tiporem3 As Boolean,
                                      ByVal sicoss_tiporem4 As Boolean,
                                      ByVal sicoss_tiporem5 As Boolean,
                                      ByVal sicoss_tiporem6 As Boolean,
                                      ByVal sicoss_tiporem7 As Boolean,
                                      ByVal sicoss_tiporem8 As Boolean,
                                      ByVal sicoss_tiporem9 As Boolean,
                                      ByVal sicoss_tiporem11 As Boolean,
                                      ByVal tipo_ganancias As TiposConceptoGananciaENUM,
                                      ByVal prorratear_ganancias As Boolean,
                                      ByVal nombre_judicial As String,
                                      ByVal cuenta_judicial As String,
                                      ByVal cbu_judicial As String,
                                      ByVal Conceptos2 As Collection,
                                      ByVal Conceptos3 As Collection
                                      )
      Try

         ' codigo is appended to the statement text rather than bound, and as a Long it renders as
         ' plain digits, for example 1503 gives WHERE CODIGO = 1503. CODIGO itself is never
         ' changed by this statement.
         Dim command As New SqlCommand("
         UPDATE 
         CONCEPTOS SET 
         DESCRIPCION = @DESCRIPCION, 
         FORMULA_MONTO = @FORMULA_MONTO, 
         FORMULA_INCLUIR = @FORMULA_INCLUIR, 
         FORMULA_VALIDO = @FORMULA_VALIDO, 
         MENSAJE_VALIDO = @MENSAJE_VALIDO, 
         FORMULA_IMPORTE = @FORMULA_IMPORTE, 
         FORMULA_PORCENTAJE = @FORMULA_PORCENTAJE, 
         FORMULA_PRECIO = @FORMULA_PRECIO, 
         FORMULA_CANTIDAD = @FORMULA_CANTIDAD, 
         TIPO = @TIPO, 
         SAC = @SAC, 
         TIPO_CONCEPTO_TC = @TIPO_CONCEPTO_TC,
         REDONDEAR_MONTO = @REDONDEAR_MONTO, 
         CODIGO_CUENTA = @CODIGO_CUENTA, 
         DESDE = @DESDE, 
         HASTA = @HASTA, 
         PRINT_CANTIDAD = @PRINT_CANTIDAD, 
         PRINT_PORCENTAJE = @PRINT_PORCENTAJE, 
         PRINT_PRECIO = @PRINT_PRECIO, 
         RESOLUCION = @RESOLUCION,  
         COMENTARIOS = @COMENTARIOS, 
         TIPO_DEJOS = @TIPO_DEJOS, 
         TIPO_SICOSS = @TIPO_SICOSS, 
         SICOSS_TIPOREMT = @SICOSS_TIPOREMT, 
         SICOSS_TIPOREM1 = @SICOSS_TIPOREM1, 
         SICOSS_TIPOREM2 = @SICOSS_TIPOREM2, 
         SICOSS_TIPOREM3 = @SICOSS_TIPOREM3, 
         SICOSS_TIPOREM4 = @SICOSS_TIPOREM4, 
         SICOSS_TIPOREM5 = @SICOSS_TIPOREM5, 
         SICOSS_TIPOREM6 = @SICOSS_TIPOREM6, 
         SICOSS_TIPOREM7 = @SICOSS_TIPOREM7, 
         SICOSS_TIPOREM8 = @SICOSS_TIPOREM8, 
         SICOSS_TIPOREM9 = @SICOSS_TIPOREM9, 
         SICOSS_TIPOREM11 = @SICOSS_TIPOREM11, 
         TIPO_GANANCIAS = @TIPO_GANANCIAS, 
         PRORRATEAR_GANANCIAS = @PRORRATEAR_GANANCIAS, 
         NOMBRE_JUDICIAL = @NOMBRE_JUDICIAL,
         CUENTA_JUDICIAL = @CUENTA_JUDICIAL,
         CBU_JUDICIAL = @CBU_JUDICIAL,
         F_MODI = @F_MODI, 
         USUARIO = @USUARIO 
         WHERE 
         CODIGO = " & codigo, trs.Connection, trs)

         ' Bindings mirror those of INSERT_CONCEPTOS, including the pairing of SICOSS_TIPOREMT
         ' with sicoss_tiporem0. F_MODI takes the place of F_ALTA, so the stored creation stamp is
         ' left untouched.
         command.Parameters.AddWithValue("@DESCRIPCION", descripcion)
         command.Parameters.AddWithValue("@FORMULA_MONTO", formula_monto)
         command.Parameters.AddWithValue("@FORMULA_INCLUIR", formula_incluir)
         command.Parameters.AddWithValue("@FORMULA_VALIDO", formula_valida)
         command.Parameters.AddWithValue("@MENSAJE_VALIDO", mensaje_valida)
         command.Parameters.AddWithValue("@FORMULA_IMPORTE", formula_importe)
         command.Parameters.AddWithValue("@FORMULA_PORCENTAJE", formula_porcentaje)
         command.Parameters.AddWithValue("@FORMULA_PRECIO", formula_precio)
         command.Parameters.AddWithValue("@FORMULA_CANTIDAD", formula_cantidad)
         command.Parameters.AddWithValue("@TIPO", tipo)
         command.Parameters.AddWithValue("@SAC", sac)
         command.Parameters.AddWithValue("@TIPO_CONCEPTO_TC", tipo_concepto_tc)
         command.Parameters.AddWithValue("@REDONDEAR_MONTO", redondear_monto)
         command.Parameters.AddWithValue("@CODIGO_CUENTA", codigo_cuenta)
         command.Parameters.AddWithValue("@DESDE", desde)
         command.Parameters.AddWithValue("@HASTA", hasta)
         command.Parameters.AddWithValue("@PRINT_CANTIDAD", print_cantidad)
         command.Parameters.AddWithValue("@PRINT_PORCENTAJE", print_porcentaje)
         command.Parameters.AddWithValue("@PRINT_PRECIO", print_precio)
         command.Parameters.AddWithValue("@RESOLUCION", resolucion)
         command.Parameters.AddWithValue("@COMENTARIOS", comentarios)
         command.Parameters.AddWithValue("@TIPO_DEJOS", tipo_dejos)
         command.Parameters.AddWithValue("@TIPO_SICOSS", tipo_sicoss)
         command.Parameters.AddWithValue("@SICOSS_TIPOREMT", sicoss_tiporem0)
         command.Parameters.AddWithValue("@SICOSS_TIPOREM1", sicoss_tiporem1)
         command.Parameters.AddWithValue("@SICOSS_TIPOREM2", sicoss_tiporem2)
         command.Parameters.AddWithValue("@SICOSS_TIPOREM3", sicoss_tiporem3)
         command.Parameters.AddWithValue("@SICOSS_TIPOREM4", sicoss_tiporem4)
         command.Parameters.AddWithValue("@SICOSS_TIPOREM5", sicoss_tiporem5)
         command.Parameters.AddWithValue("@SICOSS_TIPOREM6", sicoss_tiporem6)
         command.Parameters.AddWithValue("@SICOSS_TIPOREM7", sicoss_tiporem7)
         command.Parameters.AddWithValue("@SICOSS_TIPOREM8", sicoss_tiporem8)
         command.Parameters.AddWithValue("@SICOSS_TIPOREM9", sicoss_tiporem9)
         command.Parameters.AddWithValue("@SICOSS_TIPOREM11", sicoss_tiporem11)
         command.Parameters.AddWithValue("@TIPO_GANANCIAS", tipo_ganancias)
         command.Parameters.AddWithValue("@PRORRATEAR_GANANCIAS", prorratear_ganancias)
         command.Parameters.AddWithValue("@NOMBRE_JUDICIAL", nombre_judicial)
         command.Parameters.AddWithValue("@CUENTA_JUDICIAL", cuenta_judicial)
         command.Parameters.AddWithValue("@CBU_JUDICIAL", cbu_judicial)
         command.Parameters.AddWithValue("@F_MODI", Date.Now)
         command.Parameters.AddWithValue("@USUARIO", USUARIO)
         command.ExecuteNonQuery()

         ' Deleting before reinserting makes any type dropped from Conceptos2 disappear. Inserting
         ' first would instead collide with or duplicate the rows that were kept.
         Dim command2 As New SqlCommand("DELETE CONCEPTOS_TIPOS_LIQUIDACION WHERE CODIGO = " & codigo, trs.Connection, trs)
         command2.ExecuteNonQuery()

         Dim tipo_liquidacion As String
         For Each tipo_liquidacion In Conceptos2
            oCONCEPTOS_TIPOS_LIQUIDACION.INSERT_CONCEPTOS_TIPOS_LIQUIDACION(trs, codigo, tipo_liquidacion)
         Next

         ' Convenio links are replaced the same way, and each Conceptos3 item is parsed as in
         ' INSERT_CONCEPTOS. A parse failure here happens after the type rows were already
         ' rewritten, so only the caller's rollback restores the old state.
         Dim command3 As New SqlCommand("DELETE CONCEPTOS_CONVENIOS WHERE CODIGO = " & codigo, trs.Connection, trs)
         command3.ExecuteNonQuery()
         For Each tipo_liquidacion In Conceptos3
            oCONCEPTOS_CONVENIOS.INSERT_CONCEPTOS_CONVENIOS(trs, codigo, Integer.Parse(tipo_liquidacion))
         Next

      Catch ex As Exception
         ' Throw without an argument rethrows the same exception with its original stack trace and
         ' leaves the rollback of trs to the caller.
         Throw
      End Try

   End Sub

   ''' <summary>
   ''' Removes the concept row and all of its type and convenio links for codigo in three statements
   ''' on trs, so they commit or roll back as one unit. A code that does not exist removes nothing
   ''' and raises no error.
   ''' </summary>
   Public Shared Sub DELETE_CONCEPTOS(ByVal trs As SqlTransaction, ByVal codigo As Long)


      Using sqlConnection1 As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      sqlConnection1.Open()

      Dim command As New SqlCommand("DELETE FROM CONCEPTOS WHERE CODIGO = " & codigo, trs.Connection, trs)
      command.ExecuteNonQuery()

      Dim command2 As New SqlCommand("DELETE CONCEPTOS_TIPOS_LIQUIDACION WHERE CODIGO = " & codigo, trs.Connection, trs)
      command2.ExecuteNonQuery()

      Dim command3 As New SqlCommand("DELETE CONCEPTOS_CONVENIOS WHERE CODIGO = " & codigo, trs.Connection, trs)
      command3.ExecuteNonQuery()

      sqlConnection1.Close()
      End Using
   End Sub

   ''' <summary>
   ''' Reports whether any CONCEPTOS row has this code by counting matches on a fresh connection,
   ''' outside any caller transaction. For example, one match gives True and zero gives False.
   ''' </summary>
   Public Shared Function EXISTE(ByVal codigo As Integer) As Boolean

      Dim sqlConnection1 As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      Dim command As New SqlCommand("SELECT COUNT(*) FROM CONCEPTOS WHERE CODIGO = " & codigo, sqlConnection1)
      Dim cant As Long
      sqlConnection1.Open()
      ' COUNT(*) always returns a row, so ExecuteScalar yields an integer here even when no
      ' concept matches.
      cant = CLng(command.ExecuteScalar())
      sqlConnection1.Close()
      Return cant > 0

   End Function

   ''' <summary>
   ''' Adds one BACKUP_CONCEPTOS1 row on its own connection, so it is committed at once and
   ''' independently of any concept transaction. FECHA is stamped with the local time of the call.
   ''' </summary>
   Public Shared Sub INSERT_CONCEPTOS_BACKUP1(ByVal registro As Integer, ByVal nombre As String, ByVal comentarios As String)

      Using Cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

         Cn.Open()

         Using Cm As New SqlCommand("INSERT INTO BACKUP_CONCEPTOS1 (REGISTRO, NOMBRE, COMENTARIOS, FECHA) VALUES (@REGISTRO, @NOMBRE, @COMENTARIOS, @FECHA)", Cn)
            Cm.Parameters.AddWithValue("@REGISTRO", registro)
            Cm.Parameters.AddWithValue("@NOMBRE", nombre)
            Cm.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            Cm.Parameters.AddWithValue("@FECHA", Date.Now)
            Cm.ExecuteNonQuery()
         End Using

      End Using

   End Sub

   ''' <summary>
   ''' Removes every BACKUP_CONCEPTOS1 row that carries this REGISTRO value, so several rows stored
   ''' under the same number all go. An unknown number deletes nothing.
   ''' </summary>
   Public Shared Sub DELETE_CONCEPTOS_BACKUP1(ByVal registro As Integer)

      Using Cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

         Cn.Open()

         Using Cm As New SqlCommand("DELETE FROM BACKUP_CONCEPTOS1 WHERE REGISTRO = @REGISTRO", Cn)
            Cm.Parameters.AddWithValue("@REGISTRO", registro)
            Cm.ExecuteNonQuery()
         End Using

      End Using

   End Sub


   ''' <summary>
   ''' Returns the DESCRIPCION for Codigo, read through ExecuteScalar on a fresh connection. When no
   ''' concept matches, ExecuteScalar gives Nothing and CStr passes it through, so the caller
   ''' receives Nothing. A NULL DESCRIPCION arrives as DBNull, and CStr then throws
   ''' InvalidCastException.
   ''' </summary>
   Public Shared Function SELECT_DESCRIPCION(ByVal Codigo As Integer) As String

      Dim descripcion As String

      Using Cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

         Cn.Open()

         Using Cmd As New SqlCommand("SELECT DESCRIPCION FROM CONCEPTOS WHERE CODIGO = " & Codigo, Cn)
            descripcion = CStr(Cmd.ExecuteScalar())
         End Using

      End Using

      Return descripcion

   End Function

   ''' <summary>
   ''' Reads TIPO_DEJOS into a Byte and widens it to Short on return, for example a stored 3 comes
   ''' back as 3. A missing concept makes ExecuteScalar return Nothing, which CByte turns into 0, so
   ''' it looks the same as a stored 0. A stored value above 255 throws OverflowException, and a
   ''' NULL throws InvalidCastException.
   ''' </summary>
   Public Shared Function SELECT_CONCEPTOS_TIPO_DEJOS(ByVal Codigo As Integer) As Short

      Dim Tipo_dejos As Byte

      Using Cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

         Cn.Open()

         Using Cmd As New SqlCommand("SELECT TIPO_DEJOS FROM CONCEPTOS WHERE CODIGO = " & Codigo, Cn)
            Tipo_dejos = CByte(Cmd.ExecuteScalar())
         End Using

      End Using

      Return Tipo_dejos

   End Function

   ''' <summary>
   ''' Performs the same read as SELECT_CONCEPTOS_TIPO_DEJOS, applied to TIPO_SICOSS. The Byte is
   ''' widened to Short, a missing code gives 0, and NULL or a value outside 0 to 255 throws.
   ''' </summary>
   Public Shared Function SELECT_CONCEPTOS_TIPO_SICOSS(ByVal Codigo As Integer) As Short


      Dim Tipo_Sicoss As Byte

      Using Cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

         Cn.Open()

         Using Cmd As New SqlCommand("SELECT TIPO_SICOSS FROM CONCEPTOS WHERE CODIGO = " & Codigo, Cn)
            Tipo_Sicoss = CByte(Cmd.ExecuteScalar())
         End Using

      End Using

      Return Tipo_Sicoss

   End Function

   ''' <summary>
   ''' Reads TIPO as a Byte and casts it onto TiposConceptoENUM. The number is kept unchanged
   ''' whether or not the enum names it, so a missing code yields the enum value 0.
   ''' </summary>
   Public Shared Function SELECT_TIPO(ByVal Codigo As Integer) As TiposConceptoENUM

      Dim tipo As TiposConceptoENUM

      Using Cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

         Cn.Open()

         Using Cmd As New SqlCommand("SELECT TIPO FROM CONCEPTOS WHERE CODIGO = " & Codigo, Cn)
            ' ExecuteScalar returns an Object, so CByte first unboxes and narrows it to a number
            ' before CType turns that number into the enum.
            tipo = CType(CByte(Cmd.ExecuteScalar()), TiposConceptoENUM)
         End Using

      End Using

      Return tipo

   End Function


End Class
