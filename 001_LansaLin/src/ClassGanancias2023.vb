' Computes, for one legajo, year and month, the year-to-date taxable pay, general and personal
' deductions, bracket tax and the amount to withhold in that month. Calcular stores its arguments
' in fields, clears the monthly arrays, and runs a fixed chain of readers that fill those arrays
' and scalar fields from the passed concept list and from SQL Server tables. Calcular_ganancias
' then folds months 1 to mes together, looks up the bracket, returns the month's withholding and
' fills the public RESULTADO_ fields. Every step communicates only through instance fields, so the
' readers must run before Calcular_ganancias and each later step reads what earlier ones left. The
' public helper functions each build a fresh instance, run Calcular and hand back one result, and
' two shared functions read the INGRESO and EGRESO dates.
Imports BrimeLin
Imports Melrilia_Tipos_SM.mTipos

Public Class ClassGanancias2023
   ''' <summary>
   ''' anio, mes and legajo are set only by Calcular and read by every query. mes is the last month
   ''' folded in and is also a divisor for the per-month shares and semester averages, so the code
   ''' needs it between 1 and 12. A zero would divide by zero in LeerDeduccionesPersonales.
   ''' </summary>
   Dim anio As Short
   Dim mes As Short
   Dim legajo As Long
   ''' <summary>
   ''' tipo_liquidacion decides three things downstream: which deduction table month
   ''' LeerDeduccionesPersonales reads, whether SAC provisions or paid SAC enter the taxable total,
   ''' and whether the withholding is capped by porcentaje_maximo_retenible.
   ''' </summary>
   Dim tipo_liquidacion As Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM
   ''' <summary>
   ''' Keeps the collection passed to Calcular. LeerDatosRecibos only tests it for Nothing to decide
   ''' whether in-memory concepts are added. The increment helpers pass Nothing, so for them only
   ''' stored receipts count.
   ''' </summary>
   Dim _CONCEPTOS As Microsoft.VisualBasic.Collection

   ''' <summary>
   ''' Every monthly array is declared with upper bound 12, giving slots 0 to 12. The code indexes
   ''' months 1 to 12 directly and never uses slot 0, so month numbers need no offset.
   ''' </summary>
   Dim remuneracion_con_descuento(12) As Decimal
   Dim remuneracion_sin_descuento_computable_sac_si(12) As Decimal
   Dim remuneracion_sin_descuento_computable_sac_no(12) As Decimal

   ''' <summary>
   ''' Overtime is kept in two arrays because the sums treat them differently. Working-day overtime
   ''' enters the monthly pay, the averages and taxable pay at full value, and is also totalled
   ''' separately to choose the bracket. The non-working-day array is added divided by 2 wherever it
   ''' feeds those figures. Example: 40,000 of weekend overtime adds 20,000.
   ''' </summary>
   Dim horas_extras_dias_habiles(12) As Decimal
   Dim horas_extras_dias_no_habiles(12) As Decimal
   Dim remuneracion_movilidad_viaticos(12) As Decimal
   Dim remuneracion_material_didactico(12) As Decimal
   Dim remuneracion_material_didactico_exento(12) As Decimal
   Dim remuneracion_movilidad_viaticos_exento(12) As Decimal
   Dim remuneracion_provision_sac_con_descuento(12) As Decimal
   Dim remuneracion_provision_sac_sin_descuento(12) As Decimal
   Dim remuneracion_sac_con_descuento(12) As Decimal
   Dim remuneracion_sac_sin_descuento(12) As Decimal
   ''' <summary>
   ''' Non-habitual amounts are stored in the month they were paid.
   ''' CalcularProrrateosConceptosNoHabituales spreads them into the _prorrateo_ arrays, and only
   ''' those prorated arrays enter taxable pay, so a one-off payment is taxed a share at a time.
   ''' </summary>
   Dim remuneracion_con_descuento_no_habitual(12) As Decimal
   Dim remuneracion_sin_descuento_no_habitual(12) As Decimal
   Dim remuneracion_con_descuento_prorrateo_no_habitual(12) As Decimal
   Dim remuneracion_sin_descuento_prorrateo_no_habitual(12) As Decimal

   ''' <summary>
   ''' Filled by LeerOtrosEmpleadoresF572 from other employers' declarations. These arrays are added
   ''' next to the employee's own amounts in every average and cumulative sum, so pay from other
   ''' jobs moves the averages compared with the SAC limits, the reference pay and the taxable
   ''' total.
   ''' </summary>
   Dim remuneracion_con_descuento_empleadores(12) As Decimal
   Dim remuneracion_sin_descuento_empleadores(12) As Decimal
   Dim horas_extras_dias_habiles_empleadores(12) As Decimal
   Dim horas_extras_dias_no_habiles_empleadores(12) As Decimal
   Dim remuneracion_movilidad_viaticos_empleadores(12) As Decimal
   Dim remuneracion_material_didactico_empleadores(12) As Decimal
   Dim remuneracion_movilidad_viaticos_exento_empleadores(12) As Decimal
   Dim remuneracion_material_didactico_exento_empleadores(12) As Decimal
   Dim remuneracion_sac_empleadores(12) As Decimal
   Dim remuneracion_con_descuento_no_habitual_empleadores(12) As Decimal
   Dim remuneracion_sin_descuento_no_habitual_empleadores(12) As Decimal
   Dim remuneracion_con_descuento_prorrateo_no_habitual_empleadores(12) As Decimal
   Dim remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(12) As Decimal

   ''' <summary>
   ''' ju, os and gr collect per-month amounts of the concept types jubilacion, obra_social and
   ''' gremio. Rows flagged for prorating go to the _no_habitual arrays instead and reach the totals
   ''' only through their prorated share. The sum of ju, os and gr for a month also sets the
   ''' reduction percentage of that month's SAC provision.
   ''' </summary>
   Dim ju(12) As Decimal
   Dim os(12) As Decimal
   Dim gr(12) As Decimal
   Dim otros_descuentos(12) As Decimal
   Dim ju_no_habitual(12) As Decimal
   Dim os_no_habitual(12) As Decimal
   Dim gr_no_habitual(12) As Decimal
   Dim ju_prorrateo_no_habitual(12) As Decimal
   Dim os_prorrateo_no_habitual(12) As Decimal
   Dim gr_prorrateo_no_habitual(12) As Decimal

   Dim ju_empleadores(12) As Decimal
   Dim os_empleadores(12) As Decimal
   Dim gr_empleadores(12) As Decimal
   Dim otros_descuentos_empleadores(12) As Decimal
   Dim ju_no_habitual_empleadores(12) As Decimal
   Dim os_no_habitual_empleadores(12) As Decimal
   Dim gr_no_habitual_empleadores(12) As Decimal
   Dim ju_prorrateo_no_habitual_empleadores(12) As Decimal
   Dim os_prorrateo_no_habitual_empleadores(12) As Decimal
   Dim gr_prorrateo_no_habitual_empleadores(12) As Decimal

   ''' <summary>
   ''' Filled by LeerDeduccionesGenerales with one SUM per concept name and month, then summed for
   ''' months 1 to mes in Calcular_ganancias. When the flag passed to Calcular is True they are
   ''' never filled and keep the zeros written by the clearing loop.
   ''' </summary>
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
   '---
   Const PRIMER_LIMITE_SUELDO_NETO1 As Decimal = 404062
   ''' <summary>
   ''' Each band's NETO1 and NETO2 split remuneracion_bruta_referencia into three tiers for
   ''' the special increment. The fourth pair is equal, so its middle tier is empty.
   ''' </summary>
   Const PRIMER_LIMITE_SUELDO_NETO2 As Decimal = 466017
   ''' <summary>
   ''' Bands are chosen by mes in Calcular_ganancias: PRIMER for months 1 to 4, SEGUNDO for 5 and 6,
   ''' TERCER for 8 and 9, and CUARTO for every other month, that is 7, 10, 11 and 12.
   ''' </summary>
   Const SEGUNDO_LIMITE_SUELDO_NETO1 As Decimal = 506230
   Const SEGUNDO_LIMITE_SUELDO_NETO2 As Decimal = 583851
   Const TERCER_LIMITE_SUELDO_NETO1 As Decimal = 700875
   Const TERCER_LIMITE_SUELDO_NETO2 As Decimal = 808341
   Const CUARTO_LIMITE_SUELDO_NETO1 As Decimal = 1980000
   Const CUARTO_LIMITE_SUELDO_NETO2 As Decimal = 1980000

   ''' <summary>
   ''' LIMITE_1ERSAC_NETO is compared with the first-semester average pay, and LIMITE_2DOSAC_NETO
   ''' with the second-semester average. At or below its limit, SAC for that half is left out of
   ''' taxable pay and reported in an _EXENTO SAC field. Above it, SAC is added to taxable pay.
   ''' Example: a first-semester average of 900,000 exceeds 880,000, so SAC for months 1 to 6 is
   ''' taxed.
   ''' </summary>
   Const LIMITE_1ERSAC_NETO As Decimal = 880000
   Const LIMITE_2DOSAC_NETO As Decimal = 1980000


   ''' <summary>
   ''' Sums concepts of type incremento_deduccion_especial per month from both receipt sources. It
   ''' is cleared with the other arrays on each Calcular call.
   ''' </summary>
   Dim incrementoDeduccionEspecial(12) As Decimal

   ''' <summary>
   ''' Unlike the per-month arrays, these four totals are read with one query each, using PERIODO up
   ''' to anio/mes, so they already cover the year to date. A fresh instance starts them at zero,
   ''' which is what remains when the flag in Calcular skips LeerDeduccionesGenerales.
   ''' </summary>
   Dim gastos_medicos_anual As Decimal
   Dim seguro_vida_contratado_anual As Decimal = 0
   Dim cuota_partes_fondos_inversion_anual As Decimal = 0
   Dim plan_retiro_privado_anual As Decimal = 0
   ''' <summary>
   ''' Caps read from GANANCIAS_TOPES_DEDUCCIONES for period anio/mes. Calcular_ganancias applies
   ''' each as an upper bound to the matching year-to-date total and keeps the smaller of the two.
   ''' </summary>
   Dim tope_monto_seguro_vida As Decimal
   Dim tope_monto_gastos_sepelio As Decimal
   Dim tope_monto_itereses_hipotecarios As Decimal
   Dim tope_monto_personal_domestico As Decimal
   ''' <summary>
   ''' Month whose GANANCIAS_DEDUCCIONES row supplies deduccion_minimo and deduccion_especial. It is
   ''' 12 on a final liquidation and mes otherwise, so a final run reads the month 12 row even when
   ''' mes is earlier.
   ''' </summary>
   Dim mes_deducciones As Integer
   Dim deduccion_minimo As Decimal
   Dim deduccion_especial As Decimal
   ''' <summary>
   ''' deduccion_hijos, deduccion_conyuge and deduccion_familiar are sums over all qualifying family
   ''' rows and are reset at the start of LeerDeduccionesPersonales. deduccion_minimo and
   ''' deduccion_especial are only overwritten when their table row exists.
   ''' </summary>
   Dim deduccion_hijos As Decimal
   Dim deduccion_conyuge As Decimal
   Dim deduccion_familiar As Decimal

   ''' <summary>
   ''' Per-month shares of the personal deductions, used only to estimate the current month's
   ''' remaining pay for the first increment tier. minimo and especial are divided by mes, and
   ''' hijos, conyuge and familiar by the month span of a family row. Example: a deduccion_minimo of
   ''' 1,200,000 with mes 4 gives 300,000.
   ''' </summary>
   Dim deduccion_minimo_prorrateo_mensual As Decimal
   Dim deduccion_especial_prorrateo_mensual As Decimal
   Dim deduccion_hijos_prorrateo_mensual As Decimal
   Dim deduccion_conyuge_prorrateo_mensual As Decimal
   Dim deduccion_familiar_prorrateo_mensuala As Decimal

   ''' <summary>
   ''' Withholdings already made this year: own receipts of concept type 90 up to mes, and other
   ''' employers' RETENCION_GA up to anio/mes. Both are subtracted from impuesto_determinado to
   ''' leave what remains to withhold.
   ''' </summary>
   Dim retenciones_ganancias_del_ejercicio As Decimal
   Dim retenciones_ganancias_del_ejercicio_empleadores As Decimal
   ''' <summary>
   ''' Sum of receipt amounts of the concept type bound in LeerRentecionesGanancias, taken from year
   ''' anio + 1 with no month filter. It is subtracted like a withholding and included in
   ''' RESULTADO_IMPUESTO_RETENIDO.
   ''' </summary>
   Dim ajuste_ganancias_siguiente_ejercicio As Decimal
   ''' <summary>
   ''' Increments already granted in earlier months of anio, taken from the stored results of each
   ''' month's highest ORDEN. They are added to total_deduccion_personal, so earlier increments keep
   ''' reducing the cumulative net.
   ''' </summary>
   Dim deduccion_especial_incrementada_uno_ley_20628_acumulada As Decimal
   Dim deduccion_especial_incrementada_dos_ley_20628_acumulada As Decimal

   '----------------------------------------------------------------------------------------
   Dim porcentaje_maximo_retenible As Decimal
   ''' <summary>
   ''' Year-to-date working-day overtime, own plus other employers. Calcular_ganancias sets it just
   ''' before EstablecerTramoTablaDeEscala, which subtracts it from the net to choose the bracket
   ''' that prices the tax.
   ''' </summary>
   Dim horas_extras_dias_habiles_acumuladas As Decimal
   ''' <summary>
   ''' Cumulative net taxable amount after all deductions and increments. Calcular_ganancias writes
   ''' it and EstablecerTramoTablaDeEscala reads it, so the bracket lookup must follow its
   ''' assignment. It can be negative; the tax is then 0 and the reported net is clamped to 0.
   ''' </summary>
   Dim remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 As Decimal
   ''' <summary>
   ''' Rate of the bracket that holds the full net, kept for RESULTADO_IMPUESTO_ALICUOTA_90. The
   ''' _sin_con_ rate, the amount and the threshold below come from the bracket of the net minus
   ''' overtime, and those are the values that price the tax.
   ''' </summary>
   Dim porcentaje_escala90_con_horas_extras As Decimal
   Dim porcentaje_escala90_sin_con_horas_extras As Decimal
   Dim monto_escala90 As Decimal
   Dim excedente_escala90 As Decimal
   Dim impuesto_determinado As Decimal
   ''' <summary>
   ''' Tax minus withholdings before any cap. It may be negative, and it is reported as
   ''' RESULTADO_IMPUESTO_SALDO whether or not the monthly cap lowered retencion_ganancias_del_mes.
   ''' </summary>
   Dim retencion_antes_del_tope_porcentaje_maximo As Decimal
   Dim retencion_ganancias_del_mes As Decimal

   '---------------------------------------------------------------------------------------
   Private Sub LeerDatosRecibos()
      ' Adds concepts into the monthly arrays from two sources, in order. First come the in-memory
      ' concepts of the current run, into slot mes only, when MES_ACTIVADO is not after mes and a
      ' collection was passed. Then come the stored receipt concepts for months 1 to mes. Both add
      ' onto the same slots, which the clearing loop in Calcular zeroed.
      If MES_ACTIVADO <= mes Then
         If _CONCEPTOS Is Nothing = False Then
            ' Walks M_CONCEPTOS.ColeccionConceptosLiquidacion; the _CONCEPTOS test above only
            ' decides whether this loop runs. Each concept is routed by tipo_ganancias to an
            ' array, then by its tipo to add or subtract.
            For Each n As ClassConceptoLiquidacion In M_CONCEPTOS.ColeccionConceptosLiquidacion
               ' For remuneracion_bruta, haber and haber_descuento add to
               ' remuneracion_con_descuento and descuento subtracts. predeterminado goes to the
               ' SAC-computable or the non-computable array according to computa_SAC. Example: a
               ' haber of 100,000 and a descuento of 5,000 leave 95,000 in slot mes.
               Select Case n.tipo_ganancias
                  Case TiposConceptoGananciaENUM.remuneracion_bruta            ' 10
                     Select Case n.tipo
                        Case TiposConceptoENUM.codigo_haber
                           remuneracion_con_descuento(mes) = remuneracion_con_descuento(mes) + n.ValorMonto
                        Case TiposConceptoENUM.codigo_descuento
                           remuneracion_con_descuento(mes) = remuneracion_con_descuento(mes) - n.ValorMonto
                        Case TiposConceptoENUM.codigo_haber_descuento
                           remuneracion_con_descuento(mes) = remuneracion_con_descuento(mes) + n.ValorMonto
                        Case TiposConceptoENUM.codigo_predeterminado
                           If Not n.ValorMonto = 0 Then
                              ' computa_SAC matters later: only the _sac_si array feeds the
                              ' sin-descuento SAC provision, while both arrays count as monthly
                              ' pay.
                              If n.computa_SAC = True Then
                                 remuneracion_sin_descuento_computable_sac_si(mes) = remuneracion_sin_descuento_computable_sac_si(mes) + n.ValorMonto
                              Else
                                 remuneracion_sin_descuento_computable_sac_no(mes) = remuneracion_sin_descuento_computable_sac_no(mes) + n.ValorMonto
                              End If
                           End If
                     End Select
                  Case TiposConceptoGananciaENUM.remuneracion_no_habitual          '  11
                     Select Case n.tipo
                        Case TiposConceptoENUM.codigo_haber
                           ' Non-habitual pay follows the same tipo rules, and predeterminado
                           ' amounts go to the sin_descuento array. Both arrays are taxed only
                           ' through their prorated shares.
                           remuneracion_con_descuento_no_habitual(mes) = remuneracion_con_descuento_no_habitual(mes) + n.ValorMonto
                        Case TiposConceptoENUM.codigo_descuento
                           remuneracion_con_descuento_no_habitual(mes) = remuneracion_con_descuento_no_habitual(mes) - n.ValorMonto
                        Case TiposConceptoENUM.codigo_haber_descuento
                           remuneracion_con_descuento_no_habitual(mes) = remuneracion_con_descuento_no_habitual(mes) + n.ValorMonto
                        Case TiposConceptoENUM.codigo_predeterminado
                           remuneracion_sin_descuento_no_habitual(mes) = remuneracion_sin_descuento_no_habitual(mes) + n.ValorMonto
                     End Select
                  ' Single-array types use a simpler rule: anything that is not a descuento adds,
                  ' and a descuento subtracts. So haber, haber_descuento and predeterminado all
                  ' count positive.
                  Case TiposConceptoGananciaENUM.horas_extras_dias_habiles           ' 15
                     If n.tipo <> TiposConceptoENUM.codigo_descuento Then
                        horas_extras_dias_habiles(mes) = horas_extras_dias_habiles(mes) + n.ValorMonto
                     Else
                        horas_extras_dias_habiles(mes) = horas_extras_dias_habiles(mes) - n.ValorMonto
                     End If
                  Case TiposConceptoGananciaENUM.horas_extras_sabados_tarde_domingo_y_feriados   '21
                     If n.tipo <> TiposConceptoENUM.codigo_descuento Then
                        horas_extras_dias_no_habiles(mes) += n.ValorMonto
                     Else
                        horas_extras_dias_no_habiles(mes) -= n.ValorMonto
                     End If
                  Case TiposConceptoGananciaENUM.remuneracion_gravada_movilidad_viaticos              ' 16
                     If n.tipo <> TiposConceptoENUM.codigo_descuento Then
                        remuneracion_movilidad_viaticos(mes) = remuneracion_movilidad_viaticos(mes) + n.ValorMonto
                     Else
                        remuneracion_movilidad_viaticos(mes) = remuneracion_movilidad_viaticos(mes) - n.ValorMonto
                     End If
                  Case TiposConceptoGananciaENUM.remuneracion_exenta_movilidad_viaticos              ' 22
                     If n.tipo <> TiposConceptoENUM.codigo_descuento Then
                        remuneracion_movilidad_viaticos_exento(mes) = remuneracion_movilidad_viaticos_exento(mes) + n.ValorMonto
                     Else
                        remuneracion_movilidad_viaticos_exento(mes) = remuneracion_movilidad_viaticos_exento(mes) - n.ValorMonto
                     End If
                  Case TiposConceptoGananciaENUM.remuneracion_gravada_material_didactico   ' 17
                     If n.tipo <> TiposConceptoENUM.codigo_descuento Then
                        remuneracion_material_didactico(mes) = remuneracion_material_didactico(mes) + n.ValorMonto
                     Else
                        remuneracion_material_didactico(mes) = remuneracion_material_didactico(mes) - n.ValorMonto
                     End If
                  Case TiposConceptoGananciaENUM.remuneracion_exenta_material_didactico   ' 23
                     If n.tipo <> TiposConceptoENUM.codigo_descuento Then
                        remuneracion_material_didactico_exento(mes) = remuneracion_material_didactico_exento(mes) + n.ValorMonto
                     Else
                        remuneracion_material_didactico_exento(mes) = remuneracion_material_didactico_exento(mes) - n.ValorMonto
                     End If
                  ' Paid SAC goes to its own arrays and reaches taxable pay only through the SAC
                  ' selection in Calcular_ganancias.
                  Case TiposConceptoGananciaENUM.sac_con_descuento    ' 13
                     If n.tipo <> TiposConceptoENUM.codigo_descuento Then
                        remuneracion_sac_con_descuento(mes) = remuneracion_sac_con_descuento(mes) + n.ValorMonto
                     Else
                        remuneracion_sac_con_descuento(mes) = remuneracion_sac_con_descuento(mes) - n.ValorMonto
                     End If
                  Case TiposConceptoGananciaENUM.sac_sin_descuento   ' 14
                     If n.tipo <> TiposConceptoENUM.codigo_descuento Then
                        remuneracion_sac_sin_descuento(mes) = remuneracion_sac_sin_descuento(mes) + n.ValorMonto
                     Else
                        remuneracion_sac_sin_descuento(mes) = remuneracion_sac_sin_descuento(mes) - n.ValorMonto
                     End If

                  ' Concepts flagged prorratear_ganancias go to the _no_habitual array instead.
                  ' CalcularProrrateosConceptosNoHabituales then spreads them from their month
                  ' through month 12.
                  Case TiposConceptoGananciaENUM.jubilacion           ' 30
                     If Not n.prorratear_ganancias Then
                        ju(mes) = ju(mes) + n.ValorMonto
                     Else
                        ju_no_habitual(mes) = ju_no_habitual(mes) + n.ValorMonto
                     End If
                  Case TiposConceptoGananciaENUM.obra_social               ' 31
                     If Not n.prorratear_ganancias Then
                        os(mes) = os(mes) + n.ValorMonto
                     Else
                        os_no_habitual(mes) = os_no_habitual(mes) + n.ValorMonto
                     End If
                  Case TiposConceptoGananciaENUM.gremio                     ' 32
                     If Not n.prorratear_ganancias Then
                        gr(mes) = gr(mes) + n.ValorMonto
                     Else
                        gr_no_habitual(mes) = gr_no_habitual(mes) + n.ValorMonto
                     End If
                  ' otros_descuentos adds the amount whatever the concept's tipo, so a concept
                  ' here is never subtracted.
                  Case TiposConceptoGananciaENUM.otros_descuentos         ' 34
                     otros_descuentos(mes) = otros_descuentos(mes) + n.ValorMonto
                  ' Case labels with no body match their concepts and discard them. Withheld
                  ' amounts are summed separately by LeerRentecionesGanancias.
                  Case TiposConceptoGananciaENUM.retenciones_ganancias       ' 90
                  Case TiposConceptoGananciaENUM.incremento_deduccion_especial     '101
                     incrementoDeduccionEspecial(mes) += n.ValorMonto
                  ' These types are recognised but contribute nothing to any array.
                  Case TiposConceptoGananciaENUM.transporte_larga_distancia            ' 12
                  Case TiposConceptoGananciaENUM.fallo_caja                           ' 18
                  Case TiposConceptoGananciaENUM.bono_productividad                        ' 19
                  Case TiposConceptoGananciaENUM.sac_utilidades                                ' 20
                  Case TiposConceptoGananciaENUM.desarraigo                                  ' 24
                  Case TiposConceptoGananciaENUM.empleados_zona_frontera_patagonica           '25
                  Case TiposConceptoGananciaENUM.prefectosBomberosAvanzarPromocion           ' 26
                  Case TiposConceptoGananciaENUM.enfermedades_pre_existentes                 ' 27
                  Case TiposConceptoGananciaENUM.hijo_adoptivo                               ' 28
                  Case TiposConceptoGananciaENUM.sueldo_anual_complementario_dos_cuotas      ' 29
                  Case TiposConceptoGananciaENUM.compensacion_por_rescision                 ' 33

               End Select
            Next
         End If
      End If

      ' Second source: one connection, and for each month 1 to mes a query that joins receipt
      ' concepts with CONCEPTOS for legajo, anio and that month. Month mes is included, so its
      ' slot receives stored receipts on top of any in-memory concepts added above.
      Using cn1 = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn1.Open()
         For iMes = 1 To mes
            Dim consulta = "SELECT " _
                          & "LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " _
                          & "LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " _
                          & "LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO, " _
                          & "CONCEPTOS.SAC, " _
                          & "CONCEPTOS.TIPO_GANANCIAS, " _
                          & "CONCEPTOS.PRORRATEAR_GANANCIAS " _
                          & "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " _
                          & "INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " _
                          & "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO AND " _
                          & "LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND " _
                          & "LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES"

            Using cmd1 = New SqlClient.SqlCommand(consulta, cn1)
               cmd1.Parameters.AddWithValue("@LEGAJO", legajo)
               cmd1.Parameters.AddWithValue("@ANIO", anio)
               cmd1.Parameters.AddWithValue("@MES", iMes)
               Dim dr1 As SqlClient.SqlDataReader = cmd1.ExecuteReader
               Do While dr1.Read
                  ' Same routing as the in-memory loop, with three differences: predeterminado
                  ' amounts are added even when zero, the prorating flag comes from the
                  ' PRORRATEAR_GANANCIAS column, and the viaticos and material cases react only to
                  ' haber and descuento. CDec, CByte and CBool throw on a NULL column value.
                  Select Case CShort(dr1("tipo_ganancias"))
                     Case TiposConceptoGananciaENUM.remuneracion_bruta
                        Select Case CByte(dr1("TIPO"))
                           Case TiposConceptoENUM.codigo_haber
                              remuneracion_con_descuento(iMes) = remuneracion_con_descuento(iMes) + CDec(dr1("MONTO"))
                           Case TiposConceptoENUM.codigo_descuento
                              remuneracion_con_descuento(iMes) = remuneracion_con_descuento(iMes) - CDec(dr1("MONTO"))
                           Case TiposConceptoENUM.codigo_haber_descuento
                              remuneracion_con_descuento(iMes) = remuneracion_con_descuento(iMes) + CDec(dr1("MONTO"))
                           Case TiposConceptoENUM.codigo_predeterminado
                              If CBool(dr1("SAC")) = True Then
                                 remuneracion_sin_descuento_computable_sac_si(iMes) = remuneracion_sin_descuento_computable_sac_si(iMes) + CDec(dr1("MONTO"))
                              Else
                                 remuneracion_sin_descuento_computable_sac_no(iMes) = remuneracion_sin_descuento_computable_sac_no(iMes) + CDec(dr1("MONTO"))
                              End If
                        End Select
                     ' Here codigo_haber adds and codigo_descuento subtracts. haber_descuento and
                     ' predeterminado rows leave the array unchanged, unlike the in-memory loop,
                     ' where every non-descuento concept adds.
                     Case TiposConceptoGananciaENUM.remuneracion_gravada_movilidad_viaticos
                        Select Case CByte(dr1("TIPO"))
                           Case TiposConceptoENUM.codigo_haber
                              remuneracion_movilidad_viaticos(iMes) = remuneracion_movilidad_viaticos(iMes) + CDec(dr1("MONTO"))
                           Case TiposConceptoENUM.codigo_descuento
                              remuneracion_movilidad_viaticos(iMes) = remuneracion_movilidad_viaticos(iMes) - CDec(dr1("MONTO"))
                        End Select
                     Case TiposConceptoGananciaENUM.remuneracion_exenta_movilidad_viaticos
                        Select Case CByte(dr1("TIPO"))
                           Case TiposConceptoENUM.codigo_haber
                              remuneracion_movilidad_viaticos_exento(iMes) = remuneracion_movilidad_viaticos_exento(iMes) + CDec(dr1("MONTO"))
                           Case TiposConceptoENUM.codigo_descuento
                              remuneracion_movilidad_viaticos_exento(iMes) = remuneracion_movilidad_viaticos_exento(iMes) - CDec(dr1("MONTO"))
                        End Select
                     Case TiposConceptoGananciaENUM.remuneracion_gravada_material_didactico
                        Select Case CByte(dr1("TIPO"))
                           Case TiposConceptoENUM.codigo_haber
                              remuneracion_material_didactico(iMes) = remuneracion_material_didactico(iMes) + CDec(dr1("MONTO"))
                           Case TiposConceptoENUM.codigo_descuento
                              remuneracion_material_didactico(iMes) = remuneracion_material_didactico(iMes) - CDec(dr1("MONTO"))
                        End Select
                     Case TiposConceptoGananciaENUM.remuneracion_exenta_material_didactico
                        Select Case CByte(dr1("TIPO"))
                           Case TiposConceptoENUM.codigo_haber
                              remuneracion_material_didactico_exento(iMes) = remuneracion_material_didactico_exento(iMes) + CDec(dr1("MONTO"))
                           Case TiposConceptoENUM.codigo_descuento
                              remuneracion_material_didactico_exento(iMes) = remuneracion_material_didactico_exento(iMes) - CDec(dr1("MONTO"))
                        End Select
                     Case TiposConceptoGananciaENUM.horas_extras_dias_habiles
                        If CByte(dr1("TIPO")) <> TiposConceptoENUM.codigo_descuento Then
                           horas_extras_dias_habiles(iMes) = horas_extras_dias_habiles(iMes) + CDec(dr1("MONTO"))
                        Else
                           horas_extras_dias_habiles(iMes) = horas_extras_dias_habiles(iMes) - CDec(dr1("MONTO"))
                        End If
                     Case TiposConceptoGananciaENUM.horas_extras_sabados_tarde_domingo_y_feriados  ' 21
                        If CByte(dr1("TIPO")) <> TiposConceptoENUM.codigo_descuento Then
                           horas_extras_dias_no_habiles(iMes) = horas_extras_dias_no_habiles(iMes) + CDec(dr1("MONTO"))
                        Else
                           horas_extras_dias_no_habiles(iMes) = horas_extras_dias_no_habiles(iMes) - CDec(dr1("MONTO"))
                        End If
                     Case TiposConceptoGananciaENUM.remuneracion_no_habitual              ' 11
                        Select Case CByte(dr1("TIPO"))
                           Case TiposConceptoENUM.codigo_haber
                              remuneracion_con_descuento_no_habitual(iMes) = remuneracion_con_descuento_no_habitual(iMes) + CDec(dr1("MONTO"))
                           Case TiposConceptoENUM.codigo_descuento
                              remuneracion_con_descuento_no_habitual(iMes) = remuneracion_con_descuento_no_habitual(iMes) - CDec(dr1("MONTO"))
                           Case TiposConceptoENUM.codigo_haber_descuento
                              remuneracion_con_descuento_no_habitual(iMes) = remuneracion_con_descuento_no_habitual(iMes) + CDec(dr1("MONTO"))
                           Case TiposConceptoENUM.codigo_predeterminado
                              remuneracion_sin_descuento_no_habitual(iMes) = remuneracion_sin_descuento_no_habitual(iMes) + CDec(dr1("MONTO"))
                        End Select
                     Case TiposConceptoGananciaENUM.sac_con_descuento
                        If CByte(dr1("TIPO")) <> TiposConceptoENUM.codigo_descuento Then
                           remuneracion_sac_con_descuento(iMes) = remuneracion_sac_con_descuento(iMes) + CDec(dr1("MONTO"))
                        Else
                           remuneracion_sac_con_descuento(iMes) = remuneracion_sac_con_descuento(iMes) - CDec(dr1("MONTO"))
                        End If
                     Case TiposConceptoGananciaENUM.sac_sin_descuento
                        If CByte(dr1("TIPO")) <> TiposConceptoENUM.codigo_descuento Then
                           remuneracion_sac_sin_descuento(iMes) = remuneracion_sac_sin_descuento(iMes) + CDec(dr1("MONTO"))
                        Else
                           remuneracion_sac_sin_descuento(iMes) = remuneracion_sac_sin_descuento(iMes) - CDec(dr1("MONTO"))
                        End If
                     Case TiposConceptoGananciaENUM.jubilacion
                        ' PRORRATEAR_GANANCIAS chooses between ju and ju_no_habitual, and the same
                        ' split applies to os and gr below.
                        If CBool(dr1("PRORRATEAR_GANANCIAS")) = False Then
                           ju(iMes) = ju(iMes) + CDec(dr1("MONTO"))
                        Else
                           ju_no_habitual(iMes) = ju_no_habitual(iMes) + CDec(dr1("MONTO"))
                        End If
                     Case TiposConceptoGananciaENUM.obra_social
                        If CBool(dr1("PRORRATEAR_GANANCIAS")) = False Then
                           os(iMes) = os(iMes) + CDec(dr1("MONTO"))
                        Else
                           os_no_habitual(iMes) = os_no_habitual(iMes) + CDec(dr1("MONTO"))
                        End If
                     Case TiposConceptoGananciaENUM.gremio
                        If CBool(dr1("PRORRATEAR_GANANCIAS")) = False Then
                           gr(iMes) = gr(iMes) + CDec(dr1("MONTO"))
                        Else
                           gr_no_habitual(iMes) = gr_no_habitual(iMes) + CDec(dr1("MONTO"))
                        End If
                     Case TiposConceptoGananciaENUM.otros_descuentos
                        otros_descuentos(iMes) = otros_descuentos(iMes) + CDec(dr1("MONTO"))
                     ' The empty cases after this one match their types and ignore them.
                     Case TiposConceptoGananciaENUM.incremento_deduccion_especial  ' 101
                        incrementoDeduccionEspecial(iMes) += CDec(dr1("MONTO"))

                        ' nuevos conceptos incorporados en AFIP servicio 572

                     Case TiposConceptoGananciaENUM.transporte_larga_distancia                          ' 12
                     Case TiposConceptoGananciaENUM.fallo_caja                      ' 18
                     Case TiposConceptoGananciaENUM.bono_productividad                              ' 19
                     Case TiposConceptoGananciaENUM.sac_utilidades                          ' 20
                     Case TiposConceptoGananciaENUM.desarraigo                      ' 24
                     Case TiposConceptoGananciaENUM.empleados_zona_frontera_patagonica       ' 25
                     Case TiposConceptoGananciaENUM.prefectosBomberosAvanzarPromocion      ' 26
                     Case TiposConceptoGananciaENUM.enfermedades_pre_existentes              ' 27
                     Case TiposConceptoGananciaENUM.hijo_adoptivo            ' 28
                     Case TiposConceptoGananciaENUM.sueldo_anual_complementario_dos_cuotas      '    29
                     Case TiposConceptoGananciaENUM.compensacion_por_rescision             ' 33

                  End Select
               Loop
               ' The reader is closed before the next month's command runs on the same connection.
               ' A SqlConnection allows only one open data reader at a time unless multiple active
               ' result sets are enabled.
               dr1.Close()
            End Using
         Next
      End Using
   End Sub
   ''' <summary>
   ''' Copies other employers' declarations into the _empleadores arrays. For each month 1 to mes it
   ''' reads every matching LEGAJOS_F572_OTROS_EMPLEADORES row and adds its columns, so several rows
   ''' for one period sum together.
   ''' </summary>
   Private Sub LeerOtrosEmpleadoresF572()
      ' pasa de f572 a resultados de otros empleadores
      Using CN6 = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         CN6.Open()
         For iMes = 1 To mes
            ' PERIODO is the four-digit year, a slash and the two-digit month, so month 3 gives a
            ' value ending in /03. The padding keeps the <= string comparisons in other queries in
            ' month order.
            Dim periodo = Format(anio, "0000") & "/" & Format(iMes, "00")
            Using cmd6 = New SqlClient.SqlCommand("SELECT * FROM LEGAJOS_F572_OTROS_EMPLEADORES WHERE LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", CN6)
               cmd6.Parameters.AddWithValue("@LEGAJO", legajo)
               cmd6.Parameters.AddWithValue("@EJERCICIO", LTrim(anio.ToString))
               cmd6.Parameters.AddWithValue("@PERIODO", periodo)
               Dim DR1 As SqlClient.SqlDataReader = cmd6.ExecuteReader
               Do While DR1.Read
                  ' Columns ending in 1 feed the regular arrays and those ending in 2 feed the
                  ' non-habitual ones, which are prorated later. sac goes straight to
                  ' remuneracion_sac_empleadores.
                  remuneracion_con_descuento_empleadores(iMes) = remuneracion_con_descuento_empleadores(iMes) + CDec(DR1("bruto1"))
                  remuneracion_con_descuento_no_habitual_empleadores(iMes) = remuneracion_con_descuento_no_habitual_empleadores(iMes) + CDec(DR1("bruto2"))

                  remuneracion_sac_empleadores(iMes) = remuneracion_sac_empleadores(iMes) + CDec(DR1("sac"))
                  ju_empleadores(iMes) = ju_empleadores(iMes) + CDec(DR1("retencion_ju1"))
                  ju_no_habitual_empleadores(iMes) = ju_no_habitual_empleadores(iMes) + CDec(DR1("retencion_ju2"))
                  os_empleadores(iMes) = os_empleadores(iMes) + CDec(DR1("retencion_os1"))
                  os_no_habitual_empleadores(iMes) = os_no_habitual_empleadores(iMes) + CDec(DR1("retencion_os2"))
                  gr_empleadores(iMes) = gr_empleadores(iMes) + CDec(DR1("retencion_gr1"))
                  gr_no_habitual_empleadores(iMes) = gr_no_habitual_empleadores(iMes) + CDec(DR1("retencion_gr2"))
                  ' otras_retenciones accumulates into otros_descuentos_empleadores, which
                  ' descuentos_mes adds in full without prorating.
                  otros_descuentos_empleadores(iMes) = otros_descuentos_empleadores(iMes) + CDec(DR1("otras_retenciones"))
               Loop
               DR1.Close()
            End Using
         Next
      End Using

   End Sub

   ''' <summary>
   ''' Runs after both receipt readers because it reads the _no_habitual arrays they fill. It uses
   ''' += on the _prorrateo_ arrays, which gives the right shares only because Calcular zeroes them
   ''' first; a second run without clearing would double every share.
   ''' </summary>
   Private Sub CalcularProrrateosConceptosNoHabituales()

      For iMes = 1 To mes
         For mes_no_habitual = 1 To iMes
            ' Spreads a non-habitual amount paid in month mes_no_habitual evenly over months
            ' mes_no_habitual to 12, so factor is the number of months left including
            ' mes_no_habitual. Month iMes collects a share from
            ' every month up to and including itself. Example: 1,200 paid in March gives factor
            ' 10, so 120 lands in each month from March on, and a run for May counts 360 of it.
            Dim factor = 12 - mes_no_habitual + 1
            remuneracion_con_descuento_prorrateo_no_habitual(iMes) += (remuneracion_con_descuento_no_habitual(mes_no_habitual) / factor)
            remuneracion_sin_descuento_prorrateo_no_habitual(iMes) += (remuneracion_sin_descuento_no_habitual(mes_no_habitual) / factor)
            remuneracion_con_descuento_prorrateo_no_habitual_empleadores(iMes) += (remuneracion_con_descuento_no_habitual_empleadores(mes_no_habitual) / factor)
            remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(iMes) += (remuneracion_sin_descuento_no_habitual_empleadores(mes_no_habitual) / factor)

            ju_prorrateo_no_habitual(iMes) += (ju_no_habitual(mes_no_habitual) / factor)
            os_prorrateo_no_habitual(iMes) += (os_no_habitual(mes_no_habitual) / factor)
            gr_prorrateo_no_habitual(iMes) += (gr_no_habitual(mes_no_habitual) / factor)

            ju_prorrateo_no_habitual_empleadores(iMes) += (ju_no_habitual_empleadores(mes_no_habitual) / factor)
            os_prorrateo_no_habitual_empleadores(iMes) += (os_no_habitual_empleadores(mes_no_habitual) / factor)
            gr_prorrateo_no_habitual_empleadores(iMes) += (gr_no_habitual_empleadores(mes_no_habitual) / factor)
         Next
      Next

   End Sub

   ''' <summary>
   ''' Reads the declared general deductions. For each month, one scalar query per CONCEPTO name
   ''' assigns that month's slot, replacing rather than adding. ISNULL(SUM(MONTO), 0) turns a month
   ''' with no rows into 0 instead of NULL, so CDec never receives NULL. Four more concepts are then
   ''' read once as year-to-date totals.
   ''' </summary>
   Private Sub LeerDeduccionesGenerales()

      Using cn4 = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn4.Open()
         For iMes = 1 To mes
            Dim periodo = Format(anio, "0000") & "/" & Format(iMes, "00")
            Using cmd41 = New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'CUOTAS MEDICAS' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", cn4)
               cmd41.Parameters.AddWithValue("@LEGAJO", legajo)
               ' EJERCICIO is the year as text; ToString of a Short has no leading space, so LTrim
               ' leaves it unchanged.
               cmd41.Parameters.AddWithValue("@EJERCICIO", LTrim(anio.ToString))
               cmd41.Parameters.AddWithValue("@PERIODO", periodo)
               cuotasmedicoasistenciales(iMes) = CDec(cmd41.ExecuteScalar)
            End Using
            Using cmd42 = New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'DONACIONES' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", cn4)
               cmd42.Parameters.AddWithValue("@LEGAJO", legajo)
               cmd42.Parameters.AddWithValue("@EJERCICIO", LTrim(anio.ToString))
               cmd42.Parameters.AddWithValue("@PERIODO", periodo)
               donacionesfisco(iMes) = CDec(cmd42.ExecuteScalar)
            End Using
            Using cmd44 = New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'PERSONAL DOMESTICO' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", cn4)
               cmd44.Parameters.AddWithValue("@LEGAJO", legajo)
               cmd44.Parameters.AddWithValue("@EJERCICIO", LTrim(anio.ToString))
               cmd44.Parameters.AddWithValue("@PERIODO", periodo)
               personaldomestico(iMes) = CDec(cmd44.ExecuteScalar)
            End Using
            Using cmd45 = New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'INTERESES HIPOTECARIOS' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", cn4)
               cmd45.Parameters.AddWithValue("@LEGAJO", legajo)
               cmd45.Parameters.AddWithValue("@EJERCICIO", LTrim(anio.ToString))
               cmd45.Parameters.AddWithValue("@PERIODO", periodo)
               intereseshipotecariosmes(iMes) = CDec(cmd45.ExecuteScalar)
            End Using
            Using cmd46 = New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'SEPELIO' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", cn4)
               cmd46.Parameters.AddWithValue("@LEGAJO", legajo)
               cmd46.Parameters.AddWithValue("@EJERCICIO", LTrim(anio.ToString))
               cmd46.Parameters.AddWithValue("@PERIODO", periodo)
               gastossepeliomes(iMes) = CDec(cmd46.ExecuteScalar)
            End Using
            Using cmd47 = New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'AMORTIZACION RODADOS' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", cn4)
               cmd47.Parameters.AddWithValue("@LEGAJO", legajo)
               cmd47.Parameters.AddWithValue("@EJERCICIO", LTrim(anio.ToString))
               cmd47.Parameters.AddWithValue("@PERIODO", periodo)
               gastosamortizacionrodados(iMes) = CDec(cmd47.ExecuteScalar)
            End Using
            Using cmd48 = New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) " _
                                                     & " FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'APORTES CAPITAL SOCIAL' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", cn4)
               cmd48.Parameters.AddWithValue("@LEGAJO", legajo)
               cmd48.Parameters.AddWithValue("@EJERCICIO", LTrim(anio.ToString))
               cmd48.Parameters.AddWithValue("@PERIODO", periodo)
               aportescapitalsocial(iMes) = CDec(cmd48.ExecuteScalar)
            End Using
            Using cmd49 = New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'APORTES CAJA PREVISION' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", cn4)
               cmd49.Parameters.AddWithValue("@LEGAJO", legajo)
               cmd49.Parameters.AddWithValue("@EJERCICIO", LTrim(anio.ToString))
               cmd49.Parameters.AddWithValue("@PERIODO", periodo)
               aportescajaprevision(iMes) = CDec(cmd49.ExecuteScalar)
            End Using
            Using cmd51 = New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'ALQUILER VIVIENDA' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", cn4)
               cmd51.Parameters.AddWithValue("@LEGAJO", legajo)
               cmd51.Parameters.AddWithValue("@EJERCICIO", LTrim(anio.ToString))
               cmd51.Parameters.AddWithValue("@PERIODO", periodo)
               gastosalquilervivienda(iMes) = CDec(cmd51.ExecuteScalar)
            End Using
            Using cmd52 = New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'VIATICOS PAGADOS POR EMPLEADOR' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", cn4)
               cmd52.Parameters.AddWithValue("@LEGAJO", legajo)
               cmd52.Parameters.AddWithValue("@EJERCICIO", LTrim(anio.ToString))
               cmd52.Parameters.AddWithValue("@PERIODO", periodo)
               gastosviaticos(iMes) = CDec(cmd52.ExecuteScalar)
            End Using
            Using cmd53 = New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) " _
                                                     & " FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'INDUMENTARIA TRABAJO' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO = @PERIODO", cn4)
               cmd53.Parameters.AddWithValue("@LEGAJO", legajo)
               cmd53.Parameters.AddWithValue("@EJERCICIO", LTrim(anio.ToString))
               cmd53.Parameters.AddWithValue("@PERIODO", periodo)
               gastosindumentariatrabajo(iMes) = CDec(cmd53.ExecuteScalar)
            End Using
         Next
         ' Year-to-date queries: PERIODO <= anio/mes relies on the zero-padded format, so month 9,
         ' written /09, sorts before /10. Without padding, /9 would sort after /10 and the range
         ' would include the wrong months.
         Using cmd40 = New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'GASTOS MEDICOS' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO <= @PERIODO", cn4)
            cmd40.Parameters.AddWithValue("@LEGAJO", legajo)
            ' Str puts a space before a positive number, and LTrim removes it, so EJERCICIO
            ' matches the plain year text used in the per-month queries.
            cmd40.Parameters.AddWithValue("@EJERCICIO", LTrim(Str(anio)))
            cmd40.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
            gastos_medicos_anual = CDec(cmd40.ExecuteScalar)
         End Using

         Using cmd5 = New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'SEGURO DE VIDA' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO <= @PERIODO", cn4)
            cmd5.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd5.Parameters.AddWithValue("@EJERCICIO", LTrim(Str(anio)))
            cmd5.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
            seguro_vida_contratado_anual = CDec(cmd5.ExecuteScalar)
         End Using
         Using cmd6 = New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'CUOTAPARTES FONDOS INVERSION' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO <= @PERIODO", cn4)
            cmd6.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd6.Parameters.AddWithValue("@EJERCICIO", LTrim(Str(anio)))
            cmd6.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
            cuota_partes_fondos_inversion_anual = CDec(cmd6.ExecuteScalar)
         End Using
         Using cmd8 = New SqlClient.SqlCommand("SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'PLAN DE RETIRO PRIVADO' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO <= @PERIODO", cn4)
            cmd8.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd8.Parameters.AddWithValue("@EJERCICIO", LTrim(Str(anio)))
            cmd8.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
            plan_retiro_privado_anual = CDec(cmd8.ExecuteScalar)
         End Using

      End Using
   End Sub

   ''' <summary>
   ''' Loads the four caps from the GANANCIAS_TOPES_DEDUCCIONES row for anio/mes. The result of Read
   ''' is not checked, so that row must exist; without it the column reads raise an exception and
   ''' Calcular stops.
   ''' </summary>
   Private Sub LeerTopesMontoDeduccionesGenerales()
      Using cn5 = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn5.Open()
         Using cmd5 = New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_TOPES_DEDUCCIONES WHERE PERIODO = @PERIODO", cn5)
            cmd5.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
            Dim DR As SqlClient.SqlDataReader = cmd5.ExecuteReader
            DR.Read()
            tope_monto_seguro_vida = CDec(DR("SEGURO_VIDA"))
            tope_monto_gastos_sepelio = CDec(DR("GASTOS_SEPELIO"))
            tope_monto_itereses_hipotecarios = CDec(DR("INTERESES_HIPOTECARIOS"))
            tope_monto_personal_domestico = CDec(DR("PERSONAL_DOMESTICO"))
            DR.Close()
         End Using
      End Using
   End Sub

   ''' <summary>
   ''' Computes the personal deductions. minimo and especial come from the table row of
   ''' mes_deducciones, and the children, spouse and other-relative amounts come from the declared
   ''' family rows, each with a per-month share used by the increment estimate. The three family
   ''' totals are cleared here because every qualifying row adds onto them.
   ''' </summary>
   Private Sub LeerDeduccionesPersonales()
      deduccion_hijos = 0
      deduccion_conyuge = 0
      deduccion_familiar = 0
      ' A final liquidation reads the month 12 row even when mes is earlier; any other type reads
      ' the row for mes.
      If tipo_liquidacion = TiposLiquidacionGananciasENUM.liquidacion_final Then
         mes_deducciones = 12
      Else
         mes_deducciones = mes
      End If

      Using cn3 = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn3.Open()

         Using cmd31 = New SqlClient.SqlCommand("SELECT * " _
                                               & "FROM GANANCIAS_DEDUCCIONES WHERE " _
                                               & "PERIODO = @PERIODO AND " _
                                               & "TABLA = 1", cn3)
            ' The period uses mes_deducciones, not mes, so the row read depends on the liquidation
            ' type.
            cmd31.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes_deducciones, "00"))
            Dim DR As SqlClient.SqlDataReader = cmd31.ExecuteReader
            ' When no row exists, deduccion_minimo and deduccion_especial keep what they held
            ' before, which is zero on a fresh instance.
            If DR.Read = True Then
               deduccion_minimo = CDec(DR("MINIMO"))
               deduccion_especial = CDec(DR("ESPECIAL"))
            End If
            DR.Close()
         End Using
         ' The per-month shares divide by mes even on a final liquidation, where the totals come
         ' from the month 12 row. Example: an especial of 2,400,000 with mes 6 gives 400,000 per
         ' month.
         deduccion_minimo_prorrateo_mensual = deduccion_minimo / mes
         deduccion_especial_prorrateo_mensual = deduccion_especial / mes


         ' DEDUCCIONES FAMILIARES, HIJOS, CONYUGE, etc 

         Using cmd32 = New SqlClient.SqlCommand("SELECT * " _
                                          & "FROM LEGAJOS_F572_DEDUCCIONES_FAMILIA WHERE " _
                                          & "LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO <= @PERIODO", cn3)
            ' Reads every family row declared for the year up to anio/mes; a relative declared in
            ' two rows is counted twice.
            cmd32.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd32.Parameters.AddWithValue("@EJERCICIO", LTrim(Str(anio)))
            cmd32.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
            Dim DR3 As SqlClient.SqlDataReader = cmd32.ExecuteReader

            Do While DR3.Read = True
               Select Case DR3("PARENTESCO").ToString
                  Case "HIJO"
                     ' DateSerial with day 0 returns the last day of the previous month, so
                     ' DateSerial(anio, mes + 1, 0) is the last day of month mes, and for mes 12
                     ' it rolls over to the last day of anio. A child counts while the result of
                     ' Anios for the birth date and that day is 18 or less, or when incapacitado
                     ' is set.
                     If BrareTor.Module2.Anios(DR3("nacimiento"), DateSerial(anio, mes + 1, 0)) <= 18 Or CBool(DR3("incapacitado")) Then
                        Dim hijo_alta As Decimal = 0
                        ' The row counts from mes_alta, its alta month, or from month 1 when alta
                        ' falls in an earlier year.
                        Dim mes_alta As Integer = Month(DR3("fecha_alta"))
                        If Year(DR3("fecha_alta")) < anio Then mes_alta = 1
                        ' The table's hijo column is treated as a running total: the value at
                        ' mes_baja minus the value at mes_alta − 1 gives the amount for months
                        ' mes_alta to mes_baja. Example: alta in month 4, mes 9 and a later baja
                        ' give the month 9 value minus the month 3 value. With mes_alta 1 nothing
                        ' is subtracted.
                        If mes_alta > 1 Then
                           Using cmd31b = New SqlClient.SqlCommand("SELECT * " _
                        & "FROM GANANCIAS_DEDUCCIONES WHERE " _
                        & "PERIODO = @PERIODO AND " _
                        & "TABLA = 1", cn3)
                              cmd31b.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(mes_alta - 1, "00"))
                              Dim DR3b As SqlClient.SqlDataReader = cmd31b.ExecuteReader
                              ' Read is not checked, so the GANANCIAS_DEDUCCIONES row for month
                              ' mes_alta − 1 must exist; the same holds for the mes_baja row
                              ' below.
                              DR3b.Read()
                              hijo_alta = CDec(DR3b("hijo"))
                              DR3b.Close()
                           End Using
                        Else
                           hijo_alta = 0
                        End If
                        Dim hijo_baja As Decimal = 0
                        ' Only the month part of fecha_baja is used. It is capped at mes, so a
                        ' baja later in the year stops the count at the current month.
                        Dim mes_baja As Integer = Month(DR3("fecha_baja"))
                        If mes_baja > mes Then
                           mes_baja = mes
                        End If


                        Using cmd31c = New SqlClient.SqlCommand("SELECT * " _
                        & "FROM GANANCIAS_DEDUCCIONES WHERE " _
                        & "PERIODO = @PERIODO AND " _
                        & "TABLA = 1", cn3)
                           cmd31c.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(mes_baja, "00"))
                           Dim DR3c As SqlClient.SqlDataReader = cmd31c.ExecuteReader
                           DR3c.Read()
                           hijo_baja = CDec(DR3c("hijo"))
                           DR3c.Close()
                        End Using
                        ' Adds onto deduccion_hijos, so several children sum. The field is cleared
                        ' at the start of this method.
                        deduccion_hijos = deduccion_hijos + (hijo_baja - hijo_alta)

                        'hijo incremental
                        Using cmd33d = New SqlClient.SqlCommand("SELECT SUM(HIJO) AS SUMA_HIJO FROM LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES WHERE LEGAJO = @LEGAJO AND PERIODO >= @DESDE AND PERIODO <= @HASTA", cn3)
                           ' Adds any per-period amounts stored in
                           ' LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES between mes_alta and
                           ' mes_baja. SUM over no rows returns NULL, hence the IsDBNull check.
                           ' The range uses anio.ToString, which equals the four-digit format for
                           ' four-digit years.
                           cmd33d.Parameters.AddWithValue("@LEGAJO", legajo)
                           cmd33d.Parameters.AddWithValue("@DESDE", anio.ToString & "/" & Format(mes_alta, "00"))
                           cmd33d.Parameters.AddWithValue("@HASTA", anio.ToString & "/" & Format(mes_baja, "00"))
                           Dim DR3d As SqlClient.SqlDataReader = cmd33d.ExecuteReader
                           DR3d.Read()
                           If IsDBNull(DR3d("suma_hijo")) = False Then
                              deduccion_hijos = deduccion_hijos + CDec(DR3d("suma_hijo"))
                           End If
                           DR3d.Close()
                        End Using
                        ' Each qualifying child overwrites this share with the running total of
                        ' all children read so far, divided by the month span of the current row.
                        ' Example: a total of 600,000 over months 4 to 9 gives 100,000.
                        deduccion_hijos_prorrateo_mensual = deduccion_hijos / (mes_baja - mes_alta + 1)
                     End If

                  ' Spouse rows follow the same running-total scheme with the conyuge column and
                  ' no Anios test.
                  Case "CONYUGE"
                     Dim conyuge_alta As Decimal = 0
                     Dim mes_alta As Integer = Month(DR3("fecha_alta"))
                     If Year(DR3("fecha_alta")) < anio Then mes_alta = 1
                     If mes_alta > 1 Then
                        Using cmd31b = New SqlClient.SqlCommand("SELECT * " _
                        & "FROM GANANCIAS_DEDUCCIONES WHERE " _
                        & "PERIODO = @PERIODO AND " _
                        & "TABLA = 1", cn3)
                           cmd31b.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(mes_alta - 1, "00"))
                           Dim DR3b As SqlClient.SqlDataReader = cmd31b.ExecuteReader
                           DR3b.Read()
                           conyuge_alta = CDec(DR3b("conyuge"))
                           DR3b.Close()
                        End Using
                     Else
                        conyuge_alta = 0
                     End If

                     Dim conyuge_baja As Decimal = 0
                     Dim mes_baja As Integer = Month(DR3("fecha_baja"))
                     If mes_baja > mes Then
                        mes_baja = mes
                     End If


                     Using cmd31c = New SqlClient.SqlCommand("SELECT * " _
                        & "FROM GANANCIAS_DEDUCCIONES WHERE " _
                        & "PERIODO = @PERIODO AND " _
                        & "TABLA = 1", cn3)
                        cmd31c.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(mes_baja, "00"))
                        Dim DR3c As SqlClient.SqlDataReader = cmd31c.ExecuteReader
                        DR3c.Read()
                        conyuge_baja = CDec(DR3c("conyuge"))
                        DR3c.Close()
                     End Using
                     deduccion_conyuge = deduccion_conyuge + (conyuge_baja - conyuge_alta)

                     'conyuge incremental
                     Using cmd33d = New SqlClient.SqlCommand("SELECT SUM(CONYUGE) AS SUMA_CONYUGE FROM LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES WHERE LEGAJO = @LEGAJO AND PERIODO >= @DESDE AND PERIODO <= @HASTA", cn3)
                        cmd33d.Parameters.AddWithValue("@LEGAJO", legajo)
                        cmd33d.Parameters.AddWithValue("@DESDE", anio.ToString & "/" & Format(mes_alta, "00"))
                        cmd33d.Parameters.AddWithValue("@HASTA", anio.ToString & "/" & Format(mes_baja, "00"))
                        Dim DR3d As SqlClient.SqlDataReader = cmd33d.ExecuteReader
                        DR3d.Read()
                        If IsDBNull(DR3d("suma_conyuge")) = False Then
                           deduccion_conyuge = deduccion_conyuge + CDec(DR3d("suma_conyuge"))
                        End If
                        DR3d.Close()
                     End Using

                     deduccion_conyuge_prorrateo_mensual = deduccion_conyuge / (mes_baja - mes_alta + 1)

                  Case Else
                     ' In VB And binds tighter than Or, so this reads as (name in the first list
                     ' And (Anios test Or incapacitado)) Or name in the second list. The first
                     ' group needs the Anios or incapacity condition; the second qualifies on its
                     ' name alone. InStr matches when PARENTESCO occurs anywhere inside the list
                     ' text.
                     If InStr("NIETO BISNIETO HERMANO YERNO NUERA", DR3("PARENTESCO").ToString) <> 0 And _
                        (BrareTor.Module2.Anios(DR3("nacimiento"), DateSerial(anio, mes + 1, 0)) <= 18 Or CBool(DR3("incapacitado"))) Or _
                     InStr("PADRE MADRE PADRASTRO MADRASTRA ABUELO BISABUELO SUEGRO", DR3("PARENTESCO").ToString) <> 0 Then
                        Dim familiar_alta As Decimal = 0
                        Dim mes_alta As Integer = Month(DR3("fecha_alta"))
                        If Year(DR3("fecha_alta")) < anio Then mes_alta = 1
                        If mes_alta > 1 Then
                           Using cmd31b = New SqlClient.SqlCommand("SELECT * " _
                        & "FROM GANANCIAS_DEDUCCIONES WHERE " _
                        & "PERIODO = @PERIODO AND " _
                        & "TABLA = 1", cn3)
                              cmd31b.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(mes_alta - 1, "00"))
                              Dim DR3b As SqlClient.SqlDataReader = cmd31b.ExecuteReader
                              DR3b.Read()
                              familiar_alta = CDec(DR3b("familiar"))
                              DR3b.Close()
                           End Using
                        Else
                           familiar_alta = 0
                        End If

                        Dim familiar_baja As Decimal = 0
                        Dim mes_baja As Integer = Month(DR3("fecha_baja"))
                        If mes_baja > mes Then
                           mes_baja = mes
                        End If

                        Using cmd31c = New SqlClient.SqlCommand("SELECT * " _
                        & "FROM GANANCIAS_DEDUCCIONES WHERE " _
                        & "PERIODO = @PERIODO AND " _
                        & "TABLA = 1", cn3)
                           cmd31c.Parameters.AddWithValue("@PERIODO", anio.ToString & "/" & Format(mes_baja, "00"))
                           Dim DR3c As SqlClient.SqlDataReader = cmd31c.ExecuteReader
                           DR3c.Read()
                           familiar_baja = CDec(DR3c("familiar"))
                           DR3c.Close()
                        End Using
                        ' Other relatives use the familiar column with the same alta and baja
                        ' difference and the same extra-amount query.
                        deduccion_familiar = deduccion_familiar + (familiar_baja - familiar_alta)

                        'familiar incremental
                        Using cmd33d = New SqlClient.SqlCommand("SELECT SUM(FAMILIAR) AS SUMA_FAMILIAR FROM LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES WHERE LEGAJO = @LEGAJO AND PERIODO >= @DESDE AND PERIODO <= @HASTA", cn3)
                           cmd33d.Parameters.AddWithValue("@LEGAJO", legajo)
                           cmd33d.Parameters.AddWithValue("@DESDE", anio.ToString & "/" & Format(mes_alta, "00"))
                           cmd33d.Parameters.AddWithValue("@HASTA", anio.ToString & "/" & Format(mes_baja, "00"))
                           Dim DR3d As SqlClient.SqlDataReader = cmd33d.ExecuteReader
                           DR3d.Read()
                           If IsDBNull(DR3d("suma_familiar")) = False Then
                              deduccion_familiar = deduccion_familiar + CDec(DR3d("suma_familiar"))
                           End If
                           DR3d.Close()
                        End Using

                        ' Overwritten by each qualifying row, like the child and spouse shares.
                        deduccion_familiar_prorrateo_mensuala = deduccion_familiar / (mes_baja - mes_alta + 1)

                     End If

               End Select

            Loop
            DR3.Close()


         End Using
      End Using
   End Sub

   ''' <summary>
   ''' Gathers amounts already withheld or adjusted, each an ISNULL-wrapped SUM, so an empty set
   ''' gives 0. They are own receipts of concept type 90 up to month mes, other employers'
   ''' RETENCION_GA up to anio/mes, and one concept type from receipts of year anio + 1 with no
   ''' month filter. Calcular_ganancias subtracts all three from the computed tax.
   ''' </summary>
   Private Sub LeerRentecionesGanancias()
      Using cn7 = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn7.Open()

         ' retenciones ganancias del ejercicio
         Dim consulta = "SELECT ISNULL(SUM(MONTO), 0) AS SUMA_MONTO" _
                           & " FROM LIQUIDACIONES_RECIBOS_CONCEPTOS" _
                           & " INNER JOIN CONCEPTOS" _
                           & " ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO" _
                          & " WHERE LEGAJO = @LEGAJO AND CONCEPTOS.TIPO_GANANCIAS = 90 AND ANIO = @ANIO AND MES <= @MES"

         Using cmd71 = New SqlClient.SqlCommand(consulta, cn7)
            cmd71.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd71.Parameters.AddWithValue("@ANIO", anio)
            cmd71.Parameters.AddWithValue("@MES", mes)
            retenciones_ganancias_del_ejercicio = CDec(cmd71.ExecuteScalar)
         End Using

         Using cmd72 = New SqlClient.SqlCommand("
         SELECT 
         ISNULL(SUM(RETENCION_GA), 0) AS SUMA_RETENCION_GA 
         FROM LEGAJOS_F572_OTROS_EMPLEADORES 
         WHERE 
         LEGAJO = @LEGAJO AND 
         EJERCICIO = @EJERCICIO AND 
         PERIODO <= @PERIODO", cn7)
            cmd72.Parameters.AddWithValue("@LEGAJO", legajo)
            ' Trim gives the same plain year text as the LTrim calls elsewhere.
            cmd72.Parameters.AddWithValue("@EJERCICIO", anio.ToString.Trim)
            cmd72.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
            retenciones_ganancias_del_ejercicio_empleadores = CDec(cmd72.ExecuteScalar)
         End Using



         Dim consulta1 = "SELECT ISNULL(SUM(MONTO), 0) AS SUMA_MONTO " _
                           & "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " _
                           & "INNER JOIN CONCEPTOS " _
                           & "ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " _
                           & "WHERE LEGAJO = @LEGAJO AND CONCEPTOS.TIPO_GANANCIAS = @TIPO_GANANCIAS AND ANIO = @ANIO + 1"

         ' @ANIO + 1 is evaluated in SQL, so receipts of the following year match, whatever their
         ' month.
         Using cmd73 = New SqlClient.SqlCommand(consulta1, cn7)
            cmd73.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd73.Parameters.AddWithValue("@ANIO", anio)
            cmd73.Parameters.AddWithValue("@TIPO_GANANCIAS", TiposConceptoGananciaENUM.retenciones_ganancias_9_dec_2020)
            ajuste_ganancias_siguiente_ejercicio = CDec(cmd73.ExecuteScalar)
         End Using

      End Using
   End Sub

   Private Sub LeerDeduccionEspecialIncrementadaAcumuladaLey20628()

      Using CN = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         CN.Open()
         Dim consulta = "
         SELECT 
         ISNULL(SUM(ISNULL(INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628, 0)), 0)
         FROM LIQUIDACIONES_RECIBOS_GANANCIAS AS T1
         WHERE 
         ANIO = @ANIO AND 
         ANIO * 12 + MES < @ANIO * 12 + @MES AND 
         LEGAJO = @LEGAJO AND
         ORDEN = (SELECT MAX(ORDEN) FROM LIQUIDACIONES_RECIBOS_GANANCIAS AS T2 WHERE T2.ANIO = T1.ANIO AND T2.MES = T1.MES AND T2.LEGAJO = T1.LEGAJO)"
         Using CMD = New SqlClient.SqlCommand(consulta, CN)
            CMD.Parameters.AddWithValue("@ANIO", anio)
            CMD.Parameters.AddWithValue("@MES", mes)
            CMD.Parameters.AddWithValue("@LEGAJO", legajo)
            deduccion_especial_incrementada_uno_ley_20628_acumulada = CDec(CMD.ExecuteScalar())
         End Using
      End Using


      ' Same filter for the second increment column, on its own connection.
      Using CN = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         CN.Open()
         Dim consulta = "
         SELECT 
         ISNULL(SUM(ISNULL(INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628,0)), 0) 
         FROM LIQUIDACIONES_RECIBOS_GANANCIAS AS T1
         WHERE 
         ANIO = @ANIO AND 
         ANIO * 12 + MES < @ANIO * 12 + @MES AND 
         LEGAJO = @LEGAJO AND
         ORDEN = (SELECT MAX(ORDEN) FROM LIQUIDACIONES_RECIBOS_GANANCIAS AS T2 WHERE T2.ANIO = T1.ANIO AND T2.MES = T1.MES AND T2.LEGAJO = T1.LEGAJO)"

         Using CMD = New SqlClient.SqlCommand(consulta, CN)
            CMD.Parameters.AddWithValue("@ANIO", anio)
            CMD.Parameters.AddWithValue("@MES", mes)
            CMD.Parameters.AddWithValue("@LEGAJO", legajo)
            deduccion_especial_incrementada_dos_ley_20628_acumulada = CDec(CMD.ExecuteScalar())
         End Using
      End Using
   End Sub

   ''' <summary>
   ''' Looks up rates in GANANCIAS_ESCALA90 for period anio/mes. A bracket row is chosen when
   ''' EXCEDENTE &lt; amount &lt;= HASTA, so an amount equal to a HASTA stays in the lower bracket.
   ''' There are three lookups: the withholding cap rate, the rate for the full net, which is only
   ''' reported, and the amount, rate and threshold for the net minus year-to-date working-day
   ''' overtime, which price the tax.
   ''' </summary>
   Private Sub EstablecerTramoTablaDeEscala()
      ' esta parte del procedimiento averigua EN QUE TRAMO (CRITERIO de paso entre tramos) me encuentro
      ' remuneracion_neta_sujeta_impuesto >= desde tramo i < hasta .
      ' el criterio es mayor o igual porque si tiene exactamemtne lo mismo paga impuestos

      Using cn0 = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn0.Open()
         Using cmd1 = New SqlClient.SqlCommand("SELECT PORCENTAJE FROM GANANCIAS_ESCALA90 WHERE PERIODO = @PERIODO AND HASTA >= @HASTA", cn0)
            cmd1.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
            ' Only rows with a HASTA of at least 999999999 qualify here, and PORCENTAJE comes from
            ' the first one returned. Read is not checked, so such a row must exist for the
            ' period.
            cmd1.Parameters.AddWithValue("@HASTA", 999999999)
            Dim DR1 As SqlClient.SqlDataReader = cmd1.ExecuteReader
            DR1.Read()
            porcentaje_maximo_retenible = CDec(DR1("PORCENTAJE"))
            DR1.Close()
         End Using
      End Using

      ' For a net of zero or less no bracket is read, and the reported rate is 0.
      If remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 > 0 Then
         Using cn0 = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn0.Open()
            Dim s = "SELECT MONTO, PORCENTAJE, EXCEDENTE FROM GANANCIAS_ESCALA90 WHERE PERIODO = @PERIODO AND HASTA >= @REMUNERACION AND EXCEDENTE < @REMUNERACION"
            Using cmd1 = New SqlClient.SqlCommand(s, cn0)
               cmd1.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
               cmd1.Parameters.AddWithValue("@REMUNERACION", remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628)
               Dim dr1 As SqlClient.SqlDataReader = cmd1.ExecuteReader
               dr1.Read()
               porcentaje_escala90_con_horas_extras = CDec(dr1("porcentaje"))
               dr1.Close()
            End Using
         End Using

      Else
         porcentaje_escala90_con_horas_extras = 0
      End If

      ' Example: a net of 1,500,000 with 200,000 of overtime selects the bracket containing
      ' 1,300,000. Its MONTO, PORCENTAJE and EXCEDENTE are then applied to the full 1,500,000 in
      ' Calcular_ganancias.
      If remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 - horas_extras_dias_habiles_acumuladas > 0 Then
         Using cn0 = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn0.Open()
            Dim s = "SELECT MONTO, PORCENTAJE, EXCEDENTE FROM GANANCIAS_ESCALA90 WHERE PERIODO = @PERIODO AND HASTA >= @REMUNERACION AND EXCEDENTE < @REMUNERACION"
            Using cmd1 = New SqlClient.SqlCommand(s, cn0)
               cmd1.Parameters.AddWithValue("@PERIODO", Format(anio, "0000") & "/" & Format(mes, "00"))
               cmd1.Parameters.AddWithValue("@REMUNERACION", remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 - horas_extras_dias_habiles_acumuladas)
               Dim dr1 As SqlClient.SqlDataReader = cmd1.ExecuteReader
               dr1.Read()
               monto_escala90 = CDec(dr1("MONTO"))
               porcentaje_escala90_sin_con_horas_extras = CDec(dr1("porcentaje"))
               excedente_escala90 = CDec(dr1("excedente"))
               dr1.Close()
            End Using
         End Using

      End If

   End Sub
   ''' <summary>
   ''' Entry point. It copies the arguments into fields, zeroes the monthly arrays, runs the readers
   ''' in dependency order, then returns the month's withholding from Calcular_ganancias. When
   ''' pflag_optimizar_por_llamada_deduccion_incrementada is True, general deductions and prior
   ''' withholdings are not read. The increment results never use them, so the increment helpers can
   ''' pass True without changing those results.
   ''' </summary>
   Public Function Calcular(ByVal p_legajo As Long, p_anio As Short, ByVal p_mes As Short, ByVal p_tipo_liquidacion As Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM, ByVal oCONCEPTOS As Microsoft.VisualBasic.Collection, Optional ByVal pflag_optimizar_por_llamada_deduccion_incrementada As Boolean = False) As Decimal

      '--------------------------------------------------------------------------------
      anio = p_anio
      mes = p_mes
      legajo = p_legajo
      tipo_liquidacion = p_tipo_liquidacion
      _CONCEPTOS = oCONCEPTOS
      flag_optimizar_por_llamada_deduccion_incrementada = pflag_optimizar_por_llamada_deduccion_incrementada
      '--------------------------------------------------------------------------------

      ' limpiamos todo
      For imes = 1 To 12
         ' Only the monthly arrays are cleared here. Scalar fields such as the deduction totals and
         ' the bracket figures keep what a previous run left.
         remuneracion_con_descuento(imes) = 0
         remuneracion_sin_descuento_computable_sac_si(imes) = 0
         remuneracion_sin_descuento_computable_sac_no(imes) = 0
         horas_extras_dias_habiles(imes) = 0
         horas_extras_dias_no_habiles(imes) = 0
         remuneracion_movilidad_viaticos(imes) = 0
         remuneracion_material_didactico(imes) = 0
         remuneracion_movilidad_viaticos_exento(imes) = 0
         remuneracion_material_didactico_exento(imes) = 0
         remuneracion_sac_con_descuento(imes) = 0
         remuneracion_sac_sin_descuento(imes) = 0
         remuneracion_provision_sac_con_descuento(imes) = 0
         remuneracion_provision_sac_sin_descuento(imes) = 0
         remuneracion_con_descuento_no_habitual(imes) = 0
         remuneracion_sin_descuento_no_habitual(imes) = 0
         remuneracion_con_descuento_prorrateo_no_habitual(imes) = 0
         remuneracion_sin_descuento_prorrateo_no_habitual(imes) = 0
         remuneracion_con_descuento_empleadores(imes) = 0
         remuneracion_sin_descuento_empleadores(imes) = 0
         horas_extras_dias_habiles_empleadores(imes) = 0
         horas_extras_dias_no_habiles_empleadores(imes) = 0
         remuneracion_movilidad_viaticos_empleadores(imes) = 0
         remuneracion_material_didactico_empleadores(imes) = 0
         remuneracion_movilidad_viaticos_exento_empleadores(imes) = 0
         remuneracion_material_didactico_exento_empleadores(imes) = 0
         remuneracion_sac_empleadores(imes) = 0
         remuneracion_con_descuento_no_habitual_empleadores(imes) = 0
         remuneracion_sin_descuento_no_habitual_empleadores(imes) = 0
         remuneracion_con_descuento_prorrateo_no_habitual_empleadores(imes) = 0
         remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(imes) = 0
         ju(imes) = 0
         os(imes) = 0
         gr(imes) = 0
         otros_descuentos(imes) = 0
         ju_no_habitual(imes) = 0
         os_no_habitual(imes) = 0
         gr_no_habitual(imes) = 0
         ju_prorrateo_no_habitual(imes) = 0
         os_prorrateo_no_habitual(imes) = 0
         gr_prorrateo_no_habitual(imes) = 0
         ju_empleadores(imes) = 0
         os_empleadores(imes) = 0
         gr_empleadores(imes) = 0
         otros_descuentos_empleadores(imes) = 0
         ju_no_habitual_empleadores(imes) = 0
         os_no_habitual_empleadores(imes) = 0
         gr_no_habitual_empleadores(imes) = 0
         ju_prorrateo_no_habitual_empleadores(imes) = 0
         os_prorrateo_no_habitual_empleadores(imes) = 0
         gr_prorrateo_no_habitual_empleadores(imes) = 0
         cuotasmedicoasistenciales(imes) = 0
         donacionesfisco(imes) = 0
         personaldomestico(imes) = 0
         intereseshipotecariosmes(imes) = 0
         gastossepeliomes(imes) = 0
         gastosamortizacionrodados(imes) = 0
         aportescapitalsocial(imes) = 0
         aportescajaprevision(imes) = 0
         gastosalquilervivienda(imes) = 0
         gastosviaticos(imes) = 0
         gastosindumentariatrabajo(imes) = 0
         incrementoDeduccionEspecial(imes) = 0
      Next

      ' Order matters. The two receipt readers fill the _no_habitual arrays that the prorating
      ' step spreads, and LeerDeduccionesPersonales must come before Calcular_ganancias because it
      ' sets the per-month shares used in the increment estimate.
      LeerDatosRecibos()
      LeerOtrosEmpleadoresF572()
      CalcularProrrateosConceptosNoHabituales()
      LeerDeduccionesPersonales()
      ' LeerTopesMontoDeduccionesGenerales runs even with the flag set, so the caps row for
      ' anio/mes must exist on every call.
      LeerTopesMontoDeduccionesGenerales()
      If flag_optimizar_por_llamada_deduccion_incrementada = False Then
         LeerDeduccionesGenerales()
         LeerRentecionesGanancias()
      End If

      ' los primeros primera parte ganancias

      Calcular = Calcular_ganancias()
   End Function

   ''' <summary>
   ''' Set by Calcular from its optional argument and read only inside Calcular.
   ''' </summary>
   Private flag_optimizar_por_llamada_deduccion_incrementada As Boolean

   ''' <summary>
   ''' Public outputs. Calcular_ganancias resets the whole block to 0 on each call, except the
   ''' dates, RESULTADO_MESES and RESULTADO_BENEFICIO, which it always assigns. Fields it does not
   ''' assign after the reset read 0.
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
   ''' Public, but it reads only fields, so its results are meaningful only after Calcular has
   ''' filled them for the same legajo, anio and mes. It works in stages: averages that choose the
   ''' SAC treatment and the reference pay, then year-to-date taxable pay and deductions, this
   ''' month's increment, the net and its tax, the capped withholding, and finally the RESULTADO_
   ''' fields.
   ''' </summary>
   Public Function Calcular_ganancias() As Decimal

      ' los primeros primera parte ganancias
      '--------------------------------------------------------------------------------
      Dim remuneracion_promedio_primer_semestre As Decimal = 0.0
      Dim remuneracion_promedio_segundo_semestre As Decimal = 0.0
      Dim remuneracion_gravada_acumulada As Decimal = 0
      Dim descuentos_acumulados As Decimal = 0
      Dim horas_extras_dias_habiles_acumulados As Decimal = 0
      '-------------------------------------------------------------------------------
      Dim remuneracion_bruta_real As Decimal = remuneracion_con_descuento(mes) + remuneracion_sin_descuento_computable_sac_si(mes) + remuneracion_sin_descuento_computable_sac_no(mes) + horas_extras_dias_habiles(mes) + horas_extras_dias_no_habiles(mes) / 2 + remuneracion_con_descuento_empleadores(mes) + remuneracion_sin_descuento_empleadores(mes) + horas_extras_dias_habiles_empleadores(mes) + horas_extras_dias_no_habiles_empleadores(mes) / 2

      ' maximo_mes is mes capped at 6, the number of first-semester months already covered.
      Dim maximo_mes As Integer
      If mes > 6 Then
         maximo_mes = 6
      Else
         maximo_mes = mes
      End If

      ' Averages the same monthly sum over months 1 to maximo_mes, dividing each month before
      ' adding. Example for mes 4: (m1 + m2 + m3 + m4) / 4. For any mes after 6 it is the average
      ' of all six first-semester months.
      For i = 1 To maximo_mes
         remuneracion_promedio_primer_semestre = remuneracion_promedio_primer_semestre + (remuneracion_con_descuento(i) + remuneracion_sin_descuento_computable_sac_si(i) + remuneracion_sin_descuento_computable_sac_no(i) + horas_extras_dias_habiles(i) + horas_extras_dias_no_habiles(i) / 2 + remuneracion_con_descuento_empleadores(i) + remuneracion_sin_descuento_empleadores(i) + horas_extras_dias_habiles_empleadores(i) + horas_extras_dias_no_habiles_empleadores(i) / 2) / maximo_mes
      Next
      For i = 7 To mes
         ' Months 7 to mes, each divided by mes − 6. Example for mes = 9: (m7 + m8 + m9) / 3. For
         ' mes up to 6 the loop does not run and the value stays 0. It is compared only for months
         ' after June.
         remuneracion_promedio_segundo_semestre = remuneracion_promedio_segundo_semestre + (remuneracion_con_descuento(i) + remuneracion_sin_descuento_computable_sac_si(i) + remuneracion_sin_descuento_computable_sac_no(i) + horas_extras_dias_habiles(i) + horas_extras_dias_no_habiles(i) / 2 + remuneracion_con_descuento_empleadores(i) + remuneracion_sin_descuento_empleadores(i) + horas_extras_dias_habiles_empleadores(i) + horas_extras_dias_no_habiles_empleadores(i) / 2) / (mes - 7 + 1)
      Next

      ' Averages the month group that contains mes: months 1 to mes when mes is up to 5, months 6
      ' to mes for mes 6 or 7, and months 8 to mes from month 8 on. Example: mes 7 gives (m6 + m7)
      ' / 2, and mes 10 gives (m8 + m9 + m10) / 3. The caps in the If expressions never bind in
      ' their branches.
      Dim remuneracion_promedio_tramo As Decimal = 0.0

      If mes <= 5 Then
         For i = 1 To If(mes >= 5, 5, mes)
            remuneracion_promedio_tramo = remuneracion_promedio_tramo + (remuneracion_con_descuento(i) + remuneracion_sin_descuento_computable_sac_si(i) + remuneracion_sin_descuento_computable_sac_no(i) + horas_extras_dias_habiles(i) + horas_extras_dias_no_habiles(i) / 2 + remuneracion_con_descuento_empleadores(i) + remuneracion_sin_descuento_empleadores(i) + horas_extras_dias_habiles_empleadores(i) + horas_extras_dias_no_habiles_empleadores(i) / 2) / mes
         Next
      ElseIf mes <= 7 Then
         For i = 6 To If(mes >= 10, 10, mes)
            remuneracion_promedio_tramo = remuneracion_promedio_tramo + (remuneracion_con_descuento(i) + remuneracion_sin_descuento_computable_sac_si(i) + remuneracion_sin_descuento_computable_sac_no(i) + horas_extras_dias_habiles(i) + horas_extras_dias_no_habiles(i) / 2 + remuneracion_con_descuento_empleadores(i) + remuneracion_sin_descuento_empleadores(i) + horas_extras_dias_habiles_empleadores(i) + horas_extras_dias_no_habiles_empleadores(i) / 2) / (mes - 6 + 1)
         Next
      Else
         For i = 8 To If(mes >= 12, 12, mes) ' prorrateo desde ago hasta dic
            remuneracion_promedio_tramo = remuneracion_promedio_tramo + (remuneracion_con_descuento(i) + remuneracion_sin_descuento_computable_sac_si(i) + remuneracion_sin_descuento_computable_sac_no(i) + horas_extras_dias_habiles(i) + horas_extras_dias_no_habiles(i) / 2 + remuneracion_con_descuento_empleadores(i) + remuneracion_sin_descuento_empleadores(i) + horas_extras_dias_habiles_empleadores(i) + horas_extras_dias_no_habiles_empleadores(i) / 2) / (mes - 8 + 1)
         Next
      End If

      Dim remuneracion_bruta_referencia As Decimal
      ' The reference pay is the lower of the current month's pay and the group average. Example:
      ' a month of 450,000 against an average of 420,000 gives 420,000. Only this value chooses
      ' the increment tier.
      If remuneracion_bruta_real <= remuneracion_promedio_tramo Then
         remuneracion_bruta_referencia = remuneracion_bruta_real
      Else
         remuneracion_bruta_referencia = remuneracion_promedio_tramo
      End If

      ' The first two variables are reassigned each month in the loop below and read again after
      ' it. By then they hold month mes's values, which the increment estimate uses;
      ' descuentos_mes works the same way.
      Dim remuneracion_conceptos_no_habituales_con_descuento As Decimal = 0
      Dim remuneracion_conceptos_no_habituales_con_descuento_prorrateo As Decimal = 0
      Dim SAC_CON_DESCUENTO As Decimal = 0
      Dim SAC_SIN_DESCUENTO As Decimal = 0
      Dim descuentos_mes As Decimal = 0
      For imes = 1 To mes
         ' Month imes pay subject to contributions: regular pay, the prorated share of
         ' non-habitual pay, and overtime with non-working days halved, for own and other
         ' employers. The next line gathers the pay without contributions.
         remuneracion_conceptos_no_habituales_con_descuento = remuneracion_con_descuento(imes) + remuneracion_con_descuento_prorrateo_no_habitual(imes) + horas_extras_dias_habiles(imes) + horas_extras_dias_no_habiles(imes) / 2 + remuneracion_con_descuento_empleadores(imes) + remuneracion_con_descuento_prorrateo_no_habitual_empleadores(imes) + horas_extras_dias_habiles_empleadores(imes) + horas_extras_dias_no_habiles_empleadores(imes) / 2

         remuneracion_conceptos_no_habituales_con_descuento_prorrateo = remuneracion_sin_descuento_computable_sac_si(imes) + remuneracion_sin_descuento_computable_sac_no(imes) + remuneracion_sin_descuento_prorrateo_no_habitual(imes) + remuneracion_sin_descuento_empleadores(imes) + remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(imes)

         ' All of the month's deductions, regular and prorated non-habitual, own and other
         ' employers.
         descuentos_mes = ju(imes) + ju_prorrateo_no_habitual(imes) + ju_empleadores(imes) + ju_prorrateo_no_habitual_empleadores(imes) + os(imes) + os_prorrateo_no_habitual(imes) + os_empleadores(imes) + os_prorrateo_no_habitual_empleadores(imes) + gr(imes) + gr_prorrateo_no_habitual(imes) + gr_empleadores(imes) + gr_prorrateo_no_habitual_empleadores(imes) + otros_descuentos(imes) + otros_descuentos_empleadores(imes)

         ' Months 6 and 12 get no provision and keep the 0 from the clearing loop. Otherwise the
         ' provision is a twelfth of the month's pay with contributions, reduced by the share that
         ' ju, os and gr take of that pay plus paid SAC. Example: pay 600,000, no SAC, ju + os +
         ' gr 102,000 gives 17%, so 50,000 × 0.83 = 41,500. The sin-descuento provision is a
         ' twelfth of SAC-computable and other-employer pay.
         If imes <> 6 And imes <> 12 Then
            Dim porcentaje_deduccion_sac As Decimal
            ' A zero base would divide by zero, so the percentage falls back to 0 and the
            ' provision becomes a plain twelfth.
            If remuneracion_conceptos_no_habituales_con_descuento + remuneracion_sac_con_descuento(imes) <> 0 Then
               porcentaje_deduccion_sac = ((ju(imes) + os(imes) + gr(imes)) / (remuneracion_conceptos_no_habituales_con_descuento + remuneracion_sac_con_descuento(imes))) * 100
            Else
               porcentaje_deduccion_sac = 0
            End If
            remuneracion_provision_sac_con_descuento(imes) = ((remuneracion_conceptos_no_habituales_con_descuento) / 12) * (1 - (porcentaje_deduccion_sac / 100))
            remuneracion_provision_sac_sin_descuento(imes) = (remuneracion_sin_descuento_computable_sac_si(imes) + remuneracion_sin_descuento_empleadores(imes)) / 12
         End If

         ' Chooses provisions or paid SAC for month imes. A final liquidation and any run with mes
         ' up to 5 use provisions. Runs for months 6 to 11 use paid SAC for months 1 to 6 and
         ' provisions after that. A run for month 12 uses paid SAC for every month.
         If tipo_liquidacion = TiposLiquidacionGananciasENUM.liquidacion_final Then ' liq. final
            SAC_CON_DESCUENTO = remuneracion_provision_sac_con_descuento(imes)
            SAC_SIN_DESCUENTO = remuneracion_provision_sac_sin_descuento(imes)
         ElseIf mes <= 5 Then
            SAC_CON_DESCUENTO = remuneracion_provision_sac_con_descuento(imes)
            SAC_SIN_DESCUENTO = remuneracion_provision_sac_sin_descuento(imes)
         Else
            If mes < 12 Then
               If imes <= 6 Then
                  SAC_CON_DESCUENTO = remuneracion_sac_con_descuento(imes)
                  SAC_SIN_DESCUENTO = remuneracion_sac_sin_descuento(imes)
               Else
                  SAC_CON_DESCUENTO = remuneracion_provision_sac_con_descuento(imes)
                  SAC_SIN_DESCUENTO = remuneracion_provision_sac_sin_descuento(imes)
               End If
            Else
               SAC_CON_DESCUENTO = remuneracion_sac_con_descuento(imes)
               SAC_SIN_DESCUENTO = remuneracion_sac_sin_descuento(imes)
            End If
         End If
         ' SAC enters taxable pay only when the semester average is above its limit; at or below
         ' it, the month adds pay alone. Example: a second-semester average of 2,000,000 exceeds
         ' 1,980,000, so months from 7 on add their SAC.
         If imes <= 6 Then

            If remuneracion_promedio_primer_semestre <= LIMITE_1ERSAC_NETO Then
               remuneracion_gravada_acumulada = remuneracion_gravada_acumulada + remuneracion_conceptos_no_habituales_con_descuento + remuneracion_conceptos_no_habituales_con_descuento_prorrateo
            Else
               remuneracion_gravada_acumulada = remuneracion_gravada_acumulada + remuneracion_conceptos_no_habituales_con_descuento + remuneracion_conceptos_no_habituales_con_descuento_prorrateo + SAC_CON_DESCUENTO + SAC_SIN_DESCUENTO
            End If
         Else
            If remuneracion_promedio_segundo_semestre <= LIMITE_2DOSAC_NETO Then
               remuneracion_gravada_acumulada = remuneracion_gravada_acumulada + remuneracion_conceptos_no_habituales_con_descuento + remuneracion_conceptos_no_habituales_con_descuento_prorrateo
            Else
               remuneracion_gravada_acumulada = remuneracion_gravada_acumulada + remuneracion_conceptos_no_habituales_con_descuento + remuneracion_conceptos_no_habituales_con_descuento_prorrateo + SAC_CON_DESCUENTO + SAC_SIN_DESCUENTO
            End If
         End If

         descuentos_acumulados = descuentos_acumulados + descuentos_mes
      Next

      ' Working-day overtime for months 1 to mes is summed into the field that
      ' EstablecerTramoTablaDeEscala reads, so this must finish before that call.
      For imes = 1 To mes
         horas_extras_dias_habiles_acumulados = horas_extras_dias_habiles_acumulados + horas_extras_dias_habiles(imes) + horas_extras_dias_habiles_empleadores(imes)
      Next
      horas_extras_dias_habiles_acumuladas = horas_extras_dias_habiles_acumulados


      '------------------------------------------
      ' obtenemos de f572 deducciones

      Dim cuotas_medicas_anual As Decimal = 0
      Dim donaciones_anual As Decimal = 0
      Dim personal_domestico_anual As Decimal = 0
      Dim itereses_hipotecarias_anuales As Decimal = 0
      Dim gastos_sepeliorales_anuales As Decimal = 0
      Dim gastos_amortizacionrodados_anuales As Decimal = 0
      Dim capital_social_anual As Decimal = 0
      Dim caja_prevision_anual As Decimal = 0
      Dim aporte_jubilatorio_anual As Decimal = 0
      Dim alquileres_anuales As Decimal = 0
      Dim indumentaria_anual As Decimal = 0


      ' Year-to-date totals of the monthly general deductions. Caja prevision feeds two totals: in
      ' full in caja_prevision_anual and at 40% in aporte_jubilatorio_anual. Example: 10,000
      ' declared yields 10,000 and 4,000, and both are subtracted. gastosviaticos is not summed
      ' here and reaches only the reported total.
      For imes = 1 To mes
         donaciones_anual = donaciones_anual + donacionesfisco(imes)
         personal_domestico_anual = personal_domestico_anual + personaldomestico(imes)
         itereses_hipotecarias_anuales = itereses_hipotecarias_anuales + intereseshipotecariosmes(imes)
         gastos_sepeliorales_anuales = gastos_sepeliorales_anuales + gastossepeliomes(imes)
         gastos_amortizacionrodados_anuales = gastos_amortizacionrodados_anuales + gastosamortizacionrodados(imes)
         capital_social_anual = capital_social_anual + aportescapitalsocial(imes)
         caja_prevision_anual = caja_prevision_anual + aportescajaprevision(imes)
         aporte_jubilatorio_anual = aporte_jubilatorio_anual + aportescajaprevision(imes) * 0.4D
         alquileres_anuales = alquileres_anuales + gastosalquilervivienda(imes)
         indumentaria_anual = indumentaria_anual + gastosindumentariatrabajo(imes)
         cuotas_medicas_anual = cuotas_medicas_anual + cuotasmedicoasistenciales(imes)

      Next

      Dim montodeduccion_seguro_vida As Decimal
      Dim montodeduccion_sepelio As Decimal
      Dim montodeduccion_personaldomestico As Decimal
      Dim montodeduccion_intereshipotecario As Decimal

      ' Each capped item takes the smaller of its year-to-date total and its cap. Example: 150,000
      ' of life insurance against a cap of 100,000 deducts 100,000.
      If seguro_vida_contratado_anual > tope_monto_seguro_vida Then
         montodeduccion_seguro_vida = tope_monto_seguro_vida
      Else
         montodeduccion_seguro_vida = seguro_vida_contratado_anual
      End If
      If gastos_sepeliorales_anuales > tope_monto_gastos_sepelio Then
         montodeduccion_sepelio = tope_monto_gastos_sepelio
      Else
         montodeduccion_sepelio = gastos_sepeliorales_anuales
      End If
      If personal_domestico_anual > tope_monto_personal_domestico Then
         montodeduccion_personaldomestico = tope_monto_personal_domestico
      Else
         montodeduccion_personaldomestico = personal_domestico_anual
      End If
      If itereses_hipotecarias_anuales > tope_monto_itereses_hipotecarios Then
         montodeduccion_intereshipotecario = tope_monto_itereses_hipotecarios
      Else
         montodeduccion_intereshipotecario = itereses_hipotecarias_anuales
      End If
      ' This value serves as the base for the 5% caps: taxable pay minus contributions and every
      ' other general deduction, before cuotas medicas and donaciones. Example: a base of
      ' 2,000,000 caps each of those two at 100,000, so 130,000 of cuotas medicas deducts 100,000.
      Dim total_deduccion_general As Decimal
      total_deduccion_general = remuneracion_gravada_acumulada - descuentos_acumulados - montodeduccion_personaldomestico - montodeduccion_sepelio - montodeduccion_seguro_vida - montodeduccion_intereshipotecario - gastos_amortizacionrodados_anuales - capital_social_anual - caja_prevision_anual - aporte_jubilatorio_anual - alquileres_anuales - indumentaria_anual - gastos_medicos_anual - cuota_partes_fondos_inversion_anual - plan_retiro_privado_anual

      Dim montodeduccion_cuotas_medicas As Decimal
      If cuotas_medicas_anual > total_deduccion_general * 5 / 100 Then
         montodeduccion_cuotas_medicas = total_deduccion_general * 5 / 100
      Else
         montodeduccion_cuotas_medicas = cuotas_medicas_anual
      End If

      Dim montodeduccion_donaciones As Decimal
      If donaciones_anual > total_deduccion_general * 5 / 100 Then
         montodeduccion_donaciones = total_deduccion_general * 5 / 100
      Else
         montodeduccion_donaciones = donaciones_anual
      End If

      ' totales
      Dim total_deduccion_general_mas_donaciones As Decimal
      ' Sum of every general deduction after caps, including the capped cuotas medicas and
      ' donaciones. It is subtracted from taxable pay together with descuentos_acumulados.
      total_deduccion_general_mas_donaciones = montodeduccion_personaldomestico + montodeduccion_sepelio + montodeduccion_seguro_vida + montodeduccion_intereshipotecario + gastos_amortizacionrodados_anuales + capital_social_anual + caja_prevision_anual + aporte_jubilatorio_anual + alquileres_anuales + indumentaria_anual + gastos_medicos_anual + cuota_partes_fondos_inversion_anual + plan_retiro_privado_anual + montodeduccion_cuotas_medicas + montodeduccion_donaciones

      '----------------------------------------------------------------------------
      ' ahora obtenemos las deducciones personales
      LeerDeduccionEspecialIncrementadaAcumuladaLey20628()
      Dim DESDUCCION_ESPECIAL_INCREMENTADA_LEY20628 As Decimal
      ' Estimate of the current month's net: month mes pay with and without contributions, minus
      ' that month's deductions and the per-month shares of the personal deductions. When positive
      ' it becomes the whole first-tier increment, so it cancels that estimate.
      DESDUCCION_ESPECIAL_INCREMENTADA_LEY20628 = remuneracion_conceptos_no_habituales_con_descuento + remuneracion_conceptos_no_habituales_con_descuento_prorrateo - descuentos_mes - deduccion_minimo_prorrateo_mensual - deduccion_especial_prorrateo_mensual - deduccion_hijos_prorrateo_mensual - deduccion_conyuge_prorrateo_mensual - deduccion_familiar_prorrateo_mensuala
      Dim DEDUCCION_ESPECIAL_INCREMENTADA_LEY20628 As Decimal = 0
      Dim DEDUCCION_ESPECIAL_INCREMENTADA_LEY20628_DOS As Decimal = 0

      ' Tiers within the band chosen by mes. A reference pay up to NETO1 grants the first
      ' increment, equal to a positive estimate. Above NETO1 and up to NETO2, the second increment
      ' comes from the M_GANANCIAS table function for that band, given the reference pay. Above
      ' NETO2 there is no increment. Example for mes 3: a reference of 430,000 lies between
      ' 404,062 and 466,017 and uses TABLA_RG_DEDU_2023_01.
      If mes < 5 Then
         If remuneracion_bruta_referencia <= PRIMER_LIMITE_SUELDO_NETO1 Then
            If DESDUCCION_ESPECIAL_INCREMENTADA_LEY20628 > 0 Then
               DEDUCCION_ESPECIAL_INCREMENTADA_LEY20628 = DESDUCCION_ESPECIAL_INCREMENTADA_LEY20628
            Else
               DEDUCCION_ESPECIAL_INCREMENTADA_LEY20628 = 0
            End If
         ElseIf remuneracion_bruta_referencia <= PRIMER_LIMITE_SUELDO_NETO2 Then
            DEDUCCION_ESPECIAL_INCREMENTADA_LEY20628_DOS = M_GANANCIAS.TABLA_RG_DEDU_2023_01(remuneracion_bruta_referencia)
         Else
            DEDUCCION_ESPECIAL_INCREMENTADA_LEY20628_DOS = 0
         End If
      ElseIf mes >= 5 And mes < 7 Then
         If remuneracion_bruta_referencia <= SEGUNDO_LIMITE_SUELDO_NETO1 Then
            If DESDUCCION_ESPECIAL_INCREMENTADA_LEY20628 > 0 Then
               DEDUCCION_ESPECIAL_INCREMENTADA_LEY20628 = DESDUCCION_ESPECIAL_INCREMENTADA_LEY20628
            Else
               DEDUCCION_ESPECIAL_INCREMENTADA_LEY20628 = 0
            End If

         ElseIf remuneracion_bruta_referencia <= SEGUNDO_LIMITE_SUELDO_NETO2 Then
            DEDUCCION_ESPECIAL_INCREMENTADA_LEY20628_DOS = M_GANANCIAS.TABLA_RG_DEDU_2023_05(remuneracion_bruta_referencia)
         Else
            DEDUCCION_ESPECIAL_INCREMENTADA_LEY20628_DOS = 0
         End If

      ElseIf mes >= 8 And mes < 10 Then
         If remuneracion_bruta_referencia <= TERCER_LIMITE_SUELDO_NETO1 Then
            If DESDUCCION_ESPECIAL_INCREMENTADA_LEY20628 > 0 Then
               DEDUCCION_ESPECIAL_INCREMENTADA_LEY20628 = DESDUCCION_ESPECIAL_INCREMENTADA_LEY20628
            Else
               DEDUCCION_ESPECIAL_INCREMENTADA_LEY20628 = 0
            End If
         ElseIf remuneracion_bruta_referencia <= TERCER_LIMITE_SUELDO_NETO2 Then
            DEDUCCION_ESPECIAL_INCREMENTADA_LEY20628_DOS = M_GANANCIAS.TABLA_RG_DEDU_2023_08(remuneracion_bruta_referencia)
         Else
            DEDUCCION_ESPECIAL_INCREMENTADA_LEY20628_DOS = 0
         End If
      Else
         ' The second-tier branch of this band assigns 0 as well, so for months 7, 10, 11 and 12
         ' only the first increment can apply.
         If remuneracion_bruta_referencia <= CUARTO_LIMITE_SUELDO_NETO1 Then
            If DESDUCCION_ESPECIAL_INCREMENTADA_LEY20628 > 0 Then
               DEDUCCION_ESPECIAL_INCREMENTADA_LEY20628 = DESDUCCION_ESPECIAL_INCREMENTADA_LEY20628
            Else
               DEDUCCION_ESPECIAL_INCREMENTADA_LEY20628 = 0
            End If
         ElseIf remuneracion_bruta_referencia <= CUARTO_LIMITE_SUELDO_NETO2 Then
            DEDUCCION_ESPECIAL_INCREMENTADA_LEY20628_DOS = 0
         Else
            DEDUCCION_ESPECIAL_INCREMENTADA_LEY20628_DOS = 0
         End If
      End If

      ' Personal deductions for the year to date: base amounts, family amounts, the increments
      ' stored for earlier months and this month's increments.
      Dim total_deduccion_personal As Decimal = deduccion_minimo + deduccion_especial + deduccion_hijos + deduccion_conyuge + deduccion_familiar + deduccion_especial_incrementada_uno_ley_20628_acumulada + deduccion_especial_incrementada_dos_ley_20628_acumulada + DEDUCCION_ESPECIAL_INCREMENTADA_LEY20628 + DEDUCCION_ESPECIAL_INCREMENTADA_LEY20628_DOS

      ' Cumulative net; it is negative when deductions exceed pay.
      remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 = (remuneracion_gravada_acumulada - descuentos_acumulados - total_deduccion_general_mas_donaciones - total_deduccion_personal)

      ' Must follow the assignment above and the overtime total, because the bracket lookup reads
      ' both fields.
      EstablecerTramoTablaDeEscala()

      If remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 > 0 Then
         ' Tax = MONTO + (net − EXCEDENTE) × PORCENTAJE / 100, using the bracket of the net minus
         ' overtime but applied to the full net. Example: MONTO 100,000, EXCEDENTE 1,000,000, 27%
         ' and a net of 1,200,000 give 154,000.
         impuesto_determinado = monto_escala90 + ((remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 - excedente_escala90) * porcentaje_escala90_sin_con_horas_extras / 100)
      Else
         impuesto_determinado = 0
      End If

      ' con los resultados intermedios/obtenidos/pasamos a resultados antiguos/ganacias

      retencion_antes_del_tope_porcentaje_maximo = impuesto_determinado - retenciones_ganancias_del_ejercicio - retenciones_ganancias_del_ejercicio_empleadores - ajuste_ganancias_siguiente_ejercicio

      ' Only a monthly liquidation is capped, at porcentaje_maximo_retenible percent of the
      ' month's pay. Example: 80,000 pending, 540,000 of pay and a 35% rate give a cap of 189,000,
      ' so 80,000 is withheld. A negative result is not capped and is returned as is.
      If tipo_liquidacion = TiposLiquidacionGananciasENUM.liquidacion_mensual Then
         If retencion_antes_del_tope_porcentaje_maximo > (remuneracion_bruta_real * porcentaje_maximo_retenible / 100) Then
            retencion_ganancias_del_mes = (remuneracion_bruta_real * porcentaje_maximo_retenible / 100)
         Else
            retencion_ganancias_del_mes = retencion_antes_del_tope_porcentaje_maximo
         End If
      Else
         retencion_ganancias_del_mes = retencion_antes_del_tope_porcentaje_maximo
      End If
      '----------------------------------
      ' 9 oct 2020 ' pasamos a rutina normal
      RESULTADO_TRANSPORTE_LARGA_DISTANCIA = 0
      ' Reset so nothing from an earlier call on this instance survives. Every field below then
      ' gets its value for this call or stays 0.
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

      ' asignaciones de variables normales

      If SELECT_INGRESO(legajo) < DateSerial(anio, 1, 1) Then ' ok 03 nov 2020
         ' The start is the first day of anio, or the INGRESO date if that is later.
         ' SELECT_INGRESO runs twice, each time on a new connection.
         RESULTADO_FECHA_DESDE = DateSerial(anio, 1, 1)
      Else
         RESULTADO_FECHA_DESDE = SELECT_INGRESO(legajo)
      End If

      ' An annual liquidation ends the period on the last day of anio. Other types end at the
      ' EGRESO date when one exists within anio.
      If tipo_liquidacion = TiposLiquidacionGananciasENUM.liquidacion_anual Then
         RESULTADO_FECHA_HASTA = DateSerial(anio, 12, 31)
      Else
         ' Nothing for a Date is its default value, which SELECT_EGRESO returns for a NULL column,
         ' so this test detects a missing EGRESO. SELECT_EGRESO may run twice more below.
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

      ' Counts months by month numbers only. Example: INGRESO in month 4 of anio and no EGRESO
      ' give 12 − 4 + 1 = 9.
      RESULTADO_MESES = CByte(RESULTADO_FECHA_HASTA.Month - RESULTADO_FECHA_DESDE.Month + 1)
      RESULTADO_BENEFICIO = 1
      RESULTADO_DEDUCCION_HONORARIOS_MEDICOS = gastos_medicos_anual ' ok 3 nov 2020

      ' The reported net is clamped at 0; the tax step already gave a non-positive net a tax of 0.
      If remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628 >= 0 Then
         RESULTADO_IMPUESTO_REMUNERACION_NETA = remuneracion_neta_sujeta_impuesto_despues_deduccion_especial_incrementada_L20628
      Else
         RESULTADO_IMPUESTO_REMUNERACION_NETA = 0
      End If

      RESULTADO_IMPUESTO_ALICUOTA_90 = porcentaje_escala90_con_horas_extras
      RESULTADO_IMPUESTO_ALICUOTA_SIN_HORAS = porcentaje_escala90_sin_con_horas_extras
      RESULTADO_IMPUESTO_DETERMINADO = impuesto_determinado
      ' Reports own withholdings plus the next-year adjustment. Other employers' withholdings are
      ' subtracted in the saldo but are not included here.
      RESULTADO_IMPUESTO_RETENIDO = retenciones_ganancias_del_ejercicio + ajuste_ganancias_siguiente_ejercicio
      RESULTADO_IMPUESTO_PAGOS_CUENTA = 0
      ' The uncapped remainder is reported, so on monthly runs it can differ from the returned
      ' withholding.
      RESULTADO_IMPUESTO_SALDO = retencion_antes_del_tope_porcentaje_maximo
      '-------------------------------------------------------------------
      ' ACUMULADOS MENSUAL:
      For iMES = 1 To mes

         ' Year-to-date report sums, built mostly from the raw monthly values rather than the
         ' taxable figures.
         RESULTADO_REMUNERACION_BRUTA = RESULTADO_REMUNERACION_BRUTA + remuneracion_con_descuento(iMES) + remuneracion_sin_descuento_computable_sac_si(iMES) + remuneracion_sin_descuento_computable_sac_no(iMES)
         RESULTADO_REMUNERACION_BRUTA_EVENTUAL = RESULTADO_REMUNERACION_BRUTA_EVENTUAL + remuneracion_con_descuento_prorrateo_no_habitual(iMES) + remuneracion_sin_descuento_prorrateo_no_habitual(iMES)
         RESULTADO_REMUNERACION_HORAS_EXTRAS = RESULTADO_REMUNERACION_HORAS_EXTRAS + horas_extras_dias_habiles(iMES)
         RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS = RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS + remuneracion_movilidad_viaticos(iMES)
         RESULTADO_REMUNERACION_MATERIAL_DIDACTICO = RESULTADO_REMUNERACION_MATERIAL_DIDACTICO + remuneracion_material_didactico(iMES)
         ' Non-working-day overtime goes in full to the exempt overtime field, while the taxable
         ' sums counted half of it.
         RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO = RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO + horas_extras_dias_no_habiles(iMES)
         RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO = RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO + remuneracion_movilidad_viaticos_exento(iMES)
         RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO = RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO + remuneracion_material_didactico_exento(iMES)

         ' Non-final runs report provisions while the semester is incomplete (mes before 6 for the
         ' first half, before 12 for the second) and paid SAC after that; a final run reports paid
         ' SAC. The semester average against its limit decides the taxed or the exempt field.
         If tipo_liquidacion <> TiposLiquidacionGananciasENUM.liquidacion_final Then
            If iMES <= 6 Then
               If remuneracion_promedio_primer_semestre > LIMITE_1ERSAC_NETO Then
                  If mes < 6 Then
                     RESULTADO_REMUNERACION_SAC_1RACUOTA = RESULTADO_REMUNERACION_SAC_1RACUOTA + remuneracion_provision_sac_con_descuento(iMES) + remuneracion_provision_sac_sin_descuento(iMES)
                  Else
                     RESULTADO_REMUNERACION_SAC_1RACUOTA = RESULTADO_REMUNERACION_SAC_1RACUOTA + remuneracion_sac_con_descuento(iMES) + remuneracion_sac_sin_descuento(iMES)
                  End If
               Else
                  If mes < 6 Then
                     RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO = RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO + remuneracion_provision_sac_con_descuento(iMES) + remuneracion_provision_sac_sin_descuento(iMES)
                  Else
                     RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO = RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO + remuneracion_sac_con_descuento(iMES) + remuneracion_sac_sin_descuento(iMES)
                  End If
               End If
            Else
               If remuneracion_promedio_segundo_semestre > LIMITE_2DOSAC_NETO Then
                  If mes < 12 Then
                     RESULTADO_REMUNERACION_SAC_2DACUOTA = RESULTADO_REMUNERACION_SAC_2DACUOTA + remuneracion_provision_sac_con_descuento(iMES) + remuneracion_provision_sac_sin_descuento(iMES)
                  Else
                     RESULTADO_REMUNERACION_SAC_2DACUOTA = RESULTADO_REMUNERACION_SAC_2DACUOTA + remuneracion_sac_con_descuento(iMES) + remuneracion_sac_sin_descuento(iMES)
                  End If
               Else
                  If mes < 12 Then
                     RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO = RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO + remuneracion_provision_sac_con_descuento(iMES) + remuneracion_provision_sac_sin_descuento(iMES)
                  Else
                     RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO = RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO + remuneracion_sac_con_descuento(iMES) + remuneracion_sac_sin_descuento(iMES)
                  End If

               End If
            End If
         Else
            If iMES <= 6 Then
               If remuneracion_promedio_primer_semestre > LIMITE_1ERSAC_NETO Then
                  RESULTADO_REMUNERACION_SAC_1RACUOTA = RESULTADO_REMUNERACION_SAC_1RACUOTA + remuneracion_sac_con_descuento(iMES) + remuneracion_sac_sin_descuento(iMES)
               Else
                  RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO = RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO + remuneracion_sac_con_descuento(iMES) + remuneracion_sac_sin_descuento(iMES)
               End If
            Else
               If remuneracion_promedio_segundo_semestre > LIMITE_2DOSAC_NETO Then
                  RESULTADO_REMUNERACION_SAC_2DACUOTA = RESULTADO_REMUNERACION_SAC_2DACUOTA + remuneracion_sac_con_descuento(iMES) + remuneracion_sac_sin_descuento(iMES)
               Else
                  RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO = RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO + remuneracion_sac_con_descuento(iMES) + remuneracion_sac_sin_descuento(iMES)
               End If
            End If
         End If


         ' Deductions are reported with their prorated non-habitual shares, matching
         ' descuentos_mes.
         RESULTADO_DEDUCCION_JUBILACION = RESULTADO_DEDUCCION_JUBILACION + ju(iMES) + ju_prorrateo_no_habitual(iMES)
         RESULTADO_DEDUCCION_OBRA_SOCIAL = RESULTADO_DEDUCCION_OBRA_SOCIAL + os(iMES) + os_prorrateo_no_habitual(iMES)
         RESULTADO_DEDUCCION_CUOTA_SINDICAL = RESULTADO_DEDUCCION_CUOTA_SINDICAL + gr(iMES) + gr_prorrateo_no_habitual(iMES)
         RESULTADO_DEDUCCION_OTROS_DESCUENTOS = RESULTADO_DEDUCCION_OTROS_DESCUENTOS + otros_descuentos(iMES)

         RESULTADO_REMUNERACION_EMPLEADORES_BRUTA = RESULTADO_REMUNERACION_EMPLEADORES_BRUTA + remuneracion_con_descuento_empleadores(iMES) + remuneracion_sin_descuento_empleadores(iMES)
         RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL = RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL + remuneracion_con_descuento_prorrateo_no_habitual_empleadores(iMES) + remuneracion_sin_descuento_prorrateo_no_habitual_empleadores(iMES)

         RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES = RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES + horas_extras_dias_habiles_empleadores(iMES)
         RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES = RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES + remuneracion_movilidad_viaticos_empleadores(iMES)
         RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES = RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES + remuneracion_material_didactico_empleadores(iMES)
         RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES = RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES + horas_extras_dias_no_habiles_empleadores(iMES)
         RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES = RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES + remuneracion_movilidad_viaticos_exento_empleadores(iMES)
         RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES = RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES + remuneracion_material_didactico_exento_empleadores(iMES)
         RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES = RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES + ju_empleadores(iMES) + ju_prorrateo_no_habitual_empleadores(iMES)
         RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES = RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES + os_empleadores(iMES) + os_prorrateo_no_habitual_empleadores(iMES)
         RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES = RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES + gr_empleadores(iMES) + gr_prorrateo_no_habitual_empleadores(iMES)
         RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES = RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES + otros_descuentos_empleadores(iMES)

         ' General deductions are reported as declared per month, without caps; the capped amounts
         ' only reduce the net.
         RESULTADO_DEDUCCION_GASTOS_SEPELIO = RESULTADO_DEDUCCION_GASTOS_SEPELIO + gastossepeliomes(iMES)
         RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS = RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS + gastosamortizacionrodados(iMES)
         RESULTADO_DEDUCCION_DONACIONES_FISCO = RESULTADO_DEDUCCION_DONACIONES_FISCO + donacionesfisco(iMES)
         RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS = RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS + intereseshipotecariosmes(iMES)
         RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL = RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL + aportescapitalsocial(iMES)
         RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION = RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION + aportescajaprevision(iMES)
         RESULTADO_DEDUCCION_ALQUILER_VIVIENDA = RESULTADO_DEDUCCION_ALQUILER_VIVIENDA + gastosalquilervivienda(iMES)
         RESULTADO_DEDUCCION_PERSONAL_DOMESTICO = RESULTADO_DEDUCCION_PERSONAL_DOMESTICO + personaldomestico(iMES)
         RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR = RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR + gastosviaticos(iMES)
         RESULTADO_DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO = RESULTADO_DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO + gastosindumentariatrabajo(iMES)


         RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES = RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES + cuotasmedicoasistenciales(iMES)

      Next iMES

      ' These three are year-to-date totals from single queries, reported without the caps.
      RESULTADO_DEDUCCION_SEGURO_VIDA = seguro_vida_contratado_anual
      RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO = plan_retiro_privado_anual
      RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION = cuota_partes_fondos_inversion_anual

      ' los dedu personales
      RESULTADO_DEDUCCION_GNI = deduccion_minimo
      RESULTADO_DEDUCCION_ESPECIAL = deduccion_especial
      ' The reported increments include both earlier months' stored amounts and this month's.
      RESULTADO_DEDUCCION_ESPECIAL_UNO_LEY20628 = deduccion_especial_incrementada_uno_ley_20628_acumulada + DEDUCCION_ESPECIAL_INCREMENTADA_LEY20628
      RESULTADO_DEDUCCION_ESPECIAL_DOS_LEY20628 = deduccion_especial_incrementada_dos_ley_20628_acumulada + DEDUCCION_ESPECIAL_INCREMENTADA_LEY20628_DOS
      RESULTADO_DEDUCCION_HIJOS = deduccion_hijos
      RESULTADO_DEDUCCION_CONYUGE = deduccion_conyuge
      RESULTADO_DEDUCCION_FAMILIARES = deduccion_familiar

      ' Report totals are rebuilt from the RESULTADO_ fields, not from the amounts that priced the
      ' tax, so they can differ from remuneracion_gravada_acumulada and the capped deductions.
      RESULTADO_TOTAL_REMUNERACION_GRAVADA = RESULTADO_REMUNERACION_BRUTA + RESULTADO_REMUNERACION_BRUTA_EVENTUAL + RESULTADO_REMUNERACION_SAC_1RACUOTA + RESULTADO_REMUNERACION_SAC_2DACUOTA + RESULTADO_REMUNERACION_HORAS_EXTRAS + RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS + RESULTADO_REMUNERACION_MATERIAL_DIDACTICO + RESULTADO_REMUNERACION_EMPLEADORES_BRUTA + RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL + RESULTADO_REMUNERACION_EMPLEADORES_SAC_1RACUOTA + RESULTADO_REMUNERACION_EMPLEADORES_SAC_2DACUOTA + RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES + RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES + RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES
      RESULTADO_TOTAL_REMUNERACION_EXENTA = RESULTADO_REMUNERACION_EXENTO + RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO + RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO + RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO + RESULTADO_REMUNERACION_EXENTO_EMPLEADORES + RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES + RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES + RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES + RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO + RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO
      RESULTADO_TOTAL_DEDUCCION_GENERAL = RESULTADO_DEDUCCION_JUBILACION + RESULTADO_DEDUCCION_OBRA_SOCIAL + RESULTADO_DEDUCCION_CUOTA_SINDICAL + RESULTADO_DEDUCCION_OTROS_DESCUENTOS + RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES + RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES + RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES + RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES + RESULTADO_DEDUCCION_SEGURO_VIDA + RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO + RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION + RESULTADO_DEDUCCION_GASTOS_SEPELIO + RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS + RESULTADO_DEDUCCION_DONACIONES_FISCO + RESULTADO_DEDUCCION_HONORARIOS_MEDICOS + RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS + RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL + RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION + RESULTADO_DEDUCCION_ALQUILER_VIVIENDA + RESULTADO_DEDUCCION_PERSONAL_DOMESTICO + RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR + RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES
      RESULTADO_TOTAL_DEDUCCION_PERSONAL = RESULTADO_DEDUCCION_GNI + RESULTADO_DEDUCCION_ESPECIAL + RESULTADO_DEDUCCION_ESPECIAL_UNO_LEY20628 + RESULTADO_DEDUCCION_ESPECIAL_DOS_LEY20628 + RESULTADO_DEDUCCION_ESPECIFICA + RESULTADO_DEDUCCION_FAMILIARES + RESULTADO_DEDUCCION_CONYUGE + RESULTADO_DEDUCCION_HIJOS
      ' This month's increments alone; the two helper functions below return these.
      RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628 = DEDUCCION_ESPECIAL_INCREMENTADA_LEY20628
      RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628 = DEDUCCION_ESPECIAL_INCREMENTADA_LEY20628_DOS
      ' The return value is the withholding for month mes, capped on monthly runs.
      Calcular_ganancias = retencion_ganancias_del_mes
   End Function

   ''' <summary>
   ''' Builds a ClassGanancias, not this class, and calls it as a monthly liquidation with the flag
   ''' False, whatever tipo_liquidacion is passed. The result is that instance's
   ''' RESULTADO_IMPUESTO_DETERMINADO. The parameters shadow this instance's fields of the same
   ''' names, so those fields are untouched.
   ''' </summary>
   Public Function Impuesto(ByVal legajo As Long, anio As Short, ByVal mes As Short, ByVal tipo_liquidacion As Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM, ByVal oCONCEPTOS As Microsoft.VisualBasic.Collection) As Decimal
      Dim G As New ClassGanancias
      Dim retencion_ganancias_del_mes = G.Calcular(legajo, anio, mes, TiposLiquidacionGananciasENUM.liquidacion_mensual, oCONCEPTOS, False)
      Impuesto = G.RESULTADO_IMPUESTO_DETERMINADO
      G = Nothing
      ' AGREGADO_EL 19 DE OCTUBRE DE 2022
   End Function
   ' *****************************************************************************************************************************
   Public Function IncrementoDeduccionEspecialUnoMensualLey20628(ByVal legajo As Long, anio As Short, ByVal mes As Short) As Decimal
      ' Calls ClassGanancias2023.Calcular for a monthly liquidation with no concept collection and
      ' the flag set to True.
      Dim G As New ClassGanancias2023
      ' Because the instance is new, the scalar fields the flag leaves unread are at their initial
      ' zeros, and with no collection only stored receipts count. Only this month's first
      ' increment is returned.
      Dim retencion_ganancias_del_mes = G.Calcular(legajo, anio, mes, TiposLiquidacionGananciasENUM.liquidacion_mensual, Nothing, True)
      IncrementoDeduccionEspecialUnoMensualLey20628 = G.RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628
      G = Nothing
      ' AGREGADO_EL 19 DE OCTUBRE DE 2022
   End Function
   ' *****************************************************************************************************************************
   Public Function IncrementoDeduccionEspecialDosMensualLey20628(ByVal legajo As Long, anio As Short, ByVal mes As Short) As Decimal
      ' Same run as the function above, returning this month's second increment instead.
      Dim G As New ClassGanancias2023
      Dim retencion_ganancias_del_mes = G.Calcular(legajo, anio, mes, TiposLiquidacionGananciasENUM.liquidacion_mensual, Nothing, True)
      IncrementoDeduccionEspecialDosMensualLey20628 = G.RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628
      G = Nothing
      ' AGREGADO_EL 19 DE OCTUBRE DE 2022
   End Function
   ''' <summary>
   ''' Returns the INGRESO column for legajo through its own connection, converting the scalar with
   ''' CDate.
   ''' </summary>
   Public Shared Function SELECT_INGRESO(ByVal Legajo As Long) As Date
      Using cn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn.Open()
         Using cmd = New SqlClient.SqlCommand("SELECT INGRESO FROM LEGAJOS WHERE LEGAJO = @LEGAJO", cn)
            cmd.Parameters.AddWithValue("@LEGAJO", Legajo)
            SELECT_INGRESO = CDate(cmd.ExecuteScalar)
         End Using
      End Using
   End Function
   ''' <summary>
   ''' Returns the EGRESO column, or Nothing, the default Date, when it is NULL. Read is not
   ''' checked, so the legajo row must exist; otherwise reading the column raises an exception.
   ''' </summary>
   Public Shared Function SELECT_EGRESO(ByVal Legajo As Long) As Date
      Using cn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
         cn.Open()
         Using cmd = New SqlClient.SqlCommand("SELECT EGRESO FROM LEGAJOS WHERE LEGAJO = @LEGAJO", cn)
            cmd.Parameters.AddWithValue("@LEGAJO", Legajo)
            Dim DR As SqlClient.SqlDataReader = cmd.ExecuteReader
            DR.Read()
            If IsDBNull(DR("egreso")) = False Then
               SELECT_EGRESO = CDate(DR("egreso"))
            Else
               SELECT_EGRESO = Nothing
            End If
         End Using
      End Using
   End Function
End Class
