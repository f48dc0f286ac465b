' Keeps one row per employee number, year and month in the SQL Server table F1357, holding that
' period's income, exempt amounts, deductions and tax figures as MONEY columns. CREATE builds the
' table, INSERT writes a full row, DELETE removes the row for a key, and the two EXISTE functions
' count matching rows to answer yes or no. The write methods run on the caller's SqlTransaction
' and its connection, so the caller opens, commits or rolls back. The EXISTE functions open and
' close their own connection instead. The key leaves out TIPO, so replacing a row means DELETE
' followed by INSERT for the same key.
Imports Melrilia_Tipos_SM.mTipos
Imports System.Data.SqlClient

''' <summary>
''' The class holds no state and every member is Shared, so callers use these members without an
''' instance and all shared data lives in the table itself.
''' </summary>
Public Class oF1357
    ''' <summary>
    ''' Precondition: trs must be a live transaction whose connection is open. SQL Server raises an
    ''' error if F1357 already exists, so this succeeds only once per database. SQL Server DDL is
    ''' transactional, so rolling back trs also undoes the new table.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlTransaction)
        ' Only ANIO, MES, TIPO and LEGAJO are NOT NULL; every other column accepts NULL and has no
        ' default, so a column left out of an INSERT is stored as NULL. The clustered key is
        ' (ANIO, MES, LEGAJO) without TIPO, so an employee has at most one row per year and month
        ' whatever its TIPO. For example, a second row for LEGAJO 1001, MES 12 of the same year
        ' fails with a key violation even when its TIPO differs. MONEY columns keep four decimal
        ' places.
        Dim sql = "CREATE TABLE F1357 " &
                  "(ANIO SMALLINT NOT NULL, " &
                  "MES SMALLINT NOT NULL, " &
                  "TIPO TINYINT NOT NULL, " &
                  "LEGAJO BIGINT NOT NULL, " &
                  "NOMBRE NVARCHAR(40), " &
                  "FECHA_DESDE DATETIME, " &
                  "FECHA_HASTA DATETIME, " &
                  "MESES INT, " &
                  "BENEFICIO TINYINT," &
                  "TRANSPORTE_LARGA_DISTANCIA TINYINT," &
                  "REMUNERACION_BRUTA MONEY," &
                  "REMUNERACION_BRUTA_EVENTUAL MONEY," &
                  "REMUNERACION_SAC_1RACUOTA MONEY," &
                  "REMUNERACION_SAC_2DACUOTA MONEY," &
                  "REMUNERACION_HORAS_EXTRAS MONEY," &
                  "REMUNERACION_MOVILIDAD_VIATICOS MONEY," &
                  "REMUNERACION_MATERIAL_DIDACTICO MONEY," &
                  "REMUNERACION_BONOS_PRODUCTIVIDAD MONEY," &
                  "REMUNERACION_FALLO_CAJA MONEY," &
                  "REMUNERACION_EXENTO MONEY," &
                  "REMUNERACION_HORAS_EXTRAS_EXENTO MONEY," &
                  "REMUNERACION_MOVILIDAD_VIATICOS_EXENTO MONEY," &
                  "REMUNERACION_MATERIAL_DIDACTICO_EXENTO MONEY," &
                  "REMUNERACION_EXENTO_L27549 MONEY," &
                  "REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO MONEY," &
                  "REMUNERACION_FALLO_CAJA_EXENTO MONEY," &
                  "REMUNERACION_COMPENSACION_GASTOS_TELETRABAJO_EXENTO MONEY," &
                  "REMUNERACION_SAC_1RACUOTA_EXENTO MONEY," &
                  "REMUNERACION_SAC_2DACUOTA_EXENTO MONEY," &
                  "REMUNERACION_EMPLEADORES_BRUTA MONEY," &
                  "REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL MONEY," &
                  "REMUNERACION_EMPLEADORES_SAC_1RACUOTA MONEY," &
                  "REMUNERACION_EMPLEADORES_SAC_2RACUOTA MONEY," &
                  "REMUNERACION_EMPLEADORES_HORAS_EXTRAS MONEY," &
                  "REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS MONEY," &
                  "REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO MONEY," &
                  "REMUNERACION_EMPLEADORES_EXENTO MONEY," &
                  "REMUNERACION_EMPLEADORES_HORAS_EXTRAS_EXENTO MONEY," &
                  "REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS_EXENTO MONEY," &
                  "REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO_EXENTO MONEY," &
                  "TOTAL_REMUNERACIONES_GRAVADO MONEY," &
                  "TOTAL_REMUNERACIONES_EXENTO MONEY," &
                  "TOTAL_REMUNERACIONES MONEY," &
                  "DEDUCCION_JUBILACION MONEY," &
                  "DEDUCCION_OBRA_SOCIAL MONEY," &
                  "DEDUCCION_CUOTA_SINDICAL MONEY," &
                  "DEDUCCION_OTROS_DESCUENTOS MONEY," &
                  "DEDUCCION_EMPLEADORES_JUBILACION MONEY," &
                  "DEDUCCION_EMPLEADORES_OBRA_SOCIAL MONEY," &
                  "DEDUCCION_EMPLEADORES_CUOTA_SINDICAL MONEY," &
                  "DEDUCCION_EMPLEADORES_OTROS_DESCUENTOS MONEY," &
                  "DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES MONEY, " &
                  "DEDUCCION_SEGURO_VIDA MONEY," &
                  "DEDUCCION_PLAN_RETIRO_PRIVADO MONEY," &
                  "DEDUCCION_CUOTAPARTES_FONDOS_INVERSION MONEY," &
                  "DEDUCCION_GASTOS_SEPELIO MONEY," &
                  "DEDUCCION_GASTOS_AMORTIZACION_RODADOS MONEY," &
                  "DEDUCCION_DONACIONES_FISCO MONEY," &
                  "DEDUCCION_HONORARIOS_MEDICOS MONEY," &
                  "DEDUCCION_INTERESES_HIPOTECARIOS MONEY," &
                  "DEDUCCION_APORTES_CAPITAL_SOCIAL MONEY," &
                  "DEDUCCION_APORTES_CAJA_PREVISION MONEY," &
                  "DEDUCCION_ALQUILER_VIVIENDA MONEY," &
                  "DEDUCCION_PERSONAL_DOMESTICO MONEY," &
                  "DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR MONEY," &
                  "DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO MONEY," &
                  "TOTAL_DEDUCCIONES MONEY," &
                  "DEDUCCION_GNI MONEY, " &
                  "DEDUCCION_ESPECIAL MONEY, " &
                  "DEDUCCION_ESPECIAL_UNO_LEY20628 MONEY, " &
                  "DEDUCCION_ESPECIAL_DOS_LEY20628 MONEY, " &
                  "DEDUCCION_ESPECIFICA MONEY, " &
                  "DEDUCCION_FAMILIARES MONEY, " &
                  "DEDUCCION_CONYUGE MONEY, " &
                  "CANTIDAD_HIJOS MONEY, " &
                  "DEDUCCION_HIJOS MONEY, " &
                  "TOTAL_DEDUCCIONES_PERSONALES MONEY," &
                  "IMPUESTO_REMUNERACION_NETA MONEY, " &
                  "IMPUESTO_ALICUOTA_90 MONEY, " &
                  "IMPUESTO_ALICUOTA_SIN_HORAS MONEY, " &
                  "IMPUESTO_DETERMINADO MONEY, " &
                  "IMPUESTO_RETENIDO MONEY, " &
                  "IMPUESTO_PAGOS_CUENTA MONEY, " &
                  "IMPUESTO_SALDO MONEY, " &
                  "CONSTRAINT PK_F1357 " &
                  "PRIMARY KEY CLUSTERED (ANIO, MES, LEGAJO))"

        ' The command takes trs both as the source of its connection and as its transaction,
        ' because SqlClient refuses to run a command on a connection with a pending local
        ' transaction unless the command is enlisted in it.
        Using cmd As New SqlCommand(sql, trs.Connection, trs)
            ' Any SQL error surfaces here as a SqlException; nothing catches it, so the caller
            ' decides whether to roll back trs.
            cmd.ExecuteNonQuery()
        End Using
    End Sub
    ''' <summary>
    ''' Writes one complete row from positional arguments, one per column except
    ''' REMUNERACION_COMPENSACION_GASTOS_TELETRABAJO_EXENTO. That column is absent from the column
    ''' list below, so it always stays NULL for rows written here. A duplicate (anio, mes, legajo)
    ''' raises a primary key violation, so callers replacing a row run DELETE first on the same trs.
    ''' Totals and the tax balance are stored exactly as passed. Nothing here recomputes or checks
    ''' them against the individual amounts, so consistency between them rests with the caller.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlTransaction,
                             ByVal anio As Short,
                             ByVal mes As Short,
                             ByVal tipo As TiposLiquidacionGananciasENUM,
                             ByVal legajo As Long,
                             ByVal nombre As String,
                             ByVal fecha_desde As Date,
                             ByVal fecha_hasta As Date,
                             ByVal meses As Byte,
                             ByVal beneficio As Byte,
                             ByVal transpoerte_larga_distancia As Byte,
                             ByVal remuneracion_bruta As Decimal,
                             ByVal remuneracion_bruta_eventual As Decimal,
                             ByVal remuneracion_sac_1racuota As Decimal,
                             ByVal remuneracion_sac_2dacuota As Decimal,
                             ByVal remuneracion_horas_extras As Decimal,
                             ByVal remuneracion_movilidad_viaticos As Decimal,
                             ByVal remuneracion_material_didactico As Decimal,
                             ByVal remuneracion_bonos_productividad As Decimal,
                             ByVal remuneracion_fallo_caja As Decimal,
                             ByVal remuneracion_exento As Decimal,
                             ByVal remuneracion_horas_extras_exento As Decimal,
                             ByVal remuneracion_movilidad_viaticos_exento As Decimal,
                             ByVal remuneracion_material_didactico_exento As Decimal,
                             ByVal remuneracion_exento_l27549 As Decimal,
                             ByVal remuneracion_bonos_productividad_exento As Decimal,
                             ByVal remuneracion_fallo_caja_exento As Decimal,
                             ByVal remuneracion_sac_1racuota_exento As Decimal,
                             ByVal remuneracion_sac_2dacuota_exento As Decimal,
                             ByVal remuneracion_empleadores_bruta As Decimal,
                             ByVal remuneracion_empleadores_bruta_eventual As Decimal,
                             ByVal remuneracion_empleadores_sac_1racuota As Decimal,
                             ByVal remuneracion_empleadores_sac_2dacuota As Decimal,
                             ByVal remuneracion_empleadores_horas_extras As Decimal,
                             ByVal remuneracion_empleadores_movilidad_viaticos As Decimal,
                             ByVal remuneracion_empleadores_material_didactico As Decimal,
                             ByVal remuneracion_empleadores_exento As Decimal,
                             ByVal remuneracion_empleadores_horas_extras_exento As Decimal,
                             ByVal remuneracion_empleadores_movilidad_viaticos_exento As Decimal,
                             ByVal remuneracion_empleadores_material_didactico_exento As Decimal,
                             ByVal total_remuneraciones_gravado As Decimal,
                             ByVal total_remuneraciones_exento As Decimal,
                             ByVal total_remuneraciones As Decimal,
                             ByVal deduccion_jubilacion As Decimal,
                             ByVal deduccion_obra_social As Decimal,
                             ByVal deduccion_cuota_sindical As Decimal,
                             ByVal deduccion_otros_descuentos As Decimal,
                             ByVal deduccion_empleadores_jubilacion As Decimal,
                             ByVal deduccion_empleadores_obra_social As Decimal,
                             ByVal deduccion_empleadores_cuota_sindical As Decimal,
                             ByVal deduccion_empleadores_otros_descuentos As Decimal,
                             ByVal deduccion_cuotas_medico_asistenciales As Decimal,
                             ByVal deduccion_seguro_vida As Decimal,
                             ByVal deduccion_plan_retiro_privado As Decimal,
                             ByVal deduccion_cuotapartes_fondos_inversion As Decimal,
                             ByVal deduccion_gastos_sepelio As Decimal,
                             ByVal deduccion_gastos_amortizacion_rodados As Decimal,
                             ByVal deduccion_donaciones_fisco As Decimal,
                             ByVal deduccion_honorarios_medicos As Decimal,
                             ByVal deduccion_intereses_hipotecarios As Decimal,
                             ByVal deduccion_aportes_capital_social As Decimal,
                             ByVal deduccion_aportes_caja_prevision As Decimal,
                             ByVal deduccion_alquiler_vivienda As Decimal,
                             ByVal deduccion_personal_domestico As Decimal,
                             ByVal deducion_gastos_viaticos_pagados_por_empleador As Decimal,
                             ByVal deduccion_gastos_indumentaria_trabajo As Decimal,
                             ByVal total_deducciones As Decimal,
                             ByVal deduccion_gni As Decimal,
                             ByVal deduccion_especial As Decimal,
                             ByVal deduccion_especial_uno_ley20628 As Decimal,
                             ByVal deduccion_especial_dos_ley20628 As Decimal,
                             ByVal deduccion_especifica As Decimal,
                             ByVal deduccion_familiares As Decimal,
                             ByVal deduccion_conyuge As Decimal,
                             ByVal cantidad_hijos As Decimal,
                             ByVal deduccion_hijos As Decimal,
                             ByVal total_deducciones_personales As Decimal,
                             ByVal impuesto_remuneracion_neta As Decimal,
                             ByVal impuesto_alicuota_90 As Decimal,
                             ByVal impuesto_alicuota_sin_horas As Decimal,
                             ByVal impuesto_determinado As Decimal,
                             ByVal impuesto_retenido As Decimal,
                             ByVal impuesto_pagos_cuenta As Decimal,
                             ByVal impuesto_saldo As Decimal)
        ' The column list and the VALUES list pair by position: the nth column receives the nth
        ' placeholder, so adding or moving a column means editing both lists at the same spot.
        ' Placeholder names need not equal column names. For example, REMUNERACION_SAC_2DACUOTA
        ' receives @REMUNERACION_SAC_2RACUOTA. Each placeholder must match an AddWithValue name
        ' below exactly, or SQL Server reports an undeclared variable.
        Dim sql = "INSERT INTO F1357 " &
                  "(ANIO, " &
                  "MES, " &
                  "TIPO, " &
                  "LEGAJO, " &
                  "NOMBRE, " &
                  "FECHA_DESDE, " &
                  "FECHA_HASTA, " &
                  "MESES, " &
                  "BENEFICIO, " &
                  "TRANSPORTE_LARGA_DISTANCIA, " &
                  "REMUNERACION_BRUTA, " &
                  "REMUNERACION_BRUTA_EVENTUAL, " &
                  "REMUNERACION_SAC_1RACUOTA, " &
                  "REMUNERACION_SAC_2DACUOTA, " &
                  "REMUNERACION_HORAS_EXTRAS, " &
                  "REMUNERACION_MOVILIDAD_VIATICOS, " &
                  "REMUNERACION_MATERIAL_DIDACTICO, " &
                  "REMUNERACION_BONOS_PRODUCTIVIDAD," &
                  "REMUNERACION_FALLO_CAJA," &
                  "REMUNERACION_EXENTO, " &
                  "REMUNERACION_HORAS_EXTRAS_EXENTO, " &
                  "REMUNERACION_MOVILIDAD_VIATICOS_EXENTO, " &
                  "REMUNERACION_MATERIAL_DIDACTICO_EXENTO, " &
                  "REMUNERACION_EXENTO_L27549," &
                  "REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO," &
                  "REMUNERACION_FALLO_CAJA_EXENTO, " &
                  "REMUNERACION_SAC_1RACUOTA_EXENTO," &
                  "REMUNERACION_SAC_2DACUOTA_EXENTO," &
                  "REMUNERACION_EMPLEADORES_BRUTA, " &
                  "REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL, " &
                  "REMUNERACION_EMPLEADORES_SAC_1RACUOTA, " &
                  "REMUNERACION_EMPLEADORES_SAC_2RACUOTA, " &
                  "REMUNERACION_EMPLEADORES_HORAS_EXTRAS, " &
                  "REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS," &
                  "REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO," &
                  "REMUNERACION_EMPLEADORES_EXENTO," &
                  "REMUNERACION_EMPLEADORES_HORAS_EXTRAS_EXENTO," &
                  "REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS_EXENTO," &
                  "REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO_EXENTO," &
                  "TOTAL_REMUNERACIONES_GRAVADO," &
                  "TOTAL_REMUNERACIONES_EXENTO," &
                  "TOTAL_REMUNERACIONES," &
                  "DEDUCCION_JUBILACION," &
                  "DEDUCCION_OBRA_SOCIAL," &
                  "DEDUCCION_CUOTA_SINDICAL," &
                  "DEDUCCION_OTROS_DESCUENTOS," &
                  "DEDUCCION_EMPLEADORES_JUBILACION," &
                  "DEDUCCION_EMPLEADORES_OBRA_SOCIAL," &
                  "DEDUCCION_EMPLEADORES_CUOTA_SINDICAL," &
                  "DEDUCCION_EMPLEADORES_OTROS_DESCUENTOS," &
                  "DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES, " &
                  "DEDUCCION_SEGURO_VIDA," &
                  "DEDUCCION_PLAN_RETIRO_PRIVADO, " &
                  "DEDUCCION_CUOTAPARTES_FONDOS_INVERSION," &
                  "DEDUCCION_GASTOS_SEPELIO," &
                  "DEDUCCION_GASTOS_AMORTIZACION_RODADOS," &
                  "DEDUCCION_DONACIONES_FISCO," &
                  "DEDUCCION_HONORARIOS_MEDICOS," &
                  "DEDUCCION_INTERESES_HIPOTECARIOS," &
                  "DEDUCCION_APORTES_CAPITAL_SOCIAL," &
                  "DEDUCCION_APORTES_CAJA_PREVISION," &
                  "DEDUCCION_ALQUILER_VIVIENDA," &
                  "DEDUCCION_PERSONAL_DOMESTICO," &
                  "DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR," &
                  "DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO," &
                  "TOTAL_DEDUCCIONES," &
                  "DEDUCCION_GNI, " &
                  "DEDUCCION_ESPECIAL, " &
                  "DEDUCCION_ESPECIAL_UNO_LEY20628, " &
                  "DEDUCCION_ESPECIAL_DOS_LEY20628, " &
                  "DEDUCCION_ESPECIFICA, " &
                  "DEDUCCION_FAMILIARES, " &
                  "DEDUCCION_CONYUGE, " &
                  "CANTIDAD_HIJOS, " &
                  "DEDUCCION_HIJOS, " &
                  "TOTAL_DEDUCCIONES_PERSONALES," &
                  "IMPUESTO_REMUNERACION_NETA, " &
                  "IMPUESTO_ALICUOTA_90, " &
                  "IMPUESTO_ALICUOTA_SIN_HORAS, " &
                  "IMPUESTO_DETERMINADO, " &
                  "IMPUESTO_RETENIDO, " &
                  "IMPUESTO_PAGOS_CUENTA, " &
                  "IMPUESTO_SALDO)" &
                  " VALUES " &
                  "(@ANIO, @MES, @TIPO, @LEGAJO, @NOMBRE, @FECHA_DESDE, @FECHA_HASTA, @MESES, @BENEFICIO, @TRANSPORTE_LARGA_DISTANCIA, " &
                  "@REMUNERACION_BRUTA,@REMUNERACION_BRUTA_EVENTUAL,@REMUNERACION_SAC_1RACUOTA,@REMUNERACION_SAC_2RACUOTA," &
                  "@REMUNERACION_HORAS_EXTRAS,@REMUNERACION_MOVILIDAD_VIATICOS,@REMUNERACION_MATERIAL_DIDACTICO,@REMUNERACION_BONOS_PRODUCTIVIDAD," &
                  "@REMUNERACION_FALLO_CAJA,@REMUNERACION_EXENTO,@REMUNERACION_HORAS_EXTRAS_EXENTO,@REMUNERACION_MOVILIDAD_VIATICOS_EXENTO," &
                  "@REMUNERACION_MATERIAL_DIDACTICO_EXENTO,@REMUNERACION_EXENTO_L27549,@REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO," &
                  "@REMUNERACION_FALLO_CAJA_EXENTO,@REMUNERACION_SAC_1RACUOTA_EXENTO,@REMUNERACION_SAC_2DACUOTA_EXENTO," &
                  "@REMUNERACION_EMPLEADORES_BRUTA,@REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL,@REMUNERACION_EMPLEADORES_SAC_1RACUOTA," &
                  "@REMUNERACION_EMPLEADORES_SAC_2RACUOTA,@REMUNERACION_EMPLEADORES_HORAS_EXTRAS,@REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS," &
                  "@REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO,@REMUNERACION_EMPLEADORES_EXENTO,@REMUNERACION_EMPLEADORES_HORAS_EXTRAS_EXENTO," &
                  "@REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS_EXENTO,@REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO_EXENTO," &
                  "@TOTAL_REMUNERACIONES_GRAVADO,@TOTAL_REMUNERACIONES_EXENTO,@TOTAL_REMUNERACIONES,@DEDUCCION_JUBILACION," &
                  "@DEDUCCION_OBRA_SOCIAL,@DEDUCCION_CUOTA_SINDICAL,@DEDUCCION_OTROS_DESCUENTOS,@DEDUCCION_EMPLEADORES_JUBILACION," &
                  "@DEDUCCION_EMPLEADORES_OBRA_SOCIAL,@DEDUCCION_EMPLEADORES_CUOTA_SINDICAL,@DEDUCCION_EMPLEADORES_OTROS_DESCUENTOS," &
                  "@DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES, " &
                  "@DEDUCCION_SEGURO_VIDA,@DEDUCCION_PLAN_RETIRO_PRIVADO, " &
                  "@DEDUCCION_CUOTAPARTES_FONDOS_INVERSION,@DEDUCCION_GASTOS_SEPELIO," &
                  "@DEDUCCION_GASTOS_AMORTIZACION_RODADOS,@DEDUCCION_DONACIONES_FISCO,@DEDUCCION_HONORARIOS_MEDICOS,@DEDUCCION_INTERESES_HIPOTECARIOS," &
                  "@DEDUCCION_APORTES_CAPITAL_SOCIAL,@DEDUCCION_APORTES_CAJA_PREVISION,@DEDUCCION_ALQUILER_VIVIENDA,@DEDUCCION_PERSONAL_DOMESTICO," &
                  "@DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR,@DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO," &
                  "@TOTAL_DEDUCCIONES,@DEDUCCION_GNI, " &
                  "@DEDUCCION_ESPECIAL, " &
                  "@DEDUCCION_ESPECIAL_UNO_LEY20628, " &
                  "@DEDUCCION_ESPECIAL_DOS_LEY20628, " &
                  "@DEDUCCION_ESPECIFICA, " &
                  "@DEDUCCION_FAMILIARES, " &
                  "@DEDUCCION_CONYUGE, " &
                  "@CANTIDAD_HIJOS, " &
                  "@DEDUCCION_HIJOS, " &
                  "@TOTAL_DEDUCCIONES_PERSONALES," &
                  "@IMPUESTO_REMUNERACION_NETA, " &
                  "@IMPUESTO_ALICUOTA_90, " &
                  "@IMPUESTO_ALICUOTA_SIN_HORAS, " &
                  "@IMPUESTO_DETERMINADO, " &
                  "@IMPUESTO_RETENIDO, " &
                  "@IMPUESTO_PAGOS_CUENTA, " &
                  "@IMPUESTO_SALDO)"

        ' Parameters bind by name, not by position, so the order of these AddWithValue calls does
        ' not have to follow the VALUES list; only the names matter. AddWithValue infers each SQL
        ' type from the .NET value: Short, Long, Byte, Date, String and Decimal become smallint,
        ' bigint, tinyint, datetime, nvarchar and decimal parameters. SQL Server then converts
        ' those into the declared column types.
        Using cmd As New SqlCommand(sql, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            ' The enum goes over as its underlying integral value, and SQL Server converts it into
            ' TIPO's TINYINT, so a member value outside 0 to 255 makes the insert fail.
            ' EXISTE_ANUAL later compares against this same stored number.
            cmd.Parameters.AddWithValue("@TIPO", tipo)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            ' NOMBRE is NVARCHAR(40): a longer string makes SQL Server reject the insert with a
            ' truncation error rather than shortening it. A nombre of Nothing leaves @NOMBRE
            ' without a value, which SQL Server reports as a parameter that was not supplied.
            cmd.Parameters.AddWithValue("@NOMBRE", nombre)
            ' FECHA_DESDE and FECHA_HASTA are DATETIME, whose range is narrower than that of .NET
            ' Date. An unset Date, which holds its minimum value, falls outside that range, and
            ' SqlClient throws before the row is sent.
            cmd.Parameters.AddWithValue("@FECHA_DESDE", fecha_desde)
            cmd.Parameters.AddWithValue("@FECHA_HASTA", fecha_hasta)
            ' The column is INT, but the Byte argument limits what this method can store to 0
            ' through 255.
            cmd.Parameters.AddWithValue("@MESES", meses)
            cmd.Parameters.AddWithValue("@BENEFICIO", beneficio)
            cmd.Parameters.AddWithValue("@TRANSPORTE_LARGA_DISTANCIA", transpoerte_larga_distancia)
            cmd.Parameters.AddWithValue("@REMUNERACION_BRUTA", remuneracion_bruta)
            cmd.Parameters.AddWithValue("@REMUNERACION_BRUTA_EVENTUAL", remuneracion_bruta_eventual)
            cmd.Parameters.AddWithValue("@REMUNERACION_SAC_1RACUOTA", remuneracion_sac_1racuota)
            ' This placeholder carries remuneracion_sac_2dacuota into column
            ' REMUNERACION_SAC_2DACUOTA. Renaming it means changing this call and the VALUES list
            ' together.
            cmd.Parameters.AddWithValue("@REMUNERACION_SAC_2RACUOTA", remuneracion_sac_2dacuota)
            cmd.Parameters.AddWithValue("@REMUNERACION_HORAS_EXTRAS", remuneracion_horas_extras)
            cmd.Parameters.AddWithValue("@REMUNERACION_MOVILIDAD_VIATICOS", remuneracion_movilidad_viaticos)
            cmd.Parameters.AddWithValue("@REMUNERACION_MATERIAL_DIDACTICO", remuneracion_material_didactico)
            cmd.Parameters.AddWithValue("@REMUNERACION_BONOS_PRODUCTIVIDAD", remuneracion_bonos_productividad)
            cmd.Parameters.AddWithValue("@REMUNERACION_FALLO_CAJA", remuneracion_fallo_caja)
            cmd.Parameters.AddWithValue("@REMUNERACION_EXENTO", remuneracion_exento)
            cmd.Parameters.AddWithValue("@REMUNERACION_HORAS_EXTRAS_EXENTO", remuneracion_horas_extras_exento)
            cmd.Parameters.AddWithValue("@REMUNERACION_MOVILIDAD_VIATICOS_EXENTO", remuneracion_movilidad_viaticos_exento)
            cmd.Parameters.AddWithValue("@REMUNERACION_MATERIAL_DIDACTICO_EXENTO", remuneracion_material_didactico_exento)
            cmd.Parameters.AddWithValue("@REMUNERACION_EXENTO_L27549", remuneracion_exento_l27549)
            cmd.Parameters.AddWithValue("@REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO", remuneracion_bonos_productividad_exento)
            cmd.Parameters.AddWithValue("@REMUNERACION_FALLO_CAJA_EXENTO", remuneracion_fallo_caja_exento)
            cmd.Parameters.AddWithValue("@REMUNERACION_SAC_1RACUOTA_EXENTO", remuneracion_sac_1racuota_exento)
            ' Here the column, the placeholder and the argument all use the 2DA spelling, unlike
            ' the non-exempt second-installment value above.
            cmd.Parameters.AddWithValue("@REMUNERACION_SAC_2DACUOTA_EXENTO", remuneracion_sac_2dacuota_exento)
            cmd.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_BRUTA", remuneracion_empleadores_bruta)
            cmd.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL", remuneracion_empleadores_bruta_eventual)
            cmd.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_SAC_1RACUOTA", remuneracion_empleadores_sac_1racuota)
            ' The argument remuneracion_empleadores_sac_2dacuota lands in column
            ' REMUNERACION_EMPLEADORES_SAC_2RACUOTA, which CREATE declares with the 2RA spelling;
            ' the placeholder follows the column name.
            cmd.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_SAC_2RACUOTA", remuneracion_empleadores_sac_2dacuota)
            cmd.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_HORAS_EXTRAS", remuneracion_empleadores_horas_extras)
            cmd.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS", remuneracion_empleadores_movilidad_viaticos)
            cmd.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO", remuneracion_empleadores_material_didactico)
            cmd.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_EXENTO", remuneracion_empleadores_exento)
            cmd.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_HORAS_EXTRAS_EXENTO", remuneracion_empleadores_horas_extras_exento)
            cmd.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS_EXENTO", remuneracion_empleadores_movilidad_viaticos_exento)
            cmd.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO_EXENTO", remuneracion_empleadores_material_didactico_exento)
            ' TOTAL_REMUNERACIONES_GRAVADO, TOTAL_REMUNERACIONES_EXENTO and TOTAL_REMUNERACIONES
            ' are written as given. Nothing here enforces that the last equals the first two added
            ' together.
            cmd.Parameters.AddWithValue("@TOTAL_REMUNERACIONES_GRAVADO", total_remuneraciones_gravado)
            cmd.Parameters.AddWithValue("@TOTAL_REMUNERACIONES_EXENTO", total_remuneraciones_exento)
            cmd.Parameters.AddWithValue("@TOTAL_REMUNERACIONES", total_remuneraciones)
            cmd.Parameters.AddWithValue("@DEDUCCION_JUBILACION", deduccion_jubilacion)
            cmd.Parameters.AddWithValue("@DEDUCCION_OBRA_SOCIAL", deduccion_obra_social)
            cmd.Parameters.AddWithValue("@DEDUCCION_CUOTA_SINDICAL", deduccion_cuota_sindical)
            cmd.Parameters.AddWithValue("@DEDUCCION_OTROS_DESCUENTOS", deduccion_otros_descuentos)
            cmd.Parameters.AddWithValue("@DEDUCCION_EMPLEADORES_JUBILACION", deduccion_empleadores_jubilacion)
            cmd.Parameters.AddWithValue("@DEDUCCION_EMPLEADORES_OBRA_SOCIAL", deduccion_empleadores_obra_social)
            cmd.Parameters.AddWithValue("@DEDUCCION_EMPLEADORES_CUOTA_SINDICAL", deduccion_empleadores_cuota_sindical)
            cmd.Parameters.AddWithValue("@DEDUCCION_EMPLEADORES_OTROS_DESCUENTOS", deduccion_empleadores_otros_descuentos)
            cmd.Parameters.AddWithValue("@DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES", deduccion_cuotas_medico_asistenciales)
            cmd.Parameters.AddWithValue("@DEDUCCION_SEGURO_VIDA", deduccion_seguro_vida)
            cmd.Parameters.AddWithValue("@DEDUCCION_PLAN_RETIRO_PRIVADO", deduccion_plan_retiro_privado)
            cmd.Parameters.AddWithValue("@DEDUCCION_CUOTAPARTES_FONDOS_INVERSION", deduccion_cuotapartes_fondos_inversion)
            cmd.Parameters.AddWithValue("@DEDUCCION_GASTOS_SEPELIO", deduccion_gastos_sepelio)
            cmd.Parameters.AddWithValue("@DEDUCCION_GASTOS_AMORTIZACION_RODADOS", deduccion_gastos_amortizacion_rodados)
            cmd.Parameters.AddWithValue("@DEDUCCION_DONACIONES_FISCO", deduccion_donaciones_fisco)
            cmd.Parameters.AddWithValue("@DEDUCCION_HONORARIOS_MEDICOS", deduccion_honorarios_medicos)
            cmd.Parameters.AddWithValue("@DEDUCCION_INTERESES_HIPOTECARIOS", deduccion_intereses_hipotecarios)
            cmd.Parameters.AddWithValue("@DEDUCCION_APORTES_CAPITAL_SOCIAL", deduccion_aportes_capital_social)
            cmd.Parameters.AddWithValue("@DEDUCCION_APORTES_CAJA_PREVISION", deduccion_aportes_caja_prevision)
            cmd.Parameters.AddWithValue("@DEDUCCION_ALQUILER_VIVIENDA", deduccion_alquiler_vivienda)
            cmd.Parameters.AddWithValue("@DEDUCCION_PERSONAL_DOMESTICO", deduccion_personal_domestico)
            ' The argument deducion_gastos_viaticos_pagados_por_empleador feeds column
            ' DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR. When tracing this value, search by
            ' the column name, since the two names are spelled differently.
            cmd.Parameters.AddWithValue("@DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR", deducion_gastos_viaticos_pagados_por_empleador)
            cmd.Parameters.AddWithValue("@DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO", deduccion_gastos_indumentaria_trabajo)
            ' TOTAL_DEDUCCIONES is stored as passed, not summed here from the deduction parameters
            ' above.
            cmd.Parameters.AddWithValue("@TOTAL_DEDUCCIONES", total_deducciones)
            cmd.Parameters.AddWithValue("@DEDUCCION_GNI", deduccion_gni)
            cmd.Parameters.AddWithValue("@DEDUCCION_ESPECIAL", deduccion_especial)
            cmd.Parameters.AddWithValue("@DEDUCCION_ESPECIAL_UNO_LEY20628", deduccion_especial_uno_ley20628)
            cmd.Parameters.AddWithValue("@DEDUCCION_ESPECIAL_DOS_LEY20628", deduccion_especial_dos_ley20628)
            cmd.Parameters.AddWithValue("@DEDUCCION_ESPECIFICA", deduccion_especifica)
            cmd.Parameters.AddWithValue("@DEDUCCION_FAMILIARES", deduccion_familiares)
            cmd.Parameters.AddWithValue("@DEDUCCION_CONYUGE", deduccion_conyuge)
            ' CANTIDAD_HIJOS is a count, yet it is passed as Decimal into a MONEY column, so a
            ' fractional value such as 0.5 is stored exactly as given.
            cmd.Parameters.AddWithValue("@CANTIDAD_HIJOS", cantidad_hijos)
            cmd.Parameters.AddWithValue("@DEDUCCION_HIJOS", deduccion_hijos)
            ' TOTAL_DEDUCCIONES_PERSONALES, like the other totals, is taken from the caller rather
            ' than derived from the personal deduction values.
            cmd.Parameters.AddWithValue("@TOTAL_DEDUCCIONES_PERSONALES", total_deducciones_personales)
            cmd.Parameters.AddWithValue("@IMPUESTO_REMUNERACION_NETA", impuesto_remuneracion_neta)
            cmd.Parameters.AddWithValue("@IMPUESTO_ALICUOTA_90", impuesto_alicuota_90)
            cmd.Parameters.AddWithValue("@IMPUESTO_ALICUOTA_SIN_HORAS", impuesto_alicuota_sin_horas)
            cmd.Parameters.AddWithValue("@IMPUESTO_DETERMINADO", impuesto_determinado)
            cmd.Parameters.AddWithValue("@IMPUESTO_RETENIDO", impuesto_retenido)
            cmd.Parameters.AddWithValue("@IMPUESTO_PAGOS_CUENTA", impuesto_pagos_cuenta)
            ' IMPUESTO_SALDO is stored as given. No relation to IMPUESTO_DETERMINADO,
            ' IMPUESTO_RETENIDO or IMPUESTO_PAGOS_CUENTA is checked here.
            cmd.Parameters.AddWithValue("@IMPUESTO_SALDO", impuesto_saldo)
            ' A key violation, truncation or conversion failure throws SqlException from here. The
            ' Using block still disposes the command, and this method neither commits nor rolls
            ' back trs.
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Removes the row for (anio, mes, legajo) whatever its TIPO. Because those three columns form
    ''' the whole primary key, at most one row is deleted. A key that is not present is not an
    ''' error: ExecuteNonQuery affects zero rows and its count is ignored. Running this and then
    ''' INSERT on the same trs replaces a row, and a rollback restores the old one.
    ''' </summary>
    Public Shared Sub DELETE(ByVal trs As SqlTransaction, ByVal anio As Short, ByVal mes As Short, ByVal legajo As Long)
        ' The command is enlisted in trs for the same reason as in CREATE: the connection may have
        ' a pending transaction.
        Using cmd As New SqlCommand("DELETE FROM F1357 WHERE ANIO = @ANIO AND MES = @MES AND LEGAJO = @LEGAJO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
    ''' <summary>
    ''' Returns True when a row exists for that year, month and employee, with any TIPO. Because of
    ''' the primary key, the count here is only 0 or 1. For example, with a row stored for mes 3 and
    ''' legajo 1001, calling with mes 3 counts 1 and returns True, while calling with mes 4 counts 0
    ''' and returns False.
    ''' </summary>
    Public Shared Function EXISTE_MENSUAL(ByVal anio As Short, ByVal mes As Short, ByVal legajo As Long) As Boolean

        ' Opens its own connection instead of taking a transaction, so this check runs apart from
        ' any transaction the caller holds for INSERT or DELETE. The connection string comes from
        ' CADENA_CONEXION_SQLSERVER called with Integer.MinValue. The Using blocks close the
        ' connection on exit, even when Open or the query throws.
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM F1357 WHERE ANIO = @ANIO AND MES = @MES AND LEGAJO = @LEGAJO", cn)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                ' COUNT(*) yields 0, not NULL, when nothing matches, so ExecuteScalar returns an
                ' integer and CLng converts it even for an empty result.
                Dim resultado As Long = CLng(cmd.ExecuteScalar)
                ' Assigning to the function name sets the return value. It is returned when End
                ' Function is reached, after both Using blocks have disposed the command and the
                ' connection.
                If resultado > 0 Then
                    EXISTE_MENSUAL = True
                Else
                    EXISTE_MENSUAL = False
                End If
            End Using
        End Using

    End Function
    ''' <summary>
    ''' Returns True when the employee has at least one row of TIPO Anual anywhere in the year,
    ''' whatever its MES; rows with other TIPO values do not count. Unlike EXISTE_MENSUAL, the count
    ''' can exceed 1 because several months may each hold an Anual row. For example, Anual rows in
    ''' months 6 and 12 count 2, which still gives True.
    ''' </summary>
    Public Shared Function EXISTE_ANUAL(ByVal anio As Short, ByVal legajo As Long) As Boolean

        ' This uses the same separate-connection pattern as EXISTE_MENSUAL: a new connection per
        ' call, opened here and closed by the Using block. SqlClient pools connections by
        ' connection string.
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM F1357 WHERE ANIO = @ANIO AND TIPO = @TIPO AND LEGAJO = @LEGAJO", cn)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                ' The enum member is sent as its underlying number, which is the same value INSERT
                ' stores in TIPO for that member, so the two sides compare equal.
                cmd.Parameters.AddWithValue("@TIPO", TiposLiquidacionGananciasENUM.Anual)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                Dim resultado As Long = CLng(cmd.ExecuteScalar)
                ' Any positive count gives True, so callers learn only whether an Anual row
                ' exists, not how many months hold one.
                If resultado > 0 Then
                    EXISTE_ANUAL = True
                Else
                    EXISTE_ANUAL = False
                End If
            End Using
        End Using

    End Function
End Class
