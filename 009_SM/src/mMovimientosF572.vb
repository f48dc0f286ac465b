' Reads and writes rows of LEGAJOS_F572_OTROS_EMPLEADORES that hold another employer's name,
' address, gross amounts, withholding amounts and comments for one legajo. UPDATE, DELETE and
' EXISTE identify a row by the four values EJERCICIO, PERIODO, LEGAJO and CUIT. Each routine opens
' its own connection, runs one parameterized command and disposes both, so no state carries over
' between calls. A caller can use EXISTE to choose between UPDATE and INSERT, because INSERT never
' checks for an existing row, but nothing here enforces that order. Database errors always reach
' the caller.
Imports BrimeLin
Imports System.Data.SqlClient

Module mMovimientosF572


    ''' <summary>
    ''' Adds one row from all nineteen arguments. It does not look for an existing row with the same
    ''' key, so any duplicate is caught only by the table's own constraints. AddWithValue infers
    ''' each SQL type from the .NET value, so legajo goes in as a 64-bit integer and the amounts as
    ''' decimals. A string argument that is Nothing leaves its parameter without a value, and
    ''' SqlClient then fails the command instead of storing NULL.
    ''' </summary>
    Public Sub INSERT_LEGAJOS_F572_OTROS_EMPLEADORES(
                                     ByVal ejercicio As String, ByVal periodo As String, ByVal legajo As Int64,
                                     ByVal fecha As Date, ByVal nombre As String, ByVal cuit As String, ByVal domicilio As String,
                                     ByVal bruto1 As Decimal, ByVal bruto2 As Decimal,
                                     ByVal retencion_ju1 As Decimal, ByVal retencion_ju2 As Decimal,
                                     ByVal retencion_os1 As Decimal, ByVal retencion_os2 As Decimal,
                                     ByVal retencion_sv1 As Decimal, ByVal retencion_sv2 As Decimal,
                                     ByVal retencion_gr1 As Decimal, ByVal retencion_gr2 As Decimal,
                                     ByVal retencion_ga As Decimal, ByVal comentarios As String
                                     )
        Try
            ' Every routine in this module passes Integer.MinValue. Its meaning is settled inside
            ' CADENA_CONEXION_SQLSERVER.
            Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cnn.Open()

                Using cmd As New SqlCommand(
                        "INSERT INTO LEGAJOS_F572_OTROS_EMPLEADORES " _
                       & "(EJERCICIO, PERIODO, LEGAJO, FECHA, NOMBRE, CUIT, DOMICILIO, " _
                       & "BRUTO1, BRUTO2, RETENCION_JU1, RETENCION_JU2, RETENCION_OS1, RETENCION_OS2, " _
                       & "RETENCION_SV1, RETENCION_SV2, RETENCION_GR1, RETENCION_GR2, RETENCION_GA, COMENTARIOS) " _
                       & "VALUES (@EJERCICIO, @PERIODO, @LEGAJO, @FECHA, @NOMBRE, @CUIT, @DOMICILIO, " _
                       & "@BRUTO1, @BRUTO2, @RETENCION_JU1, @RETENCION_JU2, @RETENCION_OS1, @RETENCION_OS2, " _
                       & "@RETENCION_SV1, @RETENCION_SV2, @RETENCION_GR1, @RETENCION_GR2, @RETENCION_GA, @COMENTARIOS)", cnn)
                    cmd.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                    cmd.Parameters.AddWithValue("@PERIODO", periodo)
                    cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                    cmd.Parameters.AddWithValue("@FECHA", fecha)
                    cmd.Parameters.AddWithValue("@NOMBRE", nombre)
                    cmd.Parameters.AddWithValue("@CUIT", cuit)
                    cmd.Parameters.AddWithValue("@DOMICILIO", domicilio)
                    cmd.Parameters.AddWithValue("@BRUTO1", bruto1)
                    cmd.Parameters.AddWithValue("@BRUTO2", bruto2)
                    cmd.Parameters.AddWithValue("@RETENCION_JU1", retencion_ju1)
                    cmd.Parameters.AddWithValue("@RETENCION_JU2", retencion_ju2)
                    cmd.Parameters.AddWithValue("@RETENCION_OS1", retencion_os1)
                    cmd.Parameters.AddWithValue("@RETENCION_OS2", retencion_os2)
                    cmd.Parameters.AddWithValue("@RETENCION_SV1", retencion_sv1)
                    cmd.Parameters.AddWithValue("@RETENCION_SV2", retencion_sv2)
                    cmd.Parameters.AddWithValue("@RETENCION_GR1", retencion_gr1)
                    cmd.Parameters.AddWithValue("@RETENCION_GR2", retencion_gr2)
                    cmd.Parameters.AddWithValue("@RETENCION_GA", retencion_ga)
                    cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                    ' ExecuteNonQuery returns the number of affected rows, and that count is
                    ' discarded here.
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As Exception
            ' Throw without an argument keeps the original stack trace. The Using blocks have
            ' already disposed the command and connection by the time the exception leaves.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites every non-key column of the row that matches all four key values. EJERCICIO,
    ''' PERIODO, LEGAJO and CUIT are never changed, so moving a row to a different cuit takes DELETE
    ''' followed by INSERT. If no row matches, nothing changes and no error is raised, because the
    ''' affected count is ignored. This routine has no Try block, yet exceptions still reach the
    ''' caller just as in the others.
    ''' </summary>
    Public Sub UPDATE_LEGAJOS_F572_OTROS_EMPLEADORES(
                                    ByVal ejercicio As String, ByVal periodo As String, ByVal legajo As Int64,
                                    ByVal fecha As Date, ByVal nombre As String, ByVal cuit As String, ByVal domicilio As String,
                                    ByVal bruto1 As Decimal, ByVal bruto2 As Decimal,
                                    ByVal retencion_ju1 As Decimal, ByVal retencion_ju2 As Decimal,
                                    ByVal retencion_os1 As Decimal, ByVal retencion_os2 As Decimal,
                                    ByVal retencion_sv1 As Decimal, ByVal retencion_sv2 As Decimal,
                                    ByVal retencion_gr1 As Decimal, ByVal retencion_gr2 As Decimal,
                                    ByVal retencion_ga As Decimal, ByVal comentarios As String
                                    )
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()

            Using cmd As New SqlCommand(
                    "UPDATE LEGAJOS_F572_OTROS_EMPLEADORES SET " _
                   & "FECHA = @FECHA, NOMBRE = @NOMBRE, DOMICILIO = @DOMICILIO, " _
                   & "BRUTO1 = @BRUTO1, BRUTO2 = @BRUTO2, " _
                   & "RETENCION_JU1 = @RETENCION_JU1, RETENCION_JU2 = @RETENCION_JU2, " _
                   & "RETENCION_OS1 = @RETENCION_OS1, RETENCION_OS2 = @RETENCION_OS2, " _
                   & "RETENCION_SV1 = @RETENCION_SV1, RETENCION_SV2 = @RETENCION_SV2, " _
                   & "RETENCION_GR1 = @RETENCION_GR1, RETENCION_GR2 = @RETENCION_GR2, " _
                   & "RETENCION_GA = @RETENCION_GA, COMENTARIOS = @COMENTARIOS " _
                   & "WHERE EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO AND LEGAJO = @LEGAJO AND CUIT = @CUIT", cnn)
                cmd.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                cmd.Parameters.AddWithValue("@PERIODO", periodo)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@FECHA", fecha)
                cmd.Parameters.AddWithValue("@NOMBRE", nombre)
                ' @CUIT appears only in the WHERE clause and never in the SET list, which is why a
                ' cuit cannot be edited here.
                cmd.Parameters.AddWithValue("@CUIT", cuit)
                cmd.Parameters.AddWithValue("@DOMICILIO", domicilio)
                cmd.Parameters.AddWithValue("@BRUTO1", bruto1)
                cmd.Parameters.AddWithValue("@BRUTO2", bruto2)
                cmd.Parameters.AddWithValue("@RETENCION_JU1", retencion_ju1)
                cmd.Parameters.AddWithValue("@RETENCION_JU2", retencion_ju2)
                cmd.Parameters.AddWithValue("@RETENCION_OS1", retencion_os1)
                cmd.Parameters.AddWithValue("@RETENCION_OS2", retencion_os2)
                cmd.Parameters.AddWithValue("@RETENCION_SV1", retencion_sv1)
                cmd.Parameters.AddWithValue("@RETENCION_SV2", retencion_sv2)
                cmd.Parameters.AddWithValue("@RETENCION_GR1", retencion_gr1)
                cmd.Parameters.AddWithValue("@RETENCION_GR2", retencion_gr2)
                cmd.Parameters.AddWithValue("@RETENCION_GA", retencion_ga)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Removes every row matching all four key values. If no row matches, it deletes nothing and
    ''' reports nothing.
    ''' </summary>
    Public Sub DELETE_LEGAJOS_F572_OTROS_EMPLEADORES(ByVal ejercicio As String, ByVal periodo As String, ByVal legajo As Int64, ByVal cuit As String)
        Try
            Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cnn.Open()

                Using cmd As New SqlCommand(
                        "DELETE FROM LEGAJOS_F572_OTROS_EMPLEADORES " _
                       & "WHERE EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO AND LEGAJO = @LEGAJO AND CUIT = @CUIT", cnn)
                    cmd.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                    cmd.Parameters.AddWithValue("@PERIODO", periodo)
                    cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                    cmd.Parameters.AddWithValue("@CUIT", cuit)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Counts the rows that match the four key values and returns True when there is at least one.
    ''' For example, two matching rows give 2, and 2 &gt; 0 returns True, while no match gives 0 and
    ''' returns False.
    ''' </summary>
    Public Function EXISTE_LEGAJOS_F572_OTROS_EMPLEADORES(ByVal ejercicio As String, ByVal periodo As String, ByVal legajo As Int64, ByVal cuit As String) As Boolean
        Try
            Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cnn.Open()

                Using cmd As New SqlCommand(
                        "SELECT COUNT(*) FROM LEGAJOS_F572_OTROS_EMPLEADORES " _
                       & "WHERE EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO AND LEGAJO = @LEGAJO AND CUIT = @CUIT", cnn)
                    cmd.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                    cmd.Parameters.AddWithValue("@PERIODO", periodo)
                    cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                    cmd.Parameters.AddWithValue("@CUIT", cuit)
                    ' ExecuteScalar returns the COUNT(*) result as a boxed Integer, and CLng
                    ' converts it to Long before the comparison. Returning from inside the Using
                    ' blocks still disposes the command and connection.
                    Return (CLng(cmd.ExecuteScalar()) > 0)
                End Using
            End Using
        Catch ex As Exception
            ' The rethrow keeps the original exception and its stack trace, so the caller cannot
            ' mistake a failed query for a missing row.
            Throw
        End Try
    End Function


End Module
