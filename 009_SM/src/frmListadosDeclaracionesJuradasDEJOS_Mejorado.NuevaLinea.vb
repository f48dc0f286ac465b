' Builds one row per employee for a DEJOS sworn-declaration listing and checks it against the
' payroll data it came from. NuevaLineaTXT reads the employee's percentages and the payroll
' concept items for the period in txtPeriodo and the liquidation selected in lv. It fills up to 20
' concept slots and the contribution totals of a new dtTrab row, and can cross-check everything
' against the liquidation's own sums when chkControl is ticked. Any failure writes a row to
' dtErrores and returns False, and the dtTrab row is then never added. FormatoSinSeparadorDecimal
' turns an amount into a fixed-width text field with no decimal separator, and the two buttons
' close the form or raise the cancelado flag.
Imports System.Data.SqlClient
Imports BrimeLin.Module1
Imports BrareTor.Module2
Imports Melrilia_Tipos_SM.mTipos
Imports GarvoTia.Module1
Partial Public Class frmListadosDeclaracionesJuradasDEJOS_Mejorado
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns True only when the row passed every check and was appended to dtTrab. Every error
    ''' path writes exactly one dtErrores row (legajo, nombre, message) and returns at once. The
    ''' caller must have at least one item selected in lv, because the liquidation number is read
    ''' from SelectedItems(0). drowLegajo must supply non-null numeric values, since
    ''' Convert.ToInt32/ToInt16 throw on DBNull.
    ''' </summary>
    Private Function NuevaLineaTXT(ByVal legajo As Long, ByVal drowLegajo As DataRow) As Boolean

        Dim drow As DataRow
        Dim cadena_error As String
        ' TotalRemunerativo is the net of concept type RemunNoJerarquico, with discounts
        ' subtracted. TotalNoRemunerativoImponibleParaSAC sums Jerarquico items.
        ' TotalNoRemunerativo sums NoRemunNoJerarquico items. These become the remunerativo, sac
        ' and noremunerativo columns at the end.
        Dim TotalRemunerativo As Decimal = 0
        Dim TotalNoRemunerativoImponibleParaSAC As Decimal = 0
        Dim TotalNoRemunerativo As Decimal = 0
        Dim TotalNoRemunerativoNoImponibleParaSAC As Decimal = 0
        Dim TotalDescuentos As Decimal = 0
        Dim ApadhOS, ApadhSF As Decimal
        ' Running sums of each contribution type read from the concept items; the control checks
        ' compare them with amounts recomputed from the percentages.
        Dim Apju, Apos, Apsf, ApOT, ContJu, ContOS As Decimal
        Dim BaseLiquidacionJubilacion, BaseLiquidacionOS, RemuneracionTotalConceptosConAportes, TotalNosConAportes As Decimal
        Dim SumaRemunerativoLiquidacion, SumaDescuentosLiquidacion, SumaSACLiquidacion, SumaNoRemunerativoLiquidacion As Decimal
        Dim cantidad_conceptos_no_remunerativos_en_declaracion_jurada As Decimal
        Dim cantidad_conceptos As Integer = 0
        ' Holds 0 until the first grouped non-remunerative item reserves a slot, then holds that
        ' slot's number (1 to 20) so later items of the type add into the same slot.
        Dim concepto_no_remunerativo_ya_registrado_en_declaracion_jurada As Integer = 0
        ' Percentages read from DEJOS_TAB_PORC for the employee's regime; they are divided by 100
        ' before use, so 11 means 11%.
        Dim PorcApJu As Decimal
        Dim PorcApOS As Decimal
        Dim ContJuF As Decimal
        Dim ContOSF As Decimal

        BaseLiquidacionJubilacion = 0
        BaseLiquidacionOS = 0
        RemuneracionTotalConceptosConAportes = 0
        TotalNosConAportes = 0

        ApadhOS = 0
        ApadhSF = 0
        Apju = 0
        Apos = 0
        Apsf = 0
        ApOT = 0
        ContJu = 0
        ContOS = 0

        ' The row is only built here; it joins dtTrab at the very end, so a rejected employee
        ' leaves no partial line behind.
        drow = dtTrab.NewRow
        Using conn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            conn.Open()
            ' Because failed rows are never added, renglon numbers stay consecutive across the
            ' employees that were accepted.
            drow("renglon") = dtTrab.Rows.Count + 1
            drow("legajo") = legajo
            drow("nombre") = drowLegajo("nombre").ToString
            ' Keeps only the first character of sexo; an empty value stays empty.
            drow("sexo") = Mid(drowLegajo("sexo").ToString, 1, 1)
            drow("numero_documento") = Convert.ToInt32(drowLegajo("numero_documento"))
            drow("codigo_categoria") = Convert.ToInt32(drowLegajo("codigo_categoria"))
            drow("dejos_regjub") = Convert.ToInt32(drowLegajo("dejos_regjub"))
            drow("dejos_numero_lugar_pago") = CInt(drowLegajo("dejos_numero_lugar_pago"))
            drow("dejos_codigo_funcion") = Convert.ToInt32(drowLegajo("dejos_codigo_funcion"))
            drow("adherentes_os") = Convert.ToInt16(drowLegajo("adherentes_os"))
            drow("adherentes_sf") = Convert.ToInt16(drowLegajo("adherentes_sf"))
            drow("remunerativo") = 0
            drow("sac") = 0
            drow("noremunerativo") = 0
            drow("apju") = 0
            drow("apos") = 0
            drow("apsf") = 0
            drow("apadhos") = 0
            drow("apadhsf") = 0
            drow("apot") = 0
            drow("contju") = 0
            drow("contos") = 0
            ' All 20 slot triplets start at zero, so unused slots are written as zeros rather than
            ' nulls.
            For i As Integer = 1 To 20
                drow("CON" & i) = 0
                drow("CAN" & i) = 0
                drow("IMP" & i) = 0
            Next
            ' One row of percentages per regime code is expected, and only the first row read is
            ' used; a missing row rejects the employee.
            Using cmd As New SqlCommand("SELECT * FROM DEJOS_TAB_PORC WHERE CODIGO = @CODIGO", conn)
                cmd.Parameters.AddWithValue("@CODIGO", drow("dejos_regjub"))
                Dim r As SqlDataReader = cmd.ExecuteReader
                If Not r.Read() Then
                    r.Close()
                    cadena_error = "No se encontraron porcentajes para el régimen jubilatorio " & drow("dejos_regjub").ToString
                    Dim drow_error As DataRow = dtErrores.NewRow
                    drow_error("legajo") = drow("legajo")
                    drow_error("nombre") = drow("nombre")
                    drow_error("error") = cadena_error
                    dtErrores.Rows.Add(drow_error)
                    Return False
                End If
                ' Four percentages: aporte and contribución for jubilación, and the same pair for
                ' obra social.
                PorcApJu = Convert.ToDecimal(r("ju_ap"))
                PorcApOS = Convert.ToDecimal(r("os_ap"))
                ContJuF = Convert.ToDecimal(r("ju_cont"))
                ContOSF = Convert.ToDecimal(r("os_cont"))
                r.Close()
            End Using
            ' Counts this employee's NoRemunNoJerarquico items in the selected liquidation. The
            ' type code is concatenated into the SQL, while period, liquidation and legajo go in
            ' as parameters.
            Using cmd As New SqlCommand("" &
                    vbCrLf & "         SELECT COUNT(*)" &
                    vbCrLf & "         FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN" &
                    vbCrLf & "         CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO" &
                    vbCrLf & "         WHERE " &
                    vbCrLf & "         CONCEPTOS.TIPO_DEJOS = " & TiposDejosEnum.NoRemunNoJerarquico &
                     " AND " &
                    vbCrLf & "         ANIO = @ANIO" &
                     " AND " &
                    vbCrLf & "         MES = @MES" &
                     " AND " &
                    vbCrLf & "         LIQUIDACION = @LIQUIDACION" &
                     " AND " &
                    vbCrLf & "         LEGAJO = @LEGAJO", conn)
                ' Year and month come from txtPeriodo through GetAnioPeriodo and GetMesPeriodo;
                ' the same three filters are repeated in both later queries.
                cmd.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                cmd.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                ' The liquidation number is the text of the second column of the first selected lv
                ' item, and it must parse as Int32.
                cmd.Parameters.AddWithValue("@LIQUIDACION", Convert.ToInt32(lv.SelectedItems(0).SubItems(1).Text))
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cantidad_conceptos_no_remunerativos_en_declaracion_jurada = CInt(cmd.ExecuteScalar)
            End Using
            ' All concept items of the employee for the period and liquidation, with their DEJOS
            ' classification; ORDER BY CODIGO fixes the order in which they fill the slots.
            Using CmdConceptos As New SqlCommand("" &
                vbCrLf & "            SELECT " &
                vbCrLf & "            CONCEPTOS.TIPO_DEJOS," &
                vbCrLf & "            LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " &
                vbCrLf & "            LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " &
                vbCrLf & "            LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD, " &
                vbCrLf & "            LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO " &
                vbCrLf & "            FROM LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                vbCrLf & "            INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO" &
                vbCrLf & "            WHERE " &
                vbCrLf & "            ANIO = @ANIO AND " &
                vbCrLf & "            MES = @MES AND LIQUIDACION = @LIQUIDACION AND " &
                vbCrLf & "            LEGAJO = @LEGAJO ORDER BY CODIGO", conn)
                CmdConceptos.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                CmdConceptos.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                CmdConceptos.Parameters.AddWithValue("@LIQUIDACION", Convert.ToInt32(lv.SelectedItems(0).SubItems(1).Text))
                CmdConceptos.Parameters.AddWithValue("@LEGAJO", legajo)
                Dim r_Conceptos As SqlDataReader = CmdConceptos.ExecuteReader
                Dim TipoDejos As TiposDejosEnum
                ' Each item is first checked for slot overflow and code range, then routed by
                ' TipoDejos either into a CON/CAN/IMP slot or into a contribution sum.
                While r_Conceptos.Read
                    TipoDejos = CType(r_Conceptos.Item("tipo_dejos"), TiposDejosEnum)
                    ' Only RemunNoJerarquico and Jerarquico take a new slot among the non-NoRemun
                    ' types, so only they fail when all 20 are already used; the contribution
                    ' types never take a slot.
                    If TipoDejos <> TiposDejosEnum.NoRemunNoJerarquico Then
                        If (TipoDejos = TiposDejosEnum.RemunNoJerarquico Or TipoDejos = TiposDejosEnum.Jerarquico) AndAlso cantidad_conceptos = 20 Then
                            cadena_error = "La cantidad de conceptos declarados supera 20, cantidad máxima admitida por DEJOS"
                            Dim drow_error As DataRow = dtErrores.NewRow
                            drow_error("legajo") = drow("legajo")
                            drow_error("nombre") = drow("nombre")
                            drow_error("error") = cadena_error
                            dtErrores.Rows.Add(drow_error)
                            Return False
                        End If
                    ElseIf (DEJOS_CODIGO_CONCEPTO_NO_REMUNERATIVO = 0 Or concepto_no_remunerativo_ya_registrado_en_declaracion_jurada = 0) AndAlso cantidad_conceptos = 20 Then
                        cadena_error = "La cantidad de conceptos declarados supera 20, cantidad máxima admitida por DEJOS"
                        Dim drow_error As DataRow = dtErrores.NewRow
                        drow_error("legajo") = drow("legajo")
                        drow_error("nombre") = drow("nombre")
                        drow_error("error") = cadena_error
                        dtErrores.Rows.Add(drow_error)
                        Return False
                    End If
                    ' The 999 limit is enforced only when grouping is off (code 0). With grouping
                    ' on, non-remunerative codes never reach a slot, but remunerative and
                    ' Jerarquico codes above 999 are not checked.
                    If DEJOS_CODIGO_CONCEPTO_NO_REMUNERATIVO = 0 AndAlso ((TipoDejos = TiposDejosEnum.RemunNoJerarquico Or TipoDejos = TiposDejosEnum.Jerarquico Or TipoDejos = TiposDejosEnum.NoRemunNoJerarquico) And CInt(r_Conceptos.Item("CODIGO")) > 999) Then
                        cadena_error = "El código " & r_Conceptos.Item("CODIGO").ToString & " es superior al máximo soportado por DEJOS.EXE 999"
                        Dim drow_error As DataRow = dtErrores.NewRow
                        drow_error("legajo") = drow("legajo")
                        drow_error("nombre") = drow("nombre")
                        drow_error("error") = cadena_error
                        dtErrores.Rows.Add(drow_error)
                        Return False
                    End If
                    ' Slot indices grow by one per slot-taking item, so CON1 to CONn are filled
                    ' without gaps in CODIGO order.
                    Select Case TipoDejos
                        Case TiposDejosEnum.RemunNoJerarquico '1
                            cantidad_conceptos = cantidad_conceptos + 1
                            drow("CON" & cantidad_conceptos) = r_Conceptos.Item("codigo")
                            drow("CAN" & cantidad_conceptos) = Convert.ToDecimal(r_Conceptos.Item("cantidad"))
                            ' A discount item is stored as a negative amount and subtracted from
                            ' the total. Example: items of 1000 and a discount of 150 give IMP
                            ' values 1000 and -150 and a TotalRemunerativo of 850.
                            If CByte(r_Conceptos.Item("tipo")) <> TiposConceptoENUM.DESCUENTO Then
                                drow("IMP" & cantidad_conceptos) = CDec(r_Conceptos.Item("monto"))
                                TotalRemunerativo = TotalRemunerativo + CDec(r_Conceptos.Item("monto"))
                            Else
                                drow("IMP" & cantidad_conceptos) = -CDec(r_Conceptos.Item("monto"))
                                TotalRemunerativo = TotalRemunerativo - CDec(r_Conceptos.Item("monto"))
                            End If
                        ' Jerarquico amounts are never negated, whatever their tipo, and they
                        ' count toward the jubilación base but not the obra social base.
                        Case TiposDejosEnum.Jerarquico '3
                            cantidad_conceptos = cantidad_conceptos + 1
                            drow("CON" & cantidad_conceptos) = r_Conceptos.Item("codigo")
                            drow("CAN" & cantidad_conceptos) = CDec(r_Conceptos.Item("cantidad"))
                            drow("IMP" & cantidad_conceptos) = CDec(r_Conceptos.Item("monto"))
                            TotalNoRemunerativoImponibleParaSAC = TotalNoRemunerativoImponibleParaSAC + CDec(r_Conceptos.Item("monto"))
                        Case TiposDejosEnum.NoRemunNoJerarquico '2
                            'todos los conceptos no remunerativos se suman
                            'en un único concepto
                            If DEJOS_CODIGO_CONCEPTO_NO_REMUNERATIVO = 0 Then
                                ' Without a grouping code each non-remunerative item keeps its own
                                ' code, quantity and amount in its own slot.
                                cantidad_conceptos = cantidad_conceptos + 1
                                drow("CON" & cantidad_conceptos) = r_Conceptos.Item("codigo")
                                drow("CAN" & cantidad_conceptos) = CDec(r_Conceptos.Item("cantidad"))
                                drow("IMP" & cantidad_conceptos) = CDec(r_Conceptos.Item("monto"))
                            Else
                                ' The first grouped item reserves the slot; later ones reuse the
                                ' number saved in
                                ' concepto_no_remunerativo_ya_registrado_en_declaracion_jurada.
                                If concepto_no_remunerativo_ya_registrado_en_declaracion_jurada = 0 Then
                                    cantidad_conceptos = cantidad_conceptos + 1
                                    concepto_no_remunerativo_ya_registrado_en_declaracion_jurada = cantidad_conceptos
                                End If
                                ' The grouped slot always shows the configured code with quantity
                                ' 0. IMP accumulates from the zero it was given at the start, so
                                ' items of 50 and 30 leave IMP = 80.
                                drow("CON" & concepto_no_remunerativo_ya_registrado_en_declaracion_jurada) = DEJOS_CODIGO_CONCEPTO_NO_REMUNERATIVO
                                drow("CAN" & concepto_no_remunerativo_ya_registrado_en_declaracion_jurada) = 0
                                drow("IMP" & concepto_no_remunerativo_ya_registrado_en_declaracion_jurada) = CDec(drow("IMP" & concepto_no_remunerativo_ya_registrado_en_declaracion_jurada)) + CDec(r_Conceptos.Item("monto"))
                            End If
                            ' The non-remunerative total is summed in both branches, so it does
                            ' not depend on whether grouping is on.
                            TotalNoRemunerativo = TotalNoRemunerativo + CDec(r_Conceptos.Item("monto"))
                        Case TiposDejosEnum.AporteHospitalOS '4
                            ' The column and the local variable both sum every item of the type.
                            ' The control checks use the sums.
                            drow("apadhos") = CDec(drow("apadhos")) + CDec(r_Conceptos.Item("monto"))
                            ApadhOS = ApadhOS + Convert.ToDecimal(r_Conceptos.Item("monto"))
                        Case TiposDejosEnum.AporteHospitalSF '5
                            drow("apadhsf") = CDec(drow("apadhsf")) + CDec(r_Conceptos.Item("monto"))
                            ApadhSF = ApadhSF + CDec(r_Conceptos.Item("monto"))
                        Case TiposDejosEnum.AporteJubilacionDocente '6
                            drow("apju") = CDec(drow("apju")) + CDec(r_Conceptos.Item("monto"))
                            Apju = Apju + CDec(r_Conceptos.Item("monto"))
                        Case TiposDejosEnum.AporteObraSocialDocente '7
                            drow("apos") = CDec(drow("apos")) + CDec(r_Conceptos.Item("monto"))
                            Apos = Apos + CDec(r_Conceptos.Item("monto"))
                        Case TiposDejosEnum.AporteSacrificioFondoSolidaridad '8
                            drow("apsf") = CDec(drow("apsf")) + CDec(r_Conceptos.Item("monto"))
                            Apsf = Apsf + CDec(r_Conceptos.Item("monto"))
                        Case TiposDejosEnum.ContribucionDocente '10
                            drow("contju") = CDec(drow("contju")) + CDec(r_Conceptos.Item("monto"))
                            ContJu = ContJu + CDec(r_Conceptos.Item("monto"))
                        Case TiposDejosEnum.ContribucionOSDocente '11
                            drow("contos") = CDec(drow("contos")) + CDec(r_Conceptos.Item("monto"))
                            ContOS = ContOS + CDec(r_Conceptos.Item("monto"))
                        Case TiposDejosEnum.OtrosAportes '9
                            drow("apot") = CDec(drow("apot")) + CDec(r_Conceptos.Item("monto"))
                            ApOT = ApOT + CDec(r_Conceptos.Item("monto"))
                        ' These amounts are only accumulated into TotalNosConAportes; they fill no
                        ' column and take no slot.
                        Case TiposDejosEnum.AporteSegGraSemAguinaldo '0
                            TotalNosConAportes = TotalNosConAportes + CDec(r_Conceptos.Item("monto"))
                    End Select
                End While
                r_Conceptos.Close()
            End Using
        End Using
        'se controla la equivalencia de los importes según los totales informados por sueldos
        'base para jubilacion debe coincidir con la suma de conceptos remunerativos y jerarquicos
        RemuneracionTotalConceptosConAportes = TotalRemunerativo + TotalNoRemunerativoImponibleParaSAC
        ' The jubilación base is remunerative plus Jerarquico. Example: 12000 net remunerative
        ' plus 1000 Jerarquico gives 13000, while the obra social base stays 12000.
        BaseLiquidacionJubilacion = RemuneracionTotalConceptosConAportes
        BaseLiquidacionOS = TotalRemunerativo
        ' Expected aportes are base times percentage over 100, passed to Redondeo51 with 2
        ' decimals. Example: a base of 13000 at 11 gives 1430.
        Dim ApJuF As Decimal = Redondeo51((BaseLiquidacionJubilacion * PorcApJu) / 100, 2)
        Dim ApOSF As Decimal = Redondeo51((BaseLiquidacionOS * PorcApOS) / 100, 2)

        ' Expected contributions keep 8 decimals here and are reduced to 2 only when compared
        ' below.
        Dim ContJuF3 As Decimal = Redondeo51((BaseLiquidacionJubilacion * ContJuF) / 100, 8)
        Dim ContOSF3 As Decimal = Redondeo51((BaseLiquidacionOS * ContOSF) / 100, 8)
        ' The cross-checks run only when chkControl is ticked; otherwise the row is accepted as
        ' classified. A new connection is opened because the first one is already disposed.
        If chkControl.Checked Then

            Using conn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                conn.Open()
                ' This query uses the payroll TIPO column (1 remunerative, 2 discount, 3 SAC, 4 or
                ' 5 non-remunerative), not TIPO_DEJOS, so it gives an independent view to compare
                ' against.
                Using CmdConceptos As New SqlCommand("" &
                    "SELECT SUM(CASE WHEN TIPO = 1 THEN MONTO ELSE 0 END) AS SUMA_REMUNERATIVO," &
                    " SUM(CASE WHEN TIPO = 2 THEN MONTO ELSE 0 END) AS SUMA_DESCUENTO," &
                     " SUM(CASE WHEN TIPO = 3 THEN MONTO ELSE 0 END) AS SUMA_SAC," &
                      " SUM(CASE WHEN TIPO = 4 OR TIPO = 5 THEN MONTO ELSE 0 END) AS SUMA_NOREMUNERATIVO" &
                    " FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO", conn)
                    CmdConceptos.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                    CmdConceptos.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                    CmdConceptos.Parameters.AddWithValue("@LIQUIDACION", Convert.ToInt32(lv.SelectedItems(0).SubItems(1).Text))
                    CmdConceptos.Parameters.AddWithValue("@LEGAJO", legajo)
                    Dim r_Conceptos As SqlDataReader = CmdConceptos.ExecuteReader
                    ' SUM over no rows gives NULL, so each null sum is read as zero before
                    ' comparing.
                    If r_Conceptos.Read Then
                        If Not IsDBNull(r_Conceptos("suma_remunerativo")) Then
                            SumaRemunerativoLiquidacion = CDec(r_Conceptos("suma_remunerativo"))
                        Else
                            SumaRemunerativoLiquidacion = 0
                        End If
                        If Not IsDBNull(r_Conceptos("suma_descuento")) Then
                            SumaDescuentosLiquidacion = CDec(r_Conceptos("suma_descuento"))
                        Else
                            SumaDescuentosLiquidacion = 0
                        End If
                        If Not IsDBNull(r_Conceptos("suma_sac")) Then
                            SumaSACLiquidacion = CDec(r_Conceptos("suma_sac"))
                        Else
                            SumaSACLiquidacion = 0
                        End If
                        If Not IsDBNull(r_Conceptos("suma_noremunerativo")) Then
                            SumaNoRemunerativoLiquidacion = CDec(r_Conceptos("suma_noremunerativo"))
                        End If
                    End If
                    r_Conceptos.Close()
                End Using
            End Using
            ' The DEJOS jubilación base must equal remunerative minus discounts plus SAC from the
            ' payroll. Example: 12500 - 500 + 1000 = 13000 matches the 13000 base traced above; an
            ' item given the wrong TIPO_DEJOS breaks this equality.
            If BaseLiquidacionJubilacion <> Redondeo51(SumaRemunerativoLiquidacion - SumaDescuentosLiquidacion + SumaSACLiquidacion, 2) Then
                cadena_error = "El sueldo bruto imponible para Jubilación no coincide con el esperado. Verifique la clasificación de Tipo Dejos."
                Dim drow_error As DataRow = dtErrores.NewRow
                drow_error("legajo") = drow("legajo")
                drow_error("nombre") = drow("nombre")
                drow_error("error") = cadena_error
                dtErrores.Rows.Add(drow_error)
                Return False
            End If
            ' The obra social base must equal remunerative minus discounts alone, so SAC-type
            ' amounts must be classified Jerarquico to pass both checks.
            If BaseLiquidacionOS <> Redondeo51(SumaRemunerativoLiquidacion - SumaDescuentosLiquidacion, 2) Then
                cadena_error = "El sueldo bruto imponible para Obra Social no coincide con el esperado. Verifique la clasificación de Tipo Dejos"
                Dim drow_error As DataRow = dtErrores.NewRow
                drow_error("legajo") = drow("legajo")
                drow_error("nombre") = drow("nombre")
                drow_error("error") = cadena_error
                dtErrores.Rows.Add(drow_error)
                Return False
            End If
            ' Compares the aporte recomputed from the percentage with the aporte items actually
            ' found, both at 2 decimals.
            If ApJuF <> Redondeo51(Apju, 2) Then
                cadena_error = "El aporte jubilatorio esperado no coincide con la liquidación de sueldos"
                Dim drow_error As DataRow = dtErrores.NewRow
                drow_error("legajo") = drow("legajo")
                drow_error("nombre") = drow("nombre")
                drow_error("error") = cadena_error
                dtErrores.Rows.Add(drow_error)
                Return False
            End If
            ' Both sides are brought to 2 decimals, so only a difference in cents or more fails
            ' the check.
            If Redondeo51(ContJuF3, 2) <> Redondeo51(ContJu, 2) Then
                cadena_error = "La contribución jubilatoria esperada no coincide con la liquidación de sueldos"
                Dim drow_error As DataRow = dtErrores.NewRow
                drow_error("legajo") = drow("legajo")
                drow_error("nombre") = drow("nombre")
                drow_error("error") = cadena_error
                dtErrores.Rows.Add(drow_error)
                Return False
            End If
            If ApOSF <> Redondeo51(Apos, 2) Then
                cadena_error = "El aporte de obra social esperado no coincide con la liquidación de sueldos"
                Dim drow_error As DataRow = dtErrores.NewRow
                drow_error("legajo") = drow("legajo")
                drow_error("nombre") = drow("nombre")
                drow_error("error") = cadena_error
                dtErrores.Rows.Add(drow_error)
                Return False
            End If
            If Redondeo51(ContOSF3, 2) <> Redondeo51(ContOS, 2) Then
                cadena_error = "La contribución sobre obra social esperada no coincide con la liquidación de sueldos"
                Dim drow_error As DataRow = dtErrores.NewRow
                drow_error("legajo") = drow("legajo")
                drow_error("nombre") = drow("nombre")
                drow_error("error") = cadena_error
                dtErrores.Rows.Add(drow_error)
                Return False
            End If
        End If
        ' The totals are written only now, after every check passed, and then the row is appended.
        drow("remunerativo") = TotalRemunerativo
        drow("sac") = TotalNoRemunerativoImponibleParaSAC
        drow("noremunerativo") = TotalNoRemunerativo
        dtTrab.Rows.Add(drow)
        Return True
    End Function


    ''' <summary>
    ''' Returns x with two decimals and no separator, right-aligned in a field of exactly l
    ''' characters. Example: 1234.5 with l = 10 gives "1234,50", then "123450", then four spaces
    ''' plus "123450". Digits beyond l are cut from the left.
    ''' </summary>
    Public Function FormatoSinSeparadorDecimal(ByVal x As Decimal, ByVal l As Integer) As String
        Dim Separador As String
        ' The separator depends on the current culture, matching what Format produces, so
        ' stripping works for both "," and "."
        Separador = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator

        ' The "0.00" pattern always yields one separator and two decimals, so the InStr calls
        ' below always find it; a negative amount keeps its leading minus sign.
        FormatoSinSeparadorDecimal = Format(x, "0.00")
        FormatoSinSeparadorDecimal = Strings.Left(FormatoSinSeparadorDecimal, InStr(FormatoSinSeparadorDecimal, Separador) - 1) & Mid(FormatoSinSeparadorDecimal, InStr(FormatoSinSeparadorDecimal, Separador) + 1)
        ' Prefixing l spaces and taking the rightmost l characters both pads short values and
        ' truncates long ones to the fixed width.
        FormatoSinSeparadorDecimal = Strings.Right(Space(l) & FormatoSinSeparadorDecimal, l)

    End Function

    ''' <summary>
    ''' Closes the form without touching dtTrab or dtErrores.
    ''' </summary>
    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Only sets the cancelado field; nothing in this handler stops work already in progress.
    ''' </summary>
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click

        cancelado = True
    End Sub

End Class
