''' <summary>
''' Stores which TIPO_TABLA applies to each LEGAJO for each EJERCICIO, in a table this class can
''' also create and seed. CREATE and INICIALIZA run inside a caller's transaction, while the other
''' methods open their own connection. The primary key on LEGAJO and EJERCICIO allows only one row
''' per pair, so INSERT fails for an existing pair, and EXISTE lets callers choose between INSERT
''' and the update method. Lookups fall back to the latest earlier EJERCICIO, and to type 1 when no
''' row applies.
''' </summary>
Public Class oLEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS

    Public Shared Sub CREATE_LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS(trs As SqlClient.SqlTransaction)
        Dim sql = "CREATE TABLE LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS(LEGAJO bigint NOT NULL, EJERCICIO NVARCHAR(4) NOT NULL, TIPO_TABLA smallint NOT NULL, CONSTRAINT PK_LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS PRIMARY KEY CLUSTERED (LEGAJO ASC ,EJERCICIO Asc))"
        Using cmd = New SqlClient.SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Sub INSERT_LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS(legajo As Long, ejercicio As String, tabla As Short)
        Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd = New SqlClient.SqlCommand("INSERT INTO LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS (LEGAJO, EJERCICIO, TIPO_TABLA) VALUES (@LEGAJO, @EJERCICIO, @TIPO_TABLA)", cnn)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                cmd.Parameters.AddWithValue("@TIPO_TABLA", tabla)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Shared Sub UDPATE_LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS(legajo As Long, ejercicio As String, tipo_tabla As Short)
        Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd = New SqlClient.SqlCommand("UPDATE LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS SET TIPO_TABLA = @TIPO_TABLA WHERE LEGAJO = " & legajo & " AND EJERCICIO = @EJERCICIO", cnn)
                cmd.Parameters.AddWithValue("@TIPO_TABLA", tipo_tabla)
                ' A Nothing EJERCICIO is sent as an empty string, so it matches only rows whose
                ' EJERCICIO is empty; an unmatched pair updates zero rows without error.
                cmd.Parameters.AddWithValue("@EJERCICIO", If(ejercicio, ""))
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Shared Sub DELETE_LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS(legajo As Long, ejercicio As String)
        Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd = New SqlClient.SqlCommand("DELETE FROM LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS WHERE LEGAJO = " & legajo & " AND EJERCICIO = @EJERCICIO", cnn)
                cmd.Parameters.AddWithValue("@EJERCICIO", If(ejercicio, ""))
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Shared Function EXISTE_LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS(legajo As Long, ejercicio As String) As Boolean
        Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd = New SqlClient.SqlCommand("SELECT COUNT(*) FROM LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS WHERE LEGAJO = " & legajo & " AND EJERCICIO = @EJERCICIO", cnn)
                cmd.Parameters.AddWithValue("@EJERCICIO", If(ejercicio, ""))
                Dim result = CInt(cmd.ExecuteScalar())
                If result > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Seeds the table from LEGAJOS.GANANCIAS_TABLA_DEDUCCIONES, writing one row for '2013' and one
    ''' for '2014' per LEGAJO. Values of 1 or less are not copied, and the lookup below returns 1
    ''' when no row is found, so those LEGAJOs still resolve to 1. Running this twice violates the
    ''' primary key on the first insert.
    ''' </summary>
    Public Shared Sub INICIALIZA_LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS(trs As SqlClient.SqlTransaction)
        'LEGAJOS
        Using cmd = New SqlClient.SqlCommand("INSERT LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS (LEGAJO, EJERCICIO, TIPO_TABLA) SELECT LEGAJO, '2013', GANANCIAS_TABLA_DEDUCCIONES FROM LEGAJOS WHERE GANANCIAS_TABLA_DEDUCCIONES > 1", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        Using cmd = New SqlClient.SqlCommand("INSERT LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS (LEGAJO, EJERCICIO, TIPO_TABLA) SELECT LEGAJO, '2014', GANANCIAS_TABLA_DEDUCCIONES FROM LEGAJOS WHERE GANANCIAS_TABLA_DEDUCCIONES > 1", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Function SELECT_LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS_TIPO_TABLA(legajo As Long, ejercicio As String) As Short
        ' This is a string comparison, under which four-digit years order as numbers; a Nothing
        ' EJERCICIO compares as an empty string, so it also returns 0 without querying.
        If ejercicio < "2004" Then
            Return 0
        Else
            Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cnn.Open()
                ' Takes the latest stored EJERCICIO not after the requested one: with rows for
                ' '2013' and '2014', asking for '2016' returns the '2014' type, while asking for
                ' '2010' finds no row and returns 1.
                Dim sql = "SELECT TOP 1 TIPO_TABLA FROM LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS WHERE LEGAJO = " & legajo & " AND EJERCICIO <= @EJERCICIO ORDER BY EJERCICIO DESC"
                Using cmd = New SqlClient.SqlCommand(sql, cnn)
                    cmd.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                    Dim reader = cmd.ExecuteReader
                    If reader.Read Then
                        Return CShort(reader.Item(0))
                    Else
                        Return 1
                    End If
                End Using
            End Using
        End If
    End Function

End Class
