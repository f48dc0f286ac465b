' Stand-in for the driver of the HARDKey, the USB licence key (a device). No key is connected:
' reads fail with the "no value" results the callers test for (Int32.MinValue, Date.MinValue)
' and the error text in mHARDKEY.HARDKEY_MENSAJE_ERROR. It makes no licence.

''' <summary>
''' Reads of the key's serial number, licences and dates.
''' </summary>
Public Class oHARDKEY

    Public Shared Function VerificarConexionHARDKey() As Boolean
        HARDKEY_MENSAJE_ERROR = SIN_HARDKEY
        Return False
    End Function

    Public Shared Function LeerNumeSerieHARDKey() As String
        HARDKEY_MENSAJE_ERROR = SIN_HARDKEY
        Return ""
    End Function

    Public Shared Function LeerLicenciasLanHARDKey() As Integer
        HARDKEY_MENSAJE_ERROR = SIN_HARDKEY
        Return Int32.MinValue
    End Function

    Public Shared Function FechaVencimientoLicenciaUsoHARDKey() As Date
        HARDKEY_MENSAJE_ERROR = SIN_HARDKEY
        Return Date.MinValue
    End Function

    Public Shared Function LeeFechaRTCHARDKey() As Date
        HARDKEY_MENSAJE_ERROR = SIN_HARDKEY
        Return Date.MinValue
    End Function

    ''' <summary>
    ''' Writing the licence number needs a key; with none it fails and returns False.
    ''' </summary>
    Public Shared Function CambiarNumeroLicenciaUsoHARDKey(ByVal numero As String) As Boolean
        HARDKEY_MENSAJE_ERROR = SIN_HARDKEY
        Return False
    End Function

    Public Shared Sub FinConexionHARDKey(ByVal aplicacion As Integer)
        HARDKeyFinConexion(aplicacion)
    End Sub

End Class
