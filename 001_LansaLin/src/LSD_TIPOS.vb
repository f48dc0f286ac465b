''' <summary>
''' SICOSS class of a concept (CONCEPTOS.TIPO_SICOSS) for the Libro de Sueldos Digital. The
''' thirteenth-salary concepts of vocational-training scholarship holders take the first code after
''' the rows of TIPOS_CONCEPTO_SICOSS (0 to 31); the LSD file lists them with amount 0.
''' </summary>
Public Enum TiposSicossCONCEPTOS
    DECIMO_TERCER_SUAC_BECARIOFP = 32
End Enum

''' <summary>
''' SICOSS contract modality of a legajo (LEGAJOS.SICOSS_CODIGO_CONTRATACION) as the LSD file
''' treats it: vocational-training scholarship holders (becarios).
''' </summary>
Public Enum LSD_TIPOS_CONTRATACIONES
    BecarioFP = 100
End Enum
