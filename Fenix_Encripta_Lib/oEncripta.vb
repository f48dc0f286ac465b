Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' DES encryption of the settings and passwords the program keeps: the database password in
''' CONFIGURACION.XML, the licence string and the users' passwords in SEGURIDAD_USUARIOS.
''' DES in CBC mode with PKCS7 padding; the key and the IV are the ASCII bytes of the given
''' 8-character strings; the text is taken as UTF-8 and the result is written as Base64.
''' </summary>
Public Class oEncripta

    ''' <summary>
    ''' This library's own key. The callers pass it as both key and IV.
    ''' </summary>
    Public Const KeyDES As String = "Sm#Key26"

    Public Shared Function EncriptaDES(ByVal texto As String, ByVal clave As String, ByVal iv As String) As String
        Using des As DESCryptoServiceProvider = NuevoDES(clave, iv)
            Using encriptador As ICryptoTransform = des.CreateEncryptor()
                Dim datos As Byte() = Encoding.UTF8.GetBytes(texto)
                Return Convert.ToBase64String(encriptador.TransformFinalBlock(datos, 0, datos.Length))
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Inverse of EncriptaDES. Text that is not Base64, or that was encrypted with another key,
    ''' raises FormatException or CryptographicException. An empty text (a setting never stored,
    ''' such as LICENCIA_FINGERPRINT before a licence is granted) gives an empty text.
    ''' </summary>
    Public Shared Function DesencriptaDES(ByVal textoEncriptado As String, ByVal clave As String, ByVal iv As String) As String
        If textoEncriptado = "" Then Return ""
        Using des As DESCryptoServiceProvider = NuevoDES(clave, iv)
            Using desencriptador As ICryptoTransform = des.CreateDecryptor()
                Dim datos As Byte() = Convert.FromBase64String(textoEncriptado)
                Return Encoding.UTF8.GetString(desencriptador.TransformFinalBlock(datos, 0, datos.Length))
            End Using
        End Using
    End Function

    ''' <summary>
    ''' The stored form of a user's password: the form mSeguridad.UsuarioValido compares against,
    ''' EncriptaDES(password, KeyDES, KeyDES).
    ''' </summary>
    Public Shared Function EncriptaPassword(ByVal password As String) As String
        Return EncriptaDES(password, KeyDES, KeyDES)
    End Function

    Private Shared Function NuevoDES(ByVal clave As String, ByVal iv As String) As DESCryptoServiceProvider
        Dim des As New DESCryptoServiceProvider()
        des.Mode = CipherMode.CBC
        des.Padding = PaddingMode.PKCS7
        des.Key = Encoding.ASCII.GetBytes(clave)
        des.IV = Encoding.ASCII.GetBytes(iv)
        Return des
    End Function

End Class

''' <summary>
''' The same API under the name the callers that import Fenix_Encripta_Lib.Module1 use.
''' </summary>
Public Class Module1
    Inherits oEncripta
End Class

Namespace Global.Sylania_Encripta_Lib

    ''' <summary>
    ''' The library's former name: the same API.
    ''' </summary>
    Public Class oEncripta
        Inherits Global.Fenix_Encripta_Lib.oEncripta
    End Class

    ''' <summary>
    ''' The library's former name: the same API.
    ''' </summary>
    Public Class Module1
        Inherits Global.Fenix_Encripta_Lib.oEncripta
    End Class

End Namespace
