Imports System.Data.SqlClient
Imports Fenix_Encripta_Lib.Module1
Imports BrimeLin.Module1

''' <summary>
''' Module of shared helpers: a keystroke filter for Windows Forms input, plus one routine per read
''' or write on the SEGURIDAD_* tables and a password check built on them. Each routine that touches
''' the database opens its own connection from CADENA_CONEXION_SQLSERVER(Integer.MinValue), runs
''' parameterized SQL and disposes the command and connection on leaving, so no connection or
''' transaction is shared between calls and a sequence of calls is not atomic.
''' </summary>
Public Module mSeguridad

    ''' <summary>
    ''' Input mode chosen by the caller of KeyPressed; Otros gets only the Enter handling, and so
    ''' does any value not listed in the Select Case.
    ''' </summary>
    Public Enum KeyPressedEnum
        Otros = 0
        Dec = 1
        Entero = 2
        Mayusculas = 3
    End Enum

    ''' <summary>
    ''' Meant to be called from a control's KeyPress handler; e is changed in place (Handled or
    ''' KeyChar), so the control acts on the edited keystroke after this returns.
    ''' </summary>
    Sub KeyPressed(ByRef e As System.Windows.Forms.KeyPressEventArgs, ByVal Tipo As KeyPressedEnum)

        ' Enter is swallowed and replaced by a Tab keystroke, which moves focus to the next
        ' control; in a single-line If every statement after Then runs only for Enter, so the mode
        ' checks below never see that key.
        If e.KeyChar = Chr(13) Then e.Handled = True : SendKeys.Send("{TAB}") : Exit Sub

        Select Case Tipo

            ' Format(0, ".0") renders zero with the current culture's decimal separator, and Left
            ' takes its first character; e.g. where it gives ",0", a typed "." is suppressed and
            ' "," is sent instead, and where it gives ".0" the keystroke passes unchanged.
            Case KeyPressedEnum.Dec
                If e.KeyChar = "." And Left(Format(0, ".0"), 1) <> "." Then
                    e.Handled = True
                    SendKeys.Send(Left(Format(0, ".0"), 1))
                End If
            ' Only the period is rejected in this mode; every other key reaches the control
            ' unchanged.
            Case KeyPressedEnum.Entero
                If e.KeyChar = "." Then e.Handled = True : Exit Sub

            ' The typed character itself is replaced, so the control receives the upper-case form;
            ' e.g. "a" arrives as "A".
            Case KeyPressedEnum.Mayusculas
                e.KeyChar = UCase(e.KeyChar)


        End Select

    End Sub

    ''' <summary>
    ''' Public module-level SQL Server login name and password with built-in defaults; any code in
    ''' the program can read or reassign them.
    ''' </summary>
    Public UsuarioSQLServer As String = "sa"
    Public ContrasenaSQLServer As String = "YOUR_SQL_PASSWORD"


        ''' <summary>
        ''' Adds one SEGURIDAD_MODULOS row holding the five flags for a sistema/menu/modulo key; the
        ''' SELECT_SEGURIDAD_MODULOS_* functions read these flags back by the same three values.
        ''' Whatever the table's constraints reject comes back as a SqlException from
        ''' ExecuteNonQuery, and nothing here catches it.
        ''' </summary>
        Sub INSERT_SEGURIDAD_MODULO(ByVal sistema As String, ByVal menu As String, ByVal modulo As String, ByVal ingreso As Boolean, ByVal agregar As Boolean, ByVal modificar As Boolean, ByVal borrar As Boolean, ByVal imprimir As Boolean)

            'sqlcommand es una clase que se usa para ejecutar sentencias SQL
            Using connection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                ' The connection must be open before ExecuteNonQuery runs; the Using blocks close
                ' and dispose it even when the insert throws.
                connection.Open()
                Using command As New SqlClient.SqlCommand("INSERT INTO SEGURIDAD_MODULOS (SISTEMA, MENU, MODULO, INGRESO, AGREGAR, MODIFICAR, BORRAR, IMPRIMIR) VALUES (@SISTEMA, @MENU, @MODULO, @INGRESO, @AGREGAR, @MODIFICAR, @BORRAR, @IMPRIMIR)", connection)
                    command.Parameters.AddWithValue("@SISTEMA", sistema)
                    command.Parameters.AddWithValue("@MENU", menu)
                    command.Parameters.AddWithValue("@MODULO", modulo)
                    command.Parameters.AddWithValue("@INGRESO", ingreso)
                    command.Parameters.AddWithValue("@AGREGAR", agregar)
                    command.Parameters.AddWithValue("@MODIFICAR", modificar)
                    command.Parameters.AddWithValue("@BORRAR", borrar)
                    command.Parameters.AddWithValue("@IMPRIMIR", imprimir)
                    command.ExecuteNonQuery()
                End Using
            End Using
        End Sub

        ''' <summary>
        ''' Stores the password text exactly as passed. UsuarioValido compares the stored value with
        ''' EncriptaDES of the typed password, so that login check succeeds only if the value stored
        ''' here is already in that encrypted form. protegido is False when omitted.
        ''' </summary>
        Sub INSERT_SEGURIDAD_USUARIO(ByVal usuario As String, ByVal password As String, ByVal nombre As String, Optional ByVal protegido As Boolean = False)

            Using connection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                connection.Open()
                Using command As New SqlClient.SqlCommand("INSERT INTO SEGURIDAD_USUARIOS (USUARIO, PASSWORD, NOMBRE, PROTEGIDO) VALUES (@USUARIO, @PASSWORD, @NOMBRE, @PROTEGIDO)", connection)
                    command.Parameters.AddWithValue("@USUARIO", usuario)
                    command.Parameters.AddWithValue("@PASSWORD", password)
                    command.Parameters.AddWithValue("@NOMBRE", nombre)
                    command.Parameters.AddWithValue("@PROTEGIDO", protegido)
                    command.ExecuteNonQuery()
                End Using
            End Using


        End Sub

    ''' <summary>
    ''' ExecuteScalar's Object result is converted to Boolean on return: no matching user gives
    ''' Nothing, which converts to False, while a NULL PROTEGIDO comes back as DBNull and that
    ''' conversion throws InvalidCastException.
    ''' </summary>
    Function SELECT_SEGURIDAD_USUARIOS_PROTEGIDO(ByVal usuario As String) as Boolean

        Using connection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            connection.Open()
            Using command As New SqlCommand("SELECT PROTEGIDO FROM SEGURIDAD_USUARIOS WHERE USUARIO = @USUARIO", connection)
                command.Parameters.AddWithValue("@USUARIO", usuario)
                Return command.ExecuteScalar()

            End Using
        End Using

    End Function

        ''' <summary>
        ''' Overwrites PASSWORD on every row matching the user name; a name with no row updates
        ''' nothing and raises no error. The value is stored as given, so, as with
        ''' INSERT_SEGURIDAD_USUARIO, it has to be the EncriptaDES form for UsuarioValido to accept
        ''' it.
        ''' </summary>
        Sub CAMBIA_PASSWORD_SEGURIDAD_USUARIOS(ByVal usuario As String, ByVal password As String)

            Using connection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                connection.Open()
                Using command As New SqlClient.SqlCommand("UPDATE SEGURIDAD_USUARIOS SET PASSWORD = @PASSWORD WHERE USUARIO = @USUARIO", connection)
                    command.Parameters.AddWithValue("@PASSWORD", password)
                    command.Parameters.AddWithValue("@USUARIO", usuario)
                    command.ExecuteNonQuery()
                End Using
            End Using

        End Sub

    ''' <summary>
    ''' Removes only rows of SEGURIDAD_USUARIOS; the user's rows in SEGURIDAD_USUARIOS_GRUPOS are
    ''' not touched here, and DELETE_SEGURIDAD_USUARIOS_GRUPOS removes those one group at a time.
    ''' </summary>
    Sub DELETE_SEGURIDAD_USUARIO(ByVal usuario As String)

        Using connection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            connection.Open()
            ' T-SQL accepts DELETE without FROM, so this statement is the same as DELETE FROM
            ' SEGURIDAD_USUARIOS.
            Using command As New SqlClient.SqlCommand("DELETE SEGURIDAD_USUARIOS WHERE USUARIO = @USUARIO", connection)
                command.Parameters.AddWithValue("@USUARIO", usuario)
                command.ExecuteNonQuery()
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Only changes an existing user/sistema row; when none matches, ExecuteNonQuery affects zero
    ''' rows, nothing is inserted and the call still returns normally. derechos is written as given,
    ''' with no range check.
    ''' </summary>
    Sub UPDATE_SEGURIDAD_DERECHOS(ByVal usuario As String, ByVal sistema As String, ByVal derechos As Integer)

        Using connection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            connection.Open()
            Using command As New SqlClient.SqlCommand("UPDATE SEGURIDAD_DERECHOS SET DERECHOS = @DERECHOS WHERE USUARIO = @USUARIO AND SISTEMA = @SISTEMA", connection)
                command.Parameters.AddWithValue("@DERECHOS", derechos)
                command.Parameters.AddWithValue("@USUARIO", usuario)
                command.Parameters.AddWithValue("@SISTEMA", sistema)
                command.ExecuteNonQuery()
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Tells whether a permission row exists for the four-part key. The SELECT_SEGURIDAD_PERMISOS_*
    ''' functions call it first, so a missing row returns False before any flag query runs.
    ''' </summary>
    Public Function EXISTE_SEGURIDAD_PERMISOS(ByVal grupo As String, ByVal sistema As String, ByVal menu As String, ByVal modulo As String) As Boolean

        Using connection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            connection.Open()
            Using command As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SEGURIDAD_PERMISOS WHERE GRUPO = @GRUPO AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", connection)
                command.Parameters.AddWithValue("@GRUPO", grupo)
                command.Parameters.AddWithValue("@SISTEMA", sistema)
                command.Parameters.AddWithValue("@MENU", menu)
                command.Parameters.AddWithValue("@MODULO", modulo)
                ' COUNT(*) always returns exactly one row, so ExecuteScalar yields a number here;
                ' any count above zero, including 2 for a duplicated key, gives True.
                If CInt(command.ExecuteScalar()) > 0 Then Return True Else Return False

            End Using
        End Using

    End Function

        ''' <summary>
        ''' New groups are always created with PROTEGIDO = False and no parameter sets it, so
        ''' SELECT_SEGURIDAD_GRUPOS_PROTEGIDO reports False for a group made here unless the column
        ''' is later changed.
        ''' </summary>
        Sub INSERT_SEGURIDAD_GRUPOS(ByVal grupo As String, ByVal comentarios As String)

            Using connection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                connection.Open()
                Using command As New SqlClient.SqlCommand("INSERT INTO SEGURIDAD_GRUPOS (GRUPO, PROTEGIDO, COMENTARIOS) VALUES (@GRUPO, @PROTEGIDO, @COMENTARIOS)", connection)
                    command.Parameters.AddWithValue("@GRUPO", grupo)
                    command.Parameters.AddWithValue("@PROTEGIDO", False)
                    command.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                    command.ExecuteNonQuery()
                End Using
            End Using

        End Sub

    ''' <summary>
    ''' Deletes only the group row; rows in SEGURIDAD_USUARIOS_GRUPOS and SEGURIDAD_PERMISOS that
    ''' name the group are left as they are by this statement.
    ''' </summary>
    Sub DELETE_SEGURIDAD_GRUPOS(ByVal grupo As String)

        Using connection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            connection.Open()
            Using command As New SqlClient.SqlCommand("DELETE FROM SEGURIDAD_GRUPOS WHERE GRUPO = @GRUPO", connection)
                command.Parameters.AddWithValue("@GRUPO", grupo)
                command.ExecuteNonQuery()
            End Using
        End Using

    End Sub
    ''' <summary>
    ''' ExecuteScalar reads the first column of the first matching row; with no matching group it
    ''' returns Nothing, and the function then returns Nothing rather than an empty string.
    ''' </summary>
    Function SELECT_SEGURIDAD_GRUPOS_COMENTARIOS(ByVal grupo As String) as String

        Using connection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            connection.Open()
            Using command As New SqlClient.SqlCommand("SELECT COMENTARIOS FROM SEGURIDAD_GRUPOS WHERE GRUPO = @GRUPO", connection)
                command.Parameters.AddWithValue("@GRUPO", grupo)
                Return command.ExecuteScalar()
            End Using
        End Using

    End Function
    ''' <summary>
    ''' Same conversion as SELECT_SEGURIDAD_USUARIOS_PROTEGIDO: an unknown group yields False, and a
    ''' NULL PROTEGIDO throws InvalidCastException.
    ''' </summary>
    Function SELECT_SEGURIDAD_GRUPOS_PROTEGIDO(ByVal grupo As String) as Boolean

        Using connection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            connection.Open()
            Using command As New SqlClient.SqlCommand("SELECT PROTEGIDO FROM SEGURIDAD_GRUPOS WHERE GRUPO = @GRUPO", connection)
                command.Parameters.AddWithValue("@GRUPO", grupo)
                Return command.ExecuteScalar()
            End Using
        End Using

    End Function
    ''' <summary>
    ''' Links a user to a group without checking for an existing link;
    ''' EXISTE_SEGURIDAD_USUARIOS_GRUPOS answers that question before the call if a duplicate must
    ''' be avoided.
    ''' </summary>
    Sub INSERT_SEGURIDAD_USUARIOS_GRUPOS(ByVal usuario As String, ByVal grupo As String)

        Using connection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            connection.Open()
            Using command As New SqlClient.SqlCommand("INSERT INTO SEGURIDAD_USUARIOS_GRUPOS (USUARIO, GRUPO) VALUES (@USUARIO, @GRUPO)", connection)
                command.Parameters.AddWithValue("@USUARIO", usuario)
                command.Parameters.AddWithValue("@GRUPO", grupo)
                command.ExecuteNonQuery()
            End Using
        End Using

    End Sub
    ''' <summary>
    ''' Any count above zero is True, so a pair inserted twice still reads as one membership.
    ''' </summary>
    Function EXISTE_SEGURIDAD_USUARIOS_GRUPOS(ByVal usuario As String, ByVal grupo As String) as Boolean

        Using connection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            connection.Open()
            Using command As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SEGURIDAD_USUARIOS_GRUPOS WHERE USUARIO = @USUARIO AND GRUPO = @GRUPO", connection)
                command.Parameters.AddWithValue("@USUARIO", usuario)
                command.Parameters.AddWithValue("@GRUPO", grupo)
                If CInt(command.ExecuteScalar()) > 0 Then Return True Else Return False
            End Using
        End Using

    End Function
    ''' <summary>
    ''' Removes every row for the user/group pair, duplicates included; a pair that is not linked
    ''' deletes nothing and raises no error.
    ''' </summary>
    Sub DELETE_SEGURIDAD_USUARIOS_GRUPOS(ByVal usuario As String, ByVal grupo As String)
        Using connection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            connection.Open()
            Using command As New SqlClient.SqlCommand("DELETE FROM SEGURIDAD_USUARIOS_GRUPOS WHERE USUARIO = @USUARIO AND GRUPO = @GRUPO", connection)
                command.Parameters.AddWithValue("@USUARIO", usuario)
                command.Parameters.AddWithValue("@GRUPO", grupo)
                command.ExecuteNonQuery()
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Creates a group's permission row with all five flags; EXISTE_SEGURIDAD_PERMISOS tells a
    ''' caller whether this insert or UPDATE_SEGURIDAD_PERMISOS fits the same key.
    ''' </summary>
    Sub INSERT_SEGURIDAD_PERMISOS(ByVal grupo As String, ByVal sistema As String, ByVal menu As String, ByVal modulo As String, ByVal ingreso As Boolean, ByVal agregar As Boolean, ByVal modificar As Boolean, ByVal borrar As Boolean, ByVal imprimir As Boolean)

        Using connection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            connection.Open()
            Using command As New SqlClient.SqlCommand("INSERT INTO SEGURIDAD_PERMISOS (GRUPO, SISTEMA, MENU, MODULO, INGRESO, AGREGAR, MODIFICAR, BORRAR, IMPRIMIR) VALUES (@GRUPO, @SISTEMA, @MENU, @MODULO, @INGRESO, @AGREGAR, @MODIFICAR, @BORRAR, @IMPRIMIR)", connection)
                command.Parameters.AddWithValue("@GRUPO", grupo)
                command.Parameters.AddWithValue("@SISTEMA", sistema)
                command.Parameters.AddWithValue("@MENU", menu)
                command.Parameters.AddWithValue("@MODULO", modulo)
                command.Parameters.AddWithValue("@INGRESO", ingreso)
                command.Parameters.AddWithValue("@AGREGAR", agregar)
                command.Parameters.AddWithValue("@MODIFICAR", modificar)
                command.Parameters.AddWithValue("@BORRAR", borrar)
                command.Parameters.AddWithValue("@IMPRIMIR", imprimir)
                command.ExecuteNonQuery()
            End Using
        End Using

    End Sub

    Sub UPDATE_SEGURIDAD_PERMISOS(ByVal grupo As String, ByVal sistema As String, ByVal menu As String, ByVal modulo As String, ByVal ingeso As Boolean, ByVal agregar As Boolean, ByVal modificar As Boolean, ByVal borrar As Boolean, ByVal imprimir As Boolean)

        Using connection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            connection.Open()
            Using command As New SqlClient.SqlCommand("UPDATE SEGURIDAD_PERMISOS SET INGRESO = @INGRESO, AGREGAR = @AGREGAR, MODIFICAR = @MODIFICAR, BORRAR = @BORRAR, IMPRIMIR = @IMPRIMIR WHERE GRUPO = @GRUPO AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", connection)
                command.Parameters.AddWithValue("@GRUPO", grupo)
                command.Parameters.AddWithValue("@SISTEMA", sistema)
                command.Parameters.AddWithValue("@MENU", menu)
                command.Parameters.AddWithValue("@MODULO", modulo)
                command.Parameters.AddWithValue("@INGRESO", ingeso)
                command.Parameters.AddWithValue("@AGREGAR", agregar)
                command.Parameters.AddWithValue("@MODIFICAR", modificar)
                command.Parameters.AddWithValue("@BORRAR", borrar)
                command.Parameters.AddWithValue("@IMPRIMIR", imprimir)
                command.ExecuteNonQuery()
            End Using
        End Using

    End Sub
    ''' <summary>
    ''' After this delete, the SELECT_SEGURIDAD_PERMISOS_* functions return False for the key,
    ''' because EXISTE_SEGURIDAD_PERMISOS then counts zero rows.
    ''' </summary>
    Sub DELETE_SEGURIDAD_PERMISOS(ByVal grupo As String, ByVal sistema As String, ByVal menu As String, ByVal modulo As String)
        Using connection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            connection.Open()
            Using command As New SqlClient.SqlCommand("DELETE FROM SEGURIDAD_PERMISOS WHERE GRUPO = @GRUPO AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", connection)
                command.Parameters.AddWithValue("@GRUPO", grupo)
                command.Parameters.AddWithValue("@SISTEMA", sistema)
                command.Parameters.AddWithValue("@MENU", menu)
                command.Parameters.AddWithValue("@MODULO", modulo)
                command.ExecuteNonQuery()
            End Using
        End Using

    End Sub
    ''' <summary>
    ''' Reads the module-level INGRESO flag with no existence check: an unknown sistema/menu/modulo
    ''' gives Nothing, which converts to False on return, and a NULL flag throws
    ''' InvalidCastException in that conversion.
    ''' </summary>
    Function SELECT_SEGURIDAD_MODULOS_INGRESO(ByVal sistema As String, ByVal menu As String, ByVal modulo As String) As Boolean
        Using connection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            connection.Open()
            Using command As New SqlClient.SqlCommand("SELECT INGRESO FROM SEGURIDAD_MODULOS WHERE SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", connection)
                command.Parameters.AddWithValue("@SISTEMA", sistema)
                command.Parameters.AddWithValue("@MENU", menu)
                command.Parameters.AddWithValue("@MODULO", modulo)
                Return command.ExecuteScalar()
            End Using
        End Using

    End Function
    ''' <summary>
    ''' Same pattern as SELECT_SEGURIDAD_MODULOS_INGRESO, reading AGREGAR; if several rows share the
    ''' key, ExecuteScalar takes whichever row the server returns first.
    ''' </summary>
    Function SELECT_SEGURIDAD_MODULOS_AGREGAR(ByVal sistema As String, ByVal menu As String, ByVal modulo As String) As Boolean
        Using connection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            connection.Open()
            Using command As New SqlClient.SqlCommand("SELECT AGREGAR FROM SEGURIDAD_MODULOS WHERE SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", connection)
                command.Parameters.AddWithValue("@SISTEMA", sistema)
                command.Parameters.AddWithValue("@MENU", menu)
                command.Parameters.AddWithValue("@MODULO", modulo)
                Return command.ExecuteScalar()
            End Using
        End Using

    End Function
    ''' <summary>
    ''' Same pattern, reading MODIFICAR; a missing key reads as False rather than raising an error.
    ''' </summary>
    Function SELECT_SEGURIDAD_MODULOS_MODIFICAR(ByVal sistema As String, ByVal menu As String, ByVal modulo As String) As Boolean
        Using connection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            connection.Open()
            Using command As New SqlClient.SqlCommand("SELECT MODIFICAR FROM SEGURIDAD_MODULOS WHERE SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", connection)
                command.Parameters.AddWithValue("@SISTEMA", sistema)
                command.Parameters.AddWithValue("@MENU", menu)
                command.Parameters.AddWithValue("@MODULO", modulo)
                Return command.ExecuteScalar()
            End Using
        End Using

    End Function
    ''' <summary>
    ''' Same pattern, reading BORRAR; the flag is read per module and does not depend on the user or
    ''' the group.
    ''' </summary>
    Function SELECT_SEGURIDAD_MODULOS_BORRAR(ByVal sistema As String, ByVal menu As String, ByVal modulo As String) As Boolean
        Using connection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            connection.Open()
            Using command As New SqlClient.SqlCommand("SELECT BORRAR FROM SEGURIDAD_MODULOS WHERE SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", connection)
                command.Parameters.AddWithValue("@SISTEMA", sistema)
                command.Parameters.AddWithValue("@MENU", menu)
                command.Parameters.AddWithValue("@MODULO", modulo)
                Return command.ExecuteScalar()
            End Using
        End Using

    End Function
    ''' <summary>
    ''' Same pattern, reading IMPRIMIR, the last of the five module flags.
    ''' </summary>
    Function SELECT_SEGURIDAD_MODULOS_IMPRIMIR(ByVal sistema As String, ByVal menu As String, ByVal modulo As String) As Boolean

        Using connection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            connection.Open()
            Using command As New SqlClient.SqlCommand("SELECT IMPRIMIR FROM SEGURIDAD_MODULOS WHERE SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", connection)
                command.Parameters.AddWithValue("@SISTEMA", sistema)
                command.Parameters.AddWithValue("@MENU", menu)
                command.Parameters.AddWithValue("@MODULO", modulo)
                Return command.ExecuteScalar()
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Makes two round trips, each on its own connection: EXISTE_SEGURIDAD_PERMISOS counts rows for
    ''' the key, and INGRESO is read only when that count is above zero. E.g. a key with no row
    ''' returns False at the Else without running the second query; a row whose INGRESO is 1 returns
    ''' True.
    ''' </summary>
    Function SELECT_SEGURIDAD_PERMISOS_INGRESO(ByVal grupo As String, ByVal sistema As String, ByVal menu As String, ByVal modulo As String) As Boolean

        If EXISTE_SEGURIDAD_PERMISOS(grupo, sistema, menu, modulo) Then
            Using connection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                connection.Open()
                Using command As New SqlClient.SqlCommand("SELECT INGRESO FROM SEGURIDAD_PERMISOS WHERE GRUPO = @GRUPO AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", connection)
                    command.Parameters.AddWithValue("@GRUPO", grupo)
                    command.Parameters.AddWithValue("@SISTEMA", sistema)
                    command.Parameters.AddWithValue("@MENU", menu)
                    command.Parameters.AddWithValue("@MODULO", modulo)
                    ' The flag comes back as Object and is converted to Boolean on return; a NULL
                    ' INGRESO throws InvalidCastException rather than reading as False.
                    Return command.ExecuteScalar()
                End Using
            End Using
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Same existence-then-read sequence as SELECT_SEGURIDAD_PERMISOS_INGRESO, for the AGREGAR flag
    ''' of the group's row.
    ''' </summary>
    Function SELECT_SEGURIDAD_PERMISOS_AGREGAR(ByVal grupo As String, ByVal sistema As String, ByVal menu As String, ByVal modulo As String) As Boolean

        If EXISTE_SEGURIDAD_PERMISOS(grupo, sistema, menu, modulo) Then
            Using connection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                connection.Open()
                Using command As New SqlClient.SqlCommand("SELECT AGREGAR FROM SEGURIDAD_PERMISOS WHERE GRUPO = @GRUPO AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", connection)
                    command.Parameters.AddWithValue("@GRUPO", grupo)
                    command.Parameters.AddWithValue("@SISTEMA", sistema)
                    command.Parameters.AddWithValue("@MENU", menu)
                    command.Parameters.AddWithValue("@MODULO", modulo)
                    Return command.ExecuteScalar()
                End Using
            End Using
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Same sequence for MODIFICAR; the answer is per group, so a user in several groups needs one
    ''' call per group.
    ''' </summary>
    Function SELECT_SEGURIDAD_PERMISOS_MODIFICAR(ByVal grupo As String, ByVal sistema As String, ByVal menu As String, ByVal modulo As String) As Boolean

        If EXISTE_SEGURIDAD_PERMISOS(grupo, sistema, menu, modulo) Then
            Using connection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                connection.Open()
                Using command As New SqlClient.SqlCommand("SELECT MODIFICAR FROM SEGURIDAD_PERMISOS WHERE GRUPO = @GRUPO AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", connection)
                    command.Parameters.AddWithValue("@GRUPO", grupo)
                    command.Parameters.AddWithValue("@SISTEMA", sistema)
                    command.Parameters.AddWithValue("@MENU", menu)
                    command.Parameters.AddWithValue("@MODULO", modulo)
                    Return command.ExecuteScalar()
                End Using
            End Using
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Same sequence for BORRAR; a group with no row for the key is denied (False) rather than
    ''' failing.
    ''' </summary>
    Function SELECT_SEGURIDAD_PERMISOS_BORRAR(ByVal grupo As String, ByVal sistema As String, ByVal menu As String, ByVal modulo As String) As Boolean

        If EXISTE_SEGURIDAD_PERMISOS(grupo, sistema, menu, modulo) Then
            Using connection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                connection.Open()
                Using command As New SqlClient.SqlCommand("SELECT BORRAR FROM SEGURIDAD_PERMISOS WHERE GRUPO = @GRUPO AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", connection)
                    command.Parameters.AddWithValue("@GRUPO", grupo)
                    command.Parameters.AddWithValue("@SISTEMA", sistema)
                    command.Parameters.AddWithValue("@MENU", menu)
                    command.Parameters.AddWithValue("@MODULO", modulo)
                    Return command.ExecuteScalar()
                End Using
            End Using
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Same sequence for IMPRIMIR, the last of the five permission flags.
    ''' </summary>
    Function SELECT_SEGURIDAD_PERMISOS_IMPRIMIR(ByVal grupo As String, ByVal sistema As String, ByVal menu As String, ByVal modulo As String) As Boolean

        If EXISTE_SEGURIDAD_PERMISOS(grupo, sistema, menu, modulo) Then
            Using connection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                connection.Open()
                Using command As New SqlClient.SqlCommand("SELECT IMPRIMIR FROM SEGURIDAD_PERMISOS WHERE GRUPO = @GRUPO AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", connection)
                    command.Parameters.AddWithValue("@GRUPO", grupo)
                    command.Parameters.AddWithValue("@SISTEMA", sistema)
                    command.Parameters.AddWithValue("@MENU", menu)
                    command.Parameters.AddWithValue("@MODULO", modulo)
                    Return command.ExecuteScalar()
                End Using
            End Using
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Fetches the stored text through PasswordEncriptada, encrypts the typed password with
    ''' EncriptaDES, passing KeyDES for both key arguments, and returns True only when the two
    ''' strings are equal. The stored side is never decrypted, so it must have been produced by the
    ''' same EncriptaDES call with the same KeyDES.
    ''' </summary>
    Function UsuarioValido(ByVal Usuario As String, ByVal PasswordIngresada As String) As Boolean

        Dim PasswordSoftland As String = PasswordEncriptada(Usuario)

        If EncriptaDES(PasswordIngresada, KeyDES, KeyDES) = PasswordSoftland Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Returns the password column of the first row matching the user, as text. No match returns
    ''' "", and a NULL column also gives "", because DBNull.ToString returns an empty string. Read
    ''' is called once, so with duplicate user rows only the first returned row counts.
    ''' </summary>
    Function PasswordEncriptada(ByVal Usuario As String) As String

        Using connection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            connection.Open()
            Using command As New SqlClient.SqlCommand("SELECT * FROM SEGURIDAD_USUARIOS WHERE USUARIO = @USUARIO", connection)
                command.Parameters.AddWithValue("@USUARIO", Usuario)
                Dim reader = command.ExecuteReader()
                If reader.Read() Then
                    Return reader("password").ToString
                Else
                    Return ""
                End If

            End Using
        End Using

    End Function


End Module
