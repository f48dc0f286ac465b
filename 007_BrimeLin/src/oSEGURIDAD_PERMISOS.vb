' Keeps a SQL Server table of five permission flags per group, system, menu and module. CREATE,
' the write methods, INICIALIZA and COPIAR_GRUPO run on the connection of a SqlTransaction the
' caller supplies, so they commit or roll back together with the caller's other work. The reading
' functions each open their own connection from CADENA_CONEXION_SQLSERVER and look up a single row
' by its full four-part key. CREATE must run before anything else, and it leaves the table empty
' because it calls INICIALIZA. Callers then fill the table through INSERT or COPIAR_GRUPO.
Imports System.Data.SqlClient

Public Class oSEGURIDAD_PERMISOS
    Public Shared Sub CREATE(ByVal trs As SqlTransaction)
        ' The composite primary key allows only one row per group, system, menu and module.
        ' Inserting the same four values twice fails with a key violation. MODULO allows up to 100
        ' characters, and the other key columns allow 50.
        Dim _sqlcmd As String = "CREATE TABLE SEGURIDAD_PERMISOS " &
                                        "(GRUPO NVARCHAR(50), " &
                                         "SISTEMA NVARCHAR(50), " &
                                         "MENU NVARCHAR(50), " &
                                         "MODULO NVARCHAR(100), " &
                                         "INGRESO BIT, " &
                                         "AGREGAR BIT, " &
                                         "MODIFICAR BIT, " &
                                         "BORRAR BIT, " &
                                         "IMPRIMIR BIT, " &
                                         "CONSTRAINT PK_SEGURIDAD_PERMISOS PRIMARY KEY (GRUPO, SISTEMA, MENU, MODULO))"
        Using cmd As New SqlCommand(_sqlcmd, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        ' On a table that was just created, this delete removes nothing. No default permissions
        ' are seeded, so every flag reader returns False until rows are inserted.
        INICIALIZA(trs)
    End Sub

    ''' <summary>
    ''' Adds one permission row with all five flags. It throws a SqlException if a row for the same
    ''' four key values already exists. Use UPDATE to change an existing row.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlTransaction, ByVal grupo As String, ByVal sistema As String, ByVal menu As String, ByVal modulo As String, ByVal ingreso As Boolean, ByVal agregar As Boolean, ByVal modificar As Boolean, ByVal borrar As Boolean, ByVal imprimir As Boolean)
        Using cmd As New SqlCommand("INSERT INTO SEGURIDAD_PERMISOS (GRUPO, SISTEMA, MENU, MODULO, INGRESO, AGREGAR, MODIFICAR, BORRAR, IMPRIMIR) " &
                                    "VALUES (@GRUPO, @SISTEMA, @MENU, @MODULO, @INGRESO, @AGREGAR, @MODIFICAR, @BORRAR, @IMPRIMIR)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@GRUPO", grupo)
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
    End Sub

    ''' <summary>
    ''' Overwrites all five flags of the row matching the full key. If no row matches, the
    ''' affected-row count from ExecuteNonQuery is ignored, so nothing changes and no error is
    ''' raised.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal trs As SqlTransaction, ByVal grupo As String, ByVal sistema As String, ByVal menu As String, ByVal modulo As String, ByVal ingeso As Boolean, ByVal agregar As Boolean, ByVal modificar As Boolean, ByVal borrar As Boolean, ByVal imprimir As Boolean)
        Using cmd As New SqlCommand("UPDATE SEGURIDAD_PERMISOS SET INGRESO = @INGRESO, AGREGAR = @AGREGAR, MODIFICAR = @MODIFICAR, BORRAR = @BORRAR, IMPRIMIR = @IMPRIMIR " &
                                    "WHERE GRUPO = @GRUPO AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", trs.Connection, trs)
            ' SqlClient binds parameters by name, so the order of these calls does not have to
            ' follow the order of the placeholders in the statement.
            cmd.Parameters.AddWithValue("@INGRESO", ingeso)
            cmd.Parameters.AddWithValue("@AGREGAR", agregar)
            cmd.Parameters.AddWithValue("@MODIFICAR", modificar)
            cmd.Parameters.AddWithValue("@BORRAR", borrar)
            cmd.Parameters.AddWithValue("@IMPRIMIR", imprimir)
            cmd.Parameters.AddWithValue("@GRUPO", grupo)
            cmd.Parameters.AddWithValue("@SISTEMA", sistema)
            cmd.Parameters.AddWithValue("@MENU", menu)
            cmd.Parameters.AddWithValue("@MODULO", modulo)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Removes at most one row, because the primary key makes the full key unique. A key that is
    ''' not present is a silent no-op.
    ''' </summary>
    Public Shared Sub DELETE(ByVal trs As SqlTransaction, ByVal grupo As String, ByVal sistema As String, ByVal menu As String, ByVal modulo As String)
        Using cmd As New SqlCommand("DELETE FROM SEGURIDAD_PERMISOS WHERE GRUPO = @GRUPO AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@GRUPO", grupo)
            cmd.Parameters.AddWithValue("@SISTEMA", sistema)
            cmd.Parameters.AddWithValue("@MENU", menu)
            cmd.Parameters.AddWithValue("@MODULO", modulo)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' This overload has no group parameter, so it removes the module's rows for every group at
    ''' once. The compiler picks this overload over the four-key one by the number of string
    ''' arguments.
    ''' </summary>
    Public Shared Sub DELETE(ByVal trs As SqlTransaction, ByVal sistema As String, ByVal menu As String, ByVal modulo As String)
        Using cmd As New SqlCommand("DELETE FROM SEGURIDAD_PERMISOS WHERE SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@SISTEMA", sistema)
            cmd.Parameters.AddWithValue("@MENU", menu)
            cmd.Parameters.AddWithValue("@MODULO", modulo)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Returns True when a row exists for the full key and False otherwise, on its own
    ''' connection outside any caller transaction.
    ''' </summary>
    Public Shared Function EXISTE(ByVal grupo As String, ByVal sistema As String, ByVal menu As String, ByVal modulo As String) As Boolean
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cnn.Open()
            Using sqlcmd As New SqlCommand("SELECT COUNT(*) FROM SEGURIDAD_PERMISOS WHERE GRUPO = @GRUPO AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", cnn)
                sqlcmd.Parameters.AddWithValue("@GRUPO", grupo)
                sqlcmd.Parameters.AddWithValue("@SISTEMA", sistema)
                sqlcmd.Parameters.AddWithValue("@MENU", menu)
                sqlcmd.Parameters.AddWithValue("@MODULO", modulo)
                ' The primary key limits the count to 0 or 1, so any positive value means the row
                ' exists.
                If CInt(sqlcmd.ExecuteScalar) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Reads only the AGREGAR bit of the row. When no row matches, ExecuteScalar returns Nothing
    ''' and CBool turns that into False, so a missing row means permission denied. A stored NULL
    ''' would come back as DBNull and make CBool throw. INSERT and UPDATE always pass Booleans, so
    ''' they never store NULL.
    ''' </summary>
    Public Shared Function AGREGAR(ByVal grupo As String, ByVal sistema As String, ByVal menu As String, ByVal modulo As String) As Boolean
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cnn.Open()
            Using sqlcmd As New SqlCommand("SELECT AGREGAR FROM SEGURIDAD_PERMISOS WHERE GRUPO = @GRUPO AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", cnn)
                sqlcmd.Parameters.AddWithValue("@GRUPO", grupo)
                sqlcmd.Parameters.AddWithValue("@SISTEMA", sistema)
                sqlcmd.Parameters.AddWithValue("@MENU", menu)
                sqlcmd.Parameters.AddWithValue("@MODULO", modulo)
                Return CBool(sqlcmd.ExecuteScalar)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Same lookup pattern as AGREGAR, applied to the MODIFICAR bit. A missing row yields False.
    ''' </summary>
    Public Shared Function MODIFICAR(ByVal grupo As String, ByVal sistema As String, ByVal menu As String, ByVal modulo As String) As Boolean
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cnn.Open()
            Using sqlcmd As New SqlCommand("SELECT MODIFICAR FROM SEGURIDAD_PERMISOS WHERE GRUPO = @GRUPO AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", cnn)
                sqlcmd.Parameters.AddWithValue("@GRUPO", grupo)
                sqlcmd.Parameters.AddWithValue("@SISTEMA", sistema)
                sqlcmd.Parameters.AddWithValue("@MENU", menu)
                sqlcmd.Parameters.AddWithValue("@MODULO", modulo)
                Return CBool(sqlcmd.ExecuteScalar)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Same lookup pattern as AGREGAR, applied to the BORRAR bit. A missing row yields False.
    ''' </summary>
    Public Shared Function BORRAR(ByVal grupo As String, ByVal sistema As String, ByVal menu As String, ByVal modulo As String) As Boolean
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cnn.Open()
            Using sqlcmd As New SqlCommand("SELECT BORRAR FROM SEGURIDAD_PERMISOS WHERE GRUPO = @GRUPO AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", cnn)
                sqlcmd.Parameters.AddWithValue("@GRUPO", grupo)
                sqlcmd.Parameters.AddWithValue("@SISTEMA", sistema)
                sqlcmd.Parameters.AddWithValue("@MENU", menu)
                sqlcmd.Parameters.AddWithValue("@MODULO", modulo)
                Return CBool(sqlcmd.ExecuteScalar)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Same lookup pattern as AGREGAR, applied to the IMPRIMIR bit. A missing row yields False.
    ''' </summary>
    Public Shared Function IMPRIMIR(ByVal grupo As String, ByVal sistema As String, ByVal menu As String, ByVal modulo As String) As Boolean
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cnn.Open()
            Using sqlcmd As New SqlCommand("SELECT IMPRIMIR FROM SEGURIDAD_PERMISOS WHERE GRUPO = @GRUPO AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", cnn)
                sqlcmd.Parameters.AddWithValue("@GRUPO", grupo)
                sqlcmd.Parameters.AddWithValue("@SISTEMA", sistema)
                sqlcmd.Parameters.AddWithValue("@MENU", menu)
                sqlcmd.Parameters.AddWithValue("@MODULO", modulo)
                Return CBool(sqlcmd.ExecuteScalar)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Same lookup pattern as AGREGAR, applied to the INGRESO bit. A missing row yields False.
    ''' </summary>
    Public Shared Function INGRESO(ByVal grupo As String, ByVal sistema As String, ByVal menu As String, ByVal modulo As String) As Boolean
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cnn.Open()
            Using sqlcmd As New SqlCommand("SELECT INGRESO FROM SEGURIDAD_PERMISOS WHERE GRUPO = @GRUPO AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", cnn)
                sqlcmd.Parameters.AddWithValue("@GRUPO", grupo)
                sqlcmd.Parameters.AddWithValue("@SISTEMA", sistema)
                sqlcmd.Parameters.AddWithValue("@MENU", menu)
                sqlcmd.Parameters.AddWithValue("@MODULO", modulo)
                Return CBool(sqlcmd.ExecuteScalar)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Deletes every row for all groups and systems. Because it runs inside the caller's
    ''' transaction, a rollback restores the rows.
    ''' </summary>
    Public Shared Sub INICIALIZA(ByVal trs As SqlTransaction)
        Using cmd As New SqlCommand("DELETE FROM SEGURIDAD_PERMISOS", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    '' ESTA ES PARA ACTUALIZACION MASIVA
    Public Shared Sub UPDATE_MODULO(ByVal trs As SqlTransaction, ByVal sistema As String, ByVal menu As String, ByVal modulo As String, ByVal nuevo_modulo As String)
        ' Renames a module for every group under the given system and menu in one statement. If
        ' any group already has a row with the new module name, the primary key rejects the whole
        ' update and no row is renamed.
        Using cmd As New SqlCommand("UPDATE SEGURIDAD_PERMISOS SET MODULO = @NUEVO_MODULO WHERE SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@SISTEMA", sistema)
            cmd.Parameters.AddWithValue("@MENU", menu)
            cmd.Parameters.AddWithValue("@MODULO", modulo)
            cmd.Parameters.AddWithValue("@NUEVO_MODULO", nuevo_modulo)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Sub COPIAR_GRUPO(ByVal trs As SqlTransaction, ByVal grupo_de As String, ByVal grupo_a As String, ByVal sistema As String, ByVal menu As String, ByVal modulo As String)
        '' Primero se eliminan de la tabla los permisos del grupo_a, si es que los tiene
        Using sqlcmd As New SqlCommand("DELETE FROM SEGURIDAD_PERMISOS WHERE GRUPO = @GRUPO_A AND SISTEMA = @SISTEMA AND MENU = @MENU", trs.Connection, trs)
            ' Only GRUPO_A, SISTEMA and MENU appear in this statement, so the target group loses
            ' the rows for every module of the menu, not just for one.
            sqlcmd.Parameters.AddWithValue("@GRUPO_A", grupo_a)
            sqlcmd.Parameters.AddWithValue("@SISTEMA", sistema)
            sqlcmd.Parameters.AddWithValue("@MENU", menu)
            sqlcmd.Parameters.AddWithValue("@MODULO", modulo)
            sqlcmd.ExecuteNonQuery()
        End Using

        ' Copies every row of the source group for this system and menu, putting the target group
        ' in the GRUPO column and keeping the flags. The earlier delete is needed; without it,
        ' modules the target already had would violate the primary key. For example, if the source
        ' has modules A and B and the target had A and C, the target ends with A and B carrying
        ' the source's flags, and C is gone. If both groups are the same, the delete removes the
        ' rows first and nothing is left to copy.
        Using cmd As New SqlCommand("INSERT INTO SEGURIDAD_PERMISOS (GRUPO, SISTEMA, MENU, MODULO, INGRESO, AGREGAR, MODIFICAR, BORRAR, IMPRIMIR) " &
                                    " SELECT @GRUPO_A , SISTEMA, MENU, MODULO, INGRESO, AGREGAR, MODIFICAR, BORRAR, IMPRIMIR " &
                                    "FROM SEGURIDAD_PERMISOS WHERE GRUPO = @GRUPO_DE AND SISTEMA = @SISTEMA AND MENU = @MENU", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@GRUPO_DE", grupo_de)
            cmd.Parameters.AddWithValue("@GRUPO_A", grupo_a)
            cmd.Parameters.AddWithValue("@SISTEMA", sistema)
            cmd.Parameters.AddWithValue("@MENU", menu) 'Si .. se agrega modulo
            cmd.Parameters.AddWithValue("@MODULO", modulo)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
End Class
