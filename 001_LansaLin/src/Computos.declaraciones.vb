''' <summary>
''' Holds process-wide shared state: a path string, a calculation-failure flag with its message
''' (starting as False and empty) and a single shared DataTable.
''' </summary>
Public Module M_MODULE1
    Public PATH_GANANCIAS As String
    '-------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------
    Public FALLA_CALCULO As Boolean = False
    Public FALLA_MENSAJE As String = ""
    '-------------------------------------------------------------------------------
    Public dtConceptos As New DataTable
End Module
