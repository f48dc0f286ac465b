''' <summary>
''' The codes of CONCEPTOS.TIPO (BrimeLin.oCONCEPTOS.TIPO_*) under the names each group of screens
''' uses for them.
''' </summary>
Public Enum TipoConcepto
    Remuneracion = oCONCEPTOS.TIPO_REMUNERATIVO
    Deduccion = oCONCEPTOS.TIPO_DESCUENTO
    RemuneracionDeducciones = oCONCEPTOS.TIPO_SAC
    NoRemunerativo = oCONCEPTOS.TIPO_NO_REMUNERATIVO
    Noremunerativo4 = oCONCEPTOS.TIPO_NO_REMUNERATIVO
    Redondeo = oCONCEPTOS.TIPO_REDONDEO
    DeduccionyNoRemunerativo = oCONCEPTOS.TIPO_ASIGNACION_FAMILIAR
    DescuentoAFIPFontanado = oCONCEPTOS.TIPO_RETENCION
End Enum

''' <summary>
''' The codes of CONCEPTOS.TIPO that the 1146 upgrade classifies into TIPO_CONCEPTO_TC; Automovil,
''' Puestos, FALTAS and Adelanto are the municipal types that follow the eleven of oCONCEPTOS.
''' </summary>
Public Enum TIPOS_CONCEPTO
    Remunerativo = oCONCEPTOS.TIPO_REMUNERATIVO
    Deduccion = oCONCEPTOS.TIPO_DESCUENTO
    NoRemunerativo = oCONCEPTOS.TIPO_NO_REMUNERATIVO
    Automovil = 12
    Puestos = 13
    FALTAS = 14
    Adelanto = 15
End Enum

''' <summary>
''' CONCEPTOS.TIPO as the monthly general totals pivot it into columns.
''' </summary>
Public Enum enumTIPO_CONCEPTO
    REMUNERATIVOS_CANTIDAD = oCONCEPTOS.TIPO_REMUNERATIVO
    DESCUENTOS = oCONCEPTOS.TIPO_DESCUENTO
    SAC = oCONCEPTOS.TIPO_SAC
    NO_REMUNERATIVOS = oCONCEPTOS.TIPO_NO_REMUNERATIVO
    NO_REMUNERATIVOS_CANTIDAD = oCONCEPTOS.TIPO_REDONDEO
    ASIGNACIONES_FAMILIARES = oCONCEPTOS.TIPO_ASIGNACION_FAMILIAR
    RETENCIONES = oCONCEPTOS.TIPO_RETENCION
    CONTRIBUCIONES = oCONCEPTOS.TIPO_CONTRIBUCION
    PROVISION_SAC = oCONCEPTOS.TIPO_PROVISION_SAC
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
            TOTAL_HABERES_REMUNERATIVOS = oCONCEPTOS.TIPO_REMUNERATIVO
            TOTAL_DESCUENTOS = oCONCEPTOS.TIPO_DESCUENTO
            TOTAL_SAC = oCONCEPTOS.TIPO_SAC
            TOTAL_NO_REMUNERATIVOS_1 = oCONCEPTOS.TIPO_NO_REMUNERATIVO
            TOTAL_NO_REMUNERATIVOS_2 = oCONCEPTOS.TIPO_REDONDEO
            TOTAL_ASIGNACION_FAMILIAR = oCONCEPTOS.TIPO_ASIGNACION_FAMILIAR
            TOTAL_RETENCIONES = oCONCEPTOS.TIPO_RETENCION
            TOTAL_CONTRIBUCIONES = oCONCEPTOS.TIPO_CONTRIBUCION
            TOTAL_PROVISION_SAC = oCONCEPTOS.TIPO_PROVISION_SAC
        End Enum

    End Module

End Namespace
