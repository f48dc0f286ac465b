' Keeps the exit records of a legajo in LEGAJOS_EGRESOS, each with entry and exit dates, a
' comment, a caller-chosen REGISTRO and a VIGENTE flag. INSERT, UPDATE and the date-based DELETE
' run inside a caller's SqlTransaction. The registro-based DELETE, MAX_REGISTRO and
' SELECT_REGISTRO_VIGENTE each open their own connection. Dates are passed through unchanged, with
' no Date.MinValue to NULL mapping.
Imports System.Data.SqlClient

Public Class oLEGAJOS_EGRESOS
    Public Shared Sub INSERT(trs As SqlTransaction, legajo As Long, fecha_ingreso As Date, fecha_egreso As Date, comentarios_baja As String, registro As Integer, vigente As Boolean)
        ' Clears VIGENTE on every row of the legajo, not only the flagged ones, before the new row
        ' is added as the current one.
        If vigente Then
            Using cmdx = New SqlCommand("UPDATE LEGAJOS_EGRESOS SET VIGENTE = 0 WHERE LEGAJO = " & legajo, trs.Connection, trs)
                cmdx.ExecuteNonQuery()
            End Using
        End If

        Using cmdx = New SqlCommand("INSERT INTO LEGAJOS_EGRESOS (LEGAJO, INGRESO, EGRESO, COMENTARIOS_BAJA, REGISTRO, VIGENTE)" &
                                    " VALUES (@LEGAJO, @INGRESO, @EGRESO, @COMENTARIOS_BAJA, @REGISTRO, @VIGENTE)", trs.Connection, trs)
            cmdx.Parameters.AddWithValue("@LEGAJO", legajo)
            cmdx.Parameters.AddWithValue("@INGRESO", fecha_ingreso)
            cmdx.Parameters.AddWithValue("@EGRESO", fecha_egreso)
            cmdx.Parameters.AddWithValue("@COMENTARIOS_BAJA", comentarios_baja)
            cmdx.Parameters.AddWithValue("@REGISTRO", registro)
            cmdx.Parameters.AddWithValue("@VIGENTE", vigente)
            cmdx.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Sub DELETE(trs As SqlTransaction, legajo As Long, fecha_egreso As Date)
        ' Matches the exit date through a yyyyMMdd literal, so every row of the legajo with that
        ' EGRESO date is removed, whatever its REGISTRO.
        Using cmdx = New SqlCommand("DELETE LEGAJOS_EGRESOS WHERE LEGAJO = " & legajo & " AND EGRESO = '" & Format(fecha_egreso, "yyyyMMdd") & "'", trs.Connection, trs)
            cmdx.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Sub UPDATE(trs As SqlTransaction, legajo As Long, registro As Integer, ingreso As Date, egreso As Date, comentarios_baja As String, vigente As Boolean)
        ' The clearing runs first and also resets the target row; the second statement then sets
        ' that row's VIGENTE to True, leaving it the single flagged row. In the reverse order the
        ' target would end up cleared as well.
        If vigente Then
            Using cmdx = New SqlCommand("UPDATE LEGAJOS_EGRESOS SET VIGENTE = 0 WHERE LEGAJO = " & legajo, trs.Connection, trs)
                cmdx.ExecuteNonQuery()
            End Using
        End If

        Using cmdx = New SqlCommand("UPDATE LEGAJOS_EGRESOS SET INGRESO = @INGRESO, EGRESO = @EGRESO, COMENTARIOS_BAJA = @COMENTARIOS_BAJA, VIGENTE = @VIGENTE WHERE LEGAJO = " & legajo &
                                    " AND REGISTRO = " & registro, trs.Connection, trs)
            cmdx.Parameters.AddWithValue("@INGRESO", ingreso)
            cmdx.Parameters.AddWithValue("@EGRESO", egreso)
            cmdx.Parameters.AddWithValue("@COMENTARIOS_BAJA", comentarios_baja)
            cmdx.Parameters.AddWithValue("@VIGENTE", vigente)
            cmdx.ExecuteNonQuery()
        End Using
    End Sub
    ''' <summary>
    ''' This overload picks the row by registro and commits on its own connection, outside any
    ''' transaction.
    ''' </summary>
    Public Shared Sub DELETE(legajo As Long, registro As Integer)
        Using cnx = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnx.Open()
            Using cmdx = New SqlCommand("DELETE FROM LEGAJOS_EGRESOS WHERE LEGAJO = " & legajo & " AND REGISTRO = " & registro, cnx)
                cmdx.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Shared Function MAX_REGISTRO(legajo As Long) As Integer
        Using cnx = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnx.Open()
            Using cmdx = New SqlCommand("SELECT MAX(REGISTRO) FROM LEGAJOS_EGRESOS WHERE LEGAJO = " & legajo, cnx)
                Dim r As SqlDataReader = cmdx.ExecuteReader()
                If r.Read() Then
                    ' MAX over a legajo with no exits yields NULL, returned as 0.
                    If IsDBNull(r.Item(0)) Then
                        Return 0
                    Else
                        Return CInt(r.Item(0))
                    End If
                End If
            End Using
        End Using
        ' Reached when Read finds no row.
        Return 0
    End Function
    Public Shared Function SELECT_REGISTRO_VIGENTE(legajo As Long) As Integer
        Using cnx = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnx.Open()
            Using cmdx = New SqlCommand("SELECT REGISTRO FROM LEGAJOS_EGRESOS WHERE LEGAJO = " & legajo &
                                        " AND VIGENTE = 1", cnx)
                ' ExecuteScalar returns Nothing when no row is flagged, and CInt(Nothing) is 0.
                ' With several flagged rows, the first row the server returns is used, in no fixed
                ' order. A NULL REGISTRO would make CInt throw.
                Return CInt(cmdx.ExecuteScalar())
            End Using
        End Using
    End Function

End Class
