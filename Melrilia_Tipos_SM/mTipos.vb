' The types the payroll program and its libraries share: the codes stored in the database's type columns.

Public Module mTipos

    ''' <summary>
    ''' Receipt layout kept in PARAMETROS.FORMATO_RECIBO. Codes 1 to 7 are the rows that
    ''' oTIPOS_FORMATO_RECIBOS.INICIALIZA writes to TIPOS_FORMATO_RECIBO, in that order; 0 is the NULL/unset value
    ''' SELECT_PARAMETROS_FORMATO_RECIBO returns.
    ''' </summary>
    Public Enum TiposFormatoRecibo
        NINGUNO = 0
        hojaA4Vertical = 1
        oficioApaisadoArialNarrow8 = 2
        oficioApaisadoArialNarrow7 = 3
        oficioApaisadoArialNarrow7PIL = 4
        oficioApaisadoCalibri7SinFuncion = 5
        oficioVerticalCalibri8 = 6
        a4ApaisadoCalibri8 = 7
        ' The newest layout (the last one INICIALIZA writes), which the receipts mailed as PDF use.
        NUEVO = a4ApaisadoCalibri8
        FORMULARIO_CONTINUO = 9
    End Enum

    ''' <summary>
    ''' Concept type (CONCEPTOS.TIPO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO). Codes 1 to 11 follow the receipt SQL
    ''' (1 and 3 remunerative, 2 deduction, 4 and 5 non-remunerative, 6 family allowance, 7 withholding, 10 net) and
    ''' the net formula M_CONCEPTOS.TMNT; the names the income-tax classes of each year use for their own cases follow.
    ''' ClassGanancias, ClassGanancias2023 and ClassGanancias2024 name the same four types in the same places of their
    ''' sums (added with contributions, subtracted, added with contributions, added without contributions): they stand
    ''' for types 1, 2, 3 and 4. The wizards' names stand for the types of what they store: a special additional (1),
    ''' a non-remunerative allowance (4), a judicial withholding for alimony (7).
    ''' </summary>
    Public Enum TiposConceptoENUM
        REMUNERATIVO = 1
        DESCUENTO = 2
        Sujeto_a_Aportes = 3
        NO_REMUNERATIVO = 4
        REINTEGRO_DESCUENTO = 5
        Aporte_Patronal = 6
        Reintegro_Tickets = 7
        Cooperativa_Tickets = 8
        Prima_SAC = 9
        No_Titulo = 10
        Otro_Titulo = 11
        haber_remunerativo = REMUNERATIVO
        descuento_no_inmetiato = Sujeto_a_Aportes
        basico = NO_REMUNERATIVO
        REMUNERATIVO_NO_DESCONTABLE = 15
        INFORMATIVO = 16
        codigo_haber = REMUNERATIVO
        codigo_descuento = DESCUENTO
        codigo_haber_descuento = Sujeto_a_Aportes
        codigo_predeterminado = NO_REMUNERATIVO
        MAS = REMUNERATIVO
        MENOS = DESCUENTO
        COMPUTAR = Sujeto_a_Aportes
        INFORMAR = NO_REMUNERATIVO
        HABER = 25
        Remunerativo_Con_Descuento_Ganancias = 26
        No_Remunerativo_Con_Descuento_Ganancias = 27
        No_Remunerativo_Con_Descuento_Ganacias_Anticipo_Jubilatorio = 28
        No_Remunerativo_Sin_Descuento_Ganancias = 29
        AdicionalFijoImportes = REMUNERATIVO
        Variable_remunerativo = NO_REMUNERATIVO
        CUOTA = Reintegro_Tickets
    End Enum

    ''' <summary>
    ''' Concept class for the municipal accounting export (CONCEPTOS.TIPO_CONCEPTO_TC). 0 to 16 are the rows of
    ''' oTIPOS_CONCEPTO_TC.INICIALIZA in order (oContabilidadTrimestre reads 1 to 16); the assistants' names stand for the rows they mean.
    ''' </summary>
    Public Enum TiposConceptoTCENUM
        NO_APLICA = 0
        BASICO = 1
        ANTIGUEDAD = 2
        PRESENTISMO = 3
        TITULO = 4
        OTROS_REMUNERATIVOS = 5
        APORTE_JUBILATORIO = 6
        APORTE_OBRA_SOCIAL = 7
        APORTE_SERVICIO_FUNEBRE = 8
        APORTE_SEGURO_DE_VIDA = 9
        APORTE_SINDICAL = 10
        OTROS_DESCUENTOS = 11
        NO_REMUNERATIVOS = 12
        ASIGNACIONES_FAMILIARES = 13
        CONTRIBUCION_JUBILATORIA = 14
        CONTRIBUCION_OBRA_SOCIAL = 15
        OTRAS_CONTRUBICIONES = 16
        RemuneracionNoBonificable = OTROS_REMUNERATIVOS
        Variable_no_nemunerativo = NO_REMUNERATIVOS
        NO_GRABA = NO_APLICA
    End Enum

    ''' <summary>
    ''' Slot of a concept in the DEJOS sworn statement (CONCEPTOS.TIPO_DEJOS). Codes 0 to 11 are those written beside
    ''' the cases of frmListadosDeclaracionesJuradasDEJOS_Mejorado; the short names of the SinANR statement and the
    ''' names of M_CONCEPTOS are the same slots under the statement's column names.
    ''' </summary>
    Public Enum TiposDejosEnum
        AporteSegGraSemAguinaldo = 0
        RemunNoJerarquico = 1
        NoRemunNoJerarquico = 2
        Jerarquico = 3
        AporteHospitalOS = 4
        AporteHospitalSF = 5
        AporteJubilacionDocente = 6
        AporteObraSocialDocente = 7
        AporteSacrificioFondoSolidaridad = 8
        OtrosAportes = 9
        ContribucionDocente = 10
        ContribucionOSDocente = 11
        Ninguno = 12
        SAC = 13
        D = 14
        R = RemunNoJerarquico
        ANR = NoRemunNoJerarquico
        APADHOS = AporteHospitalOS
        APADHSF = AporteHospitalSF
        APJU = AporteJubilacionDocente
        APOS = AporteObraSocialDocente
        APSF = AporteSacrificioFondoSolidaridad
        APOT = OtrosAportes
        CONTJU = ContribucionDocente
        CONTOS = ContribucionOSDocente
        Remuneracion_Dejos = RemunNoJerarquico
        No_Remunerativo_Dejos = NoRemunNoJerarquico
        Integra_SAC = SAC
        Aportes_Adherentes_Ordinaria = AporteHospitalOS
        Aportes_Adherentes_Fatiga = AporteHospitalSF
        Aportes_Jubilatorios = AporteJubilacionDocente
        Aportes_ObraSocial = AporteObraSocialDocente
        Aportes_Sin_Afectacion = AporteSacrificioFondoSolidaridad
        Otros_Reintegros = OtrosAportes
        Contribucion_Jubilatoria = ContribucionDocente
        Contribucion_ObraSocial = ContribucionOSDocente
        NoInteresa = Ninguno
        SIN_DEJO = Ninguno
    End Enum

    ''' <summary>
    ''' Income-tax class of a concept (CONCEPTOS.TIPO_GANANCIAS, TIPOS_GANANCIAS.TIPO, TINYINT). Codes 10 to 34, 90 and
    ''' 101 are those written beside the cases of ClassGanancias2023; every other name has its own code below 256.
    ''' </summary>
    Public Enum TiposConceptoGananciaENUM
        No_definido = 0
        REMUNERACION_BRUTA = 10
        REMUNERACION_NO_HABITUAL = 11
        transporte_larga_distancia = 12
        SAC_CON_DESCUENTO = 13
        SAC_SIN_DESCUENTO = 14
        HORAS_EXTRAS_DIAS_HABILES = 15
        remuneracion_gravada_movilidad_viaticos = 16
        remuneracion_gravada_material_didactico = 17
        fallo_caja = 18
        bono_productividad = 19
        sac_utilidades = 20
        horas_extras_sabados_tarde_domingo_y_feriados = 21
        remuneracion_exenta_movilidad_viaticos = 22
        remuneracion_exenta_material_didactico = 23
        desarraigo = 24
        empleados_zona_frontera_patagonica = 25
        prefectosBomberosAvanzarPromocion = 26
        enfermedades_pre_existentes = 27
        hijo_adoptivo = 28
        sueldo_anual_complementario_dos_cuotas = 29
        JUBILACION = 30
        OBRA_SOCIAL = 31
        gremio = 32
        compensacion_por_rescision = 33
        OTROS_DESCUENTOS = 34
        retenciones_ganancias = 90
        INCREMENTO_DEDUCCION_ESPECIAL = 101
        concepto_remunerativo_paritario = 35
        concepto_remunerativo_no_habitual = 36
        concepto_horas_extras_al_50 = 37
        concepto_horas_extras_al_100 = 38
        concepto_viaticos_y_movilidad_bonificable = 39
        concepto_viaticos_y_movilidad_no_bonificable = 40
        concepto_premios_recompensas_o_estimulos_bonificables = 41
        concepto_premios_recompensas_o_estimulos_no_bonificable = 42
        concepto_sac_sobre_remunerativo = 43
        concepto_sac_sobre_basico = 44
        concepto_aportes_jubilatorios = 45
        concepto_aportes_obra_social = 46
        concepto_aportes_cuota_sindical = 47
        concepto_otros_descuentos = 48
        concepto_retencion_ganancias = 49
        concepto_deduccion_especial_incrementada = 50
        concepto_variable = 51
        concepto_no_remunerativo_salarial = 52
        concepto_no_remunerativo_no_salarial = 53
        concepto_FONACOT = 54
        concepto_seguro_de_vida_obligatorio = 55
        concepto_jubilatorio_adicional_por_permanencia = 56
        concepto_jubilacion_no_obligatoria_diferencial_del_19 = 57
        concepto_plan_de_retiro_y_ahorro_obligatorio_diferencial_del_19 = 58
        concepto_obra_social_adicional_por_permanencia = 59
        concepto_obra_social_adherente_obraSocialAportes = 60
        concepto_obra_social_solidaridad_y_actualizacion = 61
        concepto_cuota_sindical_diferencia_del_25 = 62
        concepto_prestamo_socio_sindicato = 63
        concepto_anticipo_de_vacaciones = 64
        concepto_anticipo_salario = 65
        concepto_otras_retenciones = 66
        concepto_fallo_de_caja = 67
        concepto_ajuste_de_ganancias = 68
        REMUNERACIÓN_GRAVADA = 69
        REMUNERACIÓN_NO_HABITUAL = 70
        HORAS_EXTRAS_DIAS_NO_HABILES = 71
        REMUNERACIÓN_MOVILIDAD_VIATICOS = 72
        REMUNERACIÓN_MOVILIDAD_VIATICOS_EXENTO = 73
        REMUNERACIÓN_MATERIAL_DIDACTICO = 74
        REMUNERACIÓN_MATERIAL_DIDACTICO_EXENTO = 75
        REMUNERACIÓN_JUBILACIÓN = 76
        REMUNERACIÓN_OBRA_SOCIAL = 77
        REMUNERACIÓN_CUOTA_SINDICAL = 78
        IMPUESTO_POR_GANANCIAS = 79
        INCREMENTO_DEDUCCION_ESPECIAL_LEY_20628 = 80
        AJUSTE_GANANCIAS_AÑO_SIGUIENTE = 81
        ANUAL = 82
        NO_HABITUAL = 83
        MOVILIDAD_VIATICOS = 84
        MOVILIDAD_VIATICOS_EXENTO = 85
        MATERIAL_DIDACTICO = 86
        MATERIAL_DIDACTICO_EXENTO = 87
        CUOTA_SINDICAL = 88
        SUMA_ES_OTROS_DESCUENTOS_RGL_87_2021 = 89
        NO_SE_UTILIZA = 91
        SAC_CON_DESCUENTO_PATRONAL = 92
        JUBILACION_PATRONAL = 93
        OBRA_SOCIAL_PATRONAL = 94
        OBRA_SOCIAL_ADICIONAL = 95
        CUOTA_SINDICAL_PATRONAL = 96
        RETENCION_GANANCIAS_MES = 97
        RETENCION_GANANCIAS_MES_PATRONAL = 98
        RETENCION_GANANCIAS_AJUSTE_PATRONAL = 99
        RETENCION_GANANCIAS_AJUSTE = 100
        GASTO_DEDUCCION = 102
        INGRESO_GRAVADO = 103
        EXENTO_RGL20 = 104
        EXENTO_RGL48 = 105
        EXENTO_SAC = 106
        EXENTO_BONOS = 107
        IMPUESTO_ESPECIAL = 108
        ALICUOTA_90 = 109
        retenciones_ganancias_9_dec_2020 = 110
        HORAS_EXTRAS_GRAVADAS = 111
        HORAS_EXTRAS_EXENTAS = 112
        SAC_1RA_CUOTA = 113
        SAC_2DA_CUOTA = 114
        GREMIAL = 115
        A_BUSCAR_RETENCION_OTROS_DESCUENTOS = 116
        TOTALES_SIN_IMPORTANCIA = 117
        DEDUCCION_ESPECIAL_INCREMENTO = 118
        SAC_PROPORCIONAL = 119
        BONOS_PRODUCTIVIDAD_BRUTO = 120
        BONOS_PRODUCTIVIDAD_EXENTO = 121
        REMUNERACION_EXENTO = 122
        SEGURO_RETIRO_JUBILADOS_EXENTO = 123
        INDEMNIZACION_ESPECIAL_EXENTA_MESES = 124
        INDEMNIZACION_ESPECIAL_EXENTA_ANIOS = 125
        LEY_27346 = 126
        JUBILACION_COMPLEMENTARIA = 127
        GUARDERIAS = 128
        ASIGNACIONES_HIJOS = 129
        EGRESOS_ESCOLARES = 130
        GASTOS_PARA_CHOFER = 131
        EXENTO_ARTICULO_82 = 132
        INDEMNIZACION_TRANSABLE = 133
        SUBSIDIO_INDEMNIZACION = 134
        TOTAL_INDEMNIZACION_NO_GRAVADO = 135
        GANANCIAS_AJUSTE_SIGUIENTE_EJERCICIO = 136
        REMUNERACIONES_REMUNERATIVAS = 137
        REMUNERACIONES_NO_HABITUALES_Y_EVENTUALES = 138
        REMUNERACIONES_HORAS_EXTRAS_DIAS_HABILES = 139
        REMUNERACIONES_HORAS_EXTRAS_DIAS_NO_HABILES = 140
        REMUNERACIONES_MOVILIDAD_Y_VIATICOS = 141
        REMUNERACIONES_MOVILIDAD_Y_VIATICOS_EXENTO = 142
        REMUNERACIONES_MATERIAL_DIDACTICO = 143
        REMUNERACIONES_MATERIAL_DIDACTICO_EXENTO = 144
        REMUNERACIONES_SAC_CON_DESCUENTO = 145
        REMUNERACIONES_SAC_SIN_DESCUENTO = 146
        DEDUCCION_JUBILACION = 147
        DEDUCCION_OBRA_SOCIAL = 148
        DEDUCCION_CUOTA_SINDICAL = 149
        DEDUCCION_OTRAS_RETENCIONES = 150
        RETENCIONES_DE_GANANCIAS = 151
        AJUSTE_RETENCIONES_PROXIMO_EJERCICIO = 152
        INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY_20_628 = 153
        NETO = 154
        CORRECTO_PAGO_CUENTA_DEL_MES = 155
        SAC_DE_SUELDO_PROVISION_ANUAL = 156
        HORAS_EXTRAS_DIAS_HABILES_PROVISION_ANUAL = 157
        MOVILIDAD_PROVISION_ANUAL = 158
        SAC_COBRADO_PROVISION_ANUAL = 159
        INGRESO_PASIVO = 160
        GASTOS_SUFRIDOS_POR_EMPLEADOR = 161
        VIATICOS_PAGADOS_POR_EMPLEADOR = 162
        DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES = 163
        DEDUCCION_PERSONAL_DOMESTICO = 164
        DEDUCCION_GASTOS_SEPELIO = 165
        DEDUCCION_ALQUILER_VIVIENDA = 166
        DEDUCCION_PRIMA_SEGURO_DE_VIDA = 167
        DEDUCCION_RECUPERO_AUMENTO_PATRIMONIAL = 168
        DEDUCCION_APORTES_CAJAS_PREVISION_PRIVADA = 169
        DEDUCCION_GASTOS_AMORTIZACION_RODADOS = 170
        Remuneracion_Bruta_Mensual = 171
        Remuneracion_No_Habitual_Mensual = 172
        Horas_Extras_Gravada_Mensual = 173
        Horas_Extras_Exento_Mensual = 174
        Viaticos_Movilidad_Mensual = 175
        Viaticos_Movilidad_Exento_Mensual = 176
        Material_Didactico_Mensual = 177
        Material_Didactico_Exento_Mensual = 178
        SAC = 179
        Provision_SAC = 180
        Deduccion_SIPA_JU = 181
        Deduccion_SIPA_OS = 182
        Deduccion_GR = 183
        Deduccion_Otros_Descuentos = 184
        RETENCION_31_GANANCIAS = 185
        INCREMENTO_DEDUCCION_ESPECIAL_1_LEY_20628_2019_EXCLUIDO_2020 = 186
        Transporte_Larga_Distancia_Mensual = 187
        Remuneracion_Desgaste_Tolerancia_Mensual = 188
        Boni_Productividad_Mensual = 189
        Fallo_Caja_Mensual = 190
        Remuneracion_Exenta_L27549_mensual = 191
        Boni_Producivitad_Mensual_Exento = 192
        Fallo_Caja_Exento_Mensual = 193
        Compensacion_Gastos_Teletrabajo_Mensual_Exento = 194
        SAC_1RA_CUOTA_PROVISION = 195
        SAC_2DA_CUOTA_PROVISION = 196
        SAC_1RA_CUOTA_PROVISION_EXENTO = 197
        SAC_2DA_CUOTA_PROVISION_EXENTO = 198
        DEDUCCION_DESCUENTO_NO_COMPUTABLE_APORTANTE = 199
        OBRA_SOCIAL_DESCUENTO_NO_COMPUTABLE_APORTANTE = 200
        CUOTA_SINDICAL_DESCUENTO_NO_COMPUTABLE_APORTANTE = 201
        AJUSTE_GANANCIAS_NUEVO_PERIODO = 202
        REMUNERACION_BRUTA_EVENTUAL = 203
        REMUNERACION_HORAS_EXTRAS = 204
        REMUNERACION_HORAS_EXTRAS_EXENTO = 205
        REMUNERACION_MOVILIDAD_VIATICOS = 206
        REMUNERACION_MOVILIDAD_VIATICOS_EXENTO = 207
        REMUNERACION_MATERIAL_DIDACTICO = 208
        REMUNERACION_MATERIAL_DIDACTICO_EXENTO = 209
        REMUNERACION_SAC_1RACUOTA = 210
        REMUNERACION_SAC_2DACUOTA = 211
        RETENCION_GANANCIAS = 212
        PAGOS_CUENTA = 213
        REMUNERACION_BONOS_PRODUCTIVIDAD = 214
        REMUNERACION_FALLO_CAJA = 215
        REMUNERACION_ADELANTOS_VACACIONES = 216
        REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO = 217
        REMUNERACION_FALLO_CAJA_EXENTO = 218
        REMUNERACION_COMPENSACION_GASTOS_TELETRABAJO_EXENTO = 219
        REMUNERACION_EXENTO_POR_L27549 = 220
        REMUNERACION_SAC_1RACUOTA_EXENTO = 221
        REMUNERACION_SAC_2DACUOTA_EXENTO = 222
        RETENCIONES = 223
        SAC_NO_REMUNERATIVO = 224
        GASTOS_DE_MOVILIDAD_Y_VIATICOS_GRAVADOS = 225
        MATERIALES_DIDACTICOS_GRAVADOS = 226
        REMUNERACIONES_EXENTAS_EXCEPTO_HS_EXTRAS = 227
        REMUNERACIONES_EXENTAS_HORAS_EXTRAS = 228
        GASTOS_DE_MOVILIDAD_Y_VIATICOS_EXENTOS = 229
        MATERIALES_DIDACTICOS_EXENTOS = 230
        RETENCION_JUBILACION = 231
        RETENCION_OBRA_SOCIAL = 232
        RETENCION_SINDICAL = 233
        RETENCIONES_OTROS_OBLIGATORIOS = 234
        RETENCION_GANANCIAS_DEL_EJERCICIO = 235
        RETENCION_GANANCIAS_AJUSTE_EJERCICIO_ANTERIOR = 236
        RETENCION_GANANCIAS_NO_DEDUCIBLE = 237
        RETENCION_GANANCIAS_EJERCICIO_ANTERIOR_NO_DEDUCIBLE = 238
        INCREMENTO_DEDUCCION_ESPECIAL_NO_COMPUTABLE_ANTICIPOS_RTGA = 239
        NI = 240
        SIN_CONTROL = 241
        gananciasConceptosImponibles = 242
        seguridadSocialIMPORTEImponible = 243
        costoLaboralNoHabitualImponible = 244
        retencionGanancias = 245
        ganaciasOtrasRemuneraciones = 246
        jubilacionIMPORTE = 247
        obraSocialIMPORTE = 248
        seguroVidaIMPORTE = 249
        Otras_Retenciones = 250
        gananciasBonificacionPorPrestamoHipotecario = 251
        Anticipos_Liquidados_con_Sueldo = 252
        Incentivos_abonados_en_Diciembre_Liquidados = 253
    End Enum

    ''' <summary>
    ''' SICOSS class of a concept (CONCEPTOS.TIPO_SICOSS): codes of TIPOS_CONCEPTO_SICOSS (0 OTROS, 3 NO REMUNERATIVO,
    ''' 10 SUELDOS).
    ''' </summary>
    Public Enum TiposConceptoSicossEnum
        SIN_CONTROL = 0
        Suma = 3
        RemuBruta = 10
    End Enum

    ''' <summary>
    ''' Accounting imputation of an account (TIPOS_IMPUTACION_CONTABLE.TIPO), in the order oTIPOS_IMPUTACION_CONTABLE
    ''' writes its rows.
    ''' </summary>
    Public Enum TiposImputacionContableENUM
        SUELDOS_Y_RETRIBUCIONES = 1
        SUPLEMENTOS_VARIOS = 2
        ADICIONALES_REMUNERATIVOS = 3
        SERVICIOS_EXTRAORDINARIOS = 4
        SAC = 5
        CONTRIBUCION_JUBILACION = 6
        CONTRIBUCION_OBRA_SOCIAL = 7
        ADICIONALES_NO_REMUNERATIVOS = 8
        ASIGNACIONES_FAMILIARES = 9
        SEGUROS_Y_COMISIONES = 10
        PROVISION_SAC = 11
    End Enum

    ''' <summary>
    ''' Kind of income-tax settlement. A is the annual settlement that frmMoimientosF1357A stores in F1357 and that
    ''' oF1357 reads back as ANUAL, so both carry the same code.
    ''' </summary>
    Public Enum TiposLiquidacionGananciasENUM
        ANUAL = 1
        FINAL = 2
        A = 1
        Mensual = 3
        liquidacion_de_resoluciones_U_ajustes_U_otros = 4
        liquidacion_de_liquidaciones_SIAP_U_otros = 5
        liquidacion_anual = 6
        Recálculo_de_impuestos_retenidos_por_empleador_año_anterior = 7
        Recibo_de_sueldo_normal = 8
        AJUSTE = 9
        liquidacion_final = 10
        liquidacion_mensual = 11
        REMUNERACIONES_SAC = 12
        Proyectada_Anual = 13
        Mensual_Retencion = 14
        ANUAL_FINAL = 15
        Complementaria_1raProporcional = 16
        Complementaria_2daProporcional = 17
    End Enum

    ''' <summary>
    ''' Termination reason (TIPOS_BAJA.TIPO) in the order oTIPOS_BAJA.INICIALIZA writes its rows; 0 is no termination.
    ''' </summary>
    Public Enum TiposBajaENUM
        Ninguna = 0
        Rescision = 1
        Renuncia = 2
        Jubilacion = 3
        Fallecimiento = 4
        Vencimiento = 5
        Otros = 6
    End Enum

    ''' <summary>
    ''' Cause of a leave: the TIPO of a TIPOS_CAUSAL_LICENCIA row (the screens pass CByte of the chosen row).
    ''' </summary>
    Public Enum TiposCaulsalLicencia
        Ninguna = 0
    End Enum

    ''' <summary>
    ''' SICOSS payment form (TIPOS_SICOSS_FORMA_PAGO.TIPO): 1 cash, 2 cheque, 3 bank credit, as in the SICOSS/LSD
    ''' files; the legajo's direct payment and the ordinary form follow.
    ''' </summary>
    Public Enum TiposSicossFormaPagoENUM
        EFECTIVO = 1
        CHEQUE = 2
        Acreditacion = 3
        PagoDirecto = 4
        Ordinaria = 5
    End Enum

    ''' <summary>
    ''' Kind of payment list (LIQUIDACIONES_CR_MACRO1.TIPO_PAGO, TIPOS_PAGO_VENTANILLA.TIPO).
    ''' </summary>
    Public Enum TiposPagoSueldoENUM
        Macro = 0
        PAGO_A_CUENTA = 1
        ANTICIPO = 2
    End Enum

    ''' <summary>
    ''' Bank credit list layout (PARAMETROS.FORMATO_LISTA_ACREDITACION): frmListadosMovimientosArchivosLiquidacion takes
    ''' 2 as the new layout and any other value as the old one; Herramientas sets one or the other.
    ''' </summary>
    Public Enum TiposFormatoAcreditacionENUM
        Viejo = 1
        Nuevo = 2
    End Enum

    ''' <summary>
    ''' Concept type as the 2020 income-tax class reads it: the codes of CONCEPTOS.TIPO (1 remunerative, 2 deduction,
    ''' 8 employer contribution).
    ''' </summary>
    Public Enum TiposConceptoLiquidacionENUM
        REMUNERACION = 1
        DESCUENTO = 2
        CONTRIBUCION_PATRONAL = 8
    End Enum

    ''' <summary>
    ''' How a concept's TIPO_GANANCIAS takes part in the accrual income-tax calculation.
    ''' </summary>
    Public Enum CUsarEnCalculoGananciasDevenganENUM
        DevengadoSinGanaciaMinimaPresuntaProyectivaRetencion = 1
        SoloGananciaMinimaPresunta = 2
    End Enum

    ''' <summary>
    ''' SICOSS remuneration slot (CONCEPTOS.TIPO_SICOSS and the SICOSS_TIPO_REM index): 11 SAC, 12 overtime,
    ''' 14 holidays, 21 compulsory life insurance, as in TIPOS_CONCEPTO_SICOSS; 1 (a code the table leaves free) marks
    ''' the differential task.
    ''' </summary>
    Public Enum TiposSicossENUM
        TAREA_DIFERENCIAL = 1
        SAC_PAGADO = 11
        Q_HORAS_EXTRAS_AJUSTAR = 12
        VACACIONES_PAGADAS = 14
        SCVO = 21
    End Enum

    ''' <summary>
    ''' Time unit of an agreement (CONVENIOS.SICOSS_UNIDAD_TIEMPO): 1 days worked in the month (frmArchivosConvenios).
    ''' </summary>
    Public Enum TiposSicossCONVENIOSENUM
        MENSUAL = 1
    End Enum

    ''' <summary>
    ''' Deduction table of a legajo (TIPOS_TABLA_DEDUCCION_GANANCIAS.TIPO): 1 is the table without increment.
    ''' </summary>
    Public Enum GananciasTablasENUM
        SIN_INCREMENTO = 1
    End Enum

    ''' <summary>
    ''' Sign mode of a concept row: a deduction (CONCEPTOS.TIPO 2) counts negative.
    ''' </summary>
    Public Enum TiposConceptoModoENUM
        NegativoDescuento = 2
    End Enum

    ''' <summary>
    ''' Receipt line kind read from a concept's TIPO: 6 family allowance (the receipt SQL's column of code 6).
    ''' </summary>
    Public Enum TiposRecibo
        ASIGNACIONES_FAMILIARES = 6
    End Enum

End Module
