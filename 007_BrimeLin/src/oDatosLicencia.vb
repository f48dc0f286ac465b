''' <summary>
''' Holds shared licence settings: the names of three control types (hardware key, constant,
''' fingerprint), an expiry string, a changeable expiry date and the active control type, which
''' starts as fingerprint.
''' </summary>
Public Class oDatosLicencia
    Public Const TIPO_HARDKEY As String = "HARDKEY"

    Public Const CONST_HARDKEY_MODULO_SM As Integer = 27
    Public Shared FECHA_VENCE_LICENCIA_VARIABLE As Date
    Public Const TIPO_CONSTANTE = "CONSTANTE"
    Public Shared CONST_FECHA_VENCE_CONSTANTE As String = "2050/08"
    Public Shared TIPO_CONTOL_LICENCIA As String = "FINGERPRINT"
    Public Const TIPO_FINGERPRINT = "FINGERPRINT"

End Class
