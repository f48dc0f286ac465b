''' <summary>
''' Pairs a Concepto text, empty by default, with an Importe amount, zero by default.
''' </summary>
Public Class ClassOtrasRetenciones
    Public Concepto As String = ""
    Public Importe As Decimal = 0.0

End Class
