''' <summary>
''' One parameter of a report template (cInformeXML.Parametros, keyed by its Leyenda). Nombre_campo
''' is the LIQUIDACIONES_RECIBOS column it filters (ANIO, MES, LIQUIDACION, LEGAJO, CODIGO_AREA,
''' CODIGO_CATEGORIA, CODIGO_SITUACION) or PERIODO; Tipo is "NUMERO" or "TEXTO". Valor is what the
''' user typed, ValorExtendido its description; an empty Valor does not filter.
''' </summary>
Public Class cParametroInformeXML
    Public Nombre_campo As String = ""
    Public Leyenda As String = ""
    Public Tipo As String = ""
    Public Obligatorio As Boolean = False
    Public Valor As String = ""
    Public ValorExtendido As String = ""
End Class
