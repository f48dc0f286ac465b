''' <summary>
''' Keeps a table of special deductions per year and gross-salary bracket in TABLA_RG_5008. CREATE,
''' INSERT and DELETE run inside the caller's transaction, so they commit or roll back with it.
''' SELECT_DEDUCCION_ESPECIAL opens its own connection instead and joins no transaction.
''' </summary>
Public Class oTABLA_RG_5008

    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        Dim sql As String

        ' The key on year and salary makes an INSERT that repeats a pair fail with a SqlException.
        sql = "CREATE TABLE TABLA_RG_5008 (ANIO SMALLINT NOT NULL, SUELDO_BRUTO MONEY, DEDUCCION_ESPECIAL MONEY, CONSTRAINT PK_TABLA_RG_5008 PRIMARY KEY CLUSTERED (ANIO, SUELDO_BRUTO))"
        Using ocmd As New SqlClient.SqlCommand(sql, trs.Connection, trs)
            ocmd.ExecuteNonQuery()
        End Using

    End Sub

    Public Shared Sub DELETE(ByVal trs As SqlClient.SqlTransaction, ByVal anio As Int16, ByVal sueldo_bruto As Decimal)

        Using ocmd As New SqlClient.SqlCommand("DELETE FROM TABLA_RG_5008 WHERE ANIO = @ANIO AND SUELDO_BRUTO = @SUELDO_BRUTO", trs.Connection, trs)
            ocmd.Parameters.AddWithValue("@ANIO", anio)
            ocmd.Parameters.AddWithValue("@SUELDO_BRUTO", sueldo_bruto)
            ocmd.ExecuteNonQuery()
        End Using

    End Sub

    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal anio As Int16, ByVal sueldo_bruto As Decimal, ByVal deduccion As Decimal)

        Using ocmd As New SqlClient.SqlCommand("INSERT INTO TABLA_RG_5008 (ANIO, SUELDO_BRUTO, DEDUCCION_ESPECIAL) VALUES (@ANIO, @SUELDO_BRUTO, @DEDUCCION_ESPECIAL)", trs.Connection, trs)
            ocmd.Parameters.AddWithValue("@ANIO", anio)
            ocmd.Parameters.AddWithValue("@SUELDO_BRUTO", sueldo_bruto)
            ocmd.Parameters.AddWithValue("@DEDUCCION_ESPECIAL", deduccion)
            ocmd.ExecuteNonQuery()
        End Using

    End Sub

    Public Shared Function SELECT_DEDUCCION_ESPECIAL(ByVal anio As Int16, ByVal sueldo_bruto As Decimal) As Decimal

        Using ocn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            ocn.Open()
            ' A row matches when SUELDO_BRUTO lies in (salary − 100, salary]; for 1050 that is
            ' brackets above 950 up to 1050. There is no ORDER BY, so when several rows match, the
            ' server decides which one comes first.
            Using ocmd As New SqlClient.SqlCommand(
                "SELECT ISNULL(DEDUCCION_ESPECIAL, 0) FROM TABLA_RG_5008 WHERE ANIO = @ANIO AND SUELDO_BRUTO <= @SUELDO_BRUTO AND SUELDO_BRUTO > @SUELDO_BRUTO - 100",
                ocn)
                ocmd.Parameters.AddWithValue("@ANIO", anio)
                ocmd.Parameters.AddWithValue("@SUELDO_BRUTO", sueldo_bruto)
                ' When no row matches, ExecuteScalar returns Nothing, which CDec turns into 0.
                ' ISNULL likewise makes a stored NULL deduction 0.
                Return CDec(ocmd.ExecuteScalar())
            End Using
        End Using
    End Function

End Class
