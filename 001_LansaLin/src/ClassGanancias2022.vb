' Computes one employee's withholding of tax on earnings for a given month. It takes amounts from
' stored pay receipts, from other-employer and deduction filings (F572), and from period-keyed tax
' tables in SQL Server. Calcular is the entry point: it stores employee, year, month and
' liquidation type in fields, zeroes the month-indexed arrays, and runs the readers that fill
' them. It then spreads non-habitual amounts over the rest of the year and calls
' Calcular_ganancias. That method builds a year-to-date taxable base, subtracts capped general
' deductions and personal deductions, applies the scale bracket and returns the month's
' withholding, filling the public RESULTADO_ fields along the way. The helpers take no parameters
' and share private fields, so they depend on Calcular having set anio, mes and legajo and on the
' order in which Calcular calls them.
Imports BrimeLin
Imports Melrilia_Tipos_SM
Imports BrareTor

''' <summary>
''' Instances keep state between calls. Calcular re-zeroes the month arrays, but scalar fields keep
''' their last value until a reader overwrites them. Examples are deduccion_minimo, the annual F572
''' totals and the bracket values from the scale. A reused instance can therefore carry figures from
''' an earlier employee or month when a lookup finds no row or is skipped by the optimisation flag.
''' </summary>
Public Class ClassGanancias2022

   ''' <summary>
   ''' Calculation year. It is used in every period key and as the ANIO filter of the receipt
   ''' queries; period keys are built as a four-digit year, a slash and a two-digit month.
   ''' </summary>
   Private anio As Int16
   ''' <summary>
   ''' Month being liquidated, from 1 to 12. It is the index of the current month in every array and
   ''' the upper bound of every year-to-date loop and query, so amounts for later months are never
   ''' read.
   ''' </summary>
   Private mes As Int16
   ''' <summary>
   ''' Employee key, passed as the LEGAJO parameter in every query of the class.
   ''' </summary>
   Private legajo As Int64
   ''' <summary>
   ''' Liquidation mode. AJUSTE reads the personal deduction table at December and uses SAC
   ''' provisions in the taxable base. MENSUAL caps the month's withholding at
   ''' porcentaje_maximo_retenible. ANUAL fixes the reported end date at December 31.
   ''' </summary>
   Private tipo_liquidacion As mTipos.TiposLiquidacionGananciasENUM
   ''' <summary>
   ''' Set from the oCONCEPTOS argument of Calcular. LeerDatosRecibos only checks it against
   ''' Nothing, so it acts as the switch that adds the current month's in-memory concepts; the
   ''' amounts themselves are read from M_CONCEPTOS.ColeccionConceptosLiquidacion.
   ''' </summary>
   Private _CONCEPTOS As Collection

   ''' <summary>
   ''' Every monthly array is declared with upper bound 12, which gives indexes 0 to 12; the code
   ''' uses 1 to 12 as calendar months and never writes index 0. This array nets ANUAL concepts:
   ''' remunerative and non-remunerative amounts add, and discounts subtract.
   ''' </summary>
   Private remuneracion_con_descuento(12) As Decimal
   ''' <summary>
   ''' Informative ANUAL concepts, split by the concept's SAC flag. Both parts are added together in
   ''' every sum of this class, both for the tax base and for the reported gross.
   ''' </summary>
   Private remuneracion_sin_descuento_computable_sac(12) As Decimal
   Private remuneracion_sin_descuento_no_computable_sac(12) As Decimal

   ''' <summary>
   ''' Overtime, split by kind of day. Every taxable sum adds working-day overtime in full and
   ''' non-working-day overtime at half, so 10000 of non-working-day overtime adds 5000. Working-day
   ''' overtime is also totalled into horas_extras_dias_habiles_acumuladas for the second bracket
   ''' lookup.
   ''' </summary>
   Private horas_extras_dias_habiles(12) As Decimal
   Private horas_extras_dias_no_habiles(12) As Decimal

   ''' <summary>
   ''' Travel and teaching-material amounts, taxable and exempt. None of them enters the taxable
   ''' base built in Calcular_ganancias; they only feed the matching RESULTADO_ fields.
   ''' </summary>
   Private remuneracion_movilidad_viaticos(12) As Decimal
   Private remuneracion_material_didactico(12) As Decimal
   Private remuneracion_material_didactico_exento(12) As Decimal
   Private remuneracion_movilidad_viaticos_exento(12) As Decimal


   ''' <summary>
   ''' SAC provision per month, written by Calcular_ganancias for every month except June and
   ''' December. In those two months it keeps the zero set by Calcular, and the SAC actually paid is
   ''' taken from the arrays below instead.
   ''' </summary>
   Private remuneracion_provision_sac_con_descuento(12) As Decimal
   Private remuneracion_provision_sac_sin_descuento(12) As Decimal

   ''' <summary>
   ''' SAC actually paid, from SAC_CON_DESCUENTO and SAC_SIN_DESCUENTO concepts. A concept of either
   ''' kind with tipo DESCUENTO subtracts; any other tipo adds.
   ''' </summary>
   Private remuneracion_sac_con_descuento(12) As Decimal
   Private remuneracion_sac_sin_descuento(12) As Decimal

   ''' <summary>
   ''' Non-habitual amounts as paid, in their own month. They reach the tax base only through the
   ''' prorated arrays, so a change here has no effect unless
   ''' CalcularProrrateosConceptosNoHabituales runs afterwards.
   ''' </summary>
   Private remuneracion_con_descuento_no_habitual(12) As Decimal
   Private remuneracion_sin_descuento_no_habitual(12) As Decimal

   ''' <summary>
   ''' Running prorated share of non-habitual amounts for each month.
   ''' CalcularProrrateosConceptosNoHabituales accumulates it with +=, so it depends on Calcular
   ''' zeroing it before each run.
   ''' </summary>
   Private remuneracion_con_descuento_prorrateo_no_habitual(12) As Decimal
   Private remuneracion_sin_descuento_prorrateo_no_habitual(12) As Decimal

   ''' <summary>
   ''' Figures declared for other employers. They are indexed by month like the arrays above and are
   ''' added to the employee's own figures in each taxable sum and in the RESULTADO_..._EMPLEADORES
   ''' totals.
   ''' </summary>
   Private remuneracion_con_descuento_empleadores(12) As Decimal
   Private remuneracion_sin_descuento_empleadores(12) As Decimal
   Private horas_extras_dias_habiles_empleadores(12) As Decimal
   Private horas_extras_dias_no_habiles_empleadores(12) As Decimal
   Private remuneracion_movilidad_viaticos_empleadores(12) As Decimal
   Private remuneracion_material_didactico_empleadores(12) As Decimal
   Private remuneracion_movilidad_viaticos_exento_empleadores(12) As Decimal
   Private remuneracion_material_didactico_exento_empleadores(12) As Decimal

   Private remuneracion_sac_empleadores(12) As Decimal
   Private remuneracion_con_descuento_no_habitual_empleadores(12) As Decimal
   Private remuneracion_sin_descuento_no_habitual_empleadores(12) As Decimal
   Private remuneracion_con_descuento_prorrateo_no_habitual_empleadores(12) As Decimal
   Private remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(12) As Decimal

   ''' <summary>
   ''' ju, os and gr collect JUBILACION, OBRA_SOCIAL and CUOTA_SINDICAL concepts. When a concept is
   ''' flagged PRORRATEAR_GANANCIAS, its amount goes to the matching _no_habitual array and is
   ''' spread over the rest of the year. otros_descuentos takes OTROS_DESCUENTOS concepts without
   ''' that split.
   ''' </summary>
   Private ju(12) As Decimal
   Private os(12) As Decimal
   Private gr(12) As Decimal
   Private otros_descuentos(12) As Decimal
   Private ju_no_habitual(12) As Decimal
   Private os_no_habitual(12) As Decimal
   Private gr_no_habitual(12) As Decimal
   Private ju_prorrateo_no_habitual(12) As Decimal
   Private os_prorrateo_no_habitual(12) As Decimal
   Private gr_prorrateo_no_habitual(12) As Decimal

   ''' <summary>
   ''' Other employers' withholdings. The columns ending in 1 fill the plain arrays, and those
   ''' ending in 2 fill the _no_habitual arrays, which are prorated like the employee's own.
   ''' </summary>
   Private ju_empleadores(12) As Decimal
   Private os_empleadores(12) As Decimal
   Private gr_empleadores(12) As Decimal
   Private otros_descuentos_empleadores(12) As Decimal
   Private ju_no_habitual_empleadores(12) As Decimal
   Private os_no_habitual_empleadores(12) As Decimal
   Private gr_no_habitual_empleadores(12) As Decimal
   Private ju_prorrateo_no_habitual_empleadores(12) As Decimal
   Private os_prorrateo_no_habitual_empleadores(12) As Decimal
   Private gr_prorrateo_no_habitual_empleadores(12) As Decimal

   ''' <summary>
   ''' Monthly general deductions from the F572 filings, one scalar query per concept and month. A
   ''' month with nothing filed reads 0, because each query wraps SUM in ISNULL.
   ''' </summary>
   Private cuotasmedicoasistenciales(12) As Decimal
   Private donacionesfisco(12) As Decimal
   Private personaldomestico(12) As Decimal
   Private intereseshipotecariosmes(12) As Decimal
   Private gastossepeliomes(12) As Decimal
   Private gastosamortizacionrodados(12) As Decimal
   Private aportescapitalsocial(12) As Decimal
   Private aportescajaprevision(12) As Decimal
   Private gastosalquilervivienda(12) As Decimal
   Private gastosviaticos(12) As Decimal
   Private gastosindumentariatrabajo(12) As Decimal

   Private incrementoDeduccionEspecial(12) As Decimal

   ''' <summary>
   ''' Annual general deductions, each read as one January-to-mes total rather than month by month.
   ''' All four are zero on a new instance and keep their last value whenever the optimisation flag
   ''' makes Calcular skip LeerDeduccionesGenerales.
   ''' </summary>
   Private gastos_medicos_anual As Decimal
   Private seguro_vida_contratado_anual As Decimal = 0
   Private cuota_partes_fondos_inversion_anual As Decimal = 0
   Private plan_retiro_privado_anual As Decimal = 0

   ''' <summary>
   ''' Caps read from GANANCIAS_TOPES_DEDUCCIONES for the calculation period. Calcular_ganancias
   ''' compares them with the year-to-date sums of the matching deductions.
   ''' </summary>
   Private tope_monto_seguro_vida As Decimal
   Private tope_monto_gastos_sepelio As Decimal
   Private tope_monto_itereses_hipotecarios As Decimal
   Private tope_monto_personal_domestico As Decimal

   ''' <summary>
   ''' Month whose GANANCIAS_DEDUCCIONES row supplies MINIMO and ESPECIAL: 12 for AJUSTE, otherwise
   ''' mes.
   ''' </summary>
   Private mes_deducciones As Integer

   ''' <summary>
   ''' Year-to-date personal deductions. MINIMO and ESPECIAL come straight from the period table,
   ''' and the family amounts are built row by row in LeerDeduccionesPersonales. All five enter
   ''' total_deduccion_personal in full.
   ''' </summary>
   Private deduccion_minimo As Decimal
   Private deduccion_especial As Decimal
   Private deduccion_hijos As Decimal
   Private deduccion_conyuge As Decimal
   Private deduccion_familiar As Decimal

   ''' <summary>
   ''' Monthly shares of the personal deductions. They are used only in base_ganancias, which sizes
   ''' the special-deduction increment for the month.
   ''' </summary>
   Private deduccion_minimo_prorrateo_mensual As Decimal
   Private deduccion_especial_prorrateo_mensual As Decimal
   Private deduccion_hijos_prorrateo_mensual As Decimal
   Private deduccion_conyuge_prorrateo_mensual As Decimal
   Private deduccion_familiar_prorrateo_mensuala As Decimal

   ''' <summary>
   ''' Tax already withheld this year up to mes. The first comes from this employer's receipts, the
   ''' second from other employers' F572 rows. Both are subtracted from the determined tax.
   ''' </summary>
   Private retenciones_ganancias_del_ejercicio As Decimal
   Private retenciones_ganancias_del_ejercicio_empleadores As Decimal
   ''' <summary>
   ''' Adjustment withholdings found in receipts of the following year; they are also subtracted
   ''' from the determined tax.
   ''' </summary>
   Private ajuste_ganancias_siguiente_ejercicio As Decimal

   ''' <summary>
   ''' Special-deduction increments already stored for earlier months of the year, read from the
   ''' latest receipt version of each month.
   ''' </summary>
   Private deduccion_especial_incrementada_uno_ley_20628_acumulada As Decimal
   Private deduccion_especial_incrementada_dos_ley_20628_acumulada As Decimal

   ''' <summary>
   ''' Percentage from the scale row read for the top bracket. A MENSUAL withholding cannot exceed
   ''' this share of the month's taxable pay.
   ''' </summary>
   Private porcentaje_maximo_retenible As Decimal

   ''' <summary>
   ''' Year-to-date working-day overtime, own plus other employers'. It is subtracted from the net
   ''' base before the second bracket lookup.
   ''' </summary>
   Private horas_extras_dias_habiles_acumuladas As Decimal

   ''' <summary>
   ''' Year-to-date net base after all deductions and increments. It drives the bracket lookups and
   ''' the determined tax, and it is a field because EstablecerTramoTablaDeEscala reads it.
   ''' </summary>
   Private remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 As Decimal

   ''' <summary>
   ''' Values read from GANANCIAS_ESCALA90. The first percentage belongs to the bracket of the full
   ''' net base. The other three are the fixed amount, percentage and lower bound of the bracket for
   ''' the net base without working-day overtime. Only those three enter the tax formula; the first
   ''' percentage is only reported.
   ''' </summary>
   Private porcentaje_escala90_con_horas_extras As Decimal
   Private porcentaje_escala90_sin_con_horas_extras As Decimal
   Private monto_escala90 As Decimal
   Private excedente_escala90 As Decimal

   ''' <summary>
   ''' Tax for the year to date from the bracket formula; 0 when the net base is not positive.
   ''' </summary>
   Private impuesto_determinado As Decimal

   ''' <summary>
   ''' Determined tax minus every withholding already made. It can be negative, and it is reported
   ''' as the balance before any cap.
   ''' </summary>
   Private retencion_antes_del_tope_porcentaje_maximo As Decimal

   ''' <summary>
   ''' Value returned by Calcular_ganancias: the pre-cap figure, capped only for MENSUAL.
   ''' </summary>
   Private retencion_ganancias_del_mes As Decimal

   ''' <summary>
   ''' When True, Calcular skips LeerDeduccionesGenerales and LeerRentecionesGanancias. The
   ''' increment functions set it, because the increments do not use those figures.
   ''' </summary>
   Private flag_optimizar_por_llamada_deduccion_incrementada As Boolean

   ''' <summary>
   ''' Public outputs of a run. Calcular_ganancias either zeroes or reassigns every one on each run,
   ''' so afterwards they describe only that run's employee and month.
   ''' </summary>
   Public RESULTADO_FECHA_DESDE As Date
   Public RESULTADO_FECHA_HASTA As Date
   Public RESULTADO_MESES As Byte
   Public RESULTADO_TRANSPORTE_LARGA_DISTANCIA As Byte
   Public RESULTADO_BENEFICIO As Byte
   Public RESULTADO_REMUNERACION_BRUTA As Decimal
   Public RESULTADO_REMUNERACION_BRUTA_EVENTUAL As Decimal
   Public RESULTADO_REMUNERACION_SAC_1RACUOTA As Decimal
   Public RESULTADO_REMUNERACION_SAC_2DACUOTA As Decimal
   Public RESULTADO_REMUNERACION_HORAS_EXTRAS As Decimal
   Public RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS As Decimal
   Public RESULTADO_REMUNERACION_MATERIAL_DIDACTICO As Decimal
   Public RESULTADO_REMUNERACION_BONOS_PRODUCTIVIDAD As Decimal
   Public RESULTADO_REMUNERACION_FALLO_CAJA As Decimal
   Public RESULTADO_REMUNERACION_EXENTO As Decimal
   Public RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO As Decimal
   Public RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO As Decimal
   Public RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO As Decimal
   Public RESULTADO_REMUNERACION_EXENTO_L27549 As Decimal
   Public RESULTADO_REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO As Decimal
   Public RESULTADO_REMUNERACION_FALLO_CAJA_EXENTO As Decimal
   Public RESULTADO_REMUNERACION_COMPENSACION_GASTOS_TELETRABAJO_EXENTO As Decimal
   Public RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO As Decimal
   Public RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO As Decimal
   Public RESULTADO_DEDUCCION_JUBILACION As Decimal
   Public RESULTADO_DEDUCCION_OBRA_SOCIAL As Decimal
   Public RESULTADO_DEDUCCION_CUOTA_SINDICAL As Decimal
   Public RESULTADO_DEDUCCION_OTROS_DESCUENTOS As Decimal
   Public RESULTADO_REMUNERACION_EMPLEADORES_BRUTA As Decimal
   Public RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL As Decimal
   Public RESULTADO_REMUNERACION_EMPLEADORES_SAC_1RACUOTA As Decimal
   Public RESULTADO_REMUNERACION_EMPLEADORES_SAC_2DACUOTA As Decimal
   Public RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES As Decimal
   Public RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES As Decimal
   Public RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES As Decimal
   Public RESULTADO_REMUNERACION_EXENTO_EMPLEADORES As Decimal
   Public RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES As Decimal
   Public RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES As Decimal
   Public RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES As Decimal
   Public RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES As Decimal
   Public RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES As Decimal
   Public RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES As Decimal
   Public RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES As Decimal
   Public RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES As Decimal
   Public RESULTADO_DEDUCCION_SEGURO_VIDA As Decimal
   Public RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO As Decimal
   Public RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION As Decimal
   Public RESULTADO_DEDUCCION_GASTOS_SEPELIO As Decimal
   Public RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS As Decimal
   Public RESULTADO_DEDUCCION_DONACIONES_FISCO As Decimal
   Public RESULTADO_DEDUCCION_HONORARIOS_MEDICOS As Decimal
   Public RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS As Decimal
   Public RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL As Decimal
   Public RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION As Decimal
   Public RESULTADO_DEDUCCION_ALQUILER_VIVIENDA As Decimal
   Public RESULTADO_DEDUCCION_PERSONAL_DOMESTICO As Decimal
   Public RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR As Decimal
   Public RESULTADO_DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO As Decimal
   Public RESULTADO_DEDUCCION_GNI As Decimal
   Public RESULTADO_DEDUCCION_ESPECIAL As Decimal
   Public RESULTADO_DEDUCCION_ESPECIAL_UNO_LEY20628 As Decimal
   Public RESULTADO_DEDUCCION_ESPECIAL_DOS_LEY20628 As Decimal
   Public RESULTADO_DEDUCCION_ESPECIFICA As Decimal
   Public RESULTADO_DEDUCCION_FAMILIARES As Decimal
   Public RESULTADO_DEDUCCION_CONYUGE As Decimal
   Public RESULTADO_CANTIDAD_HIJOS As Integer
   Public RESULTADO_DEDUCCION_HIJOS As Decimal
   Public RESULTADO_IMPUESTO_REMUNERACION_NETA As Decimal
   Public RESULTADO_IMPUESTO_ALICUOTA_90 As Decimal
   Public RESULTADO_IMPUESTO_ALICUOTA_SIN_HORAS As Decimal
   Public RESULTADO_IMPUESTO_DETERMINADO As Decimal
   Public RESULTADO_IMPUESTO_RETENIDO As Decimal
   Public RESULTADO_IMPUESTO_PAGOS_CUENTA As Decimal
   Public RESULTADO_IMPUESTO_SALDO As Decimal
   Public RESULTADO_TOTAL_REMUNERACION_GRAVADA As Decimal
   Public RESULTADO_TOTAL_REMUNERACION_EXENTA As Decimal
   Public RESULTADO_TOTAL_DEDUCCION_GENERAL As Decimal
   Public RESULTADO_TOTAL_DEDUCCION_PERSONAL As Decimal
   Public RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628 As Decimal
   Public RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628 As Decimal

   ''' <summary>
   ''' Fills the employee's monthly arrays from pay concepts. The current month may come from the
   ''' in-memory liquidation concepts, and months 1 to mes come from stored receipts. Each concept
   ''' is routed by its tipo_ganancias and signed by its tipo. All writes use +=, so the arrays must
   ''' already have been zeroed by Calcular.
   ''' </summary>
   Private Sub LeerDatosRecibos()

      ' For a month earlier than MES_ACTIVADO the in-memory step is skipped, and only stored
      ' receipts count.
      If MES_ACTIVADO <= mes Then        'SI LA LIQUIDACIÓN ESTÁ EN ESTADO INGRESADA O SIMULACIÓN
         If IsNothing(_CONCEPTOS) = False Then        'LEE EL ARRAY DE CONCEPTOS PARA EL CÁLCULO DEL MES ACTIVADO
            ' Only whether _CONCEPTOS is non-Nothing is checked. The loop then reads
            ' M_CONCEPTOS.ColeccionConceptosLiquidacion and writes every amount into slot mes.
            For Each miconcepto As ClassConceptoLiquidacion In M_CONCEPTOS.ColeccionConceptosLiquidacion
               ' ANUAL and NO_HABITUAL concepts are signed by tipo: DESCUENTO subtracts,
               ' REMUNERATIVO and NO_REMUNERATIVO add, and INFORMATIVO goes to the sin_descuento
               ' arrays. The single-array routes further down only ask whether tipo is DESCUENTO.
               Select Case miconcepto.tipo_ganancias
                  Case mTipos.TiposConceptoGananciaENUM.ANUAL
                     Select Case miconcepto.tipo
                        Case mTipos.TiposConceptoENUM.REMUNERATIVO
                           remuneracion_con_descuento(mes) += miconcepto.ValorMonto
                        Case mTipos.TiposConceptoENUM.DESCUENTO
                           remuneracion_con_descuento(mes) -= miconcepto.ValorMonto
                        Case mTipos.TiposConceptoENUM.NO_REMUNERATIVO
                           remuneracion_con_descuento(mes) += miconcepto.ValorMonto
                        Case mTipos.TiposConceptoENUM.INFORMATIVO
                           ' The concept's computa_SAC flag decides which of the two informative
                           ' arrays receives the amount.
                           If miconcepto.ValorMonto <> 0 Then
                              If miconcepto.computa_SAC = True Then
                                 remuneracion_sin_descuento_computable_sac(mes) += miconcepto.ValorMonto
                              Else
                                 remuneracion_sin_descuento_no_computable_sac(mes) += miconcepto.ValorMonto
                              End If
                           End If
                     End Select
                  ' NO_HABITUAL concepts are kept apart so that
                  ' CalcularProrrateosConceptosNoHabituales can spread them over the remaining
                  ' months instead of taxing them in one month.
                  Case mTipos.TiposConceptoGananciaENUM.NO_HABITUAL
                     Select Case miconcepto.tipo
                        Case mTipos.TiposConceptoENUM.REMUNERATIVO
                           remuneracion_con_descuento_no_habitual(mes) += miconcepto.ValorMonto
                        Case mTipos.TiposConceptoENUM.DESCUENTO
                           remuneracion_con_descuento_no_habitual(mes) -= miconcepto.ValorMonto
                        Case mTipos.TiposConceptoENUM.NO_REMUNERATIVO
                           remuneracion_con_descuento_no_habitual(mes) += miconcepto.ValorMonto
                        Case mTipos.TiposConceptoENUM.INFORMATIVO
                           remuneracion_sin_descuento_no_habitual(mes) += miconcepto.ValorMonto
                     End Select
                  ' On these routes any tipo other than DESCUENTO adds, so INFORMATIVO or
                  ' NO_REMUNERATIVO concepts count as positive amounts.
                  Case mTipos.TiposConceptoGananciaENUM.HORAS_EXTRAS_DIAS_HABILES
                     If miconcepto.tipo <> mTipos.TiposConceptoENUM.DESCUENTO Then
                        horas_extras_dias_habiles(mes) += miconcepto.ValorMonto
                     Else
                        horas_extras_dias_habiles(mes) -= miconcepto.ValorMonto
                     End If
                  Case mTipos.TiposConceptoGananciaENUM.HORAS_EXTRAS_DIAS_NO_HABILES
                     If miconcepto.tipo <> mTipos.TiposConceptoENUM.DESCUENTO Then
                        horas_extras_dias_no_habiles(mes) += miconcepto.ValorMonto
                     Else
                        horas_extras_dias_no_habiles(mes) -= miconcepto.ValorMonto
                     End If
                  Case mTipos.TiposConceptoGananciaENUM.MOVILIDAD_VIATICOS
                     If miconcepto.tipo <> mTipos.TiposConceptoENUM.DESCUENTO Then
                        remuneracion_movilidad_viaticos(mes) += miconcepto.ValorMonto
                     Else
                        remuneracion_movilidad_viaticos(mes) -= miconcepto.ValorMonto
                     End If
                  Case mTipos.TiposConceptoGananciaENUM.MOVILIDAD_VIATICOS_EXENTO
                     If miconcepto.tipo <> mTipos.TiposConceptoENUM.DESCUENTO Then
                        remuneracion_movilidad_viaticos_exento(mes) += miconcepto.ValorMonto
                     Else
                        remuneracion_movilidad_viaticos_exento(mes) -= miconcepto.ValorMonto
                     End If
                  Case mTipos.TiposConceptoGananciaENUM.MATERIAL_DIDACTICO
                     If miconcepto.tipo <> mTipos.TiposConceptoENUM.DESCUENTO Then
                        remuneracion_material_didactico(mes) += miconcepto.ValorMonto
                     Else
                        remuneracion_material_didactico(mes) -= miconcepto.ValorMonto
                     End If
                  Case mTipos.TiposConceptoGananciaENUM.MATERIAL_DIDACTICO_EXENTO
                     If miconcepto.tipo <> mTipos.TiposConceptoENUM.DESCUENTO Then
                        remuneracion_material_didactico_exento(mes) += miconcepto.ValorMonto
                     Else
                        remuneracion_material_didactico_exento(mes) -= miconcepto.ValorMonto
                     End If
                  Case mTipos.TiposConceptoGananciaENUM.SAC_CON_DESCUENTO
                     If miconcepto.tipo <> mTipos.TiposConceptoENUM.DESCUENTO Then
                        remuneracion_sac_con_descuento(mes) += miconcepto.ValorMonto
                     Else
                        remuneracion_sac_con_descuento(mes) -= miconcepto.ValorMonto
                     End If
                  Case mTipos.TiposConceptoGananciaENUM.SAC_SIN_DESCUENTO
                     If miconcepto.tipo <> mTipos.TiposConceptoENUM.DESCUENTO Then
                        remuneracion_sac_sin_descuento(mes) += miconcepto.ValorMonto
                     Else
                        remuneracion_sac_sin_descuento(mes) -= miconcepto.ValorMonto
                     End If
                  ' A concept marked for prorating goes to ju_no_habitual and is later divided
                  ' over the remaining months of the year, like non-habitual pay; the same split
                  ' applies to OBRA_SOCIAL and CUOTA_SINDICAL below.
                  Case mTipos.TiposConceptoGananciaENUM.JUBILACION
                     If miconcepto.prorratear_ganancias = False Then
                        ju(mes) += miconcepto.ValorMonto
                     Else
                        ju_no_habitual(mes) += miconcepto.ValorMonto
                     End If
                  Case mTipos.TiposConceptoGananciaENUM.OBRA_SOCIAL
                     If miconcepto.prorratear_ganancias = False Then
                        os(mes) += miconcepto.ValorMonto
                     Else
                        os_no_habitual(mes) += miconcepto.ValorMonto
                     End If
                  Case mTipos.TiposConceptoGananciaENUM.CUOTA_SINDICAL
                     If miconcepto.prorratear_ganancias = False Then
                        gr(mes) += miconcepto.ValorMonto
                     Else
                        gr_no_habitual(mes) += miconcepto.ValorMonto
                     End If
                  ' Added regardless of tipo, so a DESCUENTO concept on this route still increases
                  ' otros_descuentos.
                  Case mTipos.TiposConceptoGananciaENUM.OTROS_DESCUENTOS
                     otros_descuentos(mes) += miconcepto.ValorMonto
                  Case mTipos.TiposConceptoGananciaENUM.SUMA_ES_OTROS_DESCUENTOS_RGL_87_2021
                     'NO TIENE PROCESAMIENTO EN EL CÁLCULO DEL PROGRAMA, SE ESTABLECE AUTOMATICAMENTE EL MONTO DEL CONCEPTO EN EL CÁLCULO DE LA LIQUIDACIÓN
                  Case mTipos.TiposConceptoGananciaENUM.INCREMENTO_DEDUCCION_ESPECIAL
                     incrementoDeduccionEspecial(mes) += miconcepto.ValorMonto

                  ' These types take no part in the calculation: their Case bodies are empty. Any
                  ' value not listed is ignored as well, because the Select has no Case Else.
                  Case mTipos.TiposConceptoGananciaENUM.NO_SE_UTILIZA
                  Case mTipos.TiposConceptoGananciaENUM.SAC_CON_DESCUENTO_PATRONAL
                  Case mTipos.TiposConceptoGananciaENUM.JUBILACION_PATRONAL
                  Case mTipos.TiposConceptoGananciaENUM.OBRA_SOCIAL_PATRONAL
                  Case mTipos.TiposConceptoGananciaENUM.OBRA_SOCIAL_ADICIONAL
                  Case mTipos.TiposConceptoGananciaENUM.CUOTA_SINDICAL_PATRONAL
                  Case mTipos.TiposConceptoGananciaENUM.RETENCION_GANANCIAS_MES
                  Case mTipos.TiposConceptoGananciaENUM.RETENCION_GANANCIAS_MES_PATRONAL
                  Case mTipos.TiposConceptoGananciaENUM.RETENCION_GANANCIAS_AJUSTE_PATRONAL
                  Case mTipos.TiposConceptoGananciaENUM.RETENCION_GANANCIAS_AJUSTE
                  Case mTipos.TiposConceptoGananciaENUM.GASTO_DEDUCCION
                  Case mTipos.TiposConceptoGananciaENUM.INGRESO_GRAVADO
                  Case mTipos.TiposConceptoGananciaENUM.EXENTO_RGL20
                  Case mTipos.TiposConceptoGananciaENUM.EXENTO_RGL48
                  Case mTipos.TiposConceptoGananciaENUM.EXENTO_SAC
                  Case mTipos.TiposConceptoGananciaENUM.EXENTO_BONOS
                  Case mTipos.TiposConceptoGananciaENUM.IMPUESTO_ESPECIAL
                  Case mTipos.TiposConceptoGananciaENUM.ALICUOTA_90
               End Select
            Next
         End If
      End If

      ' One connection is opened for all months. The loop runs from 1 to mes inclusive, so stored
      ' receipt rows for the current month add into the same slots as the in-memory concepts.
      Using miconexion = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))          'LEE LA TABLA DE RECIBOS PARA EL CÁLCULO DE LOS MESES PREVIOS AL MES DEL CÁLCULO
         miconexion.Open()
         For i As Integer = 1 To mes
            ' Joins each receipt line to its concept definition to get the SAC flag, the
            ' tipo_ganancias route and the prorating flag. Parameters keep the query text the same
            ' for every month.
            Dim mi_consulta_sql = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO, " &
                     "CONCEPTOS.SAC, CONCEPTOS.TIPO_GANANCIAS, CONCEPTOS.PRORRATEAR_GANANCIAS " &
                     "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS " &
                     "ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                     "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO " &
                     "AND LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO " &
                     "AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES"
            Using micomando = New SqlClient.SqlCommand(mi_consulta_sql, miconexion)
               micomando.Parameters.AddWithValue("@LEGAJO", legajo)
               micomando.Parameters.AddWithValue("@ANIO", anio)
               micomando.Parameters.AddWithValue("@MES", i)
               Dim miReader As SqlClient.SqlDataReader
               miReader = micomando.ExecuteReader
               While miReader.Read
                  ' Reader columns come back as Object, so the Select comparisons and the +=
                  ' updates rely on implicit conversion to the enum and Decimal types.
                  Select Case miReader.Item("tipo_ganancias")
                     Case mTipos.TiposConceptoGananciaENUM.ANUAL
                        Select Case miReader.Item("TIPO")
                           Case mTipos.TiposConceptoENUM.REMUNERATIVO
                              remuneracion_con_descuento(i) += miReader.Item("MONTO")
                           Case mTipos.TiposConceptoENUM.DESCUENTO
                              remuneracion_con_descuento(i) -= miReader.Item("MONTO")
                           Case mTipos.TiposConceptoENUM.NO_REMUNERATIVO
                              remuneracion_con_descuento(i) += miReader.Item("MONTO")
                           Case mTipos.TiposConceptoENUM.INFORMATIVO
                              ' The SAC column plays the role that computa_SAC plays on the
                              ' in-memory path.
                              If miReader.Item("SAC") = True Then
                                 remuneracion_sin_descuento_computable_sac(i) += miReader.Item("MONTO")
                              Else
                                 remuneracion_sin_descuento_no_computable_sac(i) += miReader.Item("MONTO")
                              End If
                        End Select
                     ' Unlike the in-memory path, stored MOVILIDAD_VIATICOS and MATERIAL_DIDACTICO
                     ' rows, taxable or exempt, count only when TIPO is REMUNERATIVO (adds) or
                     ' DESCUENTO (subtracts). Any other TIPO is ignored on these four routes.
                     Case mTipos.TiposConceptoGananciaENUM.MOVILIDAD_VIATICOS
                        Select Case miReader.Item("TIPO")
                           Case mTipos.TiposConceptoENUM.REMUNERATIVO
                              remuneracion_movilidad_viaticos(i) += miReader.Item("MONTO")
                           Case mTipos.TiposConceptoENUM.DESCUENTO
                              remuneracion_movilidad_viaticos(i) -= miReader.Item("MONTO")
                        End Select
                     Case mTipos.TiposConceptoGananciaENUM.MOVILIDAD_VIATICOS_EXENTO
                        Select Case miReader.Item("TIPO")
                           Case mTipos.TiposConceptoENUM.REMUNERATIVO
                              remuneracion_movilidad_viaticos_exento(i) += miReader.Item("MONTO")
                           Case mTipos.TiposConceptoENUM.DESCUENTO
                              remuneracion_movilidad_viaticos_exento(i) -= miReader.Item("MONTO")
                        End Select
                     Case mTipos.TiposConceptoGananciaENUM.MATERIAL_DIDACTICO
                        Select Case miReader.Item("TIPO")
                           Case mTipos.TiposConceptoENUM.REMUNERATIVO
                              remuneracion_material_didactico(i) += miReader.Item("MONTO")
                           Case mTipos.TiposConceptoENUM.DESCUENTO
                              remuneracion_material_didactico(i) -= miReader.Item("MONTO")
                        End Select
                     Case mTipos.TiposConceptoGananciaENUM.MATERIAL_DIDACTICO_EXENTO
                        Select Case miReader.Item("TIPO")
                           Case mTipos.TiposConceptoENUM.REMUNERATIVO
                              remuneracion_material_didactico_exento(i) += miReader.Item("MONTO")
                           Case mTipos.TiposConceptoENUM.DESCUENTO
                              remuneracion_material_didactico_exento(i) -= miReader.Item("MONTO")
                        End Select

                     ' Overtime rows follow the in-memory rule: anything other than DESCUENTO
                     ' adds.
                     Case mTipos.TiposConceptoGananciaENUM.HORAS_EXTRAS_DIAS_HABILES
                        If miReader.Item("TIPO") <> mTipos.TiposConceptoENUM.DESCUENTO Then
                           horas_extras_dias_habiles(i) += miReader.Item("MONTO")
                        Else
                           horas_extras_dias_habiles(i) -= miReader.Item("MONTO")
                        End If
                     Case mTipos.TiposConceptoGananciaENUM.HORAS_EXTRAS_DIAS_NO_HABILES
                        If miReader.Item("TIPO") <> mTipos.TiposConceptoENUM.DESCUENTO Then
                           horas_extras_dias_no_habiles(i) += miReader.Item("MONTO")
                        Else
                           horas_extras_dias_no_habiles(i) -= miReader.Item("MONTO")
                        End If
                     Case mTipos.TiposConceptoGananciaENUM.NO_HABITUAL
                        Select Case miReader.Item("TIPO")
                           Case mTipos.TiposConceptoENUM.REMUNERATIVO
                              remuneracion_con_descuento_no_habitual(i) += miReader.Item("MONTO")
                           Case mTipos.TiposConceptoENUM.DESCUENTO
                              remuneracion_con_descuento_no_habitual(i) -= miReader.Item("MONTO")
                           Case mTipos.TiposConceptoENUM.NO_REMUNERATIVO
                              remuneracion_con_descuento_no_habitual(i) += miReader.Item("MONTO")
                           Case mTipos.TiposConceptoENUM.INFORMATIVO
                              remuneracion_sin_descuento_no_habitual(i) += miReader.Item("MONTO")
                        End Select
                     Case mTipos.TiposConceptoGananciaENUM.SAC_CON_DESCUENTO
                        If miReader.Item("TIPO") <> mTipos.TiposConceptoENUM.DESCUENTO Then
                           remuneracion_sac_con_descuento(i) += miReader.Item("MONTO")
                        Else
                           remuneracion_sac_con_descuento(i) -= miReader.Item("MONTO")
                        End If
                     Case mTipos.TiposConceptoGananciaENUM.SAC_SIN_DESCUENTO
                        If miReader.Item("TIPO") <> mTipos.TiposConceptoENUM.DESCUENTO Then
                           remuneracion_sac_sin_descuento(i) += miReader.Item("MONTO")
                        Else
                           remuneracion_sac_sin_descuento(i) -= miReader.Item("MONTO")
                        End If
                     Case mTipos.TiposConceptoGananciaENUM.JUBILACION
                        ' PRORRATEAR_GANANCIAS chooses between the plain and the _no_habitual
                        ' array, as prorratear_ganancias does for in-memory concepts.
                        If miReader.Item("PRORRATEAR_GANANCIAS") = False Then
                           ju(i) += miReader.Item("MONTO")
                        Else
                           ju_no_habitual(i) += miReader.Item("MONTO")
                        End If
                     Case mTipos.TiposConceptoGananciaENUM.OBRA_SOCIAL
                        If miReader.Item("PRORRATEAR_GANANCIAS") = False Then
                           os(i) += miReader.Item("MONTO")
                        Else
                           os_no_habitual(i) += miReader.Item("MONTO")
                        End If
                     Case mTipos.TiposConceptoGananciaENUM.CUOTA_SINDICAL
                        If miReader.Item("PRORRATEAR_GANANCIAS") = False Then
                           gr(i) += miReader.Item("MONTO")
                        Else
                           gr_no_habitual(i) += miReader.Item("MONTO")
                        End If
                     Case mTipos.TiposConceptoGananciaENUM.OTROS_DESCUENTOS
                        otros_descuentos(i) += miReader.Item("MONTO")
                     Case mTipos.TiposConceptoGananciaENUM.INCREMENTO_DEDUCCION_ESPECIAL
                        'TRAE DE LA TABLA RECIBOS TODOS LOS RECIBOS DE LOS EMPLEADOS QUE TIENE INCREMENTO_DEDUCCION_ESPECIAL
                        incrementoDeduccionEspecial(i) += miReader.Item("MONTO")
                     Case mTipos.TiposConceptoGananciaENUM.NO_SE_UTILIZA

                     Case mTipos.TiposConceptoGananciaENUM.SUMA_ES_OTROS_DESCUENTOS_RGL_87_2021
                        'SE CARGA EN LA LIQUIDACIÓN, NO NECESITA PROCESAMIENTO
                     Case mTipos.TiposConceptoGananciaENUM.SAC_CON_DESCUENTO_PATRONAL

                     Case mTipos.TiposConceptoGananciaENUM.JUBILACION_PATRONAL

                     Case mTipos.TiposConceptoGananciaENUM.OBRA_SOCIAL_PATRONAL

                     Case mTipos.TiposConceptoGananciaENUM.OBRA_SOCIAL_ADICIONAL

                     Case mTipos.TiposConceptoGananciaENUM.CUOTA_SINDICAL_PATRONAL

                     Case mTipos.TiposConceptoGananciaENUM.RETENCION_GANANCIAS_MES

                     Case mTipos.TiposConceptoGananciaENUM.RETENCION_GANANCIAS_MES_PATRONAL

                     Case mTipos.TiposConceptoGananciaENUM.RETENCION_GANANCIAS_AJUSTE_PATRONAL

                     Case mTipos.TiposConceptoGananciaENUM.RETENCION_GANANCIAS_AJUSTE

                     Case mTipos.TiposConceptoGananciaENUM.GASTO_DEDUCCION

                     Case mTipos.TiposConceptoGananciaENUM.INGRESO_GRAVADO

                     Case mTipos.TiposConceptoGananciaENUM.EXENTO_RGL20

                     Case mTipos.TiposConceptoGananciaENUM.EXENTO_RGL48

                     Case mTipos.TiposConceptoGananciaENUM.EXENTO_SAC

                     Case mTipos.TiposConceptoGananciaENUM.EXENTO_BONOS

                     Case mTipos.TiposConceptoGananciaENUM.IMPUESTO_ESPECIAL

                     Case mTipos.TiposConceptoGananciaENUM.ALICUOTA_90

                  End Select
               End While
               ' The reader is closed before the next month's command runs on the same connection.
               ' Without multiple active result sets, SqlClient allows only one open reader per
               ' connection.
               miReader.Close()
            End Using
         Next
      End Using

   End Sub

   ''' <summary>
   ''' Reads the other-employer figures declared on the F572 for each month from 1 to mes. Several
   ''' rows for the same legajo and period add into the same month, and a month with no row stays at
   ''' zero.
   ''' </summary>
   Private Sub LeerOtrosEmpleadoresF572()
      Using miconexion = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))          'LEE LA TABLA DE OTROS EMPLEADORES PARA LOS MESES HASTA EL MES DEL CÁLCULO
         miconexion.Open()
         For i As Integer = 1 To mes
            ' Period key as text; for example, anio 2022 and i 3 give 2022/03.
            Dim miperiodo As String = Format(anio, "0000") & "/" & Format(i, "00")
            Using micomando = New SqlClient.SqlCommand("SELECT * FROM LEGAJOS_F572_OTROS_EMPLEADORES WHERE LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", miconexion)
               micomando.Parameters.AddWithValue("@LEGAJO", legajo)
               ' EJERCICIO is passed as text; LTrim on the year's ToString leaves it unchanged.
               micomando.Parameters.AddWithValue("@EJERCICIO", LTrim(anio.ToString))
               micomando.Parameters.AddWithValue("@PERIODO", miperiodo)
               Dim miReader As SqlClient.SqlDataReader
               miReader = micomando.ExecuteReader
               While miReader.Read
                  ' bruto2 is treated as non-habitual pay and bruto1, further down, as habitual
                  ' pay. Only bruto2 is prorated later.
                  remuneracion_con_descuento_no_habitual_empleadores(i) += miReader.Item("bruto2")
                  remuneracion_sac_empleadores(i) += miReader.Item("sac")

                  ' Columns ending in 1 go to the habitual arrays, and those ending in 2 go to the
                  ' non-habitual arrays that are prorated.
                  ju_empleadores(i) += miReader.Item("retencion_ju1")
                  ju_no_habitual_empleadores(i) += miReader.Item("retencion_ju2")
                  os_empleadores(i) += miReader.Item("retencion_os1")
                  os_no_habitual_empleadores(i) += miReader.Item("retencion_os2")
                  gr_empleadores(i) += miReader.Item("retencion_gr1")
                  gr_no_habitual_empleadores(i) += miReader.Item("retencion_gr2")
                  otros_descuentos_empleadores(i) += miReader.Item("otras_retenciones")

                  remuneracion_con_descuento_empleadores(i) += miReader.Item("bruto1")
               End While

               miReader.Close()
            End Using
         Next

      End Using
   End Sub

   ''' <summary>
   ''' Spreads each non-habitual amount over the rest of the year. For every month i1 up to mes, it
   ''' adds, for each month i2 from 1 to i1, the amount paid in i2 divided by the months from i2
   ''' through December. Run it only after both readers and only once per run, because the targets
   ''' accumulate.
   ''' </summary>
   Private Sub CalcularProrrateosConceptosNoHabituales()
      For i1 As Integer = 1 To mes                                                               'CALCULA LOS PRORRATEOS DE LOS CONCEPTOS NO HABITUALES
         For i2 As Integer = 1 To i1
            ' Months left in the year, counting i2 itself: January gives 12, March gives 10 and
            ' December gives 1. So 1200 paid in March adds 120 to each of months 3 up to mes, and
            ' nothing to months 1 and 2.
            Dim m = 12 - i2 + 1
            remuneracion_con_descuento_prorrateo_no_habitual(i1) += remuneracion_con_descuento_no_habitual(i2) / m
            remuneracion_sin_descuento_prorrateo_no_habitual(i1) += remuneracion_sin_descuento_no_habitual(i2) / m
            remuneracion_con_descuento_prorrateo_no_habitual_empleadores(i1) += remuneracion_con_descuento_no_habitual_empleadores(i2) / m
            remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(i1) += remuneracion_sin_descuento_no_habitual_empleadores(i2) / m
            ju_prorrateo_no_habitual(i1) += ju_no_habitual(i2) / m
            os_prorrateo_no_habitual(i1) += os_no_habitual(i2) / m
            gr_prorrateo_no_habitual(i1) += gr_no_habitual(i2) / m
            ju_prorrateo_no_habitual_empleadores(i1) += ju_no_habitual_empleadores(i2) / m
            os_prorrateo_no_habitual_empleadores(i1) += os_no_habitual_empleadores(i2) / m
            gr_prorrateo_no_habitual_empleadores(i1) += gr_no_habitual_empleadores(i2) / m
         Next
      Next

   End Sub

   ''' <summary>
   ''' Reads the F572 general deductions. Eleven concepts are read month by month for months 1 to
   ''' mes, and four are read as a single total from January up to mes. Every query sums with
   ''' ISNULL, so an employee with nothing filed gets zeros rather than an error.
   ''' </summary>
   Private Sub LeerDeduccionesGenerales()
      Using miconexion = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))          'LEE LAS DEDUCCIONES GENERALES DEL F572 HASTA EL MES DEL CÁLCULO
         miconexion.Open()
         For i As Integer = 1 To mes
            Dim miperiodo As String = Format(anio, "0000") & "/" & Format(i, "00")
            ' CONCEPTO is matched by exact text, so a filing stored under any other spelling is
            ' not counted.
            Using micomando = New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'CUOTAS MEDICAS' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", miconexion)
               micomando.Parameters.AddWithValue("@LEGAJO", legajo)
               micomando.Parameters.AddWithValue("@EJERCICIO", LTrim(anio.ToString))
               micomando.Parameters.AddWithValue("@PERIODO", miperiodo)
               ' ExecuteScalar returns the sum as an Object, which is converted implicitly to
               ' Decimal on assignment.
               cuotasmedicoasistenciales(i) = micomando.ExecuteScalar
            End Using
            Using micomando = New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'DONACIONES' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", miconexion)
               micomando.Parameters.AddWithValue("@LEGAJO", legajo)
               micomando.Parameters.AddWithValue("@EJERCICIO", LTrim(anio.ToString))
               micomando.Parameters.AddWithValue("@PERIODO", miperiodo)
               donacionesfisco(i) = micomando.ExecuteScalar
            End Using
            Using micomando = New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'PERSONAL DOMESTICO' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", miconexion)
               micomando.Parameters.AddWithValue("@LEGAJO", legajo)
               micomando.Parameters.AddWithValue("@EJERCICIO", LTrim(anio.ToString))
               micomando.Parameters.AddWithValue("@PERIODO", miperiodo)
               personaldomestico(i) = micomando.ExecuteScalar
            End Using
            Using micomando = New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'INTERESES HIPOTECARIOS' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", miconexion)
               micomando.Parameters.AddWithValue("@LEGAJO", legajo)
               micomando.Parameters.AddWithValue("@EJERCICIO", LTrim(anio.ToString))
               micomando.Parameters.AddWithValue("@PERIODO", miperiodo)
               intereseshipotecariosmes(i) = micomando.ExecuteScalar
            End Using
            Using micomando = New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'SEPELIO' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", miconexion)
               micomando.Parameters.AddWithValue("@LEGAJO", legajo)
               micomando.Parameters.AddWithValue("@EJERCICIO", LTrim(anio.ToString))
               micomando.Parameters.AddWithValue("@PERIODO", miperiodo)
               gastossepeliomes(i) = micomando.ExecuteScalar
            End Using
            Using micomando = New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'AMORTIZACION RODADOS' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", miconexion)
               micomando.Parameters.AddWithValue("@LEGAJO", legajo)
               micomando.Parameters.AddWithValue("@EJERCICIO", LTrim(anio.ToString))
               micomando.Parameters.AddWithValue("@PERIODO", miperiodo)
               gastosamortizacionrodados(i) = micomando.ExecuteScalar
            End Using
            Using micomando = New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0)  FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'APORTES CAPITAL SOCIAL' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", miconexion)
               micomando.Parameters.AddWithValue("@LEGAJO", legajo)
               micomando.Parameters.AddWithValue("@EJERCICIO", LTrim(anio.ToString))
               micomando.Parameters.AddWithValue("@PERIODO", miperiodo)
               aportescapitalsocial(i) = micomando.ExecuteScalar
            End Using
            Using micomando = New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'APORTES CAJA PREVISION' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", miconexion)
               micomando.Parameters.AddWithValue("@LEGAJO", legajo)
               micomando.Parameters.AddWithValue("@EJERCICIO", LTrim(anio.ToString))
               micomando.Parameters.AddWithValue("@PERIODO", miperiodo)
               aportescajaprevision(i) = micomando.ExecuteScalar
            End Using
            Using micomando = New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'ALQUILER VIVIENDA' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", miconexion)
               micomando.Parameters.AddWithValue("@LEGAJO", legajo)
               micomando.Parameters.AddWithValue("@EJERCICIO", LTrim(anio.ToString))
               micomando.Parameters.AddWithValue("@PERIODO", miperiodo)
               gastosalquilervivienda(i) = micomando.ExecuteScalar
            End Using
            ' Viaticos paid by the employer are read and reported, but the tax base in
            ' Calcular_ganancias does not subtract them.
            Using micomando = New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'VIATICOS PAGADOS POR EMPLEADOR' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", miconexion)
               micomando.Parameters.AddWithValue("@LEGAJO", legajo)
               micomando.Parameters.AddWithValue("@EJERCICIO", LTrim(anio.ToString))
               micomando.Parameters.AddWithValue("@PERIODO", miperiodo)
               gastosviaticos(i) = micomando.ExecuteScalar
            End Using
            Using micomando = New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0)  FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'INDUMENTARIA TRABAJO' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", miconexion)
               micomando.Parameters.AddWithValue("@LEGAJO", legajo)
               micomando.Parameters.AddWithValue("@EJERCICIO", LTrim(anio.ToString))
               micomando.Parameters.AddWithValue("@PERIODO", miperiodo)
               gastosindumentariatrabajo(i) = micomando.ExecuteScalar
            End Using
         Next
         ' PERIODO <= compares text. Because months are zero-padded to two digits, 2022/09 sorts
         ' before 2022/10, and the range from January to mes works.
         Using micomando = New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'GASTOS MEDICOS' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO <= @PERIODO", miconexion)
            micomando.Parameters.AddWithValue("@LEGAJO", legajo)
            ' Str puts a leading space before a positive number and LTrim removes it, giving the
            ' same text as anio.ToString used elsewhere.
            micomando.Parameters.AddWithValue("@EJERCICIO", LTrim(Str(anio)))
            micomando.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
            gastos_medicos_anual = micomando.ExecuteScalar
         End Using
         Using micomando = New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'SEGURO DE VIDA' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO <= @PERIODO", miconexion)
            micomando.Parameters.AddWithValue("@LEGAJO", legajo)
            micomando.Parameters.AddWithValue("@EJERCICIO", LTrim(Str(anio)))
            micomando.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
            seguro_vida_contratado_anual = micomando.ExecuteScalar
         End Using
         Using micomando = New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'CUOTAPARTES FONDOS INVERSION' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO <= @PERIODO", miconexion)
            micomando.Parameters.AddWithValue("@LEGAJO", legajo)
            micomando.Parameters.AddWithValue("@EJERCICIO", LTrim(Str(anio)))
            micomando.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
            cuota_partes_fondos_inversion_anual = micomando.ExecuteScalar
         End Using
         Using micomando = New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'PLAN DE RETIRO PRIVADO' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO <= @PERIODO", miconexion)
            micomando.Parameters.AddWithValue("@LEGAJO", legajo)
            micomando.Parameters.AddWithValue("@EJERCICIO", LTrim(Str(anio)))
            micomando.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
            plan_retiro_privado_anual = micomando.ExecuteScalar
         End Using
      End Using
   End Sub

   ''' <summary>
   ''' Loads the four deduction caps for the calculation period. The table must have a row for the
   ''' period, because when Read finds none, the first Item access raises an error.
   ''' </summary>
   Private Sub LeerTopesMontoDeduccionesGenerales()
      Using micone = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
         micone.Open()
         Using micom = New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_TOPES_DEDUCCIONES WHERE PERIODO = @PERIODO", micone)
            micom.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
            Dim miread As SqlClient.SqlDataReader
            miread = micom.ExecuteReader
            miread.Read()
            tope_monto_seguro_vida = miread.Item("SEGURO_VIDA")
            tope_monto_gastos_sepelio = miread.Item("GASTOS_SEPELIO")
            tope_monto_itereses_hipotecarios = miread.Item("INTERESES_HIPOTECARIOS")
            tope_monto_personal_domestico = miread.Item("PERSONAL_DOMESTICO")
            miread.Close()
         End Using
      End Using
   End Sub


   ''' <summary>
   ''' Builds the personal deductions: MINIMO and ESPECIAL from the period table, and the child,
   ''' spouse and other-relative amounts from the family rows of the F572. Each family amount is the
   ''' table value at the last month that applies, minus the table value for the month before it
   ''' started, plus any recorded increments in that range.
   ''' </summary>
   Private Sub LeerDeduccionesPersonales()
      '-----------------------------------------------------------------------------------------------
      'LEE LA TABLA GANANCIAS_DEDUCCIONES CON EL PARÁMETRO EL MES, PARA LEER GNI, HIJOS, CONYUGE Y FAMILIARES
      '-----------------------------------------------------------------------------------------------


      deduccion_hijos = 0
      ' The family totals are reset because the loop adds into them. deduccion_minimo and
      ' deduccion_especial are not reset, so they keep an earlier run's values when no table row
      ' is found.
      deduccion_conyuge = 0
      deduccion_familiar = 0

      If tipo_liquidacion = mTipos.TiposLiquidacionGananciasENUM.AJUSTE Then
         mes_deducciones = 12
      Else
         mes_deducciones = mes
      End If

      Using micone = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
         micone.Open()
         Using micom = New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = 1", micone)
            micom.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes_deducciones, "00"))
            Dim miread As SqlClient.SqlDataReader
            miread = micom.ExecuteReader
            ' With no row for that period, MINIMO and ESPECIAL keep whatever the fields already
            ' held.
            If miread.Read Then
               deduccion_minimo = miread.Item("MINIMO")
               deduccion_especial = miread.Item("ESPECIAL")
            End If
            miread.Close()
         End Using

         ' Spread over the months so far by dividing by mes, not by mes_deducciones. With
         ' deduccion_minimo 300000 and mes 4, the monthly share is 75000; for AJUSTE the December
         ' row is still divided by mes.
         deduccion_minimo_prorrateo_mensual = deduccion_minimo / mes
         deduccion_especial_prorrateo_mensual = deduccion_especial / mes

         ' Every family row filed this year up to the calculation period is read. A person filed
         ' in several periods is processed once per row, and each pass adds to the totals.
         Using micom = New SqlClient.SqlCommand("SELECT * FROM LEGAJOS_F572_DEDUCCIONES_FAMILIA WHERE LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO <= @PERIODO", micone)
            micom.Parameters.AddWithValue("@LEGAJO", legajo)
            micom.Parameters.AddWithValue("@EJERCICIO", LTrim(Str(anio)))
            micom.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
            Dim miread As SqlClient.SqlDataReader
            miread = micom.ExecuteReader()
            While miread.Read
               Select Case miread.Item("PARENTESCO").ToString
                  Case "HIJO"
                     ' A child counts when the age Anios gives from the birth date to the last day
                     ' of month mes is 18 or less, or when incapacitado is set. DateSerial with
                     ' day 0 yields the last day of the previous month, so DateSerial(anio, mes +
                     ' 1, 0) is the end of month mes; for mes 12 it is December 31.
                     If (Anios(CDate(miread.Item("nacimiento")), DateSerial(anio, mes + 1, 0))) <= 18 Or miread.Item("incapacitado") = True Then
                        Dim mi_monto_hijo_anterior As Decimal                                     'MONTO DEL HIJO DEL MES ANTERIOR A LA FECHA DE ALTA
                        Dim mi_mes_desde As Integer                                                 'MES NUMÉRICO DE LA FECHA DE ALTA DEL HIJO
                        Dim mi_mes_hasta As Integer                                                 'MES NUMÉRICO DE LA FECHA DE BAJA DEL HIJO
                        Dim mi_monto_hijo_actual As Decimal                                      'MONTO DEL HIJO DEL MES DE LA FECHA DE BAJA
                        mi_monto_hijo_anterior = 0

                        ' The range starts at the month of the alta date; an alta in an earlier
                        ' year starts it in January.
                        mi_mes_desde = Month(CDate(miread.Item("fecha_alta")))
                        If Year(CDate(miread.Item("fecha_alta"))) < anio Then mi_mes_desde = 1
                        If mi_mes_desde > 1 Then                                                      'EL MONTO DE DEDUCCIÓN POR HIJO DEL MES INMEDIATO ANTERIOR A LA FECHA DE ALTA
                           Using micom2 = New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = 1", micone)
                              micom2.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(mi_mes_desde - 1, "00"))
                              Dim miread2 As SqlClient.SqlDataReader
                              miread2 = micom2.ExecuteReader
                              miread2.Read()
                              ' Read is not checked here, so the table must have a row for the
                              ' month before the alta.
                              mi_monto_hijo_anterior = miread2.Item("hijo")
                              miread2.Close()
                           End Using
                        Else
                           mi_monto_hijo_anterior = 0                                             'SI EL MES INMEDIATO ANTERIOR A LA FECHA DE ALTA ES ENERO, ESTABLECE EL MONTO EN CERO
                        End If
                        mi_monto_hijo_actual = 0
                        ' Only the month number of fecha_baja is used, and its year is not
                        ' compared. Months beyond mes are cut back to mes.
                        mi_mes_hasta = Month(CDate(miread.Item("fecha_baja")))                           'EL MONTO DE DEDUCCIÓN POR HIJO DEL MES DE LA FECHA DE BAJA
                        If mi_mes_hasta > mes Then                                                      'SI NO DEJÓ DE CORRESPONDER ASIGNAR DEDUCCIÓN POR HIJO, ESTABLECE EL MES DE DEDUCCIÓN COMO EL MES 
                           mi_mes_hasta = mes                                                      '           DE LA LIQUIDACIÓN DE LA DEDUCCIÓN
                        End If
                        Using micom2 = New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = 1", micone)
                           micom2.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(mi_mes_hasta, "00"))
                           Dim miread2 As SqlClient.SqlDataReader
                           miread2 = micom2.ExecuteReader
                           miread2.Read()
                           mi_monto_hijo_actual = miread2.Item("hijo")
                           miread2.Close()
                        End Using

                        ' Subtracting the table value for the month before the alta from the value
                        ' at mi_mes_hasta keeps only the months from the alta onward. Example: an
                        ' alta in April with mes 8 gives hijo for 2022/08 minus hijo for 2022/03.
                        deduccion_hijos += (mi_monto_hijo_actual - mi_monto_hijo_anterior)
                        ' Adds any increments recorded for the employee in the same month range.
                        ' SUM over no rows returns NULL, which the IsDBNull test skips.
                        Using micom3 = New SqlClient.SqlCommand("SELECT SUM(HIJO) AS SUMA_HIJO FROM LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES WHERE LEGAJO = @LEGAJO AND PERIODO >= @PERIODO_DESDE AND PERIODO <= @PERIODO_HASTA", micone)
                           micom3.Parameters.AddWithValue("@LEGAJO", legajo)
                           micom3.Parameters.AddWithValue("@PERIODO_DESDE", anio.ToString & "/" & Format(mi_mes_desde, "00"))
                           micom3.Parameters.AddWithValue("@PERIODO_HASTA", anio.ToString & "/" & Format(mi_mes_hasta, "00"))
                           Dim miread3 As SqlClient.SqlDataReader
                           miread3 = micom3.ExecuteReader
                           miread3.Read()
                           If IsDBNull(miread3.Item("suma_hijo")) = False Then
                              deduccion_hijos += miread3.Item("suma_hijo")
                           End If
                           miread3.Close()
                        End Using

                        ' Recomputed for each qualifying child as the running total of all
                        ' children so far divided by this child's month count, so the last child
                        ' read sets the final value. An alta in April with mi_mes_hasta 8 divides
                        ' by 5.
                        deduccion_hijos_prorrateo_mensual = deduccion_hijos / (mi_mes_hasta - mi_mes_desde + 1)
                     End If
                  ' A spouse has no age test. The range, the table difference and the increments
                  ' follow the same steps as for a child, using the conyuge columns.
                  Case "CONYUGE"
                     Dim mi_deduccion_conyuge_anterior As Decimal = 0
                     Dim mi_mes_desde As Integer = Month(CDate(miread.Item("fecha_alta")))
                     If Year(CDate(miread.Item("fecha_alta"))) < anio Then mi_mes_desde = 1
                     If mi_mes_desde > 1 Then                                                      'EL MONTO DE DEDUCCIÓN POR CONYUGE DEL MES INMEDIATO ANTERIOR A LA FECHA DE ALTA
                        Using micom2 = New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = 1", micone)
                           micom2.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(mi_mes_desde - 1, "00"))
                           Dim miread2 As SqlClient.SqlDataReader
                           miread2 = micom2.ExecuteReader
                           miread2.Read()
                           mi_deduccion_conyuge_anterior = miread2.Item("conyuge")
                           miread2.Close()
                        End Using
                     Else
                        mi_deduccion_conyuge_anterior = 0                                             'SI EL MES INMEDIATO ANTERIOR A LA FECHA DE ALTA ES ENERO, ESTABLECE EL MONTO EN CERO
                     End If
                     Dim mi_deduccion_conyuge_actual As Decimal = 0
                     Dim mi_mes_hasta As Integer = Month(CDate(miread.Item("fecha_baja")))                           'EL MONTO DE DEDUCCIÓN POR CONYUGE DEL MES DE LA FECHA DE BAJA
                     If mi_mes_hasta > mes Then                                                      'SI NO DEJÓ DE CORRESPONDER ASIGNAR DEDUCCIÓN POR CONYUGE, ESTABLECE EL MES DE DEDUCCIÓN COMO EL MES DE LA LIQUIDACIÓN DE LA DEDUCCIÓN
                        mi_mes_hasta = mes
                     End If
                     Using micom2 = New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = 1", micone)
                        micom2.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(mi_mes_hasta, "00"))
                        Dim miread2 As SqlClient.SqlDataReader
                        miread2 = micom2.ExecuteReader
                        miread2.Read()
                        mi_deduccion_conyuge_actual = miread2.Item("conyuge")
                        miread2.Close()
                     End Using
                     ' Each spouse row adds its own difference, so several spouse rows add
                     ' together.
                     deduccion_conyuge += (mi_deduccion_conyuge_actual - mi_deduccion_conyuge_anterior)
                     Using micom3 = New SqlClient.SqlCommand("SELECT SUM(CONYUGE) AS SUMA_CONYUGE FROM LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES WHERE LEGAJO = @LEGAJO AND PERIODO >= @PERIODO_DESDE AND PERIODO <= @PERIODO_HASTA", micone)
                        micom3.Parameters.AddWithValue("@LEGAJO", legajo)
                        micom3.Parameters.AddWithValue("@PERIODO_DESDE", anio.ToString & "/" & Format(mi_mes_desde, "00"))
                        micom3.Parameters.AddWithValue("@PERIODO_HASTA", anio.ToString & "/" & Format(mi_mes_hasta, "00"))
                        Dim miread3 As SqlClient.SqlDataReader
                        miread3 = micom3.ExecuteReader
                        miread3.Read()
                        If IsDBNull(miread3.Item("suma_conyuge")) = False Then
                           deduccion_conyuge += miread3.Item("suma_conyuge")
                        End If
                        miread3.Close()
                     End Using
                     ' Overwritten on each spouse row: the running total divided by that row's
                     ' month count.
                     deduccion_conyuge_prorrateo_mensual = deduccion_conyuge / (mi_mes_hasta - mi_mes_desde + 1)
                  Case Else
                     ' And binds tighter than Or, so the test is: a relative in the first list
                     ' aged 18 or less, or any relative marked incapacitado, or a relative in the
                     ' second list at any age. InStr looks for the PARENTESCO text inside each
                     ' space-separated list, case-sensitively because of CompareMethod.Binary, so
                     ' any text contained in a list matches.
                     If (InStr("NIETO BISNIETO HERMANO YERNO NUERA", miread.Item("PARENTESCO").ToString, CompareMethod.Binary) <> 0 And Anios(CDate(miread.Item("nacimiento")), DateSerial(anio, mes + 1, 0)) <= 18) Or miread.Item("incapacitado") = True Or InStr("PADRE MADRE PADRASTRO MADRASTRA ABUELO BISABUELO SUEGRO", miread.Item("PARENTESCO").ToString, CompareMethod.Binary) <> 0 Then

                        Dim mi_monto_familiar_anterior As Decimal = 0                                   'MONTO DE DEDUCCIÓN DEL FAMILIAR DEL MES ANTERIOR A LA FECHA DE ALTA
                        Dim mi_mes_desde As Integer                                                 'MES NUMÉRICO DE LA FECHA DE ALTA DEL FAMILIAR
                        Dim mi_mes_hasta As Integer                                                 'MES NUMÉRICO DE LA FECHA DE BAJA DEL FAMILIAR
                        Dim mi_monto_familiar_actual As Decimal = 0                                     'MONTO DE DEDUCCIÓN DEL FAMILIAR DEL MES DE LA FECHA DE BAJA
                        mi_mes_desde = Month(CDate(miread.Item("fecha_alta")))
                        If Year(CDate(miread.Item("fecha_alta"))) < anio Then mi_mes_desde = 1
                        ' An alta in January or in an earlier year leaves the previous-month
                        ' amount at zero, so the full table value up to mi_mes_hasta counts.
                        If mi_mes_desde > 1 Then
                           Using micom2 = New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = 1", micone)
                              micom2.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(mi_mes_desde - 1, "00"))
                              Dim miread2 As SqlClient.SqlDataReader
                              miread2 = micom2.ExecuteReader
                              miread2.Read()
                              mi_monto_familiar_anterior = miread2.Item("familiar")
                              miread2.Close()
                           End Using
                        Else
                           mi_monto_familiar_anterior = 0                                             'SI EL MES INMEDIATO ANTERIOR A LA FECHA DE ALTA ES ENERO, ESTABLECE EL MONTO EN CERO
                        End If
                        mi_monto_familiar_actual = 0
                        mi_mes_hasta = Month(CDate(miread.Item("fecha_baja")))                           'EL MONTO DE DEDUCCIÓN POR FAMILIAR DEL MES DE LA FECHA DE BAJA
                        If mi_mes_hasta > mes Then                                                      'SI NO DEJÓ DE CORRESPONDER ASIGNAR DEDUCCIÓN POR FAMILIAR, ESTABLECE EL MES DE DEDUCCIÓN COMO EL MES DE LA LIQUIDACIÓN DE LA DEDUCCIÓN
                           mi_mes_hasta = mes
                        End If
                        Using micom2 = New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = 1", micone)
                           micom2.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(mi_mes_hasta, "00"))
                           Dim miread2 As SqlClient.SqlDataReader
                           miread2 = micom2.ExecuteReader
                           miread2.Read()
                           mi_monto_familiar_actual = miread2.Item("familiar")
                           miread2.Close()
                        End Using
                        ' Same difference of table values as for children and spouses, using the
                        ' familiar column.
                        deduccion_familiar += (mi_monto_familiar_actual - mi_monto_familiar_anterior)
                        Using micom3 = New SqlClient.SqlCommand("SELECT SUM(FAMILIAR) AS SUMA_FAMILIAR FROM LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES WHERE LEGAJO = @LEGAJO AND PERIODO >= @PERIODO_DESDE AND PERIODO <= @PERIODO_HASTA", micone)
                           micom3.Parameters.AddWithValue("@LEGAJO", legajo)
                           micom3.Parameters.AddWithValue("@PERIODO_DESDE", anio.ToString & "/" & Format(mi_mes_desde, "00"))
                           micom3.Parameters.AddWithValue("@PERIODO_HASTA", anio.ToString & "/" & Format(mi_mes_hasta, "00"))
                           Dim miread3 As SqlClient.SqlDataReader
                           miread3 = micom3.ExecuteReader
                           miread3.Read()
                           If IsDBNull(miread3.Item("suma_familiar")) = False Then
                              deduccion_familiar += miread3.Item("suma_familiar")
                           End If
                           miread3.Close()
                        End Using
                        ' Overwritten per qualifying relative, like the child and spouse shares.
                        deduccion_familiar_prorrateo_mensuala = deduccion_familiar / (mi_mes_hasta - mi_mes_desde + 1)
                     End If
               End Select
            End While
            miread.Close()
         End Using
      End Using
   End Sub

   ''' <summary>
   ''' Reads the tax already withheld. This covers this employer's year-to-date receipt amounts,
   ''' other employers' declared withholdings up to mes, and adjustment withholdings recorded in the
   ''' following year. All three queries use ISNULL and return 0 when nothing is found.
   ''' </summary>
   Private Sub LeerRentecionesGanancias()
      Using miconexion = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
         miconexion.Open()

         ' Filters receipt concepts by the literal TIPO_GANANCIAS value 90, for months 1 to mes of
         ' the year.
         Dim mi_consulta = "SELECT ISNULL(SUM(MONTO), 0) AS SUMA_MONTO " &
                        "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS " &
                        "ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                        "WHERE LEGAJO = @LEGAJO AND CONCEPTOS.TIPO_GANANCIAS = 90 AND ANIO = @ANIO AND MES <= @MES"
         Using micomando = New SqlClient.SqlCommand(mi_consulta, miconexion)
            micomando.Parameters.AddWithValue("@LEGAJO", legajo)
            micomando.Parameters.AddWithValue("@ANIO", anio)
            micomando.Parameters.AddWithValue("@MES", mes)
            retenciones_ganancias_del_ejercicio = micomando.ExecuteScalar
         End Using

         ' Other employers' withholdings are summed from January up to the calculation period,
         ' using the same text comparison of PERIODO.
         Using micomando = New SqlClient.SqlCommand(
"
         SELECT 
         ISNULL(SUM(RETENCION_GA), 0) AS SUMA_RETENCION_GA 
         FROM LEGAJOS_F572_OTROS_EMPLEADORES 
         WHERE 
         LEGAJO = @LEGAJO AND 
         EJERCICIO = @EJERCICIO AND 
         PERIODO <= @PERIODO", miconexion)

            micomando.Parameters.AddWithValue("@LEGAJO", legajo)
            micomando.Parameters.AddWithValue("@EJERCICIO", anio.ToString.Trim)
            micomando.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))

            retenciones_ganancias_del_ejercicio_empleadores = micomando.ExecuteScalar
         End Using

         ' ANIO = @ANIO + 1 takes every month of the following year. Here the concept type is
         ' passed as a parameter rather than written as a literal.
         mi_consulta = "SELECT ISNULL(SUM(MONTO), 0) AS SUMA_MONTO " &
                        "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS " &
                        "ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                        "WHERE LEGAJO = @LEGAJO AND CONCEPTOS.TIPO_GANANCIAS = @TIPO_GANANCIAS AND ANIO = @ANIO + 1"
         Using micomando = New SqlClient.SqlCommand(mi_consulta, miconexion)
            micomando.Parameters.AddWithValue("@LEGAJO", legajo)
            micomando.Parameters.AddWithValue("@ANIO", anio)
            micomando.Parameters.AddWithValue("@TIPO_GANANCIAS", mTipos.TiposConceptoGananciaENUM.RETENCION_GANANCIAS_AJUSTE)
            ajuste_ganancias_siguiente_ejercicio = micomando.ExecuteScalar
         End Using


      End Using
   End Sub


   ''' <summary>
   ''' Sums increments one and two already stored for earlier months. For each month before mes,
   ''' only the row with the highest ORDEN counts, so a month liquidated more than once contributes
   ''' only its latest figure. It is called from Calcular_ganancias rather than Calcular, so it runs
   ''' even with the optimisation flag set.
   ''' </summary>
   Private Sub LeerDeduccionEspecialIncrementadaAcumuladaLey20628()
      Using miconexion = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

         miconexion.Open()

         Dim mi_consulta As String
         ' With ANIO fixed to @ANIO, the condition ANIO * 12 + MES < @ANIO * 12 + @MES reduces to
         ' MES < @MES, so mes 5 sums months 1 to 4. NULL columns and an empty result both give 0.
         mi_consulta = "
         SELECT 
         ISNULL(SUM(ISNULL(INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628, 0)), 0)
         FROM LIQUIDACIONES_RECIBOS_GANANCIAS AS T1
         WHERE 
         ANIO = @ANIO AND 
         ANIO * 12 + MES < @ANIO * 12 + @MES AND 
         LEGAJO = @LEGAJO AND
         ORDEN = (SELECT MAX(ORDEN) FROM LIQUIDACIONES_RECIBOS_GANANCIAS AS T2 WHERE T2.ANIO = T1.ANIO AND T2.MES = T1.MES AND T2.LEGAJO = T1.LEGAJO)"


         Using micomando = New SqlClient.SqlCommand(mi_consulta, miconexion)
            micomando.Parameters.AddWithValue("@ANIO", anio)
            micomando.Parameters.AddWithValue("@MES", mes)
            micomando.Parameters.AddWithValue("@LEGAJO", legajo)
            deduccion_especial_incrementada_uno_ley_20628_acumulada = micomando.ExecuteScalar
         End Using

      End Using
      ' The same query on its own connection, for increment two.
      Using miconexion = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

         miconexion.Open()

         Dim mi_consulta As String
         mi_consulta = "
         SELECT 
         ISNULL(SUM(ISNULL(INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628,0)), 0) 
         FROM LIQUIDACIONES_RECIBOS_GANANCIAS AS T1
         WHERE 
         ANIO = @ANIO AND 
         ANIO * 12 + MES < @ANIO * 12 + @MES AND 
         LEGAJO = @LEGAJO AND
         ORDEN = (SELECT MAX(ORDEN) FROM LIQUIDACIONES_RECIBOS_GANANCIAS AS T2 WHERE T2.ANIO = T1.ANIO AND T2.MES = T1.MES AND T2.LEGAJO = T1.LEGAJO)"


         Using micomando = New SqlClient.SqlCommand(mi_consulta, miconexion)
            micomando.Parameters.AddWithValue("@ANIO", anio)
            micomando.Parameters.AddWithValue("@MES", mes)
            micomando.Parameters.AddWithValue("@LEGAJO", legajo)
            deduccion_especial_incrementada_dos_ley_20628_acumulada = micomando.ExecuteScalar
         End Using

      End Using
   End Sub

   ''' <summary>
   ''' Looks up the period's scale in GANANCIAS_ESCALA90 in three steps. It reads the top bracket's
   ''' percentage, then the bracket for the full net base, then the bracket for the net base minus
   ''' year-to-date working-day overtime. Each bracket query matches EXCEDENTE &lt; amount &lt;=
   ''' HASTA and reads only the first row, so the table must cover the amount for the period.
   ''' </summary>
   Private Sub EstablecerTramoTablaDeEscala()

      'LEE EL PORCENTAJE MÁXIMO RETENIBLE DEL ÚLTIMO TRAMO DE LA ESCALA
      Using miconexion = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
         miconexion.Open()
         Dim mi_consulta As String
         Dim miReader As SqlClient.SqlDataReader

         mi_consulta = "SELECT PORCENTAJE FROM GANANCIAS_ESCALA90 WHERE PERIODO = @PERIODO AND HASTA >= @HASTA"

         Using micomando = New SqlClient.SqlCommand(mi_consulta, miconexion)
            micomando.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
            ' The first row whose HASTA reaches this figure is read. With no ORDER BY, the server
            ' decides which qualifying row comes first.
            micomando.Parameters.AddWithValue("@HASTA", 999999999)
            miReader = micomando.ExecuteReader
            miReader.Read()
            porcentaje_maximo_retenible = miReader.Item("PORCENTAJE")
            miReader.Close()
         End Using

      End Using


      'ESTABLECE EL TRAMO DE LA TABLA DE ESCALA DEL IMPUESTO A LAS GANANCIAS
      '-----------------------------------------------------------------------------------------------------------------------

      If remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 > 0 Then
         ' Queried only for a positive net base; a zero or negative base sets the percentage to 0
         ' without touching the table.
         Using miconexion = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            miconexion.Open()
            Dim mi_consulta As String
            Dim miReader As SqlClient.SqlDataReader
            'TIENE INFORMACIÓN CUANDO LA REMUNERACIÓN NETA SUJETA A IMPUESTO ES POSITIVA
            mi_consulta = "SELECT MONTO, PORCENTAJE, EXCEDENTE " &
            "FROM GANANCIAS_ESCALA90 WHERE PERIODO = @PERIODO AND HASTA >= @MONTO AND EXCEDENTE < @MONTO"
            Using micomando = New SqlClient.SqlCommand(mi_consulta, miconexion)
               micomando.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
               micomando.Parameters.AddWithValue("@MONTO", remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628)
               miReader = micomando.ExecuteReader
               miReader.Read()
               ' This percentage is only reported, in RESULTADO_IMPUESTO_ALICUOTA_90; the tax uses
               ' the values from the lookup below.
               porcentaje_escala90_con_horas_extras = miReader.Item("porcentaje")
               miReader.Close()
            End Using
         End Using
      Else
         porcentaje_escala90_con_horas_extras = 0
      End If

      ' When the base without overtime is zero or less, the fixed amount, percentage and lower
      ' bound are not rewritten and keep their previous values. The tax formula uses them only
      ' when the full net base is positive.
      If remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 - horas_extras_dias_habiles_acumuladas > 0 Then
         Using miconexion = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            miconexion.Open()
            Dim mi_consulta As String
            Dim miReader As SqlClient.SqlDataReader
            mi_consulta = "SELECT MONTO, PORCENTAJE, EXCEDENTE " &
            "FROM GANANCIAS_ESCALA90 WHERE PERIODO = @PERIODO AND HASTA >= @MONTO AND EXCEDENTE < @MONTO"
            Using micomando = New SqlClient.SqlCommand(mi_consulta, miconexion)
               micomando.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
               micomando.Parameters.AddWithValue("@MONTO", remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 - horas_extras_dias_habiles_acumuladas)
               miReader = micomando.ExecuteReader
               miReader.Read()
               monto_escala90 = miReader.Item("MONTO")
               porcentaje_escala90_sin_con_horas_extras = miReader.Item("porcentaje")
               excedente_escala90 = miReader.Item("excedente")
               miReader.Close()
            End Using
         End Using
      End If

   End Sub

   ''' <summary>
   ''' Entry point. It stores the arguments in fields, clears the arrays, runs the readers in a
   ''' fixed order and returns what Calcular_ganancias computes. Passing Nothing for oCONCEPTOS
   ''' leaves out the in-memory concepts. With the optimisation flag set, general deductions and
   ''' earlier withholdings are not read and count as zero on a new instance; the special-deduction
   ''' increments do not depend on them.
   ''' </summary>
   Public Function Calcular(ByVal p_legajo As Int64, ByVal p_anio As Int16, ByVal p_mes As Int16, ByVal p_tipo_liquidacion As mTipos.TiposLiquidacionGananciasENUM, ByVal oCONCEPTOS As Collection, Optional pflag_optimizar_por_llamada_deduccion_incrementada As Boolean = False) As Decimal
      anio = p_anio
      mes = p_mes
      legajo = p_legajo
      tipo_liquidacion = p_tipo_liquidacion
      _CONCEPTOS = oCONCEPTOS

      flag_optimizar_por_llamada_deduccion_incrementada = pflag_optimizar_por_llamada_deduccion_incrementada

      ' Zeroes months 1 to 12 of every array before reading, because the readers, the prorating
      ' step and the provision step all add with += or rely on untouched months being zero.
      ' Without this, a previous run's amounts would carry into this one.
      For i As Integer = 1 To 12
         remuneracion_con_descuento(i) = 0
         remuneracion_sin_descuento_computable_sac(i) = 0
         remuneracion_sin_descuento_no_computable_sac(i) = 0

         horas_extras_dias_habiles(i) = 0
         horas_extras_dias_no_habiles(i) = 0

         remuneracion_movilidad_viaticos(i) = 0
         remuneracion_material_didactico(i) = 0
         remuneracion_movilidad_viaticos_exento(i) = 0
         remuneracion_material_didactico_exento(i) = 0

         remuneracion_sac_con_descuento(i) = 0
         remuneracion_sac_sin_descuento(i) = 0

         remuneracion_provision_sac_con_descuento(i) = 0
         remuneracion_provision_sac_sin_descuento(i) = 0

         remuneracion_con_descuento_no_habitual(i) = 0
         remuneracion_sin_descuento_no_habitual(i) = 0

         remuneracion_con_descuento_prorrateo_no_habitual(i) = 0
         remuneracion_sin_descuento_prorrateo_no_habitual(i) = 0

         remuneracion_con_descuento_empleadores(i) = 0
         remuneracion_sin_descuento_empleadores(i) = 0
         horas_extras_dias_habiles_empleadores(i) = 0
         horas_extras_dias_no_habiles_empleadores(i) = 0
         remuneracion_movilidad_viaticos_empleadores(i) = 0
         remuneracion_material_didactico_empleadores(i) = 0
         remuneracion_movilidad_viaticos_exento_empleadores(i) = 0
         remuneracion_material_didactico_exento_empleadores(i) = 0

         remuneracion_sac_empleadores(i) = 0
         remuneracion_con_descuento_no_habitual_empleadores(i) = 0
         remuneracion_sin_descuento_no_habitual_empleadores(i) = 0
         remuneracion_con_descuento_prorrateo_no_habitual_empleadores(i) = 0
         remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(i) = 0

         ju(i) = 0
         os(i) = 0
         gr(i) = 0
         otros_descuentos(i) = 0
         ju_no_habitual(i) = 0
         os_no_habitual(i) = 0
         gr_no_habitual(i) = 0
         ju_prorrateo_no_habitual(i) = 0
         os_prorrateo_no_habitual(i) = 0
         gr_prorrateo_no_habitual(i) = 0

         ju_empleadores(i) = 0
         os_empleadores(i) = 0
         gr_empleadores(i) = 0
         otros_descuentos_empleadores(i) = 0
         ju_no_habitual_empleadores(i) = 0
         os_no_habitual_empleadores(i) = 0
         gr_no_habitual_empleadores(i) = 0
         ju_prorrateo_no_habitual_empleadores(i) = 0
         os_prorrateo_no_habitual_empleadores(i) = 0
         gr_prorrateo_no_habitual_empleadores(i) = 0

         cuotasmedicoasistenciales(i) = 0
         donacionesfisco(i) = 0
         personaldomestico(i) = 0
         intereseshipotecariosmes(i) = 0
         gastossepeliomes(i) = 0
         gastosamortizacionrodados(i) = 0
         aportescapitalsocial(i) = 0
         aportescajaprevision(i) = 0
         gastosalquilervivienda(i) = 0
         gastosviaticos(i) = 0
         gastosindumentariatrabajo(i) = 0

         incrementoDeduccionEspecial(i) = 0
      Next
      ' The order matters. Receipts and other employers fill the arrays the prorating step reads,
      ' and the personal-deduction and cap readers must finish before Calcular_ganancias uses
      ' their fields.
      LeerDatosRecibos()
      LeerOtrosEmpleadoresF572()
      CalcularProrrateosConceptosNoHabituales()
      LeerDeduccionesPersonales()
      LeerTopesMontoDeduccionesGenerales()
      ' With the flag set, general deductions and withholdings keep the values already in their
      ' fields, which is zero on a new instance.
      If flag_optimizar_por_llamada_deduccion_incrementada = False Then
         LeerDeduccionesGenerales()
         LeerRentecionesGanancias()
      End If


      Calcular = Calcular_ganancias()

   End Function

   ''' <summary>
   ''' Computes the month's withholding from the loaded fields. It builds a year-to-date taxable
   ''' base with SAC provisions or SAC paid, chosen by the semester averages. It subtracts capped
   ''' general deductions, personal deductions and the special-deduction increments, applies the
   ''' scale bracket and subtracts withholdings already made, then caps the result for MENSUAL and
   ''' fills every RESULTADO_ field. Called directly, it reuses whatever Calcular last loaded.
   ''' </summary>
   Public Function Calcular_ganancias() As Decimal
      Dim remuneracion_promedio_primer_semestre As Decimal = 0
      Dim remuneracion_promedio_segundo_semestre As Decimal = 0
      Dim remuneracion_sujeta_impuesto_mensual_propio As Decimal = 0
      Dim deducciones_mensuales_acumuladas As Decimal = 0

      ' Taxable pay of month mes alone, own and other employers', with non-working-day overtime at
      ' half. Non-habitual and SAC amounts are left out. It is the base of the MENSUAL cap and a
      ' candidate for remuneracion_bruta_referencia.
      Dim remuneracion_sujeta_impuesto_mes As Decimal = remuneracion_con_descuento(mes) + remuneracion_sin_descuento_computable_sac(mes) + remuneracion_sin_descuento_no_computable_sac(mes) + horas_extras_dias_habiles(mes) + horas_extras_dias_no_habiles(mes) / 2 + remuneracion_con_descuento_empleadores(mes) + remuneracion_sin_descuento_empleadores(mes) + horas_extras_dias_habiles_empleadores(mes) + horas_extras_dias_no_habiles_empleadores(mes) / 2
      ' Average over the first-semester months reached so far. For mes 4, the sum of months 1 to 4
      ' is divided by 4; from July on, months 1 to 6 are divided by 6.
      For i As Integer = 1 To If(mes > 6, 6, mes)
         remuneracion_promedio_primer_semestre += (remuneracion_con_descuento(i) + remuneracion_sin_descuento_computable_sac(i) + remuneracion_sin_descuento_no_computable_sac(i) + horas_extras_dias_habiles(i) + horas_extras_dias_no_habiles(i) / 2 + remuneracion_con_descuento_empleadores(i) + remuneracion_sin_descuento_empleadores(i) + horas_extras_dias_habiles_empleadores(i) + horas_extras_dias_no_habiles_empleadores(i) / 2) / If(mes > 6, 6, mes)
      Next
      ' The loop is empty while mes is 6 or less, so the value stays 0. From July on the sum is
      ' divided by mes - 6, and the result decides whether the second-semester SAC enters the
      ' taxable total.
      For i As Integer = 7 To mes
         remuneracion_promedio_segundo_semestre += (remuneracion_con_descuento(i) + remuneracion_sin_descuento_computable_sac(i) + remuneracion_sin_descuento_no_computable_sac(i) + horas_extras_dias_habiles(i) + horas_extras_dias_no_habiles(i) / 2 + remuneracion_con_descuento_empleadores(i) + remuneracion_sin_descuento_empleadores(i) + horas_extras_dias_habiles_empleadores(i) + horas_extras_dias_no_habiles_empleadores(i) / 2) / (mes - 7 + 1)
      Next

      ' This averages the months of the period that contains mes: January to May, June to October,
      ' or November and December. These are the same three periods that choose the thresholds for
      ' the special deduction increments further down. With mes = 8, months 6, 7 and 8 are summed
      ' and divided by 3.
      Dim remuneracion_promedio_tramo As Decimal = 0
      If mes <= 5 Then
         ' For mes 3, months 1 to 3 are summed and divided by 3.
         For i As Integer = 1 To If(mes >= 5, 5, mes)
            remuneracion_promedio_tramo += (remuneracion_con_descuento(i) + remuneracion_sin_descuento_computable_sac(i) + remuneracion_sin_descuento_no_computable_sac(i) + horas_extras_dias_habiles(i) + horas_extras_dias_no_habiles(i) / 2 + remuneracion_con_descuento_empleadores(i) + remuneracion_sin_descuento_empleadores(i) + horas_extras_dias_habiles_empleadores(i) + horas_extras_dias_no_habiles_empleadores(i) / 2) / mes
         Next
      ElseIf mes <= 10 Then
         For i As Integer = 6 To If(mes >= 10, 10, mes)
            remuneracion_promedio_tramo += (remuneracion_con_descuento(i) + remuneracion_sin_descuento_computable_sac(i) + remuneracion_sin_descuento_no_computable_sac(i) + horas_extras_dias_habiles(i) + horas_extras_dias_no_habiles(i) / 2 + remuneracion_con_descuento_empleadores(i) + remuneracion_sin_descuento_empleadores(i) + horas_extras_dias_habiles_empleadores(i) + horas_extras_dias_no_habiles_empleadores(i) / 2) / (mes - 6 + 1)
         Next
      Else
         For i As Integer = 11 To If(mes >= 12, 12, mes)
            remuneracion_promedio_tramo += (remuneracion_con_descuento(i) + remuneracion_sin_descuento_computable_sac(i) + remuneracion_sin_descuento_no_computable_sac(i) + horas_extras_dias_habiles(i) + horas_extras_dias_no_habiles(i) / 2 + remuneracion_con_descuento_empleadores(i) + remuneracion_sin_descuento_empleadores(i) + horas_extras_dias_habiles_empleadores(i) + horas_extras_dias_no_habiles_empleadores(i) / 2) / (mes - 11 + 1)
         Next
      End If
      ' The lower of the month's pay and the period average; month pay 300000 with an average of
      ' 250000 gives 250000. This value alone decides which special-deduction increment applies.
      Dim remuneracion_bruta_referencia As Decimal
      If remuneracion_sujeta_impuesto_mes > remuneracion_promedio_tramo Then
         remuneracion_bruta_referencia = remuneracion_promedio_tramo
      Else
         remuneracion_bruta_referencia = remuneracion_sujeta_impuesto_mes
      End If
      '-----------------------------------------------------------------------------------------------
      Dim remuneracion_net_gravada_mensual_propios As Decimal = 0
      Dim remuneracion_sin_descuento_mensual_propia As Decimal = 0
      Dim remuneracion_sac_provision_mes_propia As Decimal = 0
      Dim remuneracion_sac_provision_mes_propio_sin_descuento As Decimal = 0
      Dim deducciones_mensuales As Decimal = 0
      Dim m1_factor_correccion_media_reaguinaldo As Decimal

      ' For each month up to mes, the loop builds the month's taxable figures and sets its SAC
      ' provision. It then chooses provision or SAC paid, and adds the month to the year-to-date
      ' base with or without SAC according to the semester average.
      For i As Integer = 1 To mes

         remuneracion_net_gravada_mensual_propios = remuneracion_con_descuento(i) + remuneracion_con_descuento_prorrateo_no_habitual(i) + horas_extras_dias_habiles(i) + horas_extras_dias_no_habiles(i) / 2 + remuneracion_con_descuento_empleadores(i) + remuneracion_con_descuento_prorrateo_no_habitual_empleadores(i) + horas_extras_dias_habiles_empleadores(i) + horas_extras_dias_no_habiles_empleadores(i) / 2
         remuneracion_sin_descuento_mensual_propia = remuneracion_sin_descuento_computable_sac(i) + remuneracion_sin_descuento_no_computable_sac(i) + remuneracion_sin_descuento_prorrateo_no_habitual(i) + remuneracion_sin_descuento_empleadores(i) + remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(i)
         deducciones_mensuales = ju(i) + ju_prorrateo_no_habitual(i) + ju_empleadores(i) + ju_prorrateo_no_habitual_empleadores(i) + os(i) + os_prorrateo_no_habitual(i) + os_empleadores(i) + os_prorrateo_no_habitual_empleadores(i) + gr(i) + gr_prorrateo_no_habitual(i) + gr_empleadores(i) + gr_prorrateo_no_habitual_empleadores(i) + otros_descuentos(i) + otros_descuentos_empleadores(i)
         ' June and December keep a zero provision; their SAC comes from the remuneracion_sac_
         ' arrays.
         If Not i = 6 And Not i = 12 Then                                                                       'SI NO ES JUNIO NI DICIEMBRE
            If remuneracion_net_gravada_mensual_propios + remuneracion_sac_con_descuento(i) <> 0 Then         'OBTIENE PORCENTAJE DE DESCUENTO DEL SAC
               ' Own ju, os and gr as a percentage of the month's taxable pay plus SAC with
               ' discounts. Pay 120000, SAC 0 and withholdings 20400 give a factor of 17; when the
               ' denominator is zero, the factor is 0.
               m1_factor_correccion_media_reaguinaldo = (ju(i) + os(i) + gr(i)) / (remuneracion_net_gravada_mensual_propios + remuneracion_sac_con_descuento(i)) * 100
            Else
               m1_factor_correccion_media_reaguinaldo = 0
            End If

            ' One twelfth of the month's taxable pay, reduced by the withholding percentage:
            ' 120000 with factor 17 gives 10000 × 0.83 = 8300. The amount without discounts is
            ' simply divided by 12.
            remuneracion_provision_sac_con_descuento(i) = (remuneracion_net_gravada_mensual_propios) / 12 * (1 - (m1_factor_correccion_media_reaguinaldo / 100))
            remuneracion_provision_sac_sin_descuento(i) = (remuneracion_sin_descuento_mensual_propia) / 12
         End If

         ' Outside AJUSTE, up to May every month uses its provision. From June to November, months
         ' after June use the provision and months up to June use the SAC paid. In December, all
         ' months use the SAC paid. AJUSTE always uses the provisions.
         If tipo_liquidacion <> mTipos.TiposLiquidacionGananciasENUM.AJUSTE Then
            If mes <= 5 Then
               remuneracion_sac_provision_mes_propia = remuneracion_provision_sac_con_descuento(i)
               remuneracion_sac_provision_mes_propio_sin_descuento = remuneracion_provision_sac_sin_descuento(i)
            ElseIf mes < 12 Then
               If i > 6 Then
                  remuneracion_sac_provision_mes_propia = remuneracion_provision_sac_con_descuento(i)
                  remuneracion_sac_provision_mes_propio_sin_descuento = remuneracion_provision_sac_sin_descuento(i)
               Else
                  remuneracion_sac_provision_mes_propia = remuneracion_sac_con_descuento(i)
                  remuneracion_sac_provision_mes_propio_sin_descuento = remuneracion_sac_sin_descuento(i)
               End If
            Else
               remuneracion_sac_provision_mes_propia = remuneracion_sac_con_descuento(i)
               remuneracion_sac_provision_mes_propio_sin_descuento = remuneracion_sac_sin_descuento(i)
            End If
         Else
            remuneracion_sac_provision_mes_propia = remuneracion_provision_sac_con_descuento(i)
            remuneracion_sac_provision_mes_propio_sin_descuento = remuneracion_provision_sac_sin_descuento(i)
         End If

         ' SAC enters the base only when the semester average is above the limit. With a
         ' first-semester average at or below PRIMER_LIMITE_SUELDO_NETO1, months 1 to 6 add pay
         ' without SAC. The same test is repeated when the SAC result fields are filled.
         If i <= 6 Then
            If remuneracion_promedio_primer_semestre <= PRIMER_LIMITE_SUELDO_NETO1 Then
               remuneracion_sujeta_impuesto_mensual_propio += remuneracion_net_gravada_mensual_propios + remuneracion_sin_descuento_mensual_propia
            Else
               remuneracion_sujeta_impuesto_mensual_propio += (remuneracion_net_gravada_mensual_propios + remuneracion_sin_descuento_mensual_propia + remuneracion_sac_provision_mes_propia + remuneracion_sac_provision_mes_propio_sin_descuento)
            End If
         Else
            ' The literal 330000 has the same value as TERCER_LIMITE_SUELDO_NETO1 but is not tied
            ' to it. The same literal also appears in the SAC result fields, so a change to it must
            ' be made in every place.
            If remuneracion_promedio_segundo_semestre <= 330000 Then
               remuneracion_sujeta_impuesto_mensual_propio += remuneracion_net_gravada_mensual_propios + remuneracion_sin_descuento_mensual_propia
            Else
               remuneracion_sujeta_impuesto_mensual_propio += (remuneracion_net_gravada_mensual_propios + remuneracion_sin_descuento_mensual_propia + remuneracion_sac_provision_mes_propia + remuneracion_sac_provision_mes_propio_sin_descuento)
            End If
         End If


         ' Year-to-date sum of own and other employers' withholdings, including the prorated
         ' non-habitual ones and otros_descuentos.
         deducciones_mensuales_acumuladas += deducciones_mensuales
      Next

      ' Sums working-day overtime, own plus other employers', for months 1 to mes. The total is
      ' kept in horas_extras_dias_habiles_acumuladas for the second bracket lookup.
      Dim remuneracion_movilidad_viaticos_gravada_acumuladas_t As Decimal = 0
      For i As Integer = 1 To mes
         remuneracion_movilidad_viaticos_gravada_acumuladas_t += horas_extras_dias_habiles(i) + horas_extras_dias_habiles_empleadores(i)
      Next
      horas_extras_dias_habiles_acumuladas = remuneracion_movilidad_viaticos_gravada_acumuladas_t

      Dim gastos_medicos_mensual As Decimal
      Dim personal_domestico_mensual_tope As Decimal = 0
      Dim intereses_hipotecarios_minimo_30_porciento As Decimal = 0
      Dim gastos_sepelio_rango_tope As Decimal = 0
      Dim gastos_sepelio_tope As Decimal = 0
      Dim gastos_amortizacion_rodados_mensual As Decimal = 0
      Dim aporte_capital_social_mensual As Decimal = 0
      Dim aportes_caja_prevision_mensual As Decimal = 0
      Dim aportes_caja_prevision_mensual_decremento As Decimal = 0
      Dim gastos_alquileres_vivienda_sin_tope As Decimal = 0
      Dim gastos_indumentaria_trabajo_sin_tope As Decimal = 0
      Dim donaciones_mensual As Decimal = 0
      Dim sum_personal_domestico_tope As Decimal = 0
      Dim seguro_vida_contratado_tope As Decimal = 0
      Dim intereses_hipotecarios_rango_tope As Decimal = 0
      Dim gastos_medicos_minimo_5_porciento As Decimal
      Dim donaciones_fisco_minimo_5_porciento As Decimal
      Dim deduccion_general_total_anual_sin_deducciones_incrementadas_L20628 As Decimal
      Dim total_deduccion_general_mas_donaciones As Decimal
      ' Each of these locals ends up as a total from January to mes, whatever its suffix says.
      For i As Integer = 1 To mes
         donaciones_mensual += donacionesfisco(i)
         sum_personal_domestico_tope += personaldomestico(i)
         intereses_hipotecarios_rango_tope += intereseshipotecariosmes(i)
         gastos_sepelio_rango_tope += gastossepeliomes(i)
         gastos_amortizacion_rodados_mensual += gastosamortizacionrodados(i)
         aporte_capital_social_mensual += aportescapitalsocial(i)
         ' Caja contributions are subtracted twice, once in full and once at the 40 percent
         ' computed on the next line, so 1000 filed lowers the base by 1400.
         aportes_caja_prevision_mensual += aportescajaprevision(i)
         aportes_caja_prevision_mensual_decremento += aportescajaprevision(i) * 0.4D     'EL 40% DE LOS APORTES DE CAJA DE PREVISIÓN
         gastos_alquileres_vivienda_sin_tope += gastosalquilervivienda(i)
         gastos_indumentaria_trabajo_sin_tope += gastosindumentariatrabajo(i)
         gastos_medicos_mensual += cuotasmedicoasistenciales(i)
      Next

      'SEGURO DE VIDA CONTRATADO
      If seguro_vida_contratado_anual > tope_monto_seguro_vida Then
         ' The year-to-date amount capped by its table value; 30000 filed with a cap of 24000
         ' deducts 24000. Sepelio, personal domestico and the interest below follow the same rule.
         seguro_vida_contratado_tope = tope_monto_seguro_vida
      Else
         seguro_vida_contratado_tope = seguro_vida_contratado_anual
      End If

      'GASTOS DE SEPELIO
      If gastos_sepelio_rango_tope > tope_monto_gastos_sepelio Then
         gastos_sepelio_tope = tope_monto_gastos_sepelio
      Else
         gastos_sepelio_tope = gastos_sepelio_rango_tope
      End If

      'PERSONAL DOMESTICO
      If sum_personal_domestico_tope > tope_monto_personal_domestico Then
         personal_domestico_mensual_tope = tope_monto_personal_domestico
      Else
         personal_domestico_mensual_tope = sum_personal_domestico_tope
      End If

      'INTERESES HIPOTECARIOS
      If intereses_hipotecarios_rango_tope > tope_monto_itereses_hipotecarios Then
         ' The interest is only capped by tope_monto_itereses_hipotecarios; no percentage is
         ' applied.
         intereses_hipotecarios_minimo_30_porciento = tope_monto_itereses_hipotecarios
      Else
         intereses_hipotecarios_minimo_30_porciento = intereses_hipotecarios_rango_tope
      End If

      ' Holds the year-to-date taxable base minus withholdings and every general deduction except
      ' cuotas medicas and donations. It is the base for the two 5 percent caps.
      deduccion_general_total_anual_sin_deducciones_incrementadas_L20628 = remuneracion_sujeta_impuesto_mensual_propio - deducciones_mensuales_acumuladas - personal_domestico_mensual_tope - gastos_sepelio_tope - seguro_vida_contratado_tope - intereses_hipotecarios_minimo_30_porciento - gastos_amortizacion_rodados_mensual - aporte_capital_social_mensual - aportes_caja_prevision_mensual - aportes_caja_prevision_mensual_decremento - gastos_alquileres_vivienda_sin_tope - gastos_indumentaria_trabajo_sin_tope - gastos_medicos_anual - cuota_partes_fondos_inversion_anual - plan_retiro_privado_anual

      'GASTOS MÉDICOS Y DONACIONES CON TOPE DEL 5%
      If gastos_medicos_mensual > deduccion_general_total_anual_sin_deducciones_incrementadas_L20628 * 5 / 100 Then
         ' A base of 2000000 gives a cap of 100000, so 120000 of cuotas medicas deducts 100000. A
         ' negative base gives a negative cap, and the filed amount is then replaced by that
         ' negative figure.
         gastos_medicos_minimo_5_porciento = deduccion_general_total_anual_sin_deducciones_incrementadas_L20628 * 5 / 100
      Else
         gastos_medicos_minimo_5_porciento = gastos_medicos_mensual
      End If


      ' Donations use the same 5 percent cap on the same base.
      If donaciones_mensual > deduccion_general_total_anual_sin_deducciones_incrementadas_L20628 * 5 / 100 Then
         donaciones_fisco_minimo_5_porciento = deduccion_general_total_anual_sin_deducciones_incrementadas_L20628 * 5 / 100
      Else
         donaciones_fisco_minimo_5_porciento = donaciones_mensual
      End If


      ' Total of the general deductions that are subtracted from the base: the capped amounts, the
      ' uncapped annual and monthly ones, and the two 5 percent figures.
      total_deduccion_general_mas_donaciones = personal_domestico_mensual_tope + gastos_sepelio_tope + seguro_vida_contratado_tope + intereses_hipotecarios_minimo_30_porciento + gastos_amortizacion_rodados_mensual + aporte_capital_social_mensual + aportes_caja_prevision_mensual + aportes_caja_prevision_mensual_decremento + gastos_alquileres_vivienda_sin_tope + gastos_indumentaria_trabajo_sin_tope + gastos_medicos_anual + cuota_partes_fondos_inversion_anual + plan_retiro_privado_anual + gastos_medicos_minimo_5_porciento + donaciones_fisco_minimo_5_porciento
      ' Loaded here because total_deduccion_personal below needs the increments stored for earlier
      ' months. Being outside Calcular, it runs even with the optimisation flag set.
      LeerDeduccionEspecialIncrementadaAcumuladaLey20628()
      Dim base_ganancias As Decimal
      ' Month mes alone: pay plus prorated non-habitual pay, with and without discounts, minus
      ' that month's withholdings and the monthly shares of the personal deductions. A positive
      ' result becomes increment one when the reference pay is at or below the first limit.
      base_ganancias = remuneracion_net_gravada_mensual_propios + remuneracion_sin_descuento_mensual_propia - deducciones_mensuales - deduccion_minimo_prorrateo_mensual - deduccion_especial_prorrateo_mensual - deduccion_hijos_prorrateo_mensual - deduccion_conyuge_prorrateo_mensual - deduccion_familiar_prorrateo_mensuala

      Dim incrementoDeduccionEspecialUnoLey20628 As Decimal = 0
      Dim incrementoDeduccionEspecialDosLey20628 As Decimal = 0

      ' Each period has two thresholds on the averaged amount. At or below the first, the employee
      ' gets increment one. Above the first and up to the second, increment two comes from the
      ' table function for that period. Above the second, neither applies, so at most one of the
      ' two increments is non-zero.
      If mes <= 5 Then                    'DE ENERO A MAYO
         ' January to May. A reference of 200000, at or below the first limit, with a base of
         ' 40000 gives increment one of 40000; a negative base gives 0.
         If remuneracion_bruta_referencia <= PRIMER_LIMITE_SUELDO_NETO1 Then
            If base_ganancias > 0 Then
               incrementoDeduccionEspecialUnoLey20628 = base_ganancias
            Else
               incrementoDeduccionEspecialUnoLey20628 = 0
            End If
         ElseIf remuneracion_bruta_referencia <= PRIMER_LIMITE_SUELDO_NETO2 Then
            ' Between the two limits, increment two is whatever M_GANANCIAS.TABLA_RG_5076_2022_01
            ' returns for the reference pay.
            incrementoDeduccionEspecialDosLey20628 = M_GANANCIAS.TABLA_RG_5076_2022_01(remuneracion_bruta_referencia)
         Else
            incrementoDeduccionEspecialDosLey20628 = 0
         End If
      ElseIf mes > 5 And mes < 11 Then                 'DE JUNIO A OCTUBRE
         ' June to October use the SEGUNDO limits and the _06 table function.
         If remuneracion_bruta_referencia <= SEGUNDO_LIMITE_SUELDO_NETO1 Then
            If base_ganancias > 0 Then
               incrementoDeduccionEspecialUnoLey20628 = base_ganancias
            Else
               incrementoDeduccionEspecialUnoLey20628 = 0
            End If
         ElseIf remuneracion_bruta_referencia <= SEGUNDO_LIMITE_SUELDO_NETO2 Then
            incrementoDeduccionEspecialDosLey20628 = M_GANANCIAS.TABLA_RG_5076_2022_06(remuneracion_bruta_referencia)
         Else
            incrementoDeduccionEspecialDosLey20628 = 0
         End If
      Else      '                                   NOVIEMBRE Y DICIEMBRE
         ' November and December use the TERCER limits and the _11 table function.
         If remuneracion_bruta_referencia <= TERCER_LIMITE_SUELDO_NETO1 Then
            If base_ganancias > 0 Then
               incrementoDeduccionEspecialUnoLey20628 = base_ganancias
            Else
               incrementoDeduccionEspecialUnoLey20628 = 0
            End If
         ElseIf remuneracion_bruta_referencia <= TERCER_LIMITE_SUELDO_NETO2 Then
            incrementoDeduccionEspecialDosLey20628 = M_GANANCIAS.TABLA_RG_5076_2022_11(remuneracion_bruta_referencia)
         Else
            incrementoDeduccionEspecialDosLey20628 = 0
         End If
      End If

      Dim total_deduccion_personal As Decimal
      ' Adds the full personal deductions, the increments stored for earlier months and this
      ' month's increment. The RESULTADO_ fields later report the same stored-plus-current
      ' increment sums.
      total_deduccion_personal = deduccion_minimo + deduccion_especial + deduccion_hijos + deduccion_conyuge + deduccion_familiar + deduccion_especial_incrementada_uno_ley_20628_acumulada + deduccion_especial_incrementada_dos_ley_20628_acumulada + incrementoDeduccionEspecialUnoLey20628 + incrementoDeduccionEspecialDosLey20628

      ' Net base for the year to date. It may be negative; the tax is then zero and the reported
      ' net is shown as 0.
      remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 = remuneracion_sujeta_impuesto_mensual_propio - deducciones_mensuales_acumuladas - total_deduccion_general_mas_donaciones - total_deduccion_personal

      ' Must run after the net base is set, because the bracket lookups read that field.
      EstablecerTramoTablaDeEscala()
      If remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 > 0 Then
         ' The bracket's fixed amount plus its percentage on the excess over the lower bound. With
         ' a fixed amount of 60000, a lower bound of 400000, 27 percent and a net base of 500000:
         ' 60000 + 100000 × 27 / 100 = 87000. The bracket is chosen for the net minus working-day
         ' overtime, but the excess is taken on the full net.
         impuesto_determinado = monto_escala90 + ((remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 - excedente_escala90) * porcentaje_escala90_sin_con_horas_extras / 100)   'CALCULA EL IMPUESTO 
      Else
         impuesto_determinado = 0
      End If

      ' Year-to-date tax minus everything already withheld by this and other employers and the
      ' next-year adjustments. A negative value is kept, not floored.
      retencion_antes_del_tope_porcentaje_maximo = impuesto_determinado - retenciones_ganancias_del_ejercicio - retenciones_ganancias_del_ejercicio_empleadores - ajuste_ganancias_siguiente_ejercicio
      If tipo_liquidacion = mTipos.TiposLiquidacionGananciasENUM.MENSUAL Then
         ' For MENSUAL, capped at porcentaje_maximo_retenible of the month's pay. Pay of 400000 at
         ' 35 percent caps a 150000 withholding at 140000.
         If retencion_antes_del_tope_porcentaje_maximo > (remuneracion_sujeta_impuesto_mes * porcentaje_maximo_retenible) / 100 Then
            retencion_ganancias_del_mes = (remuneracion_sujeta_impuesto_mes * porcentaje_maximo_retenible) / 100
         Else
            retencion_ganancias_del_mes = retencion_antes_del_tope_porcentaje_maximo
         End If
      Else
         ' Any other liquidation type returns the full difference, with no cap.
         retencion_ganancias_del_mes = retencion_antes_del_tope_porcentaje_maximo
      End If

      ' Every result is reset before being filled, so any field not assigned below stays at 0.
      RESULTADO_TRANSPORTE_LARGA_DISTANCIA = 0
      RESULTADO_REMUNERACION_BRUTA = 0
      RESULTADO_REMUNERACION_BRUTA_EVENTUAL = 0
      RESULTADO_REMUNERACION_SAC_1RACUOTA = 0
      RESULTADO_REMUNERACION_SAC_2DACUOTA = 0
      RESULTADO_REMUNERACION_HORAS_EXTRAS = 0
      RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS = 0
      RESULTADO_REMUNERACION_MATERIAL_DIDACTICO = 0

      RESULTADO_REMUNERACION_BONOS_PRODUCTIVIDAD = 0
      RESULTADO_REMUNERACION_FALLO_CAJA = 0

      RESULTADO_REMUNERACION_EXENTO = 0
      RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO = 0
      RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO = 0
      RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO = 0
      RESULTADO_REMUNERACION_EXENTO_L27549 = 0
      RESULTADO_REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO = 0
      RESULTADO_REMUNERACION_FALLO_CAJA_EXENTO = 0
      RESULTADO_REMUNERACION_COMPENSACION_GASTOS_TELETRABAJO_EXENTO = 0
      RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO = 0
      RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO = 0

      RESULTADO_DEDUCCION_JUBILACION = 0
      RESULTADO_DEDUCCION_OBRA_SOCIAL = 0
      RESULTADO_DEDUCCION_CUOTA_SINDICAL = 0
      RESULTADO_DEDUCCION_OTROS_DESCUENTOS = 0

      RESULTADO_REMUNERACION_EMPLEADORES_BRUTA = 0
      RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL = 0
      RESULTADO_REMUNERACION_EMPLEADORES_SAC_1RACUOTA = 0
      RESULTADO_REMUNERACION_EMPLEADORES_SAC_2DACUOTA = 0
      RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES = 0
      RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES = 0
      RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES = 0

      RESULTADO_REMUNERACION_EXENTO_EMPLEADORES = 0
      RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES = 0
      RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES = 0
      RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES = 0

      RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES = 0
      RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES = 0
      RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES = 0
      RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES = 0

      RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES = 0
      RESULTADO_DEDUCCION_SEGURO_VIDA = 0
      RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO = 0
      RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION = 0
      RESULTADO_DEDUCCION_GASTOS_SEPELIO = 0
      RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS = 0
      RESULTADO_DEDUCCION_DONACIONES_FISCO = 0
      RESULTADO_DEDUCCION_HONORARIOS_MEDICOS = 0
      RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS = 0
      RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL = 0
      RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION = 0
      RESULTADO_DEDUCCION_ALQUILER_VIVIENDA = 0
      RESULTADO_DEDUCCION_PERSONAL_DOMESTICO = 0

      RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR = 0
      RESULTADO_DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO = 0
      RESULTADO_DEDUCCION_GNI = 0
      RESULTADO_DEDUCCION_ESPECIAL = 0

      RESULTADO_DEDUCCION_ESPECIAL_UNO_LEY20628 = 0
      RESULTADO_DEDUCCION_ESPECIAL_DOS_LEY20628 = 0

      RESULTADO_DEDUCCION_ESPECIFICA = 0
      RESULTADO_DEDUCCION_FAMILIARES = 0
      RESULTADO_DEDUCCION_CONYUGE = 0

      RESULTADO_CANTIDAD_HIJOS = 0
      RESULTADO_DEDUCCION_HIJOS = 0
      RESULTADO_IMPUESTO_REMUNERACION_NETA = 0
      RESULTADO_IMPUESTO_ALICUOTA_90 = 0
      RESULTADO_IMPUESTO_ALICUOTA_SIN_HORAS = 0
      RESULTADO_IMPUESTO_DETERMINADO = 0
      RESULTADO_IMPUESTO_RETENIDO = 0
      RESULTADO_IMPUESTO_PAGOS_CUENTA = 0
      RESULTADO_IMPUESTO_SALDO = 0
      RESULTADO_TOTAL_REMUNERACION_GRAVADA = 0
      RESULTADO_TOTAL_REMUNERACION_EXENTA = 0
      RESULTADO_TOTAL_DEDUCCION_GENERAL = 0
      RESULTADO_TOTAL_DEDUCCION_PERSONAL = 0


      RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628 = 0
      RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628 = 0

      'CAMPOS
      If SELECT_INGRESO(legajo) < DateSerial(anio, 1, 1) Then                     'LA FECHA DE DESDE ES ENERO O LA FECHA DE INGRESO DEL LEGAJO, CUAL SEA MAYOR
         RESULTADO_FECHA_DESDE = DateSerial(anio, 1, 1)
      Else
         RESULTADO_FECHA_DESDE = SELECT_INGRESO(legajo)
      End If

      If tipo_liquidacion = mTipos.TiposLiquidacionGananciasENUM.ANUAL Then
         RESULTADO_FECHA_HASTA = DateSerial(anio, 12, 31)                         'LA FECHA DE HASTA ES DICIEMBRE O LA FECHA DE EGRESO DEL LEGAJO, CUAL SEA MENOR
      Else
         ' SELECT_EGRESO returns the default Date, midnight of 1 January of year 1, when EGRESO is
         ' NULL, and this literal matches that value.
         If SELECT_EGRESO(legajo) <> #12:00:00 AM# Then
            If SELECT_EGRESO(legajo) <= DateSerial(anio, 12, 31) Then
               RESULTADO_FECHA_HASTA = SELECT_EGRESO(legajo)
            Else
               RESULTADO_FECHA_HASTA = DateSerial(anio, 12, 31)
            End If
         Else
            RESULTADO_FECHA_HASTA = DateSerial(anio, 12, 31)
         End If
      End If

      ' Counts calendar months only: desde 15 March and hasta 31 December give 12 − 3 + 1 = 10.
      RESULTADO_MESES = RESULTADO_FECHA_HASTA.Month - RESULTADO_FECHA_DESDE.Month + 1

      RESULTADO_BENEFICIO = 1
      ' Reported as filed, without any cap.
      RESULTADO_DEDUCCION_HONORARIOS_MEDICOS = gastos_medicos_anual
      If (remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 < 0) Then
         RESULTADO_IMPUESTO_REMUNERACION_NETA = 0
      Else
         RESULTADO_IMPUESTO_REMUNERACION_NETA = remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628
      End If
      RESULTADO_IMPUESTO_ALICUOTA_90 = porcentaje_escala90_con_horas_extras
      RESULTADO_IMPUESTO_ALICUOTA_SIN_HORAS = porcentaje_escala90_sin_con_horas_extras
      RESULTADO_IMPUESTO_DETERMINADO = impuesto_determinado
      ' Only this employer's withholdings and the next-year adjustment. Other employers'
      ' withholdings are subtracted in the tax but not included in this figure.
      RESULTADO_IMPUESTO_RETENIDO = retenciones_ganancias_del_ejercicio + ajuste_ganancias_siguiente_ejercicio
      RESULTADO_IMPUESTO_PAGOS_CUENTA = 0
      ' Balance before the MENSUAL cap.
      RESULTADO_IMPUESTO_SALDO = retencion_antes_del_tope_porcentaje_maximo

      ' Sums months 1 to mes into the reporting fields. Non-working-day overtime is reported in
      ' full as exempt, while the tax base adds only half of it.
      For i As Integer = 1 To mes

         'LIQUIDACIÓN DEL MES A CALCULAR

         RESULTADO_REMUNERACION_BRUTA = RESULTADO_REMUNERACION_BRUTA + remuneracion_con_descuento(i) + remuneracion_sin_descuento_computable_sac(i) + remuneracion_sin_descuento_no_computable_sac(i)
         RESULTADO_REMUNERACION_BRUTA_EVENTUAL = RESULTADO_REMUNERACION_BRUTA_EVENTUAL + remuneracion_con_descuento_prorrateo_no_habitual(i) + remuneracion_sin_descuento_prorrateo_no_habitual(i)
         RESULTADO_REMUNERACION_HORAS_EXTRAS = RESULTADO_REMUNERACION_HORAS_EXTRAS + horas_extras_dias_habiles(i)
         RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS = RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS + remuneracion_movilidad_viaticos(i)
         RESULTADO_REMUNERACION_MATERIAL_DIDACTICO = RESULTADO_REMUNERACION_MATERIAL_DIDACTICO + remuneracion_material_didactico(i)
         RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO = RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO + horas_extras_dias_no_habiles(i)
         RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO = RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO + remuneracion_movilidad_viaticos_exento(i)
         RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO = RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO + remuneracion_material_didactico_exento(i)


         ' Uses the same semester-average tests as the tax base to report SAC as taxable or
         ' exempt. Provisions are reported until the semester's SAC month is reached, and SAC paid
         ' after that.
         If tipo_liquidacion <> mTipos.TiposLiquidacionGananciasENUM.AJUSTE Then         'SI NO ES UNA LIQUIDACIÓN DE AJUSTE
            If i <= 6 Then                                   'CALCULA EL MONTO IMPUTADO AL PRIMER O SEGUNDO SEMESTRE DEL SAC 1ERA O 2DA CUOTA
               If remuneracion_promedio_primer_semestre > PRIMER_LIMITE_SUELDO_NETO1 Then      'SI LA REMUNERACIÓN SUJETA AL IMPUESTO SUPERA EL PRIMER LÍMITE
                  If mes < 6 Then
                     RESULTADO_REMUNERACION_SAC_1RACUOTA += remuneracion_provision_sac_con_descuento(i) + remuneracion_provision_sac_sin_descuento(i)
                  Else
                     RESULTADO_REMUNERACION_SAC_1RACUOTA += remuneracion_sac_con_descuento(i) + remuneracion_sac_sin_descuento(i)
                  End If
               Else
                  If mes < 6 Then
                     RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO += remuneracion_provision_sac_con_descuento(i) + remuneracion_provision_sac_sin_descuento(i)
                  Else
                     RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO += remuneracion_sac_con_descuento(i) + remuneracion_sac_sin_descuento(i)
                  End If
               End If
            Else

               If remuneracion_promedio_segundo_semestre > 330000 Then
                  If mes < 12 Then
                     RESULTADO_REMUNERACION_SAC_2DACUOTA += remuneracion_provision_sac_con_descuento(i) + remuneracion_provision_sac_sin_descuento(i)
                  Else
                     RESULTADO_REMUNERACION_SAC_2DACUOTA += remuneracion_sac_con_descuento(i) + remuneracion_sac_sin_descuento(i)
                  End If
               Else
                  If mes < 12 Then
                     RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO += remuneracion_provision_sac_con_descuento(i) + remuneracion_provision_sac_sin_descuento(i)
                  Else
                     RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO += remuneracion_sac_con_descuento(i) + remuneracion_sac_sin_descuento(i)
                  End If
               End If
            End If
         Else
            'AJUSTE
            If i <= 6 Then
               ' For AJUSTE the SAC paid is reported, while the tax base above used the
               ' provisions.
               If remuneracion_promedio_primer_semestre > PRIMER_LIMITE_SUELDO_NETO1 Then
                  RESULTADO_REMUNERACION_SAC_1RACUOTA += remuneracion_sac_con_descuento(i) + remuneracion_sac_sin_descuento(i)
               Else
                  RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO += remuneracion_sac_con_descuento(i) + remuneracion_sac_sin_descuento(i)
               End If
            Else
               If remuneracion_promedio_segundo_semestre > 330000 Then
                  RESULTADO_REMUNERACION_SAC_2DACUOTA += remuneracion_sac_con_descuento(i) + remuneracion_sac_sin_descuento(i)
               Else
                  RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO += remuneracion_sac_con_descuento(i) + remuneracion_sac_sin_descuento(i)
               End If
            End If
         End If


         'DEDUCCIONES SUJETAS AL RETIRO
         RESULTADO_DEDUCCION_JUBILACION = RESULTADO_DEDUCCION_JUBILACION + ju(i) + ju_prorrateo_no_habitual(i)
         RESULTADO_DEDUCCION_OBRA_SOCIAL = RESULTADO_DEDUCCION_OBRA_SOCIAL + os(i) + os_prorrateo_no_habitual(i)
         RESULTADO_DEDUCCION_CUOTA_SINDICAL = RESULTADO_DEDUCCION_CUOTA_SINDICAL + gr(i) + gr_prorrateo_no_habitual(i)
         RESULTADO_DEDUCCION_OTROS_DESCUENTOS = RESULTADO_DEDUCCION_OTROS_DESCUENTOS + otros_descuentos(i)

         'LIQUIDACIÓN DE OTROS EMPLEADORES

         RESULTADO_REMUNERACION_EMPLEADORES_BRUTA = RESULTADO_REMUNERACION_EMPLEADORES_BRUTA + remuneracion_con_descuento_empleadores(i) + remuneracion_sin_descuento_empleadores(i)
         RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL = RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL + remuneracion_con_descuento_prorrateo_no_habitual_empleadores(i) + remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(i)
         RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES = RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES + horas_extras_dias_habiles_empleadores(i)
         RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES = RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES + remuneracion_movilidad_viaticos_empleadores(i)
         RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES = RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES + remuneracion_material_didactico_empleadores(i)

         RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES = RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES + horas_extras_dias_no_habiles_empleadores(i)
         RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES = RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES + remuneracion_movilidad_viaticos_exento_empleadores(i)
         RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES = RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES + remuneracion_material_didactico_exento_empleadores(i)

         RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES = RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES + ju_empleadores(i) + ju_prorrateo_no_habitual_empleadores(i)
         RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES = RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES + os_empleadores(i) + os_prorrateo_no_habitual_empleadores(i)
         RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES = RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES + gr_empleadores(i) + gr_prorrateo_no_habitual_empleadores(i)
         RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES = RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES + otros_descuentos_empleadores(i)

         ' General deductions are reported as filed, not capped, so these sums can differ from the
         ' amounts subtracted in the tax.
         RESULTADO_DEDUCCION_GASTOS_SEPELIO = RESULTADO_DEDUCCION_GASTOS_SEPELIO + gastossepeliomes(i)
         RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS = RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS + gastosamortizacionrodados(i)
         RESULTADO_DEDUCCION_DONACIONES_FISCO = RESULTADO_DEDUCCION_DONACIONES_FISCO + donacionesfisco(i)
         RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS = RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS + intereseshipotecariosmes(i)
         RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL = RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL + aportescapitalsocial(i)
         RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION = RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION + aportescajaprevision(i)
         RESULTADO_DEDUCCION_ALQUILER_VIVIENDA = RESULTADO_DEDUCCION_ALQUILER_VIVIENDA + gastosalquilervivienda(i)
         RESULTADO_DEDUCCION_PERSONAL_DOMESTICO = RESULTADO_DEDUCCION_PERSONAL_DOMESTICO + personaldomestico(i)
         RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR = RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR + gastosviaticos(i)
         RESULTADO_DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO = RESULTADO_DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO + gastosindumentariatrabajo(i)
         RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES += cuotasmedicoasistenciales(i)


      Next
      ' The annual figures are also reported as filed, without the cap applied to the life
      ' insurance in the tax.
      RESULTADO_DEDUCCION_SEGURO_VIDA = seguro_vida_contratado_anual
      RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO = plan_retiro_privado_anual
      RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION = cuota_partes_fondos_inversion_anual
      RESULTADO_DEDUCCION_GNI = deduccion_minimo
      RESULTADO_DEDUCCION_ESPECIAL = deduccion_especial
      ' Increments stored for earlier months plus this month's increment.
      RESULTADO_DEDUCCION_ESPECIAL_UNO_LEY20628 = deduccion_especial_incrementada_uno_ley_20628_acumulada + incrementoDeduccionEspecialUnoLey20628
      RESULTADO_DEDUCCION_ESPECIAL_DOS_LEY20628 = deduccion_especial_incrementada_dos_ley_20628_acumulada + incrementoDeduccionEspecialDosLey20628

      RESULTADO_DEDUCCION_HIJOS = deduccion_hijos
      RESULTADO_DEDUCCION_CONYUGE = deduccion_conyuge
      RESULTADO_DEDUCCION_FAMILIARES = deduccion_familiar

      ' Reporting total of every taxable RESULTADO_ field, own and other employers'.
      RESULTADO_TOTAL_REMUNERACION_GRAVADA = RESULTADO_REMUNERACION_BRUTA + RESULTADO_REMUNERACION_BRUTA_EVENTUAL + RESULTADO_REMUNERACION_SAC_1RACUOTA + RESULTADO_REMUNERACION_SAC_2DACUOTA + RESULTADO_REMUNERACION_HORAS_EXTRAS + RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS + RESULTADO_REMUNERACION_MATERIAL_DIDACTICO + RESULTADO_REMUNERACION_EMPLEADORES_BRUTA + RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL + RESULTADO_REMUNERACION_EMPLEADORES_SAC_1RACUOTA + RESULTADO_REMUNERACION_EMPLEADORES_SAC_2DACUOTA + RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES + RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES + RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES
      RESULTADO_TOTAL_REMUNERACION_EXENTA = RESULTADO_REMUNERACION_EXENTO + RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO + RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO + RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO + RESULTADO_REMUNERACION_EXENTO_EMPLEADORES + RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES + RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES + RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES + RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO + RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO
      ' Reporting total of withholdings and general deductions, built from the uncapped filed
      ' amounts.
      RESULTADO_TOTAL_DEDUCCION_GENERAL = RESULTADO_DEDUCCION_JUBILACION + RESULTADO_DEDUCCION_OBRA_SOCIAL + RESULTADO_DEDUCCION_CUOTA_SINDICAL + RESULTADO_DEDUCCION_OTROS_DESCUENTOS + RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES + RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES + RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES + RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES + RESULTADO_DEDUCCION_SEGURO_VIDA + RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO + RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION + RESULTADO_DEDUCCION_GASTOS_SEPELIO + RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS + RESULTADO_DEDUCCION_DONACIONES_FISCO + RESULTADO_DEDUCCION_HONORARIOS_MEDICOS + RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS + RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL + RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION + RESULTADO_DEDUCCION_ALQUILER_VIVIENDA + RESULTADO_DEDUCCION_PERSONAL_DOMESTICO + RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR + RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES
      RESULTADO_TOTAL_DEDUCCION_PERSONAL = RESULTADO_DEDUCCION_GNI + RESULTADO_DEDUCCION_ESPECIAL + RESULTADO_DEDUCCION_ESPECIAL_UNO_LEY20628 + RESULTADO_DEDUCCION_ESPECIAL_DOS_LEY20628 + RESULTADO_DEDUCCION_ESPECIFICA + RESULTADO_DEDUCCION_FAMILIARES + RESULTADO_DEDUCCION_CONYUGE + RESULTADO_DEDUCCION_HIJOS

      RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628 = incrementoDeduccionEspecialUnoLey20628
      RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628 = incrementoDeduccionEspecialDosLey20628

      ' Returns the withholding, capped or not according to the liquidation type; callers read the
      ' detailed figures from the RESULTADO_ fields.
      Return retencion_ganancias_del_mes


   End Function

   ''' <summary>
   ''' Runs a full calculation on a new ClassGanancias instance, always as MENSUAL with the
   ''' optimisation off, and returns its RESULTADO_IMPUESTO_DETERMINADO.
   ''' </summary>
   Public Function Impuesto(ByVal legajo As Int64, ByVal anio As Int16, ByVal mes As Int16, ByVal tipo_liquidacion As mTipos.TiposLiquidacionGananciasENUM, ByVal oCONCEPTOS As Collection) As Decimal
      'CALCULA EL IMPUESTO DETERMINADO EN MODALIDAD MENSUAL
      Dim myGanancia As New ClassGanancias()
      Dim DeterminarPorUnaVezResultado As Decimal = myGanancia.Calcular(legajo, anio, mes, mTipos.TiposLiquidacionGananciasENUM.MENSUAL, oCONCEPTOS, False)
      Dim impuestoDeterminado As Decimal = myGanancia.RESULTADO_IMPUESTO_DETERMINADO
      myGanancia = Nothing
      Return impuestoDeterminado
   End Function

   ''' <summary>
   ''' Runs a fresh ClassGanancias2022 calculation for the month without in-memory concepts and with
   ''' the optimisation flag, and returns increment one. Skipping general deductions and
   ''' withholdings does not change the increment, which depends only on the month's base and
   ''' reference pay.
   ''' </summary>
   Public Function IncrementoDeduccionEspecialUnoMensualLey20628(ByVal legajo As Int64, ByVal anio As Int16, ByVal mes As Int16) As Decimal
      'EVITA UNA LLAMADA MÁS DE GANANCIA.Calcular, YA QUE ES LO ÚLTIMO QUE CALCULA EN LA MODALIDAD MENSUAL
      Dim myGanancia As New ClassGanancias2022()
      Dim DeterminarPorUnaVezResultado As Decimal = myGanancia.Calcular(legajo, anio, mes, mTipos.TiposLiquidacionGananciasENUM.MENSUAL, Nothing, True)
      Dim incrementoDeduccionEspecialUnoLey20628 As Decimal = myGanancia.RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628
      myGanancia = Nothing
      Return incrementoDeduccionEspecialUnoLey20628

   End Function
   ''' <summary>
   ''' Same as the function above, but returns increment two.
   ''' </summary>
   Public Function IncrementoDeduccionEspecialDosMensualLey20628(ByVal legajo As Int64, ByVal anio As Int16, ByVal mes As Int16) As Decimal
      'EVITA UNA LLAMADA MÁS DE GANANCIA.Calcular YA QUE ES LO ÚLTIMO QUE CALCULA EN LA MODALIDAD MENSUAL
      Dim myGanancia As New ClassGanancias2022()
      Dim DeterminarPorUnaVezResultado As Decimal = myGanancia.Calcular(legajo, anio, mes, mTipos.TiposLiquidacionGananciasENUM.MENSUAL, Nothing, True)
      Dim incrementoDeduccionEspecialDosLey20628 As Decimal = myGanancia.RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628
      myGanancia = Nothing
      Return incrementoDeduccionEspecialDosLey20628

   End Function

   ''' <summary>
   ''' Reads the employee's INGRESO date on its own connection. Being Shared, it works without an
   ''' instance. A NULL INGRESO cannot be converted to Date and raises an error.
   ''' </summary>
   Public Shared Function SELECT_INGRESO(ByVal Legajo As Int64) As Date
      Using miconexion = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
         miconexion.Open()
         Using micomando = New SqlClient.SqlCommand("SELECT INGRESO FROM LEGAJOS WHERE LEGAJO = @LEGAJO", miconexion)
            micomando.Parameters.AddWithValue("@LEGAJO", Legajo)
            Return micomando.ExecuteScalar
         End Using
      End Using
   End Function


   ''' <summary>
   ''' Reads EGRESO. A NULL yields the default Date through Nothing, which Calcular_ganancias tests
   ''' for. The employee must exist, because Read is not checked before Item is accessed.
   ''' </summary>
   Public Shared Function SELECT_EGRESO(ByVal Legajo As Int64) As Date
      Dim mi_fecha As Date
      Using miconexion = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
         miconexion.Open()
         Using micomando = New SqlClient.SqlCommand("SELECT EGRESO FROM LEGAJOS WHERE LEGAJO = @LEGAJO", miconexion)
            micomando.Parameters.AddWithValue("@LEGAJO", Legajo)
            Dim miReader As SqlClient.SqlDataReader
            miReader = micomando.ExecuteReader
            miReader.Read()
            If IsDBNull(miReader.Item("egreso")) = False Then
               mi_fecha = miReader.Item("egreso")
            Else
               mi_fecha = Nothing
            End If
         End Using
      End Using
      Return mi_fecha
   End Function

   ''' <summary>
   ''' Limits applied to remuneracion_bruta_referencia: PRIMER for January to May, SEGUNDO for June
   ''' to October, TERCER for November and December. At or below NETO1, increment one applies; above
   ''' it and up to NETO2, increment two applies. PRIMER_LIMITE_SUELDO_NETO1 also decides whether
   ''' first-semester SAC is taxed.
   ''' </summary>
   Private Const PRIMER_LIMITE_SUELDO_NETO1 As Decimal = 225937D
   Private Const PRIMER_LIMITE_SUELDO_NETO2 As Decimal = 260580D
   Private Const SEGUNDO_LIMITE_SUELDO_NETO1 As Decimal = 280792D
   Private Const SEGUNDO_LIMITE_SUELDO_NETO2 As Decimal = 324182D
   Private Const TERCER_LIMITE_SUELDO_NETO1 As Decimal = 330000D
   Private Const TERCER_LIMITE_SUELDO_NETO2 As Decimal = 431988D

End Class
