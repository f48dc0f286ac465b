''' <summary>
''' Constants the program's screens share.
''' </summary>
Public Module Module1

    ''' <summary>
    ''' Amounts with thousands separators and two decimals, in the culture's own separators, so
    ''' that Decimal.TryParse reads back what Format wrote.
    ''' </summary>
    Public Const CONST_FORMATO_DOS_DECIMALES As String = "#,###,##0.00"

End Module
