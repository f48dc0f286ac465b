' Keeps the schema version number in a VERSION table meant to hold a single row, and logs release
' notes into NOVEDAD_VERSION. UPDATE_VERSION inserts that row when the table is empty and
' otherwise overwrites it. The two SELECT_VERSION overloads read it, either inside a caller's
' transaction or over a fresh connection.
Imports System.Data.SqlClient

Public Class oVERSION
    Public Shared Sub CREATE(trs As SqlTransaction)

        Dim sSQL As String = "CREATE TABLE VERSION (" & _
            "VERSION INT, " & _
            "FECHA DATETIME, " & _
            "LLAVE NVARCHAR(8), " & _
            "F_MODI DATETIME)"
        Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Returns 0 when the table is empty. With no ORDER BY, if several rows exist, the first row
    ''' the server returns is used.
    ''' </summary>
    Public Shared Function SELECT_VERSION(trs As SqlTransaction) As Integer
        Using cmd As New SqlCommand("SELECT VERSION FROM VERSION", trs.Connection, trs)
            Dim dr As SqlDataReader = cmd.ExecuteReader
            If dr.Read Then
                SELECT_VERSION = dr.Item(0)
            Else
                SELECT_VERSION = 0
            End If
            ' The reader is closed before the Using ends so the transaction's connection is free
            ' for the next command, which SqlClient requires unless multiple active result sets
            ' are enabled.
            dr.Close()
        End Using
    End Function

    ''' <summary>
    ''' Does the same read as the transactional overload, but on its own connection, outside any
    ''' caller's transaction.
    ''' </summary>
    Public Shared Function SELECT_VERSION() As Integer
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT VERSION FROM VERSION", cnn)
                Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
                If dr.Read Then
                    SELECT_VERSION = dr.Item(0)
                Else
                    SELECT_VERSION = 0
                End If
                dr.Close()
            End Using
        End Using
    End Function

    Public Shared Sub UPDATE_VERSION(trs As SqlTransaction, numero_version As Integer, fecha_version As Date)
        Dim cantidad_registros_tabla As Integer
        Using cmd As New SqlCommand("SELECT COUNT(*) FROM VERSION", trs.Connection, trs)
            cantidad_registros_tabla = Convert.ToInt32(cmd.ExecuteScalar)
        End Using
        If cantidad_registros_tabla = 0 Then
            Using cmd As New SqlCommand("INSERT INTO VERSION (VERSION, FECHA, F_MODI) VALUES (@VERSION, @FECHA, @F_MODI)", trs.Connection, trs)
                cmd.Parameters.AddWithValue("@VERSION", numero_version)
                cmd.Parameters.AddWithValue("@FECHA", fecha_version)
                cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
                cmd.ExecuteNonQuery()
            End Using
        Else
            ' There is no WHERE clause, so every row in the table gets the new version, date and
            ' F_MODI.
            Using cmd As New SqlCommand("UPDATE VERSION SET VERSION = @VERSION, FECHA = @FECHA, F_MODI = @F_MODI", trs.Connection, trs)
                cmd.Parameters.AddWithValue("@VERSION", numero_version)
                cmd.Parameters.AddWithValue("@FECHA", fecha_version)
                cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
                cmd.ExecuteNonQuery()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' The numero argument is stored in VERSION_BASE, and F_ALTA takes the local clock time.
    ''' </summary>
    Public Shared Sub INSERT_NOVEDAD_VERSION(trs As SqlTransaction, numero As Integer, version_programa As String, fecha_lanzamiento As Date, comentarios As String)
        Using cmd As New SqlCommand("INSERT INTO NOVEDAD_VERSION (VERSION_BASE, VERSION_PROGRAMA, FECHA_LANZAMIENTO, COMENTARIOS, F_ALTA) " &
                                    "VALUES (@NUMERO, @VERSION_PROGRAMA, @FECHA_LANZAMIENTO, @COMENTARIOS, @F_ALTA)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@NUMERO", numero)
            cmd.Parameters.AddWithValue("@VERSION_PROGRAMA", version_programa)
            cmd.Parameters.AddWithValue("@FECHA_LANZAMIENTO", fecha_lanzamiento)
            cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
            cmd.ExecuteNonQuery()
        End Using
    End Sub


End Class
