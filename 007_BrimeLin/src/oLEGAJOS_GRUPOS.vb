' Records which groups a legajo belongs to in LEGAJOS_GRUPOS and answers membership and head-count
' queries. INSERT_GRUPOS writes through a caller's transaction and does no duplicate check.
' EXISTE_GRUPOS tells whether a legajo and group pair is already stored, and it and
' SELECT_GRUPOS_COUNT read on their own connection.
Imports System.Data.SqlClient

Public Class oLEGAJOS_GRUPOS
    Public Shared Sub INSERT_GRUPOS(trs As SqlTransaction, legajo As Long, grupo As String)
        Using cmd As New SqlCommand("INSERT INTO LEGAJOS_GRUPOS (LEGAJO, GRUPO) VALUES (@LEGAJO, @GRUPO)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@GRUPO", grupo)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
    Public Shared Function EXISTE_GRUPOS(legajo As Long, grupo As String) As Boolean
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_GRUPOS WHERE LEGAJO = " & legajo & " AND GRUPO = @GRUPO", cn)
                ' A Nothing group is sent as an empty string, so Nothing and "" look up the same
                ' rows.
                cmd.Parameters.AddWithValue("@GRUPO", If(grupo, ""))
                Dim cant As Long = Convert.ToInt64(cmd.ExecuteScalar())
                If cant > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function
    Public Shared Function SELECT_GRUPOS_COUNT(grupo As String) As Integer
        Using cnx = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnx.Open()
            Using cmdx = New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_GRUPOS WHERE GRUPO = @GRUPO", cnx)
                cmdx.Parameters.AddWithValue("@GRUPO", If(grupo, ""))
                ' COUNT(*) always returns one row, so the scalar is never Nothing, and a group
                ' with no members gives 0.
                Return CInt(cmdx.ExecuteScalar())
            End Using
        End Using
    End Function
End Class
