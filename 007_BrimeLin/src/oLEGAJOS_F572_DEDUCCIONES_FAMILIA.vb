''' <summary>
''' Records people declared with a PARENTESCO for an employee in LEGAJOS_F572_DEDUCCIONES_FAMILIA.
''' Each row is located by EJERCICIO, legajo, DNI and its FECHA_ALTA/FECHA_BAJA pair. The two
''' existence checks differ: one looks for that exact date pair, the other for any stored range of
''' the same DNI that overlaps the given one. Update keeps the five locating columns and rewrites
''' the rest, so changing a person's date range means deleting and inserting again. Each method uses
''' its own connection and one parameterized statement, and nothing is shared between calls.
''' </summary>
Public Class oLEGAJOS_F572_DEDUCCIONES_FAMILIA
    Public Shared Function EXISTE_LEGAJOS_F572_DEDUCCIONES_FAMILIA(ByVal ejercicio As String, ByVal legajo As Long, ByVal dni As String, ByVal fecha_alta As Date, ByVal fecha_baja As Date) As Boolean
        Dim EXISTE As Boolean
        Using DB As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            DB.Open()
            Using COMANDO As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LEGAJOS_F572_DEDUCCIONES_FAMILIA WHERE " &
                                                      "EJERCICIO = @EJERCICIO AND LEGAJO = @LEGAJO AND " &
                                                      "DNI = @DNI AND FECHA_ALTA = @FECHA_ALTA AND FECHA_BAJA = @FECHA_BAJA", DB)
                With COMANDO.Parameters
                    .AddWithValue("@EJERCICIO", ejercicio)
                    .AddWithValue("@LEGAJO", legajo)
                    .AddWithValue("@DNI", dni)
                    .AddWithValue("@FECHA_ALTA", fecha_alta)
                    .AddWithValue("@FECHA_BAJA", fecha_baja)
                End With
                ' True only when a row has exactly these five values. A range that differs by one
                ' day in either bound is not found here, though the overlap check below would find
                ' it.
                EXISTE = CLng(COMANDO.ExecuteScalar) > 0
            End Using
        End Using
        Return EXISTE
    End Function
    ''' <summary>
    ''' Closed-interval overlap: a stored range counts when the given end is on or after its start
    ''' and the given start is on or before its end. For a stored row from day 10 to day 20 of one
    ''' month, days 15–25 match (25 &gt;= 10, 15 &lt;= 20) and days 21–30 do not (21 &gt; 20). A
    ''' query starting on day 20 still matches, because shared endpoints count.
    ''' </summary>
    Public Shared Function EXISTE_LEGAJOS_F572_DEDUCCIONES_FAMILIA_POR_FECHA(ByVal ejercicio As String, ByVal legajo As Long, ByVal dni As String, ByVal fecha_alta As Date, ByVal fecha_baja As Date) As Boolean
        Dim EXISTE As Boolean
        Using DB As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            DB.Open()
            Using COMANDO As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LEGAJOS_F572_DEDUCCIONES_FAMILIA WHERE " &
                                                      "EJERCICIO = @EJERCICIO AND LEGAJO = @LEGAJO AND DNI = @DNI AND " &
                                                      "@FECHA_BAJA >= FECHA_ALTA AND @FECHA_ALTA <= FECHA_BAJA", DB)
                With COMANDO.Parameters
                    .AddWithValue("@EJERCICIO", ejercicio)
                    .AddWithValue("@LEGAJO", legajo)
                    .AddWithValue("@DNI", dni)
                    .AddWithValue("@FECHA_ALTA", fecha_alta)
                    .AddWithValue("@FECHA_BAJA", fecha_baja)
                End With
                EXISTE = CLng(COMANDO.ExecuteScalar) > 0
            End Using
        End Using
        Return EXISTE
    End Function
    ''' <summary>
    ''' Inserts the full row with no duplicate or overlap test. The two EXISTE functions are the
    ''' means to spot an existing or overlapping range before calling this.
    ''' </summary>
    Public Shared Sub INSERT_LEGAJOS_F572_DEDUCCIONES_FAMILIA(ByVal ejercicio As String, ByVal periodo As String, ByVal legajo As Long, ByVal fecha As Date, ByVal nombre As String, ByVal dni As String, ByVal nacimiento As Date, ByVal parentesco As String, ByVal incapacitado As Boolean, ByVal fecha_alta As Date, ByVal fecha_baja As Date, ByVal comentarios As String)
        Using DB As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            DB.Open()
            Using COMANDO As New SqlClient.SqlCommand("INSERT INTO LEGAJOS_F572_DEDUCCIONES_FAMILIA " &
                                                      "(EJERCICIO,PERIODO,LEGAJO,FECHA,NOMBRE,DNI,NACIMIENTO,PARENTESCO,INCAPACITADO,FECHA_ALTA,FECHA_BAJA,COMENTARIOS) VALUES " &
                                                      "(@EJERCICIO,@PERIODO,@LEGAJO,@FECHA,@NOMBRE,@DNI,@NACIMIENTO,@PARENTESCO,@INCAPACITADO,@FECHA_ALTA,@FECHA_BAJA,@COMENTARIOS)", DB)
                With COMANDO.Parameters
                    .AddWithValue("@EJERCICIO", ejercicio)
                    .AddWithValue("@PERIODO", periodo)
                    .AddWithValue("@LEGAJO", legajo)
                    .AddWithValue("@FECHA", fecha)
                    .AddWithValue("@NOMBRE", nombre)
                    .AddWithValue("@DNI", dni)
                    .AddWithValue("@NACIMIENTO", nacimiento)
                    .AddWithValue("@PARENTESCO", parentesco)
                    .AddWithValue("@INCAPACITADO", incapacitado)
                    .AddWithValue("@FECHA_ALTA", fecha_alta)
                    .AddWithValue("@FECHA_BAJA", fecha_baja)
                    .AddWithValue("@COMENTARIOS", comentarios)
                End With
                COMANDO.ExecuteNonQuery()
            End Using
        End Using
    End Sub
    Public Shared Sub UPDATE_LEGAJOS_F572_DEDUCCIONES_FAMILIA(ByVal ejercicio As String, ByVal periodo As String, ByVal legajo As Long, ByVal fecha As Date, ByVal nombre As String, ByVal dni As String, ByVal nacimiento As Date, ByVal parentesco As String, ByVal incapacitado As Boolean, ByVal fecha_alta As Date, ByVal fecha_baja As Date, ByVal comentarios As String)
        Using DB As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            DB.Open()
            ' The SET list leaves out EJERCICIO, LEGAJO, DNI, FECHA_ALTA and FECHA_BAJA because
            ' those five locate the row. Passing a changed value for any of them matches no row,
            ' and nothing is updated.
            Using COMANDO As New SqlClient.SqlCommand("UPDATE LEGAJOS_F572_DEDUCCIONES_FAMILIA SET " &
                                                      "PERIODO = @PERIODO,FECHA = @FECHA,NOMBRE = @NOMBRE,NACIMIENTO = @NACIMIENTO,PARENTESCO = @PARENTESCO,INCAPACITADO = @INCAPACITADO,COMENTARIOS = @COMENTARIOS " &
                                                      "WHERE " &
                                                      "EJERCICIO = @EJERCICIO AND LEGAJO = @LEGAJO AND " &
                                                      "DNI = @DNI AND FECHA_ALTA = @FECHA_ALTA AND FECHA_BAJA = @FECHA_BAJA", DB)
                With COMANDO.Parameters
                    .AddWithValue("@EJERCICIO", ejercicio)
                    .AddWithValue("@PERIODO", periodo)
                    .AddWithValue("@LEGAJO", legajo)
                    .AddWithValue("@FECHA", fecha)
                    .AddWithValue("@NOMBRE", nombre)
                    .AddWithValue("@DNI", dni)
                    .AddWithValue("@NACIMIENTO", nacimiento)
                    .AddWithValue("@PARENTESCO", parentesco)
                    .AddWithValue("@INCAPACITADO", incapacitado)
                    .AddWithValue("@FECHA_ALTA", fecha_alta)
                    .AddWithValue("@FECHA_BAJA", fecha_baja)
                    .AddWithValue("@COMENTARIOS", comentarios)
                End With
                COMANDO.ExecuteNonQuery()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' desde and hasta stand for FECHA_ALTA and FECHA_BAJA and must equal the stored bounds for the
    ''' row to be removed. No overlap matching is done here.
    ''' </summary>
    Public Shared Sub DELETE_LEGAJOS_F572_DEDUCCIONES_FAMILIA(ByVal ejercicio As String, ByVal legajo As Long, ByVal dni As String, ByVal desde As Date, ByVal hasta As Date)
        Using DB As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            DB.Open()
            Using COMANDO As New SqlClient.SqlCommand("DELETE FROM LEGAJOS_F572_DEDUCCIONES_FAMILIA WHERE " &
                                                      "EJERCICIO = @EJERCICIO AND LEGAJO = @LEGAJO AND " &
                                                      "DNI = @DNI AND FECHA_ALTA = @FECHA_ALTA AND FECHA_BAJA = @FECHA_BAJA", DB)
                With COMANDO.Parameters
                    .AddWithValue("@EJERCICIO", ejercicio)
                    .AddWithValue("@LEGAJO", legajo)
                    .AddWithValue("@DNI", dni)
                    ' Unlike the other methods here, which pass Date parameters, this one sends
                    ' the bounds as yyyyMMdd text (four-digit year, two-digit month, two-digit
                    ' day). The match therefore depends on how SQL Server compares that text with
                    ' the column's type.
                    .AddWithValue("@FECHA_ALTA", Format(desde, "yyyyMMdd"))
                    .AddWithValue("@FECHA_BAJA", Format(hasta, "yyyyMMdd"))
                End With
                COMANDO.ExecuteNonQuery()
            End Using
        End Using
    End Sub

End Class
