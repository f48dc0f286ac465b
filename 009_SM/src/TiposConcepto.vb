''' <summary>
''' Codes of CONCEPTOS.TIPO (and LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO) as the receipt queries use
''' them: 1 remunerative, 2 deduction, 3 SAC, 4 and 5 non-remunerative (5 the rounding), 6 family
''' allowance, 7 withholding, 8 employer contribution, 9 SAC provision. Each enum below is the set of
''' names one group of screens uses for them.
''' </summary>
Public Enum TipoConcepto
    Remuneracion = 1
    Deduccion = 2
    RemuneracionDeducciones = 3
    NoRemunerativo = 4
    Noremunerativo4 = 4
    Redondeo = 5
    DeduccionyNoRemunerativo = 6
    DescuentoAFIPFontanado = 7
End Enum

''' <summary>
''' The codes of CONCEPTOS.TIPO that the 1146 upgrade classifies into TIPO_CONCEPTO_TC; Automovil,
''' Puestos, FALTAS and Adelanto are the municipal types that follow the eleven of oCONCEPTOS.
''' </summary>
Public Enum TIPOS_CONCEPTO
    Remunerativo = 1
    Deduccion = 2
    NoRemunerativo = 4
    Automovil = 12
    Puestos = 13
    FALTAS = 14
    Adelanto = 15
End Enum

''' <summary>
''' CONCEPTOS.TIPO as the monthly general totals pivot it into columns.
''' </summary>
Public Enum enumTIPO_CONCEPTO
    REMUNERATIVOS_CANTIDAD = 1
    DESCUENTOS = 2
    SAC = 3
    NO_REMUNERATIVOS = 4
    NO_REMUNERATIVOS_CANTIDAD = 5
    ASIGNACIONES_FAMILIARES = 6
    RETENCIONES = 7
    CONTRIBUCIONES = 8
    PROVISION_SAC = 9
End Enum

''' <summary>
''' ANIO_ACTIVADO when no period is active.
''' </summary>
Public Enum PERIODO
    NINGUNO = 0
End Enum

Namespace Datos

    Public Module Modulos

        ''' <summary>
        ''' CONCEPTOS.TIPO as the totals of a range of periods add them up.
        ''' </summary>
        Public Enum enumTipoConcepto
            TOTAL_HABERES_REMUNERATIVOS = 1
            TOTAL_DESCUENTOS = 2
            TOTAL_SAC = 3
            TOTAL_NO_REMUNERATIVOS_1 = 4
            TOTAL_NO_REMUNERATIVOS_2 = 5
            TOTAL_ASIGNACION_FAMILIAR = 6
            TOTAL_RETENCIONES = 7
            TOTAL_CONTRIBUCIONES = 8
            TOTAL_PROVISION_SAC = 9
        End Enum

    End Module

End Namespace
