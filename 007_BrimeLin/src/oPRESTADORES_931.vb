''' <summary>
''' Creates and maintains PRESTADORES_931, whose rows are keyed by year, month and CUIT, so each
''' CUIT appears at most once per period. CREATE, INSERT, UPDATE and DELETE run on the caller's
''' transaction and its connection, so nothing they do lasts until the caller commits. The two
''' EXISTE overloads open their own connection from CADENA_CONEXION_SQLSERVER(Integer.MinValue), so
''' they run outside any caller's transaction. A key that already exists must be changed with
''' UPDATE, because INSERT on it violates the primary key.
''' </summary>
Public Class oPRESTADORES_931

    ''' <summary>
    ''' Runs the DDL inside the caller's transaction and raises a SqlException if the table already
    ''' exists. No method in this class ever writes FECHA_BAJA.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        Dim SQL = "CREATE TABLE PRESTADORES_931 (" &
                           "ANIO SMALLINT NOT NULL, " &
                           "MES SMALLINT NOT NULL, " &
                           "CUIT NVARCHAR(11) NOT NULL, " &
                           "NOMBRE NVARCHAR(50), " &
                           "IMPORTE MONEY, " &
                           "FECHA_BAJA DATETIME, " &
                           "CONSTRAINT PK_PRESTADORES_931 PRIMARY KEY (ANIO, MES, CUIT))"

        Using cmd = New SqlClient.SqlCommand(SQL, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

    End Sub
    ''' <summary>
    ''' Adds one row and leaves FECHA_BAJA NULL. A second insert for the same ANIO, MES and CUIT
    ''' fails on PK_PRESTADORES_931.
    ''' </summary>
    Shared Sub INSERT(trs As SqlClient.SqlTransaction, anio As Int16, mes As Int16, cuit As String, nombre As String, importe As Decimal)
        Dim SQL = "INSERT INTO PRESTADORES_931 (ANIO, MES, CUIT, NOMBRE, IMPORTE) VALUES (@ANIO, @MES, @CUIT, @NOMBRE, @IMPORTE)"

        Using cmd = New SqlClient.SqlCommand(SQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@CUIT", cuit)
            cmd.Parameters.AddWithValue("@NOMBRE", nombre)
            cmd.Parameters.AddWithValue("@IMPORTE", importe)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
    ''' <summary>
    ''' Changes only NOMBRE and IMPORTE, because the three key columns only locate the row. If no
    ''' row matches, nothing changes and no error is raised.
    ''' </summary>
    Shared Sub UPDATE(trs As SqlClient.SqlTransaction, anio As Int16, mes As Int16, cuit As String, nombre As String, importe As Decimal)
        Dim SQL = "UPDATE PRESTADORES_931 SET NOMBRE = @NOMBRE, IMPORTE = @IMPORTE WHERE ANIO = @ANIO AND MES = @MES AND CUIT = @CUIT"

        Using cmd = New SqlClient.SqlCommand(SQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@CUIT", cuit)
            cmd.Parameters.AddWithValue("@NOMBRE", nombre)
            cmd.Parameters.AddWithValue("@IMPORTE", importe)
            cmd.ExecuteNonQuery()
        End Using

    End Sub
    ''' <summary>
    ''' Deleting a key that is not present affects zero rows and raises no error.
    ''' </summary>
    Public Shared Sub DELETE(trs As SqlClient.SqlTransaction, anio As Int16, mes As Int16, cuit As String)
        Dim SQL = "DELETE PRESTADORES_931 WHERE ANIO = @ANIO AND MES = @MES AND CUIT = @CUIT"
        Using cmd = New SqlClient.SqlCommand(SQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@CUIT", cuit)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Reports True when the COUNT(*) for the exact key is above zero. Since the primary key covers
    ''' these three columns, the count can only be 0 or 1.
    ''' </summary>
    Shared Function EXISTE(anio As Int16, mes As Int16, cuit As String) As Boolean
        Dim SQL = "SELECT COUNT(*) FROM PRESTADORES_931 WHERE ANIO = @ANIO AND MES = @MES AND CUIT = @CUIT"
        Using cn As New Data.SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cmd = New SqlClient.SqlCommand(SQL, cn)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@CUIT", cuit)
                If CInt(cmd.ExecuteScalar()) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Checks the whole period for any CUIT. For example, it returns True for anio and mes if even
    ''' one provider row exists for that month, which makes it a per-period test rather than a
    ''' per-provider one.
    ''' </summary>
    Shared Function EXISTE(anio As Int16, mes As Int16) As Boolean
        Dim SQL = "SELECT COUNT(*) FROM PRESTADORES_931 WHERE ANIO = @ANIO AND MES = @MES"
        Using cn As New Data.SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cmd = New SqlClient.SqlCommand(SQL, cn)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                If CInt(cmd.ExecuteScalar()) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function
End Class
