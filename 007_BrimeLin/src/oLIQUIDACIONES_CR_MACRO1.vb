' Reads and writes single header rows of LIQUIDACIONES_CR_MACRO1, each addressed by ANIO, MES,
' LIQUIDACION and NUMERO, plus a count and a delete that reach the line table
' LIQUIDACIONES_CR_MACRO2. A header starts through INSERT with GENERADO false and FECHA_GENERADO
' null. UPDATE_GENERADO later sets the flag and stamps the date, while UPDATE edits the
' descriptive fields without touching either. SELECT_LIQUIDACIONES_CR_MACRO1_ULTIMO_NUMERO_LISTA
' gives the highest NUMERO used in a month, and EXISTE lets a caller test a key before inserting
' or reading. The single-column readers convert whatever ExecuteScalar returns, so a missing row
' gives the type's default value rather than an error.
Imports Melrilia_Tipos_SM.mTipos

''' <summary>
''' Header rows of a bank salary payment list, keyed by ANIO, MES, LIQUIDACION and NUMERO. Every
''' method except DELETE given a transaction opens and disposes its own connection, so those calls
''' share no transaction, and a caller cannot group them into one.
''' </summary>
Public Class oLIQUIDACIONES_CR_MACRO1
    ''' <summary>
    ''' Adds a new header. GENERADO is always written as False and FECHA_GENERADO as NULL, so every
    ''' new list starts as not generated. F_ALTA takes the client machine's clock at the moment of
    ''' the call, not the server's. Nothing here checks for an existing row with the same four key
    ''' values; EXISTE is the shown way to test that first.
    ''' </summary>
    Public Shared Sub INSERT(ByVal anio As Int16,
                             ByVal mes As Int16,
                             ByVal liquidacion As Int16,
                             ByVal numero As Int16,
                             ByVal numero_convenio As Long,
                             ByVal detalle As String,
                             ByVal fecha_pago As Date,
                             ByVal tipo_pago As TiposPagoSueldoENUM,
                             ByVal comentarios As String)

        ' The Using blocks close the command and the connection even when Open or ExecuteNonQuery
        ' throws, so the exception reaches the caller with nothing left open.
        Using sqlcon As SqlClient.SqlConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            sqlcon.Open()
            Using sqlcom As SqlClient.SqlCommand = New SqlClient.SqlCommand("INSERT INTO LIQUIDACIONES_CR_MACRO1 " &
                                              "(ANIO, MES, LIQUIDACION, NUMERO, NUMERO_CONVENIO, " &
                                              "DETALLE, FECHA_PAGO, TIPO_PAGO, COMENTARIOS, GENERADO, FECHA_GENERADO, F_ALTA) " &
                                              "VALUES " &
                                              "(@ANIO, @MES, @LIQUIDACION, @NUMERO, @NUMERO_CONVENIO, " &
                                              "@DETALLE, @FECHA_PAGO, @TIPO_PAGO, @COMENTARIOS, @GENERADO, @FECHA_GENERADO, @F_ALTA)", sqlcon)
                ' SqlClient binds parameters by name, so the order they are added in need not
                ' match the column order in the SQL text.
                sqlcom.Parameters.AddWithValue("@ANIO", anio)
                sqlcom.Parameters.AddWithValue("@MES", mes)
                sqlcom.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                sqlcom.Parameters.AddWithValue("@NUMERO", numero)
                sqlcom.Parameters.AddWithValue("@NUMERO_CONVENIO", numero_convenio)
                sqlcom.Parameters.AddWithValue("@DETALLE", detalle)
                sqlcom.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                sqlcom.Parameters.AddWithValue("@FECHA_PAGO", fecha_pago)
                ' The enum value is passed as it is. SELECT_TIPO_PAGO reads it back through CByte,
                ' so a value stored outside 0 to 255 cannot be read back by that method.
                sqlcom.Parameters.AddWithValue("@TIPO_PAGO", tipo_pago)
                sqlcom.Parameters.AddWithValue("@GENERADO", False)
                sqlcom.Parameters.AddWithValue("@FECHA_GENERADO", DBNull.Value)
                sqlcom.Parameters.AddWithValue("@F_ALTA", Date.Now)
                sqlcom.ExecuteNonQuery()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Overwrites the five descriptive columns of one header; the key, GENERADO, FECHA_GENERADO and
    ''' F_ALTA keep their values. If no row matches, ExecuteNonQuery changes nothing and its zero
    ''' count is discarded, so the call still returns normally.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal anio As Int16,
                             ByVal mes As Int16,
                             ByVal liquidacion As Int16,
                             ByVal numero As Int16,
                             ByVal numero_convenio As Long,
                             ByVal detalle As String,
                             ByVal fecha_pago As Date,
                             ByVal tipo_pago As TiposPagoSueldoENUM,
                             ByVal comentarios As String)

        Using sqlcon As SqlClient.SqlConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            sqlcon.Open()
            Using sqlcom As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE LIQUIDACIONES_CR_MACRO1 " &
                                              "SET NUMERO_CONVENIO = @NUMERO_CONVENIO, " &
                                              "DETALLE = @DETALLE, " &
                                              "COMENTARIOS = @COMENTARIOS, " &
                                              "FECHA_PAGO = @FECHA_PAGO, " &
                                              "TIPO_PAGO = @TIPO_PAGO " &
                                              "WHERE ANIO = @ANIO" &
                                              " AND MES = @MES" &
                                              " AND LIQUIDACION = @LIQUIDACION" &
                                              " AND NUMERO = @NUMERO", sqlcon)
                sqlcom.Parameters.AddWithValue("@NUMERO_CONVENIO", numero_convenio)
                sqlcom.Parameters.AddWithValue("@DETALLE", detalle)
                sqlcom.Parameters.AddWithValue("@FECHA_PAGO", fecha_pago)
                sqlcom.Parameters.AddWithValue("@TIPO_PAGO", tipo_pago)
                sqlcom.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                sqlcom.Parameters.AddWithValue("@ANIO", anio)
                sqlcom.Parameters.AddWithValue("@MES", mes)
                sqlcom.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                sqlcom.Parameters.AddWithValue("@NUMERO", numero)
                sqlcom.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Sets GENERADO to the given flag and FECHA_GENERADO to the current client time in both cases.
    ''' Passing False therefore replaces the date instead of clearing it back to NULL, and a later
    ''' SELECT_FECHA_GENERADO can read a date for a list marked as not generated.
    ''' </summary>
    Public Shared Sub UPDATE_GENERADO(ByVal anio As Int16,
                                      ByVal mes As Int16,
                                      ByVal liquidacion As Int16,
                                      ByVal numero As Int16,
                                      ByVal generado As Boolean)
        Using sqlcon As SqlClient.SqlConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            sqlcon.Open()
            Using sqlcom As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE LIQUIDACIONES_CR_MACRO1 SET GENERADO = @GENERADO, FECHA_GENERADO = @FECHA_GENERADO " &
                                              "WHERE ANIO = @ANIO" &
                                              " AND MES = @MES" &
                                              " AND LIQUIDACION = @LIQUIDACION" &
                                              " AND NUMERO = @NUMERO", sqlcon)
                sqlcom.Parameters.AddWithValue("@GENERADO", generado)
                sqlcom.Parameters.AddWithValue("@FECHA_GENERADO", Date.Now)
                sqlcom.Parameters.AddWithValue("@ANIO", anio)
                sqlcom.Parameters.AddWithValue("@MES", mes)
                sqlcom.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                sqlcom.Parameters.AddWithValue("@NUMERO", numero)
                sqlcom.ExecuteNonQuery()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Removes the header first, then every line in LIQUIDACIONES_CR_MACRO2 for the same list. The
    ''' two deletes run as separate commands. With trs they run on its connection inside that
    ''' transaction; with Nothing they run on a connection opened here, so each one commits on its
    ''' own, and if the second delete fails, the header is already gone and the lines remain.
    ''' </summary>
    Public Shared Sub DELETE(ByVal trs As SqlClient.SqlTransaction,
                             ByVal anio As Int16,
                             ByVal mes As Int16,
                             ByVal liquidacion As Int16,
                             ByVal numero As Int16)

        ' Using accepts Nothing and then skips Dispose. When trs is given, no connection is
        ' created here, and the caller's connection stays open after the call.
        Using sqlconPropia As SqlClient.SqlConnection = If(trs Is Nothing, New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue)), Nothing)
            If trs Is Nothing Then sqlconPropia.Open()
            ' trs must still be active. Once it is committed or rolled back, its Connection is
            ' Nothing and the commands below fail when executed.
            Dim sqlcon As SqlClient.SqlConnection = If(trs Is Nothing, sqlconPropia, trs.Connection)
            ' Passing trs to the command, even as Nothing, is what enlists it. SqlClient rejects a
            ' command on a connection with an open transaction when its Transaction is not set.
            Using sqlcom As SqlClient.SqlCommand = New SqlClient.SqlCommand("DELETE LIQUIDACIONES_CR_MACRO1 " &
                                              "WHERE ANIO = @ANIO" &
                                              " AND MES = @MES" &
                                              " AND LIQUIDACION = @LIQUIDACION" &
                                              " AND NUMERO = @NUMERO", sqlcon, trs)
                sqlcom.Parameters.AddWithValue("@ANIO", anio)
                sqlcom.Parameters.AddWithValue("@MES", mes)
                sqlcom.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                sqlcom.Parameters.AddWithValue("@NUMERO", numero)
                sqlcom.ExecuteNonQuery()
            End Using

            ' Deleting zero rows in either table is not an error. Calling DELETE for a key that
            ' was never inserted does nothing and returns normally.
            Using sqlcomM2 As SqlClient.SqlCommand = New SqlClient.SqlCommand("DELETE LIQUIDACIONES_CR_MACRO2 " &
                                        "WHERE ANIO = @ANIO" &
                                        " AND MES = @MES" &
                                        " AND LIQUIDACION = @LIQUIDACION" &
                                        " AND NUMERO = @NUMERO", sqlcon, trs)
                sqlcomM2.Parameters.AddWithValue("@ANIO", anio)
                sqlcomM2.Parameters.AddWithValue("@MES", mes)
                sqlcomM2.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                sqlcomM2.Parameters.AddWithValue("@NUMERO", numero)
                sqlcomM2.ExecuteNonQuery()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' COUNT(*) always returns one row, so ExecuteScalar never gives Nothing here. Any count above
    ''' zero, including duplicate rows for the key, gives True.
    ''' </summary>
    Public Shared Function EXISTE(ByVal anio As Int16,
                                  ByVal mes As Int16,
                                  ByVal liquidacion As Int16,
                                  ByVal numero As Int16) As Boolean
        Dim i As Long
        Using sqlcon As SqlClient.SqlConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            sqlcon.Open()
            Using sqlcom As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_CR_MACRO1 " &
                                        "WHERE ANIO = @ANIO" &
                                        " AND MES = @MES" &
                                        " AND LIQUIDACION = @LIQUIDACION" &
                                        " AND NUMERO = @NUMERO", sqlcon)
                sqlcom.Parameters.AddWithValue("@ANIO", anio)
                sqlcom.Parameters.AddWithValue("@MES", mes)
                sqlcom.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                sqlcom.Parameters.AddWithValue("@NUMERO", numero)
                i = CLng(sqlcom.ExecuteScalar)
            End Using
        End Using
        Return (i > 0)
    End Function

    ''' <summary>
    ''' With no matching row, ExecuteScalar returns Nothing and CBool turns it into False, so a
    ''' missing header and a not-generated one give the same answer. Rows created by INSERT never
    ''' hold NULL here, but a NULL would make CBool throw.
    ''' </summary>
    Public Shared Function SELECT_GENERADO1(ByVal anio As Int16,
                                            ByVal mes As Int16,
                                            ByVal liquidacion As Int16,
                                            ByVal numero As Int16) As Boolean
        Dim i As Boolean
        Using sqlcon As SqlClient.SqlConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            sqlcon.Open()
            Using sqlcom As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT GENERADO FROM LIQUIDACIONES_CR_MACRO1 " &
                                        "WHERE ANIO = @ANIO" &
                                            " AND MES = @MES" &
                                            " AND LIQUIDACION = @LIQUIDACION" &
                                        " AND NUMERO = @NUMERO", sqlcon)
                sqlcom.Parameters.AddWithValue("@ANIO", anio)
                sqlcom.Parameters.AddWithValue("@MES", mes)
                sqlcom.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                sqlcom.Parameters.AddWithValue("@NUMERO", numero)
                i = CBool(sqlcom.ExecuteScalar)
            End Using
        End Using
        Return (i)
    End Function
    ''' <summary>
    ''' INSERT leaves FECHA_GENERADO NULL, and CDate rejects DBNull with an InvalidCastException.
    ''' This therefore returns a value only once UPDATE_GENERADO has run for the key. A missing row
    ''' comes back as Nothing and converts to Date.MinValue.
    ''' </summary>
    Public Shared Function SELECT_FECHA_GENERADO(ByVal anio As Int16,
                                                 ByVal mes As Int16,
                                                 ByVal liquidacion As Int16,
                                                 ByVal numero As Int16) As Date
        Dim i As Date
        Using sqlcon As SqlClient.SqlConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            sqlcon.Open()
            Using sqlcom As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT FECHA_GENERADO FROM LIQUIDACIONES_CR_MACRO1 " &
                                        "WHERE ANIO = @ANIO" &
                                            " AND MES = @MES" &
                                            " AND LIQUIDACION = @LIQUIDACION" &
                                        " AND NUMERO = @NUMERO", sqlcon)
                sqlcom.Parameters.AddWithValue("@ANIO", anio)
                sqlcom.Parameters.AddWithValue("@MES", mes)
                sqlcom.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                sqlcom.Parameters.AddWithValue("@NUMERO", numero)
                i = CDate(sqlcom.ExecuteScalar)
            End Using
        End Using
        Return (i)
    End Function
    ''' <summary>
    ''' INSERT and UPDATE always write FECHA_PAGO, so an existing row returns its payment date. A
    ''' missing row returns Date.MinValue, which a caller can only tell apart by comparing against
    ''' it or by calling EXISTE first.
    ''' </summary>
    Public Shared Function SELECT_FECHA_PAGO(ByVal anio As Int16,
                                             ByVal mes As Int16,
                                             ByVal liquidacion As Int16,
                                             ByVal numero As Int16) As Date
        Dim i As Date
        Using sqlcon As SqlClient.SqlConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            sqlcon.Open()
            Using sqlcom As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT FECHA_PAGO FROM LIQUIDACIONES_CR_MACRO1 " &
                                        "WHERE ANIO = @ANIO" &
                                            " AND MES = @MES" &
                                            " AND LIQUIDACION = @LIQUIDACION" &
                                        " AND NUMERO = @NUMERO", sqlcon)
                sqlcom.Parameters.AddWithValue("@ANIO", anio)
                sqlcom.Parameters.AddWithValue("@MES", mes)
                sqlcom.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                sqlcom.Parameters.AddWithValue("@NUMERO", numero)
                i = CDate(sqlcom.ExecuteScalar)
            End Using
        End Using
        Return (i)
    End Function
    ''' <summary>
    ''' Returns the highest NUMERO among all headers of the month, across every LIQUIDACION. MAX
    ''' over no rows still returns one row holding NULL, which becomes 0. Example: headers numbered
    ''' 1, 2 and 4 in the same ANIO and MES give 4, and a month with no headers gives 0.
    ''' </summary>
    Public Shared Function SELECT_LIQUIDACIONES_CR_MACRO1_ULTIMO_NUMERO_LISTA(ByVal anio As Int16,
                                                                             ByVal mes As Int16) As Int16
        Dim result As Int16
        Using sqlcon As SqlClient.SqlConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            sqlcon.Open()
            Using sqlcom As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT MAX(NUMERO) FROM LIQUIDACIONES_CR_MACRO1 " &
                                        "WHERE ANIO = @ANIO" &
                                        " AND MES = @MES", sqlcon)
                sqlcom.Parameters.AddWithValue("@ANIO", anio)
                sqlcom.Parameters.AddWithValue("@MES", mes)
                Dim sqlareader As SqlClient.SqlDataReader
                sqlareader = sqlcom.ExecuteReader()
                ' Read must run before Item(0) can be used. Its result is not checked because the
                ' aggregate always yields exactly one row.
                sqlareader.Read()
                If Not IsDBNull(sqlareader.Item(0)) Then
                    result = CShort(sqlareader.Item(0))
                Else
                    result = 0
                End If
                ' Disposing the command does not close the reader, so the reader is closed here
                ' before the connection is disposed.
                sqlareader.Close()
            End Using
        End Using
        Return (result)
    End Function
    ''' <summary>
    ''' The column is converted to Byte before the cast to TiposPagoSueldoENUM, so the stored value
    ''' must fit 0 to 255. A missing row becomes 0 and therefore the enum value 0, whether or not a
    ''' member has that value. A NULL would throw.
    ''' </summary>
    Public Shared Function SELECT_TIPO_PAGO(ByVal anio As Int16,
                                            ByVal mes As Int16,
                                            ByVal liquidacion As Int16,
                                            ByVal numero As Int16) As TiposPagoSueldoENUM
        Dim t As TiposPagoSueldoENUM
        Using sqlcon As SqlClient.SqlConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            sqlcon.Open()
            Using sqlcom As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT TIPO_PAGO FROM LIQUIDACIONES_CR_MACRO1 " &
                                              "WHERE ANIO = @ANIO " &
                                              "AND MES = @MES " &
                                              "AND LIQUIDACION = @LIQUIDACION " &
                                              "AND NUMERO = @NUMERO", sqlcon)
                sqlcom.Parameters.AddWithValue("@ANIO", anio)
                sqlcom.Parameters.AddWithValue("@MES", mes)
                sqlcom.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                sqlcom.Parameters.AddWithValue("@NUMERO", numero)
                t = CType(CByte(sqlcom.ExecuteScalar), TiposPagoSueldoENUM)
            End Using
        End Using
        Return (t)
    End Function

    ''' <summary>
    ''' Counts line rows in LIQUIDACIONES_CR_MACRO2 for one list, not headers. It runs the same
    ''' query as oLIQUIDACIONES_CR_MACRO2.COUNT. Zero means the list has no lines, whether or not
    ''' its header exists.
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

    ''' <summary>
    ''' INSERT and UPDATE take NUMERO_CONVENIO as Long, but this reads it through CInt into an
    ''' Integer. A stored value above 2147483647 raises an OverflowException. A missing row returns
    ''' 0.
    ''' </summary>
    Public Shared Function SELECT_NUMERO_CONVENIO(ByVal anio As Int16,
                                                  ByVal mes As Int16,
                                                  ByVal liquidacion As Int16,
                                                  ByVal numero As Int16) As Integer
        Dim i As Integer
        Using sqlcon As SqlClient.SqlConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            sqlcon.Open()
            Using sqlcom As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT NUMERO_CONVENIO FROM LIQUIDACIONES_CR_MACRO1 " &
                                              "WHERE ANIO = @ANIO " &
                                              "AND MES = @MES " &
                                              "AND LIQUIDACION = @LIQUIDACION " &
                                              "AND NUMERO = @NUMERO", sqlcon)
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
