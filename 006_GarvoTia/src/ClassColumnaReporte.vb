''' <summary>
''' Base of the report columns that oCompiladorReportes generates at run time, one class per column
''' (Columna1, Columna2, …) whose Valor evaluates the column's formula. COL(i) reads column i.
''' </summary>
Public MustInherit Class ClassColumnaReporte

    ''' <summary>
    ''' True while Valor is being evaluated, so a formula that reaches its own column through
    ''' COL is caught as a circular reference instead of recursing.
    ''' </summary>
    Protected bref_valor As Boolean = False

    Public MustOverride Function Valor() As Object

End Class
