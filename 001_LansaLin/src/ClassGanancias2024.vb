' Computes, for one legajo, a year-to-date tax on remuneration and the amount to withhold in a
' given month. It uses the progressive bracket table GANANCIAS_ESCALA90 and deduction tables held
' in SQL Server. Calcular stores the legajo, year, month and settlement type and zeroes the
' monthly accumulators. It then fills them through a fixed chain of readers (payslip concepts,
' other employers, prorating of non-habitual amounts, personal deductions, caps, general
' deductions, prior withholdings) and hands over to Calcular_ganancias. Calcular_ganancias sums
' months 1 to mes, caps and subtracts deductions, picks a bracket, derives the determined tax,
' subtracts prior withholdings and caps MENSUAL results. It fills the public RESULTADO_ fields and
' returns the withholding; because all state lives in shared instance fields, Calcular must run
' first and the readers' order matters.
Imports System.Data.SqlClient
Imports BrimeLin.Module1
Imports BrareTor.Module2

Imports Melrilia_Tipos_SM.mTipos

''' <summary>
''' Instance fields carry every intermediate figure from the readers to Calcular_ganancias, so one
''' instance serves one calculation at a time. Calcular zeroes the monthly arrays and the three
''' family-deduction totals. Other scalar fields are overwritten only when their reader assigns
''' them: deduccion_minimo, deduccion_especial, the annual general deductions, the retention totals
''' and the bracket values. A reused instance can therefore carry values over from a previous call.
''' </summary>
Public Class ClassGanancias2024
#Region "PRIVATE"

   ''' <summary>
   ''' Set only by Calcular. mes is both the upper bound of every month loop and a direct array
   ''' index, so it must be 1 to 12; anio is formatted with four digits into the period keys the
   ''' queries compare against.
   ''' </summary>
   Private anio As Short
   Private mes As Short
   Private legajo As Long
   ''' <summary>
   ''' Chooses paths in the calculation: FINAL takes deduction amounts from month 12 and always uses
   ''' the SAC provision, only MENSUAL is capped by porcentaje_maximo_retenible, and ANUAL fixes
   ''' RESULTADO_FECHA_HASTA at year end.
   ''' </summary>
   Private tipo_liquidacion As TiposLiquidacionGananciasENUM
   ''' <summary>
   ''' Only tested against Nothing in LeerDatosRecibos to decide whether the in-memory pass runs;
   ''' the loop there walks M_CONCEPTOS.ColeccionConceptosLiquidacion.
   ''' </summary>
   Private _CONCEPTOS As Collection

   ''' <summary>
   ''' Each monthly array is declared with upper bound 12, giving slots 0 to 12, and the code uses
   ''' only slots 1 to 12, one per month. Arrays ending in _empleadores hold figures reported for
   ''' other employers. The _no_habitual arrays hold amounts in the month they were paid, and the
   ''' _prorrateo_no_habitual arrays hold the spread shares CalcularProrrateosConceptosNoHabituales
   ''' builds from them.
   ''' </summary>
   Private remuneracion_con_descuento(12) As Decimal
   ''' <summary>
   ''' Both receive INFORMAR amounts of REMUNERACION_BRUTA concepts, split by the concept's SAC
   ''' flag; both count in the taxable base, but only the sac_si part feeds the without-discount SAC
   ''' provision.
   ''' </summary>
   Private remuneracion_sin_descuento_computable_sac_si(12) As Decimal
   Private remuneracion_sin_descuento_computable_sac_no(12) As Decimal
   Private horas_extras_dias_habiles(12) As Decimal
   Private horas_extras_dias_no_habiles(12) As Decimal
   Private remuneracion_movilidad_viaticos(12) As Decimal
   Private remuneracion_material_didactico(12) As Decimal
   Private remuneracion_material_didactico_exento(12) As Decimal
   Private remuneracion_movilidad_viaticos_exento(12) As Decimal
   ''' <summary>
   ''' Provision amounts are written by Calcular_ganancias for every month except 6 and 12; those
   ''' two slots stay at the zero Calcular set.
   ''' </summary>
   Private remuneracion_provision_sac_con_descuento(12) As Decimal
   Private remuneracion_provision_sac_sin_descuento(12) As Decimal
   ''' <summary>
   ''' Filled from SAC_1RA_CUOTA concepts (con_descuento) and SAC_2DA_CUOTA concepts
   ''' (sin_descuento), added or subtracted according to the concept's MAS or MENOS type.
   ''' </summary>
   Private remuneracion_sac_con_descuento(12) As Decimal
   Private remuneracion_sac_sin_descuento(12) As Decimal
   Private remuneracion_con_descuento_no_habitual(12) As Decimal
   Private remuneracion_sin_descuento_no_habitual(12) As Decimal
   Private remuneracion_con_descuento_prorrateo_no_habitual(12) As Decimal
   Private remuneracion_sin_descuento_prorrateo_no_habitual(12) As Decimal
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
   ''' Filled from JUBILACION, OBRA_SOCIAL and GREMIAL concepts whose PRORRATEAR_GANANCIAS flag is
   ''' false; flagged ones go to the _no_habitual arrays and reach the tax only through their
   ''' prorated shares. The own employer's non-prorated ju, os and gr also set the SAC provision
   ''' discount percentage.
   ''' </summary>
   Private ju(12) As Decimal
   Private os(12) As Decimal
   Private gr(12) As Decimal
   ''' <summary>
   ''' Added unchanged from A_BUSCAR_RETENCION_OTROS_DESCUENTOS concepts whatever their MAS or MENOS
   ''' type, then subtracted with the other monthly discounts.
   ''' </summary>
   Private otros_descuentos(12) As Decimal
   Private ju_no_habitual(12) As Decimal
   Private os_no_habitual(12) As Decimal
   Private gr_no_habitual(12) As Decimal
   Private ju_prorrateo_no_habitual(12) As Decimal
   Private os_prorrateo_no_habitual(12) As Decimal
   Private gr_prorrateo_no_habitual(12) As Decimal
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
   ''' Monthly general deductions from LEGAJOS_F572_DEDUCCIONES_GENERALES, one value per concept and
   ''' month. LeerDeduccionesGenerales assigns rather than adds, and Calcular zeroes them first, so
   ''' when the optimization flag skips that reader every one of them counts as zero.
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
   ''' Year-to-date totals summed over all periods up to the current one rather than month by month.
   ''' Calcular never resets them, so with the optimization flag set they keep the values from this
   ''' instance's last full run, or zero on a fresh instance.
   ''' </summary>
   Private gastos_medicos_anual As Decimal
   Private seguro_vida_contratado_anual As Decimal = 0
   Private cuota_partes_fondos_inversion_anual As Decimal = 0
   Private plan_retiro_privado_anual As Decimal = 0

   ''' <summary>
   ''' Caps read from GANANCIAS_TOPES_DEDUCCIONES for the current period; Calcular_ganancias lowers
   ''' the seguro de vida, sepelio, intereses hipotecarios and personal doméstico totals to these
   ''' values when they exceed them.
   ''' </summary>
   Private tope_monto_seguro_vida As Decimal
   Private tope_monto_gastos_sepelio As Decimal
   Private tope_monto_itereses_hipotecarios As Decimal
   Private tope_monto_personal_domestico As Decimal

   ''' <summary>
   ''' 12 for FINAL settlements, otherwise mes; picks which period's row of GANANCIAS_DEDUCCIONES
   ''' supplies MINIMO and ESPECIAL.
   ''' </summary>
   Private mes_deducciones As Integer

   ''' <summary>
   ''' deduccion_minimo and deduccion_especial are assigned only when the GANANCIAS_DEDUCCIONES row
   ''' exists; hijos, conyuge and familiar are zeroed in Calcular and then accumulate one amount per
   ''' qualifying family row. Their sum, multiplied by 1.08333333333333, is subtracted as the
   ''' personal deductions.
   ''' </summary>
   Private deduccion_minimo As Decimal
   Private deduccion_especial As Decimal
   Private deduccion_hijos As Decimal
   Private deduccion_conyuge As Decimal
   Private deduccion_familiar As Decimal

   ''' <summary>
   ''' Each is a running total divided by a month count: minimo and especial by mes, the family ones
   ''' by the alta-to-baja span of the row just processed, so each family row overwrites the value.
   ''' </summary>
   Private deduccion_minimo_prorrateo_mensual As Decimal
   Private deduccion_especial_prorrateo_mensual As Decimal
   Private deduccion_hijos_prorrateo_mensual As Decimal
   Private deduccion_conyuge_prorrateo_mensual As Decimal
   Private deduccion_familiar_prorrateo_mensuala As Decimal

   ''' <summary>
   ''' Totals of tax already withheld: own payslip concepts through mes, other employers'
   ''' RETENCION_GA through the period, and GANANCIAS_AJUSTE_SIGUIENTE_EJERCICIO concepts in the
   ''' following year's payslips. Calcular_ganancias subtracts all three from the determined tax.
   ''' </summary>
   Private retenciones_ganancias_del_ejercicio As Decimal
   Private retenciones_ganancias_del_ejercicio_empleadores As Decimal
   Private ajuste_ganancias_siguiente_ejercicio As Decimal

   ''' <summary>
   ''' Rate read by EstablecerTramoTablaDeEscala; for MENSUAL runs the withholding cannot exceed
   ''' this percentage of the month's gross remuneracion_bruta_mes.
   ''' </summary>
   Private porcentaje_maximo_retenible As Decimal

   ''' <summary>
   ''' Sum of horas_extras_dias_habiles and its _empleadores counterpart from month 1 to mes;
   ''' EstablecerTramoTablaDeEscala subtracts it from the net taxable amount to choose the bracket
   ''' used for the tax.
   ''' </summary>
   Private horas_extras_dias_habiles_acumuladas As Decimal

   ''' <summary>
   ''' Year-to-date net taxable amount: accumulated taxable remuneration minus discounts, capped
   ''' general deductions and personal deductions. It can be negative; the tax is then zero and the
   ''' displayed value is floored at zero.
   ''' </summary>
   Private remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 As Decimal

   ''' <summary>
   ''' con_horas_extras is the bracket rate for the full net amount and is only displayed;
   ''' sin_con_horas_extras, monto_escala90 and excedente_escala90 come from the bracket of the net
   ''' amount minus overtime and are the ones impuesto_determinado uses.
   ''' </summary>
   Private porcentaje_escala90_con_horas_extras As Decimal
   Private porcentaje_escala90_sin_con_horas_extras As Decimal
   Private monto_escala90 As Decimal
   Private excedente_escala90 As Decimal

   Private impuesto_determinado As Decimal

   ''' <summary>
   ''' Determined tax minus every prior withholding and the IMPUESTO_A_RETENER_JUNIO_2024 amount,
   ''' before any monthly cap; shown as RESULTADO_IMPUESTO_SALDO.
   ''' </summary>
   Private retencion_antes_del_tope_porcentaje_maximo As Decimal

   ''' <summary>
   ''' Value Calcular and Calcular_ganancias return: the figure above, capped for MENSUAL runs; it
   ''' may be negative because no lower bound applies.
   ''' </summary>
   Private retencion_ganancias_del_mes As Decimal
   ''' <summary>
   ''' When True, Calcular skips LeerDeduccionesGenerales and LeerRentecionesGanancias, reusing
   ''' whatever annual deduction and retention totals the instance already holds.
   ''' </summary>
   Private flag_optimizar_por_llamada_deduccion_incrementada As Boolean
#End Region

#Region "PUBLIC"

   ''' <summary>
   ''' Public outputs set by Calcular_ganancias. The amount fields are zeroed there before being
   ''' refilled, so any the code does not assign afterwards, such as RESULTADO_DEDUCCION_ESPECIFICA,
   ''' stay zero.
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

   ''' <summary>
   ''' Set at the start of every Calcular_ganancias, either by recomputing the earlier month through
   ''' a ClassGanancias instance or by reading the stored value; subtracted from the determined tax
   ''' together with the other withholdings.
   ''' </summary>
   Public IMPUESTO_A_RETENER_JUNIO_2024 As Decimal

#End Region

#Region "PRIVATE METHODS"
   ''' <summary>
   ''' Adds payslip concepts into the monthly arrays, classifying them by tipo_ganancias and, where
   ''' it matters, by the concept's sign type. Two sources add into the same arrays: first the
   ''' in-memory concept list for the current month, then the stored payslips of months 1 to mes
   ''' from the database.
   ''' </summary>
   Private Sub LeerDatosRecibos()

      ' The in-memory pass runs only when MES_ACTIVADO is not greater than mes and a concept
      ' collection was supplied; passing Nothing as the collection skips it.
      If MES_ACTIVADO <= Me.mes Then
         If Not Me._CONCEPTOS Is Nothing Then
            For Each oCONCEPTO_leer_recibo As ClassConceptoLiquidacion In M_CONCEPTOS.ColeccionConceptosLiquidacion
               Select Case CType(oCONCEPTO_leer_recibo.tipo_ganancias, TiposConceptoGananciaENUM)
                  Case TiposConceptoGananciaENUM.REMUNERACION_BRUTA
                     ' MAS and COMPUTAR add the amount and MENOS subtracts it, while INFORMAR
                     ' amounts go to the sin_descuento arrays instead; any other sign type leaves
                     ' the totals unchanged.
                     Select Case oCONCEPTO_leer_recibo.tipo
                        Case TiposConceptoENUM.MAS
                           Me.remuneracion_con_descuento(Me.mes) += oCONCEPTO_leer_recibo.ValorMonto
                        Case TiposConceptoENUM.MENOS
                           Me.remuneracion_con_descuento(Me.mes) -= oCONCEPTO_leer_recibo.ValorMonto
                        Case TiposConceptoENUM.COMPUTAR
                           Me.remuneracion_con_descuento(Me.mes) += oCONCEPTO_leer_recibo.ValorMonto
                        Case TiposConceptoENUM.INFORMAR
                           ' A zero INFORMAR amount is skipped, which leaves both totals as they
                           ' were.
                           If oCONCEPTO_leer_recibo.ValorMonto = 0 Then
                           Else
                              If oCONCEPTO_leer_recibo.computa_SAC Then
                                 Me.remuneracion_sin_descuento_computable_sac_si(Me.mes) += oCONCEPTO_leer_recibo.ValorMonto
                              Else
                                 Me.remuneracion_sin_descuento_computable_sac_no(Me.mes) += oCONCEPTO_leer_recibo.ValorMonto
                              End If
                           End If

                     End Select
                  Case TiposConceptoGananciaENUM.REMUNERACION_NO_HABITUAL
                     Select Case oCONCEPTO_leer_recibo.tipo
                        Case TiposConceptoENUM.MAS
                           Me.remuneracion_con_descuento_no_habitual(Me.mes) += oCONCEPTO_leer_recibo.ValorMonto
                        Case TiposConceptoENUM.MENOS
                           Me.remuneracion_con_descuento_no_habitual(Me.mes) -= oCONCEPTO_leer_recibo.ValorMonto
                        Case TiposConceptoENUM.COMPUTAR
                           Me.remuneracion_con_descuento_no_habitual(Me.mes) += oCONCEPTO_leer_recibo.ValorMonto
                        Case TiposConceptoENUM.INFORMAR
                           Me.remuneracion_sin_descuento_no_habitual(Me.mes) += oCONCEPTO_leer_recibo.ValorMonto
                     End Select
                  ' Gravadas go to horas_extras_dias_habiles and exentas to
                  ' horas_extras_dias_no_habiles; only the latter are counted at half later, and
                  ' only the former count as accumulated overtime for the bracket choice.
                  Case TiposConceptoGananciaENUM.HORAS_EXTRAS_GRAVADAS
                     Select Case oCONCEPTO_leer_recibo.tipo
                        Case TiposConceptoENUM.MAS
                           Me.horas_extras_dias_habiles(Me.mes) += oCONCEPTO_leer_recibo.ValorMonto
                        Case TiposConceptoENUM.MENOS
                           Me.horas_extras_dias_habiles(Me.mes) -= oCONCEPTO_leer_recibo.ValorMonto
                     End Select
                  Case TiposConceptoGananciaENUM.HORAS_EXTRAS_EXENTAS
                     Select Case oCONCEPTO_leer_recibo.tipo
                        Case TiposConceptoENUM.MAS
                           Me.horas_extras_dias_no_habiles(Me.mes) += oCONCEPTO_leer_recibo.ValorMonto
                        Case TiposConceptoENUM.MENOS
                           Me.horas_extras_dias_no_habiles(Me.mes) -= oCONCEPTO_leer_recibo.ValorMonto
                     End Select
                  ' Taxable movilidad and viáticos amounts reach the display totals in
                  ' Calcular_ganancias, not the taxable base.
                  Case TiposConceptoGananciaENUM.MOVILIDAD_VIATICOS
                     Select Case oCONCEPTO_leer_recibo.tipo
                        Case TiposConceptoENUM.MAS
                           Me.remuneracion_movilidad_viaticos(Me.mes) += oCONCEPTO_leer_recibo.ValorMonto
                        Case TiposConceptoENUM.MENOS
                           Me.remuneracion_movilidad_viaticos(Me.mes) -= oCONCEPTO_leer_recibo.ValorMonto
                     End Select
                  Case TiposConceptoGananciaENUM.MOVILIDAD_VIATICOS_EXENTO
                     Select Case oCONCEPTO_leer_recibo.tipo
                        Case TiposConceptoENUM.MAS
                           Me.remuneracion_movilidad_viaticos_exento(Me.mes) += oCONCEPTO_leer_recibo.ValorMonto
                        Case TiposConceptoENUM.MENOS
                           Me.remuneracion_movilidad_viaticos_exento(Me.mes) -= oCONCEPTO_leer_recibo.ValorMonto
                     End Select
                  Case TiposConceptoGananciaENUM.MATERIAL_DIDACTICO
                     Select Case oCONCEPTO_leer_recibo.tipo
                        Case TiposConceptoENUM.MAS
                           Me.remuneracion_material_didactico(Me.mes) += oCONCEPTO_leer_recibo.ValorMonto
                        Case TiposConceptoENUM.MENOS
                           Me.remuneracion_material_didactico(Me.mes) -= oCONCEPTO_leer_recibo.ValorMonto
                     End Select
                  Case TiposConceptoGananciaENUM.MATERIAL_DIDACTICO_EXENTO
                     Select Case oCONCEPTO_leer_recibo.tipo
                        Case TiposConceptoENUM.MAS
                           Me.remuneracion_material_didactico_exento(Me.mes) += oCONCEPTO_leer_recibo.ValorMonto
                        Case TiposConceptoENUM.MENOS
                           Me.remuneracion_material_didactico_exento(Me.mes) -= oCONCEPTO_leer_recibo.ValorMonto
                     End Select
                  Case TiposConceptoGananciaENUM.SAC_1RA_CUOTA
                     Select Case oCONCEPTO_leer_recibo.tipo
                        Case TiposConceptoENUM.MAS
                           Me.remuneracion_sac_con_descuento(Me.mes) += oCONCEPTO_leer_recibo.ValorMonto
                        Case TiposConceptoENUM.MENOS
                           Me.remuneracion_sac_con_descuento(Me.mes) -= oCONCEPTO_leer_recibo.ValorMonto
                     End Select
                  Case TiposConceptoGananciaENUM.SAC_2DA_CUOTA
                     Select Case oCONCEPTO_leer_recibo.tipo
                        Case TiposConceptoENUM.MAS
                           Me.remuneracion_sac_sin_descuento(Me.mes) += oCONCEPTO_leer_recibo.ValorMonto
                        Case TiposConceptoENUM.MENOS
                           Me.remuneracion_sac_sin_descuento(Me.mes) -= oCONCEPTO_leer_recibo.ValorMonto
                     End Select
                  Case TiposConceptoGananciaENUM.JUBILACION
                     ' prorratear_ganancias decides whether the discount counts in full in its
                     ' month or is spread by CalcularProrrateosConceptosNoHabituales.
                     If oCONCEPTO_leer_recibo.prorratear_ganancias = False Then
                        Me.ju(Me.mes) += oCONCEPTO_leer_recibo.ValorMonto
                     Else
                        Me.ju_no_habitual(Me.mes) += oCONCEPTO_leer_recibo.ValorMonto
                     End If
                  Case TiposConceptoGananciaENUM.OBRA_SOCIAL
                     If oCONCEPTO_leer_recibo.prorratear_ganancias = False Then
                        Me.os(Me.mes) += oCONCEPTO_leer_recibo.ValorMonto
                     Else
                        Me.os_no_habitual(Me.mes) += oCONCEPTO_leer_recibo.ValorMonto
                     End If
                  Case TiposConceptoGananciaENUM.GREMIAL
                     If oCONCEPTO_leer_recibo.prorratear_ganancias = False Then
                        Me.gr(Me.mes) += oCONCEPTO_leer_recibo.ValorMonto
                     Else
                        Me.gr_no_habitual(Me.mes) += oCONCEPTO_leer_recibo.ValorMonto
                     End If
                  Case TiposConceptoGananciaENUM.A_BUSCAR_RETENCION_OTROS_DESCUENTOS
                     Me.otros_descuentos(Me.mes) += oCONCEPTO_leer_recibo.ValorMonto

                  ' These types, and any value without a Case, leave every accumulator unchanged.
                  Case TiposConceptoGananciaENUM.TOTALES_SIN_IMPORTANCIA

                  Case TiposConceptoGananciaENUM.DEDUCCION_ESPECIAL_INCREMENTO
                     Me.incrementoDeduccionEspecial(Me.mes) += oCONCEPTO_leer_recibo.ValorMonto

                  Case TiposConceptoGananciaENUM.SAC_PROPORCIONAL
                  Case TiposConceptoGananciaENUM.BONOS_PRODUCTIVIDAD_BRUTO
                  Case TiposConceptoGananciaENUM.BONOS_PRODUCTIVIDAD_EXENTO
                  Case TiposConceptoGananciaENUM.FALLO_CAJA
                  Case TiposConceptoGananciaENUM.REMUNERACION_EXENTO
                  Case TiposConceptoGananciaENUM.SEGURO_RETIRO_JUBILADOS_EXENTO
                  Case TiposConceptoGananciaENUM.INDEMNIZACION_ESPECIAL_EXENTA_MESES
                  Case TiposConceptoGananciaENUM.INDEMNIZACION_ESPECIAL_EXENTA_ANIOS
                  Case TiposConceptoGananciaENUM.LEY_27346
                  Case TiposConceptoGananciaENUM.JUBILACION_COMPLEMENTARIA
                  Case TiposConceptoGananciaENUM.GUARDERIAS
                  Case TiposConceptoGananciaENUM.ASIGNACIONES_HIJOS
                  Case TiposConceptoGananciaENUM.EGRESOS_ESCOLARES
                  Case TiposConceptoGananciaENUM.GASTOS_PARA_CHOFER
                  Case TiposConceptoGananciaENUM.EXENTO_ARTICULO_82
                  Case TiposConceptoGananciaENUM.INDEMNIZACION_TRANSABLE
                  Case TiposConceptoGananciaENUM.SUBSIDIO_INDEMNIZACION
                  Case TiposConceptoGananciaENUM.TOTAL_INDEMNIZACION_NO_GRAVADO


               End Select
            Next

         End If

      End If

      ' Second source: one connection and one query per month from 1 to mes, including the current
      ' month, whose rows add onto whatever the in-memory pass already put there.
      Using Cadena_sql As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
         Cadena_sql.Open()

         For mes_leer_recibo As Integer = 1 To Me.mes
            ' Joins each payslip concept with its CONCEPTOS definition to get the SAC flag,
            ' tipo_ganancias and prorating flag the classification needs; legajo, anio and month
            ' are numeric and concatenated into the text.
            Dim Texto_sql As String = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO, CONCEPTOS.SAC, CONCEPTOS.TIPO_GANANCIAS, CONCEPTOS.PRORRATEAR_GANANCIAS FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & Me.legajo & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & Me.anio & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & mes_leer_recibo
            Using Orecibo_concepto_sql As New SqlClient.SqlCommand(Texto_sql, Cadena_sql)
               Dim Lectorrecibo_concepto_sql As SqlDataReader = Orecibo_concepto_sql.ExecuteReader

               Do While Lectorrecibo_concepto_sql.Read
                  ' Same classification as the in-memory pass, except that zero INFORMAR amounts
                  ' are not skipped, which only adds zero.
                  Select Case CType(Lectorrecibo_concepto_sql("tipo_ganancias"), TiposConceptoGananciaENUM)
                     Case TiposConceptoGananciaENUM.REMUNERACION_BRUTA
                        Select Case CType(Lectorrecibo_concepto_sql("TIPO"), TiposConceptoENUM)
                           Case TiposConceptoENUM.MAS
                              Me.remuneracion_con_descuento(mes_leer_recibo) += CType(Lectorrecibo_concepto_sql("MONTO"), Decimal)
                           Case TiposConceptoENUM.MENOS
                              Me.remuneracion_con_descuento(mes_leer_recibo) -= CType(Lectorrecibo_concepto_sql("MONTO"), Decimal)
                           Case TiposConceptoENUM.COMPUTAR
                              Me.remuneracion_con_descuento(mes_leer_recibo) += CType(Lectorrecibo_concepto_sql("MONTO"), Decimal)
                           Case TiposConceptoENUM.INFORMAR
                              If CType(Lectorrecibo_concepto_sql("SAC"), Boolean) = True Then
                                 Me.remuneracion_sin_descuento_computable_sac_si(mes_leer_recibo) += CType(Lectorrecibo_concepto_sql("MONTO"), Decimal)
                              Else
                                 Me.remuneracion_sin_descuento_computable_sac_no(mes_leer_recibo) += CType(Lectorrecibo_concepto_sql("MONTO"), Decimal)
                              End If
                        End Select
                     Case TiposConceptoGananciaENUM.MOVILIDAD_VIATICOS
                        Select Case CType(Lectorrecibo_concepto_sql("TIPO"), TiposConceptoENUM)
                           Case TiposConceptoENUM.MAS
                              Me.remuneracion_movilidad_viaticos(mes_leer_recibo) += CType(Lectorrecibo_concepto_sql("MONTO"), Decimal)
                           Case TiposConceptoENUM.MENOS
                              Me.remuneracion_movilidad_viaticos(mes_leer_recibo) -= CType(Lectorrecibo_concepto_sql("MONTO"), Decimal)
                        End Select
                     Case TiposConceptoGananciaENUM.MOVILIDAD_VIATICOS_EXENTO
                        Select Case CType(Lectorrecibo_concepto_sql("TIPO"), TiposConceptoENUM)
                           Case TiposConceptoENUM.MAS
                              Me.remuneracion_movilidad_viaticos_exento(mes_leer_recibo) += CType(Lectorrecibo_concepto_sql("MONTO"), Decimal)
                           Case TiposConceptoENUM.MENOS
                              Me.remuneracion_movilidad_viaticos_exento(mes_leer_recibo) -= CType(Lectorrecibo_concepto_sql("MONTO"), Decimal)
                        End Select
                     Case TiposConceptoGananciaENUM.MATERIAL_DIDACTICO
                        Select Case CType(Lectorrecibo_concepto_sql("TIPO"), TiposConceptoENUM)
                           Case TiposConceptoENUM.MAS
                              Me.remuneracion_material_didactico(mes_leer_recibo) += CType(Lectorrecibo_concepto_sql("MONTO"), Decimal)
                           Case TiposConceptoENUM.MENOS
                              Me.remuneracion_material_didactico(mes_leer_recibo) -= CType(Lectorrecibo_concepto_sql("MONTO"), Decimal)
                        End Select
                     Case TiposConceptoGananciaENUM.MATERIAL_DIDACTICO_EXENTO
                        Select Case CType(Lectorrecibo_concepto_sql("TIPO"), TiposConceptoENUM)
                           Case TiposConceptoENUM.MAS
                              Me.remuneracion_material_didactico_exento(mes_leer_recibo) += CType(Lectorrecibo_concepto_sql("MONTO"), Decimal)
                           Case TiposConceptoENUM.MENOS
                              Me.remuneracion_material_didactico_exento(mes_leer_recibo) -= CType(Lectorrecibo_concepto_sql("MONTO"), Decimal)
                        End Select
                     Case TiposConceptoGananciaENUM.HORAS_EXTRAS_GRAVADAS
                        Select Case CType(Lectorrecibo_concepto_sql("TIPO"), TiposConceptoENUM)
                           Case TiposConceptoENUM.MAS
                              Me.horas_extras_dias_habiles(mes_leer_recibo) += CType(Lectorrecibo_concepto_sql("MONTO"), Decimal)
                           Case TiposConceptoENUM.MENOS
                              Me.horas_extras_dias_habiles(mes_leer_recibo) -= CType(Lectorrecibo_concepto_sql("MONTO"), Decimal)
                        End Select
                     Case TiposConceptoGananciaENUM.HORAS_EXTRAS_EXENTAS
                        Select Case CType(Lectorrecibo_concepto_sql("TIPO"), TiposConceptoENUM)
                           Case TiposConceptoENUM.MAS
                              Me.horas_extras_dias_no_habiles(mes_leer_recibo) += CType(Lectorrecibo_concepto_sql("MONTO"), Decimal)
                           Case TiposConceptoENUM.MENOS
                              Me.horas_extras_dias_no_habiles(mes_leer_recibo) -= CType(Lectorrecibo_concepto_sql("MONTO"), Decimal)
                        End Select
                     Case TiposConceptoGananciaENUM.REMUNERACION_NO_HABITUAL
                        Select Case CType(Lectorrecibo_concepto_sql("TIPO"), TiposConceptoENUM)
                           Case TiposConceptoENUM.MAS
                              Me.remuneracion_con_descuento_no_habitual(mes_leer_recibo) += CType(Lectorrecibo_concepto_sql("MONTO"), Decimal)
                           Case TiposConceptoENUM.MENOS
                              Me.remuneracion_con_descuento_no_habitual(mes_leer_recibo) -= CType(Lectorrecibo_concepto_sql("MONTO"), Decimal)
                           Case TiposConceptoENUM.COMPUTAR
                              Me.remuneracion_con_descuento_no_habitual(mes_leer_recibo) += CType(Lectorrecibo_concepto_sql("MONTO"), Decimal)
                           Case TiposConceptoENUM.INFORMAR
                              Me.remuneracion_sin_descuento_no_habitual(mes_leer_recibo) += CType(Lectorrecibo_concepto_sql("MONTO"), Decimal)
                        End Select
                     Case TiposConceptoGananciaENUM.SAC_1RA_CUOTA
                        Select Case CType(Lectorrecibo_concepto_sql("TIPO"), TiposConceptoENUM)
                           Case TiposConceptoENUM.MAS
                              Me.remuneracion_sac_con_descuento(mes_leer_recibo) += CType(Lectorrecibo_concepto_sql("MONTO"), Decimal)
                           Case TiposConceptoENUM.MENOS
                              Me.remuneracion_sac_con_descuento(mes_leer_recibo) -= CType(Lectorrecibo_concepto_sql("MONTO"), Decimal)
                        End Select
                     Case TiposConceptoGananciaENUM.SAC_2DA_CUOTA
                        Select Case CType(Lectorrecibo_concepto_sql("TIPO"), TiposConceptoENUM)
                           Case TiposConceptoENUM.MAS
                              Me.remuneracion_sac_sin_descuento(mes_leer_recibo) += CType(Lectorrecibo_concepto_sql("MONTO"), Decimal)
                           Case TiposConceptoENUM.MENOS
                              Me.remuneracion_sac_sin_descuento(mes_leer_recibo) -= CType(Lectorrecibo_concepto_sql("MONTO"), Decimal)
                        End Select
                     Case TiposConceptoGananciaENUM.JUBILACION
                        If CType(Lectorrecibo_concepto_sql("PRORRATEAR_GANANCIAS"), Boolean) = False Then
                           Me.ju(mes_leer_recibo) += CType(Lectorrecibo_concepto_sql("MONTO"), Decimal)
                        Else
                           Me.ju_no_habitual(mes_leer_recibo) += CType(Lectorrecibo_concepto_sql("MONTO"), Decimal)
                        End If
                     Case TiposConceptoGananciaENUM.OBRA_SOCIAL
                        If CType(Lectorrecibo_concepto_sql("PRORRATEAR_GANANCIAS"), Boolean) = False Then
                           Me.os(mes_leer_recibo) += CType(Lectorrecibo_concepto_sql("MONTO"), Decimal)
                        Else
                           Me.os_no_habitual(mes_leer_recibo) += CType(Lectorrecibo_concepto_sql("MONTO"), Decimal)
                        End If
                     Case TiposConceptoGananciaENUM.GREMIAL
                        If CType(Lectorrecibo_concepto_sql("PRORRATEAR_GANANCIAS"), Boolean) = False Then
                           Me.gr(mes_leer_recibo) += CType(Lectorrecibo_concepto_sql("MONTO"), Decimal)
                        Else
                           Me.gr_no_habitual(mes_leer_recibo) += CType(Lectorrecibo_concepto_sql("MONTO"), Decimal)
                        End If
                     Case TiposConceptoGananciaENUM.A_BUSCAR_RETENCION_OTROS_DESCUENTOS
                        Me.otros_descuentos(mes_leer_recibo) += CType(Lectorrecibo_concepto_sql("MONTO"), Decimal)

                     Case TiposConceptoGananciaENUM.DEDUCCION_ESPECIAL_INCREMENTO
                        Me.incrementoDeduccionEspecial(mes_leer_recibo) += CType(Lectorrecibo_concepto_sql("MONTO"), Decimal)

                     Case TiposConceptoGananciaENUM.SAC_PROPORCIONAL
                     Case TiposConceptoGananciaENUM.BONOS_PRODUCTIVIDAD_BRUTO
                     Case TiposConceptoGananciaENUM.BONOS_PRODUCTIVIDAD_EXENTO
                     Case TiposConceptoGananciaENUM.FALLO_CAJA
                     Case TiposConceptoGananciaENUM.REMUNERACION_EXENTO
                     Case TiposConceptoGananciaENUM.SEGURO_RETIRO_JUBILADOS_EXENTO
                     Case TiposConceptoGananciaENUM.INDEMNIZACION_ESPECIAL_EXENTA_MESES
                     Case TiposConceptoGananciaENUM.INDEMNIZACION_ESPECIAL_EXENTA_ANIOS
                     Case TiposConceptoGananciaENUM.LEY_27346
                     Case TiposConceptoGananciaENUM.JUBILACION_COMPLEMENTARIA
                     Case TiposConceptoGananciaENUM.GUARDERIAS
                     Case TiposConceptoGananciaENUM.ASIGNACIONES_HIJOS
                     Case TiposConceptoGananciaENUM.EGRESOS_ESCOLARES
                     Case TiposConceptoGananciaENUM.GASTOS_PARA_CHOFER
                     Case TiposConceptoGananciaENUM.EXENTO_ARTICULO_82
                     Case TiposConceptoGananciaENUM.INDEMNIZACION_TRANSABLE
                     Case TiposConceptoGananciaENUM.SUBSIDIO_INDEMNIZACION
                     Case TiposConceptoGananciaENUM.TOTAL_INDEMNIZACION_NO_GRAVADO


                  End Select
               Loop
               ' Closed explicitly before the next month's command runs on the same connection,
               ' since a connection allows only one open reader unless MARS is enabled.
               Lectorrecibo_concepto_sql.Close()
            End Using
         Next

      End Using

   End Sub

   ''' <summary>
   ''' Adds the other-employer figures declared per period in LEGAJOS_F572_OTROS_EMPLEADORES to the
   ''' _empleadores arrays, one query per month 1 to mes; several rows in one period are summed.
   ''' </summary>
   Private Sub LeerOtrosEmpleadoresF572()

      Using Cuenta_sql As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
         Cuenta_sql.Open()
         For mes_leer_recibo As Integer = 1 To Me.mes
            ' Period keys are a four-digit year, a slash and a two-digit month, so month 3 becomes
            ' 03; EJERCICIO is matched against the year as text.
            Dim periodo0 As String = Format(anio, "0000") & "/" & Format(mes_leer_recibo, "00")

            Dim Texto_sql As String = "SELECT * FROM LEGAJOS_F572_OTROS_EMPLEADORES WHERE LEGAJO = " & Me.legajo & " AND EJERCICIO = '" & LTrim(Me.anio.ToString) & "' AND PERIODO = '" & periodo0 & "'"
            Using Comando_sql As New SqlClient.SqlCommand(Texto_sql, Cuenta_sql)
               Dim Lector_sql As SqlDataReader = Comando_sql.ExecuteReader

               Do While Lector_sql.Read

                  ' bruto2 goes to the non-habitual array and is prorated later, while bruto1 is
                  ' the habitual remuneration; the retention columns ending in 1 and 2 split each
                  ' discount the same way.
                  Me.remuneracion_con_descuento_no_habitual_empleadores(mes_leer_recibo) += CType(Lector_sql("bruto2"), Decimal)

                  Me.remuneracion_sac_empleadores(mes_leer_recibo) += CType(Lector_sql("sac"), Decimal)

                  Me.ju_empleadores(mes_leer_recibo) += CType(Lector_sql("retencion_ju1"), Decimal)
                  Me.ju_no_habitual_empleadores(mes_leer_recibo) += CType(Lector_sql("retencion_ju2"), Decimal)
                  Me.os_empleadores(mes_leer_recibo) += CType(Lector_sql("retencion_os1"), Decimal)
                  Me.os_no_habitual_empleadores(mes_leer_recibo) += CType(Lector_sql("retencion_os2"), Decimal)
                  Me.gr_empleadores(mes_leer_recibo) += CType(Lector_sql("retencion_gr1"), Decimal)
                  Me.gr_no_habitual_empleadores(mes_leer_recibo) += CType(Lector_sql("retencion_gr2"), Decimal)

                  Me.otros_descuentos_empleadores(mes_leer_recibo) += CType(Lector_sql("otras_retenciones"), Decimal)

                  Me.remuneracion_con_descuento_empleadores(mes_leer_recibo) += CType(Lector_sql("bruto1"), Decimal)
               Loop
               Lector_sql.Close()

            End Using
         Next
      End Using

   End Sub

   ''' <summary>
   ''' Spreads each month's non-habitual amount evenly over the months left in the year and credits
   ''' every month up to mes with its share of all payments made in that month or earlier. Example:
   ''' 10,000 paid in month 3 is divided by 12 - 3 + 1 = 10, so with mes 5 the months 3, 4 and 5
   ''' each receive 1,000. It must run after both readers and on arrays Calcular zeroed, since it
   ''' adds with +=.
   ''' </summary>
   Private Sub CalcularProrrateosConceptosNoHabituales()

      For mes_leer_recibo As Integer = 1 To Me.mes
         For mes_prorrateo As Integer = 1 To mes_leer_recibo
            ' Count of months from mes_prorrateo through December, from 12 for month 1 down to 1
            ' for month 12, so the divisor never reaches zero.
            Dim cantidad_meses_prorrateo_no_habitual As Integer = 12 - mes_prorrateo + 1

            Me.remuneracion_con_descuento_prorrateo_no_habitual(mes_leer_recibo) += Me.remuneracion_con_descuento_no_habitual(mes_prorrateo) / cantidad_meses_prorrateo_no_habitual
            Me.remuneracion_sin_descuento_prorrateo_no_habitual(mes_leer_recibo) += Me.remuneracion_sin_descuento_no_habitual(mes_prorrateo) / cantidad_meses_prorrateo_no_habitual

            Me.remuneracion_con_descuento_prorrateo_no_habitual_empleadores(mes_leer_recibo) += Me.remuneracion_con_descuento_no_habitual_empleadores(mes_prorrateo) / cantidad_meses_prorrateo_no_habitual
            Me.remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(mes_leer_recibo) += Me.remuneracion_sin_descuento_no_habitual_empleadores(mes_prorrateo) / cantidad_meses_prorrateo_no_habitual

            Me.ju_prorrateo_no_habitual(mes_leer_recibo) += Me.ju_no_habitual(mes_prorrateo) / cantidad_meses_prorrateo_no_habitual
            Me.os_prorrateo_no_habitual(mes_leer_recibo) += Me.os_no_habitual(mes_prorrateo) / cantidad_meses_prorrateo_no_habitual
            Me.gr_prorrateo_no_habitual(mes_leer_recibo) += Me.gr_no_habitual(mes_prorrateo) / cantidad_meses_prorrateo_no_habitual

            Me.ju_prorrateo_no_habitual_empleadores(mes_leer_recibo) += Me.ju_no_habitual_empleadores(mes_prorrateo) / cantidad_meses_prorrateo_no_habitual
            Me.os_prorrateo_no_habitual_empleadores(mes_leer_recibo) += Me.os_no_habitual_empleadores(mes_prorrateo) / cantidad_meses_prorrateo_no_habitual
            Me.gr_prorrateo_no_habitual_empleadores(mes_leer_recibo) += Me.gr_no_habitual_empleadores(mes_prorrateo) / cantidad_meses_prorrateo_no_habitual
         Next
      Next
   End Sub

   ''' <summary>
   ''' Loads the general deductions: per month, one summed amount for each listed CONCEPTO, then
   ''' four year-to-date totals. Every query uses ISNULL(SUM(MONTO), 0), so a concept without rows
   ''' yields 0 rather than DBNull and the Decimal conversion succeeds.
   ''' </summary>
   Private Sub LeerDeduccionesGenerales()

      Using Cuenta_sql As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
         Cuenta_sql.Open()

         Dim Texto_sql As String

         For mes_leer_recibo As Integer = 1 To Me.mes
            Dim periodo0 As String = Format(anio, "0000") & "/" & Format(mes_leer_recibo, "00")

            ' CONCEPTO strings must match the stored values exactly; a concept stored under
            ' another spelling simply sums to zero.
            Texto_sql = "SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'CUOTAS MEDICAS' AND LEGAJO = " & Me.legajo & " AND EJERCICIO = '" & LTrim(Me.anio.ToString) & "' AND PERIODO = '" & periodo0 & "'"
            Using Comando_sql As New SqlClient.SqlCommand(Texto_sql, Cuenta_sql)
               cuotasmedicoasistenciales(mes_leer_recibo) = CType(Comando_sql.ExecuteScalar, Decimal)
            End Using

            Texto_sql = "SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'DONACIONES' AND LEGAJO = " & Me.legajo & " AND EJERCICIO = '" & LTrim(Me.anio.ToString) & "' AND PERIODO = '" & periodo0 & "'"
            Using Comando_sql As New SqlClient.SqlCommand(Texto_sql, Cuenta_sql)
               Me.donacionesfisco(mes_leer_recibo) = CType(Comando_sql.ExecuteScalar, Decimal)
            End Using

            Texto_sql = "SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'PERSONAL DOMESTICO' AND LEGAJO = " & Me.legajo & " AND EJERCICIO = '" & LTrim(Me.anio.ToString) & "' AND PERIODO = '" & periodo0 & "'"
            Using Comando_sql As New SqlClient.SqlCommand(Texto_sql, Cuenta_sql)
               Me.personaldomestico(mes_leer_recibo) = CType(Comando_sql.ExecuteScalar, Decimal)
            End Using

            Texto_sql = "SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'INTERESES HIPOTECARIOS' AND LEGAJO = " & Me.legajo & " AND EJERCICIO = '" & LTrim(Me.anio.ToString) & "' AND PERIODO = '" & periodo0 & "'"
            Using Comando_sql As New SqlClient.SqlCommand(Texto_sql, Cuenta_sql)
               Me.intereseshipotecariosmes(mes_leer_recibo) = CType(Comando_sql.ExecuteScalar, Decimal)
            End Using

            Texto_sql = "SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'SEPELIO' AND LEGAJO = " & Me.legajo & " AND EJERCICIO = '" & LTrim(Me.anio.ToString) & "' AND PERIODO = '" & periodo0 & "'"
            Using Comando_sql As New SqlClient.SqlCommand(Texto_sql, Cuenta_sql)
               gastossepeliomes(mes_leer_recibo) = CType(Comando_sql.ExecuteScalar, Decimal)
            End Using

            Texto_sql = "SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'AMORTIZACION RODADOS' AND LEGAJO = " & Me.legajo & " AND EJERCICIO = '" & LTrim(Me.anio.ToString) & "' AND PERIODO = '" & periodo0 & "'"
            Using Comando_sql As New SqlClient.SqlCommand(Texto_sql, Cuenta_sql)
               gastosamortizacionrodados(mes_leer_recibo) = CType(Comando_sql.ExecuteScalar, Decimal)
            End Using

            Texto_sql = "SELECT ISNULL(SUM(MONTO), 0)  FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'APORTES CAPITAL SOCIAL' AND LEGAJO = " & Me.legajo & " AND EJERCICIO = '" & LTrim(Me.anio.ToString) & "' AND PERIODO = '" & periodo0 & "'"
            Using Comando_sql As New SqlClient.SqlCommand(Texto_sql, Cuenta_sql)
               aportescapitalsocial(mes_leer_recibo) = CType(Comando_sql.ExecuteScalar, Decimal)
            End Using

            Texto_sql = "SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'APORTES CAJA PREVISION' AND LEGAJO = " & Me.legajo & " AND EJERCICIO = '" & LTrim(Me.anio.ToString) & "' AND PERIODO = '" & periodo0 & "'"
            Using Comando_sql As New SqlClient.SqlCommand(Texto_sql, Cuenta_sql)
               aportescajaprevision(mes_leer_recibo) = CType(Comando_sql.ExecuteScalar, Decimal)
            End Using

            Texto_sql = "SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'ALQUILER VIVIENDA' AND LEGAJO = " & Me.legajo & " AND EJERCICIO = '" & LTrim(Me.anio.ToString) & "' AND PERIODO = '" & periodo0 & "'"
            Using Comando_sql As New SqlClient.SqlCommand(Texto_sql, Cuenta_sql)
               gastosalquilervivienda(mes_leer_recibo) = CType(Comando_sql.ExecuteScalar, Decimal)
            End Using

            Texto_sql = "SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'VIATICOS PAGADOS POR EMPLEADOR' AND LEGAJO = " & Me.legajo & " AND EJERCICIO = '" & LTrim(Me.anio.ToString) & "' AND PERIODO = '" & periodo0 & "'"
            Using Comando_sql As New SqlClient.SqlCommand(Texto_sql, Cuenta_sql)
               gastosviaticos(mes_leer_recibo) = CType(Comando_sql.ExecuteScalar, Decimal)
            End Using

            Texto_sql = "SELECT ISNULL(SUM(MONTO), 0)  FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'INDUMENTARIA TRABAJO' AND LEGAJO = " & Me.legajo & " AND EJERCICIO = '" & LTrim(Me.anio.ToString) & "' AND PERIODO = '" & periodo0 & "'"
            Using Comando_sql As New SqlClient.SqlCommand(Texto_sql, Cuenta_sql)
               gastosindumentariatrabajo(mes_leer_recibo) = CType(Comando_sql.ExecuteScalar, Decimal)
            End Using
         Next

         'Acumulado anuales
         Texto_sql = "SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'GASTOS MEDICOS' AND LEGAJO = " & Me.legajo & " AND EJERCICIO = '" & LTrim(Str(anio)) & "' AND PERIODO <= '" & Format(Me.anio, "0000") & "/" & Format(Me.mes, "00") & "'"
         ' The query above sums GASTOS MEDICOS for every period up to the current one. Str puts a
         ' leading space before a positive number, which LTrim removes so EJERCICIO compares
         ' against plain digits, and the zero-padded period key lets the string test PERIODO <=
         ' follow month order.
         Using Comando_sql As New SqlClient.SqlCommand(Texto_sql, Cuenta_sql)
            Me.gastos_medicos_anual = CType(Comando_sql.ExecuteScalar, Decimal)
         End Using

         Texto_sql = "SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'SEGURO DE VIDA' AND LEGAJO = " & Me.legajo & " AND EJERCICIO = '" & LTrim(Str(anio)) & "' AND PERIODO <= '" & Format(Me.anio, "0000") & "/" & Format(Me.mes, "00") & "'"
         Using Comando_sql As New SqlClient.SqlCommand(Texto_sql, Cuenta_sql)
            Me.seguro_vida_contratado_anual = CType(Comando_sql.ExecuteScalar, Decimal)
         End Using

         Texto_sql = "SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'CUOTAPARTES FONDOS INVERSION' AND LEGAJO = " & Me.legajo & " AND EJERCICIO = '" & LTrim(Str(anio)) & "' AND PERIODO <= '" & Format(Me.anio, "0000") & "/" & Format(Me.mes, "00") & "'"
         Using Comando_sql As New SqlClient.SqlCommand(Texto_sql, Cuenta_sql)
            Me.cuota_partes_fondos_inversion_anual = CType(Comando_sql.ExecuteScalar, Decimal)
         End Using

         Texto_sql = "SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'PLAN DE RETIRO PRIVADO' AND LEGAJO = " & Me.legajo & " AND EJERCICIO = '" & LTrim(Str(anio)) & "' AND PERIODO <= '" & Format(Me.anio, "0000") & "/" & Format(Me.mes, "00") & "'"
         Using Comando_sql As New SqlClient.SqlCommand(Texto_sql, Cuenta_sql)
            Me.plan_retiro_privado_anual = CType(Comando_sql.ExecuteScalar, Decimal)
         End Using

      End Using

   End Sub

   ''' <summary>
   ''' Reads the four caps for the current period. A row for the period must exist: the fields are
   ''' read right after Read without testing its result, so the call throws when none is found.
   ''' </summary>
   Private Sub LeerTopesMontoDeduccionesGenerales()

      Using Cuenta_sql As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
         Cuenta_sql.Open()

         Dim Texto_sql As String = "SELECT * FROM GANANCIAS_TOPES_DEDUCCIONES WHERE PERIODO = '" & Format(Me.anio, "0000") & "/" & Format(Me.mes, "00") & "'"

         Using Comando_sql As New SqlClient.SqlCommand(Texto_sql, Cuenta_sql)
            Dim Lector_sql As SqlDataReader = Comando_sql.ExecuteReader
            Lector_sql.Read()

            Me.tope_monto_seguro_vida = CType(Lector_sql("SEGURO_VIDA"), Decimal)
            Me.tope_monto_gastos_sepelio = CType(Lector_sql("GASTOS_SEPELIO"), Decimal)
            Me.tope_monto_itereses_hipotecarios = CType(Lector_sql("INTERESES_HIPOTECARIOS"), Decimal)
            Me.tope_monto_personal_domestico = CType(Lector_sql("PERSONAL_DOMESTICO"), Decimal)

            Lector_sql.Close()
         End Using
      End Using
   End Sub

   ''' <summary>
   ''' Derives the personal deductions: minimum and special amounts from the deduction table, then
   ''' one amount per qualifying family member declared up to the current period, each taken as the
   ''' difference of two table values plus any per-legajo increments.
   ''' </summary>
   Private Sub LeerDeduccionesPersonales()

      If Me.tipo_liquidacion = TiposLiquidacionGananciasENUM.FINAL Then
         Me.mes_deducciones = 12
      Else
         Me.mes_deducciones = Me.mes
      End If
      Using Cuenta_sql As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
         Cuenta_sql.Open()

         Dim Texto_sql As String = "SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = '" & Format(Me.anio, "0000") & "/" & Format(Me.mes_deducciones, "00") & "' AND TABLA = 1"

         Using Comando_sql As New SqlClient.SqlCommand(Texto_sql, Cuenta_sql)
            Dim Lector_sql As SqlDataReader = Comando_sql.ExecuteReader
            ' If no row exists for the period, deduccion_minimo and deduccion_especial keep their
            ' prior values, zero on a fresh instance.
            If Lector_sql.Read Then
               deduccion_minimo = CType(Lector_sql("MINIMO"), Decimal)
               deduccion_especial = CType(Lector_sql("ESPECIAL"), Decimal)
            End If
            Lector_sql.Close()
         End Using

         ' The prorated shares divide the full amounts by mes, so mes 0 would raise a division by
         ' zero on Decimal.
         Me.deduccion_minimo_prorrateo_mensual = deduccion_minimo / Me.mes
         Me.deduccion_especial_prorrateo_mensual = deduccion_especial / Me.mes

         ' Every family row for the legajo and year with PERIODO up to the current one is
         ' processed, so a relative declared in several periods is counted once per row.
         Texto_sql = "SELECT * FROM LEGAJOS_F572_DEDUCCIONES_FAMILIA WHERE LEGAJO = " & Me.legajo & " AND EJERCICIO = '" & LTrim(Str(anio)) & "' AND PERIODO <= '" & Format(Me.anio, "0000") & "/" & Format(Me.mes, "00") & "'"
         Using Comando_sql As New SqlClient.SqlCommand(Texto_sql, Cuenta_sql)
            Dim Lector_sql As SqlDataReader = Comando_sql.ExecuteReader
            Do While Lector_sql.Read
               Select Case Lector_sql("PARENTESCO").ToString

                  Case "HIJO"
                     ' A child qualifies when Anios of the birth date against the last day of
                     ' month mes is 18 or less, or when incapacitado is set. DateSerial with day 0
                     ' yields the last day of the previous month, so this is the end of month mes,
                     ' and for mes 12 it rolls back to the last day of December.
                     If Anios(CType(Lector_sql("nacimiento"), Date), DateSerial(Me.anio, Me.mes + 1, 0)) <= 18 Or CType(Lector_sql("incapacitado"), Boolean) = True Then

                        Dim PA_beneficio_mes_anterior As Decimal = 0
                        ' An alta in an earlier year counts from January; otherwise only its month is used.
                        Dim mes_alta As Integer = Month(CType(Lector_sql("fecha_alta"), Date))
                        If Year(CType(Lector_sql("fecha_alta"), Date)) < Me.anio Then mes_alta = 1
                        ' For an alta after January, the table's hijo value for the month before
                        ' the alta is subtracted below, leaving only the part from the alta month
                        ' on; an alta in January subtracts nothing.
                        If mes_alta > 1 Then
                           Using Cuenta_beneficio_mes_anterior As New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = '" & Me.anio.ToString & "/" & Format(mes_alta - 1, "00") & "' AND TABLA = 1", Cuenta_sql)
                              Dim Lector_beneficio_mes_anterior As SqlDataReader = Cuenta_beneficio_mes_anterior.ExecuteReader
                              Lector_beneficio_mes_anterior.Read()
                              PA_beneficio_mes_anterior = CType(Lector_beneficio_mes_anterior("hijo"), Decimal)
                              Lector_beneficio_mes_anterior.Close()
                           End Using
                        Else
                           PA_beneficio_mes_anterior = 0
                        End If

                        Dim TI_hijo As Decimal = 0
                        ' Only the month of fecha_baja is used, lowered to mes when later, so the
                        ' deduction runs from mes_alta to the smaller of the two; fecha_baja must
                        ' hold a date because casting DBNull to Date throws.
                        Dim mes_baja As Integer = Month(CType(Lector_sql("fecha_baja"), Date))
                        If mes_baja > Me.mes Then
                           mes_baja = Me.mes
                        End If
                        Using Cuenta_hijo As New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = '" & Me.anio.ToString & "/" & Format(mes_baja, "00") & "' AND TABLA = 1", Cuenta_sql)
                           Dim Lector_hijo As SqlDataReader = Cuenta_hijo.ExecuteReader
                           Lector_hijo.Read()
                           TI_hijo = CType(Lector_hijo("hijo"), Decimal)
                           Lector_hijo.Close()
                        End Using

                        ' Example: with hijo 200,000 in the month before the alta and 500,000 in
                        ' the baja month, the child adds 300,000; conyuge and familiar use the
                        ' same subtraction below.
                        Me.deduccion_hijos += (TI_hijo - PA_beneficio_mes_anterior)
                        ' Adds per-legajo HIJO increments for periods from alta to baja. The query
                        ' is not per relative, so each qualifying child adds the increment sum for
                        ' its own range; SUM over no rows returns NULL, which the IsDBNull test
                        ' skips.
                        Using Cuenta_incrementos_deducciones_hijos As New SqlClient.SqlCommand("SELECT SUM(HIJO) AS SUMA_HIJO FROM LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES WHERE LEGAJO = " & Me.legajo & " AND PERIODO >= '" & Me.anio.ToString & "/" & Format(mes_alta, "00") & "' AND PERIODO <= '" & Me.anio.ToString & "/" & Format(mes_baja, "00") & "'", Cuenta_sql)
                           Dim Lector_incremento_deduccion_hijos As SqlDataReader = Cuenta_incrementos_deducciones_hijos.ExecuteReader
                           Lector_incremento_deduccion_hijos.Read()
                           If Not IsDBNull(Lector_incremento_deduccion_hijos("suma_hijo")) Then
                              Me.deduccion_hijos += CType(Lector_incremento_deduccion_hijos("suma_hijo"), Decimal)
                           End If
                           Lector_incremento_deduccion_hijos.Close()
                        End Using
                        ' Divides the running deduccion_hijos total, which already includes
                        ' earlier children, by the months in this row's range, e.g. alta month 3
                        ' and baja month 5 give 3.
                        Me.deduccion_hijos_prorrateo_mensual = Me.deduccion_hijos / (mes_baja - mes_alta + 1)
                     End If
                  ' Same alta, baja, table-difference and increment steps as for children, using
                  ' the conyuge column and with no age or incapacity test.
                  Case "CONYUGE"
                     Dim PA_conyuge_mes_anterior As Decimal = 0
                     Dim mes_alta As Integer = Month(CType(Lector_sql("fecha_alta"), Date))
                     If Year(CType(Lector_sql("fecha_alta"), Date)) < Me.anio Then mes_alta = 1
                     If mes_alta > 1 Then
                        Using Cuenta_conyuge_mes_anterior As New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = '" & Me.anio.ToString & "/" & Format(mes_alta - 1, "00") & "' AND TABLA = 1", Cuenta_sql)
                           Dim Lector_conyuge_mes_anterior As SqlDataReader = Cuenta_conyuge_mes_anterior.ExecuteReader
                           Lector_conyuge_mes_anterior.Read()
                           PA_conyuge_mes_anterior = CType(Lector_conyuge_mes_anterior("conyuge"), Decimal)
                           Lector_conyuge_mes_anterior.Close()
                        End Using
                     Else
                        PA_conyuge_mes_anterior = 0
                     End If

                     Dim TI_conyuge As Decimal = 0
                     Dim mes_baja As Integer = Month(CType(Lector_sql("fecha_baja"), Date))
                     If mes_baja > Me.mes Then
                        mes_baja = Me.mes
                     End If
                     Using Cuenta_conyuge As New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = '" & Me.anio.ToString & "/" & Format(mes_baja, "00") & "' AND TABLA = 1", Cuenta_sql)
                        Dim Lector_conyuge As SqlDataReader = Cuenta_conyuge.ExecuteReader
                        Lector_conyuge.Read()
                        TI_conyuge = CType(Lector_conyuge("conyuge"), Decimal)
                        Lector_conyuge.Close()
                     End Using

                     Me.deduccion_conyuge += (TI_conyuge - PA_conyuge_mes_anterior)

                     Using Cuenta_incrementos_deducciones_conyuge As New SqlClient.SqlCommand("SELECT SUM(CONYUGE) AS SUMA_CONYUGE FROM LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES WHERE LEGAJO = " & Me.legajo & " AND PERIODO >= '" & Me.anio.ToString & "/" & Format(mes_alta, "00") & "' AND PERIODO <= '" & Me.anio.ToString & "/" & Format(mes_baja, "00") & "'", Cuenta_sql)
                        Dim Lector_incremento_deduccion_conyuge As SqlDataReader = Cuenta_incrementos_deducciones_conyuge.ExecuteReader
                        Lector_incremento_deduccion_conyuge.Read()
                        If Not IsDBNull(Lector_incremento_deduccion_conyuge("suma_conyuge")) Then
                           Me.deduccion_conyuge += CType(Lector_incremento_deduccion_conyuge("suma_conyuge"), Decimal)
                        End If
                        Lector_incremento_deduccion_conyuge.Close()
                     End Using
                     Me.deduccion_conyuge_prorrateo_mensual = Me.deduccion_conyuge / (mes_baja - mes_alta + 1)
                  Case Else
                     ' And binds tighter than Or, so the test reads (PARENTESCO in the first list
                     ' AND Anios <= 18) OR incapacitado OR PARENTESCO in the second list. InStr
                     ' looks for a substring of the space-separated list, so any PARENTESCO
                     ' contained in it matches.
                     If InStr("NIETO BISNIETO HERMANO YERNO NUERA", Lector_sql("PARENTESCO").ToString) <> 0 And Anios(CType(Lector_sql("nacimiento"), Date), DateSerial(Me.anio, Me.mes + 1, 0)) <= 18 Or CType(Lector_sql("incapacitado"), Boolean) Or InStr("PADRE MADRE PADRASTRO MADRASTRA ABUELO BISABUELO SUEGRO", Lector_sql("PARENTESCO").ToString) <> 0 Then
                        Dim PA_familiar_mes_anterior As Decimal = 0
                        Dim mes_alta As Integer = Month(CType(Lector_sql("fecha_alta"), Date))
                        If Year(CType(Lector_sql("fecha_alta"), Date)) < Me.anio Then mes_alta = 1
                        If mes_alta > 1 Then
                           Using Cuenta_familiar_mes_anterior As New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = '" & Me.anio.ToString & "/" & Format(mes_alta - 1, "00") & "' AND TABLA = 1", Cuenta_sql)
                              Dim Lector_familiar_mes_anterior As SqlDataReader = Cuenta_familiar_mes_anterior.ExecuteReader
                              Lector_familiar_mes_anterior.Read()
                              PA_familiar_mes_anterior = CType(Lector_familiar_mes_anterior("familiar"), Decimal)
                              Lector_familiar_mes_anterior.Close()
                           End Using
                        Else
                           PA_familiar_mes_anterior = 0
                        End If

                        Dim TI_familiar As Decimal = 0
                        Dim mes_baja As Integer = Month(CType(Lector_sql("fecha_baja"), Date))
                        If mes_baja > Me.mes Then
                           mes_baja = Me.mes
                        End If
                        Using Cuenta_familiar As New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = '" & Me.anio.ToString & "/" & Format(mes_baja, "00") & "' AND TABLA = 1", Cuenta_sql)
                           Dim Lector_familiar As SqlDataReader = Cuenta_familiar.ExecuteReader
                           Lector_familiar.Read()
                           TI_familiar = CType(Lector_familiar("familiar"), Decimal)
                           Lector_familiar.Close()
                        End Using

                        ' Same difference-and-increment scheme as for children, using the familiar
                        ' columns; every qualifying relative adds to one shared deduccion_familiar
                        ' total.
                        Me.deduccion_familiar += (TI_familiar - PA_familiar_mes_anterior)
                        Using Cuenta_incrementos_deducciones_familiar_ As New SqlClient.SqlCommand("SELECT SUM(FAMILIAR) AS SUMA_FAMILIAR FROM LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES WHERE LEGAJO = " & Me.legajo & " AND PERIODO >= '" & Me.anio.ToString & "/" & Format(mes_alta, "00") & "' AND PERIODO <= '" & Me.anio.ToString & "/" & Format(mes_baja, "00") & "'", Cuenta_sql)
                           Dim Lector_incremento_deduccion_familiar As SqlDataReader = Cuenta_incrementos_deducciones_familiar_.ExecuteReader
                           Lector_incremento_deduccion_familiar.Read()
                           If Not IsDBNull(Lector_incremento_deduccion_familiar("suma_familiar")) Then
                              Me.deduccion_familiar += CType(Lector_incremento_deduccion_familiar("suma_familiar"), Decimal)
                           End If
                           Lector_incremento_deduccion_familiar.Close()
                        End Using
                        Me.deduccion_familiar_prorrateo_mensuala = Me.deduccion_familiar / (mes_baja - mes_alta + 1)
                     End If
               End Select

            Loop
            Lector_sql.Close()
         End Using

      End Using
   End Sub

   ''' <summary>
   ''' Loads the three withholding totals with parameterized queries on one connection; each wraps
   ''' its sum in ISNULL, so no matching rows gives 0.
   ''' </summary>
   Private Sub LeerRentecionesGanancias()

      Using Cuenta_sql As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
         Cuenta_sql.Open()

         ' Own withholdings: payslip concepts whose CONCEPTOS.TIPO_GANANCIAS is 90, from month 1
         ' to mes of the year.
         Dim Texto_sql As String = "SELECT ISNULL(SUM(MONTO), 0) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LEGAJO = @LEGAJO AND CONCEPTOS.TIPO_GANANCIAS = 90 AND ANIO = @ANIO AND MES <= @MES"
         Using Comando_sql As New SqlClient.SqlCommand(Texto_sql, Cuenta_sql)
            Comando_sql.Parameters.AddWithValue("@LEGAJO", Me.legajo)
            Comando_sql.Parameters.AddWithValue("@ANIO", Me.anio)
            Comando_sql.Parameters.AddWithValue("@MES", Me.mes)
            Me.retenciones_ganancias_del_ejercicio = CType(Comando_sql.ExecuteScalar, Decimal)

         End Using

         ' Other employers' withheld tax up to the current period, compared as zero-padded period
         ' strings so the <= test follows month order.
         Texto_sql = "
         SELECT 
         ISNULL(SUM(RETENCION_GA), 0) AS SUMA_RETENCION_GA 
         FROM LEGAJOS_F572_OTROS_EMPLEADORES 
         WHERE 
         LEGAJO = @LEGAJO AND 
         EJERCICIO = @EJERCICIO AND 
         PERIODO <= @PERIODO"
         Using Comando_sql As New SqlClient.SqlCommand(Texto_sql, Cuenta_sql)
            Comando_sql.Parameters.AddWithValue("@LEGAJO", Me.legajo)
            Comando_sql.Parameters.AddWithValue("@EJERCICIO", Me.anio.ToString.Trim)
            Comando_sql.Parameters.AddWithValue("@PERIODO", Format(Me.anio, "0000") & "/" & Format(Me.mes, "00"))

            Me.retenciones_ganancias_del_ejercicio_empleadores = CType(Comando_sql.ExecuteScalar, Decimal)

         End Using


         ' Adjustments: GANANCIAS_AJUSTE_SIGUIENTE_EJERCICIO concepts in payslips of the following
         ' year, any month, since the condition is ANIO = @ANIO + 1.
         Texto_sql = "SELECT ISNULL(SUM(MONTO), 0) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LEGAJO = @LEGAJO AND CONCEPTOS.TIPO_GANANCIAS = @TIPO_GANANCIAS AND ANIO = @ANIO + 1"
         Using Comando_sql As New SqlClient.SqlCommand(Texto_sql, Cuenta_sql)
            Comando_sql.Parameters.AddWithValue("@LEGAJO", Me.legajo)
            Comando_sql.Parameters.AddWithValue("@ANIO", Me.anio)
            Comando_sql.Parameters.AddWithValue("@TIPO_GANANCIAS", TiposConceptoGananciaENUM.GANANCIAS_AJUSTE_SIGUIENTE_EJERCICIO)
            Me.ajuste_ganancias_siguiente_ejercicio = CType(Comando_sql.ExecuteScalar, Decimal)
         End Using

      End Using
   End Sub

   ''' <summary>
   ''' Reads the stored IMPUESTO_A_RETENER_JUNIO_2024 amount for the legajo from its latest
   ''' LIQUIDACION with a non-zero value in the year and month the query fixes. With no such row
   ''' ExecuteScalar returns Nothing, which CType turns into 0, so nothing is subtracted.
   ''' </summary>
   Private Sub LeerImpuestoRetenerJunio2024D65224()

      Using Cadena_sql As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
         Cadena_sql.Open()

         Dim Texto_sql As String = "
         SELECT TOP 1
         ISNULL(IMPUESTO_A_RETENER_JUNIO_2024, 0)
         FROM LIQUIDACIONES_RECIBOS_GANANCIAS
         WHERE 
         ANIO = 2024 AND 
         MES = 6 AND 
         LEGAJO = @LEGAJO AND
         IMPUESTO_A_RETENER_JUNIO_2024 <> 0 
         ORDER BY LIQUIDACION DESC"
         Using Orecibo_ganancias_sql As New SqlClient.SqlCommand(Texto_sql, Cadena_sql)
            Orecibo_ganancias_sql.Parameters.AddWithValue("@LEGAJO", Me.legajo)
            Me.IMPUESTO_A_RETENER_JUNIO_2024 = CType(Orecibo_ganancias_sql.ExecuteScalar, Decimal)
         End Using
      End Using

   End Sub

   ''' <summary>
   ''' Takes three things from GANANCIAS_ESCALA90 for the current period: the maximum retainable
   ''' percentage, the bracket rate for the full net amount, and the bracket for the net amount
   ''' minus accumulated overtime, whose MONTO, PORCENTAJE and EXCEDENTE drive impuesto_determinado.
   ''' It reads the net amount and horas_extras_dias_habiles_acumuladas from fields, so
   ''' Calcular_ganancias must set both first.
   ''' </summary>
   Private Sub EstablecerTramoTablaDeEscala()

      'Obtener porcentaje maximo retenible
      Using Cadena_sql As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
         Cadena_sql.Open()

         ' Reads the PORCENTAJE of the first row whose HASTA is at least 999999999; the period
         ' must have such a row, since the field is read without testing Read's result.
         Dim Texto_sql As String = "SELECT PORCENTAJE FROM GANANCIAS_ESCALA90 WHERE PERIODO = @PERIODO AND HASTA >= @HASTA"
         Using Ocuenta_sql As New SqlClient.SqlCommand(Texto_sql, Cadena_sql)
            Ocuenta_sql.Parameters.AddWithValue("@PERIODO", Format(Me.anio, "0000") & "/" & Format(Me.mes, "00"))
            Ocuenta_sql.Parameters.AddWithValue("@HASTA", 999999999)

            Dim Lectorcuenta_sql As SqlDataReader = Ocuenta_sql.ExecuteReader
            Lectorcuenta_sql.Read()
            Me.porcentaje_maximo_retenible = CType(Lectorcuenta_sql("PORCENTAJE"), Decimal)

            Lectorcuenta_sql.Close()
         End Using
      End Using

      ' A bracket matches when HASTA is at or above the amount and EXCEDENTE below it, e.g.
      ' 450,000 falls in a row with EXCEDENTE 300,000 and HASTA 600,000. At zero or below no
      ' lookup runs and both rates become 0, while monto_escala90 and excedente_escala90 are left
      ' as they were.
      If Me.remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 > 0 Then
         Using Cadena_sql As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            Cadena_sql.Open()

            ' Str writes the Decimal with a period as decimal separator whatever the current
            ' culture, so the concatenated SQL literal stays numeric.
            Dim Texto_sql As String = "SELECT MONTO, PORCENTAJE, EXCEDENTE FROM GANANCIAS_ESCALA90 WHERE PERIODO = '" & Format(Me.anio, "0000") & "/" & Format(Me.mes, "00") & "' AND HASTA >= " & Str(Me.remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628) & " AND EXCEDENTE < " & Str(Me.remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628)
            Using Ocuenta_sql As New SqlClient.SqlCommand(Texto_sql, Cadena_sql)
               Dim Lectorcuenta_sql As SqlDataReader = Ocuenta_sql.ExecuteReader
               Lectorcuenta_sql.Read()
               Me.porcentaje_escala90_con_horas_extras = CType(Lectorcuenta_sql("porcentaje"), Decimal)
               Lectorcuenta_sql.Close()
            End Using
         End Using
      Else
         Me.porcentaje_escala90_con_horas_extras = 0
         Me.porcentaje_escala90_sin_con_horas_extras = 0
      End If

      ' When the amount minus overtime is zero or less, this lookup is skipped and monto_escala90,
      ' the rate and excedente_escala90 keep their previous values, which impuesto_determinado
      ' still uses if the full net amount is positive.
      If Me.remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 - Me.horas_extras_dias_habiles_acumuladas > 0 Then
         Using Cadena_sql As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            Cadena_sql.Open()

            Dim Texto_sql As String = "SELECT MONTO, PORCENTAJE, EXCEDENTE FROM GANANCIAS_ESCALA90 WHERE PERIODO = '" & Format(Me.anio, "0000") & "/" & Format(Me.mes, "00") & "' AND HASTA >= " & Str(Me.remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 - Me.horas_extras_dias_habiles_acumuladas) & " AND EXCEDENTE < " & Str(Me.remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 - Me.horas_extras_dias_habiles_acumuladas)
            Using Ocuenta_sql As New SqlClient.SqlCommand(Texto_sql, Cadena_sql)
               Dim Lectorcuenta_sql As SqlDataReader = Ocuenta_sql.ExecuteReader
               Lectorcuenta_sql.Read()
               Me.monto_escala90 = CType(Lectorcuenta_sql("MONTO"), Decimal)
               Me.porcentaje_escala90_sin_con_horas_extras = CType(Lectorcuenta_sql("porcentaje"), Decimal)
               Me.excedente_escala90 = CType(Lectorcuenta_sql("excedente"), Decimal)
               Lectorcuenta_sql.Close()
            End Using
         End Using
      End If

   End Sub

#End Region

#Region "PUBLIC METHODS"

   ''' <summary>
   ''' Entry point: records the parameters, clears the monthly arrays and runs the readers in the
   ''' order the calculation needs, then returns Calcular_ganancias's withholding. oCONCEPTOS may be
   ''' Nothing, in which case only stored payslips are read.
   ''' </summary>
   Public Function Calcular(ByVal p_legajo As Long, ByVal p_anio As Short, ByVal p_mes As Short, ByVal p_tipo_liquidacion As TiposLiquidacionGananciasENUM, ByVal oCONCEPTOS As Collection, Optional ByVal pflag_optimizar_por_llamada_deduccion_incrementada As Boolean = False) As Decimal

      Me.anio = p_anio
      Me.mes = p_mes
      Me.legajo = p_legajo
      Me.tipo_liquidacion = p_tipo_liquidacion
      Me._CONCEPTOS = oCONCEPTOS
      Me.flag_optimizar_por_llamada_deduccion_incrementada = pflag_optimizar_por_llamada_deduccion_incrementada

      ' Clears slots 1 to 12 of every monthly array because the readers and the prorating step add
      ' with +=; without this a second call on the same instance would count the amounts twice.
      For mes_leer_recibo As Integer = 1 To 12
         remuneracion_con_descuento(mes_leer_recibo) = 0
         remuneracion_sin_descuento_computable_sac_si(mes_leer_recibo) = 0
         remuneracion_sin_descuento_computable_sac_no(mes_leer_recibo) = 0
         horas_extras_dias_habiles(mes_leer_recibo) = 0
         horas_extras_dias_no_habiles(mes_leer_recibo) = 0
         remuneracion_movilidad_viaticos(mes_leer_recibo) = 0
         remuneracion_material_didactico(mes_leer_recibo) = 0
         Me.remuneracion_movilidad_viaticos_exento(mes_leer_recibo) = 0
         Me.remuneracion_material_didactico_exento(mes_leer_recibo) = 0
         remuneracion_sac_con_descuento(mes_leer_recibo) = 0
         remuneracion_sac_sin_descuento(mes_leer_recibo) = 0
         remuneracion_provision_sac_con_descuento(mes_leer_recibo) = 0
         remuneracion_provision_sac_sin_descuento(mes_leer_recibo) = 0
         remuneracion_con_descuento_no_habitual(mes_leer_recibo) = 0
         remuneracion_sin_descuento_no_habitual(mes_leer_recibo) = 0
         Me.remuneracion_con_descuento_prorrateo_no_habitual(mes_leer_recibo) = 0
         Me.remuneracion_sin_descuento_prorrateo_no_habitual(mes_leer_recibo) = 0
         Me.remuneracion_con_descuento_empleadores(mes_leer_recibo) = 0
         Me.remuneracion_sin_descuento_empleadores(mes_leer_recibo) = 0
         Me.horas_extras_dias_habiles_empleadores(mes_leer_recibo) = 0
         Me.horas_extras_dias_no_habiles_empleadores(mes_leer_recibo) = 0
         Me.remuneracion_movilidad_viaticos_empleadores(mes_leer_recibo) = 0
         Me.remuneracion_material_didactico_empleadores(mes_leer_recibo) = 0
         Me.remuneracion_movilidad_viaticos_exento_empleadores(mes_leer_recibo) = 0
         Me.remuneracion_material_didactico_exento_empleadores(mes_leer_recibo) = 0
         Me.remuneracion_sac_empleadores(mes_leer_recibo) = 0

         Me.remuneracion_con_descuento_no_habitual_empleadores(mes_leer_recibo) = 0
         Me.remuneracion_sin_descuento_no_habitual_empleadores(mes_leer_recibo) = 0
         Me.remuneracion_con_descuento_prorrateo_no_habitual_empleadores(mes_leer_recibo) = 0
         Me.remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(mes_leer_recibo) = 0

         ju(mes_leer_recibo) = 0
         os(mes_leer_recibo) = 0
         gr(mes_leer_recibo) = 0
         Me.otros_descuentos(mes_leer_recibo) = 0
         Me.ju_no_habitual(mes_leer_recibo) = 0
         Me.os_no_habitual(mes_leer_recibo) = 0
         Me.gr_no_habitual(mes_leer_recibo) = 0
         Me.ju_prorrateo_no_habitual(mes_leer_recibo) = 0
         Me.os_prorrateo_no_habitual(mes_leer_recibo) = 0
         Me.gr_prorrateo_no_habitual(mes_leer_recibo) = 0
         Me.ju_empleadores(mes_leer_recibo) = 0
         Me.os_empleadores(mes_leer_recibo) = 0
         Me.gr_empleadores(mes_leer_recibo) = 0
         Me.otros_descuentos_empleadores(mes_leer_recibo) = 0
         Me.ju_no_habitual_empleadores(mes_leer_recibo) = 0
         Me.os_no_habitual_empleadores(mes_leer_recibo) = 0
         Me.gr_no_habitual_empleadores(mes_leer_recibo) = 0
         Me.ju_prorrateo_no_habitual_empleadores(mes_leer_recibo) = 0
         Me.os_prorrateo_no_habitual_empleadores(mes_leer_recibo) = 0
         Me.gr_prorrateo_no_habitual_empleadores(mes_leer_recibo) = 0
         cuotasmedicoasistenciales(mes_leer_recibo) = 0
         donacionesfisco(mes_leer_recibo) = 0
         personaldomestico(mes_leer_recibo) = 0
         intereseshipotecariosmes(mes_leer_recibo) = 0
         gastossepeliomes(mes_leer_recibo) = 0
         gastosamortizacionrodados(mes_leer_recibo) = 0
         aportescapitalsocial(mes_leer_recibo) = 0
         aportescajaprevision(mes_leer_recibo) = 0
         gastosalquilervivienda(mes_leer_recibo) = 0
         gastosviaticos(mes_leer_recibo) = 0
         gastosindumentariatrabajo(mes_leer_recibo) = 0
         Me.incrementoDeduccionEspecial(mes_leer_recibo) = 0
      Next

      'Recibos
      Call LeerDatosRecibos()

      'Otros empleadores
      Call LeerOtrosEmpleadoresF572()

      ' Must follow both readers, because it spreads the _no_habitual amounts they fill.
      Call CalcularProrrateosConceptosNoHabituales()

      'Deducciones personales
      Me.deduccion_hijos = 0
      Me.deduccion_conyuge = 0
      Me.deduccion_familiar = 0
      ' The three family totals are zeroed just before this call because LeerDeduccionesPersonales
      ' adds into them.
      Call LeerDeduccionesPersonales()

      'Monto-TOPE de las Deducciones generales
      Call LeerTopesMontoDeduccionesGenerales()

      'Deducciones generales
      If Me.flag_optimizar_por_llamada_deduccion_incrementada = False Then
         ' Skipped when the flag is set: the monthly general deductions then stay at the zero set
         ' above, while the annual totals and withholdings keep this instance's previous values.
         Call LeerDeduccionesGenerales()
         'Retenciones  
         Call LeerRentecionesGanancias()
      End If

      Return Me.Calcular_ganancias()

   End Function

   ''' <summary>
   ''' Turns the loaded monthly figures into the withholding for mes. It accumulates taxable amounts
   ''' and discounts from month 1 to mes, caps the general deductions and subtracts personal
   ''' deductions, then looks up the bracket and computes the determined tax. It subtracts prior
   ''' withholdings, applies the monthly cap and fills the RESULTADO_ fields, relying on the state
   ''' Calcular loaded.
   ''' </summary>
   Public Function Calcular_ganancias() As Decimal

      ' For the year and month pair hard-coded here, the amount is recomputed with a new
      ' ClassGanancias on the preceding month with no concept list, taking its result minus its
      ' RESULTADO_IMPUESTO_RETENIDO; every other period reads the stored figure.
      If Me.anio = 2024 And Me.mes = 7 Then
         Dim oGanancias_junio As New ClassGanancias
         Me.IMPUESTO_A_RETENER_JUNIO_2024 = oGanancias_junio.Calcular(
            Me.legajo,
            2024,
            6,
            TiposLiquidacionGananciasENUM.MENSUAL,
            Nothing,
            False) - oGanancias_junio.RESULTADO_IMPUESTO_RETENIDO
      Else
         Call LeerImpuestoRetenerJunio2024D65224()
      End If

      Dim acumulado_imponibles As Decimal = 0
      Dim descuentos_acumulados As Decimal = 0

      ' Gross of the current month only, own plus other employers, with
      ' horas_extras_dias_no_habiles counted at half (4,000 adds 2,000); it excludes SAC and
      ' non-habitual amounts and serves only as the base of the MENSUAL cap.
      Dim remuneracion_bruta_mes As Decimal = Me.remuneracion_con_descuento(Me.mes) + Me.remuneracion_sin_descuento_computable_sac_si(Me.mes) + Me.remuneracion_sin_descuento_computable_sac_no(Me.mes) + Me.horas_extras_dias_habiles(Me.mes) + Me.horas_extras_dias_no_habiles(Me.mes) / 2 + Me.remuneracion_con_descuento_empleadores(Me.mes) + Me.remuneracion_sin_descuento_empleadores(Me.mes) + Me.horas_extras_dias_habiles_empleadores(Me.mes) + Me.horas_extras_dias_no_habiles_empleadores(Me.mes) / 2

      Dim base_con_descuento As Decimal = 0
      Dim base_sin_descuento_computable_sac As Decimal = 0

      Dim sac_neto As Decimal = 0
      Dim sac_exento_neto As Decimal = 0

      Dim descuentos_mes As Decimal = 0

      Dim multiplicador_porcentaje_mensuales_sac As Decimal

      For mes_leer_recibo As Integer = 1 To Me.mes
         ' Month's remuneration subject to discounts: habitual pay, prorated non-habitual share
         ' and overtime with no_habiles halved, for both own and other employers.
         base_con_descuento = Me.remuneracion_con_descuento(mes_leer_recibo) + Me.remuneracion_con_descuento_prorrateo_no_habitual(mes_leer_recibo) + Me.horas_extras_dias_habiles(mes_leer_recibo) + Me.horas_extras_dias_no_habiles(mes_leer_recibo) / 2 + Me.remuneracion_con_descuento_empleadores(mes_leer_recibo) + Me.remuneracion_con_descuento_prorrateo_no_habitual_empleadores(mes_leer_recibo) + Me.horas_extras_dias_habiles_empleadores(mes_leer_recibo) + Me.horas_extras_dias_no_habiles_empleadores(mes_leer_recibo) / 2

         ' Remuneration without discounts: both INFORMAR parts, the prorated non-habitual share
         ' and the other-employer equivalents.
         base_sin_descuento_computable_sac = Me.remuneracion_sin_descuento_computable_sac_si(mes_leer_recibo) + Me.remuneracion_sin_descuento_computable_sac_no(mes_leer_recibo) + Me.remuneracion_sin_descuento_prorrateo_no_habitual(mes_leer_recibo) + Me.remuneracion_sin_descuento_empleadores(mes_leer_recibo) + Me.remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(mes_leer_recibo)

         ' All discounts of the month: habitual and prorated ju, os and gr from both sources plus
         ' otros_descuentos, subtracted in full from the taxable total.
         descuentos_mes = Me.ju(mes_leer_recibo) + Me.ju_prorrateo_no_habitual(mes_leer_recibo) + Me.ju_empleadores(mes_leer_recibo) + Me.ju_prorrateo_no_habitual_empleadores(mes_leer_recibo) + Me.os(mes_leer_recibo) + Me.os_prorrateo_no_habitual(mes_leer_recibo) + Me.os_empleadores(mes_leer_recibo) + Me.os_prorrateo_no_habitual_empleadores(mes_leer_recibo) + Me.gr(mes_leer_recibo) + Me.gr_prorrateo_no_habitual(mes_leer_recibo) + Me.gr_empleadores(mes_leer_recibo) + Me.gr_prorrateo_no_habitual_empleadores(mes_leer_recibo) + Me.otros_descuentos(mes_leer_recibo) + Me.otros_descuentos_empleadores(mes_leer_recibo)
         'Provision sac
         If mes_leer_recibo <> 6 And mes_leer_recibo <> 12 Then
            ' For months other than 6 and 12, the own employer's ju + os + gr is taken as a
            ' percentage of base_con_descuento plus that month's SAC, and the provision is one
            ' twelfth of the base reduced by it. Example: base 120,000, no SAC and discounts
            ' 20,400 give 17%, so the provision is 120,000 / 12 × 0.83 = 8,300. A zero denominator
            ' gives 0% instead of dividing.
            If base_con_descuento + Me.remuneracion_sac_con_descuento(mes_leer_recibo) <> 0 Then
               multiplicador_porcentaje_mensuales_sac = (Me.ju(mes_leer_recibo) + Me.os(mes_leer_recibo) + Me.gr(mes_leer_recibo)) / (base_con_descuento + Me.remuneracion_sac_con_descuento(mes_leer_recibo)) * 100
            Else
               multiplicador_porcentaje_mensuales_sac = 0
            End If

            Me.remuneracion_provision_sac_con_descuento(mes_leer_recibo) = base_con_descuento / 12 * (1 - multiplicador_porcentaje_mensuales_sac / 100)

            ' One twelfth of the SAC-computable INFORMAR amount plus other employers'
            ' remuneracion_sin_descuento, with no discount applied.
            Me.remuneracion_provision_sac_sin_descuento(mes_leer_recibo) = (Me.remuneracion_sin_descuento_computable_sac_si(mes_leer_recibo) + Me.remuneracion_sin_descuento_empleadores(mes_leer_recibo)) / 12

         End If

         ' Which SAC figure counts for each month: before month 6 every month uses its provision;
         ' with mes 6 to 11, months up to 6 use the SAC actually paid and later ones the
         ' provision; with mes 12 the SAC paid is used throughout. FINAL runs use the provision
         ' everywhere, where months 6 and 12 hold zero.
         If Me.tipo_liquidacion <> TiposLiquidacionGananciasENUM.FINAL Then
            If Me.mes <= 5 Then
               sac_neto = Me.remuneracion_provision_sac_con_descuento(mes_leer_recibo)
               sac_exento_neto = Me.remuneracion_provision_sac_sin_descuento(mes_leer_recibo)
            ElseIf Me.mes < 12 Then
               If mes_leer_recibo <= 6 Then
                  sac_neto = Me.remuneracion_sac_con_descuento(mes_leer_recibo)
                  sac_exento_neto = Me.remuneracion_sac_sin_descuento(mes_leer_recibo)
               Else
                  sac_neto = Me.remuneracion_provision_sac_con_descuento(mes_leer_recibo)
                  sac_exento_neto = Me.remuneracion_provision_sac_sin_descuento(mes_leer_recibo)
               End If
            Else
               sac_neto = Me.remuneracion_sac_con_descuento(mes_leer_recibo)
               sac_exento_neto = Me.remuneracion_sac_sin_descuento(mes_leer_recibo)
            End If
         Else
            sac_neto = Me.remuneracion_provision_sac_con_descuento(mes_leer_recibo)
            sac_exento_neto = Me.remuneracion_provision_sac_sin_descuento(mes_leer_recibo)
         End If

         ' Running year-to-date taxable total; discounts accumulate separately in
         ' descuentos_acumulados.
         acumulado_imponibles = acumulado_imponibles + base_con_descuento + base_sin_descuento_computable_sac + sac_neto + sac_exento_neto

         descuentos_acumulados += descuentos_mes
      Next

      'Horas extras
      Me.horas_extras_dias_habiles_acumuladas = 0
      ' Recomputed from zero on each call; feeds the bracket choice in
      ' EstablecerTramoTablaDeEscala.
      For mes_leer_recibo As Integer = 1 To Me.mes
         Me.horas_extras_dias_habiles_acumuladas = Me.horas_extras_dias_habiles_acumuladas + Me.horas_extras_dias_habiles(mes_leer_recibo) + Me.horas_extras_dias_habiles_empleadores(mes_leer_recibo)
      Next

      'Deducciones Generales
      Dim deduccion_GastosMedicos As Decimal = 0
      Dim deduccion_donaciones As Decimal = 0
      Dim deduccion_personalDomestico As Decimal = 0
      Dim Deduccion_InteresesHipotecarios As Decimal = 0
      Dim deduccion_GastosSepelio As Decimal = 0
      Dim deduccion_GastosAmortizacionRodados As Decimal = 0
      Dim Deduccion_AportesCapitalSocial As Decimal = 0
      Dim Deduccion_AportesCajaPrevision As Decimal = 0
      Dim deduccion_GastosAlquilerVivienda As Decimal = 0
      Dim deduccion_GastosCuotapartes As Decimal = 0
      Dim deduccion_GastosIndumentaria As Decimal = 0
      Dim primas_seguros_vida As Decimal

      ' Year-to-date sums of the monthly general deductions. Only 40% of alquiler vivienda is
      ' taken, so 10,000 in a month adds 4,000, and cuotas médicas are held apart for the 5% limit
      ' below.
      For mes_leer_recibo As Integer = 1 To Me.mes
         deduccion_donaciones += Me.donacionesfisco(mes_leer_recibo)
         deduccion_personalDomestico += Me.personaldomestico(mes_leer_recibo)
         Deduccion_InteresesHipotecarios += Me.intereseshipotecariosmes(mes_leer_recibo)
         deduccion_GastosSepelio += Me.gastossepeliomes(mes_leer_recibo)
         deduccion_GastosAmortizacionRodados += Me.gastosamortizacionrodados(mes_leer_recibo)
         Deduccion_AportesCapitalSocial += Me.aportescapitalsocial(mes_leer_recibo)
         Deduccion_AportesCajaPrevision += Me.aportescajaprevision(mes_leer_recibo)
         deduccion_GastosAlquilerVivienda += Me.gastosalquilervivienda(mes_leer_recibo) * 0.4D
         deduccion_GastosIndumentaria += Me.gastosindumentariatrabajo(mes_leer_recibo)
         deduccion_GastosMedicos += Me.cuotasmedicoasistenciales(mes_leer_recibo)
      Next

      ' Each capped total becomes the smaller of its sum and its tope; seguro de vida uses the
      ' annual figure read from the database.
      If Me.seguro_vida_contratado_anual > Me.tope_monto_seguro_vida Then
         primas_seguros_vida = Me.tope_monto_seguro_vida
      Else
         primas_seguros_vida = Me.seguro_vida_contratado_anual
      End If
      'Topes
      If deduccion_GastosSepelio > Me.tope_monto_gastos_sepelio Then
         deduccion_GastosSepelio = Me.tope_monto_gastos_sepelio
      Else
         deduccion_GastosSepelio = deduccion_GastosSepelio
      End If

      If deduccion_personalDomestico > Me.tope_monto_personal_domestico Then
         deduccion_personalDomestico = Me.tope_monto_personal_domestico
      Else
         deduccion_personalDomestico = deduccion_personalDomestico
      End If

      If Deduccion_InteresesHipotecarios > Me.tope_monto_itereses_hipotecarios Then
         Deduccion_InteresesHipotecarios = Me.tope_monto_itereses_hipotecarios
      Else
         Deduccion_InteresesHipotecarios = Deduccion_InteresesHipotecarios
      End If

      ' Base for the 5% limits: taxable total minus discounts and every other general deduction,
      ' including the uncapped annual gastos medicos, cuotapartes and plan de retiro figures, but
      ' before cuotas médicas and donaciones.
      Dim saldo_totales As Decimal = acumulado_imponibles - descuentos_acumulados - deduccion_personalDomestico - deduccion_GastosSepelio - primas_seguros_vida - Deduccion_InteresesHipotecarios - deduccion_GastosAmortizacionRodados - Deduccion_AportesCapitalSocial - Deduccion_AportesCajaPrevision - deduccion_GastosAlquilerVivienda - deduccion_GastosCuotapartes - deduccion_GastosIndumentaria - Me.gastos_medicos_anual - Me.cuota_partes_fondos_inversion_anual - Me.plan_retiro_privado_anual

      Dim Deduccion_GastosMedicosRestantes As Decimal
      Dim Deduccion_DonacionesARestar As Decimal

      ' Cuotas médicas and donaciones are each limited to 5% of saldo_totales: with 1,000,000 the
      ' limit is 50,000, so 70,000 counts as 50,000 while 30,000 stays 30,000. A negative
      ' saldo_totales gives a negative limit that replaces any positive amount.
      If deduccion_GastosMedicos > saldo_totales * 5 / 100 Then
         Deduccion_GastosMedicosRestantes = saldo_totales * 5 / 100
      Else
         Deduccion_GastosMedicosRestantes = deduccion_GastosMedicos
      End If

      If deduccion_donaciones > saldo_totales * 5 / 100 Then
         Deduccion_DonacionesARestar = saldo_totales * 5 / 100
      Else
         Deduccion_DonacionesARestar = deduccion_donaciones
      End If

      ' Full general deduction: the same items that reduced saldo_totales plus the two 5%-limited
      ' amounts.
      Dim total_deduccion_general_mas_donaciones As Decimal = deduccion_personalDomestico + deduccion_GastosSepelio + primas_seguros_vida + Deduccion_InteresesHipotecarios + deduccion_GastosAmortizacionRodados + Deduccion_AportesCapitalSocial + Deduccion_AportesCajaPrevision + deduccion_GastosAlquilerVivienda + deduccion_GastosCuotapartes + deduccion_GastosIndumentaria + Me.gastos_medicos_anual + Me.cuota_partes_fondos_inversion_anual + Me.plan_retiro_privado_anual + Deduccion_GastosMedicosRestantes + Deduccion_DonacionesARestar


      'Remuneración neta sujeta al Impuesto (L91024)
      Dim acumulado_deducciones_personales As Decimal

      ' The personal deductions are summed and multiplied by 1.08333333333333, e.g. 1,200,000
      ' becomes 1,299,999.999999996.
      acumulado_deducciones_personales = (Me.deduccion_minimo + Me.deduccion_especial + Me.deduccion_hijos + Me.deduccion_conyuge + Me.deduccion_familiar) * 1.08333333333333D

      ' EstablecerTramoTablaDeEscala reads this field, so it must be assigned before that call.
      Me.remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 = acumulado_imponibles - descuentos_acumulados - total_deduccion_general_mas_donaciones - acumulado_deducciones_personales

      'Tramo de la tabla de escala
      Call EstablecerTramoTablaDeEscala()

      'Impuesto determinado

      If Me.remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 > 0 Then
         ' Tax of the bracket chosen for the net amount minus overtime, applied to the full net
         ' amount: with MONTO 20,000, EXCEDENTE 300,000, rate 15 and net 500,000 the tax is 20,000
         ' + 200,000 × 15 / 100 = 50,000.
         Me.impuesto_determinado = Me.monto_escala90 + (Me.remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 - Me.excedente_escala90) * Me.porcentaje_escala90_sin_con_horas_extras / 100

      Else
         Me.impuesto_determinado = 0
      End If


      'Retenciones sobre remuneraciones
      Me.retencion_antes_del_tope_porcentaje_maximo = Me.impuesto_determinado - Me.retenciones_ganancias_del_ejercicio - Me.retenciones_ganancias_del_ejercicio_empleadores - Me.ajuste_ganancias_siguiente_ejercicio - Me.IMPUESTO_A_RETENER_JUNIO_2024

      ' retencion_antes_del_tope_porcentaje_maximo, set just above, is the determined tax minus
      ' own, other-employer and next-year withholdings and the IMPUESTO_A_RETENER_JUNIO_2024
      ' amount. Only MENSUAL runs cap it at porcentaje_maximo_retenible of remuneracion_bruta_mes:
      ' gross 1,000,000 at 35% allows at most 350,000. No lower bound exists, so a negative figure
      ' is returned as is.
      If Me.tipo_liquidacion = TiposLiquidacionGananciasENUM.MENSUAL Then
         If Me.retencion_antes_del_tope_porcentaje_maximo > (remuneracion_bruta_mes * Me.porcentaje_maximo_retenible) / 100 Then
            Me.retencion_ganancias_del_mes = (remuneracion_bruta_mes * Me.porcentaje_maximo_retenible) / 100

         Else
            Me.retencion_ganancias_del_mes = Me.retencion_antes_del_tope_porcentaje_maximo
         End If
      Else
         Me.retencion_ganancias_del_mes = Me.retencion_antes_del_tope_porcentaje_maximo
      End If

      'Ingreso para la pantalla
      Me.RESULTADO_TRANSPORTE_LARGA_DISTANCIA = 0
      ' Clears the display totals first because the loop below adds into them with +=.
      Me.RESULTADO_REMUNERACION_BRUTA = 0
      Me.RESULTADO_REMUNERACION_BRUTA_EVENTUAL = 0
      Me.RESULTADO_REMUNERACION_SAC_1RACUOTA = 0
      Me.RESULTADO_REMUNERACION_SAC_2DACUOTA = 0
      Me.RESULTADO_REMUNERACION_HORAS_EXTRAS = 0
      Me.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS = 0
      Me.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO = 0
      Me.RESULTADO_REMUNERACION_BONOS_PRODUCTIVIDAD = 0
      Me.RESULTADO_REMUNERACION_FALLO_CAJA = 0
      Me.RESULTADO_REMUNERACION_EXENTO = 0
      Me.RESULTADO_DEDUCCION_JUBILACION = 0
      Me.RESULTADO_DEDUCCION_OBRA_SOCIAL = 0
      Me.RESULTADO_DEDUCCION_CUOTA_SINDICAL = 0
      Me.RESULTADO_DEDUCCION_OTROS_DESCUENTOS = 0
      Me.RESULTADO_REMUNERACION_EMPLEADORES_BRUTA = 0
      Me.RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL = 0
      Me.RESULTADO_REMUNERACION_EMPLEADORES_SAC_1RACUOTA = 0
      Me.RESULTADO_REMUNERACION_EMPLEADORES_SAC_2DACUOTA = 0
      Me.RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES = 0
      Me.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES = 0
      Me.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES = 0
      Me.RESULTADO_REMUNERACION_EXENTO_EMPLEADORES = 0
      Me.RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES = 0
      Me.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES = 0
      Me.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES = 0
      Me.RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES = 0
      Me.RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES = 0
      Me.RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES = 0
      Me.RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES = 0
      Me.RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES = 0
      Me.RESULTADO_DEDUCCION_SEGURO_VIDA = 0
      Me.RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO = 0
      Me.RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION = 0
      Me.RESULTADO_DEDUCCION_GASTOS_SEPELIO = 0
      Me.RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS = 0
      Me.RESULTADO_DEDUCCION_DONACIONES_FISCO = 0
      Me.RESULTADO_DEDUCCION_HONORARIOS_MEDICOS = 0
      Me.RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS = 0
      Me.RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL = 0
      Me.RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION = 0
      Me.RESULTADO_DEDUCCION_ALQUILER_VIVIENDA = 0
      Me.RESULTADO_DEDUCCION_PERSONAL_DOMESTICO = 0
      Me.RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR = 0
      Me.RESULTADO_DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO = 0
      Me.RESULTADO_DEDUCCION_GNI = 0

      Me.RESULTADO_DEDUCCION_ESPECIAL = 0
      Me.RESULTADO_DEDUCCION_ESPECIFICA = 0
      Me.RESULTADO_DEDUCCION_FAMILIARES = 0

      Me.RESULTADO_DEDUCCION_CONYUGE = 0
      Me.RESULTADO_CANTIDAD_HIJOS = 0
      Me.RESULTADO_DEDUCCION_HIJOS = 0
      Me.RESULTADO_IMPUESTO_REMUNERACION_NETA = 0
      Me.RESULTADO_IMPUESTO_ALICUOTA_90 = 0
      Me.RESULTADO_IMPUESTO_ALICUOTA_SIN_HORAS = 0
      Me.RESULTADO_IMPUESTO_DETERMINADO = 0
      Me.RESULTADO_IMPUESTO_RETENIDO = 0
      Me.RESULTADO_IMPUESTO_PAGOS_CUENTA = 0
      Me.RESULTADO_IMPUESTO_SALDO = 0

      Me.RESULTADO_TOTAL_REMUNERACION_GRAVADA = 0
      Me.RESULTADO_TOTAL_REMUNERACION_EXENTA = 0
      Me.RESULTADO_TOTAL_DEDUCCION_GENERAL = 0
      Me.RESULTADO_TOTAL_DEDUCCION_PERSONAL = 0

      ' Start date is the later of SELECT_INGRESO and the first day of anio; SELECT_INGRESO is
      ' queried twice, each time on its own connection.
      Me.RESULTADO_FECHA_DESDE = If(SELECT_INGRESO(Me.legajo) < DateSerial(Me.anio, 1, 1), DateSerial(Me.anio, 1, 1), SELECT_INGRESO(Me.legajo))

      ' End date: year end for ANUAL; otherwise the egreso date limited to year end, or year end
      ' when SELECT_EGRESO returns Nothing, which for a Date is its default value.
      If Me.tipo_liquidacion = TiposLiquidacionGananciasENUM.ANUAL Then
         Me.RESULTADO_FECHA_HASTA = DateSerial(Me.anio, 12, 31)
      Else
         If SELECT_EGRESO(Me.legajo) <> Nothing Then
            If SELECT_EGRESO(Me.legajo) > DateSerial(Me.anio, 12, 31) Then
               Me.RESULTADO_FECHA_HASTA = DateSerial(Me.anio, 12, 31)
            Else
               Me.RESULTADO_FECHA_HASTA = SELECT_EGRESO(Me.legajo)
            End If
         Else
            Me.RESULTADO_FECHA_HASTA = DateSerial(Me.anio, 12, 31)
         End If
      End If

      ' Counts months by month number only, so both dates are taken to lie in anio; a span from
      ' month 3 to month 12 gives 10.
      Me.RESULTADO_MESES = Me.RESULTADO_FECHA_HASTA.Month - Me.RESULTADO_FECHA_DESDE.Month + 1
      Me.RESULTADO_BENEFICIO = 1

      Me.RESULTADO_DEDUCCION_HONORARIOS_MEDICOS = Me.gastos_medicos_anual

      If Me.remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 >= 0 Then
         Me.RESULTADO_IMPUESTO_REMUNERACION_NETA = Me.remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628
      Else
         Me.RESULTADO_IMPUESTO_REMUNERACION_NETA = 0
      End If

      Me.RESULTADO_IMPUESTO_ALICUOTA_90 = Me.porcentaje_escala90_con_horas_extras
      Me.RESULTADO_IMPUESTO_ALICUOTA_SIN_HORAS = Me.porcentaje_escala90_sin_con_horas_extras
      Me.RESULTADO_IMPUESTO_DETERMINADO = Me.impuesto_determinado
      ' The reported retained tax covers own withholdings and next-year adjustments only; other
      ' employers' withholdings and the IMPUESTO_A_RETENER_JUNIO_2024 amount were subtracted for
      ' the withholding but are not in this figure.
      Me.RESULTADO_IMPUESTO_RETENIDO = Me.retenciones_ganancias_del_ejercicio + Me.ajuste_ganancias_siguiente_ejercicio
      Me.RESULTADO_IMPUESTO_PAGOS_CUENTA = 0
      ' The saldo shown is the amount before the MENSUAL cap, so it can differ from the returned
      ' withholding.
      Me.RESULTADO_IMPUESTO_SALDO = Me.retencion_antes_del_tope_porcentaje_maximo

      ' Rebuilds display totals month by month up to mes; these sums do not feed back into the
      ' withholding already computed.
      For mes_leer_recibo As Integer = 1 To Me.mes
         Me.RESULTADO_REMUNERACION_BRUTA += Me.remuneracion_con_descuento(mes_leer_recibo) + Me.remuneracion_sin_descuento_computable_sac_si(mes_leer_recibo) + Me.remuneracion_sin_descuento_computable_sac_no(mes_leer_recibo)
         Me.RESULTADO_REMUNERACION_BRUTA_EVENTUAL += Me.remuneracion_con_descuento_prorrateo_no_habitual(mes_leer_recibo) + Me.remuneracion_sin_descuento_prorrateo_no_habitual(mes_leer_recibo)
         Me.RESULTADO_REMUNERACION_HORAS_EXTRAS += Me.horas_extras_dias_habiles(mes_leer_recibo)
         Me.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS += Me.remuneracion_movilidad_viaticos(mes_leer_recibo)
         Me.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO += Me.remuneracion_material_didactico(mes_leer_recibo)
         ' For non-FINAL runs the SAC shown follows the calculation's choice between provision and
         ' SAC paid, split into first and second cuota by month; FINAL runs show the SAC actually
         ' paid, while the calculation used the provision.
         If Me.tipo_liquidacion <> TiposLiquidacionGananciasENUM.FINAL Then
            If mes_leer_recibo <= 6 Then
               If Me.mes < 6 Then
                  Me.RESULTADO_REMUNERACION_SAC_1RACUOTA += Me.remuneracion_provision_sac_con_descuento(mes_leer_recibo) + Me.remuneracion_provision_sac_sin_descuento(mes_leer_recibo)
               Else
                  Me.RESULTADO_REMUNERACION_SAC_1RACUOTA += Me.remuneracion_sac_con_descuento(mes_leer_recibo) + Me.remuneracion_sac_sin_descuento(mes_leer_recibo)
               End If
            Else
               If Me.mes < 12 Then
                  Me.RESULTADO_REMUNERACION_SAC_2DACUOTA += Me.remuneracion_provision_sac_con_descuento(mes_leer_recibo) + Me.remuneracion_provision_sac_sin_descuento(mes_leer_recibo)
               Else
                  Me.RESULTADO_REMUNERACION_SAC_2DACUOTA += Me.remuneracion_sac_con_descuento(mes_leer_recibo) + Me.remuneracion_sac_sin_descuento(mes_leer_recibo)
               End If
            End If
         Else
            If mes_leer_recibo <= 6 Then
               Me.RESULTADO_REMUNERACION_SAC_1RACUOTA += Me.remuneracion_sac_con_descuento(mes_leer_recibo) + Me.remuneracion_sac_sin_descuento(mes_leer_recibo)
            Else
               Me.RESULTADO_REMUNERACION_SAC_2DACUOTA += Me.remuneracion_sac_con_descuento(mes_leer_recibo) + Me.remuneracion_sac_sin_descuento(mes_leer_recibo)
            End If
         End If

         Me.RESULTADO_DEDUCCION_JUBILACION += Me.ju(mes_leer_recibo) + Me.ju_prorrateo_no_habitual(mes_leer_recibo)
         Me.RESULTADO_DEDUCCION_OBRA_SOCIAL += Me.os(mes_leer_recibo) + Me.os_prorrateo_no_habitual(mes_leer_recibo)
         Me.RESULTADO_DEDUCCION_CUOTA_SINDICAL += Me.gr(mes_leer_recibo) + Me.gr_prorrateo_no_habitual(mes_leer_recibo)
         Me.RESULTADO_DEDUCCION_OTROS_DESCUENTOS += Me.otros_descuentos(mes_leer_recibo)


         Me.RESULTADO_REMUNERACION_EMPLEADORES_BRUTA += Me.remuneracion_con_descuento_empleadores(mes_leer_recibo) + Me.remuneracion_sin_descuento_empleadores(mes_leer_recibo)

         Me.RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL += Me.remuneracion_con_descuento_prorrateo_no_habitual_empleadores(mes_leer_recibo) + Me.remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(mes_leer_recibo)

         Me.RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES += Me.horas_extras_dias_habiles_empleadores(mes_leer_recibo)
         Me.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES += Me.remuneracion_movilidad_viaticos_empleadores(mes_leer_recibo)
         Me.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES += Me.remuneracion_material_didactico_empleadores(mes_leer_recibo)

         Me.RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES += Me.horas_extras_dias_no_habiles_empleadores(mes_leer_recibo)
         Me.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES += Me.remuneracion_movilidad_viaticos_exento_empleadores(mes_leer_recibo)
         Me.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES += Me.remuneracion_material_didactico_exento_empleadores(mes_leer_recibo)

         Me.RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES += Me.ju_empleadores(mes_leer_recibo) + Me.ju_prorrateo_no_habitual_empleadores(mes_leer_recibo)
         Me.RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES += Me.os_empleadores(mes_leer_recibo) + Me.os_prorrateo_no_habitual_empleadores(mes_leer_recibo)
         Me.RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES += Me.gr_empleadores(mes_leer_recibo) + Me.gr_prorrateo_no_habitual_empleadores(mes_leer_recibo)
         Me.RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES += Me.otros_descuentos_empleadores(mes_leer_recibo)

         Me.RESULTADO_DEDUCCION_GASTOS_SEPELIO += Me.gastossepeliomes(mes_leer_recibo)
         Me.RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS += Me.gastosamortizacionrodados(mes_leer_recibo)
         Me.RESULTADO_DEDUCCION_DONACIONES_FISCO += Me.donacionesfisco(mes_leer_recibo)
         Me.RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS += Me.intereseshipotecariosmes(mes_leer_recibo)
         Me.RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL += Me.aportescapitalsocial(mes_leer_recibo)
         Me.RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION += Me.aportescajaprevision(mes_leer_recibo)
         Me.RESULTADO_DEDUCCION_ALQUILER_VIVIENDA += Me.gastosalquilervivienda(mes_leer_recibo)
         Me.RESULTADO_DEDUCCION_PERSONAL_DOMESTICO += Me.personaldomestico(mes_leer_recibo)
         Me.RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR += Me.gastosviaticos(mes_leer_recibo)
         Me.RESULTADO_DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO += Me.gastosindumentariatrabajo(mes_leer_recibo)
         Me.RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES += Me.cuotasmedicoasistenciales(mes_leer_recibo)
      Next

      Me.RESULTADO_DEDUCCION_SEGURO_VIDA = Me.seguro_vida_contratado_anual
      Me.RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO = Me.plan_retiro_privado_anual
      Me.RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION = Me.cuota_partes_fondos_inversion_anual

      Me.RESULTADO_DEDUCCION_GNI = Me.deduccion_minimo
      Me.RESULTADO_DEDUCCION_ESPECIAL = Me.deduccion_especial
      Me.RESULTADO_DEDUCCION_HIJOS = Me.deduccion_hijos
      Me.RESULTADO_DEDUCCION_CONYUGE = Me.deduccion_conyuge
      Me.RESULTADO_DEDUCCION_FAMILIARES = Me.deduccion_familiar
      Me.RESULTADO_TOTAL_REMUNERACION_GRAVADA = Me.RESULTADO_REMUNERACION_BRUTA + Me.RESULTADO_REMUNERACION_BRUTA_EVENTUAL + Me.RESULTADO_REMUNERACION_SAC_1RACUOTA + Me.RESULTADO_REMUNERACION_SAC_2DACUOTA + Me.RESULTADO_REMUNERACION_HORAS_EXTRAS + Me.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS + Me.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO + Me.RESULTADO_REMUNERACION_EMPLEADORES_BRUTA + Me.RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL + Me.RESULTADO_REMUNERACION_EMPLEADORES_SAC_1RACUOTA + Me.RESULTADO_REMUNERACION_EMPLEADORES_SAC_2DACUOTA + Me.RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES + Me.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES + Me.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES

      Me.RESULTADO_TOTAL_REMUNERACION_EXENTA = Me.RESULTADO_REMUNERACION_EXENTO + Me.RESULTADO_REMUNERACION_EXENTO_EMPLEADORES + Me.RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES + Me.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES + Me.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES

      ' Built only from RESULTADO_ fields, so it holds display figures: uncapped sums, full
      ' alquiler vivienda, gastos viaticos and donaciones, rather than the capped and limited
      ' amounts used in the tax.
      Me.RESULTADO_TOTAL_DEDUCCION_GENERAL = Me.RESULTADO_DEDUCCION_JUBILACION + Me.RESULTADO_DEDUCCION_OBRA_SOCIAL + Me.RESULTADO_DEDUCCION_CUOTA_SINDICAL + Me.RESULTADO_DEDUCCION_OTROS_DESCUENTOS + Me.RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES + Me.RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES + Me.RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES + Me.RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES + Me.RESULTADO_DEDUCCION_SEGURO_VIDA + Me.RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO + Me.RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION + Me.RESULTADO_DEDUCCION_GASTOS_SEPELIO + Me.RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS + Me.RESULTADO_DEDUCCION_DONACIONES_FISCO + Me.RESULTADO_DEDUCCION_HONORARIOS_MEDICOS + Me.RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS + Me.RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL + Me.RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION + Me.RESULTADO_DEDUCCION_ALQUILER_VIVIENDA + Me.RESULTADO_DEDUCCION_PERSONAL_DOMESTICO + Me.RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR + Me.RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES


      Me.RESULTADO_TOTAL_DEDUCCION_PERSONAL = Me.RESULTADO_DEDUCCION_GNI + Me.RESULTADO_DEDUCCION_ESPECIAL + Me.RESULTADO_DEDUCCION_ESPECIFICA + Me.RESULTADO_DEDUCCION_FAMILIARES + Me.RESULTADO_DEDUCCION_CONYUGE + Me.RESULTADO_DEDUCCION_HIJOS

      ' Callers read the RESULTADO_ fields for the breakdown of this returned withholding.
      Return Me.retencion_ganancias_del_mes

   End Function

   ''' <summary>
   ''' Runs a MENSUAL calculation on a new ClassGanancias instance for the given legajo, year, month
   ''' and concepts and returns its RESULTADO_IMPUESTO_DETERMINADO; the withholding that Calcular
   ''' returns is discarded.
   ''' </summary>
   Public Function Impuesto(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short, ByVal tipo_liquidacion As TiposLiquidacionGananciasENUM, ByVal oCONCEPTOS As Collection) As Decimal

      Dim oGanancias As New ClassGanancias

      Dim iacumulado As Decimal = oGanancias.Calcular(legajo, anio, mes, TiposLiquidacionGananciasENUM.MENSUAL, oCONCEPTOS, False)

      Dim impuesto_resultado As Decimal = oGanancias.RESULTADO_IMPUESTO_DETERMINADO
      oGanancias = Nothing
      Return impuesto_resultado

   End Function

   ''' <summary>
   ''' Returns the INGRESO date of the legajo; each call opens its own connection.
   ''' </summary>
   Public Shared Function SELECT_INGRESO(ByVal Legajo As Long) As Date

      Using Cuenta_sql As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
         Cuenta_sql.Open()

         Using Comando_sql As New SqlClient.SqlCommand("SELECT INGRESO FROM LEGAJOS WHERE LEGAJO = " & Legajo, Cuenta_sql)
            Return CDate(Comando_sql.ExecuteScalar)
         End Using
      End Using

   End Function

   ''' <summary>
   ''' Reads EGRESO of the legajo; the legajo must have a row, since the field is read without
   ''' testing Read's result. A NULL value returns Nothing, which a Date function turns into the
   ''' default Date that Calcular_ganancias compares against.
   ''' </summary>
   Public Shared Function SELECT_EGRESO(ByVal Legajo As Long) As Date

      Using Cuenta_sql As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
         Cuenta_sql.Open()

         Using Comando_sql As New SqlClient.SqlCommand("SELECT EGRESO FROM LEGAJOS WHERE LEGAJO = " & Legajo, Cuenta_sql)
            Dim Lector_sql As SqlDataReader = Comando_sql.ExecuteReader
            Lector_sql.Read()
            If IsDBNull(Lector_sql("egreso")) Then
               Return Nothing
            Else
               Return CDate(Lector_sql("egreso"))
            End If
         End Using
      End Using
   End Function

#End Region


End Class
