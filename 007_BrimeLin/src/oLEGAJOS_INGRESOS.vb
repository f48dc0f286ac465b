' Keeps the entry dates of a legajo in LEGAJOS_INGRESOS, each tagged with a caller-chosen REGISTRO
' and a VIGENTE flag. When the written row is to be current, INSERT and UPDATE first clear VIGENTE
' on all of the legajo's rows and then write it. Both run on a caller's transaction, as does
' DELETE_LEGAJOS_INGRESOS. MAX_REGISTRO and SELECT_INGRESOS_REGISTRO read on their own connection.
Imports System.Data.SqlClient

Public Class oLEGAJOS_INGRESOS
    Public Shared Sub INSERT(trs As SqlTransaction, legajo As Long, fecha_ingreso As Date, registro As Integer, vigente As Boolean)
        ' The clearing comes before the insert so that the new row ends as the only flagged one.
        If vigente Then
            Using cmdx = New SqlCommand("UPDATE LEGAJOS_INGRESOS SET VIGENTE = 0 WHERE LEGAJO = " & legajo, trs.Connection, trs)
                cmdx.ExecuteNonQuery()
            End Using
        End If

        Using cmdx = New SqlCommand("INSERT INTO LEGAJOS_INGRESOS (LEGAJO, INGRESO, REGISTRO, VIGENTE)" &
                                    " VALUES (@LEGAJO, @INGRESO, @REGISTRO, @VIGENTE)", trs.Connection, trs)
            cmdx.Parameters.AddWithValue("@LEGAJO", legajo)
            cmdx.Parameters.AddWithValue("@INGRESO", fecha_ingreso)
            cmdx.Parameters.AddWithValue("@REGISTRO", registro)
            cmdx.Parameters.AddWithValue("@VIGENTE", vigente)
            cmdx.ExecuteNonQuery()
        End Using
    End Sub
    Public Shared Sub DELETE_LEGAJOS_INGRESOS(trs As SqlTransaction, legajo As Long, registro As Integer)
        ' Removes the row by registro inside the transaction. If the removed row was the current
        ' one, no row of the legajo is flagged afterwards.
        Using cmdx = New SqlCommand("DELETE LEGAJOS_INGRESOS WHERE LEGAJO = " & legajo & " AND REGISTRO = " & registro, trs.Connection, trs)
            cmdx.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Sub UPDATE(trs As SqlTransaction, legajo As Long, registro As Integer, fecha_ingreso As Date, vigente As Boolean)
        If vigente Then
            Using cmdx = New SqlCommand("UPDATE LEGAJOS_INGRESOS SET VIGENTE = 0 WHERE LEGAJO = " & legajo, trs.Connection, trs)
                cmdx.ExecuteNonQuery()
            End Using
        End If

        ' The earlier clearing also reset this row, so this write restores its flag. With vigente
        ' False, the other rows keep their flags.
        Using cmdx = New SqlCommand("UPDATE LEGAJOS_INGRESOS SET INGRESO = @INGRESO, VIGENTE = @VIGENTE WHERE LEGAJO = " & legajo &
                                    " AND REGISTRO = " & registro, trs.Connection, trs)
            cmdx.Parameters.AddWithValue("@INGRESO", fecha_ingreso)
            cmdx.Parameters.AddWithValue("@VIGENTE", vigente)
            cmdx.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Function MAX_REGISTRO(legajo As Long) As Integer
        Using cnx = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnx.Open()
            Using cmdx = New SqlCommand("SELECT MAX(REGISTRO) FROM LEGAJOS_INGRESOS WHERE LEGAJO = " & legajo, cnx)
                Dim r As SqlDataReader = cmdx.ExecuteReader()
                If r.Read() Then
                    ' A legajo with no entries yields a NULL maximum, returned as 0.
                    If IsDBNull(r.Item(0)) Then
                        Return 0
                    Else
                        Return CInt(r.Item(0))
                    End If
                Else
                    Return 0
                End If
            End Using
        End Using
    End Function

    Public Shared Function SELECT_INGRESOS_REGISTRO(legajo As Long) As Integer
        Using cnx = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnx.Open()
            Using cmdx = New SqlCommand("SELECT REGISTRO FROM LEGAJOS_INGRESOS WHERE LEGAJO = " & legajo &
                                        " AND VIGENTE = 1", cnx)
                ' When no row is flagged, ExecuteScalar returns Nothing, which CInt turns into 0,
                ' the same value MAX_REGISTRO gives for an empty legajo.
                Return CInt(cmdx.ExecuteScalar())
            End Using
        End Using
    End Function
End Class
