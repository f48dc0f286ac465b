' Creates, seeds and queries small SQL Server lookup tables that pair a numeric code with a
' description, and maintains the situaciones de revista, functions and areas tables. Schema and
' seed methods run on a caller's SqlTransaction, binding every command to trs.Connection and trs
' so all statements commit or roll back together. A caller must run CREATE before INICIALIZA; the
' receipt-format and deduction-table CREATE methods call their own seed step. Lookup and
' maintenance methods instead open a fresh connection per call from
' CADENA_CONEXION_SQLSERVER(Integer.MinValue) and dispose it on return, so they never take part in
' a caller's transaction.
Imports System.Data.SqlClient
Imports Melrilia_Tipos_SM

Public Class oTIPOS_FORMATO_RECIBOS
  ''' <summary>
  ''' Builds the table and then seeds it through INICIALIZA on the same transaction, so a rollback
  ''' removes both the table and its rows.
  ''' </summary>
  Public Shared Sub [CREATE](trs As SqlTransaction)
    Dim sql = "CREATE TABLE TIPOS_FORMATO_RECIBO (CODIGO INTEGER NOT NULL, DESCRIPCION NVARCHAR(255), CONSTRAINT PK_TIPOS_FORMATO_RECIBO PRIMARY KEY (CODIGO))"
    Using cmd = New SqlCommand(sql, trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using
    INICIALIZA(trs)
  End Sub
  ''' <summary>
  ''' The enum value goes straight to AddWithValue, so the parameter is typed from the enum's
  ''' underlying numeric type; a code already present violates the primary key and the SqlException
  ''' propagates to the caller's transaction.
  ''' </summary>
  Public Shared Sub [INSERT](ByVal trs As SqlTransaction, ByVal tipo As mTipos.TiposFormatoRecibo, ByVal descripcion As String)
    Using cmd = New SqlCommand("INSERT INTO TIPOS_FORMATO_RECIBO (CODIGO, DESCRIPCION) VALUES (@CODIGO, @DESCRIPCION)", trs.Connection, trs)
      cmd.Parameters.AddWithValue("@CODIGO", tipo)
      cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
      cmd.ExecuteNonQuery()
    End Using
  End Sub
  ''' <summary>
  ''' Runs on its own connection. The result of dr.Read() is not checked, so when no row matches,
  ''' dr(0) throws InvalidOperationException; a NULL DESCRIPCION comes back through
  ''' DBNull.ToString().
  ''' </summary>
  Public Shared Function SELECT_DESCRIPCION(tipo As mTipos.TiposFormatoRecibo) As String
    Using cn = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cn.Open()
      Using cmd = New SqlCommand("SELECT DESCRIPCION FROM TIPOS_FORMATO_RECIBO WHERE CODIGO = @CODIGO", cn)
        cmd.Parameters.AddWithValue("@CODIGO", tipo)
        Dim dr = cmd.ExecuteReader()
        dr.Read()
        SELECT_DESCRIPCION = dr(0).ToString()
        dr.Close()
      End Using
    End Using
  End Function
  Public Shared Sub INICIALIZA(trs As SqlTransaction)
    Using cn = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cn.Open()
      ' Clears every row first, on trs, so INICIALIZA can be rerun on an already seeded table
      ' without duplicate-key failures.
      Using cmd = New SqlCommand("DELETE TIPOS_FORMATO_RECIBO", trs.Connection, trs)
        cmd.ExecuteNonQuery()
      End Using
    End Using
    ' Seven fixed formats whose codes come from mTipos.TiposFormatoRecibo, so the stored codes are
    ' exactly the enum members passed here.
    INSERT(trs, mTipos.TiposFormatoRecibo.hojaA4Vertical, "A4: ORIGINAL Y COPIA EN HOJAS SEPARADAS VERTICAL (ARIAL NARROW 8)")
    INSERT(trs, mTipos.TiposFormatoRecibo.oficioApaisadoArialNarrow8, "OFICIO: APAISADO (ARIAL NARROW 8)")
    INSERT(trs, mTipos.TiposFormatoRecibo.oficioApaisadoArialNarrow7, "OFICIO: APAISADO (ARIAL NARROW 7)")
    INSERT(trs, mTipos.TiposFormatoRecibo.oficioApaisadoArialNarrow7PIL, "OFICIO: PIL (ARIAL NARROW 7)")
    INSERT(trs, mTipos.TiposFormatoRecibo.oficioApaisadoCalibri7SinFuncion, "OFICIO: APAISADO CALIBRI 7 SIN FUNCION")
    INSERT(trs, mTipos.TiposFormatoRecibo.oficioVerticalCalibri8, "OFICIO: CALIBRI 8 SIN CAMPO FUNCION VERTICAL")
    INSERT(trs, mTipos.TiposFormatoRecibo.a4ApaisadoCalibri8, "A4: APAISADO CALIBRI 8")
  End Sub
End Class
Public Class oTIPOS_MES
  ''' <summary>
  ''' Only builds the table; unlike the receipt-format class, seeding needs a separate call to
  ''' INICIALIZA.
  ''' </summary>
  Public Shared Sub [CREATE](trs As SqlTransaction)
    Dim sql = "CREATE TABLE TIPOS_MES (TIPO TINYINT NOT NULL, DESCRIPCION NVARCHAR(12), CONSTRAINT TIPOS_MESPrimaryKey PRIMARY KEY (TIPO))"
    Using cmd = New SqlCommand(sql, trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using
  End Sub
  ''' <summary>
  ''' TIPO is TINYINT and the parameter is Byte, so every value a caller can pass fits the column's
  ''' 0 to 255 range.
  ''' </summary>
  Public Shared Sub [INSERT](ByVal trs As SqlTransaction, tipo As Byte, descripcion As String)
    Using cmd = New SqlCommand("INSERT INTO TIPOS_MES (TIPO, DESCRIPCION) VALUES (@TIPO, @DESCRIPCION)", trs.Connection, trs)
      cmd.Parameters.AddWithValue("@TIPO", tipo)
      cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
      cmd.ExecuteNonQuery()
    End Using
  End Sub
  ''' <summary>
  ''' Same unchecked dr.Read() as the receipt-format lookup: an unknown month code throws instead of
  ''' returning a value.
  ''' </summary>
  Public Shared Function SELECT_DESCRIPCION(tipo As Byte) As String
    Using cn = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cn.Open()
      Using cmd = New SqlCommand("SELECT DESCRIPCION FROM TIPOS_MES WHERE TIPO = @TIPO", cn)
        cmd.Parameters.AddWithValue("@TIPO", tipo)
        Dim dr = cmd.ExecuteReader()
        dr.Read()
        SELECT_DESCRIPCION = dr(0).ToString()
        dr.Close()
      End Using
    End Using
  End Function
  ''' <summary>
  ''' Inserts months 1 (Enero) through 12 (Diciembre) without clearing the table, so a second call
  ''' on a seeded table fails at the first row on the TIPOS_MES primary key.
  ''' </summary>
  Public Shared Sub INICIALIZA(trs As SqlTransaction)
    INSERT(trs, 1, "Enero")
    INSERT(trs, 2, "Febrero")
    INSERT(trs, 3, "Marzo")
    INSERT(trs, 4, "Abril")
    INSERT(trs, 5, "Mayo")
    INSERT(trs, 6, "Junio")
    INSERT(trs, 7, "Julio")
    INSERT(trs, 8, "Agosto")
    INSERT(trs, 9, "Septiembre")
    INSERT(trs, 10, "Octubre")
    INSERT(trs, 11, "Noviembre")
    INSERT(trs, 12, "Diciembre")
  End Sub
End Class
Public Class oTIPOS_CONCEPTO_SICOSS
  ''' <summary>
  ''' Only builds the table; INICIALIZA must be called afterwards to fill it.
  ''' </summary>
  Public Shared Sub [CREATE_TIPOS_CONCEPTO_SICOSS](trs As SqlTransaction)
    Dim sql = "CREATE TABLE TIPOS_CONCEPTO_SICOSS (TIPO TINYINT NOT NULL, DESCRIPCION NVARCHAR(50), CONSTRAINT PK_TIPOS_CONCEPTO_SICOSS PRIMARY KEY (TIPO))"
    Using cmd = New SqlCommand(sql, trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using
  End Sub
  ''' <summary>
  ''' tipo is Int16 while the column is TINYINT; SQL Server converts on insert, and a value outside
  ''' 0 to 255, such as 300, fails with an arithmetic overflow error.
  ''' </summary>
  Public Shared Sub [INSERT](ByVal trs As SqlTransaction, tipo As Int16, descripcion As String)
    Using cmd = New SqlCommand("INSERT INTO TIPOS_CONCEPTO_SICOSS (TIPO, DESCRIPCION) VALUES (@TIPO, @DESCRIPCION)", trs.Connection, trs)
      cmd.Parameters.AddWithValue("@TIPO", tipo)
      cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
      cmd.ExecuteNonQuery()
    End Using
  End Sub
  ''' <summary>
  ''' Reads on its own connection; a code with no row makes dr(0) throw because Read's result is
  ''' ignored.
  ''' </summary>
  Public Shared Function SELECT_DESCRIPCION(tipo As Byte) As String
    Using cn = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cn.Open()
      Using cmd = New SqlCommand("SELECT DESCRIPCION FROM TIPOS_CONCEPTO_SICOSS WHERE TIPO = @TIPO", cn)
        cmd.Parameters.AddWithValue("@TIPO", tipo)
        Dim dr = cmd.ExecuteReader()
        dr.Read()
        SELECT_DESCRIPCION = dr(0).ToString()
        dr.Close()
      End Using
    End Using
  End Function
  Public Shared Sub INICIALIZA(trs As SqlTransaction)
    Using cn = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cn.Open()
      ' Deletes all rows on trs before reseeding, which keeps repeated runs free of duplicate
      ' keys.
      Using cmd = New SqlCommand("DELETE TIPOS_CONCEPTO_SICOSS", trs.Connection, trs)
        cmd.ExecuteNonQuery()
      End Using
    End Using
    ' Codes are not contiguous: 0, then 3 through 31, so 1 and 2 have no row and looking them up
    ' throws.
    INSERT(trs, 0, "OTROS")
    INSERT(trs, 3, "NO REMUNERATIVO")
    INSERT(trs, 4, "APORTE VOLUNTARIO SEGURIDAD SOCIAL")
    INSERT(trs, 5, "EXCEDENTE SEGURIDAD SOCIAL")
    INSERT(trs, 6, "ASIGNACION FAMILIAR PAGADA")
    INSERT(trs, 7, "EXCEDENTE APORTE OBRA SOCIAL")
    INSERT(trs, 8, "CONTRIBUCION ADICIONAL OBRA SOCIAL")
    INSERT(trs, 9, "APORTE ADIC. OB. SOC. (art. 8* - Dcto. 492/95)")
    INSERT(trs, 10, "SUELDOS (Resolución 1288/02)")
    INSERT(trs, 11, "SAC (Resolución 1288/02)")
    INSERT(trs, 12, "HORAS EXTRAS (Resolución 1288/02)")
    INSERT(trs, 13, "ZONA DESFAVORABLE (Resolución 1288/02)")
    INSERT(trs, 14, "VACACIONES (Resolución 1288/02)")
    INSERT(trs, 15, "ART (Importe fijo)")
    INSERT(trs, 16, "ART (Porcentaje sobre masa salarial)")
    INSERT(trs, 17, "ADICIONALES (Resolución 1288/02)")
    INSERT(trs, 18, "PREMIOS (Resolución 1288/02)")
    INSERT(trs, 19, "PORCENTAJE ADICIONAL SEGURIDAD SOCIAL")
    INSERT(trs, 20, "MATERNIDAD")
    INSERT(trs, 21, "SEGURO COLECTIVO DE VIDA OBLIGATORIO")
    INSERT(trs, 22, "INDEMNIZACION (no imponible)")
    INSERT(trs, 23, "OTROS NO IMPONIBLES (no imponible)")
    INSERT(trs, 24, "DETRACCION LEY 27.430")
    INSERT(trs, 25, "BASE CALC. DIF. APORTE OS")
    INSERT(trs, 26, "BASE CALC. DIF. CONT. OS")
    INSERT(trs, 27, "BASE CALCULO DIF. LRT")
    INSERT(trs, 28, "BASE CALCULO DIF. AP. SEG. SOC.")
    INSERT(trs, 29, "BASE CALCULO DIF. CONT.. SEG. SOC.")
    INSERT(trs, 30, "RET.SEG.SOCIAL NO IFNORMADA (YERBA Y SIMILARES)")
    INSERT(trs, 31, "INCREMENTO SALARIAL")
  End Sub
End Class
''' <summary>
''' Tipos de tabla de deducción de la tabla de ganancias
''' </summary>
Public Module mTIPOS_TABLA_DEDUCCION_GANANCIAS
  ''' <summary>
  ''' DESDE is nullable so that a row can have no starting value; the table is seeded in the same
  ''' transaction right after creation.
  ''' </summary>
  Public Sub [CREATE_TIPOS_TABLA_DEDUCCION_GANANCIAS](trs As SqlTransaction)
    Dim sql = "CREATE TABLE TIPOS_TABLA_DEDUCCION_GANANCIAS " &
      "(TIPO SMALLINT NOT NULL, " &
      "DESCRIPCION NVARCHAR(255), " &
      "DESDE SMALLINT, " &
      "CONSTRAINT PK_TIPOS_TABLA_DEDUCCION_GANANCIAS_MES PRIMARY KEY (TIPO))"
    Using cmd = New SqlCommand(sql, trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using
    INICIALIZA_TIPOS_TABLA_DEDUCCION_GANANCIAS(trs)
  End Sub
  Public Sub [INSERT_TIPOS_TABLA_DEDUCCION_GANANCIAS](trs As SqlTransaction, tipo As Short, descripcion As String, desde As Short)
    Using cmd = New SqlCommand("INSERT INTO TIPOS_TABLA_DEDUCCION_GANANCIAS (TIPO, DESCRIPCION, DESDE) VALUES (@TIPO, @DESCRIPCION, @DESDE)", trs.Connection, trs)
      cmd.Parameters.AddWithValue("@TIPO", tipo)
      cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
      ' Short.MinValue is the sentinel for no DESDE and is written as DBNull, so the column stores
      ' NULL; any other value, such as 2013, is stored as given, which means Short.MinValue itself
      ' can never be stored.
      If desde <> Short.MinValue Then
        cmd.Parameters.AddWithValue("@DESDE", desde)
      Else
        cmd.Parameters.AddWithValue("@DESDE", DBNull.Value)
      End If
      cmd.ExecuteNonQuery()
    End Using
  End Sub
  ''' <summary>
  ''' Takes a Byte while TIPO is SMALLINT, so only codes 0 to 255 can be looked up; a missing code
  ''' throws at dr(0) as in the other lookups.
  ''' </summary>
  Public Function [SELECT_TIPOS_TABLA_DEDUCCION_GANANCIAS](tipo As Byte) As String
    Using cn = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cn.Open()
      Using cmd = New SqlCommand("SELECT DESCRIPCION FROM TIPOS_TABLA_DEDUCCION_GANANCIAS WHERE TIPO = @TIPO", cn)
        cmd.Parameters.AddWithValue("@TIPO", tipo)
        Dim dr = cmd.ExecuteReader()
        dr.Read()
        SELECT_TIPOS_TABLA_DEDUCCION_GANANCIAS = dr(0).ToString()
        dr.Close()
      End Using
    End Using
  End Function
  Public Sub [INICIALIZA_TIPOS_TABLA_DEDUCCION_GANANCIAS](trs As SqlTransaction)
    ' Row 1 passes Short.MinValue and therefore gets a NULL DESDE; rows 2 to 8 carry 2013 or 2015.
    ' No DELETE precedes these inserts, so this only runs cleanly on an empty table, as it is
    ' right after CREATE.
    INSERT_TIPOS_TABLA_DEDUCCION_GANANCIAS(trs, 1, "Tabla sin incremento en deducciones", Short.MinValue)
    INSERT_TIPOS_TABLA_DEDUCCION_GANANCIAS(trs, 2, "Decreto 1242 y RG 3525 con 20% de incremento aplicado hasta mayo de 2015", 2013)
    INSERT_TIPOS_TABLA_DEDUCCION_GANANCIAS(trs, 3, "RG 3770 bruto entre $ 15.000 y $ 18.000", 2015)
    INSERT_TIPOS_TABLA_DEDUCCION_GANANCIAS(trs, 4, "RG 3770 bruto superior a $ 18.000 y hasta $21.000", 2015)
    INSERT_TIPOS_TABLA_DEDUCCION_GANANCIAS(trs, 5, "RG 3770 bruto superior a $ 21.000 y hasta $22.000", 2015)
    INSERT_TIPOS_TABLA_DEDUCCION_GANANCIAS(trs, 6, "RG 3770 bruto superior a $ 22.000 y hasta $23.000", 2015)
    INSERT_TIPOS_TABLA_DEDUCCION_GANANCIAS(trs, 7, "RG 3770 bruto superior a $ 23.000 y hasta $24.000", 2015)
    INSERT_TIPOS_TABLA_DEDUCCION_GANANCIAS(trs, 8, "RG 3770 bruto superior a $ 24.000 y hasta $25.000", 2015)
  End Sub
End Module
Public Class oSITUACIONES_REVISTA
  ''' <summary>
  ''' Each method in this class opens its own connection and runs one statement with no transaction,
  ''' so an EXISTE check followed by INSERT runs as two separate statements. Deleting a code that
  ''' has no row affects zero rows and raises no error.
  ''' </summary>
  Public Shared Sub [DELETE_SITUACIONES_REVISTA](codigo As Short)
    Using cn = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cn.Open()
      Using cmd = New SqlCommand("DELETE FROM SITUACIONES_REVISTA WHERE CODIGO = @CODIGO", cn)
        cmd.Parameters.AddWithValue("@CODIGO", codigo)
        cmd.ExecuteNonQuery()
      End Using
    End Using
  End Sub
  Public Shared Sub [INSERT_SITUACIONES_REVISTA](codigo As Short, descripcion As String)
    Using cn = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cn.Open()
      Using cmd = New SqlCommand("INSERT INTO SITUACIONES_REVISTA (CODIGO, DESCRIPCION) VALUES (@CODIGO, @DESCRIPCION)", cn)
        cmd.Parameters.AddWithValue("@CODIGO", codigo)
        cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
        cmd.ExecuteNonQuery()
      End Using
    End Using
  End Sub
  ''' <summary>
  ''' Updating a code that has no row changes nothing and raises no error; use
  ''' EXISTE_SITUACIONES_REVISTA to tell the cases apart.
  ''' </summary>
  Public Shared Sub [UPDATE_SITUACIONES_REVISTA](codigo As Short, descripcion As String)
    Using cn = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cn.Open()
      Using cmd = New SqlCommand("UPDATE SITUACIONES_REVISTA SET DESCRIPCION = @DESCRIPCION WHERE CODIGO = @CODIGO", cn)
        cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
        cmd.Parameters.AddWithValue("@CODIGO", codigo)
        cmd.ExecuteNonQuery()
      End Using
    End Using
  End Sub
  Public Shared Function [EXISTE_SITUACIONES_REVISTA](codigo As Short) As Boolean
    Using cn = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cn.Open()
      Using cmd = New SqlCommand("SELECT COUNT(*) FROM SITUACIONES_REVISTA WHERE CODIGO = @CODIGO", cn)
        cmd.Parameters.AddWithValue("@CODIGO", codigo)
        ' COUNT(*) comes back as an Integer boxed in Object; CLng widens it, and any count above
        ' zero means the code exists.
        Dim n = CLng(cmd.ExecuteScalar())
        EXISTE_SITUACIONES_REVISTA = n > 0
      End Using
    End Using
  End Function
  Public Shared Function [SELECT_SITUACIONES_REVISTA_DESCRIPCION](codigo As Short) As String
    Using cn = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cn.Open()
      Using cmd = New SqlCommand("SELECT DESCRIPCION FROM SITUACIONES_REVISTA WHERE CODIGO = @CODIGO", cn)
        cmd.Parameters.AddWithValue("@CODIGO", codigo)
        ' ExecuteScalar returns Nothing when no row matches, so .ToString throws
        ' NullReferenceException; check existence first when the code may be absent.
        SELECT_SITUACIONES_REVISTA_DESCRIPCION = cmd.ExecuteScalar().ToString
      End Using
    End Using
  End Function
  Public Shared Function [SELECT_ALL]() As DataTable
    ' The DataTable is created before the query so the function always returns a table; with no
    ' rows Fill still adds the result's columns, leaving an empty table.
    SELECT_ALL = New DataTable
    Using cn = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cn.Open()
      Using da = New SqlDataAdapter("SELECT * FROM SITUACIONES_REVISTA", cn)
        da.Fill(SELECT_ALL)
      End Using
    End Using
  End Function
End Class
Public Class oFUNCIONES
  ''' <summary>
  ''' Same connection-per-call pattern over FUNCIONES, keyed by an Integer code, with no transaction
  ''' around any statement.
  ''' </summary>
  Public Shared Sub [INSERT_FUNCIONES](codigo As Integer, descripcion As String)
    Using cn = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cn.Open()
      Using cmd = New SqlCommand("INSERT INTO FUNCIONES (CODIGO, DESCRIPCION) VALUES (@CODIGO, @DESCRIPCION)", cn)
        cmd.Parameters.AddWithValue("@CODIGO", codigo)
        cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
        cmd.ExecuteNonQuery()
      End Using
    End Using
  End Sub
  Public Shared Sub [UPDATE_FUNCIONES](codigo As Integer, descripcion As String)
    Using cn = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cn.Open()
      Using cmd = New SqlCommand("UPDATE FUNCIONES SET DESCRIPCION = @DESCRIPCION WHERE CODIGO = @CODIGO", cn)
        ' Parameters are named, so adding @CODIGO before @DESCRIPCION does not affect which value
        ' fills which placeholder.
        cmd.Parameters.AddWithValue("@CODIGO", codigo)
        cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
        cmd.ExecuteNonQuery()
      End Using
    End Using
  End Sub
  Public Shared Sub [DELETE_FUNCIONES](codigo As Integer)
    Using cn = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cn.Open()
      Using cmd = New SqlCommand("DELETE FROM FUNCIONES WHERE CODIGO = @CODIGO", cn)
        cmd.Parameters.AddWithValue("@CODIGO", codigo)
        cmd.ExecuteNonQuery()
      End Using
    End Using
  End Sub
  Public Shared Function [SELECT_FUNCIONES_DESCRIPCION](codigo As Integer) As String
    Using cn = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cn.Open()
      Using cmd = New SqlCommand("SELECT DESCRIPCION FROM FUNCIONES WHERE CODIGO = @CODIGO", cn)
        cmd.Parameters.AddWithValue("@CODIGO", codigo)
        ' The Object from ExecuteScalar is converted to String implicitly on return; a missing
        ' code gives Nothing instead of the exception the situaciones lookup raises.
        Return cmd.ExecuteScalar()
      End Using
    End Using
  End Function
End Class
Public Class oAREAS
  ''' <summary>
  ''' Holds the full-table query as text in a public shared field, so any code can read or replace
  ''' it for every user of the class.
  ''' </summary>
  Public Shared SQL As String = "SELECT * FROM AREAS"
  ''' <summary>
  ''' Deleting a code with no row affects zero rows without error.
  ''' </summary>
  Public Shared Sub [DELETE](codigo As Integer)
    Using cn = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cn.Open()
      Using cmd = New SqlCommand("DELETE FROM AREAS WHERE CODIGO = @CODIGO", cn)
        cmd.Parameters.AddWithValue("@CODIGO", codigo)
        cmd.ExecuteNonQuery()
      End Using
    End Using
  End Sub
  ''' <summary>
  ''' Opens its own connection per call; the insert is not part of any caller's transaction.
  ''' </summary>
  Public Shared Sub [INSERT](codigo As Integer, descripcion As String)
    Using cn = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cn.Open()
      Using cmd = New SqlCommand("INSERT INTO AREAS (CODIGO, DESCRIPCION) VALUES (@CODIGO, @DESCRIPCION)", cn)
        cmd.Parameters.AddWithValue("@CODIGO", codigo)
        cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
        cmd.ExecuteNonQuery()
      End Using
    End Using
  End Sub
  Public Shared Sub [UPDATE](codigo As Integer, descripcion As String)
    Using cn = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cn.Open()
      Using cmd = New SqlCommand("UPDATE AREAS SET DESCRIPCION = @DESCRIPCION WHERE CODIGO = @CODIGO", cn)
        cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
        cmd.Parameters.AddWithValue("@CODIGO", codigo)
        cmd.ExecuteNonQuery()
      End Using
    End Using
  End Sub
  Public Shared Function [EXISTE](codigo As Integer) As Boolean
    Using cn = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cn.Open()
      Using cmd = New SqlCommand("SELECT COUNT(*) FROM AREAS WHERE CODIGO = @CODIGO", cn)
        cmd.Parameters.AddWithValue("@CODIGO", codigo)
        ' COUNT(*) is widened with CLng and compared to zero, so any matching row means the code
        ' exists.
        Dim n = CLng(cmd.ExecuteScalar())
        EXISTE = n > 0
      End Using
    End Using
  End Function
  ''' <summary>
  ''' Takes a Short although the other AREAS methods take Integer, so only codes within the Short
  ''' range can be looked up here.
  ''' </summary>
  Public Shared Function [SELECT_DESCRIPCION](codigo As Short) As String
    Using cn = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cn.Open()
      Using cmd = New SqlCommand("SELECT DESCRIPCION FROM AREAS WHERE CODIGO = @CODIGO", cn)
        cmd.Parameters.AddWithValue("@CODIGO", codigo)
        ' ExecuteScalar's Object is assigned through implicit conversion, so a missing code yields
        ' Nothing rather than an exception.
        SELECT_DESCRIPCION = cmd.ExecuteScalar()
      End Using
    End Using
  End Function
  Public Shared Function [SELECT_ALL]() As DataTable
    ' Created before the query so an empty AREAS table still returns a DataTable with its columns
    ' and no rows.
    SELECT_ALL = New DataTable
    Using cn = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cn.Open()
      Using da = New SqlDataAdapter("SELECT * FROM AREAS", cn)
        da.Fill(SELECT_ALL)
      End Using
    End Using
  End Function
End Class
