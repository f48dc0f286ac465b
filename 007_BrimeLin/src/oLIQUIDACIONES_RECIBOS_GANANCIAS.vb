''' <summary>
''' Stores one row per payroll settlement and employee in the LIQUIDACIONES_RECIBOS_GANANCIAS table
''' of a SQL Server database. Each row holds gross and exempt pay, deductions and tax figures that
''' are computed elsewhere and passed in. CREATE, INSERT and DELETE run on the connection of a
''' transaction the caller owns, so the caller decides when their work is committed or rolled back,
''' while EXISTE opens and closes its own connection. A row is keyed by year, month, settlement
''' number and employee number. INSERT also numbers rows per year, month and employee through the
''' ORDEN column. Inserting a key that is already present fails on the primary key, so replacing a
''' row takes a DELETE before the INSERT.
''' </summary>
Public Class oLIQUIDACIONES_RECIBOS_GANANCIAS
    ''' <summary>
    ''' Creates the table inside the caller's transaction, using the DDL built below. In SQL Server
    ''' a CREATE TABLE issued inside a transaction is undone if that transaction rolls back. If the
    ''' table already exists, ExecuteNonQuery raises a SqlException, so this must run only once per
    ''' database.
    ''' </summary>
    Public Shared Sub CREATE(trs As SqlClient.SqlTransaction)
        Dim sql As String

        ' Only the four key columns are NOT NULL. Every amount column is a nullable MONEY, so any
        ' column left out of an INSERT column list stays NULL. CANTIDAD_HIJOS is a count stored as
        ' MONEY, and ORDEN is a nullable INT. The clustered primary key orders rows physically by
        ' year, month, settlement and employee, and it rejects a second row with the same four
        ' values.
        sql = "CREATE TABLE LIQUIDACIONES_RECIBOS_GANANCIAS (" _
            & "ANIO SMALLINT NOT NULL, " _
            & "MES SMALLINT NOT NULL, " _
            & "LIQUIDACION SMALLINT NOT NULL, " _
            & "LEGAJO BIGINT NOT NULL, " _
            & "REMUNERACION_BRUTA MONEY," _
            & "REMUNERACION_BRUTA_EVENTUAL MONEY," _
            & "REMUNERACION_SAC_1RACUOTA MONEY," _
            & "REMUNERACION_SAC_2DACUOTA MONEY," _
            & "REMUNERACION_HORAS_EXTRAS MONEY," _
            & "REMUNERACION_MOVILIDAD_VIATICOS MONEY," _
            & "REMUNERACION_MATERIAL_DIDACTICO MONEY," _
            & "REMUNERACION_BONOS_PRODUCTIVIDAD MONEY," _
            & "REMUNERACION_FALLO_CAJA MONEY," _
            & "REMUNERACION_EXENTO MONEY," _
            & "REMUNERACION_HORAS_EXTRAS_EXENTO MONEY," _
            & "REMUNERACION_MOVILIDAD_VIATICOS_EXENTO MONEY," _
            & "REMUNERACION_MATERIAL_DIDACTICO_EXENTO MONEY," _
            & "REMUNERACION_EXENTO_L27549 MONEY," _
            & "REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO MONEY," _
            & "REMUNERACION_FALLO_CAJA_EXENTO MONEY," _
            & "REMUNERACION_COMPENSACION_GASTOS_TELETRABAJO_EXENTO MONEY," _
            & "REMUNERACION_SAC_1RACUOTA_EXENTO MONEY," _
            & "REMUNERACION_SAC_2DACUOTA_EXENTO MONEY," _
            & "REMUNERACION_EMPLEADORES_BRUTA MONEY," _
            & "REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL MONEY," _
            & "REMUNERACION_EMPLEADORES_SAC_1RACUOTA MONEY," _
            & "REMUNERACION_EMPLEADORES_SAC_2RACUOTA MONEY," _
            & "REMUNERACION_EMPLEADORES_HORAS_EXTRAS MONEY," _
            & "REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS MONEY," _
            & "REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO MONEY," _
            & "REMUNERACION_EMPLEADORES_EXENTO MONEY," _
            & "REMUNERACION_EMPLEADORES_HORAS_EXTRAS_EXENTO MONEY," _
            & "REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS_EXENTO MONEY," _
            & "REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO_EXENTO MONEY," _
            & "TOTAL_REMUNERACIONES_GRAVADO MONEY," _
            & "TOTAL_REMUNERACIONES_EXENTO MONEY," _
            & "TOTAL_REMUNERACIONES MONEY," _
            & "DEDUCCION_JUBILACION MONEY," _
            & "DEDUCCION_OBRA_SOCIAL MONEY," _
            & "DEDUCCION_CUOTA_SINDICAL MONEY," _
            & "DEDUCCION_OTROS_DESCUENTOS MONEY," _
            & "DEDUCCION_EMPLEADORES_JUBILACION MONEY," _
            & "DEDUCCION_EMPLEADORES_OBRA_SOCIAL MONEY," _
            & "DEDUCCION_EMPLEADORES_CUOTA_SINDICAL MONEY," _
            & "DEDUCCION_EMPLEADORES_OTROS_DESCUENTOS MONEY," _
            & "DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES MONEY, " _
            & "DEDUCCION_SEGURO_VIDA MONEY," _
            & "DEDUCCION_PLAN_RETIRO_PRIVADO MONEY," _
            & "DEDUCCION_PLAN_RETIRO_PRIVADO_SSN MONEY," _
            & "DEDUCCION_CUOTAPARTES_FONDOS_INVERSION MONEY," _
            & "DEDUCCION_GASTOS_SEPELIO MONEY," _
            & "DEDUCCION_GASTOS_AMORTIZACION_RODADOS MONEY," _
            & "DEDUCCION_DONACIONES_FISCO MONEY," _
            & "DEDUCCION_HONORARIOS_MEDICOS MONEY," _
            & "DEDUCCION_INTERESES_HIPOTECARIOS MONEY," _
            & "DEDUCCION_APORTES_CAPITAL_SOCIAL MONEY," _
            & "DEDUCCION_APORTES_CAJA_PREVISION MONEY," _
            & "DEDUCCION_ALQUILER_VIVIENDA MONEY," _
            & "DEDUCCION_PERSONAL_DOMESTICO MONEY," _
            & "DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR MONEY," _
            & "DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO MONEY," _
            & "TOTAL_DEDUCCIONES MONEY," _
            & "DEDUCCION_GNI MONEY, " _
            & "DEDUCCION_ESPECIAL MONEY, " _
            & "DEDUCCION_ESPECIAL_UNO_LEY20628 MONEY, " _
            & "DEDUCCION_ESPECIAL_DOS_LEY20628 MONEY, " _
            & "DEDUCCION_ESPECIFICA MONEY, " _
            & "DEDUCCION_FAMILIARES MONEY, " _
            & "DEDUCCION_CONYUGE MONEY, " _
            & "CANTIDAD_HIJOS MONEY, " _
            & "DEDUCCION_HIJOS MONEY, " _
            & "TOTAL_DEDUCCIONES_PERSONALES MONEY," _
            & "IMPUESTO_REMUNERACION_NETA MONEY, " _
            & "IMPUESTO_ALICUOTA_90 MONEY, " _
            & "IMPUESTO_ALICUOTA_SIN_HORAS MONEY, " _
            & "IMPUESTO_DETERMINADO MONEY, " _
            & "IMPUESTO_RETENIDO MONEY, " _
            & "IMPUESTO_PAGOS_CUENTA MONEY, " _
            & "IMPUESTO_SALDO MONEY, " _
            & "INCREMENTO_DEDUCCION_ESPECIAL_L20628 MONEY, " _
            & "INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628 MONEY, " _
            & "INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628 MONEY, " _
            & "IMPUESTO_A_RETENER_JUNIO_2024 MONEY, " _
            & "ORDEN INT, " _
            & "CONSTRAINT PK_LIQUIDACIONES_RECIBOS_GANANCIAS PRIMARY KEY CLUSTERED (ANIO, MES, LIQUIDACION, LEGAJO))"

        ' The command is given both the connection and the transaction. SqlClient refuses to
        ' execute a command on a connection with a pending local transaction unless the command's
        ' Transaction is set, so both arguments are required.
        Using cmd As New SqlClient.SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Writes one complete row inside the caller's transaction. It first works out the next ORDEN
    ''' value for this employee in this year and month, then inserts every listed column from the
    ''' matching argument. Arguments are positional and nearly all are Decimal, so swapping two of
    ''' them at a call site still compiles and stores the amounts in the wrong columns. Adding a
    ''' column means changing the signature, the column list, the VALUES list and the parameter
    ''' block together.
    ''' </summary>
    Public Shared Sub INSERT(
                trs As SqlClient.SqlTransaction,
                anio As Int16,
                mes As Int16,
                liquidacion As Int16,
                legajo As Long,
                remuneracion_bruta As Decimal,
                remuneracion_bruta_eventual As Decimal,
                remuneracion_sac_1racuota As Decimal,
                remuneracion_sac_2dacuota As Decimal,
                remuneracion_horas_extras As Decimal,
                remuneracion_movilidad_viaticos As Decimal,
                remuneracion_material_didactico As Decimal,
                remuneracion_bonos_productividad As Decimal,
                remuneracion_fallo_caja As Decimal,
                remuneracion_exento As Decimal,
                remuneracion_horas_extras_exento As Decimal,
                remuneracion_movilidad_viaticos_exento As Decimal,
                remuneracion_material_didactico_exento As Decimal,
                remuneracion_exento_l27549 As Decimal,
                remuneracion_bonos_productividad_exento As Decimal,
                remuneracion_fallo_caja_exento As Decimal,
                remuneracion_sac_1racuota_exento As Decimal,
                remuneracion_sac_2dacuota_exento As Decimal,
                remuneracion_empleadores_bruta As Decimal,
                remuneracion_empleadores_bruta_eventual As Decimal,
                remuneracion_empleadores_sac_1racuota As Decimal,
                remuneracion_empleadores_sac_2dacuota As Decimal,
                remuneracion_empleadores_horas_extras As Decimal,
                remuneracion_empleadores_movilidad_viaticos As Decimal,
                remuneracion_empleadores_material_didactico As Decimal,
                remuneracion_empleadores_exento As Decimal,
                remuneracion_empleadores_horas_extras_exento As Decimal,
                remuneracion_empleadores_movilidad_viaticos_exento As Decimal,
                remuneracion_empleadores_material_didactico_exento As Decimal,
                total_remuneraciones_gravado As Decimal,
                total_remuneraciones_exento As Decimal,
                total_remuneraciones As Decimal,
                deduccion_jubilacion As Decimal,
                deduccion_obra_social As Decimal,
                deduccion_cuota_sindical As Decimal,
                deduccion_otros_descuentos As Decimal,
                deduccion_empleadores_jubilacion As Decimal,
                deduccion_empleadores_obra_social As Decimal,
                deduccion_empleadores_cuota_sindical As Decimal,
                deduccion_empleadores_otros_descuentos As Decimal,
                deduccion_cuotas_medico_asistenciales As Decimal,
                deduccion_seguro_vida As Decimal,
                deduccion_plan_retiro_privado As Decimal,
                deduccion_cuotapartes_fondos_inversion As Decimal,
                deduccion_gastos_sepelio As Decimal,
                deduccion_gastos_amortizacion_rodados As Decimal,
                deduccion_donaciones_fisco As Decimal,
                deduccion_honorarios_medicos As Decimal,
                deduccion_intereses_hipotecarios As Decimal,
                deduccion_aportes_capital_social As Decimal,
                deduccion_aportes_caja_prevision As Decimal,
                deduccion_alquiler_vivienda As Decimal,
                deduccion_personal_domestico As Decimal,
                deducion_gastos_viaticos_pagados_por_empleador As Decimal,
                deduccion_gastos_indumentaria_trabajo As Decimal,
                total_deducciones As Decimal,
                deduccion_gni As Decimal,
                deduccion_especial As Decimal,
                deduccion_especial_uno_ley20628 As Decimal,
                deduccion_especial_dos_ley20628 As Decimal,
                deduccion_especifica As Decimal,
                deduccion_familiares As Decimal,
                deduccion_conyuge As Decimal,
                cantidad_hijos As Decimal,
                deduccion_hijos As Decimal,
                total_deducciones_personales As Decimal,
                impuesto_remuneracion_neta As Decimal,
                impuesto_alicuota_90 As Decimal,
                impuesto_alicuota_sin_horas As Decimal,
                impuesto_determinado As Decimal,
                impuesto_retenido As Decimal,
                impuesto_pagos_cuenta As Decimal,
                impuesto_saldo As Decimal,
                incremento_deduccion_especial_uno_l20628 As Decimal,
                incremento_deduccion_especial_dos_l20628 As Decimal,
                impuesto_junio_2024 As Decimal
            )

        ' Sequence number of this row among the rows that share its year, month and employee.
        Dim orden As Integer
        Dim sql As String

        ' The maximum is taken over year, month and employee only, not the settlement number, so
        ' ORDEN counts one employee's settlements within a month. ISNULL turns the NULL that MAX
        ' returns when nothing matches into 0. Because the query runs on the caller's transaction,
        ' rows that this same transaction inserted earlier are counted in the maximum.
        Using cmd As New SqlClient.SqlCommand("SELECT ISNULL(MAX(ORDEN), 0) FROM LIQUIDACIONES_RECIBOS_GANANCIAS " _
                                              & "WHERE ANIO = @ANIO AND MES = @MES AND LEGAJO = @LEGAJO",
                                              trs.Connection, trs)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)

            ' Worked example: with no earlier rows the scalar is 0, so ORDEN becomes 1. If the
            ' employee already has rows with ORDEN 1 and 2 that month, the scalar is 2 and the new
            ' row gets 3. MAX ignores rows whose ORDEN is NULL.
            orden = CInt(cmd.ExecuteScalar()) + 1
        End Using

        ' The column list and the VALUES list pair up by position, not by name, so both lists must
        ' keep the same order and length. A placeholder's name only has to match a parameter added
        ' below. For instance, @REMUNERACION_SAC_2RACUOTA fills REMUNERACION_SAC_2DACUOTA because
        ' the two share a position.
        sql = "INSERT INTO LIQUIDACIONES_RECIBOS_GANANCIAS (ANIO, MES, LIQUIDACION, LEGAJO, " _
            & "REMUNERACION_BRUTA,REMUNERACION_BRUTA_EVENTUAL,REMUNERACION_SAC_1RACUOTA,REMUNERACION_SAC_2DACUOTA,REMUNERACION_HORAS_EXTRAS,REMUNERACION_MOVILIDAD_VIATICOS,REMUNERACION_MATERIAL_DIDACTICO,REMUNERACION_BONOS_PRODUCTIVIDAD," _
            & "REMUNERACION_FALLO_CAJA,REMUNERACION_EXENTO,REMUNERACION_HORAS_EXTRAS_EXENTO,REMUNERACION_MOVILIDAD_VIATICOS_EXENTO,REMUNERACION_MATERIAL_DIDACTICO_EXENTO,REMUNERACION_EXENTO_L27549,REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO,REMUNERACION_FALLO_CAJA_EXENTO, REMUNERACION_SAC_1RACUOTA_EXENTO,REMUNERACION_SAC_2DACUOTA_EXENTO," _
            & "REMUNERACION_EMPLEADORES_BRUTA,REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL,REMUNERACION_EMPLEADORES_SAC_1RACUOTA,REMUNERACION_EMPLEADORES_SAC_2RACUOTA,REMUNERACION_EMPLEADORES_HORAS_EXTRAS,REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS,REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO,REMUNERACION_EMPLEADORES_EXENTO,REMUNERACION_EMPLEADORES_HORAS_EXTRAS_EXENTO,REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS_EXENTO,REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO_EXENTO," _
            & "TOTAL_REMUNERACIONES_GRAVADO,TOTAL_REMUNERACIONES_EXENTO,TOTAL_REMUNERACIONES," _
            & "DEDUCCION_JUBILACION,DEDUCCION_OBRA_SOCIAL,DEDUCCION_CUOTA_SINDICAL,DEDUCCION_OTROS_DESCUENTOS," _
            & "DEDUCCION_EMPLEADORES_JUBILACION,DEDUCCION_EMPLEADORES_OBRA_SOCIAL,DEDUCCION_EMPLEADORES_CUOTA_SINDICAL,DEDUCCION_EMPLEADORES_OTROS_DESCUENTOS,DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES, DEDUCCION_SEGURO_VIDA,DEDUCCION_PLAN_RETIRO_PRIVADO,DEDUCCION_CUOTAPARTES_FONDOS_INVERSION," _
            & "DEDUCCION_GASTOS_SEPELIO,DEDUCCION_GASTOS_AMORTIZACION_RODADOS,DEDUCCION_DONACIONES_FISCO,DEDUCCION_HONORARIOS_MEDICOS," _
            & "DEDUCCION_INTERESES_HIPOTECARIOS,DEDUCCION_APORTES_CAPITAL_SOCIAL,DEDUCCION_APORTES_CAJA_PREVISION," _
            & "DEDUCCION_ALQUILER_VIVIENDA,DEDUCCION_PERSONAL_DOMESTICO,DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR,DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO,TOTAL_DEDUCCIONES," _
            & "DEDUCCION_GNI, DEDUCCION_ESPECIAL, DEDUCCION_ESPECIAL_UNO_LEY20628, DEDUCCION_ESPECIAL_DOS_LEY20628, DEDUCCION_ESPECIFICA, DEDUCCION_FAMILIARES, DEDUCCION_CONYUGE, CANTIDAD_HIJOS, DEDUCCION_HIJOS, TOTAL_DEDUCCIONES_PERSONALES," _
            & "IMPUESTO_REMUNERACION_NETA, IMPUESTO_ALICUOTA_90, IMPUESTO_ALICUOTA_SIN_HORAS, IMPUESTO_DETERMINADO, IMPUESTO_RETENIDO, IMPUESTO_PAGOS_CUENTA, IMPUESTO_SALDO,INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628, INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628, IMPUESTO_A_RETENER_JUNIO_2024, ORDEN) VALUES (@ANIO, @MES, @LIQUIDACION, @LEGAJO, " _
            & "@REMUNERACION_BRUTA,@REMUNERACION_BRUTA_EVENTUAL,@REMUNERACION_SAC_1RACUOTA,@REMUNERACION_SAC_2RACUOTA,@REMUNERACION_HORAS_EXTRAS,@REMUNERACION_MOVILIDAD_VIATICOS,@REMUNERACION_MATERIAL_DIDACTICO,@REMUNERACION_BONOS_PRODUCTIVIDAD,@REMUNERACION_FALLO_CAJA,@REMUNERACION_EXENTO,@REMUNERACION_HORAS_EXTRAS_EXENTO,@REMUNERACION_MOVILIDAD_VIATICOS_EXENTO,@REMUNERACION_MATERIAL_DIDACTICO_EXENTO,@REMUNERACION_EXENTO_L27549,@REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO,@REMUNERACION_FALLO_CAJA_EXENTO,@REMUNERACION_SAC_1RACUOTA_EXENTO,@REMUNERACION_SAC_2DACUOTA_EXENTO," _
            & "@REMUNERACION_EMPLEADORES_BRUTA,@REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL,@REMUNERACION_EMPLEADORES_SAC_1RACUOTA,@REMUNERACION_EMPLEADORES_SAC_2RACUOTA,@REMUNERACION_EMPLEADORES_HORAS_EXTRAS,@REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS,@REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO,@REMUNERACION_EMPLEADORES_EXENTO,@REMUNERACION_EMPLEADORES_HORAS_EXTRAS_EXENTO,@REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS_EXENTO,@REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO_EXENTO," _
            & "@TOTAL_REMUNERACIONES_GRAVADO,@TOTAL_REMUNERACIONES_EXENTO,@TOTAL_REMUNERACIONES," _
            & "@DEDUCCION_JUBILACION,@DEDUCCION_OBRA_SOCIAL,@DEDUCCION_CUOTA_SINDICAL,@DEDUCCION_OTROS_DESCUENTOS," _
            & "@DEDUCCION_EMPLEADORES_JUBILACION,@DEDUCCION_EMPLEADORES_OBRA_SOCIAL,@DEDUCCION_EMPLEADORES_CUOTA_SINDICAL,@DEDUCCION_EMPLEADORES_OTROS_DESCUENTOS,@DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES, @DEDUCCION_SEGURO_VIDA,@DEDUCCION_PLAN_RETIRO_PRIVADO,@DEDUCCION_CUOTAPARTES_FONDOS_INVERSION," _
            & "@DEDUCCION_GASTOS_SEPELIO,@DEDUCCION_GASTOS_AMORTIZACION_RODADOS,@DEDUCCION_DONACIONES_FISCO,@DEDUCCION_HONORARIOS_MEDICOS," _
            & "@DEDUCCION_INTERESES_HIPOTECARIOS,@DEDUCCION_APORTES_CAPITAL_SOCIAL,@DEDUCCION_APORTES_CAJA_PREVISION," _
            & "@DEDUCCION_ALQUILER_VIVIENDA,@DEDUCCION_PERSONAL_DOMESTICO,@DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR,@DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO,@TOTAL_DEDUCCIONES," _
            & "@DEDUCCION_GNI, @DEDUCCION_ESPECIAL, @DEDUCCION_ESPECIAL_UNO_LEY20628, @DEDUCCION_ESPECIAL_DOS_LEY20628, @DEDUCCION_ESPECIFICA, @DEDUCCION_FAMILIARES, @DEDUCCION_CONYUGE, @CANTIDAD_HIJOS, @DEDUCCION_HIJOS, @TOTAL_DEDUCCIONES_PERSONALES," _
            & "@IMPUESTO_REMUNERACION_NETA, @IMPUESTO_ALICUOTA_90, @IMPUESTO_ALICUOTA_SIN_HORAS, @IMPUESTO_DETERMINADO, @IMPUESTO_RETENIDO, @IMPUESTO_PAGOS_CUENTA, @IMPUESTO_SALDO, @INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628, @INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628, @IMPUESTO_A_RETENER_JUNIO_2024, @ORDEN)"


        ' AddWithValue infers each SQL type from the .NET value: the Int16 arguments are sent as
        ' smallint, the Long as bigint and the Decimal amounts as decimal. The server converts the
        ' decimals to MONEY on insert, and an amount outside the MONEY range makes ExecuteNonQuery
        ' fail.
        Using cmd As New SqlClient.SqlCommand(sql, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@REMUNERACION_BRUTA", remuneracion_bruta)
            cmd.Parameters.AddWithValue("@REMUNERACION_BRUTA_EVENTUAL", remuneracion_bruta_eventual)
            cmd.Parameters.AddWithValue("@REMUNERACION_SAC_1RACUOTA", remuneracion_sac_1racuota)
            ' This parameter carries the second-installment argument remuneracion_sac_2dacuota.
            ' Its name must match the placeholder in the VALUES list, not the column name.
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
            cmd.Parameters.AddWithValue("@REMUNERACION_SAC_2DACUOTA_EXENTO", remuneracion_sac_2dacuota_exento)

            ' Employer-side remuneration block. As with the employee block, the argument
            ' remuneracion_empleadores_sac_2dacuota is bound to the placeholder positioned for the
            ' column REMUNERACION_EMPLEADORES_SAC_2RACUOTA.
            cmd.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_BRUTA", remuneracion_empleadores_bruta)
            cmd.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL", remuneracion_empleadores_bruta_eventual)
            cmd.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_SAC_1RACUOTA", remuneracion_empleadores_sac_1racuota)
            cmd.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_SAC_2RACUOTA", remuneracion_empleadores_sac_2dacuota)
            cmd.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_HORAS_EXTRAS", remuneracion_empleadores_horas_extras)
            cmd.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS", remuneracion_empleadores_movilidad_viaticos)
            cmd.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO", remuneracion_empleadores_material_didactico)
            cmd.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_EXENTO", remuneracion_empleadores_exento)
            cmd.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_HORAS_EXTRAS_EXENTO", remuneracion_empleadores_horas_extras_exento)
            cmd.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS_EXENTO", remuneracion_empleadores_movilidad_viaticos_exento)
            cmd.Parameters.AddWithValue("@REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO_EXENTO", remuneracion_empleadores_material_didactico_exento)


            ' The three totals arrive already computed. Nothing here checks that they equal the
            ' sum of the individual amounts above, so the stored totals are exactly what the
            ' caller passed.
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
            ' The argument is spelled differently from the column, but it is bound to the
            ' placeholder that occupies that column's position, so the value lands in
            ' DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR.
            cmd.Parameters.AddWithValue("@DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR", deducion_gastos_viaticos_pagados_por_empleador)
            cmd.Parameters.AddWithValue("@DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO", deduccion_gastos_indumentaria_trabajo)

            cmd.Parameters.AddWithValue("@TOTAL_DEDUCCIONES", total_deducciones)

            cmd.Parameters.AddWithValue("@DEDUCCION_GNI", deduccion_gni)
            cmd.Parameters.AddWithValue("@DEDUCCION_ESPECIAL", deduccion_especial)
            cmd.Parameters.AddWithValue("@DEDUCCION_ESPECIAL_UNO_LEY20628", deduccion_especial_uno_ley20628)
            cmd.Parameters.AddWithValue("@DEDUCCION_ESPECIAL_DOS_LEY20628", deduccion_especial_dos_ley20628)
            cmd.Parameters.AddWithValue("@DEDUCCION_ESPECIFICA", deduccion_especifica)
            cmd.Parameters.AddWithValue("@DEDUCCION_FAMILIARES", deduccion_familiares)
            cmd.Parameters.AddWithValue("@DEDUCCION_CONYUGE", deduccion_conyuge)
            ' The child count is passed as a Decimal, matching the MONEY column it is stored in.
            cmd.Parameters.AddWithValue("@CANTIDAD_HIJOS", cantidad_hijos)
            cmd.Parameters.AddWithValue("@DEDUCCION_HIJOS", deduccion_hijos)
            cmd.Parameters.AddWithValue("@TOTAL_DEDUCCIONES_PERSONALES", total_deducciones_personales)

            cmd.Parameters.AddWithValue("@IMPUESTO_REMUNERACION_NETA", impuesto_remuneracion_neta)
            cmd.Parameters.AddWithValue("@IMPUESTO_ALICUOTA_90", impuesto_alicuota_90)
            cmd.Parameters.AddWithValue("@IMPUESTO_ALICUOTA_SIN_HORAS", impuesto_alicuota_sin_horas)
            cmd.Parameters.AddWithValue("@IMPUESTO_DETERMINADO", impuesto_determinado)
            cmd.Parameters.AddWithValue("@IMPUESTO_RETENIDO", impuesto_retenido)
            cmd.Parameters.AddWithValue("@IMPUESTO_PAGOS_CUENTA", impuesto_pagos_cuenta)
            cmd.Parameters.AddWithValue("@IMPUESTO_SALDO", impuesto_saldo)
            cmd.Parameters.AddWithValue("@INCREMENTO_DEDUCCION_ESPECIAL_UNO_LEY20628", incremento_deduccion_especial_uno_l20628)
            cmd.Parameters.AddWithValue("@INCREMENTO_DEDUCCION_ESPECIAL_DOS_LEY20628", incremento_deduccion_especial_dos_l20628)
            cmd.Parameters.AddWithValue("@IMPUESTO_A_RETENER_JUNIO_2024", impuesto_junio_2024)

            ' ORDEN comes from the query above, not from the caller. Each insert numbers itself
            ' from the rows visible to the transaction at that moment.
            cmd.Parameters.AddWithValue("@ORDEN", orden)

            ' A row that repeats the year, month, settlement and employee of an existing row
            ' violates the primary key and raises a SqlException here. The row is not written, and
            ' nothing in this method rolls back the transaction; that is left to the caller.
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Removes the row with the given four key values inside the caller's transaction. Because the
    ''' four values form the primary key, at most one row matches. A key with no row deletes nothing
    ''' and raises no error.
    ''' </summary>
    Public Shared Sub DELETE(trs As SqlClient.SqlTransaction, anio As Int16, mes As Int16, liquidacion As Int16, legajo As Long)
        Dim sql As String
        ' The remaining rows keep their ORDEN values, and INSERT takes the maximum plus one.
        ' Deleting the row with ORDEN 3 out of 1, 2, 3 lets the next insert reuse 3. Deleting
        ' ORDEN 2 instead leaves a gap, and the next insert gets 4.
        sql = "DELETE FROM LIQUIDACIONES_RECIBOS_GANANCIAS WHERE ANIO = @ANIO And MES = @MES And LIQUIDACION = @LIQUIDACION And LEGAJO = @LEGAJO"

        Using cmd As New SqlClient.SqlCommand(sql, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Reports whether a row with the four key values exists. Unlike the other members, it takes no
    ''' transaction and opens its own connection from CADENA_CONEXION_SQLSERVER. It therefore works
    ''' as a separate session and does not run within any transaction the caller holds open.
    ''' </summary>
    Public Shared Function EXISTE(anio As Int16, mes As Int16, liquidacion As Int16, legajo As Long) As Boolean
        ' The connection is closed when the Using block ends, including when opening or querying
        ' throws.
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            ' Uses the same four-column filter as DELETE. If nothing changes in between, a True
            ' result means DELETE with the same arguments removes exactly one row.
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS_GANANCIAS " _
                                                  & "WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION And LEGAJO = @LEGAJO",
                                                  cnn)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)

                ' COUNT(*) comes back as an Int32 boxed in an Object, which CLng converts. Because
                ' these four columns form the primary key, the count can only be 0 or 1, giving
                ' False or True.
                If CLng(cmd.ExecuteScalar) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function

End Class
