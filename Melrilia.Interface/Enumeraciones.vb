''' <summary>
''' Enumerations shared between the payroll program and its libraries.
''' </summary>
Public Module Enumeraciones

    ''' <summary>
    ''' Kind of a bank payment list (LIQUIDACIONES_CR_MACRO1.TIPO_PAGO). The normal payroll list is the
    ''' code that TiposPagoSueldoENUM.Macro stores, 0.
    ''' </summary>
    Public Enum SICOSS_FORMAS_PAGO
        PLANILLA_NORMAL = 0
    End Enum

End Module
