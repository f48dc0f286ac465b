''' <summary>
''' COL(i) returns the Valor of item i in ColeccionColumnas, a 1-based Collection whose items are
''' cast to ClassColumnaReporte.
''' </summary>
Public Module mReportesXML
    Public Enum TipoAlineado
        Izquierda = 1
        Derecha = 2
        Centrar = 3
    End Enum

    Public ColeccionColumnas As Collection

    Public Function COL(ByVal i As Integer)
        Return CType(ColeccionColumnas(i), ClassColumnaReporte).Valor
    End Function


End Module
