Imports System.Data.SqlClient

''' <summary>
''' Data access for one row per (LEGAJO, EJERCICIO) pair. The write methods run on the caller's
''' transaction; each read property opens its own connection.
''' </summary>
Public Class oLEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO
  Public Shared Sub [CREATE](trs As SqlTransaction)
    ' Every column is NOT NULL, so passing Nothing for a string makes a write fail. EJERCICIO
    ' holds at most 4 characters, and a longer value fails on INSERT.
    Dim SQL As String = "CREATE TABLE LEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO (LEGAJO BIGINT NOT NULL, EJERCICIO NVARCHAR(4) NOT NULL, IMPORTE MONEY NOT NULL, COMENTARIOS NVARCHAR(80) NOT NULL, CONSTRAINT PK_LEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO PRIMARY KEY CLUSTERED (LEGAJO ASC, EJERCICIO ASC))"
    Using cmd As New SqlCommand(SQL, trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  ''' <summary>
  ''' Inserting a pair that already exists violates the composite primary key and raises a
  ''' SqlException; EXISTE tells beforehand whether the pair is taken.
  ''' </summary>
  Public Shared Sub [INSERT](trs As SqlTransaction, legajo As Long, ejercicio As String, importe As Decimal, comentarios As String)
    Using cmd As New SqlCommand("INSERT INTO LEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO (LEGAJO, EJERCICIO, IMPORTE, COMENTARIOS) VALUES (@LEGAJO, @EJERCICIO, @IMPORTE, @COMENTARIOS)", trs.Connection, trs)
      cmd.Parameters.AddWithValue("@LEGAJO", legajo)
      cmd.Parameters.AddWithValue("@EJERCICIO", ejercicio)
      cmd.Parameters.AddWithValue("@IMPORTE", importe)
      cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  ''' <summary>
  ''' Rewrites IMPORTE and COMENTARIOS of the row matched by the key. The key columns are assigned
  ''' the same values they are matched on, so they never change. A missing row affects nothing and
  ''' raises no error.
  ''' </summary>
  Public Shared Sub [UPDATE](trs As SqlTransaction, legajo As Long, ejercicio As String, importe As Decimal, comentarios As String)
    Using cmd As New SqlCommand("UPDATE LEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO SET LEGAJO = @LEGAJO, EJERCICIO = @EJERCICIO, IMPORTE = @IMPORTE, COMENTARIOS = @COMENTARIOS WHERE LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO", trs.Connection, trs)
      cmd.Parameters.AddWithValue("@LEGAJO", legajo)
      cmd.Parameters.AddWithValue("@EJERCICIO", ejercicio)
      cmd.Parameters.AddWithValue("@IMPORTE", importe)
      cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  ''' <summary>
  ''' Runs outside any transaction given to INSERT or UPDATE. The primary key limits the count to 0
  ''' or 1.
  ''' </summary>
  Public Shared ReadOnly Property EXISTE(legajo As Long, ejercicio As String) As Boolean
    Get
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
        cnn.Open()
        Using cmd As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO WHERE LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO", cnn)
          cmd.Parameters.AddWithValue("@LEGAJO", legajo)
          cmd.Parameters.AddWithValue("@EJERCICIO", ejercicio)
          Return CInt(cmd.ExecuteScalar()) > 0
        End Using
      End Using
    End Get
  End Property

  Public Shared ReadOnly Property IMPORTE(legajo As Long, ejercicio As String) As Decimal
    Get
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
        cnn.Open()
        Using cmd As New SqlCommand("SELECT IMPORTE FROM LEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO WHERE LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO", cnn)
          cmd.Parameters.AddWithValue("@LEGAJO", legajo)
          cmd.Parameters.AddWithValue("@EJERCICIO", ejercicio)
          ' With no matching row, ExecuteScalar returns Nothing, which CType turns into 0, so a
          ' missing row and a zero amount look alike.
          Return CType(cmd.ExecuteScalar(), Decimal)
        End Using
      End Using
    End Get
  End Property

  Public Shared ReadOnly Property COMENTARIOS(legajo As Long, ejercicio As String) As String
    Get
      Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
        cnn.Open()
        Using cmd As New SqlCommand("SELECT COMENTARIOS FROM LEGAJOS_GANANCIAS_DEDUCCION_IMPUESTO WHERE LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO", cnn)
          cmd.Parameters.AddWithValue("@LEGAJO", legajo)
          cmd.Parameters.AddWithValue("@EJERCICIO", ejercicio)
          ' Convert.ToString turns a missing row into an empty string instead of Nothing.
          Return Convert.ToString(cmd.ExecuteScalar())
        End Using
      End Using
    End Get
  End Property
End Class
