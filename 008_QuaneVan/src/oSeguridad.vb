' Handles sign-in and per-operation permission checks for the application through SQL Server
' queries and modal forms. Login shows the login form repeatedly until a user name and password
' pass mSeguridad.UsuarioValido or the form is cancelled, and stores the accepted name in the
' shared USUARIO field. The five permission functions share one query shape and differ only in
' which flag column of SEGURIDAD_PERMISOS must equal 1. Each permission check opens its own
' connection and shows a warning box itself when it returns False.
Imports System.Data.SqlClient
Imports BrimeLin.Module1
Public Class oSeguridad
    ''' <summary>
    ''' Set by Login to the name that passed validation; it is shared, so every part of the program
    ''' sees the same value after sign-in.
    ''' </summary>
    Public Shared USUARIO As String

#Region "IMPLEMENTACION DEL LOGON"
    ''' <summary>
    ''' Returns True once a valid name and password are entered, or False if the user cancels the
    ''' login form; database or form errors are rethrown to the caller.
    ''' </summary>
    Public Shared Function Login() As Boolean
        Dim Ok As Boolean = False

        ' Each failed attempt goes around again, so the user may retry without limit until success
        ' or cancel.
        While Ok = False
            ' A new form is built for every attempt, so the user list below is reloaded from the
            ' database each time.
            Dim f As New frmLogin
            Try
                Using myConn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    myConn.Open()
                    ' Fills the user-name list with the usuario column of every row in
                    ' SEGURIDAD_USUARIOS, in the order the reader returns them.
                    Using myComm As New SqlCommand("SELECT * FROM SEGURIDAD_USUARIOS", myConn)
                        Dim MiReader As SqlDataReader = myComm.ExecuteReader
                        While MiReader.Read
                            f.txtUsuario.Items.Add(MiReader("usuario").ToString)
                        End While
                    End Using
                End Using

                Call f.ShowDialog()

                ' Cancelado is read only after ShowDialog returns, so the form must set it before
                ' closing.
                If f.Cancelado = False Then
                    ' Validates the text typed or picked in the user box together with the
                    ' password; only a True result records the user.
                    If mSeguridad.UsuarioValido(f.txtUsuario.Text, f.txtPassword.Text) Then
                        USUARIO = f.txtUsuario.Text
                        Ok = True
                    Else
                        MessageBox.Show("Nombre de usuario y/o contraseña no válidos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Ok = False
                    End If
                Else
                    ' The cancel path disposes the form here because Exit While skips the cleanup
                    ' at the end of the loop body.
                    f.Dispose()
                    Exit While
                End If

            Catch ex As Exception
                Throw ex
            End Try
            ' Reached after a success or a failed attempt; on success the loop condition then ends
            ' the loop.
            f.Dispose()
            f = Nothing
        End While

        Return Ok
    End Function
#End Region

    ''' <summary>
    ''' Shows the user-maintenance form modally and disposes it once it closes.
    ''' </summary>
    Public Shared Sub AbmUsuarios()
        Dim f As New frmABMUsuarios
        Call f.ShowDialog()
        Call f.Dispose()
    End Sub

    ''' <summary>
    ''' Returns True when the user may enter the given sistema/menu/modulo, and shows a message box
    ''' itself when the answer is False.
    ''' </summary>
    Public Shared Function SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO(usuario As String, sistema As String, menu As String, modulo As String) As Boolean

        Using myConn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            myConn.Open()
            ' Counts permission rows for the screen whose group contains the user, so any one
            ' granting group is enough: a user in G1 (INGRESO = 0) and G2 (INGRESO = 1) gets a
            ' count of 1 and is allowed.
            Using myComm As New SqlCommand("SELECT COUNT(*) FROM SEGURIDAD_PERMISOS WHERE INGRESO = 1 AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO AND EXISTS (SELECT * FROM SEGURIDAD_USUARIOS_GRUPOS WHERE GRUPO = SEGURIDAD_PERMISOS.GRUPO AND USUARIO = @USUARIO)", myConn)
                Call myComm.Parameters.AddWithValue("@USUARIO", usuario)
                Call myComm.Parameters.AddWithValue("@SISTEMA", sistema)
                Call myComm.Parameters.AddWithValue("@MENU", menu)
                Call myComm.Parameters.AddWithValue("@MODULO", modulo)
                ' ExecuteScalar returns the single COUNT(*) value; zero matching rows, including a
                ' user with no groups, gives False.
                If CInt(myComm.ExecuteScalar) > 0 Then
                    SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO = True
                Else
                    SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO = False
                End If
            End Using
        End Using

        ' The refusal message is shown here, so callers only need to act on the returned value.
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_INGRESO = False Then
            MessageBox.Show("No tiene permisos para realizar esta operación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Function

    ''' <summary>
    ''' Same check as the entry check but on the AGREGAR flag, for permission to add records.
    ''' </summary>
    Public Shared Function SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR(usuario As String, sistema As String, menu As String, modulo As String) As Boolean

        Using myConn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            myConn.Open()
            Using myComm As New SqlCommand("SELECT COUNT(*) FROM SEGURIDAD_PERMISOS WHERE AGREGAR = 1 AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO AND EXISTS (SELECT * FROM SEGURIDAD_USUARIOS_GRUPOS WHERE GRUPO = SEGURIDAD_PERMISOS.GRUPO AND USUARIO = @USUARIO)", myConn)
                Call myComm.Parameters.AddWithValue("@USUARIO", usuario)
                Call myComm.Parameters.AddWithValue("@SISTEMA", sistema)
                Call myComm.Parameters.AddWithValue("@MENU", menu)
                Call myComm.Parameters.AddWithValue("@MODULO", modulo)
                If CInt(myComm.ExecuteScalar) > 0 Then
                    SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR = True
                Else
                    SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR = False
                End If
            End Using
        End Using

        If SELECT_SEGURIDAD_PERMISOS_USUARIO_AGREGAR = False Then
            MessageBox.Show("No tiene permisos para realizar esta operación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Function

    ''' <summary>
    ''' Same check on the MODIFICAR flag, for permission to edit records.
    ''' </summary>
    Public Shared Function SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR(usuario As String, sistema As String, menu As String, modulo As String) As Boolean

        Using myConn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            myConn.Open()
            Using myComm As New SqlCommand("SELECT COUNT(*) FROM SEGURIDAD_PERMISOS WHERE MODIFICAR = 1 AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO AND EXISTS (SELECT * FROM SEGURIDAD_USUARIOS_GRUPOS WHERE GRUPO = SEGURIDAD_PERMISOS.GRUPO AND USUARIO = @USUARIO)", myConn)
                Call myComm.Parameters.AddWithValue("@USUARIO", usuario)
                Call myComm.Parameters.AddWithValue("@SISTEMA", sistema)
                Call myComm.Parameters.AddWithValue("@MENU", menu)
                Call myComm.Parameters.AddWithValue("@MODULO", modulo)
                If CInt(myComm.ExecuteScalar) > 0 Then
                    SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR = True
                Else
                    SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR = False
                End If
            End Using
        End Using

        If SELECT_SEGURIDAD_PERMISOS_USUARIO_MODIFICAR = False Then
            MessageBox.Show("No tiene permisos para realizar esta operación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Function

    ''' <summary>
    ''' Same check on the BORRAR flag, for permission to delete records.
    ''' </summary>
    Public Shared Function SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR(usuario As String, sistema As String, menu As String, modulo As String) As Boolean

        Using myConn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            myConn.Open()
            Using myComm As New SqlCommand("SELECT COUNT(*) FROM SEGURIDAD_PERMISOS WHERE BORRAR = 1 AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO AND EXISTS (SELECT * FROM SEGURIDAD_USUARIOS_GRUPOS WHERE GRUPO = SEGURIDAD_PERMISOS.GRUPO AND USUARIO = @USUARIO)", myConn)
                Call myComm.Parameters.AddWithValue("@USUARIO", usuario)
                Call myComm.Parameters.AddWithValue("@SISTEMA", sistema)
                Call myComm.Parameters.AddWithValue("@MENU", menu)
                Call myComm.Parameters.AddWithValue("@MODULO", modulo)
                If CInt(myComm.ExecuteScalar) > 0 Then
                    SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR = True
                Else
                    SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR = False
                End If
            End Using
        End Using

        If SELECT_SEGURIDAD_PERMISOS_USUARIO_BORRAR = False Then
            MessageBox.Show("No tiene permisos para realizar esta operación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Function

    ''' <summary>
    ''' Same check on the IMPRIMIR flag, for permission to print.
    ''' </summary>
    Public Shared Function SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR(usuario As String, sistema As String, menu As String, modulo As String) As Boolean

        Using myConn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            myConn.Open()
            Using myComm As New SqlCommand("SELECT COUNT(*) FROM SEGURIDAD_PERMISOS WHERE IMPRIMIR = 1 AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO AND EXISTS (SELECT * FROM SEGURIDAD_USUARIOS_GRUPOS WHERE GRUPO = SEGURIDAD_PERMISOS.GRUPO AND USUARIO = @USUARIO)", myConn)
                Call myComm.Parameters.AddWithValue("@USUARIO", usuario)
                Call myComm.Parameters.AddWithValue("@SISTEMA", sistema)
                Call myComm.Parameters.AddWithValue("@MENU", menu)
                Call myComm.Parameters.AddWithValue("@MODULO", modulo)
                If CInt(myComm.ExecuteScalar) > 0 Then
                    SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR = True
                Else
                    SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR = False
                End If
            End Using
        End Using

        ' As in the other checks, a denied user sees the same information message before False is
        ' returned.
        If SELECT_SEGURIDAD_PERMISOS_USUARIO_IMPRIMIR = False Then
            MessageBox.Show("No tiene permisos para realizar esta operación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Function
End Class
