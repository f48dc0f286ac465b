''' <summary>
''' Reads and writes per-period deduction limits in GANANCIAS_TOPES_DEDUCCIONES, keyed by PERIODO.
''' The two writers, INSERT and UPDATE, run on a SqlTransaction and connection the caller supplies,
''' so several writes can commit or roll back together. EXISTE and the six single-column readers
''' each open and close their own connection, so they run outside that transaction. EXISTE tells a
''' caller whether UPDATE has a row to change or whether INSERT is needed to add one. Every reader
''' returns a Decimal and turns a period with no row into 0.
''' </summary>
Public Class oGANANCIAS_TOPES_DEDUCCIONES

    ''' <summary>
    ''' Adds a row for the period holding all six amounts. The caller must open the transaction
    ''' beforehand and commit or roll it back afterwards, because nothing here does either. This
    ''' method does not check for an existing row with the same PERIODO, so it can add a second row
    ''' for one period.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction,
                             ByVal periodo As String,
                             ByVal porcentaje_cuotas_medicas As Decimal,
                             ByVal porcentaje_donaciones As Decimal,
                             ByVal seguro_vida As Decimal,
                             ByVal gastos_sepelio As Decimal,
                             ByVal intereses_hipotecarios As Decimal,
                             ByVal personal_domestico As Decimal)

        ' The column list and the VALUES list are paired by position, so a column added to one
        ' list must go at the same place in the other.
        Using cmd As New SqlClient.SqlCommand("INSERT INTO GANANCIAS_TOPES_DEDUCCIONES " & _
                                                   "(PERIODO, CUOTAS_MEDICAS, DONACIONES, SEGURO_VIDA, GASTOS_SEPELIO, INTERESES_HIPOTECARIOS, PERSONAL_DOMESTICO) " & _
                                                   "VALUES " & _
                                                   "(@PERIODO, @CUOTAS_MEDICAS, @DONACIONES, @SEGURO_VIDA, @GASTOS_SEPELIO, @INTERESES_HIPOTECARIOS, @PERSONAL_DOMESTICO)", trs.Connection, trs)

            ' Unlike UPDATE and the readers, the period is bound exactly as given, without
            ' replacing Nothing by String.Empty.
            cmd.Parameters.AddWithValue("@PERIODO", periodo)
            cmd.Parameters.AddWithValue("@CUOTAS_MEDICAS", porcentaje_cuotas_medicas)
            cmd.Parameters.AddWithValue("@DONACIONES", porcentaje_donaciones)
            cmd.Parameters.AddWithValue("@SEGURO_VIDA", seguro_vida)
            cmd.Parameters.AddWithValue("@GASTOS_SEPELIO", gastos_sepelio)
            cmd.Parameters.AddWithValue("@INTERESES_HIPOTECARIOS", intereses_hipotecarios)
            cmd.Parameters.AddWithValue("@PERSONAL_DOMESTICO", personal_domestico)

            ' The command runs on trs.Connection inside trs, so the new row stays part of the
            ' caller's unit of work until the caller commits.
            cmd.ExecuteNonQuery()

        End Using

    End Sub

    ''' <summary>
    ''' Overwrites all six amounts in every row whose PERIODO matches; the period itself never
    ''' changes. Transaction ownership is the same as in INSERT.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal trs As SqlClient.SqlTransaction, _
                             ByVal periodo As String, _
                             ByVal cuotas_medicas As Decimal, _
                             ByVal donaciones As Decimal, _
                             ByVal seguro_vida As Decimal, _
                             ByVal gastos_sepelio As Decimal, _
                             ByVal intereses_hipotecarios As Decimal, _
                             ByVal personal_domestico As Decimal)

        Using cmd As New SqlClient.SqlCommand("
         UPDATE GANANCIAS_TOPES_DEDUCCIONES 
         SET 
         CUOTAS_MEDICAS = @CUOTAS_MEDICAS, 
         DONACIONES = @DONACIONES, 
         SEGURO_VIDA = @SEGURO_VIDA, 
         GASTOS_SEPELIO = @GASTOS_SEPELIO, 
         INTERESES_HIPOTECARIOS = @INTERESES_HIPOTECARIOS, 
         PERSONAL_DOMESTICO = @PERSONAL_DOMESTICO 
         WHERE 
         PERIODO = @PERIODO", trs.Connection, trs)

            ' SqlClient binds parameters by name, so adding @PERIODO last, after the SET values,
            ' has no effect on the result.
            cmd.Parameters.AddWithValue("@CUOTAS_MEDICAS", cuotas_medicas)
            cmd.Parameters.AddWithValue("@DONACIONES", donaciones)
            cmd.Parameters.AddWithValue("@SEGURO_VIDA", seguro_vida)
            cmd.Parameters.AddWithValue("@GASTOS_SEPELIO", gastos_sepelio)
            cmd.Parameters.AddWithValue("@INTERESES_HIPOTECARIOS", intereses_hipotecarios)
            cmd.Parameters.AddWithValue("@PERSONAL_DOMESTICO", personal_domestico)
            ' Nothing is sent as String.Empty, so the parameter always carries a value.
            cmd.Parameters.AddWithValue("@PERIODO", If(periodo, String.Empty))

            ' If no row has this period, nothing changes and no error is raised. The count of
            ' affected rows is discarded, so call EXISTE first when that difference matters.
            cmd.ExecuteNonQuery()

        End Using

    End Sub

    ''' <summary>
    ''' Returns True when at least one row has the period. It uses its own fresh connection rather
    ''' than any caller's transaction.
    ''' </summary>
    Public Shared Function EXISTE(periodo As String) As Boolean

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cnn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) " & _
                                                  "FROM GANANCIAS_TOPES_DEDUCCIONES " & _
                                                  "WHERE PERIODO = @PERIODO", cnn)

                cmd.Parameters.AddWithValue("@PERIODO", If(periodo, String.Empty))

                ' COUNT(*) returns an int. For example, two rows for the same period give 2, and
                ' the method still returns True.
                If CInt(cmd.ExecuteScalar) > 0 Then
                    Return True
                Else
                    Return False
                End If

            End Using

        End Using

    End Function

    ''' <summary>
    ''' Reads the CUOTAS_MEDICAS limit for one period. The five readers that follow repeat the same
    ''' pattern for the other columns.
    ''' </summary>
    Public Shared Function SELECT_CUOTAS_MEDICAS(periodo As String) As Decimal

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cnn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT CUOTAS_MEDICAS " & _
                                                  "FROM GANANCIAS_TOPES_DEDUCCIONES " & _
                                                  "WHERE PERIODO = @PERIODO", cnn)

                cmd.Parameters.AddWithValue("@PERIODO", If(periodo, String.Empty))

                ' ExecuteScalar returns the first column of the first row, or Nothing when the
                ' period has no row. CDec(Nothing) gives 0, so a missing period reads as 0 instead
                ' of failing. A NULL column arrives as DBNull, and CDec then throws
                ' InvalidCastException. If several rows share the period, whichever row the server
                ' returns first supplies the value.
                Return CDec(cmd.ExecuteScalar)

            End Using

        End Using

    End Function

    Public Shared Function SELECT_DONACIONES(periodo As String) As Decimal

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cnn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT DONACIONES " & _
                                                  "FROM GANANCIAS_TOPES_DEDUCCIONES " & _
                                                  "WHERE PERIODO = @PERIODO", cnn)

                cmd.Parameters.AddWithValue("@PERIODO", If(periodo, String.Empty))

                ' Same rule as SELECT_CUOTAS_MEDICAS: a missing row gives 0 and a NULL value
                ' throws.
                Return CDec(cmd.ExecuteScalar)

            End Using

        End Using

    End Function

    Public Shared Function SELECT_SEGURO_VIDA(periodo As String) As Decimal

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cnn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT SEGURO_VIDA " & _
                                                  "FROM GANANCIAS_TOPES_DEDUCCIONES " & _
                                                  "WHERE PERIODO = @PERIODO", cnn)

                cmd.Parameters.AddWithValue("@PERIODO", If(periodo, String.Empty))

                ' Same rule as SELECT_CUOTAS_MEDICAS: a missing row gives 0 and a NULL value
                ' throws.
                Return CDec(cmd.ExecuteScalar)

            End Using

        End Using

    End Function

    Public Shared Function SELECT_SEPELIO(periodo As String) As Decimal

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cnn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT GASTOS_SEPELIO " & _
                                                  "FROM GANANCIAS_TOPES_DEDUCCIONES " & _
                                                  "WHERE PERIODO = @PERIODO", cnn)

                cmd.Parameters.AddWithValue("@PERIODO", If(periodo, String.Empty))

                ' Reads GASTOS_SEPELIO; a missing row gives 0 and a NULL value throws.
                Return CDec(cmd.ExecuteScalar)

            End Using

        End Using

    End Function

    Public Shared Function SELECT_HIPOTECARIOS(periodo As String) As Decimal

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cnn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT INTERESES_HIPOTECARIOS " & _
                                                  "FROM GANANCIAS_TOPES_DEDUCCIONES " & _
                                                  "WHERE PERIODO = @PERIODO", cnn)

                cmd.Parameters.AddWithValue("@PERIODO", If(periodo, String.Empty))

                ' Reads INTERESES_HIPOTECARIOS; a missing row gives 0 and a NULL value throws.
                Return CDec(cmd.ExecuteScalar)

            End Using

        End Using

    End Function

    Public Shared Function SELECT_DOMESTICO(periodo As String) As Decimal

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            cnn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT PERSONAL_DOMESTICO " & _
                                                  "FROM GANANCIAS_TOPES_DEDUCCIONES " & _
                                                  "WHERE PERIODO = @PERIODO", cnn)

                cmd.Parameters.AddWithValue("@PERIODO", If(periodo, String.Empty))

                ' Reads PERSONAL_DOMESTICO; a missing row gives 0 and a NULL value throws.
                Return CDec(cmd.ExecuteScalar)

            End Using

        End Using

    End Function

End Class
