' Stand-in for the driver of the HARDKey, the USB licence key (a device). No key can be
' plugged in here: every connection attempt fails with HARDKEY_MENSAJE_ERROR and nothing is
' read from a key. It makes no licence and lets no licence check pass.

''' <summary>
''' Connection to the key, local, on the LAN or at an address. The driver has no key to reach.
''' </summary>
Public Module mHARDKEY

    Friend Const SIN_HARDKEY As String = "No se encontró ninguna HARDKey conectada."

    ''' <summary>
    ''' The error text of the last operation that failed.
    ''' </summary>
    Public HARDKEY_MENSAJE_ERROR As String = ""

    ''' <summary>
    ''' The memory last read from the key; empty, since no key has been read.
    ''' </summary>
    Public HARDKeyBuffer As String = ""

    Public Function HARDKEYConectarLOCALOK(ByVal aplicacion As Integer) As Boolean
        HARDKEY_MENSAJE_ERROR = SIN_HARDKEY
        Return False
    End Function

    Public Function HARDKEYConectarHLANOK(ByVal aplicacion As Integer) As Boolean
        HARDKEY_MENSAJE_ERROR = SIN_HARDKEY
        Return False
    End Function

    Public Function HARDKEYConectarIPOK(ByVal aplicacion As Integer, ByVal ip As String) As Boolean
        HARDKEY_MENSAJE_ERROR = SIN_HARDKEY & " (" & ip & ")"
        Return False
    End Function

    ''' <summary>
    ''' Closes the connection; with no key there is none open.
    ''' </summary>
    Public Sub HARDKeyFinConexion(ByVal aplicacion As Integer)
    End Sub

End Module
