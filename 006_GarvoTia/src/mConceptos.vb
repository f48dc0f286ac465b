Public Module mConceptos
    ''' <summary>
    ''' The concepts a report formula can read, keyed by concept code. oCompiladorReportes fills it
    ''' before the report runs and sets it to Nothing afterwards.
    ''' </summary>
    Public ColeccionConceptosReportes As Collection
End Module
