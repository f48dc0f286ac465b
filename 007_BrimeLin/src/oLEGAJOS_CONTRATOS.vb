' Reads and writes the contract periods of each LEGAJO in LEGAJOS_CONTRATOS, where a row is
' identified by LEGAJO plus a REGISTRO number counted separately for each LEGAJO. INSERT and
' UPDATE_ACTIVO run inside a transaction the caller supplies and neither commits nor rolls back.
' The other methods open and close their own connection, so their work is not part of that
' transaction. A typical sequence is INSERT to obtain the new REGISTRO, then UPDATE_ACTIVO with
' that number in the same transaction to make it the single active row. In INSERT, UPDATE and
' SELECT_HASTA, the default Date value stands for an open-ended HASTA, which is stored as NULL.
Imports System.Data.SqlClient

Public Class oLEGAJOS_CONTRATOS
    ''' <summary>
    ''' Numbers the new row as the highest REGISTRO for this LEGAJO plus one and returns that
    ''' number. With no rows, MAX yields NULL and numbering starts at 1; with existing rows 1, 2 and
    ''' 3, the new row gets 4. Both statements run on the caller's connection and transaction.
    ''' </summary>
    Public Shared Function INSERT(ByVal trs As SqlTransaction, ByVal legajo As Int64, ByVal desde As Date, ByVal hasta As Date, ByVal comentarios As String) As Integer
        Dim registro As Integer

        Using cmd As SqlCommand = New SqlCommand("SELECT MAX(REGISTRO) FROM LEGAJOS_CONTRATOS WHERE LEGAJO = @LEGAJO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            Dim rd As SqlDataReader = cmd.ExecuteReader
            If rd.Read Then
                If Not IsDBNull(rd.Item(0)) Then
                    registro = CType(rd.Item(0), Integer) + 1
                Else
                    registro = 1
                End If
            Else
                registro = 1
            End If
            ' The reader has to be closed before the INSERT runs, because SqlClient allows only
            ' one open reader per connection unless multiple active result sets are enabled.
            rd.Close()
        End Using

        Using cmd As SqlCommand = New SqlCommand("INSERT LEGAJOS_CONTRATOS (LEGAJO, REGISTRO, DESDE, HASTA, COMENTARIOS, F_ALTA, USUARIO)" &
                                              " VALUES (@LEGAJO, @REGISTRO, @DESDE, @HASTA, @COMENTARIOS, @F_ALTA, @USUARIO)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            cmd.Parameters.AddWithValue("@DESDE", desde)
            ' Passing the default Date value for hasta stores HASTA as NULL, which marks the
            ' contract as having no end.
            If hasta <> Nothing Then
                cmd.Parameters.AddWithValue("@HASTA", hasta)
            Else
                cmd.Parameters.AddWithValue("@HASTA", DBNull.Value)
            End If
            cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            ' F_ALTA takes the client machine's clock at the moment of insertion, not a date
            ' produced by the server.
            cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)

            cmd.ExecuteNonQuery()
        End Using

        Return registro
    End Function
    ''' <summary>
    ''' Returns True when at least one row of the LEGAJO has exactly these dates, after the time of
    ''' day is dropped from both values. A default Date hasta switches to the HASTA IS NULL query,
    ''' because a comparison HASTA = NULL never matches in SQL.
    ''' </summary>
    Public Shared Function EXISTE(ByVal legajo As Int64, ByVal desde As Date, ByVal hasta As Date) As Boolean
        Using cnn_sql As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn_sql.Open()
            If hasta <> Nothing Then
                Using cmd_sql As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONTRATOS WHERE LEGAJO = @LEGAJO AND DESDE = @DESDE AND HASTA = @HASTA", cnn_sql)
                    cmd_sql.Parameters.AddWithValue("@LEGAJO", legajo)
                    cmd_sql.Parameters.AddWithValue("@DESDE", desde.Date)
                    cmd_sql.Parameters.AddWithValue("@HASTA", hasta.Date)
                    If CType(cmd_sql.ExecuteScalar, Integer) > 0 Then
                        Return True
                    Else
                        Return False
                    End If
                End Using
            Else
                Using cmd_sql As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CONTRATOS WHERE LEGAJO = @LEGAJO AND DESDE = @DESDE AND HASTA IS NULL", cnn_sql)
                    cmd_sql.Parameters.AddWithValue("@LEGAJO", legajo)
                    cmd_sql.Parameters.AddWithValue("@DESDE", desde.Date)
                    If CType(cmd_sql.ExecuteScalar, Integer) > 0 Then
                        Return True
                    Else
                        Return False
                    End If
                End Using
            End If
        End Using
    End Function


    ''' <summary>
    ''' Rewrites the dates and comments of the row picked by LEGAJO and REGISTRO, on its own
    ''' connection and outside any caller transaction. F_MODI gets the current client time and
    ''' USUARIO is overwritten. If no row matches, nothing changes and no error is raised.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal legajo As Int64, ByVal registro As Integer, ByVal desde As Date, ByVal hasta As Date, ByVal comentarios As String)
        Using cnn_sql As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn_sql.Open()
            Using cmd As SqlCommand = New SqlCommand("UPDATE LEGAJOS_CONTRATOS SET DESDE = @DESDE, HASTA = @HASTA, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE LEGAJO = @LEGAJO AND REGISTRO = @REGISTRO", cnn_sql)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@REGISTRO", registro)
                cmd.Parameters.AddWithValue("@DESDE", desde)
                If hasta <> Nothing Then
                    cmd.Parameters.AddWithValue("@HASTA", hasta)
                Else
                    cmd.Parameters.AddWithValue("@HASTA", DBNull.Value)
                End If
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
                cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Makes REGISTRO the only active row of the LEGAJO: the first statement clears ACTIVO on every
    ''' row and the second sets it on one. The order matters, since in reverse the clear would also
    ''' undo the chosen row. If registro does not exist, every row ends with ACTIVO = 0.
    ''' </summary>
    Public Shared Sub UPDATE_ACTIVO(ByVal trs As SqlTransaction, ByVal legajo As Int64, ByVal registro As Integer)
        Using cmd As SqlCommand = New SqlCommand("UPDATE LEGAJOS_CONTRATOS SET ACTIVO = 0 WHERE LEGAJO = @LEGAJO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.ExecuteNonQuery()
        End Using

        Using cmd As SqlCommand = New SqlCommand("UPDATE LEGAJOS_CONTRATOS SET ACTIVO = 1 WHERE LEGAJO = @LEGAJO AND REGISTRO = @REGISTRO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            cmd.ExecuteNonQuery()
        End Using
    End Sub


    ''' <summary>
    ''' Deletes one row without renumbering the others. Because INSERT uses MAX plus one, deleting
    ''' the highest number, for example 4 out of 1 to 4, lets the next INSERT reuse 4.
    ''' </summary>
    Public Shared Sub DELETE(ByVal legajo As Int64, ByVal registro As Integer)
        Using cnn_sql As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn_sql.Open()
            Using cmd As SqlCommand = New SqlCommand("DELETE LEGAJOS_CONTRATOS WHERE LEGAJO = @LEGAJO AND REGISTRO = @REGISTRO", cnn_sql)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@REGISTRO", registro)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub


    ''' <summary>
    ''' Returns 0 instead of failing when the LEGAJO has no rows, so adding 1 gives the same first
    ''' number that INSERT assigns.
    ''' </summary>
    Public Shared Function SELECT_MAX_REGISTRO(ByVal legajo As Int64) As Integer
        Using cnn_sql As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn_sql.Open()
            Using cmd_sql As SqlCommand = New SqlCommand("SELECT MAX(REGISTRO) FROM LEGAJOS_CONTRATOS WHERE LEGAJO = @LEGAJO", cnn_sql)
                cmd_sql.Parameters.AddWithValue("@LEGAJO", legajo)
                Dim rd_sql As SqlDataReader = cmd_sql.ExecuteReader()
                If rd_sql.Read Then
                    If Not IsDBNull(rd_sql.Item(0)) Then
                        Return CType(rd_sql.Item(0), Integer)
                    Else
                        Return 0
                    End If
                Else
                    Return 0
                End If
            End Using
        End Using
    End Function

    Public Shared Function SELECT_ACTIVO(ByVal legajo As Int64) As Integer
        Using cnn_sql As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn_sql.Open()
            ' There is no ORDER BY, so when several rows have ACTIVO = 1 the one returned is
            ' whichever the server reads first. Returns 0 when no row matches.
            Using cmd_sql As SqlCommand = New SqlCommand("SELECT REGISTRO FROM LEGAJOS_CONTRATOS WHERE LEGAJO = @LEGAJO AND ACTIVO = 1", cnn_sql)
                cmd_sql.Parameters.AddWithValue("@LEGAJO", legajo)
                Dim rd_sql As SqlDataReader = cmd_sql.ExecuteReader()
                If rd_sql.Read Then
                    If Not IsDBNull(rd_sql.Item(0)) Then
                        Return CType(rd_sql.Item(0), Integer)
                    Else
                        Return 0
                    End If
                Else
                    Return 0
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns the default Date value both when HASTA is NULL and when the row does not exist, so
    ''' callers cannot tell these two cases apart. This matches how INSERT and UPDATE treat the
    ''' default Date as no end date.
    ''' </summary>
    Public Shared Function SELECT_HASTA(ByVal legajo As Int64, ByVal registro As Integer) As Date
        Using cnn_sql As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn_sql.Open()
            Using cmd_sql As SqlCommand = New SqlCommand("SELECT HASTA FROM LEGAJOS_CONTRATOS WHERE LEGAJO = @LEGAJO AND REGISTRO = @REGISTRO", cnn_sql)
                cmd_sql.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd_sql.Parameters.AddWithValue("@REGISTRO", registro)
                Dim rd_sql As SqlDataReader = cmd_sql.ExecuteReader()
                If rd_sql.Read Then
                    If Not IsDBNull(rd_sql.Item(0)) Then
                        Return CType(rd_sql.Item(0), Date)
                    Else
                        Return Nothing
                    End If
                Else
                    Return Nothing
                End If
            End Using
        End Using
    End Function

End Class
