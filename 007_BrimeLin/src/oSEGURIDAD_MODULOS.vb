' Creates and maintains the SEGURIDAD_MODULOS table, where each row names one module by system,
' menu and module, with five Boolean flags for entry, add, modify, delete and print. CREATE,
' INSERT and DELETE run on the caller's SqlTransaction, so their changes commit or roll back with
' the rest of that transaction. INSERT also writes a matching row for the SUPERVISORES group
' through oSEGURIDAD_PERMISOS, and DELETE removes the permission rows of all groups for the
' module, so the two tables change together. The five SELECT functions each open their own
' connection and read one flag.
Imports System.Data.SqlClient

Public Class oSEGURIDAD_MODULOS
    ''' <summary>
    ''' Runs the DDL on the transaction's connection. If the table already exists, SQL Server raises
    ''' an error and the command throws.
    ''' </summary>
    Public Shared Sub CREATE(trs As SqlTransaction)

        Dim sSQL As String = "CREATE TABLE SEGURIDAD_MODULOS (" & _
            "SISTEMA NVARCHAR(50), " & _
            "MENU NVARCHAR(50), " & _
            "MODULO NVARCHAR(100), " & _
            "INGRESO BIT, " & _
            "AGREGAR BIT, " & _
            "MODIFICAR BIT, " & _
            "BORRAR BIT, " & _
            "IMPRIMIR BIT, " & _
            "CONSTRAINT PK_SEGURIDAD_MODULOS PRIMARY KEY (SISTEMA, MENU, MODULO))"
        Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Inserting a system, menu and module that already exist violates PK_SEGURIDAD_MODULOS and
    ''' throws before the permission row is written.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlTransaction, sistema As String, menu As String, modulo As String, ingreso As Boolean, agregar As Boolean,
                             modificar As Boolean, borrar As Boolean, imprimir As Boolean)
        Using cmd As New SqlCommand("INSERT INTO SEGURIDAD_MODULOS (SISTEMA, MENU, MODULO, INGRESO, AGREGAR, MODIFICAR, BORRAR, IMPRIMIR) VALUES " &
                                    "(@SISTEMA, @MENU, @MODULO, @INGRESO, @AGREGAR, @MODIFICAR, @BORRAR, @IMPRIMIR)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@SISTEMA", sistema)
            cmd.Parameters.AddWithValue("@MENU", menu)
            cmd.Parameters.AddWithValue("@MODULO", modulo)
            cmd.Parameters.AddWithValue("@INGRESO", ingreso)
            cmd.Parameters.AddWithValue("@AGREGAR", agregar)
            cmd.Parameters.AddWithValue("@MODIFICAR", modificar)
            cmd.Parameters.AddWithValue("@BORRAR", borrar)
            cmd.Parameters.AddWithValue("@IMPRIMIR", imprimir)
            cmd.ExecuteNonQuery()
        End Using
        ' Grants the SUPERVISORES group exactly the flags given for the module, in the same
        ' transaction, so a rollback removes both rows.
        oSEGURIDAD_PERMISOS.INSERT(trs, "SUPERVISORES", sistema, menu, modulo, ingreso, agregar, modificar, borrar, imprimir)
    End Sub

    ''' <summary>
    ''' Returns the INGRESO flag of one module. ExecuteScalar yields Nothing when no row matches,
    ''' and that converts to False. A NULL flag yields DBNull.Value, whose conversion to Boolean
    ''' throws InvalidCastException.
    ''' </summary>
    Public Shared Function SELECT_INGRESO(sistema As String, menu As String, modulo As String) As Boolean
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT INGRESO FROM SEGURIDAD_MODULOS WHERE SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", cnn)
                cmd.Parameters.AddWithValue("@SISTEMA", sistema)
                cmd.Parameters.AddWithValue("@MENU", menu)
                cmd.Parameters.AddWithValue("@MODULO", modulo)
                Return cmd.ExecuteScalar
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Does the same lookup as SELECT_INGRESO for the AGREGAR flag, giving False for a missing
    ''' module and an exception for a NULL flag.
    ''' </summary>
    Public Shared Function SELECT_AGREGAR(sistema As String, menu As String, modulo As String) As Boolean
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT AGREGAR FROM SEGURIDAD_MODULOS WHERE SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", cnn)
                cmd.Parameters.AddWithValue("@SISTEMA", sistema)
                cmd.Parameters.AddWithValue("@MENU", menu)
                cmd.Parameters.AddWithValue("@MODULO", modulo)
                Return cmd.ExecuteScalar
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Does the same lookup for the MODIFICAR flag, with the same missing-row and NULL behavior.
    ''' </summary>
    Public Shared Function SELECT_MODIFICAR(sistema As String, menu As String, modulo As String) As Boolean
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT MODIFICAR FROM SEGURIDAD_MODULOS WHERE SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", cnn)
                cmd.Parameters.AddWithValue("@SISTEMA", sistema)
                cmd.Parameters.AddWithValue("@MENU", menu)
                cmd.Parameters.AddWithValue("@MODULO", modulo)
                Return cmd.ExecuteScalar
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Does the same lookup for the BORRAR flag, with the same missing-row and NULL behavior.
    ''' </summary>
    Public Shared Function SELECT_BORRAR(sistema As String, menu As String, modulo As String) As Boolean
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT BORRAR FROM SEGURIDAD_MODULOS WHERE SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", cnn)
                cmd.Parameters.AddWithValue("@SISTEMA", sistema)
                cmd.Parameters.AddWithValue("@MENU", menu)
                cmd.Parameters.AddWithValue("@MODULO", modulo)
                Return cmd.ExecuteScalar
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Does the same lookup for the IMPRIMIR flag, with the same missing-row and NULL behavior.
    ''' </summary>
    Public Shared Function SELECT_IMPRIMIR(sistema As String, menu As String, modulo As String) As Boolean
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlCommand("SELECT IMPRIMIR FROM SEGURIDAD_MODULOS WHERE SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", cnn)
                cmd.Parameters.AddWithValue("@SISTEMA", sistema)
                cmd.Parameters.AddWithValue("@MENU", menu)
                cmd.Parameters.AddWithValue("@MODULO", modulo)
                Return cmd.ExecuteScalar
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Removing a module that does not exist affects no rows and raises no error in either
    ''' statement.
    ''' </summary>
    Public Shared Sub DELETE(trs As SqlTransaction, sistema As String, menu As String, modulo As String)
        Using cmd As New SqlCommand("DELETE FROM SEGURIDAD_MODULOS WHERE SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@SISTEMA", sistema)
            cmd.Parameters.AddWithValue("@MENU", menu)
            cmd.Parameters.AddWithValue("@MODULO", modulo)
            cmd.ExecuteNonQuery()
        End Using
        ' This delete runs on trs, so it commits or rolls back together with the module row.
        ' DELETE without FROM is valid T-SQL. It removes the permission rows of every group
        ' for this module.
        Using cmd As New SqlCommand("DELETE SEGURIDAD_PERMISOS WHERE SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@SISTEMA", sistema)
            cmd.Parameters.AddWithValue("@MENU", menu)
            cmd.Parameters.AddWithValue("@MODULO", modulo)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
End Class
