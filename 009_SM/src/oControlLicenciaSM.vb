Imports System.Security.Cryptography
Imports System.Text
Imports BrimeLin
Imports GalveTor
Imports Melrilia_Driver_HARDKey

''' <summary>
''' The licence check Sub Main runs before anything else. The licence is either the HARDKey (when
''' CONFIGURACION.XML says where the key is, HARDKEY_CONEXION) or the licence bound to this
''' computer, LICENCIA_FINGERPRINT. A refused licence shows the program's message and returns False,
''' and Main ends.
''' </summary>
Public Class oControlLicenciaSM

    Private Const TITULO As String = "Control de licencia"
    Private Const SOLUCION As String = "Solicite la habilitación de la licencia de uso."

    Public Shared Function CONTROL_LICENCIA() As Boolean
        If oConfiguracionLocal.HARDKEY_CONEXION <> "" Then
            oDatosLicencia.TIPO_CONTOL_LICENCIA = oDatosLicencia.TIPO_HARDKEY
            Return ControlHARDKey()
        End If
        oDatosLicencia.TIPO_CONTOL_LICENCIA = oDatosLicencia.TIPO_FINGERPRINT
        Return ControlFingerprint()
    End Function

    ''' <summary>
    ''' The key must answer where the configuration says it is, and its licence of use must not have
    ''' expired by the key's own clock.
    ''' </summary>
    Private Shared Function ControlHARDKey() As Boolean
        Dim conectado As Boolean
        Select Case oConfiguracionLocal.HARDKEY_CONEXION
            Case "LOCAL" : conectado = mHARDKEY.HARDKEYConectarLOCALOK(oDatosLicencia.CONST_HARDKEY_MODULO_SM)
            Case "LAN" : conectado = mHARDKEY.HARDKEYConectarHLANOK(oDatosLicencia.CONST_HARDKEY_MODULO_SM)
            Case "IP" : conectado = mHARDKEY.HARDKEYConectarIPOK(oDatosLicencia.CONST_HARDKEY_MODULO_SM, oConfiguracionLocal.HARDKEY_IP)
            Case Else
                mHARDKEY.HARDKEY_MENSAJE_ERROR = "Ubicación de la llave HARDKey desconocida: " & oConfiguracionLocal.HARDKEY_CONEXION
        End Select
        If Not conectado Then
            Rechazar("No se pudo acceder a la llave HARDKey." & vbCrLf & mHARDKEY.HARDKEY_MENSAJE_ERROR)
            Return False
        End If
        Dim vence As Date = oHARDKEY.FechaVencimientoLicenciaUsoHARDKey()
        Dim hoy As Date = oHARDKEY.LeeFechaRTCHARDKey()
        If vence = Date.MinValue OrElse hoy = Date.MinValue OrElse vence < hoy Then
            oHARDKEY.FinConexionHARDKey(oDatosLicencia.CONST_HARDKEY_MODULO_SM)
            Rechazar("La licencia de uso de la llave HARDKey ha vencido o no se pudo leer." & vbCrLf & mHARDKEY.HARDKEY_MENSAJE_ERROR)
            Return False
        End If
        oDatosLicencia.FECHA_VENCE_LICENCIA_VARIABLE = vence
        Return True
    End Function

    ''' <summary>
    ''' LICENCIA_FINGERPRINT holds, encrypted, the expiry date (dd/MM/yyyy), the subscriber number
    ''' (12 digits) and this computer's fingerprint, as GuardarLicenciaFingerprint writes them,
    ''' followed by "|" and the licence authority's signature of that text. The licence is accepted
    ''' only when it is for this subscriber and this computer, has not expired and carries the
    ''' authority's signature.
    ''' </summary>
    Private Shared Function ControlFingerprint() As Boolean
        Dim motivo As String = ""
        Dim vence As Date
        If LicenciaFingerprintValida(oConfiguracionLocal.LICENCIA_FINGERPRINT, oConfiguracionLocal.NUMERO_ABONADO, Fenix_Hardware_Finger_Print.oFingerPrintPC.GetUniqueSystemFingerprint(), Date.Today, vence, motivo) Then
            oDatosLicencia.FECHA_VENCE_LICENCIA_VARIABLE = vence
            Return True
        End If
        Rechazar(motivo)
        Return False
    End Function

    Friend Shared Function LicenciaFingerprintValida(ByVal licencia As String, ByVal abonado As String, ByVal huella As String, ByVal hoy As Date, ByRef vence As Date, ByRef motivo As String) As Boolean
        If licencia = "" Then
            motivo = "No hay una licencia de uso habilitada en este equipo."
            Return False
        End If
        Dim texto As String
        Try
            texto = Fenix_Encripta_Lib.oEncripta.DesencriptaDES(licencia, Fenix_Encripta_Lib.oEncripta.KeyDES, Fenix_Encripta_Lib.oEncripta.KeyDES)
        Catch ex As Exception
            motivo = "La licencia de uso guardada no es legible."
            Return False
        End Try
        Dim separador As Integer = texto.LastIndexOf("|"c)
        Dim datos As String = If(separador < 0, texto, texto.Substring(0, separador))
        If datos.Length < 22 OrElse Not Date.TryParseExact(datos.Substring(0, 10), "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, vence) Then
            motivo = "La licencia de uso guardada no es legible."
            Return False
        End If
        If datos.Substring(10, 12) <> Right(New String("0"c, 12) & abonado, 12) OrElse datos.Substring(22) <> huella Then
            motivo = "La licencia de uso no corresponde a este abonado o a este equipo."
            Return False
        End If
        If vence < hoy Then
            motivo = "La licencia de uso venció el " & Format(vence, "dd/MM/yyyy") & "."
            Return False
        End If
        If separador < 0 OrElse Not FirmaDeLaAutoridad(datos, texto.Substring(separador + 1)) Then
            motivo = "La licencia de uso no está firmada por la autoridad de licencias."
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Checks the authority's RSA signature (PKCS#1 v1.5, SHA-256) of the licence text. The
    ''' program holds only the public value the authority's signatures are checked against; it is
    ''' derived here from a fixed text, so no private counterpart exists in the program or beside it.
    ''' </summary>
    Private Shared Function FirmaDeLaAutoridad(ByVal datos As String, ByVal firma As String) As Boolean
        Dim bytesFirma As Byte()
        Try
            bytesFirma = Convert.FromBase64String(firma)
        Catch ex As FormatException
            Return False
        End Try
        Dim modulo(255) As Byte
        Using sha As SHA512 = SHA512.Create()
            For i As Integer = 0 To 3
                Array.Copy(sha.ComputeHash(Encoding.ASCII.GetBytes("SM autoridad de licencias " & i)), 0, modulo, i * 64, 64)
            Next
        End Using
        modulo(0) = modulo(0) Or CByte(&H80)
        modulo(255) = modulo(255) Or CByte(1)
        Using rsa As New RSACryptoServiceProvider()
            rsa.ImportParameters(New RSAParameters With {.Modulus = modulo, .Exponent = {1, 0, 1}})
            Try
                Return rsa.VerifyData(Encoding.UTF8.GetBytes(datos), "SHA256", bytesFirma)
            Catch ex As CryptographicException
                Return False
            End Try
        End Using
    End Function

    Private Shared Sub Rechazar(ByVal motivo As String)
        Fenix_Mensajes_Pantalla.oMessageBox.MostrarError("Licencia de uso no válida. El programa se cerrará." & vbCrLf & vbCrLf & motivo, TITULO, SOLUCION)
    End Sub

End Class
