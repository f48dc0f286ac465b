' Reads and writes per-concept rows in eight SQL Server tables, all keyed by the same four
' columns: ANIO, MES, LIQUIDACION and CODIGO. Each table gets four calls: an insert that also
' stores the concept's description, an update of the value, comments, modification date and user,
' a delete, and a row-count existence check. The LIQUIDACIONES_CONCEPTOS_ACTIVO table has no value
' column, so its calls carry only the key and comments. Every call opens and disposes its own
' connection from the shared connection string, so no two calls share a transaction. Updates and
' deletes quietly affect zero rows when the key is absent, so a caller picks insert or update by
' running the matching existence check first.
Imports System.Data.SqlClient
Imports BrimeLin

''' <summary>
''' All routines take the key as anio, mes and liquidacion (Int16) plus codigo (Integer), and every
''' WHERE clause matches on those four columns together.
''' </summary>
Module mPeriodosLiquidacionConceptos

#Region "Cantidades"

    ''' <summary>
    ''' Adds one quantity row for a concept in a given period. The row's DESCRIPCION is filled by
    ''' looking up the concept code, so callers pass only the code.
    ''' </summary>
    Public Sub INSERT_LIQUIDACIONES_CONCEPTOS_CANTIDAD(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer, ByVal cantidad As Decimal, ByVal comentarios As String, ByVal f_alta As Date)
        ' The Using blocks close the connection and the command even when Open or the statement
        ' throws. The exception still propagates to the caller.
        Using sqlCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            ' The key columns and the value all go in as named parameters here, unlike the update,
            ' delete and count statements below, which splice the key into the text.
            Dim insert_query = "INSERT INTO LIQUIDACIONES_CONCEPTOS_CANTIDAD (ANIO, MES, LIQUIDACION, CODIGO, DESCRIPCION, CANTIDAD, COMENTARIOS, F_ALTA, USUARIO) " &
                                "VALUES (@ANIO, @MES, @LIQUIDACION, @CODIGO, @DESCRIPCION, @CANTIDAD, @COMENTARIOS, @F_ALTA, @USUARIO)"
            Using sqlCmd As New SqlCommand(insert_query, sqlCon)
                ' AddWithValue infers the SQL type from the .NET type. Int16 goes as smallint,
                ' Integer as int, Decimal as decimal and String as nvarchar, so changing a
                ' parameter's declared type also changes what is sent.
                sqlCmd.Parameters.AddWithValue("@ANIO", anio)
                sqlCmd.Parameters.AddWithValue("@MES", mes)
                sqlCmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                sqlCmd.Parameters.AddWithValue("@CODIGO", codigo)
                ' The lookup runs while the parameter list is built, before the insert executes.
                ' If it throws, nothing is written. The text stored is a copy taken at insert
                ' time, and none of the update routines refresh it.
                sqlCmd.Parameters.AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
                sqlCmd.Parameters.AddWithValue("@CANTIDAD", cantidad)
                ' A Nothing comentarios leaves this parameter without a value, and SqlClient
                ' rejects the command when it executes. An empty string is stored as an empty
                ' string.
                sqlCmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                sqlCmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
                ' USUARIO is read from shared state at the moment of the call, so the row records
                ' whoever is current when the insert runs.
                sqlCmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                ' Nothing here checks whether the key already exists. Whether a second insert for
                ' the same four-column key fails or adds a duplicate depends on the table's own
                ' constraints.
                sqlCmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Rewrites the quantity, comments, modification date and user of an existing row. The key
    ''' columns and DESCRIPCION are left as they were.
    ''' </summary>
    Public Sub UPDATE_LIQUIDACIONES_CONCEPTOS_CANTIDAD(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer, ByVal cantidad As Decimal, ByVal comentarios As String, ByVal f_modi As Date)
        Using sqlCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            ' The key values are numbers, so concatenation renders them as integer literals. For
            ' example, mes 3, liquidacion 1 and codigo 150 produce "... AND MES = 3 AND
            ' LIQUIDACION = 1 AND CODIGO = 150".
            Dim update_query = "UPDATE LIQUIDACIONES_CONCEPTOS_CANTIDAD SET CANTIDAD = @CANTIDAD, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO " &
                                "WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND CODIGO = " & codigo
            Using sqlCmd As New SqlCommand(update_query, sqlCon)
                sqlCmd.Parameters.AddWithValue("@CANTIDAD", cantidad)
                sqlCmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                ' F_MODI takes the caller's f_modi value exactly as passed, so the caller decides
                ' the modification timestamp.
                sqlCmd.Parameters.AddWithValue("@F_MODI", f_modi)
                ' USUARIO is overwritten on every update, so after an edit the column names the
                ' last editor rather than the creator.
                sqlCmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                ' If no row matches the key, ExecuteNonQuery reports zero affected rows and
                ' nothing is inserted. The returned count is discarded, so the caller gets no
                ' signal either way.
                sqlCmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Removes the quantity row for one concept in one period, matching all four key columns.
    ''' </summary>
    Public Sub DELETE_LIQUIDACIONES_CONCEPTOS_CANTIDAD(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer)
        Using sqlCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            ' T-SQL accepts DELETE without FROM. Every row matching the four values is removed,
            ' which is more than one only if duplicates were ever inserted.
            Dim delete_query = "DELETE LIQUIDACIONES_CONCEPTOS_CANTIDAD WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND CODIGO = " & codigo
            Using sqlCmd As New SqlCommand(delete_query, sqlCon)
                ' A key with no row is not an error: the delete affects zero rows and the sub
                ' returns normally.
                sqlCmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Reports whether at least one quantity row exists for the key. It is the check a caller uses
    ''' to choose between INSERT_ and UPDATE_LIQUIDACIONES_CONCEPTOS_CANTIDAD.
    ''' </summary>
    Public Function EXISTE_LIQUIDACIONES_CONCEPTOS_CANTIDAD(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer) As Boolean
        ' This initial False is always replaced by the count comparison below when the query
        ' succeeds. On any exception the function throws instead of returning False.
        EXISTE_LIQUIDACIONES_CONCEPTOS_CANTIDAD = False
        Using sqlCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            ' COUNT(*) always returns exactly one row, so ExecuteScalar never yields Nothing here,
            ' even when no row matches.
            Dim existe_query = "SELECT COUNT(*) FROM LIQUIDACIONES_CONCEPTOS_CANTIDAD WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND CODIGO = " & codigo
            Using sqlCmd As New SqlCommand(existe_query, sqlCon)
                ' COUNT(*) comes back as an Integer, and CLng widens it before the comparison. A
                ' count of 0 gives False, while 1, or 2 if the key was duplicated, gives True.
                EXISTE_LIQUIDACIONES_CONCEPTOS_CANTIDAD = (CLng(sqlCmd.ExecuteScalar) > 0)
            End Using
        End Using
    End Function

#End Region

#Region "Importes"

    ''' <summary>
    ''' Same shape as the quantity insert, but for LIQUIDACIONES_CONCEPTOS_IMPORTE and its IMPORTE
    ''' column. The description is again copied from the concept lookup at insert time.
    ''' </summary>
    Public Sub INSERT_LIQUIDACIONES_CONCEPTOS_IMPORTE(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer, ByVal importe As Decimal, ByVal comentarios As String, ByVal f_alta As Date)
        Using sqlCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            Dim insert_query = "INSERT INTO LIQUIDACIONES_CONCEPTOS_IMPORTE (ANIO, MES, LIQUIDACION, CODIGO, DESCRIPCION, IMPORTE, COMENTARIOS, F_ALTA, USUARIO) " &
                                "VALUES (@ANIO, @MES, @LIQUIDACION, @CODIGO, @DESCRIPCION, @IMPORTE, @COMENTARIOS, @F_ALTA, @USUARIO)"
            Using sqlCmd As New SqlCommand(insert_query, sqlCon)
                sqlCmd.Parameters.AddWithValue("@ANIO", anio)
                sqlCmd.Parameters.AddWithValue("@MES", mes)
                sqlCmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                sqlCmd.Parameters.AddWithValue("@CODIGO", codigo)
                sqlCmd.Parameters.AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
                ' The Decimal goes as a SQL decimal, and the IMPORTE column's own precision and
                ' scale decide how it is stored.
                sqlCmd.Parameters.AddWithValue("@IMPORTE", importe)
                sqlCmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                sqlCmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
                sqlCmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                sqlCmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The ACTIVO table stores no value. A row's presence for the key is the whole record,
    ''' alongside the copied description and the comments.
    ''' </summary>
    Public Sub INSERT_LIQUIDACIONES_CONCEPTOS_ACTIVO(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer, ByVal comentarios As String, ByVal f_alta As Date)
        Using sqlCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            Dim insert_query = "INSERT INTO LIQUIDACIONES_CONCEPTOS_ACTIVO (ANIO, MES, LIQUIDACION, CODIGO, DESCRIPCION, COMENTARIOS, F_ALTA, USUARIO) " &
                                "VALUES (@ANIO, @MES, @LIQUIDACION, @CODIGO, @DESCRIPCION, @COMENTARIOS, @F_ALTA, @USUARIO)"
            Using sqlCmd As New SqlCommand(insert_query, sqlCon)
                sqlCmd.Parameters.AddWithValue("@ANIO", anio)
                sqlCmd.Parameters.AddWithValue("@MES", mes)
                sqlCmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                sqlCmd.Parameters.AddWithValue("@CODIGO", codigo)
                ' As in the other inserts, DESCRIPCION is captured from the concept code now and
                ' is not rewritten by UPDATE_LIQUIDACIONES_CONCEPTOS_ACTIVO.
                sqlCmd.Parameters.AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
                sqlCmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                sqlCmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
                sqlCmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                sqlCmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Changes IMPORTE, comments, F_MODI and USUARIO for an existing key. A missing key leaves the
    ''' table untouched without any error.
    ''' </summary>
    Public Sub UPDATE_LIQUIDACIONES_CONCEPTOS_IMPORTE(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer, ByVal importe As Decimal, ByVal comentarios As String, ByVal f_modi As Date)
        Using sqlCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            ' The four key values are concatenated into the WHERE text, while the new values
            ' travel as parameters.
            Dim update_query = "UPDATE LIQUIDACIONES_CONCEPTOS_IMPORTE SET IMPORTE = @IMPORTE, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO " &
                                "WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND CODIGO = " & codigo
            Using sqlCmd As New SqlCommand(update_query, sqlCon)
                sqlCmd.Parameters.AddWithValue("@IMPORTE", importe)
                sqlCmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                sqlCmd.Parameters.AddWithValue("@F_MODI", f_modi)
                sqlCmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                sqlCmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Because the ACTIVO row has no value column, an update can change only its comments,
    ''' modification date and user.
    ''' </summary>
    Public Sub UPDATE_LIQUIDACIONES_CONCEPTOS_ACTIVO(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer, ByVal comentarios As String, ByVal f_modi As Date)
        Using sqlCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            ' The SET list omits any value column, matching the insert above, which wrote none.
            Dim update_query = "UPDATE LIQUIDACIONES_CONCEPTOS_ACTIVO SET COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO " &
                                "WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND CODIGO = " & codigo
            Using sqlCmd As New SqlCommand(update_query, sqlCon)
                sqlCmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                sqlCmd.Parameters.AddWithValue("@F_MODI", f_modi)
                sqlCmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                sqlCmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Deletes the IMPORTE row for the key. It leaves rows with the same key in the other seven
    ''' tables alone, so clearing a concept everywhere takes one delete per table.
    ''' </summary>
    Public Sub DELETE_LIQUIDACIONES_CONCEPTOS_IMPORTE(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer)
        Using sqlCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            Dim delete_query = "DELETE LIQUIDACIONES_CONCEPTOS_IMPORTE WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND CODIGO = " & codigo
            Using sqlCmd As New SqlCommand(delete_query, sqlCon)
                sqlCmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Removing the ACTIVO row is the only way to make EXISTE_LIQUIDACIONES_CONCEPTOS_ACTIVO return
    ''' False for that key again.
    ''' </summary>
    Public Sub DELETE_LIQUIDACIONES_CONCEPTOS_ACTIVO(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer)
        Using sqlCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            Dim delete_query = "DELETE LIQUIDACIONES_CONCEPTOS_ACTIVO WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND CODIGO = " & codigo
            Using sqlCmd As New SqlCommand(delete_query, sqlCon)
                sqlCmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Counts IMPORTE rows for the key and turns any positive count into True. The connection is
    ''' opened and closed for this single query.
    ''' </summary>
    Public Function EXISTE_LIQUIDACIONES_CONCEPTOS_IMPORTE(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer) As Boolean
        EXISTE_LIQUIDACIONES_CONCEPTOS_IMPORTE = False
        Using sqlCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            Dim existe_query = "SELECT COUNT(*) FROM LIQUIDACIONES_CONCEPTOS_IMPORTE WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND CODIGO = " & codigo
            Using sqlCmd As New SqlCommand(existe_query, sqlCon)
                EXISTE_LIQUIDACIONES_CONCEPTOS_IMPORTE = (CLng(sqlCmd.ExecuteScalar) > 0)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' For the ACTIVO table this check is the row's main meaning, because the row carries no value
    ''' to read.
    ''' </summary>
    Public Function EXISTE_LIQUIDACIONES_CONCEPTOS_ACTIVO(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer) As Boolean
        EXISTE_LIQUIDACIONES_CONCEPTOS_ACTIVO = False
        Using sqlCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            Dim existe_query = "SELECT COUNT(*) FROM LIQUIDACIONES_CONCEPTOS_ACTIVO WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND CODIGO = " & codigo
            Using sqlCmd As New SqlCommand(existe_query, sqlCon)
                EXISTE_LIQUIDACIONES_CONCEPTOS_ACTIVO = (CLng(sqlCmd.ExecuteScalar) > 0)
            End Using
        End Using
    End Function

#End Region

#Region "Incluir"

    ''' <summary>
    ''' Stores a Boolean INCLUIR flag per concept and period. AddWithValue sends a Boolean as a SQL
    ''' bit, so True is stored as 1 and False as 0.
    ''' </summary>
    Public Sub INSERT_LIQUIDACIONES_CONCEPTOS_INCLUIR(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer, ByVal incluir As Boolean, ByVal comentarios As String, ByVal f_alta As Date)
        Using sqlCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            Dim insert_query = "INSERT INTO LIQUIDACIONES_CONCEPTOS_INCLUIR (ANIO, MES, LIQUIDACION, CODIGO, DESCRIPCION, INCLUIR, COMENTARIOS, F_ALTA, USUARIO) " &
                                "VALUES (@ANIO, @MES, @LIQUIDACION, @CODIGO, @DESCRIPCION, @INCLUIR, @COMENTARIOS, @F_ALTA, @USUARIO)"
            Using sqlCmd As New SqlCommand(insert_query, sqlCon)
                sqlCmd.Parameters.AddWithValue("@ANIO", anio)
                sqlCmd.Parameters.AddWithValue("@MES", mes)
                sqlCmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                sqlCmd.Parameters.AddWithValue("@CODIGO", codigo)
                sqlCmd.Parameters.AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
                ' False is a real stored value here, distinct from having no row.
                ' EXISTE_LIQUIDACIONES_CONCEPTOS_INCLUIR tells the two apart.
                sqlCmd.Parameters.AddWithValue("@INCLUIR", incluir)
                sqlCmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                sqlCmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
                sqlCmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                sqlCmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Flips or restates the INCLUIR flag for an existing key and records the caller's f_modi and
    ''' the current user.
    ''' </summary>
    Public Sub UPDATE_LIQUIDACIONES_CONCEPTOS_INCLUIR(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer, ByVal incluir As Boolean, ByVal comentarios As String, ByVal f_modi As Date)
        Using sqlCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            Dim update_query = "UPDATE LIQUIDACIONES_CONCEPTOS_INCLUIR SET INCLUIR = @INCLUIR, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO " &
                                "WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND CODIGO = " & codigo
            Using sqlCmd As New SqlCommand(update_query, sqlCon)
                ' The flag travels as a bit parameter. Only the key is spliced into the statement
                ' text.
                sqlCmd.Parameters.AddWithValue("@INCLUIR", incluir)
                sqlCmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                sqlCmd.Parameters.AddWithValue("@F_MODI", f_modi)
                sqlCmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                sqlCmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Dropping the row removes the stored flag entirely, which is not the same as updating it to
    ''' False.
    ''' </summary>
    Public Sub DELETE_LIQUIDACIONES_CONCEPTOS_INCLUIR(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer)
        Using sqlCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            Dim delete_query = "DELETE LIQUIDACIONES_CONCEPTOS_INCLUIR WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND CODIGO = " & codigo
            Using sqlCmd As New SqlCommand(delete_query, sqlCon)
                sqlCmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' True means a row exists, whatever its INCLUIR value. Reading the flag itself needs a
    ''' separate query.
    ''' </summary>
    Public Function EXISTE_LIQUIDACIONES_CONCEPTOS_INCLUIR(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer) As Boolean
        EXISTE_LIQUIDACIONES_CONCEPTOS_INCLUIR = False
        Using sqlCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            Dim existe_query = "SELECT COUNT(*) FROM LIQUIDACIONES_CONCEPTOS_INCLUIR WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND CODIGO = " & codigo
            Using sqlCmd As New SqlCommand(existe_query, sqlCon)
                EXISTE_LIQUIDACIONES_CONCEPTOS_INCLUIR = (CLng(sqlCmd.ExecuteScalar) > 0)
            End Using
        End Using
    End Function

#End Region

#Region "Montos"

    ''' <summary>
    ''' Same insert pattern for LIQUIDACIONES_CONCEPTOS_MONTO, with the Decimal monto written to the
    ''' MONTO column.
    ''' </summary>
    Public Sub INSERT_LIQUIDACIONES_CONCEPTOS_MONTO(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer, ByVal monto As Decimal, ByVal comentarios As String, ByVal f_alta As Date)
        Using sqlCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            Dim insert_query = "INSERT INTO LIQUIDACIONES_CONCEPTOS_MONTO (ANIO, MES, LIQUIDACION, CODIGO, DESCRIPCION, MONTO, COMENTARIOS, F_ALTA, USUARIO) " &
                                "VALUES (@ANIO, @MES, @LIQUIDACION, @CODIGO, @DESCRIPCION, @MONTO, @COMENTARIOS, @F_ALTA, @USUARIO)"
            Using sqlCmd As New SqlCommand(insert_query, sqlCon)
                sqlCmd.Parameters.AddWithValue("@ANIO", anio)
                sqlCmd.Parameters.AddWithValue("@MES", mes)
                sqlCmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                sqlCmd.Parameters.AddWithValue("@CODIGO", codigo)
                sqlCmd.Parameters.AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
                ' The amount is passed through unchanged. No rounding or sign check happens before
                ' the column's own precision and scale apply.
                sqlCmd.Parameters.AddWithValue("@MONTO", monto)
                sqlCmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                sqlCmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
                sqlCmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                sqlCmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Replaces MONTO and comments for an existing key. DESCRIPCION keeps the text captured when
    ''' the row was inserted.
    ''' </summary>
    Public Sub UPDATE_LIQUIDACIONES_CONCEPTOS_MONTO(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer, ByVal monto As Decimal, ByVal comentarios As String, ByVal f_modi As Date)
        Using sqlCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            Dim update_query = "UPDATE LIQUIDACIONES_CONCEPTOS_MONTO SET MONTO = @MONTO, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO " &
                                "WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND CODIGO = " & codigo
            Using sqlCmd As New SqlCommand(update_query, sqlCon)
                sqlCmd.Parameters.AddWithValue("@MONTO", monto)
                sqlCmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                sqlCmd.Parameters.AddWithValue("@F_MODI", f_modi)
                sqlCmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                sqlCmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Removes the MONTO row for the key. Zero matching rows is accepted silently.
    ''' </summary>
    Public Sub DELETE_LIQUIDACIONES_CONCEPTOS_MONTO(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer)
        Using sqlCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            Dim delete_query = "DELETE LIQUIDACIONES_CONCEPTOS_MONTO WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND CODIGO = " & codigo
            Using sqlCmd As New SqlCommand(delete_query, sqlCon)
                sqlCmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Existence check for MONTO rows, using the same COUNT(*) and the same greater-than-zero test
    ''' as the other tables.
    ''' </summary>
    Public Function EXISTE_LIQUIDACIONES_CONCEPTOS_MONTO(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer) As Boolean
        EXISTE_LIQUIDACIONES_CONCEPTOS_MONTO = False
        Using sqlCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            Dim existe_query = "SELECT COUNT(*) FROM LIQUIDACIONES_CONCEPTOS_MONTO WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND CODIGO = " & codigo
            Using sqlCmd As New SqlCommand(existe_query, sqlCon)
                EXISTE_LIQUIDACIONES_CONCEPTOS_MONTO = (CLng(sqlCmd.ExecuteScalar) > 0)
            End Using
        End Using
    End Function

#End Region

#Region "Porcentajes"

    ''' <summary>
    ''' Inserts a percentage row. The Decimal is stored as given with no scaling, so 12.5 is written
    ''' as 12.5, not 0.125.
    ''' </summary>
    Public Sub INSERT_LIQUIDACIONES_CONCEPTOS_PORCENTAJE(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer, ByVal porcentaje As Decimal, ByVal comentarios As String, ByVal f_alta As Date)
        Using sqlCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            Dim insert_query = "INSERT INTO LIQUIDACIONES_CONCEPTOS_PORCENTAJE (ANIO, MES, LIQUIDACION, CODIGO, DESCRIPCION, PORCENTAJE, COMENTARIOS, F_ALTA, USUARIO) " &
                                "VALUES (@ANIO, @MES, @LIQUIDACION, @CODIGO, @DESCRIPCION, @PORCENTAJE, @COMENTARIOS, @F_ALTA, @USUARIO)"
            Using sqlCmd As New SqlCommand(insert_query, sqlCon)
                sqlCmd.Parameters.AddWithValue("@ANIO", anio)
                sqlCmd.Parameters.AddWithValue("@MES", mes)
                sqlCmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                sqlCmd.Parameters.AddWithValue("@CODIGO", codigo)
                sqlCmd.Parameters.AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
                ' Any interpretation of the stored number, such as dividing by 100, would have to
                ' happen where it is read, because this code only passes it through.
                sqlCmd.Parameters.AddWithValue("@PORCENTAJE", porcentaje)
                sqlCmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                sqlCmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
                sqlCmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                sqlCmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Updates PORCENTAJE, comments, F_MODI and USUARIO for an existing key. Like the insert, it
    ''' applies no scaling.
    ''' </summary>
    Public Sub UPDATE_LIQUIDACIONES_CONCEPTOS_PORCENTAJE(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer, ByVal porcentaje As Decimal, ByVal comentarios As String, ByVal f_modi As Date)
        Using sqlCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            Dim update_query = "UPDATE LIQUIDACIONES_CONCEPTOS_PORCENTAJE SET PORCENTAJE = @PORCENTAJE, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO " &
                                "WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND CODIGO = " & codigo
            Using sqlCmd As New SqlCommand(update_query, sqlCon)
                sqlCmd.Parameters.AddWithValue("@PORCENTAJE", porcentaje)
                sqlCmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                sqlCmd.Parameters.AddWithValue("@F_MODI", f_modi)
                sqlCmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                sqlCmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Deletes the PORCENTAJE row matching all four key values.
    ''' </summary>
    Public Sub DELETE_LIQUIDACIONES_CONCEPTOS_PORCENTAJE(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer)
        Using sqlCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            Dim delete_query = "DELETE LIQUIDACIONES_CONCEPTOS_PORCENTAJE WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND CODIGO = " & codigo
            Using sqlCmd As New SqlCommand(delete_query, sqlCon)
                sqlCmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Returns True when any PORCENTAJE row has this key. It is the guard before choosing insert or
    ''' update for this table.
    ''' </summary>
    Public Function EXISTE_LIQUIDACIONES_CONCEPTOS_PORCENTAJE(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer) As Boolean
        EXISTE_LIQUIDACIONES_CONCEPTOS_PORCENTAJE = False
        Using sqlCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            Dim existe_query = "SELECT COUNT(*) FROM LIQUIDACIONES_CONCEPTOS_PORCENTAJE WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND CODIGO = " & codigo
            Using sqlCmd As New SqlCommand(existe_query, sqlCon)
                EXISTE_LIQUIDACIONES_CONCEPTOS_PORCENTAJE = (CLng(sqlCmd.ExecuteScalar) > 0)
            End Using
        End Using
    End Function

#End Region

#Region "Precios"

    ''' <summary>
    ''' Inserts a price row into LIQUIDACIONES_CONCEPTOS_PRECIO, with the description again copied
    ''' from the concept lookup.
    ''' </summary>
    Public Sub INSERT_LIQUIDACIONES_CONCEPTOS_PRECIO(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer, ByVal precio As Decimal, ByVal comentarios As String, ByVal f_alta As Date)
        Using sqlCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            Dim insert_query = "INSERT INTO LIQUIDACIONES_CONCEPTOS_PRECIO (ANIO, MES, LIQUIDACION, CODIGO, DESCRIPCION, PRECIO, COMENTARIOS, F_ALTA, USUARIO) " &
                                "VALUES (@ANIO, @MES, @LIQUIDACION, @CODIGO, @DESCRIPCION, @PRECIO, @COMENTARIOS, @F_ALTA, @USUARIO)"
            Using sqlCmd As New SqlCommand(insert_query, sqlCon)
                sqlCmd.Parameters.AddWithValue("@ANIO", anio)
                sqlCmd.Parameters.AddWithValue("@MES", mes)
                sqlCmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                sqlCmd.Parameters.AddWithValue("@CODIGO", codigo)
                sqlCmd.Parameters.AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
                ' The Decimal price is sent as a SQL decimal, and the PRECIO column's definition
                ' governs how it is stored.
                sqlCmd.Parameters.AddWithValue("@PRECIO", precio)
                sqlCmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                sqlCmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
                sqlCmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                sqlCmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Rewrites PRECIO, comments, F_MODI and USUARIO. No row is created when the key is absent.
    ''' </summary>
    Public Sub UPDATE_LIQUIDACIONES_CONCEPTOS_PRECIO(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer, ByVal precio As Decimal, ByVal comentarios As String, ByVal f_modi As Date)
        Using sqlCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            Dim update_query = "UPDATE LIQUIDACIONES_CONCEPTOS_PRECIO SET PRECIO = @PRECIO, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO " &
                                "WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND CODIGO = " & codigo
            Using sqlCmd As New SqlCommand(update_query, sqlCon)
                sqlCmd.Parameters.AddWithValue("@PRECIO", precio)
                sqlCmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                sqlCmd.Parameters.AddWithValue("@F_MODI", f_modi)
                sqlCmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                sqlCmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Removes the PRECIO row for the key, or does nothing if there is none.
    ''' </summary>
    Public Sub DELETE_LIQUIDACIONES_CONCEPTOS_PRECIO(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer)
        Using sqlCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            Dim delete_query = "DELETE LIQUIDACIONES_CONCEPTOS_PRECIO WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND CODIGO = " & codigo
            Using sqlCmd As New SqlCommand(delete_query, sqlCon)
                sqlCmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Counts PRECIO rows for the key. Like every check in this module, it runs on its own
    ''' connection, separate from any insert or update that follows.
    ''' </summary>
    Public Function EXISTE_LIQUIDACIONES_CONCEPTOS_PRECIO(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer) As Boolean
        EXISTE_LIQUIDACIONES_CONCEPTOS_PRECIO = False
        Using sqlCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            Dim existe_query = "SELECT COUNT(*) FROM LIQUIDACIONES_CONCEPTOS_PRECIO WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND CODIGO = " & codigo
            Using sqlCmd As New SqlCommand(existe_query, sqlCon)
                EXISTE_LIQUIDACIONES_CONCEPTOS_PRECIO = (CLng(sqlCmd.ExecuteScalar) > 0)
            End Using
        End Using
    End Function

#End Region

#Region "Validos"

    ''' <summary>
    ''' Stores a Boolean VALIDO flag per concept and period. It is sent as a bit, the same way
    ''' INCLUIR is.
    ''' </summary>
    Public Sub INSERT_LIQUIDACIONES_CONCEPTOS_VALIDO(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer, ByVal valido As Boolean, ByVal comentarios As String, ByVal f_alta As Date)
        Using sqlCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            Dim insert_query = "INSERT INTO LIQUIDACIONES_CONCEPTOS_VALIDO (ANIO, MES, LIQUIDACION, CODIGO, DESCRIPCION, VALIDO, COMENTARIOS, F_ALTA, USUARIO) " &
                                "VALUES (@ANIO, @MES, @LIQUIDACION, @CODIGO, @DESCRIPCION, @VALIDO, @COMENTARIOS, @F_ALTA, @USUARIO)"
            Using sqlCmd As New SqlCommand(insert_query, sqlCon)
                sqlCmd.Parameters.AddWithValue("@ANIO", anio)
                sqlCmd.Parameters.AddWithValue("@MES", mes)
                sqlCmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                sqlCmd.Parameters.AddWithValue("@CODIGO", codigo)
                sqlCmd.Parameters.AddWithValue("@DESCRIPCION", oCONCEPTOS.SELECT_DESCRIPCION(codigo))
                ' A stored False is different from having no row. Only
                ' EXISTE_LIQUIDACIONES_CONCEPTOS_VALIDO distinguishes the two.
                sqlCmd.Parameters.AddWithValue("@VALIDO", valido)
                sqlCmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                sqlCmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
                sqlCmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                sqlCmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Sets VALIDO, comments, F_MODI and USUARIO on an existing key, leaving DESCRIPCION and the
    ''' key columns unchanged.
    ''' </summary>
    Public Sub UPDATE_LIQUIDACIONES_CONCEPTOS_VALIDO(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer, ByVal valido As Boolean, ByVal comentarios As String, ByVal f_modi As Date)
        Using sqlCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            Dim update_query = "UPDATE LIQUIDACIONES_CONCEPTOS_VALIDO SET VALIDO = @VALIDO, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO " &
                                "WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND CODIGO = " & codigo
            Using sqlCmd As New SqlCommand(update_query, sqlCon)
                ' The flag travels as a bit parameter, while the key values are concatenated into
                ' the WHERE text.
                sqlCmd.Parameters.AddWithValue("@VALIDO", valido)
                sqlCmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                sqlCmd.Parameters.AddWithValue("@F_MODI", f_modi)
                sqlCmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                sqlCmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Deletes the VALIDO row so that no flag is stored at all for the key.
    ''' </summary>
    Public Sub DELETE_LIQUIDACIONES_CONCEPTOS_VALIDO(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer)
        Using sqlCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            Dim delete_query = "DELETE LIQUIDACIONES_CONCEPTOS_VALIDO WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND CODIGO = " & codigo
            Using sqlCmd As New SqlCommand(delete_query, sqlCon)
                sqlCmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Reports whether a VALIDO row exists for the key, without reading whether the flag is True or
    ''' False.
    ''' </summary>
    Public Function EXISTE_LIQUIDACIONES_CONCEPTOS_VALIDO(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal codigo As Integer) As Boolean
        EXISTE_LIQUIDACIONES_CONCEPTOS_VALIDO = False
        Using sqlCon As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            Dim existe_query = "SELECT COUNT(*) FROM LIQUIDACIONES_CONCEPTOS_VALIDO WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND CODIGO = " & codigo
            Using sqlCmd As New SqlCommand(existe_query, sqlCon)
                ' A count of zero yields False. Any positive count, including one from duplicated
                ' keys, yields True.
                EXISTE_LIQUIDACIONES_CONCEPTOS_VALIDO = (CLng(sqlCmd.ExecuteScalar) > 0)
            End Using
        End Using
    End Function

#End Region

End Module
