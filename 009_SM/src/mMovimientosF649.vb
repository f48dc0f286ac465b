' Checks for and removes F649 rows for one legajo and ejercicio, separating rows with TIPO = 1
' (annual) from rows with TIPO = 2 (final, per periodo). The three EXISTE functions each open
' their own connection and return whether a COUNT(*) is above zero. The two DELETE subs open no
' connection; they run every statement on the connection of the transaction they are given, so the
' caller decides on commit or rollback. Each DELETE sub clears F649 and the same six detail tables
' (F649_01b and F649_11 to F649_15) with the same keys and TIPO, so a rollback leaves all seven
' tables as they were.
Imports BrimeLin

Module mMovimientosF649
    ''' <summary>
    ''' Counts TIPO = 1 rows for the ejercicio and legajo across every periodo. A Nothing ejercicio
    ''' is sent as an empty string, so the query runs and matches only rows whose EJERCICIO is
    ''' empty.
    ''' </summary>
    Public Function EXISTE_F649_ANUAL(ejercicio As String, legajo As Long) As Boolean
        ' The Using block closes and disposes the connection when the function returns or throws,
        ' so no connection stays open between calls.
        Using cnn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Dim cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM F649 WHERE EJERCICIO = @EJERCICIO AND LEGAJO = @LEGAJO AND TIPO = 1", cnn)
            cmd.Parameters.AddWithValue("@ejercicio", If(ejercicio, String.Empty))
            cmd.Parameters.AddWithValue("@legajo", legajo)
            ' COUNT(*) comes back boxed, and CLng turns it into a number for the comparison: a
            ' count of 3 gives True and a count of 0 gives False.
            Return CLng(cmd.ExecuteScalar()) > 0
        End Using
    End Function

    ''' <summary>
    ''' Same check as the annual one, but limited to one periodo and to TIPO = 2 rows. Nothing for
    ''' ejercicio or periodo becomes an empty string.
    ''' </summary>
    Public Function EXISTE_F649_FINAL_EJERCICIO_PERIODO(ejercicio As String, periodo As String, legajo As Long) As Boolean
        Using cnn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Dim cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM F649 WHERE EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO AND LEGAJO = @LEGAJO AND TIPO = 2", cnn)
            cmd.Parameters.AddWithValue("@ejercicio", If(ejercicio, String.Empty))
            cmd.Parameters.AddWithValue("@periodo", If(periodo, String.Empty))
            cmd.Parameters.AddWithValue("@legajo", legajo)
            Return CLng(cmd.ExecuteScalar()) > 0
        End Using
    End Function

    ''' <summary>
    ''' There is no TIPO filter, so a row of any TIPO with this ejercicio, periodo and legajo makes
    ''' the result True.
    ''' </summary>
    Public Function EXISTE_F649_PERIODO(ejercicio As String, periodo As String, legajo As Long) As Boolean
        Using cnn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Dim cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM F649 WHERE EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO AND LEGAJO = @LEGAJO", cnn)
            cmd.Parameters.AddWithValue("@ejercicio", If(ejercicio, String.Empty))
            cmd.Parameters.AddWithValue("@periodo", If(periodo, String.Empty))
            cmd.Parameters.AddWithValue("@legajo", legajo)
            Return CLng(cmd.ExecuteScalar()) > 0
        End Using
    End Function


    ''' <summary>
    ''' trs must be an open transaction, because its Connection runs every statement. The parameters
    ''' are passed through as given, unlike the EXISTE functions, which swap Nothing for an empty
    ''' string.
    ''' </summary>
    Public Sub DELETE_F649_FINAL(ByVal trs As SqlClient.SqlTransaction,
               ByVal ejercicio As String, ByVal periodo As String, ByVal legajo As Long)

        Try


            ' Every DELETE in this sub repeats the same three keys and TIPO = 2. Only the final
            ' rows of this periodo are removed; rows of other periodos and TIPO = 1 rows stay.
            Using cmd As New SqlClient.SqlCommand("DELETE FROM F649 WHERE EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO AND LEGAJO = @LEGAJO AND TIPO = 2", trs.Connection, trs)
                cmd.Parameters.AddWithValue("@ejercicio", ejercicio)
                cmd.Parameters.AddWithValue("@periodo", periodo)
                cmd.Parameters.AddWithValue("@legajo", legajo)
                cmd.ExecuteNonQuery()
            End Using

            ' The detail tables are cleared on the same transaction, so their rows go or stay
            ' together with the F649 row above.
            Using cmd As New SqlClient.SqlCommand("DELETE FROM F649_01b WHERE EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO AND LEGAJO = @LEGAJO AND TIPO = 2", trs.Connection, trs)
                cmd.Parameters.AddWithValue("@ejercicio", ejercicio)
                cmd.Parameters.AddWithValue("@periodo", periodo)
                cmd.Parameters.AddWithValue("@legajo", legajo)
                cmd.ExecuteNonQuery()
            End Using

            Using cmd As New SqlClient.SqlCommand("DELETE FROM F649_11 WHERE EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO AND LEGAJO = @LEGAJO AND TIPO = 2", trs.Connection, trs)
                cmd.Parameters.AddWithValue("@ejercicio", ejercicio)
                cmd.Parameters.AddWithValue("@periodo", periodo)
                cmd.Parameters.AddWithValue("@legajo", legajo)
                cmd.ExecuteNonQuery()
            End Using

            Using cmd As New SqlClient.SqlCommand("DELETE FROM F649_12 WHERE EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO AND LEGAJO = @LEGAJO AND TIPO = 2", trs.Connection, trs)
                cmd.Parameters.AddWithValue("@ejercicio", ejercicio)
                cmd.Parameters.AddWithValue("@periodo", periodo)
                cmd.Parameters.AddWithValue("@legajo", legajo)
                cmd.ExecuteNonQuery()
            End Using

            Using cmd As New SqlClient.SqlCommand("DELETE FROM F649_13 WHERE EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO AND LEGAJO = @LEGAJO AND TIPO = 2", trs.Connection, trs)
                cmd.Parameters.AddWithValue("@ejercicio", ejercicio)
                cmd.Parameters.AddWithValue("@periodo", periodo)
                cmd.Parameters.AddWithValue("@legajo", legajo)
                cmd.ExecuteNonQuery()
            End Using

            Using cmd As New SqlClient.SqlCommand("DELETE FROM F649_14 WHERE EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO AND LEGAJO = @LEGAJO AND TIPO = 2", trs.Connection, trs)
                cmd.Parameters.AddWithValue("@ejercicio", ejercicio)
                cmd.Parameters.AddWithValue("@periodo", periodo)
                cmd.Parameters.AddWithValue("@legajo", legajo)
                cmd.ExecuteNonQuery()
            End Using

            Using cmd As New SqlClient.SqlCommand("DELETE FROM F649_15 WHERE EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO AND LEGAJO = @LEGAJO AND TIPO = 2", trs.Connection, trs)
                cmd.Parameters.AddWithValue("@ejercicio", ejercicio)
                cmd.Parameters.AddWithValue("@periodo", periodo)
                cmd.Parameters.AddWithValue("@legajo", legajo)
                cmd.ExecuteNonQuery()
            End Using

        Catch ex As Exception
            ' Throw without an argument rethrows the same exception with its stack trace, so the
            ' caller sees which statement failed and can roll the transaction back.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' With no periodo filter, this removes TIPO = 1 rows of the ejercicio in every periodo. There
    ''' is no Try here, and any failure reaches the caller directly, just as it does in
    ''' DELETE_F649_FINAL.
    ''' </summary>
    Public Sub DELETE_F649_ANUAL(ByVal trs As SqlClient.SqlTransaction,
               ByVal ejercicio As String, ByVal legajo As Long)
        ' The filter mirrors EXISTE_F649_ANUAL, so once the caller commits, that function returns
        ' False for the same ejercicio and legajo.
        Using cmd As New SqlClient.SqlCommand("DELETE FROM F649 WHERE EJERCICIO = @EJERCICIO AND LEGAJO = @LEGAJO AND TIPO = 1", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@ejercicio", ejercicio)
            cmd.Parameters.AddWithValue("@legajo", legajo)
            cmd.ExecuteNonQuery()
        End Using

        Using cmd As New SqlClient.SqlCommand("DELETE FROM F649_01b WHERE EJERCICIO = @EJERCICIO AND LEGAJO = @LEGAJO AND TIPO = 1", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@ejercicio", ejercicio)
            cmd.Parameters.AddWithValue("@legajo", legajo)
            cmd.ExecuteNonQuery()
        End Using

        Using cmd As New SqlClient.SqlCommand("DELETE FROM F649_11 WHERE EJERCICIO = @EJERCICIO AND LEGAJO = @LEGAJO AND TIPO = 1", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@ejercicio", ejercicio)
            cmd.Parameters.AddWithValue("@legajo", legajo)
            cmd.ExecuteNonQuery()
        End Using

        Using cmd As New SqlClient.SqlCommand("DELETE FROM F649_12 WHERE EJERCICIO = @EJERCICIO AND LEGAJO = @LEGAJO AND TIPO = 1", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@ejercicio", ejercicio)
            cmd.Parameters.AddWithValue("@legajo", legajo)
            cmd.ExecuteNonQuery()
        End Using

        Using cmd As New SqlClient.SqlCommand("DELETE FROM F649_13 WHERE EJERCICIO = @EJERCICIO AND LEGAJO = @LEGAJO AND TIPO = 1", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@ejercicio", ejercicio)
            cmd.Parameters.AddWithValue("@legajo", legajo)
            cmd.ExecuteNonQuery()
        End Using

        Using cmd As New SqlClient.SqlCommand("DELETE FROM F649_14 WHERE EJERCICIO = @EJERCICIO AND LEGAJO = @LEGAJO AND TIPO = 1", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@ejercicio", ejercicio)
            cmd.Parameters.AddWithValue("@legajo", legajo)
            cmd.ExecuteNonQuery()
        End Using

        ' This is the last of the seven tables. Nothing is permanent until the caller commits trs.
        Using cmd As New SqlClient.SqlCommand("DELETE FROM F649_15 WHERE EJERCICIO = @EJERCICIO AND LEGAJO = @LEGAJO AND TIPO = 1", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@ejercicio", ejercicio)
            cmd.Parameters.AddWithValue("@legajo", legajo)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

End Module
