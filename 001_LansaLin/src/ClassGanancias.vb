Imports BrimeLin
Imports Melrilia_Tipos_SM.mTipos
Imports BrareTor

''' <summary>
''' Computes one month's income-tax withholding for a legajo. Calcular loads receipts,
''' other-employer data, deductions, caps and withheld tax, and Calcular_ganancias combines them.
''' The RESULTADO_* fields are filled for printing.
''' </summary>
Public Class ClassGanancias
  ''' <summary>
  ''' Calcular sets these four fields at the start of every call, and every loader reads them. mes
  ''' limits each 1 to mes loop and indexes the month arrays. It also forms the zero-padded period
  ''' text sent to the queries and divides several totals in LeerDeduccionesPersonales, so it must
  ''' not be zero.
  ''' </summary>
  Private anio As Int16, mes As Int16, legajo As Long, tipo_liquidacion As TiposLiquidacionGananciasENUM
  ''' <summary>
  ''' Holds the collection passed to Calcular. LeerDatosRecibos only tests whether it is Nothing.
  ''' The in-memory loop itself walks M_CONCEPTOS.ColeccionConceptosLiquidacion, so a non-Nothing
  ''' value here is what turns that pass on.
  ''' </summary>
  Private _CONCEPTOS As Collection

  ''' <summary>
  ''' Every array has slots 0 to 12, indexed by month 1 to 12, and slot 0 is unused.
  ''' </summary>
  Private remuneracion_con_descuento(12) As Decimal
  ''' <summary>
  ''' Basic (basico) amounts are split by the concept's SAC flag. Both halves count as eventual
  ''' gross in Calcular_ganancias. Only the sac_si half feeds
  ''' remuneracion_provision_sac_sin_descuento, so a basic amount marked as not computing SAC raises
  ''' gross without raising the SAC provision.
  ''' </summary>
  Private remuneracion_sin_descuento_computable_sac_si(12) As Decimal
  Private remuneracion_sin_descuento_computable_sac_no(12) As Decimal
  ''' <summary>
  ''' Weekday overtime counts in full towards gross. It is also totalled into
  ''' horas_extras_dias_habiles_acumuladas, which lowers the amount used to pick the tax bracket. A
  ''' descuento concept subtracts from it, and every other concept type adds.
  ''' </summary>
  Private horas_extras_dias_habiles(12) As Decimal
  ''' <summary>
  ''' Non-working-day overtime enters gross at half its value. For example, 8000 posted here adds
  ''' 4000 to the month's gross, both in remuneracion_bruta_del_mes and in the per-month
  ''' remuneracion_bruta.
  ''' </summary>
  Private horas_extras_dias_no_habiles(12) As Decimal
  ''' <summary>
  ''' The travel and prize arrays are not added into remuneracion_bruta_acumulada. The bonificable
  ''' ones reach only the printed RESULTADO totals, so changing them alters the printout but not the
  ''' computed withholding.
  ''' </summary>
  Private remuneracion_movilidad_viaticos(12) As Decimal
  Private remuneracion_material_didactico(12) As Decimal
  Private remuneracion_material_didactico_exento(12) As Decimal
  Private remuneracion_movilidad_viaticos_exento(12) As Decimal

  ''' <summary>
  ''' Monthly SAC provisions. Calcular_ganancias writes them for each month from 1 to mes except 6
  ''' and 12, and later months keep the zero set by Calcular. Whether a month uses its provision or
  ''' the SAC actually paid depends on mes and tipo_liquidacion.
  ''' </summary>
  Private remuneracion_provision_sac_con_descuento(12) As Decimal
  Private remuneracion_provision_sac_sin_descuento(12) As Decimal
  ''' <summary>
  ''' SAC actually paid, posted by concept type. concepto_sac_sobre_remunerativo goes to the
  ''' con_descuento array and concepto_sac_sobre_basico to the sin_descuento one. A descuento
  ''' concept subtracts and any other type adds.
  ''' </summary>
  Private remuneracion_sac_con_descuento(12) As Decimal
  Private remuneracion_sac_sin_descuento(12) As Decimal
  ''' <summary>
  ''' Non-habitual amounts, posted in the month they were paid. They never enter gross directly.
  ''' CalcularProrrateosConceptosNoHabituales spreads them into the prorrateo arrays, and those are
  ''' the arrays Calcular_ganancias sums.
  ''' </summary>
  Private remuneracion_con_descuento_no_habitual(12) As Decimal
  Private remuneracion_sin_descuento_no_habitual(12) As Decimal
  ''' <summary>
  ''' Prorated shares built with += from the arrays above. They must be zero before
  ''' CalcularProrrateosConceptosNoHabituales runs, and Calcular resets them on every call.
  ''' </summary>
  Private remuneracion_con_descuento_prorrateo_no_habitual(12) As Decimal
  Private remuneracion_sin_descuento_prorrateo_no_habitual(12) As Decimal

  ''' <summary>
  ''' Other-employer gross taken from the bruto1 column of LEGAJOS_F572_OTROS_EMPLEADORES.
  ''' LeerOtrosEmpleadoresF572 sums it per period, and it counts as habitual gross alongside this
  ''' employer's own amounts.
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
  ''' Other-employer SAC from the sac column. It is added to this employer's paid SAC only in the
  ''' months where Calcular_ganancias chooses paid SAC over provisions.
  ''' </summary>
  Private remuneracion_sac_empleadores(12) As Decimal
  ''' <summary>
  ''' Filled from the bruto2 column. Like the own non-habitual amounts, it reaches gross only
  ''' through its prorated counterpart.
  ''' </summary>
  Private remuneracion_con_descuento_no_habitual_empleadores(12) As Decimal
  Private remuneracion_sin_descuento_no_habitual_empleadores(12) As Decimal
  Private remuneracion_con_descuento_prorrateo_no_habitual_empleadores(12) As Decimal
  Private remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(12) As Decimal


  ''' <summary>
  ''' Own contributions per month from the aportes_jubilatorios, aportes_obra_social and
  ''' aportes_cuota_sindical concepts whose prorate flag is off. They are subtracted through
  ''' descuentos_acumulados. Their sum divided by gross plus SAC gives the percentage that shrinks
  ''' the SAC provision.
  ''' </summary>
  Private ju(12) As Decimal
  Private os(12) As Decimal
  Private gr(12) As Decimal
  ''' <summary>
  ''' Posted by concepto_otros_descuentos whatever the concept type says, and subtracted together
  ''' with the contributions.
  ''' </summary>
  Private otros_descuentos(12) As Decimal

  ''' <summary>
  ''' Contributions whose concept has the prorate flag set. Like non-habitual income, they are
  ''' spread over the remaining months of the year instead of being deducted whole in the month
  ''' paid.
  ''' </summary>
  Private ju_no_habitual(12) As Decimal
  Private os_no_habitual(12) As Decimal
  Private gr_no_habitual(12) As Decimal
  Private ju_prorrateo_no_habitual(12) As Decimal
  Private os_prorrateo_no_habitual(12) As Decimal
  Private gr_prorrateo_no_habitual(12) As Decimal

  ''' <summary>
  ''' Other-employer contributions from the retencion_ju1, retencion_os1 and retencion_gr1 columns,
  ''' and other deductions from otras_retenciones. The matching *2 columns go to the no_habitual
  ''' arrays below.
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
  ''' Monthly general deductions, one exact F572 period per index, filled by
  ''' LeerDeduccionesGeneralesDesdeTabla. Calcular_ganancias sums them from 1 to mes. It then caps
  ''' sepelio, personal doméstico and intereses hipotecarios against their limits, and cuotas
  ''' médicas and donaciones at 5% of the net.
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
  ''' <summary>
  ''' Posted from concepto_deduccion_especial_incrementada receipts by both passes of
  ''' LeerDatosRecibos.
  ''' </summary>
  Private incrementoDeduccionEspecial(12) As Decimal
  ''' <summary>
  ''' Annual totals that sum every F572 period up to mes. They are set only in
  ''' LeerDeduccionesGeneralesDesdeTabla and are not cleared by Calcular's reset loop.
  ''' </summary>
  Private gastos_medicos_anual As Decimal
  Private seguro_vida_contratado_anual As Decimal = 0
  Private cuota_partes_fondos_inversion_anual As Decimal = 0
  Private plan_retiro_privado_anual As Decimal = 0
  ''' <summary>
  ''' This table is public and reused, being refilled on each LeerDatosRecibos call.
  ''' </summary>
  Public dtLEGAJOS_F572_DEDUCCIONES_GENERALES As DataTable = New DataTable
  ''' <summary>
  ''' Caps for the current period only, loaded by LeerTopesMontoDeduccionesGenerales. Seguro de vida
  ''' is compared with its annual total, and the other three with their monthly sums from 1 to mes.
  ''' </summary>
  Private tope_monto_seguro_vida As Decimal
  Private tope_monto_gastos_sepelio As Decimal
  Private tope_monto_itereses_hipotecarios As Decimal
  Private tope_monto_personal_domestico As Decimal

  ''' <summary>
  ''' The month whose GANANCIAS_DEDUCCIONES row supplies the minimum and the special deduction. It
  ''' is 12 for the resolutions/adjustments type and mes for every other type.
  ''' </summary>
  Private mes_deducciones As Integer
  ''' <summary>
  ''' Minimum and special come straight from GANANCIAS_DEDUCCIONES. The hijos, conyuge and familiar
  ''' totals grow with += for every qualifying relative and are zeroed by Calcular before each run.
  ''' All five enter total_deduccion_personal.
  ''' </summary>
  Private deduccion_minimo As Decimal
  Private deduccion_especial As Decimal
  Private deduccion_hijos As Decimal
  Private deduccion_conyuge As Decimal
  Private deduccion_familiar As Decimal
  ''' <summary>
  ''' Monthly shares computed in LeerDeduccionesPersonales by dividing each total by a month count.
  ''' The hijos, conyuge and familiar shares are reassigned for each qualifying relative, so each
  ''' holds the division done for the last relative of its kind.
  ''' </summary>
  Private deduccion_minimo_prorrateo_mensual As Decimal
  Private deduccion_especial_prorrateo_mensual As Decimal
  Private deduccion_hijos_prorrateo_mensual As Decimal
  Private deduccion_conyuge_prorrateo_mensual As Decimal
  Private deduccion_familiar_prorrateo_mensuala As Decimal
  ''' <summary>
  ''' Withholding totals loaded by LeerRentecionesGanancias. Each query wraps SUM in ISNULL, so an
  ''' empty result reads as zero. All three are subtracted from the determined tax.
  ''' </summary>
  Private retenciones_ganancias_del_ejercicio As Decimal
  Private retenciones_ganancias_del_ejercicio_empleadores As Decimal
  Private ajuste_ganancias_siguiente_ejercicio As Decimal
  ''' <summary>
  ''' Percentage read from a GANANCIAS_ESCALA90 row of the current period. For SIAP runs it limits
  ''' the month's withholding to that share of remuneracion_bruta_del_mes.
  ''' </summary>
  Private porcentaje_maximo_retenible As Decimal
  ''' <summary>
  ''' Weekday overtime of the employee and of other employers for months 1 to mes. It is subtracted
  ''' from the net only when EstablecerTramoTablaDeEscala picks the bracket that sets the tax.
  ''' </summary>
  Private horas_extras_dias_habiles_acumuladas As Decimal
  ''' <summary>
  ''' Net after contributions and the general and personal deductions. Calcular_ganancias assigns it
  ''' before EstablecerTramoTablaDeEscala reads it. It can be negative, in which case no bracket is
  ''' read for it and the determined tax is zero.
  ''' </summary>
  Private remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 As Decimal
  ''' <summary>
  ''' Rate of the bracket for the full net. It is printed as RESULTADO_IMPUESTO_ALICUOTA_90, while
  ''' the tax formula uses the sin_con_horas_extras rate below.
  ''' </summary>
  Private porcentaje_escala90_con_horas_extras As Decimal
  ''' <summary>
  ''' Rate, fixed amount and lower limit of the bracket chosen for the net minus weekday overtime.
  ''' These three values give impuesto_determinado.
  ''' </summary>
  Private porcentaje_escala90_sin_con_horas_extras As Decimal
  Private monto_escala90 As Decimal
  Private excedente_escala90 As Decimal
  Private impuesto_determinado As Decimal
  Private retencion_antes_del_tope_porcentaje_maximo As Decimal
  ''' <summary>
  ''' The final monthly withholding, which Calcular_ganancias returns. It equals the pre-cap amount
  ''' except when a SIAP run hits the percentage cap.
  ''' </summary>
  Private retencion_ganancias_del_mes As Decimal
  ''' <summary>
  ''' When True, Calcular skips LeerDeduccionesGeneralesDesdeTabla and LeerRentecionesGanancias. The
  ''' annual deductions and withholding totals already held by this instance are then reused.
  ''' </summary>
  Private flag_optimizar_por_llamada_deduccion_incrementada As Boolean

  ''' <summary>
  ''' The RESULTADO_* fields are reset and recomputed on every Calcular_ganancias call.
  ''' </summary>
  Public RESULTADO_FECHA_DESDE As Date
  Public RESULTADO_FECHA_HASTA As Date
  ''' <summary>
  ''' Months from RESULTADO_FECHA_DESDE to RESULTADO_FECHA_HASTA, counted inclusively by month
  ''' number only.
  ''' </summary>
  Public RESULTADO_MESES As Byte
  Public RESULTADO_TRANSPORTE_LARGA_DISTANCIA As Byte
  Public RESULTADO_BENEFICIO As Byte
  ''' <summary>
  ''' Printed totals, summed over months 1 to mes after the tax has been computed. They never feed
  ''' back into the returned withholding.
  ''' </summary>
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
  ''' Posts this employer's receipt concepts into the month arrays, then refills the F572
  ''' general-deductions table. An in-memory concept collection is posted into month mes only, and
  ''' stored receipts are posted into their own months from 1 to mes. Every posting uses +=, so the
  ''' arrays must start at zero, and Calcular zeroes them first.
  ''' </summary>
  Private Sub LeerDatosRecibos()
    ' This pass posts only into index mes and runs only when MES_ACTIVADO is not after mes.
    If MES_ACTIVADO <= mes Then
      If _CONCEPTOS IsNot Nothing Then
        ' Each concept is routed first by tipo_ganancias, which picks the target array. Its tipo
        ' then decides whether ValorMonto adds or subtracts.
        For Each concepto As ClassConceptoLiquidacion In M_CONCEPTOS.ColeccionConceptosLiquidacion
          With concepto
            Select Case .tipo_ganancias
              Case TiposConceptoGananciaENUM.concepto_remunerativo_paritario
                ' Paritario haberes and descuento_no_inmetiato raise the con_descuento total,
                ' descuento lowers it, and basico is routed by computa_SAC. For example, a haber
                ' of 100000, a descuento of 5000 and a descuento_no_inmetiato of 2000 leave 97000.
                Select Case .tipo
                  Case TiposConceptoENUM.haber_remunerativo
                    remuneracion_con_descuento(mes) += .ValorMonto
                  Case TiposConceptoENUM.descuento
                    remuneracion_con_descuento(mes) -= .ValorMonto
                  ' Both the descuento_no_inmetiato type and haberes add to the total; only
                  ' descuento subtracts.
                  Case TiposConceptoENUM.descuento_no_inmetiato
                    remuneracion_con_descuento(mes) += .ValorMonto
                  Case TiposConceptoENUM.basico
                    ' Zero basic amounts are skipped, so they never reach either SAC split.
                    If .ValorMonto() <> 0 Then
                      If .computa_SAC Then
                        remuneracion_sin_descuento_computable_sac_si(mes) += .ValorMonto
                      Else
                        remuneracion_sin_descuento_computable_sac_no(mes) += .ValorMonto
                      End If
                    End If
                End Select
              Case TiposConceptoGananciaENUM.concepto_remunerativo_no_habitual
                ' Same rules as the paritario block, except that basico is neither split by
                ' computa_SAC nor checked for zero. Every basico amount lands in
                ' remuneracion_sin_descuento_no_habitual.
                Select Case .tipo
                  Case TiposConceptoENUM.haber_remunerativo
                    remuneracion_con_descuento_no_habitual(mes) += .ValorMonto
                  Case TiposConceptoENUM.descuento
                    remuneracion_con_descuento_no_habitual(mes) -= .ValorMonto
                  Case TiposConceptoENUM.descuento_no_inmetiato
                    remuneracion_con_descuento_no_habitual(mes) += .ValorMonto
                  Case TiposConceptoENUM.basico
                    remuneracion_sin_descuento_no_habitual(mes) += .ValorMonto
                End Select
              Case TiposConceptoGananciaENUM.concepto_horas_extras_al_50
                Select Case .tipo
                  Case TiposConceptoENUM.descuento
                    horas_extras_dias_habiles(mes) -= .ValorMonto
                  Case Else
                    horas_extras_dias_habiles(mes) += .ValorMonto
                End Select
              Case TiposConceptoGananciaENUM.concepto_horas_extras_al_100
                Select Case .tipo
                  Case TiposConceptoENUM.descuento
                    horas_extras_dias_no_habiles(mes) -= .ValorMonto
                  Case Else
                    horas_extras_dias_no_habiles(mes) += .ValorMonto
                End Select
              ' For travel and prize concepts, descuento subtracts and any other tipo adds. The
              ' bonificable and non-bonificable variants go to separate arrays.
              Case TiposConceptoGananciaENUM.concepto_viaticos_y_movilidad_bonificable
                Select Case .tipo
                  Case TiposConceptoENUM.descuento
                    remuneracion_movilidad_viaticos(mes) -= .ValorMonto
                  Case Else
                    remuneracion_movilidad_viaticos(mes) += .ValorMonto
                End Select
              Case TiposConceptoGananciaENUM.concepto_viaticos_y_movilidad_no_bonificable
                Select Case .tipo
                  Case TiposConceptoENUM.descuento
                    remuneracion_movilidad_viaticos_exento(mes) -= .ValorMonto
                  Case Else
                    remuneracion_movilidad_viaticos_exento(mes) += .ValorMonto
                End Select
              Case TiposConceptoGananciaENUM.concepto_premios_recompensas_o_estimulos_bonificables
                Select Case .tipo
                  Case TiposConceptoENUM.descuento
                    remuneracion_material_didactico(mes) -= .ValorMonto
                  Case Else
                    remuneracion_material_didactico(mes) += .ValorMonto
                End Select
              Case TiposConceptoGananciaENUM.concepto_premios_recompensas_o_estimulos_no_bonificable
                Select Case .tipo
                  Case TiposConceptoENUM.descuento
                    remuneracion_material_didactico_exento(mes) -= .ValorMonto
                  Case Else
                    remuneracion_material_didactico_exento(mes) += .ValorMonto
                End Select
              Case TiposConceptoGananciaENUM.concepto_sac_sobre_remunerativo
                Select Case .tipo
                  Case TiposConceptoENUM.descuento
                    remuneracion_sac_con_descuento(mes) -= .ValorMonto
                  Case Else
                    remuneracion_sac_con_descuento(mes) += .ValorMonto
                End Select
              Case TiposConceptoGananciaENUM.concepto_sac_sobre_basico
                Select Case .tipo
                  Case TiposConceptoENUM.descuento
                    remuneracion_sac_sin_descuento(mes) -= .ValorMonto
                  Case Else
                    remuneracion_sac_sin_descuento(mes) += .ValorMonto
                End Select
              ' Contributions are routed by prorratear_ganancias, not by tipo. The amount is
              ' always added, whether the concept is a haber or a descuento.
              Case TiposConceptoGananciaENUM.concepto_aportes_jubilatorios
                If Not .prorratear_ganancias Then
                  ju(mes) += .ValorMonto
                Else
                  ju_no_habitual(mes) += .ValorMonto
                End If
              Case TiposConceptoGananciaENUM.concepto_aportes_obra_social
                If Not .prorratear_ganancias Then
                  os(mes) += .ValorMonto
                Else
                  os_no_habitual(mes) += .ValorMonto
                End If
              Case TiposConceptoGananciaENUM.concepto_aportes_cuota_sindical
                If Not .prorratear_ganancias Then
                  gr(mes) += .ValorMonto
                Else
                  gr_no_habitual(mes) += .ValorMonto
                End If
              Case TiposConceptoGananciaENUM.concepto_otros_descuentos
                otros_descuentos(mes) += .ValorMonto
              ' Income-tax withholding concepts add nothing here. Withheld tax is summed
              ' separately in LeerRentecionesGanancias.
              Case TiposConceptoGananciaENUM.concepto_retencion_ganancias
              Case TiposConceptoGananciaENUM.concepto_deduccion_especial_incrementada
                incrementoDeduccionEspecial(mes) += .ValorMonto
              ' The empty arms add nothing to any total. With no Case Else, unlisted types are
              ' ignored as well.
              Case TiposConceptoGananciaENUM.concepto_variable
              Case TiposConceptoGananciaENUM.concepto_no_remunerativo_salarial
              Case TiposConceptoGananciaENUM.concepto_no_remunerativo_no_salarial
              Case TiposConceptoGananciaENUM.concepto_FONACOT
              Case TiposConceptoGananciaENUM.concepto_seguro_de_vida_obligatorio
              Case TiposConceptoGananciaENUM.concepto_jubilatorio_adicional_por_permanencia
              Case TiposConceptoGananciaENUM.concepto_jubilacion_no_obligatoria_diferencial_del_19
              Case TiposConceptoGananciaENUM.concepto_plan_de_retiro_y_ahorro_obligatorio_diferencial_del_19
              Case TiposConceptoGananciaENUM.concepto_obra_social_adicional_por_permanencia
              Case TiposConceptoGananciaENUM.concepto_obra_social_adherente_obraSocialAportes
              Case TiposConceptoGananciaENUM.concepto_obra_social_solidaridad_y_actualizacion
              Case TiposConceptoGananciaENUM.concepto_cuota_sindical_diferencia_del_25
              Case TiposConceptoGananciaENUM.concepto_prestamo_socio_sindicato
              Case TiposConceptoGananciaENUM.concepto_anticipo_de_vacaciones
              Case TiposConceptoGananciaENUM.concepto_anticipo_salario
              Case TiposConceptoGananciaENUM.concepto_otras_retenciones
              Case TiposConceptoGananciaENUM.concepto_fallo_de_caja
            End Select
          End With
        Next
      End If
    End If


    ' This pass posts every stored receipt for months 1 to mes into its own month index.
    Using CN As SqlClient.SqlConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      ' One connection serves every month. Each month's command and reader are created and
      ' disposed inside the loop.
      CN.Open()
      ' Months are read one at a time, so each row's MONTO can go straight into index K without
      ' reading the month from the row.
      For K = 1 To mes
        ' The join takes SAC, TIPO_GANANCIAS and PRORRATEAR_GANANCIAS from CONCEPTOS, so the
        ' current concept setup decides how past receipts are classified. A receipt line whose
        ' CODIGO has no CONCEPTOS row is dropped by the inner join.
        Dim consulta As String = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO, CONCEPTOS.SAC, CONCEPTOS.TIPO_GANANCIAS, " &
                           "CONCEPTOS.PRORRATEAR_GANANCIAS " &
                           "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS " &
                           "ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                           "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO AND " &
                           "LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND " &
                           "LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES"
        Using CMD As New SqlClient.SqlCommand(consulta, CN)
          ' legajo, anio and the loop month travel as parameters, never joined into the SQL text.
          CMD.Parameters.AddWithValue("@LEGAJO", legajo)
          CMD.Parameters.AddWithValue("@ANIO", anio)
          CMD.Parameters.AddWithValue("@MES", K)
          ' This reader is closed before the next month's command on the same connection. Without
          ' MultipleActiveResultSets, a second open reader would throw.
          Dim DR As SqlClient.SqlDataReader = CMD.ExecuteReader
          While DR.Read
            ' The column is requested as tipo_ganancias although the query selects TIPO_GANANCIAS.
            ' The reader falls back to a case-insensitive name match. The stored code is cast
            ' straight to the enum, so a code with no named Case falls through and is ignored.
            Select Case CType(DR.Item("tipo_ganancias"), TiposConceptoGananciaENUM)
              Case TiposConceptoGananciaENUM.concepto_remunerativo_paritario
                Select Case CType(DR.Item("TIPO"), TiposConceptoENUM)
                  Case TiposConceptoENUM.haber_remunerativo
                    remuneracion_con_descuento(K) += CDec(DR.Item("MONTO"))
                  Case TiposConceptoENUM.descuento
                    remuneracion_con_descuento(K) -= CDec(DR.Item("MONTO"))
                  Case TiposConceptoENUM.descuento_no_inmetiato
                    remuneracion_con_descuento(K) += CDec(DR.Item("MONTO"))
                  Case TiposConceptoENUM.basico
                    ' Unlike the in-memory pass, zero basico amounts are not filtered out here,
                    ' which makes no difference to the sums. A NULL SAC column would make CBool
                    ' fail.
                    If CBool(DR.Item("SAC")) Then
                      remuneracion_sin_descuento_computable_sac_si(K) += CDec(DR.Item("MONTO"))
                    Else
                      remuneracion_sin_descuento_computable_sac_no(K) += CDec(DR.Item("MONTO"))
                    End If
                End Select
              Case TiposConceptoGananciaENUM.concepto_viaticos_y_movilidad_bonificable
                ' Unlike the in-memory pass, the stored pass handles only haber_remunerativo and
                ' descuento here. Any other TIPO is ignored.
                Select Case CType(DR.Item("TIPO"), TiposConceptoENUM)
                  Case TiposConceptoENUM.haber_remunerativo
                    remuneracion_movilidad_viaticos(K) += CDec(DR.Item("MONTO"))
                  Case TiposConceptoENUM.descuento
                    remuneracion_movilidad_viaticos(K) -= CDec(DR.Item("MONTO"))
                End Select
              Case TiposConceptoGananciaENUM.concepto_viaticos_y_movilidad_no_bonificable
                Select Case CType(DR.Item("TIPO"), TiposConceptoENUM)
                  Case TiposConceptoENUM.haber_remunerativo
                    remuneracion_movilidad_viaticos_exento(K) += CDec(DR.Item("MONTO"))
                  Case TiposConceptoENUM.descuento
                    remuneracion_movilidad_viaticos_exento(K) -= CDec(DR.Item("MONTO"))
                End Select
              Case TiposConceptoGananciaENUM.concepto_premios_recompensas_o_estimulos_bonificables
                Select Case CType(DR.Item("TIPO"), TiposConceptoENUM)
                  Case TiposConceptoENUM.haber_remunerativo
                    remuneracion_material_didactico(K) += CDec(DR.Item("MONTO"))
                  Case TiposConceptoENUM.descuento
                    remuneracion_material_didactico(K) -= CDec(DR.Item("MONTO"))
                End Select
              Case TiposConceptoGananciaENUM.concepto_premios_recompensas_o_estimulos_no_bonificable
                Select Case CType(DR.Item("TIPO"), TiposConceptoENUM)
                  Case TiposConceptoENUM.haber_remunerativo
                    remuneracion_material_didactico_exento(K) += CDec(DR.Item("MONTO"))
                  Case TiposConceptoENUM.descuento
                    remuneracion_material_didactico_exento(K) -= CDec(DR.Item("MONTO"))
                End Select
              Case TiposConceptoGananciaENUM.concepto_horas_extras_al_50
                Select Case CType(DR.Item("TIPO"), TiposConceptoENUM)
                  Case TiposConceptoENUM.descuento
                    horas_extras_dias_habiles(K) -= CDec(DR.Item("MONTO"))
                  Case Else
                    horas_extras_dias_habiles(K) += CDec(DR.Item("MONTO"))
                End Select
              Case TiposConceptoGananciaENUM.concepto_horas_extras_al_100
                Select Case CType(DR.Item("TIPO"), TiposConceptoENUM)
                  Case TiposConceptoENUM.descuento
                    horas_extras_dias_no_habiles(K) -= CDec(DR.Item("MONTO"))
                  Case Else
                    horas_extras_dias_no_habiles(K) += CDec(DR.Item("MONTO"))
                End Select
              ' Same posting rules as the in-memory non-habitual block, including basico going to
              ' remuneracion_sin_descuento_no_habitual regardless of SAC.
              Case TiposConceptoGananciaENUM.concepto_remunerativo_no_habitual
                Select Case CType(DR.Item("TIPO"), TiposConceptoENUM)
                  Case TiposConceptoENUM.haber_remunerativo
                    remuneracion_con_descuento_no_habitual(K) += CDec(DR.Item("MONTO"))
                  Case TiposConceptoENUM.descuento
                    remuneracion_con_descuento_no_habitual(K) -= CDec(DR.Item("MONTO"))
                  Case TiposConceptoENUM.descuento_no_inmetiato
                    remuneracion_con_descuento_no_habitual(K) += CDec(DR.Item("MONTO"))
                  Case TiposConceptoENUM.basico
                    remuneracion_sin_descuento_no_habitual(K) += CDec(DR.Item("MONTO"))

                End Select
              Case TiposConceptoGananciaENUM.concepto_sac_sobre_remunerativo
                Select Case CType(DR.Item("TIPO"), TiposConceptoENUM)
                  Case TiposConceptoENUM.descuento
                    remuneracion_sac_con_descuento(K) -= CDec(DR.Item("MONTO"))
                  Case Else
                    remuneracion_sac_con_descuento(K) += CDec(DR.Item("MONTO"))
                End Select
              Case TiposConceptoGananciaENUM.concepto_sac_sobre_basico
                Select Case CType(DR.Item("TIPO"), TiposConceptoENUM)
                  Case TiposConceptoENUM.descuento
                    remuneracion_sac_sin_descuento(K) -= CDec(DR.Item("MONTO"))
                  Case Else
                    remuneracion_sac_sin_descuento(K) += CDec(DR.Item("MONTO"))
                End Select
              ' The PRORRATEAR_GANANCIAS flag routes a contribution to the *_no_habitual arrays,
              ' which are spread over the rest of the year.
              Case TiposConceptoGananciaENUM.concepto_aportes_jubilatorios
                ' PRORRATEAR_GANANCIAS must not be NULL, because CBool cannot convert DBNull.
                If Not CBool(DR.Item("PRORRATEAR_GANANCIAS")) Then
                  ju(K) += CDec(DR.Item("MONTO"))
                Else
                  ju_no_habitual(K) += CDec(DR.Item("MONTO"))
                End If
              Case TiposConceptoGananciaENUM.concepto_aportes_obra_social
                If Not CBool(DR.Item("PRORRATEAR_GANANCIAS")) Then
                  os(K) += CDec(DR.Item("MONTO"))
                Else
                  os_no_habitual(K) += CDec(DR.Item("MONTO"))
                End If
              Case TiposConceptoGananciaENUM.concepto_aportes_cuota_sindical
                If Not CBool(DR.Item("PRORRATEAR_GANANCIAS")) Then
                  gr(K) += CDec(DR.Item("MONTO"))
                Else
                  gr_no_habitual(K) += CDec(DR.Item("MONTO"))
                End If
              ' As in the in-memory pass, otros descuentos are added whatever their TIPO.
              Case TiposConceptoGananciaENUM.concepto_otros_descuentos
                otros_descuentos(K) += CDec(DR.Item("MONTO"))
              Case TiposConceptoGananciaENUM.concepto_deduccion_especial_incrementada
                incrementoDeduccionEspecial(K) += CDec(DR.Item("MONTO"))
              Case TiposConceptoGananciaENUM.concepto_variable
              Case TiposConceptoGananciaENUM.concepto_no_remunerativo_salarial
              Case TiposConceptoGananciaENUM.concepto_no_remunerativo_no_salarial
              Case TiposConceptoGananciaENUM.concepto_FONACOT
              Case TiposConceptoGananciaENUM.concepto_seguro_de_vida_obligatorio
              Case TiposConceptoGananciaENUM.concepto_jubilatorio_adicional_por_permanencia
              Case TiposConceptoGananciaENUM.concepto_jubilacion_no_obligatoria_diferencial_del_19
              Case TiposConceptoGananciaENUM.concepto_plan_de_retiro_y_ahorro_obligatorio_diferencial_del_19
              Case TiposConceptoGananciaENUM.concepto_obra_social_adicional_por_permanencia
              Case TiposConceptoGananciaENUM.concepto_obra_social_adherente_obraSocialAportes
              Case TiposConceptoGananciaENUM.concepto_obra_social_solidaridad_y_actualizacion
              Case TiposConceptoGananciaENUM.concepto_cuota_sindical_diferencia_del_25
              Case TiposConceptoGananciaENUM.concepto_prestamo_socio_sindicato
              Case TiposConceptoGananciaENUM.concepto_anticipo_de_vacaciones
              Case TiposConceptoGananciaENUM.concepto_anticipo_salario
              Case TiposConceptoGananciaENUM.concepto_otras_retenciones
              Case TiposConceptoGananciaENUM.concepto_fallo_de_caja
            End Select
          End While
          ' The reader is closed before End Using disposes the command, which leaves the
          ' connection free for the next month's command.
          DR.Close()
        End Using
      Next
    End Using


    ' Given a connection string, the adapter builds its own connection, which Fill opens and
    ' closes. It is independent of the receipts connection above.
    Using oACCESS As New SqlClient.SqlDataAdapter("SELECT * FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO", CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      oACCESS.SelectCommand.Parameters.AddWithValue("@LEGAJO", legajo)
      oACCESS.SelectCommand.Parameters.AddWithValue("@EJERCICIO", anio)
      With dtLEGAJOS_F572_DEDUCCIONES_GENERALES
        ' Only rows are cleared. The table and its columns are reused across calls on the same
        ' instance.
        .Rows.Clear()
        ' Fill adds rows and, on the first call, also creates the columns from the query. codigo,
        ' PERIODO, CONCEPTO and MONTO must be among them for the key below and for the filters in
        ' LeerDeduccionesGeneralesDesdeTabla.
        oACCESS.Fill(dtLEGAJOS_F572_DEDUCCIONES_GENERALES)
        ' Setting the primary key after Fill throws if two rows share a codigo. codigo must
        ' therefore be unique per legajo and ejercicio.
        .PrimaryKey = New DataColumn() { .Columns("codigo")}
      End With
    End Using
  End Sub

  ''' <summary>
  ''' Sums the F572 other-employer rows of each period from 1 to mes into the empleadores arrays.
  ''' Only gross, SAC, contribution and other-deduction columns are read here. RETENCION_GA from the
  ''' same table is summed separately by LeerRentecionesGanancias.
  ''' </summary>
  Private Sub LeerOtrosEmpleadoresF572()
    Using CN As SqlClient.SqlConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      CN.Open()
      ' One query per month, so each month's rows land in index K. For example, month 3 gives a
      ' period ending in /03.
      For K = 1 To mes
        ' PERIODO is zero-padded yyyy/MM text, so the <= comparisons on it elsewhere follow month
        ' order.
        Dim PERIODO_regstro As String = Format(anio, "0000") & "/" & Format(K, "00")
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT * " &
                                                                       "FROM LEGAJOS_F572_OTROS_EMPLEADORES " &
                                                                       "WHERE LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND " &
                                                                       "PERIODO = @PERIODO", CN)
          cmd.Parameters.AddWithValue("@LEGAJO", legajo)
          cmd.Parameters.AddWithValue("@EJERCICIO", anio)
          cmd.Parameters.AddWithValue("@PERIODO", PERIODO_regstro)
          Dim DR As SqlClient.SqlDataReader = cmd.ExecuteReader
          ' Several rows for one period are summed. bruto1 and the *1 columns are habitual; bruto2
          ' and the *2 columns go to the prorated non-habitual arrays. A NULL column makes CDec
          ' throw InvalidCastException.
          While DR.Read
            ' The columns are converted with CDec, so values stored as integers or decimals both
            ' work.
            remuneracion_con_descuento_empleadores(K) += CDec(DR("bruto1"))
            remuneracion_con_descuento_no_habitual_empleadores(K) += CDec(DR("bruto2"))
            remuneracion_sac_empleadores(K) += CDec(DR("sac"))
            ju_empleadores(K) += CDec(DR("retencion_ju1"))
            ju_no_habitual_empleadores(K) += CDec(DR("retencion_ju2"))
            os_empleadores(K) += CDec(DR("retencion_os1"))
            os_no_habitual_empleadores(K) += CDec(DR("retencion_os2"))
            gr_empleadores(K) += CDec(DR("retencion_gr1"))
            gr_no_habitual_empleadores(K) += CDec(DR("retencion_gr2"))
            otros_descuentos_empleadores(K) += CDec(DR("otras_retenciones"))
          End While
          DR.Close()
        End Using
      Next
    End Using
  End Sub

  ''' <summary>
  ''' For each month J up to mes, sums the prorated shares of every non-habitual amount paid in
  ''' months 1 to J. For example, with mes 4 and 1200 paid in each of months 1 to 4, month 4
  ''' receives 1200/12 + 1200/11 + 1200/10 + 1200/9.
  ''' </summary>
  Private Sub CalcularProrrateosConceptosNoHabituales()
    ' The prorated arrays are built with +=, so they must start at zero. Calcular resets them
    ' before this runs. The *_no_habitual inputs must already be loaded by LeerDatosRecibos and
    ' LeerOtrosEmpleadoresF572.
    For J = 1 To mes
      For K = 1 To J
        ' Each non-habitual amount paid in month K is spread over the months left in the year, K
        ' through 12, so month J receives a share from every K up to J. For example, 1200 paid in
        ' month 3 has divisor 10, so 120 is added to each month from 3 to mes, while an amount
        ' paid in month 12 has divisor 1 and counts in full.
        Dim divisor As Integer = 12 - K + 1
        ' The division is done in Decimal, so fractions are kept and not rounded per month. For
        ' example, 1000 paid in month 1 adds 83.333... to every month up to mes.
        remuneracion_con_descuento_prorrateo_no_habitual(J) += (remuneracion_con_descuento_no_habitual(K) / divisor)
        remuneracion_sin_descuento_prorrateo_no_habitual(J) += (remuneracion_sin_descuento_no_habitual(K) / divisor)
        remuneracion_con_descuento_prorrateo_no_habitual_empleadores(J) += (remuneracion_con_descuento_no_habitual_empleadores(K) / divisor)
        remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(J) += (remuneracion_sin_descuento_no_habitual_empleadores(K) / divisor)
        ju_prorrateo_no_habitual(J) += (ju_no_habitual(K) / divisor)
        os_prorrateo_no_habitual(J) += (os_no_habitual(K) / divisor)
        gr_prorrateo_no_habitual(J) += (gr_no_habitual(K) / divisor)
        ju_prorrateo_no_habitual_empleadores(J) += (ju_no_habitual_empleadores(K) / divisor)
        os_prorrateo_no_habitual_empleadores(J) += (os_no_habitual_empleadores(K) / divisor)
        gr_prorrateo_no_habitual_empleadores(J) += (gr_no_habitual_empleadores(K) / divisor)
      Next
    Next
  End Sub

  ''' <summary>
  ''' Turns the refilled F572 table into monthly arrays and four annual totals by filtering on
  ''' PERIODO and CONCEPTO. LeerDatosRecibos must have filled the table first.
  ''' </summary>
  Private Sub LeerDeduccionesGeneralesDesdeTabla()
    For J = 1 To mes
      ' Built the same way as the PERIODO values in the table, for example ending in /07 for month
      ' 7, so the equality filter can match.
      Dim PERIODO As String = Format(anio, "0000") & "/" & Format(J, "00")
      ' These filters run on rows already restricted to this legajo and ejercicio. CONCEPTO must
      ' match the literal text exactly, or the amount sums to zero.
      Dim converted_filter As String = "PERIODO = '" & PERIODO & "'"
      cuotasmedicoasistenciales(J) = SumarMonto(dtLEGAJOS_F572_DEDUCCIONES_GENERALES, converted_filter & " AND CONCEPTO = 'CUOTAS MEDICAS'")
      donacionesfisco(J) = SumarMonto(dtLEGAJOS_F572_DEDUCCIONES_GENERALES, converted_filter & " AND CONCEPTO = 'DONACIONES'")
      personaldomestico(J) = SumarMonto(dtLEGAJOS_F572_DEDUCCIONES_GENERALES, converted_filter & " AND CONCEPTO = 'PERSONAL DOMESTICO'")
      intereseshipotecariosmes(J) = SumarMonto(dtLEGAJOS_F572_DEDUCCIONES_GENERALES, converted_filter & " AND CONCEPTO = 'INTERESES HIPOTECARIOS'")
      gastossepeliomes(J) = SumarMonto(dtLEGAJOS_F572_DEDUCCIONES_GENERALES, converted_filter & " AND CONCEPTO = 'SEPELIO'")
      gastosamortizacionrodados(J) = SumarMonto(dtLEGAJOS_F572_DEDUCCIONES_GENERALES, converted_filter & " AND CONCEPTO = 'AMORTIZACION RODADOS'")
      aportescapitalsocial(J) = SumarMonto(dtLEGAJOS_F572_DEDUCCIONES_GENERALES, converted_filter & " AND CONCEPTO = 'APORTES CAPITAL SOCIAL'")
      aportescajaprevision(J) = SumarMonto(dtLEGAJOS_F572_DEDUCCIONES_GENERALES, converted_filter & " AND CONCEPTO = 'APORTES CAJA PREVISION'")
      gastosalquilervivienda(J) = SumarMonto(dtLEGAJOS_F572_DEDUCCIONES_GENERALES, converted_filter & " AND CONCEPTO = 'ALQUILER VIVIENDA'")
      ' VIATICOS PAGADOS POR EMPLEADOR fills gastosviaticos, which Calcular_ganancias prints and
      ' adds to the printed general total. It is not subtracted in the tax net.
      gastosviaticos(J) = SumarMonto(dtLEGAJOS_F572_DEDUCCIONES_GENERALES, converted_filter & " AND CONCEPTO = 'VIATICOS PAGADOS POR EMPLEADOR'")
      gastosindumentariatrabajo(J) = SumarMonto(dtLEGAJOS_F572_DEDUCCIONES_GENERALES, converted_filter & " AND CONCEPTO = 'INDUMENTARIA TRABAJO'")
    Next

    ' The four annual concepts sum every period up to mes. The monthly ones above use one exact
    ' period each.
    Dim periodo_hasta As String = "PERIODO <= '" & Format(anio, "0000") & "/" & Format(mes, "00") & "'"
    ' Text comparison on the zero-padded period keeps every earlier month of the same year and
    ' stops at mes.
    gastos_medicos_anual = SumarMonto(dtLEGAJOS_F572_DEDUCCIONES_GENERALES, periodo_hasta & " AND CONCEPTO = 'GASTOS MEDICOS'")
    seguro_vida_contratado_anual = SumarMonto(dtLEGAJOS_F572_DEDUCCIONES_GENERALES, periodo_hasta & " AND CONCEPTO = 'SEGURO DE VIDA'")
    cuota_partes_fondos_inversion_anual = SumarMonto(dtLEGAJOS_F572_DEDUCCIONES_GENERALES, periodo_hasta & " AND CONCEPTO = 'CUOTAPARTES FONDOS INVERSION'")
    plan_retiro_privado_anual = SumarMonto(dtLEGAJOS_F572_DEDUCCIONES_GENERALES, periodo_hasta & " AND CONCEPTO = 'PLAN DE RETIRO PRIVADO'")
  End Sub

  ''' <summary>
  ''' DataTable.Compute evaluates the aggregate only over rows matching filtro, written in the
  ''' DataColumn expression syntax, where text values need the single quotes the callers add.
  ''' </summary>
  Private Function SumarMonto(tabla As DataTable, filtro As String) As Decimal
    ' Compute returns DBNull when no row matches the filter, and that case is turned into zero.
    Dim resultado As Object = tabla.Compute("SUM(MONTO)", filtro)
    If resultado Is DBNull.Value Then
      Return 0D
    Else
      ' A matching sum comes back boxed, and CDec turns it into Decimal whatever numeric type
      ' MONTO has in the table.
      Return CDec(resultado)
    End If
  End Function

  ''' <summary>
  ''' Loads the caps for seguro de vida, sepelio, intereses hipotecarios and personal doméstico from
  ''' GANANCIAS_TOPES_DEDUCCIONES for the exact current period.
  ''' </summary>
  Private Sub LeerTopesMontoDeduccionesGenerales()
    Using cnALZ As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cnALZ.Open()
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_TOPES_DEDUCCIONES WHERE PERIODO = @PERIODO", cnALZ)
        cmd.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        ' A row for the current period must exist. The Read result is not checked, so with no row
        ' the column reads throw.
        dr.Read()
        Me.tope_monto_seguro_vida = CDec(dr("SEGURO_VIDA"))
        Me.tope_monto_gastos_sepelio = CDec(dr("GASTOS_SEPELIO"))
        Me.tope_monto_itereses_hipotecarios = CDec(dr("INTERESES_HIPOTECARIOS"))
        Me.tope_monto_personal_domestico = CDec(dr("PERSONAL_DOMESTICO"))
        dr.Close()
      End Using
    End Using
  End Sub

  ''' <summary>
  ''' Builds the personal deductions. Minimum and special are read from GANANCIAS_DEDUCCIONES. Each
  ''' relative in LEGAJOS_F572_DEDUCCIONES_FAMILIA then adds the difference between the table's
  ''' per-period values at its baja month and before its alta month. Increments from
  ''' LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES for those months are added on top.
  ''' </summary>
  Private Sub LeerDeduccionesPersonales()

    ' Resolution/adjustment runs take the December amounts. Other runs take the amounts of the
    ' month being computed.
    If tipo_liquidacion = TiposLiquidacionGananciasENUM.liquidacion_de_resoluciones_U_ajustes_U_otros Then
      mes_deducciones = 12
    Else
      mes_deducciones = mes
    End If
    ' The family reader opened below stays open while the per-relative commands run on this same
    ' connection. The connection therefore has to allow multiple active result sets.
    Using cnALZ As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cnALZ.Open()
      Using CMD As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = 1", cnALZ)
        CMD.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes_deducciones, "00"))
        Dim DR As SqlClient.SqlDataReader = CMD.ExecuteReader
        ' If no row exists for the period, deduccion_minimo and deduccion_especial keep their
        ' earlier values, which are zero on a new instance.
        If DR.Read Then
          ' The column values convert to Decimal implicitly when assigned.
          deduccion_minimo = DR("MINIMO")
          deduccion_especial = DR("ESPECIAL")
        End If
        DR.Close()
      End Using

      ' For example, 40000 accumulated through month 4 gives 10000 per month.
      deduccion_minimo_prorrateo_mensual = deduccion_minimo / mes
      deduccion_especial_prorrateo_mensual = deduccion_especial / mes
      ' Family members are included only when their PERIODO is at or before the month computed.
      Using CMD As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT * FROM LEGAJOS_F572_DEDUCCIONES_FAMILIA WHERE LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO <= @PERIODO", cnALZ)
        CMD.Parameters.AddWithValue("@LEGAJO", legajo)
        CMD.Parameters.AddWithValue("@EJERCICIO", anio)
        CMD.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
        Dim DR As SqlClient.SqlDataReader = CMD.ExecuteReader
        While DR.Read
          Select Case DR("PARENTESCO").ToString
            Case "HIJO"
              ' DateSerial with day 0 rolls back to the last day of month mes. For mes 12, month
              ' 13 rolls into the next year and then back to 31 December.
              If Anios(DR("nacimiento"), DateSerial(anio, mes + 1, 0)) <= 18 Or CBool(DR("incapacitado")) Then
                Dim hijo_importe_deduccion_alta_anterior As Decimal = 0
                ' Only the month of fecha_alta is used, unless its year is before anio. For
                ' example, an alta in May of anio gives mes_alta 5, so the table value for period
                ' 04 is the one subtracted.
                Dim mes_alta As Integer = Month(DR("fecha_alta"))
                If Year(DR("fecha_alta")) < anio Then mes_alta = 1
                If mes_alta > 1 Then
                  Using cmdmes_alta As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = 1", cnALZ)
                    cmdmes_alta.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(mes_alta - 1, "00"))
                    Dim DRALTA As SqlClient.SqlDataReader = cmdmes_alta.ExecuteReader
                    ' The Read result is not checked, so a missing GANANCIAS_DEDUCCIONES row for
                    ' that period makes the column access throw.
                    DRALTA.Read()
                    ' The hijo column converts to Decimal implicitly.
                    hijo_importe_deduccion_alta_anterior = DRALTA("hijo")
                    DRALTA.Close()
                  End Using
                Else
                  hijo_importe_deduccion_alta_anterior = 0
                End If
                Dim hijo_importe_deduccion_baja_posterior As Decimal = 0
                ' Only the month part of fecha_baja is taken.
                Dim mes_baja As Integer = Month(DR("fecha_baja"))
                ' A baja after the month being computed is held at mes, so months not yet reached
                ' add nothing.
                If mes_baja > mes Then
                  mes_baja = mes
                End If
                ' Reads the per-period value at the capped baja month. For example, a baja in
                ' September with mes 6 reads period 06.
                Using cmdmes_baja As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = 1", cnALZ)
                  cmdmes_baja.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(mes_baja, "00"))
                  Dim DRBAJA As SqlClient.SqlDataReader = cmdmes_baja.ExecuteReader
                  DRBAJA.Read()
                  hijo_importe_deduccion_baja_posterior = DRBAJA("hijo")
                  DRBAJA.Close()
                End Using
                ' The table amounts are read as running totals per period. The share for the
                ' months this relative counts is the value at mes_baja minus the value at the
                ' month before mes_alta. For example, alta in 4 and baja capped at 6 gives
                ' value(6) - value(3). With alta in January nothing is subtracted.
                deduccion_hijos += (hijo_importe_deduccion_baja_posterior - hijo_importe_deduccion_alta_anterior)
                ' Increments are summed over the same months the relative counts, from mes_alta to
                ' the capped mes_baja, compared as zero-padded period text.
                Using CMDINC As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT SUM(HIJO) AS SUMA_HIJO FROM LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES WHERE LEGAJO = @LEGAJO AND PERIODO >= @DESDE AND PERIODO <= @HASTA", cnALZ)
                  CMDINC.Parameters.AddWithValue("@LEGAJO", legajo)
                  CMDINC.Parameters.AddWithValue("@DESDE", anio.ToString & "/" & Format(mes_alta, "00"))
                  CMDINC.Parameters.AddWithValue("@HASTA", anio.ToString & "/" & Format(mes_baja, "00"))
                  Dim DRINC As SqlClient.SqlDataReader = CMDINC.ExecuteReader
                  DRINC.Read()
                  ' SUM gives NULL when no increment row matches. Only a non-null sum is added.
                  If Not IsDBNull(DRINC("suma_hijo")) Then
                    deduccion_hijos += CDec(DRINC("suma_hijo"))
                  End If
                  DRINC.Close()
                End Using
                ' The divisor counts months alta through baja inclusive. For example, 4 through 6
                ' gives 3.
                deduccion_hijos_prorrateo_mensual = deduccion_hijos / (mes_baja - mes_alta + 1)
              End If
            ' A spouse needs no age or disability test. Every CONYUGE row up to the current period
            ' counts, with the same alta and baja arithmetic as a child.
            Case "CONYUGE"
              Dim conyuge_importe_deduccion_alta_anterior As Decimal = 0
              Dim mes_alta As Integer = Month(DR("fecha_alta"))
              If Year(DR("fecha_alta")) < anio Then mes_alta = 1
              If mes_alta > 1 Then
                Using cmdmes_alta As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = 1", cnALZ)
                  cmdmes_alta.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(mes_alta - 1, "00"))
                  Dim DRALTA As SqlClient.SqlDataReader = cmdmes_alta.ExecuteReader
                  DRALTA.Read()
                  conyuge_importe_deduccion_alta_anterior = DRALTA("conyuge")
                  DRALTA.Close()
                End Using
              Else
                conyuge_importe_deduccion_alta_anterior = 0
              End If
              Dim conyuge_importe_deduccion_baja_posterior As Decimal = 0
              Dim mes_baja As Integer = Month(DR("fecha_baja"))
              If mes_baja > mes Then
                mes_baja = mes
              End If
              Using cmdmes_baja As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = 1", cnALZ)
                cmdmes_baja.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(mes_baja, "00"))
                Dim DRBAJA As SqlClient.SqlDataReader = cmdmes_baja.ExecuteReader
                DRBAJA.Read()
                conyuge_importe_deduccion_baja_posterior = DRBAJA("conyuge")
                DRBAJA.Close()
              End Using
              ' For example, a conyuge value of 30000 at mes_baja and 10000 at mes_alta - 1 adds
              ' 20000.
              deduccion_conyuge += (conyuge_importe_deduccion_baja_posterior - conyuge_importe_deduccion_alta_anterior)
              Using CMDINC As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT SUM(CONYUGE) AS SUMA_CONYUGE FROM LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES WHERE LEGAJO = @LEGAJO AND PERIODO >= @DESDE AND PERIODO <= @HASTA", cnALZ)
                CMDINC.Parameters.AddWithValue("@LEGAJO", legajo)
                CMDINC.Parameters.AddWithValue("@DESDE", anio.ToString & "/" & Format(mes_alta, "00"))
                CMDINC.Parameters.AddWithValue("@HASTA", anio.ToString & "/" & Format(mes_baja, "00"))
                Dim DRINC As SqlClient.SqlDataReader = CMDINC.ExecuteReader
                DRINC.Read()
                If Not IsDBNull(DRINC("suma_conyuge")) Then
                  deduccion_conyuge += CDec(DRINC("suma_conyuge"))
                End If
                DRINC.Close()
              End Using
              ' This is reassigned for each CONYUGE row. For example, alta in March and baja
              ' capped at 8 divide by 6.
              deduccion_conyuge_prorrateo_mensual = deduccion_conyuge / (mes_baja - mes_alta + 1)
            Case Else
              ' In VB, And binds tighter than Or. The age limit therefore applies only to the
              ' first list; incapacitado or any relative in the second list qualifies at any age.
              ' InStr searches for PARENTESCO inside the list text, so a value matches when it is
              ' a listed word or part of one.
              If InStr("NIETO BISNIETO HERMANO YERNO NUERA", DR("PARENTESCO").ToString()) <> 0 And Anios(DR("nacimiento"), DateSerial(anio, mes + 1, 0)) <= 18 Or CBool(DR("incapacitado")) Or InStr("PADRE MADRE PADRASTRO MADRASTRA ABUELO BISABUELO SUEGRO", DR("PARENTESCO").ToString()) <> 0 Then
                ' Uses the same alta, baja and increment arithmetic as the other branches, with
                ' the familiar column of GANANCIAS_DEDUCCIONES and FAMILIAR increments.
                Dim familiar_importe_deduccion_alta_anterior As Decimal = 0
                Dim mes_alta As Integer = Month(DR("fecha_alta"))
                If Year(DR("fecha_alta")) < anio Then mes_alta = 1
                If mes_alta > 1 Then
                  Using cmdmes_alta As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = 1", cnALZ)
                    cmdmes_alta.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(mes_alta - 1, "00"))
                    Dim DRALTA As SqlClient.SqlDataReader = cmdmes_alta.ExecuteReader
                    DRALTA.Read()
                    familiar_importe_deduccion_alta_anterior = DRALTA("familiar")
                    DRALTA.Close()
                  End Using
                Else
                  familiar_importe_deduccion_alta_anterior = 0
                End If
                Dim familiar_importe_deduccion_baja_posterior As Decimal = 0
                Dim mes_baja As Integer = Month(DR("fecha_baja"))
                If mes_baja > mes Then
                  mes_baja = mes
                End If
                Using cmdmes_baja As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = 1", cnALZ)
                  cmdmes_baja.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(mes_baja, "00"))
                  Dim DRBAJA As SqlClient.SqlDataReader = cmdmes_baja.ExecuteReader
                  DRBAJA.Read()
                  familiar_importe_deduccion_baja_posterior = DRBAJA("familiar")
                  DRBAJA.Close()
                End Using
                ' Adds the difference between the value at the capped baja month and the value
                ' before the alta month.
                deduccion_familiar += (familiar_importe_deduccion_baja_posterior - familiar_importe_deduccion_alta_anterior)
                Using CMDINC As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT SUM(FAMILIAR) AS SUMA_FAMILIAR FROM LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES WHERE LEGAJO = @LEGAJO AND PERIODO >= @DESDE AND PERIODO <= @HASTA", cnALZ)
                  CMDINC.Parameters.AddWithValue("@LEGAJO", legajo)
                  CMDINC.Parameters.AddWithValue("@DESDE", anio.ToString & "/" & Format(mes_alta, "00"))
                  CMDINC.Parameters.AddWithValue("@HASTA", anio.ToString & "/" & Format(mes_baja, "00"))
                  Dim DRINC As SqlClient.SqlDataReader = CMDINC.ExecuteReader
                  DRINC.Read()
                  If Not IsDBNull(DRINC("suma_familiar")) Then
                    deduccion_familiar += CDec(DRINC("suma_familiar"))
                  End If
                  DRINC.Close()
                End Using
                deduccion_familiar_prorrateo_mensuala = deduccion_familiar / (mes_baja - mes_alta + 1)
              End If
          End Select
        End While
        DR.Close()
      End Using
    End Using
  End Sub

  ''' <summary>
  ''' Loads three withholding totals on one connection. The first comes from this employer's
  ''' receipts up to mes, the second from other employers' F572 rows up to the current period, and
  ''' the third from adjustment concepts posted in the next year.
  ''' </summary>
  Private Sub LeerRentecionesGanancias()
    Using ACCESS As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      ACCESS.Open()
      ' ISNULL turns an empty sum into 0, so ExecuteScalar returns a number and the implicit
      ' Decimal conversion does not fail on DBNull.
      Dim consultaRETENCIONES As String = "SELECT ISNULL(SUM(MONTO), 0) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LEGAJO = @LEGAJO AND CONCEPTOS.TIPO_GANANCIAS = 90 AND ANIO = @ANIO AND MES <= @MES"
      ' Sums MONTO of this legajo's receipts in year anio with MES up to mes, limited to the
      ' concept type written as a literal in the query text.
      Using cmd0 As New SqlClient.SqlCommand(consultaRETENCIONES, ACCESS)
        cmd0.Parameters.AddWithValue("@LEGAJO", legajo)
        cmd0.Parameters.AddWithValue("@ANIO", anio)
        cmd0.Parameters.AddWithValue("@MES", mes)
        retenciones_ganancias_del_ejercicio = cmd0.ExecuteScalar
      End Using

      ' Other employers' RETENCION_GA for every period of anio up to the current one, compared as
      ' zero-padded yyyy/MM text.
      Using cmd0 As New SqlClient.SqlCommand("
         SELECT 
         ISNULL(SUM(RETENCION_GA), 0) AS SUMA_RETENCION_GA 
         FROM LEGAJOS_F572_OTROS_EMPLEADORES 
         WHERE 
         LEGAJO = @LEGAJO AND 
         EJERCICIO = @EJERCICIO AND 
         PERIODO <= @PERIODO", ACCESS)
        cmd0.Parameters.AddWithValue("@LEGAJO", legajo)
        ' EJERCICIO is sent here as text, while the other F572 queries send anio as a number.
        cmd0.Parameters.AddWithValue("@EJERCICIO", anio.ToString().Trim)
        cmd0.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
        retenciones_ganancias_del_ejercicio_empleadores = cmd0.ExecuteScalar
      End Using

      ' The adjustment sum takes every month of the following year, not only months up to mes.
      Dim consultaRETENCIONES_siguiente_ejercicio As String = "SELECT ISNULL(SUM(MONTO), 0) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LEGAJO = @LEGAJO AND CONCEPTOS.TIPO_GANANCIAS = @TIPO_GANANCIAS AND ANIO = @ANIO + 1"
      ' Selects concepto_ajuste_de_ganancias concepts posted in year anio + 1. The + 1 is
      ' evaluated on the server from the parameter.
      Using cmd As New SqlClient.SqlCommand(consultaRETENCIONES_siguiente_ejercicio, ACCESS)
        cmd.Parameters.AddWithValue("@LEGAJO", legajo)
        cmd.Parameters.AddWithValue("@ANIO", anio)
        cmd.Parameters.AddWithValue("@TIPO_GANANCIAS", TiposConceptoGananciaENUM.concepto_ajuste_de_ganancias)
        ' Assigning the scalar to a Decimal field relies on implicit conversion, which ISNULL
        ' keeps from meeting DBNull.
        ajuste_ganancias_siguiente_ejercicio = cmd.ExecuteScalar
      End Using
    End Using
  End Sub

  ''' <summary>
  ''' Reads the maximum retainable percentage, then looks up two brackets for the current period.
  ''' One is for the full net and gives the printed rate. The other is for the net minus weekday
  ''' overtime and gives the rate, fixed amount and lower limit used in the tax.
  ''' </summary>
  Private Sub EstablecerTramoTablaDeEscala()
    Using cnENT As SqlClient.SqlConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cnENT.Open()
      ' Only the first row read is used. The query has no ORDER BY, so with several matches SQL
      ' Server decides which row that is. With no row, the column read throws.
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT PORCENTAJE FROM GANANCIAS_ESCALA90 WHERE PERIODO = @PERIODO AND HASTA >= @HASTA", cnENT)
        cmd.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
        ' Only rows whose HASTA reaches 999999999 match.
        cmd.Parameters.AddWithValue("@HASTA", 999999999)
        Dim DR As SqlClient.SqlDataReader = cmd.ExecuteReader
        DR.Read()
        porcentaje_maximo_retenible = CDec(DR("PORCENTAJE"))
        DR.Close()
      End Using
    End Using


    ' A net of zero or less skips the lookup and leaves the printed rate at zero.
    If remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 > 0 Then
      Dim consulta As String
      Using cn As SqlClient.SqlConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        cn.Open()
        ' Bracket for the full net is the row whose EXCEDENTE is below the net and whose HASTA is
        ' at or above it. For example, a net of 60000 matches a row with EXCEDENTE 50000 and HASTA
        ' 80000. With no such row the read throws.
        consulta = "SELECT MONTO, PORCENTAJE, EXCEDENTE " &
                   "FROM GANANCIAS_ESCALA90 " &
                   "WHERE " &
                   "PERIODO = @PERIODO AND " &
                   "HASTA >= @MONTO AND " &
                   "EXCEDENTE < @MONTO"
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(consulta, cn)
          cmd.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
          cmd.Parameters.AddWithValue("@MONTO", remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628)
          Dim DR As SqlClient.SqlDataReader = cmd.ExecuteReader
          DR.Read()
          porcentaje_escala90_con_horas_extras = CDec(DR("porcentaje"))
          DR.Close()
        End Using
      End Using
    Else
      porcentaje_escala90_con_horas_extras = 0
    End If

    ' Subtracting overtime can drop the amount into a lower bracket. For example, a net of 60000
    ' with 15000 overtime looks up 45000. When the difference is not positive, monto_escala90, the
    ' rate and excedente_escala90 keep their earlier values, which are zero on a new instance.
    If remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 - horas_extras_dias_habiles_acumuladas > 0 Then
      Dim consulta As String
      Using cn As SqlClient.SqlConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
        cn.Open()
        consulta = "SELECT MONTO, PORCENTAJE, EXCEDENTE " &
                   "FROM GANANCIAS_ESCALA90 " &
                   "WHERE PERIODO = @PERIODO AND " &
                   "HASTA >= @MONTO" &
                   " AND EXCEDENTE < @MONTO"
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(consulta, cn)
          cmd.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
          cmd.Parameters.AddWithValue("@MONTO", remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 - horas_extras_dias_habiles_acumuladas)
          Dim DR As SqlClient.SqlDataReader = cmd.ExecuteReader
          DR.Read()
          ' These three fields feed the tax formula in Calcular_ganancias.
          monto_escala90 = CDec(DR("MONTO"))
          porcentaje_escala90_sin_con_horas_extras = CDec(DR("porcentaje"))
          excedente_escala90 = CDec(DR("excedente"))
          DR.Close()
        End Using
      End Using
    End If
  End Sub

  ''' <summary>
  ''' Loads every input for legajo, year and month, then returns this month's withholding and fills
  ''' the RESULTADO_* fields. p_mes must be 1 to 12: the arrays stop at index 12 and several
  ''' divisions use mes.
  ''' </summary>
  Public Function Calcular(p_legajo As Int64, p_anio As Int16, p_mes As Int16, p_tipo_liquidacion As TiposLiquidacionGananciasENUM, oCONCEPTOS As Collection, Optional pflag_optimizar_por_llamada_deduccion_incrementada As Boolean = False) As Decimal
    ' Every loader reads these fields, so they must be set before any of them runs.
    anio = p_anio
    mes = p_mes
    legajo = p_legajo
    tipo_liquidacion = p_tipo_liquidacion
    _CONCEPTOS = oCONCEPTOS
    flag_optimizar_por_llamada_deduccion_incrementada = pflag_optimizar_por_llamada_deduccion_incrementada

    ' Index 0 of every array is never used; months are 1 to 12. The arrays and the scalar +=
    ' totals deduccion_hijos, deduccion_conyuge and deduccion_familiar are reset here;
    ' horas_extras_dias_habiles_acumuladas is reset in Calcular_ganancias.
    For J = 1 To 12
      Me.remuneracion_con_descuento(J) = 0
      Me.remuneracion_sin_descuento_computable_sac_si(J) = 0
      Me.remuneracion_sin_descuento_computable_sac_no(J) = 0
      Me.horas_extras_dias_habiles(J) = 0
      Me.horas_extras_dias_no_habiles(J) = 0
      Me.remuneracion_movilidad_viaticos(J) = 0
      Me.remuneracion_material_didactico(J) = 0
      Me.remuneracion_movilidad_viaticos_exento(J) = 0
      Me.remuneracion_material_didactico_exento(J) = 0
      Me.remuneracion_sac_con_descuento(J) = 0
      Me.remuneracion_sac_sin_descuento(J) = 0
      Me.remuneracion_provision_sac_con_descuento(J) = 0
      Me.remuneracion_provision_sac_sin_descuento(J) = 0
      Me.remuneracion_con_descuento_no_habitual(J) = 0
      Me.remuneracion_sin_descuento_no_habitual(J) = 0
      Me.remuneracion_con_descuento_prorrateo_no_habitual(J) = 0
      Me.remuneracion_sin_descuento_prorrateo_no_habitual(J) = 0
      Me.remuneracion_con_descuento_empleadores(J) = 0
      Me.remuneracion_sin_descuento_empleadores(J) = 0
      Me.horas_extras_dias_habiles_empleadores(J) = 0
      Me.horas_extras_dias_no_habiles_empleadores(J) = 0
      Me.remuneracion_movilidad_viaticos_empleadores(J) = 0
      Me.remuneracion_material_didactico_empleadores(J) = 0
      Me.remuneracion_movilidad_viaticos_exento_empleadores(J) = 0
      Me.remuneracion_material_didactico_exento_empleadores(J) = 0
      Me.remuneracion_sac_empleadores(J) = 0
      Me.remuneracion_con_descuento_no_habitual_empleadores(J) = 0
      Me.remuneracion_sin_descuento_no_habitual_empleadores(J) = 0
      Me.remuneracion_con_descuento_prorrateo_no_habitual_empleadores(J) = 0
      Me.remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(J) = 0
      Me.ju(J) = 0
      Me.os(J) = 0
      Me.gr(J) = 0
      Me.otros_descuentos(J) = 0
      Me.ju_no_habitual(J) = 0
      Me.os_no_habitual(J) = 0
      Me.gr_no_habitual(J) = 0
      Me.ju_prorrateo_no_habitual(J) = 0
      Me.os_prorrateo_no_habitual(J) = 0
      Me.gr_prorrateo_no_habitual(J) = 0
      Me.ju_empleadores(J) = 0
      Me.os_empleadores(J) = 0
      Me.gr_empleadores(J) = 0
      Me.otros_descuentos_empleadores(J) = 0
      Me.ju_no_habitual_empleadores(J) = 0
      Me.os_no_habitual_empleadores(J) = 0
      Me.gr_no_habitual_empleadores(J) = 0
      Me.ju_prorrateo_no_habitual_empleadores(J) = 0
      Me.os_prorrateo_no_habitual_empleadores(J) = 0
      Me.gr_prorrateo_no_habitual_empleadores(J) = 0

      Me.cuotasmedicoasistenciales(J) = 0
      Me.donacionesfisco(J) = 0
      Me.personaldomestico(J) = 0
      Me.intereseshipotecariosmes(J) = 0
      Me.gastossepeliomes(J) = 0
      Me.gastosamortizacionrodados(J) = 0
      Me.aportescapitalsocial(J) = 0
      Me.aportescajaprevision(J) = 0
      Me.gastosalquilervivienda(J) = 0
      Me.gastosviaticos(J) = 0
      Me.gastosindumentariatrabajo(J) = 0
      Me.incrementoDeduccionEspecial(J) = 0

    Next
    Me.deduccion_hijos = 0
    Me.deduccion_conyuge = 0
    Me.deduccion_familiar = 0

    ' Order matters. Receipts and other-employer data must be loaded before prorating.
    ' LeerDatosRecibos also fills dtLEGAJOS_F572_DEDUCCIONES_GENERALES, which
    ' LeerDeduccionesGeneralesDesdeTabla filters later.
    LeerDatosRecibos()
    ' Fills the empleadores arrays, including the no_habitual ones that the prorating step reads
    ' next.
    LeerOtrosEmpleadoresF572()

    ' Must follow both loaders, because it reads the non-habitual arrays they fill.
    CalcularProrrateosConceptosNoHabituales()

    ' Relies on deduccion_hijos, deduccion_conyuge and deduccion_familiar having been zeroed
    ' above, since it adds to them.
    LeerDeduccionesPersonales()

    LeerTopesMontoDeduccionesGenerales()

    ' With the flag set, the monthly general-deduction arrays stay at the zeros set above. The
    ' annual amounts (gastos_medicos_anual, seguro_vida_contratado_anual and the rest) and the
    ' withholding totals keep whatever an earlier call on this instance loaded.
    If Not flag_optimizar_por_llamada_deduccion_incrementada Then
      ' Filters the table that LeerDatosRecibos has just refilled.
      LeerDeduccionesGeneralesDesdeTabla()

      LeerRentecionesGanancias()
    End If

    ' Calcular_ganancias does all the arithmetic and fills the RESULTADO_* fields. Its withholding
    ' becomes Calcular's return value.
    Calcular = Calcular_ganancias()
  End Function
  ''' <summary>
  ''' The function relies on every field having been loaded by Calcular.
  ''' horas_extras_dias_habiles_acumuladas is reset to zero here before it is added up with +=.
  ''' </summary>
  Public Function Calcular_ganancias() As Decimal
    ' Gross and contributions are accumulated separately over months 1 to mes and subtracted from
    ' each other later.
    Dim remuneracion_bruta_acumulada As Decimal = 0
    Dim descuentos_acumulados As Decimal = 0
    ' Gross of month mes alone, used only for the SIAP percentage cap. For example, own pay of
    ' 100000 with 4000 weekday overtime and 6000 non-working-day overtime gives 100000 + 4000 +
    ' 3000 = 107000. SAC, prorated and travel amounts are left out.
    Dim remuneracion_bruta_del_mes As Decimal = remuneracion_con_descuento(mes) + remuneracion_sin_descuento_computable_sac_si(mes) + remuneracion_sin_descuento_computable_sac_no(mes) + horas_extras_dias_habiles(mes) + (horas_extras_dias_no_habiles(mes) / 2) + Me.remuneracion_con_descuento_empleadores(mes) + Me.remuneracion_sin_descuento_empleadores(mes) + Me.horas_extras_dias_habiles_empleadores(mes) + (horas_extras_dias_no_habiles_empleadores(mes) / 2)
    Dim remuneracion_bruta, remuneracion_bruta_eventual, descuentos_mes, remuneracion_sac1, remuneracion_sac2 As Decimal
    remuneracion_bruta = 0
    remuneracion_bruta_eventual = 0
    descuentos_mes = 0
    remuneracion_sac1 = 0
    remuneracion_sac2 = 0

    ' Each pass overwrites the five monthly values before adding them to the accumulators.
    For K = 1 To mes
      ' Habitual gross for month K, own plus other employers, including the month's prorated share
      ' of non-habitual con_descuento amounts.
      remuneracion_bruta = remuneracion_con_descuento(K) + remuneracion_con_descuento_prorrateo_no_habitual(K) + horas_extras_dias_habiles(K) + (horas_extras_dias_no_habiles(K) / 2) + remuneracion_con_descuento_empleadores(K) + remuneracion_con_descuento_prorrateo_no_habitual_empleadores(K) + horas_extras_dias_habiles_empleadores(K) + (horas_extras_dias_no_habiles_empleadores(K) / 2)
      ' Basic amounts of both SAC halves plus the prorated non-habitual basic amounts, own and
      ' other-employer.
      remuneracion_bruta_eventual = remuneracion_sin_descuento_computable_sac_si(K) + remuneracion_sin_descuento_computable_sac_no(K) + remuneracion_sin_descuento_prorrateo_no_habitual(K) + remuneracion_sin_descuento_empleadores(K) + remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(K)
      ' Every contribution and other deduction for month K, own and other-employer, habitual and
      ' prorated.
      descuentos_mes = ju(K) + ju_prorrateo_no_habitual(K) + ju_empleadores(K) + ju_prorrateo_no_habitual_empleadores(K) + os(K) + os_prorrateo_no_habitual(K) + os_empleadores(K) + os_prorrateo_no_habitual_empleadores(K) + gr(K) + gr_prorrateo_no_habitual(K) + gr_empleadores(K) + gr_prorrateo_no_habitual_empleadores(K) + otros_descuentos(K) + otros_descuentos_empleadores(K)

      ' Months 6 and 12 carry the SAC actually paid, so no provision is computed for them. Their
      ' provision stays at the zero set by Calcular.
      If K <> 6 And K <> 12 Then
        Dim porcentaje_deducciones_con_descuento As Decimal
        ' A zero denominator gives a 0% contribution share instead of a division by zero.
        If remuneracion_bruta + remuneracion_sac_con_descuento(K) <> 0 Then
          porcentaje_deducciones_con_descuento = ((ju(K) + os(K) + gr(K)) / (remuneracion_bruta + remuneracion_sac_con_descuento(K))) * 100
        Else
          porcentaje_deducciones_con_descuento = 0
        End If
        ' The provision is one twelfth of the month's gross, reduced by the share that own ju, os
        ' and gr take of gross plus SAC. For example, with gross 120000, no SAC, no other-employer
        ' amount and contributions of 20400 (17%), the provision is 10000 * 0.83 = 8300.
        Me.remuneracion_provision_sac_con_descuento(K) = (remuneracion_bruta / 12) * (1 - (porcentaje_deducciones_con_descuento / 100))
        ' Only SAC-computable basic amounts and other-employer sin_descuento amounts form the
        ' second provision. For example, 24000 gives 2000.
        Me.remuneracion_provision_sac_sin_descuento(K) = (remuneracion_sin_descuento_computable_sac_si(K) + remuneracion_sin_descuento_empleadores(K)) / 12
      End If

      ' Regular runs choose between provision and paid SAC. With mes up to 5, provisions are used
      ' for every month. With mes 6 to 11, paid SAC is used up to month 6 and provisions after.
      ' With mes 12, paid SAC is used throughout. The resolutions/adjustments type always uses
      ' provisions.
      If tipo_liquidacion <> TiposLiquidacionGananciasENUM.liquidacion_de_resoluciones_U_ajustes_U_otros Then
        If mes <= 5 Then
          remuneracion_sac1 = remuneracion_provision_sac_con_descuento(K)
          remuneracion_sac2 = remuneracion_provision_sac_sin_descuento(K)
        Else
          If mes < 12 Then
            If K <= 6 Then
              remuneracion_sac1 = remuneracion_sac_con_descuento(K) + remuneracion_sac_empleadores(K)
              remuneracion_sac2 = remuneracion_sac_sin_descuento(K)
            Else
              remuneracion_sac1 = remuneracion_provision_sac_con_descuento(K)
              remuneracion_sac2 = remuneracion_provision_sac_sin_descuento(K)
            End If
          Else
            remuneracion_sac1 = remuneracion_sac_con_descuento(K) + remuneracion_sac_empleadores(K)
            remuneracion_sac2 = remuneracion_sac_sin_descuento(K)
          End If
        End If
      Else
        remuneracion_sac1 = remuneracion_provision_sac_con_descuento(K)
        remuneracion_sac2 = remuneracion_provision_sac_sin_descuento(K)
      End If
      ' Month K adds its habitual and eventual gross and whichever SAC pair was chosen above.
      remuneracion_bruta_acumulada += remuneracion_bruta + remuneracion_bruta_eventual + remuneracion_sac1 + remuneracion_sac2
      descuentos_acumulados += descuentos_mes
    Next
    ' Only weekday overtime (own and other employers) is accumulated. This total must be ready
    ' before EstablecerTramoTablaDeEscala, which subtracts it when choosing the bracket.
    Me.horas_extras_dias_habiles_acumuladas = 0
    For K = 1 To mes
      Me.horas_extras_dias_habiles_acumuladas += Me.horas_extras_dias_habiles(K) + Me.horas_extras_dias_habiles_empleadores(K)
    Next
    Dim deduccion_donaciones As Decimal = 0
    Dim deduccion_personal_domestico As Decimal = 0
    Dim deduccion_intereses_hipotecarios As Decimal = 0
    Dim deduccion_sepelio As Decimal = 0
    Dim deduccion_rodados As Decimal = 0
    Dim deduccion_aportes_capital_social As Decimal = 0
    Dim deduccion_aportes_cajas_previsionales As Decimal = 0
    Dim deduccion_aportes_cajas_previsionales_exento As Decimal = 0
    Dim deduccion_alquiler_vivienda As Decimal = 0
    Dim deduccion_indumentaria_trabajo As Decimal = 0
    Dim deduccion_cuotas_medicas As Decimal = 0
    Dim deduccion_sepelio_aplica As Decimal
    Dim deduccion_personal_domestico_aplica As Decimal
    Dim deduccion_intereses_hipotecarios_aplica As Decimal
    ' Monthly general deductions are summed up to mes before any cap is applied. The three capped
    ' items are compared with their caps only after summing.
    For K = 1 To mes
      deduccion_donaciones += donacionesfisco(K)
      deduccion_personal_domestico += personaldomestico(K)
      deduccion_intereses_hipotecarios += intereseshipotecariosmes(K)
      deduccion_sepelio += gastossepeliomes(K)
      deduccion_rodados += gastosamortizacionrodados(K)
      deduccion_aportes_capital_social += aportescapitalsocial(K)
      ' The contribution is added here in full and again at 40% on the next line.
      deduccion_aportes_cajas_previsionales += aportescajaprevision(K)
      ' Pension-fund contributions are deducted once in full and again at 40%, so 1000 contributed
      ' removes 1400 from the net.
      deduccion_aportes_cajas_previsionales_exento += aportescajaprevision(K) * 0.4D
      deduccion_alquiler_vivienda += gastosalquilervivienda(K)
      deduccion_indumentaria_trabajo += gastosindumentariatrabajo(K)
      deduccion_cuotas_medicas += cuotasmedicoasistenciales(K)
    Next

    'DEDUCCIONES ESPECIFICAS TOPES DE MONTO MENSUAL PARA SUMARIZARSE EN ANUAL
    ' Seguro de vida
    Dim deduccion_seguro_vida_aplica As Decimal
    ' Each capped item uses its total through mes and the cap stored for the current period only.
    ' For example, 9000 paid against a cap of 6000 deducts 6000.
    If seguro_vida_contratado_anual > tope_monto_seguro_vida Then
      deduccion_seguro_vida_aplica = tope_monto_seguro_vida
    Else
      deduccion_seguro_vida_aplica = seguro_vida_contratado_anual
    End If
    ' Gasto por sepelio
    If deduccion_sepelio > tope_monto_gastos_sepelio Then
      deduccion_sepelio_aplica = tope_monto_gastos_sepelio
    Else
      deduccion_sepelio_aplica = deduccion_sepelio
    End If
    ' Personal domestico
    If deduccion_personal_domestico > tope_monto_personal_domestico Then
      deduccion_personal_domestico_aplica = tope_monto_personal_domestico
    Else
      deduccion_personal_domestico_aplica = deduccion_personal_domestico
    End If
    ' Interess hipoyecarios
    If deduccion_intereses_hipotecarios > tope_monto_itereses_hipotecarios Then
      deduccion_intereses_hipotecarios_aplica = tope_monto_itereses_hipotecarios
    Else
      deduccion_intereses_hipotecarios_aplica = deduccion_intereses_hipotecarios
    End If

    Dim deduccion_cuotas_medicas_tope As Decimal
    Dim deduccion_donaciones_tope As Decimal

    ' This net is the base for the 5% caps below. It already has the general deductions taken off,
    ' but not medical quotas or donations.
    Dim remuneracion_neta_sujeta_impuesto_despues_deducciones As Decimal = remuneracion_bruta_acumulada - descuentos_acumulados - deduccion_personal_domestico_aplica - deduccion_sepelio_aplica - deduccion_seguro_vida_aplica - deduccion_intereses_hipotecarios_aplica - deduccion_rodados - deduccion_aportes_capital_social - deduccion_aportes_cajas_previsionales - deduccion_aportes_cajas_previsionales_exento - deduccion_alquiler_vivienda - deduccion_indumentaria_trabajo - Me.gastos_medicos_anual - Me.cuota_partes_fondos_inversion_anual - Me.plan_retiro_privado_anual

    ' Medical quotas and donations are each capped at 5% of the net above. For example, a net of
    ' 200000 caps each at 10000.
    If deduccion_cuotas_medicas > ((remuneracion_neta_sujeta_impuesto_despues_deducciones * 5) / 100) Then
      deduccion_cuotas_medicas_tope = (remuneracion_neta_sujeta_impuesto_despues_deducciones * 5) / 100
    Else
      deduccion_cuotas_medicas_tope = deduccion_cuotas_medicas
    End If
    If deduccion_donaciones > ((remuneracion_neta_sujeta_impuesto_despues_deducciones * 5) / 100) Then
      deduccion_donaciones_tope = (remuneracion_neta_sujeta_impuesto_despues_deducciones * 5) / 100
    Else
      deduccion_donaciones_tope = deduccion_donaciones
    End If
    ' Everything subtracted from gross besides contributions. It combines the capped items, the
    ' uncapped general deductions, the three annual totals and the 5%-capped medical quotas and
    ' donations.
    Dim total_deduccion_general_mas_donaciones As Decimal = deduccion_personal_domestico_aplica + deduccion_sepelio_aplica + deduccion_seguro_vida_aplica + deduccion_intereses_hipotecarios_aplica + deduccion_rodados + deduccion_aportes_capital_social + deduccion_aportes_cajas_previsionales + deduccion_aportes_cajas_previsionales_exento + deduccion_alquiler_vivienda + deduccion_indumentaria_trabajo + Me.gastos_medicos_anual + Me.cuota_partes_fondos_inversion_anual + Me.plan_retiro_privado_anual + deduccion_cuotas_medicas_tope + deduccion_donaciones_tope

    ' Personal deductions are scaled by 1.08333333333333, which is 13/12 rounded to 14 places. For
    ' example, 120000 becomes 129999.9999999996 instead of exactly 130000.
    Dim total_deduccion_personal As Decimal = (deduccion_minimo + deduccion_especial + deduccion_hijos + deduccion_conyuge + deduccion_familiar) * 1.08333333333333D

    ' For example, accumulated gross 1000000, contributions 170000, general deductions 50000 and
    ' personal deductions 300000 leave 480000.
    remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 = remuneracion_bruta_acumulada - descuentos_acumulados - total_deduccion_general_mas_donaciones - total_deduccion_personal

    ' This call reads
    ' remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628, so that
    ' value must be assigned before it.
    EstablecerTramoTablaDeEscala()

    If remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 > 0 Then
      ' A bracket covers EXCEDENTE < amount <= HASTA. The tax is its fixed MONTO plus PORCENTAJE
      ' of the part above EXCEDENTE. For example, with MONTO 1000, EXCEDENTE 50000, PORCENTAJE 15
      ' and a net of 60000, the tax is 1000 + 10000 * 15 / 100 = 2500.
      impuesto_determinado = monto_escala90 + (((remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 - excedente_escala90) * Me.porcentaje_escala90_sin_con_horas_extras) / 100)
    Else
      impuesto_determinado = 0
    End If

    ' This can go negative when tax already withheld here, by other employers or by next-year
    ' adjustment concepts exceeds the determined tax. The sign is kept all the way to the return
    ' value.
    Me.retencion_antes_del_tope_porcentaje_maximo = impuesto_determinado - retenciones_ganancias_del_ejercicio - Me.retenciones_ganancias_del_ejercicio_empleadores - ajuste_ganancias_siguiente_ejercicio
    If Me.tipo_liquidacion = TiposLiquidacionGananciasENUM.liquidacion_de_liquidaciones_SIAP_U_otros Then
      ' Only the SIAP type is capped, at porcentaje_maximo_retenible of this month's gross. For
      ' example, 150000 at 35 caps the withholding at 52500. There is only an upper bound, so a
      ' negative amount passes through unchanged.
      If Me.retencion_antes_del_tope_porcentaje_maximo > (((remuneracion_bruta_del_mes * Me.porcentaje_maximo_retenible) / 100)) Then
        Me.retencion_ganancias_del_mes = ((remuneracion_bruta_del_mes * Me.porcentaje_maximo_retenible) / 100)
      Else
        Me.retencion_ganancias_del_mes = retencion_antes_del_tope_porcentaje_maximo
      End If
    Else
      ' Every other type keeps the pre-cap amount unchanged.
      Me.retencion_ganancias_del_mes = retencion_antes_del_tope_porcentaje_maximo
    End If

    'Remuneracion
    Me.RESULTADO_TRANSPORTE_LARGA_DISTANCIA = 0
    ' These RESULTADO fields are zeroed before the printed totals are refilled, so nothing from an
    ' earlier call survives in them.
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

    'Deducciones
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

    'IMPUESTOS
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

    ' The hire date is read from LEGAJOS on each run.
    Dim fecha_ingreso As Date = SELECT_INGRESO(legajo)
    ' A hire date before this year is replaced by 1 January, so the month count below stays within
    ' the year.
    If fecha_ingreso < DateSerial(anio, 1, 1) Then
      RESULTADO_FECHA_DESDE = DateSerial(anio, 1, 1)
    Else
      RESULTADO_FECHA_DESDE = fecha_ingreso
    End If

    ' An annual run always ends the printed period on 31 December, whatever the leaving date.
    If tipo_liquidacion = TiposLiquidacionGananciasENUM.liquidacion_anual Then
      RESULTADO_FECHA_HASTA = DateSerial(anio, 12, 31)
    Else
      ' SELECT_EGRESO returns the default Date when EGRESO is NULL, and that is what Nothing
      ' compares against here. Each call is a separate query.
      If SELECT_EGRESO(legajo) <> Nothing Then
        If SELECT_EGRESO(legajo) <= DateSerial(anio, 12, 31) Then
          RESULTADO_FECHA_HASTA = SELECT_EGRESO(legajo)
        Else
          RESULTADO_FECHA_HASTA = DateSerial(anio, 12, 31)
        End If
      Else
        RESULTADO_FECHA_HASTA = DateSerial(anio, 12, 31)
      End If
    End If

    ' Months are counted inclusive. For example, a start in April and an end in December gives 12
    ' - 4 + 1 = 9.
    RESULTADO_MESES = RESULTADO_FECHA_HASTA.Month - RESULTADO_FECHA_DESDE.Month + 1

    ' This field is always set to 1.
    Me.RESULTADO_BENEFICIO = 1

    'MOSTRAR RESULTADOS
    'Deducciones
    Me.RESULTADO_DEDUCCION_HONORARIOS_MEDICOS = gastos_medicos_anual 'DEDUCCIONES GENERALES - GASTOS MEDICOS
    'Impuestos
    If remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 >= 0 Then
      ' A negative net is printed as zero, while the tax calculation above kept its sign.
      Me.RESULTADO_IMPUESTO_REMUNERACION_NETA = remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628
    Else
      Me.RESULTADO_IMPUESTO_REMUNERACION_NETA = 0
    End If
    ' Rate for the full net, printed next to the rate that the formula used.
    Me.RESULTADO_IMPUESTO_ALICUOTA_90 = Me.porcentaje_escala90_con_horas_extras
    Me.RESULTADO_IMPUESTO_ALICUOTA_SIN_HORAS = Me.porcentaje_escala90_sin_con_horas_extras
    Me.RESULTADO_IMPUESTO_DETERMINADO = impuesto_determinado
    ' Adds this employer's withholding and the next-year adjustment. Other employers' RETENCION_GA
    ' is subtracted in the saldo but not included in this printed amount.
    Me.RESULTADO_IMPUESTO_RETENIDO = retenciones_ganancias_del_ejercicio + ajuste_ganancias_siguiente_ejercicio
    Me.RESULTADO_IMPUESTO_PAGOS_CUENTA = 0
    ' The saldo printed is the amount before the SIAP cap, so in a capped SIAP run it can exceed
    ' the value returned.
    Me.RESULTADO_IMPUESTO_SALDO = retencion_antes_del_tope_porcentaje_maximo

    ' Printed detail, summed over months 1 to mes from the same arrays the tax used.
    For K = 1 To mes
      'Remuneracion
      Me.RESULTADO_REMUNERACION_BRUTA += Me.remuneracion_con_descuento(K) + Me.remuneracion_sin_descuento_computable_sac_si(K) + Me.remuneracion_sin_descuento_computable_sac_no(K)
      Me.RESULTADO_REMUNERACION_BRUTA_EVENTUAL += Me.remuneracion_con_descuento_prorrateo_no_habitual(K) + Me.remuneracion_sin_descuento_prorrateo_no_habitual(K)
      ' Only weekday overtime is printed for the own employer.
      Me.RESULTADO_REMUNERACION_HORAS_EXTRAS += Me.horas_extras_dias_habiles(K)
      Me.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS += Me.remuneracion_movilidad_viaticos(K)
      Me.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO += Me.remuneracion_material_didactico(K)

      ' The printed SAC goes to the first instalment for months 1 to 6 and to the second after
      ' that. Regular runs print provisions until the month of the SAC payment is reached. The
      ' resolutions/adjustments type prints the amounts paid.
      If tipo_liquidacion <> TiposLiquidacionGananciasENUM.liquidacion_de_resoluciones_U_ajustes_U_otros Then
        If K <= 6 Then
          ' mes < 6 is the same split as mes <= 5 in the calculation. For example, mes 4 prints
          ' the provisions of months 1 to 4 as the first instalment.
          If mes < 6 Then
            Me.RESULTADO_REMUNERACION_SAC_1RACUOTA += Me.remuneracion_provision_sac_con_descuento(K) + Me.remuneracion_provision_sac_sin_descuento(K)
          Else
            Me.RESULTADO_REMUNERACION_SAC_1RACUOTA += Me.remuneracion_sac_con_descuento(K) + Me.remuneracion_sac_sin_descuento(K)
            Me.RESULTADO_REMUNERACION_EMPLEADORES_SAC_1RACUOTA += Me.remuneracion_sac_empleadores(K)
          End If
        Else
          If mes < 12 Then
            Me.RESULTADO_REMUNERACION_SAC_2DACUOTA += Me.remuneracion_provision_sac_con_descuento(K) + Me.remuneracion_provision_sac_sin_descuento(K)
          Else
            Me.RESULTADO_REMUNERACION_SAC_2DACUOTA += Me.remuneracion_sac_con_descuento(K) + Me.remuneracion_sac_sin_descuento(K)
            Me.RESULTADO_REMUNERACION_EMPLEADORES_SAC_2DACUOTA += Me.remuneracion_sac_empleadores(K)
          End If
        End If
      Else
        If K <= 6 Then
          Me.RESULTADO_REMUNERACION_SAC_1RACUOTA += Me.remuneracion_sac_con_descuento(K) + Me.remuneracion_sac_sin_descuento(K)
          Me.RESULTADO_REMUNERACION_EMPLEADORES_SAC_1RACUOTA += Me.remuneracion_sac_empleadores(K)
        Else
          Me.RESULTADO_REMUNERACION_SAC_2DACUOTA += Me.remuneracion_sac_con_descuento(K) + Me.remuneracion_sac_sin_descuento(K)
          Me.RESULTADO_REMUNERACION_EMPLEADORES_SAC_2DACUOTA += Me.remuneracion_sac_empleadores(K)
        End If
      End If

      'Deducciones
      Me.RESULTADO_DEDUCCION_JUBILACION += Me.ju(K) + Me.ju_prorrateo_no_habitual(K)
      Me.RESULTADO_DEDUCCION_OBRA_SOCIAL += Me.os(K) + Me.os_prorrateo_no_habitual(K)
      Me.RESULTADO_DEDUCCION_CUOTA_SINDICAL += Me.gr(K) + Me.gr_prorrateo_no_habitual(K)
      Me.RESULTADO_DEDUCCION_OTROS_DESCUENTOS += Me.otros_descuentos(K)

      ' Other-employer con_descuento and sin_descuento amounts are printed together as one gross
      ' figure.
      Me.RESULTADO_REMUNERACION_EMPLEADORES_BRUTA += Me.remuneracion_con_descuento_empleadores(K) + Me.remuneracion_sin_descuento_empleadores(K)
      Me.RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL += Me.remuneracion_con_descuento_prorrateo_no_habitual_empleadores(K) + Me.remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(K)
      Me.RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES += Me.horas_extras_dias_habiles_empleadores(K)
      Me.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES += Me.remuneracion_movilidad_viaticos_empleadores(K)
      Me.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES += Me.remuneracion_material_didactico_empleadores(K)
      Me.RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES += Me.horas_extras_dias_no_habiles_empleadores(K)
      Me.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES += Me.remuneracion_movilidad_viaticos_exento_empleadores(K)
      Me.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES += Me.remuneracion_material_didactico_exento_empleadores(K)
      Me.RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES += Me.ju_empleadores(K) + Me.ju_prorrateo_no_habitual_empleadores(K)
      Me.RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES += Me.os_empleadores(K) + Me.os_prorrateo_no_habitual_empleadores(K)
      Me.RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES += Me.gr_empleadores(K) + Me.gr_prorrateo_no_habitual_empleadores(K)
      Me.RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES += Me.otros_descuentos_empleadores(K)

      'Deducciones
      Me.RESULTADO_DEDUCCION_GASTOS_SEPELIO += gastossepeliomes(K)
      ' The printed general deductions are plain monthly sums, without the caps or the extra 40%
      ' applied in the calculation.
      Me.RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS += gastosamortizacionrodados(K)
      Me.RESULTADO_DEDUCCION_DONACIONES_FISCO += donacionesfisco(K)
      Me.RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS += intereseshipotecariosmes(K)
      Me.RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL += aportescapitalsocial(K)
      Me.RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION += aportescajaprevision(K)
      Me.RESULTADO_DEDUCCION_ALQUILER_VIVIENDA += gastosalquilervivienda(K)
      Me.RESULTADO_DEDUCCION_PERSONAL_DOMESTICO += personaldomestico(K)
      Me.RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR += gastosviaticos(K)
      Me.RESULTADO_DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO += gastosindumentariatrabajo(K)
      Me.RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES += cuotasmedicoasistenciales(K)
    Next
    ' The annual totals are printed as loaded. Seguro de vida is printed without its cap.
    Me.RESULTADO_DEDUCCION_SEGURO_VIDA = Me.seguro_vida_contratado_anual
    Me.RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO = Me.plan_retiro_privado_anual
    Me.RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION = Me.cuota_partes_fondos_inversion_anual


    ' Personal deductions are printed without the 13/12 factor applied in
    ' total_deduccion_personal.
    Me.RESULTADO_DEDUCCION_GNI = deduccion_minimo
    Me.RESULTADO_DEDUCCION_ESPECIAL = deduccion_especial
    Me.RESULTADO_DEDUCCION_HIJOS = deduccion_hijos
    Me.RESULTADO_DEDUCCION_CONYUGE = deduccion_conyuge
    Me.RESULTADO_DEDUCCION_FAMILIARES = deduccion_familiar

    ' The printed taxable total also includes travel and prize amounts, which the calculated gross
    ' leaves out. It can therefore differ from remuneracion_bruta_acumulada.
    Me.RESULTADO_TOTAL_REMUNERACION_GRAVADA = Me.RESULTADO_REMUNERACION_BRUTA + Me.RESULTADO_REMUNERACION_BRUTA_EVENTUAL + Me.RESULTADO_REMUNERACION_SAC_1RACUOTA + Me.RESULTADO_REMUNERACION_SAC_2DACUOTA + Me.RESULTADO_REMUNERACION_HORAS_EXTRAS + Me.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS + Me.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO + Me.RESULTADO_REMUNERACION_EMPLEADORES_BRUTA + Me.RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL + Me.RESULTADO_REMUNERACION_EMPLEADORES_SAC_1RACUOTA + Me.RESULTADO_REMUNERACION_EMPLEADORES_SAC_2DACUOTA + Me.RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES + Me.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES + Me.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES
    ' Adds the printed exempt figures, own and other-employer.
    Me.RESULTADO_TOTAL_REMUNERACION_EXENTA = Me.RESULTADO_REMUNERACION_EXENTO + Me.RESULTADO_REMUNERACION_EXENTO_EMPLEADORES + Me.RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES + Me.RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES + Me.RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES
    ' Sums printed contributions and uncapped general deductions. It can differ from the amount
    ' actually subtracted in the tax net.
    Me.RESULTADO_TOTAL_DEDUCCION_GENERAL = Me.RESULTADO_DEDUCCION_JUBILACION + Me.RESULTADO_DEDUCCION_OBRA_SOCIAL + Me.RESULTADO_DEDUCCION_CUOTA_SINDICAL + Me.RESULTADO_DEDUCCION_OTROS_DESCUENTOS + Me.RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES + Me.RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES + Me.RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES + Me.RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES + Me.RESULTADO_DEDUCCION_SEGURO_VIDA + Me.RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO + Me.RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION + Me.RESULTADO_DEDUCCION_GASTOS_SEPELIO + Me.RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS + Me.RESULTADO_DEDUCCION_DONACIONES_FISCO + Me.RESULTADO_DEDUCCION_HONORARIOS_MEDICOS + Me.RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS + Me.RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL + Me.RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION + Me.RESULTADO_DEDUCCION_ALQUILER_VIVIENDA + Me.RESULTADO_DEDUCCION_PERSONAL_DOMESTICO + Me.RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR + Me.RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES
    ' Adds the unscaled personal deductions, together with RESULTADO_DEDUCCION_ESPECIFICA as
    ' zeroed earlier in this method.
    Me.RESULTADO_TOTAL_DEDUCCION_PERSONAL = Me.RESULTADO_DEDUCCION_GNI + Me.RESULTADO_DEDUCCION_ESPECIAL + Me.RESULTADO_DEDUCCION_ESPECIFICA + Me.RESULTADO_DEDUCCION_FAMILIARES + Me.RESULTADO_DEDUCCION_CONYUGE + Me.RESULTADO_DEDUCCION_HIJOS

    ' Returns the final monthly withholding, which is negative when more has already been withheld
    ' than the tax determined.
    Calcular_ganancias = Me.retencion_ganancias_del_mes
  End Function
  ''' <summary>
  ''' This runs on a new instance, so every += total starts at zero. It always uses the SIAP type
  ''' and returns the determined tax rather than this month's withholding.
  ''' </summary>
  Public Function Impuesto(legajo As Int64, anio As Int16, mes As Int16, tipo_liquidacion As TiposLiquidacionGananciasENUM, oCONCEPTOS As Collection) As Decimal
    ' A new instance starts with every field at its default, independent of the instance running
    ' this method.
    Dim CALCULO_GANANCIAS As ClassGanancias = New ClassGanancias
    ' The flag is passed as False, so general deductions and withholding totals are loaded fresh.
    Dim remuneracion As Decimal = CALCULO_GANANCIAS.Calcular(legajo, anio, mes, TiposLiquidacionGananciasENUM.liquidacion_de_liquidaciones_SIAP_U_otros, oCONCEPTOS, False)
    ' The determined tax, before any earlier withholding is subtracted.
    Impuesto = CALCULO_GANANCIAS.RESULTADO_IMPUESTO_DETERMINADO
    CALCULO_GANANCIAS = Nothing
  End Function
  ''' <summary>
  ''' Shared, so it opens its own connection. ExecuteScalar returns INGRESO from the first matching
  ''' LEGAJOS row, converted with CDate.
  ''' </summary>
  Public Shared Function SELECT_INGRESO(Legajo As Long) As Date
    Using cnALZ As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cnALZ.Open()
      Dim consulta As String = "SELECT INGRESO FROM LEGAJOS WHERE LEGAJO = @LEGAJO"
      Using COMANDOSQL As SqlClient.SqlCommand = New SqlClient.SqlCommand(consulta, cnALZ)
        COMANDOSQL.Parameters.AddWithValue("@LEGAJO", Legajo)
        SELECT_INGRESO = CDate(COMANDOSQL.ExecuteScalar)
      End Using
    End Using
  End Function
  ''' <summary>
  ''' Shared, with its own connection, and called up to three times by Calcular_ganancias.
  ''' </summary>
  Public Shared Function SELECT_EGRESO(Legajo As Long) As Date
    Using cnALZ As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
      cnALZ.Open()
      Dim consulta As String = "SELECT EGRESO FROM LEGAJOS WHERE LEGAJO = @LEGAJO"
      Using COMANDOSQL As SqlClient.SqlCommand = New SqlClient.SqlCommand(consulta, cnALZ)
        COMANDOSQL.Parameters.AddWithValue("@LEGAJO", Legajo)
        ' With no LEGAJOS row, the column read throws. A NULL EGRESO returns the default Date,
        ' which callers test with <> Nothing.
        Dim DR As SqlClient.SqlDataReader = COMANDOSQL.ExecuteReader
        DR.Read()
        If Not IsDBNull(DR("egreso")) Then
          ' A non-null EGRESO converts to Date implicitly.
          SELECT_EGRESO = DR("egreso")
        Else
          SELECT_EGRESO = Nothing
        End If
        DR.Close()
      End Using
    End Using
  End Function
End Class
