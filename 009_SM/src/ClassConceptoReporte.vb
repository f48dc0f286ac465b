''' <summary>
''' A concept (CONCEPTOS.CODIGO) in the collection the report compiler keeps for the report being
''' run (oCompiladorReportes.InstanciarColeccionConceptosReportes), keyed by its code.
''' </summary>
Public Class ClassConceptoReporte
    Public ReadOnly Codigo As Integer

    Public Sub New(ByVal pCodigo As Integer)
        Codigo = pCodigo
    End Sub
End Class
