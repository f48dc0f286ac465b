''' <summary>
''' Maintains general deduction entries in LEGAJOS_F572_DEDUCCIONES_GENERALES, where a row is
''' located by EJERCICIO, PERIODO, legajo, CUIT and CONCEPTO. Existence, update and delete all
''' filter on those same five columns, so they address the row an insert created for that
''' combination. Update rewrites the date, name, address, amount and comments but none of the
''' locating columns. Every method opens a fresh connection for one parameterized statement and
''' disposes it through Using blocks.
''' </summary>
Public Class oLEGAJOS_F572_DEDUCCIONES_GENERALES
    ''' <summary>
    ''' Adds the entry as given, without checking for an existing row with the same five locating
    ''' values. The existence function is how a caller detects one first.
    ''' </summary>
    Public Shared Sub INSERT_LEGAJOS_F572_DEDUCCIONES_GENERALES(ByVal ejercicio As String, ByVal periodo As String, ByVal legajo As Long, ByVal fecha As Date, ByVal nombre As String, ByVal cuit As String, ByVal domicilio As String, ByVal monto As Decimal, ByVal concepto As String, ByVal comentarios As String)
        Using DB As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            DB.Open()
            Using COMANDO As New SqlClient.SqlCommand("INSERT INTO LEGAJOS_F572_DEDUCCIONES_GENERALES " &
                                                      "(EJERCICIO,PERIODO,LEGAJO,FECHA,NOMBRE,CUIT,DOMICILIO,MONTO,CONCEPTO,COMENTARIOS) VALUES " &
                                                      "(@EJERCICIO,@PERIODO,@LEGAJO,@FECHA,@NOMBRE,@CUIT,@DOMICILIO,@MONTO,@CONCEPTO,@COMENTARIOS)", DB)
                With COMANDO.Parameters
                    .AddWithValue("@EJERCICIO", ejercicio)
                    .AddWithValue("@PERIODO", periodo)
                    .AddWithValue("@LEGAJO", legajo)
                    .AddWithValue("@FECHA", fecha)
                    .AddWithValue("@NOMBRE", nombre)
                    .AddWithValue("@CUIT", cuit)
                    .AddWithValue("@DOMICILIO", domicilio)
                    ' The Decimal amount is passed as a decimal parameter, so the exact value
                    ' given reaches SQL Server.
                    .AddWithValue("@MONTO", monto)
                    .AddWithValue("@CONCEPTO", concepto)
                    .AddWithValue("@COMENTARIOS", comentarios)
                End With
                COMANDO.ExecuteNonQuery()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Any positive count returns True, so one matching row and several matching rows both report
    ''' as existing.
    ''' </summary>
    Public Shared Function EXISTE_LEGAJOS_F572_DEDUCCIONES_GENERALES(ByVal ejercicio As String, ByVal periodo As String, ByVal legajo As Long, ByVal cuit As String, ByVal concepto As String) As Boolean
        Dim existe As Boolean
        Using DB As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            DB.Open()
            Using COMANDO As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE " &
                                                      "EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO AND " &
                                                      "LEGAJO = @LEGAJO AND CUIT = @CUIT AND " &
                                                      "CONCEPTO = @CONCEPTO", DB)
                With COMANDO.Parameters
                    .AddWithValue("@EJERCICIO", ejercicio)
                    .AddWithValue("@PERIODO", periodo)
                    .AddWithValue("@LEGAJO", legajo)
                    .AddWithValue("@CUIT", cuit)
                    .AddWithValue("@CONCEPTO", concepto)
                End With
                existe = CLng(COMANDO.ExecuteScalar) > 0
            End Using
        End Using
        Return existe
    End Function
    Public Shared Sub UPDATE_LEGAJOS_F572_DEDUCCIONES_GENERALES(ByVal ejercicio As String, ByVal periodo As String, ByVal legajo As Long, ByVal fecha As Date, ByVal nombre As String, ByVal cuit As String, ByVal domicilio As String, ByVal monto As Decimal, ByVal concepto As String, ByVal comentarios As String)
        Using DB As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            DB.Open()
            ' CONCEPTO, like CUIT and PERIODO, appears only in the WHERE clause. An entry can't be
            ' moved to another concept by updating; it has to be deleted and inserted under the
            ' new value.
            Using COMANDO As New SqlClient.SqlCommand("UPDATE LEGAJOS_F572_DEDUCCIONES_GENERALES SET " &
                                                      "FECHA = @FECHA,NOMBRE = @NOMBRE,DOMICILIO = @DOMICILIO,MONTO = @MONTO,COMENTARIOS = @COMENTARIOS " &
                                                      "WHERE EJERCICIO = @EJERCICIO AND LEGAJO = @LEGAJO AND PERIODO = @PERIODO AND CUIT = @CUIT AND CONCEPTO = @CONCEPTO", DB)
                With COMANDO.Parameters
                    .AddWithValue("@FECHA", fecha)
                    .AddWithValue("@NOMBRE", nombre)
                    .AddWithValue("@DOMICILIO", domicilio)
                    .AddWithValue("@MONTO", monto)
                    ' @CONCEPTO sits among the SET values in this list but is used only to match
                    ' the row. SqlClient binds by name, so its position makes no difference.
                    .AddWithValue("@CONCEPTO", concepto)
                    .AddWithValue("@COMENTARIOS", comentarios)
                    .AddWithValue("@EJERCICIO", ejercicio)
                    .AddWithValue("@LEGAJO", legajo)
                    .AddWithValue("@PERIODO", periodo)
                    .AddWithValue("@CUIT", cuit)
                End With
                COMANDO.ExecuteNonQuery()
            End Using
        End Using

    End Sub
    ''' <summary>
    ''' Removes the entry matching all five locating values. When none matches, zero rows are
    ''' affected and no error surfaces.
    ''' </summary>
    Public Shared Sub DELETE_LEGAJOS_F572_DEDUCCIONES_GENERALES(ByVal ejercicio As String, ByVal periodo As String, ByVal legajo As Long, ByVal cuit As String, ByVal concepto As String)
        Using DB As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            DB.Open()
            Using COMANDO As New SqlClient.SqlCommand("DELETE FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE " &
                                                      "EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO AND " &
                                                      "LEGAJO = @LEGAJO AND CUIT = @CUIT AND CONCEPTO = @CONCEPTO", DB)
                With COMANDO.Parameters
                    .AddWithValue("@EJERCICIO", ejercicio)
                    .AddWithValue("@PERIODO", periodo)
                    .AddWithValue("@LEGAJO", legajo)
                    .AddWithValue("@CUIT", cuit)
                    .AddWithValue("@CONCEPTO", concepto)
                End With
                COMANDO.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Class
