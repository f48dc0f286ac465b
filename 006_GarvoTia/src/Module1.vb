''' <summary>
''' Two project-wide fields: FALLA_CALCULO, starting False, and the String FALLA_MENSAJE.
''' </summary>
Public Module Module1
    Public FALLA_CALCULO As Boolean = False
    Public FALLA_MENSAJE As String = ""
End Module
