' Reads and writes rows of the LIQUIDACIONES table in SQL Server, where each row is keyed by year,
' month and a per-month sequence number. Methods that touch the database open their own connection
' from CADENA_CONEXION_SQLSERVER(), except UPDATE_MAIL_L27260, which runs on a transaction the
' caller already holds. INSERT picks the next sequence number for the month and hands it back by
' reference. The other methods take that same anio, mes and liquidacion triple to update, delete
' or lock a row, or to read single columns. Every Date getter turns a NULL column into the default
' Date, mirroring how INSERT and UPDATE store a default Date as NULL for FECHA_LIQUIDACION and
' FECHA_PAGO.
Imports System.Data.SqlClient
Public Class oLIQUIDACIONES

  ''' <summary>
  ''' Computes the next LIQUIDACION for anio/mes and writes the full row in one transaction. The
  ''' number chosen is written back into the ByRef liquidacion, so whatever the caller passes in is
  ''' ignored and replaced. FECHA_LIQUIDACION and FECHA_PAGO become NULL when given the default
  ''' Date, while FECHA_RETENCION, DESDE and HASTA are always sent exactly as given.
  ''' </summary>
  Public Shared Sub INSERT(ByVal anio As Int16, _
                            ByVal mes As Int16,
                            ByRef liquidacion As Int16, _
                            ByVal descripcion As String, _
                            ByVal fecha_liquidacion As Date, _
                            ByVal tipo As String, _
                            ByVal grupo As String, _
                            ByVal fecha_retencion As Date, _
                            ByVal lugar_retencion As String, _
                            ByVal comentarios As String, _
                            ByVal cerrado As Boolean, clase As Int16,
                            ByVal desde As Date, _
                            ByVal hasta As Date,
                            ByVal fecha_pago As Date)


    Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER())
      con.Open()
      ' The transaction spans both the MAX read and the INSERT, so the lock taken by the read
      ' lasts until Commit. If either command throws, Commit is never reached, and the uncommitted
      ' work is rolled back when the connection is disposed.
      Dim trs As SqlTransaction = con.BeginTransaction()

      ' UPDLOCK with HOLDLOCK keeps the scanned anio/mes range locked until the transaction ends.
      ' Two concurrent inserts for the same month therefore cannot both read the same maximum and
      ' produce a duplicate number; the second one waits for the first to commit.
      Using cmd As New SqlCommand("SELECT MAX(LIQUIDACION) FROM LIQUIDACIONES WITH (UPDLOCK, HOLDLOCK) WHERE ANIO = @ANIO AND MES = @MES", con, trs)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        Dim dr As SqlDataReader = cmd.ExecuteReader()
        ' An aggregate query always returns exactly one row, so the result of Read is not checked;
        ' when the month has no rows, MAX yields NULL.
        dr.Read()
        ' Example: if the month already holds numbers 1, 2 and 5, MAX is 5 and the new row gets 6,
        ' so gaps below the maximum are never reused. At 32767 the Integer sum no longer fits
        ' Int16 and the assignment throws before anything is inserted.
        If Not IsDBNull(dr.Item(0)) Then
          liquidacion = Convert.ToInt16(dr.Item(0)) + 1


        Else
          liquidacion = 1

        End If

        ' The reader has to be closed here because the INSERT below runs on the same connection.
        ' Unless multiple active result sets are enabled, that connection cannot execute another
        ' command while a reader is still open on it.
        dr.Close()
      End Using

      Using cmd As New SqlCommand("INSERT INTO LIQUIDACIONES (ANIO, MES, LIQUIDACION, DESCRIPCION, FECHA_LIQUIDACION, TIPO, GRUPO, FECHA_RETENCION, LUGAR_RETENCION, COMENTARIOS, CERRADO, CLASE, DESDE, HASTA, FECHA_PAGO) VALUES (@ANIO, @MES, @LIQUIDACION, @DESCRIPCION, @FECHA_LIQUIDACION, @TIPO, @GRUPO, @FECHA_RETENCION, @LUGAR_RETENCION, @COMENTARIOS, @CERRADO, @CLASE, @DESDE, @HASTA, @FECHA_PAGO)", con, trs)
        cmd.Parameters.AddWithValue("@anio", anio)
        cmd.Parameters.AddWithValue("@mes", mes)
        cmd.Parameters.AddWithValue("@liquidacion", liquidacion)
        cmd.Parameters.AddWithValue("@descripcion", descripcion)
        ' A Date cannot be null, so its default value (what Nothing means for Date) serves as the
        ' marker for no date and is sent as DBNull.
        If fecha_liquidacion <> Nothing Then
          cmd.Parameters.AddWithValue("@fecha_liquidacion", fecha_liquidacion)
        Else
          cmd.Parameters.AddWithValue("@fecha_liquidacion", DBNull.Value)
        End If
        cmd.Parameters.AddWithValue("@tipo", tipo)
        cmd.Parameters.AddWithValue("@grupo", grupo)
        cmd.Parameters.AddWithValue("@comentarios", comentarios)
        cmd.Parameters.AddWithValue("@cerrado", cerrado)
        cmd.Parameters.AddWithValue("@fecha_retencion", fecha_retencion)
        cmd.Parameters.AddWithValue("@lugar_retencion", lugar_retencion)
        cmd.Parameters.AddWithValue("@clase", clase)
        cmd.Parameters.AddWithValue("@desde", desde)
        cmd.Parameters.AddWithValue("@hasta", hasta)
        ' The same default-Date-to-NULL rule applies to FECHA_PAGO; SELECT_FECHA_PAGO reverses it
        ' when reading.
        If fecha_pago <> Nothing Then
          cmd.Parameters.AddWithValue("@FECHA_PAGO", fecha_pago)
        Else
          cmd.Parameters.AddWithValue("@FECHA_PAGO", DBNull.Value)
        End If
        cmd.ExecuteNonQuery()
      End Using
      ' Commit releases the range lock taken by the MAX query, which lets a waiting INSERT for the
      ' same month proceed and read the new maximum.
      trs.Commit()
      con.Close()
    End Using


  End Sub


  ''' <summary>
  ''' Overwrites every non-key column of the row identified by anio, mes and liquidacion; the key
  ''' itself is never changed. It runs without a transaction and ignores the affected-row count, so
  ''' a key that matches nothing completes silently.
  ''' </summary>
  Public Shared Sub UPDATE(ByVal anio As Int16, _
                           ByVal mes As Int16, _
                           ByVal liquidacion As Int16, _
                           ByVal descripcion As String, _
                           ByVal fecha_liquidacion As Date, _
                           ByVal tipo As String, _
                           ByVal grupo As String, _
                           ByVal fecha_retencion As Date, _
                           ByVal lugar_retencion As String, _
                           ByVal comentarios As String, _
                           ByVal cerrado As Boolean, _
                           ByVal clase As Integer, _
                           ByVal desde As Date, _
                           ByVal hasta As Date,
                            ByVal fecha_pago As Date)

    Using oConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER())
    Dim oCommand As New SqlCommand("UPDATE LIQUIDACIONES SET DESCRIPCION = @DESCRIPCION, FECHA_LIQUIDACION = @FECHA_LIQUIDACION, TIPO = @TIPO, GRUPO = @GRUPO, FECHA_RETENCION = @FECHA_RETENCION, LUGAR_RETENCION = @LUGAR_RETENCION, COMENTARIOS = @COMENTARIOS, CERRADO = @CERRADO, CLASE = @CLASE, DESDE = @DESDE, HASTA = @HASTA, FECHA_PAGO = @FECHA_PAGO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", oConnection)
    oCommand.Parameters.AddWithValue("@anio", anio)
    oCommand.Parameters.AddWithValue("@mes", mes)
    oCommand.Parameters.AddWithValue("@liquidacion", liquidacion)
    oCommand.Parameters.AddWithValue("@descripcion", descripcion)
    ' As in INSERT, a default Date is sent as NULL and any other date goes through unchanged; only
    ' this column and FECHA_PAGO get this treatment.
    If fecha_liquidacion <> Nothing Then
      oCommand.Parameters.AddWithValue("@fecha_liquidacion", fecha_liquidacion)
    Else
      oCommand.Parameters.AddWithValue("@fecha_liquidacion", DBNull.Value)
    End If
    oCommand.Parameters.AddWithValue("@tipo", tipo)
    oCommand.Parameters.AddWithValue("@grupo", grupo)
    oCommand.Parameters.AddWithValue("@fecha_retencion", fecha_retencion)
    oCommand.Parameters.AddWithValue("@lugar_retencion", lugar_retencion)
    oCommand.Parameters.AddWithValue("@comentarios", comentarios)
    oCommand.Parameters.AddWithValue("@cerrado", cerrado)
    oCommand.Parameters.AddWithValue("@clase", clase)
    oCommand.Parameters.AddWithValue("@desde", desde)
    oCommand.Parameters.AddWithValue("@hasta", hasta)
    If fecha_pago <> Nothing Then
      oCommand.Parameters.AddWithValue("@FECHA_PAGO", fecha_pago)
    Else
      oCommand.Parameters.AddWithValue("@FECHA_PAGO", DBNull.Value)
    End If
    ' The connection is opened only once the command is fully built, so it stays open just for the
    ' single statement.
    oConnection.Open()
    oCommand.ExecuteNonQuery()
    oConnection.Close()
    End Using
  End Sub

  ''' <summary>
  ''' Removes one row by its full key and raises no error when nothing matches. Because INSERT
  ''' numbers from MAX+1, deleting the highest number of a month lets the next INSERT reuse it,
  ''' while deleting a lower number leaves a gap.
  ''' </summary>
  Public Shared Sub DELETE_LIQUIDACIONES(ByVal anio As Int16, ByVal mes As Int16, liquidacion As Int16)
    Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER())
      con.Open()
      Dim cmd As New SqlCommand("DELETE FROM LIQUIDACIONES WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", con)
      cmd.Parameters.AddWithValue("@ANIO", anio)
      cmd.Parameters.AddWithValue("@MES", mes)
      cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  ''' <summary>
  ''' Writes bloqueado into the CERRADO column. INSERT and UPDATE set the same column from cerrado,
  ''' and SELECT_CERRADO and SELECT_LIQUIDACIONES_CERRADO read it back.
  ''' </summary>
  Public Shared Sub UPDATE_LIQUIDACIONES_BLOQUEAR(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal bloqueado As Boolean)
    Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER())
      con.Open()
      Using cmd As New SqlCommand("UPDATE LIQUIDACIONES SET CERRADO = @CERRADO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", con)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
        cmd.Parameters.AddWithValue("@CERRADO", bloqueado)
        cmd.ExecuteNonQuery()
      End Using
    End Using
  End Sub

  ''' <summary>
  ''' Returns COMENTARIOS for one row. When no row matches, ExecuteScalar gives Nothing, so the
  ''' result is Nothing rather than an empty string.
  ''' </summary>
  Public Shared Function SELECT_COMENTARIOS(ByVal anio As Int16, ByVal mes As Int16, liquidacion As Int16) As String
    Dim sReturn As String
    Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER())
      con.Open()
      Using cmd As New SqlCommand("SELECT COMENTARIOS FROM LIQUIDACIONES WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", con)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)

        sReturn = cmd.ExecuteScalar()
      End Using
    End Using
    Return sReturn
  End Function

  ''' <summary>
  ''' The implicit conversion of the scalar to Boolean yields False when no row matches, so a
  ''' missing liquidacion reads as not closed. SELECT_LIQUIDACIONES_CERRADO runs the identical
  ''' query.
  ''' </summary>
  Public Shared Function SELECT_CERRADO(ByVal anio As Int16, ByVal mes As Int16, liquidacion As Int16) As Boolean
    Dim bReturn As Boolean
    Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER())
      con.Open()
      Using cmd As New SqlCommand("SELECT CERRADO FROM LIQUIDACIONES WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", con)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)

        bReturn = cmd.ExecuteScalar()
      End Using
    End Using
    Return bReturn
  End Function

  ''' <summary>
  ''' Returns TIPO for one row through the same query as SELECT_LIQUIDACIONES_TIPO, giving Nothing
  ''' when the key matches no row.
  ''' </summary>
  Public Shared Function SELECT_TIPO_PERIODO(ByVal anio As Int16, ByVal mes As Int16, liquidacion As Int16) As String
    Dim sReturn As String
    Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER())
      con.Open()
      Using cmd As New SqlCommand("SELECT TIPO FROM LIQUIDACIONES WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", con)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)

        sReturn = cmd.ExecuteScalar()
      End Using
    End Using
    Return sReturn
  End Function

  ''' <summary>
  ''' Runs the same query as SELECT_GRUPO, so the two always return the same value, including
  ''' Nothing for a missing row.
  ''' </summary>
  Public Shared Function SELECT_GRUPO_PERIODO(ByVal anio As Int16, ByVal mes As Int16, liquidacion As Int16) As String
    Dim sReturn As String
    Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER())
      con.Open()
      Using cmd As New SqlCommand("SELECT GRUPO FROM LIQUIDACIONES WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", con)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)


        sReturn = cmd.ExecuteScalar()
      End Using
    End Using
    Return sReturn
  End Function

  ''' <summary>
  ''' COUNT(*) returns one row even when nothing matches, so ExecuteScalar never yields Nothing
  ''' here. CLng converts the count before comparing, and any count above zero means the key exists.
  ''' EXISTE performs the same check.
  ''' </summary>
  Public Shared Function EXISTE_LIQUIDACIONES(ByVal anio As Int16, ByVal mes As Int16, liquidacion As Int16) As Boolean
    Dim bReturn As Boolean
    Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER())
      con.Open()
      Using cmd As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", con)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)


        bReturn = CLng(cmd.ExecuteScalar) > 0


      End Using
    End Using
    Return bReturn

  End Function

  ''' <summary>
  ''' Returns DESCRIPCION for one row as the raw scalar, so a missing row gives Nothing.
  ''' </summary>
  Public Shared Function SELECT_DESCRIPCION(ByVal anio As Int16, ByVal mes As Int16, liquidacion As Int16) As String
    Dim sReturn As String
    Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER())
      con.Open()
      Using cmd As New SqlCommand("SELECT DESCRIPCION FROM LIQUIDACIONES WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", con)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
        sReturn = cmd.ExecuteScalar()

      End Using
    End Using
    Return sReturn
  End Function

  ''' <summary>
  ''' Unlike the other date getters, this one uses a reader, so a missing row and a NULL column are
  ''' tested separately. Both cases end in the default Date, which is the value INSERT and UPDATE
  ''' store as NULL.
  ''' </summary>
  Public Shared Function SELECT_FECHA_LIQUIDACION(ByVal anio As Int16, ByVal mes As Int16, liquidacion As Int16) As Date
    Dim dReturn As Date
    Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER())
      con.Open()
      Using cmd As New SqlCommand("SELECT FECHA_LIQUIDACION FROM LIQUIDACIONES WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", con)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
        Dim dr As SqlDataReader = cmd.ExecuteReader()

        ' AndAlso matters here: the column must not be read when Read found no row.
        If dr.Read() AndAlso Not IsDBNull(dr.Item("fecha_liquidacion")) Then
          dReturn = dr.Item("fecha_liquidacion")
        Else
          dReturn = Nothing
        End If


      End Using
    End Using
    Return dReturn
  End Function

  Public Shared Function SELECT_FECHA_RETENCION(ByVal anio As Int16, ByVal mes As Int16, liquidacion As Int16) As Date
    Dim dReturn As Date

    Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER())

      con.Open()

      Using cmd As New SqlCommand("SELECT FECHA_RETENCION FROM LIQUIDACIONES WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", con)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
        Dim resultado = cmd.ExecuteScalar()
        ' When no row matches, ExecuteScalar returns Nothing, which is not DBNull, so
        ' CDate(Nothing) runs and also gives the default Date. A NULL column takes the Else branch
        ' and ends at the same value.
        If resultado IsNot DBNull.Value Then
          dReturn = CDate(resultado)
        Else
          dReturn = Nothing
        End If


      End Using
    End Using
    Return dReturn

  End Function

  ''' <summary>
  ''' Reads FECHA_PAGO back. A NULL stored for a default fecha_pago comes back as the default Date,
  ''' so a round trip through INSERT or UPDATE preserves "no date".
  ''' </summary>
  Public Shared Function SELECT_FECHA_PAGO(ByVal anio As Int16, ByVal mes As Int16, liquidacion As Int16) As Date
    Dim dReturn As Date

    Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER())

      con.Open()

      Using cmd As New SqlCommand("SELECT FECHA_PAGO FROM LIQUIDACIONES WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", con)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
        Dim resultado = cmd.ExecuteScalar()
        If resultado IsNot DBNull.Value Then
          dReturn = CDate(resultado)
        Else
          dReturn = Nothing
        End If


      End Using
    End Using
    Return dReturn

  End Function

  Public Shared Function SELECT_LUGAR_RETENCION(ByVal anio As Int16, ByVal mes As Int16, liquidacion As Int16) As String
    Dim sReturn As String

    Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER())

      con.Open()

      Using cmd As New SqlCommand("SELECT LUGAR_RETENCION FROM LIQUIDACIONES WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", con)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
        ' Convert.ToString maps both a missing row and a NULL column to an empty string. The other
        ' string getters return the raw scalar instead, which is Nothing when no row matches.
        sReturn = Convert.ToString(cmd.ExecuteScalar())

      End Using
    End Using
    Return sReturn
  End Function

  ''' <summary>
  ''' Identical to SELECT_GRUPO_PERIODO: same query, same result.
  ''' </summary>
  Public Shared Function SELECT_GRUPO(ByVal anio As Int16, ByVal mes As Int16, liquidacion As Int16) As String
    Dim sReturn As String

    Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER())

      con.Open()

      Using cmd As New SqlCommand("SELECT GRUPO FROM LIQUIDACIONES WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", con)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
        sReturn = cmd.ExecuteScalar()

      End Using
    End Using
    Return sReturn
  End Function

  ''' <summary>
  ''' Same query and same False-on-missing-row behaviour as SELECT_CERRADO.
  ''' </summary>
  Public Shared Function SELECT_LIQUIDACIONES_CERRADO(ByVal anio As Int16, ByVal mes As Int16, liquidacion As Int16) As Boolean
    Dim bReturn As Boolean
    Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER())
      con.Open()
      Using cmd As New SqlCommand("SELECT CERRADO FROM LIQUIDACIONES WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", con)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
        bReturn = cmd.ExecuteScalar()

      End Using
    End Using
    Return bReturn
  End Function

  ''' <summary>
  ''' Same query as SELECT_TIPO_PERIODO.
  ''' </summary>
  Public Shared Function SELECT_LIQUIDACIONES_TIPO(ByVal anio As Int16, ByVal mes As Int16, liquidacion As Int16) As String
    Dim sReturn As String
    Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER())
      con.Open()
      Using cmd As New SqlCommand("SELECT TIPO FROM LIQUIDACIONES WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", con)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)

        sReturn = cmd.ExecuteScalar()
      End Using
    End Using
    Return sReturn
  End Function

  ''' <summary>
  ''' Builds a display code from the key without touching the database: the month padded to two
  ''' digits, the year to four and the sequence to two. Example: mes 3, anio 5, liquidacion 12 gives
  ''' "03/0005-12". The padding is only a minimum width, so liquidacion 123 stays "123".
  ''' </summary>
  Public Shared Function PERIODO_LIQUIDACION(ByVal anio As Int16, ByVal mes As Int16, liquidacion As Int16) As String
    Return Format(mes, "00") & "/" & Format(anio, "0000") & "-" & Format(liquidacion, "00")
  End Function

  ''' <summary>
  ''' Same COUNT check as EXISTE_LIQUIDACIONES; returns True for any count above zero.
  ''' </summary>
  Public Shared Function EXISTE(ByVal anio As Int16, ByVal mes As Int16, liquidacion As Int16) As Boolean
    Dim bReturn As Boolean
    Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER())
      con.Open()
      Using cmd As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", con)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)


        bReturn = CLng(cmd.ExecuteScalar) > 0


      End Using
    End Using
    Return bReturn

  End Function

  ''' <summary>
  ''' The scalar is converted implicitly to Int16, so a missing row gives 0. INSERT takes clase as
  ''' Int16 while UPDATE accepts an Integer, so a stored value must fit Int16 to be read back here.
  ''' </summary>
  Public Shared Function SELECT_CLASE(ByVal anio As Int16, ByVal mes As Int16, liquidacion As Int16) As Int16
    Dim iReturn As Int16
    Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER())

      con.Open()

      Using cmd As New SqlCommand("SELECT CLASE FROM LIQUIDACIONES WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", con)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
        iReturn = cmd.ExecuteScalar()


      End Using
    End Using
    Return iReturn

  End Function

  ''' <summary>
  ''' Same NULL and missing-row mapping to the default Date as the other date getters. INSERT and
  ''' UPDATE always write DESDE directly, so a NULL appears here only if it was stored by other
  ''' means.
  ''' </summary>
  Public Shared Function SELECT_DESDE(ByVal anio As Int16, ByVal mes As Int16, liquidacion As Int16) As Date
    Dim dReturn As Date

    Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER())

      con.Open()

      Using cmd As New SqlCommand("SELECT DESDE FROM LIQUIDACIONES WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", con)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
        Dim resultado = cmd.ExecuteScalar()
        If resultado IsNot DBNull.Value Then
          dReturn = CDate(resultado)
        Else
          dReturn = Nothing
        End If


      End Using
    End Using
    Return dReturn

  End Function

  ''' <summary>
  ''' Mirrors SELECT_DESDE for the HASTA column, including the default-Date result for both NULL and
  ''' a missing row.
  ''' </summary>
  Public Shared Function SELECT_HASTA(ByVal anio As Int16, ByVal mes As Int16, liquidacion As Int16) As Date
    Dim dReturn As Date

    Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER())

      con.Open()

      Using cmd As New SqlCommand("SELECT HASTA FROM LIQUIDACIONES WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", con)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
        Dim resultado = cmd.ExecuteScalar()
        If resultado IsNot DBNull.Value Then
          dReturn = CDate(resultado)
        Else
          dReturn = Nothing
        End If


      End Using
    End Using
    Return dReturn

  End Function

  ''' <summary>
  ''' Runs inside the caller's transaction on its connection, so the caller must have that
  ''' connection open and decides whether to commit. The WHERE clause uses only anio and mes, so
  ''' every liquidacion of that month receives the same mail value and date.
  ''' </summary>
  Public Shared Sub UPDATE_MAIL_L27260(ByVal trs As SqlTransaction, ByVal anio As Int16, ByVal mes As Int16, ByVal mail As String, fecha_mail As Date)
    Using cmd As New SqlCommand("
      UPDATE LIQUIDACIONES 
      SET 
      MAIL_L27260 = @MAIL_L27260,
      FECHA_MAIL_L27260 = @FECHA_MAIL_L27260 
      WHERE 
      ANIO = @ANIO AND 
      MES = @MES", trs.Connection, trs)
      cmd.Parameters.AddWithValue("@ANIO", anio)
      cmd.Parameters.AddWithValue("@MES", mes)
      cmd.Parameters.AddWithValue("@MAIL_L27260", mail)
      cmd.Parameters.AddWithValue("@FECHA_MAIL_L27260", fecha_mail)
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  ''' <summary>
  ''' TOP 1 has no ORDER BY, so any qualifying row may be returned; when UPDATE_MAIL_L27260 wrote
  ''' the values, every row of the month carries the same pair. Rows with a NULL FECHA_LIQUIDACION
  ''' are skipped. With no qualifying row, the Nothing from ExecuteScalar passes the DBNull test and
  ''' CDate turns it into the default Date, the same result a NULL column gives.
  ''' </summary>
  Public Shared Function SELECT_FECHA_MAIL_L27260(ByVal anio As Int16, ByVal mes As Int16) As Date
    Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER())
      con.Open()
      Using cmd As New SqlCommand("SELECT TOP 1 FECHA_MAIL_L27260 FROM LIQUIDACIONES WHERE ANIO = @ANIO AND MES = @MES AND NOT FECHA_LIQUIDACION IS NULL", con)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)
        Dim SelectResult = cmd.ExecuteScalar()

        If SelectResult IsNot DBNull.Value Then
          Return CDate(SelectResult)
        Else
          Return Nothing
        End If
      End Using
    End Using
  End Function

  ''' <summary>
  ''' Reads the mail value stored by UPDATE_MAIL_L27260 from any one row of the month that has a
  ''' FECHA_LIQUIDACION. Convert.ToString turns both a missing row and a NULL into an empty string.
  ''' </summary>
  Public Shared Function SELECT_MAIL_L27260(ByVal anio As Int16, ByVal mes As Int16) As String
    Dim sReturn As String
    Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER())
      con.Open()
      Using cmd As New SqlCommand("SELECT TOP 1 MAIL_L27260 FROM LIQUIDACIONES WHERE ANIO = @ANIO AND MES = @MES AND NOT FECHA_LIQUIDACION IS NULL", con)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@MES", mes)


        sReturn = Convert.ToString(cmd.ExecuteScalar)

      End Using
    End Using
    Return sReturn

  End Function
End Class
