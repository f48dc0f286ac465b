''' <summary>
''' Older classification of concepts for the municipal export, as VERSION1146 writes it into
''' CONCEPTOS.TIPO_CONCEPTO_TC.
''' </summary>
Public Class TIPOS_CONCEPTO_TC

    Public Enum CONDICION
        CONCEPTO = 1
        AUTOMOVIL = 2
        PUESTOS = 3
        NO_GENERA_RECIBO = 4
        ADELANTOS = 5
        SUELDO_BASICO = 6
        HORA_EXTRA_50 = 7
        HORA_EXTRA_100 = 8
        ASIGNACIONES_FAMILIARES = 9
        USO_AUTOMOVIL = 10
        CELULAR = 11
        GUARDERIA = 12
        CONASA = 13
        ANTIGUEDAD = 14
        COMISION = 15
        COMISION_ADICIONAL = 16
    End Enum

End Class
