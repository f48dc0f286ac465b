' Provides data access for TABLA_PRESTADORES, a register of providers keyed by an integer REGISTRO
' that INSERT assigns. Writes use the caller's transaction and connection. Reads open their own
' connection through CADENA_CONEXION_SQLSERVER(Integer.MinValue). A row is added active by INSERT
' and edited by UPDATE. UPDATE_BAJA marks it inactive with a month string, UPDATE_ANULA_BAJA
' reactivates it, and DELETE removes it. The table definition does not make CUIT unique, so
' lookups by CUIT take whichever matching row SQL Server returns first.
Imports System.Data.SqlClient

Public Class oTABLA_PRESTADORES

    ''' <summary>
    ''' Adds TEXTO_BUSCAR, which is the name and the CUIT joined by a space. Under SQL Server's
    ''' default null handling, a NULL NOMBRE makes the whole TEXTO_BUSCAR NULL.
    ''' </summary>
    Public Shared SQL As String = "SELECT *, NOMBRE + ' ' + CUIT AS TEXTO_BUSCAR FROM TABLA_PRESTADORES"
    ''' <summary>
    ''' CUIT and NUMERO_DOCUMENTO are required, while all other columns besides REGISTRO may be
    ''' NULL. MES_BAJA_DDJJ holds at most 7 characters, and ACTIVO is a BIT that the reads convert
    ''' to Boolean.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        Dim SQL = "CREATE TABLE TABLA_PRESTADORES (
                           REGISTRO INT NOT NULL,
                           NOMBRE NVARCHAR(50), 
                           CUIT NVARCHAR(11) NOT NULL,
                           NUMERO_DOCUMENTO NVARCHAR(11) NOT NULL,
                           IMPORTE MONEY,
                           FECHA_ALTA DATETIME, 
                           FECHA_BAJA DATETIME,
                           CUENTA NVARCHAR(22), 
                           ACTIVO BIT,
                           MES_BAJA_DDJJ NVARCHAR(7), 
                           CONSTRAINT PK_TABLA_PRESTADORES PRIMARY KEY (REGISTRO))"
        Using cmd = New SqlClient.SqlCommand(SQL, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

    End Sub
    ''' <summary>
    ''' Assigns REGISTRO as the current maximum plus one, read inside the same transaction. An empty
    ''' table gives ISNULL(..., 0), so the first row gets 1. With rows 1, 2 and 5, the new row gets
    ''' 6. Gaps left by deletes below the maximum are never refilled. Returns the number it
    ''' assigned.
    ''' </summary>
    Shared Function INSERT(ByVal trs As SqlClient.SqlTransaction,
                           ByVal nombre As String,
                           ByVal cuit As String,
                           ByVal numero_documento As String,
                           ByVal fecha_alta As Date,
                           ByVal fecha_baja As Date,
                           ByVal cuenta As String,
                           ByVal importe As Decimal) As Integer

        Dim registro As Integer = 0
        Dim SQLMax As String = "SELECT ISNULL(MAX(REGISTRO), 0) FROM TABLA_PRESTADORES"
        Using cmdMax As New SqlClient.SqlCommand(SQLMax, trs.Connection, trs)
            ' ExecuteScalar returns Object, and the assignment converts it implicitly to Integer.
            registro = cmdMax.ExecuteScalar
        End Using

        Dim SQL As String = "INSERT INTO TABLA_PRESTADORES (REGISTRO, NOMBRE, CUIT, NUMERO_DOCUMENTO, FECHA_ALTA, FECHA_BAJA, CUENTA, IMPORTE, ACTIVO) VALUES (@REGISTRO, @NOMBRE, @CUIT, @NUMERO_DOCUMENTO, @FECHA_ALTA, @FECHA_BAJA, @CUENTA, @IMPORTE,@ACTIVO)"
        Using cmd As New SqlClient.SqlCommand(SQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO", registro + 1)
            cmd.Parameters.AddWithValue("@NOMBRE", nombre)
            cmd.Parameters.AddWithValue("@CUIT", cuit)
            cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
            cmd.Parameters.AddWithValue("@FECHA_ALTA", fecha_alta)

            ' The default Date value is stored as NULL, since a DATETIME column cannot hold a date
            ' that early. fecha_alta gets no such check and is always sent as it is.
            If fecha_baja <> Nothing Then
                cmd.Parameters.AddWithValue("@FECHA_BAJA", fecha_baja)
            Else
                cmd.Parameters.AddWithValue("@FECHA_BAJA", DBNull.Value)
            End If

            cmd.Parameters.AddWithValue("@CUENTA", cuenta)
            cmd.Parameters.AddWithValue("@IMPORTE", importe)
            ' Every new row starts active, and MES_BAJA_DDJJ is left NULL.
            cmd.Parameters.AddWithValue("@ACTIVO", True)
            cmd.ExecuteNonQuery()
        End Using
        Return registro + 1
    End Function

    ''' <summary>
    ''' Overwrites every editable column except ACTIVO and MES_BAJA_DDJJ, which only UPDATE_BAJA and
    ''' UPDATE_ANULA_BAJA change. An unknown registro matches no row and nothing happens.
    ''' </summary>
    Shared Sub UPDATE(ByVal trs As SqlClient.SqlTransaction,
                           ByVal registro As Integer,
                           ByVal nombre As String,
                           ByVal cuit As String,
                           ByVal numero_documento As String,
                           ByVal fecha_alta As Date,
                           ByVal fecha_baja As Date,
                           ByVal cuenta As String,
                           ByVal importe As Decimal)

        Dim SQL As String = "UPDATE TABLA_PRESTADORES SET NOMBRE = @NOMBRE, CUIT = @CUIT, NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO, FECHA_ALTA = @FECHA_ALTA, FECHA_BAJA = @FECHA_BAJA, CUENTA = @CUENTA, IMPORTE = @IMPORTE WHERE REGISTRO = @REGISTRO"
        Using cmd As New SqlClient.SqlCommand(SQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            cmd.Parameters.AddWithValue("@NOMBRE", nombre)
            cmd.Parameters.AddWithValue("@CUIT", cuit)
            cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
            cmd.Parameters.AddWithValue("@FECHA_ALTA", fecha_alta)
            ' Uses the same rule as INSERT: the default Date becomes NULL, which SELECT_FECHA_BAJA
            ' turns back into the default Date.
            If fecha_baja <> Nothing Then
                cmd.Parameters.AddWithValue("@FECHA_BAJA", fecha_baja)
            Else
                cmd.Parameters.AddWithValue("@FECHA_BAJA", DBNull.Value)
            End If
            cmd.Parameters.AddWithValue("@CUENTA", cuenta)
            cmd.Parameters.AddWithValue("@IMPORTE", importe)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Marks the row inactive and records the month string, but leaves FECHA_BAJA unchanged. The
    ''' two kinds of drop data are kept independently.
    ''' </summary>
    Shared Sub UPDATE_BAJA(ByVal trs As SqlClient.SqlTransaction,
                           ByVal registro As Integer,
                           ByVal mes_baja_ddjj As String)

        Dim SQL As String = "UPDATE TABLA_PRESTADORES SET ACTIVO = 0, MES_BAJA_DDJJ = @MES_BAJA_DDJJ WHERE REGISTRO = @REGISTRO"
        Using cmd As New SqlClient.SqlCommand(SQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            cmd.Parameters.AddWithValue("@MES_BAJA_DDJJ", mes_baja_ddjj)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
    ''' <summary>
    ''' Reactivates the row by writing an empty string, not NULL. A row never dropped (NULL) and one
    ''' whose drop was undone ('') therefore differ in MES_BAJA_DDJJ.
    ''' </summary>
    Shared Sub UPDATE_ANULA_BAJA(ByVal trs As SqlClient.SqlTransaction,
                           ByVal registro As Integer)

        Dim SQL As String = "UPDATE TABLA_PRESTADORES SET ACTIVO = 1, MES_BAJA_DDJJ = '' WHERE REGISTRO = @REGISTRO"
        Using cmd As New SqlClient.SqlCommand(SQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Removes the row permanently and does not renumber the others. If the highest REGISTRO is
    ''' deleted, the next INSERT reuses that number: deleting 6 from rows 1, 2, 5 and 6 makes the
    ''' next one 6 again.
    ''' </summary>
    Shared Sub DELETE(ByVal trs As SqlClient.SqlTransaction,
                           ByVal registro As Integer)
        Dim SQL As String = "DELETE TABLA_PRESTADORES WHERE REGISTRO = @REGISTRO"
        Using cmd As New SqlClient.SqlCommand(SQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Counts every row with this CUIT, active or inactive, through a separate connection.
    ''' </summary>
    Shared Function EXISTE(ByVal CUIT As String) As Boolean
        Dim SQL As String = "SELECT COUNT(*) FROM TABLA_PRESTADORES WHERE CUIT = @CUIT"
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cmd As New SqlClient.SqlCommand(SQL, cn)
                cmd.Parameters.AddWithValue("@CUIT", CUIT)
                If CInt(cmd.ExecuteScalar()) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function
    ''' <summary>
    ''' The registro must exist. With no row, Read returns False and reading the column then throws.
    ''' A NULL FECHA_BAJA comes back as Nothing, which is the default Date, completing the round
    ''' trip with INSERT and UPDATE.
    ''' </summary>
    Shared Function SELECT_FECHA_BAJA(ByVal registro As Integer) As Date
        Dim SQL As String = "SELECT FECHA_BAJA FROM TABLA_PRESTADORES WHERE REGISTRO = @REGISTRO"
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cmd As New SqlClient.SqlCommand(SQL, cn)
                cmd.Parameters.AddWithValue("@REGISTRO", registro)

                Dim dr As SqlDataReader = cmd.ExecuteReader
                dr.Read()
                If dr("FECHA_BAJA") IsNot DBNull.Value Then
                    SELECT_FECHA_BAJA = dr("FECHA_BAJA")
                Else
                    SELECT_FECHA_BAJA = Nothing
                End If
                dr.Close()
            End Using
        End Using
    End Function
    ''' <summary>
    ''' The BIT value comes back as a Boolean. A missing row yields Nothing, which the implicit
    ''' conversion turns into False.
    ''' </summary>
    Shared Function SELECT_ACTIVO(ByVal registro As Integer) As Boolean
        Dim SQL As String = "SELECT ACTIVO FROM TABLA_PRESTADORES WHERE REGISTRO = @REGISTRO"
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cmd As New SqlClient.SqlCommand(SQL, cn)
                cmd.Parameters.AddWithValue("@REGISTRO", registro)

                Return cmd.ExecuteScalar()

            End Using
        End Using
    End Function
    ''' <summary>
    ''' With several rows for the CUIT, the first one returned is used. A NULL NOMBRE or a missing
    ''' row gives an empty string.
    ''' </summary>
    Shared Function SELECT_NOMBRE(ByVal CUIT As String) As String
        Dim SQL As String = "SELECT NOMBRE FROM TABLA_PRESTADORES WHERE CUIT = @CUIT"
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cmd As New SqlClient.SqlCommand(SQL, cn)
                cmd.Parameters.AddWithValue("@CUIT", CUIT)
                ' If only replaces Nothing, which is what a missing row gives. A NULL NOMBRE
                ' arrives as DBNull, whose ToString is already empty.
                Return If(cmd.ExecuteScalar, "").ToString
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Unlike SELECT_NOMBRE, it needs a matching row: with none, ExecuteScalar returns Nothing and
    ''' calling ToString on it throws. A NULL CUENTA gives an empty string through DBNull.ToString.
    ''' </summary>
    Shared Function SELECT_CUENTA(ByVal CUIT As String) As String
        Dim SQL As String = "SELECT CUENTA FROM TABLA_PRESTADORES WHERE CUIT = @CUIT"
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cmd As New SqlClient.SqlCommand(SQL, cn)
                cmd.Parameters.AddWithValue("@CUIT", CUIT)
                Return cmd.ExecuteScalar.ToString
            End Using
        End Using
    End Function
    ''' <summary>
    ''' The Object converts implicitly to Decimal. A missing row gives Nothing, which becomes 0. A
    ''' NULL IMPORTE arrives as DBNull, which cannot convert and raises an InvalidCastException.
    ''' </summary>
    Shared Function SELECT_IMPORTE(ByVal CUIT As String) As Decimal
        Dim SQL As String = "SELECT IMPORTE FROM TABLA_PRESTADORES WHERE CUIT = @CUIT"
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cmd As New SqlClient.SqlCommand(SQL, cn)
                cmd.Parameters.AddWithValue("@CUIT", CUIT)
                Return cmd.ExecuteScalar
            End Using
        End Using
    End Function

End Class
