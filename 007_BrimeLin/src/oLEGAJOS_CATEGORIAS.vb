' Reads and writes the category rows of LEGAJOS_CATEGORIAS, each keyed by LEGAJO plus a REGISTRO
' number that the caller supplies. INSERT and UPDATE run on the connection of a caller's
' SqlTransaction, so they commit or roll back with it. EXISTE, DELETE and MAX_REGISTRO each open
' and close their own connection and take effect at once. MAX_REGISTRO returns the highest
' REGISTRO already stored for a legajo. A Date.MinValue date is written as NULL.
Imports System.Data.SqlClient

Public Class oLEGAJOS_CATEGORIAS
    Public Shared Sub INSERT(trs As SqlTransaction, legajo As Long, registro As Integer, codigo As Integer, descripcion As String,
                             resolucion As String, fecha As Date, vigente As Boolean)
        ' When the new row is to be the current one, every row of the legajo still flagged VIGENTE
        ' = 1 is cleared first, in the same transaction, so the new row ends up as the only
        ' flagged one. A failure later in the transaction undoes this clearing too.
        If vigente Then
            Using cmdx As New SqlCommand("UPDATE LEGAJOS_CATEGORIAS SET VIGENTE = 0 WHERE LEGAJO = " & legajo &
                                         " AND VIGENTE = 1", trs.Connection, trs)
                cmdx.ExecuteNonQuery()
            End Using
        End If

        Using cmdx As New SqlCommand("INSERT LEGAJOS_CATEGORIAS (LEGAJO, REGISTRO, CODIGO, DESCRIPCION, RESOLUCION, FECHA, VIGENTE, F_ALTA, USUARIO) VALUES " &
                                    "(@LEGAJO, @REGISTRO, @CODIGO, @DESCRIPCION, @RESOLUCION, @FECHA, @VIGENTE, @F_ALTA, @USUARIO)", trs.Connection, trs)
            cmdx.Parameters.AddWithValue("@LEGAJO", legajo)
            cmdx.Parameters.AddWithValue("@REGISTRO", registro)
            cmdx.Parameters.AddWithValue("@CODIGO", codigo)
            cmdx.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmdx.Parameters.AddWithValue("@RESOLUCION", resolucion)
            ' Date.MinValue is stored as NULL, so EXISTE never finds such a row.
            If fecha = Date.MinValue Then
                cmdx.Parameters.AddWithValue("@FECHA", DBNull.Value)
            Else
                cmdx.Parameters.AddWithValue("@FECHA", fecha)
            End If
            cmdx.Parameters.AddWithValue("@VIGENTE", vigente)
            ' F_ALTA takes the clock of the machine running this code, not the server's clock.
            cmdx.Parameters.AddWithValue("@F_ALTA", Now)
            cmdx.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmdx.ExecuteNonQuery()
        End Using
    End Sub
    ''' <summary>
    ''' Overwrites the row picked by legajo and registro and stamps F_MODI, while F_ALTA keeps its
    ''' value. Unlike INSERT, this leaves the VIGENTE flag of the legajo's other rows unchanged. If
    ''' the pair is absent, no row changes.
    ''' </summary>
    Public Shared Sub UPDATE(trs As SqlTransaction, legajo As Long, registro As Integer, codigo As Integer,
                             descripcion As String, resolucion As String, fecha As Date, vigente As Boolean)
        Using cmdx As New SqlCommand("UPDATE LEGAJOS_CATEGORIAS SET CODIGO = @CODIGO, DESCRIPCION = @DESCRIPCION, RESOLUCION = @RESOLUCION, VIGENTE = @VIGENTE, FECHA = @FECHA," &
                                    " F_MODI = @F_MODI, USUARIO = @USUARIO WHERE LEGAJO = " & legajo &
                                    " AND REGISTRO = " & registro, trs.Connection, trs)
            cmdx.Parameters.AddWithValue("@CODIGO", codigo)
            cmdx.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmdx.Parameters.AddWithValue("@RESOLUCION", resolucion)
            If fecha = Date.MinValue Then
                cmdx.Parameters.AddWithValue("@FECHA", DBNull.Value)
            Else
                cmdx.Parameters.AddWithValue("@FECHA", fecha)
            End If
            cmdx.Parameters.AddWithValue("@VIGENTE", vigente)
            cmdx.Parameters.AddWithValue("@F_MODI", Now)
            cmdx.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmdx.ExecuteNonQuery()
        End Using
    End Sub
    Public Shared Function EXISTE(legajo As Long, fecha As Date) As Boolean
        Using cnc As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnc.Open()
            ' The date is sent as an unseparated yyyyMMdd literal of eight digits with the year
            ' first, which SQL Server reads the same under any language setting. Rows with a NULL
            ' FECHA never match.
            Using cmdx As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_CATEGORIAS WHERE LEGAJO = " & legajo & " AND FECHA = '" &
                                         Format(fecha, "yyyyMMdd") & "'", cnc)
                If CLng(cmdx.ExecuteScalar()) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Runs on its own connection outside any caller transaction, so the delete is final at once
    ''' and a rollback elsewhere does not bring the row back.
    ''' </summary>
    Public Shared Sub DELETE(legajo As Long, registro As Integer)
        Using cnx = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnx.Open()
            Using cmdx = New SqlCommand("DELETE FROM LEGAJOS_CATEGORIAS WHERE LEGAJO = " & legajo & " AND REGISTRO = " & registro, cnx)
                cmdx.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Shared Function MAX_REGISTRO(legajo As Long) As Integer
        Using cnx = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnx.Open()
            Using cmdx = New SqlCommand("SELECT MAX(REGISTRO) FROM LEGAJOS_CATEGORIAS WHERE LEGAJO = " & legajo, cnx)
                Dim r As SqlDataReader = cmdx.ExecuteReader()
                If r.Read() Then
                    ' MAX over no rows still yields one row holding NULL, so a legajo without
                    ' categories gives 0. Rows with REGISTRO 1, 2 and 5 give 5.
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
End Class
