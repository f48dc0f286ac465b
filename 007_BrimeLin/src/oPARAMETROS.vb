' Reads and writes settings in the PARAMETROS table one column at a time, plus one flag from
' ORGANIZACION. None of the UPDATE statements has a WHERE clause, so each one sets the column on
' every row. Each read takes the first row the reader returns, which treats the table as a single
' settings row. Most methods open their own connection through CADENA_CONEXION_SQLSERVER and
' commit on their own. The remuneration-limit writers and the MAX_NETO writer instead run on a
' caller's SqlTransaction, and Decimal.MinValue marks NULL in both directions for the remuneration
' limits.
Imports System.Data.SqlClient
Imports Melrilia_Tipos_SM.mTipos
''' <summary>
''' Every member is Shared or Const, so callers use the class directly without an instance, and the
''' class keeps no state between calls.
''' </summary>
Public Class oPARAMETROS
    ''' <summary>
    ''' These two amounts equal the minimum and maximum used for indices 1, 2, 4, 5 and 8 below.
    ''' Each Const is separate, so changing one leaves the others as they are.
    ''' </summary>
    Public Const TOPE_MININO As Decimal = 69694.36D
    Public Const TOPE_MAXIMO As Decimal = 2265033.81D
    ''' <summary>
    ''' The parameterless UPDATE_SIJP_TOPES writes one minimum/maximum pair per index from these
    ''' constants. Indices 6 and 7 have no constant here, so that call leaves them untouched.
    ''' </summary>
    Public Const SICOSS_REMUNERACION_MINIMO_1 As Decimal = 69694.36D
    Public Const SICOSS_REMUNERACION_MAXIMO_1 As Decimal = 2265033.81D
    Public Const SICOSS_REMUNERACION_MINIMO_2 As Decimal = 69694.36D
    Public Const SICOSS_REMUNERACION_MAXIMO_2 As Decimal = 2265033.81D
    ''' <summary>
    ''' A minimum of 0 is stored as zero, but a maximum of Decimal.MinValue is written as NULL by
    ''' UPDATE_SIJP_TOPE. Index 3 therefore ends with a zero minimum and a NULL maximum, and the
    ''' same holds for 9, 10 and 11.
    ''' </summary>
    Public Const SICOSS_REMUNERACION_MINIMO_3 As Decimal = 0D
    Public Const SICOSS_REMUNERACION_MAXIMO_3 As Decimal = Decimal.MinValue
    Public Const SICOSS_REMUNERACION_MINIMO_4 As Decimal = 69694.36D
    Public Const SICOSS_REMUNERACION_MAXIMO_4 As Decimal = 2265033.81D
    Public Const SICOSS_REMUNERACION_MINIMO_5 As Decimal = 69694.36D
    Public Const SICOSS_REMUNERACION_MAXIMO_5 As Decimal = 2265033.81D
    Public Const SICOSS_REMUNERACION_MINIMO_8 As Decimal = 69694.36D
    Public Const SICOSS_REMUNERACION_MAXIMO_8 As Decimal = 2265033.81D
    Public Const SICOSS_REMUNERACION_MINIMO_9 As Decimal = 0D
    Public Const SICOSS_REMUNERACION_MAXIMO_9 As Decimal = Decimal.MinValue
    Public Const SICOSS_REMUNERACION_MINIMO_10 As Decimal = 0D
    Public Const SICOSS_REMUNERACION_MAXIMO_10 As Decimal = Decimal.MinValue
    Public Const SICOSS_REMUNERACION_MINIMO_11 As Decimal = 0D
    Public Const SICOSS_REMUNERACION_MAXIMO_11 As Decimal = Decimal.MinValue

    ''' <summary>
    ''' Writes the constant pairs with one UPDATE per index, all inside the caller's transaction, so
    ''' a rollback by the caller undoes all nine. Columns 6 and 7 keep whatever they held. The
    ''' transaction must already be open, because each call uses its connection.
    ''' </summary>
    Public Shared Sub UPDATE_SIJP_TOPES(trs As SqlTransaction)
        ' For example, index 1 sets SICOSS_REMUNERACION_MINIMO_1 to 69694.36 and
        ' SICOSS_REMUNERACION_MAXIMO_1 to 2265033.81 on every row.
        UPDATE_SIJP_TOPE(trs, 1, SICOSS_REMUNERACION_MINIMO_1, SICOSS_REMUNERACION_MAXIMO_1)
        UPDATE_SIJP_TOPE(trs, 2, SICOSS_REMUNERACION_MINIMO_2, SICOSS_REMUNERACION_MAXIMO_2)
        UPDATE_SIJP_TOPE(trs, 3, SICOSS_REMUNERACION_MINIMO_3, SICOSS_REMUNERACION_MAXIMO_3)
        UPDATE_SIJP_TOPE(trs, 4, SICOSS_REMUNERACION_MINIMO_4, SICOSS_REMUNERACION_MAXIMO_4)
        UPDATE_SIJP_TOPE(trs, 5, SICOSS_REMUNERACION_MINIMO_5, SICOSS_REMUNERACION_MAXIMO_5)
        UPDATE_SIJP_TOPE(trs, 8, SICOSS_REMUNERACION_MINIMO_8, SICOSS_REMUNERACION_MAXIMO_8)
        ' From here on the maximum constant is Decimal.MinValue, so each of these three calls
        ' writes a 0 minimum and a NULL maximum.
        UPDATE_SIJP_TOPE(trs, 9, SICOSS_REMUNERACION_MINIMO_9, SICOSS_REMUNERACION_MAXIMO_9)
        UPDATE_SIJP_TOPE(trs, 10, SICOSS_REMUNERACION_MINIMO_10, SICOSS_REMUNERACION_MAXIMO_10)
        UPDATE_SIJP_TOPE(trs, 11, SICOSS_REMUNERACION_MINIMO_11, SICOSS_REMUNERACION_MAXIMO_11)
    End Sub

    ''' <summary>
    ''' Stores the receipt format as a plain integer. SELECT_PARAMETROS_FORMATO_RECIBO reads it back
    ''' as the matching TiposFormatoRecibo value.
    ''' </summary>
    Public Shared Sub UPDATE_PARAMETROS_FORMATO_RECIBO(formato As Integer)
        ' Opens its own connection, so the update commits at once and is not part of any caller's
        ' transaction. The Using blocks dispose the command and connection even if ExecuteNonQuery
        ' throws.
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("UPDATE PARAMETROS SET FORMATO_RECIBO = @FORMATO_RECIBO", cnn)
                cmd.Parameters.AddWithValue("@FORMATO_RECIBO", formato)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Saves all seven SMTP settings in one statement, so they change together. The readers below
    ''' fetch them back with one query per column.
    ''' </summary>
    Public Shared Sub UPDATE_SMTP(mail As String,
                                  user_name As String,
                                  password As String,
                                  host As String,
                                  port As Integer,
                                  enabled_ssl As Boolean,
                                  nombre_remitente As String)
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("UPDATE PARAMETROS SET MAIL_SMTP_MAIL = @MAIL_SMTP_MAIL, MAIL_SMTP_USER_NAME = @MAIL_SMTP_USER_NAME, MAIL_SMTP_PASSWORD = @MAIL_SMTP_PASSWORD, MAIL_SMTP_HOST = @MAIL_SMTP_HOST, MAIL_SMTP_PORT = @MAIL_SMTP_PORT, MAIL_SMTP_ENABLE_SSL = @MAIL_SMTP_ENABLE_SSL, MAIL_SMTP_NOMBRE_REMITENTE = @MAIL_SMTP_NOMBRE_REMITENTE", cnn)
                ' SqlClient binds parameters by name. Adding @MAIL_SMTP_NOMBRE_REMITENTE first,
                ' out of step with the SQL text, therefore does not change which column receives
                ' which value.
                cmd.Parameters.AddWithValue("@MAIL_SMTP_NOMBRE_REMITENTE", nombre_remitente)
                cmd.Parameters.AddWithValue("@MAIL_SMTP_MAIL", mail)
                cmd.Parameters.AddWithValue("@MAIL_SMTP_USER_NAME", user_name)
                cmd.Parameters.AddWithValue("@MAIL_SMTP_PASSWORD", password)
                cmd.Parameters.AddWithValue("@MAIL_SMTP_HOST", host)
                cmd.Parameters.AddWithValue("@MAIL_SMTP_PORT", port)
                cmd.Parameters.AddWithValue("@MAIL_SMTP_ENABLE_SSL", enabled_ssl)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Overwrites all eleven minimum and eleven maximum columns in one UPDATE inside the caller's
    ''' transaction. Any argument equal to Decimal.MinValue is written as NULL. Unlike the
    ''' constant-based overload, this one also covers indices 6 and 7. The arguments come as eleven
    ''' minimums followed by eleven maximums, not in pairs, so positional callers must keep that
    ''' order.
    ''' </summary>
    Public Shared Sub UPDATE_SIJP_TOPES(trs As SqlTransaction,
                               remuneracion_minimo_1 As Decimal,
                               remuneracion_minimo_2 As Decimal,
                               remuneracion_minimo_3 As Decimal,
                               remuneracion_minimo_4 As Decimal,
                               remuneracion_minimo_5 As Decimal,
                               remuneracion_minimo_6 As Decimal,
                               remuneracion_minimo_7 As Decimal,
                               remuneracion_minimo_8 As Decimal,
                               remuneracion_minimo_9 As Decimal,
                               remuneracion_minimo_10 As Decimal,
                               remuneracion_minimo_11 As Decimal,
                               remuneracion_maximo_1 As Decimal,
                               remuneracion_maximo_2 As Decimal,
                               remuneracion_maximo_3 As Decimal,
                               remuneracion_maximo_4 As Decimal,
                               remuneracion_maximo_5 As Decimal,
                               remuneracion_maximo_6 As Decimal,
                               remuneracion_maximo_7 As Decimal,
                               remuneracion_maximo_8 As Decimal,
                               remuneracion_maximo_9 As Decimal,
                               remuneracion_maximo_10 As Decimal,
                               remuneracion_maximo_11 As Decimal)

        ' The SQL text gives every column its own named parameter. Each of the 22 parameters added
        ' below must be present, or the command fails when it runs.
        Dim sql As String = "UPDATE PARAMETROS SET SICOSS_REMUNERACION_MINIMO_1 = @SICOSS_REMUNERACION_MINIMO_1, " &
                                                  "SICOSS_REMUNERACION_MINIMO_2 = @SICOSS_REMUNERACION_MINIMO_2, " &
                                                  "SICOSS_REMUNERACION_MINIMO_3 = @SICOSS_REMUNERACION_MINIMO_3, " &
                                                  "SICOSS_REMUNERACION_MINIMO_4 = @SICOSS_REMUNERACION_MINIMO_4, " &
                                                  "SICOSS_REMUNERACION_MINIMO_5 = @SICOSS_REMUNERACION_MINIMO_5, " &
                                                  "SICOSS_REMUNERACION_MINIMO_6 = @SICOSS_REMUNERACION_MINIMO_6, " &
                                                  "SICOSS_REMUNERACION_MINIMO_7 = @SICOSS_REMUNERACION_MINIMO_7, " &
                                                  "SICOSS_REMUNERACION_MINIMO_8 = @SICOSS_REMUNERACION_MINIMO_8, " &
                                                  "SICOSS_REMUNERACION_MINIMO_9 = @SICOSS_REMUNERACION_MINIMO_9, " &
                                                  "SICOSS_REMUNERACION_MINIMO_10 = @SICOSS_REMUNERACION_MINIMO_10, " &
                                                  "SICOSS_REMUNERACION_MINIMO_11 = @SICOSS_REMUNERACION_MINIMO_11, " &
                                                  "SICOSS_REMUNERACION_MAXIMO_1 = @SICOSS_REMUNERACION_MAXIMO_1, " &
                                                  "SICOSS_REMUNERACION_MAXIMO_2 = @SICOSS_REMUNERACION_MAXIMO_2, " &
                                                  "SICOSS_REMUNERACION_MAXIMO_3 = @SICOSS_REMUNERACION_MAXIMO_3, " &
                                                  "SICOSS_REMUNERACION_MAXIMO_4 = @SICOSS_REMUNERACION_MAXIMO_4, " &
                                                  "SICOSS_REMUNERACION_MAXIMO_5 = @SICOSS_REMUNERACION_MAXIMO_5, " &
                                                  "SICOSS_REMUNERACION_MAXIMO_6 = @SICOSS_REMUNERACION_MAXIMO_6, " &
                                                  "SICOSS_REMUNERACION_MAXIMO_7 = @SICOSS_REMUNERACION_MAXIMO_7, " &
                                                  "SICOSS_REMUNERACION_MAXIMO_8 = @SICOSS_REMUNERACION_MAXIMO_8, " &
                                                  "SICOSS_REMUNERACION_MAXIMO_9 = @SICOSS_REMUNERACION_MAXIMO_9, " &
                                                  "SICOSS_REMUNERACION_MAXIMO_10 = @SICOSS_REMUNERACION_MAXIMO_10, " &
                                                  "SICOSS_REMUNERACION_MAXIMO_11 = @SICOSS_REMUNERACION_MAXIMO_11"
        ' The command reuses the transaction's connection, which the caller has already opened;
        ' nothing here opens or closes it. Passing trs is required because SqlClient refuses to
        ' run a command on a connection with a pending local transaction unless the command
        ' carries that transaction.
        Using cmd As New SqlCommand(sql, trs.Connection, trs)
            ' Decimal.MinValue means no value. Passing Decimal.MinValue stores NULL in
            ' SICOSS_REMUNERACION_MINIMO_1, while passing 0 stores zero. As a result, a real
            ' amount equal to Decimal.MinValue cannot be stored.
            If remuneracion_minimo_1 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_1", remuneracion_minimo_1)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_1", DBNull.Value)
            End If
            If remuneracion_minimo_2 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_2", remuneracion_minimo_2)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_2", DBNull.Value)
            End If
            If remuneracion_minimo_3 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_3", remuneracion_minimo_3)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_3", DBNull.Value)
            End If
            If remuneracion_minimo_4 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_4", remuneracion_minimo_4)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_4", DBNull.Value)
            End If
            If remuneracion_minimo_5 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_5", remuneracion_minimo_5)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_5", DBNull.Value)
            End If

            ' Indices 6 and 7 are written only through this overload or a direct UPDATE_SIJP_TOPE
            ' call with 6 or 7.
            If remuneracion_minimo_6 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_6", remuneracion_minimo_6)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_6", DBNull.Value)
            End If


            If remuneracion_minimo_7 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_7", remuneracion_minimo_7)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_7", DBNull.Value)
            End If

            If remuneracion_minimo_8 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_8", remuneracion_minimo_8)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_8", DBNull.Value)
            End If
            If remuneracion_minimo_9 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_9", remuneracion_minimo_9)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_9", DBNull.Value)
            End If
            If remuneracion_minimo_10 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_10", remuneracion_minimo_10)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_10", DBNull.Value)
            End If
            If remuneracion_minimo_11 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_11", remuneracion_minimo_11)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_11", DBNull.Value)
            End If
            ' Maximums follow the same rule. A NULL written here reads back as Decimal.MinValue
            ' through the SICOSS_REMUNERACION_MAXIMO property, which closes the round trip.
            If remuneracion_maximo_1 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_1", remuneracion_maximo_1)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_1", DBNull.Value)
            End If
            If remuneracion_maximo_2 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_2", remuneracion_maximo_2)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_2", DBNull.Value)
            End If
            If remuneracion_maximo_3 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_3", remuneracion_maximo_3)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_3", DBNull.Value)
            End If
            If remuneracion_maximo_4 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_4", remuneracion_maximo_4)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_4", DBNull.Value)
            End If
            If remuneracion_maximo_5 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_5", remuneracion_maximo_5)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_5", DBNull.Value)
            End If
            If remuneracion_maximo_6 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_6", remuneracion_maximo_6)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_6", DBNull.Value)
            End If
            If remuneracion_maximo_7 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_7", remuneracion_maximo_7)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_7", DBNull.Value)
            End If
            If remuneracion_maximo_8 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_8", remuneracion_maximo_8)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_8", DBNull.Value)
            End If
            If remuneracion_maximo_9 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_9", remuneracion_maximo_9)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_9", DBNull.Value)
            End If
            If remuneracion_maximo_10 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_10", remuneracion_maximo_10)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_10", DBNull.Value)
            End If
            If remuneracion_maximo_11 <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_11", remuneracion_maximo_11)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_11", DBNull.Value)
            End If
            ' Runs once, after all 22 parameters are bound. The affected-row count is not checked,
            ' so an empty table produces neither an error nor a change.
            cmd.ExecuteNonQuery()
        End Using

    End Sub

    Public Shared Sub UPDATE_SIJP_TOPE(trs As SqlTransaction,
                               i_remuneracion As Integer,
                               remuneracion_minimo As Decimal,
                               remuneracion_maximo As Decimal)

        ' Integer.ToString().Trim() gives the bare digits, such as "8". The comma closing the
        ' first piece separates the two SET assignments.
        Dim sql As String = "UPDATE PARAMETROS SET SICOSS_REMUNERACION_MINIMO_" + i_remuneracion.ToString().Trim() + " = @SICOSS_REMUNERACION_MINIMO_" + i_remuneracion.ToString().Trim() + "," &
                                                  "SICOSS_REMUNERACION_MAXIMO_" + i_remuneracion.ToString().Trim() + " = @SICOSS_REMUNERACION_MAXIMO_" + i_remuneracion.ToString().Trim()
        Using cmd As New SqlCommand(sql, trs.Connection, trs)
            ' Applies the same Decimal.MinValue-to-NULL rule as the 22-argument overload, to a
            ' single pair. The parameter names are built exactly as in the SQL text, so they bind.
            If remuneracion_minimo <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_" + i_remuneracion.ToString().Trim(), remuneracion_minimo)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MINIMO_" + i_remuneracion.ToString().Trim(), DBNull.Value)
            End If
            If remuneracion_maximo <> Decimal.MinValue Then
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_" + i_remuneracion.ToString().Trim(), remuneracion_maximo)
            Else
                cmd.Parameters.AddWithValue("@SICOSS_REMUNERACION_MAXIMO_" + i_remuneracion.ToString().Trim(), DBNull.Value)
            End If

            ' The affected-row count is ignored, so an empty PARAMETROS table is not reported.
            cmd.ExecuteNonQuery()
        End Using

    End Sub
    ''' <summary>
    ''' Stores one destination address on every PARAMETROS row, exactly as given, with no format
    ''' check.
    ''' </summary>
    Public Shared Sub UPDATE_MAIL_DESTINO(mail As String)
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("UPDATE PARAMETROS SET MAIL_DESTINO = @MAIL_DESTINO", cnn)
                cmd.Parameters.AddWithValue("@MAIL_DESTINO", mail)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Returns the stored MAIL_DESTINO. A NULL column and a table with no rows both return an empty
    ''' string, so the result cannot tell those cases apart.
    ''' </summary>
    Public Shared Function SELECT_MAIL_DESTINO() As String
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT MAIL_DESTINO FROM PARAMETROS", cnn)
                ' The reader is not in its own Using block; it is closed explicitly once the value
                ' has been copied into the function result.
                Dim rd As SqlDataReader = cmd.ExecuteReader()
                If rd.Read() Then
                    If Not IsDBNull(rd(0)) Then
                        ' Assigning to the function name sets the return value without leaving the
                        ' function, so rd.Close() below still runs before the result is returned.
                        SELECT_MAIL_DESTINO = rd(0).ToString()
                    Else
                        SELECT_MAIL_DESTINO = ""
                    End If
                Else
                    SELECT_MAIL_DESTINO = ""
                End If
                rd.Close()
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Pairs with SELECT_MAIL_ARCHIVOS_LIQUIDACION. Both use the same column under the same
    ''' single-row assumption.
    ''' </summary>
    Public Shared Sub UPDATE_MAIL_ARCHIVOS_LIQUIDACION(mail As String)
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("UPDATE PARAMETROS SET MAIL_ARCHIVOS_LIQUIDACION = @MAIL_ARCHIVOS_LIQUIDACION", cnn)
                cmd.Parameters.AddWithValue("@MAIL_ARCHIVOS_LIQUIDACION", mail)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Has the same shape as SELECT_MAIL_DESTINO: a NULL column and a missing row both give an
    ''' empty string.
    ''' </summary>
    Public Shared Function SELECT_MAIL_ARCHIVOS_LIQUIDACION() As String
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT MAIL_ARCHIVOS_LIQUIDACION FROM PARAMETROS", cnn)
                Dim rd As SqlDataReader = cmd.ExecuteReader()
                If rd.Read() Then
                    If Not IsDBNull(rd(0)) Then
                        SELECT_MAIL_ARCHIVOS_LIQUIDACION = rd(0).ToString()
                    Else
                        SELECT_MAIL_ARCHIVOS_LIQUIDACION = ""
                    End If
                Else
                    SELECT_MAIL_ARCHIVOS_LIQUIDACION = ""
                End If
                rd.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Only the missing-row case is handled explicitly. A NULL column still gives an empty string,
    ''' because DBNull's ToString returns String.Empty.
    ''' </summary>
    Public Shared Function SELECT_MAIL_SMTP_MAIL() As String
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT MAIL_SMTP_MAIL FROM PARAMETROS", cnn)
                Dim rd As SqlDataReader = cmd.ExecuteReader()
                If rd.Read() Then
                    ' SqlDataReader falls back to a case-insensitive column lookup when no exact
                    ' match exists, so "mail_smtp_mail" finds MAIL_SMTP_MAIL.
                    SELECT_MAIL_SMTP_MAIL = rd("mail_smtp_mail").ToString()
                Else
                    SELECT_MAIL_SMTP_MAIL = ""
                End If
                rd.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns Integer.MinValue when the table has no rows, and callers can test for that value. A
    ''' NULL port is not mapped, so the column must hold a number for the conversion to Integer to
    ''' succeed.
    ''' </summary>
    Public Shared Function SELECT_MAIL_SMTP_PORT() As Integer
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT MAIL_SMTP_PORT FROM PARAMETROS", cnn)
                Dim rd As SqlDataReader = cmd.ExecuteReader()
                If rd.Read() Then
                    ' rd returns Object, and the assignment relies on Visual Basic's implicit
                    ' conversion to Integer.
                    SELECT_MAIL_SMTP_PORT = rd("MAIL_SMTP_PORT")
                Else
                    SELECT_MAIL_SMTP_PORT = Integer.MinValue
                End If
                rd.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Has the same pattern as SELECT_MAIL_SMTP_MAIL: NULL becomes an empty string through
    ''' ToString, and a missing row returns an empty string.
    ''' </summary>
    Public Shared Function SELECT_SMTP_USER_NAME() As String
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT MAIL_SMTP_USER_NAME FROM PARAMETROS", cnn)
                Dim rd As SqlDataReader = cmd.ExecuteReader()
                If rd.Read() Then
                    SELECT_SMTP_USER_NAME = rd("mail_smtp_user_name").ToString()
                Else
                    SELECT_SMTP_USER_NAME = ""
                End If
                rd.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns the password text exactly as read from MAIL_SMTP_PASSWORD, which UPDATE_SMTP writes.
    ''' NULL and a missing row both give an empty string.
    ''' </summary>
    Public Shared Function SELECT_SMTP_PASSWORD() As String
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT MAIL_SMTP_PASSWORD FROM PARAMETROS", cnn)
                Dim rd As SqlDataReader = cmd.ExecuteReader()
                If rd.Read() Then
                    SELECT_SMTP_PASSWORD = rd("mail_smtp_password").ToString()
                Else
                    SELECT_SMTP_PASSWORD = ""
                End If
                rd.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Has the same name-based lookup and empty-string results as the other SMTP string readers.
    ''' </summary>
    Public Shared Function SELECT_SMTP_HOST() As String
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT MAIL_SMTP_HOST FROM PARAMETROS", cnn)
                Dim rd As SqlDataReader = cmd.ExecuteReader()
                If rd.Read() Then
                    SELECT_SMTP_HOST = rd("mail_smtp_host").ToString()
                Else
                    SELECT_SMTP_HOST = ""
                End If
                rd.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Reads the same MAIL_SMTP_PORT column as SELECT_MAIL_SMTP_PORT and behaves the same way,
    ''' including Integer.MinValue when no row exists.
    ''' </summary>
    Public Shared Function SELECT_SMTP_PORT() As Integer
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT MAIL_SMTP_PORT FROM PARAMETROS", cnn)
                Dim rd As SqlDataReader = cmd.ExecuteReader()
                If rd.Read() Then
                    SELECT_SMTP_PORT = rd("mail_smtp_port")
                Else
                    SELECT_SMTP_PORT = Integer.MinValue
                End If
                rd.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns False when there is no row. Otherwise the column value is converted to Boolean, so
    ''' the column must not be NULL for the conversion to succeed.
    ''' </summary>
    Public Shared Function SELECT_SMTP_ENABLE_SSL() As Boolean
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT MAIL_SMTP_ENABLE_SSL FROM PARAMETROS", cnn)
                Dim rd As SqlDataReader = cmd.ExecuteReader()
                If rd.Read() Then
                    SELECT_SMTP_ENABLE_SSL = rd("mail_smtp_enable_ssl")
                Else
                    SELECT_SMTP_ENABLE_SSL = False
                End If
                rd.Close()
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Returns the SCVO column as a Decimal, or 0 when the table has no rows. Like the port
    ''' readers, it does not test for NULL.
    ''' </summary>
    Public Shared Function SCVO() As Decimal
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT SCVO FROM PARAMETROS", cnn)
                Dim rd As SqlDataReader = cmd.ExecuteReader()
                If rd.Read() Then
                    SCVO = rd("SCVO")
                Else
                    SCVO = 0
                End If
                rd.Close()
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Reads MOSTRAR_DEJOS from the ORGANIZACION table, not PARAMETROS, taking the first row. The
    ''' result of rd.Read() is ignored, so the table needs at least one row whose value converts to
    ''' Boolean.
    ''' </summary>
    Public Shared Function SELECT_PARAMETROS_MOSTRAR_DEJOS() As Boolean
        Using cnn2 As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn2.Open()
            Using cmd As New SqlCommand("SELECT MOSTRAR_DEJOS FROM ORGANIZACION", cnn2)
                Dim rd As SqlDataReader = cmd.ExecuteReader()
                rd.Read()
                Dim mostrar_dejos_rtn As Boolean = rd.Item(0)
                rd.Close()
                ' Returning from inside the Using blocks still disposes the command and the
                ' connection on the way out.
                Return mostrar_dejos_rtn
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns FTP_USUARIO from the first row, with NULL becoming an empty string through ToString.
    ''' Because rd.Read() is not checked, an empty table leaves no current row and rd.Item(0)
    ''' throws, so these FTP readers need the settings row to exist.
    ''' </summary>
    Public Shared Function SELECT_PARAMETROS_FTP_USUARIO() As String
        Using cnn2 As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn2.Open()
            Using cmd As New SqlCommand("SELECT FTP_USUARIO FROM PARAMETROS", cnn2)
                Dim rd As SqlDataReader = cmd.ExecuteReader()
                rd.Read()

                Dim res As String = rd.Item(0).ToString()
                rd.Close()
                Return res
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Follows the same pattern as SELECT_PARAMETROS_FTP_USUARIO, for FTP_FOLDER.
    ''' </summary>
    Public Shared Function SELECT_PARAMETROS_FTP_FOLDER() As String
        Using cnn2 As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn2.Open()
            Using cmd As New SqlCommand("SELECT FTP_FOLDER FROM PARAMETROS", cnn2)
                Dim rd As SqlDataReader = cmd.ExecuteReader()
                rd.Read()

                Dim res As String = rd.Item(0).ToString()
                rd.Close()
                Return res
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Follows the same pattern, for FTP_PASSWORD, returned as stored.
    ''' </summary>
    Public Shared Function SELECT_PARAMETROS_FTP_PASSWORD() As String
        Using cnn2 As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn2.Open()
            Using cmd As New SqlCommand("SELECT FTP_PASSWORD FROM PARAMETROS", cnn2)
                Dim rd As SqlDataReader = cmd.ExecuteReader()
                rd.Read()

                Dim res As String = rd.Item(0).ToString()
                rd.Close()
                Return res
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Follows the same pattern, for FTP_URL.
    ''' </summary>
    Public Shared Function SELECT_PARAMETROS_FTP_URL() As String
        Using cnn2 As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn2.Open()
            Using cmd As New SqlCommand("SELECT FTP_URL FROM PARAMETROS", cnn2)
                Dim rd As SqlDataReader = cmd.ExecuteReader()
                rd.Read()

                Dim res As String = rd.Item(0).ToString()
                rd.Close()
                Return res
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns DEJOS_CONCEPTO_NO_REMUNERATIVO, with NULL mapped to 0. As with the FTP readers, the
    ''' settings row must exist because rd.Read() is not checked.
    ''' </summary>
    Public Shared Function SELECT_PARAMETROS_DEJOS_CONCEPTOS_NO_REMUNERATIVOS() As Integer
        Using cnn2 As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn2.Open()
            Using cmd As New SqlCommand("SELECT DEJOS_CONCEPTO_NO_REMUNERATIVO FROM PARAMETROS", cnn2)
                Dim rd As SqlDataReader = cmd.ExecuteReader()
                rd.Read()

                If Not IsDBNull(rd("dejos_concepto_no_remunerativo")) Then
                    Dim dejos_concepto_no_remunerativo As Integer = rd("dejos_concepto_no_remunerativo")
                    ' Each branch closes the reader before returning, since the function has no
                    ' single exit point after the If.
                    rd.Close()
                    Return dejos_concepto_no_remunerativo
                Else
                    rd.Close()
                    Return 0
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Reads FORMATO_RECIBO, which UPDATE_PARAMETROS_FORMATO_RECIBO writes. The Integer is
    ''' converted implicitly to TiposFormatoRecibo on return, and NULL returns 0 as that enum.
    ''' </summary>
    Public Shared Function SELECT_PARAMETROS_FORMATO_RECIBO() As TiposFormatoRecibo
        Using cnn2 As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn2.Open()
            Using cmd As New SqlCommand("SELECT FORMATO_RECIBO FROM PARAMETROS", cnn2)
                Dim rd As SqlDataReader = cmd.ExecuteReader()
                rd.Read()

                If Not IsDBNull(rd("formato_recibo")) Then
                    Dim formato_recibo As Integer = rd("formato_recibo")
                    rd.Close()
                    Return formato_recibo
                Else
                    rd.Close()
                    Return 0
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Reads DEPENDENCIA_AFIP without Using blocks; the reader and then the connection are closed
    ''' by the explicit calls below. NULL comes back as an empty string, and the row must exist
    ''' because Read's result is ignored.
    ''' </summary>
    Public Shared Function SLELECT_PARAMETROS_DEPENDENCIA_AFIP() As String
        Dim dependencia_afip_rtn As String

        Dim cnn2 As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim rd As SqlDataReader
        Dim cmd As New SqlCommand("SELECT DEPENDENCIA_AFIP FROM PARAMETROS", cnn2)
        cnn2.Open()
        rd = cmd.ExecuteReader()
        rd.Read()

        ' The value is copied into a local string before closing, because the reader's data is not
        ' available after Close.
        dependencia_afip_rtn = rd("dependencia_afip").ToString
        rd.Close()
        cnn2.Close()

        Return dependencia_afip_rtn
    End Function

    ''' <summary>
    ''' Returns JEFE_PERSONAL with the same explicit open/close pattern as
    ''' SLELECT_PARAMETROS_DEPENDENCIA_AFIP. NULL gives an empty string, and the row must exist.
    ''' </summary>
    Public Shared Function SELECT_PARAMETROS_JEFE_PERSONAL() As String

        Dim cnn2 As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        Dim rd As SqlDataReader
        Dim cmd As New SqlCommand("SELECT JEFE_PERSONAL FROM PARAMETROS", cnn2)
        cnn2.Open()
        rd = cmd.ExecuteReader()
        rd.Read()

        Dim jefe_personal_rtn As String = rd("jefe_personal").ToString
        rd.Close()
        cnn2.Close()

        Return jefe_personal_rtn
    End Function
    ''' <summary>
    ''' Reads the maximum for index i, returning Decimal.MinValue both for NULL and for an empty
    ''' table. This mirrors the writers: after UPDATE_SIJP_TOPE(trs, 3, 0D, Decimal.MinValue),
    ''' reading with i = 3 gives Decimal.MinValue. Every access runs a new query, so reading it in a
    ''' loop goes to the database each time.
    ''' </summary>
    Public Shared ReadOnly Property SICOSS_REMUNERACION_MAXIMO(i As Integer) As Decimal
        Get
            Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cnn.Open()
                ' The column name is formed by concatenating i, so i = 5 selects
                ' SICOSS_REMUNERACION_MAXIMO_5. An i with no matching column makes ExecuteReader
                ' throw.
                Using cmd As New SqlCommand("SELECT SICOSS_REMUNERACION_MAXIMO_" & i & " FROM PARAMETROS", cnn)
                    Dim rd As SqlDataReader = cmd.ExecuteReader()
                    If rd.Read() Then
                        ' DBNull.Value is the single DBNull instance, so a reference comparison is
                        ' enough to detect NULL.
                        If rd(0) IsNot DBNull.Value Then
                            SICOSS_REMUNERACION_MAXIMO = rd(0)
                        Else
                            SICOSS_REMUNERACION_MAXIMO = Decimal.MinValue
                        End If
                    Else
                        SICOSS_REMUNERACION_MAXIMO = Decimal.MinValue
                    End If
                    rd.Close()
                End Using
            End Using
        End Get
    End Property
    ''' <summary>
    ''' Counterpart of SICOSS_REMUNERACION_MAXIMO for the minimum columns. A NULL column or an empty
    ''' table gives Decimal.MinValue in the same way.
    ''' </summary>
    Public Shared ReadOnly Property SICOSS_REMUNERACION_MINIMO(i As Integer) As Decimal
        Get
            Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cnn.Open()
                Using cmd As New SqlCommand("SELECT SICOSS_REMUNERACION_MINIMO_" & i & " FROM PARAMETROS", cnn)
                    Dim rd As SqlDataReader = cmd.ExecuteReader()
                    If rd.Read() Then
                        If Not rd(0) Is DBNull.Value Then
                            SICOSS_REMUNERACION_MINIMO = rd(0)
                        Else
                            SICOSS_REMUNERACION_MINIMO = Decimal.MinValue
                        End If
                    Else
                        SICOSS_REMUNERACION_MINIMO = Decimal.MinValue
                    End If
                    rd.Close()
                End Using
            End Using
        End Get
    End Property
    ''' <summary>
    ''' Stores the GANANCIAS_CALCULAR flag. SELECT_GANANCIAS_CALCULAR reads it back and turns NULL
    ''' into False.
    ''' </summary>
    Public Shared Sub UPDATE_GANANCIAS_CALCULAR(calcular As Boolean)
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("UPDATE PARAMETROS SET GANANCIAS_CALCULAR = @GANANCIAS_CALCULAR", cnn)
                cmd.Parameters.AddWithValue("@GANANCIAS_CALCULAR", calcular)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Ignores the result of rd.Read(), so it needs the row to exist. A NULL column gives False.
    ''' </summary>
    Public Shared Function SELECT_GANANCIAS_CALCULAR() As Boolean
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT GANANCIAS_CALCULAR FROM PARAMETROS", cnn)
                Dim rd As SqlDataReader = cmd.ExecuteReader()
                rd.Read()
                If Not IsDBNull(rd(0)) Then
                    SELECT_GANANCIAS_CALCULAR = rd(0)
                Else
                    SELECT_GANANCIAS_CALCULAR = False
                End If

                rd.Close()
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Stores MAIL_RENDICIONES_HTC on every PARAMETROS row, exactly as given.
    ''' </summary>
    Public Shared Sub UPDATE_MAIL_RENDICIONES_HTC(mail As String)
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("UPDATE PARAMETROS SET MAIL_RENDICIONES_HTC = @MAIL_RENDICIONES_HTC", cnn)
                cmd.Parameters.AddWithValue("@MAIL_RENDICIONES_HTC", mail)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Does not test for NULL explicitly, but DBNull's ToString still gives an empty string. NULL
    ''' and a missing row therefore return the same result.
    ''' </summary>
    Public Shared Function SELECT_MAIL_RENDICIONES_HTC() As String
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT MAIL_RENDICIONES_HTC FROM PARAMETROS", cnn)
                Dim rd As SqlDataReader = cmd.ExecuteReader()
                If rd.Read() Then
                    SELECT_MAIL_RENDICIONES_HTC = rd("MAIL_RENDICIONES_HTC").ToString()
                Else
                    SELECT_MAIL_RENDICIONES_HTC = ""
                End If
                rd.Close()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' ExecuteScalar returns the first column of the first row, and a NULL becomes an empty string
    ''' through DBNull's ToString. An empty table gives Nothing, and calling ToString on Nothing
    ''' throws, so this reader needs the row to exist.
    ''' </summary>
    Public Shared Function SELECT_MAIL_DDJJ_L27260() As String
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT MAIL_DDJJ_L27260 FROM PARAMETROS", cnn)
                Return cmd.ExecuteScalar.ToString
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Uses the same ExecuteScalar pattern as SELECT_MAIL_DDJJ_L27260 and returns the text that
    ''' UPDATE_MAIL_RECIBOS_BODY writes.
    ''' </summary>
    Public Shared Function SELECT_MAIL_RECIBOS_BODY() As String
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT MAIL_RECIBOS_BODY FROM PARAMETROS", cnn)
                Return cmd.ExecuteScalar.ToString
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Stores the message text for MAIL_RECIBOS_BODY exactly as given, on every row of PARAMETROS.
    ''' </summary>
    Public Shared Sub UPDATE_MAIL_RECIBOS_BODY(mensaje As String)
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("UPDATE PARAMETROS SET MAIL_RECIBOS_BODY = @MAIL_RECIBOS_BODY", cnn)
                cmd.Parameters.AddWithValue("@MAIL_RECIBOS_BODY", mensaje)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' The enum is narrowed with CByte before binding, so the column receives a one-byte value. An
    ''' enum value above 255 would make CByte throw an OverflowException.
    ''' </summary>
    Public Shared Sub UPDATE_FORMATO_LISTA_ACREDITACION(formato_acreditacion As TiposFormatoAcreditacionENUM)
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("UPDATE PARAMETROS SET FORMATO_LISTA_ACREDITACION = @FORMATO_LISTA_ACREDITACION", cnn)
                cmd.Parameters.AddWithValue("@FORMATO_LISTA_ACREDITACION", CByte(formato_acreditacion))
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Reads the byte back with CByte and converts it implicitly to TiposFormatoAcreditacionENUM,
    ''' matching how UPDATE_FORMATO_LISTA_ACREDITACION stores it. A NULL column makes CByte throw.
    ''' An empty table gives Nothing, which CByte turns into 0.
    ''' </summary>
    Public Shared Function SELECT_FORMATO_LISTA_ACREDITACION() As TiposFormatoAcreditacionENUM
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT FORMATO_LISTA_ACREDITACION FROM PARAMETROS", cnn)
                Return CByte(cmd.ExecuteScalar)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Uses the same ExecuteScalar pattern as the mail-body reader: NULL gives an empty string, and
    ''' the row must exist.
    ''' </summary>
    Public Shared Function SELECT_TITULO_RECIBO_LEY() As String
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT TITULO_RECIBO_LEY FROM PARAMETROS", cnn)
                Return cmd.ExecuteScalar.ToString
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns MAX_NETO, except that a stored zero, a NULL (turned into 0 by ISNULL) and an empty
    ''' table (Nothing converts to 0) all come back as Decimal.MaxValue. For example, 150000 returns
    ''' 150000, while 0 returns Decimal.MaxValue. Any net amount is therefore at most the result.
    ''' </summary>
    Public Shared Function SELECT_MAX_NETO() As Decimal
        Dim max_neto_rtn As Decimal
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT ISNULL(MAX_NETO, 0) FROM PARAMETROS", cnn)
                ' The scalar arrives as Object and is converted implicitly to Decimal.
                max_neto_rtn = cmd.ExecuteScalar
            End Using
        End Using
        If max_neto_rtn <> 0 Then
            Return max_neto_rtn
        Else
            Return Decimal.MaxValue
        End If
    End Function

    ''' <summary>
    ''' Runs on the caller's transaction and connection. Writing 0 here makes SELECT_MAX_NETO report
    ''' Decimal.MaxValue afterwards.
    ''' </summary>
    Public Shared Sub UPDATE_MAX_NETO(trs As SqlTransaction, max_neto As Decimal)
        Dim sql As String = "UPDATE PARAMETROS SET MAX_NETO = @MAX_NETO"
        Using cmd As New SqlCommand(sql, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@MAX_NETO", max_neto)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' ISNULL turns NULL into 0, and an empty table yields Nothing, which also converts to 0, so a
    ''' result of 0 covers both cases.
    ''' </summary>
    Public Shared Function SELECT_NUMERO_MUNICIPIO() As Integer
        Dim num_municipio As Integer
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT ISNULL(NUMERO_MUNICIPIO, 0) FROM PARAMETROS", cnn)
                num_municipio = cmd.ExecuteScalar
            End Using
        End Using
        Return num_municipio
    End Function

    ''' <summary>
    ''' Appends a query string to the stored URL_APP base. For example, token "abc", anio 10, mes 3
    ''' and liquidacion 1 give the base followed by
    ''' "?token=abc&amp;anio=10&amp;mes=3&amp;liquidacion=1". The values are inserted as given. If
    ''' the base already contains a "?", a second one is added. A missing row returns an empty
    ''' string.
    ''' </summary>
    Public Shared Function SELECT_URL_APP(token As String, anio As Short, mes As Short, liquidacion As Short) As String
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT URL_APP FROM PARAMETROS", cnn)
                Dim rd As SqlDataReader = cmd.ExecuteReader()
                If rd.Read() Then
                    SELECT_URL_APP = rd("URL_APP").ToString() + String.Format("?token={0}&anio={1}&mes={2}&liquidacion={3}", token, anio, mes, liquidacion)
                Else
                    SELECT_URL_APP = ""
                End If
                rd.Close()
            End Using
        End Using
    End Function
End Class
