Imports BrimeLin
Imports BrareTor

''' <summary>
''' Module that works out an employee's yearly income-tax withholding settlement (F649). It sums pay
''' and deductions, applies the tax scale and writes the certificate rows in a single transaction.
''' </summary>
Module mMovimientosLiquidacionF649

    ''' <summary>
    ''' ejercicio must be a four-digit year, because CInt and Integer.Parse are applied to it.
    ''' periodo_hasta is compared as text against "yyyy/MM" values such as ejercicio &amp; "/01", so
    ''' it must use the same zero-padded form. reporte comes back empty when a certificate is
    ''' written, and holds the explanation when none is.
    ''' </summary>
    Public Sub LiquidacionGanancias(ByVal legajo As Long, ByVal ejercicio As String, ByVal tipo As Byte, ByVal secuencia As Byte, ByVal periodo_hasta As String, ByRef reporte As String)


        Dim dr As DataRow


        Dim cuotas_medicas, gastos_sepelio, donaciones, seguro_vida, intereses_hipotecarios, personal_domestico As Decimal

        ' Each stage of the calculation opens its own connection and disposes it at End Using.
        ' Only the final write block shares one connection and one transaction across all its
        ' inserts. The caps read here are used after the deduction sums are known, so they must be
        ' loaded before any capping step runs.
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' A parameterised SELECT fills a detached DataTable. The employee's name, document,
            ' CUIL and address can then be read from dr after this connection has closed.
            Using da As New SqlClient.SqlDataAdapter("SELECT * FROM LEGAJOS WHERE LEGAJO = @LEGAJO", cn)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", legajo)
                Dim dt As New DataTable
                da.Fill(dt)
                ' Throws if the employee number has no LEGAJOS row. The row is kept for the final
                ' insert.
                dr = dt.Rows(0)
            End Using
            ' Caps are keyed by the December period of the fiscal year ("yyyy/12"). The row must
            ' exist, because Read's result is not checked.
            Using cm As New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_TOPES_DEDUCCIONES WHERE PERIODO = @PERIODO", cn)
                cm.Parameters.AddWithValue("@PERIODO", ejercicio & "/12")
                Dim dr2 As SqlClient.SqlDataReader = cm.ExecuteReader
                dr2.Read()
                ' Each cap column must be non-NULL, because CDec of DBNull throws. Every later
                ' comparison against these six caps assumes a number was read here.
                cuotas_medicas = CDec(dr2("cuotas_medicas"))
                gastos_sepelio = CDec(dr2("gastos_sepelio"))
                donaciones = CDec(dr2("donaciones"))
                seguro_vida = CDec(dr2("seguro_vida"))
                intereses_hipotecarios = CDec(dr2("intereses_hipotecarios"))
                personal_domestico = CDec(dr2("personal_domestico"))
                dr2.Close()
            End Using
        End Using


        ' Locals of type Decimal start at zero in Visual Basic, so accumulators without an
        ' explicit = 0 below still begin at zero. remuneraciones collects gross pay from other
        ' employers, and bruto_ano collects this employer's taxable pay.
        Dim bruto_ano, remuneraciones, otras_remuneraciones As Decimal
        remuneraciones = 0
        Dim ju_ano, os_ano, sv_ano As Decimal
        ju_ano = 0
        os_ano = 0
        sv_ano = 0
        ' suma_rete_gcias is built up from retencionGanancias concepts. It is added into
        ' ganancia_bruta, and it is also subtracted from neto_sujeto_determinado when the tax
        ' bracket is looked up.
        Dim suma_rete_gcias As Decimal
        Dim suma_otras_retenciones_pagadas As Decimal


        ' Both are one-based Microsoft.VisualBasic Collections, so the search loops below run from
        ' 1 to Count. Items enumerate in insertion order, which fixes the order of the F649_01b
        ' and F649_15 rows.
        Dim coleccion_empleador As New Collection
        Dim coleccion_otras_retenciones_pagadas As New Collection
        Dim mcl As ClassEmpleador
        Dim cantidad_retenciones, idx_orp, idx_empleador As Integer
        Dim suma_ganancia_no_imponible As Decimal
        Dim concepto_ganancia As Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM


        bruto_ano = 0

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' Only concepts whose TIPO_GANANCIAS is non-zero are returned, because of the WHERE
            ' clause. A returned type that no Case below names adds nothing to any total. ANIO is
            ' matched against ejercicio as passed, with no period filter inside the year.
            Using cm As New SqlClient.SqlCommand("SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.DESCRIPCION, LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO, LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, CONCEPTOS.TIPO_GANANCIAS FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " & _
            "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND CONCEPTOS.TIPO_GANANCIAS <> 0", cn)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@ANIO", ejercicio)
                Dim dr3 As SqlClient.SqlDataReader = cm.ExecuteReader
                Do While dr3.Read
                    ' The column is converted with CShort and then stored in the enum variable, so
                    ' the Select Case compares numeric enum values.
                    concepto_ganancia = CShort(dr3("tipo_ganancias"))

                    Select Case concepto_ganancia

                        ' Taxable concepts add their amount, or subtract it when the concept's
                        ' tipo is NegativoDescuento.
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.gananciasConceptosImponibles, Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.seguridadSocialIMPORTEImponible, Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.costoLaboralNoHabitualImponible
                            ' The concept's mode is read as a Byte and compared with
                            ' NegativoDescuento. Any other mode counts as positive. For example, a
                            ' 5,000 row adds 5,000, and the same row with mode NegativoDescuento
                            ' removes 5,000.
                            If CByte(dr3("tipo")) <> Melrilia_Tipos_SM.mTipos.TiposConceptoModoENUM.NegativoDescuento Then
                                bruto_ano += CDec(dr3("monto"))
                            Else
                                bruto_ano -= CDec(dr3("monto"))
                            End If
                        ' Withholdings already taken on this employer's receipts are netted with
                        ' the same sign rule as taxable pay.
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.retencionGanancias
                            If CByte(dr3("tipo")) <> Melrilia_Tipos_SM.mTipos.TiposConceptoModoENUM.NegativoDescuento Then
                                suma_rete_gcias += CDec(dr3("monto"))
                            Else
                                suma_rete_gcias -= CDec(dr3("monto"))
                            End If
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.ganaciasOtrasRemuneraciones
                            If CByte(dr3("tipo")) <> Melrilia_Tipos_SM.mTipos.TiposConceptoModoENUM.NegativoDescuento Then
                                otras_remuneraciones += CDec(dr3("monto"))
                            Else
                                otras_remuneraciones -= CDec(dr3("monto"))
                            End If

                        ' These three add the amount whatever its tipo, unlike the signed cases
                        ' above.
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.jubilacionIMPORTE
                            ' Pension, health-plan and life-insurance amounts from this employer's
                            ' receipts. They are subtracted from ganancia_bruta and also summed
                            ' into total_otros_computables.
                            ju_ano += CDec(dr3("monto"))

                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.obraSocialIMPORTE
                            os_ano += CDec(dr3("monto"))

                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.seguroVidaIMPORTE
                            sv_ano += CDec(dr3("monto"))

                        ' Other withholdings are grouped by exact description text; each group
                        ' becomes one F649_15 row.
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.Otras_Retenciones
                            ' This is a linear search by description. Two descriptions that differ
                            ' only in spacing or case form separate groups, because the comparison
                            ' is on the exact text.
                            For idx_orp = 1 To coleccion_otras_retenciones_pagadas.Count
                                If CType(coleccion_otras_retenciones_pagadas(idx_orp), ClassOtrasRetenciones).Concepto = dr3("descripcion").ToString Then
                                    Exit For
                                End If
                            Next
                            ' When the For loop ends without Exit For, idx_orp is Count + 1, which
                            ' is the index Add gives the new item. Either way idx_orp then points
                            ' at the entry updated below. On an empty collection the loop body
                            ' never runs and idx_orp is 1.
                            If idx_orp > coleccion_otras_retenciones_pagadas.Count Then
                                Dim mcl2 As New ClassOtrasRetenciones
                                mcl2.Concepto = dr3("descripcion").ToString
                                mcl2.Importe = 0
                                coleccion_otras_retenciones_pagadas.Add(mcl2)
                            End If
                            ' Each other-withholding row raises its group's Importe and the
                            ' overall total by the same amount. That keeps
                            ' suma_otras_retenciones_pagadas equal to the sum of every group's
                            ' Importe.
                            CType(coleccion_otras_retenciones_pagadas(idx_orp), ClassOtrasRetenciones).Importe += CDec(dr3("monto"))
                            suma_otras_retenciones_pagadas += CDec(dr3("monto"))

                        ' Accumulated here and later added to especial.
                        Case Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.gananciasBonificacionPorPrestamoHipotecario
                            ' suma_ganancia_no_imponible is not part of ganancia_bruta. It reaches
                            ' the result only through especial, which lowers
                            ' neto_sujeto_determinado.
                            suma_ganancia_no_imponible += CDec(dr3("monto"))

                    End Select
                Loop
                ' The reader is closed explicitly before its command and connection are disposed.
                dr3.Close()
            End Using
        End Using


        ' The abs_ totals are pension, health, life-insurance and union withholdings reported by
        ' other employers. They are subtracted from gross income and reported separately on the
        ' F649 row.
        Dim abs_ju, abs_os, abs_sv, abs_gr As Decimal
        abs_ju = 0 : abs_os = 0 : abs_sv = 0 : abs_gr = 0


        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' Periods compare as zero-padded "yyyy/MM" text, so text order equals date order. Each
            ' row carries two amounts per item (1 and 2), and both are summed.
            Using cm As New SqlClient.SqlCommand("SELECT * FROM LEGAJOS_F572_OTROS_EMPLEADORES WHERE LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO >= @PERIODO_DESDE AND PERIODO <= @PERIODO_HASTA", cn)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                cm.Parameters.AddWithValue("@PERIODO_DESDE", ejercicio & "/01")
                ' The lower bound is January of ejercicio and the upper bound is periodo_hasta.
                ' This limits other-employer data to the part of the year being settled. Example:
                ' ejercicio 2024 with periodo_hasta 2024/06 reads 2024/01 through 2024/06.
                cm.Parameters.AddWithValue("@PERIODO_HASTA", periodo_hasta)
                Dim dr4 As SqlClient.SqlDataReader = cm.ExecuteReader
                Do While dr4.Read
                    ' Employers are matched on the CUIT text read from the row. Several monthly
                    ' rows for the same employer merge into one ClassEmpleador, so F649_01b gets
                    ' one row per CUIT.
                    For idx_empleador = 1 To coleccion_empleador.Count
                        If CType(coleccion_empleador(idx_empleador), ClassEmpleador).cuit = dr4("cuit").ToString Then
                            Exit For
                        End If
                    Next
                    ' Same pattern as the other-withholdings list: after a loop with no match,
                    ' idx_empleador is Count + 1, the index of the item about to be added.
                    If idx_empleador > coleccion_empleador.Count Then
                        Dim mcl2 As New ClassEmpleador
                        mcl2.Nombre = dr4("nombre").ToString
                        mcl2.cuit = dr4("cuit").ToString
                        mcl2.direccion = dr4("direccion").ToString
                        mcl2.brutoano = 0 : mcl2.juano = 0 : mcl2.osano = 0 : mcl2.svano = 0 : mcl2.grano = 0
                        ' The CUIT is also the Collection key. Add throws on a duplicate key, and
                        ' the search above keeps that from happening.
                        coleccion_empleador.Add(mcl2, dr4("cuit").ToString)
                    End If
                    ' Each of the ten amount columns read here must be non-NULL, because CDec of
                    ' DBNull throws and would abort the whole settlement.
                    CType(coleccion_empleador(idx_empleador), ClassEmpleador).brutoano += CDec(dr4("bruto1")) + CDec(dr4("bruto2"))
                    CType(coleccion_empleador(idx_empleador), ClassEmpleador).juano += CDec(dr4("retencion_ju1")) + CDec(dr4("retencion_ju2"))
                    CType(coleccion_empleador(idx_empleador), ClassEmpleador).osano += CDec(dr4("retencion_os1")) + CDec(dr4("retencion_os2"))
                    CType(coleccion_empleador(idx_empleador), ClassEmpleador).svano += CDec(dr4("retencion_sv1")) + CDec(dr4("retencion_sv2"))
                    CType(coleccion_empleador(idx_empleador), ClassEmpleador).grano += CDec(dr4("retencion_gr1")) + CDec(dr4("retencion_gr2"))
                    ' These totals always equal the sums of the matching per-employer fields.
                    abs_ju += CDec(dr4("retencion_ju1")) + CDec(dr4("retencion_ju2"))
                    abs_os += CDec(dr4("retencion_os1")) + CDec(dr4("retencion_os2"))
                    abs_sv += CDec(dr4("retencion_sv1")) + CDec(dr4("retencion_sv2"))
                    abs_gr += CDec(dr4("retencion_gr1")) + CDec(dr4("retencion_gr2"))
                    ' remuneraciones is the total of brutoano over all employers in the
                    ' collection, since both add the same bruto1 + bruto2 on every row.
                    remuneraciones += CDec(dr4("bruto1")) + CDec(dr4("bruto2"))
                Loop
                dr4.Close()
            End Using
        End Using

        ' ganancia_bruta is the base that the later caps are calculated from. base_topes and
        ' tope_gastos_medicos both start from it.
        Dim ganancia_bruta As Decimal

        ' Worked example: bruto_ano 1,000,000, remuneraciones 200,000, suma_rete_gcias 0, ju
        ' 110,000, os 30,000, other withholdings 10,000, abs_ju 22,000, abs_os 6,000, abs_gr 2,000
        ' gives 1,200,000 - 180,000 = 1,020,000.
        ganancia_bruta = bruto_ano + remuneraciones + suma_rete_gcias - ju_ano - os_ano - sv_ano - suma_otras_retenciones_pagadas - abs_ju - abs_os - abs_sv - abs_gr


        Dim suma_seguro_vida As Decimal
        ' Each deduction concept is summed with its own query over
        ' LEGAJOS_F572_DEDUCCIONES_GENERALES. Each query uses the same January-to-periodo_hasta
        ' window as the other-employer query, and matches CONCEPTO by exact text.
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' SUM over no matching rows returns one row holding NULL, hence the DBNull check that
            ' leaves the total at zero.
            Using cm As New SqlClient.SqlCommand("SELECT SUM(MONTO) AS SUMA_MONTO FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'SEGURO DE VIDA' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO >= @PERIODO_DESDE AND PERIODO <= @PERIODO_HASTA", cn)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                cm.Parameters.AddWithValue("@PERIODO_DESDE", ejercicio & "/01")
                cm.Parameters.AddWithValue("@PERIODO_HASTA", periodo_hasta)
                Dim dr4 As SqlClient.SqlDataReader = cm.ExecuteReader
                dr4.Read()
                If Not IsDBNull(dr4(0)) Then
                    ' Here the code uses += where the sibling blocks use =. Because
                    ' suma_seguro_vida starts at zero and this runs once, the result is the same.
                    suma_seguro_vida += CDec(dr4(0))
                End If
                dr4.Close()
            End Using
        End Using
        ' Each declared deduction is capped at the amount read from GANANCIAS_TOPES_DEDUCCIONES.
        If suma_seguro_vida > seguro_vida Then suma_seguro_vida = seguro_vida

        ' The funeral-expense sum follows the seguro de vida pattern: a NULL sum becomes zero, and
        ' the total is then capped at gastos_sepelio.
        Dim suma_sepelio As Decimal
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlClient.SqlCommand("SELECT SUM(MONTO) AS SUMA_MONTO FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'SEPELIO' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO >= @PERIODO_DESDE AND PERIODO <= @PERIODO_HASTA", cn)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                cm.Parameters.AddWithValue("@PERIODO_DESDE", ejercicio & "/01")
                cm.Parameters.AddWithValue("@PERIODO_HASTA", periodo_hasta)
                Dim dr4 As SqlClient.SqlDataReader = cm.ExecuteReader
                dr4.Read()
                If Not IsDBNull(dr4(0)) Then
                    suma_sepelio = CDec(dr4(0))
                Else
                    suma_sepelio = 0
                End If
                dr4.Close()
            End Using
        End Using
        ' A fixed-amount cap. Example: 15,000 declared against a cap of 10,000 leaves 10,000.
        If suma_sepelio > gastos_sepelio Then suma_sepelio = gastos_sepelio

        Dim suma_intereses As Decimal
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlClient.SqlCommand("SELECT SUM(MONTO) AS SUMA_MONTO FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'INTERESES HIPOTECARIOS' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO >= @PERIODO_DESDE AND PERIODO <= @PERIODO_HASTA", cn)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                cm.Parameters.AddWithValue("@PERIODO_DESDE", ejercicio & "/01")
                cm.Parameters.AddWithValue("@PERIODO_HASTA", periodo_hasta)
                Dim dr4 As SqlClient.SqlDataReader = cm.ExecuteReader
                dr4.Read()
                If Not IsDBNull(dr4(0)) Then
                    suma_intereses = CDec(dr4(0))
                Else
                    suma_intereses = 0
                End If
                dr4.Close()
            End Using
        End Using
        ' Mortgage interest is capped at the fixed amount read for the December period, not at a
        ' percentage.
        If suma_intereses > intereses_hipotecarios Then suma_intereses = intereses_hipotecarios

        Dim suma_personal As Decimal
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlClient.SqlCommand("SELECT SUM(MONTO) AS SUMA_MONTO FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'PERSONAL DOMESTICO' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO >= @PERIODO_DESDE AND PERIODO <= @PERIODO_HASTA", cn)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                cm.Parameters.AddWithValue("@PERIODO_DESDE", ejercicio & "/01")
                cm.Parameters.AddWithValue("@PERIODO_HASTA", periodo_hasta)
                Dim dr4 As SqlClient.SqlDataReader = cm.ExecuteReader
                dr4.Read()
                If Not IsDBNull(dr4(0)) Then
                    suma_personal = CDec(dr4(0))
                Else
                    suma_personal = 0
                End If
                dr4.Close()
            End Using
        End Using
        ' Domestic staff is also capped at a fixed amount. The capped value is used three times:
        ' in base_topes, in total_deducciones and in its own F649_15 row.
        If suma_personal > personal_domestico Then suma_personal = personal_domestico

        ' Donations are not capped here. They need base_topes, which is only known after the
        ' fixed-cap deductions are in place.
        Dim suma_donaciones As Decimal
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlClient.SqlCommand("SELECT SUM(MONTO) AS SUMA_MONTO FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'DONACIONES' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO >= @PERIODO_DESDE AND PERIODO <= @PERIODO_HASTA", cn)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                cm.Parameters.AddWithValue("@PERIODO_DESDE", ejercicio & "/01")
                cm.Parameters.AddWithValue("@PERIODO_HASTA", periodo_hasta)
                Dim dr4 As SqlClient.SqlDataReader = cm.ExecuteReader
                dr4.Read()
                If Not IsDBNull(dr4(0)) Then
                    suma_donaciones = CDec(dr4(0))
                Else
                    suma_donaciones = 0
                End If
                dr4.Close()
            End Using
        End Using

        ' Medical dues are likewise capped only later, as a percentage of base_topes.
        Dim suma_medicas As Decimal
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlClient.SqlCommand("SELECT SUM(MONTO) AS SUMA_MONTO FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'CUOTAS MEDICAS' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO >= @PERIODO_DESDE AND PERIODO <= @PERIODO_HASTA", cn)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                cm.Parameters.AddWithValue("@PERIODO_DESDE", ejercicio & "/01")
                cm.Parameters.AddWithValue("@PERIODO_HASTA", periodo_hasta)
                Dim dr4 As SqlClient.SqlDataReader = cm.ExecuteReader
                dr4.Read()
                If Not IsDBNull(dr4(0)) Then
                    suma_medicas = CDec(dr4(0))
                Else
                    suma_medicas = 0
                End If
                dr4.Close()
            End Using
        End Using


        Dim base_topes, monto_gastos_medicos, total_deducciones As Decimal

        ' Gross gain less the capped funeral, mortgage-interest and domestic-staff amounts. The
        ' donation and medical-dues limits below are taken as percentages of it.
        base_topes = ganancia_bruta - suma_sepelio - suma_intereses - suma_personal
        ' The cap is base_topes times the percentage, divided by 100. Example: base_topes
        ' 1,000,000 with donaciones 5 gives 50,000, so 70,000 declared becomes 50,000. When
        ' base_topes is negative the cap is negative too, and it replaces any declared amount
        ' above it.
        If suma_donaciones > (base_topes * donaciones) / 100 Then suma_donaciones = (base_topes * donaciones) / 100
        ' Medical dues use the same percentage-of-base_topes rule with the cuotas_medicas
        ' percentage.
        If suma_medicas > (base_topes * cuotas_medicas) / 100 Then suma_medicas = (base_topes * cuotas_medicas) / 100


        ' This cap is a percentage of ganancia_bruta itself, not of base_topes. The fixed-cap
        ' deductions therefore do not lower it.
        Dim tope_gastos_medicos As Decimal

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' These caps are keyed by the year alone, not by "yyyy/12". The row must exist.
            Using cm As New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_TOPES_ANUALES WHERE EJERCICIO = @EJERCICIO", cn)
                cm.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                Dim dr4 As SqlClient.SqlDataReader = cm.ExecuteReader
                ' Read's result is not checked. GANANCIAS_TOPES_ANUALES must have a row for
                ' ejercicio with a non-NULL gastos_medicos, or the next line throws.
                dr4.Read()
                ' Multiplying before dividing keeps Decimal precision. Example: 1,020,000 * 5 /
                ' 100 = 51,000.
                tope_gastos_medicos = (ganancia_bruta * CDec(dr4("gastos_medicos"))) / 100
                dr4.Close()
            End Using
        End Using


        ' monto_gastos_medicos stays at zero when nobody declared GASTOS MEDICOS, because the SUM
        ' then returns NULL.
        monto_gastos_medicos = 0
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlClient.SqlCommand("SELECT SUM(MONTO) AS SUMA_MONTO FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'GASTOS MEDICOS' AND LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO >= @PERIODO_DESDE AND PERIODO <= @PERIODO_HASTA", cn)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                cm.Parameters.AddWithValue("@PERIODO_DESDE", ejercicio & "/01")
                cm.Parameters.AddWithValue("@PERIODO_HASTA", periodo_hasta)
                Dim dr4 As SqlClient.SqlDataReader = cm.ExecuteReader
                dr4.Read()
                If Not IsDBNull(dr4(0)) Then
                    ' Takes the smaller of the declared medical expenses and the percentage cap.
                    ' When the two are equal, the cap is used, which is the same value.
                    If CDec(dr4(0)) < tope_gastos_medicos Then monto_gastos_medicos = CDec(dr4(0)) Else monto_gastos_medicos = tope_gastos_medicos
                Else
                    monto_gastos_medicos = 0
                End If
                dr4.Close()
            End Using
        End Using

        ' Seven capped deductions are summed. Example: 10,000 funeral + 0 interest + 40,000
        ' medical dues + 0 domestic + 20,000 donations + 30,000 medical expenses + 5,000 life
        ' insurance gives 105,000.
        total_deducciones = suma_sepelio + suma_intereses + suma_medicas + suma_personal + suma_donaciones + monto_gastos_medicos + suma_seguro_vida

        Dim total_rubro2 As Decimal
        ' total_rubro2 is used only to derive neto_sujeto_determinado. The TOTAL_RUBRO2 column
        ' receives a different figure.
        total_rubro2 = ganancia_bruta - total_deducciones


        Dim tabla As Melrilia_Tipos_SM.mTipos.GananciasTablasENUM

        ' The tabla chosen here selects which GANANCIAS_DEDUCCIONES rows apply for the whole
        ' calculation.
        tabla = oLEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS.SELECT_LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS_TIPO_TABLA(legajo, ejercicio)


        Dim minimo As Decimal
        Dim especial As Decimal


        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()

            ' The December row of the chosen tabla supplies the yearly minimo and especial
            ' amounts. It must exist and both columns must be non-NULL.
            Using cm As New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = @TABLA", cn)
                cm.Parameters.AddWithValue("@PERIODO", ejercicio & "/12")
                cm.Parameters.AddWithValue("@TABLA", CInt(tabla))
                Dim dr4 As SqlClient.SqlDataReader = cm.ExecuteReader
                dr4.Read()
                minimo = CDec(dr4("minimo"))
                especial = CDec(dr4("especial"))
                dr4.Close()
            End Using
            ' Without GROUP BY, SUM always returns one row, with NULLs when the employee has no
            ' increments. This range covers the whole year, not periodo_hasta.
            Using cm As New SqlClient.SqlCommand("SELECT SUM(MINIMO) AS SUMA_MINIMO, SUM(ESPECIAL) AS SUMA_ESPECIAL FROM LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES WHERE LEGAJO = @LEGAJO AND PERIODO >= @PERIODO_DESDE AND PERIODO <= @PERIODO_HASTA", cn)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@PERIODO_DESDE", ejercicio & "/01")
                cm.Parameters.AddWithValue("@PERIODO_HASTA", ejercicio & "/12")
                Dim dr5 As SqlClient.SqlDataReader = cm.ExecuteReader
                ' Read is checked here even though the aggregate always returns a row. Each NULL
                ' sum is skipped, leaving that base value unchanged.
                If dr5.Read Then
                    If Not IsDBNull(dr5("suma_especial")) Then
                        especial += CDec(dr5("suma_especial"))
                    End If
                    If Not IsDBNull(dr5("suma_minimo")) Then
                        minimo += CDec(dr5("suma_minimo"))
                    End If
                End If
                dr5.Close()
            End Using

        End Using

        ' Because the mortgage bonus is folded into especial, the DEDUCCION_ESPECIAL column
        ' includes it.
        especial = especial + suma_ganancia_no_imponible


        ' The three _anterior and _actual pairs hold the child, spouse and other-family table
        ' values for the previous and current month. The suma_incremento_ totals carry the
        ' allowance across all twelve iterations.
        Dim mes_actual_h, mes_anterior_h As Decimal
        Dim mes_anterior_c, mes_actual_c, mes_anterior_f, mes_actual_f As Decimal

        Dim incremento_h, incremento_c, incremento_f As Decimal
        Dim suma_incremento_h, suma_incremento_c, suma_incremento_f As Decimal

        suma_incremento_h = 0
        suma_incremento_c = 0
        suma_incremento_f = 0


        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' Each month, a qualifying person adds the current month's table value minus the
            ' previous month's value, plus that month's increment. Over twelve months these
            ' differences telescope: with hijo at 10,000 in 01 and 120,000 in 12, a child counted
            ' all year adds 120,000 in total. Month 1 uses 0 as the previous value.
            For mes As Integer = 1 To 12

                ' Every month of the year needs a GANANCIAS_DEDUCCIONES row for this tabla.
                ' Reading a column after a Read that found no row throws.
                If mes > 1 Then
                    Using cm As New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = @TABLA", cn)
                        ' Format pads the previous month to two digits. Example: mes 3 in
                        ' ejercicio 2024 reads period "2024/02", which matches the zero-padded
                        ' stored periods.
                        cm.Parameters.AddWithValue("@PERIODO", ejercicio & "/" & Format(mes - 1, "00"))
                        cm.Parameters.AddWithValue("@TABLA", CInt(tabla))
                        Dim dr4 As SqlClient.SqlDataReader = cm.ExecuteReader
                        dr4.Read()
                        mes_anterior_h = CDec(dr4("hijo"))
                        mes_anterior_c = CDec(dr4("conyuge"))
                        mes_anterior_f = CDec(dr4("familiar"))
                        dr4.Close()
                    End Using
                Else
                    ' Month 1 has no previous period inside the year. Its full January table value
                    ' is counted as the first month's difference.
                    mes_anterior_h = 0 : mes_anterior_c = 0 : mes_anterior_f = 0
                End If

                ' MES ACTUAL
                Using cm As New SqlClient.SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO AND TABLA = @TABLA", cn)
                    ' The current month's child, spouse and family values must be non-NULL. A
                    ' missing month for this tabla stops the settlement at this Read.
                    cm.Parameters.AddWithValue("@PERIODO", ejercicio & "/" & Format(mes, "00"))
                    cm.Parameters.AddWithValue("@TABLA", CInt(tabla))
                    Dim dr4 As SqlClient.SqlDataReader = cm.ExecuteReader
                    dr4.Read()
                    mes_actual_h = CDec(dr4("hijo"))
                    mes_actual_c = CDec(dr4("conyuge"))
                    mes_actual_f = CDec(dr4("familiar"))
                    dr4.Close()
                End Using

                ' Only the first row for the month is read. With none, the month's increments are
                ' zero.
                Using cm As New SqlClient.SqlCommand("SELECT * FROM LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES WHERE LEGAJO = @LEGAJO AND PERIODO = @PERIODO", cn)
                    cm.Parameters.AddWithValue("@LEGAJO", legajo)
                    ' Month-specific increments are kept separate from the yearly sums read
                    ' earlier. They are added once per qualifying person in that month, not once
                    ' per month.
                    cm.Parameters.AddWithValue("@PERIODO", ejercicio & "/" & Format(mes, "00"))
                    Dim dr4 As SqlClient.SqlDataReader = cm.ExecuteReader
                    If dr4.Read Then
                        incremento_h = CDec(dr4("hijo"))
                        incremento_c = CDec(dr4("conyuge"))
                        incremento_f = CDec(dr4("familiar"))
                    Else
                        incremento_h = 0
                        incremento_c = 0
                        incremento_f = 0
                    End If
                    dr4.Close()
                End Using


                ' @MES has no slash (for example "202403") to match the yyyyMM text built from
                ' FECHA_ALTA and FECHA_BAJA. In T-SQL a NULL FECHA_BAJA makes that expression
                ' NULL, and the comparison then drops the row.
                Using cm As New SqlClient.SqlCommand("SELECT * FROM LEGAJOS_F572_DEDUCCIONES_FAMILIA WHERE LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO <= @PERIODO_HASTA AND LTRIM(STR(YEAR(FECHA_ALTA))) + RIGHT('00' + LTRIM(STR(MONTH(FECHA_ALTA))), 2) <= @MES AND LTRIM(STR(YEAR(FECHA_BAJA))) + RIGHT('00' + LTRIM(STR(MONTH(FECHA_BAJA))), 2) >= @MES", cn)
                    cm.Parameters.AddWithValue("@LEGAJO", legajo)
                    cm.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                    ' Declaration rows are limited to ejercicio and to PERIODO up to
                    ' periodo_hasta, with no lower bound. Whether a person counts in a given month
                    ' is decided by the FECHA_ALTA and FECHA_BAJA window in the same query.
                    cm.Parameters.AddWithValue("@PERIODO_HASTA", periodo_hasta)
                    cm.Parameters.AddWithValue("@MES", ejercicio & Format(mes, "00"))
                    Dim dr4 As SqlClient.SqlDataReader = cm.ExecuteReader
                    ' Each qualifying family row adds its own difference. Example: two children in
                    ' March with hijo 20,000 for 02 and 30,000 for 03, and no increment, add 2 ×
                    ' 10,000 = 20,000.
                    Do While dr4.Read
                        If dr4("parentesco").ToString = "HIJO" Then
                            ' DateSerial with day 0 gives the last day of the previous month, so
                            ' mes + 1 yields the last day of month mes: 29 Feb 2024 for mes 2, and
                            ' 31 Dec for mes 12.
                            If Anios(CDate(dr4("nacimiento")), DateSerial(CInt(ejercicio), mes + 1, 0)) < 24 Or CBool(dr4("incapacitado")) Then
                                ' Even when the table values do not change from month to month,
                                ' the month's incremento_h is still added for each child who
                                ' qualifies.
                                suma_incremento_h = suma_incremento_h + mes_actual_h - mes_anterior_h + incremento_h
                            End If
                        ElseIf dr4("parentesco").ToString = "CONYUGE" Then
                            ' A spouse is counted with no age or incapacity test.
                            suma_incremento_c = suma_incremento_c + mes_actual_c - mes_anterior_c + incremento_c
                        ElseIf InStr("NIETO BISNIETO HERMANO YERNO NUERA", dr4("parentesco").ToString) <> 0 And Anios(CDate(dr4("nacimiento")), DateSerial(Integer.Parse(ejercicio), mes + 1, 0)) < 24 Or CBool(dr4("incapacitado")) Or InStr("PADRE MADRE PADRASTRO MADRASTRA ABUELO BISABUELO SUEGRO", dr4("parentesco").ToString) <> 0 Then
                            suma_incremento_f = suma_incremento_f + mes_actual_f - mes_anterior_f + incremento_f
                        End If
                    Loop
                    dr4.Close()
                End Using

            Next
        End Using

        ' Total non-taxable amount: minimo and especial plus all twelve months of family
        ' allowances.
        Dim suma_minimo_especial_incrementos As Decimal = minimo + especial + suma_incremento_h + suma_incremento_c + suma_incremento_f


        Dim impuesto_determinado1 As Decimal

        ' Example: total_rubro2 1,000,000 less 700,000 of minimo, especial and family allowances
        ' gives a net of 300,000. The tax itself is then applied to this figure.
        Dim neto_sujeto_determinado As Decimal = total_rubro2 - suma_minimo_especial_incrementos


        ' The bracket lookup uses neto minus suma_rete_gcias. At or below zero, the tax is zero
        ' and no scale row is read.
        If neto_sujeto_determinado - suma_rete_gcias > 0 Then

            Dim monto, porcentaje, excedente As Decimal

            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cn.Open()
                ' The scale row must satisfy EXCEDENTE < amount <= HASTA for the December period.
                ' If no row matches, the column reads below throw.
                Using cm As New SqlClient.SqlCommand("SELECT MONTO, PORCENTAJE, EXCEDENTE FROM GANANCIAS_ESCALA90 WHERE PERIODO = @PERIODO AND HASTA >= @MONTO AND EXCEDENTE < @MONTO", cn)
                    cm.Parameters.AddWithValue("@PERIODO", ejercicio & "/12")
                    ' The same difference as in the If guard is sent as @MONTO, so the bracket
                    ' search always receives a positive amount.
                    cm.Parameters.AddWithValue("@MONTO", neto_sujeto_determinado - suma_rete_gcias)
                    Dim dr4 As SqlClient.SqlDataReader = cm.ExecuteReader
                    dr4.Read()
                    ' MONTO is the fixed tax for the bracket and EXCEDENTE is its lower bound. All
                    ' three columns must be non-NULL for the CDec conversions to succeed.
                    monto = CDec(dr4("monto"))
                    porcentaje = CDec(dr4("porcentaje"))
                    excedente = CDec(dr4("excedente"))
                    dr4.Close()
                End Using
            End Using


            ' Example: bracket monto 5,000, excedente 100,000, porcentaje 9, neto 150,000 gives
            ' 5,000 + 50,000 * 9 / 100 = 9,500.
            impuesto_determinado1 = monto + (((neto_sujeto_determinado - excedente) * porcentaje) / 100)

        Else
            ' At or below zero no scale row is needed, and the determined tax is exactly zero.
            ' This also feeds the decision on whether a certificate is written.
            impuesto_determinado1 = 0
        End If


        ' monto50 holds withholdings and advances for ejercicio, monto50_P holds the
        ' following-year rows, and monto50_X holds the negated amounts. monto50 + monto50_P goes
        ' to RETENCION_GANANCIAS and monto50_X goes to OTROS_COMPUTABLES.
        Dim monto50_X, monto50_P, monto50 As Decimal

        monto50 = 0
        monto50_P = 0
        monto50_X = 0
        ' Every row found by the withholding queries below is counted. Any row at all, even with a
        ' zero amount, makes the certificate be produced.
        cantidad_retenciones = 0

        ' All withholding queries share this one connection. It is disposed before the report
        ' decision below.
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' The enum values are concatenated into the SQL text as their numeric values.
            Dim sql As String = "SELECT MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LEGAJO = @LEGAJO AND (CONCEPTOS.TIPO_GANANCIAS = " & Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.Anticipos_Liquidados_con_Sueldo & " OR CONCEPTOS.TIPO_GANANCIAS = " & Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.Incentivos_abonados_en_Diciembre_Liquidados & ") AND ANIO = @ANIO"

            Using cm As New SqlClient.SqlCommand(sql, cn)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@ANIO", ejercicio)
                Dim dr4 As SqlClient.SqlDataReader = cm.ExecuteReader
                While dr4.Read
                    ' Incentivos rows are added here and added again, negated, into monto50_X by
                    ' the next query. In monto50 + monto50_X they cancel out. Example: anticipos
                    ' 8,000 and incentivos 2,000 give monto50 10,000, monto50_X -2,000, net 8,000.
                    monto50 += CDec(dr4("monto"))
                    cantidad_retenciones += 1
                End While
                dr4.Close()
            End Using

            Using cm As New SqlClient.SqlCommand("SELECT MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LEGAJO = @LEGAJO AND CONCEPTOS.TIPO_GANANCIAS = " & Melrilia_Tipos_SM.mTipos.TiposConceptoGananciaENUM.Incentivos_abonados_en_Diciembre_Liquidados & " AND ANIO = @ANIO", cn)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@ANIO", ejercicio)
                Dim dr4 As SqlClient.SqlDataReader = cm.ExecuteReader
                While dr4.Read
                    ' Multiplying by -1 stores the amount negated. Example: a 2,000 row adds
                    ' -2,000.
                    monto50_X += CDec(dr4("monto")) * -1
                    cantidad_retenciones += 1
                End While
                dr4.Close()
            End Using

            ' Runs only when periodo_hasta falls in the year after ejercicio. It picks up rows
            ' from January of that year up to periodo_hasta, using the same add-and-negate pairing
            ' as above for type 93.
            If Val(Left(periodo_hasta, 4)) = Val(ejercicio) + 1 Then

                ' The period text is built from ANIO and MES as "yyyy/MM". Example: ANIO 2025 with
                ' MES 3 gives "2025/03", which is compared as text with @PERIODO_DESDE and
                ' @PERIODO_HASTA. The type codes 91 and 93 are literals in the SQL.
                Using cm As New SqlClient.SqlCommand("SELECT MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LEGAJO = @LEGAJO AND (CONCEPTOS.TIPO_GANANCIAS = 91 OR CONCEPTOS.TIPO_GANANCIAS = 93) AND LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) >= @PERIODO_DESDE AND LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) <= @PERIODO_HASTA", cn)
                    cm.Parameters.AddWithValue("@LEGAJO", legajo)
                    ' The window starts in January of the year taken from periodo_hasta, not
                    ' ejercicio. Example: periodo_hasta 2025/03 reads 2025/01 through 2025/03.
                    cm.Parameters.AddWithValue("@PERIODO_DESDE", Left(periodo_hasta, 4) & "/01")
                    cm.Parameters.AddWithValue("@PERIODO_HASTA", periodo_hasta)
                    Dim dr4 As SqlClient.SqlDataReader = cm.ExecuteReader
                    While dr4.Read
                        monto50_P += CDec(dr4("monto"))
                        cantidad_retenciones += 1
                    End While
                    dr4.Close()
                End Using

                Using cm As New SqlClient.SqlCommand("SELECT MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE LEGAJO = @LEGAJO AND CONCEPTOS.TIPO_GANANCIAS = 93 AND LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) >= @PERIODO_DESDE AND LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) <= @PERIODO_HASTA", cn)
                    cm.Parameters.AddWithValue("@LEGAJO", legajo)
                    cm.Parameters.AddWithValue("@PERIODO_DESDE", Left(periodo_hasta, 4) & "/01")
                    cm.Parameters.AddWithValue("@PERIODO_HASTA", periodo_hasta)
                    Dim dr4 As SqlClient.SqlDataReader = cm.ExecuteReader
                    While dr4.Read
                        monto50_X += CDec(dr4("monto")) * -1
                        cantidad_retenciones += 1
                    End While
                    dr4.Close()
                End Using

            End If

            ' This query has no lower period bound, unlike the other other-employer query. Every
            ' row counts toward cantidad_retenciones even when RETENCION_GA is zero.
            Using cm As New SqlClient.SqlCommand("SELECT RETENCION_GA FROM LEGAJOS_F572_OTROS_EMPLEADORES WHERE LEGAJO = @LEGAJO AND EJERCICIO = @EJERCICIO AND PERIODO <= @PERIODO_HASTA", cn)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                cm.Parameters.AddWithValue("@PERIODO_HASTA", periodo_hasta)
                Dim dr4 As SqlClient.SqlDataReader = cm.ExecuteReader
                Do While dr4.Read
                    ' RETENCION_GA must be non-NULL, because CDec of DBNull throws. Its value
                    ' raises monto50, which is written as part of RETENCION_GANANCIAS.
                    monto50 += CDec(dr4("retencion_ga"))
                    cantidad_retenciones += 1
                Loop
                dr4.Close()
            End Using

        End Using


        ' reporte_mostrar decides whether anything is written. reporte is set on both paths, so
        ' the caller always gets back either an empty string or the explanation.
        Dim reporte_mostrar As Boolean
        ' With no withholding rows, a certificate is still written when the computed tax is
        ' non-zero.
        If cantidad_retenciones > 0 Then
            reporte_mostrar = True
            reporte = ""
        Else
            If impuesto_determinado1 <> 0 Then
                reporte_mostrar = True
                reporte = ""
            Else
                reporte_mostrar = False
                reporte = "No se han practicado retenciones en todo el ejercicio y el Impuesto determinado arrojó cero. No corresponde confeccionar F649"
            End If
        End If

        If reporte_mostrar Then

            Dim total_otros_computables As Decimal
            ' Fourteen amounts are summed: the pension, health and life-insurance figures from
            ' both this employer and others, the union and other withholdings, and the capped
            ' deductions. Donations are not among them.
            total_otros_computables = ju_ano + abs_ju + os_ano + abs_os + suma_medicas + sv_ano + abs_sv + suma_seguro_vida + suma_sepelio + suma_otras_retenciones_pagadas + abs_gr + suma_intereses + suma_personal + monto_gastos_medicos

            Dim texto_monto As String

            ' Only the size of the balance is turned into words; its sign is dropped. Example: tax
            ' 9,500 against 10,000 + 0 - 2,000 withheld gives 1,500 either way round.
            If impuesto_determinado1 - monto50 - monto50_P - monto50_X > 0 Then
                ' The positive balance is rounded with Redondeo5 to 2 before being converted to
                ' words.
                texto_monto = MontoenLetras(Redondeo5(impuesto_determinado1 - monto50 - monto50_P - monto50_X, 2))
            Else
                texto_monto = MontoenLetras(Redondeo5(monto50 + monto50_P + monto50_X - impuesto_determinado1, 2))
            End If

            ' This is the only connection opened with a transaction. Every insert and every SELECT
            ' inside it is bound to trs.
            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cn.Open()
                ' If any insert throws, Commit is never reached. Disposing the connection with an
                ' uncommitted transaction rolls it back, so no partial certificate is left.
                Dim trs As SqlClient.SqlTransaction = cn.BeginTransaction
                ' Arguments bind by position to INSERT_F649's parameters. total_otros_computables
                ' lands in TOTAL_RUBRO2, especial in DEDUCCION_ESPECIAL, minimo in GANANCIA_NI,
                ' suma_otras_retenciones_pagadas and abs_gr in RETENCION_GREMIAL1/2, and monto50_X
                ' in OTROS_COMPUTABLES. DateSerial(year, 13, 0) is 31 December. dr was read at the
                ' start and stays usable because a filled DataTable does not depend on the closed
                ' connection. JefePersonal opens its own connection outside this transaction.
                INSERT_F649(trs, ejercicio, periodo_hasta, legajo, tipo, dr("nombre").ToString, dr("numero_documento").ToString, dr("tipo_cuil").ToString, dr("cuil").ToString, dr("domicilio").ToString, dr("localidad").ToString, dr("cp").ToString, dr("provincia").ToString, secuencia, DateSerial(CInt(ejercicio), 1, 1), DateSerial(CInt(ejercicio), 13, 0), bruto_ano, remuneraciones, ju_ano, abs_ju, os_ano, abs_os, sv_ano, abs_sv, suma_otras_retenciones_pagadas, abs_gr, suma_medicas, suma_sepelio, suma_intereses, suma_personal, monto_gastos_medicos, total_otros_computables, suma_donaciones, especial, minimo, suma_incremento_c, suma_incremento_h, suma_incremento_f, Redondeo5(impuesto_determinado1, 2), Redondeo5(monto50 + monto50_P, 2), monto50_X, JefePersonal(), texto_monto)

                ' The loop writes one F649_01b row per distinct other-employer CUIT, in the order
                ' each CUIT first appeared. The amount is only that employer's accumulated gross.
                For Each mcl In coleccion_empleador
                    INSERT_F649_01b(trs, ejercicio, periodo_hasta, legajo, tipo, mcl.Nombre, mcl.direccion, mcl.cuit, mcl.brutoano)
                Next

                ' Commands on a connection with a pending local transaction must carry that
                ' transaction, or SqlClient throws. That is why each SELECT here also passes trs.
                ' Rows are grouped by CUIT, so each provider gets one F649_11 row.
                Using cm As New SqlClient.SqlCommand("SELECT CUIT, SUM(MONTO) AS SUMA_MONTO FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'CUOTAS MEDICAS' AND EJERCICIO = @EJERCICIO AND LEGAJO = @LEGAJO AND PERIODO >= @PERIODO_DESDE AND PERIODO <= @PERIODO_HASTA GROUP BY CUIT", cn, trs)
                    cm.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                    cm.Parameters.AddWithValue("@LEGAJO", legajo)
                    cm.Parameters.AddWithValue("@PERIODO_DESDE", ejercicio & "/01")
                    cm.Parameters.AddWithValue("@PERIODO_HASTA", periodo_hasta)
                    Dim dr5 As SqlClient.SqlDataReader = cm.ExecuteReader
                    Do While dr5.Read
                        ' A second reader is opened on cn while dr5 is still open, and
                        ' INSERT_F649_11 runs with both open. SqlClient allows this only when the
                        ' connection string enables MultipleActiveResultSets. The name and address
                        ' come from the first row found for that CUIT in the year, whatever its
                        ' period.
                        Using cm2 As New SqlClient.SqlCommand("SELECT NOMBRE, DOMICILIO FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'CUOTAS MEDICAS' AND EJERCICIO = @EJERCICIO AND LEGAJO = @LEGAJO AND CUIT = @CUIT", cn, trs)
                            cm2.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                            cm2.Parameters.AddWithValue("@LEGAJO", legajo)
                            cm2.Parameters.AddWithValue("@CUIT", dr5("cuit").ToString)
                            Dim dr6 As SqlClient.SqlDataReader = cm2.ExecuteReader
                            ' Read's result is not checked. A row always exists, because the CUIT
                            ' came from the same table and concept, and this query has no period
                            ' filter to exclude it.
                            dr6.Read()
                            ' These are declared sums per CUIT before any cap, so they can exceed
                            ' the capped totals written on the main F649 row.
                            INSERT_F649_11(trs, ejercicio, periodo_hasta, legajo, tipo, dr6("nombre").ToString, dr6("domicilio").ToString, dr5("cuit").ToString, CDec(dr5("suma_monto")))
                            dr6.Close()
                        End Using
                    Loop
                    dr5.Close()
                End Using

                ' Same per-CUIT pattern for life insurance, writing uncapped sums to F649_12.
                Using cm As New SqlClient.SqlCommand("SELECT CUIT, SUM(MONTO) AS SUMA_MONTO FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'SEGURO DE VIDA' AND EJERCICIO = @EJERCICIO AND LEGAJO = @LEGAJO AND PERIODO >= @PERIODO_DESDE AND PERIODO <= @PERIODO_HASTA GROUP BY CUIT", cn, trs)
                    cm.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                    cm.Parameters.AddWithValue("@LEGAJO", legajo)
                    cm.Parameters.AddWithValue("@PERIODO_DESDE", ejercicio & "/01")
                    cm.Parameters.AddWithValue("@PERIODO_HASTA", periodo_hasta)
                    Dim dr5 As SqlClient.SqlDataReader = cm.ExecuteReader
                    Do While dr5.Read
                        Using cm2 As New SqlClient.SqlCommand("SELECT NOMBRE, DOMICILIO FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'SEGURO DE VIDA' AND EJERCICIO = @EJERCICIO AND LEGAJO = @LEGAJO AND CUIT = @CUIT", cn, trs)
                            cm2.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                            cm2.Parameters.AddWithValue("@LEGAJO", legajo)
                            cm2.Parameters.AddWithValue("@CUIT", dr5("cuit").ToString)
                            Dim dr6 As SqlClient.SqlDataReader = cm2.ExecuteReader
                            dr6.Read()
                            INSERT_F649_12(trs, ejercicio, periodo_hasta, legajo, tipo, dr6("nombre").ToString, dr6("domicilio").ToString, dr5("cuit").ToString, CDec(dr5("suma_monto")))
                            dr6.Close()
                        End Using
                    Loop
                    dr5.Close()
                End Using

                ' Funeral expenses per CUIT are written to F649_13 with uncapped declared sums.
                ' Name and address come from the first matching row.
                Using cm As New SqlClient.SqlCommand("SELECT CUIT, SUM(MONTO) AS SUMA_MONTO FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'SEPELIO' AND EJERCICIO = @EJERCICIO AND LEGAJO = @LEGAJO AND PERIODO >= @PERIODO_DESDE AND PERIODO <= @PERIODO_HASTA GROUP BY CUIT", cn, trs)
                    cm.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                    cm.Parameters.AddWithValue("@LEGAJO", legajo)
                    cm.Parameters.AddWithValue("@PERIODO_DESDE", ejercicio & "/01")
                    cm.Parameters.AddWithValue("@PERIODO_HASTA", periodo_hasta)
                    Dim dr5 As SqlClient.SqlDataReader = cm.ExecuteReader
                    Do While dr5.Read
                        Using cm2 As New SqlClient.SqlCommand("SELECT NOMBRE, DOMICILIO FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'SEPELIO' AND EJERCICIO = @EJERCICIO AND LEGAJO = @LEGAJO AND CUIT = @CUIT", cn, trs)
                            cm2.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                            cm2.Parameters.AddWithValue("@LEGAJO", legajo)
                            cm2.Parameters.AddWithValue("@CUIT", dr5("cuit").ToString)
                            Dim dr6 As SqlClient.SqlDataReader = cm2.ExecuteReader
                            dr6.Read()
                            INSERT_F649_13(trs, ejercicio, periodo_hasta, legajo, tipo, dr6("nombre").ToString, dr6("domicilio").ToString, dr5("cuit").ToString, CDec(dr5("suma_monto")))
                            dr6.Close()
                        End Using
                    Loop
                    dr5.Close()
                End Using

                ' Donations per CUIT go to F649_14 with the declared, uncapped amounts, not the
                ' percentage-capped suma_donaciones.
                Using cm As New SqlClient.SqlCommand("SELECT CUIT, SUM(MONTO) AS SUMA_MONTO FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'DONACIONES' AND EJERCICIO = @EJERCICIO AND LEGAJO = @LEGAJO AND PERIODO >= @PERIODO_DESDE AND PERIODO <= @PERIODO_HASTA GROUP BY CUIT", cn, trs)
                    cm.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                    cm.Parameters.AddWithValue("@LEGAJO", legajo)
                    cm.Parameters.AddWithValue("@PERIODO_DESDE", ejercicio & "/01")
                    cm.Parameters.AddWithValue("@PERIODO_HASTA", periodo_hasta)
                    Dim dr5 As SqlClient.SqlDataReader = cm.ExecuteReader
                    Do While dr5.Read
                        Using cm2 As New SqlClient.SqlCommand("SELECT NOMBRE, DOMICILIO FROM LEGAJOS_F572_DEDUCCIONES_GENERALES WHERE CONCEPTO = 'DONACIONES' AND EJERCICIO = @EJERCICIO AND LEGAJO = @LEGAJO AND CUIT = @CUIT", cn, trs)
                            cm2.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                            cm2.Parameters.AddWithValue("@LEGAJO", legajo)
                            cm2.Parameters.AddWithValue("@CUIT", dr5("cuit").ToString)
                            Dim dr6 As SqlClient.SqlDataReader = cm2.ExecuteReader
                            dr6.Read()
                            INSERT_F649_14(trs, ejercicio, periodo_hasta, legajo, tipo, dr6("nombre").ToString, dr6("domicilio").ToString, dr5("cuit").ToString, CDec(dr5("suma_monto")))
                            dr6.Close()
                        End Using
                    Loop
                    dr5.Close()
                End Using


                ' One F649_15 row per description group collected earlier.
                For Each mpc As ClassOtrasRetenciones In coleccion_otras_retenciones_pagadas
                    INSERT_F649_15(trs, ejercicio, periodo_hasta, legajo, tipo, mpc.Concepto, mpc.Importe)
                Next


                ' These extra F649_15 rows are written only when their amount is non-zero.
                If suma_intereses <> 0 Then INSERT_F649_15(trs, ejercicio, periodo_hasta, legajo, tipo, "INTERESES HIPOTECARIOS", suma_intereses)
                If suma_personal <> 0 Then INSERT_F649_15(trs, ejercicio, periodo_hasta, legajo, tipo, "PERSONAL DOMESTICO", suma_personal)
                If monto_gastos_medicos <> 0 Then INSERT_F649_15(trs, ejercicio, periodo_hasta, legajo, tipo, "GASTOS MEDICOS", monto_gastos_medicos)


                ' Commit makes the main row and all detail rows permanent together. When
                ' reporte_mostrar is false, nothing is written.
                trs.Commit()
            End Using

        End If


    End Sub

    ''' <summary>
    ''' Writes the main certificate row. Values bind by parameter name, so the order of columns in
    ''' the statement need not follow the order of the Sub's parameters. F_ALTA takes the local
    ''' clock at the time of the insert.
    ''' </summary>
    Private Sub INSERT_F649(ByVal trs As SqlClient.SqlTransaction, ByVal ejercicio As String, ByVal periodo As String, ByVal legajo As Long, ByVal tipo As Byte, ByVal nombre As String, ByVal dni As String, ByVal tipo_cuil As String, ByVal cuil As String, ByVal domicilio As String, ByVal localidad As String, ByVal cp As String, ByVal provincia As String, ByVal secuencia As Byte, ByVal fecha1 As Date, ByVal fecha2 As Date, ByVal remuneracion_bruta1 As Decimal, ByVal remuneracion_bruta2 As Decimal, ByVal ju1 As Decimal, ByVal ju2 As Decimal, ByVal os1 As Decimal, ByVal os2 As Decimal, ByVal sv1 As Decimal, ByVal sv2 As Decimal, ByVal retencion_gremial1 As Decimal, ByVal retencion_gremial2 As Decimal, ByVal cuotas_medicas As Decimal, ByVal gastos_sepelio As Decimal, ByVal intereses_hipotecarios As Decimal, ByVal personal_domestico As Decimal, ByVal gastos_medicos As Decimal, ByVal total_rubro2 As Decimal, ByVal donaciones As Decimal, ByVal deduccion_especial As Decimal, ByVal ganancia_ni As Decimal, ByVal conyuge As Decimal, ByVal hijos As Decimal, ByVal otras_cargas As Decimal, ByVal impuesto_determinado As Decimal, ByVal retencion_ganancias As Decimal, ByVal otros_computables As Decimal, ByVal jefe_personal As String, ByVal texto_monto As String)

        Dim sql As String = "INSERT INTO F649 (EJERCICIO, PERIODO, LEGAJO, TIPO, NOMBRE, DNI, TIPO_CUIL, CUIL, DOMICILIO, LOCALIDAD, CP, PROVINCIA, SECUENCIA, FECHA1, FECHA2, REMUNERACION_BRUTA1, REMUNERACION_BRUTA2, JU1, JU2, OS1, OS2, CUOTAS_MEDICAS, SV1, SV2, GASTOS_SEPELIO, RETENCION_GREMIAL1, RETENCION_GREMIAL2, INTERESES_HIPOTECARIOS, PERSONAL_DOMESTICO, GASTOS_MEDICOS, TOTAL_RUBRO2, DONACIONES, DEDUCCION_ESPECIAL, GANANCIA_NI, CONYUGE, HIJOS, OTRAS_CARGAS, IMPUESTO_DETERMINADO, RETENCION_GANANCIAS, OTROS_COMPUTABLES, SUSCRIBE, F_ALTA, TEXTO_MONTO)" & _
            " VALUES (@EJERCICIO, @PERIODO, @LEGAJO, @TIPO, @NOMBRE, @DNI, @TIPO_CUIL, @CUIL, @DOMICILIO, @LOCALIDAD, @CP, @PROVINCIA, @SECUENCIA, @FECHA1, @FECHA2, @REMUNERACION_BRUTA1, @REMUNERACION_BRUTA2, @JU1, @JU2, @OS1, @OS2, @CUOTAS_MEDICAS, @SV1, @SV2, @GASTOS_SEPELIO, @RETENCION_GREMIAL1, @RETENCION_GREMIAL2, @INTERESES_HIPOTECARIOS, @PERSONAL_DOMESTICO, @GASTOS_MEDICOS, @TOTAL_RUBRO2, @DONACIONES, @DEDUCCION_ESPECIAL, @GANANCIA_NI, @CONYUGE, @HIJOS, @OTRAS_CARGAS, @IMPUESTO_DETERMINADO, @RETENCION_GANANCIAS, @OTROS_COMPUTABLES, @SUSCRIBE, @F_ALTA, @TEXTO_MONTO)"

        ' The command runs on the transaction's own connection and transaction, so this row
        ' commits or rolls back with the detail rows.
        Using cm As New SqlClient.SqlCommand(sql, trs.Connection, trs)
            cm.Parameters.AddWithValue("@ejercicio", ejercicio)
            cm.Parameters.AddWithValue("@periodo", periodo)
            cm.Parameters.AddWithValue("@legajo", legajo)
            cm.Parameters.AddWithValue("@tipo", tipo)
            cm.Parameters.AddWithValue("@nombre", nombre)
            cm.Parameters.AddWithValue("@dni", dni)
            cm.Parameters.AddWithValue("@tipo_cuil", tipo_cuil)
            cm.Parameters.AddWithValue("@cuil", cuil)
            cm.Parameters.AddWithValue("@domicilio", domicilio)
            cm.Parameters.AddWithValue("@localidad", localidad)
            cm.Parameters.AddWithValue("@cp", cp)
            cm.Parameters.AddWithValue("@provincia", provincia)
            cm.Parameters.AddWithValue("@secuencia", secuencia)
            cm.Parameters.AddWithValue("@fecha1", fecha1)
            cm.Parameters.AddWithValue("@fecha2", fecha2)
            cm.Parameters.AddWithValue("@remuneracion_bruta1", remuneracion_bruta1)
            cm.Parameters.AddWithValue("@remuneracion_bruta2", remuneracion_bruta2)
            cm.Parameters.AddWithValue("@ju1", ju1)
            cm.Parameters.AddWithValue("@ju2", ju2)
            cm.Parameters.AddWithValue("@os1", os1)
            cm.Parameters.AddWithValue("@os2", os2)
            cm.Parameters.AddWithValue("@cuotas_medicas", cuotas_medicas)
            cm.Parameters.AddWithValue("@sv1", sv1)
            cm.Parameters.AddWithValue("@sv2", sv2)
            cm.Parameters.AddWithValue("@gastos_sepelio", gastos_sepelio)
            cm.Parameters.AddWithValue("@retencion_gremial1", retencion_gremial1)
            cm.Parameters.AddWithValue("@retencion_gremial2", retencion_gremial2)
            cm.Parameters.AddWithValue("@intereses_hipotecarios", intereses_hipotecarios)
            cm.Parameters.AddWithValue("@personal_domestico", personal_domestico)
            cm.Parameters.AddWithValue("@gastos_medicos", gastos_medicos)
            cm.Parameters.AddWithValue("@total_rubro2", total_rubro2)
            cm.Parameters.AddWithValue("@donaciones", donaciones)
            cm.Parameters.AddWithValue("@deduccion_especial", deduccion_especial)
            cm.Parameters.AddWithValue("@ganancia_ni", ganancia_ni)
            cm.Parameters.AddWithValue("@conyuge", conyuge)
            cm.Parameters.AddWithValue("@hijos", hijos)
            cm.Parameters.AddWithValue("@otras_cargas", otras_cargas)
            cm.Parameters.AddWithValue("@impuesto_determinado", impuesto_determinado)
            cm.Parameters.AddWithValue("@retencion_ganancias", retencion_ganancias)
            cm.Parameters.AddWithValue("@otros_computables", otros_computables)
            cm.Parameters.AddWithValue("@suscribe", jefe_personal)
            cm.Parameters.AddWithValue("@f_alta", Date.Now)
            cm.Parameters.AddWithValue("@texto_monto", texto_monto)

            ' One row is inserted per call. A constraint or conversion error here propagates to
            ' LiquidacionGanancias before Commit.
            cm.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Writes one other-employer row with that employer's accumulated gross, on the caller's
    ''' transaction and connection.
    ''' </summary>
    Private Sub INSERT_F649_01b(ByVal trs As SqlClient.SqlTransaction, ByVal ejercicio As String, ByVal periodo As String, ByVal legajo As Long, ByVal tipo As Byte, ByVal nombre As String, ByVal direccion As String, ByVal cuit As String, ByVal monto As Decimal)

        Dim sql As String = "INSERT INTO F649_01b (EJERCICIO, PERIODO, LEGAJO, TIPO, NOMBRE, DIRECCION, CUIT, MONTO) VALUES (@EJERCICIO, @PERIODO, @LEGAJO, @TIPO, @NOMBRE, @DIRECCION, @CUIT, @MONTO)"

        ' The exception is rethrown unchanged, so the caller's transaction is never committed.
        Try
            Using cm As New SqlClient.SqlCommand(sql, trs.Connection, trs)
                cm.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                cm.Parameters.AddWithValue("@PERIODO", periodo)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@TIPO", tipo)
                cm.Parameters.AddWithValue("@NOMBRE", nombre)
                cm.Parameters.AddWithValue("@DIRECCION", direccion)
                cm.Parameters.AddWithValue("@CUIT", cuit)
                cm.Parameters.AddWithValue("@MONTO", monto)
                cm.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            ' Throw without an argument rethrows and keeps the original stack trace.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Writes one medical-dues provider row per CUIT, with the declared sum for the period window.
    ''' Enlisted in the caller's transaction.
    ''' </summary>
    Private Sub INSERT_F649_11(ByVal trs As SqlClient.SqlTransaction, ByVal ejercicio As String, ByVal periodo As String, ByVal legajo As Long, ByVal tipo As Byte, ByVal nombre As String, ByVal direccion As String, ByVal cuit As String, ByVal monto As Decimal)

        Dim sql As String = "INSERT INTO F649_11 (EJERCICIO, PERIODO, LEGAJO, TIPO, NOMBRE, DIRECCION, CUIT, MONTO) VALUES (@EJERCICIO, @PERIODO, @LEGAJO, @TIPO, @NOMBRE, @DIRECCION, @CUIT, @MONTO)"

        Try
            Using cm As New SqlClient.SqlCommand(sql, trs.Connection, trs)
                cm.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                cm.Parameters.AddWithValue("@PERIODO", periodo)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@TIPO", tipo)
                cm.Parameters.AddWithValue("@NOMBRE", nombre)
                cm.Parameters.AddWithValue("@DIRECCION", direccion)
                cm.Parameters.AddWithValue("@CUIT", cuit)
                cm.Parameters.AddWithValue("@MONTO", monto)
                cm.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Writes one life-insurance provider row per CUIT. Its shape and transaction handling match
    ''' the F649_11 insert.
    ''' </summary>
    Private Sub INSERT_F649_12(ByVal trs As SqlClient.SqlTransaction, ByVal ejercicio As String, ByVal periodo As String, ByVal legajo As Long, ByVal tipo As Byte, ByVal nombre As String, ByVal direccion As String, ByVal cuit As String, ByVal monto As Decimal)

        Dim sql As String = "INSERT INTO F649_12 (EJERCICIO, PERIODO, LEGAJO, TIPO, NOMBRE, DIRECCION, CUIT, MONTO) VALUES (@EJERCICIO, @PERIODO, @LEGAJO, @TIPO, @NOMBRE, @DIRECCION, @CUIT, @MONTO)"

        Try
            Using cm As New SqlClient.SqlCommand(sql, trs.Connection, trs)
                cm.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                cm.Parameters.AddWithValue("@PERIODO", periodo)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@TIPO", tipo)
                cm.Parameters.AddWithValue("@NOMBRE", nombre)
                cm.Parameters.AddWithValue("@DIRECCION", direccion)
                cm.Parameters.AddWithValue("@CUIT", cuit)
                cm.Parameters.AddWithValue("@MONTO", monto)
                cm.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Writes one funeral-expense provider row per CUIT. It binds the same eight parameters as the
    ''' other per-CUIT inserts.
    ''' </summary>
    Private Sub INSERT_F649_13(ByVal trs As SqlClient.SqlTransaction, ByVal ejercicio As String, ByVal periodo As String, ByVal legajo As Long, ByVal tipo As Byte, ByVal nombre As String, ByVal direccion As String, ByVal cuit As String, ByVal monto As Decimal)

        Dim sql As String = "INSERT INTO F649_13 (EJERCICIO, PERIODO, LEGAJO, TIPO, NOMBRE, DIRECCION, CUIT, MONTO) VALUES (@EJERCICIO, @PERIODO, @LEGAJO, @TIPO, @NOMBRE, @DIRECCION, @CUIT, @MONTO)"

        Try
            Using cm As New SqlClient.SqlCommand(sql, trs.Connection, trs)
                cm.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                cm.Parameters.AddWithValue("@PERIODO", periodo)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@TIPO", tipo)
                cm.Parameters.AddWithValue("@NOMBRE", nombre)
                cm.Parameters.AddWithValue("@DIRECCION", direccion)
                cm.Parameters.AddWithValue("@CUIT", cuit)
                cm.Parameters.AddWithValue("@MONTO", monto)
                cm.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Writes one donation recipient row per CUIT, with the uncapped declared amount, inside the
    ''' caller's transaction.
    ''' </summary>
    Private Sub INSERT_F649_14(ByVal trs As SqlClient.SqlTransaction, ByVal ejercicio As String, ByVal periodo As String, ByVal legajo As Long, ByVal tipo As Byte, ByVal nombre As String, ByVal direccion As String, ByVal cuit As String, ByVal monto As Decimal)

        Dim sql As String = "INSERT INTO F649_14 (EJERCICIO, PERIODO, LEGAJO, TIPO, NOMBRE, DIRECCION, CUIT, MONTO) VALUES (@EJERCICIO, @PERIODO, @LEGAJO, @TIPO, @NOMBRE, @DIRECCION, @CUIT, @MONTO)"

        Try
            Using cm As New SqlClient.SqlCommand(sql, trs.Connection, trs)
                cm.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                cm.Parameters.AddWithValue("@PERIODO", periodo)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@TIPO", tipo)
                cm.Parameters.AddWithValue("@NOMBRE", nombre)
                cm.Parameters.AddWithValue("@DIRECCION", direccion)
                cm.Parameters.AddWithValue("@CUIT", cuit)
                cm.Parameters.AddWithValue("@MONTO", monto)
                cm.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Writes one labelled amount row. Callers pass either a grouped other-withholding description
    ''' or a fixed concept label with its capped total.
    ''' </summary>
    Private Sub INSERT_F649_15(ByVal trs As SqlClient.SqlTransaction, ByVal ejercicio As String, ByVal periodo As String, ByVal legajo As Long, ByVal tipo As Byte, ByVal concepto As String, ByVal monto As Decimal)

        Dim sql As String = "INSERT INTO F649_15 (EJERCICIO, PERIODO, LEGAJO, TIPO, CONCEPTO, MONTO) VALUES (@EJERCICIO, @PERIODO, @LEGAJO, @TIPO, @CONCEPTO, @MONTO)"

        Try
            Using cm As New SqlClient.SqlCommand(sql, trs.Connection, trs)
                cm.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                cm.Parameters.AddWithValue("@PERIODO", periodo)
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                cm.Parameters.AddWithValue("@TIPO", tipo)
                cm.Parameters.AddWithValue("@CONCEPTO", concepto)
                cm.Parameters.AddWithValue("@MONTO", monto)
                cm.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Takes the first PARAMETROS row and returns an empty string when the table has none. It runs
    ''' on its own connection, outside the caller's transaction.
    ''' </summary>
    Private Function JefePersonal() As String

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' The query has no WHERE or ORDER BY. With several PARAMETROS rows, which one is read
            ' depends on the server's row order.
            Using cm As New SqlClient.SqlCommand("SELECT JEFE_PERSONAL FROM PARAMETROS", cn)
                Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                If dr.Read Then
                    ' Assigning to the function's name sets its return value, which the caller
                    ' writes to the SUSCRIBE column.
                    JefePersonal = dr("jefe_personal").ToString
                Else
                    JefePersonal = ""
                End If
                dr.Close()
            End Using
        End Using

    End Function

End Module
