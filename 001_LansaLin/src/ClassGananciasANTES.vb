Imports System.Data.SqlClient
Imports BrimeLin
Imports BrareTor

''' <summary>
''' Computes one employee's income-tax withholding for one month. The calculation is cumulative from
''' January to that month. Calcular fills every private field. When it returns, the RESULTADO_
''' fields hold the year-to-date breakdown for the withholding statements. All state lives in
''' instance fields, so each call to Calcular first resets the monthly arrays and then re-reads
''' everything from the database.
''' </summary>
Public Class ClassGananciasANTES
    ''' <summary>
    ''' Year of the calculation, copied from p_anio by Calcular. Every query filters on it in one of
    ''' three ways: as a number, as year text in EJERCICIO, or as the first four characters of a
    ''' "yyyy/MM" period key built with Format$(anio, "0000").
    ''' </summary>
    Private anio As Int16
    ''' <summary>
    ''' Month being computed, copied from p_mes. It bounds every month loop, indexes the monthly
    ''' arrays, divides the minimum and special deductions, and picks the period row read from the
    ''' caps, scale and deduction tables. A value of 0 leaves every month loop empty, and then the
    ''' Decimal division in LeerDeduccionesPersonales throws.
    ''' </summary>
    Private mes As Int16
    Private legajo As Int64
    ''' <summary>
    ''' Run type, and it changes four things. FINAL takes the minimum and special deductions from
    ''' the December row and stops SAC provisions from being written. ANUAL turns on the percentage
    ''' cap on the returned withholding. REMUNERACIONES_SAC fixes the reported end date at 31
    ''' December.
    ''' </summary>
    Private tipo_liquidacion As Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM
    ''' <summary>
    ''' LeerDatosRecibos only tests this for Nothing. When it is Nothing, the in-memory payslip
    ''' items are skipped and only stored receipts count. The nested runs started by the monthly
    ''' increment functions pass Nothing.
    ''' </summary>
    Private _CONCEPTOS As Collection

    ''' <summary>
    ''' Each monthly array is declared with upper bound 12, so it has elements 0 to 12. Months are
    ''' stored at indexes 1 to 12 and index 0 is never used. A month outside 1 to 12 raises an index
    ''' error on the first access.
    ''' </summary>
    Private remuneracion_con_descuento(12) As Decimal
    ''' <summary>
    ''' Filled from NO_REMUNERATIVO items of type REMUNERACIONES_REMUNERATIVAS whose concept
    ''' computes SAC. It joins gross just like the non-computable array. Of the two, only this one
    ''' feeds the non-discounted SAC provision.
    ''' </summary>
    Private remuneracion_sin_descuento_computable_sac(12) As Decimal
    ''' <summary>
    ''' Receives the same items as the array above when the concept does not compute SAC. It enters
    ''' gross, the averages and the reported gross, but never the SAC provision.
    ''' </summary>
    Private remuneracion_sin_descuento_no_computable_sac(12) As Decimal
    ''' <summary>
    ''' Overtime on working days. It counts in full in gross. It is also summed into
    ''' horas_extras_dias_habiles_acumuladas, which is subtracted from the net before the bracket
    ''' that drives the tax is looked up.
    ''' </summary>
    Private horas_extras_dias_habiles(12) As Decimal
    ''' <summary>
    ''' Overtime on non-working days. Gross and the three averages take half of it, while the exempt
    ''' overtime result reports the full amount. Example: 1000 here adds 500 to gross and 1000 to
    ''' RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO.
    ''' </summary>
    Private horas_extras_dias_no_habiles(12) As Decimal
    ''' <summary>
    ''' Mobility and travel pay. It does not enter gross, the averages or the net. Calcular only
    ''' sums it into RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS and, through that field, into the
    ''' taxed-pay total it reports.
    ''' </summary>
    Private remuneracion_movilidad_viaticos(12) As Decimal
    ''' <summary>
    ''' Teaching material pay, handled like the mobility array. It is read from receipts and only
    ''' reported, in RESULTADO_REMUNERACION_MATERIAL_DIDACTICO.
    ''' </summary>
    Private remuneracion_material_didactico(12) As Decimal
    ''' <summary>
    ''' Exempt teaching material pay. It is summed only into its exempt result and, through that,
    ''' into RESULTADO_TOTAL_REMUNERACION_EXENTA.
    ''' </summary>
    Private remuneracion_material_didactico_exento(12) As Decimal
    ''' <summary>
    ''' Exempt mobility pay. It is also only reported, through
    ''' RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO and the exempt total.
    ''' </summary>
    Private remuneracion_movilidad_viaticos_exento(12) As Decimal
    'PROVISION
    Private remuneracion_provision_sac_con_descuento(12) As Decimal
    ''' <summary>
    ''' Provision on the SAC-computable non-discounted pay, written under the same conditions as the
    ''' discounted provision. Runs that are not FINAL add both provisions back into the SAC result
    ''' fields.
    ''' </summary>
    Private remuneracion_provision_sac_sin_descuento(12) As Decimal
    'FIN PROVISION
    Private remuneracion_sac_con_descuento(12) As Decimal
    ''' <summary>
    ''' SAC paid on the non-discounted base. It enters gross only when the half-year average for
    ''' that month is above its limit. Otherwise it is reported as exempt SAC and left out of gross.
    ''' </summary>
    Private remuneracion_sac_sin_descuento(12) As Decimal
    ''' <summary>
    ''' Non-habitual discounted pay, in full, in the month it was paid. It never enters gross
    ''' directly; only the prorated shares built from it in CalcularProrrateosConceptosNoHabituales
    ''' do.
    ''' </summary>
    Private remuneracion_con_descuento_no_habitual(12) As Decimal
    ''' <summary>
    ''' Non-habitual non-discounted pay, which includes NO_REMUNERATIVO items of that type. Like the
    ''' discounted one, it reaches gross only through its prorated array.
    ''' </summary>
    Private remuneracion_sin_descuento_no_habitual(12) As Decimal
    ''' <summary>
    ''' Prorated share of non-habitual discounted pay for each month.
    ''' CalcularProrrateosConceptosNoHabituales rebuilds it from the zero left by Calcular's reset.
    ''' </summary>
    Private remuneracion_con_descuento_prorrateo_no_habitual(12) As Decimal
    ''' <summary>
    ''' Prorated share of non-habitual non-discounted pay, built the same way as the discounted one
    ''' and added to each month's non-discounted base.
    ''' </summary>
    Private remuneracion_sin_descuento_prorrateo_no_habitual(12) As Decimal

    ''' <summary>
    ''' Other employers' discounted pay, from the bruto1 column of the F572 rows. It enters gross,
    ''' the three averages, this month's gross used for the cap, and the base of the discounted SAC
    ''' provision.
    ''' </summary>
    Private remuneracion_con_descuento_empleadores(12) As Decimal
    Private remuneracion_sin_descuento_empleadores(12) As Decimal
    Private horas_extras_dias_habiles_empleadores(12) As Decimal
    Private horas_extras_dias_no_habiles_empleadores(12) As Decimal
    Private remuneracion_movilidad_viaticos_empleadores(12) As Decimal
    Private remuneracion_material_didactico_empleadores(12) As Decimal
    Private remuneracion_movilidad_viaticos_exento_empleadores(12) As Decimal
    Private remuneracion_material_didactico_exento_empleadores(12) As Decimal
    ''' <summary>
    ''' Other employers' SAC, from the sac column. Calcular adds it to the discounted SAC in two
    ''' cases only: months 1 to 6 when mes is 6 to 11, and every month when mes is 12. It is not
    ''' used before month 6.
    ''' </summary>
    Private remuneracion_sac_empleadores(12) As Decimal
    ''' <summary>
    ''' Other employers' non-habitual discounted pay, from bruto2. Like this employer's non-habitual
    ''' pay, it is spread over the rest of the year before it counts.
    ''' </summary>
    Private remuneracion_con_descuento_no_habitual_empleadores(12) As Decimal
    Private remuneracion_sin_descuento_no_habitual_empleadores(12) As Decimal
    ''' <summary>
    ''' Prorated share of other employers' non-habitual discounted pay, filled by
    ''' CalcularProrrateosConceptosNoHabituales with the same divisor used for this employer.
    ''' </summary>
    Private remuneracion_con_descuento_prorrateo_no_habitual_empleadores(12) As Decimal
    Private remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(12) As Decimal

    ''' <summary>
    ''' DEDUCCION_JUBILACION amounts from items not marked for proration. Besides being deducted, it
    ''' is the numerator of the discount share that reduces the discounted SAC provision of a month
    ''' without SAC.
    ''' </summary>
    Private ju(12) As Decimal
    ''' <summary>
    ''' DEDUCCION_OBRA_SOCIAL amounts from items not marked for proration. They are deducted in the
    ''' month they belong to.
    ''' </summary>
    Private os(12) As Decimal
    ''' <summary>
    ''' DEDUCCION_CUOTA_SINDICAL amounts from items not marked for proration. They are deducted in
    ''' the month they belong to.
    ''' </summary>
    Private gr(12) As Decimal
    ''' <summary>
    ''' DEDUCCION_OTRAS_RETENCIONES amounts. Unlike the three arrays above, they have no prorated
    ''' counterpart, and every item adds whatever its tipo.
    ''' </summary>
    Private otros_descuentos(12) As Decimal
    ''' <summary>
    ''' Retirement amounts from items marked prorratear_ganancias. They are deducted and reported
    ''' only through ju_prorrateo_no_habitual, spread the same way as non-habitual pay.
    ''' </summary>
    Private ju_no_habitual(12) As Decimal
    Private os_no_habitual(12) As Decimal
    Private gr_no_habitual(12) As Decimal
    ''' <summary>
    ''' Spread share of ju_no_habitual for each month. Together with ju, it makes up each month's
    ''' retirement deduction and the reported retirement total.
    ''' </summary>
    Private ju_prorrateo_no_habitual(12) As Decimal
    Private os_prorrateo_no_habitual(12) As Decimal
    Private gr_prorrateo_no_habitual(12) As Decimal

    ''' <summary>
    ''' Other employers' retirement withholdings, from retencion_ju1. The matching *2 columns go to
    ''' the no_habitual arrays below and are spread over the year.
    ''' </summary>
    Private ju_empleadores(12) As Decimal
    Private os_empleadores(12) As Decimal
    Private gr_empleadores(12) As Decimal
    ''' <summary>
    ''' Other employers' other withholdings, from otras_retenciones. They are added month by month
    ''' with no proration.
    ''' </summary>
    Private otros_descuentos_empleadores(12) As Decimal
    Private ju_no_habitual_empleadores(12) As Decimal
    Private os_no_habitual_empleadores(12) As Decimal
    Private gr_no_habitual_empleadores(12) As Decimal
    ''' <summary>
    ''' Spread shares of other employers' non-habitual contributions, filled by
    ''' CalcularProrrateosConceptosNoHabituales and added to each month's deductions.
    ''' </summary>
    Private ju_prorrateo_no_habitual_empleadores(12) As Decimal
    Private os_prorrateo_no_habitual_empleadores(12) As Decimal
    Private gr_prorrateo_no_habitual_empleadores(12) As Decimal

    ''' <summary>
    ''' Monthly general deductions from the employee's form, one array per CONCEPTO text. Calcular
    ''' sums each array over months 1 to mes, then applies caps where they exist and subtracts the
    ''' result.
    ''' </summary>
    Private cuotasmedicoasistenciales(12) As Decimal
    ''' <summary>
    ''' Donations per month. Their year-to-date sum is capped at 5 percent of the base that Calcular
    ''' builds from gross minus the other deductions.
    ''' </summary>
    Private donacionesfisco(12) As Decimal
    ''' <summary>
    ''' Domestic staff per month. The year-to-date sum is capped by tope_monto_personal_domestico.
    ''' </summary>
    Private personaldomestico(12) As Decimal
    ''' <summary>
    ''' Mortgage interest per month. The year-to-date sum is capped by
    ''' tope_monto_itereses_hipotecarios.
    ''' </summary>
    Private intereseshipotecariosmes(12) As Decimal
    ''' <summary>
    ''' Burial expenses per month. The year-to-date sum is capped by tope_monto_gastos_sepelio.
    ''' </summary>
    Private gastossepeliomes(12) As Decimal
    Private gastosamortizacionrodados(12) As Decimal
    Private aportescapitalsocial(12) As Decimal
    ''' <summary>
    ''' Contributions to a previsión fund per month. Calcular deducts their year-to-date sum plus a
    ''' second amount equal to 140 percent of that sum.
    ''' </summary>
    Private aportescajaprevision(12) As Decimal
    Private gastosalquilervivienda(12) As Decimal
    ''' <summary>
    ''' Amounts read under 'VIATICOS PAGADOS POR EMPLEADOR'. They are not part of
    ''' total_deducciones_generales, but they are reported and are counted in
    ''' RESULTADO_TOTAL_DEDUCCION_GENERAL.
    ''' </summary>
    Private gastosviaticos(12) As Decimal
    Private gastosindumentariatrabajo(12) As Decimal
    Private incrementoDeduccionEspecial(12) As Decimal
    ''' <summary>
    ''' Year-to-date medical expenses up to period mes, read as one sum. They are subtracted in full
    ''' with no cap and reported as RESULTADO_DEDUCCION_HONORARIOS_MEDICOS.
    ''' </summary>
    Private gastos_medicos_anual As Decimal
    ''' <summary>
    ''' Year-to-date contracted life insurance. The tax uses it capped by tope_monto_seguro_vida,
    ''' but it is reported uncapped. Only LeerDeduccionesGenerales assigns this field and the two
    ''' below.
    ''' </summary>
    Private seguro_vida_contratado_anual As Decimal = 0
    ''' <summary>
    ''' Year-to-date investment-fund quotas, subtracted in full with no cap and reported as read.
    ''' </summary>
    Private cuota_partes_fondos_inversion_anual As Decimal = 0
    ''' <summary>
    ''' Year-to-date private retirement plan amounts, subtracted in full with no cap and reported as
    ''' read.
    ''' </summary>
    Private plan_retiro_privado_anual As Decimal = 0
    ''' <summary>
    ''' Caps read by LeerTopesMontoDeduccionesGenerales from the row for period mes. A year-to-date
    ''' amount above its cap is replaced by the cap. An amount equal to the cap is kept.
    ''' </summary>
    Private tope_monto_seguro_vida As Decimal
    Private tope_monto_gastos_sepelio As Decimal
    Private tope_monto_itereses_hipotecarios As Decimal
    Private tope_monto_personal_domestico As Decimal
    ''' <summary>
    ''' Month whose GANANCIAS_DEDUCCIONES row supplies the minimum and special deductions: mes for
    ''' most runs, 12 for FINAL runs. The family lookups do not use it.
    ''' </summary>
    Private mes_deducciones As Int32
    ''' <summary>
    ''' Year-to-date minimum deduction as stored in the table row. It is subtracted whole from the
    ''' year-to-date net and divided by mes for the single-month net.
    ''' </summary>
    Private deduccion_minimo As Decimal
    Private deduccion_especial As Decimal
    ''' <summary>
    ''' Children's deduction summed over the qualifying relatives. LeerDeduccionesPersonales resets
    ''' it to 0 at its start because each child adds with +=.
    ''' </summary>
    Private deduccion_hijos As Decimal
    Private deduccion_conyuge As Decimal
    Private deduccion_familiar As Decimal
    ''' <summary>
    ''' Monthly shares used only in the single-month net that decides the Law 20628 increase.
    ''' Example: a year-to-date minimum of 600000 at mes 6 gives 100000 here.
    ''' </summary>
    Private deduccion_minimo_prorrateo_mensual As Decimal
    Private deduccion_especial_prorrateo_mensual As Decimal
    ''' <summary>
    ''' Children's monthly share. It is assigned only while a qualifying child is processed. With no
    ''' such child it keeps its earlier value, which is zero on a new instance. The spouse and
    ''' family shares follow the same rule.
    ''' </summary>
    Private deduccion_hijos_prorrateo_mensual As Decimal
    Private deduccion_conyuge_prorrateo_mensual As Decimal
    Private deduccion_familiar_prorrateo_mensuala As Decimal
    ''' <summary>
    ''' Tax withheld by this employer from January to mes, read from stored receipt rows only.
    ''' </summary>
    Private retenciones_ganancias_del_ejercicio As Decimal
    ''' <summary>
    ''' Tax withheld by other employers, summed from RETENCION_GA in the F572 rows whose period is
    ''' up to mes.
    ''' </summary>
    Private retenciones_ganancias_del_ejercicio_empleadores As Decimal
    ''' <summary>
    ''' Sum of the following year's receipt items of type AJUSTE_RETENCIONES_PROXIMO_EJERCICIO. It
    ''' is subtracted from the balance like a withholding and reported with this employer's
    ''' withholdings.
    ''' </summary>
    Private ajuste_ganancias_siguiente_ejercicio As Decimal
    ''' <summary>
    ''' Sum of increase one of Law 20628 stored for earlier months of the year. The current month's
    ''' increase is computed and added separately in Calcular.
    ''' </summary>
    Private deduccion_especial_incrementada_uno_ley_20628_acumulada As Decimal
    Private deduccion_especial_incrementada_dos_ley_20628_acumulada As Decimal
    ''' <summary>
    ''' Percentage taken from the scale row whose HASTA reaches 999999999. ANUAL runs use it as the
    ''' cap: the withholding may not exceed this share of this month's gross.
    ''' </summary>
    Private porcentaje_maximo_retenible As Decimal
    ''' <summary>
    ''' Working-day overtime of months 1 to mes, own and other employers, in full. Calcular sets it
    ''' before the scale lookup, which subtracts it from the net for the second bracket.
    ''' </summary>
    Private horas_extras_dias_habiles_acumuladas As Decimal
    ''' <summary>
    ''' Year-to-date taxable net after all deductions and increases. A negative value is kept in
    ''' this field, makes the tax 0, and is reported as 0.
    ''' </summary>
    Private remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 As Decimal
    ''' <summary>
    ''' Percentage of the bracket that contains the full net. It is only reported, as
    ''' RESULTADO_IMPUESTO_ALICUOTA_90.
    ''' </summary>
    Private porcentaje_escala90_con_horas_extras As Decimal
    ''' <summary>
    ''' Percentage of the bracket for the net minus working-day overtime. Together with
    ''' monto_escala90 and excedente_escala90, this is the percentage that computes the tax.
    ''' </summary>
    Private porcentaje_escala90_sin_con_horas_extras As Decimal
    Private monto_escala90 As Decimal
    Private excedente_escala90 As Decimal
    ''' <summary>
    ''' Tax for the year to date before withholdings are subtracted. It is 0 when the year-to-date
    ''' net is not positive.
    ''' </summary>
    Private impuesto_determinado As Decimal
    ''' <summary>
    ''' Determined tax minus every withholding and the next-year adjustment, before the ANUAL cap.
    ''' It can be negative when more was withheld than determined.
    ''' </summary>
    Private retencion_antes_del_tope_porcentaje_maximo As Decimal
    ''' <summary>
    ''' Value that Calcular returns: the balance, capped for ANUAL runs and passed through unchanged
    ''' for other run types.
    ''' </summary>
    Private retencion_ganancias_del_mes As Decimal

    ''' <summary>
    ''' Start of the statement period: the later of the hire date and 1 January of anio.
    ''' </summary>
    Public RESULTADO_FECHA_DESDE As Date
    Public RESULTADO_FECHA_HASTA As Date
    ''' <summary>
    ''' Calendar months from RESULTADO_FECHA_DESDE to RESULTADO_FECHA_HASTA, counted inclusively
    ''' from their month numbers.
    ''' </summary>
    Public RESULTADO_MESES As Byte
    Public RESULTADO_TRANSPORTE_LARGA_DISTANCIA As Byte
    Public RESULTADO_BENEFICIO As Byte
    ''' <summary>
    ''' Sum over months 1 to mes of this employer's discounted pay and both non-discounted arrays.
    ''' Overtime, SAC and non-habitual pay are reported in their own fields.
    ''' </summary>
    Public RESULTADO_REMUNERACION_BRUTA As Decimal
    ''' <summary>
    ''' Sum of the prorated shares of non-habitual pay up to mes, not the amounts paid. Example:
    ''' 1200 paid in March, reported at mes 5, gives 3 × 120 = 360.
    ''' </summary>
    Public RESULTADO_REMUNERACION_BRUTA_EVENTUAL As Decimal
    ''' <summary>
    ''' SAC of months 1 to 6 when the first-half average is above PRIMER_LIMITE_SUELDO_NETO1.
    ''' Otherwise the same amount goes to RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO.
    ''' </summary>
    Public RESULTADO_REMUNERACION_SAC_1RACUOTA As Decimal
    ''' <summary>
    ''' SAC of months 7 to mes when the average of months 6 to mes is above
    ''' SEGUNDO_LIMITE_SUELDO_NETO1. Otherwise it goes to
    ''' RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO.
    ''' </summary>
    Public RESULTADO_REMUNERACION_SAC_2DACUOTA As Decimal
    ''' <summary>
    ''' Working-day overtime only. Non-working-day overtime is reported in full under
    ''' RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO.
    ''' </summary>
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
    ''' <summary>
    ''' Retirement deductions of this employer, including the prorated non-habitual shares. Other
    ''' employers' amounts go to RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES.
    ''' </summary>
    Public RESULTADO_DEDUCCION_JUBILACION As Decimal
    Public RESULTADO_DEDUCCION_OBRA_SOCIAL As Decimal
    Public RESULTADO_DEDUCCION_CUOTA_SINDICAL As Decimal
    Public RESULTADO_DEDUCCION_OTROS_DESCUENTOS As Decimal
    ''' <summary>
    ''' Other employers' discounted and non-discounted pay, summed over months 1 to mes.
    ''' </summary>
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
    ''' <summary>
    ''' Medical-assistance quotas summed month by month before the 5 percent cap, so this can exceed
    ''' the amount the tax deducted.
    ''' </summary>
    Public RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES As Decimal
    ''' <summary>
    ''' Contracted life insurance before its cap.
    ''' </summary>
    Public RESULTADO_DEDUCCION_SEGURO_VIDA As Decimal
    Public RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO As Decimal
    Public RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION As Decimal
    ''' <summary>
    ''' Burial expenses before their cap. The mortgage interest and domestic staff results are
    ''' uncapped sums too.
    ''' </summary>
    Public RESULTADO_DEDUCCION_GASTOS_SEPELIO As Decimal
    Public RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS As Decimal
    Public RESULTADO_DEDUCCION_DONACIONES_FISCO As Decimal
    Public RESULTADO_DEDUCCION_HONORARIOS_MEDICOS As Decimal
    Public RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS As Decimal
    Public RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL As Decimal
    Public RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION As Decimal
    Public RESULTADO_DEDUCCION_ALQUILER_VIVIENDA As Decimal
    Public RESULTADO_DEDUCCION_PERSONAL_DOMESTICO As Decimal
    ''' <summary>
    ''' Amounts read as 'VIATICOS PAGADOS POR EMPLEADOR'. They are reported here, but the tax
    ''' calculation does not subtract them.
    ''' </summary>
    Public RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR As Decimal
    Public RESULTADO_DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO As Decimal
    ''' <summary>
    ''' Holds deduccion_minimo, the year-to-date minimum from the table row.
    ''' </summary>
    Public RESULTADO_DEDUCCION_GNI As Decimal
    Public RESULTADO_DEDUCCION_ESPECIAL As Decimal
    ''' <summary>
    ''' Increase one accumulated in earlier months plus this month's increase.
    ''' </summary>
    Public RESULTADO_DEDUCCION_ESPECIAL_UNO_LEY20628 As Decimal
    Public RESULTADO_DEDUCCION_ESPECIAL_DOS_LEY20628 As Decimal
    Public RESULTADO_DEDUCCION_ESPECIFICA As Decimal
    Public RESULTADO_DEDUCCION_FAMILIARES As Decimal
    Public RESULTADO_DEDUCCION_CONYUGE As Decimal
    Public RESULTADO_CANTIDAD_HIJOS As Integer
    Public RESULTADO_DEDUCCION_HIJOS As Decimal
    ''' <summary>
    ''' Year-to-date net, or 0 when the net is negative.
    ''' </summary>
    Public RESULTADO_IMPUESTO_REMUNERACION_NETA As Decimal
    Public RESULTADO_IMPUESTO_ALICUOTA_90 As Decimal
    Public RESULTADO_IMPUESTO_ALICUOTA_SIN_HORAS As Decimal
    ''' <summary>
    ''' Tax determined for the year to date.
    ''' </summary>
    Public RESULTADO_IMPUESTO_DETERMINADO As Decimal
    ''' <summary>
    ''' This employer's withholdings plus the next-year adjustment. Other employers' withholdings
    ''' are not included.
    ''' </summary>
    Public RESULTADO_IMPUESTO_RETENIDO As Decimal
    Public RESULTADO_IMPUESTO_PAGOS_CUENTA As Decimal
    ''' <summary>
    ''' Balance before the ANUAL cap.
    ''' </summary>
    Public RESULTADO_IMPUESTO_SALDO As Decimal
    ''' <summary>
    ''' Sum of the taxed pay results from both employer sources.
    ''' </summary>
    Public RESULTADO_TOTAL_REMUNERACION_GRAVADA As Decimal
    Public RESULTADO_TOTAL_REMUNERACION_EXENTA As Decimal
    ''' <summary>
    ''' Sum of every deduction result field, including uncapped amounts and amounts the tax does not
    ''' subtract.
    ''' </summary>
    Public RESULTADO_TOTAL_DEDUCCION_GENERAL As Decimal
    Public RESULTADO_TOTAL_DEDUCCION_PERSONAL As Decimal
    ''' <summary>
    ''' Increase one computed for this month alone. IncrementoDeduccionEspecialUnoMensualLey20628
    ''' returns this value from a nested run.
    ''' </summary>
    Public RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628 As Decimal
    Public RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628 As Decimal

    ''' <summary>
    ''' Adds payslip items to the monthly arrays. Items of the payslip being prepared go into month
    ''' mes first. Then stored receipt items for months 1 to mes are read, each into its own month.
    ''' Items of type DESCUENTO reduce the amount. Other types add to it, except where a branch says
    ''' otherwise.
    ''' </summary>
    Private Sub LeerDatosRecibos()
        'CALCULAR LOS DATOS QUE CORRESPONDEN
        Dim concepto_liquidacion As ClassConceptoLiquidacion

        ' Items in memory are used only when _CONCEPTOS is given and MES_ACTIVADO is not after
        ' mes.
        If BrimeLin.MES_ACTIVADO <= mes Then
            ' The loop reads the items of M_CONCEPTOS.ColeccionConceptosLiquidacion. _CONCEPTOS
            ' only decides whether the loop runs at all.
            If _CONCEPTOS IsNot Nothing Then
                ' Each item goes into month mes. The stored receipt rows for the same month, read
                ' further down, add to the same elements, so both sources accumulate there.
                For Each concepto_liquidacion In M_CONCEPTOS.ColeccionConceptosLiquidacion
                    ' The outer Select picks the target array by the concept's income-tax type.
                    ' The inner tests pick the sign or the sub-array. A type with no matching Case
                    ' is ignored.
                    Select Case concepto_liquidacion.tipo_ganancias
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACIONES_REMUNERATIVAS
                            ' HABER and REMUNERATIVO add, DESCUENTO subtracts, and NO_REMUNERATIVO
                            ' goes to a non-discounted array. Any other tipo matches no Case and
                            ' is dropped. Example: HABER 100000 and DESCUENTO 5000 leave 95000.
                            Select Case concepto_liquidacion.tipo
                                Case Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.HABER
                                    remuneracion_con_descuento(mes) += concepto_liquidacion.ValorMonto
                                Case Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.DESCUENTO
                                    remuneracion_con_descuento(mes) -= concepto_liquidacion.ValorMonto
                                Case Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.REMUNERATIVO
                                    remuneracion_con_descuento(mes) += concepto_liquidacion.ValorMonto
                                Case Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.NO_REMUNERATIVO
                                    ' computa_SAC decides which non-discounted array receives the
                                    ' amount. Only the computable array later feeds the
                                    ' non-discounted SAC provision.
                                    If concepto_liquidacion.computa_SAC = True Then
                                        remuneracion_sin_descuento_computable_sac(mes) += concepto_liquidacion.ValorMonto
                                    Else
                                        remuneracion_sin_descuento_no_computable_sac(mes) += concepto_liquidacion.ValorMonto
                                    End If
                            End Select
                        ' Non-habitual items follow the same sign rules, but NO_REMUNERATIVO goes
                        ' to a single array with no SAC split. These full amounts are spread over
                        ' the year later, by CalcularProrrateosConceptosNoHabituales.
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACIONES_NO_HABITUALES_Y_EVENTUALES
                            Select Case concepto_liquidacion.tipo
                                Case Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.HABER
                                    remuneracion_con_descuento_no_habitual(mes) += concepto_liquidacion.ValorMonto
                                Case Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.DESCUENTO
                                    remuneracion_con_descuento_no_habitual(mes) -= concepto_liquidacion.ValorMonto
                                Case Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.REMUNERATIVO
                                    remuneracion_con_descuento_no_habitual(mes) += concepto_liquidacion.ValorMonto
                                Case Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.NO_REMUNERATIVO
                                    remuneracion_sin_descuento_no_habitual(mes) += concepto_liquidacion.ValorMonto
                            End Select
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACIONES_HORAS_EXTRAS_DIAS_HABILES
                            ' For this type and the single-array types after it, any tipo other
                            ' than DESCUENTO adds, NO_REMUNERATIVO included, and DESCUENTO
                            ' subtracts.
                            If concepto_liquidacion.tipo <> Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.DESCUENTO Then
                                horas_extras_dias_habiles(mes) += concepto_liquidacion.ValorMonto
                            Else
                                horas_extras_dias_habiles(mes) -= concepto_liquidacion.ValorMonto
                            End If
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACIONES_HORAS_EXTRAS_DIAS_NO_HABILES
                            If concepto_liquidacion.tipo <> Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.DESCUENTO Then
                                horas_extras_dias_no_habiles(mes) += concepto_liquidacion.ValorMonto
                            Else
                                horas_extras_dias_no_habiles(mes) -= concepto_liquidacion.ValorMonto
                            End If
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACIONES_MOVILIDAD_Y_VIATICOS
                            If concepto_liquidacion.tipo <> Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.DESCUENTO Then
                                remuneracion_movilidad_viaticos(mes) += concepto_liquidacion.ValorMonto
                            Else
                                remuneracion_movilidad_viaticos(mes) -= concepto_liquidacion.ValorMonto
                            End If
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACIONES_MOVILIDAD_Y_VIATICOS_EXENTO
                            If concepto_liquidacion.tipo <> Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.DESCUENTO Then
                                remuneracion_movilidad_viaticos_exento(mes) += concepto_liquidacion.ValorMonto
                            Else
                                remuneracion_movilidad_viaticos_exento(mes) -= concepto_liquidacion.ValorMonto
                            End If
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACIONES_MATERIAL_DIDACTICO
                            If concepto_liquidacion.tipo <> Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.DESCUENTO Then
                                remuneracion_material_didactico(mes) += concepto_liquidacion.ValorMonto
                            Else
                                remuneracion_material_didactico(mes) -= concepto_liquidacion.ValorMonto
                            End If
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACIONES_MATERIAL_DIDACTICO_EXENTO
                            If concepto_liquidacion.tipo <> Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.DESCUENTO Then
                                remuneracion_material_didactico_exento(mes) += concepto_liquidacion.ValorMonto
                            Else
                                remuneracion_material_didactico_exento(mes) -= concepto_liquidacion.ValorMonto
                            End If
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACIONES_SAC_CON_DESCUENTO
                            ' SAC items. If a month's two SAC arrays sum to a non-zero value,
                            ' Calcular treats that month as having SAC paid and writes no
                            ' provision for it.
                            If concepto_liquidacion.tipo <> Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.DESCUENTO Then
                                remuneracion_sac_con_descuento(mes) += concepto_liquidacion.ValorMonto
                            Else
                                remuneracion_sac_con_descuento(mes) -= concepto_liquidacion.ValorMonto
                            End If
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACIONES_SAC_SIN_DESCUENTO
                            If concepto_liquidacion.tipo <> Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.DESCUENTO Then
                                remuneracion_sac_sin_descuento(mes) += concepto_liquidacion.ValorMonto
                            Else
                                remuneracion_sac_sin_descuento(mes) -= concepto_liquidacion.ValorMonto
                            End If
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_JUBILACION
                            ' For contributions the tipo is not checked, so every item adds.
                            ' prorratear_ganancias moves the amount into the non-habitual array,
                            ' which is then spread over the rest of the year.
                            If concepto_liquidacion.prorratear_ganancias = False Then
                                ju(mes) += concepto_liquidacion.ValorMonto
                            Else
                                ju_no_habitual(mes) += concepto_liquidacion.ValorMonto
                            End If
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_OBRA_SOCIAL
                            If concepto_liquidacion.prorratear_ganancias = False Then
                                os(mes) += concepto_liquidacion.ValorMonto
                            Else
                                os_no_habitual(mes) += concepto_liquidacion.ValorMonto
                            End If
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_CUOTA_SINDICAL
                            If concepto_liquidacion.prorratear_ganancias = False Then
                                gr(mes) += concepto_liquidacion.ValorMonto
                            Else
                                gr_no_habitual(mes) += concepto_liquidacion.ValorMonto
                            End If
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_OTRAS_RETENCIONES
                            ' Other withholdings add whatever their tipo, and there is no
                            ' proration branch for them.
                            otros_descuentos(mes) += concepto_liquidacion.ValorMonto
                        ' Types listed with no statements are deliberately left out of every total
                        ' here. Withholdings and next-year adjustments are read separately in
                        ' LeerRentecionesGanancias.
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.RETENCIONES_DE_GANANCIAS
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.AJUSTE_RETENCIONES_PROXIMO_EJERCICIO
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY_20_628
                            incrementoDeduccionEspecial(mes) += concepto_liquidacion.ValorMonto
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.NETO
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.CORRECTO_PAGO_CUENTA_DEL_MES
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.SAC_DE_SUELDO_PROVISION_ANUAL
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.HORAS_EXTRAS_DIAS_HABILES_PROVISION_ANUAL
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.MOVILIDAD_PROVISION_ANUAL
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.SAC_COBRADO_PROVISION_ANUAL
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.INGRESO_PASIVO
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.GASTOS_SUFRIDOS_POR_EMPLEADOR
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.VIATICOS_PAGADOS_POR_EMPLEADOR
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_PERSONAL_DOMESTICO
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_GASTOS_SEPELIO
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_ALQUILER_VIVIENDA
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_PRIMA_SEGURO_DE_VIDA
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_RECUPERO_AUMENTO_PATRIMONIAL
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_APORTES_CAJAS_PREVISION_PRIVADA
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_GASTOS_AMORTIZACION_RODADOS
                    End Select
                Next
            End If
        End If

        ' One query per month on a single open connection. Each month's rows go to the index of
        ' that month.
        Using cnx As New SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            ' One connection serves every month's command. Using closes it even when a query or a
            ' conversion throws.
            cnx.Open()
            ' Months are read one at a time, so each row's month comes from the loop variable
            ' rather than from the row. With mes 1, only January is read.
            For Mes_aux = 1 To mes
                Dim str As String
                ' The join brings each stored item's SAC flag, income-tax type and proration flag
                ' from its concept. legajo, anio and Mes_aux are numbers, so they go into the text
                ' without quotes.
                str = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " &
                            "LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " &
                            "LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO, " &
                            "CONCEPTOS.SAC, " &
                            "CONCEPTOS.TIPO_GANANCIAS, " &
                            "CONCEPTOS.PRORRATEAR_GANANCIAS " &
                            "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                            "INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                            "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & legajo & " AND " &
                            "LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & anio & " AND " &
                            "LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & Mes_aux
                Using cmd As New SqlCommand(str, cnx)
                    ' The reader belongs to the command's Using block but has no Using of its own.
                    ' It is closed explicitly after the loop.
                    Dim rs_liquidaciones_recibos_conceptos_Ganancia As SqlDataReader = cmd.ExecuteReader
                    Do While rs_liquidaciones_recibos_conceptos_Ganancia.Read
                        ' Item returns Object values. The comparisons with enum members and the
                        ' additions below rely on late-bound conversion. A column name with no
                        ' exact match is looked up ignoring case, so "tipo_ganancias" finds
                        ' TIPO_GANANCIAS.
                        Select Case rs_liquidaciones_recibos_conceptos_Ganancia.Item("tipo_ganancias")
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACIONES_REMUNERATIVAS
                                Select Case rs_liquidaciones_recibos_conceptos_Ganancia.Item("TIPO")
                                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.HABER
                                        remuneracion_con_descuento(Mes_aux) += rs_liquidaciones_recibos_conceptos_Ganancia.Item("MONTO")
                                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.DESCUENTO
                                        remuneracion_con_descuento(Mes_aux) -= rs_liquidaciones_recibos_conceptos_Ganancia.Item("MONTO")
                                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.REMUNERATIVO
                                        remuneracion_con_descuento(Mes_aux) += rs_liquidaciones_recibos_conceptos_Ganancia.Item("MONTO")
                                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.NO_REMUNERATIVO
                                        ' For stored rows, the SAC column plays the part that
                                        ' computa_SAC plays for in-memory items.
                                        If rs_liquidaciones_recibos_conceptos_Ganancia.Item("SAC") = True Then
                                            remuneracion_sin_descuento_computable_sac(Mes_aux) += rs_liquidaciones_recibos_conceptos_Ganancia.Item("MONTO")
                                        Else
                                            remuneracion_sin_descuento_no_computable_sac(Mes_aux) += rs_liquidaciones_recibos_conceptos_Ganancia.Item("MONTO")
                                        End If
                                End Select

                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACIONES_MOVILIDAD_Y_VIATICOS
                                ' For stored rows of this type and the three types after it, only
                                ' HABER adds and DESCUENTO subtracts. Rows with any other TIPO are
                                ' dropped, whereas the in-memory loop adds every item that is not
                                ' DESCUENTO.
                                Select Case rs_liquidaciones_recibos_conceptos_Ganancia.Item("TIPO")
                                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.HABER
                                        remuneracion_movilidad_viaticos(Mes_aux) += rs_liquidaciones_recibos_conceptos_Ganancia.Item("MONTO")
                                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.DESCUENTO
                                        remuneracion_movilidad_viaticos(Mes_aux) -= rs_liquidaciones_recibos_conceptos_Ganancia.Item("MONTO")
                                End Select
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACIONES_MOVILIDAD_Y_VIATICOS_EXENTO
                                Select Case rs_liquidaciones_recibos_conceptos_Ganancia.Item("TIPO")
                                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.HABER
                                        remuneracion_movilidad_viaticos_exento(Mes_aux) += rs_liquidaciones_recibos_conceptos_Ganancia.Item("MONTO")
                                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.DESCUENTO
                                        remuneracion_movilidad_viaticos_exento(Mes_aux) -= rs_liquidaciones_recibos_conceptos_Ganancia.Item("MONTO")
                                End Select
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACIONES_MATERIAL_DIDACTICO
                                Select Case rs_liquidaciones_recibos_conceptos_Ganancia.Item("TIPO")
                                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.HABER
                                        remuneracion_material_didactico(Mes_aux) += rs_liquidaciones_recibos_conceptos_Ganancia.Item("MONTO")
                                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.DESCUENTO
                                        remuneracion_material_didactico(Mes_aux) -= rs_liquidaciones_recibos_conceptos_Ganancia.Item("MONTO")
                                End Select
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACIONES_MATERIAL_DIDACTICO_EXENTO
                                Select Case rs_liquidaciones_recibos_conceptos_Ganancia.Item("TIPO")
                                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.HABER
                                        remuneracion_material_didactico_exento(Mes_aux) += rs_liquidaciones_recibos_conceptos_Ganancia.Item("MONTO")
                                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.DESCUENTO
                                        remuneracion_material_didactico_exento(Mes_aux) -= rs_liquidaciones_recibos_conceptos_Ganancia.Item("MONTO")
                                End Select
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACIONES_HORAS_EXTRAS_DIAS_HABILES
                                If rs_liquidaciones_recibos_conceptos_Ganancia.Item("TIPO") <> Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.DESCUENTO Then
                                    horas_extras_dias_habiles(Mes_aux) += rs_liquidaciones_recibos_conceptos_Ganancia.Item("MONTO")
                                Else
                                    horas_extras_dias_habiles(Mes_aux) -= rs_liquidaciones_recibos_conceptos_Ganancia.Item("MONTO")
                                End If
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACIONES_HORAS_EXTRAS_DIAS_NO_HABILES
                                If rs_liquidaciones_recibos_conceptos_Ganancia.Item("TIPO") <> Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.DESCUENTO Then
                                    horas_extras_dias_no_habiles(Mes_aux) += rs_liquidaciones_recibos_conceptos_Ganancia.Item("MONTO")
                                Else
                                    horas_extras_dias_no_habiles(Mes_aux) -= rs_liquidaciones_recibos_conceptos_Ganancia.Item("MONTO")
                                End If
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACIONES_NO_HABITUALES_Y_EVENTUALES
                                Select Case rs_liquidaciones_recibos_conceptos_Ganancia.Item("TIPO")
                                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.HABER
                                        remuneracion_con_descuento_no_habitual(Mes_aux) += rs_liquidaciones_recibos_conceptos_Ganancia.Item("MONTO")
                                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.DESCUENTO
                                        remuneracion_con_descuento_no_habitual(Mes_aux) -= rs_liquidaciones_recibos_conceptos_Ganancia.Item("MONTO")
                                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.REMUNERATIVO
                                        remuneracion_con_descuento_no_habitual(Mes_aux) += rs_liquidaciones_recibos_conceptos_Ganancia.Item("MONTO")
                                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.NO_REMUNERATIVO
                                        remuneracion_sin_descuento_no_habitual(Mes_aux) += rs_liquidaciones_recibos_conceptos_Ganancia.Item("MONTO")
                                End Select
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACIONES_SAC_CON_DESCUENTO
                                If rs_liquidaciones_recibos_conceptos_Ganancia.Item("TIPO") <> Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.DESCUENTO Then
                                    remuneracion_sac_con_descuento(Mes_aux) += rs_liquidaciones_recibos_conceptos_Ganancia.Item("MONTO")
                                Else
                                    remuneracion_sac_con_descuento(Mes_aux) -= rs_liquidaciones_recibos_conceptos_Ganancia.Item("MONTO")
                                End If
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACIONES_SAC_SIN_DESCUENTO
                                If rs_liquidaciones_recibos_conceptos_Ganancia.Item("TIPO") <> Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.DESCUENTO Then
                                    remuneracion_sac_sin_descuento(Mes_aux) += rs_liquidaciones_recibos_conceptos_Ganancia.Item("MONTO")
                                Else
                                    remuneracion_sac_sin_descuento(Mes_aux) -= rs_liquidaciones_recibos_conceptos_Ganancia.Item("MONTO")
                                End If
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_JUBILACION
                                ' PRORRATEAR_GANANCIAS plays the part of prorratear_ganancias.
                                ' Rows with it set are spread over the rest of the year instead of
                                ' being deducted in their month.
                                If rs_liquidaciones_recibos_conceptos_Ganancia.Item("PRORRATEAR_GANANCIAS") = False Then
                                    ju(Mes_aux) += rs_liquidaciones_recibos_conceptos_Ganancia.Item("MONTO")
                                Else
                                    ju_no_habitual(Mes_aux) += rs_liquidaciones_recibos_conceptos_Ganancia.Item("MONTO")
                                End If
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_OBRA_SOCIAL
                                If rs_liquidaciones_recibos_conceptos_Ganancia.Item("PRORRATEAR_GANANCIAS") = False Then
                                    os(Mes_aux) += rs_liquidaciones_recibos_conceptos_Ganancia.Item("MONTO")
                                Else
                                    os_no_habitual(Mes_aux) += rs_liquidaciones_recibos_conceptos_Ganancia.Item("MONTO")
                                End If
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_CUOTA_SINDICAL
                                If rs_liquidaciones_recibos_conceptos_Ganancia.Item("PRORRATEAR_GANANCIAS") = False Then
                                    gr(Mes_aux) += rs_liquidaciones_recibos_conceptos_Ganancia.Item("MONTO")
                                Else
                                    gr_no_habitual(Mes_aux) += rs_liquidaciones_recibos_conceptos_Ganancia.Item("MONTO")
                                End If
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_OTRAS_RETENCIONES
                                otros_descuentos(Mes_aux) += rs_liquidaciones_recibos_conceptos_Ganancia.Item("MONTO")
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY_20_628
                                incrementoDeduccionEspecial(Mes_aux) += rs_liquidaciones_recibos_conceptos_Ganancia.Item("MONTO")
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.RETENCIONES_DE_GANANCIAS
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.AJUSTE_RETENCIONES_PROXIMO_EJERCICIO
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.NETO
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.CORRECTO_PAGO_CUENTA_DEL_MES
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.SAC_DE_SUELDO_PROVISION_ANUAL
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.HORAS_EXTRAS_DIAS_HABILES_PROVISION_ANUAL
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.MOVILIDAD_PROVISION_ANUAL
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.SAC_COBRADO_PROVISION_ANUAL
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.INGRESO_PASIVO
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.GASTOS_SUFRIDOS_POR_EMPLEADOR
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.VIATICOS_PAGADOS_POR_EMPLEADOR
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_PERSONAL_DOMESTICO
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_GASTOS_SEPELIO
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_ALQUILER_VIVIENDA
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_PRIMA_SEGURO_DE_VIDA
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_RECUPERO_AUMENTO_PATRIMONIAL
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_APORTES_CAJAS_PREVISION_PRIVADA
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_GASTOS_AMORTIZACION_RODADOS
                        End Select

                    Loop
                    ' Closed before the next month's command runs on the same connection.
                    rs_liquidaciones_recibos_conceptos_Ganancia.Close()
                End Using
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Reads pay and withholdings reported from other employers, month by month up to mes. Several
    ''' rows in one period, such as one per employer, are summed.
    ''' </summary>
    Private Sub LeerOtrosEmpleadoresF572()
        ' This method opens its own connection, as every reader method here does. Each method
        ' therefore depends only on the fields Calcular has set.
        Using cnx As New SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnx.Open()
            For Mes_aux = 1 To mes
                Dim mes_auxx As String
                ' Month 3 becomes "03". Without the padding, "/3" would sort after "/11" in the
                ' period comparisons used elsewhere.
                mes_auxx = Format$(Me.anio, "0000") & "/" & Format$(Mes_aux, "00")
                ' EJERCICIO and PERIODO are compared as text, which is why they are quoted. All
                ' rows of the period are summed, whether there is one employer or several.
                Using cmd As New SqlCommand("SELECT * FROM LEGAJOS_F572_OTROS_EMPLEADORES " &
                                            "WHERE LEGAJO = " & Me.legajo &
                                            " AND EJERCICIO = '" & LTrim$(anio.ToString) & "'" &
                                            " AND PERIODO = '" & mes_auxx & "'", cnx)
                    Dim rs_legajos_f572_otros_empledores As SqlDataReader
                    rs_legajos_f572_otros_empledores = cmd.ExecuteReader
                    Do While rs_legajos_f572_otros_empledores.Read
                        ' bruto1 and bruto2 split pay into habitual and non-habitual, and sac
                        ' feeds SAC. The *1 and *2 retention columns split contributions the same
                        ' way, so the *2 amounts are spread like non-habitual pay.
                        remuneracion_con_descuento_empleadores(Mes_aux) += rs_legajos_f572_otros_empledores("bruto1")
                        remuneracion_con_descuento_no_habitual_empleadores(Mes_aux) += rs_legajos_f572_otros_empledores("bruto2")
                        remuneracion_sac_empleadores(Mes_aux) += rs_legajos_f572_otros_empledores("sac")
                        ju_empleadores(Mes_aux) += rs_legajos_f572_otros_empledores("retencion_ju1")
                        ju_no_habitual_empleadores(Mes_aux) += rs_legajos_f572_otros_empledores("retencion_ju2")
                        os_empleadores(Mes_aux) += rs_legajos_f572_otros_empledores("retencion_os1")
                        os_no_habitual_empleadores(Mes_aux) += rs_legajos_f572_otros_empledores("retencion_os2")
                        gr_empleadores(Mes_aux) += rs_legajos_f572_otros_empledores("retencion_gr1")
                        gr_no_habitual_empleadores(Mes_aux) += rs_legajos_f572_otros_empledores("retencion_gr2")
                        otros_descuentos_empleadores(Mes_aux) += rs_legajos_f572_otros_empledores("otras_retenciones")
                    Loop
                    ' The reader is closed before the next month's command runs on the same
                    ' connection.
                    rs_legajos_f572_otros_empledores.Close()
                End Using
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Spreads non-habitual pay and its contributions over the remaining months of the year. It
    ''' must run after both read methods, since it uses the amounts they store.
    ''' </summary>
    Private Sub CalcularProrrateosConceptosNoHabituales()
        ' Only months 1 to mes receive shares. Later months keep the zero from Calcular's reset
        ' until a later run reaches them.
        For i = 1 To mes
            ' Month i collects one share from each month j up to and including i. Its total is
            ' therefore the sum of every spread still running in that month.
            For j = 1 To i
                Dim k As Integer
                ' This spreads a non-habitual amount paid in month j evenly over months j to 12.
                ' With k = 13 - j, each month i from j up to mes receives amount(j) / k. Example:
                ' 1200 paid in month 3 gives k = 10, so months 3, 4 and 5 each get 120 when mes is
                ' 5. The rest stays unassigned until later months are computed.
                k = 12 - j + 1
                ' A spread from month j runs for 12 - j + 1 months, so by December its shares add
                ' up to the full amount. Example: 1200 paid in March gives ten shares of 120. An
                ' amount paid in December has k = 1 and counts whole in that month.
                remuneracion_con_descuento_prorrateo_no_habitual(i) += remuneracion_con_descuento_no_habitual(j) / k
                remuneracion_sin_descuento_prorrateo_no_habitual(i) += remuneracion_sin_descuento_no_habitual(j) / k
                remuneracion_con_descuento_prorrateo_no_habitual_empleadores(i) += remuneracion_con_descuento_no_habitual_empleadores(j) / k
                remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(i) += remuneracion_sin_descuento_no_habitual_empleadores(j) / k
                ' Contributions on non-habitual pay are spread with the same divisor, so each
                ' deduction follows the pay it belongs to.
                ju_prorrateo_no_habitual(i) += ju_no_habitual(j) / k
                os_prorrateo_no_habitual(i) += os_no_habitual(j) / k
                gr_prorrateo_no_habitual(i) += gr_no_habitual(j) / k
                ju_prorrateo_no_habitual_empleadores(i) += ju_no_habitual_empleadores(j) / k
                os_prorrateo_no_habitual_empleadores(i) += os_no_habitual_empleadores(j) / k
                gr_prorrateo_no_habitual_empleadores(i) += gr_no_habitual_empleadores(j) / k
            Next
        Next
    End Sub

    ''' <summary>
    ''' Reads general deductions from the employee's form. Monthly concepts are read per period from
    ''' 1 to mes, and four annual concepts are read as year-to-date sums.
    ''' </summary>
    Private Sub LeerDeduccionesGenerales()
        Using cnx As New SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnx.Open()
            ' Eleven concepts are read for each month, with one scalar query each. A run at mes 12
            ' therefore issues 132 of these queries before the four year-to-date sums.
            For Mes_aux = 1 To mes
                Dim mes_ejercicio_coneptos As String
                ' Period key of the month. For example, month 4 gives a key ending in "/04", which
                ' matches the zero-padded PERIODO values.
                mes_ejercicio_coneptos = Format$(Me.anio, "0000") & "/" & Format$(Mes_aux, "00")
                ' ISNULL(SUM(...), 0) makes a month with no rows return 0 rather than NULL. The
                ' result can then be assigned to a Decimal without a cast error.
                Using cmd As New SqlCommand("SELECT ISNULL(SUM(MONTO), 0) " &
                                            "FROM LEGAJOS_F572_DEDUCCIONES_GENERALES " &
                                            "WHERE CONCEPTO = 'CUOTAS MEDICAS' AND " &
                                            "LEGAJO = " & Me.legajo & " AND " &
                                            "EJERCICIO = '" & LTrim$(anio.ToString) & "' AND " &
                                            "PERIODO = '" & mes_ejercicio_coneptos & "'", cnx)
                    ' Each scalar replaces the month's element rather than adding to it. An
                    ' aggregate without GROUP BY returns one row even when nothing matches, so the
                    ' value is always 0 or a sum. CONCEPTO must match these exact texts; rows
                    ' under any other text are never read.
                    cuotasmedicoasistenciales(Mes_aux) = cmd.ExecuteScalar()
                End Using
                Using cmd As New SqlCommand("SELECT ISNULL(SUM(MONTO), 0) " &
                                            "FROM LEGAJOS_F572_DEDUCCIONES_GENERALES " &
                                            "WHERE CONCEPTO = 'DONACIONES' AND " &
                                            "LEGAJO = " & Me.legajo & " AND " &
                                            "EJERCICIO = '" & LTrim$(anio.ToString) & "' AND " &
                                            "PERIODO = '" & mes_ejercicio_coneptos & "'", cnx)
                    ' Donations are read month by month, but only their capped year-to-date sum is
                    ' deducted.
                    donacionesfisco(Mes_aux) = cmd.ExecuteScalar()
                End Using
                Using cmd As New SqlCommand("SELECT ISNULL(SUM(MONTO), 0) " &
                                            "FROM LEGAJOS_F572_DEDUCCIONES_GENERALES " &
                                            "WHERE CONCEPTO = 'PERSONAL DOMESTICO' AND " &
                                            "LEGAJO = " & Me.legajo & " AND " &
                                            "EJERCICIO = '" & LTrim$(anio.ToString) & "' AND " &
                                            "PERIODO = '" & mes_ejercicio_coneptos & "'", cnx)
                    personaldomestico(Mes_aux) = cmd.ExecuteScalar()
                End Using
                Using cmd As New SqlCommand("SELECT ISNULL(SUM(MONTO), 0) " &
                                            "FROM LEGAJOS_F572_DEDUCCIONES_GENERALES " &
                                            "WHERE CONCEPTO = 'INTERESES HIPOTECARIOS' AND " &
                                            "LEGAJO = " & Me.legajo & " AND " &
                                            "EJERCICIO = '" & LTrim$(anio.ToString) & "' AND " &
                                            "PERIODO = '" & mes_ejercicio_coneptos & "'", cnx)
                    intereseshipotecariosmes(Mes_aux) = cmd.ExecuteScalar()
                End Using
                Using cmd As New SqlCommand("SELECT ISNULL(SUM(MONTO), 0) " &
                                            "FROM LEGAJOS_F572_DEDUCCIONES_GENERALES " &
                                            "WHERE CONCEPTO = 'SEPELIO' AND " &
                                            "LEGAJO = " & Me.legajo & " AND " &
                                            "EJERCICIO = '" & LTrim$(anio.ToString) & "' AND " &
                                            "PERIODO = '" & mes_ejercicio_coneptos & "'", cnx)
                    gastossepeliomes(Mes_aux) = cmd.ExecuteScalar()
                End Using
                Using cmd As New SqlCommand("SELECT ISNULL(SUM(MONTO), 0) " &
                                            "FROM LEGAJOS_F572_DEDUCCIONES_GENERALES " &
                                            "WHERE CONCEPTO = 'AMORTIZACION RODADOS' AND " &
                                            "LEGAJO = " & Me.legajo & " AND " &
                                            "EJERCICIO = '" & LTrim$(anio.ToString) & "' AND " &
                                            "PERIODO = '" & mes_ejercicio_coneptos & "'", cnx)
                    gastosamortizacionrodados(Mes_aux) = cmd.ExecuteScalar()
                End Using
                Using cmd As New SqlCommand("SELECT ISNULL(SUM(MONTO), 0)  " &
                                            "FROM LEGAJOS_F572_DEDUCCIONES_GENERALES " &
                                            "WHERE CONCEPTO = 'APORTES CAPITAL SOCIAL' AND " &
                                            "LEGAJO = " & Me.legajo & " AND " &
                                            "EJERCICIO = '" & LTrim$(anio.ToString) & "' AND " &
                                            "PERIODO = '" & mes_ejercicio_coneptos & "'", cnx)
                    aportescapitalsocial(Mes_aux) = cmd.ExecuteScalar()
                End Using
                Using cmd As New SqlCommand("SELECT ISNULL(SUM(MONTO), 0) " &
                                            "FROM LEGAJOS_F572_DEDUCCIONES_GENERALES " &
                                            "WHERE CONCEPTO = 'APORTES CAJA PREVISION' AND " &
                                            "LEGAJO = " & Me.legajo & " AND " &
                                            "EJERCICIO = '" & LTrim$(anio.ToString) & "' AND " &
                                            "PERIODO = '" & mes_ejercicio_coneptos & "'", cnx)
                    aportescajaprevision(Mes_aux) = cmd.ExecuteScalar()
                End Using
                Using cmd As New SqlCommand("SELECT ISNULL(SUM(MONTO), 0) " &
                                            "FROM LEGAJOS_F572_DEDUCCIONES_GENERALES " &
                                            "WHERE CONCEPTO = 'ALQUILER VIVIENDA' AND " &
                                            "LEGAJO = " & Me.legajo & " AND " &
                                            "EJERCICIO = '" & LTrim$(anio.ToString) & "' AND " &
                                            "PERIODO = '" & mes_ejercicio_coneptos & "'", cnx)
                    gastosalquilervivienda(Mes_aux) = cmd.ExecuteScalar()
                End Using
                Using cmd As New SqlCommand("SELECT ISNULL(SUM(MONTO), 0) " &
                                            "FROM LEGAJOS_F572_DEDUCCIONES_GENERALES " &
                                            "WHERE CONCEPTO = 'VIATICOS PAGADOS POR EMPLEADOR' AND " &
                                            "LEGAJO = " & Me.legajo & " AND " &
                                            "EJERCICIO = '" & LTrim$(anio.ToString) & "' AND " &
                                            "PERIODO = '" & mes_ejercicio_coneptos & "'", cnx)
                    ' Read and reported, but Calcular does not include this amount in
                    ' total_deducciones_generales.
                    gastosviaticos(Mes_aux) = cmd.ExecuteScalar()
                End Using
                Using cmd As New SqlCommand("SELECT ISNULL(SUM(MONTO), 0)  " &
                                            "FROM LEGAJOS_F572_DEDUCCIONES_GENERALES " &
                                            "WHERE CONCEPTO = 'INDUMENTARIA TRABAJO' AND " &
                                            "LEGAJO = " & Me.legajo & " AND " &
                                            "EJERCICIO = '" & LTrim$(anio.ToString) & "' AND " &
                                            "PERIODO = '" & mes_ejercicio_coneptos & "'", cnx)
                    gastosindumentariatrabajo(Mes_aux) = cmd.ExecuteScalar()
                End Using
            Next
            ' These four concepts are read as year-to-date sums of every period up to mes, not
            ' month by month. Unlike the concepts above, they are not summed again in Calcular.
            Using cmd As New SqlCommand("SELECT ISNULL(SUM(MONTO), 0) " &
                                        "FROM LEGAJOS_F572_DEDUCCIONES_GENERALES " &
                                        "WHERE " &
                                        "CONCEPTO = 'GASTOS MEDICOS' AND " &
                                        "LEGAJO = " & legajo & " AND " &
                                        "EJERCICIO = '" & LTrim$(Str$(Me.anio)) & "' AND " &
                                        "PERIODO <= '" & Format$(Me.anio, "0000") & "/" & Format$(Me.mes, "00") & "'", cnx)
                ' Str$(anio) puts a leading space before a positive number, and LTrim$ removes it,
                ' so EJERCICIO is compared with the bare four-digit year.
                gastos_medicos_anual = cmd.ExecuteScalar
            End Using
            Using cmd As New SqlCommand("SELECT ISNULL(SUM(MONTO), 0) " &
                                        "FROM LEGAJOS_F572_DEDUCCIONES_GENERALES " &
                                        "WHERE " &
                                        "CONCEPTO = 'SEGURO DE VIDA' AND " &
                                        "LEGAJO = " & legajo & " AND " &
                                        "EJERCICIO = '" & LTrim$(Str$(Me.anio)) & "' AND " &
                                        "PERIODO <= '" & Format$(Me.anio, "0000") & "/" & Format$(Me.mes, "00") & "'", cnx)
                seguro_vida_contratado_anual = cmd.ExecuteScalar
            End Using
            Using cmd As New SqlCommand("SELECT ISNULL(SUM(MONTO), 0) " &
                                        "FROM LEGAJOS_F572_DEDUCCIONES_GENERALES " &
                                        "WHERE " &
                                        "CONCEPTO = 'CUOTAPARTES FONDOS INVERSION' AND " &
                                        "LEGAJO = " & legajo & " AND " &
                                        "EJERCICIO = '" & LTrim$(Str$(Me.anio)) & "' AND " &
                                        "PERIODO <= '" & Format$(Me.anio, "0000") & "/" & Format$(Me.mes, "00") & "'", cnx)
                cuota_partes_fondos_inversion_anual = cmd.ExecuteScalar
            End Using
            Using cmd As New SqlCommand("SELECT ISNULL(SUM(MONTO), 0) " &
                                        "FROM LEGAJOS_F572_DEDUCCIONES_GENERALES " &
                                        "WHERE " &
                                        "CONCEPTO = 'PLAN DE RETIRO PRIVADO' AND " &
                                        "LEGAJO = " & legajo & " AND " &
                                        "EJERCICIO = '" & LTrim$(Str$(Me.anio)) & "' AND " &
                                        "PERIODO <= '" & Format$(Me.anio, "0000") & "/" & Format$(Me.mes, "00") & "'", cnx)
                plan_retiro_privado_anual = cmd.ExecuteScalar
            End Using

        End Using
    End Sub

    ''' <summary>
    ''' Reads the caps for the current period.
    ''' </summary>
    Private Sub LeerTopesMontoDeduccionesGenerales()
        Using CNX As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            CNX.Open()
            ' Caps come from the period of mes, even in FINAL runs, which take their minimum and
            ' special deductions from December.
            Using KMD As New SqlCommand("SELECT * FROM GANANCIAS_TOPES_DEDUCCIONES " &
                                     "WHERE PERIODO = '" & Format$(Me.anio, "0000") & "/" & Format$(Me.mes, "00") & "'", CNX)
                Dim krs As SqlDataReader = KMD.ExecuteReader
                ' The table must have a row for this period. Item on a reader with no current row
                ' throws.
                krs.Read()
                ' Only these four general deductions have fixed caps. Medical quotas and donations
                ' are capped by percentage in Calcular, and the rest are not capped at all.
                tope_monto_seguro_vida = krs.Item("SEGURO_VIDA")
                tope_monto_gastos_sepelio = krs.Item("GASTOS_SEPELIO")
                tope_monto_itereses_hipotecarios = krs.Item("INTERESES_HIPOTECARIOS")
                tope_monto_personal_domestico = krs.Item("PERSONAL_DOMESTICO")
                krs.Close()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Reads the minimum and special deductions and the family deductions. It also computes each
    ''' one's monthly share for the single-month net used in Calcular.
    ''' </summary>
    Private Sub LeerDeduccionesPersonales()
        ' FINAL runs take the minimum and special deduction from the December row, and other runs
        ' from month mes. If no row exists, both stay at their previous values.
        If tipo_liquidacion <> Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM.FINAL Then
            mes_deducciones = mes
        Else
            mes_deducciones = 12
        End If

        Using cnx As New SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnx.Open()
            ' Every GANANCIAS_DEDUCCIONES lookup in this method filters on TABLA = 1. A period row
            ' holds year-to-date values in its MINIMO, ESPECIAL, hijo, conyuge and familiar
            ' columns.
            Using cmd As New SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES " &
                                        "WHERE PERIODO = '" & Format$(Me.anio, "0000") & "/" & Format$(mes_deducciones, "00") & "' AND " &
                                        "TABLA = 1", cnx)
                Dim rs_ganancias_deducciones As SqlDataReader = cmd.ExecuteReader
                ' Only this lookup checks the result of Read. The per-relative lookups below call
                ' Item without checking, so they throw when the period row is missing.
                If rs_ganancias_deducciones.Read Then
                    deduccion_minimo = rs_ganancias_deducciones.Item("MINIMO")
                    deduccion_especial = rs_ganancias_deducciones.Item("ESPECIAL")
                End If
                rs_ganancias_deducciones.Close()
            End Using

            ' Monthly share of the year-to-date amount. Example: 600000 at mes 6 gives 100000.
            ' This requires mes to be at least 1.
            deduccion_minimo_prorrateo_mensual = deduccion_minimo / mes
            ' FINAL runs still divide the December amount by mes. Example: a FINAL run at mes 6
            ' spreads a twelve-month amount over six months.
            deduccion_especial_prorrateo_mensual = deduccion_especial / mes

            deduccion_hijos = 0
            deduccion_conyuge = 0
            deduccion_familiar = 0

            ' Every relative row with PERIODO up to mes is returned and handled on its own. A
            ' relative stored under several periods therefore adds its deduction once per row.
            Using cmd As New SqlCommand("SELECT * FROM LEGAJOS_F572_DEDUCCIONES_FAMILIA " &
                                        "WHERE LEGAJO = " & Me.legajo & " AND " &
                                        "EJERCICIO = '" & LTrim$(Str$(Me.anio)) & "' AND " &
                                        "PERIODO <= '" & Format$(Me.anio, "0000") & "/" & Format$(Me.mes, "00") & "'", cnx)
                Dim rs_deducciones_familia As SqlDataReader = cmd.ExecuteReader

                Do While rs_deducciones_familia.Read
                    ' PARENTESCO is compared as exact text. "HIJO" and "CONYUGE" have their own
                    ' cases, and every other value goes to Case Else.
                    Select Case rs_deducciones_familia.Item("PARENTESCO").ToString
                        Case "HIJO"
                            ' DateSerial with day 0 gives the last day of the previous month, so
                            ' this is the last day of month mes. Month 12 rolls to 31 December.
                            ' Eligibility is therefore judged at the end of the month being
                            ' computed. Incapacitated children qualify at any age.
                            If (Anios(rs_deducciones_familia.Item("nacimiento"), DateSerial(Me.anio, Me.mes + 1, 0)) <= 18 Or CBool(rs_deducciones_familia.Item("incapacitado"))) Then
                                Dim deduccion_hijo_inicio As Decimal
                                deduccion_hijo_inicio = 0
                                Dim mes_desde As Int32
                                ' A fecha_alta before the year makes the relative count from
                                ' January. Otherwise the deduction starts in the month the
                                ' relative was registered.
                                mes_desde = Month(rs_deducciones_familia.Item("fecha_alta"))
                                If Year(rs_deducciones_familia.Item("fecha_alta")) < Me.anio Then mes_desde = 1
                                ' A start in January needs no subtraction, because the table
                                ' values are counted from the start of the year.
                                If mes_desde > 1 Then
                                    ' The GANANCIAS_DEDUCCIONES values are used as year-to-date
                                    ' amounts. The deduction for a relative is the value at
                                    ' mes_hasta minus the value at the month before mes_desde.
                                    ' Example: 10000 at month 2 and 25000 at month 6 give 15000
                                    ' for a relative added in March. A relative added in January
                                    ' subtracts nothing.
                                    Using cmd1 As New SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES " &
                                                                "WHERE PERIODO = '" & Me.anio.ToString & "/" & Format$(mes_desde - 1, "00") & "' AND " &
                                                                "TABLA = 1", cnx)
                                        Dim rs_ganancias_deducciones As SqlDataReader = cmd1.ExecuteReader
                                        rs_ganancias_deducciones.Read()
                                        deduccion_hijo_inicio = rs_ganancias_deducciones.Item("hijo")
                                        rs_ganancias_deducciones.Close()
                                    End Using
                                Else
                                    deduccion_hijo_inicio = 0
                                End If
                                Dim deduccion_hijo_fin As Decimal
                                deduccion_hijo_fin = 0
                                Dim mes_hasta As Int32
                                ' fecha_baja gives the last month counted. Only its month number
                                ' is compared with mes, so the year of that date plays no part in
                                ' the test.
                                mes_hasta = Month(rs_deducciones_familia.Item("fecha_baja"))
                                ' mes_hasta is capped at mes, so a removal dated later does not
                                ' read table values beyond the month being computed. The same span
                                ' also bounds the increment query below and the monthly share.
                                If mes_hasta > Me.mes Then
                                    mes_hasta = Me.mes
                                End If
                                Using cmd1 As New SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES " &
                                                             "WHERE PERIODO = '" & Me.anio.ToString & "/" & Format$(mes_hasta, "00") & "' AND " &
                                                             "TABLA = 1", cnx)
                                    Dim rs_ganancias_deducciones As SqlDataReader = cmd1.ExecuteReader
                                    rs_ganancias_deducciones.Read()
                                    deduccion_hijo_fin = rs_ganancias_deducciones.Item("hijo")
                                    rs_ganancias_deducciones.Close()
                                End Using
                                ' Each child's difference adds to the running children's total, so
                                ' several qualifying children add their spans one after another.
                                deduccion_hijos += deduccion_hijo_fin - deduccion_hijo_inicio

                                ' Increments recorded for this employee within the same month span
                                ' are added to the table amount. SUM over no rows returns NULL,
                                ' which is why the value is checked before it is added.
                                Using cmd1 As New SqlCommand("SELECT SUM(HIJO) AS SUMA_HIJO FROM LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES " &
                                                             "WHERE LEGAJO = " & legajo & " AND " &
                                                             "PERIODO >= '" & Me.anio.ToString & "/" & Format$(mes_desde, "00") & "' AND " &
                                                             "PERIODO <= '" & Me.anio.ToString & "/" & Format$(mes_hasta, "00") & "'", cnx)
                                    Dim rs_hijos As SqlDataReader = cmd1.ExecuteReader
                                    rs_hijos.Read()
                                    If IsDBNull(rs_hijos("suma_hijo")) = False Then
                                        deduccion_hijos += rs_hijos("suma_hijo")
                                    End If
                                    rs_hijos.Close()
                                End Using
                                ' The monthly share divides the running total for all qualifying
                                ' children by this child's span. It is recomputed for each child,
                                ' so after the loop it reflects the last child's months. A span of
                                ' one month divides by 1.
                                deduccion_hijos_prorrateo_mensual = deduccion_hijos / (mes_hasta - mes_desde + 1)
                            End If
                        Case "CONYUGE"
                            ' No age or incapacity test applies to a spouse. Every CONYUGE row up
                            ' to mes counts, with the same start and end rules as children.
                            Dim deduccion_conyuge_inicio As Decimal
                            deduccion_conyuge_inicio = 0
                            Dim mes_desde As Int32
                            mes_desde = Month(rs_deducciones_familia.Item("fecha_alta"))
                            If Year(rs_deducciones_familia.Item("fecha_alta")) < Me.anio Then mes_desde = 1
                            If mes_desde > 1 Then
                                Using cmd1 As New SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES " &
                                                             "WHERE PERIODO = '" & Me.anio.ToString & "/" & Format$(mes_desde - 1, "00") & "' AND " &
                                                             "TABLA = 1", cnx)
                                    Dim rs_ganancias_deducciones As SqlDataReader = cmd1.ExecuteReader
                                    rs_ganancias_deducciones.Read()
                                    deduccion_conyuge_inicio = rs_ganancias_deducciones.Item("conyuge")
                                    rs_ganancias_deducciones.Close()
                                End Using
                            Else
                                deduccion_conyuge_inicio = 0
                            End If
                            Dim deduccion_conyuge_final As Decimal
                            deduccion_conyuge_final = 0
                            Dim mes_hasta As Int32
                            mes_hasta = Month(rs_deducciones_familia.Item("fecha_baja"))
                            If mes_hasta > Me.mes Then
                                mes_hasta = Me.mes
                            End If
                            Using cmd1 As New SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES " &
                                                         "WHERE PERIODO = '" & Me.anio.ToString & "/" & Format$(mes_hasta, "00") & "' AND " &
                                                         "TABLA = 1", cnx)
                                Dim rs_ganancias_deducciones As SqlDataReader = cmd1.ExecuteReader
                                rs_ganancias_deducciones.Read()
                                deduccion_conyuge_final = rs_ganancias_deducciones.Item("conyuge")
                                rs_ganancias_deducciones.Close()
                            End Using
                            ' The table difference for the spouse's span is added to the running
                            ' spouse total.
                            deduccion_conyuge += deduccion_conyuge_final - deduccion_conyuge_inicio

                            ' Spouse increments recorded for this employee within the same span
                            ' add to the table amount. A NULL sum adds nothing.
                            Using cmd1 As New SqlCommand("SELECT SUM(CONYUGE) AS SUMA_CONYUGE FROM LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES " &
                                                         "WHERE LEGAJO = " & legajo & " AND " &
                                                         "PERIODO >= '" & Me.anio.ToString & "/" & Format$(mes_desde, "00") & "' AND " &
                                                         "PERIODO <= '" & Me.anio.ToString & "/" & Format$(mes_hasta, "00") & "'", cnx)
                                Dim rs_conyuge As SqlDataReader = cmd1.ExecuteReader
                                rs_conyuge.Read()
                                If IsDBNull(rs_conyuge("suma_conyuge")) = False Then
                                    deduccion_conyuge += rs_conyuge("suma_conyuge")
                                End If
                                rs_conyuge.Close()
                            End Using
                            ' Like the children's share, this divides the running total by the
                            ' span of the spouse row just processed.
                            deduccion_conyuge_prorrateo_mensual = deduccion_conyuge / (mes_hasta - mes_desde + 1)

                        Case Else
                            ' And binds tighter than Or here. The condition therefore reads: a
                            ' listed descendant or sibling-in-law who is 18 or younger, or any
                            ' relative marked incapacitated, or any listed ascendant at any age.
                            ' InStr matches substrings, so any PARENTESCO text contained in a list
                            ' qualifies. For example, "ABUELO" is found inside "BISABUELO".
                            If InStr("NIETO BISNIETO HERMANO YERNO NUERA", rs_deducciones_familia.Item("PARENTESCO").ToString) <> 0 And
                            Anios(rs_deducciones_familia.Item("nacimiento"), DateSerial(Me.anio, Me.mes + 1, 0)) <= 18 Or
                                         CBool(rs_deducciones_familia.Item("incapacitado")) Or
                            InStr("PADRE MADRE PADRASTRO MADRASTRA ABUELO BISABUELO SUEGRO", rs_deducciones_familia.Item("PARENTESCO").ToString) <> 0 Then
                                ' A qualifying relative here uses the familiar column with the
                                ' same span, table-difference and increment rules as children and
                                ' spouse.
                                Dim deduccion_familiar_inicio As Decimal
                                deduccion_familiar_inicio = 0
                                Dim mes_desde As Int32
                                mes_desde = Month(rs_deducciones_familia.Item("fecha_alta"))
                                If Year(rs_deducciones_familia.Item("fecha_alta")) < Me.anio Then mes_desde = 1
                                If mes_desde > 1 Then
                                    Using cmd1 As New SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES " &
                                                                 "WHERE PERIODO = '" & Me.anio.ToString & "/" & Format$(mes_desde - 1, "00") & "' AND " &
                                                                 "TABLA = 1", cnx)
                                        Dim rs_ganancias_deducciones As SqlDataReader = cmd1.ExecuteReader
                                        rs_ganancias_deducciones.Read()
                                        deduccion_familiar_inicio = rs_ganancias_deducciones.Item("familiar")
                                        rs_ganancias_deducciones.Close()
                                    End Using
                                Else
                                    deduccion_familiar_inicio = 0
                                End If
                                Dim deduccion_familiar_fin As Decimal
                                deduccion_familiar_fin = 0
                                Dim mes_hasta As Int32
                                mes_hasta = Month(rs_deducciones_familia.Item("fecha_baja"))
                                If mes_hasta > Me.mes Then
                                    mes_hasta = Me.mes
                                End If
                                Using cmd1 As New SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES " &
                                                             "WHERE PERIODO = '" & Me.anio.ToString & "/" & Format$(mes_hasta, "00") & "' AND " &
                                                             "TABLA = 1", cnx)
                                    Dim rs_ganancias_deducciones As SqlDataReader = cmd1.ExecuteReader
                                    rs_ganancias_deducciones.Read()
                                    deduccion_familiar_fin = rs_ganancias_deducciones.Item("familiar")
                                    rs_ganancias_deducciones.Close()
                                End Using
                                deduccion_familiar += deduccion_familiar_fin - deduccion_familiar_inicio

                                Using cmd1 As New SqlCommand("SELECT SUM(FAMILIAR) AS SUMA_FAMILIAR FROM LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES " &
                                                             "WHERE LEGAJO = " & legajo & " AND " &
                                                             "PERIODO >= '" & Me.anio.ToString & "/" & Format$(mes_desde, "00") & "' AND " &
                                                             "PERIODO <= '" & Me.anio.ToString & "/" & Format$(mes_hasta, "00") & "'", cnx)
                                    Dim rs_familiar As SqlDataReader = cmd1.ExecuteReader
                                    rs_familiar.Read()
                                    If IsDBNull(rs_familiar("suma_familiar")) = False Then
                                        deduccion_familiar += rs_familiar("suma_familiar")
                                    End If
                                    rs_familiar.Close()
                                End Using
                                deduccion_familiar_prorrateo_mensuala = deduccion_familiar / (mes_hasta - mes_desde + 1)

                            End If
                    End Select
                Loop
                rs_deducciones_familia.Close()

            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Reads tax withheld so far this year by this employer and by others, and the adjustment from
    ''' next year. ISNULL makes an empty result 0.
    ''' </summary>
    Private Sub LeerRentecionesGanancias()
        Using cnx As New SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnx.Open()
            Dim rentenciones As String

            ' Only stored receipt rows count, from January to mes inclusive, so items of the
            ' payslip held in memory are not included. The filter uses the literal TIPO_GANANCIAS
            ' value 90.
            rentenciones = "SELECT ISNULL(SUM(MONTO), 0) AS SUMA_MONTO " &
                           "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                           "INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                           "WHERE LEGAJO = @LEGAJO AND CONCEPTOS.TIPO_GANANCIAS = 90 AND ANIO = @ANIO AND MES <= @MES"
            Using cmd As New SqlCommand(rentenciones, cnx)
                ' AddWithValue infers the SQL type from the value: legajo goes as bigint, and anio
                ' and mes as smallint.
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                ' SUM over no rows gives NULL, and ISNULL turns it into 0, so the assignment to a
                ' Decimal never receives DBNull.
                retenciones_ganancias_del_ejercicio = cmd.ExecuteScalar()
            End Using
            ' PERIODO is compared as text. This works because periods are written with a
            ' four-digit year and a two-digit month, so text order matches month order. Example:
            ' "/03" sorts before "/11".
            Using cmd As New SqlCommand("
         SELECT 
         ISNULL(SUM(RETENCION_GA), 0) AS SUMA_RETENCION_GA 
         FROM LEGAJOS_F572_OTROS_EMPLEADORES 
         WHERE 
         LEGAJO = @LEGAJO AND 
         EJERCICIO = @EJERCICIO AND 
         PERIODO <= @PERIODO", cnx)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                ' EJERCICIO receives the year as text, matching the text comparison used with
                ' quoted years in the other F572 queries.
                cmd.Parameters.AddWithValue("@EJERCICIO", anio.ToString.Trim)
                cmd.Parameters.AddWithValue("@PERIODO", Format$(Me.anio, "0000") & "/" & Format$(Me.mes, "00"))
                retenciones_ganancias_del_ejercicio_empleadores = cmd.ExecuteScalar
            End Using
            ' Adjustments recorded in the following year's receipts are summed for this year. They
            ' reduce this year's balance and are reported as withheld.
            rentenciones = "SELECT ISNULL(SUM(MONTO), 0) AS SUMA_MONTO " &
                           "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                           "INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                           "WHERE LEGAJO = @LEGAJO AND CONCEPTOS.TIPO_GANANCIAS = @TIPO_GANANCIAS AND ANIO = @ANIO + 1"
            ' ANIO = @ANIO + 1 takes every month of the following year, because this query has no
            ' month filter.
            Using cmd As New SqlCommand(rentenciones, cnx)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@TIPO_GANANCIAS", Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.AJUSTE_RETENCIONES_PROXIMO_EJERCICIO)
                ajuste_ganancias_siguiente_ejercicio = cmd.ExecuteScalar()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Reads the Law 20628 special deduction increases already granted in earlier months of the
    ''' year.
    ''' </summary>
    Private Sub LeerDeduccionEspecialIncrementadaAcumuladaLey20628()
        ' Each of the two sums uses its own connection, opened and closed in turn.
        Using cnx As New SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnx.Open()
            ' Sums the increments stored for earlier months of the same year. The current month is
            ' excluded because its increase is computed in Calcular. Only the row with the highest
            ' ORDEN in each month counts, so a month that was recomputed is counted once. With the
            ' same ANIO on both sides, the ANIO * 12 + MES test reduces to MES < @MES.
            Using cmd As New SqlCommand("
         SELECT 
         ISNULL(SUM(ISNULL(INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628, 0)), 0)
         FROM LIQUIDACIONES_RECIBOS_GANANCIAS AS T1
         WHERE 
         ANIO = @ANIO AND 
         ANIO * 12 + MES < @ANIO * 12 + @MES AND 
         LEGAJO = @LEGAJO AND
         ORDEN = (SELECT MAX(ORDEN) FROM LIQUIDACIONES_RECIBOS_GANANCIAS AS T2 WHERE T2.ANIO = T1.ANIO AND T2.MES = T1.MES AND T2.LEGAJO = T1.LEGAJO)", cnx)
                ' SqlClient binds parameters by name, so the order of these calls need not match
                ' the order of the placeholders in the text.
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                deduccion_especial_incrementada_uno_ley_20628_acumulada = cmd.ExecuteScalar
            End Using
        End Using

        Using cnx As New SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnx.Open()
            ' The same query as above for increase two, over the same earlier months and the same
            ' latest-ORDEN rows.
            Using cmd As New SqlCommand("
         SELECT 
         ISNULL(SUM(ISNULL(INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628,0)), 0) 
         FROM LIQUIDACIONES_RECIBOS_GANANCIAS AS T1
         WHERE 
         ANIO = @ANIO AND 
         ANIO * 12 + MES < @ANIO * 12 + @MES AND 
         LEGAJO = @LEGAJO AND
         ORDEN = (SELECT MAX(ORDEN) FROM LIQUIDACIONES_RECIBOS_GANANCIAS AS T2 WHERE T2.ANIO = T1.ANIO AND T2.MES = T1.MES AND T2.LEGAJO = T1.LEGAJO)", cnx)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                deduccion_especial_incrementada_dos_ley_20628_acumulada = cmd.ExecuteScalar
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Looks up the maximum withholding percentage and the scale bracket for the year-to-date net.
    ''' </summary>
    Private Sub EstablecerTramoTablaDeEscala()
        Using cnx As New SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnx.Open()
            ' Takes the first scale row whose HASTA reaches 999999999. Its PORCENTAJE is the share
            ' of the month's gross used as the withholding cap for ANUAL runs. The scale table
            ' must have a row for the period, because Item on a reader with no current row throws.
            Using cmd As New SqlCommand("SELECT PORCENTAJE FROM GANANCIAS_ESCALA90 WHERE PERIODO = @PERIODO AND HASTA >= @HASTA", cnx)
                cmd.Parameters.AddWithValue("@PERIODO", Format$(Me.anio, "0000") & "/" & Format$(Me.mes, "00"))
                cmd.Parameters.AddWithValue("@HASTA", 999999999)
                Dim rs_ganancias_escalas90 As SqlDataReader = cmd.ExecuteReader
                rs_ganancias_escalas90.Read()
                ' From this row, only PORCENTAJE is kept, and it serves as the cap percentage. The
                ' brackets themselves are looked up separately below.
                porcentaje_maximo_retenible = rs_ganancias_escalas90.Item("PORCENTAJE")
                rs_ganancias_escalas90.Close()
            End Using
        End Using
        ' With no positive net there is no bracket lookup. The reported percentage is 0. MONTO and
        ' EXCEDENTE keep their previous values, but the tax is set to 0 in that case, so they are
        ' not used.
        If remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 > 0 Then
            Using cnx As New SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cnx.Open()
                Dim str As String

                ' Selects the bracket where EXCEDENTE < net <= HASTA. Str writes the number with a
                ' period as the decimal separator whatever the current culture, so the SQL literal
                ' parses. The leading space Str adds for positive numbers is harmless in SQL.
                str = "SELECT MONTO, PORCENTAJE, EXCEDENTE " &
                  "FROM GANANCIAS_ESCALA90 " &
                  "WHERE PERIODO = '" & Format$(Me.anio, "0000") & "/" & Format$(Me.mes, "00") & "'" &
                  " AND HASTA >= " & Str(remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628) & " AND " &
                  "EXCEDENTE < " & Str(remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628)
                Using cmd As New SqlCommand(str, cnx)
                    Dim rs_ganancias_escalas90 As SqlDataReader = cmd.ExecuteReader
                    rs_ganancias_escalas90.Read()
                    porcentaje_escala90_con_horas_extras = rs_ganancias_escalas90.Item("porcentaje")
                    rs_ganancias_escalas90.Close()
                End Using
            End Using
        Else
            porcentaje_escala90_con_horas_extras = 0
        End If
        ' The bracket that drives the tax is looked up on the net with working-day overtime
        ' removed. Example: a net of 800000 with 100000 of such overtime looks up 700000. When the
        ' difference is zero or negative, this lookup is skipped and the three fields keep their
        ' earlier values.
        If remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 - horas_extras_dias_habiles_acumuladas > 0 Then
            Using cnx As New SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cnx.Open()
                Dim str As String
                ' Same bracket lookup, on the net minus horas_extras_dias_habiles_acumuladas. The
                ' MONTO, PORCENTAJE and EXCEDENTE from this lookup drive the tax. The first
                ' lookup's percentage is only reported.
                str = "SELECT MONTO, PORCENTAJE, EXCEDENTE " &
                  "FROM GANANCIAS_ESCALA90 " &
                  "WHERE PERIODO = '" & Format$(Me.anio, "0000") & "/" & Format$(Me.mes, "00") & "'" &
                  " AND HASTA >= " & Str(remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 - horas_extras_dias_habiles_acumuladas) & " AND " &
                  "EXCEDENTE < " & Str(remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 - horas_extras_dias_habiles_acumuladas)
                Using cmd As New SqlCommand(str, cnx)
                    Dim rs_ganancias_escalas90 As SqlDataReader = cmd.ExecuteReader
                    rs_ganancias_escalas90.Read()
                    ' If no bracket matches, Read returns False and Item throws, so the scale must
                    ' cover every value looked up.
                    monto_escala90 = rs_ganancias_escalas90.Item("MONTO")
                    porcentaje_escala90_sin_con_horas_extras = rs_ganancias_escalas90.Item("porcentaje")
                    excedente_escala90 = rs_ganancias_escalas90.Item("excedente")
                    rs_ganancias_escalas90.Close()
                End Using
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Computes the withholding for month p_mes and returns it. Afterwards the RESULTADO_ fields
    ''' hold the year-to-date breakdown. p_mes must be 1 to 12, because it indexes the month arrays
    ''' and divides the minimum and special deductions.
    ''' </summary>
    Public Function Calcular(ByVal p_legajo As Int64, ByVal p_anio As Int16, ByVal p_mes As Int16,
                    ByVal p_tipo_liquidacion As Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM,
                    ByVal oCONCEPTOS As Collection,
                    Optional flag_optimizar_por_llamada_deduccion_incrementada As Boolean = False) As Decimal
        ' The parameters are copied into fields first, because every reader method works from the
        ' fields rather than from arguments.
        anio = p_anio
        mes = p_mes
        legajo = p_legajo
        tipo_liquidacion = p_tipo_liquidacion
        _CONCEPTOS = oCONCEPTOS

        Dim remuneracion_promedio_primer_semestre As Decimal
        Dim remuneracion_promedio_segundo_semestre As Decimal
        Dim remuneracion_bruta_referencia As Decimal
        Dim remuneracion_bruta_acumulada As Decimal
        Dim deduccion_jubilacion_acumulada As Decimal
        Dim deduccion_obra_social_acumulada As Decimal
        Dim deduccion_cuota_sindical_acumulada As Decimal
        Dim deduccion_otros_descuentos_acumulada As Decimal
        Dim horas_extras_dias_habiles_todos_los_meses As Decimal
        Dim remuneracion_bruta_mes As Decimal
        Dim remuneracion_promedio_anual As Decimal

        ' Every monthly array accumulates with +=. Without this reset, a second call on the same
        ' instance would add each month twice.
        For t = 1 To 12
            remuneracion_con_descuento(t) = 0
            remuneracion_sin_descuento_computable_sac(t) = 0
            remuneracion_sin_descuento_no_computable_sac(t) = 0
            horas_extras_dias_habiles(t) = 0
            horas_extras_dias_no_habiles(t) = 0
            remuneracion_movilidad_viaticos(t) = 0
            remuneracion_material_didactico(t) = 0
            remuneracion_movilidad_viaticos_exento(t) = 0
            remuneracion_material_didactico_exento(t) = 0
            remuneracion_sac_con_descuento(t) = 0
            remuneracion_sac_sin_descuento(t) = 0
            remuneracion_provision_sac_con_descuento(t) = 0
            remuneracion_provision_sac_sin_descuento(t) = 0
            remuneracion_con_descuento_no_habitual(t) = 0
            remuneracion_sin_descuento_no_habitual(t) = 0
            remuneracion_con_descuento_prorrateo_no_habitual(t) = 0
            remuneracion_sin_descuento_prorrateo_no_habitual(t) = 0
            remuneracion_con_descuento_empleadores(t) = 0
            remuneracion_sin_descuento_empleadores(t) = 0
            horas_extras_dias_habiles_empleadores(t) = 0
            horas_extras_dias_no_habiles_empleadores(t) = 0
            remuneracion_movilidad_viaticos_empleadores(t) = 0
            remuneracion_material_didactico_empleadores(t) = 0
            remuneracion_movilidad_viaticos_exento_empleadores(t) = 0
            remuneracion_material_didactico_exento_empleadores(t) = 0
            remuneracion_sac_empleadores(t) = 0
            remuneracion_con_descuento_no_habitual_empleadores(t) = 0
            remuneracion_sin_descuento_no_habitual_empleadores(t) = 0
            remuneracion_con_descuento_prorrateo_no_habitual_empleadores(t) = 0
            remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(t) = 0
            ju(t) = 0
            os(t) = 0
            gr(t) = 0
            otros_descuentos(t) = 0
            ju_no_habitual(t) = 0
            os_no_habitual(t) = 0
            gr_no_habitual(t) = 0
            ju_prorrateo_no_habitual(t) = 0
            os_prorrateo_no_habitual(t) = 0
            gr_prorrateo_no_habitual(t) = 0
            ju_empleadores(t) = 0
            os_empleadores(t) = 0
            gr_empleadores(t) = 0
            otros_descuentos_empleadores(t) = 0
            ju_no_habitual_empleadores(t) = 0
            os_no_habitual_empleadores(t) = 0
            gr_no_habitual_empleadores(t) = 0
            ju_prorrateo_no_habitual_empleadores(t) = 0
            os_prorrateo_no_habitual_empleadores(t) = 0
            gr_prorrateo_no_habitual_empleadores(t) = 0
            cuotasmedicoasistenciales(t) = 0
            donacionesfisco(t) = 0
            personaldomestico(t) = 0
            intereseshipotecariosmes(t) = 0
            gastossepeliomes(t) = 0
            gastosamortizacionrodados(t) = 0
            aportescapitalsocial(t) = 0
            aportescajaprevision(t) = 0
            gastosalquilervivienda(t) = 0
            gastosviaticos(t) = 0
            gastosindumentariatrabajo(t) = 0
            incrementoDeduccionEspecial(t) = 0
        Next


        ' The order of the calls matters. Receipts and other employers fill the arrays that the
        ' proration step reads, and the personal deductions must be in place before the monthly
        ' net is built.
        LeerDatosRecibos()

        LeerOtrosEmpleadoresF572()

        ' Proration reads the non-habitual arrays that the two calls above have just filled.
        CalcularProrrateosConceptosNoHabituales()

        ' Besides the year-to-date totals, this call sets the monthly shares of the personal
        ' deductions that the single-month net uses further down.
        LeerDeduccionesPersonales()

        ' The caps are read even when the flag below skips the general deductions they apply to,
        ' so the period row must exist for every run.
        LeerTopesMontoDeduccionesGenerales()

        ' Callers that only need the Law 20628 increase pass True. This skips the
        ' general-deduction and withholding queries. The values those queries feed keep whatever
        ' the fields held, which is zero on a new instance.
        If Not flag_optimizar_por_llamada_deduccion_incrementada Then
            LeerDeduccionesGenerales()

            LeerRentecionesGanancias()
        End If

        remuneracion_promedio_primer_semestre = 0
        remuneracion_promedio_segundo_semestre = 0
        remuneracion_bruta_acumulada = 0
        deduccion_jubilacion_acumulada = 0
        deduccion_obra_social_acumulada = 0
        deduccion_cuota_sindical_acumulada = 0
        deduccion_otros_descuentos_acumulada = 0
        horas_extras_dias_habiles_todos_los_meses = 0

        ' Gross for the current month only. Overtime on non-working days counts at half: 1000 adds
        ' 500. SAC and non-habitual items are not included. This value feeds the withholding cap
        ' and the minimum taken against the average.
        remuneracion_bruta_mes = remuneracion_con_descuento(mes) _
                                      + remuneracion_sin_descuento_computable_sac(mes) _
                                      + remuneracion_sin_descuento_no_computable_sac(mes) _
                                      + horas_extras_dias_habiles(mes) _
                                      + horas_extras_dias_no_habiles(mes) / 2 _
                                      + remuneracion_con_descuento_empleadores(mes) _
                                      + remuneracion_sin_descuento_empleadores(mes) _
                                      + horas_extras_dias_habiles_empleadores(mes) _
                                      + horas_extras_dias_no_habiles_empleadores(mes) / 2

        ' Average gross over the first min(mes, 6) months. Example: for mes 4 with monthly totals
        ' 100, 200, 300 and 400, the average is 1000 / 4 = 250. From month 6 on, the average
        ' always covers months 1 to 6.
        For t As Integer = 1 To Math.Min(mes, 6)
            ' Each month's total is divided before it is added. This gives the same average as
            ' dividing the whole sum, apart from Decimal rounding in the last digits.
            remuneracion_promedio_primer_semestre = remuneracion_promedio_primer_semestre + (remuneracion_con_descuento(t) _
                                                                                              + remuneracion_sin_descuento_computable_sac(t) _
                                                                                              + remuneracion_sin_descuento_no_computable_sac(t) _
                                                                                              + horas_extras_dias_habiles(t) _
                                                                                              + horas_extras_dias_no_habiles(t) / 2 _
                                                                                              + remuneracion_con_descuento_empleadores(t) _
                                                                                              + remuneracion_sin_descuento_empleadores(t) _
                                                                                              + horas_extras_dias_habiles_empleadores(t) _
                                                                                              + horas_extras_dias_no_habiles_empleadores(t) / 2 _
                                                                                              ) / Math.Min(mes, 6)
        Next

        ' Average gross over months 6 to mes, so month 6 is counted in both halves. Example: mes 8
        ' divides the sum of months 6, 7 and 8 by 3. Before month 6 the loop does not run and the
        ' value stays 0.
        For t = 6 To mes
            remuneracion_promedio_segundo_semestre = remuneracion_promedio_segundo_semestre + (remuneracion_con_descuento(t) _
                                                                                              + remuneracion_sin_descuento_computable_sac(t) _
                                                                                              + remuneracion_sin_descuento_no_computable_sac(t) _
                                                                                              + horas_extras_dias_habiles(t) _
                                                                                              + horas_extras_dias_no_habiles(t) / 2 _
                                                                                              + remuneracion_con_descuento_empleadores(t) _
                                                                                              + remuneracion_sin_descuento_empleadores(t) _
                                                                                              + horas_extras_dias_habiles_empleadores(t) _
                                                                                              + horas_extras_dias_no_habiles_empleadores(t) / 2 _
                                                                                              ) / (mes - 6 + 1)
        Next

        remuneracion_promedio_anual = 0
        ' Average gross over months 1 to mes, used only for the minimum below.
        For t As Integer = 1 To mes
            remuneracion_promedio_anual = remuneracion_promedio_anual + (remuneracion_con_descuento(t) _
                                                                                              + remuneracion_sin_descuento_computable_sac(t) _
                                                                                              + remuneracion_sin_descuento_no_computable_sac(t) _
                                                                                              + horas_extras_dias_habiles(t) _
                                                                                              + horas_extras_dias_no_habiles(t) / 2 _
                                                                                              + remuneracion_con_descuento_empleadores(t) _
                                                                                              + remuneracion_sin_descuento_empleadores(t) _
                                                                                              + horas_extras_dias_habiles_empleadores(t) _
                                                                                              + horas_extras_dias_no_habiles_empleadores(t) / 2 _
                                                                                              ) / (mes)
        Next

        ' Takes the smaller of this month's gross and the year average. Example: a month of 300
        ' against an average of 250 uses 250.
        If remuneracion_bruta_mes <= remuneracion_promedio_anual Then
            remuneracion_bruta_referencia = remuneracion_bruta_mes
        Else
            remuneracion_bruta_referencia = remuneracion_promedio_anual
        End If

        ' These locals hold one month's values at a time. Each pass of the month loops below
        ' overwrites them.
        Dim ajuste_remuneracion_con_descuento As Decimal
        Dim ajuste_remuneracion_sin_descuento As Decimal
        Dim ajuste_remuneracion_sac_con_descuento_anual As Decimal
        Dim ajuste_remuneracion_sac_sin_descuento_anual As Decimal
        Dim ajuste_deduccion_jubilacion_prorrateo_no_habitual As Decimal
        Dim ajuste_deduccion_obra_social_prorrateo_no_habitual As Decimal
        Dim ajuste_deduccion_cuota_sindical_prorrateo_no_habitual As Decimal
        Dim ajuste_otros_conceptos_remunerativos_y_no_habituales_conceptos As Decimal
        Dim porcentaje_descuento_incidencia_sac As Decimal

        ajuste_remuneracion_con_descuento = 0
        ajuste_remuneracion_sin_descuento = 0
        ajuste_remuneracion_sac_con_descuento_anual = 0
        ajuste_remuneracion_sac_sin_descuento_anual = 0
        ajuste_deduccion_jubilacion_prorrateo_no_habitual = 0
        ajuste_deduccion_obra_social_prorrateo_no_habitual = 0
        ajuste_deduccion_cuota_sindical_prorrateo_no_habitual = 0
        ajuste_otros_conceptos_remunerativos_y_no_habituales_conceptos = 0

        ' Three regimes. Before month 6, every month without SAC gets a provision unless the run
        ' is FINAL. From month 6 to 11, months 1 to 6 use SAC actually paid and later months may
        ' get a provision. In month 12, every month uses SAC actually paid, so the provision
        ' arrays stay zero.
        If mes < 12 Then
            If mes < 6 Then
                ' In this branch every month up to mes comes before month 6, so only the
                ' first-half average and limit decide whether SAC joins gross.
                For aux_mes = 1 To mes
                    ' The month's discounted base is own and other employers' pay, the prorated
                    ' non-habitual shares, and overtime, with non-working days at half. Example:
                    ' 100000 pay, a 1000 share, 5000 working-day overtime and 4000 non-working-day
                    ' overtime give 108000.
                    ajuste_remuneracion_con_descuento = remuneracion_con_descuento(aux_mes) + remuneracion_con_descuento_prorrateo_no_habitual(aux_mes) + horas_extras_dias_habiles(aux_mes) + horas_extras_dias_no_habiles(aux_mes) / 2 + remuneracion_con_descuento_empleadores(aux_mes) + remuneracion_con_descuento_prorrateo_no_habitual_empleadores(aux_mes) + horas_extras_dias_habiles_empleadores(aux_mes) + horas_extras_dias_no_habiles_empleadores(aux_mes) / 2
                    ' The month's non-discounted base is both non-discounted arrays, the prorated
                    ' non-habitual share, and their other-employer counterparts.
                    ajuste_remuneracion_sin_descuento = remuneracion_sin_descuento_computable_sac(aux_mes) + remuneracion_sin_descuento_no_computable_sac(aux_mes) + remuneracion_sin_descuento_prorrateo_no_habitual(aux_mes) + remuneracion_sin_descuento_empleadores(aux_mes) + remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(aux_mes)

                    ' A month with any SAC paid, positive or negative net, uses the paid amounts
                    ' and skips the provision.
                    If remuneracion_sac_con_descuento(aux_mes) + remuneracion_sac_sin_descuento(aux_mes) <> 0 Then
                        ajuste_remuneracion_sac_con_descuento_anual = remuneracion_sac_con_descuento(aux_mes)
                        ajuste_remuneracion_sac_sin_descuento_anual = remuneracion_sac_sin_descuento(aux_mes)
                    Else
                        If tipo_liquidacion <> Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM.FINAL Then
                            If ajuste_remuneracion_con_descuento + remuneracion_sac_con_descuento(aux_mes) <> 0 Then
                                ' Provision for a month with no SAC, only when the run is not
                                ' FINAL. The discount share is retirement over the discounted
                                ' base, as a percentage. The provision is one twelfth of the base,
                                ' reduced by that share. Example: base 120000 and retirement 13200
                                ' give 11 percent. The provision is then 120000 / 12 * 0.89 =
                                ' 8900, with no other-employer pay. A zero base skips the division
                                ' and uses no reduction.
                                porcentaje_descuento_incidencia_sac = ju(aux_mes) / (ajuste_remuneracion_con_descuento + remuneracion_sac_con_descuento(aux_mes)) * 100
                            Else
                                porcentaje_descuento_incidencia_sac = 0
                            End If
                            remuneracion_provision_sac_con_descuento(aux_mes) = ((ajuste_remuneracion_con_descuento + remuneracion_con_descuento_empleadores(aux_mes)) / 12) * (1 - porcentaje_descuento_incidencia_sac / 100)
                            ' The non-discounted provision has no discount factor. It is one
                            ' twelfth of the SAC-computable non-discounted pay plus other
                            ' employers' non-discounted pay. Example: 24000 gives 2000. Both
                            ' provisions are kept per month because the SAC result fields add them
                            ' back later.
                            remuneracion_provision_sac_sin_descuento(aux_mes) = (remuneracion_sin_descuento_computable_sac(aux_mes) + remuneracion_sin_descuento_empleadores(aux_mes)) / 12
                            ajuste_remuneracion_sac_con_descuento_anual = remuneracion_provision_sac_con_descuento(aux_mes)
                            ajuste_remuneracion_sac_sin_descuento_anual = remuneracion_provision_sac_sin_descuento(aux_mes)
                        Else
                            ajuste_remuneracion_sac_con_descuento_anual = remuneracion_sac_con_descuento(aux_mes)
                            ajuste_remuneracion_sac_sin_descuento_anual = remuneracion_sac_sin_descuento(aux_mes)
                        End If
                    End If

                    ' The month's contributions are the habitual amounts plus the prorated
                    ' non-habitual shares, for this employer and for other employers. They
                    ' accumulate in every month, whatever the SAC decision.
                    ajuste_deduccion_jubilacion_prorrateo_no_habitual = ju(aux_mes) + ju_prorrateo_no_habitual(aux_mes) + ju_empleadores(aux_mes) + ju_prorrateo_no_habitual_empleadores(aux_mes)
                    ajuste_deduccion_obra_social_prorrateo_no_habitual = os(aux_mes) + os_prorrateo_no_habitual(aux_mes) + os_empleadores(aux_mes) + os_prorrateo_no_habitual_empleadores(aux_mes)
                    ajuste_deduccion_cuota_sindical_prorrateo_no_habitual = gr(aux_mes) + gr_prorrateo_no_habitual(aux_mes) + gr_empleadores(aux_mes) + gr_prorrateo_no_habitual_empleadores(aux_mes)
                    ' Other withholdings have no proration, so only own and other-employer amounts
                    ' are added.
                    ajuste_otros_conceptos_remunerativos_y_no_habituales_conceptos = otros_descuentos(aux_mes) + otros_descuentos_empleadores(aux_mes)

                    ' SAC counts toward gross only when the first-half average exceeds the limit.
                    ' An average equal to the limit is treated as below it.
                    If remuneracion_promedio_primer_semestre <= PRIMER_LIMITE_SUELDO_NETO1 Then
                        ' At or below the limit, both the SAC paid and its provision are left out
                        ' of gross, and the result loop reports them as exempt SAC.
                        remuneracion_bruta_acumulada = remuneracion_bruta_acumulada + ajuste_remuneracion_con_descuento + ajuste_remuneracion_sin_descuento
                    Else
                        remuneracion_bruta_acumulada = remuneracion_bruta_acumulada + ajuste_remuneracion_con_descuento + ajuste_remuneracion_sin_descuento + ajuste_remuneracion_sac_con_descuento_anual + ajuste_remuneracion_sac_sin_descuento_anual
                    End If

                    deduccion_jubilacion_acumulada = deduccion_jubilacion_acumulada + ajuste_deduccion_jubilacion_prorrateo_no_habitual
                    deduccion_obra_social_acumulada = deduccion_obra_social_acumulada + ajuste_deduccion_obra_social_prorrateo_no_habitual
                    deduccion_cuota_sindical_acumulada = deduccion_cuota_sindical_acumulada + ajuste_deduccion_cuota_sindical_prorrateo_no_habitual
                    deduccion_otros_descuentos_acumulada = deduccion_otros_descuentos_acumulada + ajuste_otros_conceptos_remunerativos_y_no_habituales_conceptos
                Next
            Else

                ' mes from 6 to 11. Months 1 to 6 are closed and use the SAC actually paid, while
                ' months 7 to mes may still need a provision.
                For aux_mes = 1 To mes

                    ' For months up to 6 in this branch, SAC actually paid, including other
                    ' employers' SAC, is always used. No provision is computed for these months.
                    If aux_mes <= 6 Then
                        ajuste_remuneracion_con_descuento = remuneracion_con_descuento(aux_mes) + remuneracion_con_descuento_prorrateo_no_habitual(aux_mes) + horas_extras_dias_habiles(aux_mes) + horas_extras_dias_no_habiles(aux_mes) / 2 + remuneracion_con_descuento_empleadores(aux_mes) + remuneracion_con_descuento_prorrateo_no_habitual_empleadores(aux_mes) + horas_extras_dias_habiles_empleadores(aux_mes) + horas_extras_dias_no_habiles_empleadores(aux_mes) / 2
                        ajuste_remuneracion_sin_descuento = remuneracion_sin_descuento_computable_sac(aux_mes) + remuneracion_sin_descuento_no_computable_sac(aux_mes) + remuneracion_sin_descuento_prorrateo_no_habitual(aux_mes) + remuneracion_sin_descuento_empleadores(aux_mes) + remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(aux_mes)
                        ' In this branch, other employers' SAC counts only for months 1 to 6.
                        ajuste_remuneracion_sac_con_descuento_anual = remuneracion_sac_con_descuento(aux_mes) + remuneracion_sac_empleadores(aux_mes)
                        ajuste_remuneracion_sac_sin_descuento_anual = remuneracion_sac_sin_descuento(aux_mes)
                        ajuste_deduccion_jubilacion_prorrateo_no_habitual = ju(aux_mes) + ju_prorrateo_no_habitual(aux_mes) + ju_empleadores(aux_mes) + ju_prorrateo_no_habitual_empleadores(aux_mes)
                        ajuste_deduccion_obra_social_prorrateo_no_habitual = os(aux_mes) + os_prorrateo_no_habitual(aux_mes) + os_empleadores(aux_mes) + os_prorrateo_no_habitual_empleadores(aux_mes)
                        ajuste_deduccion_cuota_sindical_prorrateo_no_habitual = gr(aux_mes) + gr_prorrateo_no_habitual(aux_mes) + gr_empleadores(aux_mes) + gr_prorrateo_no_habitual_empleadores(aux_mes)
                        ajuste_otros_conceptos_remunerativos_y_no_habituales_conceptos = otros_descuentos(aux_mes) + otros_descuentos_empleadores(aux_mes)

                        ' The first-half months in this branch are still judged by the first-half
                        ' average and limit.
                        If remuneracion_promedio_primer_semestre <= PRIMER_LIMITE_SUELDO_NETO1 Then
                            remuneracion_bruta_acumulada = remuneracion_bruta_acumulada + ajuste_remuneracion_con_descuento + ajuste_remuneracion_sin_descuento
                        Else
                            remuneracion_bruta_acumulada = remuneracion_bruta_acumulada + ajuste_remuneracion_con_descuento + ajuste_remuneracion_sin_descuento + ajuste_remuneracion_sac_con_descuento_anual + ajuste_remuneracion_sac_sin_descuento_anual
                        End If

                        deduccion_jubilacion_acumulada = deduccion_jubilacion_acumulada + ajuste_deduccion_jubilacion_prorrateo_no_habitual
                        deduccion_obra_social_acumulada = deduccion_obra_social_acumulada + ajuste_deduccion_obra_social_prorrateo_no_habitual
                        deduccion_cuota_sindical_acumulada = deduccion_cuota_sindical_acumulada + ajuste_deduccion_cuota_sindical_prorrateo_no_habitual
                        deduccion_otros_descuentos_acumulada = deduccion_otros_descuentos_acumulada + ajuste_otros_conceptos_remunerativos_y_no_habituales_conceptos
                    Else
                        ' Months 7 to mes use the same base formulas as the branch for months
                        ' before 6.
                        ajuste_remuneracion_con_descuento = remuneracion_con_descuento(aux_mes) + remuneracion_con_descuento_prorrateo_no_habitual(aux_mes) + horas_extras_dias_habiles(aux_mes) + horas_extras_dias_no_habiles(aux_mes) / 2 + remuneracion_con_descuento_empleadores(aux_mes) + remuneracion_con_descuento_prorrateo_no_habitual_empleadores(aux_mes) + horas_extras_dias_habiles_empleadores(aux_mes) + horas_extras_dias_no_habiles_empleadores(aux_mes) / 2
                        ajuste_remuneracion_sin_descuento = remuneracion_sin_descuento_computable_sac(aux_mes) + remuneracion_sin_descuento_no_computable_sac(aux_mes) + remuneracion_sin_descuento_prorrateo_no_habitual(aux_mes) + remuneracion_sin_descuento_empleadores(aux_mes) + remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(aux_mes)

                        ' The same SAC-or-provision rule applies as before month 6: SAC paid wins,
                        ' otherwise runs that are not FINAL get a provision.
                        If remuneracion_sac_con_descuento(aux_mes) + remuneracion_sac_sin_descuento(aux_mes) <> 0 Then
                            ajuste_remuneracion_sac_con_descuento_anual = remuneracion_sac_con_descuento(aux_mes)
                            ajuste_remuneracion_sac_sin_descuento_anual = remuneracion_sac_sin_descuento(aux_mes)
                        Else
                            If tipo_liquidacion <> Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM.FINAL Then
                                If ajuste_remuneracion_con_descuento + remuneracion_sac_con_descuento(aux_mes) <> 0 Then
                                    porcentaje_descuento_incidencia_sac = ju(aux_mes) / (ajuste_remuneracion_con_descuento + remuneracion_sac_con_descuento(aux_mes)) * 100
                                Else
                                    porcentaje_descuento_incidencia_sac = 0
                                End If
                                remuneracion_provision_sac_con_descuento(aux_mes) = ((ajuste_remuneracion_con_descuento + remuneracion_con_descuento_empleadores(aux_mes)) / 12) * (1 - porcentaje_descuento_incidencia_sac / 100)
                                remuneracion_provision_sac_sin_descuento(aux_mes) = (remuneracion_sin_descuento_computable_sac(aux_mes) + remuneracion_sin_descuento_empleadores(aux_mes)) / 12
                                ajuste_remuneracion_sac_con_descuento_anual = remuneracion_provision_sac_con_descuento(aux_mes)
                                ajuste_remuneracion_sac_sin_descuento_anual = remuneracion_provision_sac_sin_descuento(aux_mes)
                            Else
                                ajuste_remuneracion_sac_con_descuento_anual = remuneracion_sac_con_descuento(aux_mes)
                                ajuste_remuneracion_sac_sin_descuento_anual = remuneracion_sac_sin_descuento(aux_mes)
                            End If
                        End If

                        ajuste_deduccion_jubilacion_prorrateo_no_habitual = ju(aux_mes) + ju_prorrateo_no_habitual(aux_mes) + ju_empleadores(aux_mes) + ju_prorrateo_no_habitual_empleadores(aux_mes)
                        ajuste_deduccion_obra_social_prorrateo_no_habitual = os(aux_mes) + os_prorrateo_no_habitual(aux_mes) + os_empleadores(aux_mes) + os_prorrateo_no_habitual_empleadores(aux_mes)
                        ajuste_deduccion_cuota_sindical_prorrateo_no_habitual = gr(aux_mes) + gr_prorrateo_no_habitual(aux_mes) + gr_empleadores(aux_mes) + gr_prorrateo_no_habitual_empleadores(aux_mes)
                        ajuste_otros_conceptos_remunerativos_y_no_habituales_conceptos = otros_descuentos(aux_mes) + otros_descuentos_empleadores(aux_mes)

                        ' Months after 6 test the average of months 6 to mes against the second
                        ' limit, not the first-half average.
                        If remuneracion_promedio_segundo_semestre <= SEGUNDO_LIMITE_SUELDO_NETO1 Then
                            remuneracion_bruta_acumulada = remuneracion_bruta_acumulada + ajuste_remuneracion_con_descuento + ajuste_remuneracion_sin_descuento
                        Else
                            remuneracion_bruta_acumulada = remuneracion_bruta_acumulada + ajuste_remuneracion_con_descuento + ajuste_remuneracion_sin_descuento + ajuste_remuneracion_sac_con_descuento_anual + ajuste_remuneracion_sac_sin_descuento_anual
                        End If

                        deduccion_jubilacion_acumulada = deduccion_jubilacion_acumulada + ajuste_deduccion_jubilacion_prorrateo_no_habitual
                        deduccion_obra_social_acumulada = deduccion_obra_social_acumulada + ajuste_deduccion_obra_social_prorrateo_no_habitual
                        deduccion_cuota_sindical_acumulada = deduccion_cuota_sindical_acumulada + ajuste_deduccion_cuota_sindical_prorrateo_no_habitual
                        deduccion_otros_descuentos_acumulada = deduccion_otros_descuentos_acumulada + ajuste_otros_conceptos_remunerativos_y_no_habituales_conceptos
                    End If
                Next
            End If
        Else
            ' Month 12: all months take SAC as paid. The provision arrays remain at zero from the
            ' reset.
            For aux_mes = 1 To mes

                ' In December, months 1 to 6 are judged by the first-half average and months 7 to
                ' 12 by the second. Both take SAC as paid, including other employers' SAC.
                If aux_mes <= 6 Then
                    ajuste_remuneracion_con_descuento = remuneracion_con_descuento(aux_mes) + remuneracion_con_descuento_prorrateo_no_habitual(aux_mes) + horas_extras_dias_habiles(aux_mes) + horas_extras_dias_no_habiles(aux_mes) / 2 + remuneracion_con_descuento_empleadores(aux_mes) + remuneracion_con_descuento_prorrateo_no_habitual_empleadores(aux_mes) + horas_extras_dias_habiles_empleadores(aux_mes) + horas_extras_dias_no_habiles_empleadores(aux_mes) / 2
                    ajuste_remuneracion_sin_descuento = remuneracion_sin_descuento_computable_sac(aux_mes) + remuneracion_sin_descuento_no_computable_sac(aux_mes) + remuneracion_sin_descuento_prorrateo_no_habitual(aux_mes) + remuneracion_sin_descuento_empleadores(aux_mes) + remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(aux_mes)
                    ajuste_remuneracion_sac_con_descuento_anual = remuneracion_sac_con_descuento(aux_mes) + remuneracion_sac_empleadores(aux_mes)
                    ajuste_remuneracion_sac_sin_descuento_anual = remuneracion_sac_sin_descuento(aux_mes)
                    ajuste_deduccion_jubilacion_prorrateo_no_habitual = ju(aux_mes) + ju_prorrateo_no_habitual(aux_mes) + ju_empleadores(aux_mes) + ju_prorrateo_no_habitual_empleadores(aux_mes)
                    ajuste_deduccion_obra_social_prorrateo_no_habitual = os(aux_mes) + os_prorrateo_no_habitual(aux_mes) + os_empleadores(aux_mes) + os_prorrateo_no_habitual_empleadores(aux_mes)
                    ajuste_deduccion_cuota_sindical_prorrateo_no_habitual = gr(aux_mes) + gr_prorrateo_no_habitual(aux_mes) + gr_empleadores(aux_mes) + gr_prorrateo_no_habitual_empleadores(aux_mes)
                    ajuste_otros_conceptos_remunerativos_y_no_habituales_conceptos = otros_descuentos(aux_mes) + otros_descuentos_empleadores(aux_mes)

                    If remuneracion_promedio_primer_semestre <= PRIMER_LIMITE_SUELDO_NETO1 Then
                        remuneracion_bruta_acumulada = remuneracion_bruta_acumulada + ajuste_remuneracion_con_descuento + ajuste_remuneracion_sin_descuento
                    Else
                        remuneracion_bruta_acumulada = remuneracion_bruta_acumulada + ajuste_remuneracion_con_descuento + ajuste_remuneracion_sin_descuento + ajuste_remuneracion_sac_con_descuento_anual + ajuste_remuneracion_sac_sin_descuento_anual
                    End If

                    deduccion_jubilacion_acumulada = deduccion_jubilacion_acumulada + ajuste_deduccion_jubilacion_prorrateo_no_habitual
                    deduccion_obra_social_acumulada = deduccion_obra_social_acumulada + ajuste_deduccion_obra_social_prorrateo_no_habitual
                    deduccion_cuota_sindical_acumulada = deduccion_cuota_sindical_acumulada + ajuste_deduccion_cuota_sindical_prorrateo_no_habitual
                    deduccion_otros_descuentos_acumulada = deduccion_otros_descuentos_acumulada + ajuste_otros_conceptos_remunerativos_y_no_habituales_conceptos
                Else
                    ajuste_remuneracion_con_descuento = remuneracion_con_descuento(aux_mes) + remuneracion_con_descuento_prorrateo_no_habitual(aux_mes) + horas_extras_dias_habiles(aux_mes) + horas_extras_dias_no_habiles(aux_mes) / 2 + remuneracion_con_descuento_empleadores(aux_mes) + remuneracion_con_descuento_prorrateo_no_habitual_empleadores(aux_mes) + horas_extras_dias_habiles_empleadores(aux_mes) + horas_extras_dias_no_habiles_empleadores(aux_mes) / 2
                    ajuste_remuneracion_sin_descuento = remuneracion_sin_descuento_computable_sac(aux_mes) + remuneracion_sin_descuento_no_computable_sac(aux_mes) + remuneracion_sin_descuento_prorrateo_no_habitual(aux_mes) + remuneracion_sin_descuento_empleadores(aux_mes) + remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(aux_mes)
                    ' Only this December branch adds other employers' SAC for the second-half
                    ' months.
                    ajuste_remuneracion_sac_con_descuento_anual = remuneracion_sac_con_descuento(aux_mes) + remuneracion_sac_empleadores(aux_mes)
                    ajuste_remuneracion_sac_sin_descuento_anual = remuneracion_sac_sin_descuento(aux_mes)
                    ajuste_deduccion_jubilacion_prorrateo_no_habitual = ju(aux_mes) + ju_prorrateo_no_habitual(aux_mes) + ju_empleadores(aux_mes) + ju_prorrateo_no_habitual_empleadores(aux_mes)
                    ajuste_deduccion_obra_social_prorrateo_no_habitual = os(aux_mes) + os_prorrateo_no_habitual(aux_mes) + os_empleadores(aux_mes) + os_prorrateo_no_habitual_empleadores(aux_mes)
                    ajuste_deduccion_cuota_sindical_prorrateo_no_habitual = gr(aux_mes) + gr_prorrateo_no_habitual(aux_mes) + gr_empleadores(aux_mes) + gr_prorrateo_no_habitual_empleadores(aux_mes)
                    ajuste_otros_conceptos_remunerativos_y_no_habituales_conceptos = otros_descuentos(aux_mes) + otros_descuentos_empleadores(aux_mes)

                    If remuneracion_promedio_segundo_semestre <= SEGUNDO_LIMITE_SUELDO_NETO1 Then
                        remuneracion_bruta_acumulada = remuneracion_bruta_acumulada + ajuste_remuneracion_con_descuento + ajuste_remuneracion_sin_descuento
                    Else
                        remuneracion_bruta_acumulada = remuneracion_bruta_acumulada + ajuste_remuneracion_con_descuento + ajuste_remuneracion_sin_descuento + ajuste_remuneracion_sac_con_descuento_anual + ajuste_remuneracion_sac_sin_descuento_anual
                    End If

                    deduccion_jubilacion_acumulada = deduccion_jubilacion_acumulada + ajuste_deduccion_jubilacion_prorrateo_no_habitual
                    deduccion_obra_social_acumulada = deduccion_obra_social_acumulada + ajuste_deduccion_obra_social_prorrateo_no_habitual
                    deduccion_cuota_sindical_acumulada = deduccion_cuota_sindical_acumulada + ajuste_deduccion_cuota_sindical_prorrateo_no_habitual
                    deduccion_otros_descuentos_acumulada = deduccion_otros_descuentos_acumulada + ajuste_otros_conceptos_remunerativos_y_no_habituales_conceptos
                End If
            Next
        End If

        ' Working-day overtime is summed in full, own and other employers, whichever SAC branch
        ' ran.
        For T = 1 To mes
            horas_extras_dias_habiles_todos_los_meses = horas_extras_dias_habiles_todos_los_meses + horas_extras_dias_habiles(T) + horas_extras_dias_habiles_empleadores(T)
        Next
        ' Stored in a field because EstablecerTramoTablaDeEscala reads it from there; it is not
        ' passed as an argument.
        horas_extras_dias_habiles_acumuladas = horas_extras_dias_habiles_todos_los_meses

        Dim cuotas_medicoasistenciales_anual As Decimal
        Dim donaciones_fisco_anual As Decimal
        Dim personal_domestico_anual As Decimal
        Dim itereses_hipotecarios_anual As Decimal
        Dim gastos_sepelio_anual As Decimal
        Dim gastos_amortizacion_rodados_anual As Decimal
        Dim aportes_capital_social_anual As Decimal
        Dim aportes_caja_prevision_anual As Decimal
        Dim aportes_caja_prevision_anual_incrementado As Decimal
        Dim gastos_alquiler_vivienda_anual As Decimal
        Dim gastos_indumentaria_trabajo_anual As Decimal
        Dim seguro_vida_anual As Decimal
        Dim gastos_sepelio_computable As Decimal
        Dim intereses_hipotecarios_computable As Decimal
        Dim personal_domestico_computable As Decimal

        cuotas_medicoasistenciales_anual = 0
        donaciones_fisco_anual = 0
        personal_domestico_anual = 0
        itereses_hipotecarios_anual = 0
        gastos_sepelio_anual = 0
        gastos_amortizacion_rodados_anual = 0
        aportes_capital_social_anual = 0
        aportes_caja_prevision_anual = 0
        aportes_caja_prevision_anual_incrementado = 0
        gastos_alquiler_vivienda_anual = 0
        gastos_indumentaria_trabajo_anual = 0

        ' Each year-to-date total adds the monthly values read by LeerDeduccionesGenerales. When
        ' the flag skipped that method, they are all zero from the reset.
        For T = 1 To mes
            donaciones_fisco_anual = donaciones_fisco_anual + donacionesfisco(T)
            personal_domestico_anual = personal_domestico_anual + personaldomestico(T)
            itereses_hipotecarios_anual = itereses_hipotecarios_anual + intereseshipotecariosmes(T)
            gastos_sepelio_anual = gastos_sepelio_anual + gastossepeliomes(T)
            gastos_amortizacion_rodados_anual = gastos_amortizacion_rodados_anual + gastosamortizacionrodados(T)
            aportes_capital_social_anual = aportes_capital_social_anual + aportescapitalsocial(T)
            aportes_caja_prevision_anual = aportes_caja_prevision_anual + aportescajaprevision(T)
            ' Caja previsión contributions are subtracted twice: once plain and once at 140
            ' percent. Example: 1000 contributed adds 1000 to the plain total and 1400 to the
            ' incremented total, so 2400 is deducted in all.
            aportes_caja_prevision_anual_incrementado = aportes_caja_prevision_anual_incrementado + aportescajaprevision(T) * 1.4D
            gastos_indumentaria_trabajo_anual = gastos_indumentaria_trabajo_anual + gastosindumentariatrabajo(T)
            cuotas_medicoasistenciales_anual = cuotas_medicoasistenciales_anual + cuotasmedicoasistenciales(T)
        Next

        ' Life insurance, burial, domestic staff and mortgage interest are capped by the amounts
        ' read for this period. A value equal to its cap is kept as is.
        If seguro_vida_contratado_anual > tope_monto_seguro_vida Then
            seguro_vida_anual = tope_monto_seguro_vida
        Else
            seguro_vida_anual = seguro_vida_contratado_anual
        End If

        If gastos_sepelio_anual > tope_monto_gastos_sepelio Then
            gastos_sepelio_computable = tope_monto_gastos_sepelio
        Else
            gastos_sepelio_computable = gastos_sepelio_anual
        End If

        If personal_domestico_anual > tope_monto_personal_domestico Then
            personal_domestico_computable = tope_monto_personal_domestico
        Else
            personal_domestico_computable = personal_domestico_anual
        End If

        If itereses_hipotecarios_anual > tope_monto_itereses_hipotecarios Then
            intereses_hipotecarios_computable = tope_monto_itereses_hipotecarios
        Else
            intereses_hipotecarios_computable = itereses_hipotecarios_anual
        End If

        Dim remuneracion_bruta_acumulada_neta_donaciones_al_fisco_honorarios_medicos_interses_hipotecario_actuales As Decimal
        Dim cuotas_medicoasistenciales_computable As Decimal
        Dim donaciones_fisco_computable As Decimal
        Dim total_deducciones_generales As Decimal

        ' Base for the 5 percent caps: gross minus contributions and every other general
        ' deduction. It leaves out medical quotas and donations, which are the items being capped.
        ' If this base is negative, both caps become negative.
        remuneracion_bruta_acumulada_neta_donaciones_al_fisco_honorarios_medicos_interses_hipotecario_actuales = remuneracion_bruta_acumulada -
                deduccion_jubilacion_acumulada - deduccion_obra_social_acumulada -
                deduccion_cuota_sindical_acumulada - deduccion_otros_descuentos_acumulada -
                personal_domestico_computable - gastos_sepelio_computable - seguro_vida_anual -
                intereses_hipotecarios_computable - gastos_amortizacion_rodados_anual -
                aportes_capital_social_anual - aportes_caja_prevision_anual -
                aportes_caja_prevision_anual_incrementado - gastos_alquiler_vivienda_anual -
                gastos_indumentaria_trabajo_anual - gastos_medicos_anual -
                cuota_partes_fondos_inversion_anual - plan_retiro_privado_anual

        ' Medical-assistance quotas count up to 5 percent of the base. Example: a base of 1000000
        ' caps them at 50000.
        If cuotas_medicoasistenciales_anual > ((remuneracion_bruta_acumulada_neta_donaciones_al_fisco_honorarios_medicos_interses_hipotecario_actuales * 5) / 100) Then
            cuotas_medicoasistenciales_computable = ((remuneracion_bruta_acumulada_neta_donaciones_al_fisco_honorarios_medicos_interses_hipotecario_actuales * 5) / 100)
        Else
            cuotas_medicoasistenciales_computable = cuotas_medicoasistenciales_anual
        End If

        ' Donations have their own 5 percent cap on the same base, independent of the
        ' medical-quota cap.
        If donaciones_fisco_anual > ((remuneracion_bruta_acumulada_neta_donaciones_al_fisco_honorarios_medicos_interses_hipotecario_actuales * 5) / 100) Then
            donaciones_fisco_computable = ((remuneracion_bruta_acumulada_neta_donaciones_al_fisco_honorarios_medicos_interses_hipotecario_actuales * 5) / 100)
        Else
            donaciones_fisco_computable = donaciones_fisco_anual
        End If

        ' The capped amounts are used here. Medical quotas and donations enter only through their
        ' 5 percent limits.
        total_deducciones_generales = personal_domestico_computable + gastos_sepelio_computable +
                seguro_vida_anual + intereses_hipotecarios_computable +
                gastos_amortizacion_rodados_anual + aportes_capital_social_anual +
                aportes_caja_prevision_anual + aportes_caja_prevision_anual_incrementado +
                gastos_alquiler_vivienda_anual + gastos_indumentaria_trabajo_anual +
                gastos_medicos_anual + cuota_partes_fondos_inversion_anual +
                plan_retiro_privado_anual + cuotas_medicoasistenciales_computable +
                donaciones_fisco_computable

        ' Must run before the personal-deduction total, which adds the increments accumulated in
        ' earlier months.
        LeerDeduccionEspecialIncrementadaAcumuladaLey20628()

        Dim remuneracion_neta_sujeta_impuesto_mensual As Decimal
        Dim incremento_deduccion_incremento_especial_uno_ley20628 As Decimal
        Dim incremento_deduccion_incremento_especial_dos_ley20628 As Decimal
        Dim total_deducciones_personales As Decimal

        ' This monthly net depends on the order of the steps above. Each loop iteration overwrites
        ' the ajuste_ locals, so after the loop they hold the values of month mes. Moving this
        ' line above the loop, or changing the loop bounds, changes which month is measured. The
        ' personal deductions subtracted here are the monthly shares computed in
        ' LeerDeduccionesPersonales.
        remuneracion_neta_sujeta_impuesto_mensual = ajuste_remuneracion_con_descuento + ajuste_remuneracion_sin_descuento -
                ajuste_deduccion_jubilacion_prorrateo_no_habitual - ajuste_deduccion_obra_social_prorrateo_no_habitual -
                ajuste_deduccion_cuota_sindical_prorrateo_no_habitual - ajuste_otros_conceptos_remunerativos_y_no_habituales_conceptos -
                deduccion_minimo_prorrateo_mensual - deduccion_especial_prorrateo_mensual -
                deduccion_hijos_prorrateo_mensual - deduccion_conyuge_prorrateo_mensual -
                deduccion_familiar_prorrateo_mensuala

        ' Both increases start at zero. Below, at most one of them is set, depending on the band
        ' of the reference gross, and the March step may then add to both.
        incremento_deduccion_incremento_especial_uno_ley20628 = 0
        incremento_deduccion_incremento_especial_dos_ley20628 = 0

        ' Months 1 to 5 use the first pair of limits and the RG_5076 table. Months 6 to 12 use the
        ' second pair and the RG_5206 table. The amount compared is the smaller of this month's
        ' gross and the average gross, not the SAC threshold average.
        If mes <= 5 Then
            ' The reference gross is at or below the lower first-half limit.
            If remuneracion_bruta_referencia <= PRIMER_LIMITE_SUELDO_NETO1 Then
                If remuneracion_neta_sujeta_impuesto_mensual > 0 Then
                    ' At or under the lower limit, the whole positive monthly net becomes the
                    ' increase. This cancels the month's taxable net. A zero or negative net adds
                    ' nothing. Between the two limits, the increase comes from the table. Above
                    ' the upper limit, there is no increase.
                    incremento_deduccion_incremento_especial_uno_ley20628 = remuneracion_neta_sujeta_impuesto_mensual
                Else
                    incremento_deduccion_incremento_especial_uno_ley20628 = 0
                End If
            ElseIf remuneracion_bruta_referencia <= PRIMER_LIMITE_SUELDO_NETO2 Then
                ' The amount returned by the RG_5076 table object for anio and the reference gross
                ' becomes increase two, and increase one stays zero.
                incremento_deduccion_incremento_especial_dos_ley20628 = BrimeLin.oTABLA_RG_5076_2022_01.SELECT_DEDUCCION_ESPECIAL(anio, remuneracion_bruta_referencia)
            Else
                incremento_deduccion_incremento_especial_dos_ley20628 = 0
            End If
        Else
            If remuneracion_bruta_referencia <= SEGUNDO_LIMITE_SUELDO_NETO1 Then
                If remuneracion_neta_sujeta_impuesto_mensual > 0 Then
                    incremento_deduccion_incremento_especial_uno_ley20628 = remuneracion_neta_sujeta_impuesto_mensual
                Else
                    incremento_deduccion_incremento_especial_uno_ley20628 = 0
                End If
            ElseIf remuneracion_bruta_referencia <= SEGUNDO_LIMITE_SUELDO_NETO2 Then
                ' The second-half table object is used from month 6 on, December included.
                incremento_deduccion_incremento_especial_dos_ley20628 = BrimeLin.oTABLA_RG_5206_2022_06.SELECT_DEDUCCION_ESPECIAL(anio, remuneracion_bruta_referencia)
            Else
                incremento_deduccion_incremento_especial_dos_ley20628 = 0
            End If
        End If

        Dim objGanancia As ClassGanancias
        ' In March, the values returned by the monthly increment functions for months 1 and 2 are
        ' added to the current increase.
        If mes = 3 Then
            objGanancia = New ClassGanancias
            ' Each call builds its own ClassGananciasANTES and runs a full Calcular for month 1 or
            ' 2, with no payslip items and the flag set. March therefore starts four nested runs,
            ' each re-reading the database. Those runs have mes 1 or 2 and never reach this
            ' branch, so the nesting goes no deeper. Example: nested results of 5000 and 3000 add
            ' 8000.
            incremento_deduccion_incremento_especial_uno_ley20628 = incremento_deduccion_incremento_especial_uno_ley20628 + IncrementoDeduccionEspecialUnoMensualLey20628(legajo, anio, 1) + IncrementoDeduccionEspecialUnoMensualLey20628(legajo, anio, 2)
            incremento_deduccion_incremento_especial_dos_ley20628 = incremento_deduccion_incremento_especial_dos_ley20628 + IncrementoDeduccionEspecialDosMensualLey20628(legajo, anio, 1) + IncrementoDeduccionEspecialDosMensualLey20628(legajo, anio, 2)
            objGanancia = Nothing
        End If

        ' Personal deductions are year-to-date totals: minimum, special, family, earlier months'
        ' increments and this month's increase.
        total_deducciones_personales = deduccion_minimo + deduccion_especial + deduccion_hijos + deduccion_conyuge + deduccion_familiar +
                deduccion_especial_incrementada_uno_ley_20628_acumulada + deduccion_especial_incrementada_dos_ley_20628_acumulada +
                incremento_deduccion_incremento_especial_uno_ley20628 + incremento_deduccion_incremento_especial_dos_ley20628

        ' Year-to-date taxable net. EstablecerTramoTablaDeEscala reads this field, so it must be
        ' set before that call.
        remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 =
         remuneracion_bruta_acumulada -
         deduccion_jubilacion_acumulada - deduccion_obra_social_acumulada -
         deduccion_cuota_sindical_acumulada - deduccion_otros_descuentos_acumulada -
         total_deducciones_generales - total_deducciones_personales

        ' The scale lookup uses the net computed just above. Calling it earlier would use the
        ' previous run's value.
        EstablecerTramoTablaDeEscala()

        If remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 > 0 Then
            ' Progressive scale: the fixed amount of the bracket plus the percentage on the part
            ' above its lower edge. Example: MONTO 10000, EXCEDENTE 500000, 19 percent and a net
            ' of 600000 give 10000 + 100000 * 0.19 = 29000.
            impuesto_determinado = monto_escala90 +
            (remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 - excedente_escala90) * porcentaje_escala90_sin_con_horas_extras / 100
        Else
            impuesto_determinado = 0
        End If

        ' The tax already withheld this year is subtracted: by this employer, by other employers,
        ' and the adjustment recorded next year. A negative result means more was withheld than
        ' determined, and it passes through unchanged.
        retencion_antes_del_tope_porcentaje_maximo =
            impuesto_determinado -
            retenciones_ganancias_del_ejercicio - retenciones_ganancias_del_ejercicio_empleadores -
            ajuste_ganancias_siguiente_ejercicio
        If tipo_liquidacion = Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM.ANUAL Then
            ' Only ANUAL runs are capped, at a percentage of this month's gross. Example: a gross
            ' of 400000 at 35 percent caps the withholding at 140000. A negative balance is below
            ' any positive cap, so it is never limited here.
            If retencion_antes_del_tope_porcentaje_maximo <= (remuneracion_bruta_mes * porcentaje_maximo_retenible / 100) Then
                retencion_ganancias_del_mes = retencion_antes_del_tope_porcentaje_maximo
            Else
                retencion_ganancias_del_mes = (remuneracion_bruta_mes * porcentaje_maximo_retenible / 100)
            End If
        Else
            retencion_ganancias_del_mes = retencion_antes_del_tope_porcentaje_maximo
        End If

        RESULTADO_TRANSPORTE_LARGA_DISTANCIA = 0

        ' Every result is reset here because most of them are accumulated with + in the month loop
        ' below. Without this, a second call on the same instance would add to the first call's
        ' totals.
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

        ' The statement period starts on the later of the hire date and 1 January of the year.
        If BrimeLin.oLEGAJOS.SELECT_INGRESO(legajo) < DateSerial(anio, 1, 1) Then
            RESULTADO_FECHA_DESDE = DateSerial(anio, 1, 1)
        Else
            RESULTADO_FECHA_DESDE = BrimeLin.oLEGAJOS.SELECT_INGRESO(legajo)
        End If

        ' REMUNERACIONES_SAC runs always close the period on 31 December, whatever the leaving
        ' date.
        If tipo_liquidacion = Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM.REMUNERACIONES_SAC Then
            RESULTADO_FECHA_HASTA = DateSerial(anio, 12, 31)
        Else
            ' For a Date, Nothing is the default value, so this tests whether a leaving date is
            ' set. A leaving date after the year is capped at 31 December.
            If BrimeLin.oLEGAJOS.SELECT_EGRESO(legajo) <> Nothing Then
                If BrimeLin.oLEGAJOS.SELECT_EGRESO(legajo) <= DateSerial(anio, 12, 31) Then
                    RESULTADO_FECHA_HASTA = BrimeLin.oLEGAJOS.SELECT_EGRESO(legajo)
                Else
                    RESULTADO_FECHA_HASTA = DateSerial(anio, 12, 31)
                End If
            Else
                RESULTADO_FECHA_HASTA = DateSerial(anio, 12, 31)
            End If
        End If

        ' Counts calendar months inclusive. Example: a start in March and an end in December give
        ' 12 - 3 + 1 = 10.
        RESULTADO_MESES = RESULTADO_FECHA_HASTA.Month - RESULTADO_FECHA_DESDE.Month + 1
        RESULTADO_BENEFICIO = 1
        ' Medical expenses are reported as the year-to-date sum read in LeerDeduccionesGenerales,
        ' the same amount that was subtracted with no cap.
        RESULTADO_DEDUCCION_HONORARIOS_MEDICOS = gastos_medicos_anual

        ' A negative net is reported as 0, although the tax was already set to 0 for it.
        If remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 >= 0 Then
            RESULTADO_IMPUESTO_REMUNERACION_NETA = remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628
        Else
            RESULTADO_IMPUESTO_REMUNERACION_NETA = 0
        End If

        ' The full-net percentage is reported next to the percentage that actually computed the
        ' tax.
        RESULTADO_IMPUESTO_ALICUOTA_90 = porcentaje_escala90_con_horas_extras
        RESULTADO_IMPUESTO_ALICUOTA_SIN_HORAS = porcentaje_escala90_sin_con_horas_extras
        RESULTADO_IMPUESTO_DETERMINADO = impuesto_determinado
        ' Reports this employer's withholdings plus next year's adjustment. Other employers'
        ' withholdings are subtracted in the balance but not included here.
        RESULTADO_IMPUESTO_RETENIDO = retenciones_ganancias_del_ejercicio + ajuste_ganancias_siguiente_ejercicio
        RESULTADO_IMPUESTO_PAGOS_CUENTA = 0
        ' The balance is reported before the percentage cap, so for ANUAL runs it can exceed the
        ' value returned.
        RESULTADO_IMPUESTO_SALDO = retencion_antes_del_tope_porcentaje_maximo

        ' The results are year-to-date: the loop adds each monthly array over months 1 to mes.
        For T = 1 To mes
            ' Only the three base pay arrays go here. Overtime, SAC, mobility and teaching
            ' material each have their own result field.
            RESULTADO_REMUNERACION_BRUTA = RESULTADO_REMUNERACION_BRUTA + remuneracion_con_descuento(T) + remuneracion_sin_descuento_computable_sac(T) + remuneracion_sin_descuento_no_computable_sac(T)
            ' These are the prorated shares, not the amounts paid.
            RESULTADO_REMUNERACION_BRUTA_EVENTUAL = RESULTADO_REMUNERACION_BRUTA_EVENTUAL + remuneracion_con_descuento_prorrateo_no_habitual(T) + remuneracion_sin_descuento_prorrateo_no_habitual(T)
            RESULTADO_REMUNERACION_HORAS_EXTRAS = RESULTADO_REMUNERACION_HORAS_EXTRAS + horas_extras_dias_habiles(T)
            RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS = RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS + remuneracion_movilidad_viaticos(T)
            RESULTADO_REMUNERACION_MATERIAL_DIDACTICO = RESULTADO_REMUNERACION_MATERIAL_DIDACTICO + remuneracion_material_didactico(T)
            ' Non-working-day overtime is reported in full as exempt, although gross counted only
            ' half of it.
            RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO = RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO + horas_extras_dias_no_habiles(T)
            RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO = RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO + remuneracion_movilidad_viaticos_exento(T)
            RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO = RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO + remuneracion_material_didactico_exento(T)


            ' SAC for months 1 to 6 is reported as the first installment and later months as the
            ' second. Each goes to the taxed or the exempt field by the same averages and limits
            ' that decided whether it counted in gross. Runs that are not FINAL add the
            ' provisions.
            If T <= 6 Then
                ' This uses the same average and limit that decided whether first-half SAC joined
                ' gross. The amount therefore lands in the taxed field exactly when it was taxed.
                If remuneracion_promedio_primer_semestre > PRIMER_LIMITE_SUELDO_NETO1 Then
                    If tipo_liquidacion <> Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM.FINAL Then
                        RESULTADO_REMUNERACION_SAC_1RACUOTA = RESULTADO_REMUNERACION_SAC_1RACUOTA + remuneracion_sac_con_descuento(T) + remuneracion_sac_sin_descuento(T) + remuneracion_provision_sac_con_descuento(T) + remuneracion_provision_sac_sin_descuento(T)
                    Else
                        RESULTADO_REMUNERACION_SAC_1RACUOTA = RESULTADO_REMUNERACION_SAC_1RACUOTA + remuneracion_sac_con_descuento(T) + remuneracion_sac_sin_descuento(T)
                    End If
                Else
                    If tipo_liquidacion <> Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM.FINAL Then
                        RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO = RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO + remuneracion_sac_con_descuento(T) + remuneracion_sac_sin_descuento(T) + remuneracion_provision_sac_con_descuento(T) + remuneracion_provision_sac_sin_descuento(T)
                    Else
                        RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO = RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO + remuneracion_sac_con_descuento(T) + remuneracion_sac_sin_descuento(T)
                    End If

                End If
            Else

                If remuneracion_promedio_segundo_semestre > SEGUNDO_LIMITE_SUELDO_NETO1 Then
                    If tipo_liquidacion <> Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM.FINAL Then
                        RESULTADO_REMUNERACION_SAC_2DACUOTA = RESULTADO_REMUNERACION_SAC_2DACUOTA + remuneracion_sac_con_descuento(T) + remuneracion_sac_sin_descuento(T) + remuneracion_provision_sac_con_descuento(T) + remuneracion_provision_sac_sin_descuento(T)
                    Else
                        RESULTADO_REMUNERACION_SAC_2DACUOTA = RESULTADO_REMUNERACION_SAC_2DACUOTA + remuneracion_sac_con_descuento(T) + remuneracion_sac_sin_descuento(T)
                    End If
                Else

                    If tipo_liquidacion <> Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM.FINAL Then
                        RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO = RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO + remuneracion_sac_con_descuento(T) + remuneracion_sac_sin_descuento(T) + remuneracion_provision_sac_con_descuento(T) + remuneracion_provision_sac_sin_descuento(T)
                    Else
                        RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO = RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO + remuneracion_sac_con_descuento(T) + remuneracion_sac_sin_descuento(T)
                    End If
                End If

            End If

            ' Contribution results add the habitual amounts and the prorated non-habitual shares.
            ' The unspread non-habitual amounts themselves are not reported.
            RESULTADO_DEDUCCION_JUBILACION = RESULTADO_DEDUCCION_JUBILACION + ju(T) + ju_prorrateo_no_habitual(T)
            RESULTADO_DEDUCCION_OBRA_SOCIAL = RESULTADO_DEDUCCION_OBRA_SOCIAL + os(T) + os_prorrateo_no_habitual(T)
            RESULTADO_DEDUCCION_CUOTA_SINDICAL = RESULTADO_DEDUCCION_CUOTA_SINDICAL + gr(T) + gr_prorrateo_no_habitual(T)
            RESULTADO_DEDUCCION_OTROS_DESCUENTOS = RESULTADO_DEDUCCION_OTROS_DESCUENTOS + otros_descuentos(T)

            RESULTADO_REMUNERACION_EMPLEADORES_BRUTA = RESULTADO_REMUNERACION_EMPLEADORES_BRUTA + remuneracion_con_descuento_empleadores(T) + remuneracion_sin_descuento_empleadores(T)
            RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL = RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL + remuneracion_con_descuento_prorrateo_no_habitual_empleadores(T) + remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(T)

            RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES = RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES + horas_extras_dias_habiles_empleadores(T)
            RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES = RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES + remuneracion_movilidad_viaticos_empleadores(T)
            RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES = RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES + remuneracion_material_didactico_empleadores(T)

            RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES = RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES + horas_extras_dias_no_habiles_empleadores(T)
            RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES = RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES + remuneracion_movilidad_viaticos_exento_empleadores(T)
            RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES = RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES + remuneracion_material_didactico_exento_empleadores(T)

            RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES = RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES + ju_empleadores(T) + ju_prorrateo_no_habitual_empleadores(T)
            RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES = RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES + os_empleadores(T) + os_prorrateo_no_habitual_empleadores(T)
            RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES = RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES + gr_empleadores(T) + gr_prorrateo_no_habitual_empleadores(T)
            RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES = RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES + otros_descuentos_empleadores(T)
            ' General-deduction results are uncapped monthly sums. Example: burial expenses of
            ' 50000 against a cap of 30000 report 50000, while only 30000 was deducted.
            RESULTADO_DEDUCCION_GASTOS_SEPELIO = RESULTADO_DEDUCCION_GASTOS_SEPELIO + gastossepeliomes(T)
            RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS = RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS + gastosamortizacionrodados(T)
            RESULTADO_DEDUCCION_DONACIONES_FISCO = RESULTADO_DEDUCCION_DONACIONES_FISCO + donacionesfisco(T)
            RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS = RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS + intereseshipotecariosmes(T)
            RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL = RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL + aportescapitalsocial(T)
            RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION = RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION + aportescajaprevision(T)
            RESULTADO_DEDUCCION_ALQUILER_VIVIENDA = RESULTADO_DEDUCCION_ALQUILER_VIVIENDA + gastosalquilervivienda(T)
            RESULTADO_DEDUCCION_PERSONAL_DOMESTICO = RESULTADO_DEDUCCION_PERSONAL_DOMESTICO + personaldomestico(T)
            RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR = RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR + gastosviaticos(T)
            RESULTADO_DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO = RESULTADO_DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO + gastosindumentariatrabajo(T)

            ' Medical quotas are reported before the 5 percent cap.
            RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES = RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES + cuotasmedicoasistenciales(T)

        Next

        ' Reports the contracted life-insurance amount before the cap, while the calculation used
        ' the capped amount.
        RESULTADO_DEDUCCION_SEGURO_VIDA = seguro_vida_contratado_anual
        RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO = plan_retiro_privado_anual
        RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION = cuota_partes_fondos_inversion_anual

        RESULTADO_DEDUCCION_GNI = deduccion_minimo
        RESULTADO_DEDUCCION_ESPECIAL = deduccion_especial
        ' Increases accumulated in earlier months plus the one computed for this month.
        RESULTADO_DEDUCCION_ESPECIAL_UNO_LEY20628 = deduccion_especial_incrementada_uno_ley_20628_acumulada + incremento_deduccion_incremento_especial_uno_ley20628
        RESULTADO_DEDUCCION_ESPECIAL_DOS_LEY20628 = deduccion_especial_incrementada_dos_ley_20628_acumulada + incremento_deduccion_incremento_especial_dos_ley20628

        ' Family deductions are reported as year-to-date totals, not as the monthly shares used
        ' for the single-month net.
        RESULTADO_DEDUCCION_HIJOS = deduccion_hijos
        RESULTADO_DEDUCCION_CONYUGE = deduccion_conyuge
        RESULTADO_DEDUCCION_FAMILIARES = deduccion_familiar

        ' Sum of the taxed pay results from both employer sources. Non-working-day overtime and
        ' exempt SAC belong to the exempt total instead.
        RESULTADO_TOTAL_REMUNERACION_GRAVADA = RESULTADO_REMUNERACION_BRUTA + RESULTADO_REMUNERACION_BRUTA_EVENTUAL + RESULTADO_REMUNERACION_SAC_1RACUOTA +
        RESULTADO_REMUNERACION_SAC_2DACUOTA + RESULTADO_REMUNERACION_HORAS_EXTRAS + RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS +
        RESULTADO_REMUNERACION_MATERIAL_DIDACTICO + RESULTADO_REMUNERACION_EMPLEADORES_BRUTA + RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL +
        RESULTADO_REMUNERACION_EMPLEADORES_SAC_1RACUOTA + RESULTADO_REMUNERACION_EMPLEADORES_SAC_2DACUOTA + RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES +
        RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES + RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES

        RESULTADO_TOTAL_REMUNERACION_EXENTA = RESULTADO_REMUNERACION_EXENTO + RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO +
        RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO + RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO + RESULTADO_REMUNERACION_EXENTO_EMPLEADORES +
        RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES + RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES +
        RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES + RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO + RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO

        ' Sums the reported deductions. Several of them are uncapped, and viáticos paid by the
        ' employer are not subtracted for the tax, so this total can differ from what the tax
        ' calculation deducted.
        RESULTADO_TOTAL_DEDUCCION_GENERAL = RESULTADO_DEDUCCION_JUBILACION + RESULTADO_DEDUCCION_OBRA_SOCIAL + RESULTADO_DEDUCCION_CUOTA_SINDICAL + RESULTADO_DEDUCCION_OTROS_DESCUENTOS + RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES +
        RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES + RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES + RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES + RESULTADO_DEDUCCION_SEGURO_VIDA +
        RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO + RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION + RESULTADO_DEDUCCION_GASTOS_SEPELIO +
        RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS + RESULTADO_DEDUCCION_DONACIONES_FISCO + RESULTADO_DEDUCCION_HONORARIOS_MEDICOS +
        RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS + RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL + RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION +
        RESULTADO_DEDUCCION_ALQUILER_VIVIENDA + RESULTADO_DEDUCCION_PERSONAL_DOMESTICO + RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR +
        RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES

        ' Personal deductions as reported: minimum, special, both increases including this
        ' month's, spouse, children and family.
        RESULTADO_TOTAL_DEDUCCION_PERSONAL = RESULTADO_DEDUCCION_GNI + RESULTADO_DEDUCCION_ESPECIAL + RESULTADO_DEDUCCION_ESPECIAL_UNO_LEY20628 +
        RESULTADO_DEDUCCION_ESPECIAL_DOS_LEY20628 + RESULTADO_DEDUCCION_ESPECIFICA + RESULTADO_DEDUCCION_FAMILIARES + RESULTADO_DEDUCCION_CONYUGE +
        RESULTADO_DEDUCCION_HIJOS

        ' This month's increases alone. The two monthly increment functions read these fields back
        ' from their nested runs.
        RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628 = incremento_deduccion_incremento_especial_uno_ley20628
        RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628 = incremento_deduccion_incremento_especial_dos_ley20628

        ' Returns the withholding after the ANUAL cap. RESULTADO_IMPUESTO_SALDO keeps the uncapped
        ' balance.
        Return (retencion_ganancias_del_mes)

    End Function

    ''' <summary>
    ''' Builds a new ClassGanancias and runs its Calcular as an ANUAL run, with the flag off and the
    ''' given items. It then returns that object's RESULTADO_IMPUESTO_DETERMINADO rather than the
    ''' withholding the call returns.
    ''' </summary>
    Public Function Impuesto(ByVal legajo As Int64, ByVal anio As Int16, ByVal mes As Int16,
                    ByVal tipo_liquidacion As Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM,
                    ByVal oCONCEPTOS As Collection) As Decimal
        'ESTA FUNCION CALCULA EL TOTAL DE IMPUESTO DEFINITIVO AL FINAL DE AÑO
        'POR LO TANTO SE USA SOLO PARA ARMAR LIQUIDACIONES_DDJJ_F649
        Dim objGanancia As New LansaLin.ClassGanancias
        Dim retencion_ganancias_del_mes As Decimal
        retencion_ganancias_del_mes = objGanancia.Calcular(legajo, anio, mes, Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM.ANUAL, oCONCEPTOS, False)
        ' The determined tax is read from the object's public field after Calcular returns.
        Dim impuesto_determinado_anual As Decimal = objGanancia.RESULTADO_IMPUESTO_DETERMINADO
        objGanancia = Nothing
        Return (impuesto_determinado_anual)
    End Function

    ''' <summary>
    ''' Runs ClassGananciasANTES.Calcular for one month with no in-memory items and the flag that
    ''' skips general deductions and withholdings, then returns the increase computed by that object.
    ''' </summary>
    Public Function IncrementoDeduccionEspecialUnoMensualLey20628(ByVal legajo As Int64, ByVal anio As Int16, ByVal mes As Int16) As Decimal
        Dim incremento_deduccion_especial_uno_ley20628 As Decimal
        Dim objGanancia As New LansaLin.ClassGananciasANTES
        Dim retencion_ganancias_del_mes As Decimal
        ' The nested object is new, so its scalar fields start at zero, and with the flag set its
        ' general deductions and withholdings stay zero. The increase does not depend on them: it
        ' is computed from the monthly base and the personal-deduction shares.
        retencion_ganancias_del_mes = objGanancia.Calcular(legajo, anio, mes, Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM.ANUAL, Nothing, True)
        incremento_deduccion_especial_uno_ley20628 = objGanancia.RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628
        objGanancia = Nothing
        Return (incremento_deduccion_especial_uno_ley20628)
    End Function
    ''' <summary>
    ''' Runs the same kind of nested calculation as the function above and returns increase two.
    ''' Calling both functions for one month runs two complete calculations.
    ''' </summary>
    Public Function IncrementoDeduccionEspecialDosMensualLey20628(ByVal legajo As Int64, ByVal anio As Int16, ByVal mes As Int16) As Decimal
        Dim incremento_deduccion_especial_dos_ley20628 As Decimal
        Dim objGanancia As New LansaLin.ClassGananciasANTES
        Dim retencion_ganancias_del_mes As Decimal
        retencion_ganancias_del_mes = objGanancia.Calcular(legajo, anio, mes, Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM.ANUAL, Nothing, True)
        incremento_deduccion_especial_dos_ley20628 = objGanancia.RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628
        objGanancia = Nothing
        Return (incremento_deduccion_especial_dos_ley20628)
    End Function

    ''' <summary>
    ''' Income limits compared with &lt;=, so an amount equal to a limit falls in the lower band.
    ''' The first pair applies up to the first half of the year, the second pair after it.
    ''' </summary>
    Private Const PRIMER_LIMITE_SUELDO_NETO1 As Decimal = 225937
    ''' <summary>
    ''' Upper first-half limit. A reference gross above PRIMER_LIMITE_SUELDO_NETO1 and up to this
    ''' value gets increase two from the RG_5076 table object; above it there is no increase.
    ''' </summary>
    Private Const PRIMER_LIMITE_SUELDO_NETO2 As Decimal = 260580
    ''' <summary>
    ''' Lower second-half limit. It also decides, against the average of months 6 to mes, whether
    ''' second-half SAC joins gross.
    ''' </summary>
    Private Const SEGUNDO_LIMITE_SUELDO_NETO1 As Decimal = 280792
    ''' <summary>
    ''' Upper second-half limit. Above it, months 6 to 12 get no increase.
    ''' </summary>
    Private Const SEGUNDO_LIMITE_SUELDO_NETO2 As Decimal = 324182

End Class
