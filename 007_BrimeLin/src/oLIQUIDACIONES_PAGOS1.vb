' Reads and writes the LIQUIDACIONES_PAGOS1 table, where each row is identified by the four Short
' values anio, mes, liquidacion and numero. Every method except DELETE opens and closes its own
' connection, so separate calls share no transaction. DELETE instead runs on a transaction the
' caller supplies and also clears the matching LIQUIDACIONES_PAGOS2 rows. MAX_NUMERO gives the
' highest numero already used in a period and liquidacion, and EXISTE and the SELECT_ functions
' read back a single row by its full key.
Imports Melrilia_Tipos_SM.mTipos
Imports System.Data.SqlClient

Public Class oLIQUIDACIONES_PAGOS1

    Public Shared Sub INSERT(anio As Short, mes As Short, liquidacion As Short, numero As Short, forma_pago As Short, fecha_pago As DateTime, tipo_pago As TiposPagoSueldoENUM, detalle As String)
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("INSERT INTO LIQUIDACIONES_PAGOS1 (ANIO, MES, LIQUIDACION, NUMERO, FORMA_PAGO, FECHA_PAGO, TIPO_PAGO, DETALLE, F_ALTA) VALUES (@ANIO, @MES, @LIQUIDACION, @NUMERO, @FORMA_PAGO, @FECHA_PAGO, @TIPO_PAGO, @DETALLE, @F_ALTA)", cnn)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@NUMERO", numero)
                cmd.Parameters.AddWithValue("@FORMA_PAGO", forma_pago)
                cmd.Parameters.AddWithValue("@FECHA_PAGO", fecha_pago)
                cmd.Parameters.AddWithValue("@TIPO_PAGO", tipo_pago)
                cmd.Parameters.AddWithValue("@DETALLE", detalle)
                ' F_ALTA is stamped from the local clock when the row is inserted; UPDATE never
                ' changes it afterwards.
                cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Shared Sub UPDATE(anio As Short, mes As Short, liquidacion As Short, numero As Short, forma_pago As Short, fecha_pago As DateTime, tipo_pago As TiposPagoSueldoENUM, detalle As String)
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            ' Only the four payment columns change; the key columns are joined into the SQL text
            ' as plain digits. If no row matches the key, nothing is updated and no error is
            ' raised.
            Using cmd As New SqlCommand("UPDATE LIQUIDACIONES_PAGOS1 SET FORMA_PAGO = @FORMA_PAGO, FECHA_PAGO = @FECHA_PAGO, TIPO_PAGO = @TIPO_PAGO, DETALLE = @DETALLE WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND NUMERO = " & numero, cnn)
                cmd.Parameters.AddWithValue("@FORMA_PAGO", forma_pago)
                cmd.Parameters.AddWithValue("@FECHA_PAGO", fecha_pago)
                cmd.Parameters.AddWithValue("@TIPO_PAGO", tipo_pago)
                cmd.Parameters.AddWithValue("@DETALLE", detalle)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Deletes the header first, then every employee row of the batch. Both statements run on the
    ''' caller's transaction and commit or roll back with it.
    ''' </summary>
    Public Shared Sub DELETE(trs As SqlTransaction, anio As Short, mes As Short, liquidacion As Short, numero As Short)
        ' No Open call is made: the connection belongs to the transaction and must already be
        ' open. Each command is given trs, because SqlClient rejects a command on a connection
        ' with a pending transaction unless that transaction is attached to it.
        Dim cnn As SqlConnection = trs.Connection
            Using cmd As New SqlCommand("DELETE LIQUIDACIONES_PAGOS1 WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND NUMERO = " & numero, cnn, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqlCommand("DELETE LIQUIDACIONES_PAGOS2 WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND NUMERO = " & numero, cnn, trs)
                cmd.ExecuteNonQuery()
            End Using
    End Sub

    Public Shared Function EXISTE(anio As Short, mes As Short, liquidacion As Short, numero As Short) As Boolean
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_PAGOS1 WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND NUMERO = " & numero, cnn)
                ' COUNT(*) comes back as an Integer boxed in an Object, so CLng unboxes it before
                ' the comparison.
                Return (CLng(cmd.ExecuteScalar()) > 0)
            End Using
        End Using
    End Function

    Public Shared Function MAX_NUMERO(anio As Short, mes As Short, liquidacion As Short) As Short
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT MAX(NUMERO) FROM LIQUIDACIONES_PAGOS1 WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion, cnn)
                Dim dr As SqlDataReader = cmd.ExecuteReader()
                ' The result of Read is not checked, but an aggregate query with no GROUP BY
                ' always returns exactly one row. That row holds NULL when the batch has no
                ' entries.
                dr.Read()
                ' For existing numbers 1, 2 and 5 the result is 5. With no rows yet, MAX is NULL
                ' and the result is 0.
                If Not IsDBNull(dr(0)) Then
                    MAX_NUMERO = dr(0)
                Else
                    MAX_NUMERO = 0
                End If
                dr.Close()
            End Using
        End Using
    End Function

    Public Shared Function SELECT_TIPO_PAGO(anio As Short, mes As Short, liquidacion As Short, numero As Short) As TiposPagoSueldoENUM
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT TIPO_PAGO FROM LIQUIDACIONES_PAGOS1 WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND NUMERO = @NUMERO", cnn)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@NUMERO", numero)
                ' The Object returned by ExecuteScalar is converted to the enum implicitly. When
                ' no row matches, ExecuteScalar returns Nothing, which becomes the enum's zero
                ' value.
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    Public Shared Function SELECT_FORMA_PAGO(anio As Short, mes As Short, liquidacion As Short, numero As Short) As TiposSicossFormaPagoENUM
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT FORMA_PAGO FROM LIQUIDACIONES_PAGOS1 WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND NUMERO = @NUMERO", cnn)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@NUMERO", numero)
                ' As in SELECT_TIPO_PAGO, the stored Short is converted to
                ' TiposSicossFormaPagoENUM implicitly, and a missing row gives the zero value.
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

   public shared Function SELECT_FECHA_PAGO(anio As short, mes As Short, liquidacion As Short, numero as short) As DateTime
     Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT FECHA_PAGO FROM LIQUIDACIONES_PAGOS1 WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND NUMERO = @NUMERO", cnn)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@NUMERO", numero)
                Dim dr As SqlDataReader = cmd.ExecuteReader()
                dr.Read()
                ' A NULL FECHA_PAGO is returned as Nothing, which for DateTime is the default
                ' value DateTime.MinValue. Callers have to test for that value rather than for
                ' Nothing.
                If dr("FECHA_PAGO") IsNot DBNull.Value Then
                    SELECT_FECHA_PAGO = CDate(dr("FECHA_PAGO"))
                Else
                    SELECT_FECHA_PAGO = Nothing
                End If
                dr.Close()
            End Using
        End Using
   End Function

End Class
