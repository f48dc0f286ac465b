' Inspects the schema using the caller's transaction, so each check also sees objects created
' earlier in that same transaction. Every helper runs one parameterised scalar query. Null names
' are replaced with empty strings, so each parameter always carries a value; an empty name matches
' no object.
Imports System.Data.SqlClient

Public Class oSQLServerManagement

    ''' <summary>
    ''' The function has no declared type, so it returns Object. When SQL's OBJECT_ID finds no
    ''' object it returns NULL, which ExecuteScalar hands back as DBNull.Value rather than Nothing.
    ''' </summary>
    Shared Function OBJECT_ID(ByVal trs As SqlTransaction, ByVal object_name As String)
        Dim SQL = "SELECT OBJECT_ID(@OBJECT_NAME)"
        Using cmd = New SqlCommand(SQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@OBJECT_NAME", If(object_name, String.Empty))
            OBJECT_ID = cmd.ExecuteScalar()
        End Using
    End Function
    ''' <summary>
    ''' Resolves the table through OBJECT_ID. An unknown table gives a NULL id, no index row matches
    ''' it, and the count is 0.
    ''' </summary>
    Public Shared Function INDICES_EXISTE(trs As SqlTransaction, ByVal tabla As String, ByVal indice As String) As Boolean
        Dim SQL = "SELECT COUNT(*) FROM SYS.INDEXES WHERE NAME = @INDICE AND OBJECT_ID = OBJECT_ID(@TABLA)"

        Using cmd As SqlCommand = New SqlCommand(SQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@INDICE", If(indice, String.Empty))
            cmd.Parameters.AddWithValue("@TABLA", If(tabla, String.Empty))
            Return CInt(cmd.ExecuteScalar()) > 0
        End Using
    End Function
    ''' <summary>
    ''' Matches by TABLE_NAME only, not by schema, so a table with the same name in another schema
    ''' also counts.
    ''' </summary>
    Public Shared Function COLUMNA_EXISTE(trs As SqlTransaction, ByVal tabla As String, ByVal nombre_columna As String) As Boolean
        Dim SQL = "SELECT COUNT(*) FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = @TABLA AND COLUMN_NAME = @COLUMNA"
        Using cmd = New SqlCommand(SQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@TABLA", If(tabla, String.Empty))
            cmd.Parameters.AddWithValue("@COLUMNA", If(nombre_columna, String.Empty))
            Return CInt(cmd.ExecuteScalar()) > 0
        End Using
    End Function

    ''' <summary>
    ''' Reads the COLUMNS view, so a table counts as existing once it has at least one column. Views
    ''' are listed there too, so a view with this name also gives True.
    ''' </summary>
    Shared Function TABLA_EXISTE(trs As SqlTransaction, ByVal tabla As String) As Boolean
        Dim SQL = "SELECT COUNT(*) FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = @TABLA"
        Using cmd = New SqlCommand(SQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@TABLA", If(tabla, String.Empty))
            Return CInt(cmd.ExecuteScalar()) > 0
        End Using
    End Function

End Class
