' Computes an employee's income-tax withholding for one month of a year and publishes the detailed
' yearly figures in the public RESULTADO_ fields. Calcular drives everything. It stores the
' employee, year, month and settlement type in fields and zeroes the per-month arrays. It then
' calls private loaders that fill those arrays and several scalar fields from SQL Server tables:
' payslip concepts, other employers' figures, family and general deductions, caps, earlier
' withholdings and the bracket table. From these it builds year-to-date income and contributions,
' subtracts general and personal deductions, finds the bracket, applies the monthly cap and
' returns the amount to withhold. Impuesto and IncrementoDeduccionEspecialUnoMensualLey20628_2021
' run Calcular on a new instance, so that fields left by an earlier call do not leak into their
' result.
Imports Melrilia_Tipos_SM.mTipos
Imports BrimeLin
Imports BrareTor

''' <summary>
''' One instance holds the state of a calculation. Calcular zeroes only the monthly arrays, the
''' accumulating locals and the RESULTADO_ fields. Scalars such as deduccion_hijos,
''' deduccion_conyuge, deduccion_familiar, monto_escala90 and excedente_escala90 keep what an
''' earlier call left. Results are therefore independent only when each calculation runs on a new
''' instance, as the two helper functions at the end of the class do.
''' </summary>
Public Class ClassGanancias2021

    ''' <summary>
    ''' These four fields are the key of one calculation and are copied from Calcular's parameters
    ''' before any loader runs. Every query filters by legajo and anio, and most loops run from
    ''' month 1 to mes. mes must therefore be 1 to 12: it also indexes the 0..12 arrays and is a
    ''' divisor of the monthly minimum and special deduction.
    ''' </summary>
    Dim anio As Short
    Dim mes As Short
    Dim legajo As Long
    Dim tipo_liquidacion As TiposLiquidacionGananciasENUM
    ''' <summary>
    ''' LeerDatosRecibos only tests this for Nothing. Passing Nothing, as
    ''' IncrementoDeduccionEspecialUnoMensualLey20628_2021 does, skips the in-memory concepts so
    ''' that only the database rows are read.
    ''' </summary>
    Dim _CONCEPTOS As Collection
    ''' <summary>
    ''' Each monthly array is declared with upper bound 12, which gives indexes 0 to 12. The code
    ''' only uses 1 to 12, so index m is month m of anio. Calcular zeroes indexes 1 to 12 on every
    ''' call and the loaders only add to them. A value is therefore the net of all concepts of that
    ''' month, with REINTEGRO_DESCUENTO amounts subtracted.
    ''' </summary>
    Dim remuneracion_con_descuento(12) As Decimal                              ' Los importes fijos o variables (siempre que no sean SAC)
    ' que están sujetos a deducción
    Dim remuneracion_sin_descuento_computable_sac(12) As Decimal                ' Los importes fijos o variables sin deducción que computan para SAC
    ''' <summary>
    ''' Only REMUNERATIVO_NO_DESCONTABLE concepts of the taxed category land in this array or in the
    ''' computable one, and the SAC flag of the concept picks which. Only the computable array, plus
    ''' other employers' pay without contributions, feeds the SAC provision in Calcular.
    ''' </summary>
    Dim remuneracion_sin_descuento_no_computable_sac(12) As Decimal             ' Los importes fijos o variables sin deducción que no computan para SAC
    ''' <summary>
    ''' Working-day overtime counts in full in every gross figure. Its year-to-date sum, including
    ''' other employers' overtime, is copied into horas_extras_dias_habiles_acumuladas and removed
    ''' from the amount used to pick the bracket whose row gives the tax.
    ''' </summary>
    Dim horas_extras_dias_habiles(12) As Decimal
    ''' <summary>
    ''' Non-working-day overtime enters every gross and accumulated figure at half its amount: 30000
    ''' adds 15000. The full amount is reported only as RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO.
    ''' </summary>
    Dim horas_extras_dias_no_habiles(12) As Decimal                             'Horas extras se suma/resta (100% / 2)
    ''' <summary>
    ''' Travel and teaching-material amounts, taxed or exempt, are only collected and summed into
    ''' the RESULTADO_ fields. Calcular does not add them to the accumulated remuneration on which
    ''' the tax is computed.
    ''' </summary>
    Dim remuneracion_movilidad_viaticos(12) As Decimal
    Dim remuneracion_material_didactico(12) As Decimal
    Dim remuneracion_material_didactico_exento(12) As Decimal
    Dim remuneracion_movilidad_viaticos_exento(12) As Decimal
    ''' <summary>
    ''' The provision arrays are never read from the database; Calcular sets them to one twelfth of
    ''' a month's pay. When mes is below 6 this covers months 1 to mes. When mes is 6 to 11 it
    ''' covers months 7 to mes. When mes is 12 they stay 0 and only actual SAC is used.
    ''' </summary>
    Dim remuneracion_provision_sac_con_descuento(12) As Decimal
    Dim remuneracion_provision_sac_sin_descuento(12) As Decimal
    ''' <summary>
    ''' Actual SAC comes from concepts of category SAC_CON_DESCUENTO or SAC_SIN_DESCUENTO. Calcular
    ''' adds it to the accumulated remuneration only in the branches that use actual SAC. Even
    ''' there, it is added only when the semester average exceeds 150000 for months 1 to 6, or
    ''' 175000 for months 7 to 12.
    ''' </summary>
    Dim remuneracion_sac_con_descuento(12) As Decimal
    Dim remuneracion_sac_sin_descuento(12) As Decimal
    ''' <summary>
    ''' Non-habitual amounts stay here as paid and are never taxed directly. Calcular uses instead
    ''' the _prorrateo_ arrays that CalcularProrrateosConceptosNoHabituales builds from them.
    ''' </summary>
    Dim remuneracion_con_descuento_no_habitual(12) As Decimal                   ' Los importes no habituales que tienen deducción
    Dim remuneracion_sin_descuento_no_habitual(12) As Decimal                   ' Los importes no habituales que no tienen deducción
    ''' <summary>
    ''' Month m of a prorrateo array holds the share that falls on month m of each non-habitual
    ''' amount paid in months 1 to m.
    ''' </summary>
    Dim remuneracion_con_descuento_prorrateo_no_habitual(12) As Decimal         ' Los importes no habituales que tienen deducción
    Dim remuneracion_sin_descuento_prorrateo_no_habitual(12) As Decimal         ' Los importes no habituales que no tienen deducción

    'Empleadores
    Dim remuneracion_con_descuento_empleadores(12) As Decimal
    Dim remuneracion_sin_descuento_empleadores(12) As Decimal
    Dim horas_extras_dias_habiles_empleadores(12) As Decimal
    Dim horas_extras_dias_no_habiles_empleadores(12) As Decimal
    Dim remuneracion_movilidad_viaticos_empleadores(12) As Decimal
    Dim remuneracion_material_didactico_empleadores(12) As Decimal
    Dim remuneracion_movilidad_viaticos_exento_empleadores(12) As Decimal
    Dim remuneracion_material_didactico_exento_empleadores(12) As Decimal
    ''' <summary>
    ''' Other employers' SAC is added to the month's SAC with contributions only in the branches of
    ''' Calcular that use actual SAC. In months where a provision replaces the SAC, this amount is
    ''' not counted.
    ''' </summary>
    Dim remuneracion_sac_mes_empleadores(12) As Decimal
    Dim remuneracion_con_descuento_no_habitual_empleadores(12) As Decimal      ' Los importes no habituales que tienen deducción
    Dim remuneracion_sin_descuento_no_habitual_empleadores(12) As Decimal      ' Los importes no habituales que no tienen deducción
    Dim remuneracion_con_descuento_prorrateo_no_habitual_empleadores(12) As Decimal   ' Los importes no habituales que tienen deducción
    Dim remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(12) As Decimal   ' Los importes no habituales que no tienen deducción

    ''' <summary>
    ''' ju is the month's pension contribution as read. In actual-SAC branches Calcular splits it
    ''' into ju_sueldo and ju_sac in proportion to pay and SAC. In provision branches it keeps all
    ''' of it in ju_sueldo and estimates ju_provision_sac. Concepts flagged PRORRATEAR_GANANCIAS go
    ''' to ju_no_habitual instead, and os and gr follow the same rule.
    ''' </summary>
    Dim ju(12) As Decimal                                                       ' Importe retenido al empleado por jubilación, pensión o retiro
    Dim ju_sueldo(12) As Decimal                                                ' Importe sin incluir el SAC
    Dim ju_sac(12) As Decimal                                                   ' Importe del SAC
    ''' <summary>
    ''' This is the part of a provision month's contribution attributed to the SAC provision. It is
    ''' the provision times the month's contribution rate, and it counts only when the semester
    ''' average exceeds its threshold.
    ''' </summary>
    Dim ju_provision_sac(12) As Decimal
    Dim os(12) As Decimal                                                       ' Importe retenido al empleado por aporte a la Obra Social
    Dim gr(12) As Decimal                                                       ' Importe retenido al empleado por aporte a la Cuota Sindical
    ''' <summary>
    ''' Every OTROS_DESCUENTOS concept adds its amount whatever its TIPO, so REINTEGRO_DESCUENTO
    ''' does not subtract here, unlike in the remuneration arrays.
    ''' </summary>
    Dim otros_descuentos(12) As Decimal
    Dim ju_no_habitual(12) As Decimal                                           ' Importe retenido al empleado por jubilación, pensión o retiro (conceptos no habituales)
    Dim os_no_habitual(12) As Decimal                                           ' Importe retenido al empleado por aporte a la Obra Social (conceptos no habituales)
    Dim gr_no_habitual(12) As Decimal                                           ' Importe retenido al empleado por aporte a la Cuota Sindical (conceptos no habituales)
    ''' <summary>
    ''' The prorrateo contribution arrays are built with the same split as the remuneration ones, so
    ''' a spread bonus and its contributions fall on the same months.
    ''' </summary>
    Dim ju_prorrateo_no_habitual(12) As Decimal                                 ' Importe retenido al empleado por jubilación, pensión o retiro (prorrateo conceptos no habituales)
    Dim os_prorrateo_no_habitual(12) As Decimal                                 ' Importe retenido al empleado por aporte a la Obra Social (prorrateo conceptos no habituales)
    Dim gr_prorrateo_no_habitual(12) As Decimal                                 ' Importe retenido al empleado por aporte a la Cuota Sindical (prorrateo conceptos no habituales)
    Dim ju_empleadores(12) As Decimal                                           ' Importe retenido al empleado por jubilación, pensión o retiro
    Dim os_empleadores(12) As Decimal                                           ' Importe retenido al empleado por aporte a la Obra Social
    Dim gr_empleadores(12) As Decimal                                           ' Importe retenido al empleado por aporte a la Cuota Sindical
    Dim otros_descuentos_empleadores(12) As Decimal
    Dim ju_no_habitual_empleadores(12) As Decimal                               ' Importe retenido al empleado por jubilación, pensión o retiro (conceptos no habituales)
    Dim os_no_habitual_empleadores(12) As Decimal                               ' Importe retenido al empleado por aporte a la Obra Social (conceptos no habituales)
    Dim gr_no_habitual_empleadores(12) As Decimal                               ' Importe retenido al empleado por aporte a la Cuota Sindical (conceptos no habituales)
    Dim ju_prorrateo_no_habitual_empleadores(12) As Decimal                     ' Importe retenido al empleado por jubilación, pensión o retiro (prorrateo conceptos no habituales)
    Dim os_prorrateo_no_habitual_empleadores(12) As Decimal                     ' Importe retenido al empleado por aporte a la Obra Social (prorrateo conceptos no habituales)
    Dim gr_prorrateo_no_habitual_empleadores(12) As Decimal                     ' Importe retenido al empleado por aporte a la Cuota Sindical (prorrateo conceptos no habituales)

    ' F. 572 Web
    Dim cuotasmedicoasistenciales(12) As Decimal
    Dim donacionesfisco(12) As Decimal
    Dim personaldomestico(12) As Decimal
    Dim intereseshipotecariosmes(12) As Decimal
    Dim gastossepeliomes(12) As Decimal
    Dim gastosamortizacionrodados(12) As Decimal
    Dim aportescapitalsocial(12) As Decimal
    Dim aportescajaprevision(12) As Decimal
    Dim gastosalquilervivienda(12) As Decimal
    Dim gastosviaticos(12) As Decimal
    Dim gastosindumentariatrabajo(12) As Decimal
    Dim incrementoDeduccionEspecial(12) As Decimal
    ''' <summary>
    ''' These four are year-to-date totals read with one query each (PERIODO up to mes), not monthly
    ''' values. Calcular does not zero them. With the optimisation flag they keep the value of an
    ''' earlier call on the same instance, which is 0 on a new one.
    ''' </summary>
    Dim gastos_medicos_anual As Decimal
    Dim seguro_vida_contratado_anual As Decimal = 0
    Dim cuota_partes_fondos_inversion_anual As Decimal = 0
    Dim plan_retiro_privado_anual As Decimal = 0
    'Deducciones Generales'
    Dim tope_monto_seguro_vida As Decimal
    Dim tope_monto_gastos_sepelio As Decimal
    Dim tope_monto_itereses_hipotecarios As Decimal
    Dim tope_monto_personal_domestico As Decimal

    ' Deducciones Personales
    Dim mes_deducciones As Integer
    ''' <summary>
    ''' The minimum and special deduction enter personal deductions whole, as the table value for
    ''' mes_deducciones. They are assigned only when that row exists; otherwise they keep their
    ''' earlier value.
    ''' </summary>
    Dim deduccion_minimo As Decimal
    Dim deduccion_especial As Decimal
    ''' <summary>
    ''' The child, spouse and family totals accumulate over every qualifying row of
    ''' LeerDeduccionesPersonales and are not reset by Calcular.
    ''' </summary>
    Dim deduccion_hijos As Decimal
    Dim deduccion_conyuge As Decimal
    Dim deduccion_familiar As Decimal
    ''' <summary>
    ''' These monthly shares are subtracted from one month's net in Calcular to size the Ley 20628
    ''' increment. The minimum and special share is the total divided by mes. Each family share is
    ''' the running total divided by the month span of the last qualifying row of its kind.
    ''' </summary>
    Dim deduccion_minimo_prorrateo_mensual As Decimal
    Dim deduccion_especial_prorrateo_mensual As Decimal
    Dim deduccion_hijos_prorrateo_mensual As Decimal
    Dim deduccion_conyuge_prorrateo_mensual As Decimal
    Dim deduccion_familiar_prorrateo_mensuala As Decimal

    ' Otras retenciones de ganancias
    Dim retenciones_ganancias_del_ejercicio As Decimal
    Dim retenciones_ganancias_del_ejercicio_empleadores As Decimal
    Dim ajuste_ganancias_siguiente_ejercicio As Decimal
    ''' <summary>
    ''' These are the sums of the increments stored for earlier months of the year. They are added
    ''' to personal deductions next to the current month's increments, so each month only adds its
    ''' own.
    ''' </summary>
    Dim deduccion_especial_incrementada_uno_ley_20628_acumulada As Decimal
    Dim deduccion_especial_incrementada_dos_ley_20628_acumulada As Decimal
    ''' <summary>
    ''' This is the percentage of the bracket row with the open-ended upper limit. It caps a normal
    ''' payslip's withholding to that share of the month's gross.
    ''' </summary>
    Dim porcentaje_maximo_retenible As Decimal
    ''' <summary>
    ''' Calcular sets this before calling EstablecerTramoTablaDeEscala, which subtracts it when
    ''' choosing the bracket used for the tax.
    ''' </summary>
    Dim horas_extras_dias_habiles_acumuladas As Decimal

    ' Escala 90
    Dim remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 As Decimal
    ''' <summary>
    ''' This is the bracket percentage for the full net. It is only reported, as
    ''' RESULTADO_IMPUESTO_ALICUOTA_90.
    ''' </summary>
    Dim porcentaje_escala90_con_horas_extras As Decimal
    ''' <summary>
    ''' These values come from the bracket chosen for the net minus working-day overtime. They feed
    ''' the tax formula in Calcular, which applies them to the full net.
    ''' </summary>
    Dim porcentaje_escala90_sin_con_horas_extras As Decimal
    Dim monto_escala90 As Decimal
    Dim excedente_escala90 As Decimal

    'Resultados de cálculo de impuesto
    Dim impuesto_determinado As Decimal
    Dim retencion_antes_del_tope_porcentaje_maximo As Decimal
    Dim retencion_ganancias_del_mes As Decimal

    ' Resultados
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
    ''' Fills the monthly remuneration, contribution and increment arrays from two sources. The
    ''' first is the in-memory concepts of the payslip being settled, added to month mes. The second
    ''' is the stored payslip concepts of months 1 to mes. Each item is routed by its income-tax
    ''' category and then by its TIPO. The method only adds, so it relies on Calcular having zeroed
    ''' the arrays first.
    ''' </summary>
    Private Sub LeerDatosRecibos()
        Dim conceptoliq As ClassConceptoLiquidacion

        ' Llenar los conceptos que ya se abrieron y están en la coleccion

        If MES_ACTIVADO <= mes Then
            If Not _CONCEPTOS Is Nothing Then
                For Each conceptoliq In M_CONCEPTOS.ColeccionConceptosLiquidacion
                    ' Discriminar por tipo para ganancias
                    Select Case conceptoliq.tipo_ganancias
                        ' For taxed remuneration, NO_REMUNERATIVO and REMUNERATIVO add and
                        ' REINTEGRO_DESCUENTO subtracts: REMUNERATIVO 100000 plus a
                        ' REINTEGRO_DESCUENTO of 5000 leaves 95000. REMUNERATIVO_NO_DESCONTABLE
                        ' goes to the without-contributions arrays, split by computa_SAC.
                        Case TiposConceptoGananciaENUM.REMUNERACIÓN_GRAVADA
                            Select Case conceptoliq.tipo
                                Case TiposConceptoENUM.NO_REMUNERATIVO
                                    remuneracion_con_descuento(mes) = remuneracion_con_descuento(mes) + conceptoliq.ValorMonto
                                Case TiposConceptoENUM.REINTEGRO_DESCUENTO
                                    remuneracion_con_descuento(mes) = remuneracion_con_descuento(mes) - conceptoliq.ValorMonto
                                Case TiposConceptoENUM.REMUNERATIVO
                                    remuneracion_con_descuento(mes) = remuneracion_con_descuento(mes) + conceptoliq.ValorMonto
                                Case TiposConceptoENUM.REMUNERATIVO_NO_DESCONTABLE
                                    If conceptoliq.computa_SAC Then
                                        remuneracion_sin_descuento_computable_sac(mes) = remuneracion_sin_descuento_computable_sac(mes) + conceptoliq.ValorMonto
                                    Else
                                        remuneracion_sin_descuento_no_computable_sac(mes) = remuneracion_sin_descuento_no_computable_sac(mes) + conceptoliq.ValorMonto
                                    End If
                            End Select

                        ' Non-habitual concepts follow the same signs. REMUNERATIVO_NO_DESCONTABLE
                        ' goes to a single non-habitual array without a SAC split, and both arrays
                        ' are later spread over the rest of the year.
                        Case TiposConceptoGananciaENUM.REMUNERACIÓN_NO_HABITUAL
                            Select Case conceptoliq.tipo
                                Case TiposConceptoENUM.NO_REMUNERATIVO
                                    remuneracion_con_descuento_no_habitual(mes) = remuneracion_con_descuento_no_habitual(mes) + conceptoliq.ValorMonto
                                Case TiposConceptoENUM.REINTEGRO_DESCUENTO
                                    remuneracion_con_descuento_no_habitual(mes) = remuneracion_con_descuento_no_habitual(mes) - conceptoliq.ValorMonto
                                Case TiposConceptoENUM.REMUNERATIVO
                                    remuneracion_con_descuento_no_habitual(mes) = remuneracion_con_descuento_no_habitual(mes) + conceptoliq.ValorMonto
                                Case TiposConceptoENUM.REMUNERATIVO_NO_DESCONTABLE
                                    remuneracion_sin_descuento_no_habitual(mes) = remuneracion_sin_descuento_no_habitual(mes) + conceptoliq.ValorMonto
                            End Select
                        ' For each single-line category, any TIPO other than REINTEGRO_DESCUENTO
                        ' adds the amount and REINTEGRO_DESCUENTO subtracts it.
                        Case TiposConceptoGananciaENUM.HORAS_EXTRAS_DIAS_HABILES
                            If conceptoliq.tipo <> TiposConceptoENUM.REINTEGRO_DESCUENTO Then horas_extras_dias_habiles(mes) = horas_extras_dias_habiles(mes) + conceptoliq.ValorMonto Else horas_extras_dias_habiles(mes) = horas_extras_dias_habiles(mes) - conceptoliq.ValorMonto
                        Case TiposConceptoGananciaENUM.HORAS_EXTRAS_DIAS_NO_HABILES
                            If conceptoliq.tipo <> TiposConceptoENUM.REINTEGRO_DESCUENTO Then horas_extras_dias_no_habiles(mes) = horas_extras_dias_no_habiles(mes) + conceptoliq.ValorMonto Else horas_extras_dias_no_habiles(mes) = horas_extras_dias_no_habiles(mes) - conceptoliq.ValorMonto
                        Case TiposConceptoGananciaENUM.REMUNERACIÓN_MOVILIDAD_VIATICOS
                            If conceptoliq.tipo <> TiposConceptoENUM.REINTEGRO_DESCUENTO Then remuneracion_movilidad_viaticos(mes) = remuneracion_movilidad_viaticos(mes) + conceptoliq.ValorMonto Else remuneracion_movilidad_viaticos(mes) = remuneracion_movilidad_viaticos(mes) - conceptoliq.ValorMonto
                        Case TiposConceptoGananciaENUM.REMUNERACIÓN_MOVILIDAD_VIATICOS_EXENTO
                            If conceptoliq.tipo <> TiposConceptoENUM.REINTEGRO_DESCUENTO Then remuneracion_movilidad_viaticos_exento(mes) = remuneracion_movilidad_viaticos_exento(mes) + conceptoliq.ValorMonto Else remuneracion_movilidad_viaticos_exento(mes) = remuneracion_movilidad_viaticos_exento(mes) - conceptoliq.ValorMonto
                        Case TiposConceptoGananciaENUM.REMUNERACIÓN_MATERIAL_DIDACTICO
                            If conceptoliq.tipo <> TiposConceptoENUM.REINTEGRO_DESCUENTO Then remuneracion_material_didactico(mes) = remuneracion_material_didactico(mes) + conceptoliq.ValorMonto Else remuneracion_material_didactico(mes) = remuneracion_material_didactico(mes) - conceptoliq.ValorMonto
                        Case TiposConceptoGananciaENUM.REMUNERACIÓN_MATERIAL_DIDACTICO_EXENTO
                            If conceptoliq.tipo <> TiposConceptoENUM.REINTEGRO_DESCUENTO Then remuneracion_material_didactico_exento(mes) = remuneracion_material_didactico_exento(mes) + conceptoliq.ValorMonto Else remuneracion_material_didactico_exento(mes) = remuneracion_material_didactico_exento(mes) - conceptoliq.ValorMonto
                        Case TiposConceptoGananciaENUM.SAC_CON_DESCUENTO
                            If conceptoliq.tipo <> TiposConceptoENUM.REINTEGRO_DESCUENTO Then remuneracion_sac_con_descuento(mes) = remuneracion_sac_con_descuento(mes) + conceptoliq.ValorMonto Else remuneracion_sac_con_descuento(mes) = remuneracion_sac_con_descuento(mes) - conceptoliq.ValorMonto
                        Case TiposConceptoGananciaENUM.SAC_SIN_DESCUENTO
                            If conceptoliq.tipo <> TiposConceptoENUM.REINTEGRO_DESCUENTO Then remuneracion_sac_sin_descuento(mes) = remuneracion_sac_sin_descuento(mes) + conceptoliq.ValorMonto Else remuneracion_sac_sin_descuento(mes) = remuneracion_sac_sin_descuento(mes) - conceptoliq.ValorMonto
                        ' Contribution concepts always add, whatever their TIPO.
                        ' prorratear_ganancias sends them to the _no_habitual arrays, which
                        ' CalcularProrrateosConceptosNoHabituales then spreads like non-habitual
                        ' pay.
                        Case TiposConceptoGananciaENUM.REMUNERACIÓN_JUBILACIÓN
                            If Not conceptoliq.prorratear_ganancias Then ju(mes) = ju(mes) + conceptoliq.ValorMonto Else ju_no_habitual(mes) = ju_no_habitual(mes) + conceptoliq.ValorMonto
                        Case TiposConceptoGananciaENUM.REMUNERACIÓN_OBRA_SOCIAL
                            If Not conceptoliq.prorratear_ganancias Then os(mes) = os(mes) + conceptoliq.ValorMonto Else os_no_habitual(mes) = os_no_habitual(mes) + conceptoliq.ValorMonto
                        Case TiposConceptoGananciaENUM.REMUNERACIÓN_CUOTA_SINDICAL
                            If Not conceptoliq.prorratear_ganancias Then gr(mes) = gr(mes) + conceptoliq.ValorMonto Else gr_no_habitual(mes) = gr_no_habitual(mes) + conceptoliq.ValorMonto
                        Case TiposConceptoGananciaENUM.OTROS_DESCUENTOS
                            otros_descuentos(mes) = otros_descuentos(mes) + conceptoliq.ValorMonto
                        Case TiposConceptoGananciaENUM.IMPUESTO_POR_GANANCIAS
                            ' No se usa para nada
                        Case TiposConceptoGananciaENUM.INCREMENTO_DEDUCCION_ESPECIAL_LEY_20628
                            incrementoDeduccionEspecial(mes) = incrementoDeduccionEspecial(mes) + conceptoliq.ValorMonto
                    End Select
                Next
            End If

        End If
        ' Las cuentas para sacar los descuentos se van acumulando sobre los meses
        Using con As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            con.Open()
            Dim sqlstr As String
            ' The loop includes month mes itself, so concepts already stored for month mes are
            ' added on top of anything the in-memory block added.
            For m = 1 To mes
                ' The join brings the concept's SAC flag, income-tax category and proration flag
                ' next to each stored amount. Legajo, year and month are passed as parameters.
                sqlstr = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO, CONCEPTOS.SAC, CONCEPTOS.TIPO_GANANCIAS, CONCEPTOS.PRORRATEAR_GANANCIAS " & "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " & "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES"
                Using cmd As New SqlClient.SqlCommand(sqlstr, con)
                    cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                    cmd.Parameters.AddWithValue("@ANIO", anio)
                    cmd.Parameters.AddWithValue("@MES", m)
                    Dim reader As SqlClient.SqlDataReader
                    reader = cmd.ExecuteReader
                    While reader.Read
                        ' Discriminar por tipo para ganancias
                        Select Case CType(reader("tipo_ganancias"), TiposConceptoGananciaENUM)
                            Case TiposConceptoGananciaENUM.REMUNERACIÓN_GRAVADA
                                Select Case CType(reader("TIPO"), TiposConceptoENUM)
                                    Case TiposConceptoENUM.NO_REMUNERATIVO
                                        remuneracion_con_descuento(m) = remuneracion_con_descuento(m) + CType(reader("MONTO"), Decimal)
                                    Case TiposConceptoENUM.REINTEGRO_DESCUENTO
                                        remuneracion_con_descuento(m) = remuneracion_con_descuento(m) - CType(reader("MONTO"), Decimal)
                                    Case TiposConceptoENUM.REMUNERATIVO
                                        remuneracion_con_descuento(m) = remuneracion_con_descuento(m) + CType(reader("MONTO"), Decimal)
                                    Case TiposConceptoENUM.REMUNERATIVO_NO_DESCONTABLE
                                        If CType(reader("SAC"), Boolean) Then
                                            remuneracion_sin_descuento_computable_sac(m) = remuneracion_sin_descuento_computable_sac(m) + CType(reader("MONTO"), Decimal)
                                        Else
                                            remuneracion_sin_descuento_no_computable_sac(m) = remuneracion_sin_descuento_no_computable_sac(m) + CType(reader("MONTO"), Decimal)
                                        End If
                                End Select
                            ' Here NO_REMUNERATIVO adds and REINTEGRO_DESCUENTO subtracts. Rows
                            ' with any other TIPO are left out of the travel and material arrays.
                            Case TiposConceptoGananciaENUM.REMUNERACIÓN_MOVILIDAD_VIATICOS
                                Select Case CType(reader("TIPO"), TiposConceptoENUM)
                                    Case TiposConceptoENUM.NO_REMUNERATIVO
                                        remuneracion_movilidad_viaticos(m) = remuneracion_movilidad_viaticos(m) + CType(reader("MONTO"), Decimal)
                                    Case TiposConceptoENUM.REINTEGRO_DESCUENTO
                                        remuneracion_movilidad_viaticos(m) = remuneracion_movilidad_viaticos(m) - CType(reader("MONTO"), Decimal)
                                End Select
                            Case TiposConceptoGananciaENUM.REMUNERACIÓN_MOVILIDAD_VIATICOS_EXENTO
                                Select Case CType(reader("TIPO"), TiposConceptoENUM)
                                    Case TiposConceptoENUM.NO_REMUNERATIVO
                                        remuneracion_movilidad_viaticos_exento(m) = remuneracion_movilidad_viaticos_exento(m) + CType(reader("MONTO"), Decimal)
                                    Case TiposConceptoENUM.REINTEGRO_DESCUENTO
                                        remuneracion_movilidad_viaticos_exento(m) = remuneracion_movilidad_viaticos_exento(m) - CType(reader("MONTO"), Decimal)
                                End Select
                            Case TiposConceptoGananciaENUM.REMUNERACIÓN_MATERIAL_DIDACTICO
                                Select Case CType(reader("TIPO"), TiposConceptoENUM)
                                    Case TiposConceptoENUM.NO_REMUNERATIVO
                                        remuneracion_material_didactico(m) = remuneracion_material_didactico(m) + CType(reader("MONTO"), Decimal)
                                    Case TiposConceptoENUM.REINTEGRO_DESCUENTO
                                        remuneracion_material_didactico(m) = remuneracion_material_didactico(m) - CType(reader("MONTO"), Decimal)
                                End Select
                            Case TiposConceptoGananciaENUM.REMUNERACIÓN_MATERIAL_DIDACTICO_EXENTO
                                Select Case CType(reader("TIPO"), TiposConceptoENUM)
                                    Case TiposConceptoENUM.NO_REMUNERATIVO
                                        remuneracion_material_didactico_exento(m) = remuneracion_material_didactico_exento(m) + CType(reader("MONTO"), Decimal)
                                    Case TiposConceptoENUM.REINTEGRO_DESCUENTO
                                        remuneracion_material_didactico_exento(m) = remuneracion_material_didactico_exento(m) - CType(reader("MONTO"), Decimal)
                                End Select
                            Case TiposConceptoGananciaENUM.HORAS_EXTRAS_DIAS_HABILES
                                If CType(reader("TIPO"), TiposConceptoENUM) <> TiposConceptoENUM.REINTEGRO_DESCUENTO Then horas_extras_dias_habiles(m) = horas_extras_dias_habiles(m) + CType(reader("MONTO"), Decimal) Else horas_extras_dias_habiles(m) = horas_extras_dias_habiles(m) - CType(reader("MONTO"), Decimal)
                            Case TiposConceptoGananciaENUM.HORAS_EXTRAS_DIAS_NO_HABILES
                                If CType(reader("TIPO"), TiposConceptoENUM) <> TiposConceptoENUM.REINTEGRO_DESCUENTO Then horas_extras_dias_no_habiles(m) = horas_extras_dias_no_habiles(m) + CType(reader("MONTO"), Decimal) Else horas_extras_dias_no_habiles(m) = horas_extras_dias_no_habiles(m) - CType(reader("MONTO"), Decimal)
                            Case TiposConceptoGananciaENUM.REMUNERACIÓN_NO_HABITUAL
                                Select Case CType(reader("TIPO"), TiposConceptoENUM)
                                    Case TiposConceptoENUM.NO_REMUNERATIVO
                                        remuneracion_con_descuento_no_habitual(m) = remuneracion_con_descuento_no_habitual(m) + CType(reader("MONTO"), Decimal)
                                    Case TiposConceptoENUM.REINTEGRO_DESCUENTO
                                        remuneracion_con_descuento_no_habitual(m) = remuneracion_con_descuento_no_habitual(m) - CType(reader("MONTO"), Decimal)
                                    Case TiposConceptoENUM.REMUNERATIVO
                                        remuneracion_con_descuento_no_habitual(m) = remuneracion_con_descuento_no_habitual(m) + CType(reader("MONTO"), Decimal)
                                    Case TiposConceptoENUM.REMUNERATIVO_NO_DESCONTABLE
                                        remuneracion_sin_descuento_no_habitual(m) = remuneracion_sin_descuento_no_habitual(m) + CType(reader("MONTO"), Decimal)
                                End Select
                            Case TiposConceptoGananciaENUM.SAC_CON_DESCUENTO
                                If CType(reader("TIPO"), TiposConceptoENUM) <> TiposConceptoENUM.REINTEGRO_DESCUENTO Then remuneracion_sac_con_descuento(m) = remuneracion_sac_con_descuento(m) + CType(reader("MONTO"), Decimal) Else remuneracion_sac_con_descuento(m) = remuneracion_sac_con_descuento(m) - CType(reader("MONTO"), Decimal)
                            Case TiposConceptoGananciaENUM.SAC_SIN_DESCUENTO
                                If CType(reader("TIPO"), TiposConceptoENUM) <> TiposConceptoENUM.REINTEGRO_DESCUENTO Then remuneracion_sac_sin_descuento(m) = remuneracion_sac_sin_descuento(m) + CType(reader("MONTO"), Decimal) Else remuneracion_sac_sin_descuento(m) = remuneracion_sac_sin_descuento(m) - CType(reader("MONTO"), Decimal)
                            Case TiposConceptoGananciaENUM.REMUNERACIÓN_JUBILACIÓN
                                If Not CType(reader("PRORRATEAR_GANANCIAS"), Boolean) Then ju(m) = ju(m) + CType(reader("MONTO"), Decimal) Else ju_no_habitual(m) = ju_no_habitual(m) + CType(reader("MONTO"), Decimal)
                            Case TiposConceptoGananciaENUM.REMUNERACIÓN_OBRA_SOCIAL
                                If Not CType(reader("PRORRATEAR_GANANCIAS"), Boolean) Then os(m) = os(m) + CType(reader("MONTO"), Decimal) Else os_no_habitual(m) = os_no_habitual(m) + CType(reader("MONTO"), Decimal)
                            Case TiposConceptoGananciaENUM.REMUNERACIÓN_CUOTA_SINDICAL
                                If Not CType(reader("PRORRATEAR_GANANCIAS"), Boolean) Then gr(m) = gr(m) + CType(reader("MONTO"), Decimal) Else gr_no_habitual(m) = gr_no_habitual(m) + CType(reader("MONTO"), Decimal)
                            ' Other discounts and Ley 20628 increments add their amount whatever
                            ' the TIPO of the row.
                            Case TiposConceptoGananciaENUM.OTROS_DESCUENTOS
                                otros_descuentos(m) = otros_descuentos(m) + CType(reader("MONTO"), Decimal)
                            Case TiposConceptoGananciaENUM.INCREMENTO_DEDUCCION_ESPECIAL_LEY_20628
                                incrementoDeduccionEspecial(m) = incrementoDeduccionEspecial(m) + CType(reader("MONTO"), Decimal)
                        End Select
                    End While
                    ' The reader is closed before the next month's command, because the connection
                    ' allows only one open reader at a time.
                    reader.Close()
                End Using

            Next
        End Using

    End Sub

    ''' <summary>
    ''' Sums, month by month, every row of LEGAJOS_F572_OTROS_EMPLEADORES for the employee and
    ''' period, so several other employers in one month add up. bruto1 is taxed as habitual and
    ''' bruto2 as non-habitual. The three retention pairs go to habitual and non-habitual pension,
    ''' health-insurance and union arrays, and otras_retenciones goes to other discounts.
    ''' CalcularProrrateosConceptosNoHabituales later spreads the non-habitual part.
    ''' </summary>
    Private Sub LeerOtrosEmpleadoresF572()
        ' Las cuentas para sacar los descuentos se van acumulando sobre los meses
        Using con As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            con.Open()
            For m = 1 To mes
                ' The period text is zero padded, as in 2021/03. Queries that use PERIODO <=
                ' compare these strings as text, and the padding keeps that order right.
                Dim periodo As String = Format(anio, "0000") & "/" & Format(m, "00")
                Using cmd As New SqlClient.SqlCommand("SELECT * FROM LEGAJOS_F572_OTROS_EMPLEADORES WHERE LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", con)
                    cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                    cmd.Parameters.AddWithValue("@EJERCICIO", anio.ToString().Trim)
                    cmd.Parameters.AddWithValue("@PERIODO", periodo)
                    Dim reader As SqlClient.SqlDataReader
                    reader = cmd.ExecuteReader
                    ' Each column is converted with CType to Decimal, so a NULL in any of them
                    ' throws for the whole calculation.
                    While reader.Read
                        remuneracion_con_descuento_no_habitual_empleadores(m) = remuneracion_con_descuento_no_habitual_empleadores(m) + CType(reader("bruto2"), Decimal)
                        remuneracion_sac_mes_empleadores(m) = remuneracion_sac_mes_empleadores(m) + CType(reader("sac"), Decimal)
                        remuneracion_con_descuento_empleadores(m) = remuneracion_con_descuento_empleadores(m) + CType(reader("bruto1"), Decimal)
                        ju_empleadores(m) = ju_empleadores(m) + CType(reader("retencion_ju1"), Decimal)
                        ju_no_habitual_empleadores(m) = ju_no_habitual_empleadores(m) + CType(reader("retencion_ju2"), Decimal)
                        os_empleadores(m) = os_empleadores(m) + CType(reader("retencion_os1"), Decimal)
                        os_no_habitual_empleadores(m) = os_no_habitual_empleadores(m) + CType(reader("retencion_os2"), Decimal)
                        gr_empleadores(m) = gr_empleadores(m) + CType(reader("retencion_gr1"), Decimal)
                        gr_no_habitual_empleadores(m) = gr_no_habitual_empleadores(m) + CType(reader("retencion_gr2"), Decimal)
                        otros_descuentos_empleadores(m) = otros_descuentos_empleadores(m) + CType(reader("otras_retenciones"), Decimal)
                    End While
                    reader.Close()
                End Using

            Next
        End Using
    End Sub

    ''' <summary>
    ''' Spreads each non-habitual amount paid in month p evenly over months p to 12. Month m
    ''' receives the sum of amount(p)/(13-p) for every p up to m. Example: 1200 paid in April (p=4)
    ''' puts 1200/9 = 133.33 in April, May and every later month up to mes, and nothing in January
    ''' to March. It must run after both loaders have filled the non-habitual arrays. It must also
    ''' run before Calcular accumulates, and only once per call, because it adds to arrays that
    ''' Calcular zeroed.
    ''' </summary>
    Private Sub CalcularProrrateosConceptosNoHabituales()
        For m As Integer = 1 To mes
            For p As Integer = 1 To m
                Dim meses_por_prorratear As Integer
                ' This counts the months from p to December inclusive: p=1 gives 12 and p=12 gives
                ' 1. A December amount therefore falls entirely on December.
                meses_por_prorratear = 12 - p + 1
                remuneracion_con_descuento_prorrateo_no_habitual(m) = remuneracion_con_descuento_prorrateo_no_habitual(m) + (remuneracion_con_descuento_no_habitual(p) / meses_por_prorratear)
                remuneracion_sin_descuento_prorrateo_no_habitual(m) = remuneracion_sin_descuento_prorrateo_no_habitual(m) + (remuneracion_sin_descuento_no_habitual(p) / meses_por_prorratear)
                remuneracion_con_descuento_prorrateo_no_habitual_empleadores(m) = remuneracion_con_descuento_prorrateo_no_habitual_empleadores(m) + (remuneracion_con_descuento_no_habitual_empleadores(p) / meses_por_prorratear)
                remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(m) = remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(m) + (remuneracion_sin_descuento_no_habitual_empleadores(p) / meses_por_prorratear)
                ju_prorrateo_no_habitual(m) = ju_prorrateo_no_habitual(m) + (ju_no_habitual(p) / meses_por_prorratear)
                os_prorrateo_no_habitual(m) = os_prorrateo_no_habitual(m) + (os_no_habitual(p) / meses_por_prorratear)
                gr_prorrateo_no_habitual(m) = gr_prorrateo_no_habitual(m) + (gr_no_habitual(p) / meses_por_prorratear)
                ju_prorrateo_no_habitual_empleadores(m) = ju_prorrateo_no_habitual_empleadores(m) + (ju_no_habitual_empleadores(p) / meses_por_prorratear)
                os_prorrateo_no_habitual_empleadores(m) = os_prorrateo_no_habitual_empleadores(m) + (os_no_habitual_empleadores(p) / meses_por_prorratear)
                gr_prorrateo_no_habitual_empleadores(m) = gr_prorrateo_no_habitual_empleadores(m) + (gr_no_habitual_empleadores(p) / meses_por_prorratear)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Loads the F572 general deductions. For each month 1 to mes it runs one query per monthly
    ''' concept, filtered on that exact period. After the loop it runs four year-to-date queries for
    ''' the concepts kept as yearly totals. ISNULL(SUM(MONTO), 0) makes a month with no rows yield 0
    ''' rather than NULL. The scalar object is converted implicitly into the Decimal fields.
    ''' </summary>
    Private Sub LeerDeduccionesGenerales()
        Using con As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            con.Open()
            For m As Integer = 1 To mes
                Dim periodo As String = Format(anio, "0000") & "/" & Format(m, "00")
                ' The CONCEPTO filter is literal text, so only rows stored with exactly this
                ' spelling count.
                Using cmd As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'CUOTAS MEDICAS' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", con)
                    cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                    cmd.Parameters.AddWithValue("@EJERCICIO", anio.ToString.Trim)
                    cmd.Parameters.AddWithValue("@PERIODO", periodo)
                    cuotasmedicoasistenciales(m) = cmd.ExecuteScalar
                End Using
                Using cmd As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'DONACIONES' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", con)
                    cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                    cmd.Parameters.AddWithValue("@EJERCICIO", anio.ToString.Trim)
                    cmd.Parameters.AddWithValue("@PERIODO", periodo)
                    donacionesfisco(m) = cmd.ExecuteScalar
                End Using
                Using cmd As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'PERSONAL DOMESTICO' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", con)
                    cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                    cmd.Parameters.AddWithValue("@EJERCICIO", anio.ToString.Trim)
                    cmd.Parameters.AddWithValue("@PERIODO", periodo)
                    personaldomestico(m) = cmd.ExecuteScalar
                End Using
                Using cmd As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'INTERESES HIPOTECARIOS' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", con)
                    cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                    cmd.Parameters.AddWithValue("@EJERCICIO", anio.ToString.Trim)
                    cmd.Parameters.AddWithValue("@PERIODO", periodo)
                    intereseshipotecariosmes(m) = cmd.ExecuteScalar
                End Using
                Using cmd As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'SEPELIO' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", con)
                    cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                    cmd.Parameters.AddWithValue("@EJERCICIO", anio.ToString.Trim)
                    cmd.Parameters.AddWithValue("@PERIODO", periodo)
                    gastossepeliomes(m) = cmd.ExecuteScalar
                End Using
                Using cmd As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'AMORTIZACION RODADOS' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", con)
                    cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                    cmd.Parameters.AddWithValue("@EJERCICIO", anio.ToString.Trim)
                    cmd.Parameters.AddWithValue("@PERIODO", periodo)
                    gastosamortizacionrodados(m) = cmd.ExecuteScalar
                End Using
                Using cmd As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0)  FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'APORTES CAPITAL SOCIAL' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", con)
                    cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                    cmd.Parameters.AddWithValue("@EJERCICIO", anio.ToString.Trim)
                    cmd.Parameters.AddWithValue("@PERIODO", periodo)
                    aportescapitalsocial(m) = cmd.ExecuteScalar
                End Using
                Using cmd As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'APORTES CAJA PREVISION' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", con)
                    cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                    cmd.Parameters.AddWithValue("@EJERCICIO", anio.ToString.Trim)
                    cmd.Parameters.AddWithValue("@PERIODO", periodo)
                    aportescajaprevision(m) = cmd.ExecuteScalar
                End Using
                Using cmd As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'ALQUILER VIVIENDA' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", con)
                    cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                    cmd.Parameters.AddWithValue("@EJERCICIO", anio.ToString.Trim)
                    cmd.Parameters.AddWithValue("@PERIODO", periodo)
                    gastosalquilervivienda(m) = cmd.ExecuteScalar
                End Using
                Using cmd As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'VIATICOS PAGADOS POR EMPLEADOR' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", con)
                    cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                    cmd.Parameters.AddWithValue("@EJERCICIO", anio.ToString.Trim)
                    cmd.Parameters.AddWithValue("@PERIODO", periodo)
                    gastosviaticos(m) = cmd.ExecuteScalar
                End Using
                Using cmd As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0)  FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'INDUMENTARIA TRABAJO' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", con)
                    cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                    cmd.Parameters.AddWithValue("@EJERCICIO", anio.ToString.Trim)
                    cmd.Parameters.AddWithValue("@PERIODO", periodo)
                    gastosindumentariatrabajo(m) = cmd.ExecuteScalar
                End Using
            Next
            ' PERIODO <= the period of mes adds every month up to mes. Text order works because
            ' both sides are zero padded: '2021/09' sorts before '2021/10', whereas an unpadded
            ' '2021/9' would sort after it.
            Using cmd As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'GASTOS MEDICOS' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO <= @PERIODO", con)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                ' Str gives a positive number a leading space and Trim removes it, so this
                ' EJERCICIO value equals the anio.ToString().Trim form used by the monthly
                ' queries.
                cmd.Parameters.AddWithValue("@EJERCICIO", Str(anio).Trim)
                cmd.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
                gastos_medicos_anual = cmd.ExecuteScalar
            End Using
            Using cmd As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'SEGURO DE VIDA' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO <= @PERIODO", con)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@EJERCICIO", Str(anio).Trim)
                cmd.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
                seguro_vida_contratado_anual = cmd.ExecuteScalar
            End Using
            Using cmd As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'CUOTAPARTES FONDOS INVERSION' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO <= @PERIODO", con)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@EJERCICIO", Str(anio).Trim)
                cmd.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
                cuota_partes_fondos_inversion_anual = cmd.ExecuteScalar
            End Using
            Using cmd As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'PLAN DE RETIRO PRIVADO' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO <= @PERIODO", con)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@EJERCICIO", Str(anio).Trim)
                cmd.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
                plan_retiro_privado_anual = cmd.ExecuteScalar
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Reads the yearly caps of seguro de vida, sepelio, intereses hipotecarios and personal
    ''' doméstico for the period of mes. The result of Read is not checked, so a period without a
    ''' row makes the column access throw. A caps row must exist for every calculated period. The
    ''' values are converted implicitly to Decimal.
    ''' </summary>
    Private Sub LeerTopesMontoDeduccionesGenerales()
        Using con As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            con.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_TOPES_DEDUCCIONES WHERE PERIODO = @PERIODO", con)
                cmd.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
                Dim reader As SqlClient.SqlDataReader = cmd.ExecuteReader
                reader.Read()
                tope_monto_seguro_vida = reader("SEGURO_VIDA")
                tope_monto_gastos_sepelio = reader("GASTOS_SEPELIO")
                tope_monto_itereses_hipotecarios = reader("INTERESES_HIPOTECARIOS")
                tope_monto_personal_domestico = reader("PERSONAL_DOMESTICO")
                reader.Close()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Fills the personal deductions. The minimum and special deduction come from the table row of
    ''' mes_deducciones. The child, spouse and other-family deductions are built per F572 family row
    ''' from table values at the person's first and last counted month, plus the employee's recorded
    ''' increments. Each group also gets the monthly share Calcular uses for the Ley 20628 net. The
    ''' totals accumulate across rows and across calls on the same instance.
    ''' </summary>
    Private Sub LeerDeduccionesPersonales()
        ' Si es un recálculo del año anterior se usan las deducciones de diciembre
        If tipo_liquidacion = TiposLiquidacionGananciasENUM.Recálculo_de_impuestos_retenidos_por_empleador_año_anterior Then mes_deducciones = 12 Else mes_deducciones = mes

        ' Traer los datos del elemento de la tabla
        Using con As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            con.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = 1", con)
                cmd.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes_deducciones, "00"))
                Dim deducreader As SqlClient.SqlDataReader = cmd.ExecuteReader
                ' Without a row for the period, the minimum and special deduction keep their
                ' earlier value, which is 0 on a new instance.
                If deducreader.Read Then
                    deduccion_minimo = deducreader("MINIMO")
                    deduccion_especial = deducreader("ESPECIAL")
                End If
                deducreader.Close()
            End Using
            ' The monthly share is the table total divided by mes: 400000 at month 8 gives 50000.
            ' mes = 0 would make this Decimal division throw.
            deduccion_minimo_prorrateo_mensual = deduccion_minimo / mes
            deduccion_especial_prorrateo_mensual = deduccion_especial / mes

            ' Traer los familiares a cargo hasta el mes
            Using cmd As New SqlClient.SqlCommand("SELECT * FROM LEGAJOS_F572_DEDUCCIONES_FAMILIA WHERE LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO <= @PERIODO", con)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@EJERCICIO", Str(anio).Trim)
                cmd.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
                Dim reader As SqlClient.SqlDataReader
                reader = cmd.ExecuteReader
                While reader.Read
                    Select Case reader("PARENTESCO").ToString
                        Case "HIJO"
                            ' Contar y sumar las deducciones personales
                            If Anios(reader("nacimiento"), DateSerial(anio, mes + 1, 0)) <= 18 Or CBool(reader("incapacitado")) Then
                                Dim monto_deduccion_hijo_anterior As Decimal
                                Dim mes_alta_hijo As Integer
                                ' An alta in an earlier year counts from January; otherwise only the
                                ' month of fecha_alta and fecha_baja is used. A NULL date cannot be passed
                                ' to Month and throws InvalidCastException.
                                mes_alta_hijo = Month(reader("fecha_alta"))
                                If Year(reader("fecha_alta")) < anio Then mes_alta_hijo = 1

                                ' The amount for the months before the alta is the table's hijo
                                ' value for the month before it, so the child adds value(baja
                                ' month) minus value(month before alta). Example: alta in April
                                ' with mes 9, value 90000 in 2021/09 and 30000 in 2021/03, adds
                                ' 60000. With alta in January, or in an earlier year, nothing is
                                ' subtracted.
                                If mes_alta_hijo > 1 Then
                                    Using cmd2 As New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = 1", con)
                                        ' This period string uses anio.ToString without the "0000"
                                        ' format. A missing table row for that month makes the
                                        ' column access throw.
                                        cmd2.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(mes_alta_hijo - 1, "00"))
                                        Dim deducreader2 As SqlClient.SqlDataReader = cmd2.ExecuteReader
                                        deducreader2.Read()
                                        monto_deduccion_hijo_anterior = deducreader2("hijo")
                                        deducreader2.Close()
                                    End Using
                                Else
                                    monto_deduccion_hijo_anterior = 0
                                End If

                                Dim monto_deduccion_hijo_posterior As Decimal = 0
                                ' fecha_baja must hold a date, since a NULL cannot be passed to
                                ' Month. Only its month number is used, capped to mes below.
                                Dim mes_baja_hijo As Integer = Month(reader("fecha_baja"))

                                ' Limitar el mes de baja al mes de cálculo
                                If mes_baja_hijo > mes Then mes_baja_hijo = mes
                                Using cmd2 As New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = 1", con)
                                    cmd2.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(mes_baja_hijo, "00"))
                                    Dim deducreader2 As SqlClient.SqlDataReader = cmd2.ExecuteReader
                                    deducreader2.Read()
                                    monto_deduccion_hijo_posterior = deducreader2("hijo")
                                    deducreader2.Close()
                                End Using
                                ' Only the difference is added, so each child contributes the
                                ' table value for the months from alta to baja.
                                deduccion_hijos = deduccion_hijos + (monto_deduccion_hijo_posterior - monto_deduccion_hijo_anterior)

                                ' Sumar los incrementos
                                Using cmd2 As New SqlClient.SqlCommand("SELECT SUM(HIJO) AS SUMA_HIJO FROM LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES WHERE LEGAJO = @LEGAJO AND PERIODO >= @PERIODO_DESDE AND PERIODO <= @PERIODO_HASTA", con)
                                    cmd2.Parameters.AddWithValue("@LEGAJO", legajo)
                                    cmd2.Parameters.AddWithValue("@PERIODO_DESDE", anio.ToString & "/" & Format(mes_alta_hijo, "00"))
                                    cmd2.Parameters.AddWithValue("@PERIODO_HASTA", anio.ToString & "/" & Format(mes_baja_hijo, "00"))
                                    Dim increader2 As SqlClient.SqlDataReader = cmd2.ExecuteReader
                                    increader2.Read()
                                    If Not IsDBNull(increader2("suma_hijo")) Then deduccion_hijos = deduccion_hijos + CDec(increader2("suma_hijo"))
                                    increader2.Close()
                                End Using

                                ' The monthly share divides the running total of all children
                                ' processed so far by this child's month count; alta 4 and baja 9
                                ' divide by 6. Each qualifying child row overwrites the previous
                                ' share.
                                deduccion_hijos_prorrateo_mensual = deduccion_hijos / (mes_baja_hijo - mes_alta_hijo + 1)
                            End If
                        ' A spouse has no age or disability condition. Every CONYUGE row is
                        ' counted with the same before/after table difference, the same increments
                        ' and the same monthly share as a child.
                        Case "CONYUGE"
                            ' Contar y sumar las deducciones personales
                            Dim monto_deduccion_conyuge_anterior As Decimal = 0
                            Dim mes_alta_conyuge As Integer = Month(reader("fecha_alta"))
                            If Year(reader("fecha_alta")) < anio Then mes_alta_conyuge = 1
                            If mes_alta_conyuge > 1 Then
                                Using cmd2 As New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = 1", con)
                                    cmd2.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(mes_alta_conyuge - 1, "00"))
                                    Dim deducreader2 As SqlClient.SqlDataReader = cmd2.ExecuteReader
                                    deducreader2.Read()
                                    monto_deduccion_conyuge_anterior = deducreader2("conyuge")
                                    deducreader2.Close()
                                End Using
                            Else
                                monto_deduccion_conyuge_anterior = 0
                            End If

                            Dim monto_deduccion_conyuge_posterior As Decimal = 0
                            Dim mes_baja_conyuge As Integer = Month(reader("fecha_baja"))
                            If mes_baja_conyuge > mes Then mes_baja_conyuge = mes
                            Using cmd2 As New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = 1", con)
                                cmd2.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(mes_baja_conyuge, "00"))
                                Dim deducreader2 As SqlClient.SqlDataReader = cmd2.ExecuteReader
                                deducreader2.Read()
                                monto_deduccion_conyuge_posterior = deducreader2("conyuge")
                                deducreader2.Close()
                            End Using
                            deduccion_conyuge = deduccion_conyuge + (monto_deduccion_conyuge_posterior - monto_deduccion_conyuge_anterior)
                            ' Sumar los incrementos
                            Using cmd2 As New SqlClient.SqlCommand("SELECT SUM(CONYUGE) AS SUMA_CONYUGE FROM LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES WHERE LEGAJO = @LEGAJO AND PERIODO >= @PERIODO_DESDE AND PERIODO <= @PERIODO_HASTA", con)
                                cmd2.Parameters.AddWithValue("@LEGAJO", legajo)
                                cmd2.Parameters.AddWithValue("@PERIODO_DESDE", anio.ToString & "/" & Format(mes_alta_conyuge, "00"))
                                cmd2.Parameters.AddWithValue("@PERIODO_HASTA", anio.ToString & "/" & Format(mes_baja_conyuge, "00"))
                                Dim increader2 As SqlClient.SqlDataReader = cmd2.ExecuteReader
                                increader2.Read()
                                If Not IsDBNull(increader2("suma_conyuge")) Then deduccion_conyuge = deduccion_conyuge + CDec(increader2("suma_conyuge"))
                                increader2.Close()
                            End Using
                            deduccion_conyuge_prorrateo_mensual = deduccion_conyuge / (mes_baja_conyuge - mes_alta_conyuge + 1)
                        ' And binds tighter than Or, so a row qualifies in three cases: a NIETO,
                        ' BISNIETO, HERMANO, YERNO or NUERA aged 18 or less; anyone flagged
                        ' incapacitado; or a PADRE, MADRE, PADRASTRO, MADRASTRA, ABUELO, BISABUELO
                        ' or SUEGRO at any age. InStr matches when the PARENTESCO text occurs
                        ' anywhere in the list string. And does not short-circuit, so Anios runs
                        ' for every such row.
                        Case Else
                            ' Contar y sumar las deducciones familiares
                            If InStr("NIETO BISNIETO HERMANO YERNO NUERA", reader("PARENTESCO").ToString) <> 0 And Anios(reader("nacimiento"), DateSerial(anio, mes + 1, 0)) <= 18 Or CBool(reader("incapacitado")) Or InStr("PADRE MADRE PADRASTRO MADRASTRA ABUELO BISABUELO SUEGRO", reader("PARENTESCO").ToString) <> 0 Then
                                Dim monto_deduccion_familiar_anterior As Decimal = 0
                                Dim mes_alta_familiar As Integer = Month(reader("fecha_alta"))
                                If Year(reader("fecha_alta")) < anio Then mes_alta_familiar = 1
                                If mes_alta_familiar > 1 Then
                                    Using cmd2 As New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = 1", con)
                                        cmd2.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(mes_alta_familiar - 1, "00"))
                                        Dim deducreader2 As SqlClient.SqlDataReader = cmd2.ExecuteReader
                                        deducreader2.Read()
                                        monto_deduccion_familiar_anterior = deducreader2("familiar")
                                        deducreader2.Close()
                                    End Using
                                Else
                                    monto_deduccion_familiar_anterior = 0
                                End If

                                Dim monto_deduccion_familiar_posterior As Decimal = 0
                                Dim mes_baja_familiar As Integer = Month(reader("fecha_baja"))
                                ' Limitar el mes de baja al mes de cálculo
                                If mes_baja_familiar > mes Then mes_baja_familiar = mes
                                Using cmd2 As New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = 1", con)
                                    cmd2.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(mes_baja_familiar, "00"))
                                    Dim deducreader2 As SqlClient.SqlDataReader = cmd2.ExecuteReader
                                    deducreader2.Read()
                                    monto_deduccion_familiar_posterior = deducreader2("familiar")
                                    deducreader2.Close()
                                End Using
                                deduccion_familiar = deduccion_familiar + (monto_deduccion_familiar_posterior - monto_deduccion_familiar_anterior)
                                ' Sumar los incrementos
                                Using cmd2 As New SqlClient.SqlCommand("SELECT SUM(FAMILIAR) AS SUMA_FAMILIAR FROM LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES WHERE LEGAJO = @LEGAJO AND PERIODO >= @PERIODO_DESDE AND PERIODO <= @PERIODO_HASTA", con)
                                    cmd2.Parameters.AddWithValue("@LEGAJO", legajo)
                                    cmd2.Parameters.AddWithValue("@PERIODO_DESDE", anio.ToString & "/" & Format(mes_alta_familiar, "00"))
                                    cmd2.Parameters.AddWithValue("@PERIODO_HASTA", anio.ToString & "/" & Format(mes_baja_familiar, "00"))
                                    Dim increader2 As SqlClient.SqlDataReader = cmd2.ExecuteReader
                                    increader2.Read()
                                    If Not IsDBNull(increader2("suma_familiar")) Then deduccion_familiar = deduccion_familiar + CDec(increader2("suma_familiar"))
                                    increader2.Close()
                                End Using
                                ' This follows the child rule: the running family total divided by
                                ' this row's month span, overwritten by each later qualifying row.
                                deduccion_familiar_prorrateo_mensuala = deduccion_familiar / (mes_baja_familiar - mes_alta_familiar + 1)
                            End If
                    End Select
                End While
                reader.Close()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Loads the three amounts subtracted from the determined tax. The first is this employer's
    ''' withholdings for months 1 to mes. The second is other employers' F572 withholdings up to the
    ''' period of mes. The third is the adjustment concepts recorded in the following year. ISNULL
    ''' keeps each at 0 when nothing matches. Calcular skips this method under the optimisation
    ''' flag, which leaves the three fields at their earlier value.
    ''' </summary>
    Private Sub LeerRentecionesGanancias()
        Using con As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            con.Open()

            ' This sums the stored amounts of concepts whose TIPO_GANANCIAS is 90, for months up
            ' to and including mes of anio.
            Dim sqlstring_ganancias_del_ejercicio As String = "SELECT ISNULL(SUM(MONTO), 0) AS SUMA_MONTO " &
            "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
            "WHERE LEGAJO = @LEGAJO AND " &
            "CONCEPTOS.TIPO_GANANCIAS = 90 AND " &
            "ANIO = @ANIO AND MES <= @MES"

            Using cmd As New SqlClient.SqlCommand(sqlstring_ganancias_del_ejercicio, con)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                retenciones_ganancias_del_ejercicio = cmd.ExecuteScalar
            End Using

            Using cmd As New SqlClient.SqlCommand("
         SELECT 
         ISNULL(SUM(RETENCION_GA), 0) AS SUMA_RETENCION_GA 
         FROM LEGAJOS_F572_OTROS_EMPLEADORES 
         WHERE 
         LEGAJO = @LEGAJO AND 
         EJERCICIO = @EJERCICIO AND 
         PERIODO <= @PERIODO", con)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@EJERCICIO", anio.ToString.Trim)
                cmd.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
                retenciones_ganancias_del_ejercicio_empleadores = cmd.ExecuteScalar
            End Using

            ' ANIO = @ANIO + 1 takes every month of the next year, so an adjustment recorded in
            ' any month of that year reduces this year's balance.
            Dim sqlstring_ganancias_del_siguiente_ejercicio As String = "SELECT ISNULL(SUM(MONTO), 0) AS SUMA_MONTO " &
            "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
            "WHERE LEGAJO = @LEGAJO AND " &
            "CONCEPTOS.TIPO_GANANCIAS = @TIPO_GANANCIAS AND " &
            "ANIO = @ANIO + 1"

            Using cmd As New SqlClient.SqlCommand(sqlstring_ganancias_del_siguiente_ejercicio, con)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                ' The enum value is passed directly, and AddWithValue sends it as its underlying
                ' integer.
                cmd.Parameters.AddWithValue("@TIPO_GANANCIAS", TiposConceptoGananciaENUM.AJUSTE_GANANCIAS_AÑO_SIGUIENTE)
                ajuste_ganancias_siguiente_ejercicio = cmd.ExecuteScalar
            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Sums the Ley 20628 increments already stored for this employee for the months before mes of
    ''' anio, separately for the first and the second increment. Calcular adds both sums to personal
    ''' deductions next to the current month's increments. At December it also compares the first
    ''' sum with a fresh recalculation of each month.
    ''' </summary>
    Private Sub LeerDeduccionEspecialIncrementadaAcumuladaLey20628()

        Dim sqlstring As String

        ' Uno
        Using con As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            con.Open()

            ' With ANIO = @ANIO, the condition ANIO*12+MES < @ANIO*12+@MES reduces to MES < @MES:
            ' mes 5 sums months 1 to 4. The correlated MAX(ORDEN) keeps only the highest-ordered
            ' row of each month, so a month settled several times counts once. The inner ISNULL
            ' treats a NULL increment as 0, and the outer one returns 0 when no month matches.
            sqlstring = "
         SELECT 
         ISNULL(SUM(ISNULL(INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628, 0)), 0)
         FROM LIQUIDACIONES_RECIBOS_GANANCIAS AS T1
         WHERE 
         ANIO = @ANIO AND 
         ANIO * 12 + MES < @ANIO * 12 + @MES AND 
         LEGAJO = @LEGAJO AND
         ORDEN = (SELECT MAX(ORDEN) FROM LIQUIDACIONES_RECIBOS_GANANCIAS AS T2 WHERE T2.ANIO = T1.ANIO AND T2.MES = T1.MES AND T2.LEGAJO = T1.LEGAJO)"
            Using cmd As New SqlClient.SqlCommand(sqlstring, con)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                deduccion_especial_incrementada_uno_ley_20628_acumulada = cmd.ExecuteScalar
            End Using
        End Using

        ' Dos
        Using con As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            con.Open()

            sqlstring = "
         SELECT 
         ISNULL(SUM(ISNULL(INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628,0)), 0) 
         FROM LIQUIDACIONES_RECIBOS_GANANCIAS AS T1
         WHERE 
         ANIO = @ANIO AND 
         ANIO * 12 + MES < @ANIO * 12 + @MES AND 
         LEGAJO = @LEGAJO AND
         ORDEN = (SELECT MAX(ORDEN) FROM LIQUIDACIONES_RECIBOS_GANANCIAS AS T2 WHERE T2.ANIO = T1.ANIO AND T2.MES = T1.MES AND T2.LEGAJO = T1.LEGAJO)"
            Using cmd As New SqlClient.SqlCommand(sqlstring, con)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                deduccion_especial_incrementada_dos_ley_20628_acumulada = cmd.ExecuteScalar
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Reads three things from GANANCIAS_ESCALA90 for the period of mes. The first is the top
    ''' bracket's percentage, used as the withholding cap. The second is the bracket percentage for
    ''' the full taxable net. The third is the MONTO, PORCENTAJE and EXCEDENTE of the bracket for
    ''' the net minus working-day overtime. Calcular must set both the net and the overtime total
    ''' before calling it.
    ''' </summary>
    Private Sub EstablecerTramoTablaDeEscala()

        Dim sqlstring As String

        ' Llenar el porcentaje máximo de la tabla de escala
        ' para saber cuál es el porcentaje mayor
        Using con As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            con.Open()

            ' HASTA >= 999999999 selects the open-ended top row, and the first row returned is
            ' used. The Read result is not checked, so a period without that row makes the column
            ' access throw.
            sqlstring = "SELECT PORCENTAJE FROM GANANCIAS_ESCALA90 WHERE PERIODO = @PERIODO AND HASTA >= @HASTA"

            Using cmd As New SqlClient.SqlCommand(sqlstring, con)
                cmd.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
                cmd.Parameters.AddWithValue("@HASTA", 999999999)

                Dim reader As SqlClient.SqlDataReader = cmd.ExecuteReader
                reader.Read()
                porcentaje_maximo_retenible = reader("PORCENTAJE")
                reader.Close()
            End Using
        End Using

        ' Llenar el tramo de la tabla de escala con horas extras
        If remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 > 0 Then
            Using con As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                con.Open()

                ' A row matches when EXCEDENTE < net <= HASTA, so EXCEDENTE acts as the bracket's
                ' lower bound. A net of 500000 picks the row whose EXCEDENTE is below 500000 and
                ' whose HASTA is 500000 or more.
                sqlstring = "SELECT MONTO, PORCENTAJE, EXCEDENTE FROM GANANCIAS_ESCALA90 WHERE PERIODO = @PERIODO AND HASTA >= @REMUNERACION AND EXCEDENTE < @REMUNERACION"
                Using cmd As New SqlClient.SqlCommand(sqlstring, con)
                    cmd.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
                    cmd.Parameters.AddWithValue("@REMUNERACION", remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628)
                    Dim reader As SqlClient.SqlDataReader
                    reader = cmd.ExecuteReader
                    reader.Read()
                    porcentaje_escala90_con_horas_extras = reader("porcentaje")
                    reader.Close()
                End Using
            End Using
        Else
            porcentaje_escala90_con_horas_extras = 0
        End If

        ' Llenar el tramo de la tabla de escala sin horas extras
        If remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 - horas_extras_dias_habiles_acumuladas > 0 Then
            Using con As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                con.Open()

                sqlstring = "SELECT MONTO, PORCENTAJE, EXCEDENTE FROM GANANCIAS_ESCALA90 WHERE PERIODO = @PERIODO AND HASTA >= @REMUNERACION AND EXCEDENTE < @REMUNERACION"

                Using cmd As New SqlClient.SqlCommand(sqlstring, con)
                    cmd.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
                    cmd.Parameters.AddWithValue("@REMUNERACION", remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 - horas_extras_dias_habiles_acumuladas)
                    Dim reader As SqlClient.SqlDataReader = cmd.ExecuteReader
                    reader.Read()
                    monto_escala90 = reader("MONTO")
                    porcentaje_escala90_sin_con_horas_extras = reader("porcentaje")
                    excedente_escala90 = reader("excedente")
                    reader.Close()
                End Using
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Runs a full calculation for the employee, year and month and returns the withholding for
    ''' that month. A negative result means more was withheld than the tax. With the optimisation
    ''' flag, general deductions and earlier withholdings are not loaded. The first Ley 20628
    ''' increment is still right in that case, because it comes from one month's pay minus
    ''' contributions and personal shares only. The other results are not complete. The RESULTADO_
    ''' fields are filled before returning.
    ''' </summary>
    Public Function Calcular(ByVal p_legajo As Long, ByVal p_anio As Short, ByVal p_mes As Short, ByVal p_tipo_liquidacion As TiposLiquidacionGananciasENUM, ByVal oCONCEPTOS As Collection, Optional ByVal flag_optimizar_por_llamada_deduccion_incrementada As Boolean = False) As Decimal

        ' Cargar
        anio = p_anio
        mes = p_mes
        legajo = p_legajo
        tipo_liquidacion = p_tipo_liquidacion
        _CONCEPTOS = oCONCEPTOS

        ' Inicializar
        For m = 1 To 12
            remuneracion_con_descuento(m) = 0
            remuneracion_sin_descuento_computable_sac(m) = 0
            remuneracion_sin_descuento_no_computable_sac(m) = 0
            horas_extras_dias_habiles(m) = 0
            horas_extras_dias_no_habiles(m) = 0
            remuneracion_movilidad_viaticos(m) = 0
            remuneracion_material_didactico(m) = 0
            remuneracion_movilidad_viaticos_exento(m) = 0
            remuneracion_material_didactico_exento(m) = 0
            remuneracion_sac_con_descuento(m) = 0
            remuneracion_sac_sin_descuento(m) = 0
            remuneracion_provision_sac_con_descuento(m) = 0
            remuneracion_provision_sac_sin_descuento(m) = 0
            remuneracion_con_descuento_no_habitual(m) = 0
            remuneracion_sin_descuento_no_habitual(m) = 0
            remuneracion_con_descuento_prorrateo_no_habitual(m) = 0
            remuneracion_sin_descuento_prorrateo_no_habitual(m) = 0
            'Empleadores
            remuneracion_con_descuento_empleadores(m) = 0
            remuneracion_sin_descuento_empleadores(m) = 0
            horas_extras_dias_habiles_empleadores(m) = 0
            horas_extras_dias_no_habiles_empleadores(m) = 0
            remuneracion_movilidad_viaticos_empleadores(m) = 0
            remuneracion_material_didactico_empleadores(m) = 0
            remuneracion_movilidad_viaticos_exento_empleadores(m) = 0
            remuneracion_material_didactico_exento_empleadores(m) = 0
            remuneracion_sac_mes_empleadores(m) = 0
            remuneracion_con_descuento_no_habitual_empleadores(m) = 0
            remuneracion_sin_descuento_no_habitual_empleadores(m) = 0
            remuneracion_con_descuento_prorrateo_no_habitual_empleadores(m) = 0
            remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(m) = 0
            ju(m) = 0
            ju_provision_sac(m) = 0
            ju_sueldo(m) = 0
            ju_sac(m) = 0
            os(m) = 0
            gr(m) = 0
            otros_descuentos(m) = 0
            ju_no_habitual(m) = 0
            os_no_habitual(m) = 0
            gr_no_habitual(m) = 0
            ju_prorrateo_no_habitual(m) = 0
            os_prorrateo_no_habitual(m) = 0
            gr_prorrateo_no_habitual(m) = 0
            ju_empleadores(m) = 0
            os_empleadores(m) = 0
            gr_empleadores(m) = 0
            otros_descuentos_empleadores(m) = 0
            ju_no_habitual_empleadores(m) = 0
            os_no_habitual_empleadores(m) = 0
            gr_no_habitual_empleadores(m) = 0
            ju_prorrateo_no_habitual_empleadores(m) = 0
            os_prorrateo_no_habitual_empleadores(m) = 0
            gr_prorrateo_no_habitual_empleadores(m) = 0
            cuotasmedicoasistenciales(m) = 0
            donacionesfisco(m) = 0
            personaldomestico(m) = 0
            intereseshipotecariosmes(m) = 0
            gastossepeliomes(m) = 0
            gastosamortizacionrodados(m) = 0
            aportescapitalsocial(m) = 0
            aportescajaprevision(m) = 0
            gastosalquilervivienda(m) = 0
            gastosviaticos(m) = 0
            gastosindumentariatrabajo(m) = 0
            incrementoDeduccionEspecial(m) = 0
        Next

        ' Calcular todo
        LeerDatosRecibos()
        LeerOtrosEmpleadoresF572()
        CalcularProrrateosConceptosNoHabituales()
        LeerDeduccionesPersonales()
        LeerTopesMontoDeduccionesGenerales()
        ' Under the optimisation flag the monthly F572 arrays stay 0, the yearly F572 totals and
        ' the three withholding totals keep their earlier value, and so the tax and balance
        ' results are not complete.
        If Not flag_optimizar_por_llamada_deduccion_incrementada Then
            LeerDeduccionesGenerales()
            LeerRentecionesGanancias()
        End If

        ' Calcular la retención
        Dim remuneracion_promedio_primer_semestre As Decimal = 0
        Dim remuneracion_promedio_segundo_semestre As Decimal = 0
        Dim remuneracion_bruta_referencia As Decimal
        Dim remuneracion_acumulada As Decimal = 0
        Dim ju_acumulada As Decimal = 0
        Dim os_acumulada As Decimal = 0
        Dim gr_acumulada As Decimal = 0
        Dim otros_descuentos_acumulados As Decimal = 0
        Dim remuneracion_por_horas_extras_dias_habiles_acumulada As Decimal = 0

        ' Remuneración bruta del mes
        Dim remuneracion_bruta_mes As Decimal = remuneracion_con_descuento(mes) + remuneracion_sin_descuento_computable_sac(mes) + remuneracion_sin_descuento_no_computable_sac(mes) + horas_extras_dias_habiles(mes) + horas_extras_dias_no_habiles(mes) / 2 + remuneracion_con_descuento_empleadores(mes) + remuneracion_sin_descuento_empleadores(mes) + horas_extras_dias_habiles_empleadores(mes) + horas_extras_dias_no_habiles_empleadores(mes) / 2

        ' Promedios de la remuneración bruta por semestre
        For m As Integer = 1 To If(mes > 6, 6, mes)
            remuneracion_promedio_primer_semestre = remuneracion_promedio_primer_semestre + (remuneracion_con_descuento(m) + remuneracion_sin_descuento_computable_sac(m) + remuneracion_sin_descuento_no_computable_sac(m) + horas_extras_dias_habiles(m) + horas_extras_dias_no_habiles(m) / 2 + remuneracion_con_descuento_empleadores(m) + remuneracion_sin_descuento_empleadores(m) + horas_extras_dias_habiles_empleadores(m) + horas_extras_dias_no_habiles_empleadores(m) / 2) / If(mes > 6, 6, mes)
        Next
        ' This averages months 7 to mes over mes - 6 months. For mes below 7 the loop does not run
        ' and the average stays 0.
        For m As Integer = 7 To mes
            remuneracion_promedio_segundo_semestre = remuneracion_promedio_segundo_semestre + (remuneracion_con_descuento(m) + remuneracion_sin_descuento_computable_sac(m) + remuneracion_sin_descuento_no_computable_sac(m) + horas_extras_dias_habiles(m) + horas_extras_dias_no_habiles(m) / 2 + remuneracion_con_descuento_empleadores(m) + remuneracion_sin_descuento_empleadores(m) + horas_extras_dias_habiles_empleadores(m) + horas_extras_dias_no_habiles_empleadores(m) / 2) / (mes - 7 + 1)
        Next

        ' Remuneración de referencia: la menor entre la del mes y el promedio del período
        If anio = 2021 Then
            Dim remuneracion_promedio_enero_agosto As Decimal = 0
            Dim remuneracion_promedio_septiembre_diciembre As Decimal = 0
            For m As Integer = 1 To If(mes > 8, 8, mes)
                remuneracion_promedio_enero_agosto = remuneracion_promedio_enero_agosto + (remuneracion_con_descuento(m) + remuneracion_sin_descuento_computable_sac(m) + remuneracion_sin_descuento_no_computable_sac(m) + horas_extras_dias_habiles(m) + horas_extras_dias_no_habiles(m) / 2 + remuneracion_con_descuento_empleadores(m) + remuneracion_sin_descuento_empleadores(m) + horas_extras_dias_habiles_empleadores(m) + horas_extras_dias_no_habiles_empleadores(m) / 2) / If(mes > 8, 8, mes)
            Next
            For m As Integer = 9 To mes
                remuneracion_promedio_septiembre_diciembre = remuneracion_promedio_septiembre_diciembre + (remuneracion_con_descuento(m) + remuneracion_sin_descuento_computable_sac(m) + remuneracion_sin_descuento_no_computable_sac(m) + horas_extras_dias_habiles(m) + horas_extras_dias_no_habiles(m) / 2 + remuneracion_con_descuento_empleadores(m) + remuneracion_sin_descuento_empleadores(m) + horas_extras_dias_habiles_empleadores(m) + horas_extras_dias_no_habiles_empleadores(m) / 2) / (mes - 9 + 1)
            Next
            If mes <= 8 Then
                If remuneracion_bruta_mes > remuneracion_promedio_enero_agosto Then remuneracion_bruta_referencia = remuneracion_promedio_enero_agosto Else remuneracion_bruta_referencia = remuneracion_bruta_mes
            Else
                If remuneracion_bruta_mes > remuneracion_promedio_septiembre_diciembre Then remuneracion_bruta_referencia = remuneracion_promedio_septiembre_diciembre Else remuneracion_bruta_referencia = remuneracion_bruta_mes
            End If
        Else
            Dim remuneracion_promedio_anual As Decimal = 0
            For m As Integer = 1 To mes
                remuneracion_promedio_anual = remuneracion_promedio_anual + (remuneracion_con_descuento(m) + remuneracion_sin_descuento_computable_sac(m) + remuneracion_sin_descuento_no_computable_sac(m) + horas_extras_dias_habiles(m) + horas_extras_dias_no_habiles(m) / 2 + remuneracion_con_descuento_empleadores(m) + remuneracion_sin_descuento_empleadores(m) + horas_extras_dias_habiles_empleadores(m) + horas_extras_dias_no_habiles_empleadores(m) / 2) / mes
            Next
            If remuneracion_bruta_mes > remuneracion_promedio_anual Then remuneracion_bruta_referencia = remuneracion_promedio_anual Else remuneracion_bruta_referencia = remuneracion_bruta_mes
        End If

        ' These locals are overwritten for every month of the loops below. After the loops they
        ' hold month mes's values, which the Ley 20628 monthly net uses later.
        Dim remuneracion_con_descuento_mes As Decimal = 0
        Dim remuneracion_sin_descuento_mes As Decimal = 0
        Dim sac_con_descuento_mes As Decimal = 0
        Dim sac_sin_descuento_mes As Decimal = 0
        Dim ju_mes As Decimal = 0
        Dim os_mes As Decimal = 0
        Dim gr_mes As Decimal = 0
        Dim otros_descuentos_mes As Decimal = 0
        Dim ju_sac_mes As Decimal = 0

        ' Acumular la remuneración y los descuentos por mes
        If mes = 12 Then
            For m As Integer = 1 To mes
                If m <= 6 Then
                    remuneracion_con_descuento_mes = remuneracion_con_descuento(m) + remuneracion_con_descuento_prorrateo_no_habitual(m) + horas_extras_dias_habiles(m) + horas_extras_dias_no_habiles(m) / 2 + remuneracion_con_descuento_empleadores(m) + remuneracion_con_descuento_prorrateo_no_habitual_empleadores(m) + horas_extras_dias_habiles_empleadores(m) + horas_extras_dias_no_habiles_empleadores(m) / 2
                    remuneracion_sin_descuento_mes = remuneracion_sin_descuento_computable_sac(m) + remuneracion_sin_descuento_no_computable_sac(m) + remuneracion_sin_descuento_prorrateo_no_habitual(m) + remuneracion_sin_descuento_empleadores(m) + remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(m)
                    sac_con_descuento_mes = remuneracion_sac_con_descuento(m) + remuneracion_sac_mes_empleadores(m)
                    sac_sin_descuento_mes = remuneracion_sac_sin_descuento(m)
                    ' The month's pension contribution is split in proportion to pay and SAC.
                    ' Example: 100000 of pay, 50000 of SAC and 16500 of contribution give 11%, so
                    ' 5500 goes to SAC and 11000 to salary. With no pay and no SAC nothing is
                    ' split, which also avoids dividing by zero.
                    If remuneracion_con_descuento_mes + sac_con_descuento_mes > 0 Then
                        Dim porcentaje_jubilacion As Decimal = ju(m) / (remuneracion_con_descuento_mes + sac_con_descuento_mes) * 100
                        ju_sac_mes = sac_con_descuento_mes * porcentaje_jubilacion / 100
                    Else
                        ju_sac_mes = 0
                    End If
                    ju_sueldo(m) = ju(m) - ju_sac_mes
                    ju_sac(m) = ju_sac_mes
                    ju_provision_sac(m) = 0
                    ju_mes = ju_sueldo(m) + ju_prorrateo_no_habitual(m) + ju_empleadores(m) + ju_prorrateo_no_habitual_empleadores(m)
                    os_mes = os(m) + os_prorrateo_no_habitual(m) + os_empleadores(m) + os_prorrateo_no_habitual_empleadores(m)
                    gr_mes = gr(m) + gr_prorrateo_no_habitual(m) + gr_empleadores(m) + gr_prorrateo_no_habitual_empleadores(m)
                    otros_descuentos_mes = otros_descuentos(m) + otros_descuentos_empleadores(m)
                    ' When the first-semester average exceeds 150000, both the SAC and its share
                    ' of contribution are added to the year's totals. Otherwise both are left out,
                    ' and the salary part of the contribution is still deducted.
                    If remuneracion_promedio_primer_semestre > 150000 Then
                        remuneracion_acumulada = remuneracion_acumulada + remuneracion_con_descuento_mes + remuneracion_sin_descuento_mes + sac_con_descuento_mes + sac_sin_descuento_mes
                        ju_mes = ju_mes + ju_sac(m) + ju_provision_sac(m)
                    Else
                        remuneracion_acumulada = remuneracion_acumulada + remuneracion_con_descuento_mes + remuneracion_sin_descuento_mes
                    End If
                    ju_acumulada = ju_acumulada + ju_mes
                    os_acumulada = os_acumulada + os_mes
                    gr_acumulada = gr_acumulada + gr_mes
                    otros_descuentos_acumulados = otros_descuentos_acumulados + otros_descuentos_mes
                Else
                    remuneracion_con_descuento_mes = remuneracion_con_descuento(m) + remuneracion_con_descuento_prorrateo_no_habitual(m) + horas_extras_dias_habiles(m) + horas_extras_dias_no_habiles(m) / 2 + remuneracion_con_descuento_empleadores(m) + remuneracion_con_descuento_prorrateo_no_habitual_empleadores(m) + horas_extras_dias_habiles_empleadores(m) + horas_extras_dias_no_habiles_empleadores(m) / 2
                    remuneracion_sin_descuento_mes = remuneracion_sin_descuento_computable_sac(m) + remuneracion_sin_descuento_no_computable_sac(m) + remuneracion_sin_descuento_prorrateo_no_habitual(m) + remuneracion_sin_descuento_empleadores(m) + remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(m)
                    sac_con_descuento_mes = remuneracion_sac_con_descuento(m) + remuneracion_sac_mes_empleadores(m)
                    sac_sin_descuento_mes = remuneracion_sac_sin_descuento(m)
                    If remuneracion_con_descuento_mes + sac_con_descuento_mes > 0 Then
                        Dim porcentaje_jubilacion As Decimal = ju(m) / (remuneracion_con_descuento_mes + sac_con_descuento_mes) * 100
                        ju_sac_mes = sac_con_descuento_mes * porcentaje_jubilacion / 100
                    Else
                        ju_sac_mes = 0
                    End If
                    ju_sueldo(m) = ju(m) - ju_sac_mes
                    ju_sac(m) = ju_sac_mes
                    ju_provision_sac(m) = 0
                    ju_mes = ju_sueldo(m) + ju_prorrateo_no_habitual(m) + ju_empleadores(m) + ju_prorrateo_no_habitual_empleadores(m)
                    os_mes = os(m) + os_prorrateo_no_habitual(m) + os_empleadores(m) + os_prorrateo_no_habitual_empleadores(m)
                    gr_mes = gr(m) + gr_prorrateo_no_habitual(m) + gr_empleadores(m) + gr_prorrateo_no_habitual_empleadores(m)
                    otros_descuentos_mes = otros_descuentos(m) + otros_descuentos_empleadores(m)
                    ' The second semester uses the same rule with its own average and the 175000
                    ' threshold.
                    If remuneracion_promedio_segundo_semestre > 175000 Then
                        remuneracion_acumulada = remuneracion_acumulada + remuneracion_con_descuento_mes + remuneracion_sin_descuento_mes + sac_con_descuento_mes + sac_sin_descuento_mes
                        ju_mes = ju_mes + ju_sac(m) + ju_provision_sac(m)
                    Else
                        remuneracion_acumulada = remuneracion_acumulada + remuneracion_con_descuento_mes + remuneracion_sin_descuento_mes
                    End If
                    ju_acumulada = ju_acumulada + ju_mes
                    os_acumulada = os_acumulada + os_mes
                    gr_acumulada = gr_acumulada + gr_mes
                    otros_descuentos_acumulados = otros_descuentos_acumulados + otros_descuentos_mes
                End If
            Next
        Else
            ' From June to November, months 1 to 6 use actual SAC as in December. Months from July
            ' onward use a provision instead.
            If mes >= 6 Then
                For m As Integer = 1 To mes
                    If m <= 6 Then
                        remuneracion_con_descuento_mes = remuneracion_con_descuento(m) + remuneracion_con_descuento_prorrateo_no_habitual(m) + horas_extras_dias_habiles(m) + horas_extras_dias_no_habiles(m) / 2 + remuneracion_con_descuento_empleadores(m) + remuneracion_con_descuento_prorrateo_no_habitual_empleadores(m) + horas_extras_dias_habiles_empleadores(m) + horas_extras_dias_no_habiles_empleadores(m) / 2
                        remuneracion_sin_descuento_mes = remuneracion_sin_descuento_computable_sac(m) + remuneracion_sin_descuento_no_computable_sac(m) + remuneracion_sin_descuento_prorrateo_no_habitual(m) + remuneracion_sin_descuento_empleadores(m) + remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(m)
                        sac_con_descuento_mes = remuneracion_sac_con_descuento(m) + remuneracion_sac_mes_empleadores(m)
                        sac_sin_descuento_mes = remuneracion_sac_sin_descuento(m)
                        If remuneracion_con_descuento_mes + sac_con_descuento_mes > 0 Then
                            Dim porcentaje_jubilacion As Decimal = ju(m) / (remuneracion_con_descuento_mes + sac_con_descuento_mes) * 100
                            ju_sac_mes = sac_con_descuento_mes * porcentaje_jubilacion / 100
                        Else
                            ju_sac_mes = 0
                        End If
                        ju_sueldo(m) = ju(m) - ju_sac_mes
                        ju_sac(m) = ju_sac_mes
                        ju_provision_sac(m) = 0
                        ju_mes = ju_sueldo(m) + ju_prorrateo_no_habitual(m) + ju_empleadores(m) + ju_prorrateo_no_habitual_empleadores(m)
                        os_mes = os(m) + os_prorrateo_no_habitual(m) + os_empleadores(m) + os_prorrateo_no_habitual_empleadores(m)
                        gr_mes = gr(m) + gr_prorrateo_no_habitual(m) + gr_empleadores(m) + gr_prorrateo_no_habitual_empleadores(m)
                        otros_descuentos_mes = otros_descuentos(m) + otros_descuentos_empleadores(m)
                        If remuneracion_promedio_primer_semestre > 150000 Then
                            remuneracion_acumulada = remuneracion_acumulada + remuneracion_con_descuento_mes + remuneracion_sin_descuento_mes + sac_con_descuento_mes + sac_sin_descuento_mes
                            ju_mes = ju_mes + ju_sac(m) + ju_provision_sac(m)
                        Else
                            remuneracion_acumulada = remuneracion_acumulada + remuneracion_con_descuento_mes + remuneracion_sin_descuento_mes
                        End If
                        ju_acumulada = ju_acumulada + ju_mes
                        os_acumulada = os_acumulada + os_mes
                        gr_acumulada = gr_acumulada + gr_mes
                        otros_descuentos_acumulados = otros_descuentos_acumulados + otros_descuentos_mes
                    Else
                        ' Provisión del SAC del segundo semestre
                        remuneracion_con_descuento_mes = remuneracion_con_descuento(m) + remuneracion_con_descuento_prorrateo_no_habitual(m) + horas_extras_dias_habiles(m) + horas_extras_dias_no_habiles(m) / 2 + remuneracion_con_descuento_empleadores(m) + remuneracion_con_descuento_prorrateo_no_habitual_empleadores(m) + horas_extras_dias_habiles_empleadores(m) + horas_extras_dias_no_habiles_empleadores(m) / 2
                        remuneracion_sin_descuento_mes = remuneracion_sin_descuento_computable_sac(m) + remuneracion_sin_descuento_no_computable_sac(m) + remuneracion_sin_descuento_prorrateo_no_habitual(m) + remuneracion_sin_descuento_empleadores(m) + remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(m)
                        ' The provision is one twelfth of the month's pay with contributions:
                        ' 120000 gives 10000. For pay without contributions, only the
                        ' SAC-computable part and other employers' pay are provisioned.
                        remuneracion_provision_sac_con_descuento(m) = remuneracion_con_descuento_mes / 12
                        remuneracion_provision_sac_sin_descuento(m) = (remuneracion_sin_descuento_computable_sac(m) + remuneracion_sin_descuento_empleadores(m)) / 12
                        sac_con_descuento_mes = remuneracion_provision_sac_con_descuento(m)
                        sac_sin_descuento_mes = remuneracion_provision_sac_sin_descuento(m)
                        Dim porcentaje_jubilacion_provision As Decimal
                        ' The contribution rate is the month's contribution over pay with
                        ' contributions: 13200 over 120000 is 11%, so a 10000 provision carries
                        ' 1100. All of ju stays as ju_sueldo, ju_sac is 0, and the estimate goes
                        ' to ju_provision_sac.
                        If remuneracion_con_descuento_mes > 0 Then
                            porcentaje_jubilacion_provision = ju(m) / remuneracion_con_descuento_mes * 100
                            ju_sac_mes = sac_con_descuento_mes * porcentaje_jubilacion_provision / 100
                        Else
                            ju_sac_mes = 0
                        End If
                        ju_sueldo(m) = ju(m)
                        ju_sac(m) = 0
                        ju_provision_sac(m) = remuneracion_provision_sac_con_descuento(m) * porcentaje_jubilacion_provision / 100
                        ju_mes = ju_sueldo(m) + ju_prorrateo_no_habitual(m) + ju_empleadores(m) + ju_prorrateo_no_habitual_empleadores(m)
                        os_mes = os(m) + os_prorrateo_no_habitual(m) + os_empleadores(m) + os_prorrateo_no_habitual_empleadores(m)
                        gr_mes = gr(m) + gr_prorrateo_no_habitual(m) + gr_empleadores(m) + gr_prorrateo_no_habitual_empleadores(m)
                        otros_descuentos_mes = otros_descuentos(m) + otros_descuentos_empleadores(m)
                        If remuneracion_promedio_segundo_semestre > 175000 Then
                            remuneracion_acumulada = remuneracion_acumulada + remuneracion_con_descuento_mes + remuneracion_sin_descuento_mes + sac_con_descuento_mes + sac_sin_descuento_mes
                            ju_mes = ju_mes + ju_sac(m) + ju_provision_sac(m)
                        Else
                            remuneracion_acumulada = remuneracion_acumulada + remuneracion_con_descuento_mes + remuneracion_sin_descuento_mes
                        End If
                        ju_acumulada = ju_acumulada + ju_mes
                        os_acumulada = os_acumulada + os_mes
                        gr_acumulada = gr_acumulada + gr_mes
                        otros_descuentos_acumulados = otros_descuentos_acumulados + otros_descuentos_mes
                    End If
                Next
            Else
                ' Provisión del SAC del primer semestre
                For m As Integer = 1 To mes
                    ' Before June every month up to mes uses a provision, and all of them are
                    ' tested against the first-semester average and 150000.
                    remuneracion_con_descuento_mes = remuneracion_con_descuento(m) + remuneracion_con_descuento_prorrateo_no_habitual(m) + horas_extras_dias_habiles(m) + horas_extras_dias_no_habiles(m) / 2 + remuneracion_con_descuento_empleadores(m) + remuneracion_con_descuento_prorrateo_no_habitual_empleadores(m) + horas_extras_dias_habiles_empleadores(m) + horas_extras_dias_no_habiles_empleadores(m) / 2
                    remuneracion_sin_descuento_mes = remuneracion_sin_descuento_computable_sac(m) + remuneracion_sin_descuento_no_computable_sac(m) + remuneracion_sin_descuento_prorrateo_no_habitual(m) + remuneracion_sin_descuento_empleadores(m) + remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(m)
                    remuneracion_provision_sac_con_descuento(m) = remuneracion_con_descuento_mes / 12
                    remuneracion_provision_sac_sin_descuento(m) = (remuneracion_sin_descuento_computable_sac(m) + remuneracion_sin_descuento_empleadores(m)) / 12
                    sac_con_descuento_mes = remuneracion_provision_sac_con_descuento(m)
                    sac_sin_descuento_mes = remuneracion_provision_sac_sin_descuento(m)
                    Dim porcentaje_jubilacion_provision As Decimal
                    If remuneracion_con_descuento_mes > 0 Then
                        porcentaje_jubilacion_provision = ju(m) / remuneracion_con_descuento_mes * 100
                        ju_sac_mes = sac_con_descuento_mes * porcentaje_jubilacion_provision / 100
                    Else
                        ju_sac_mes = 0
                    End If
                    ju_sueldo(m) = ju(m)
                    ju_sac(m) = 0
                    ju_provision_sac(m) = remuneracion_provision_sac_con_descuento(m) * porcentaje_jubilacion_provision / 100
                    ju_mes = ju_sueldo(m) + ju_prorrateo_no_habitual(m) + ju_empleadores(m) + ju_prorrateo_no_habitual_empleadores(m)
                    os_mes = os(m) + os_prorrateo_no_habitual(m) + os_empleadores(m) + os_prorrateo_no_habitual_empleadores(m)
                    gr_mes = gr(m) + gr_prorrateo_no_habitual(m) + gr_empleadores(m) + gr_prorrateo_no_habitual_empleadores(m)
                    otros_descuentos_mes = otros_descuentos(m) + otros_descuentos_empleadores(m)
                    If remuneracion_promedio_primer_semestre > 150000 Then
                        remuneracion_acumulada = remuneracion_acumulada + remuneracion_con_descuento_mes + remuneracion_sin_descuento_mes + sac_con_descuento_mes + sac_sin_descuento_mes
                        ju_mes = ju_mes + ju_sac(m) + ju_provision_sac(m)
                    Else
                        remuneracion_acumulada = remuneracion_acumulada + remuneracion_con_descuento_mes + remuneracion_sin_descuento_mes
                    End If
                    ju_acumulada = ju_acumulada + ju_mes
                    os_acumulada = os_acumulada + os_mes
                    gr_acumulada = gr_acumulada + gr_mes
                    otros_descuentos_acumulados = otros_descuentos_acumulados + otros_descuentos_mes
                Next
            End If
        End If

        ' Both own and other employers' working-day overtime are summed for months 1 to mes. The
        ' total is copied into the field that EstablecerTramoTablaDeEscala subtracts when choosing
        ' the tax bracket.
        For m As Integer = 1 To mes
            remuneracion_por_horas_extras_dias_habiles_acumulada = remuneracion_por_horas_extras_dias_habiles_acumulada + horas_extras_dias_habiles(m) + horas_extras_dias_habiles_empleadores(m)
        Next
        horas_extras_dias_habiles_acumuladas = remuneracion_por_horas_extras_dias_habiles_acumulada

        ' Consolidar los acumulados
        Dim cuotasmedicoasistencialesanual As Decimal = 0
        Dim donacionesfiscoanual As Decimal = 0
        Dim personaldomesticoanual As Decimal = 0
        Dim intereseshipotecariosanual As Decimal = 0
        Dim gastossepelioanual As Decimal = 0
        Dim gastosamortizacionrodadosanual As Decimal = 0
        Dim aportescapitalsocialanual As Decimal = 0
        Dim aportescajaprevisionanual As Decimal = 0
        Dim aportescajaprevisionanualcomputable As Decimal = 0
        Dim otras_deducciones_anual As Decimal = 0
        Dim gastosindumentariatrabajoanual As Decimal = 0
        For m As Integer = 1 To mes
            donacionesfiscoanual = donacionesfiscoanual + donacionesfisco(m)
            personaldomesticoanual = personaldomesticoanual + personaldomestico(m)
            intereseshipotecariosanual = intereseshipotecariosanual + intereseshipotecariosmes(m)
            gastossepelioanual = gastossepelioanual + gastossepeliomes(m)
            gastosamortizacionrodadosanual = gastosamortizacionrodadosanual + gastosamortizacionrodados(m)
            aportescapitalsocialanual = aportescapitalsocialanual + aportescapitalsocial(m)
            aportescajaprevisionanual = aportescajaprevisionanual + aportescajaprevision(m)
            ' The computable total adds 40% of each month's caja de previsión amount.
            aportescajaprevisionanualcomputable = aportescajaprevisionanualcomputable + aportescajaprevision(m) * 0.4D
            gastosindumentariatrabajoanual = gastosindumentariatrabajoanual + gastosindumentariatrabajo(m)
            cuotasmedicoasistencialesanual = cuotasmedicoasistencialesanual + cuotasmedicoasistenciales(m)
        Next

        ' Aplicar los topes a los acumulados
        Dim seguro_vida_contratado_anual_final As Decimal
        Dim gastossepelioanualfinal As Decimal = 0
        Dim intereseshipotecariosanualfinal As Decimal = 0
        Dim personaldomesticoanualfinal As Decimal
        ' Each capped total becomes the lower of the year-to-date amount and its cap: 30000 of
        ' life insurance against a 24000 cap counts 24000.
        If seguro_vida_contratado_anual > tope_monto_seguro_vida Then seguro_vida_contratado_anual_final = tope_monto_seguro_vida Else seguro_vida_contratado_anual_final = seguro_vida_contratado_anual
        If gastossepelioanual > tope_monto_gastos_sepelio Then gastossepelioanualfinal = tope_monto_gastos_sepelio Else gastossepelioanualfinal = gastossepelioanual
        If personaldomesticoanual > tope_monto_personal_domestico Then personaldomesticoanualfinal = tope_monto_personal_domestico Else personaldomesticoanualfinal = personaldomesticoanual
        If intereseshipotecariosanual > tope_monto_itereses_hipotecarios Then intereseshipotecariosanualfinal = tope_monto_itereses_hipotecarios Else intereseshipotecariosanualfinal = intereseshipotecariosanual

        ' La deducción del menor monto del 5% entre (lo presente y lo dado para deducción)
        Dim ganancia_neta_para_maximos As Decimal
        Dim maximo_cuotas_medico_asistenciales As Decimal
        Dim maximo_donaciones As Decimal
        Dim deducciones_generales As Decimal

        ' This base is the accumulated remuneration minus contributions, other discounts and every
        ' general deduction except medical fees and donations. Those two are then capped at 5% of
        ' it.
        ganancia_neta_para_maximos = remuneracion_acumulada - ju_acumulada - os_acumulada - gr_acumulada - otros_descuentos_acumulados - personaldomesticoanualfinal - gastossepelioanualfinal - seguro_vida_contratado_anual_final - intereseshipotecariosanualfinal - gastosamortizacionrodadosanual - aportescapitalsocialanual - aportescajaprevisionanual - aportescajaprevisionanualcomputable - otras_deducciones_anual - gastosindumentariatrabajoanual - gastos_medicos_anual - cuota_partes_fondos_inversion_anual - plan_retiro_privado_anual
        ' Example: a base of 2000000 caps each of the two at 100000. A smaller amount counts in
        ' full.
        If cuotasmedicoasistencialesanual > ganancia_neta_para_maximos * 5 / 100 Then maximo_cuotas_medico_asistenciales = ganancia_neta_para_maximos * 5 / 100 Else maximo_cuotas_medico_asistenciales = cuotasmedicoasistencialesanual
        If donacionesfiscoanual > ganancia_neta_para_maximos * 5 / 100 Then maximo_donaciones = ganancia_neta_para_maximos * 5 / 100 Else maximo_donaciones = donacionesfiscoanual

        ' The year's general deductions use the capped and limited values computed above, together
        ' with the year-to-date amounts of the remaining F572 concepts.
        deducciones_generales = personaldomesticoanualfinal + gastossepelioanualfinal + seguro_vida_contratado_anual_final + intereseshipotecariosanualfinal + gastosamortizacionrodadosanual + aportescapitalsocialanual + aportescajaprevisionanual + aportescajaprevisionanualcomputable + otras_deducciones_anual + gastosindumentariatrabajoanual + gastos_medicos_anual + cuota_partes_fondos_inversion_anual + plan_retiro_privado_anual + maximo_cuotas_medico_asistenciales + maximo_donaciones

        ' This must run before personal deductions are summed below, because it loads the
        ' increments of earlier months that the sum includes.
        LeerDeduccionEspecialIncrementadaAcumuladaLey20628()

        ' Deducción especial incrementada de la ley 20628
        Dim remuneracion_neta_mes_ley_20628 As Decimal
        ' This is one month's net: month mes's pay with and without contributions, minus that
        ' month's contributions and discounts, and minus the monthly shares of every personal
        ' deduction. Only this value sizes the first increment.
        remuneracion_neta_mes_ley_20628 = remuneracion_con_descuento_mes + remuneracion_sin_descuento_mes - ju_mes - os_mes - gr_mes - otros_descuentos_mes - deduccion_minimo_prorrateo_mensual - deduccion_especial_prorrateo_mensual - deduccion_hijos_prorrateo_mensual - deduccion_conyuge_prorrateo_mensual - deduccion_familiar_prorrateo_mensuala

        Dim deduccion_especial_incrementada_uno_ley_20628 As Decimal = 0
        Dim deduccion_especial_incrementada_dos_ley_20628 As Decimal = 0

        ' In 2021, up to August, a reference of 150000 or less gives the first increment equal to
        ' the month's net, or 0 if it is negative. A reference up to 173000 gives the second
        ' increment from the RG 5008 table, and a higher one gives nothing. From September the
        ' thresholds are 175000 and 203000 and the RG 5076 table is used.
        If anio = 2021 Then
            If mes <= 8 Then
                If remuneracion_bruta_referencia <= 150000 Then
                    If remuneracion_neta_mes_ley_20628 > 0 Then deduccion_especial_incrementada_uno_ley_20628 = remuneracion_neta_mes_ley_20628 Else deduccion_especial_incrementada_uno_ley_20628 = 0
                ElseIf remuneracion_bruta_referencia <= 173000 Then
                    deduccion_especial_incrementada_dos_ley_20628 = BrimeLin.oTABLA_RG_5008.SELECT_DEDUCCION_ESPECIAL(anio, remuneracion_bruta_referencia)
                Else
                    deduccion_especial_incrementada_dos_ley_20628 = 0
                End If
            Else
                If remuneracion_bruta_referencia <= 175000 Then
                    If remuneracion_neta_mes_ley_20628 > 0 Then deduccion_especial_incrementada_uno_ley_20628 = remuneracion_neta_mes_ley_20628 Else deduccion_especial_incrementada_uno_ley_20628 = 0
                ElseIf remuneracion_bruta_referencia <= 203000 Then
                    deduccion_especial_incrementada_dos_ley_20628 = BrimeLin.oTABLA_RG_5076.SELECT_DEDUCCION_ESPECIAL(anio, remuneracion_bruta_referencia)
                Else
                    deduccion_especial_incrementada_dos_ley_20628 = 0
                End If
            End If
            ' En diciembre se ajustan los incrementos de los meses anteriores
            If mes = 12 Then
                Dim incremento_meses_anteriores As Decimal = 0
                For m As Integer = 1 To mes - 1
                    incremento_meses_anteriores = incremento_meses_anteriores + IncrementoDeduccionEspecialUnoMensualLey20628_2021(legajo, anio, CShort(m))
                Next
                If incremento_meses_anteriores - deduccion_especial_incrementada_uno_ley_20628_acumulada <> 0 Then deduccion_especial_incrementada_uno_ley_20628 = deduccion_especial_incrementada_uno_ley_20628 + (incremento_meses_anteriores - deduccion_especial_incrementada_uno_ley_20628_acumulada)
            End If
        Else
            If remuneracion_bruta_referencia <= 175000 Then
                If remuneracion_neta_mes_ley_20628 > 0 Then deduccion_especial_incrementada_uno_ley_20628 = remuneracion_neta_mes_ley_20628 Else deduccion_especial_incrementada_uno_ley_20628 = 0
            ElseIf remuneracion_bruta_referencia <= 203000 Then
                deduccion_especial_incrementada_dos_ley_20628 = BrimeLin.oTABLA_RG_5076.SELECT_DEDUCCION_ESPECIAL(anio, remuneracion_bruta_referencia)
            Else
                deduccion_especial_incrementada_dos_ley_20628 = 0
            End If
        End If

        ' Deducciones personales
        Dim deducciones_personales As Decimal
        ' Personal deductions combine the year-to-date table values, the family deductions, the
        ' increments stored for earlier months and this month's increments.
        deducciones_personales = deduccion_minimo + deduccion_especial + deduccion_hijos + deduccion_conyuge + deduccion_familiar + deduccion_especial_incrementada_uno_ley_20628_acumulada + deduccion_especial_incrementada_dos_ley_20628_acumulada + deduccion_especial_incrementada_uno_ley_20628 + deduccion_especial_incrementada_dos_ley_20628

        ' This net can be negative. The tax formula below treats zero or negative as no tax.
        remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 = remuneracion_acumulada - ju_acumulada - os_acumulada - gr_acumulada - otros_descuentos_acumulados - deducciones_generales - deducciones_personales

        ' Establecer la tabla de la escala escala fiscal para hacer el cálculo de la retención
        EstablecerTramoTablaDeEscala()

        ' The tax is the bracket's fixed MONTO plus PORCENTAJE of the part of the net above
        ' EXCEDENTE. A net of 500000 in a row with MONTO 40000, EXCEDENTE 400000 and 27% gives
        ' 40000 + 27000 = 67000.
        If remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 > 0 Then impuesto_determinado = monto_escala90 + (((remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 - excedente_escala90) * porcentaje_escala90_sin_con_horas_extras) / 100) Else impuesto_determinado = 0
        ' Subtracting earlier withholdings, other employers' withholdings and the next-year
        ' adjustment leaves what is still owed. A negative value means more was withheld than the
        ' tax.
        retencion_antes_del_tope_porcentaje_maximo = impuesto_determinado - retenciones_ganancias_del_ejercicio - retenciones_ganancias_del_ejercicio_empleadores - ajuste_ganancias_siguiente_ejercicio

        ' Only a normal payslip is capped at porcentaje_maximo_retenible of the month's gross.
        ' With 120000 gross and a 35% top rate the cap is 42000. A negative amount is below any
        ' cap and passes unchanged. Other settlement types return the uncapped amount.
        If tipo_liquidacion = TiposLiquidacionGananciasENUM.Recibo_de_sueldo_normal Then
            If retencion_antes_del_tope_porcentaje_maximo <= remuneracion_bruta_mes * porcentaje_maximo_retenible / 100 Then retencion_ganancias_del_mes = retencion_antes_del_tope_porcentaje_maximo Else retencion_ganancias_del_mes = remuneracion_bruta_mes * porcentaje_maximo_retenible / 100
        Else
            retencion_ganancias_del_mes = retencion_antes_del_tope_porcentaje_maximo
        End If

        ' Inicializar los resultados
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

        ' Asignar los resultados
        If BrimeLin.oLEGAJOS.SELECT_INGRESO(legajo) < DateSerial(anio, 1, 1) Then RESULTADO_FECHA_DESDE = DateSerial(anio, 1, 1) Else RESULTADO_FECHA_DESDE = BrimeLin.oLEGAJOS.SELECT_INGRESO(legajo)
        ' When tipo_liquidacion equals 1 the period always ends on 31 December. Otherwise it ends
        ' on the exit date, if one is set and falls by year end.
        If tipo_liquidacion = 1 Then
            RESULTADO_FECHA_HASTA = DateSerial(anio, 12, 31)
        Else
            ' A value equal to Nothing is treated as having no exit date, and the year end is
            ' used.
            If BrimeLin.oLEGAJOS.SELECT_EGRESO(legajo) <> Nothing Then
                If BrimeLin.oLEGAJOS.SELECT_EGRESO(legajo) <= DateSerial(anio, 12, 31) Then RESULTADO_FECHA_HASTA = BrimeLin.oLEGAJOS.SELECT_EGRESO(legajo) Else RESULTADO_FECHA_HASTA = DateSerial(anio, 12, 31)
            Else
                RESULTADO_FECHA_HASTA = DateSerial(anio, 12, 31)
            End If
        End If
        ' Only month numbers are used: a start on 15 March and an end on 31 December give 10.
        RESULTADO_MESES = RESULTADO_FECHA_HASTA.Month - RESULTADO_FECHA_DESDE.Month + 1
        RESULTADO_BENEFICIO = 1

        RESULTADO_DEDUCCION_HONORARIOS_MEDICOS = gastos_medicos_anual

        ' RESULTADO_IMPUESTO_REMUNERACION_NETA
        If remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 >= 0 Then RESULTADO_IMPUESTO_REMUNERACION_NETA = remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 Else RESULTADO_IMPUESTO_REMUNERACION_NETA = 0
        RESULTADO_IMPUESTO_ALICUOTA_90 = porcentaje_escala90_con_horas_extras
        RESULTADO_IMPUESTO_ALICUOTA_SIN_HORAS = porcentaje_escala90_sin_con_horas_extras
        RESULTADO_IMPUESTO_DETERMINADO = impuesto_determinado
        ' The reported withholding adds this employer's withholdings and the next-year adjustment.
        ' Other employers' withholdings reduce the balance but are not part of this figure.
        RESULTADO_IMPUESTO_RETENIDO = retenciones_ganancias_del_ejercicio + ajuste_ganancias_siguiente_ejercicio
        RESULTADO_IMPUESTO_PAGOS_CUENTA = 0
        ' The balance is the amount before the monthly cap, so it can differ from the value
        ' Calcular returns.
        RESULTADO_IMPUESTO_SALDO = retencion_antes_del_tope_porcentaje_maximo

        ' Each result sums months 1 to mes of its array. Non-habitual pay is reported through its
        ' prorrated shares, not as paid.
        For indice = 1 To mes
            RESULTADO_REMUNERACION_BRUTA = RESULTADO_REMUNERACION_BRUTA + remuneracion_con_descuento(indice) + remuneracion_sin_descuento_computable_sac(indice) + remuneracion_sin_descuento_no_computable_sac(indice)
            RESULTADO_REMUNERACION_BRUTA_EVENTUAL = RESULTADO_REMUNERACION_BRUTA_EVENTUAL + remuneracion_con_descuento_prorrateo_no_habitual(indice) + remuneracion_sin_descuento_prorrateo_no_habitual(indice)
            RESULTADO_REMUNERACION_HORAS_EXTRAS = RESULTADO_REMUNERACION_HORAS_EXTRAS + horas_extras_dias_habiles(indice)
            RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS = RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS + remuneracion_movilidad_viaticos(indice)
            RESULTADO_REMUNERACION_MATERIAL_DIDACTICO = RESULTADO_REMUNERACION_MATERIAL_DIDACTICO + remuneracion_material_didactico(indice)
            RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO = RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO + horas_extras_dias_no_habiles(indice)
            RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO = RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO + remuneracion_movilidad_viaticos_exento(indice)
            RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO = RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO + remuneracion_material_didactico_exento(indice)
            ' The SAC, both actual and provision, goes to the taxed or the exempt SAC result using
            ' the same semester averages and thresholds as the accumulation.
            If indice <= 6 Then
                If remuneracion_promedio_primer_semestre > 150000 Then
                    RESULTADO_REMUNERACION_SAC_1RACUOTA = RESULTADO_REMUNERACION_SAC_1RACUOTA + remuneracion_sac_con_descuento(indice) + remuneracion_sac_sin_descuento(indice) + remuneracion_provision_sac_con_descuento(indice) + remuneracion_provision_sac_sin_descuento(indice)
                Else
                    RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO = RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO + remuneracion_sac_con_descuento(indice) + remuneracion_sac_sin_descuento(indice) + remuneracion_provision_sac_con_descuento(indice) + remuneracion_provision_sac_sin_descuento(indice)
                End If
            Else
                If remuneracion_promedio_segundo_semestre > 175000 Then
                    RESULTADO_REMUNERACION_SAC_2DACUOTA = RESULTADO_REMUNERACION_SAC_2DACUOTA + remuneracion_sac_con_descuento(indice) + remuneracion_sac_sin_descuento(indice) + remuneracion_provision_sac_con_descuento(indice) + remuneracion_provision_sac_sin_descuento(indice)
                Else
                    RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO = RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO + remuneracion_sac_con_descuento(indice) + remuneracion_sac_sin_descuento(indice) + remuneracion_provision_sac_con_descuento(indice) + remuneracion_provision_sac_sin_descuento(indice)
                End If
            End If
            ' The pension result includes the SAC parts of the contribution only when the
            ' reference remuneration exceeds 150000 (months 1 to 6) or 175000 (months 7 on). These
            ' are not the semester averages the accumulation uses, so the reported total can
            ' differ from the amount deducted.
            If indice <= 6 Then
                If remuneracion_bruta_referencia > 150000 Then
                    RESULTADO_DEDUCCION_JUBILACION = RESULTADO_DEDUCCION_JUBILACION + ju_sueldo(indice) + ju_prorrateo_no_habitual(indice) + ju_sac(indice) + ju_provision_sac(indice)
                Else
                    RESULTADO_DEDUCCION_JUBILACION = RESULTADO_DEDUCCION_JUBILACION + ju_sueldo(indice) + ju_prorrateo_no_habitual(indice)
                End If
            Else
                If remuneracion_bruta_referencia > 175000 Then
                    RESULTADO_DEDUCCION_JUBILACION = RESULTADO_DEDUCCION_JUBILACION + ju_sueldo(indice) + ju_prorrateo_no_habitual(indice) + ju_sac(indice) + ju_provision_sac(indice)
                Else
                    RESULTADO_DEDUCCION_JUBILACION = RESULTADO_DEDUCCION_JUBILACION + ju_sueldo(indice) + ju_prorrateo_no_habitual(indice)
                End If
            End If
            RESULTADO_DEDUCCION_OBRA_SOCIAL = RESULTADO_DEDUCCION_OBRA_SOCIAL + os(indice) + os_prorrateo_no_habitual(indice)
            RESULTADO_DEDUCCION_CUOTA_SINDICAL = RESULTADO_DEDUCCION_CUOTA_SINDICAL + gr(indice) + gr_prorrateo_no_habitual(indice)
            RESULTADO_DEDUCCION_OTROS_DESCUENTOS = RESULTADO_DEDUCCION_OTROS_DESCUENTOS + otros_descuentos(indice)
            RESULTADO_REMUNERACION_EMPLEADORES_BRUTA = RESULTADO_REMUNERACION_EMPLEADORES_BRUTA + remuneracion_con_descuento_empleadores(indice) + remuneracion_sin_descuento_empleadores(indice)
            RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL = RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL + remuneracion_con_descuento_prorrateo_no_habitual_empleadores(indice) + remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(indice)
            RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES = RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES + horas_extras_dias_habiles_empleadores(indice)
            RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES = RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES + remuneracion_movilidad_viaticos_empleadores(indice)
            RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES = RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES + remuneracion_material_didactico_empleadores(indice)
            RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES = RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES + horas_extras_dias_no_habiles_empleadores(indice)
            RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES = RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES + remuneracion_movilidad_viaticos_exento_empleadores(indice)
            RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES = RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES + remuneracion_material_didactico_exento_empleadores(indice)
            RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES = RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES + ju_empleadores(indice) + ju_prorrateo_no_habitual_empleadores(indice)
            RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES = RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES + os_empleadores(indice) + os_prorrateo_no_habitual_empleadores(indice)
            RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES = RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES + gr_empleadores(indice) + gr_prorrateo_no_habitual_empleadores(indice)
            RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES = RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES + otros_descuentos_empleadores(indice)
            RESULTADO_DEDUCCION_GASTOS_SEPELIO = RESULTADO_DEDUCCION_GASTOS_SEPELIO + gastossepeliomes(indice)
            RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS = RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS + gastosamortizacionrodados(indice)
            RESULTADO_DEDUCCION_DONACIONES_FISCO = RESULTADO_DEDUCCION_DONACIONES_FISCO + donacionesfisco(indice)
            RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS = RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS + intereseshipotecariosmes(indice)
            RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL = RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL + aportescapitalsocial(indice)
            RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION = RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION + aportescajaprevision(indice)
            RESULTADO_DEDUCCION_ALQUILER_VIVIENDA = RESULTADO_DEDUCCION_ALQUILER_VIVIENDA + gastosalquilervivienda(indice)
            RESULTADO_DEDUCCION_PERSONAL_DOMESTICO = RESULTADO_DEDUCCION_PERSONAL_DOMESTICO + personaldomestico(indice)
            RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR = RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR + gastosviaticos(indice)
            RESULTADO_DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO = RESULTADO_DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO + gastosindumentariatrabajo(indice)
            ' Mensual
            RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES = cuotasmedicoasistenciales(indice)
        Next

        ' Life insurance, private retirement plan and investment funds are reported as read,
        ' before any cap.
        RESULTADO_DEDUCCION_SEGURO_VIDA = seguro_vida_contratado_anual
        RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO = plan_retiro_privado_anual
        RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION = cuota_partes_fondos_inversion_anual

        ' Deducciones personales
        RESULTADO_DEDUCCION_GNI = deduccion_minimo
        RESULTADO_DEDUCCION_ESPECIAL = deduccion_especial
        ' Each Ley 20628 result is the increments stored for earlier months plus this month's
        ' increment.
        RESULTADO_DEDUCCION_ESPECIAL_UNO_LEY20628 = deduccion_especial_incrementada_uno_ley_20628_acumulada + deduccion_especial_incrementada_uno_ley_20628
        RESULTADO_DEDUCCION_ESPECIAL_DOS_LEY20628 = deduccion_especial_incrementada_dos_ley_20628_acumulada + deduccion_especial_incrementada_dos_ley_20628

        RESULTADO_DEDUCCION_HIJOS = deduccion_hijos
        RESULTADO_DEDUCCION_CONYUGE = deduccion_conyuge
        RESULTADO_DEDUCCION_FAMILIARES = deduccion_familiar

        ' The taxed total sums the reported remuneration results, own and other employers',
        ' excluding the exempt ones.
        RESULTADO_TOTAL_REMUNERACION_GRAVADA = RESULTADO_REMUNERACION_BRUTA + RESULTADO_REMUNERACION_BRUTA_EVENTUAL + RESULTADO_REMUNERACION_SAC_1RACUOTA + RESULTADO_REMUNERACION_SAC_2DACUOTA + RESULTADO_REMUNERACION_HORAS_EXTRAS + RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS + RESULTADO_REMUNERACION_MATERIAL_DIDACTICO + RESULTADO_REMUNERACION_EMPLEADORES_BRUTA + RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL + RESULTADO_REMUNERACION_EMPLEADORES_SAC_1RACUOTA + RESULTADO_REMUNERACION_EMPLEADORES_SAC_2DACUOTA + RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES + RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES + RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES
        RESULTADO_TOTAL_REMUNERACION_EXENTA = RESULTADO_REMUNERACION_EXENTO + RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO + RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO + RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO + RESULTADO_REMUNERACION_EXENTO_EMPLEADORES + RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES + RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES + RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES + RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO + RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO
        ' The general-deduction total adds contributions, discounts and F572 items as reported,
        ' uncapped. The medical-fund entry holds only month mes's value, because the loop assigns
        ' it rather than adding.
        RESULTADO_TOTAL_DEDUCCION_GENERAL = RESULTADO_DEDUCCION_JUBILACION + RESULTADO_DEDUCCION_OBRA_SOCIAL + RESULTADO_DEDUCCION_CUOTA_SINDICAL + RESULTADO_DEDUCCION_OTROS_DESCUENTOS + RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES + RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES + RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES + RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES + RESULTADO_DEDUCCION_SEGURO_VIDA + RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO + RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION + RESULTADO_DEDUCCION_GASTOS_SEPELIO + RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS + RESULTADO_DEDUCCION_DONACIONES_FISCO + RESULTADO_DEDUCCION_HONORARIOS_MEDICOS + RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS + RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL + RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION + RESULTADO_DEDUCCION_ALQUILER_VIVIENDA + RESULTADO_DEDUCCION_PERSONAL_DOMESTICO + RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR + RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES
        RESULTADO_TOTAL_DEDUCCION_PERSONAL = RESULTADO_DEDUCCION_GNI + RESULTADO_DEDUCCION_ESPECIAL + RESULTADO_DEDUCCION_ESPECIAL_UNO_LEY20628 + RESULTADO_DEDUCCION_ESPECIAL_DOS_LEY20628 + RESULTADO_DEDUCCION_ESPECIFICA + RESULTADO_DEDUCCION_FAMILIARES + RESULTADO_DEDUCCION_CONYUGE + RESULTADO_DEDUCCION_HIJOS

        ' Asignar la Retención
        Calcular = retencion_ganancias_del_mes

        ' Asignar los datos de la ley 20628
        RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628 = deduccion_especial_incrementada_uno_ley_20628
        RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628 = deduccion_especial_incrementada_dos_ley_20628

    End Function

    ''' <summary>
    ''' Returns the determined tax for the employee and month, computed as a normal payslip with all
    ''' loaders. A new instance keeps this object's fields untouched and starts every non-reset
    ''' total at 0.
    ''' </summary>
    Public Function Impuesto(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short, ByVal tipo_liquidacion As TiposLiquidacionGananciasENUM, ByVal oCONCEPTOS As Collection) As Decimal
        Dim oCLIQ = New ClassGanancias2021
        oCLIQ.Calcular(legajo, anio, mes, TiposLiquidacionGananciasENUM.Recibo_de_sueldo_normal, oCONCEPTOS, False)
        Impuesto = oCLIQ.RESULTADO_IMPUESTO_DETERMINADO
        oCLIQ = Nothing
    End Function

    ''' <summary>
    ''' Returns one month's first Ley 20628 increment. It uses a new instance, no concepts
    ''' collection and the optimisation flag, so only the payslip and family data that the increment
    ''' depends on are loaded. Calcular calls it for each earlier month when computing December of
    ''' 2021.
    ''' </summary>
    Public Function IncrementoDeduccionEspecialUnoMensualLey20628_2021(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short) As Decimal
        Dim oCLIQ = New ClassGanancias2021
        oCLIQ.Calcular(legajo, anio, mes, TiposLiquidacionGananciasENUM.Recibo_de_sueldo_normal, Nothing, True)
        IncrementoDeduccionEspecialUnoMensualLey20628_2021 = oCLIQ.RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628
        oCLIQ = Nothing
    End Function


End Class
