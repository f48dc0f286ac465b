Imports System.Data.SqlClient

''' <summary>
''' Special deduction per year, keyed by the start of 440-wide gross salary bands.
''' </summary>
Public Class oTABLA_RG_DEDU_2023_01
  Public Shared Sub [CREATE](trs As SqlTransaction)
    ' As a primary key column, SUELDO_BRUTO is forced non-null despite lacking NOT NULL;
    ' DEDUCCION_ESPECIAL alone may be NULL.
    Dim SQL As String = "CREATE TABLE TABLA_RG_DEDU_2023_01 (ANIO SMALLINT NOT NULL, SUELDO_BRUTO MONEY, DEDUCCION_ESPECIAL MONEY, CONSTRAINT PK_TABLA_RG_DEDU_2023_01 PRIMARY KEY CLUSTERED (ANIO, SUELDO_BRUTO))"
    Using cmd As New SqlCommand(SQL, trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  ''' <summary>
  ''' Needs the exact band start; any other salary deletes nothing.
  ''' </summary>
  Public Shared Sub DELETE(trs As SqlTransaction, anio As Short, sueldo_bruto As Decimal)
    Using cmd As New SqlCommand("DELETE FROM TABLA_RG_DEDU_2023_01 WHERE ANIO = @ANIO AND SUELDO_BRUTO = @SUELDO_BRUTO", trs.Connection, trs)
      cmd.Parameters.AddWithValue("@ANIO", anio)
      cmd.Parameters.AddWithValue("@SUELDO_BRUTO", sueldo_bruto)
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  ''' <summary>
  ''' A duplicate (ANIO, SUELDO_BRUTO) raises a primary key violation.
  ''' </summary>
  Public Shared Sub INSERT(trs As SqlTransaction, anio As Short, sueldo_bruto As Decimal, deduccion As Decimal)
    Using cmd As New SqlCommand("INSERT INTO TABLA_RG_DEDU_2023_01 (ANIO, SUELDO_BRUTO, DEDUCCION_ESPECIAL) VALUES (@ANIO, @SUELDO_BRUTO, @DEDUCCION_ESPECIAL)", trs.Connection, trs)
      cmd.Parameters.AddWithValue("@ANIO", anio)
      cmd.Parameters.AddWithValue("@SUELDO_BRUTO", sueldo_bruto)
      cmd.Parameters.AddWithValue("@DEDUCCION_ESPECIAL", deduccion)
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  Public Shared Function SELECT_DEDUCCION_ESPECIAL(anio As Short, sueldo_bruto As Decimal) As Decimal
    Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      cnn.Open()
      ' Matches when start <= salary < start + 440. For example, a band at 2000 answers for
      ' 2439.99 but not for 2440. ISNULL makes a NULL deduction read as 0.
      Using cmd As New SqlCommand("SELECT ISNULL(DEDUCCION_ESPECIAL, 0) FROM TABLA_RG_DEDU_2023_01 WHERE ANIO = @ANIO AND SUELDO_BRUTO <= @SUELDO_BRUTO AND SUELDO_BRUTO + 440 > @SUELDO_BRUTO", cnn)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@SUELDO_BRUTO", sueldo_bruto)
        ' When no band matches, ExecuteScalar returns Nothing and CType converts it to 0.
        Return CType(cmd.ExecuteScalar, Decimal)
      End Using
    End Using
  End Function
End Class
