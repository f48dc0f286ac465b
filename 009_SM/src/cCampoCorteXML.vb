''' <summary>
''' One control break of a report template: the receipts are sorted and grouped by campo (a
''' LIQUIDACIONES_RECIBOS column); when Imprimir_titulo is set each group opens with the value of
''' the formula leyenda, evaluated for the group's first receipt. Groups with totalled columns
''' close with their subtotals.
''' </summary>
Public Class cCampoCorteXML
    Public campo As String = ""
    Public leyenda As String = ""
    Public Imprimir_titulo As Boolean = False
End Class
