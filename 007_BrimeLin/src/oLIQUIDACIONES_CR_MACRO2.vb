''' <summary>
''' Writes and queries line rows of LIQUIDACIONES_CR_MACRO2, each tying an amount and an account to
''' one LEGAJO within a list keyed by ANIO, MES, LIQUIDACION and NUMERO. Lines are inserted one per
''' call with RENGLON 0 and numbered afterwards through UPDATE_RENGLON, which finds them by LEGAJO
''' rather than by position. Each method opens and closes its own connection, so a caller's batch of
''' inserts is not atomic: a failure midway leaves the earlier lines in place. SELECT_SUM combines
''' these amounts with those in LIQUIDACIONES_PAGOS2 to give one total per LEGAJO for a settlement.
''' </summary>
Public Class oLIQUIDACIONES_CR_MACRO2

    ''' <summary>
    ''' RENGLON is written as 0 for every new line, so all lines of a list share that value until
    ''' UPDATE_RENGLON runs. Nothing here checks that the header exists in LIQUIDACIONES_CR_MACRO1
    ''' or that the LEGAJO is not already in the list; the five-argument EXISTE can test the latter.
    ''' </summary>
    Public Shared Sub INSERT(ByVal anio As Int16,
                         ByVal mes As Int16,
                         ByVal liquidacion As Int16,
                         ByVal numero As Int16,
                         ByVal legajo As Long,
                         ByVal cuenta As String,
                         ByVal importe As Decimal,
                         ByVal descripcion_grupo As String)
        ' A fresh connection per line means no two inserts share a transaction. Each row is
        ' committed as soon as ExecuteNonQuery returns.
        Using sqlcon As SqlClient.SqlConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            sqlcon.Open()
            Using sqlcom As SqlClient.SqlCommand = New SqlClient.SqlCommand("INSERT INTO LIQUIDACIONES_CR_MACRO2 " &
                                              "(ANIO, MES, LIQUIDACION, NUMERO, LEGAJO, " &
                                              " CUENTA, IMPORTE, DESCRIPCION_GRUPO, RENGLON) " &
                                              "VALUES " &
                                              "(@ANIO, @MES, @LIQUIDACION, @NUMERO, @LEGAJO, " &
                                              "@CUENTA, @IMPORTE, @DESCRIPCION_GRUPO, @RENGLON)", sqlcon)
                sqlcom.Parameters.AddWithValue("@ANIO", anio)
                sqlcom.Parameters.AddWithValue("@MES", mes)
                sqlcom.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                sqlcom.Parameters.AddWithValue("@NUMERO", numero)
                sqlcom.Parameters.AddWithValue("@LEGAJO", legajo)
                sqlcom.Parameters.AddWithValue("@CUENTA", cuenta)
                sqlcom.Parameters.AddWithValue("@IMPORTE", importe)
                sqlcom.Parameters.AddWithValue("@DESCRIPCION_GRUPO", descripcion_grupo)
                ' The literal 0 is an Integer, so this parameter is inferred as int rather than
                ' the Int16 that UPDATE_RENGLON passes.
                sqlcom.Parameters.AddWithValue("@RENGLON", 0)
                sqlcom.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Sets the line number on every row for this LEGAJO in the list. If a LEGAJO appears on more
    ''' than one row of the same list, all those rows get the same RENGLON. No match changes nothing
    ''' and raises no error.
    ''' </summary>
    Public Shared Sub UPDATE_RENGLON(ByVal anio As Int16,
                                     ByVal mes As Int16,
                                     ByVal liquidacion As Int16,
                                     ByVal numero As Int16,
                                     ByVal legajo As Long,
                                     ByVal renglon As Int16)
        Using sqlcon As SqlClient.SqlConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            sqlcon.Open()
            Using sqlcom As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE LIQUIDACIONES_CR_MACRO2 " &
                                              "SET RENGLON = @RENGLON " &
                                              "WHERE ANIO = @ANIO" &
                                              " AND MES = @MES" &
                                              " AND LIQUIDACION = @LIQUIDACION" &
                                              " AND NUMERO = @NUMERO" &
                                              " AND LEGAJO = @LEGAJO", sqlcon)
                sqlcom.Parameters.AddWithValue("@RENGLON", renglon)
                sqlcom.Parameters.AddWithValue("@ANIO", anio)
                sqlcom.Parameters.AddWithValue("@MES", mes)
                sqlcom.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                sqlcom.Parameters.AddWithValue("@NUMERO", numero)
                sqlcom.Parameters.AddWithValue("@LEGAJO", legajo)
                sqlcom.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Returns True when the LEGAJO has at least one line in this exact list.
    ''' </summary>
    Public Shared Function EXISTE(ByVal anio As Int16,
                                  ByVal mes As Int16,
                                  ByVal liquidacion As Int16,
                                  ByVal numero As Int16,
                                  ByVal legajo As Long
                                  ) As Boolean
        Dim i As Long
        Using sqlcon As SqlClient.SqlConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            sqlcon.Open()
            Using sqlcom As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_CR_MACRO2 " &
                                        "WHERE ANIO = @ANIO" &
                                        " AND MES = @MES" &
                                        " AND LIQUIDACION = @LIQUIDACION" &
                                        " AND NUMERO = @NUMERO" &
                                        " AND LEGAJO = @LEGAJO", sqlcon)
                sqlcom.Parameters.AddWithValue("@ANIO", anio)
                sqlcom.Parameters.AddWithValue("@MES", mes)
                sqlcom.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                sqlcom.Parameters.AddWithValue("@NUMERO", numero)
                sqlcom.Parameters.AddWithValue("@LEGAJO", legajo)
                ' COUNT(*) always returns one row, so CLng never sees Nothing. Several rows for
                ' the same LEGAJO still just give True.
                i = CLng(sqlcom.ExecuteScalar)
            End Using
        End Using
        Return (i > 0)
    End Function

    ''' <summary>
    ''' Leaves NUMERO out, so it answers whether the LEGAJO appears in any list of the settlement.
    ''' Example: a LEGAJO only in list 2 gives True here, while the five-argument overload gives
    ''' False when asked about list 1.
    ''' </summary>
    Public Shared Function EXISTE(ByVal anio As Int16,
                                  ByVal mes As Int16,
                                  ByVal liquidacion As Int16,
                                  ByVal legajo As Long
                                  ) As Boolean
        Dim i As Long
        Using sqlcon As SqlClient.SqlConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            sqlcon.Open()
            Using sqlcom As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_CR_MACRO2 " &
                                        "WHERE ANIO = @ANIO" &
                                        " AND MES = @MES" &
                                        " AND LIQUIDACION = @LIQUIDACION" &
                                        " AND LEGAJO = @LEGAJO", sqlcon)
                sqlcom.Parameters.AddWithValue("@ANIO", anio)
                sqlcom.Parameters.AddWithValue("@MES", mes)
                sqlcom.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                sqlcom.Parameters.AddWithValue("@LEGAJO", legajo)
                i = CLng(sqlcom.ExecuteScalar)
            End Using
        End Using
        Return (i > 0)
    End Function

    ''' <summary>
    ''' Removes all lines of one LEGAJO in one list. The header in LIQUIDACIONES_CR_MACRO1 is left
    ''' as it is, even when this was its last line; COUNT then returns 0 for that list.
    ''' </summary>
    Public Shared Sub DELETE_LIQUIDACIONES_CR_MACRO2(ByVal anio As Int16,
                             ByVal mes As Int16,
                             ByVal liquidacion As Int16,
                             ByVal numero As Int16,
                             ByVal legajo As Long)

        Using sqlcon As SqlClient.SqlConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            sqlcon.Open()
            Using sqlcom As SqlClient.SqlCommand = New SqlClient.SqlCommand("DELETE LIQUIDACIONES_CR_MACRO2 " &
                                              "WHERE ANIO = @ANIO" &
                                              " AND MES = @MES" &
                                              " AND LIQUIDACION = @LIQUIDACION" &
                                              " AND NUMERO = @NUMERO" &
                                              " AND LEGAJO =  @LEGAJO", sqlcon)
                sqlcom.Parameters.AddWithValue("@ANIO", anio)
                sqlcom.Parameters.AddWithValue("@MES", mes)
                sqlcom.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                sqlcom.Parameters.AddWithValue("@NUMERO", numero)
                sqlcom.Parameters.AddWithValue("@LEGAJO", legajo)
                sqlcom.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Adds the LEGAJO's amounts in LIQUIDACIONES_PAGOS2 to those in LIQUIDACIONES_CR_MACRO2 for
    ''' the whole settlement, summing over every NUMERO. SUM over no rows gives NULL, which is taken
    ''' as 0, so a LEGAJO absent from both tables returns 0. Example: 1500.00 in
    ''' LIQUIDACIONES_PAGOS2 and lines of 200.00 and 50.50 in two lists give 1750.50.
    ''' </summary>
    Public Shared Function SELECT_SUM(ByVal anio As Int16,
                                      ByVal mes As Int16,
                                      ByVal liquidacion As Int16,
                                      ByVal legajo As Long) As Decimal
        Dim sum_lp1 As Decimal
        Dim sum_lp2 As Decimal

        Using sqlcon As SqlClient.SqlConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            sqlcon.Open()
            Using sqlcom As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT SUM(IMPORTE) FROM LIQUIDACIONES_PAGOS2 " &
                                              "WHERE ANIO = @ANIO" &
                                              " AND MES = @MES" &
                                              " AND LIQUIDACION = @LIQUIDACION" &
                                              " AND LEGAJO = @LEGAJO", sqlcon)
                sqlcom.Parameters.AddWithValue("@ANIO", anio)
                sqlcom.Parameters.AddWithValue("@MES", mes)
                sqlcom.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                sqlcom.Parameters.AddWithValue("@LEGAJO", legajo)
                Dim sqlareader As SqlClient.SqlDataReader
                sqlareader = sqlcom.ExecuteReader()
                sqlareader.Read()
                ' Read must run before Item(0) can be used. The aggregate always returns one row,
                ' so the result of Read is not checked.
                If Not IsDBNull(sqlareader.Item(0)) Then
                    sum_lp1 = CDec(sqlareader.Item(0))
                Else
                    sum_lp1 = 0
                End If
                sqlareader.Close()
            End Using
        End Using

        ' The second sum runs on a separate connection, so the two reads are not one snapshot. A
        ' row written between them can be counted by one read and missed by the other.
        Using sqlcon_lm2 As SqlClient.SqlConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            sqlcon_lm2.Open()
            Using sqlcom_lm2 As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT SUM(IMPORTE) FROM LIQUIDACIONES_CR_MACRO2 " &
                                                  "WHERE ANIO = @ANIO" &
                                              "  AND MES = @MES" &
                                              " AND LIQUIDACION = @LIQUIDACION" &
                                              " AND LEGAJO = @LEGAJO", sqlcon_lm2)
                sqlcom_lm2.Parameters.AddWithValue("@ANIO", anio)
                sqlcom_lm2.Parameters.AddWithValue("@MES", mes)
                sqlcom_lm2.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                sqlcom_lm2.Parameters.AddWithValue("@LEGAJO", legajo)
                Dim sqlareader_lm2 As SqlClient.SqlDataReader
                sqlareader_lm2 = sqlcom_lm2.ExecuteReader()
                sqlareader_lm2.Read()
                If Not IsDBNull(sqlareader_lm2.Item(0)) Then
                    sum_lp2 = CDec(sqlareader_lm2.Item(0))
                Else
                    sum_lp2 = 0
                End If
                sqlareader_lm2.Close()
            End Using
        End Using

        Return (sum_lp1 + sum_lp2)

    End Function

    ''' <summary>
    ''' Returns the number of line rows in one list, with an empty list giving 0. It runs the same
    ''' query as oLIQUIDACIONES_CR_MACRO1.COUNT.
    ''' </summary>
    Public Shared Function COUNT(ByVal anio As Int16,
                                 ByVal mes As Int16,
                                 ByVal liquidacion As Int16,
                                 ByVal numero As Int16) As Integer
        Dim i As Integer
        Using sqlcon As SqlClient.SqlConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            sqlcon.Open()
            Using sqlcom As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_CR_MACRO2 " &
                                        "WHERE ANIO = @ANIO" &
                                        " AND MES = @MES" &
                                        " AND LIQUIDACION = @LIQUIDACION" &
                                        " AND NUMERO = @NUMERO", sqlcon)
                sqlcom.Parameters.AddWithValue("@ANIO", anio)
                sqlcom.Parameters.AddWithValue("@MES", mes)
                sqlcom.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                sqlcom.Parameters.AddWithValue("@NUMERO", numero)
                i = CInt(sqlcom.ExecuteScalar)
            End Using
        End Using
        Return (i)
    End Function

End Class
