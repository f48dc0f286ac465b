' Reads and writes the per-employee settings kept in a family of SQL Server tables, each keyed by
' the pair LEGAJO and CODIGO: validity ranges, amounts, percentages, prices, quantities, sums, and
' include and valid flags. Every table gets the same set of operations: a COUNT-based existence
' check, an insert that stamps F_ALTA, an update that stamps F_MODI, and a delete. A caller can
' use the existence check to choose between insert and update for a pair, because the inserts do
' not check for an existing row themselves. Each method opens its own connection through
' CADENA_CONEXION_SQLSERVER and closes it before returning. Nothing is kept between calls except
' the shared USUARIO value that most writes record.
Imports System.Data.SqlClient

''' <summary>
''' Every member is Shared and the class declares no fields, so calls need no instance and leave no
''' state behind; the only outside values they read are USUARIO and the connection string.
''' </summary>
Public Class oLEGAJOS_CONCEPTOS_FIJOS


#Region "Consultas CONCEPTOS_FIJOS_VIGENCIA"
    ''' <summary>
    ''' Adds one validity row for the pair. desde and hasta arrive as strings, so SQL Server
    ''' converts them to the column types, and a string it cannot convert fails the insert.
    ''' </summary>
    Public Shared Sub INSERT_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA(ByVal legajo As Long,
                                                            ByVal codigo As Integer,
                                                            ByVal desde As String, ByVal hasta As String,
                                                            ByVal mensaje As String,
                                                            ByVal comentarios As String, ByVal f_alta As Date)

        ' Every method in the class builds its connection the same way, with the same argument, so
        ' they all reach the same database.
        Dim conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim comando As New SqlCommand("INSERT INTO LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA (LEGAJO, CODIGO, DESDE, HASTA, MENSAJE, COMENTARIOS, F_ALTA) VALUES (@LEGAJO, @CODIGO, @DESDE, @HASTA, @MENSAJE, @COMENTARIOS, @F_ALTA)", conexion)
        comando.Parameters.AddWithValue("@LEGAJO", legajo)
        comando.Parameters.AddWithValue("@CODIGO", codigo)
        ' AddWithValue takes its parameter type from the .NET value, so these go out as nvarchar
        ' rather than as dates.
        comando.Parameters.AddWithValue("@DESDE", desde)
        comando.Parameters.AddWithValue("@HASTA", hasta)
        comando.Parameters.AddWithValue("@MENSAJE", mensaje)
        comando.Parameters.AddWithValue("@COMENTARIOS", comentarios)
        comando.Parameters.AddWithValue("@F_ALTA", f_alta)
        comando.Parameters.AddWithValue("@USUARIO", USUARIO)
        ' The connection is opened before the Try, so a failed Open throws straight to the caller
        ' with nothing to close.
        conexion.Open()
        Try
            comando.ExecuteNonQuery()
        Finally
            ' Runs whether or not ExecuteNonQuery throws, so a failed insert, such as a duplicate
            ' key or a bad date string, does not leave the connection open.
            conexion.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when at least one validity row exists for the pair. Because COUNT(*) always
    ''' returns a row, ExecuteScalar never yields Nothing here.
    ''' </summary>
    Public Shared Function EXISTE_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA(ByVal legajo As Long, ByVal codigo As Integer) As Boolean
        ' Declared Long, while COUNT(*) returns int; the Object result is converted implicitly on
        ' assignment.
        Dim existe As Long
        Dim conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim comando As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA WHERE LEGAJO = @LEGAJO AND CODIGO = @CODIGO", conexion)
        comando.Parameters.AddWithValue("@LEGAJO", legajo)
        comando.Parameters.AddWithValue("@CODIGO", codigo)
        conexion.Open()
        Try
            ' The count is read inside the Try so the Finally closes the connection even when the
            ' query fails.
            existe = comando.ExecuteScalar
        Finally
            conexion.Close()
        End Try
        ' Example: no matching rows gives 0, which is False, and one row gives 1, which is True.
        ' If duplicate rows exist for the pair, 2 is also True, so this cannot tell one row from
        ' several.
        Return existe > 0
    End Function

    ''' <summary>
    ''' Overload that checks the code alone across every LEGAJO. It returns True when any employee
    ''' has a validity row for codigo, for example 3 rows for three employees gives True.
    ''' </summary>
    Public Shared Function EXISTE_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA(ByVal codigo As Integer) As Boolean
        Dim cantidad As Integer
        ' The nested Using blocks dispose the command and the connection even if Open or
        ' ExecuteScalar throws, so no Try/Finally is needed here.
        Using conexion As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            conexion.Open()
            Using comando As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA WHERE CODIGO = @CODIGO", conexion)
                comando.Parameters.AddWithValue("@CODIGO", codigo)
                ' The implicit conversion to Integer works for COUNT(*), which SQL Server returns
                ' as int.
                cantidad = comando.ExecuteScalar
            End Using
        End Using
        Return cantidad > 0
    End Function

    ''' <summary>
    ''' Overwrites the range, message and comments of an existing validity row and stamps F_MODI.
    ''' F_ALTA is not in the SET list, so the original creation date stays.
    ''' </summary>
    Public Shared Sub UPDATE_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA(ByVal legajo As Long,
                                                          ByVal codigo As Integer,
                                                           ByVal desde As String, ByVal hasta As String,
                                                          ByVal mensaje As String,
                                                          ByVal comentarios As String, ByVal f_modi As Date)

        Dim conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim comando As New SqlCommand("UPDATE LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA SET DESDE = @DESDE, HASTA = @HASTA, MENSAJE = @MENSAJE, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI WHERE LEGAJO = @LEGAJO AND CODIGO = @CODIGO", conexion)
        ' Parameters are added in a different order from the placeholders in the text; SqlClient
        ' matches them by name, so the order of these calls does not matter.
        comando.Parameters.AddWithValue("@DESDE", desde)
        comando.Parameters.AddWithValue("@HASTA", hasta)
        comando.Parameters.AddWithValue("@MENSAJE", mensaje)
        comando.Parameters.AddWithValue("@COMENTARIOS", comentarios)
        comando.Parameters.AddWithValue("@F_MODI", f_modi)
        comando.Parameters.AddWithValue("@USUARIO", USUARIO)
        comando.Parameters.AddWithValue("@LEGAJO", legajo)
        comando.Parameters.AddWithValue("@CODIGO", codigo)
        conexion.Open()
        ' If no row matches the pair, zero rows are affected and no error is raised. The affected
        ' count is discarded, so the caller cannot tell that nothing changed.
        comando.ExecuteNonQuery()
        conexion.Close()
    End Sub

    ''' <summary>
    ''' Removes the validity row or rows for the pair. It removes nothing, and does not fail, when
    ''' the pair is absent.
    ''' </summary>
    Public Shared Sub DELETE_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA(ByVal legajo As Long, ByVal codigo As Integer)
        Dim conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        ' T-SQL accepts DELETE without FROM, so this is the same as DELETE FROM on the table.
        Dim comando As New SqlCommand("DELETE LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA WHERE LEGAJO = @LEGAJO AND CODIGO = @CODIGO", conexion)
        comando.Parameters.AddWithValue("@LEGAJO", legajo)
        comando.Parameters.AddWithValue("@CODIGO", codigo)
        conexion.Open()
        comando.ExecuteNonQuery()
        conexion.Close()
    End Sub
#End Region

#Region "Consultas CONCEPTOS_FIJOS_IMPORTE"
    ''' <summary>
    ''' Same COUNT check as the validity one, but against the amount table; a count of 0 gives False
    ''' and any positive count gives True.
    ''' </summary>
    Public Shared Function EXISTE_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE(ByVal legajo As Long, ByVal codigo As Integer) As Boolean
        Dim existe As Long
        Dim conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim comando As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONCEPTOS_FIJOS_IMPORTE WHERE LEGAJO = @LEGAJO AND CODIGO = @CODIGO", conexion)
        comando.Parameters.AddWithValue("@LEGAJO", legajo)
        comando.Parameters.AddWithValue("@CODIGO", codigo)
        conexion.Open()
        existe = comando.ExecuteScalar
        conexion.Close()
        Return existe > 0
    End Function

    ''' <summary>
    ''' Inserts one amount row. It writes USUARIO with F_ALTA, so the row records who created it as
    ''' well as when.
    ''' </summary>
    Public Shared Sub INSERT_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE(ByVal legajo As Long,
                                                             ByVal codigo As Integer,
                                                             ByVal importe As Decimal,
                                                             ByVal comentarios As String,
                                                             ByVal f_alta As Date)

        Dim conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        ' No existence check is made here; when a row for the pair already exists, the outcome
        ' depends on the table's keys, so a caller normally checks EXISTE first.
        Dim comando As New SqlCommand("INSERT INTO LEGAJOS_CONCEPTOS_FIJOS_IMPORTE (LEGAJO, CODIGO, IMPORTE, COMENTARIOS, F_ALTA, USUARIO) VALUES (@LEGAJO, @CODIGO, @IMPORTE, @COMENTARIOS, @F_ALTA, @USUARIO)", conexion)
        comando.Parameters.AddWithValue("@LEGAJO", legajo)
        comando.Parameters.AddWithValue("@CODIGO", codigo)
        ' A Decimal gives a decimal parameter whose precision and scale are inferred from the
        ' value passed, and the server then fits it to the column.
        comando.Parameters.AddWithValue("@IMPORTE", importe)
        comando.Parameters.AddWithValue("@COMENTARIOS", comentarios)
        comando.Parameters.AddWithValue("@F_ALTA", f_alta)
        comando.Parameters.AddWithValue("@USUARIO", USUARIO)
        conexion.Open()
        comando.ExecuteNonQuery()
        conexion.Close()
    End Sub

    ''' <summary>
    ''' Replaces the amount and comments for the pair, and stamps F_MODI and the current USUARIO, so
    ''' the row shows the last editor rather than the creator.
    ''' </summary>
    Public Shared Sub UPDATE_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE(ByVal legajo As Long,
                                                             ByVal codigo As Integer,
                                                             ByVal importe As Decimal,
                                                             ByVal comentarios As String,
                                                             ByVal f_modi As Date)

        Dim conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        ' The WHERE on both keys limits the change to that employee and code; any other code for
        ' the same employee is left alone.
        Dim comando As New SqlCommand("UPDATE LEGAJOS_CONCEPTOS_FIJOS_IMPORTE SET IMPORTE = @IMPORTE, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE LEGAJO = @LEGAJO AND CODIGO = @CODIGO", conexion)
        comando.Parameters.AddWithValue("@IMPORTE", importe)
        comando.Parameters.AddWithValue("@COMENTARIOS", comentarios)
        comando.Parameters.AddWithValue("@F_MODI", f_modi)
        comando.Parameters.AddWithValue("@USUARIO", USUARIO)
        comando.Parameters.AddWithValue("@LEGAJO", legajo)
        comando.Parameters.AddWithValue("@CODIGO", codigo)
        conexion.Open()
        ' As in the validity insert, the Finally closes the connection even if the update throws.
        Try
            comando.ExecuteNonQuery()
        Finally
            conexion.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the amount row for the pair; a missing pair affects zero rows without error.
    ''' </summary>
    Public Shared Sub DELETE_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE(ByVal legajo As Long, ByVal codigo As Integer)
        Dim conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim comando As New SqlCommand("DELETE LEGAJOS_CONCEPTOS_FIJOS_IMPORTE WHERE LEGAJO = @LEGAJO AND CODIGO = @CODIGO", conexion)
        comando.Parameters.AddWithValue("@LEGAJO", legajo)
        comando.Parameters.AddWithValue("@CODIGO", codigo)
        conexion.Open()
        comando.ExecuteNonQuery()
        conexion.Close()
    End Sub
#End Region

#Region "Consultas CONCEPTOS_FIJO_PORCENTAJE"
    ''' <summary>
    ''' Counts percentage rows for the pair; a count above zero means the pair is already stored.
    ''' </summary>
    Public Shared Function EXISTE_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE(ByVal legajo As Long, ByVal codigo As Integer) As Boolean
        Dim existe As Long
        Dim conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim comando As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE WHERE LEGAJO = @LEGAJO AND CODIGO = @CODIGO", conexion)
        comando.Parameters.AddWithValue("@LEGAJO", legajo)
        comando.Parameters.AddWithValue("@CODIGO", codigo)
        conexion.Open()
        existe = comando.ExecuteScalar
        conexion.Close()
        Return existe > 0
    End Function

    ''' <summary>
    ''' Inserts one percentage row, recording USUARIO and F_ALTA along with the value.
    ''' </summary>
    Public Shared Sub INSERT_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE(ByVal legajo As Long,
                                                                ByVal codigo As Integer,
                                                                ByVal porcentaje As Decimal,
                                                                ByVal comentarios As String,
                                                                ByVal f_alta As Date)

        Dim conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim comando As New SqlCommand("INSERT INTO LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE (LEGAJO, CODIGO, PORCENTAJE, COMENTARIOS, F_ALTA, USUARIO) VALUES (@LEGAJO, @CODIGO, @PORCENTAJE, @COMENTARIOS, @F_ALTA, @USUARIO)", conexion)
        comando.Parameters.AddWithValue("@LEGAJO", legajo)
        comando.Parameters.AddWithValue("@CODIGO", codigo)
        ' The percentage is stored exactly as passed; this method does no scaling and no range
        ' check.
        comando.Parameters.AddWithValue("@PORCENTAJE", porcentaje)
        comando.Parameters.AddWithValue("@COMENTARIOS", comentarios)
        comando.Parameters.AddWithValue("@F_ALTA", f_alta)
        comando.Parameters.AddWithValue("@USUARIO", USUARIO)
        conexion.Open()
        comando.ExecuteNonQuery()
        conexion.Close()
    End Sub

    ''' <summary>
    ''' Replaces the percentage and comments and stamps F_MODI and USUARIO. A missing pair changes
    ''' nothing and raises no error.
    ''' </summary>
    Public Shared Sub UPDATE_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE(ByVal legajo As Long,
                                                             ByVal codigo As Integer,
                                                             ByVal porcentaje As Decimal,
                                                             ByVal comentarios As String,
                                                             ByVal f_modi As Date)

        Dim conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim comando As New SqlCommand("UPDATE LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE SET PORCENTAJE = @PORCENTAJE, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE LEGAJO = @LEGAJO AND CODIGO = @CODIGO", conexion)
        comando.Parameters.AddWithValue("@PORCENTAJE", porcentaje)
        comando.Parameters.AddWithValue("@COMENTARIOS", comentarios)
        comando.Parameters.AddWithValue("@F_MODI", f_modi)
        comando.Parameters.AddWithValue("@USUARIO", USUARIO)
        comando.Parameters.AddWithValue("@LEGAJO", legajo)
        comando.Parameters.AddWithValue("@CODIGO", codigo)
        conexion.Open()
        comando.ExecuteNonQuery()
        conexion.Close()
    End Sub

    ''' <summary>
    ''' Deletes the percentage row for the pair; nothing is returned to show whether a row existed.
    ''' </summary>
    Public Shared Sub DELETE_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE(ByVal legajo As Long, ByVal codigo As Integer)
        Dim conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim comando As New SqlCommand("DELETE LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE WHERE LEGAJO = @LEGAJO AND CODIGO = @CODIGO", conexion)
        comando.Parameters.AddWithValue("@LEGAJO", legajo)
        comando.Parameters.AddWithValue("@CODIGO", codigo)
        conexion.Open()
        comando.ExecuteNonQuery()
        conexion.Close()
    End Sub
#End Region

#Region "Consultas CONCEPTOS_FIJO_PRECIO"
    ''' <summary>
    ''' Counts price rows for the pair, so the caller can choose between the price insert and
    ''' update.
    ''' </summary>
    Public Shared Function EXISTE_LEGAJOS_CONCEPTOS_FIJOS_PRECIO(ByVal legajo As Long, ByVal codigo As Integer) As Boolean
        Dim existe As Long
        Dim conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim comando As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONCEPTOS_FIJOS_PRECIO WHERE LEGAJO = @LEGAJO AND CODIGO = @CODIGO", conexion)
        comando.Parameters.AddWithValue("@LEGAJO", legajo)
        comando.Parameters.AddWithValue("@CODIGO", codigo)
        conexion.Open()
        existe = comando.ExecuteScalar
        conexion.Close()
        Return existe > 0
    End Function

    ''' <summary>
    ''' Inserts one price row, recording USUARIO and F_ALTA along with the price.
    ''' </summary>
    Public Shared Sub INSERT_LEGAJOS_CONCEPTOS_FIJOS_PRECIO(ByVal legajo As Long,
                                                                ByVal codigo As Integer,
                                                                ByVal precio As Decimal,
                                                                ByVal comentarios As String,
                                                                ByVal f_alta As Date)

        Dim conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim comando As New SqlCommand("INSERT INTO LEGAJOS_CONCEPTOS_FIJOS_PRECIO (LEGAJO, CODIGO, PRECIO, COMENTARIOS, F_ALTA, USUARIO) VALUES (@LEGAJO, @CODIGO, @PRECIO, @COMENTARIOS, @F_ALTA, @USUARIO)", conexion)
        comando.Parameters.AddWithValue("@LEGAJO", legajo)
        comando.Parameters.AddWithValue("@CODIGO", codigo)
        comando.Parameters.AddWithValue("@PRECIO", precio)
        comando.Parameters.AddWithValue("@COMENTARIOS", comentarios)
        comando.Parameters.AddWithValue("@F_ALTA", f_alta)
        comando.Parameters.AddWithValue("@USUARIO", USUARIO)
        conexion.Open()
        comando.ExecuteNonQuery()
        conexion.Close()
    End Sub

    ''' <summary>
    ''' Replaces the price and comments for the pair and stamps F_MODI and USUARIO; F_ALTA stays as
    ''' first written.
    ''' </summary>
    Public Shared Sub UPDATE_LEGAJOS_CONCEPTOS_FIJOS_PRECIO(ByVal legajo As Long,
                                                             ByVal codigo As Integer,
                                                             ByVal precio As Decimal,
                                                             ByVal comentarios As String,
                                                             ByVal f_modi As Date)

        Dim conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim comando As New SqlCommand("UPDATE LEGAJOS_CONCEPTOS_FIJOS_PRECIO SET PRECIO = @PRECIO, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE LEGAJO = @LEGAJO AND CODIGO = @CODIGO", conexion)
        comando.Parameters.AddWithValue("@PRECIO", precio)
        comando.Parameters.AddWithValue("@COMENTARIOS", comentarios)
        comando.Parameters.AddWithValue("@F_MODI", f_modi)
        comando.Parameters.AddWithValue("@USUARIO", USUARIO)
        comando.Parameters.AddWithValue("@LEGAJO", legajo)
        comando.Parameters.AddWithValue("@CODIGO", codigo)
        conexion.Open()
        comando.ExecuteNonQuery()
        conexion.Close()
    End Sub

    ''' <summary>
    ''' Deletes the price row for the pair; zero affected rows is not an error.
    ''' </summary>
    Public Shared Sub DELETE_LEGAJOS_CONCEPTOS_FIJOS_PRECIO(ByVal legajo As Long, ByVal codigo As Integer)
        Dim conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim comando As New SqlCommand("DELETE LEGAJOS_CONCEPTOS_FIJOS_PRECIO WHERE LEGAJO = @LEGAJO AND CODIGO = @CODIGO", conexion)
        comando.Parameters.AddWithValue("@LEGAJO", legajo)
        comando.Parameters.AddWithValue("@CODIGO", codigo)
        conexion.Open()
        comando.ExecuteNonQuery()
        conexion.Close()
    End Sub
#End Region

#Region "Consultas CONCEPTOS_FIJOS_CANTIDAD"
    ''' <summary>
    ''' Counts quantity rows for the pair; the result is True for any count of one or more.
    ''' </summary>
    Public Shared Function EXISTE_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD(ByVal legajo As Long, ByVal codigo As Integer) As Boolean
        Dim existe As Long
        Dim conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim comando As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD WHERE LEGAJO = @LEGAJO AND CODIGO = @CODIGO", conexion)
        comando.Parameters.AddWithValue("@LEGAJO", legajo)
        comando.Parameters.AddWithValue("@CODIGO", codigo)
        conexion.Open()
        existe = comando.ExecuteScalar
        conexion.Close()
        Return existe > 0
    End Function

    ''' <summary>
    ''' Inserts one quantity row. The quantity is Decimal, so fractional values such as 1.5 reach
    ''' the parameter unchanged.
    ''' </summary>
    Public Shared Sub INSERT_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD(ByVal legajo As Long,
                                                                ByVal codigo As Integer,
                                                                ByVal cantidad As Decimal,
                                                                ByVal comentarios As String,
                                                                ByVal f_alta As Date)

        Dim conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim comando As New SqlCommand("INSERT INTO LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD (LEGAJO, CODIGO, CANTIDAD, COMENTARIOS, F_ALTA, USUARIO) VALUES (@LEGAJO, @CODIGO, @CANTIDAD, @COMENTARIOS, @F_ALTA, @USUARIO)", conexion)
        comando.Parameters.AddWithValue("@LEGAJO", legajo)
        comando.Parameters.AddWithValue("@CODIGO", codigo)
        comando.Parameters.AddWithValue("@CANTIDAD", cantidad)
        comando.Parameters.AddWithValue("@COMENTARIOS", comentarios)
        comando.Parameters.AddWithValue("@F_ALTA", f_alta)
        comando.Parameters.AddWithValue("@USUARIO", USUARIO)
        conexion.Open()
        comando.ExecuteNonQuery()
        conexion.Close()
    End Sub
    ''' <summary>
    ''' Replaces the quantity and comments and stamps F_MODI and USUARIO for the pair.
    ''' </summary>
    Public Shared Sub UPDATE_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD(ByVal legajo As Long,
                                                             ByVal codigo As Integer,
                                                             ByVal cantidad As Decimal,
                                                             ByVal comentarios As String,
                                                             ByVal f_modi As Date)

        Dim conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim comando As New SqlCommand("UPDATE LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD SET CANTIDAD = @CANTIDAD, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE LEGAJO = @LEGAJO AND CODIGO = @CODIGO", conexion)
        comando.Parameters.AddWithValue("@CANTIDAD", cantidad)
        comando.Parameters.AddWithValue("@COMENTARIOS", comentarios)
        comando.Parameters.AddWithValue("@F_MODI", f_modi)
        comando.Parameters.AddWithValue("@USUARIO", USUARIO)
        comando.Parameters.AddWithValue("@LEGAJO", legajo)
        comando.Parameters.AddWithValue("@CODIGO", codigo)
        conexion.Open()
        comando.ExecuteNonQuery()
        conexion.Close()
    End Sub

    ''' <summary>
    ''' Deletes the quantity row for the pair, and returns silently when it is absent.
    ''' </summary>
    Public Shared Sub DELETE_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD(ByVal legajo As Long, ByVal codigo As Integer)
        Dim conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim comando As New SqlCommand("DELETE LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD WHERE LEGAJO = @LEGAJO AND CODIGO = @CODIGO", conexion)
        comando.Parameters.AddWithValue("@LEGAJO", legajo)
        comando.Parameters.AddWithValue("@CODIGO", codigo)
        conexion.Open()
        comando.ExecuteNonQuery()
        conexion.Close()
    End Sub
#End Region

#Region "Consultas CONCEPTOS_FIJOS_MONTO"
    ''' <summary>
    ''' Counts sum rows for the pair; a positive count means an update, not an insert, fits the
    ''' pair.
    ''' </summary>
    Public Shared Function EXISTE_LEGAJOS_CONCEPTOS_FIJOS_MONTO(ByVal legajo As Long, ByVal codigo As Integer) As Boolean
        Dim existe As Long
        Dim conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim comando As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONCEPTOS_FIJOS_MONTO WHERE LEGAJO = @LEGAJO AND CODIGO = @CODIGO", conexion)
        comando.Parameters.AddWithValue("@LEGAJO", legajo)
        comando.Parameters.AddWithValue("@CODIGO", codigo)
        conexion.Open()
        existe = comando.ExecuteScalar
        conexion.Close()
        Return existe > 0
    End Function

    ''' <summary>
    ''' Inserts one sum row, recording USUARIO and F_ALTA along with the value.
    ''' </summary>
    Public Shared Sub INSERT_LEGAJOS_CONCEPTOS_FIJOS_MONTO(ByVal legajo As Long,
                                                           ByVal codigo As Integer,
                                                           ByVal monto As Decimal,
                                                           ByVal comentarios As String,
                                                           ByVal f_alta As Date)

        Dim conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim comando As New SqlCommand("INSERT INTO LEGAJOS_CONCEPTOS_FIJOS_MONTO (LEGAJO, CODIGO, MONTO, COMENTARIOS, F_ALTA, USUARIO) VALUES (@LEGAJO, @CODIGO, @MONTO, @COMENTARIOS, @F_ALTA, @USUARIO)", conexion)
        comando.Parameters.AddWithValue("@LEGAJO", legajo)
        comando.Parameters.AddWithValue("@CODIGO", codigo)
        comando.Parameters.AddWithValue("@MONTO", monto)
        comando.Parameters.AddWithValue("@COMENTARIOS", comentarios)
        comando.Parameters.AddWithValue("@F_ALTA", f_alta)
        comando.Parameters.AddWithValue("@USUARIO", USUARIO)
        conexion.Open()
        comando.ExecuteNonQuery()
        conexion.Close()
    End Sub
    ''' <summary>
    ''' Replaces the sum and comments and stamps F_MODI and USUARIO; rows for other pairs are not
    ''' touched.
    ''' </summary>
    Public Shared Sub UPDATE_LEGAJOS_CONCEPTOS_FIJOS_MONTO(ByVal legajo As Long,
                                                             ByVal codigo As Integer,
                                                             ByVal monto As Decimal,
                                                             ByVal comentarios As String,
                                                             ByVal f_modi As Date)

        Dim conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim comando As New SqlCommand("UPDATE LEGAJOS_CONCEPTOS_FIJOS_MONTO SET MONTO = @MONTO, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE LEGAJO = @LEGAJO AND CODIGO = @CODIGO", conexion)
        comando.Parameters.AddWithValue("@MONTO", monto)
        comando.Parameters.AddWithValue("@COMENTARIOS", comentarios)
        comando.Parameters.AddWithValue("@F_MODI", f_modi)
        comando.Parameters.AddWithValue("@USUARIO", USUARIO)
        comando.Parameters.AddWithValue("@LEGAJO", legajo)
        comando.Parameters.AddWithValue("@CODIGO", codigo)
        conexion.Open()
        comando.ExecuteNonQuery()
        conexion.Close()
    End Sub

    ''' <summary>
    ''' Deletes the sum row for the pair. The Try/Finally around the execute closes the connection
    ''' even when the delete throws.
    ''' </summary>
    Public Shared Sub DELETE_LEGAJOS_CONCEPTOS_FIJOS_MONTO(ByVal legajo As Long, ByVal codigo As Integer)
        Dim conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim comando As New SqlCommand("DELETE LEGAJOS_CONCEPTOS_FIJOS_MONTO WHERE LEGAJO = @LEGAJO AND CODIGO = @CODIGO", conexion)
        comando.Parameters.AddWithValue("@LEGAJO", legajo)
        comando.Parameters.AddWithValue("@CODIGO", codigo)
        conexion.Open()
        Try
            comando.ExecuteNonQuery()
        Finally
            conexion.Close()
        End Try
    End Sub



#End Region

#Region "Consultas CONCEPTOS_FIJOS_INCLUIR"
    ''' <summary>
    ''' Counts include-flag rows for the pair. A stored flag of False still counts, so True here
    ''' means a row exists, not that the flag is set.
    ''' </summary>
    Public Shared Function EXISTE_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR(ByVal legajo As Long, ByVal codigo As Integer) As Boolean
        Dim existe As Long
        Dim conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim comando As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONCEPTOS_FIJOS_INCLUIR WHERE LEGAJO = @LEGAJO AND CODIGO = @CODIGO", conexion)
        comando.Parameters.AddWithValue("@LEGAJO", legajo)
        comando.Parameters.AddWithValue("@CODIGO", codigo)
        conexion.Open()
        existe = comando.ExecuteScalar
        conexion.Close()
        Return existe > 0
    End Function

    ''' <summary>
    ''' Same existence check, but against the valid-flag table rather than the include table. As
    ''' above, it reports that a row exists, not what the flag holds.
    ''' </summary>
    Public Shared Function EXISTE_LEGAJOS_CONCEPTOS_FIJOS_VALIDO(ByVal legajo As Long, ByVal codigo As Integer) As Boolean
        Dim existe As Long
        Dim conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim comando As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONCEPTOS_FIJOS_VALIDO WHERE LEGAJO = @LEGAJO AND CODIGO = @CODIGO", conexion)
        comando.Parameters.AddWithValue("@LEGAJO", legajo)
        comando.Parameters.AddWithValue("@CODIGO", codigo)
        conexion.Open()
        existe = comando.ExecuteScalar
        conexion.Close()
        Return existe > 0
    End Function

    ''' <summary>
    ''' Inserts the include flag for the pair, recording USUARIO and F_ALTA with it.
    ''' </summary>
    Public Shared Sub INSERT_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR(ByVal legajo As Long,
                                                               ByVal codigo As Integer,
                                                               ByVal incluir As Boolean,
                                                               ByVal comentarios As String,
                                                               ByVal f_alta As Date)
        Dim conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim comando As New SqlCommand("INSERT INTO LEGAJOS_CONCEPTOS_FIJOS_INCLUIR (LEGAJO, CODIGO, INCLUIR, COMENTARIOS, F_ALTA, USUARIO) VALUES (@LEGAJO, @CODIGO, @INCLUIR, @COMENTARIOS, @F_ALTA, @USUARIO)", conexion)
        comando.Parameters.AddWithValue("@LEGAJO", legajo)
        comando.Parameters.AddWithValue("@CODIGO", codigo)
        ' A Boolean makes a bit parameter: True is sent as 1 and False as 0.
        comando.Parameters.AddWithValue("@INCLUIR", incluir)
        comando.Parameters.AddWithValue("@COMENTARIOS", comentarios)
        comando.Parameters.AddWithValue("@F_ALTA", f_alta)
        comando.Parameters.AddWithValue("@USUARIO", USUARIO)
        conexion.Open()
        ' The Finally closes the connection even if the insert fails, for instance on a duplicate
        ' pair.
        Try
            comando.ExecuteNonQuery()
        Finally
            conexion.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts the valid flag for the pair. It mirrors the include insert but targets the valid
    ''' table and has no Try/Finally around the execute.
    ''' </summary>
    Public Shared Sub INSERT_LEGAJOS_CONCEPTOS_FIJOS_VALIDO(ByVal legajo As Long,
                                                               ByVal codigo As Integer,
                                                               ByVal valido As Boolean,
                                                               ByVal comentarios As String,
                                                               ByVal f_alta As Date)
        Dim conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim comando As New SqlCommand("INSERT INTO LEGAJOS_CONCEPTOS_FIJOS_VALIDO (LEGAJO, CODIGO, VALIDO, COMENTARIOS, F_ALTA, USUARIO) VALUES (@LEGAJO, @CODIGO, @VALIDO, @COMENTARIOS, @F_ALTA, @USUARIO)", conexion)
        comando.Parameters.AddWithValue("@LEGAJO", legajo)
        comando.Parameters.AddWithValue("@CODIGO", codigo)
        comando.Parameters.AddWithValue("@VALIDO", valido)
        comando.Parameters.AddWithValue("@COMENTARIOS", comentarios)
        comando.Parameters.AddWithValue("@F_ALTA", f_alta)
        comando.Parameters.AddWithValue("@USUARIO", USUARIO)
        conexion.Open()
        comando.ExecuteNonQuery()
        conexion.Close()
    End Sub

    ''' <summary>
    ''' Sets the include flag and comments for the pair and stamps F_MODI and USUARIO. A pair with
    ''' no row is left without one; an update never creates a row.
    ''' </summary>
    Public Shared Sub UPDATE_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR(ByVal legajo As Long,
                                                             ByVal codigo As Integer,
                                                             ByVal incluir As Boolean,
                                                             ByVal comentarios As String,
                                                             ByVal f_modi As Date)
        Dim conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim comando As New SqlCommand("UPDATE LEGAJOS_CONCEPTOS_FIJOS_INCLUIR SET INCLUIR = @INCLUIR, COMENTARIOS = @COMENTARIOS, F_MODI= @F_MODI, USUARIO = @USUARIO WHERE LEGAJO = @LEGAJO AND CODIGO = @CODIGO", conexion)
        comando.Parameters.AddWithValue("@INCLUIR", incluir)
        comando.Parameters.AddWithValue("@COMENTARIOS", comentarios)
        comando.Parameters.AddWithValue("@F_MODI", f_modi)
        comando.Parameters.AddWithValue("@USUARIO", USUARIO)
        comando.Parameters.AddWithValue("@LEGAJO", legajo)
        comando.Parameters.AddWithValue("@CODIGO", codigo)
        conexion.Open()
        comando.ExecuteNonQuery()
        conexion.Close()
    End Sub

    ''' <summary>
    ''' Sets the valid flag and comments for the pair and stamps F_MODI and USUARIO, with the same
    ''' no-row behaviour as the include update.
    ''' </summary>
    Public Shared Sub UPDATE_LEGAJOS_CONCEPTOS_FIJOS_VALIDO(ByVal legajo As Long,
                                                             ByVal codigo As Integer,
                                                             ByVal valido As Boolean,
                                                             ByVal comentarios As String,
                                                             ByVal f_modi As Date)
        Dim conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim comando As New SqlCommand("UPDATE LEGAJOS_CONCEPTOS_FIJOS_VALIDO SET VALIDO = @VALIDO, COMENTARIOS = @COMENTARIOS, F_MODI= @F_MODI, USUARIO = @USUARIO WHERE LEGAJO = @LEGAJO AND CODIGO = @CODIGO", conexion)
        comando.Parameters.AddWithValue("@VALIDO", valido)
        comando.Parameters.AddWithValue("@COMENTARIOS", comentarios)
        comando.Parameters.AddWithValue("@F_MODI", f_modi)
        comando.Parameters.AddWithValue("@USUARIO", USUARIO)
        comando.Parameters.AddWithValue("@LEGAJO", legajo)
        comando.Parameters.AddWithValue("@CODIGO", codigo)
        conexion.Open()
        comando.ExecuteNonQuery()
        conexion.Close()
    End Sub

    ''' <summary>
    ''' Deletes the include-flag row for the pair. Afterwards the include EXISTE check returns False
    ''' for that pair.
    ''' </summary>
    Public Shared Sub DELETE_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR(ByVal legajo As Long, ByVal codigo As Integer)
        Dim conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim comando As New SqlCommand("DELETE LEGAJOS_CONCEPTOS_FIJOS_INCLUIR WHERE LEGAJO = @LEGAJO AND CODIGO = @CODIGO", conexion)
        comando.Parameters.AddWithValue("@LEGAJO", legajo)
        comando.Parameters.AddWithValue("@CODIGO", codigo)
        conexion.Open()
        comando.ExecuteNonQuery()
        conexion.Close()
    End Sub

    ''' <summary>
    ''' Deletes the valid-flag row for the pair. The include-flag row for the same pair is a
    ''' separate row and stays.
    ''' </summary>
    Public Shared Sub DELETE_LEGAJOS_CONCEPTOS_FIJOS_VALIDO(ByVal legajo As Long, ByVal codigo As Integer)
        Dim conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim comando As New SqlCommand("DELETE LEGAJOS_CONCEPTOS_FIJOS_VALIDO WHERE LEGAJO = @LEGAJO AND CODIGO = @CODIGO", conexion)
        comando.Parameters.AddWithValue("@LEGAJO", legajo)
        comando.Parameters.AddWithValue("@CODIGO", codigo)
        conexion.Open()
        comando.ExecuteNonQuery()
        conexion.Close()
    End Sub

#End Region


End Class
