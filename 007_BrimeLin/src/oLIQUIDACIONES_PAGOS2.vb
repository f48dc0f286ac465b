' Reads and writes the LIQUIDACIONES_PAGOS2 table, whose rows extend the four-part
' LIQUIDACIONES_PAGOS1 key with a legajo and carry an importe and a descripcion_grupo. Each method
' opens its own connection and runs one statement. The EXISTE overloads and EXISTE_PAGO_A_CUENTA
' check for a legajo either in one numero or across every numero of a period and liquidacion.
' EXISTE_PAGO_A_CUENTA joins back to LIQUIDACIONES_PAGOS1 to filter on its TIPO_PAGO.
Imports System.Data.SqlClient

Public Class oLIQUIDACIONES_PAGOS2


    Public Shared Sub INSERT(anio As Short, mes As Short, liquidacion As Short, numero As Short, legajo As Long, importe As Decimal, descripcion_grupo As String)
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            ' A multi-line string literal: its line breaks and indentation become part of the SQL
            ' text, and SQL Server ignores them.
            Using cmd As New SqlCommand("
            INSERT INTO LIQUIDACIONES_PAGOS2 
            (
            ANIO, 
            MES, 
            LIQUIDACION, 
            NUMERO, 
            LEGAJO, 
            IMPORTE, 
            DESCRIPCION_GRUPO,
            USUARIO,
            F_ALTA,
            F_MODI
            ) VALUES (
            @ANIO, 
            @MES, 
            @LIQUIDACION, 
            @NUMERO, 
            @LEGAJO, 
            @IMPORTE, 
            @DESCRIPCION_GRUPO,
            @USUARIO,
            @F_ALTA,
            @F_MODI
            )", cnn)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@NUMERO", numero)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@IMPORTE", importe)
                cmd.Parameters.AddWithValue("@DESCRIPCION_GRUPO", descripcion_grupo)
                ' USUARIO is not a parameter of this method; it is whatever member with that name
                ' is in scope when the call is made.
                cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
                ' A new row starts with F_MODI as NULL and F_ALTA set to the current local time.
                cmd.Parameters.AddWithValue("@F_MODI", DBNull.Value)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Shared Function EXISTE(anio As Short, mes As Short, liquidacion As Short, numero As Short, legajo As Long) As Boolean
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            ' Matches a single row by the full key, meaning one legajo inside one specific numero.
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_PAGOS2 WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND NUMERO = " & numero & " AND LEGAJO = " & legajo, cnn)
                Return (CLng(cmd.ExecuteScalar()) > 0)
            End Using
        End Using
    End Function

    Public Shared Function EXISTE(anio As Short, mes As Short, liquidacion As Short, legajo As Long) As Boolean
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            ' Leaves numero out, so it is true if the legajo appears in any numero of that anio,
            ' mes and liquidacion.
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_PAGOS2 WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND LEGAJO = " & legajo, cnn)
                Return (CLng(cmd.ExecuteScalar()) > 0)
            End Using
        End Using
    End Function

    Public Shared Function EXISTE_PAGO_A_CUENTA(anio As Short, mes As Short, liquidacion As Short, legajo As Long) As Boolean
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            ' The join on all four key columns ties each detail row to its own header row.
            ' Counting continues across every numero of the period, so a single matching batch is
            ' enough to return True.
            Dim sql As String = "SELECT COUNT(*) FROM LIQUIDACIONES_PAGOS2 INNER JOIN LIQUIDACIONES_PAGOS1 ON " &
                "LIQUIDACIONES_PAGOS1.ANIO = LIQUIDACIONES_PAGOS2.ANIO AND " &
                "LIQUIDACIONES_PAGOS1.MES = LIQUIDACIONES_PAGOS2.MES AND " &
                "LIQUIDACIONES_PAGOS1.LIQUIDACION = LIQUIDACIONES_PAGOS2.LIQUIDACION AND " &
                "LIQUIDACIONES_PAGOS1.NUMERO = LIQUIDACIONES_PAGOS2.NUMERO " &
            "WHERE " &
                "LIQUIDACIONES_PAGOS2.ANIO = " & anio & " AND " &
                "LIQUIDACIONES_PAGOS2.MES = " & mes & " AND " &
                "LIQUIDACIONES_PAGOS2.LIQUIDACION = " & liquidacion & " AND " &
                "LIQUIDACIONES_PAGOS2.LEGAJO = " & legajo & " AND " &
                "LIQUIDACIONES_PAGOS1.TIPO_PAGO = " & CByte(Melrilia_Tipos_SM.TiposPagoSueldoENUM.PAGO_A_CUENTA)
            Using cmd As New SqlCommand(sql, cnn)
                Return (CLng(cmd.ExecuteScalar()) > 0)
            End Using
        End Using
    End Function

    Public Shared Sub DELETE(anio As Short, mes As Short, liquidacion As Short, numero As Short, legajo As Long)
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            ' Opens its own connection and runs outside any transaction, unlike
            ' oLIQUIDACIONES_PAGOS1.DELETE. The extra " " only adds a space before the legajo
            ' digits.
            Using cmd As New SqlCommand("DELETE LIQUIDACIONES_PAGOS2 WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND NUMERO = " & numero & " AND LEGAJO = " & " " & legajo, cnn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Shared Function COUNT(anio As Short, mes As Short, liquidacion As Short, numero As Short) As Integer
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_PAGOS2 WHERE ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND NUMERO = " & numero, cnn)
                ' The boxed Integer from COUNT(*) is converted implicitly to the Integer return
                ' value. The result is 0 when the numero has no rows.
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

End Class
