Imports BrareTor.Module2
Imports Melrilia_Tipos_SM
Imports Melrilia_Tipos_SM.mTipos
Imports System.Data.SqlClient
Imports BrimeLin.Module1

''' <summary>
''' This class holds the monthly arrays indexed by month number 1..12; index 0 is never used. Each
''' instance keeps its state between calls.
''' </summary>
Public Class ClassGananciasHastaJulio2023

   ''' <summary>
   ''' Calcular stores anio, mes and legajo from its arguments before any reader runs. Every query
   ''' in the class filters on them, so the readers and Calcular_ganancias are only meaningful after
   ''' Calcular has set them for the current call.
   ''' </summary>
   Private anio As Short
   ''' <summary>
   ''' mes is the index of the month being calculated and the upper bound of every 1..mes loop. It
   ''' must lie in 1..12. A value of 0 makes the monthly share of the personal deductions divide by
   ''' zero, and 13 or more indexes past the twelve-month arrays in the receipt readers.
   ''' </summary>
   Private mes As Short
   Private legajo As Long
   ''' <summary>
   ''' tipo_liquidacion picks the deduction-table row in LeerDeduccionesPersonales and the SAC
   ''' source for each month in Calcular_ganancias. It also decides whether the monthly percentage
   ''' cap applies, and whether the reported end date is fixed at year end.
   ''' </summary>
   Private tipo_liquidacion As TiposLiquidacionGananciasENUM

   ''' <summary>
   ''' Only the Nothing test in LeerDatosRecibos reads this field. The items themselves come from
   ''' M_CONCEPTOS.ColeccionConceptosLiquidacion, so passing any non-Nothing collection turns that
   ''' in-memory pass on.
   ''' </summary>
   Private _CONCEPTOS As Collection

   ''' <summary>
   ''' The _empleadores arrays hold amounts declared for other employers in
   ''' LEGAJOS_F572_OTROS_EMPLEADORES.
   ''' </summary>
   Private remuneracion_con_descuento(12), remuneracion_sin_descuento_computable_sac_si(12), remuneracion_sin_descuento_computable_sac_no(12), horas_extras_dias_habiles(12), horas_extras_dias_no_habiles(12), remuneracion_movilidad_viaticos(12), remuneracion_material_didactico(12), remuneracion_material_didactico_exento(12), remuneracion_movilidad_viaticos_exento(12), remuneracion_provision_sac_con_descuento(12), remuneracion_provision_sac_sin_descuento(12), remuneracion_sac_con_descuento(12), remuneracion_sac_sin_descuento(12), remuneracion_con_descuento_no_habitual(12), remuneracion_sin_descuento_no_habitual(12), remuneracion_con_descuento_prorrateo_no_habitual(12), remuneracion_sin_descuento_prorrateo_no_habitual(12), remuneracion_con_descuento_empleadores(12), remuneracion_sin_descuento_empleadores(12), horas_extras_dias_habiles_empleadores(12), horas_extras_dias_no_habiles_empleadores(12), remuneracion_movilidad_viaticos_empleadores(12), remuneracion_material_didactico_empleadores(12), remuneracion_movilidad_viaticos_exento_empleadores(12), remuneracion_material_didactico_exento_empleadores(12), remuneracion_sac_empleadores(12), remuneracion_con_descuento_no_habitual_empleadores(12), remuneracion_sin_descuento_no_habitual_empleadores(12), remuneracion_con_descuento_prorrateo_no_habitual_empleadores(12), remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(12) As Decimal
   ''' <summary>
   ''' The _no_habitual arrays hold amounts as booked. The _prorrateo_no_habitual arrays hold the
   ''' per-month shares computed from them.
   ''' </summary>
   Private ju(12), os(12), gr(12), otros_descuentos(12), ju_no_habitual(12), os_no_habitual(12), gr_no_habitual(12), ju_prorrateo_no_habitual(12), os_prorrateo_no_habitual(12), gr_prorrateo_no_habitual(12), ju_empleadores(12), os_empleadores(12), gr_empleadores(12), otros_descuentos_empleadores(12), ju_no_habitual_empleadores(12), os_no_habitual_empleadores(12), gr_no_habitual_empleadores(12), ju_prorrateo_no_habitual_empleadores(12), os_prorrateo_no_habitual_empleadores(12), gr_prorrateo_no_habitual_empleadores(12), cuotasmedicoasistenciales(12), donacionesfisco(12), personaldomestico(12), intereseshipotecariosmes(12), gastossepeliomes(12), gastosamortizacionrodados(12), aportescapitalsocial(12), aportescajaprevision(12), gastosalquilervivienda(12), gastosviaticos(12), gastosindumentariatrabajo(12), incrementoDeduccionEspecial(12) As Decimal

   ''' <summary>
   ''' gastos_medicos_anual is a single total of declared medical expenses for periods up to mes. It
   ''' is subtracted in full in the deduction base and reported as
   ''' RESULTADO_DEDUCCION_HONORARIOS_MEDICOS.
   ''' </summary>
   Private gastos_medicos_anual As Decimal
   ''' <summary>
   ''' These three annual totals start at zero on a new instance. They are overwritten only when
   ''' LeerDeduccionesGenerales runs, so with the increment flag set they keep whatever an earlier
   ''' call on the same instance stored.
   ''' </summary>
   Private seguro_vida_contratado_anual As Decimal = 0
   Private cuota_partes_fondos_inversion_anual As Decimal = 0
   Private plan_retiro_privado_anual As Decimal = 0

   ''' <summary>
   ''' These caps come from the GANANCIAS_TOPES_DEDUCCIONES row for period anio/mes. Each one limits
   ''' its declared total, so the lower of the two is what gets deducted.
   ''' </summary>
   Private tope_monto_seguro_vida, tope_monto_gastos_sepelio, tope_monto_itereses_hipotecarios, tope_monto_personal_domestico As Decimal

   ''' <summary>
   ''' mes_deducciones only chooses which GANANCIAS_DEDUCCIONES row supplies minimo and especial.
   ''' The proration divisor and the family spans still use mes.
   ''' </summary>
   Private mes_deducciones As Integer
   ''' <summary>
   ''' minimo and especial are copied from the table row. hijos, conyuge and familiar are rebuilt
   ''' from zero on each call by summing the spans of the qualifying family rows. All five enter
   ''' Sum_deduccion_especial_incrementada_ley20428 in full.
   ''' </summary>
   Private deduccion_minimo, deduccion_especial, deduccion_hijos, deduccion_conyuge, deduccion_familiar As Decimal
   ''' <summary>
   ''' These monthly shares are subtracted in base_ganancias to size increment uno. The hijos,
   ''' conyuge and familiar shares are assigned only when a qualifying family row is processed;
   ''' otherwise they keep the value from an earlier call on the same instance.
   ''' </summary>
   Private deduccion_minimo_prorrateo_mensual, deduccion_especial_prorrateo_mensual, deduccion_hijos_prorrateo_mensual, deduccion_conyuge_prorrateo_mensual, deduccion_familiar_prorrateo_mensuala As Decimal

   ''' <summary>
   ''' The two withholding totals and the next-year adjustment are each subtracted from
   ''' impuesto_determinado to get the amount still to withhold. They are read only when the
   ''' increment flag is off.
   ''' </summary>
   Private retenciones_ganancias_del_ejercicio, retenciones_ganancias_del_ejercicio_empleadores, ajuste_ganancias_siguiente_ejercicio As Decimal

   ''' <summary>
   ''' These are the sums of increments uno and dos stored for months before mes. Adding them to
   ''' this month's increment gives the cumulative increment used in the taxable amount.
   ''' </summary>
   Private deduccion_especial_incrementada_uno_ley_20628_acumulada, deduccion_especial_incrementada_dos_ley_20628_acumulada As Decimal

   ''' <summary>
   ''' porcentaje_maximo_retenible is the percentage of this month's gross that caps the withholding
   ''' when the kind is Mensual_Retencion.
   ''' </summary>
   Private porcentaje_maximo_retenible As Decimal
   ''' <summary>
   ''' This amount is subtracted from the taxable amount in the second bracket lookup only. MONTO,
   ''' PORCENTAJE and EXCEDENTE therefore come from the bracket of the amount net of it.
   ''' </summary>
   Private horas_extras_dias_habiles_acumuladas As Decimal
   ''' <summary>
   ''' This field is set in Calcular_ganancias and read by EstablecerTramoTablaDeEscala.
   ''' </summary>
   Private remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 As Decimal
   ''' <summary>
   ''' porcentaje_escala90_con_horas_extras is the rate of the bracket holding the full amount, and
   ''' it is only reported. porcentaje_escala90_sin_con_horas_extras, monto_escala90 and
   ''' excedente_escala90 come from the second lookup and drive the tax formula.
   ''' </summary>
   Private porcentaje_escala90_con_horas_extras, porcentaje_escala90_sin_con_horas_extras, monto_escala90, excedente_escala90 As Decimal

   ''' <summary>
   ''' impuesto_determinado is the cumulative tax for months 1..mes, and it is zero when the taxable
   ''' amount is not positive.
   ''' </summary>
   Private impuesto_determinado As Decimal
   ''' <summary>
   ''' retencion_antes_del_tope_porcentaje_maximo is the cumulative tax minus what was already
   ''' withheld or adjusted. It is reported as the balance whatever the kind.
   ''' </summary>
   Private retencion_antes_del_tope_porcentaje_maximo As Decimal
   ''' <summary>
   ''' retencion_ganancias_del_mes is the value both Calcular and Calcular_ganancias return. It
   ''' equals the uncapped amount except under Mensual_Retencion.
   ''' </summary>
   Private retencion_ganancias_del_mes As Decimal

   ''' <summary>
   ''' When this flag is True, Calcular skips general deductions and withholdings. The increment
   ''' helpers set it, because the increments do not depend on those values.
   ''' </summary>
   Private flag_optimizar_por_llamada_deduccion_incrementada As Boolean

   ''' <summary>
   ''' RESULTADO_FECHA_DESDE and RESULTADO_FECHA_HASTA are set on every Calcular_ganancias call from
   ''' the hire and exit dates, and both are bounded by the year anio.
   ''' </summary>
   Public RESULTADO_FECHA_DESDE, RESULTADO_FECHA_HASTA As Date
   ''' <summary>
   ''' RESULTADO_MESES counts calendar months between the two result dates, both included.
   ''' RESULTADO_BENEFICIO is always set to 1. RESULTADO_TRANSPORTE_LARGA_DISTANCIA is always 0.
   ''' </summary>
   Public RESULTADO_MESES, RESULTADO_TRANSPORTE_LARGA_DISTANCIA, RESULTADO_BENEFICIO As Byte
   ''' <summary>
   ''' These public results are zeroed and then refilled near the end of Calcular_ganancias. Callers
   ''' read them only after Calcular returns, as the helper functions below do.
   ''' </summary>
   Public RESULTADO_REMUNERACION_BRUTA, RESULTADO_REMUNERACION_BRUTA_EVENTUAL, RESULTADO_REMUNERACION_SAC_1RACUOTA, RESULTADO_REMUNERACION_SAC_2DACUOTA, RESULTADO_REMUNERACION_HORAS_EXTRAS, RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS, RESULTADO_REMUNERACION_MATERIAL_DIDACTICO, RESULTADO_REMUNERACION_BONOS_PRODUCTIVIDAD, RESULTADO_REMUNERACION_FALLO_CAJA, RESULTADO_REMUNERACION_EXENTO, RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO, RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO, RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO, RESULTADO_REMUNERACION_EXENTO_L27549, RESULTADO_REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO, RESULTADO_REMUNERACION_FALLO_CAJA_EXENTO, RESULTADO_REMUNERACION_COMPENSACION_GASTOS_TELETRABAJO_EXENTO, RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO, RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO, RESULTADO_DEDUCCION_JUBILACION, RESULTADO_DEDUCCION_OBRA_SOCIAL, RESULTADO_DEDUCCION_CUOTA_SINDICAL, RESULTADO_DEDUCCION_OTROS_DESCUENTOS, RESULTADO_REMUNERACION_EMPLEADORES_BRUTA, RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL, RESULTADO_REMUNERACION_EMPLEADORES_SAC_1RACUOTA, RESULTADO_REMUNERACION_EMPLEADORES_SAC_2DACUOTA, RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES, RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES, RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES, RESULTADO_REMUNERACION_EXENTO_EMPLEADORES, RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES, RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES, RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES, RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES, RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES, RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES, RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES, RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES, RESULTADO_DEDUCCION_SEGURO_VIDA, RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO, RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION, RESULTADO_DEDUCCION_GASTOS_SEPELIO, RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS, RESULTADO_DEDUCCION_DONACIONES_FISCO, RESULTADO_DEDUCCION_HONORARIOS_MEDICOS, RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS, RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL, RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION, RESULTADO_DEDUCCION_ALQUILER_VIVIENDA, RESULTADO_DEDUCCION_PERSONAL_DOMESTICO, RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR, RESULTADO_DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO, RESULTADO_DEDUCCION_GNI, RESULTADO_DEDUCCION_ESPECIAL, RESULTADO_DEDUCCION_ESPECIAL_UNO_LEY20628, RESULTADO_DEDUCCION_ESPECIAL_DOS_LEY20628, RESULTADO_DEDUCCION_ESPECIFICA, RESULTADO_DEDUCCION_FAMILIARES, RESULTADO_DEDUCCION_CONYUGE As Decimal
   ''' <summary>
   ''' RESULTADO_CANTIDAD_HIJOS is reset to 0 and no code here assigns it afterwards.
   ''' </summary>
   Public RESULTADO_CANTIDAD_HIJOS As Integer
   Public RESULTADO_DEDUCCION_HIJOS, RESULTADO_IMPUESTO_REMUNERACION_NETA, RESULTADO_IMPUESTO_ALICUOTA_90, RESULTADO_IMPUESTO_ALICUOTA_SIN_HORAS, RESULTADO_IMPUESTO_DETERMINADO, RESULTADO_IMPUESTO_RETENIDO, RESULTADO_IMPUESTO_PAGOS_CUENTA, RESULTADO_IMPUESTO_SALDO As Decimal
   ''' <summary>
   ''' The four totals are sums of the RESULTADO fields above, so they must be computed after the
   ''' month loop fills those fields.
   ''' </summary>
   Public RESULTADO_TOTAL_REMUNERACION_GRAVADA, RESULTADO_TOTAL_REMUNERACION_EXENTA, RESULTADO_TOTAL_DEDUCCION_GENERAL, RESULTADO_TOTAL_DEDUCCION_PERSONAL As Decimal
   ''' <summary>
   ''' These hold only this month's increments. The RESULTADO_DEDUCCION_ESPECIAL_*_LEY20628 fields
   ''' add the earlier months to them.
   ''' </summary>
   Public RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628, RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628 As Decimal

   ''' <summary>
   ''' Each NETO1/NETO2 pair bounds the increment bands in Calcular_ganancias. The TERCER pair
   ''' equals the SEGUNDO pair.
   ''' </summary>
   Private Const PRIMER_LIMITE_SUELDO_NETO1 As Decimal = 404062
   Private Const PRIMER_LIMITE_SUELDO_NETO2 As Decimal = 466017
   Private Const SEGUNDO_LIMITE_SUELDO_NETO1 As Decimal = 506230
   Private Const SEGUNDO_LIMITE_SUELDO_NETO2 As Decimal = 583851
   Private Const TERCER_LIMITE_SUELDO_NETO1 As Decimal = 506230
   Private Const TERCER_LIMITE_SUELDO_NETO2 As Decimal = 583851
   ''' <summary>
   ''' LIMITE_1ERSAC_NETO and LIMITE_2DOSAC_NETO decide whether SAC parts enter the calculated base.
   ''' They hold the same value as SEGUNDO_LIMITE_SUELDO_NETO1, but the reported SAC split compares
   ''' against the PRIMER and SEGUNDO limits instead.
   ''' </summary>
   Private Const LIMITE_1ERSAC_NETO As Decimal = 506230
   Private Const LIMITE_2DOSAC_NETO As Decimal = 506230

   ''' <summary>
   ''' This reads this employer's pay items into the month arrays, sorted by tax kind and item type.
   ''' Every write uses += or -=, so the arrays must start at zero; Calcular resets them before
   ''' calling this, and a second call without that reset would double every amount.
   ''' </summary>
   Private Sub LeerDatosRecibos()

      ' MES_ACTIVADO comes from an imported module. When it is greater than mes, the in-memory
      ' items are skipped, and only receipts stored in the database count for month mes.
      If MES_ACTIVADO <= mes Then
         ' Items for the month being processed come from
         ' M_CONCEPTOS.ColeccionConceptosLiquidacion, and only when a collection was passed and
         ' MES_ACTIVADO <= mes. The database pass below also covers month mes, so both sources add
         ' into the same month.
         If _CONCEPTOS Is Nothing = False Then
            Dim concepto As ClassConceptoLiquidacion
            ' Each item is added into month mes only; the in-memory items carry no month of their
            ' own.
            For Each concepto In M_CONCEPTOS.ColeccionConceptosLiquidacion
               ' The outer Select sorts by tax kind and the inner one by item type. A tax kind not
               ' listed in any Case adds nothing.
               Select Case concepto.tipo_ganancias
                  Case TiposConceptoGananciaENUM.Remuneracion_Bruta_Mensual
                     ' Sign rule for ordinary pay: the two remunerative-like types add and
                     ' No_Remunerativo_Con_Descuento_Ganancias subtracts. For example, 100000 of
                     ' the first type and 5000 of the subtracting type leave 95000 for the month.
                     Select Case concepto.tipo
                        Case TiposConceptoENUM.Remunerativo_Con_Descuento_Ganancias
                           remuneracion_con_descuento(mes) += concepto.ValorMonto
                        Case TiposConceptoENUM.No_Remunerativo_Con_Descuento_Ganancias
                           remuneracion_con_descuento(mes) -= concepto.ValorMonto
                        Case TiposConceptoENUM.No_Remunerativo_Con_Descuento_Ganacias_Anticipo_Jubilatorio
                           remuneracion_con_descuento(mes) += concepto.ValorMonto
                        Case TiposConceptoENUM.No_Remunerativo_Sin_Descuento_Ganancias
                           ' In a single-line If, the Else binds to the inner If. Zero amounts are
                           ' skipped, and nonzero ones go to the computa_SAC or the non-SAC
                           ' bucket.
                           If concepto.ValorMonto <> 0 Then If concepto.computa_SAC = True Then remuneracion_sin_descuento_computable_sac_si(mes) += concepto.ValorMonto Else remuneracion_sin_descuento_computable_sac_no(mes) += concepto.ValorMonto
                     End Select
                  ' Non-habitual pay is stored in the month it was booked.
                  ' CalcularProrrateosConceptosNoHabituales later turns it into per-month shares.
                  Case TiposConceptoGananciaENUM.Remuneracion_No_Habitual_Mensual
                     Select Case concepto.tipo
                        Case TiposConceptoENUM.Remunerativo_Con_Descuento_Ganancias
                           remuneracion_con_descuento_no_habitual(mes) += concepto.ValorMonto
                        Case TiposConceptoENUM.No_Remunerativo_Con_Descuento_Ganancias
                           remuneracion_con_descuento_no_habitual(mes) -= concepto.ValorMonto
                        Case TiposConceptoENUM.No_Remunerativo_Con_Descuento_Ganacias_Anticipo_Jubilatorio
                           remuneracion_con_descuento_no_habitual(mes) += concepto.ValorMonto
                        Case TiposConceptoENUM.No_Remunerativo_Sin_Descuento_Ganancias
                           ' Unlike ordinary pay, non-habitual non-remunerative amounts are not
                           ' split by the SAC flag, and zero amounts are not skipped.
                           remuneracion_sin_descuento_no_habitual(mes) += concepto.ValorMonto
                     End Select
                  Case TiposConceptoGananciaENUM.Horas_Extras_Gravada_Mensual
                     ' Every type except No_Remunerativo_Con_Descuento_Ganancias adds; that one
                     ' subtracts.
                     If concepto.tipo <> TiposConceptoENUM.No_Remunerativo_Con_Descuento_Ganancias Then horas_extras_dias_habiles(mes) += concepto.ValorMonto Else horas_extras_dias_habiles(mes) -= concepto.ValorMonto
                  ' Exempt overtime lands in horas_extras_dias_no_habiles. The gross and base
                  ' formulas later count that array at half.
                  Case TiposConceptoGananciaENUM.Horas_Extras_Exento_Mensual
                     If concepto.tipo <> TiposConceptoENUM.No_Remunerativo_Con_Descuento_Ganancias Then horas_extras_dias_no_habiles(mes) += concepto.ValorMonto Else horas_extras_dias_no_habiles(mes) -= concepto.ValorMonto
                  Case TiposConceptoGananciaENUM.Viaticos_Movilidad_Mensual
                     If concepto.tipo <> TiposConceptoENUM.No_Remunerativo_Con_Descuento_Ganancias Then remuneracion_movilidad_viaticos(mes) += concepto.ValorMonto Else remuneracion_movilidad_viaticos(mes) -= concepto.ValorMonto
                  Case TiposConceptoGananciaENUM.Viaticos_Movilidad_Exento_Mensual
                     If concepto.tipo <> TiposConceptoENUM.No_Remunerativo_Con_Descuento_Ganancias Then remuneracion_movilidad_viaticos_exento(mes) += concepto.ValorMonto Else remuneracion_movilidad_viaticos_exento(mes) -= concepto.ValorMonto
                  Case TiposConceptoGananciaENUM.Material_Didactico_Mensual
                     If concepto.tipo <> TiposConceptoENUM.No_Remunerativo_Con_Descuento_Ganancias Then remuneracion_material_didactico(mes) += concepto.ValorMonto Else remuneracion_material_didactico(mes) -= concepto.ValorMonto
                  Case TiposConceptoGananciaENUM.Material_Didactico_Exento_Mensual
                     If concepto.tipo <> TiposConceptoENUM.No_Remunerativo_Con_Descuento_Ganancias Then remuneracion_material_didactico_exento(mes) += concepto.ValorMonto Else remuneracion_material_didactico_exento(mes) -= concepto.ValorMonto
                  ' Booked SAC goes to remuneracion_sac_con_descuento. Calcular_ganancias uses it
                  ' instead of the computed provision in the months where booked SAC is chosen.
                  Case TiposConceptoGananciaENUM.SAC
                     If concepto.tipo <> TiposConceptoENUM.No_Remunerativo_Con_Descuento_Ganancias Then remuneracion_sac_con_descuento(mes) += concepto.ValorMonto Else remuneracion_sac_con_descuento(mes) -= concepto.ValorMonto
                  ' Provision_SAC items accumulate in remuneracion_sac_sin_descuento, which pairs
                  ' with the booked SAC whenever booked SAC is chosen.
                  Case TiposConceptoGananciaENUM.Provision_SAC
                     If concepto.tipo <> TiposConceptoENUM.No_Remunerativo_Con_Descuento_Ganancias Then remuneracion_sac_sin_descuento(mes) += concepto.ValorMonto Else remuneracion_sac_sin_descuento(mes) -= concepto.ValorMonto
                  Case TiposConceptoGananciaENUM.Deduccion_SIPA_JU
                     ' Items flagged prorratear_ganancias go to the _no_habitual buckets and are
                     ' spread over the rest of the year later.
                     If concepto.prorratear_ganancias = False Then ju(mes) += concepto.ValorMonto Else ju_no_habitual(mes) += concepto.ValorMonto
                  Case TiposConceptoGananciaENUM.Deduccion_SIPA_OS
                     If concepto.prorratear_ganancias = False Then os(mes) += concepto.ValorMonto Else os_no_habitual(mes) += concepto.ValorMonto
                  Case TiposConceptoGananciaENUM.Deduccion_GR
                     If concepto.prorratear_ganancias = False Then gr(mes) += concepto.ValorMonto Else gr_no_habitual(mes) += concepto.ValorMonto
                  Case TiposConceptoGananciaENUM.Deduccion_Otros_Descuentos
                     ' Other deductions have no sign rule: every item adds, whatever its type.
                     otros_descuentos(mes) += concepto.ValorMonto

                  ' Withholding items add nothing here; LeerRentecionesGanancias reads them from
                  ' the database.
                  Case TiposConceptoGananciaENUM.RETENCION_31_GANANCIAS

                  Case TiposConceptoGananciaENUM.INCREMENTO_DEDUCCION_ESPECIAL_1_LEY_20628_2019_EXCLUIDO_2020
                     incrementoDeduccionEspecial(mes) += concepto.ValorMonto

                  'INGNORACION DE TIPOS DE GANANCIAS
                  Case TiposConceptoGananciaENUM.Transporte_Larga_Distancia_Mensual
                  Case TiposConceptoGananciaENUM.Remuneracion_Desgaste_Tolerancia_Mensual
                  Case TiposConceptoGananciaENUM.Boni_Productividad_Mensual
                  Case TiposConceptoGananciaENUM.Fallo_Caja_Mensual
                  Case TiposConceptoGananciaENUM.Remuneracion_Exenta_L27549_mensual
                  Case TiposConceptoGananciaENUM.Boni_Producivitad_Mensual_Exento
                  Case TiposConceptoGananciaENUM.Fallo_Caja_Exento_Mensual
                  Case TiposConceptoGananciaENUM.Compensacion_Gastos_Teletrabajo_Mensual_Exento

                  ' The SAC installment provision kinds add nothing, because the provision used in
                  ' the calculation is computed from the month bases in Calcular_ganancias.
                  Case TiposConceptoGananciaENUM.SAC_1RA_CUOTA_PROVISION
                  Case TiposConceptoGananciaENUM.SAC_2DA_CUOTA_PROVISION
                  Case TiposConceptoGananciaENUM.SAC_1RA_CUOTA_PROVISION_EXENTO
                  Case TiposConceptoGananciaENUM.SAC_2DA_CUOTA_PROVISION_EXENTO

                  ' The three non-computable contributor deduction kinds are also listed only so
                  ' that they add nothing.
                  Case TiposConceptoGananciaENUM.DEDUCCION_DESCUENTO_NO_COMPUTABLE_APORTANTE
                  Case TiposConceptoGananciaENUM.OBRA_SOCIAL_DESCUENTO_NO_COMPUTABLE_APORTANTE
                  Case TiposConceptoGananciaENUM.CUOTA_SINDICAL_DESCUENTO_NO_COMPUTABLE_APORTANTE
               End Select
            Next
         End If
      End If

      ' A single connection serves all monthly queries. It is opened before the loop and disposed
      ' when the Using block ends.
      Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn.Open()

         For n As Integer = 1 To mes
            ' One query runs per month 1..mes. This pass counts only the TIPO values listed in
            ' each Case; any other TIPO adds nothing.
            Using lq_conceptos As New SqlClient.SqlCommand("SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO, CONCEPTOS.SAC, CONCEPTOS.TIPO_GANANCIAS, CONCEPTOS.PRORRATEAR_GANANCIAS FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " & legajo & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & anio & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & n, cn)
               ' Because of the join, only receipt items whose CODIGO exists in CONCEPTOS are
               ' read. The tax kind, SAC flag and proration flag come from the concept, not from
               ' the receipt.
               Dim dr_conceptos As SqlClient.SqlDataReader = lq_conceptos.ExecuteReader
               While dr_conceptos.Read
                  ' The column comes back as an Object and is cast to the enum, so the same Case
                  ' labels as the in-memory pass apply.
                  Select Case CType(dr_conceptos("tipo_ganancias"), mTipos.TiposConceptoGananciaENUM)
                     Case TiposConceptoGananciaENUM.Remuneracion_Bruta_Mensual
                        Select Case CType(dr_conceptos("TIPO"), mTipos.TiposConceptoENUM)
                           Case TiposConceptoENUM.Remunerativo_Con_Descuento_Ganancias
                              ' MONTO is read as an Object and converted to Decimal by late
                              ' binding when it is added.
                              remuneracion_con_descuento(n) += dr_conceptos("MONTO")
                           Case TiposConceptoENUM.No_Remunerativo_Con_Descuento_Ganancias
                              remuneracion_con_descuento(n) -= dr_conceptos("MONTO")
                           Case TiposConceptoENUM.No_Remunerativo_Con_Descuento_Ganacias_Anticipo_Jubilatorio
                              remuneracion_con_descuento(n) += dr_conceptos("MONTO")
                           Case TiposConceptoENUM.No_Remunerativo_Sin_Descuento_Ganancias
                              ' The SAC column plays the role of computa_SAC in the in-memory
                              ' pass. A zero amount lands in one bucket or the other and changes
                              ' nothing.
                              If dr_conceptos("SAC") = True Then remuneracion_sin_descuento_computable_sac_si(n) += dr_conceptos("MONTO") Else remuneracion_sin_descuento_computable_sac_no(n) += dr_conceptos("MONTO")
                        End Select
                     ' In this pass the travel and teaching-material kinds respond to two types
                     ' only. Anticipo_Jubilatorio and Sin_Descuento items of these kinds add
                     ' nothing here, while the in-memory pass adds every type except the
                     ' subtracting one.
                     Case TiposConceptoGananciaENUM.Viaticos_Movilidad_Mensual
                        Select Case CType(dr_conceptos("TIPO"), mTipos.TiposConceptoENUM)
                           Case TiposConceptoENUM.Remunerativo_Con_Descuento_Ganancias
                              remuneracion_movilidad_viaticos(n) += dr_conceptos("MONTO")
                           Case TiposConceptoENUM.No_Remunerativo_Con_Descuento_Ganancias
                              remuneracion_movilidad_viaticos(n) -= dr_conceptos("MONTO")
                        End Select
                     Case TiposConceptoGananciaENUM.Viaticos_Movilidad_Exento_Mensual
                        Select Case CType(dr_conceptos("TIPO"), mTipos.TiposConceptoENUM)
                           Case TiposConceptoENUM.Remunerativo_Con_Descuento_Ganancias
                              remuneracion_movilidad_viaticos_exento(n) += dr_conceptos("MONTO")
                           Case TiposConceptoENUM.No_Remunerativo_Con_Descuento_Ganancias
                              remuneracion_movilidad_viaticos_exento(n) -= dr_conceptos("MONTO")
                        End Select
                     Case TiposConceptoGananciaENUM.Material_Didactico_Mensual
                        Select Case CType(dr_conceptos("TIPO"), mTipos.TiposConceptoENUM)
                           Case TiposConceptoENUM.Remunerativo_Con_Descuento_Ganancias
                              remuneracion_material_didactico(n) += dr_conceptos("MONTO")
                           Case TiposConceptoENUM.No_Remunerativo_Con_Descuento_Ganancias
                              remuneracion_material_didactico(n) -= dr_conceptos("MONTO")
                        End Select
                     Case TiposConceptoGananciaENUM.Material_Didactico_Exento_Mensual
                        Select Case CType(dr_conceptos("TIPO"), mTipos.TiposConceptoENUM)
                           Case TiposConceptoENUM.Remunerativo_Con_Descuento_Ganancias
                              remuneracion_material_didactico_exento(n) += dr_conceptos("MONTO")
                           Case TiposConceptoENUM.No_Remunerativo_Con_Descuento_Ganancias
                              remuneracion_material_didactico_exento(n) -= dr_conceptos("MONTO")
                        End Select
                     ' Overtime follows the same rule as in memory: any type adds except
                     ' No_Remunerativo_Con_Descuento_Ganancias, which subtracts.
                     Case TiposConceptoGananciaENUM.Horas_Extras_Gravada_Mensual
                        If CType(dr_conceptos("TIPO"), mTipos.TiposConceptoENUM) <> TiposConceptoENUM.No_Remunerativo_Con_Descuento_Ganancias Then horas_extras_dias_habiles(n) += dr_conceptos("MONTO") Else horas_extras_dias_habiles(n) -= dr_conceptos("MONTO")
                     Case TiposConceptoGananciaENUM.Horas_Extras_Exento_Mensual
                        If CType(dr_conceptos("TIPO"), mTipos.TiposConceptoENUM) <> TiposConceptoENUM.No_Remunerativo_Con_Descuento_Ganancias Then horas_extras_dias_no_habiles(n) += dr_conceptos("MONTO") Else horas_extras_dias_no_habiles(n) -= dr_conceptos("MONTO")
                     ' Non-habitual pay uses the same four-way type split as in the in-memory
                     ' pass.
                     Case TiposConceptoGananciaENUM.Remuneracion_No_Habitual_Mensual
                        Select Case CType(dr_conceptos("TIPO"), mTipos.TiposConceptoENUM)
                           Case TiposConceptoENUM.Remunerativo_Con_Descuento_Ganancias
                              remuneracion_con_descuento_no_habitual(n) += dr_conceptos("MONTO")
                           Case TiposConceptoENUM.No_Remunerativo_Con_Descuento_Ganancias
                              remuneracion_con_descuento_no_habitual(n) -= dr_conceptos("MONTO")
                           Case TiposConceptoENUM.No_Remunerativo_Con_Descuento_Ganacias_Anticipo_Jubilatorio
                              remuneracion_con_descuento_no_habitual(n) += dr_conceptos("MONTO")
                           Case TiposConceptoENUM.No_Remunerativo_Sin_Descuento_Ganancias
                              remuneracion_sin_descuento_no_habitual(n) += dr_conceptos("MONTO")
                        End Select
                     ' Booked SAC and its provision use the same add-or-subtract rule as overtime.
                     Case TiposConceptoGananciaENUM.SAC
                        If CType(dr_conceptos("TIPO"), mTipos.TiposConceptoENUM) <> TiposConceptoENUM.No_Remunerativo_Con_Descuento_Ganancias Then remuneracion_sac_con_descuento(n) += dr_conceptos("MONTO") Else remuneracion_sac_con_descuento(n) -= dr_conceptos("MONTO")
                     Case TiposConceptoGananciaENUM.Provision_SAC
                        If CType(dr_conceptos("TIPO"), mTipos.TiposConceptoENUM) <> TiposConceptoENUM.No_Remunerativo_Con_Descuento_Ganancias Then remuneracion_sac_sin_descuento(n) += dr_conceptos("MONTO") Else remuneracion_sac_sin_descuento(n) -= dr_conceptos("MONTO")
                     ' PRORRATEAR_GANANCIAS sends a deduction to the _no_habitual bucket so it is
                     ' spread like the non-habitual pay it belongs to.
                     Case TiposConceptoGananciaENUM.Deduccion_SIPA_JU
                        If dr_conceptos("PRORRATEAR_GANANCIAS") = False Then ju(n) += dr_conceptos("MONTO") Else ju_no_habitual(n) += dr_conceptos("MONTO")
                     Case TiposConceptoGananciaENUM.Deduccion_SIPA_OS
                        If dr_conceptos("PRORRATEAR_GANANCIAS") = False Then os(n) += dr_conceptos("MONTO") Else os_no_habitual(n) += dr_conceptos("MONTO")
                     Case TiposConceptoGananciaENUM.Deduccion_GR
                        If dr_conceptos("PRORRATEAR_GANANCIAS") = False Then gr(n) += dr_conceptos("MONTO") Else gr_no_habitual(n) += dr_conceptos("MONTO")
                     Case TiposConceptoGananciaENUM.Deduccion_Otros_Descuentos
                        otros_descuentos(n) += dr_conceptos("MONTO")
                     Case TiposConceptoGananciaENUM.INCREMENTO_DEDUCCION_ESPECIAL_1_LEY_20628_2019_EXCLUIDO_2020
                        incrementoDeduccionEspecial(n) += dr_conceptos("MONTO")
                     ' These kinds are read from the database but contribute nothing, which
                     ' matches the in-memory pass.
                     Case TiposConceptoGananciaENUM.Remuneracion_Desgaste_Tolerancia_Mensual
                     Case TiposConceptoGananciaENUM.Transporte_Larga_Distancia_Mensual
                     Case TiposConceptoGananciaENUM.Boni_Productividad_Mensual
                     Case TiposConceptoGananciaENUM.Fallo_Caja_Mensual
                     Case TiposConceptoGananciaENUM.Remuneracion_Exenta_L27549_mensual
                     Case TiposConceptoGananciaENUM.Boni_Producivitad_Mensual_Exento
                     Case TiposConceptoGananciaENUM.Fallo_Caja_Exento_Mensual
                     Case TiposConceptoGananciaENUM.Compensacion_Gastos_Teletrabajo_Mensual_Exento
                     Case TiposConceptoGananciaENUM.SAC_1RA_CUOTA_PROVISION
                     Case TiposConceptoGananciaENUM.SAC_2DA_CUOTA_PROVISION
                     Case TiposConceptoGananciaENUM.SAC_1RA_CUOTA_PROVISION_EXENTO
                     Case TiposConceptoGananciaENUM.SAC_2DA_CUOTA_PROVISION_EXENTO
                     Case TiposConceptoGananciaENUM.DEDUCCION_DESCUENTO_NO_COMPUTABLE_APORTANTE
                     Case TiposConceptoGananciaENUM.OBRA_SOCIAL_DESCUENTO_NO_COMPUTABLE_APORTANTE
                     Case TiposConceptoGananciaENUM.CUOTA_SINDICAL_DESCUENTO_NO_COMPUTABLE_APORTANTE
                  End Select
               End While
               ' The reader is closed before the next command on the same connection, because
               ' SqlClient allows only one open reader per connection.
               dr_conceptos.Close()
            End Using
         Next

      End Using
   End Sub
   ''' <summary>
   ''' This adds amounts declared for other employers into the _empleadores arrays, month by month
   ''' for 1..mes. Like the receipt reader, it only adds, so it relies on the reset done in
   ''' Calcular.
   ''' </summary>
   Private Sub LeerOtrosEmpleadoresF572()
      Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn.Open()

         ' Each month is queried on its own so that each row's amounts land in the array entry for
         ' that period.
         For n As Integer = 1 To mes

            ' The year is formatted with four digits and the month with two. Zero padding keeps
            ' the text order of PERIODO equal to the date order, which the PERIODO <= comparisons
            ' elsewhere rely on.
            Dim periodo As String = Format(anio, "0000") & "/" & Format(n, "00")

            ' EJERCICIO is compared as the year written as text. LTrim does nothing on ToString
            ' output but keeps the same form as the other queries.
            Using lq_f572_ganancias As New SqlClient.SqlCommand("SELECT * FROM LEGAJOS_F572_OTROS_EMPLEADORES WHERE LEGAJO = " & legajo & " AND EJERCICIO = '" & LTrim(anio.ToString) & "' AND PERIODO = '" & periodo & "'", cn)

               Dim dr_f572_ganancias As SqlClient.SqlDataReader = lq_f572_ganancias.ExecuteReader
               ' A period can hold several rows, one per other employer, and their amounts are
               ' summed into the same month.
               Do While dr_f572_ganancias.Read

                  ' CDec raises on a NULL column, so every column read here must hold a value. The
                  ' '1' columns are regular amounts; the '2' columns are non-habitual amounts
                  ' spread later.
                  remuneracion_con_descuento_empleadores(n) += CDec(dr_f572_ganancias("bruto1"))

                  ' bruto2 enters the non-habitual array and is spread later with the same
                  ' divisors as this employer's non-habitual pay.
                  remuneracion_con_descuento_no_habitual_empleadores(n) += CDec(dr_f572_ganancias("bruto2"))
                  remuneracion_sac_empleadores(n) += CDec(dr_f572_ganancias("sac"))

                  ' Each deduction type comes as a regular column (1) and a non-habitual column
                  ' (2). The second one is spread in CalcularProrrateosConceptosNoHabituales.
                  ju_empleadores(n) += CDec(dr_f572_ganancias("retencion_ju1"))
                  ju_no_habitual_empleadores(n) += CDec(dr_f572_ganancias("retencion_ju2"))
                  os_empleadores(n) += CDec(dr_f572_ganancias("retencion_os1"))
                  os_no_habitual_empleadores(n) += CDec(dr_f572_ganancias("retencion_os2"))
                  gr_empleadores(n) += CDec(dr_f572_ganancias("retencion_gr1"))
                  gr_no_habitual_empleadores(n) += CDec(dr_f572_ganancias("retencion_gr2"))

                  ' otras_retenciones has no non-habitual part and is used month by month as read.
                  otros_descuentos_empleadores(n) += CDec(dr_f572_ganancias("otras_retenciones"))

               Loop
               ' The reader is closed before the next month's command runs on the same connection.
               dr_f572_ganancias.Close()
            End Using

         Next
      End Using
   End Sub
   ''' <summary>
   ''' This spreads non-habitual amounts, both this employer's and other employers', over the
   ''' remaining months.
   ''' </summary>
   Private Sub CalcularProrrateosConceptosNoHabituales()
      ' meses_por_prorratear is the number of months from the booking month to December, both
      ' included.
      Dim meses_por_prorratear As Integer

      ' This must run after both readers have filled the _no_habitual arrays. Shares are added
      ' with +=, so the _prorrateo_ arrays must start at zero, which Calcular guarantees.
      For n As Integer = 1 To mes

         ' For example, 1200 booked in month 1 and 1100 in month 2 give month 2 two shares:
         ' 1200/12 = 100 and 1100/11 = 100, so 200 in all.
         For mes_no_habitual As Integer = 1 To n
            meses_por_prorratear = 12 - mes_no_habitual + 1
            ' An amount booked in month m is spread evenly over the months left in the year, m
            ' included, so the divisor is 12 - m + 1. Month n receives a share from every month
            ' 1..n. For example, 1200 booked in month 3 has a divisor of 10, so 120 is added to
            ' each of months 3 through mes. The divisor is never below 1, because m never exceeds
            ' 12.
            remuneracion_con_descuento_prorrateo_no_habitual(n) += remuneracion_con_descuento_no_habitual(mes_no_habitual) / meses_por_prorratear
            remuneracion_sin_descuento_prorrateo_no_habitual(n) += remuneracion_sin_descuento_no_habitual(mes_no_habitual) / meses_por_prorratear

            ' Other employers' non-habitual pay is spread with the same divisors as this
            ' employer's.
            remuneracion_con_descuento_prorrateo_no_habitual_empleadores(n) += remuneracion_con_descuento_no_habitual_empleadores(mes_no_habitual) / meses_por_prorratear
            remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(n) += remuneracion_sin_descuento_no_habitual_empleadores(mes_no_habitual) / meses_por_prorratear

            ' The deductions that were flagged for proration are spread month by month in the same
            ' way, so each month's deductions match the spread pay.
            ju_prorrateo_no_habitual(n) += ju_no_habitual(mes_no_habitual) / meses_por_prorratear
            os_prorrateo_no_habitual(n) += os_no_habitual(mes_no_habitual) / meses_por_prorratear
            gr_prorrateo_no_habitual(n) += gr_no_habitual(mes_no_habitual) / meses_por_prorratear

            ju_prorrateo_no_habitual_empleadores(n) += ju_no_habitual_empleadores(mes_no_habitual) / meses_por_prorratear
            os_prorrateo_no_habitual_empleadores(n) += os_no_habitual_empleadores(mes_no_habitual) / meses_por_prorratear
            gr_prorrateo_no_habitual_empleadores(n) += gr_no_habitual_empleadores(mes_no_habitual) / meses_por_prorratear
         Next

      Next
   End Sub
   ''' <summary>
   ''' Monthly items are read per period. Annual items are read as a single total up to mes.
   ''' </summary>
   Private Sub LeerDeduccionesGenerales()
      ' One connection serves all the monthly and annual queries of this method.
      Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn.Open()

         'DEDUCCIONES ESPECIFICAS POR MES

         For n As Integer = 1 To mes
            ' periodo has the form anio/MM for the month in the loop and selects one period per
            ' query.
            Dim periodo As String = Format(anio, "0000") & "/" & Format(n, "00")
            'CUOTA MEDICOS ASISTENCIALES
            Using lq_f572_ganancias_cuotas_medicos As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'CUOTAS MEDICAS' AND LEGAJO = " & legajo & " AND EJERCICIO = '" & LTrim(anio.ToString) & "' AND PERIODO = '" & periodo & "'", cn)
               ' ISNULL(SUM(...), 0) returns 0 when no rows match, so ExecuteScalar never yields
               ' DBNull here.
               cuotasmedicoasistenciales(n) = lq_f572_ganancias_cuotas_medicos.ExecuteScalar
            End Using

            'DONACIONES
            Using lq_f572_ganancias_donaciones As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'DONACIONES' AND LEGAJO = " & legajo & " AND EJERCICIO = '" & LTrim(anio.ToString) & "' AND PERIODO = '" & periodo & "'", cn)
               ' Each entry is assigned, not added to, so it always holds exactly the total
               ' declared for that period.
               donacionesfisco(n) = lq_f572_ganancias_donaciones.ExecuteScalar
            End Using

            'PERSONAL DOMESTICO
            Using lq_f572_ganancias_DOMESTICOS As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'PERSONAL DOMESTICO' AND LEGAJO = " & legajo & " AND EJERCICIO = '" & LTrim(anio.ToString) & "' AND PERIODO = '" & periodo & "'", cn)
               personaldomestico(n) = lq_f572_ganancias_DOMESTICOS.ExecuteScalar
            End Using

            'intereses hipotecarios
            Using lq_f572_ganancias_intereseshipotecarios As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'INTERESES HIPOTECARIOS' AND LEGAJO = " & legajo & " AND EJERCICIO = '" & LTrim(anio.ToString) & "' AND PERIODO = '" & periodo & "'", cn)
               intereseshipotecariosmes(n) = lq_f572_ganancias_intereseshipotecarios.ExecuteScalar
            End Using

            'SEPELIO
            Using lq_f572_ganancias_sepelio As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'SEPELIO' AND LEGAJO = " & legajo & " AND EJERCICIO = '" & LTrim(anio.ToString) & "' AND PERIODO = '" & periodo & "'", cn)
               gastossepeliomes(n) = lq_f572_ganancias_sepelio.ExecuteScalar
            End Using

            'AMORTIZACION DE RODADOS
            Using lq_f572_amortizacion_rodados As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'AMORTIZACION RODADOS' AND LEGAJO = " & legajo & " AND EJERCICIO = '" & LTrim(anio.ToString) & "' AND PERIODO = '" & periodo & "'", cn)
               gastosamortizacionrodados(n) = lq_f572_amortizacion_rodados.ExecuteScalar
            End Using

            'APORTES CAPITAL SOCIAL
            Using lq_f572_ganancias_capitalsocial As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0)  FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'APORTES CAPITAL SOCIAL' AND LEGAJO = " & legajo & " AND EJERCICIO = '" & LTrim(anio.ToString) & "' AND PERIODO = '" & periodo & "'", cn)
               aportescapitalsocial(n) = lq_f572_ganancias_capitalsocial.ExecuteScalar
            End Using

            'APORTES CAJAS DE PREVISIÓN
            Using lq_f572_ganancias_cajadeprevision As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'APORTES CAJA PREVISION' AND LEGAJO = " & legajo & " AND EJERCICIO = '" & LTrim(anio.ToString) & "' AND PERIODO = '" & periodo & "'", cn)
               aportescajaprevision(n) = lq_f572_ganancias_cajadeprevision.ExecuteScalar
            End Using

            'ALQUILER DE VIVIENDA
            Using lq_f572_ganancias_alquiler As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'ALQUILER VIVIENDA' AND LEGAJO = " & legajo & " AND EJERCICIO = '" & LTrim(anio.ToString) & "' AND PERIODO = '" & periodo & "'", cn)
               ' Rent is read per period like the other monthly items. Calcular_ganancias only
               ' sums it into RESULTADO_DEDUCCION_ALQUILER_VIVIENDA.
               gastosalquilervivienda(n) = lq_f572_ganancias_alquiler.ExecuteScalar
            End Using

            'VIATICOS PAGADOS POR EL EMPLEADOR
            Using lq_f572_ganancias_viaticos As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'VIATICOS PAGADOS POR EMPLEADOR' AND LEGAJO = " & legajo & " AND EJERCICIO = '" & LTrim(anio.ToString) & "' AND PERIODO = '" & periodo & "'", cn)
               gastosviaticos(n) = lq_f572_ganancias_viaticos.ExecuteScalar
            End Using
            'INDUMENTARIA TRABAJO
            Using lq_f572_ganancias_indumentaria_trabajo As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0)  FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'INDUMENTARIA TRABAJO' AND LEGAJO = " & legajo & " AND EJERCICIO = '" & LTrim(anio.ToString) & "' AND PERIODO = '" & periodo & "'", cn)
               ' Work clothing is summed over 1..mes and deducted without a cap.
               gastosindumentariatrabajo(n) = lq_f572_ganancias_indumentaria_trabajo.ExecuteScalar
            End Using
         Next

         'GASTOS MEDICOS
         Using lq_f572_ganancias_gastosmedicos_anual As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'GASTOS MEDICOS' AND LEGAJO = " & legajo & " AND EJERCICIO = '" & LTrim(Str(anio)) & "' AND PERIODO <= '" & Format(anio, "0000") & "/" & Format(mes, "00") & "'", cn)
            ' Annual items sum every period of the year up to anio/mes. Str puts a leading space
            ' before a positive year and LTrim removes it. For example, with mes 4, periods 01
            ' through 04 count.
            gastos_medicos_anual = lq_f572_ganancias_gastosmedicos_anual.ExecuteScalar
         End Using

         'SEGUROS DE VIDA CONTRADOS
         Using lq_f572_ganancias_segurosdevida As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'SEGURO DE VIDA' AND LEGAJO = " & legajo & " AND EJERCICIO = '" & LTrim(Str(anio)) & "' AND PERIODO <= '" & Format(anio, "0000") & "/" & Format(mes, "00") & "'", cn)
            ' The life insurance total is capped later by tope_monto_seguro_vida. The report shows
            ' the uncapped total.
            seguro_vida_contratado_anual = lq_f572_ganancias_segurosdevida.ExecuteScalar
         End Using
         'CUOTAPARTES INVERSION
         Using lq_f572_ganancias_cuotaspartesinversion As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'CUOTAPARTES FONDOS INVERSION' AND LEGAJO = " & legajo & " AND EJERCICIO = '" & LTrim(Str(anio)) & "' AND PERIODO <= '" & Format(anio, "0000") & "/" & Format(mes, "00") & "'", cn)
            cuota_partes_fondos_inversion_anual = lq_f572_ganancias_cuotaspartesinversion.ExecuteScalar
         End Using

         'PLAN DE RETIRO PRIVADO
         Using lq_f572_ganancias_planderetiroprivado As New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'PLAN DE RETIRO PRIVADO' AND LEGAJO = " & legajo & " AND EJERCICIO = '" & LTrim(Str(anio)) & "' AND PERIODO <= '" & Format(anio, "0000") & "/" & Format(mes, "00") & "'", cn)
            ' The private retirement plan total is deducted in full, with no cap.
            plan_retiro_privado_anual = lq_f572_ganancias_planderetiroprivado.ExecuteScalar
         End Using

      End Using
   End Sub

   ''' <summary>
   ''' This reads the four caps for period anio/mes from one row. It runs on every call, including
   ''' when the increment flag is set.
   ''' </summary>
   Private Sub LeerTopesMontoDeduccionesGenerales()
      Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn.Open()
         ' Only the period selects the row, so the caps are the same for every employee in that
         ' month.
         Using lec_topes_montos_deducciones As New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_TOPES_DEDUCCIONES WHERE PERIODO = '" & Format(anio, "0000") & "/" & Format(mes, "00") & "'", cn)
            Dim dr_topes As SqlClient.SqlDataReader = lec_topes_montos_deducciones.ExecuteReader
            ' The result of Read is ignored. A period with no row makes the column reads below
            ' throw.
            dr_topes.Read()
            ' Each column is converted to Decimal on assignment. A NULL value in a cap column
            ' would fail that conversion.
            tope_monto_seguro_vida = dr_topes("SEGURO_VIDA")
            tope_monto_gastos_sepelio = dr_topes("GASTOS_SEPELIO")
            tope_monto_itereses_hipotecarios = dr_topes("INTERESES_HIPOTECARIOS")
            tope_monto_personal_domestico = dr_topes("PERSONAL_DOMESTICO")
            dr_topes.Close()

         End Using
      End Using
   End Sub

   ''' <summary>
   ''' This builds personal deductions from the table for the period and from the family rows
   ''' declared up to mes.
   ''' </summary>
   Private Sub LeerDeduccionesPersonales()
      ' Only these three totals restart at zero. They are rebuilt below from the family rows
      ' declared up to mes.
      deduccion_hijos = 0
      deduccion_conyuge = 0
      deduccion_familiar = 0

      ' Proyectada_Anual reads the month-12 row of the personal deduction table; other kinds read
      ' the row for mes.
      If tipo_liquidacion = TiposLiquidacionGananciasENUM.Proyectada_Anual Then mes_deducciones = 12 Else mes_deducciones = mes
      Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn.Open()

         ' TABLA = 1 selects one of possibly several deduction tables for the period. The same
         ' filter is used for the family span lookups below.
         Using lq_ganancias_deducciones As New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = '" & Format(anio, "0000") & "/" & Format(mes_deducciones, "00") & "' AND TABLA = 1", cn)
            Dim reader As SqlClient.SqlDataReader = lq_ganancias_deducciones.ExecuteReader
            ' If no row exists for the period, minimo and especial keep their earlier values,
            ' which are zero on a fresh instance.
            If reader.Read = True Then
               ' minimo and especial are taken as they stand in the row for mes_deducciones; they
               ' are not built from a span like the family items.
               deduccion_minimo = reader("MINIMO")
               deduccion_especial = reader("ESPECIAL")
            End If
            reader.Close()
         End Using

         ' The divisor is mes, not mes_deducciones, so mes must be at least 1 or the Decimal
         ' division throws.
         deduccion_minimo_prorrateo_mensual = deduccion_minimo / mes
         ' The especial share goes into base_ganancias, which sizes increment uno in the lowest
         ' band.
         deduccion_especial_prorrateo_mensual = deduccion_especial / mes

         ' Family rows are read for every period up to anio/mes. Each row is handled by its
         ' PARENTESCO text, and all matching rows add to the totals.
         Using lq_plan_retiro_privado As New SqlClient.SqlCommand("SELECT * FROM LEGAJOS_F572_DEDUCCIONES_FAMILIA WHERE LEGAJO = " & legajo & " AND EJERCICIO = '" & LTrim(Str(anio)) & "' AND PERIODO <= '" & Format(anio, "0000") & "/" & Format(mes, "00") & "'", cn)
            Dim dr_deducciones_familia As SqlClient.SqlDataReader = lq_plan_retiro_privado.ExecuteReader
            Do While dr_deducciones_familia.Read
               ' PARENTESCO is compared as exact text for HIJO and CONYUGE. Every other value goes
               ' to the familiar branch.
               Select Case dr_deducciones_familia("PARENTESCO").ToString
                  ' Anios receives the birth date and DateSerial(anio, mes + 1, 0), which is the
                  ' last day of month mes, since day 0 of the next month rolls back one day. A
                  ' result of 18 or less, or the incapacitado flag, qualifies the child.
                  Case "HIJO"
                     'HIJO
                     If Anios(dr_deducciones_familia("nacimiento"), DateSerial(anio, mes + 1, 0)) <= 18 Or dr_deducciones_familia("incapacitado") = True Then
                        Dim deduccion_hijos_hasta_alta As Decimal = 0
                        Dim mes_alta, mes_baja As Integer
                        ' Only the month part of fecha_alta is used; an earlier year counts from January.
                        mes_alta = Month(dr_deducciones_familia("fecha_alta"))
                        If Year(dr_deducciones_familia("fecha_alta")) < anio Then mes_alta = 1
                        If mes_alta > 1 Then
                           ' The running total is subtracted only when the span starts after
                           ' January. When mes_alta is 1 there is no earlier period, and nothing
                           ' is subtracted.
                           Using lq_ganancias_deduccionesmesanterior As New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = '" & anio.ToString & "/" & Format(mes_alta - 1, "00") & "' AND TABLA = 1", cn)
                              Dim readera As SqlClient.SqlDataReader = lq_ganancias_deduccionesmesanterior.ExecuteReader
                              readera.Read()
                              ' The hijo column of the month before the span is the running total
                              ' to subtract.
                              deduccion_hijos_hasta_alta = readera("hijo")
                              readera.Close()
                           End Using
                        Else
                           deduccion_hijos_hasta_alta = 0
                        End If

                        Dim deduccion_hijos_hasta_baja As Decimal = 0

                        ' Only the month of fecha_baja is used; its year is not checked.
                        mes_baja = Month(dr_deducciones_familia("fecha_baja"))

                        ' The span is cut at the month being calculated.
                        If mes_baja > mes Then mes_baja = mes

                        ' The running total at the end of the span, mes_baja, is read from the
                        ' same table and TABLA.
                        Using lq_ganancias_deduccionesmesanterior As New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = '" & anio.ToString & "/" & Format(mes_baja, "00") & "' AND TABLA = 1", cn)
                           Dim readerb As SqlClient.SqlDataReader = lq_ganancias_deduccionesmesanterior.ExecuteReader
                           readerb.Read()
                           deduccion_hijos_hasta_baja = readerb("hijo")
                           readerb.Close()
                        End Using
                        ' GANANCIAS_DEDUCCIONES values are taken as running totals by period, so
                        ' the amount for a span is the value at mes_baja minus the value at the
                        ' month before mes_alta. For example, a hijo column of 100 at month 02 and
                        ' 250 at month 05 gives 150 for a child present from month 3 to month 5.
                        deduccion_hijos += deduccion_hijos_hasta_baja - deduccion_hijos_hasta_alta

                        ' Increments recorded for this employee within the span are added on top
                        ' of the table value. Periods are compared as anio/MM text.
                        Using lq_incremento_deduccion As New SqlClient.SqlCommand("SELECT SUM(HIJO) AS SUMA_HIJO FROM LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES WHERE LEGAJO = " & legajo & " AND PERIODO >= '" & anio.ToString & "/" & Format(mes_alta, "00") & "' AND PERIODO <= '" & anio.ToString & "/" & Format(mes_baja, "00") & "'", cn)
                           Dim readerc As SqlClient.SqlDataReader = lq_incremento_deduccion.ExecuteReader
                           readerc.Read()
                           ' SUM returns NULL when no increment rows fall in the span, so the
                           ' running total only grows when a value exists.
                           If IsDBNull(readerc("suma_hijo")) = False Then deduccion_hijos += CDec(readerc("suma_hijo"))
                           readerc.Close()
                        End Using

                        ' This divides the running total over all children processed so far by
                        ' this row's span. The last qualifying row sets the value. A span where
                        ' mes_alta is one past mes_baja gives a zero divisor and throws.
                        deduccion_hijos_prorrateo_mensual = deduccion_hijos / (mes_baja - mes_alta + 1)

                     End If

                  ' Spouse rows have no age or incapacity test. Every CONYUGE row declared up to
                  ' mes is counted.
                  Case "CONYUGE"
                     'CONYUGE
                     Dim deduccion_conyuge_hasta_alta As Decimal = 0
                     Dim mes_alta, mes_baja As Integer
                     Dim deduccion_conyuge_hasta_baja As Decimal
                     ' As for children, an entry date in an earlier year starts the span in
                     ' January.
                     mes_alta = Month(dr_deducciones_familia("fecha_alta"))
                     If Year(dr_deducciones_familia("fecha_alta")) < anio Then mes_alta = 1


                     If mes_alta > 1 Then
                        Using lq_ganancias_deduccionesmesanterior As New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = '" & anio.ToString & "/" & Format(mes_alta - 1, "00") & "' AND TABLA = 1", cn)
                           Dim reader As SqlClient.SqlDataReader = lq_ganancias_deduccionesmesanterior.ExecuteReader
                           reader.Read()
                           deduccion_conyuge_hasta_alta = reader("conyuge")
                           reader.Close()
                        End Using
                     Else
                        deduccion_conyuge_hasta_alta = 0
                     End If

                     deduccion_conyuge_hasta_baja = 0
                     mes_baja = Month(dr_deducciones_familia("fecha_baja"))
                     ' The spouse span is also cut at mes, so later months are not counted in
                     ' advance.
                     If mes_baja > mes Then mes_baja = mes

                     Using lq_ganancias_deduccionesmesanterior As New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = '" & anio.ToString & "/" & Format(mes_baja, "00") & "' AND TABLA = 1", cn)
                        Dim reader As SqlClient.SqlDataReader = lq_ganancias_deduccionesmesanterior.ExecuteReader
                        reader.Read()
                        deduccion_conyuge_hasta_baja = reader("conyuge")
                        reader.Close()
                     End Using
                     ' For example, conyuge values of 0 before the span and 300 at mes_baja add
                     ' 300.
                     deduccion_conyuge += deduccion_conyuge_hasta_baja - deduccion_conyuge_hasta_alta

                     Using lq_incremento_deduccion As New SqlClient.SqlCommand("SELECT SUM(CONYUGE) AS SUMA_CONYUGE FROM LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES WHERE LEGAJO = " & legajo & " AND PERIODO >= '" & anio.ToString & "/" & Format(mes_alta, "00") & "' AND PERIODO <= '" & anio.ToString & "/" & Format(mes_baja, "00") & "'", cn)
                        Dim reader As SqlClient.SqlDataReader = lq_incremento_deduccion.ExecuteReader
                        reader.Read()
                        If IsDBNull(reader("suma_conyuge")) = False Then deduccion_conyuge += CDec(reader("suma_conyuge"))
                        reader.Close()
                     End Using

                     ' As with children, the running total is divided by this row's span, and the
                     ' last row processed sets the value.
                     deduccion_conyuge_prorrateo_mensual = deduccion_conyuge / (mes_baja - mes_alta + 1)

                  ' And binds tighter than Or in Visual Basic. A row therefore qualifies when it
                  ' is (a listed descendant or sibling relation And age 18 or less), Or it is
                  ' incapacitado, Or it is a listed ascendant relation. InStr matches any
                  ' substring of the list, so NIETO is also found inside BISNIETO.
                  Case Else
                     'FAMILIAR
                     If InStr("NIETO BISNIETO HERMANO YERNO NUERA", dr_deducciones_familia("PARENTESCO").ToString) <> 0 And Anios(dr_deducciones_familia("nacimiento"), DateSerial(anio, mes + 1, 0)) <= 18 Or dr_deducciones_familia("incapacitado") = True Or InStr("PADRE MADRE PADRASTRO MADRASTRA ABUELO BISABUELO SUEGRO", dr_deducciones_familia("PARENTESCO").ToString) <> 0 Then

                        ' From here the familiar span follows the same scheme as for children and
                        ' spouse, using the familiar column.
                        Dim deduccion_familiar_hasta_alta As Decimal = 0
                        Dim mes_alta, mes_baja As Integer
                        Dim deduccion_familiar_hasta_baja As Decimal

                        mes_alta = Month(dr_deducciones_familia("fecha_alta"))
                        If Year(dr_deducciones_familia("fecha_alta")) < anio Then mes_alta = 1


                        If mes_alta > 1 Then
                           Using lq_ganancias_deduccionesmesanterior As New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = '" & anio.ToString & "/" & Format(mes_alta - 1, "00") & "' AND TABLA = 1", cn)
                              Dim reader As SqlClient.SqlDataReader = lq_ganancias_deduccionesmesanterior.ExecuteReader
                              reader.Read()
                              deduccion_familiar_hasta_alta = reader("familiar")
                              reader.Close()
                           End Using
                        Else
                           deduccion_familiar_hasta_alta = 0
                        End If

                        deduccion_familiar_hasta_baja = 0

                        mes_baja = Month(dr_deducciones_familia("fecha_baja"))

                        If mes_baja > mes Then mes_baja = mes

                        Using lq_ganancias_deduccionesmesanterior As New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = '" & anio.ToString & "/" & Format(mes_baja, "00") & "' AND TABLA = 1", cn)
                           Dim reader As SqlClient.SqlDataReader = lq_ganancias_deduccionesmesanterior.ExecuteReader
                           reader.Read()
                           deduccion_familiar_hasta_baja = reader("familiar")
                           reader.Close()
                        End Using
                        ' The familiar amount for the span is the running total at mes_baja minus
                        ' the total before mes_alta.
                        deduccion_familiar += deduccion_familiar_hasta_baja - deduccion_familiar_hasta_alta

                        Using lq_incremento_deduccion As New SqlClient.SqlCommand("SELECT SUM(FAMILIAR) AS SUMA_FAMILIAR FROM LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES WHERE LEGAJO = " & legajo & " AND PERIODO >= '" & anio.ToString & "/" & Format(mes_alta, "00") & "' AND PERIODO <= '" & anio.ToString & "/" & Format(mes_baja, "00") & "'", cn)
                           Dim reader As SqlClient.SqlDataReader = lq_incremento_deduccion.ExecuteReader
                           reader.Read()
                           If IsDBNull(reader("suma_familiar")) = False Then deduccion_familiar += CDec(reader("suma_familiar"))
                           reader.Close()
                        End Using

                        ' As above, the running total over all qualifying relatives is divided by
                        ' this row's span.
                        deduccion_familiar_prorrateo_mensuala = deduccion_familiar / (mes_baja - mes_alta + 1)

                     End If
               End Select
            Loop
            ' The outer reader over the family rows is closed only after all rows are processed.
            dr_deducciones_familia.Close()

         End Using
      End Using

   End Sub
   ''' <summary>
   ''' This reads withholdings already applied, from this employer, from other employers, and as
   ''' adjustments in the next year.
   ''' </summary>
   Private Sub LeerRentecionesGanancias()

      ' The three sums are each taken over the whole year so far, so the difference computed later
      ' is the amount still to withhold.
      Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn.Open()

         'RETENCION AÑO ACTUAL
         Dim instruccion As String
         ' This sums this year's withholding items up to and including month mes, so receipt rows
         ' already stored for the current month count too.
         instruccion = "SELECT ISNULL(SUM(MONTO), 0) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LEGAJO = @LEGAJO AND CONCEPTOS.TIPO_GANANCIAS = 90 AND ANIO = @ANIO AND MES <= @MES"
         Using retencion_ganancias As New SqlClient.SqlCommand(instruccion, cn)
            retencion_ganancias.Parameters.AddWithValue("@LEGAJO", legajo)
            retencion_ganancias.Parameters.AddWithValue("@ANIO", anio)
            retencion_ganancias.Parameters.AddWithValue("@MES", mes)
            ' ISNULL turns an empty sum into 0, so the implicit Decimal conversion always receives
            ' a number.
            retenciones_ganancias_del_ejercicio = retencion_ganancias.ExecuteScalar
         End Using

         'RETENCION OTROS EMPLEADORES1
         Using lq_f572_ganancias_empleadores1 As New SqlClient.SqlCommand("
         SELECT 
         ISNULL(SUM(RETENCION_GA), 0) AS SUMA_RETENCION_GA 
         FROM LEGAJOS_F572_OTROS_EMPLEADORES 
         WHERE 
         LEGAJO = @LEGAJO AND 
         EJERCICIO = @EJERCICIO AND 
         PERIODO <= @PERIODO", cn)
            lq_f572_ganancias_empleadores1.Parameters.AddWithValue("@LEGAJO", legajo)
            ' EJERCICIO is compared as text, so the year is passed as trimmed text. PERIODO is
            ' zero-padded so that <= keeps date order.
            lq_f572_ganancias_empleadores1.Parameters.AddWithValue("@EJERCICIO", anio.ToString.Trim)
            lq_f572_ganancias_empleadores1.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
            ' This sums every amount other employers withheld for periods up to mes of this year.
            retenciones_ganancias_del_ejercicio_empleadores = lq_f572_ganancias_empleadores1.ExecuteScalar
         End Using

         'RETENCION AÑO SIGUIENTE
         Dim instruccion2 As String
         ' Adjustments booked in any month of the following year are counted against this year.
         instruccion2 = "SELECT ISNULL(SUM(MONTO), 0) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LEGAJO = @LEGAJO AND CONCEPTOS.TIPO_GANANCIAS = @TIPO_GANANCIAS AND ANIO = @ANIO + 1"
         Using lq_f572_ajuste_posterior_periodo As New SqlClient.SqlCommand(instruccion2, cn)
            lq_f572_ajuste_posterior_periodo.Parameters.AddWithValue("@LEGAJO", legajo)
            lq_f572_ajuste_posterior_periodo.Parameters.AddWithValue("@ANIO", anio)
            ' The enum value is passed as a parameter; AddWithValue sends its underlying integer.
            lq_f572_ajuste_posterior_periodo.Parameters.AddWithValue("@TIPO_GANANCIAS", mTipos.TiposConceptoGananciaENUM.AJUSTE_GANANCIAS_NUEVO_PERIODO)
            ' The next-year adjustment is subtracted from the tax along with the withholdings, and
            ' it is counted in RESULTADO_IMPUESTO_RETENIDO.
            ajuste_ganancias_siguiente_ejercicio = lq_f572_ajuste_posterior_periodo.ExecuteScalar
         End Using

      End Using

   End Sub

   ''' <summary>
   ''' This sums the increments stored for earlier months of the same year.
   ''' </summary>
   Private Sub LeerDeduccionEspecialIncrementadaAcumuladaLey20628()

      ' Each of the two sums uses its own connection, opened and disposed here.
      Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn.Open()

         ' ANIO is fixed to @ANIO, so the month test reduces to MES < @MES: only earlier months of
         ' the year count, never the month being calculated. When a month has several rows, only
         ' the one with the highest ORDEN counts, so a reprocessed month is not summed twice. The
         ' inner ISNULL treats NULL columns as 0, and the outer one gives 0 when no rows match.
         Using lq_deduccion_especial_1_incrementada_ley20628 As New SqlClient.SqlCommand("
         SELECT 
         ISNULL(SUM(ISNULL(INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628, 0)), 0)
         FROM LIQUIDACIONES_RECIBOS_GANANCIAS AS T1
         WHERE 
         ANIO = @ANIO AND 
         ANIO * 12 + MES < @ANIO * 12 + @MES AND 
         LEGAJO = @LEGAJO AND
         ORDEN = (SELECT MAX(ORDEN) FROM LIQUIDACIONES_RECIBOS_GANANCIAS AS T2 WHERE T2.ANIO = T1.ANIO AND T2.MES = T1.MES AND T2.LEGAJO = T1.LEGAJO)", cn)
            ' The same @ANIO value fills both uses in the SQL, so only months before mes in the
            ' same year count. For example, with mes 4, months 1 to 3 are summed.
            lq_deduccion_especial_1_incrementada_ley20628.Parameters.AddWithValue("@ANIO", anio)
            lq_deduccion_especial_1_incrementada_ley20628.Parameters.AddWithValue("@MES", mes)
            lq_deduccion_especial_1_incrementada_ley20628.Parameters.AddWithValue("@LEGAJO", legajo)
            deduccion_especial_incrementada_uno_ley_20628_acumulada = lq_deduccion_especial_1_incrementada_ley20628.ExecuteScalar
         End Using
      End Using

      ' The second query mirrors the first one for the column of increment dos.
      Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn.Open()
         Using lq_deduccion_especial_2_incrementada_ley20628 As New SqlClient.SqlCommand("
         SELECT 
         ISNULL(SUM(ISNULL(INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628,0)), 0) 
         FROM LIQUIDACIONES_RECIBOS_GANANCIAS AS T1
         WHERE 
         ANIO = @ANIO AND 
         ANIO * 12 + MES < @ANIO * 12 + @MES AND 
         LEGAJO = @LEGAJO AND
         ORDEN = (SELECT MAX(ORDEN) FROM LIQUIDACIONES_RECIBOS_GANANCIAS AS T2 WHERE T2.ANIO = T1.ANIO AND T2.MES = T1.MES AND T2.LEGAJO = T1.LEGAJO)", cn)
            lq_deduccion_especial_2_incrementada_ley20628.Parameters.AddWithValue("@ANIO", anio)
            lq_deduccion_especial_2_incrementada_ley20628.Parameters.AddWithValue("@MES", mes)
            lq_deduccion_especial_2_incrementada_ley20628.Parameters.AddWithValue("@LEGAJO", legajo)

            deduccion_especial_incrementada_dos_ley_20628_acumulada = lq_deduccion_especial_2_incrementada_ley20628.ExecuteScalar
         End Using
      End Using

   End Sub

   ''' <summary>
   ''' This reads the retainable percentage and the scale brackets for period mes.
   ''' </summary>
   Private Sub EstablecerTramoTablaDeEscala()
      ' This method needs
      ' remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 to be set
      ' already. Calcular_ganancias assigns it just before calling here.
      Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn.Open()
         ' porcentaje_maximo_retenible comes from the first returned row whose HASTA reaches at
         ' least 999999999. There is no ORDER BY, so the period needs exactly one such row. With
         ' no row, reading the column throws.
         Using lq_gan_tope_retension As New SqlClient.SqlCommand("SELECT PORCENTAJE FROM GANANCIAS_ESCALA90 WHERE PERIODO = @PERIODO AND HASTA >= @HASTA", cn)
            lq_gan_tope_retension.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
            lq_gan_tope_retension.Parameters.AddWithValue("@HASTA", 999999999)
            Dim drga As SqlClient.SqlDataReader = lq_gan_tope_retension.ExecuteReader
            drga.Read()
            ' This percentage limits the monthly withholding only under Mensual_Retencion.
            porcentaje_maximo_retenible = drga("PORCENTAJE")
            drga.Close()
         End Using

      End Using

      ' When the amount is not positive, no bracket is read, and the tax is set to 0 without using
      ' the bracket values.
      If remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 > 0 Then

         Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            ' The bracket row is the one where EXCEDENTE < amount <= HASTA. Str is used because it
            ' always writes '.' as the decimal separator whatever the culture, which keeps the SQL
            ' literal numeric. The leading space Str adds for positive numbers is harmless in SQL.
            Dim instruccion As String = "SELECT MONTO, PORCENTAJE, EXCEDENTE FROM GANANCIAS_ESCALA90 WHERE PERIODO = '" & Format(anio, "0000") & "/" & Format(mes, "00") & "' AND HASTA >= " & Str(remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628) & " AND EXCEDENTE < " & Str(remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628)
            Using lq_gan_tope_retension As New SqlClient.SqlCommand(instruccion, cn)
               ' As with the caps, Read is not checked, so an amount with no matching bracket
               ' makes the column read throw.
               Dim bb As SqlClient.SqlDataReader = lq_gan_tope_retension.ExecuteReader
               bb.Read()
               ' This rate is only reported, as RESULTADO_IMPUESTO_ALICUOTA_90.
               porcentaje_escala90_con_horas_extras = bb("porcentaje")
               bb.Close()
            End Using
         End Using
      Else
         porcentaje_escala90_con_horas_extras = 0
      End If

      ' The second lookup runs under the same positive-amount test. When the amount is not
      ' positive, monto_escala90, porcentaje_escala90_sin_con_horas_extras and excedente_escala90
      ' keep their earlier values and the tax formula is skipped.
      If remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 > 0 Then
         Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            ' These MONTO, PORCENTAJE and EXCEDENTE values drive the tax formula in
            ' Calcular_ganancias.
            Dim instruccion As String = "SELECT MONTO, PORCENTAJE, EXCEDENTE FROM GANANCIAS_ESCALA90 WHERE PERIODO = '" & Format(anio, "0000") & "/" & Format(mes, "00") & "' AND HASTA >= " & Str(remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 - horas_extras_dias_habiles_acumuladas) & " AND EXCEDENTE < " & Str(remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 - horas_extras_dias_habiles_acumuladas)
            Using lq_gan_tope_retension As New SqlClient.SqlCommand(instruccion, cn)
               Dim bb As SqlClient.SqlDataReader = lq_gan_tope_retension.ExecuteReader
               bb.Read()
               ' MONTO is the fixed tax up to the bracket floor, and EXCEDENTE is that floor. The
               ' formula applies PORCENTAJE only to the part above it.
               monto_escala90 = bb("MONTO")
               porcentaje_escala90_sin_con_horas_extras = bb("porcentaje")
               excedente_escala90 = bb("excedente")
               bb.Close()
            End Using
         End Using
      End If
   End Sub

   ''' <summary>
   ''' This is the entry point. The order matters: receipts and other employers must both be loaded
   ''' before the non-habitual amounts are spread, and every read must finish before
   ''' Calcular_ganancias.
   ''' </summary>
   Public Function Calcular(p_legajo As Long, p_anio As Short, p_mes As Short, p_tipo_liquidacion As TiposLiquidacionGananciasENUM, oCONCEPTOS As Collection, Optional pflag_optimizar_por_llamada_deduccion_incrementada As Boolean = False) As Decimal

      ' The arguments are stored in fields first, because every reader and Calcular_ganancias read
      ' them from there rather than receiving parameters.
      anio = p_anio
      mes = p_mes
      legajo = p_legajo
      tipo_liquidacion = p_tipo_liquidacion

      ' A Nothing collection turns off the in-memory pass in LeerDatosRecibos. The increment
      ' helpers pass Nothing.
      _CONCEPTOS = oCONCEPTOS

      flag_optimizar_por_llamada_deduccion_incrementada = pflag_optimizar_por_llamada_deduccion_incrementada

      ' Only the monthly arrays are reset here. deduccion_hijos, deduccion_conyuge and
      ' deduccion_familiar are reset in LeerDeduccionesPersonales.
      For n As Integer = 1 To 12
         remuneracion_con_descuento(n) = 0
         remuneracion_sin_descuento_computable_sac_si(n) = 0
         remuneracion_sin_descuento_computable_sac_no(n) = 0
         horas_extras_dias_habiles(n) = 0
         horas_extras_dias_no_habiles(n) = 0
         remuneracion_movilidad_viaticos(n) = 0
         remuneracion_material_didactico(n) = 0
         remuneracion_movilidad_viaticos_exento(n) = 0
         remuneracion_material_didactico_exento(n) = 0
         remuneracion_sac_con_descuento(n) = 0
         remuneracion_sac_sin_descuento(n) = 0
         remuneracion_provision_sac_con_descuento(n) = 0
         remuneracion_provision_sac_sin_descuento(n) = 0
         remuneracion_con_descuento_no_habitual(n) = 0
         remuneracion_sin_descuento_no_habitual(n) = 0
         remuneracion_con_descuento_prorrateo_no_habitual(n) = 0
         remuneracion_sin_descuento_prorrateo_no_habitual(n) = 0

         remuneracion_con_descuento_empleadores(n) = 0
         remuneracion_sin_descuento_empleadores(n) = 0
         horas_extras_dias_habiles_empleadores(n) = 0
         horas_extras_dias_no_habiles_empleadores(n) = 0

         remuneracion_movilidad_viaticos_empleadores(n) = 0
         remuneracion_material_didactico_empleadores(n) = 0
         remuneracion_movilidad_viaticos_exento_empleadores(n) = 0
         remuneracion_material_didactico_exento_empleadores(n) = 0

         remuneracion_sac_empleadores(n) = 0
         remuneracion_con_descuento_no_habitual_empleadores(n) = 0
         remuneracion_sin_descuento_no_habitual_empleadores(n) = 0
         remuneracion_con_descuento_prorrateo_no_habitual_empleadores(n) = 0
         remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(n) = 0

         ju(n) = 0
         os(n) = 0
         gr(n) = 0
         otros_descuentos(n) = 0

         ju_no_habitual(n) = 0
         os_no_habitual(n) = 0
         gr_no_habitual(n) = 0
         ju_prorrateo_no_habitual(n) = 0
         os_prorrateo_no_habitual(n) = 0
         gr_prorrateo_no_habitual(n) = 0

         ju_empleadores(n) = 0
         os_empleadores(n) = 0
         gr_empleadores(n) = 0
         otros_descuentos_empleadores(n) = 0

         ju_no_habitual_empleadores(n) = 0
         os_no_habitual_empleadores(n) = 0
         gr_no_habitual_empleadores(n) = 0
         ju_prorrateo_no_habitual_empleadores(n) = 0
         os_prorrateo_no_habitual_empleadores(n) = 0
         gr_prorrateo_no_habitual_empleadores(n) = 0

         cuotasmedicoasistenciales(n) = 0
         donacionesfisco(n) = 0
         personaldomestico(n) = 0
         intereseshipotecariosmes(n) = 0
         gastossepeliomes(n) = 0
         gastosamortizacionrodados(n) = 0
         aportescapitalsocial(n) = 0
         aportescajaprevision(n) = 0
         gastosalquilervivienda(n) = 0
         gastosviaticos(n) = 0
         gastosindumentariatrabajo(n) = 0
         incrementoDeduccionEspecial(n) = 0
      Next

      ' The receipt reader runs first, while _CONCEPTOS and mes hold this call's values.
      LeerDatosRecibos()
      ' Other employers' amounts must be loaded before the proration step, which spreads their
      ' non-habitual columns too.
      LeerOtrosEmpleadoresF572()

      ' The proration step reads only the _no_habitual arrays just filled and writes the
      ' _prorrateo_ arrays used by the base formulas.
      CalcularProrrateosConceptosNoHabituales()

      ' The personal deductions set the monthly shares that base_ganancias subtracts, so this must
      ' finish before Calcular_ganancias.
      LeerDeduccionesPersonales()

      ' The caps are always read, even with the flag set, and Calcular_ganancias applies them to
      ' the general deduction totals.
      LeerTopesMontoDeduccionesGenerales()

      ' With the flag set, general deductions and withholdings are not read. They keep their
      ' earlier values, which are zero on a fresh instance, while the increment results are still
      ' produced.
      If flag_optimizar_por_llamada_deduccion_incrementada = False Then

         ' With the flag off, general deductions feed the specific deduction total and
         ' withholdings feed the balance.
         LeerDeduccionesGenerales()
         LeerRentecionesGanancias()

      End If

      ' The value returned is retencion_ganancias_del_mes. All RESULTADO fields are filled as a
      ' side effect.
      Return Calcular_ganancias()

   End Function

   ''' <summary>
   ''' This works only on state loaded by Calcular. It still queries the database for the
   ''' accumulated increments and the scale.
   ''' </summary>
   Public Function Calcular_ganancias() As Decimal

      'PROYECTADAS**************************

      Dim COD_RG245_DEDUCCION_ESPECIAL_PROYECTADA As Decimal = 0
      ' These locals start at zero on each call, which the running sums below rely on.
      Dim remuneracion_promedio_primer_semestre, remuneracion_promedio_segundo_semestre, remuneracion_neta_proyectada3, remuneracion_bruta_referencia, horas_extras_dias_habiles_todos_los_meses As Decimal
      ' imponible_acumula_mes and imponible_No_sac hold the SAC parts chosen for the month in the
      ' loop and are overwritten on each pass.
      Dim imponible_acumula_mes, imponible_No_sac As Decimal
      ' Overtime on non-working days counts at half. For example, 10000 adds 5000.
      Dim remuneracion_bruta As Decimal = remuneracion_con_descuento(mes) + remuneracion_sin_descuento_computable_sac_si(mes) + remuneracion_sin_descuento_computable_sac_no(mes) + horas_extras_dias_habiles(mes) + (horas_extras_dias_no_habiles(mes) / 2) + remuneracion_con_descuento_empleadores(mes) + remuneracion_sin_descuento_empleadores(mes) + horas_extras_dias_habiles_empleadores(mes) + (horas_extras_dias_no_habiles_empleadores(mes) / 2)

      Dim mesfinpriemestre As Integer

      ' mesfinpriemestre caps the first-half average at month 6, so from July on it stays fixed at
      ' the average of months 1 to 6.
      If mes > 6 Then mesfinpriemestre = 6 Else mesfinpriemestre = mes

      ' This is the average monthly gross over months 1..min(mes, 6). For example, with mes 4 it
      ' is the sum of months 1 to 4 divided by 4.
      For nr1 As Integer = 1 To mesfinpriemestre
         remuneracion_promedio_primer_semestre += (remuneracion_con_descuento(nr1) + remuneracion_sin_descuento_computable_sac_si(nr1) + remuneracion_sin_descuento_computable_sac_no(nr1) + horas_extras_dias_habiles(nr1) + (horas_extras_dias_no_habiles(nr1) / 2) + remuneracion_con_descuento_empleadores(nr1) + remuneracion_sin_descuento_empleadores(nr1) + horas_extras_dias_habiles_empleadores(nr1) + (horas_extras_dias_no_habiles_empleadores(nr1) / 2)) / If(mes > 6, 6, mes)
      Next

      ' This stays 0 when mes <= 6, because the loop does not run.
      For n As Integer = 7 To mes
         ' From month 7 on this is the average gross of months 7..mes. For example, with mes 9 it
         ' is the sum of months 7 to 9 divided by 3.
         remuneracion_promedio_segundo_semestre += (((remuneracion_con_descuento(n) + remuneracion_sin_descuento_computable_sac_si(n) + remuneracion_sin_descuento_computable_sac_no(n) + horas_extras_dias_habiles(n) + (horas_extras_dias_no_habiles(n) / 2) + remuneracion_con_descuento_empleadores(n) + remuneracion_sin_descuento_empleadores(n) + horas_extras_dias_habiles_empleadores(n) + (horas_extras_dias_no_habiles_empleadores(n) / 2)) / (mes - 7 + 1))) 'PROYECTADA DEL MES
      Next

      ' remuneracion_promedio_tramo feeds only remuneracion_bruta_referencia, which chooses the
      ' increment band.
      Dim remuneracion_promedio_tramo As Decimal = 0

      Dim mesfin As Integer

      ' This is the average monthly gross over the band that contains mes.
      ' For mes <= 5 it covers months 1..mes divided by mes. From 6 to 10 it covers months 6..mes
      ' divided by mes - 5. For 11 and 12 it covers months 11..mes divided by mes - 10. For
      ' example, mes 8 gives months 6 to 8 divided by 3.
      If mes <= 5 Then
         ' In each branch mesfin ends up equal to mes, so each loop runs from the band's first
         ' month through mes.
         If mes >= 5 Then mesfin = 5 Else mesfin = mes
         For nh As Integer = 1 To mesfin
            remuneracion_promedio_tramo += (((remuneracion_con_descuento(nh) + remuneracion_sin_descuento_computable_sac_si(nh) + remuneracion_sin_descuento_computable_sac_no(nh) + horas_extras_dias_habiles(nh) + (horas_extras_dias_no_habiles(nh) / 2) + remuneracion_con_descuento_empleadores(nh) + remuneracion_sin_descuento_empleadores(nh) + horas_extras_dias_habiles_empleadores(nh) + (horas_extras_dias_no_habiles_empleadores(nh) / 2)) / (mes))) 'PROYECTADA DEL MES
         Next
      ElseIf mes <= 10 Then
         ' For months 6 to 10 the divisor mes - 6 + 1 equals the number of months summed.
         If mes >= 10 Then mesfin = 10 Else mesfin = mes
         For n As Integer = 6 To mesfin
            remuneracion_promedio_tramo += (((remuneracion_con_descuento(n) + remuneracion_sin_descuento_computable_sac_si(n) + remuneracion_sin_descuento_computable_sac_no(n) + horas_extras_dias_habiles(n) + (horas_extras_dias_no_habiles(n) / 2) + remuneracion_con_descuento_empleadores(n) + remuneracion_sin_descuento_empleadores(n) + horas_extras_dias_habiles_empleadores(n) + (horas_extras_dias_no_habiles_empleadores(n) / 2)) / (mes - 6 + 1))) 'PROYECTADA DEL MES
         Next
      Else
         ' For months 11 and 12 the average covers month 11 alone or months 11 and 12.
         If mes >= 12 Then mesfin = 12 Else mesfin = mes
         For n As Integer = 11 To mesfin
            remuneracion_promedio_tramo += (((remuneracion_con_descuento(n) + remuneracion_sin_descuento_computable_sac_si(n) + remuneracion_sin_descuento_computable_sac_no(n) + horas_extras_dias_habiles(n) + (horas_extras_dias_no_habiles(n) / 2) + remuneracion_con_descuento_empleadores(n) + remuneracion_sin_descuento_empleadores(n) + horas_extras_dias_habiles_empleadores(n) + (horas_extras_dias_no_habiles_empleadores(n) / 2)) / (mes - 11 + 1))) 'PROYECTADA DEL MES
         Next
      End If

      ' This keeps the lower of that average and this month's gross. For example, an average of
      ' 500000 and a gross of 450000 keep 450000. The result selects the increment band below.
      If remuneracion_bruta > remuneracion_promedio_tramo Then
         remuneracion_bruta_referencia = remuneracion_promedio_tramo
      Else
         remuneracion_bruta_referencia = remuneracion_bruta
      End If

      Dim base_con_descuento As Decimal = 0
      Dim base_sin_descuento_computable_sac As Decimal = 0
      Dim base_descontable As Decimal = 0
      Dim base_descontable_acumulada As Decimal = 0
      ' porcentaje_descuentos is recomputed for every month except 6 and 12, and it only affects
      ' that month's provision.
      Dim porcentaje_descuentos As Decimal
      ' base_con_descuento, base_sin_descuento_computable_sac and base_descontable are overwritten
      ' on each pass. After the loop they hold month mes alone, and base_ganancias below relies on
      ' that.
      For n As Integer = 1 To mes
         ' The base with deductions adds regular pay, the spread share of non-habitual pay and
         ' overtime, with non-working-day overtime at half, for this employer and for other
         ' employers.
         base_con_descuento = remuneracion_con_descuento(n) + remuneracion_con_descuento_prorrateo_no_habitual(n) + horas_extras_dias_habiles(n) + (horas_extras_dias_no_habiles(n) / 2) + remuneracion_con_descuento_empleadores(n) + remuneracion_con_descuento_prorrateo_no_habitual_empleadores(n) + horas_extras_dias_habiles_empleadores(n) + (horas_extras_dias_no_habiles_empleadores(n) / 2)
         ' The base without deductions adds both SAC-computable buckets and the spread
         ' non-habitual non-remunerative pay, for this employer and for other employers.
         base_sin_descuento_computable_sac = remuneracion_sin_descuento_computable_sac_si(n) + remuneracion_sin_descuento_computable_sac_no(n) + remuneracion_sin_descuento_prorrateo_no_habitual(n) + remuneracion_sin_descuento_empleadores(n) + remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(n)
         ' The month's deductions include regular and spread pension, health and union amounts
         ' plus other deductions, for both sources.
         base_descontable = ju(n) + ju_prorrateo_no_habitual(n) + ju_empleadores(n) + ju_prorrateo_no_habitual_empleadores(n) + os(n) + os_prorrateo_no_habitual(n) + os_empleadores(n) + os_prorrateo_no_habitual_empleadores(n) + gr(n) + gr_prorrateo_no_habitual(n) + gr_empleadores(n) + gr_prorrateo_no_habitual_empleadores(n) + otros_descuentos(n) + otros_descuentos_empleadores(n)
         ' Months 6 and 12 get no provision. Their entries keep the zero written by Calcular.
         If n <> 6 And n <> 12 Then
            If (base_con_descuento + remuneracion_sac_con_descuento(n)) <> 0 Then
               ' This is the share of this employer's ju, os and gr over the month's base plus
               ' SAC. For example, 17000 over 100000 gives 17. A zero base gives 0 instead of
               ' dividing by zero.
               porcentaje_descuentos = (ju(n) + os(n) + gr(n)) / (base_con_descuento + remuneracion_sac_con_descuento(n)) * 100
            Else
               porcentaje_descuentos = 0
            End If
            ' For example, a base of 120000 with no other employers and 17 percent of deductions
            ' gives 120000 / 12 * 0.83 = 8300.
            remuneracion_provision_sac_con_descuento(n) = ((base_con_descuento) / 12) * (1 - (porcentaje_descuentos / 100))
            ' The provision without deductions takes one twelfth of the SAC-computable
            ' non-remunerative pay plus other employers' pay without deductions. For example,
            ' 60000 gives 5000.
            remuneracion_provision_sac_sin_descuento(n) = (remuneracion_sin_descuento_computable_sac_si(n) + remuneracion_sin_descuento_empleadores(n)) / 12
         End If
         ' This picks the SAC component added to the projection. Outside Proyectada_Anual: when
         ' mes <= 5, every month uses its provision; from 6 to 11, months up to 6 use the SAC
         ' actually booked and later months use the provision; in month 12, every month uses the
         ' booked SAC. Proyectada_Anual always uses the provision.
         If tipo_liquidacion <> TiposLiquidacionGananciasENUM.Proyectada_Anual Then
            If mes <= 5 Then
               imponible_acumula_mes = remuneracion_provision_sac_con_descuento(n)
               imponible_No_sac = remuneracion_provision_sac_sin_descuento(n)
            Else
               ' From month 6 to 11, the first half already has booked SAC, while the second half
               ' still uses provisions.
               If mes < 12 Then
                  If n <= 6 Then
                     imponible_acumula_mes = remuneracion_sac_con_descuento(n)
                     imponible_No_sac = remuneracion_sac_sin_descuento(n)
                  Else
                     imponible_acumula_mes = remuneracion_provision_sac_con_descuento(n)
                     imponible_No_sac = remuneracion_provision_sac_sin_descuento(n)
                  End If
               Else
                  imponible_acumula_mes = remuneracion_sac_con_descuento(n)
                  imponible_No_sac = remuneracion_sac_sin_descuento(n)
               End If
            End If
         Else
            ' Proyectada_Anual uses the provision for every month, so months 6 and 12 contribute
            ' zero, since no provision is computed for them.
            imponible_acumula_mes = remuneracion_provision_sac_con_descuento(n)
            imponible_No_sac = remuneracion_provision_sac_sin_descuento(n)
         End If
         ' SAC components join the projected base only when the half-year average exceeds
         ' LIMITE_1ERSAC_NETO (first half) or LIMITE_2DOSAC_NETO (second half). Otherwise only the
         ' regular bases are added.
         If n <= 6 Then
            If remuneracion_promedio_primer_semestre > LIMITE_1ERSAC_NETO Then
               remuneracion_neta_proyectada3 = remuneracion_neta_proyectada3 + base_con_descuento + base_sin_descuento_computable_sac + imponible_acumula_mes + imponible_No_sac
            Else
               remuneracion_neta_proyectada3 = remuneracion_neta_proyectada3 + base_con_descuento + base_sin_descuento_computable_sac
            End If
         Else
            If remuneracion_promedio_segundo_semestre > LIMITE_2DOSAC_NETO Then
               remuneracion_neta_proyectada3 = remuneracion_neta_proyectada3 + base_con_descuento + base_sin_descuento_computable_sac + imponible_acumula_mes + imponible_No_sac
            Else
               remuneracion_neta_proyectada3 = remuneracion_neta_proyectada3 + base_con_descuento + base_sin_descuento_computable_sac
            End If
         End If
         ' base_descontable_acumulada totals the deductions of months 1..mes, while
         ' base_descontable keeps month mes only for base_ganancias.
         base_descontable_acumulada += base_descontable
      Next

      'For que acumula horas extras
      For n As Integer = 1 To mes
         horas_extras_dias_habiles_todos_los_meses = horas_extras_dias_habiles_todos_los_meses + horas_extras_dias_habiles(n) + horas_extras_dias_habiles_empleadores(n)
      Next

      'CONCEPTOS A REPORTAR EN GANANCIAS
      Dim suma_donaciones, suma_personal_domestico, suma_intereses_hipotecarios, suma_gastos_sepelios, suma_gastos_amortizacion_rodados, aportescapital, aportescajaprevisionacumula, Aportes_caja_Previsionpor40, gastosviaticosacumual, gastos_indumentaria_acumula, cuotasmedicosacumula As Decimal
      ' The monthly declared items are summed over 1..mes to get totals for the year so far.
      For n As Integer = 1 To mes
         suma_donaciones += donacionesfisco(n)
         suma_personal_domestico += personaldomestico(n)
         suma_intereses_hipotecarios += intereseshipotecariosmes(n)
         suma_gastos_sepelios += gastossepeliomes(n)
         suma_gastos_amortizacion_rodados += gastosamortizacionrodados(n)
         aportescapital += aportescapitalsocial(n)
         aportescajaprevisionacumula += aportescajaprevision(n)
         ' Caja prevision contributions are deducted in full plus 40 percent more. For example,
         ' 1000 deducts 1000 and 400.
         Aportes_caja_Previsionpor40 += aportescajaprevision(n) * 0.4D
         gastos_indumentaria_acumula += gastosindumentariatrabajo(n)
         cuotasmedicosacumula += cuotasmedicoasistenciales(n)
      Next

      Dim gastos_seguro_vida, suma_gastos_sepelio_tope, personal_domestico_tope, suma_intereses_hipotecarios_tope, deduccion_medica_tope, donacionesfisco_tope, deduccion_especfica_aprender As Decimal

      'RG-245
      If seguro_vida_contratado_anual > tope_monto_seguro_vida Then gastos_seguro_vida = tope_monto_seguro_vida Else gastos_seguro_vida = seguro_vida_contratado_anual
      If suma_gastos_sepelios > tope_monto_gastos_sepelio Then suma_gastos_sepelio_tope = tope_monto_gastos_sepelio Else suma_gastos_sepelio_tope = suma_gastos_sepelios
      If suma_personal_domestico > tope_monto_personal_domestico Then personal_domestico_tope = tope_monto_personal_domestico Else personal_domestico_tope = suma_personal_domestico
      If suma_intereses_hipotecarios > tope_monto_itereses_hipotecarios Then suma_intereses_hipotecarios_tope = tope_monto_itereses_hipotecarios Else suma_intereses_hipotecarios_tope = suma_intereses_hipotecarios

      ' This base also sets the 5 percent caps below. For example, 1000000 caps medical fees and
      ' donations at 50000 each.
      COD_RG245_DEDUCCION_ESPECIAL_PROYECTADA = remuneracion_neta_proyectada3 - base_descontable_acumulada - personal_domestico_tope - suma_gastos_sepelio_tope - gastos_seguro_vida - suma_intereses_hipotecarios_tope - suma_gastos_amortizacion_rodados - aportescapital - aportescajaprevisionacumula - Aportes_caja_Previsionpor40 - gastosviaticosacumual - gastos_indumentaria_acumula - gastos_medicos_anual - cuota_partes_fondos_inversion_anual - plan_retiro_privado_anual

      If cuotasmedicosacumula > ((COD_RG245_DEDUCCION_ESPECIAL_PROYECTADA * 5) / 100) Then
         deduccion_medica_tope = (COD_RG245_DEDUCCION_ESPECIAL_PROYECTADA * 5) / 100
      Else
         deduccion_medica_tope = cuotasmedicosacumula
      End If
      If suma_donaciones > ((COD_RG245_DEDUCCION_ESPECIAL_PROYECTADA * 5) / 100) Then
         donacionesfisco_tope = (COD_RG245_DEDUCCION_ESPECIAL_PROYECTADA * 5) / 100
      Else
         donacionesfisco_tope = suma_donaciones
      End If

      ' The specific deduction total adds the same items subtracted in the 5 percent base, plus
      ' the capped medical fees and donations.
      deduccion_especfica_aprender = personal_domestico_tope + suma_gastos_sepelio_tope + gastos_seguro_vida + suma_intereses_hipotecarios_tope + suma_gastos_amortizacion_rodados + aportescapital + aportescajaprevisionacumula + Aportes_caja_Previsionpor40 + gastosviaticosacumual + gastos_indumentaria_acumula + gastos_medicos_anual + cuota_partes_fondos_inversion_anual + plan_retiro_privado_anual + deduccion_medica_tope + donacionesfisco_tope

      ' This must run before Sum_deduccion_especial_incrementada_ley20428 is built, which adds the
      ' increments from earlier months to this month's.
      LeerDeduccionEspecialIncrementadaAcumuladaLey20628()

      ' This uses the month-mes bases left by the loop above, minus the monthly shares of the
      ' personal deductions. Its positive part becomes increment uno in the lowest band.
      Dim base_ganancias As Decimal = base_con_descuento + base_sin_descuento_computable_sac - base_descontable - deduccion_minimo_prorrateo_mensual - deduccion_especial_prorrateo_mensual - deduccion_hijos_prorrateo_mensual - deduccion_conyuge_prorrateo_mensual - deduccion_familiar_prorrateo_mensuala

      ' Both increments start at zero, so a band that assigns neither leaves them at 0.
      Dim incremento_deduccion_especial_uno_ley_20628 As Decimal = 0
      Dim incremento_deduccion_especial_dos_ley_20628 As Decimal = 0

      ' The band is chosen by month: before 5 the PRIMER pair and TABLA_RG_DEDU_2023_01 apply;
      ' from 5 to 11 the SEGUNDO pair and TABLA_RG_DEDU_2023_05; in 12 the TERCER pair and
      ' TABLA_RG_DEDU_2023_05. At or below the first bound, the positive part of base_ganancias
      ' becomes increment uno. Between the two bounds, the table result becomes increment dos.
      ' Above the second bound, both stay 0. At most one of the two is ever nonzero.
      If mes < 5 Then
         ' For example, in month 3 a reference gross of 400000 is at or below 404062, so increment
         ' uno equals base_ganancias when that is positive.
         If remuneracion_bruta_referencia <= PRIMER_LIMITE_SUELDO_NETO1 Then
            If base_ganancias > 0 Then
               incremento_deduccion_especial_uno_ley_20628 = base_ganancias
            Else
               incremento_deduccion_especial_uno_ley_20628 = 0
            End If
         ElseIf remuneracion_bruta_referencia <= PRIMER_LIMITE_SUELDO_NETO2 Then
            ' For example, a reference gross of 450000 in month 3 falls between 404062 and 466017,
            ' so the table result becomes increment dos.
            incremento_deduccion_especial_dos_ley_20628 = M_GANANCIAS.TABLA_RG_DEDU_2023_01(remuneracion_bruta_referencia)
         Else
            incremento_deduccion_especial_dos_ley_20628 = 0
         End If
      ElseIf mes >= 5 And mes < 12 Then
         If remuneracion_bruta_referencia <= SEGUNDO_LIMITE_SUELDO_NETO1 Then
            If base_ganancias > 0 Then
               incremento_deduccion_especial_uno_ley_20628 = base_ganancias
            Else
               incremento_deduccion_especial_uno_ley_20628 = 0
            End If
         ElseIf remuneracion_bruta_referencia <= SEGUNDO_LIMITE_SUELDO_NETO2 Then
            incremento_deduccion_especial_dos_ley_20628 = M_GANANCIAS.TABLA_RG_DEDU_2023_05(remuneracion_bruta_referencia)
         Else
            incremento_deduccion_especial_dos_ley_20628 = 0
         End If
      Else
         ' Only month 12 reaches this branch. Its bounds equal the SEGUNDO pair, and it uses the
         ' same table.
         If remuneracion_bruta_referencia <= TERCER_LIMITE_SUELDO_NETO1 Then
            If base_ganancias > 0 Then
               incremento_deduccion_especial_uno_ley_20628 = base_ganancias
            Else
               incremento_deduccion_especial_uno_ley_20628 = 0
            End If
         ElseIf remuneracion_bruta_referencia <= TERCER_LIMITE_SUELDO_NETO2 Then
            ' Month 12 uses the same table function as months 5 to 11.
            incremento_deduccion_especial_dos_ley_20628 = M_GANANCIAS.TABLA_RG_DEDU_2023_05(remuneracion_bruta_referencia)
         Else
            incremento_deduccion_especial_dos_ley_20628 = 0
         End If
      End If

      ' The total includes increments stored for earlier months plus this month's increment.
      Dim Sum_deduccion_especial_incrementada_ley20428 As Decimal = deduccion_minimo + deduccion_especial + deduccion_hijos + deduccion_conyuge + deduccion_familiar + deduccion_especial_incrementada_uno_ley_20628_acumulada + deduccion_especial_incrementada_dos_ley_20628_acumulada + incremento_deduccion_especial_uno_ley_20628 + incremento_deduccion_especial_dos_ley_20628

      ' This field must be set before EstablecerTramoTablaDeEscala runs, because that method picks
      ' the scale bracket from it.
      remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 = remuneracion_neta_proyectada3 - base_descontable_acumulada - deduccion_especfica_aprender - Sum_deduccion_especial_incrementada_ley20428

      ' The scale lookup must follow the assignment above, and the tax formula below uses the
      ' bracket values it loads.
      EstablecerTramoTablaDeEscala()

      If remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 > 0 Then
         ' For example, MONTO 10000, EXCEDENTE 200000, an amount of 250000 and PORCENTAJE 15 give
         ' 10000 + 50000 * 15 / 100 = 17500.
         impuesto_determinado = monto_escala90 + (((remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 - excedente_escala90) * porcentaje_escala90_sin_con_horas_extras) / 100)
      Else 'MENOR A CERO
         ' An amount of zero or less gives no tax, so the balance becomes minus the withholdings.
         impuesto_determinado = 0
      End If
      ' The result can be negative when more was withheld than the tax determined so far. A
      ' negative value passes the cap below unchanged.
      retencion_antes_del_tope_porcentaje_maximo = impuesto_determinado - retenciones_ganancias_del_ejercicio - retenciones_ganancias_del_ejercicio_empleadores - ajuste_ganancias_siguiente_ejercicio

      If tipo_liquidacion = TiposLiquidacionGananciasENUM.Mensual_Retencion Then
         ' Only Mensual_Retencion caps the result, at porcentaje_maximo_retenible percent of this
         ' month's gross. For example, a gross of 400000 at 35 caps it at 140000.
         If retencion_antes_del_tope_porcentaje_maximo > ((remuneracion_bruta * porcentaje_maximo_retenible) / 100) Then retencion_ganancias_del_mes = ((remuneracion_bruta * porcentaje_maximo_retenible) / 100) Else retencion_ganancias_del_mes = retencion_antes_del_tope_porcentaje_maximo
      Else
         ' Kinds other than Mensual_Retencion return the uncapped balance, which may be negative.
         retencion_ganancias_del_mes = retencion_antes_del_tope_porcentaje_maximo
      End If

      ' Every output is reset first so values from an earlier call do not carry over. Several are
      ' never filled afterwards and stay 0.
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

      ' The start date is the later of the 1st of January of anio and the hire date.
      ' SELECT_INGRESO queries the database on each call.
      If SELECT_INGRESO(legajo) < DateSerial(anio, 1, 1) Then
         ' An employee hired before the year starts counts from January of anio.
         RESULTADO_FECHA_DESDE = DateSerial(anio, 1, 1)
      Else
         RESULTADO_FECHA_DESDE = SELECT_INGRESO(legajo)
      End If

      ' The Anual kind always ends the period at year end, whatever the exit date.
      If tipo_liquidacion = TiposLiquidacionGananciasENUM.Anual Then
         RESULTADO_FECHA_HASTA = DateSerial(anio, 12, 31)
      Else
         ' A missing exit date comes back as Nothing, which for a Date is Date.MinValue. This test
         ' compares against that value.
         If SELECT_EGRESO(legajo) <> Nothing Then
            ' An exit date after year end is cut to 31 December of anio. SELECT_EGRESO opens a new
            ' connection each time it is called here.
            If SELECT_EGRESO(legajo) <= DateSerial(anio, 12, 31) Then RESULTADO_FECHA_HASTA = SELECT_EGRESO(legajo) Else RESULTADO_FECHA_HASTA = DateSerial(anio, 12, 31)
         Else
            RESULTADO_FECHA_HASTA = DateSerial(anio, 12, 31)
         End If
      End If

      ' Only the month parts are used, and both ends count. For example, a start in March and an
      ' end in December give 10.
      RESULTADO_MESES = RESULTADO_FECHA_HASTA.Month - RESULTADO_FECHA_DESDE.Month + 1

      ' The benefit code is set to 1 on every call, whatever the data.
      RESULTADO_BENEFICIO = 1

      ' The medical fee total is reported as read, not limited by any cap.
      RESULTADO_DEDUCCION_HONORARIOS_MEDICOS = gastos_medicos_anual

      ' A negative taxable amount is reported as 0. The tax and balance above are already computed
      ' from the unclamped value.
      If remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 >= 0 Then
         RESULTADO_IMPUESTO_REMUNERACION_NETA = remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628
      Else
         RESULTADO_IMPUESTO_REMUNERACION_NETA = 0
      End If

      RESULTADO_IMPUESTO_ALICUOTA_90 = porcentaje_escala90_con_horas_extras
      ' This reports the rate of the second lookup, which keeps its earlier value when the taxable
      ' amount is not positive.
      RESULTADO_IMPUESTO_ALICUOTA_SIN_HORAS = porcentaje_escala90_sin_con_horas_extras

      ' The determined tax is cumulative for the year up to mes, not the tax of the month alone.
      RESULTADO_IMPUESTO_DETERMINADO = impuesto_determinado

      ' Other employers' withholdings are left out of this figure, although the balance subtracts
      ' them.
      RESULTADO_IMPUESTO_RETENIDO = retenciones_ganancias_del_ejercicio + ajuste_ganancias_siguiente_ejercicio

      RESULTADO_IMPUESTO_PAGOS_CUENTA = 0

      ' The balance reported is the amount before the monthly cap.
      RESULTADO_IMPUESTO_SALDO = retencion_antes_del_tope_porcentaje_maximo

      ' Reported totals are sums over months 1..mes. They use the arrays as the readers and the
      ' proration step left them.
      For n As Integer = 1 To mes

         ' The reported gross covers ordinary pay only. Spread non-habitual pay goes to the
         ' eventual total, and overtime and allowances are reported apart.
         RESULTADO_REMUNERACION_BRUTA = RESULTADO_REMUNERACION_BRUTA + remuneracion_con_descuento(n) + remuneracion_sin_descuento_computable_sac_si(n) + remuneracion_sin_descuento_computable_sac_no(n)
         ' The eventual total reports the spread shares, not the amounts as booked.
         RESULTADO_REMUNERACION_BRUTA_EVENTUAL = RESULTADO_REMUNERACION_BRUTA_EVENTUAL + remuneracion_con_descuento_prorrateo_no_habitual(n) + remuneracion_sin_descuento_prorrateo_no_habitual(n)
         RESULTADO_REMUNERACION_HORAS_EXTRAS += horas_extras_dias_habiles(n)
         RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS += remuneracion_movilidad_viaticos(n)
         RESULTADO_REMUNERACION_MATERIAL_DIDACTICO += remuneracion_material_didactico(n)
         RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO += horas_extras_dias_no_habiles(n)
         RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO += remuneracion_movilidad_viaticos_exento(n)
         RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO += remuneracion_material_didactico_exento(n)

         ' This reporting split compares the half-year averages with PRIMER_LIMITE_SUELDO_NETO1
         ' and SEGUNDO_LIMITE_SUELDO_NETO1. The projected base above uses LIMITE_1ERSAC_NETO and
         ' LIMITE_2DOSAC_NETO instead.
         If tipo_liquidacion <> TiposLiquidacionGananciasENUM.Proyectada_Anual Then
            If n <= 6 Then
               If remuneracion_promedio_primer_semestre > PRIMER_LIMITE_SUELDO_NETO1 Then
                  ' For months in the first half, mes before 6 reports the computed provisions and
                  ' mes 6 or later reports the SAC actually booked.
                  If mes < 6 Then
                     RESULTADO_REMUNERACION_SAC_1RACUOTA = RESULTADO_REMUNERACION_SAC_1RACUOTA + remuneracion_provision_sac_con_descuento(n) + remuneracion_provision_sac_sin_descuento(n)
                  Else
                     RESULTADO_REMUNERACION_SAC_1RACUOTA = RESULTADO_REMUNERACION_SAC_1RACUOTA + remuneracion_sac_con_descuento(n) + remuneracion_sac_sin_descuento(n)
                  End If
               Else
                  If mes < 6 Then
                     RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO = RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO + remuneracion_provision_sac_con_descuento(n) + remuneracion_provision_sac_sin_descuento(n)
                  Else
                     RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO = RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO + remuneracion_sac_con_descuento(n) + remuneracion_sac_sin_descuento(n)
                  End If
               End If
            Else
               ' Second-half months are checked against the second-half average, and mes 12
               ' switches to booked SAC.
               If remuneracion_promedio_segundo_semestre > SEGUNDO_LIMITE_SUELDO_NETO1 Then
                  If mes < 12 Then
                     RESULTADO_REMUNERACION_SAC_2DACUOTA = RESULTADO_REMUNERACION_SAC_2DACUOTA + remuneracion_provision_sac_con_descuento(n) + remuneracion_provision_sac_sin_descuento(n)
                  Else
                     RESULTADO_REMUNERACION_SAC_2DACUOTA = RESULTADO_REMUNERACION_SAC_2DACUOTA + remuneracion_sac_con_descuento(n) + remuneracion_sac_sin_descuento(n)
                  End If
               Else
                  If mes < 12 Then
                     RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO = RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO + remuneracion_provision_sac_con_descuento(n) + remuneracion_provision_sac_sin_descuento(n)
                  Else
                     RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO = RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO + remuneracion_sac_con_descuento(n) + remuneracion_sac_sin_descuento(n)
                  End If
               End If
            End If
         Else
            ' Proyectada_Anual reports booked SAC, while the calculated base above used provisions
            ' for this kind.
            If n <= 6 Then
               If remuneracion_promedio_primer_semestre > PRIMER_LIMITE_SUELDO_NETO1 Then
                  RESULTADO_REMUNERACION_SAC_1RACUOTA = RESULTADO_REMUNERACION_SAC_1RACUOTA + remuneracion_sac_con_descuento(n) + remuneracion_sac_sin_descuento(n)
               Else
                  RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO = RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO + remuneracion_sac_con_descuento(n) + remuneracion_sac_sin_descuento(n)
               End If
            Else
               If remuneracion_promedio_segundo_semestre > SEGUNDO_LIMITE_SUELDO_NETO1 Then
                  RESULTADO_REMUNERACION_SAC_2DACUOTA = RESULTADO_REMUNERACION_SAC_2DACUOTA + remuneracion_sac_con_descuento(n) + remuneracion_sac_sin_descuento(n)
               Else
                  RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO = RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO + remuneracion_sac_con_descuento(n) + remuneracion_sac_sin_descuento(n)
               End If
            End If
         End If

         ' The reported pension, health and union deductions add the spread non-habitual shares to
         ' the regular amounts.
         RESULTADO_DEDUCCION_JUBILACION = RESULTADO_DEDUCCION_JUBILACION + ju(n) + ju_prorrateo_no_habitual(n)
         RESULTADO_DEDUCCION_OBRA_SOCIAL = RESULTADO_DEDUCCION_OBRA_SOCIAL + os(n) + os_prorrateo_no_habitual(n)
         RESULTADO_DEDUCCION_CUOTA_SINDICAL = RESULTADO_DEDUCCION_CUOTA_SINDICAL + gr(n) + gr_prorrateo_no_habitual(n)
         RESULTADO_DEDUCCION_OTROS_DESCUENTOS += otros_descuentos(n)

         ' Other employers' amounts are reported in their own fields, and the totals below add
         ' them to this employer's.
         RESULTADO_REMUNERACION_EMPLEADORES_BRUTA = RESULTADO_REMUNERACION_EMPLEADORES_BRUTA + remuneracion_con_descuento_empleadores(n) + remuneracion_sin_descuento_empleadores(n)
         RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL = RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL + remuneracion_con_descuento_prorrateo_no_habitual_empleadores(n) + remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(n)
         RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES += horas_extras_dias_habiles_empleadores(n)
         RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES += remuneracion_movilidad_viaticos_empleadores(n)
         RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES += remuneracion_material_didactico_empleadores(n)
         RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES += horas_extras_dias_no_habiles_empleadores(n)
         RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES += remuneracion_movilidad_viaticos_exento_empleadores(n)
         RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES += remuneracion_material_didactico_exento_empleadores(n)

         RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES = RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES + ju_empleadores(n) + ju_prorrateo_no_habitual_empleadores(n)
         RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES = RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES + os_empleadores(n) + os_prorrateo_no_habitual_empleadores(n)
         RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES = RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES + gr_empleadores(n) + gr_prorrateo_no_habitual_empleadores(n)
         RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES += otros_descuentos_empleadores(n)

         ' Capped items are reported here as declared totals, not the capped values used in the
         ' calculation.
         RESULTADO_DEDUCCION_GASTOS_SEPELIO += gastossepeliomes(n)
         RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS += gastosamortizacionrodados(n)
         RESULTADO_DEDUCCION_DONACIONES_FISCO += donacionesfisco(n)
         RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS += intereseshipotecariosmes(n)
         RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL += aportescapitalsocial(n)
         RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION += aportescajaprevision(n)
         RESULTADO_DEDUCCION_ALQUILER_VIVIENDA += gastosalquilervivienda(n)
         RESULTADO_DEDUCCION_PERSONAL_DOMESTICO += personaldomestico(n)
         RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR += gastosviaticos(n)
         RESULTADO_DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO += gastosindumentariatrabajo(n)

         RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES += cuotasmedicoasistenciales(n)

      Next

      ' Annual amounts are reported as declared, without the caps used in the calculation.
      RESULTADO_DEDUCCION_SEGURO_VIDA = seguro_vida_contratado_anual
      RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO = plan_retiro_privado_anual
      RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION = cuota_partes_fondos_inversion_anual

      ' minimo and especial are reported as read from the deduction table row.
      RESULTADO_DEDUCCION_GNI = deduccion_minimo
      RESULTADO_DEDUCCION_ESPECIAL = deduccion_especial
      ' The reported increments are cumulative: the earlier months read from the database plus
      ' this month's value.
      RESULTADO_DEDUCCION_ESPECIAL_UNO_LEY20628 = deduccion_especial_incrementada_uno_ley_20628_acumulada + incremento_deduccion_especial_uno_ley_20628
      RESULTADO_DEDUCCION_ESPECIAL_DOS_LEY20628 = deduccion_especial_incrementada_dos_ley_20628_acumulada + incremento_deduccion_especial_dos_ley_20628
      ' The family deductions are the span totals built in LeerDeduccionesPersonales, including
      ' recorded increments.
      RESULTADO_DEDUCCION_HIJOS = deduccion_hijos
      RESULTADO_DEDUCCION_CONYUGE = deduccion_conyuge
      RESULTADO_DEDUCCION_FAMILIARES = deduccion_familiar

      ' The taxable total adds ordinary, eventual, SAC, overtime and allowance amounts from both
      ' this employer and other employers.
      RESULTADO_TOTAL_REMUNERACION_GRAVADA = RESULTADO_REMUNERACION_BRUTA + RESULTADO_REMUNERACION_BRUTA_EVENTUAL + RESULTADO_REMUNERACION_SAC_1RACUOTA + RESULTADO_REMUNERACION_SAC_2DACUOTA + RESULTADO_REMUNERACION_HORAS_EXTRAS + RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS + RESULTADO_REMUNERACION_MATERIAL_DIDACTICO + RESULTADO_REMUNERACION_EMPLEADORES_BRUTA + RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL + RESULTADO_REMUNERACION_EMPLEADORES_SAC_1RACUOTA + RESULTADO_REMUNERACION_EMPLEADORES_SAC_2DACUOTA + RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES + RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES + RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES

      ' The exempt total gathers exempt overtime, travel and material plus the SAC amounts whose
      ' half-year average stayed under the limit.
      RESULTADO_TOTAL_REMUNERACION_EXENTA = RESULTADO_REMUNERACION_EXENTO + RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO + RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO + RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO + RESULTADO_REMUNERACION_EXENTO_EMPLEADORES + RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES + RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES + RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES + RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO + RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO

      ' The general deduction total adds the uncapped reported amounts, including the rent item.
      RESULTADO_TOTAL_DEDUCCION_GENERAL = RESULTADO_DEDUCCION_JUBILACION + RESULTADO_DEDUCCION_OBRA_SOCIAL + RESULTADO_DEDUCCION_CUOTA_SINDICAL + RESULTADO_DEDUCCION_OTROS_DESCUENTOS + RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES + RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES + RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES + RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES + RESULTADO_DEDUCCION_SEGURO_VIDA + RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO + RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION + RESULTADO_DEDUCCION_GASTOS_SEPELIO + RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS + RESULTADO_DEDUCCION_DONACIONES_FISCO + RESULTADO_DEDUCCION_HONORARIOS_MEDICOS + RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS + RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL + RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION + RESULTADO_DEDUCCION_ALQUILER_VIVIENDA + RESULTADO_DEDUCCION_PERSONAL_DOMESTICO + RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR + RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES

      ' The personal deduction total includes the cumulative increments uno and dos.
      RESULTADO_TOTAL_DEDUCCION_PERSONAL = RESULTADO_DEDUCCION_GNI + RESULTADO_DEDUCCION_ESPECIAL + RESULTADO_DEDUCCION_ESPECIAL_UNO_LEY20628 + RESULTADO_DEDUCCION_ESPECIAL_DOS_LEY20628 + RESULTADO_DEDUCCION_ESPECIFICA + RESULTADO_DEDUCCION_FAMILIARES + RESULTADO_DEDUCCION_CONYUGE + RESULTADO_DEDUCCION_HIJOS

      ' These two fields carry this month's increments only, and they are what the two increment
      ' helpers return.
      RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628 = incremento_deduccion_especial_uno_ley_20628
      RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628 = incremento_deduccion_especial_dos_ley_20628

      ' The function returns the month's withholding, capped when the kind is Mensual_Retencion.
      Return retencion_ganancias_del_mes

   End Function

   ''' <summary>
   ''' This runs a separate ClassGanancias instance for Mensual_Retencion with the flag off and
   ''' returns its RESULTADO_IMPUESTO_DETERMINADO. The withholding in rc is discarded, and this
   ''' instance's fields are left untouched.
   ''' </summary>
   Public Function Impuesto(legajo As Long, anio As Short, mes As Short, tipo_liquidacion As TiposLiquidacionGananciasENUM, oCONCEPTOS As Collection) As Decimal
      Dim oClassGanancias As New ClassGanancias
      Dim rc As Decimal = oClassGanancias.Calcular(legajo, anio, mes, TiposLiquidacionGananciasENUM.Mensual_Retencion, oCONCEPTOS, False)
      Dim impuesto_determinado As Decimal = oClassGanancias.RESULTADO_IMPUESTO_DETERMINADO
      oClassGanancias = Nothing
      Return impuesto_determinado
   End Function
   ''' <summary>
   ''' This uses a fresh instance so no earlier state carries over, with no item collection and the
   ''' flag set. Skipping general deductions and withholdings does not change the increments,
   ''' because base_ganancias and the band choice use neither.
   ''' </summary>
   Public Function IncrementoDeduccionEspecialUnoMensualLey20628(legajo As Long, anio As Short, mes As Short) As Decimal
      Dim oClassGanancias As New ClassGananciasHastaJulio2023
      Dim rc As Decimal = oClassGanancias.Calcular(legajo, anio, mes, TiposLiquidacionGananciasENUM.Mensual_Retencion, Nothing, True)
      IncrementoDeduccionEspecialUnoMensualLey20628 = oClassGanancias.RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628
      oClassGanancias = Nothing
   End Function
   ''' <summary>
   ''' This is the same run as the increment-uno helper but returns increment dos. Only one of the
   ''' two can be nonzero for a given call.
   ''' </summary>
   Public Function IncrementoDeduccionEspecialDosMensualLey20628(legajo As Long, anio As Short, mes As Short) As Decimal
      Dim oClassGanancias As New ClassGananciasHastaJulio2023
      Dim rc As Decimal = oClassGanancias.Calcular(legajo, anio, mes, TiposLiquidacionGananciasENUM.Mensual_Retencion, Nothing, True)
      IncrementoDeduccionEspecialDosMensualLey20628 = oClassGanancias.RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628
      oClassGanancias = Nothing
   End Function
   ''' <summary>
   ''' This shared method reads the hire date with its own connection. Calcular_ganancias calls it
   ''' up to twice per run.
   ''' </summary>
   Public Shared Function SELECT_INGRESO(Legajo As Long) As Date
      Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn.Open()
         Using LQ_LEGAJOS As New SqlClient.SqlCommand("SELECT INGRESO FROM LEGAJOS WHERE LEGAJO = " & Legajo, cn)
            SELECT_INGRESO = LQ_LEGAJOS.ExecuteScalar()
         End Using
      End Using
   End Function
   ''' <summary>
   ''' This shared method reads the exit date for the employee from the LEGAJOS row of that legajo.
   ''' </summary>
   Public Shared Function SELECT_EGRESO(Legajo As Long) As Date
      Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn.Open()
         Using LQ_LEGAJOS As New SqlClient.SqlCommand("SELECT EGRESO FROM LEGAJOS WHERE LEGAJO = " & Legajo, cn)
            Dim drt As SqlClient.SqlDataReader = LQ_LEGAJOS.ExecuteReader
            ' Read is not checked, so an unknown legajo makes the column read below throw.
            drt.Read()
            ' A NULL exit date becomes Nothing, which is Date.MinValue for a Date.
            If IsDBNull(drt("egreso")) = False Then SELECT_EGRESO = drt("egreso") Else SELECT_EGRESO = Nothing
         End Using
      End Using
   End Function

End Class
