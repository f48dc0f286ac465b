Imports System.Data.SqlClient
Imports BrimeLin
Imports BrareTor

''' <summary>
''' Withholding calculation whose results live in Shared fields. Only one calculation's results
''' exist at a time, and calls on different threads overwrite each other's values.
''' </summary>
Public Class oGanancias2020
    ''' <summary>
    ''' Result fields written by Calcular and read by callers after it returns.
    ''' </summary>
    Public Shared RESULTADO_FECHA_DESDE As Date
    ''' <summary>
    ''' Calcular sets this near its end. For ANUAL_FINAL it is 31 December of anio. Otherwise it is
    ''' the exit date from oLEGAJOS.SELECT_EGRESO, clamped to 31 December, or 31 December when no
    ''' exit date is recorded.
    ''' </summary>
    Public Shared RESULTADO_FECHA_HASTA As Date
    ''' <summary>
    ''' The result is stored as a Byte, so the implicit conversion throws OverflowException when the
    ''' month difference goes negative. Example: a start in May and an end in March give 3 - 5 + 1 =
    ''' -1.
    ''' </summary>
    Public Shared RESULTADO_MESES As Byte

    ''' <summary>
    ''' Calcular always stores 0 here, and RESET_GLOBALES leaves it as it is.
    ''' </summary>
    Public Shared RESULTADO_TRANSPORTE_LARGA_DISTANCIA As Byte
    ''' <summary>
    ''' Calcular always stores 1 here, and RESET_GLOBALES leaves it as it is.
    ''' </summary>
    Public Shared RESULTADO_BENEFICIO As Byte
    ''' <summary>
    ''' Year-to-date own-employer gross. Each month from January through mes adds its
    ''' REMUNERACION_BRUTA, REMUNERACION_SAC and REMUNERACION_GRATIFICACION slots.
    ''' </summary>
    Public Shared RESULTADO_REMUNERACION_BRUTA As Decimal
    ''' <summary>
    ''' Holds the sum of the prorated shares of eventual and no-habitual pay through mes. The raw
    ''' eventual amounts recorded in each month are not summed here.
    ''' </summary>
    Public Shared RESULTADO_REMUNERACION_BRUTA_EVENTUAL As Decimal
    Public Shared RESULTADO_REMUNERACION_SAC_1RACUOTA As Decimal
    Public Shared RESULTADO_REMUNERACION_SAC_2DACUOTA As Decimal
    Public Shared RESULTADO_REMUNERACION_HORAS_EXTRAS As Decimal
    Public Shared RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS As Decimal
    Public Shared RESULTADO_REMUNERACION_MATERIAL_DIDACTICO As Decimal
    Public Shared RESULTADO_REMUNERACION_BONOS_PRODUCTIVIDAD As Decimal
    Public Shared RESULTADO_REMUNERACION_FALLO_CAJA As Decimal
    ''' <summary>
    ''' This value is added into RESULTADO_TOTAL_REMUNERACION_EXENTA. In this class only
    ''' RESET_GLOBALES assigns it, so it is zero after a reset and otherwise keeps whatever it held
    ''' before.
    ''' </summary>
    Public Shared RESULTADO_REMUNERACION_EXENTO As Decimal
    Public Shared RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO As Decimal
    Public Shared RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO As Decimal
    Public Shared RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO As Decimal
    Public Shared RESULTADO_REMUNERACION_EXENTO_L27549 As Decimal
    Public Shared RESULTADO_REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO As Decimal
    Public Shared RESULTADO_REMUNERACION_FALLO_CAJA_EXENTO As Decimal
    Public Shared RESULTADO_REMUNERACION_COMPENSACION_GASTOS_TELETRABAJO_EXENTO As Decimal
    Public Shared RESULTADO_REMUNERACION_SAC_1RACUOTA_EXENTO As Decimal
    Public Shared RESULTADO_REMUNERACION_SAC_2DACUOTA_EXENTO As Decimal
    Public Shared RESULTADO_DEDUCCION_JUBILACION As Decimal
    Public Shared RESULTADO_DEDUCCION_OBRA_SOCIAL As Decimal
    Public Shared RESULTADO_DEDUCCION_CUOTA_SINDICAL As Decimal
    Public Shared RESULTADO_DEDUCCION_OTROS_DESCUENTOS As Decimal
    Public Shared RESULTADO_REMUNERACION_EMPLEADORES_BRUTA As Decimal
    Public Shared RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL As Decimal
    ''' <summary>
    ''' This field and RESULTADO_REMUNERACION_EMPLEADORES_SAC_2DACUOTA are added into
    ''' RESULTADO_TOTAL_REMUNERACION_GRAVADA. Within this class only RESET_GLOBALES assigns either
    ''' of them.
    ''' </summary>
    Public Shared RESULTADO_REMUNERACION_EMPLEADORES_SAC_1RACUOTA As Decimal
    Public Shared RESULTADO_REMUNERACION_EMPLEADORES_SAC_2DACUOTA As Decimal
    Public Shared RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES As Decimal
    Public Shared RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES As Decimal
    Public Shared RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES As Decimal
    Public Shared RESULTADO_REMUNERACION_EXENTO_EMPLEADORES As Decimal
    Public Shared RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES As Decimal
    Public Shared RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES As Decimal
    Public Shared RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES As Decimal
    Public Shared RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES As Decimal
    Public Shared RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES As Decimal
    Public Shared RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES As Decimal
    Public Shared RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES As Decimal
    Public Shared RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES As Decimal
    Public Shared RESULTADO_DEDUCCION_SEGURO_VIDA As Decimal
    Public Shared RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO As Decimal
    ''' <summary>
    ''' Calcular copies the year-to-date fund-share deduction here. That deduction is 0 unless tipo
    ''' is ANUAL_FINAL or LIQUIDACION_FINAL.
    ''' </summary>
    Public Shared RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION As Decimal
    Public Shared RESULTADO_DEDUCCION_GASTOS_SEPELIO As Decimal
    Public Shared RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS As Decimal
    Public Shared RESULTADO_DEDUCCION_DONACIONES_FISCO As Decimal
    ''' <summary>
    ''' Receives DEDUCCION_GASTOS_MEDICOS after its 5% cap. Unlike most deduction report fields, it
    ''' therefore holds the same amount that was subtracted for the tax.
    ''' </summary>
    Public Shared RESULTADO_DEDUCCION_HONORARIOS_MEDICOS As Decimal
    Public Shared RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS As Decimal
    Public Shared RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL As Decimal
    Public Shared RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION As Decimal
    Public Shared RESULTADO_DEDUCCION_ALQUILER_VIVIENDA As Decimal
    Public Shared RESULTADO_DEDUCCION_PERSONAL_DOMESTICO As Decimal
    Public Shared RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR As Decimal
    Public Shared RESULTADO_DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO As Decimal
    ''' <summary>
    ''' The minimum non-taxable allowance from GANANCIAS_DEDUCCIONES for mes (December for
    ''' LIQUIDACION_FINAL), plus the employee's MINIMO increments from January to that period.
    ''' </summary>
    Public Shared RESULTADO_DEDUCCION_GNI As Decimal
    ''' <summary>
    ''' The ESPECIAL value from the same GANANCIAS_DEDUCCIONES row, plus the employee's ESPECIAL
    ''' increments over the same months.
    ''' </summary>
    Public Shared RESULTADO_DEDUCCION_ESPECIAL As Decimal
    Public Shared RESULTADO_DEDUCCION_ESPECIAL_UNO_LEY20628 As Decimal
    Public Shared RESULTADO_DEDUCCION_ESPECIAL_DOS_LEY20628 As Decimal
    ''' <summary>
    ''' This value is added into RESULTADO_TOTAL_DEDUCCION_PERSONAL. Within this class only
    ''' RESET_GLOBALES assigns it.
    ''' </summary>
    Public Shared RESULTADO_DEDUCCION_ESPECIFICA As Decimal
    Public Shared RESULTADO_DEDUCCION_FAMILIARES As Decimal
    Public Shared RESULTADO_DEDUCCION_CONYUGE As Decimal
    ''' <summary>
    ''' RESET_GLOBALES zeroes this count, and no other code in this class assigns it.
    ''' </summary>
    Public Shared RESULTADO_CANTIDAD_HIJOS As Integer
    ''' <summary>
    ''' Year-to-date child allowance. For each qualifying child row it adds the table difference
    ''' plus that row's increment sum.
    ''' </summary>
    Public Shared RESULTADO_DEDUCCION_HIJOS As Decimal
    Public Shared RESULTADO_IMPUESTO_REMUNERACION_NETA As Decimal
    ''' <summary>
    ''' The bracket percentage for net income minus accumulated overtime. It is 0 when that amount
    ''' is not positive.
    ''' </summary>
    Public Shared RESULTADO_IMPUESTO_ALICUOTA_90 As Decimal
    Public Shared RESULTADO_IMPUESTO_ALICUOTA_SIN_HORAS As Decimal
    ''' <summary>
    ''' Year-to-date tax from the bracket formula, before anything already withheld is subtracted.
    ''' </summary>
    Public Shared RESULTADO_IMPUESTO_DETERMINADO As Decimal
    ''' <summary>
    ''' Everything subtracted from the determined tax. That is receipt amounts with TIPO_GANANCIAS
    ''' 90 through mes, other employers' RETENCION_GA through the cutoff period, and the RETENCIONES
    ''' sum recorded under the following year.
    ''' </summary>
    Public Shared RESULTADO_IMPUESTO_RETENIDO As Decimal
    Public Shared RESULTADO_IMPUESTO_PAGOS_CUENTA As Decimal
    ''' <summary>
    ''' Determined tax minus RESULTADO_IMPUESTO_RETENIDO. For MENSUAL calls it can exceed the value
    ''' Calcular returns, because the monthly cap applies only to the returned value.
    ''' </summary>
    Public Shared RESULTADO_IMPUESTO_SALDO As Decimal

    ''' <summary>
    ''' Built from report fields, so it differs from the consolidated base used for the tax. Half of
    ''' exempt overtime, which that base includes, does not appear here. Movilidad and material
    ''' didactico, which that base leaves out, do.
    ''' </summary>
    Public Shared RESULTADO_TOTAL_REMUNERACION_GRAVADA As Decimal
    ''' <summary>
    ''' Exempt overtime enters this total at full value, although only half of it enters the
    ''' consolidated tax base.
    ''' </summary>
    Public Shared RESULTADO_TOTAL_REMUNERACION_EXENTA As Decimal
    Public Shared RESULTADO_TOTAL_DEDUCCION_GENERAL As Decimal
    ''' <summary>
    ''' Equals DEDUCCIONES_ESPECIALES inside Calcular whenever RESULTADO_DEDUCCION_ESPECIFICA is
    ''' zero, since the other five parts are copied from the same locals.
    ''' </summary>
    Public Shared RESULTADO_TOTAL_DEDUCCION_PERSONAL As Decimal

    Public Shared RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628 As Decimal
    Public Shared RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628 As Decimal

    ''' <summary>
    ''' Zeros every amount and count field. Dates, RESULTADO_MESES, RESULTADO_BENEFICIO and
    ''' RESULTADO_TRANSPORTE_LARGA_DISTANCIA are left as they are.
    ''' </summary>
    Public Shared Sub RESET_GLOBALES()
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
        ' The four totals are cleared too, though Calcular recomputes all four at its end from the
        ' other report fields.
        RESULTADO_TOTAL_REMUNERACION_GRAVADA = 0
        RESULTADO_TOTAL_REMUNERACION_EXENTA = 0
        RESULTADO_TOTAL_DEDUCCION_GENERAL = 0
        RESULTADO_TOTAL_DEDUCCION_PERSONAL = 0
        RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628 = 0
        RESULTADO_INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628 = 0
    End Sub
    ''' <summary>
    ''' Returns the income-tax withholding for month mes of anio for legajo. The year-to-date tax is
    ''' recomputed from January through mes using the database, plus the in-memory concepts when
    ''' oCONCEPTOS is not Nothing. Tax already withheld is then subtracted. The detailed breakdown
    ''' is written to the Shared RESULTADO fields, which each call overwrites.
    ''' </summary>
    Public Shared Function Calcular(ByVal legajo As Long, ByVal anio As Int16, ByVal mes As Int16, ByVal tipo As Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM, ByVal oCONCEPTOS As Collection) As Decimal
        ' Dim X(12) gives indices 0 to 12. Index 0 is unused and months use 1 to 12, so a mes
        ' outside that range throws IndexOutOfRangeException.
        Dim REMUNERACION_BRUTA(12) As Decimal
        ' Accrued proportional SAC per month. Only the branches that accrue SAC fill it, and only
        ' for the months they accrue. The half-year SAC report fields also read it.
        Dim REMUNERACION_SAC_PROPORCIONAL(12) As Decimal
        Dim REMUNERACION_SAC(12) As Decimal
        Dim REMUNERACION_GRATIFICACION(12) As Decimal
        Dim REMUNERACION_SAC_1RACUOTA(12) As Decimal
        Dim REMUNERACION_SAC_2DACUOTA(12) As Decimal
        Dim REMUNERACION_HORAS_EXTRAS(12) As Decimal
        Dim REMUNERACION_HORAS_EXTRAS_EXENTO(12) As Decimal
        Dim REMUNERACION_MOVILIDAD_VIATICOS(12) As Decimal
        Dim REMUNERACION_MATERIAL_DIDACTICO(12) As Decimal
        Dim REMUNERACION_BRUTA_EVENTUAL(12) As Decimal
        Dim REMUNERACION_NO_HABITUAL(12) As Decimal
        Dim REMUNERACION_MATERIAL_DIDACTICO_EXENTO(12) As Decimal
        Dim REMUNERACION_MOVILIDAD_VIATICOS_EXENTO(12) As Decimal
        Dim DEDUCCION_JUBILACION(12) As Decimal
        ' One twelfth of each month's non-prorated own jubilacion. It is set alongside the
        ' proportional SAC and reported inside RESULTADO_DEDUCCION_JUBILACION.
        Dim DEDUCCION_JUBILACION_SAC(12) As Decimal
        Dim DEDUCCION_OBRA_SOCIAL(12) As Decimal
        Dim DEDUCCION_CUOTA_SINDICAL(12) As Decimal
        Dim DEDUCCION_OTROS_DESCUENTOS(12) As Decimal
        ' The _PRORRATEAR arrays keep raw amounts in the month they were recorded. The matching
        ' _PRORRATEADA arrays receive the spread shares, and only those shares enter the base.
        Dim DEDUCCION_JUBILACION_PRORRATEAR(12) As Decimal
        Dim DEDUCCION_OBRA_SOCIAL_PRORRATEAR(12) As Decimal
        Dim DEDUCCION_CUOTA_SINDICAL_PRORRATEAR(12) As Decimal
        Dim REMUNERACION_BRUTA_EVENTUAL_PRORRATEADA(12) As Decimal
        Dim REMUNERACION_NO_HABITUAL_PRORRATEADA(12) As Decimal
        Dim DEDUCCION_JUBILACION_PRORRATEADA(12) As Decimal
        Dim DEDUCCION_OBRA_SOCIAL_PRORRATEADA(12) As Decimal
        Dim DEDUCCION_CUOTA_SINDICAL_PRORRATEADA(12) As Decimal
        ' The _EMPLEADORES arrays hold other employers' amounts, read per month from
        ' LEGAJOS_F572_OTROS_EMPLEADORES.
        Dim REMUNERACION_BRUTA_EMPLEADORES(12) As Decimal
        Dim REMUNERACION_GRATIFICACION_EMPLEADORES(12) As Decimal
        Dim REMUNERACION_SAC_EMPLEADORES(12) As Decimal
        Dim REMUNERACION_HORAS_EXTRAS_EMPLEADORES(12) As Decimal
        Dim REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES(12) As Decimal
        Dim REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES(12) As Decimal
        Dim REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES(12) As Decimal
        Dim REMUNERACION_BRUTA_EVENTUAL_EMPLEADORES(12) As Decimal
        Dim REMUNERACION_NO_HABITUAL_EMPLEADORES(12) As Decimal
        Dim REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES(12) As Decimal
        Dim REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES(12) As Decimal
        Dim DEDUCCION_JUBILACION_EMPLEADORES(12) As Decimal
        Dim DEDUCCION_OBRA_SOCIAL_EMPLEADORES(12) As Decimal
        Dim DEDUCCION_CUOTA_SINDICAL_EMPLEADORES(12) As Decimal
        Dim DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES(12) As Decimal
        Dim DEDUCCION_JUBILACION_PRORRATEAR_EMPLEADORES(12) As Decimal
        Dim DEDUCCION_OBRA_SOCIAL_PRORRATEAR_EMPLEADORES(12) As Decimal
        Dim DEDUCCION_CUOTA_SINDICAL_PRORRATEAR_EMPLEADORES(12) As Decimal
        Dim REMUNERACION_BRUTA_EVENTUAL_PRORRATEADA_EMPLEADORES(12) As Decimal
        Dim REMUNERACION_NO_HABITUAL_PRORRATEADA_EMPLEADORES(12) As Decimal
        Dim DEDUCCION_JUBILACION_PRORRATEADA_EMPLEADORES(12) As Decimal
        Dim DEDUCCION_OBRA_SOCIAL_PRORRATEADA_EMPLEADORES(12) As Decimal
        Dim DEDUCCION_CUOTA_SINDICAL_PRORRATEADA_EMPLEADORES(12) As Decimal
        ' Deductions the employee declared, filled per month from
        ' LEGAJOS_F572_DEDUCCIONES_GENERALES by concept text.
        Dim CUOTAS_MEDICO_ASISTENCIALES(12) As Decimal
        Dim DONACIONES_FISCO(12) As Decimal
        Dim GASTOS_PERSONAL_SERVICIO_DOMESTICO(12) As Decimal
        Dim INTERESES_HIPOTECARIOS(12) As Decimal
        Dim GASTOS_SEPELIO(12) As Decimal
        Dim GASTOS_AMORTIZACION_RODADOS(12) As Decimal
        Dim APORTES_CAPITAL_SOCIAL(12) As Decimal
        Dim APORTES_CAJA_PREVISION(12) As Decimal
        Dim ALQUILER_VIVIENDA(12) As Decimal
        Dim GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR(12) As Decimal
        Dim GASTOS_INDUMENTARIA_TRABAJO(12) As Decimal

        ' Collects PAGOS_CUENTA amounts from the in-memory concepts and from the receipt rows of
        ' every month through mes.
        Dim MES_RESULTADO As Decimal = 0
        ' Dim already zeroes every slot of a Decimal array. This loop sets indices 1 to 12 to zero
        ' again and leaves index 0 as it is.
        For i = 1 To 12
            REMUNERACION_BRUTA(i) = 0
            REMUNERACION_SAC(i) = 0
            REMUNERACION_GRATIFICACION(i) = 0
            REMUNERACION_HORAS_EXTRAS(i) = 0
            REMUNERACION_HORAS_EXTRAS_EXENTO(i) = 0
            REMUNERACION_MOVILIDAD_VIATICOS(i) = 0
            REMUNERACION_MATERIAL_DIDACTICO(i) = 0
            REMUNERACION_BRUTA_EVENTUAL(i) = 0
            REMUNERACION_NO_HABITUAL(i) = 0
            REMUNERACION_MOVILIDAD_VIATICOS_EXENTO(i) = 0
            REMUNERACION_MATERIAL_DIDACTICO_EXENTO(i) = 0
            REMUNERACION_SAC_1RACUOTA(i) = 0
            REMUNERACION_SAC_2DACUOTA(i) = 0
            REMUNERACION_SAC_PROPORCIONAL(i) = 0
            DEDUCCION_JUBILACION(i) = 0
            DEDUCCION_JUBILACION_SAC(i) = 0
            DEDUCCION_OBRA_SOCIAL(i) = 0
            DEDUCCION_CUOTA_SINDICAL(i) = 0
            DEDUCCION_OTROS_DESCUENTOS(i) = 0
            DEDUCCION_JUBILACION_PRORRATEAR(i) = 0
            DEDUCCION_OBRA_SOCIAL_PRORRATEAR(i) = 0
            DEDUCCION_CUOTA_SINDICAL_PRORRATEAR(i) = 0
            REMUNERACION_BRUTA_EMPLEADORES(i) = 0
            REMUNERACION_GRATIFICACION_EMPLEADORES(i) = 0
            REMUNERACION_HORAS_EXTRAS_EMPLEADORES(i) = 0
            REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES(i) = 0
            REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES(i) = 0
            REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES(i) = 0
            REMUNERACION_BRUTA_EVENTUAL_EMPLEADORES(i) = 0
            REMUNERACION_NO_HABITUAL_EMPLEADORES(i) = 0
            REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES(i) = 0
            REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES(i) = 0
            REMUNERACION_SAC_EMPLEADORES(i) = 0
            DEDUCCION_JUBILACION_EMPLEADORES(i) = 0
            DEDUCCION_OBRA_SOCIAL_EMPLEADORES(i) = 0
            DEDUCCION_CUOTA_SINDICAL_EMPLEADORES(i) = 0
            DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES(i) = 0
            DEDUCCION_JUBILACION_PRORRATEAR_EMPLEADORES(i) = 0
            DEDUCCION_OBRA_SOCIAL_PRORRATEAR_EMPLEADORES(i) = 0
            DEDUCCION_CUOTA_SINDICAL_PRORRATEAR_EMPLEADORES(i) = 0
            CUOTAS_MEDICO_ASISTENCIALES(i) = 0
            DONACIONES_FISCO(i) = 0
            GASTOS_PERSONAL_SERVICIO_DOMESTICO(i) = 0
            INTERESES_HIPOTECARIOS(i) = 0
            GASTOS_SEPELIO(i) = 0
            GASTOS_AMORTIZACION_RODADOS(i) = 0
            APORTES_CAPITAL_SOCIAL(i) = 0
            APORTES_CAJA_PREVISION(i) = 0
            ALQUILER_VIVIENDA(i) = 0
            GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR(i) = 0
            GASTOS_INDUMENTARIA_TRABAJO(i) = 0
        Next i

        ' A Nothing oCONCEPTOS skips this pass. The items walked come from
        ' M_CONCEPTOS.ColeccionConceptosLiquidacion, and every amount lands in month mes.
        If Not oCONCEPTOS Is Nothing Then
            ' Each element must convert to ClassConceptoLiquidacion, or the For Each throws
            ' InvalidCastException. Amounts come from ValorMonto, and tipo decides their sign.
            For Each objetoConcepto As ClassConceptoLiquidacion In M_CONCEPTOS.ColeccionConceptosLiquidacion
                Select Case (objetoConcepto.tipo_ganancias)
                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_BRUTA
                        Select Case (objetoConcepto.tipo)
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoLiquidacionENUM.REMUNERACION
                                ' Within REMUNERACION_BRUTA, remuneraciones add and descuentos
                                ' subtract. Contribuciones patronales go to SAC when computa_SAC
                                ' is set, otherwise to gratificacion. Any other tipo is ignored.
                                REMUNERACION_BRUTA(mes) += objetoConcepto.ValorMonto
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoLiquidacionENUM.DESCUENTO
                                REMUNERACION_BRUTA(mes) -= objetoConcepto.ValorMonto
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoLiquidacionENUM.CONTRIBUCION_PATRONAL
                                If objetoConcepto.computa_SAC Then
                                    REMUNERACION_SAC(mes) += objetoConcepto.ValorMonto
                                Else
                                    REMUNERACION_GRATIFICACION(mes) += objetoConcepto.ValorMonto
                                End If
                        End Select
                    ' Eventual remuneraciones are kept apart and later prorated over the remaining
                    ' months. Other tipos of this category go to REMUNERACION_NO_HABITUAL, which
                    ' enters the base whole in its own month; descuentos subtract.
                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_BRUTA_EVENTUAL
                        If objetoConcepto.tipo = Melrilia_Tipos_SM.mTipos.TiposConceptoLiquidacionENUM.REMUNERACION Then
                            REMUNERACION_BRUTA_EVENTUAL(mes) += objetoConcepto.ValorMonto
                        Else
                            If objetoConcepto.tipo = Melrilia_Tipos_SM.mTipos.TiposConceptoLiquidacionENUM.DESCUENTO Then
                                REMUNERACION_NO_HABITUAL(mes) -= objetoConcepto.ValorMonto
                            Else
                                REMUNERACION_NO_HABITUAL(mes) += objetoConcepto.ValorMonto
                            End If
                        End If
                    ' Overtime and the categories after it use a simpler rule than gross pay. A
                    ' descuento subtracts, and every other tipo adds, contribuciones patronales
                    ' included.
                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_HORAS_EXTRAS
                        If objetoConcepto.tipo = Melrilia_Tipos_SM.mTipos.TiposConceptoLiquidacionENUM.DESCUENTO Then
                            REMUNERACION_HORAS_EXTRAS(mes) -= objetoConcepto.ValorMonto
                        Else
                            REMUNERACION_HORAS_EXTRAS(mes) += objetoConcepto.ValorMonto
                        End If
                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_HORAS_EXTRAS_EXENTO
                        If objetoConcepto.tipo = Melrilia_Tipos_SM.mTipos.TiposConceptoLiquidacionENUM.DESCUENTO Then
                            REMUNERACION_HORAS_EXTRAS_EXENTO(mes) -= objetoConcepto.ValorMonto
                        Else
                            REMUNERACION_HORAS_EXTRAS_EXENTO(mes) += objetoConcepto.ValorMonto
                        End If
                    ' In this in-memory pass, movilidad, material didactico and their exempt forms
                    ' accept every non-descuento tipo. The receipt-row pass below counts only tipo
                    ' REMUNERACION for them and skips descuentos entirely.
                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_MOVILIDAD_VIATICOS
                        If objetoConcepto.tipo = Melrilia_Tipos_SM.mTipos.TiposConceptoLiquidacionENUM.DESCUENTO Then
                            REMUNERACION_MOVILIDAD_VIATICOS(mes) -= objetoConcepto.ValorMonto
                        Else
                            REMUNERACION_MOVILIDAD_VIATICOS(mes) += objetoConcepto.ValorMonto
                        End If
                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_MOVILIDAD_VIATICOS_EXENTO
                        If objetoConcepto.tipo = Melrilia_Tipos_SM.mTipos.TiposConceptoLiquidacionENUM.DESCUENTO Then
                            REMUNERACION_MOVILIDAD_VIATICOS_EXENTO(mes) -= objetoConcepto.ValorMonto
                        Else
                            REMUNERACION_MOVILIDAD_VIATICOS_EXENTO(mes) += objetoConcepto.ValorMonto
                        End If
                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_MATERIAL_DIDACTICO
                        If objetoConcepto.tipo = Melrilia_Tipos_SM.mTipos.TiposConceptoLiquidacionENUM.DESCUENTO Then
                            REMUNERACION_MATERIAL_DIDACTICO(mes) -= objetoConcepto.ValorMonto
                        Else
                            REMUNERACION_MATERIAL_DIDACTICO(mes) += objetoConcepto.ValorMonto
                        End If
                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_MATERIAL_DIDACTICO_EXENTO
                        If objetoConcepto.tipo = Melrilia_Tipos_SM.mTipos.TiposConceptoLiquidacionENUM.DESCUENTO Then
                            REMUNERACION_MATERIAL_DIDACTICO_EXENTO(mes) -= objetoConcepto.ValorMonto
                        Else
                            REMUNERACION_MATERIAL_DIDACTICO_EXENTO(mes) += objetoConcepto.ValorMonto
                        End If
                    ' SAC cuotas recorded in month mes matter beyond their amount. When mes is 6
                    ' or 12, a nonzero cuota decides which branch further down sets how SAC enters
                    ' the base.
                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_SAC_1RACUOTA
                        If objetoConcepto.tipo = Melrilia_Tipos_SM.mTipos.TiposConceptoLiquidacionENUM.DESCUENTO Then
                            REMUNERACION_SAC_1RACUOTA(mes) -= objetoConcepto.ValorMonto
                        Else
                            REMUNERACION_SAC_1RACUOTA(mes) += objetoConcepto.ValorMonto
                        End If
                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_SAC_2DACUOTA
                        If objetoConcepto.tipo = Melrilia_Tipos_SM.mTipos.TiposConceptoLiquidacionENUM.DESCUENTO Then
                            REMUNERACION_SAC_2DACUOTA(mes) -= objetoConcepto.ValorMonto
                        Else
                            REMUNERACION_SAC_2DACUOTA(mes) += objetoConcepto.ValorMonto
                        End If
                    ' Deductions flagged prorratear_ganancias go to the _PRORRATEAR arrays and are
                    ' spread over the remaining months like eventual pay. The rest count in full
                    ' in their month.
                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_JUBILACION
                        If objetoConcepto.prorratear_ganancias = False Then
                            DEDUCCION_JUBILACION(mes) += objetoConcepto.ValorMonto
                        Else
                            DEDUCCION_JUBILACION_PRORRATEAR(mes) += objetoConcepto.ValorMonto
                        End If
                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_OBRA_SOCIAL
                        If objetoConcepto.prorratear_ganancias = False Then
                            DEDUCCION_OBRA_SOCIAL(mes) += objetoConcepto.ValorMonto
                        Else
                            DEDUCCION_OBRA_SOCIAL_PRORRATEAR(mes) += objetoConcepto.ValorMonto
                        End If
                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_CUOTA_SINDICAL
                        If objetoConcepto.prorratear_ganancias = False Then
                            DEDUCCION_CUOTA_SINDICAL(mes) += objetoConcepto.ValorMonto
                        Else
                            DEDUCCION_CUOTA_SINDICAL_PRORRATEAR(mes) += objetoConcepto.ValorMonto
                        End If
                    ' Otros descuentos add whatever the tipo and ignore prorratear_ganancias, so
                    ' they always count whole in month mes.
                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_OTROS_DESCUENTOS
                        DEDUCCION_OTROS_DESCUENTOS(mes) += objetoConcepto.ValorMonto
                    ' Empty Case bodies do not fall through in Visual Basic. RETENCION_GANANCIAS,
                    ' and every category listed after PAGOS_CUENTA, match here and add nothing.
                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.RETENCION_GANANCIAS
                    ' PAGOS_CUENTA amounts go to MES_RESULTADO and not to any month array, so they
                    ' never reach the consolidated base.
                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.PAGOS_CUENTA
                        MES_RESULTADO += objetoConcepto.ValorMonto
                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_EXENTO
                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_BONOS_PRODUCTIVIDAD
                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_FALLO_CAJA
                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_ADELANTOS_VACACIONES
                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO
                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_FALLO_CAJA_EXENTO
                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_COMPENSACION_GASTOS_TELETRABAJO_EXENTO
                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_EXENTO_POR_L27549
                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_SAC_1RACUOTA_EXENTO
                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_SAC_2DACUOTA_EXENTO
                    Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES
                End Select
            Next

        End If

        ' One connection per month. Receipt lines for each month from January through mes of anio
        ' accumulate into that month's slot.
        For i = 1 To mes
            ' Disposing the connection at the end of each iteration also ends the reader Rx, which
            ' has no Close call in this loop.
            Using conn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                conn.Open()
                ' The inner join drops receipt lines whose CODIGO has no CONCEPTOS row, so such
                ' lines add nothing to any month.
                Dim sentencia As String = "SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO, " +
                    "LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, CONCEPTOS.TIPO_GANANCIAS, CONCEPTOS.PRORRATEAR_GANANCIAS " +
                    "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON " +
                    "CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " +
                    "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @legajo AND LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @anio " +
                    "AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @mes"
                Using comm As New SqlCommand(sentencia, conn)
                    ' @mes is the loop month i. Month mes is also read from the database here. So
                    ' when receipt lines for mes are already stored and oCONCEPTOS is also given,
                    ' both sets add into the same slot.
                    comm.Parameters.AddWithValue("@legajo", legajo)
                    comm.Parameters.AddWithValue("@anio", anio)
                    comm.Parameters.AddWithValue("@mes", i)
                    Dim Rx As SqlDataReader
                    Rx = comm.ExecuteReader
                    Do While Rx.Read
                        ' SqlDataReader name lookup falls back to a case-insensitive match, so
                        ' "tipo_ganancias" reaches the TIPO_GANANCIAS column.
                        Select Case CShort(Rx("tipo_ganancias"))
                            ' CShort and CByte throw InvalidCastException if TIPO_GANANCIAS or
                            ' TIPO hold NULL. MONTO must likewise hold a value in rows of the
                            ' categories that read it.
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_BRUTA
                                If CByte(Rx("TIPO")) = Melrilia_Tipos_SM.mTipos.TiposConceptoLiquidacionENUM.REMUNERACION Then
                                    ' The amount goes into slot i, the month the receipt belongs
                                    ' to, which differs from mes except on the last pass.
                                    REMUNERACION_BRUTA(i) += CDec(Rx("MONTO"))
                                Else
                                    ' Here any non-remuneration row of this category goes to
                                    ' REMUNERACION_SAC; descuentos subtract, the rest add.
                                    If CByte(Rx("TIPO")) = Melrilia_Tipos_SM.mTipos.TiposConceptoLiquidacionENUM.DESCUENTO Then REMUNERACION_SAC(i) -= CDec(Rx("MONTO")) Else REMUNERACION_SAC(i) += CDec(Rx("MONTO"))
                                End If
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_MOVILIDAD_VIATICOS
                                ' For these categories only rows of tipo REMUNERACION count; other
                                ' tipos are skipped.
                                If CByte(Rx("TIPO")) = Melrilia_Tipos_SM.mTipos.TiposConceptoLiquidacionENUM.REMUNERACION Then REMUNERACION_MOVILIDAD_VIATICOS(i) += CDec(Rx("MONTO"))
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_MOVILIDAD_VIATICOS_EXENTO
                                If CByte(Rx("TIPO")) = Melrilia_Tipos_SM.mTipos.TiposConceptoLiquidacionENUM.REMUNERACION Then REMUNERACION_MOVILIDAD_VIATICOS_EXENTO(i) += CDec(Rx("MONTO"))
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_MATERIAL_DIDACTICO
                                If CByte(Rx("TIPO")) = Melrilia_Tipos_SM.mTipos.TiposConceptoLiquidacionENUM.REMUNERACION Then REMUNERACION_MATERIAL_DIDACTICO(i) += CDec(Rx("MONTO"))
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_MATERIAL_DIDACTICO_EXENTO
                                If CByte(Rx("TIPO")) = Melrilia_Tipos_SM.mTipos.TiposConceptoLiquidacionENUM.REMUNERACION Then REMUNERACION_MATERIAL_DIDACTICO_EXENTO(i) += CDec(Rx("MONTO"))
                            ' Overtime rows keep the sign rule of the in-memory pass. Descuentos
                            ' subtract and every other tipo adds.
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_HORAS_EXTRAS
                                If CByte(Rx("TIPO")) = Melrilia_Tipos_SM.mTipos.TiposConceptoLiquidacionENUM.DESCUENTO Then REMUNERACION_HORAS_EXTRAS(i) -= CDec(Rx("MONTO")) Else REMUNERACION_HORAS_EXTRAS(i) += CDec(Rx("MONTO"))
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_HORAS_EXTRAS_EXENTO
                                If CByte(Rx("TIPO")) = Melrilia_Tipos_SM.mTipos.TiposConceptoLiquidacionENUM.DESCUENTO Then REMUNERACION_HORAS_EXTRAS_EXENTO(i) -= CDec(Rx("MONTO")) Else REMUNERACION_HORAS_EXTRAS_EXENTO(i) += CDec(Rx("MONTO"))
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_BRUTA_EVENTUAL
                                If CByte(Rx("TIPO")) = Melrilia_Tipos_SM.mTipos.TiposConceptoLiquidacionENUM.REMUNERACION Then
                                    REMUNERACION_BRUTA_EVENTUAL(i) += CDec(Rx("MONTO"))
                                Else
                                    If CByte(Rx("TIPO")) = Melrilia_Tipos_SM.mTipos.TiposConceptoLiquidacionENUM.DESCUENTO Then REMUNERACION_NO_HABITUAL(i) -= CDec(Rx("MONTO")) Else REMUNERACION_NO_HABITUAL(i) += CDec(Rx("MONTO"))
                                End If
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_SAC_1RACUOTA
                                If CByte(Rx("TIPO")) = Melrilia_Tipos_SM.mTipos.TiposConceptoLiquidacionENUM.DESCUENTO Then REMUNERACION_SAC_1RACUOTA(i) -= CDec(Rx("MONTO")) Else REMUNERACION_SAC_1RACUOTA(i) += CDec(Rx("MONTO"))
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_SAC_2DACUOTA
                                If CByte(Rx("TIPO")) = Melrilia_Tipos_SM.mTipos.TiposConceptoLiquidacionENUM.DESCUENTO Then REMUNERACION_SAC_2DACUOTA(i) -= CDec(Rx("MONTO")) Else REMUNERACION_SAC_2DACUOTA(i) += CDec(Rx("MONTO"))
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_JUBILACION
                                ' CBool on PRORRATEAR_GANANCIAS routes the amount. False counts it
                                ' whole in month i; True sends it to the array that is spread over
                                ' the remaining months.
                                If CBool(Rx("PRORRATEAR_GANANCIAS")) = False Then DEDUCCION_JUBILACION(i) += CDec(Rx("MONTO")) Else DEDUCCION_JUBILACION_PRORRATEAR(i) += CDec(Rx("MONTO"))
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_OBRA_SOCIAL
                                If CBool(Rx("PRORRATEAR_GANANCIAS")) = False Then DEDUCCION_OBRA_SOCIAL(i) += CDec(Rx("MONTO")) Else DEDUCCION_OBRA_SOCIAL_PRORRATEAR(i) += CDec(Rx("MONTO"))
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_CUOTA_SINDICAL
                                If CBool(Rx("PRORRATEAR_GANANCIAS")) = False Then DEDUCCION_CUOTA_SINDICAL(i) += CDec(Rx("MONTO")) Else DEDUCCION_CUOTA_SINDICAL_PRORRATEAR(i) += CDec(Rx("MONTO"))
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_OTROS_DESCUENTOS
                                ' Otros descuentos add the row amount whatever its TIPO.
                                DEDUCCION_OTROS_DESCUENTOS(i) += CDec(Rx("MONTO"))
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.PAGOS_CUENTA
                                ' Adds to the same MES_RESULTADO total that the in-memory pass
                                ' fed.
                                MES_RESULTADO += CDec(Rx("MONTO"))
                            ' These categories are matched and dropped. Any code with no Case
                            ' here, RETENCION_GANANCIAS among them, adds nothing either. Medical
                            ' cuotas reach the calculation through the F572 query below instead.
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_EXENTO
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_BONOS_PRODUCTIVIDAD
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_FALLO_CAJA
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_ADELANTOS_VACACIONES
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_FALLO_CAJA_EXENTO
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_COMPENSACION_GASTOS_TELETRABAJO_EXENTO
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_EXENTO_POR_L27549
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_SAC_1RACUOTA_EXENTO
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.REMUNERACION_SAC_2DACUOTA_EXENTO
                            Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES
                        End Select
                    Loop
                End Using
            End Using
        Next

        For i = 1 To mes
            ' Period keys are "YYYY/MM" with zero padding, e.g. "2020/03". Text comparisons such
            ' as PERIODO <= @periodo therefore follow calendar order within and across years.
            Dim PERIODO As String
            PERIODO = Format(anio, "0000") & "/" & Format(i, "00")
            ' Each month opens one connection that runs the other-employer reader and then eleven
            ' scalar sums, one per declared deduction concept.
            Using conn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                conn.Open()
                ' Every matching row is added, so several rows for one period accumulate in the
                ' same slot.
                Dim sentencia As String = "SELECT * FROM LEGAJOS_F572_OTROS_EMPLEADORES " +
                    "WHERE LEGAJO = @legajo AND EJERCICIO = @ejercicio AND PERIODO = @periodo"
                Using comm As New SqlCommand(sentencia, conn)
                    comm.Parameters.AddWithValue("@legajo", legajo)
                    ' EJERCICIO is matched as text. Elsewhere Str(anio) adds a leading space for
                    ' positive numbers, and LTrim removes it, giving the same text as here.
                    comm.Parameters.AddWithValue("@ejercicio", LTrim(anio.ToString))
                    comm.Parameters.AddWithValue("@periodo", PERIODO)
                    Dim Rx As SqlDataReader
                    Rx = comm.ExecuteReader
                    Do While Rx.Read
                        ' Other-employer mapping: bruto1 is habitual gross and bruto2 is prorated
                        ' like eventual pay. For each retention pair, the 1 column counts in its
                        ' month and the 2 column is prorated.
                        REMUNERACION_BRUTA_EVENTUAL_EMPLEADORES(i) += CDec(Rx("bruto2"))
                        REMUNERACION_SAC_EMPLEADORES(i) += CDec(Rx("sac"))
                        ' CDec throws on NULL, so every numeric column read in this loop must hold
                        ' a value in each row.
                        DEDUCCION_JUBILACION_EMPLEADORES(i) += CDec(Rx("retencion_ju1"))
                        DEDUCCION_JUBILACION_PRORRATEAR_EMPLEADORES(i) += CDec(Rx("retencion_ju2"))
                        DEDUCCION_OBRA_SOCIAL_EMPLEADORES(i) += CDec(Rx("retencion_os1"))
                        DEDUCCION_OBRA_SOCIAL_PRORRATEAR_EMPLEADORES(i) += CDec(Rx("retencion_os2"))
                        DEDUCCION_CUOTA_SINDICAL_EMPLEADORES(i) += CDec(Rx("retencion_gr1"))
                        DEDUCCION_CUOTA_SINDICAL_PRORRATEAR_EMPLEADORES(i) += CDec(Rx("retencion_gr2"))
                        DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES(i) += CDec(Rx("otras_retenciones"))
                        REMUNERACION_BRUTA_EMPLEADORES(i) += CDec(Rx("bruto1"))
                    Loop
                    ' The reader must be closed before ExecuteScalar runs on the same connection.
                    ' SqlClient allows only one open reader per connection unless
                    ' MultipleActiveResultSets is enabled.
                    Rx.Close()
                End Using
                ' ISNULL(SUM(...), 0) always returns a number, so CDec never receives DBNull when
                ' a month has no entries.
                sentencia = "SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'CUOTAS MEDICAS' AND LEGAJO = @legajo AND EJERCICIO = @ejercicio AND PERIODO = @periodo"
                Using comm As New SqlCommand(sentencia, conn)
                    comm.Parameters.AddWithValue("@legajo", legajo)
                    comm.Parameters.AddWithValue("@ejercicio", LTrim(anio.ToString))
                    comm.Parameters.AddWithValue("@periodo", PERIODO)
                    CUOTAS_MEDICO_ASISTENCIALES(i) += CDec(comm.ExecuteScalar())
                End Using
                ' Each of the following queries sums one CONCEPTO value given as literal text.
                ' Rows with any other CONCEPTO value are not read by this loop.
                sentencia = "SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'DONACIONES' AND LEGAJO = @legajo AND EJERCICIO = @ejercicio AND PERIODO = @periodo"
                Using comm As New SqlCommand(sentencia, conn)
                    comm.Parameters.AddWithValue("@legajo", legajo)
                    comm.Parameters.AddWithValue("@ejercicio", LTrim(anio.ToString))
                    comm.Parameters.AddWithValue("@periodo", PERIODO)
                    DONACIONES_FISCO(i) += CDec(comm.ExecuteScalar())
                End Using
                sentencia = "SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'PERSONAL DOMESTICO' AND LEGAJO = @legajo AND EJERCICIO = @ejercicio AND PERIODO = @periodo"
                Using comm As New SqlCommand(sentencia, conn)
                    comm.Parameters.AddWithValue("@legajo", legajo)
                    comm.Parameters.AddWithValue("@ejercicio", LTrim(anio.ToString))
                    comm.Parameters.AddWithValue("@periodo", PERIODO)
                    GASTOS_PERSONAL_SERVICIO_DOMESTICO(i) += CDec(comm.ExecuteScalar())
                End Using
                sentencia = "SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'INTERESES HIPOTECARIOS' AND LEGAJO = @legajo AND EJERCICIO = @ejercicio AND PERIODO = @periodo"
                Using comm As New SqlCommand(sentencia, conn)
                    comm.Parameters.AddWithValue("@legajo", legajo)
                    comm.Parameters.AddWithValue("@ejercicio", LTrim(anio.ToString))
                    comm.Parameters.AddWithValue("@periodo", PERIODO)
                    INTERESES_HIPOTECARIOS(i) += CDec(comm.ExecuteScalar())
                End Using
                sentencia = "SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'SEPELIO' AND LEGAJO = @legajo AND EJERCICIO = @ejercicio AND PERIODO = @periodo"
                Using comm As New SqlCommand(sentencia, conn)
                    comm.Parameters.AddWithValue("@legajo", legajo)
                    comm.Parameters.AddWithValue("@ejercicio", LTrim(anio.ToString))
                    comm.Parameters.AddWithValue("@periodo", PERIODO)
                    GASTOS_SEPELIO(i) += CDec(comm.ExecuteScalar())
                End Using
                sentencia = "SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'AMORTIZACION RODADOS' AND LEGAJO = @legajo AND EJERCICIO = @ejercicio AND PERIODO = @periodo"
                Using comm As New SqlCommand(sentencia, conn)
                    comm.Parameters.AddWithValue("@legajo", legajo)
                    comm.Parameters.AddWithValue("@ejercicio", LTrim(anio.ToString))
                    comm.Parameters.AddWithValue("@periodo", PERIODO)
                    GASTOS_AMORTIZACION_RODADOS(i) += CDec(comm.ExecuteScalar())
                End Using
                sentencia = "SELECT ISNULL(SUM(MONTO), 0)  FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'APORTES CAPITAL SOCIAL' AND LEGAJO = @legajo AND EJERCICIO = @ejercicio AND PERIODO = @periodo"
                Using comm As New SqlCommand(sentencia, conn)
                    comm.Parameters.AddWithValue("@legajo", legajo)
                    comm.Parameters.AddWithValue("@ejercicio", LTrim(anio.ToString))
                    comm.Parameters.AddWithValue("@periodo", PERIODO)
                    APORTES_CAPITAL_SOCIAL(i) += CDec(comm.ExecuteScalar())
                End Using
                sentencia = "SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'APORTES CAJA PREVISION' AND LEGAJO = @legajo AND EJERCICIO = @ejercicio AND PERIODO = @periodo"
                Using comm As New SqlCommand(sentencia, conn)
                    comm.Parameters.AddWithValue("@legajo", legajo)
                    comm.Parameters.AddWithValue("@ejercicio", LTrim(anio.ToString))
                    comm.Parameters.AddWithValue("@periodo", PERIODO)
                    APORTES_CAJA_PREVISION(i) += CDec(comm.ExecuteScalar())
                End Using
                sentencia = "SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'ALQUILER VIVIENDA' AND LEGAJO = @legajo AND EJERCICIO = @ejercicio AND PERIODO = @periodo"
                Using comm As New SqlCommand(sentencia, conn)
                    comm.Parameters.AddWithValue("@legajo", legajo)
                    comm.Parameters.AddWithValue("@ejercicio", LTrim(anio.ToString))
                    comm.Parameters.AddWithValue("@periodo", PERIODO)
                    ALQUILER_VIVIENDA(i) += CDec(comm.ExecuteScalar())
                End Using
                sentencia = "SELECT ISNULL(SUM(MONTO), 0) FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'VIATICOS PAGADOS POR EMPLEADOR' AND LEGAJO = @legajo AND EJERCICIO = @ejercicio AND PERIODO = @periodo"
                Using comm As New SqlCommand(sentencia, conn)
                    comm.Parameters.AddWithValue("@legajo", legajo)
                    comm.Parameters.AddWithValue("@ejercicio", LTrim(anio.ToString))
                    comm.Parameters.AddWithValue("@periodo", PERIODO)
                    GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR(i) += CDec(comm.ExecuteScalar())
                End Using
                sentencia = "SELECT ISNULL(SUM(MONTO), 0)  FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'INDUMENTARIA TRABAJO' AND LEGAJO = @legajo AND EJERCICIO = @ejercicio AND PERIODO = @periodo"
                Using comm As New SqlCommand(sentencia, conn)
                    comm.Parameters.AddWithValue("@legajo", legajo)
                    comm.Parameters.AddWithValue("@ejercicio", LTrim(anio.ToString))
                    comm.Parameters.AddWithValue("@periodo", PERIODO)
                    GASTOS_INDUMENTARIA_TRABAJO(i) += CDec(comm.ExecuteScalar())
                End Using
            End Using
        Next

        ' The spread arrays are accumulated with += below, so they must start at zero. Dim already
        ' gives zeros, and this loop sets them again.
        For i = 1 To 12
            REMUNERACION_BRUTA_EVENTUAL_PRORRATEADA(i) = 0
            REMUNERACION_NO_HABITUAL_PRORRATEADA(i) = 0
            REMUNERACION_BRUTA_EVENTUAL_PRORRATEADA_EMPLEADORES(i) = 0
            REMUNERACION_NO_HABITUAL_PRORRATEADA_EMPLEADORES(i) = 0
            DEDUCCION_JUBILACION_PRORRATEADA(i) = 0
            DEDUCCION_OBRA_SOCIAL_PRORRATEADA(i) = 0
            DEDUCCION_CUOTA_SINDICAL_PRORRATEADA(i) = 0
            DEDUCCION_JUBILACION_PRORRATEADA_EMPLEADORES(i) = 0
            DEDUCCION_OBRA_SOCIAL_PRORRATEADA_EMPLEADORES(i) = 0
            DEDUCCION_CUOTA_SINDICAL_PRORRATEADA_EMPLEADORES(i) = 0
        Next

        ' Each prorated amount is spread evenly over the months left in the year, counting its own
        ' month. An amount recorded in month j is split into 13 - j shares, and month i collects
        ' one share from every month j up to i. Example: 1200 of eventual pay in March (j = 3)
        ' gives 1200 / 10 = 120 to each month from March on. Through May the consolidated base
        ' holds 360 of it, and by December it holds all 1200.
        For i = 1 To mes
            For j = 1 To i
                ' cuotas runs from 12 for January down to 1 for December. The divisor is therefore
                ' never zero, and an amount recorded in December counts whole in December.
                Dim cuotas As Integer = 12 - j + 1
                ' Decimal division keeps about 28 significant digits. So 1000 split over 3 months
                ' gives 333.333… per share, and the three shares add back to 999.999… rather than
                ' exactly 1000.
                REMUNERACION_BRUTA_EVENTUAL_PRORRATEADA(i) += (REMUNERACION_BRUTA_EVENTUAL(j) / cuotas)
                REMUNERACION_NO_HABITUAL_PRORRATEADA(i) += (REMUNERACION_NO_HABITUAL(j) / cuotas)
                REMUNERACION_BRUTA_EVENTUAL_PRORRATEADA_EMPLEADORES(i) += (REMUNERACION_BRUTA_EVENTUAL_EMPLEADORES(j) / cuotas)
                REMUNERACION_NO_HABITUAL_PRORRATEADA_EMPLEADORES(i) += (REMUNERACION_NO_HABITUAL_EMPLEADORES(j) / cuotas)
                DEDUCCION_JUBILACION_PRORRATEADA(i) += (DEDUCCION_JUBILACION_PRORRATEAR(j) / cuotas)
                DEDUCCION_OBRA_SOCIAL_PRORRATEADA(i) += (DEDUCCION_OBRA_SOCIAL_PRORRATEAR(j) / cuotas)
                DEDUCCION_CUOTA_SINDICAL_PRORRATEADA(i) += (DEDUCCION_CUOTA_SINDICAL_PRORRATEAR(j) / cuotas)
                DEDUCCION_JUBILACION_PRORRATEADA_EMPLEADORES(i) += (DEDUCCION_JUBILACION_PRORRATEAR_EMPLEADORES(j) / cuotas)
                DEDUCCION_OBRA_SOCIAL_PRORRATEADA_EMPLEADORES(i) += (DEDUCCION_OBRA_SOCIAL_PRORRATEAR_EMPLEADORES(j) / cuotas)
                DEDUCCION_CUOTA_SINDICAL_PRORRATEADA_EMPLEADORES(i) += (DEDUCCION_CUOTA_SINDICAL_PRORRATEAR_EMPLEADORES(j) / cuotas)
            Next
        Next

        ' Year-to-date taxable gross. Each month from January to mes adds its HABITUAL plus
        ' NO_HABITUAL.
        Dim REMUNERACION_BRUTA_CONSOLIDADA As Decimal = 0
        ' Year-to-date mandatory deductions. Each month from January to mes adds its
        ' DEDUCCIONES_MES.
        Dim DEDUCCIONES_CONSOLIDADAS As Decimal = 0
        Dim REMUNERACION_HORAS_EXTRAS_ACUMULADA As Decimal = 0
        ' These are overwritten at the start of every month's iteration, so nothing carries from
        ' one month to the next.
        Dim HABITUAL, NO_HABITUAL, DEDUCCIONES_MES As Decimal

        ' This chooses how SAC enters the base. A nonzero December SAC (either cuota) means both
        ' half-year payments are recorded, so actual amounts are used for every month. Otherwise,
        ' a nonzero June SAC means the first half is settled, and only months 7 onward accrue a
        ' proportional SAC. With neither, every month accrues the proportional share. The arrays
        ' are filled only up to mes, so index 12 can be nonzero only when mes is 12, and index 6
        ' only when mes is at least 6. Earlier months always take a later branch.
        If (REMUNERACION_SAC_1RACUOTA(12) + REMUNERACION_SAC_2DACUOTA(12)) <> 0 Then
            ' Every month through mes enters with its actual SAC cuotas. No proportional SAC is
            ' accrued, and no extra twelfth of jubilacion is added in this branch.
            For i = 1 To mes
                ' Only the two exempt-overtime terms are halved, because division binds tighter
                ' than addition. 10000 of exempt overtime adds 5000, and every other term is added
                ' whole. HABITUAL carries the first SAC cuota and NO_HABITUAL the second; both go
                ' into the same cumulative gross.
                HABITUAL = REMUNERACION_BRUTA(i) +
                    REMUNERACION_BRUTA_EVENTUAL_PRORRATEADA(i) +
                    REMUNERACION_HORAS_EXTRAS(i) +
                    REMUNERACION_HORAS_EXTRAS_EXENTO(i) / 2 +
                    REMUNERACION_BRUTA_EMPLEADORES(i) +
                    REMUNERACION_BRUTA_EVENTUAL_PRORRATEADA_EMPLEADORES(i) +
                    REMUNERACION_HORAS_EXTRAS_EMPLEADORES(i) +
                    REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES(i) / 2 +
                    REMUNERACION_SAC_1RACUOTA(i)

                ' Raw REMUNERACION_BRUTA_EVENTUAL never appears in either sum. Only its prorated
                ' share enters, through HABITUAL, while REMUNERACION_NO_HABITUAL enters whole in
                ' its own month.
                NO_HABITUAL = REMUNERACION_SAC(i) +
                    REMUNERACION_GRATIFICACION(i) +
                    REMUNERACION_NO_HABITUAL(i) +
                    REMUNERACION_GRATIFICACION_EMPLEADORES(i) +
                    REMUNERACION_NO_HABITUAL_EMPLEADORES(i) +
                    REMUNERACION_SAC_2DACUOTA(i)

                REMUNERACION_BRUTA_CONSOLIDADA = REMUNERACION_BRUTA_CONSOLIDADA + HABITUAL + NO_HABITUAL

                ' The month's mandatory deductions from both employers. Direct amounts and the
                ' spread shares of prorated ones are both included.
                DEDUCCIONES_MES = DEDUCCION_JUBILACION(i) +
                    DEDUCCION_OBRA_SOCIAL(i) +
                    DEDUCCION_CUOTA_SINDICAL(i) +
                    DEDUCCION_OTROS_DESCUENTOS(i) +
                    DEDUCCION_JUBILACION_PRORRATEADA(i) +
                    DEDUCCION_OBRA_SOCIAL_PRORRATEADA(i) +
                    DEDUCCION_CUOTA_SINDICAL_PRORRATEADA(i) +
                    DEDUCCION_JUBILACION_EMPLEADORES(i) +
                    DEDUCCION_OBRA_SOCIAL_EMPLEADORES(i) +
                    DEDUCCION_CUOTA_SINDICAL_EMPLEADORES(i) +
                    DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES(i) +
                    DEDUCCION_JUBILACION_PRORRATEADA_EMPLEADORES(i) +
                    DEDUCCION_OBRA_SOCIAL_PRORRATEADA_EMPLEADORES(i) +
                    DEDUCCION_CUOTA_SINDICAL_PRORRATEADA_EMPLEADORES(i)

                DEDUCCIONES_CONSOLIDADAS += DEDUCCIONES_MES
            Next
        Else
            ' Reached only when December holds no SAC cuota, so this test decides between the June
            ' branch and the branch with full accrual.
            If (REMUNERACION_SAC_1RACUOTA(6) + REMUNERACION_SAC_2DACUOTA(6)) <> 0 Then
                For i = 1 To mes
                    ' Months 1 to 6 are handled exactly as in the December branch, with actual
                    ' cuotas and no accrual.
                    If i <= 6 Then
                        HABITUAL = REMUNERACION_BRUTA(i) +
                        REMUNERACION_BRUTA_EVENTUAL_PRORRATEADA(i) +
                        REMUNERACION_HORAS_EXTRAS(i) +
                        REMUNERACION_HORAS_EXTRAS_EXENTO(i) / 2 +
                        REMUNERACION_BRUTA_EMPLEADORES(i) +
                        REMUNERACION_BRUTA_EVENTUAL_PRORRATEADA_EMPLEADORES(i) +
                        REMUNERACION_HORAS_EXTRAS_EMPLEADORES(i) +
                        REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES(i) / 2 +
                        REMUNERACION_SAC_1RACUOTA(i)
                        NO_HABITUAL = REMUNERACION_SAC(i) +
                        REMUNERACION_GRATIFICACION(i) +
                        REMUNERACION_NO_HABITUAL(i) +
                        REMUNERACION_GRATIFICACION_EMPLEADORES(i) +
                        REMUNERACION_NO_HABITUAL_EMPLEADORES(i) +
                        REMUNERACION_SAC_2DACUOTA(i)
                        REMUNERACION_BRUTA_CONSOLIDADA = REMUNERACION_BRUTA_CONSOLIDADA + HABITUAL + NO_HABITUAL
                        DEDUCCIONES_MES = DEDUCCION_JUBILACION(i) +
                        DEDUCCION_OBRA_SOCIAL(i) +
                        DEDUCCION_CUOTA_SINDICAL(i) +
                        DEDUCCION_OTROS_DESCUENTOS(i) +
                        DEDUCCION_JUBILACION_PRORRATEADA(i) +
                        DEDUCCION_OBRA_SOCIAL_PRORRATEADA(i) +
                        DEDUCCION_CUOTA_SINDICAL_PRORRATEADA(i) +
                        DEDUCCION_JUBILACION_EMPLEADORES(i) +
                        DEDUCCION_OBRA_SOCIAL_EMPLEADORES(i) +
                        DEDUCCION_CUOTA_SINDICAL_EMPLEADORES(i) +
                        DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES(i) +
                        DEDUCCION_JUBILACION_PRORRATEADA_EMPLEADORES(i) +
                        DEDUCCION_OBRA_SOCIAL_PRORRATEADA_EMPLEADORES(i) +
                        DEDUCCION_CUOTA_SINDICAL_PRORRATEADA_EMPLEADORES(i)
                        DEDUCCIONES_CONSOLIDADAS += DEDUCCIONES_MES
                    Else
                        ' From July on, the cuota arrays are left out of HABITUAL and NO_HABITUAL,
                        ' and the accrued proportional SAC takes their place.
                        HABITUAL = REMUNERACION_BRUTA(i) +
                        REMUNERACION_BRUTA_EVENTUAL_PRORRATEADA(i) +
                        REMUNERACION_HORAS_EXTRAS(i) +
                        REMUNERACION_HORAS_EXTRAS_EXENTO(i) / 2 +
                        REMUNERACION_BRUTA_EMPLEADORES(i) +
                        REMUNERACION_BRUTA_EVENTUAL_PRORRATEADA_EMPLEADORES(i) +
                        REMUNERACION_HORAS_EXTRAS_EMPLEADORES(i) +
                        REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES(i) / 2
                        NO_HABITUAL = REMUNERACION_SAC(i) +
                        REMUNERACION_GRATIFICACION(i) +
                        REMUNERACION_NO_HABITUAL(i) +
                        REMUNERACION_GRATIFICACION_EMPLEADORES(i) +
                        REMUNERACION_NO_HABITUAL_EMPLEADORES(i)
                        ' One twelfth of the month's habitual pay plus REMUNERACION_SAC is accrued
                        ' as proportional SAC. It is computed before being added to HABITUAL, so
                        ' the share is not taken on itself. Example: HABITUAL 120000 and
                        ' REMUNERACION_SAC 0 give 10000, and HABITUAL becomes 130000.
                        REMUNERACION_SAC_PROPORCIONAL(i) = (HABITUAL + REMUNERACION_SAC(i)) / 12
                        HABITUAL += REMUNERACION_SAC_PROPORCIONAL(i)
                        REMUNERACION_BRUTA_CONSOLIDADA = REMUNERACION_BRUTA_CONSOLIDADA + HABITUAL + NO_HABITUAL
                        DEDUCCIONES_MES = DEDUCCION_JUBILACION(i) +
                        DEDUCCION_OBRA_SOCIAL(i) +
                        DEDUCCION_CUOTA_SINDICAL(i) +
                        DEDUCCION_OTROS_DESCUENTOS(i) +
                        DEDUCCION_JUBILACION_PRORRATEADA(i) +
                        DEDUCCION_OBRA_SOCIAL_PRORRATEADA(i) +
                        DEDUCCION_CUOTA_SINDICAL_PRORRATEADA(i) +
                        DEDUCCION_JUBILACION_EMPLEADORES(i) +
                        DEDUCCION_OBRA_SOCIAL_EMPLEADORES(i) +
                        DEDUCCION_CUOTA_SINDICAL_EMPLEADORES(i) +
                        DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES(i) +
                        DEDUCCION_JUBILACION_PRORRATEADA_EMPLEADORES(i) +
                        DEDUCCION_OBRA_SOCIAL_PRORRATEADA_EMPLEADORES(i) +
                        DEDUCCION_CUOTA_SINDICAL_PRORRATEADA_EMPLEADORES(i)
                        ' The retirement contribution on the accrued SAC is one twelfth of the
                        ' own-employer, non-prorated jubilacion only. Prorated and other-employer
                        ' jubilacion add nothing here. Example: 13200 withheld in the month adds
                        ' 1100 of deduction.
                        DEDUCCION_JUBILACION_SAC(i) = DEDUCCION_JUBILACION(i) / 12
                        DEDUCCIONES_MES += DEDUCCION_JUBILACION_SAC(i)
                        DEDUCCIONES_CONSOLIDADAS += DEDUCCIONES_MES
                    End If

                Next
            Else
                For i = 1 To mes
                    HABITUAL = REMUNERACION_BRUTA(i) +
                    REMUNERACION_BRUTA_EVENTUAL_PRORRATEADA(i) +
                    REMUNERACION_HORAS_EXTRAS(i) +
                    REMUNERACION_HORAS_EXTRAS_EXENTO(i) / 2 +
                    REMUNERACION_BRUTA_EMPLEADORES(i) +
                    REMUNERACION_BRUTA_EVENTUAL_PRORRATEADA_EMPLEADORES(i) +
                    REMUNERACION_HORAS_EXTRAS_EMPLEADORES(i) +
                    REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES(i) / 2
                    NO_HABITUAL = REMUNERACION_SAC(i) +
                    REMUNERACION_GRATIFICACION(i) +
                    REMUNERACION_NO_HABITUAL(i) +
                    REMUNERACION_GRATIFICACION_EMPLEADORES(i) +
                    REMUNERACION_NO_HABITUAL_EMPLEADORES(i)
                    ' The same accrual as in the June branch, here from January on. Example:
                    ' HABITUAL 90000 and REMUNERACION_SAC 6000 give (90000 + 6000) / 12 = 8000.
                    REMUNERACION_SAC_PROPORCIONAL(i) = (HABITUAL + REMUNERACION_SAC(i)) / 12
                    HABITUAL += REMUNERACION_SAC_PROPORCIONAL(i)
                    REMUNERACION_BRUTA_CONSOLIDADA = REMUNERACION_BRUTA_CONSOLIDADA + HABITUAL + NO_HABITUAL
                    DEDUCCIONES_MES = DEDUCCION_JUBILACION(i) +
                    DEDUCCION_OBRA_SOCIAL(i) +
                    DEDUCCION_CUOTA_SINDICAL(i) +
                    DEDUCCION_OTROS_DESCUENTOS(i) +
                    DEDUCCION_JUBILACION_PRORRATEADA(i) +
                    DEDUCCION_OBRA_SOCIAL_PRORRATEADA(i) +
                    DEDUCCION_CUOTA_SINDICAL_PRORRATEADA(i) +
                    DEDUCCION_JUBILACION_EMPLEADORES(i) +
                    DEDUCCION_OBRA_SOCIAL_EMPLEADORES(i) +
                    DEDUCCION_CUOTA_SINDICAL_EMPLEADORES(i) +
                    DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES(i) +
                    DEDUCCION_JUBILACION_PRORRATEADA_EMPLEADORES(i) +
                    DEDUCCION_OBRA_SOCIAL_PRORRATEADA_EMPLEADORES(i) +
                    DEDUCCION_CUOTA_SINDICAL_PRORRATEADA_EMPLEADORES(i)
                    ' This mirrors the June branch. Every month gets the extra twelfth of its own
                    ' non-prorated jubilacion, matching the proportional SAC accrued above.
                    DEDUCCION_JUBILACION_SAC(i) = DEDUCCION_JUBILACION(i) / 12
                    DEDUCCIONES_MES += DEDUCCION_JUBILACION_SAC(i)
                    DEDUCCIONES_CONSOLIDADAS += DEDUCCIONES_MES
                Next

            End If
        End If

        Dim GASTOS_DEDUCCIONES As Decimal = 0

        ' Cumulative gross less mandatory deductions, year to date. It is the starting point for
        ' the general deductions and for the medical-fee cap.
        GASTOS_DEDUCCIONES = REMUNERACION_BRUTA_CONSOLIDADA -
            DEDUCCIONES_CONSOLIDADAS

        For i = 1 To mes
            ' Taxable overtime from all employers, year to date. It is subtracted from net income
            ' only to choose the tax bracket.
            REMUNERACION_HORAS_EXTRAS_ACUMULADA = REMUNERACION_HORAS_EXTRAS_ACUMULADA + REMUNERACION_HORAS_EXTRAS(i) + REMUNERACION_HORAS_EXTRAS_EMPLEADORES(i)
        Next

        ' Table number passed to every GANANCIAS_DEDUCCIONES lookup in this method, including the
        ' family-allowance reads further down.
        Dim tabla As Int16 = 1
        Dim mes_hasta As Int16

        ' LIQUIDACION_FINAL reads the allowance table and the increments through December; every
        ' other type reads them through mes. The tax scale and caps still use mes.
        If tipo = Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM.LIQUIDACION_FINAL Then
            mes_hasta = 12
        Else
            mes_hasta = mes
        End If


        ' Both values start from the GANANCIAS_DEDUCCIONES row and then grow by the employee's
        ' increments. The minimum also caps domestic staff, rent and viaticos below.
        Dim GANANCIAS_MINIMO_NO_IMPONIBLE, GANANCIAS_ESPECIAL As Decimal
        ' Each _PROCESO total is the year-to-date sum through mes, after any cap applied below.
        Dim DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES_PROCESO As Decimal = 0
        Dim DEDUCCION_DONACIONES_FISCO_PROCESO As Decimal = 0
        Dim DEDUCCION_PERSONAL_DOMESTICO_PROCESO As Decimal = 0
        Dim DEDUCCION_INTERESES_HIPOTECARIOS_PROCESO As Decimal = 0
        Dim DEDUCCION_GASTOS_SEPELIO_PROCESO As Decimal = 0
        Dim DEDUCCION_GASTOS_AMORTIZACION_RODADOS_PROCESO As Decimal = 0
        Dim DEDUCCION_APORTES_CAPITAL_SOCIAL_PROCESO As Decimal = 0
        Dim DEDUCCION_APORTES_CAJA_PREVISION_PROCESO As Decimal = 0
        Dim DEDUCCION_ALQUILER_VIVIENDA_PROCESO As Decimal = 0
        Dim DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR_PROCESO As Decimal = 0
        Dim DEDUCCION_INDUMENTARIA As Decimal = 0
        ' This connection runs three commands in turn, and each reader is closed before the next
        ' command executes.
        Using conn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            conn.Open()
            Dim sentencia As String = "SELECT * FROM GANANCIAS_DEDUCCIONES " +
                "WHERE PERIODO = @periodo AND TABLA = @tabla"
            Using comm As New SqlCommand(sentencia, conn)
                ' One row per period and table is expected; tabla is always 1 in this method and
                ' only the first row is read.
                comm.Parameters.AddWithValue("@periodo", Format(anio, "0000") & "/" & Format(mes_hasta, "00"))
                comm.Parameters.AddWithValue("@tabla", tabla)
                Dim Rx As SqlDataReader
                Rx = comm.ExecuteReader
                If Rx.Read() Then
                    ' CDec throws on NULL, so MINIMO and ESPECIAL must hold values in the row
                    ' found.
                    GANANCIAS_MINIMO_NO_IMPONIBLE = CDec(Rx("MINIMO"))
                    GANANCIAS_ESPECIAL = CDec(Rx("ESPECIAL"))
                Else
                    ' No allowance row stops the calculation with an error to the caller. No
                    ' shared RESULTADO field has been written yet, so they keep the previous run's
                    ' values.
                    Err.Raise(vbObjectError + 513, "Librería de Código estático", "No se encontró el registro en la tabla de deducciones al calcular Retención de Ganancias.")
                End If
                Rx.Close()
            End Using

            ' Adds the employee's increments from January to mes_hasta. SUM over no rows yields
            ' NULLs, which are skipped.
            sentencia = "SELECT SUM(MINIMO) AS SUMA_MINIMO, SUM(ESPECIAL) AS SUMA_ESPECIAL FROM LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES " +
                "WHERE LEGAJO = @legajo AND " +
                "PERIODO >= @desde AND PERIODO <= @hasta"
            ' Increments are read from January through mes_hasta. For LIQUIDACION_FINAL this
            ' includes increments for months after mes.
            Using comm As New SqlCommand(sentencia, conn)
                comm.Parameters.AddWithValue("@legajo", legajo)
                comm.Parameters.AddWithValue("@desde", Format(anio, "0000") & "/01")
                comm.Parameters.AddWithValue("@hasta", Format(anio, "0000") & "/" & Format(mes_hasta, "00"))
                Dim Rx As SqlDataReader
                Rx = comm.ExecuteReader
                If Rx.Read Then
                    If Not IsDBNull(Rx("suma_especial")) Then
                        GANANCIAS_ESPECIAL += CDec(Rx("suma_especial"))
                    End If
                    If Not IsDBNull(Rx("suma_minimo")) Then
                        GANANCIAS_MINIMO_NO_IMPONIBLE += CDec(Rx("suma_minimo"))
                    End If
                End If

                Rx.Close()
            End Using

            sentencia = "SELECT * FROM GANANCIAS_TOPES_DEDUCCIONES " +
                "WHERE PERIODO = @periodo"
            Using comm As New SqlCommand(sentencia, conn)
                comm.Parameters.AddWithValue("@periodo", Format(anio, "0000") & "/" & Format(mes, "00"))
                Dim Rx As SqlDataReader
                Rx = comm.ExecuteReader
                ' Precondition: GANANCIAS_TOPES_DEDUCCIONES must hold a row for anio/mes. Read()
                ' is not checked, and reading a column with no current row throws
                ' InvalidOperationException.
                Rx.Read()

                ' Example: 500000 declared through mes against a minimum of 450000 counts 450000.
                For i = 1 To mes
                    DEDUCCION_PERSONAL_DOMESTICO_PROCESO += GASTOS_PERSONAL_SERVICIO_DOMESTICO(i)
                Next
                ' Domestic-staff expenses are capped at GANANCIAS_MINIMO_NO_IMPONIBLE after the
                ' employee's increments were added, so those increments raise this cap too.
                If DEDUCCION_PERSONAL_DOMESTICO_PROCESO > GANANCIAS_MINIMO_NO_IMPONIBLE Then
                    DEDUCCION_PERSONAL_DOMESTICO_PROCESO = GANANCIAS_MINIMO_NO_IMPONIBLE
                End If

                For i = 1 To mes
                    DEDUCCION_INTERESES_HIPOTECARIOS_PROCESO += INTERESES_HIPOTECARIOS(i)
                Next

                ' The mortgage-interest and funeral caps come from the GANANCIAS_TOPES_DEDUCCIONES
                ' row for anio/mes.
                If DEDUCCION_INTERESES_HIPOTECARIOS_PROCESO > CDec(Rx("intereses_hipotecarios")) Then
                    ' Example: 120000 of interest against a cap of 100000 counts 100000. A NULL
                    ' cap column makes CDec throw.
                    DEDUCCION_INTERESES_HIPOTECARIOS_PROCESO = CDec(Rx("intereses_hipotecarios"))
                End If

                For i = 1 To mes
                    DEDUCCION_GASTOS_SEPELIO_PROCESO += GASTOS_SEPELIO(i)
                Next

                If DEDUCCION_GASTOS_SEPELIO_PROCESO > CDec(Rx("gastos_sepelio")) Then
                    DEDUCCION_GASTOS_SEPELIO_PROCESO = CDec(Rx("gastos_sepelio"))
                End If

                ' Amortizacion rodados, the two aportes and indumentaria are summed with no cap in
                ' this method.
                For i = 1 To mes
                    DEDUCCION_GASTOS_AMORTIZACION_RODADOS_PROCESO += GASTOS_AMORTIZACION_RODADOS(i)
                Next

                For i = 1 To mes
                    DEDUCCION_APORTES_CAPITAL_SOCIAL_PROCESO += APORTES_CAPITAL_SOCIAL(i)
                Next

                For i = 1 To mes
                    DEDUCCION_APORTES_CAJA_PREVISION_PROCESO += APORTES_CAJA_PREVISION(i)
                Next

                For i = 1 To mes
                    ' 40% of each month's rent counts, then the total is capped at
                    ' GANANCIAS_MINIMO_NO_IMPONIBLE. Example: 30000 a month over three months
                    ' counts 36000.
                    DEDUCCION_ALQUILER_VIVIENDA_PROCESO += ALQUILER_VIVIENDA(i) * 0.4D
                Next
                If DEDUCCION_ALQUILER_VIVIENDA_PROCESO > GANANCIAS_MINIMO_NO_IMPONIBLE Then
                    DEDUCCION_ALQUILER_VIVIENDA_PROCESO = GANANCIAS_MINIMO_NO_IMPONIBLE
                End If

                For i = 1 To mes
                    DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR_PROCESO += GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR(i)
                Next
                ' Travel expenses paid by the employer are capped at 40% of
                ' GANANCIAS_MINIMO_NO_IMPONIBLE. Example: 200000 allows up to 80000.
                If DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR_PROCESO > GANANCIAS_MINIMO_NO_IMPONIBLE * 0.4D Then
                    DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR_PROCESO = GANANCIAS_MINIMO_NO_IMPONIBLE * 0.4D
                End If

                For i = 1 To mes
                    DEDUCCION_INDUMENTARIA += GASTOS_INDUMENTARIA_TRABAJO(i)
                Next

            End Using
        End Using

        Dim DEDUCCION_GASTOS_MEDICOS As Decimal = 0
        Dim DEDUCCION_SEGURO_VIDA As Decimal = 0
        Dim DEDUCCION_CUOTAPARTES_FONDOS_INVERSION As Decimal = 0
        Dim DEDUCCION_PLAN_RETIRO_PRIVADO As Decimal = 0

        ' This is the base for the 5% caps on cuotas and donations below. DEDUCCION_GASTOS_MEDICOS
        ' and the three variables declared after it are still zero here. They are filled later,
        ' and only for final settlements, so they never reduce this base.
        Dim GANANCIA_NETA_IMPONIBLE As Decimal =
            GASTOS_DEDUCCIONES -
            DEDUCCION_PERSONAL_DOMESTICO_PROCESO -
            DEDUCCION_INTERESES_HIPOTECARIOS_PROCESO -
            DEDUCCION_GASTOS_SEPELIO_PROCESO -
            DEDUCCION_GASTOS_AMORTIZACION_RODADOS_PROCESO -
            DEDUCCION_APORTES_CAPITAL_SOCIAL_PROCESO -
            DEDUCCION_APORTES_CAJA_PREVISION_PROCESO -
            DEDUCCION_ALQUILER_VIVIENDA_PROCESO -
            DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR_PROCESO -
            DEDUCCION_INDUMENTARIA -
            DEDUCCION_GASTOS_MEDICOS -
            DEDUCCION_SEGURO_VIDA -
            DEDUCCION_CUOTAPARTES_FONDOS_INVERSION -
            DEDUCCION_PLAN_RETIRO_PRIVADO

        For i = 1 To mes
            DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES_PROCESO += CUOTAS_MEDICO_ASISTENCIALES(i)
        Next
        ' Cuotas medico asistenciales are capped at 5% of GANANCIA_NETA_IMPONIBLE. Example: a base
        ' of 600000 caps them at 30000. When the base is negative the cap is negative and replaces
        ' the sum.
        If DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES_PROCESO > (GANANCIA_NETA_IMPONIBLE * 5) / 100 Then
            DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES_PROCESO = (GANANCIA_NETA_IMPONIBLE * 5) / 100
        End If

        For i = 1 To mes
            DEDUCCION_DONACIONES_FISCO_PROCESO += DONACIONES_FISCO(i)
        Next
        ' Donations use the same 5% cap on the same base.
        If DEDUCCION_DONACIONES_FISCO_PROCESO > (GANANCIA_NETA_IMPONIBLE * 5) / 100 Then
            DEDUCCION_DONACIONES_FISCO_PROCESO = (GANANCIA_NETA_IMPONIBLE * 5) / 100
        End If

        ' Medical fees, life insurance, fund shares and private retirement plans are read
        ' year-to-date with PERIODO <= period. Only ANUAL_FINAL and LIQUIDACION_FINAL read them;
        ' other types leave them zero.
        If tipo = Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM.ANUAL_FINAL Or tipo = Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM.LIQUIDACION_FINAL Then

            ' A separate connection serves the four year-to-date sums. PERIODO <= cutoff within
            ' EJERCICIO anio takes every period of the ejercicio up to mes.
            Using conn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                conn.Open()
                Dim sentencia As String = "SELECT SUM(MONTO) " +
                           "FROM LEGAJOS_F572_DEDUCCIONES_GENERALES " +
                           "WHERE CONCEPTO = 'GASTOS MEDICOS' AND " +
                           "LEGAJO = @legajo AND " +
                           "EJERCICIO = @ejercicio AND PERIODO <= @periodo"
                Using comm As New SqlCommand(sentencia, conn)
                    comm.Parameters.AddWithValue("@legajo", legajo)
                    comm.Parameters.AddWithValue("@ejercicio", LTrim(Str(anio)))
                    comm.Parameters.AddWithValue("@periodo", Format(anio, "0000") & "/" & Format(mes, "00"))
                    Dim Rx As SqlDataReader
                    Rx = comm.ExecuteReader
                    ' SUM without GROUP BY returns one row, which is NULL when nothing matches.
                    ' The NULL case leaves the deduction at 0.
                    If Rx.Read Then
                        If Not IsDBNull(Rx(0)) Then
                            ' Medical fees are capped at 5% of GASTOS_DEDUCCIONES, income before
                            ' any general deduction. The caps on cuotas and donations use
                            ' GANANCIA_NETA_IMPONIBLE instead. Example: 800000 gives a cap of
                            ' 40000.
                            If CDec(Rx(0)) > ((GASTOS_DEDUCCIONES * 5) / 100) Then
                                DEDUCCION_GASTOS_MEDICOS = ((GASTOS_DEDUCCIONES * 5) / 100)
                            Else
                                ' Below the cap, the declared sum counts in full.
                                DEDUCCION_GASTOS_MEDICOS = CDec(Rx(0))
                            End If

                        Else
                            DEDUCCION_GASTOS_MEDICOS = 0
                        End If
                    Else
                        DEDUCCION_GASTOS_MEDICOS = 0
                    End If
                End Using
                sentencia = "SELECT SUM(MONTO) " +
                    "FROM LEGAJOS_F572_DEDUCCIONES_GENERALES " +
                    "WHERE CONCEPTO = 'SEGURO DE VIDA' AND " +
                    "LEGAJO = @legajo AND " +
                    "EJERCICIO = @ejercicio AND PERIODO <= @periodo"
                Using comm As New SqlCommand(sentencia, conn)
                    comm.Parameters.AddWithValue("@legajo", legajo)
                    comm.Parameters.AddWithValue("@ejercicio", LTrim(Str(anio)))
                    comm.Parameters.AddWithValue("@periodo", Format(anio, "0000") & "/" & Format(mes, "00"))
                    Dim Rx As SqlDataReader
                    Rx = comm.ExecuteReader
                    If Rx.Read Then
                        If Not IsDBNull(Rx(0)) Then
                            ' Life insurance, fund shares and retirement plans enter uncapped at
                            ' their year-to-date sum.
                            DEDUCCION_SEGURO_VIDA = CDec(Rx(0))
                        Else
                            DEDUCCION_SEGURO_VIDA = 0
                        End If
                    Else
                        DEDUCCION_SEGURO_VIDA = 0
                    End If
                    Rx.Close()
                End Using
                sentencia = "SELECT SUM(MONTO) " +
                        "FROM LEGAJOS_F572_DEDUCCIONES_GENERALES " +
                        "WHERE CONCEPTO = 'CUOTAPARTES FONDOS INVERSION' AND " +
                        "LEGAJO = @legajo AND " +
                        "EJERCICIO = @ejercicio AND PERIODO <= @periodo"
                Using comm As New SqlCommand(sentencia, conn)
                    comm.Parameters.AddWithValue("@legajo", legajo)
                    comm.Parameters.AddWithValue("@ejercicio", LTrim(Str(anio)))
                    comm.Parameters.AddWithValue("@periodo", Format(anio, "0000") & "/" & Format(mes, "00"))
                    Dim Rx As SqlDataReader
                    Rx = comm.ExecuteReader
                    If Rx.Read Then
                        If Not IsDBNull(Rx(0)) Then
                            DEDUCCION_CUOTAPARTES_FONDOS_INVERSION = CDec(Rx(0))
                        Else
                            DEDUCCION_CUOTAPARTES_FONDOS_INVERSION = 0
                        End If
                    Else
                        DEDUCCION_CUOTAPARTES_FONDOS_INVERSION = 0
                    End If
                    Rx.Close()
                End Using
                sentencia = "SELECT SUM(MONTO) " +
                        "FROM LEGAJOS_F572_DEDUCCIONES_GENERALES " +
                        "WHERE CONCEPTO = 'PLAN DE RETIRO PRIVADO' AND " +
                        "LEGAJO = @legajo AND " +
                        "EJERCICIO = @ejercicio AND PERIODO <= @periodo"
                Using comm As New SqlCommand(sentencia, conn)
                    comm.Parameters.AddWithValue("@legajo", legajo)
                    comm.Parameters.AddWithValue("@ejercicio", LTrim(Str(anio)))
                    comm.Parameters.AddWithValue("@periodo", Format(anio, "0000") & "/" & Format(mes, "00"))
                    Dim Rx As SqlDataReader
                    Rx = comm.ExecuteReader
                    If Rx.Read Then
                        If Not IsDBNull(Rx(0)) Then
                            DEDUCCION_PLAN_RETIRO_PRIVADO = CDec(Rx(0))
                        Else
                            DEDUCCION_PLAN_RETIRO_PRIVADO = 0
                        End If
                    Else
                        DEDUCCION_PLAN_RETIRO_PRIVADO = 0
                    End If
                    Rx.Close()
                End Using
            End Using

        End If

        ' Only these items reduce the cumulative taxable income, including amortizacion rodados,
        ' the two aportes, alquiler, viaticos and indumentaria.
        Dim DEDUCCION_GENERAL As Decimal = DEDUCCION_GASTOS_SEPELIO_PROCESO +
            DEDUCCION_GASTOS_AMORTIZACION_RODADOS_PROCESO +
            DEDUCCION_APORTES_CAPITAL_SOCIAL_PROCESO +
            DEDUCCION_APORTES_CAJA_PREVISION_PROCESO +
            DEDUCCION_ALQUILER_VIVIENDA_PROCESO +
            DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR_PROCESO +
            DEDUCCION_INDUMENTARIA +
            DEDUCCION_INTERESES_HIPOTECARIOS_PROCESO +
            DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES_PROCESO +
            DEDUCCION_PERSONAL_DOMESTICO_PROCESO +
            DEDUCCION_DONACIONES_FISCO_PROCESO +
            DEDUCCION_GASTOS_MEDICOS +
            DEDUCCION_SEGURO_VIDA +
            DEDUCCION_CUOTAPARTES_FONDOS_INVERSION +
            DEDUCCION_PLAN_RETIRO_PRIVADO

        ' Example: GASTOS_DEDUCCIONES 900000 and DEDUCCION_GENERAL 150000 leave 750000. The
        ' personal allowances are subtracted from that amount next.
        Dim GANANCIA_NETA_IMPONIBLE_ACUMULADA As Decimal = GASTOS_DEDUCCIONES - DEDUCCION_GENERAL

        ' Year-to-date allowances per relation. Each row of LEGAJOS_F572_DEDUCCIONES_FAMILIA adds
        ' to one of them.
        Dim GANANCIAS_CONYUGE_ACUMULADO_PROCESO As Decimal = 0
        Dim GANANCIAS_FAMILIAR_ACUMULADO_PROCESO As Decimal = 0
        Dim GANANCIA_HIJOS_ACUMULADO_PROCESO As Decimal = 0
        Using conn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            ' Rx walks the family rows, while Rx2 and Rx3 run the nested lookups on the same
            ' connection.
            Dim Rx, Rx2, Rx3 As SqlDataReader

            Dim parentesco As String
            conn.Open()
            ' Every row with PERIODO up to the cutoff in the ejercicio is read, whatever its own
            ' period.
            Dim sentencia As String = "SELECT * FROM LEGAJOS_F572_DEDUCCIONES_FAMILIA " +
                "WHERE LEGAJO = @legajo AND EJERCICIO = @ejercicio " +
                "AND PERIODO <= @periodo"
            Using comm As New SqlCommand(sentencia, conn)
                comm.Parameters.AddWithValue("@legajo", legajo)
                comm.Parameters.AddWithValue("@ejercicio", LTrim(Str(anio)))
                comm.Parameters.AddWithValue("@periodo", Format(anio, "0000") & "/" & Format(mes, "00"))
                Rx = comm.ExecuteReader
                ' Each row adds its own allowance. A person with rows in several periods up to the
                ' cutoff is counted once per row.
                Do While Rx.Read
                    parentesco = Rx("parentesco").ToString

                    ' The cases match the exact text "HIJO" and "CONYUGE"; any other value falls
                    ' to Case Else.
                    Select Case parentesco
                        Case "HIJO"
                            ' DateSerial with day 0 rolls back to the last day of the previous
                            ' month, so the age test uses the last day of mes. Example: anio 2020,
                            ' mes 2 gives 29 February 2020; mes 12 gives 31 December. A child with
                            ' incapacitado set qualifies at any age.
                            If Anios(CDate(Rx("nacimiento")), DateSerial(anio, mes + 1, 0)) < 24 Or CBool(Rx("incapacitado")) Then
                                ' Table value at the month before the start, to be subtracted
                                ' below. It stays 0 for a January start.
                                Dim GANANCIA_FAMILIAR_ACUMULADO_INPO As Decimal = 0
                                ' Only the month of fecha_alta and fecha_baja is used; an alta in an
                                ' earlier year counts from January. Both columns must hold dates,
                                ' because CDate on a null value throws.
                                Dim mesIniNOHIJ As Integer = Month(CDate(Rx("fecha_alta")))
                                If Year(CDate(Rx("fecha_alta"))) < anio Then mesIniNOHIJ = 1
                                ' When the start month is after January, the allowance accrued
                                ' through the previous month is read, so that months before the
                                ' start are removed.
                                If mesIniNOHIJ > 1 Then
                                    ' Rx2 is opened while Rx is still reading on the same
                                    ' connection. SqlClient allows that only when the connection
                                    ' string enables MultipleActiveResultSets; otherwise
                                    ' ExecuteReader throws InvalidOperationException.
                                    Using comm2 As New SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @periodo AND TABLA = @tabla", conn)
                                        ' anio.ToString gives the same four-digit text as
                                        ' Format(anio, "0000") for years 1000 to 9999, so these
                                        ' keys match the padded keys used elsewhere. Example: a
                                        ' start in April reads period 2020/03.
                                        comm2.Parameters.AddWithValue("@periodo", anio.ToString & "/" & Format(mesIniNOHIJ - 1, "00"))
                                        comm2.Parameters.AddWithValue("@tabla", tabla)
                                        Rx2 = comm2.ExecuteReader
                                        ' A GANANCIAS_DEDUCCIONES row must exist for each period
                                        ' looked up here. Read() is not checked, so a missing row
                                        ' makes the column read throw.
                                        Rx2.Read()
                                        ' The HIJO column of that GANANCIAS_DEDUCCIONES row gives
                                        ' the start-side value.
                                        GANANCIA_FAMILIAR_ACUMULADO_INPO = CDec(Rx2("hijo"))
                                        Rx2.Close()
                                    End Using
                                Else
                                    GANANCIA_FAMILIAR_ACUMULADO_INPO = 0
                                End If
                                Dim GANANCIA_FAMILIAR_ACUMULADO_OUTPO As Decimal = 0

                                Dim mesFinNOHIJ As Integer = Month(CDate(Rx("fecha_baja")))
                                ' Clamping the end month to mes keeps the allowance year-to-date;
                                ' months after the one being processed never count.
                                If mesFinNOHIJ > mes Then
                                    mesFinNOHIJ = mes
                                End If
                                ' The end-side value is always read, while the start side is read
                                ' only for starts after January.
                                Using comm2 As New SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @periodo AND TABLA = @tabla", conn)
                                    comm2.Parameters.AddWithValue("@periodo", anio.ToString & "/" & Format(mesFinNOHIJ, "00"))
                                    comm2.Parameters.AddWithValue("@tabla", tabla)
                                    Rx2 = comm2.ExecuteReader
                                    Rx2.Read()
                                    GANANCIA_FAMILIAR_ACUMULADO_OUTPO = CDec(Rx2("hijo"))
                                    Rx2.Close()
                                End Using
                                ' The allowance for the months the person is registered is the
                                ' table value at the end month minus the value at the month before
                                ' the start. This treats the HIJO column as an amount accumulated
                                ' from January to each period. Example: fecha_alta in April and
                                ' mes 6 read periods 2020/03 and 2020/06, so April through June
                                ' count. A January start subtracts nothing and counts from
                                ' January.
                                GANANCIA_HIJOS_ACUMULADO_PROCESO += GANANCIA_FAMILIAR_ACUMULADO_OUTPO - GANANCIA_FAMILIAR_ACUMULADO_INPO
                                ' Adds this employee's per-period increments of the child
                                ' allowance over the same start-to-end months. SUM with no rows
                                ' gives NULL, and the IsDBNull check skips it.
                                Using comm2 As New SqlCommand("SELECT SUM(HIJO) AS SUMA_HIJO FROM LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES " +
                                    "WHERE LEGAJO = @legajo AND " +
                                    "PERIODO >= @desde AND PERIODO <= @hasta", conn)
                                    ' The increment range uses the same start and end months as
                                    ' the table difference, so increments outside the person's
                                    ' registered months are not added.
                                    comm2.Parameters.AddWithValue("@legajo", legajo)
                                    comm2.Parameters.AddWithValue("@desde", anio.ToString & "/" & Format(mesIniNOHIJ, "00"))
                                    comm2.Parameters.AddWithValue("@hasta", anio.ToString & "/" & Format(mesFinNOHIJ, "00"))

                                    Rx3 = comm2.ExecuteReader
                                    ' SUM without GROUP BY returns one row even when nothing
                                    ' matches, so this unchecked Read always finds a row.
                                    Rx3.Read()
                                    If Not IsDBNull(Rx3("suma_hijo")) Then
                                        GANANCIA_HIJOS_ACUMULADO_PROCESO += CDec(Rx3("suma_hijo"))
                                    End If
                                    Rx3.Close()
                                End Using
                            End If
                        ' The spouse has no age or incapacity test. The same start/end
                        ' differencing runs on the CONYUGE column, plus the employee's CONYUGE
                        ' increments over those months.
                        Case "CONYUGE"
                            Dim GANANCIAS_CONYUGE_ACUMULADO_INPO As Decimal = 0
                            ' Start month for the spouse: the month of fecha_alta, or January when
                            ' the alta falls in an earlier year.
                            Dim mesIniCONY As Integer = Month(CDate(Rx("fecha_alta")))
                            If Year(CDate(Rx("fecha_alta"))) < anio Then mesIniCONY = 1
                            If mesIniCONY > 1 Then
                                Using comm2 As New SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @periodo AND TABLA = @tabla", conn)
                                    comm2.Parameters.AddWithValue("@periodo", anio.ToString & "/" & Format(mesIniCONY - 1, "00"))
                                    comm2.Parameters.AddWithValue("@tabla", tabla)
                                    Rx2 = comm2.ExecuteReader
                                    Rx2.Read()
                                    ' The CONYUGE column of that row gives the start-side value.
                                    GANANCIAS_CONYUGE_ACUMULADO_INPO = CDec(Rx2("conyuge"))
                                    Rx2.Close()
                                End Using
                            Else
                                GANANCIAS_CONYUGE_ACUMULADO_INPO = 0
                            End If
                            Dim GANANCIAS_CONYUGE_ACUMULADO_OUTPO As Decimal = 0
                            Dim mesFinCONY As Integer = Month(CDate(Rx("fecha_baja")))
                            If mesFinCONY > mes Then
                                mesFinCONY = mes
                            End If
                            Using comm2 As New SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @periodo AND TABLA = @tabla", conn)
                                comm2.Parameters.AddWithValue("@periodo", anio.ToString & "/" & Format(mesFinCONY, "00"))
                                comm2.Parameters.AddWithValue("@tabla", tabla)
                                Rx2 = comm2.ExecuteReader
                                Rx2.Read()
                                GANANCIAS_CONYUGE_ACUMULADO_OUTPO = CDec(Rx2("conyuge"))
                                Rx2.Close()
                            End Using
                            ' Example: CONYUGE 30000 at 2020/03 and 60000 at 2020/06, with an alta
                            ' in April and mes 6, give 60000 - 30000 = 30000.
                            GANANCIAS_CONYUGE_ACUMULADO_PROCESO += GANANCIAS_CONYUGE_ACUMULADO_OUTPO - GANANCIAS_CONYUGE_ACUMULADO_INPO
                            Using comm2 As New SqlCommand("SELECT SUM(CONYUGE) AS SUMA_CONYUGE FROM LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES " +
                                "WHERE LEGAJO = @legajo AND " +
                                "PERIODO >= @desde AND PERIODO <= @hasta", conn)
                                comm2.Parameters.AddWithValue("@legajo", legajo)
                                comm2.Parameters.AddWithValue("@desde", anio.ToString & "/" & Format(mesIniCONY, "00"))
                                comm2.Parameters.AddWithValue("@hasta", anio.ToString & "/" & Format(mesFinCONY, "00"))

                                Rx3 = comm2.ExecuteReader
                                Rx3.Read()
                                If Not IsDBNull(Rx3("suma_conyuge")) Then
                                    GANANCIAS_CONYUGE_ACUMULADO_PROCESO += CDec(Rx3("suma_conyuge"))
                                End If
                                Rx3.Close()
                            End Using
                        ' Every parentesco other than HIJO and CONYUGE reaches this branch,
                        ' including text that appears in neither list below.
                        Case Else
                            ' In Visual Basic, And binds tighter than Or. So this reads as
                            ' (relative in the first list And under 24) Or incapacitado Or
                            ' relative in the second list. Anyone with incapacitado set qualifies
                            ' whatever the relation, and people in the second list qualify at any
                            ' age. InStr tests whether the text occurs inside the space-separated
                            ' list, not whole-word equality.
                            If InStr("NIETO BISNIETO HERMANO YERNO NUERA", Rx("parentesco").ToString) <> 0 And Anios(CDate(Rx("nacimiento")), DateSerial(anio, mes + 1, 0)) < 24 Or CBool(Rx("incapacitado")) Or InStr("PADRE MADRE PADRASTRO MADRASTRA ABUELO BISABUELO SUEGRO", Rx("parentesco").ToString) <> 0 Then
                                ' Start-side value for other dependants, read from the FAMILIAR
                                ' column when the start is after January.
                                Dim GANANCIAS_FAMILIAR_ACUMULADO_INPO As Decimal = 0
                                Dim mesIniNOHIJ As Integer = Month(CDate(Rx("fecha_alta")))
                                If Year(CDate(Rx("fecha_alta"))) < anio Then mesIniNOHIJ = 1
                                If mesIniNOHIJ > 1 Then
                                    Using comm2 As New SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @periodo AND TABLA = @tabla", conn)
                                        comm2.Parameters.AddWithValue("@periodo", anio.ToString & "/" & Format(mesIniNOHIJ - 1, "00"))
                                        comm2.Parameters.AddWithValue("@tabla", tabla)
                                        Rx2 = comm2.ExecuteReader
                                        Rx2.Read()
                                        ' The FAMILIAR column of that row gives the start-side
                                        ' value.
                                        GANANCIAS_FAMILIAR_ACUMULADO_INPO = CDec(Rx2("familiar"))
                                        Rx2.Close()
                                    End Using
                                Else
                                    GANANCIAS_FAMILIAR_ACUMULADO_INPO = 0
                                End If
                                Dim GANANCIAS_FAMILIAR_ACUMULADO_OUTPO As Decimal = 0

                                Dim mesFinNOHIJ As Integer = Month(CDate(Rx("fecha_baja")))
                                If mesFinNOHIJ > mes Then
                                    mesFinNOHIJ = mes
                                End If
                                Using comm2 As New SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @periodo AND TABLA = @tabla", conn)
                                    comm2.Parameters.AddWithValue("@periodo", anio.ToString & "/" & Format(mesFinNOHIJ, "00"))
                                    comm2.Parameters.AddWithValue("@tabla", tabla)
                                    Rx2 = comm2.ExecuteReader
                                    Rx2.Read()
                                    GANANCIAS_FAMILIAR_ACUMULADO_OUTPO = CDec(Rx2("familiar"))
                                    Rx2.Close()
                                End Using
                                ' Same differencing on the FAMILIAR column for other dependants.
                                GANANCIAS_FAMILIAR_ACUMULADO_PROCESO += GANANCIAS_FAMILIAR_ACUMULADO_OUTPO - GANANCIAS_FAMILIAR_ACUMULADO_INPO
                                Using comm2 As New SqlCommand("SELECT SUM(FAMILIAR) AS SUMA_FAMILIAR FROM LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES " +
                                    "WHERE LEGAJO = @legajo AND " +
                                    "PERIODO >= @desde AND PERIODO <= @hasta", conn)
                                    ' The FAMILIAR increments are summed over the same start and
                                    ' end months as the table difference.
                                    comm2.Parameters.AddWithValue("@legajo", legajo)
                                    comm2.Parameters.AddWithValue("@desde", anio.ToString & "/" & Format(mesIniNOHIJ, "00"))
                                    comm2.Parameters.AddWithValue("@hasta", anio.ToString & "/" & Format(mesFinNOHIJ, "00"))

                                    Rx3 = comm2.ExecuteReader
                                    Rx3.Read()
                                    If Not IsDBNull(Rx3("suma_familiar")) Then
                                        GANANCIAS_FAMILIAR_ACUMULADO_PROCESO += CDec(Rx3("suma_familiar"))
                                    End If
                                    Rx3.Close()
                                End Using
                            End If
                    End Select

                Loop
            End Using
        End Using

        ' The personal allowances subtracted from cumulative taxable income: minimum, special,
        ' children, spouse and other dependants, each with its increments.
        Dim DEDUCCIONES_ESPECIALES As Decimal = GANANCIAS_MINIMO_NO_IMPONIBLE +
            GANANCIAS_ESPECIAL +
            GANANCIA_HIJOS_ACUMULADO_PROCESO +
            GANANCIAS_CONYUGE_ACUMULADO_PROCESO +
            GANANCIAS_FAMILIAR_ACUMULADO_PROCESO

        ' This can be negative. The tax is then zero and the reported net is clamped to zero.
        Dim GANANCIA_NETA_SUJETA_RETENCION As Decimal =
            GANANCIA_NETA_IMPONIBLE_ACUMULADA -
            DEDUCCIONES_ESPECIALES

        ' This rate is only reported. It takes no part in the tax arithmetic.
        Dim ALICUOTA_90 As Decimal = 0
        Dim ALICUOTA_SIN_HORAS_EXTRAS As Decimal = 0
        ' These three are filled from the bracket row below: the fixed amount, the percentage and
        ' the lower bound.
        Dim ALICUOTA_ANUALIZADO_ACUMULADO As Decimal = 0
        Dim MONTO_CALCULO_ANUALIZADO_ACUMULADO As Decimal = 0
        Dim MONTO_CALCULO_ANUALIZADO_ACUMULADO_EXCEDENTE As Decimal = 0
        ' The year-to-date determined tax, before withholdings are subtracted.
        Dim IMPUESTO_POR_PERIODO_ANUALIZADO_ACUMULADO As Decimal

        ' Example: net income 50000 with 60000 of accumulated overtime gives -10000. No rate is
        ' read, and ALICUOTA_90 stays 0 although net income is positive.
        If GANANCIA_NETA_SUJETA_RETENCION - REMUNERACION_HORAS_EXTRAS_ACUMULADA > 0 Then
            ' A fresh connection for the rate lookup. The tax lookup below opens another one with
            ' the same query.
            Using conn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                conn.Open()
                ' The same range lookup as the tax calculation below; only the rate is kept, for
                ' reporting. A missing row for the amount makes the column read throw.
                Dim sentencia As String = "SELECT MONTO, PORCENTAJE, EXCEDENTE FROM GANANCIAS_ESCALA90 " +
                                          "WHERE PERIODO = @periodo AND " +
                                          "HASTA >= @monto AND " +
                                          "EXCEDENTE < @monto"

                Using comm As New SqlCommand(sentencia, conn)
                    comm.Parameters.AddWithValue("@periodo", Format(anio, "0000") & "/" & Format(mes, "00"))
                    comm.Parameters.AddWithValue("@monto", GANANCIA_NETA_SUJETA_RETENCION - REMUNERACION_HORAS_EXTRAS_ACUMULADA)
                    Dim Rx As SqlDataReader
                    Rx = comm.ExecuteReader
                    Rx.Read()
                    ALICUOTA_90 = CDec(Rx("porcentaje"))
                    Rx.Close()
                End Using

            End Using
        Else
            ALICUOTA_90 = 0
        End If

        ' Without a positive amount after overtime, the determined tax is zero and no bracket is
        ' read.
        If GANANCIA_NETA_SUJETA_RETENCION - REMUNERACION_HORAS_EXTRAS_ACUMULADA > 0 Then
            Using conn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                conn.Open()
                ' Bracket lookup: the row whose range, EXCEDENTE exclusive to HASTA inclusive,
                ' contains net income minus accumulated overtime. Accumulated overtime therefore
                ' never counts toward the bracket. Read() is not checked, so the period's scale
                ' must cover the amount or the column read throws.
                Dim sentencia As String = "SELECT MONTO, PORCENTAJE, EXCEDENTE FROM GANANCIAS_ESCALA90 " +
                                          "WHERE PERIODO = @periodo AND " +
                                          "HASTA >= @monto AND " +
                                          "EXCEDENTE < @monto"

                Using comm As New SqlCommand(sentencia, conn)
                    comm.Parameters.AddWithValue("@periodo", Format(anio, "0000") & "/" & Format(mes, "00"))
                    ' Example: net 500000 and accumulated overtime 100000 send 400000 as @monto.
                    ' The row whose EXCEDENTE is below 400000 and whose HASTA is at or above it is
                    ' chosen.
                    comm.Parameters.AddWithValue("@monto", GANANCIA_NETA_SUJETA_RETENCION - REMUNERACION_HORAS_EXTRAS_ACUMULADA)
                    Dim Rx As SqlDataReader
                    Rx = comm.ExecuteReader
                    Rx.Read()
                    ' CDec throws on NULL, so MONTO, PORCENTAJE and EXCEDENTE must hold values in
                    ' the matching row.
                    MONTO_CALCULO_ANUALIZADO_ACUMULADO = CDec(Rx("MONTO"))
                    ALICUOTA_ANUALIZADO_ACUMULADO = CDec(Rx("porcentaje"))
                    MONTO_CALCULO_ANUALIZADO_ACUMULADO_EXCEDENTE = CDec(Rx("excedente"))
                    Rx.Close()
                End Using

            End Using
            ' The bracket formula is the fixed MONTO plus PORCENTAJE of the part above EXCEDENTE.
            ' The bracket is chosen with net income minus accumulated overtime, but the percentage
            ' applies to the full GANANCIA_NETA_SUJETA_RETENCION. Example: MONTO 10000, EXCEDENTE
            ' 200000, PORCENTAJE 15 and net 260000 give 10000 + 60000 × 15 / 100 = 19000.
            IMPUESTO_POR_PERIODO_ANUALIZADO_ACUMULADO = MONTO_CALCULO_ANUALIZADO_ACUMULADO +
                ((GANANCIA_NETA_SUJETA_RETENCION - MONTO_CALCULO_ANUALIZADO_ACUMULADO_EXCEDENTE) * ALICUOTA_ANUALIZADO_ACUMULADO / 100)
        Else
            ' When the tax is zero, the balance computed below is negative by whatever was already
            ' withheld.
            IMPUESTO_POR_PERIODO_ANUALIZADO_ACUMULADO = 0
        End If

        ' A Decimal local starts at 0, so it stays 0 if Read finds no row.
        Dim pagosCuentaAnioAnterior As Decimal
        Dim pagosCuentaAnioSiguiente As Decimal = 0

        Using conn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            conn.Open()
            ' Year-to-date receipt amounts whose concept has TIPO_GANANCIAS 90, for months 1
            ' through mes of anio.
            Dim sentencia As String =
                "SELECT SUM(MONTO) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " +
                "INNER JOIN CONCEPTOS ON " +
                "CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " +
                "WHERE LEGAJO = @legajo AND CONCEPTOS.TIPO_GANANCIAS = 90 AND ANIO = @anio AND MES <= @mes"
            Using comm As New SqlCommand(sentencia, conn)
                comm.Parameters.AddWithValue("@legajo", legajo)
                comm.Parameters.AddWithValue("@anio", anio)
                comm.Parameters.AddWithValue("@mes", mes)
                Dim Rx As SqlDataReader
                Rx = comm.ExecuteReader
                If Rx.Read Then
                    If Not IsDBNull(Rx("suma_monto")) Then
                        pagosCuentaAnioAnterior = CDec(Rx("suma_monto"))
                    Else
                        pagosCuentaAnioAnterior = 0
                    End If
                End If
                Rx.Close()
            End Using

            ' The RETENCIONES enum value is concatenated into the SQL text as a number, while
            ' legajo and anio stay parameters.
            sentencia =
                "SELECT SUM(MONTO) AS SUMA_MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " +
                "INNER JOIN CONCEPTOS ON " +
                "CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " +
                "WHERE LEGAJO = @legajo AND CONCEPTOS.TIPO_GANANCIAS = " & Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.RETENCIONES & " AND ANIO = @anio"

            Using comm As New SqlCommand(sentencia, conn)
                comm.Parameters.AddWithValue("@legajo", legajo)
                ' @anio is anio + 1, so this sums the RETENCIONES rows recorded under the
                ' following year, every month of it, with no month filter.
                comm.Parameters.AddWithValue("@anio", anio + 1)
                Dim Rx As SqlDataReader
                Rx = comm.ExecuteReader
                If Rx.Read Then
                    If Not IsDBNull(Rx("suma_monto")) Then
                        pagosCuentaAnioSiguiente += CDec(Rx("suma_monto"))
                    End If
                End If
                Rx.Close()
            End Using
            ' Adds the withholdings other employers reported for the year up to the period. An
            ' aggregate SUM always yields one row, so Read() finds it; NULL means no rows matched.
            Using comm As New SqlCommand("SELECT SUM(RETENCION_GA) AS SUMA_RETENCION_GA FROM LEGAJOS_F572_OTROS_EMPLEADORES " +
                   "WHERE LEGAJO = @legajo AND EJERCICIO = @ejercicio AND PERIODO <= @periodo", conn)
                comm.Parameters.AddWithValue("@legajo", legajo)
                comm.Parameters.AddWithValue("@ejercicio", LTrim(Str(anio)))
                comm.Parameters.AddWithValue("@periodo", Format(anio, "0000") & "/" & Format(mes, "00"))
                Dim Rx As SqlDataReader
                Rx = comm.ExecuteReader
                Rx.Read()
                If Not IsDBNull(Rx("suma_retencion_ga")) Then
                    pagosCuentaAnioAnterior += CDec(Rx("suma_retencion_ga"))
                End If
                Rx.Close()
            End Using
        End Using

        ' This is the balance still owed: year-to-date determined tax less everything already
        ' withheld, here or by others. It is negative when more was withheld than the tax
        ' determined so far.
        Dim IMPUESTO_POR_PERIODO_ANUALIZADO_ACUMULADO_MENOS_RETENCIONES As Decimal =
            IMPUESTO_POR_PERIODO_ANUALIZADO_ACUMULADO -
            pagosCuentaAnioAnterior -
            pagosCuentaAnioSiguiente

        ' This month's gross from all employers, used only for the monthly cap. It includes SAC
        ' and gratificaciones of mes and half of exempt overtime. It leaves out eventual,
        ' no-habitual and SAC cuota amounts.
        Dim BRUTO_RET As Decimal =
            REMUNERACION_BRUTA(mes) +
            REMUNERACION_SAC(mes) +
            REMUNERACION_GRATIFICACION(mes) +
            REMUNERACION_HORAS_EXTRAS(mes) +
            REMUNERACION_HORAS_EXTRAS_EXENTO(mes) / 2 +
            REMUNERACION_BRUTA_EMPLEADORES(mes) +
            REMUNERACION_GRATIFICACION_EMPLEADORES(mes) +
            REMUNERACION_HORAS_EXTRAS_EMPLEADORES(mes) +
            REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES(mes) / 2

        ' The percentage that sets the monthly cap for MENSUAL withholding.
        Dim ALICUOTA_REAL As Decimal
        Using conn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            conn.Open()
            ' PORCENTAJE is read from the first row whose HASTA reaches the literal bound, and it
            ' sets the monthly cap above. The period's scale must have such a row, since Read() is
            ' not checked.
            Dim sentencia As String = "SELECT PORCENTAJE FROM GANANCIAS_ESCALA90 " +
               "WHERE PERIODO = @periodo AND HASTA >= " & 999999999

            Using comm As New SqlCommand(sentencia, conn)
                comm.Parameters.AddWithValue("@periodo", Format(anio, "0000") & "/" & Format(mes, "00"))
                Dim Rx As SqlDataReader
                Rx = comm.ExecuteReader
                Rx.Read()
                ' CDec throws on NULL, so PORCENTAJE must hold a value in the row found.
                ALICUOTA_REAL = CDec(Rx("porcentaje"))
                Rx.Close()
            End Using

        End Using
        ' The value returned to the caller. For MENSUAL it may be lower than
        ' RESULTADO_IMPUESTO_SALDO; for other types it equals it.
        Dim IMPUESTO_DEFINITIVO As Decimal
        ' Only MENSUAL is capped. ANUAL_FINAL, LIQUIDACION_FINAL and any other tipo take the Else
        ' branch.
        If tipo = Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM.MENSUAL Then
            ' Monthly withholding cannot exceed ALICUOTA_REAL percent of this month's gross.
            ' Example: BRUTO_RET 200000 and ALICUOTA_REAL 35 cap it at 70000, so a balance of
            ' 90000 returns 70000. Only the upper side is capped; a negative balance is returned
            ' as is.
            If IMPUESTO_POR_PERIODO_ANUALIZADO_ACUMULADO_MENOS_RETENCIONES > ((BRUTO_RET * ALICUOTA_REAL) / 100) Then
                IMPUESTO_DEFINITIVO = (BRUTO_RET * ALICUOTA_REAL) / 100
            Else
                IMPUESTO_DEFINITIVO = IMPUESTO_POR_PERIODO_ANUALIZADO_ACUMULADO_MENOS_RETENCIONES
            End If
        Else
            ' Annual and final settlements return the whole balance, with no monthly cap, negative
            ' included.
            IMPUESTO_DEFINITIVO = IMPUESTO_POR_PERIODO_ANUALIZADO_ACUMULADO_MENOS_RETENCIONES
        End If

        ' The reporting period starts at the later of 1 January of anio and the hire date.
        If oLEGAJOS.SELECT_INGRESO(legajo) < DateSerial(anio, 1, 1) Then
            ' Example: a hire date of 15 March 2020 with anio 2020 gives 15 March 2020. A hire in
            ' 2018 gives 1 January 2020.
            RESULTADO_FECHA_DESDE = DateSerial(anio, 1, 1)
        Else
            ' oLEGAJOS.SELECT_INGRESO is called once for the test and again for the value.
            RESULTADO_FECHA_DESDE = oLEGAJOS.SELECT_INGRESO(legajo)
        End If

        ' ANUAL_FINAL ignores the exit date and always ends on 31 December. LIQUIDACION_FINAL uses
        ' the exit date.
        If tipo = Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM.ANUAL_FINAL Then
            RESULTADO_FECHA_HASTA = DateSerial(anio, 12, 31)
        Else

            ' #12:00:00 AM# is the default Date value, taken here as no exit date. An exit after
            ' the year is clamped to 31 December.
            If oLEGAJOS.SELECT_EGRESO(legajo) <> #12:00:00 AM# Then
                ' Example: an exit on 10 February 2021 with anio 2020 gives 31 December 2020.
                If oLEGAJOS.SELECT_EGRESO(legajo) > DateSerial(anio, 12, 31) Then
                    RESULTADO_FECHA_HASTA = DateSerial(anio, 12, 31)
                Else
                    RESULTADO_FECHA_HASTA = oLEGAJOS.SELECT_EGRESO(legajo)
                End If
            Else
                RESULTADO_FECHA_HASTA = DateSerial(anio, 12, 31)
            End If

        End If

        ' Counts months by month number only. Example: 15 March to 31 December gives 10. Both
        ' dates are assumed to fall in anio.
        RESULTADO_MESES = RESULTADO_FECHA_HASTA.Month - RESULTADO_FECHA_DESDE.Month + 1

        ' Only part of the shared fields is cleared here. The exempt, bonus, fallo caja,
        ' teletrabajo, L27549 and SAC-exempt fields, the other employers' SAC cuotas and exempt
        ' remuneration, DEDUCCION_ESPECIFICA and CANTIDAD_HIJOS are never written by Calcular.
        ' Totals below still read some of them, so call RESET_GLOBALES first or they carry the
        ' previous run's values.
        RESULTADO_BENEFICIO = 1
        RESULTADO_TRANSPORTE_LARGA_DISTANCIA = 0
        ' The reporting loop below adds into these fields, so they must be zeroed first. Without
        ' this, a second call would add onto the first call's totals.
        RESULTADO_REMUNERACION_BRUTA = 0
        RESULTADO_REMUNERACION_BRUTA_EVENTUAL = 0
        RESULTADO_REMUNERACION_HORAS_EXTRAS = 0
        RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS = 0
        RESULTADO_REMUNERACION_MATERIAL_DIDACTICO = 0
        RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO = 0
        RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO = 0
        RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO = 0
        RESULTADO_DEDUCCION_JUBILACION = 0
        RESULTADO_DEDUCCION_OBRA_SOCIAL = 0
        RESULTADO_DEDUCCION_CUOTA_SINDICAL = 0
        RESULTADO_DEDUCCION_OTROS_DESCUENTOS = 0
        RESULTADO_REMUNERACION_EMPLEADORES_BRUTA = 0
        RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL = 0
        RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES = 0
        RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES = 0
        RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES = 0
        RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES = 0
        RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES = 0
        RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES = 0
        RESULTADO_REMUNERACION_SAC_1RACUOTA = 0
        RESULTADO_REMUNERACION_SAC_2DACUOTA = 0
        RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES = 0
        RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES = 0
        RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES = 0
        RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES = 0
        RESULTADO_DEDUCCION_GASTOS_SEPELIO = 0
        RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS = 0
        RESULTADO_DEDUCCION_DONACIONES_FISCO = 0
        RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS = 0
        RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL = 0
        RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION = 0
        RESULTADO_DEDUCCION_ALQUILER_VIVIENDA = 0
        RESULTADO_DEDUCCION_PERSONAL_DOMESTICO = 0
        RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR = 0
        RESULTADO_DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO = 0
        RESULTADO_DEDUCCION_SEGURO_VIDA = 0
        RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES = 0
        RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO = 0
        ' Medical fees enter the report at their capped value. The value is 0 unless tipo is
        ' ANUAL_FINAL or LIQUIDACION_FINAL.
        RESULTADO_DEDUCCION_HONORARIOS_MEDICOS = DEDUCCION_GASTOS_MEDICOS
        ' A negative net income is reported as zero.
        RESULTADO_IMPUESTO_REMUNERACION_NETA = If(GANANCIA_NETA_SUJETA_RETENCION < 0, 0, GANANCIA_NETA_SUJETA_RETENCION)
        RESULTADO_IMPUESTO_ALICUOTA_90 = ALICUOTA_90
        RESULTADO_IMPUESTO_ALICUOTA_SIN_HORAS = ALICUOTA_SIN_HORAS_EXTRAS
        RESULTADO_IMPUESTO_DETERMINADO = IMPUESTO_POR_PERIODO_ANUALIZADO_ACUMULADO
        ' Everything counted against the tax is reported as withheld; pagos a cuenta are reported
        ' as zero.
        RESULTADO_IMPUESTO_RETENIDO = pagosCuentaAnioAnterior + pagosCuentaAnioSiguiente
        RESULTADO_IMPUESTO_PAGOS_CUENTA = 0
        RESULTADO_IMPUESTO_SALDO = IMPUESTO_POR_PERIODO_ANUALIZADO_ACUMULADO_MENOS_RETENCIONES


        ' Reporting loop. Raw month values from January through mes are summed into the report
        ' fields.
        For i = 1 To mes
            ' Example: a month with REMUNERACION_BRUTA 100000, REMUNERACION_SAC 5000 and
            ' REMUNERACION_GRATIFICACION 2000 adds 107000.
            RESULTADO_REMUNERACION_BRUTA = RESULTADO_REMUNERACION_BRUTA + REMUNERACION_BRUTA(i) + REMUNERACION_SAC(i) + REMUNERACION_GRATIFICACION(i)
            ' Reports the prorated shares of both eventual and no-habitual pay accrued so far.
            RESULTADO_REMUNERACION_BRUTA_EVENTUAL = RESULTADO_REMUNERACION_BRUTA_EVENTUAL + REMUNERACION_BRUTA_EVENTUAL_PRORRATEADA(i) + REMUNERACION_NO_HABITUAL_PRORRATEADA(i)
            RESULTADO_REMUNERACION_HORAS_EXTRAS += REMUNERACION_HORAS_EXTRAS(i)
            RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS += REMUNERACION_MOVILIDAD_VIATICOS(i)
            RESULTADO_REMUNERACION_MATERIAL_DIDACTICO += REMUNERACION_MATERIAL_DIDACTICO(i)
            RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO += REMUNERACION_HORAS_EXTRAS_EXENTO(i)
            RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO += REMUNERACION_MOVILIDAD_VIATICOS_EXENTO(i)
            RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO += REMUNERACION_MATERIAL_DIDACTICO_EXENTO(i)

            If i <= 6 Then
                ' SAC is reported by half year. Amounts from months 1 to 6 go to the first cuota
                ' total and months 7 to 12 to the second, whichever array they came from, accrued
                ' proportional SAC included.
                RESULTADO_REMUNERACION_SAC_1RACUOTA = RESULTADO_REMUNERACION_SAC_1RACUOTA + REMUNERACION_SAC_1RACUOTA(i) + REMUNERACION_SAC_2DACUOTA(i) + REMUNERACION_SAC_PROPORCIONAL(i)
            Else
                RESULTADO_REMUNERACION_SAC_2DACUOTA = RESULTADO_REMUNERACION_SAC_2DACUOTA + REMUNERACION_SAC_1RACUOTA(i) + REMUNERACION_SAC_2DACUOTA(i) + REMUNERACION_SAC_PROPORCIONAL(i)
            End If


            ' Includes the jubilacion accrued on proportional SAC.
            RESULTADO_DEDUCCION_JUBILACION = RESULTADO_DEDUCCION_JUBILACION + DEDUCCION_JUBILACION(i) + DEDUCCION_JUBILACION_PRORRATEADA(i) + DEDUCCION_JUBILACION_SAC(i)
            ' Obra social and cuota sindical report their direct amounts plus their prorated
            ' shares. No extra twelfth is added to them.
            RESULTADO_DEDUCCION_OBRA_SOCIAL = RESULTADO_DEDUCCION_OBRA_SOCIAL + DEDUCCION_OBRA_SOCIAL(i) + DEDUCCION_OBRA_SOCIAL_PRORRATEADA(i)
            RESULTADO_DEDUCCION_CUOTA_SINDICAL = RESULTADO_DEDUCCION_CUOTA_SINDICAL + DEDUCCION_CUOTA_SINDICAL(i) + DEDUCCION_CUOTA_SINDICAL_PRORRATEADA(i)
            RESULTADO_DEDUCCION_OTROS_DESCUENTOS += DEDUCCION_OTROS_DESCUENTOS(i)
            ' The other employers' gross report includes their gratificacion array, as the
            ' own-employer field does, but not their SAC array.
            RESULTADO_REMUNERACION_EMPLEADORES_BRUTA = RESULTADO_REMUNERACION_EMPLEADORES_BRUTA + REMUNERACION_BRUTA_EMPLEADORES(i) + REMUNERACION_GRATIFICACION_EMPLEADORES(i)
            RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL = RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL + REMUNERACION_BRUTA_EVENTUAL_PRORRATEADA_EMPLEADORES(i) + REMUNERACION_NO_HABITUAL_PRORRATEADA_EMPLEADORES(i)
            RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES += REMUNERACION_HORAS_EXTRAS_EMPLEADORES(i)
            RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES += REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES(i)
            RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES += REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES(i)
            RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES += REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES(i)
            RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES += REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES(i)
            RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES += REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES(i)
            RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES = RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES +
                DEDUCCION_JUBILACION_EMPLEADORES(i) +
                DEDUCCION_JUBILACION_PRORRATEADA_EMPLEADORES(i)
            RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES = RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES +
                DEDUCCION_OBRA_SOCIAL_EMPLEADORES(i) +
                DEDUCCION_OBRA_SOCIAL_PRORRATEADA_EMPLEADORES(i)
            RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES = RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES +
                DEDUCCION_CUOTA_SINDICAL_EMPLEADORES(i) +
                DEDUCCION_CUOTA_SINDICAL_PRORRATEADA_EMPLEADORES(i)
            RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES += DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES(i)
            ' These report totals are raw year-to-date sums. The caps and the 40% rent share
            ' applied to the tax are not reflected here.
            RESULTADO_DEDUCCION_GASTOS_SEPELIO += GASTOS_SEPELIO(i)
            RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS += GASTOS_AMORTIZACION_RODADOS(i)
            RESULTADO_DEDUCCION_DONACIONES_FISCO += DONACIONES_FISCO(i)
            RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS += INTERESES_HIPOTECARIOS(i)
            RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL += APORTES_CAPITAL_SOCIAL(i)
            RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION += APORTES_CAJA_PREVISION(i)
            RESULTADO_DEDUCCION_ALQUILER_VIVIENDA += ALQUILER_VIVIENDA(i)
            RESULTADO_DEDUCCION_PERSONAL_DOMESTICO += GASTOS_PERSONAL_SERVICIO_DOMESTICO(i)
            RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR += GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR(i)
            RESULTADO_DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO += GASTOS_INDUMENTARIA_TRABAJO(i)
            RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES += CUOTAS_MEDICO_ASISTENCIALES(i)
        Next
        ' These three are copied after the loop from the year-to-date sums read for annual and
        ' final settlements. For other types they are 0.
        RESULTADO_DEDUCCION_SEGURO_VIDA = DEDUCCION_SEGURO_VIDA
        RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO = DEDUCCION_PLAN_RETIRO_PRIVADO
        RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION = DEDUCCION_CUOTAPARTES_FONDOS_INVERSION

        ' The allowance report fields are copied from locals that are already final, so they match
        ' the amounts subtracted for the tax.
        RESULTADO_DEDUCCION_GNI = GANANCIAS_MINIMO_NO_IMPONIBLE

        RESULTADO_DEDUCCION_ESPECIAL = GANANCIAS_ESPECIAL
        RESULTADO_DEDUCCION_HIJOS = GANANCIA_HIJOS_ACUMULADO_PROCESO
        RESULTADO_DEDUCCION_CONYUGE = GANANCIAS_CONYUGE_ACUMULADO_PROCESO
        RESULTADO_DEDUCCION_FAMILIARES = GANANCIAS_FAMILIAR_ACUMULADO_PROCESO
        ' The totals read the report fields set above, so they must be computed after the
        ' reporting loop.
        RESULTADO_TOTAL_REMUNERACION_GRAVADA =
            RESULTADO_REMUNERACION_BRUTA +
            RESULTADO_REMUNERACION_BRUTA_EVENTUAL +
            RESULTADO_REMUNERACION_SAC_1RACUOTA +
            RESULTADO_REMUNERACION_SAC_2DACUOTA +
            RESULTADO_REMUNERACION_HORAS_EXTRAS +
            RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS +
            RESULTADO_REMUNERACION_MATERIAL_DIDACTICO +
            RESULTADO_REMUNERACION_EMPLEADORES_BRUTA +
            RESULTADO_REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL +
            RESULTADO_REMUNERACION_EMPLEADORES_SAC_1RACUOTA +
            RESULTADO_REMUNERACION_EMPLEADORES_SAC_2DACUOTA +
            RESULTADO_REMUNERACION_HORAS_EXTRAS_EMPLEADORES +
            RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EMPLEADORES +
            RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EMPLEADORES
        RESULTADO_TOTAL_REMUNERACION_EXENTA =
            RESULTADO_REMUNERACION_EXENTO +
            RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO +
            RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO +
            RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO +
            RESULTADO_REMUNERACION_EXENTO_EMPLEADORES +
            RESULTADO_REMUNERACION_HORAS_EXTRAS_EXENTO_EMPLEADORES +
            RESULTADO_REMUNERACION_MOVILIDAD_VIATICOS_EXENTO_EMPLEADORES +
            RESULTADO_REMUNERACION_MATERIAL_DIDACTICO_EXENTO_EMPLEADORES
        ' Includes RESULTADO_DEDUCCION_HONORARIOS_MEDICOS at its capped value, while the other
        ' general deductions enter at their raw year-to-date sums.
        RESULTADO_TOTAL_DEDUCCION_GENERAL =
            RESULTADO_DEDUCCION_JUBILACION +
            RESULTADO_DEDUCCION_OBRA_SOCIAL +
            RESULTADO_DEDUCCION_CUOTA_SINDICAL +
            RESULTADO_DEDUCCION_OTROS_DESCUENTOS +
            RESULTADO_DEDUCCION_JUBILACION_EMPLEADORES +
            RESULTADO_DEDUCCION_OBRA_SOCIAL_EMPLEADORES +
            RESULTADO_DEDUCCION_CUOTA_SINDICAL_EMPLEADORES +
            RESULTADO_DEDUCCION_OTROS_DESCUENTOS_EMPLEADORES +
            RESULTADO_DEDUCCION_SEGURO_VIDA +
            RESULTADO_DEDUCCION_PLAN_RETIRO_PRIVADO +
            RESULTADO_DEDUCCION_CUOTAPARTES_FONDOS_INVERSION +
            RESULTADO_DEDUCCION_GASTOS_SEPELIO +
            RESULTADO_DEDUCCION_GASTOS_AMORTIZACION_RODADOS +
            RESULTADO_DEDUCCION_DONACIONES_FISCO +
            RESULTADO_DEDUCCION_HONORARIOS_MEDICOS +
            RESULTADO_DEDUCCION_INTERESES_HIPOTECARIOS +
            RESULTADO_DEDUCCION_APORTES_CAPITAL_SOCIAL +
            RESULTADO_DEDUCCION_APORTES_CAJA_PREVISION +
            RESULTADO_DEDUCCION_ALQUILER_VIVIENDA +
            RESULTADO_DEDUCCION_PERSONAL_DOMESTICO +
            RESULTADO_DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR +
            RESULTADO_DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES
        RESULTADO_TOTAL_DEDUCCION_PERSONAL = RESULTADO_DEDUCCION_GNI +
            RESULTADO_DEDUCCION_ESPECIAL +
            RESULTADO_DEDUCCION_ESPECIFICA +
            RESULTADO_DEDUCCION_FAMILIARES +
            RESULTADO_DEDUCCION_CONYUGE +
            RESULTADO_DEDUCCION_HIJOS

        ' Returned after every shared field is written, so callers can read the breakdown as soon
        ' as the call returns.
        Return IMPUESTO_DEFINITIVO
    End Function

    ''' <summary>
    ''' Instance helpers keyed on the current period in M_PERIODO, formatted "YYYY/MM", and on
    ''' M_LEGAJOS.LEGAJO where a legajo is needed.
    ''' </summary>
    Public Function DMNI() As Decimal
        ' Builds the current period key from M_PERIODO and passes it to
        ' BrareTor.mGanancias.DeduccionMinimoNoImponible. Unlike the other helpers, it passes no
        ' legajo.
        Return BrareTor.mGanancias.DeduccionMinimoNoImponible(Format(M_PERIODO.ANIO, "0000") & "/" & Format(M_PERIODO.MES, "00"))
    End Function

    ''' <summary>
    ''' Passes the current legajo and period key to BrareTor.mGanancias.DeduccionEspecial.
    ''' </summary>
    Public Function DESP() As Decimal
        Return BrareTor.mGanancias.DeduccionEspecial(M_LEGAJOS.LEGAJO, Format(M_PERIODO.ANIO, "0000") & "/" & Format(M_PERIODO.MES, "00"))
    End Function
    ''' <summary>
    ''' Passes the current legajo and period key to BrareTor.mGanancias.IncrementoDeduccionEspecial.
    ''' </summary>
    Public Function INDE() As Decimal
        Return BrareTor.mGanancias.IncrementoDeduccionEspecial(M_LEGAJOS.LEGAJO, Format(M_PERIODO.ANIO, "0000") & "/" & Format(M_PERIODO.MES, "00"))
    End Function

    ''' <summary>
    ''' The current period's year and month are passed for both bounds.
    ''' </summary>
    Public Function DCFA() As Decimal
        Return BrareTor.mGanancias.DeduccionCargasFamilia(M_LEGAJOS.LEGAJO, M_PERIODO.ANIO, M_PERIODO.MES, M_PERIODO.ANIO, M_PERIODO.MES)
    End Function



End Class
