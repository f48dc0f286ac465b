' Builds one output row in dtTrab for a given legajo from the concepts of the period in txtPeriodo
' and the settlement selected in lv, and records any reason to skip it as a row in dtErrores
' instead. NuevaLineaTXT first reads the legajo's DEJOS codes and its rate row from
' DEJOS_TAB_PORC. It then walks every concept in code order, placing R, SAC and ANR concepts into
' up to 20 numbered CON/CAN/IMP slots and summing contribution types into their own columns. When
' chkControl is checked, it recomputes the bases and expected contributions and rejects the row on
' the first mismatch. FormatoSinSeparadorDecimal turns amounts into fixed-width strings without a
' decimal separator, and the button handlers close the form or set the shared cancelado flag.
Imports System.Data.SqlClient
Imports BrimeLin.Module1
Imports BrareTor.Module2
Imports Melrilia_Tipos_SM.mTipos
Imports System.Globalization

Partial Public Class frmListadosDeclaracionesJuradasDEJOS_SinANR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only after FilaTXT has been added to dtTrab. Each False path first adds exactly
    ''' one row with legajo, nombre and error to dtErrores and leaves dtTrab untouched. drowLegajo
    ''' must supply nombre, sexo, numero_documento, codigo_categoria, adherentes_os and
    ''' adherentes_sf. lv must have a selected item whose second subitem parses as an integer, or
    ''' Convert.ToInt32 throws.
    ''' </summary>
    Private Function NuevaLineaTXT(ByVal legajo As Long, ByVal drowLegajo As DataRow) As Boolean
        Dim DEJOS_REGJUB, DEJOS_CODIGO_FUNCION, DEJOS_NUMERO_LUGAR_PAGO As Integer
        Dim mensajeError As String
        Dim remunerativo, sac, noremunerativo, descuento As Decimal
        Dim apju, apos, apsf, apadhos, apadhsf, apot As Decimal
        Dim contju, contos As Decimal
        Dim soloremuneratorio As Decimal
        Dim suma_remunerativo, suma_descuento, suma_sac, suma_noremunerativo As Decimal
        Dim totaldevengado As Decimal
        Dim totalaportable As Decimal
        Dim suma_imp As Decimal
        Dim aportejubilatorio, aporteOS, controljubilatorio, controlOS As Decimal
        Dim alicuotaapjub, alicuotaapos, alicuotacontjub, alicuotacontos As Decimal

        Dim FilaTXT As DataRow
        Dim numConcepto As Integer = 0
        Dim codigoConceptoNoRemunerativo As Integer = 0

        ' The row takes dtTrab's schema but is only attached at the very end, so an early return
        ' discards it without changing dtTrab.
        FilaTXT = dtTrab.NewRow()

        ' Holds the combined R and SAC amount. Zero means there is nothing to declare, and the
        ' legajo is rejected after the rate lookup.
        Dim baseEsperadaRemunerativa_SAC As Decimal = 0

        Using connSQLServer = New SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            connSQLServer.Open()
            ' Two result sets are read through one reader. The first always has a single row
            ' because ISNULL(SUM(...), 0) turns "no matching concepts" into 0. The second is the
            ' LEGAJOS row; if it is missing, the three DEJOS fields keep their default of 0.
            Dim sql = "
          SELECT ISNULL(SUM(MONTO), 0)
          FROM LIQUIDACIONES_RECIBOS_CONCEPTOS 
          INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO
          WHERE 
              ANIO = @ANIO AND 
              MES = @MES AND 
              LIQUIDACION = @LIQUIDACION AND 
              LEGAJO = @LEGAJO AND 
              (CONCEPTOS.TIPO_DEJOS = @TIPO_REMUNERATIVO OR CONCEPTOS.TIPO_DEJOS = @TIPO_SAC); 

          SELECT DEJOS_REGJUB, DEJOS_CODIGO_FUNCION, DEJOS_NUMERO_LUGAR_PAGO 
          FROM LEGAJOS 
          WHERE LEGAJO = @LEGAJO;"

            Using cmd = New SqlCommand(sql, connSQLServer)
                cmd.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                cmd.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                ' The settlement number comes from the second column of the first selected item in
                ' lv. The same expression is repeated for every query below, so all of them refer
                ' to the same settlement.
                cmd.Parameters.AddWithValue("@LIQUIDACION", Convert.ToInt32(lv.SelectedItems(0).SubItems(1).Text))
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@TIPO_REMUNERATIVO", TiposDejosEnum.R)
                cmd.Parameters.AddWithValue("@TIPO_SAC", TiposDejosEnum.SAC)

                Using reader = cmd.ExecuteReader()
                    If reader.Read() Then
                        baseEsperadaRemunerativa_SAC = reader(0)
                    End If

                    ' NextResult moves to the LEGAJOS result. A NULL in any of these columns
                    ' cannot be assigned to an Integer and throws.
                    If reader.NextResult() AndAlso reader.Read() Then
                        DEJOS_REGJUB = reader("DEJOS_REGJUB")
                        DEJOS_CODIGO_FUNCION = reader("DEJOS_CODIGO_FUNCION")
                        DEJOS_NUMERO_LUGAR_PAGO = reader("DEJOS_NUMERO_LUGAR_PAGO")
                    End If
                End Using
            End Using

            ' renglon counts the rows already in dtTrab. Rejected legajos never add a row, so
            ' accepted lines are numbered 1, 2, 3 without gaps.
            FilaTXT("renglon") = dtTrab.Rows.Count + 1
            FilaTXT("legajo") = legajo
            FilaTXT("nombre") = drowLegajo("nombre").ToString()
            ' Keeps only the first character of sexo; an empty value gives an empty string.
            FilaTXT("sexo") = Mid(drowLegajo("sexo").ToString(), 1, 1)
            FilaTXT("numero_documento") = Convert.ToInt32(drowLegajo("numero_documento"))
            FilaTXT("codigo_categoria") = Convert.ToInt32(drowLegajo("codigo_categoria"))
            FilaTXT("dejos_regjub") = DEJOS_REGJUB
            FilaTXT("dejos_numero_lugar_pago") = DEJOS_NUMERO_LUGAR_PAGO
            FilaTXT("dejos_codigo_funcion") = DEJOS_CODIGO_FUNCION
            FilaTXT("adherentes_os") = Convert.ToInt16(drowLegajo("adherentes_os"))
            FilaTXT("adherentes_sf") = Convert.ToInt16(drowLegajo("adherentes_sf"))
            FilaTXT("remunerativo") = 0
            FilaTXT("sac") = 0
            FilaTXT("noremunerativo") = 0
            FilaTXT("apju") = 0
            FilaTXT("apos") = 0
            FilaTXT("apsf") = 0
            FilaTXT("apadhos") = 0
            FilaTXT("apadhsf") = 0
            FilaTXT("apot") = 0
            FilaTXT("contju") = 0
            FilaTXT("contos") = 0
            ' All 20 slot triples start at 0, so unused slots still hold a value when the row is
            ' written out.
            For i As Integer = 1 To 20
                FilaTXT("COn" & i) = 0
                FilaTXT("CAN" & i) = 0
                FilaTXT("IMP" & i) = 0
            Next i

            ' Looks up the four percentages for the legajo's regime. When LEGAJOS had no row, the
            ' lookup uses regime 0.
            Using comsql = New SqlCommand("SELECT * FROM DEJOS_TAB_PORC WHERE CODIGO = @CODIGO", connSQLServer)
                comsql.Parameters.AddWithValue("@CODIGO", FilaTXT("dejos_regjub"))
                Dim dr2 = comsql.ExecuteReader
                ' Missing rates reject the legajo before the zero-base check, so a legajo lacking
                ' both gets only this error.
                If Not dr2.Read() Then
                    dr2.Close()
                    mensajeError = "No existen porcentajes en DEJOS_TAB_PORC para el régimen jubilatorio " & FilaTXT("dejos_regjub").ToString()
                    Dim nuevafilaerror As DataRow
                    nuevafilaerror = dtErrores.NewRow()
                    nuevafilaerror("legajo") = FilaTXT("legajo")
                    nuevafilaerror("nombre") = FilaTXT("nombre")
                    nuevafilaerror("error") = mensajeError
                    dtErrores.Rows.Add(nuevafilaerror)
                    Return False
                End If
                alicuotaapjub = Convert.ToDecimal(dr2("ju_ap"))
                alicuotaapos = Convert.ToDecimal(dr2("os_ap"))
                alicuotacontjub = Convert.ToDecimal(dr2("ju_cont"))
                alicuotacontos = Convert.ToDecimal(dr2("os_cont"))
                dr2.Close()
            End Using

            ' This check runs only after the rates are read. The message is the only entry logged
            ' for this legajo.
            If baseEsperadaRemunerativa_SAC = 0 Then
                mensajeError = "No acumula base remunerativa ni sac."
                Dim nuevafilaerror As DataRow
                nuevafilaerror = dtErrores.NewRow()
                nuevafilaerror("legajo") = FilaTXT("LEGAJO")
                nuevafilaerror("nombre") = FilaTXT("NOMBRE")
                nuevafilaerror("error") = mensajeError
                dtErrores.Rows.Add(nuevafilaerror)
                Return False
            End If

            ' A second pass over the same concepts, now one row per concept and ordered by CODIGO,
            ' so slots fill in ascending code order.
            sql = "
            SELECT 
            CONCEPTOS.TIPO,
            CONCEPTOS.TIPO_DEJOS,
            LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, 
            LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD, 
            LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO 
            FROM LIQUIDACIONES_RECIBOS_CONCEPTOS 
            INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO
            WHERE 
            ANIO = @ANIO AND 
            MES = @MES AND LIQUIDACION = @LIQUIDACION AND 
            LEGAJO = @LEGAJO ORDER BY CODIGO"

            Using Cmd2 As New SqlCommand(sql, connSQLServer)
                With Cmd2
                    .Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                    .Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                    .Parameters.AddWithValue("@LIQUIDACION", Convert.ToInt32(lv.SelectedItems(0).SubItems(1).Text))
                    .Parameters.AddWithValue("@LEGAJO", legajo)
                End With
                Dim DR2 As SqlDataReader = Cmd2.ExecuteReader()

                Do While DR2.Read()
                    ' TIPO_DEJOS is cast straight to the enum; a NULL here throws.
                    Dim tipoDejos As TiposDejosEnum = CType(DR2("tipo_dejos"), TiposDejosEnum)

                    Select Case tipoDejos
                        Case TiposDejosEnum.R, TiposDejosEnum.SAC
                            ' The guard runs before the slot counter is incremented, so 20
                            ' concepts fit and the 21st is rejected. With numConcepto = 20, the
                            ' next R row is rejected instead of being written to CON21.
                            If numConcepto = 20 Then
                                mensajeError = "La cantidad de conceptos declarados supera 20, cantidad máxima admitida por DEJOS"
                                Dim nuevafilaerror As DataRow
                                nuevafilaerror = dtErrores.NewRow()
                                nuevafilaerror("legajo") = FilaTXT("legajo")
                                nuevafilaerror("nombre") = FilaTXT("nombre")
                                nuevafilaerror("error") = mensajeError
                                dtErrores.Rows.Add(nuevafilaerror)
                                Return False
                            End If

                        Case TiposDejosEnum.ANR
                            ' An ANR concept needs a new slot only when there is no single
                            ' DEJOS_CODIGO_CONCEPTO_NO_REMUNERATIVO to fold it into, or when that
                            ' shared slot is not reserved yet. Once codigoConceptoNoRemunerativo
                            ' is set, further ANR rows add no slot and pass this check even at 20.
                            If (DEJOS_CODIGO_CONCEPTO_NO_REMUNERATIVO = 0 Or codigoConceptoNoRemunerativo = 0) AndAlso numConcepto = 20 Then
                                mensajeError = "La cantidad de conceptos declarados supera 20, cantidad máxima admitida por DEJOS"
                                Dim nuevafilaerror As DataRow
                                nuevafilaerror = dtErrores.NewRow()
                                nuevafilaerror("legajo") = FilaTXT("legajo")
                                nuevafilaerror("nombre") = FilaTXT("nombre")
                                nuevafilaerror("error") = mensajeError
                                dtErrores.Rows.Add(nuevafilaerror)
                                Return False
                            End If
                    End Select

                    ' Codes above 999 are rejected only while
                    ' DEJOS_CODIGO_CONCEPTO_NO_REMUNERATIVO is 0. With a nonzero value, this check
                    ' is skipped for R and SAC concepts as well. For example, code 1200 of type R
                    ' rejects the legajo only in the first case.
                    If (DEJOS_CODIGO_CONCEPTO_NO_REMUNERATIVO = 0) AndAlso ((tipoDejos = TiposDejosEnum.R Or tipoDejos = TiposDejosEnum.SAC Or tipoDejos = TiposDejosEnum.ANR) And (CInt(DR2("CODIGO")) > 999)) Then
                        mensajeError = "El código " & DR2("CODIGO").ToString & " es superior al máximo soportado por DEJOS.EXE 999"
                        Dim nuevafilaerror As DataRow
                        nuevafilaerror = dtErrores.NewRow()
                        nuevafilaerror("legajo") = FilaTXT("legajo")
                        nuevafilaerror("nombre") = FilaTXT("nombre")
                        nuevafilaerror("error") = mensajeError
                        dtErrores.Rows.Add(nuevafilaerror)
                        Return False
                    End If

                    Select Case tipoDejos
                        Case TiposDejosEnum.R
                            numConcepto += 1

                            FilaTXT("CON" & numConcepto) = DR2("codigo")
                            FilaTXT("CAN" & numConcepto) = Convert.ToDecimal(DR2("cantidad"))

                            ' Concepts whose TIPO is DESCUENTO are written as negative amounts and
                            ' subtracted, so remunerativo is the net of all R concepts. For
                            ' example, an R concept of 1000 and an R descuento of 100 give IMP
                            ' values 1000 and -100 and a remunerativo of 900.
                            If CByte(DR2("tipo")) <> TiposConceptoENUM.DESCUENTO Then
                                FilaTXT("IMP" & numConcepto) = CDec(DR2("monto"))
                                remunerativo += CDec(DR2("monto"))
                            Else
                                FilaTXT("IMP" & numConcepto) = -CDec(DR2("monto"))
                                remunerativo -= CDec(DR2("monto"))
                            End If

                        Case TiposDejosEnum.SAC
                            numConcepto += 1

                            FilaTXT("CON" & numConcepto) = DR2("codigo")
                            FilaTXT("CAN" & numConcepto) = CDec(DR2("cantidad"))
                            FilaTXT("IMP" & numConcepto) = CDec(DR2("monto"))
                            sac += CDec(DR2("monto"))

                        ' With no single non-remunerative code configured, each ANR concept gets
                        ' its own slot. Otherwise every ANR amount accumulates in one shared slot
                        ' labelled with DEJOS_CODIGO_CONCEPTO_NO_REMUNERATIVO.
                        Case TiposDejosEnum.ANR
                            If DEJOS_CODIGO_CONCEPTO_NO_REMUNERATIVO = 0 Then
                                numConcepto += 1

                                FilaTXT("CON" & numConcepto) = DR2("codigo")
                                FilaTXT("CAN" & numConcepto) = CDec(DR2("cantidad"))
                                FilaTXT("IMP" & numConcepto) = CDec(DR2("monto"))
                            Else
                                ' The shared slot is reserved at the position where the first ANR
                                ' concept appears in code order. codigoConceptoNoRemunerativo then
                                ' holds that slot number, not a concept code.
                                If codigoConceptoNoRemunerativo = 0 Then
                                    numConcepto += 1
                                    codigoConceptoNoRemunerativo = numConcepto
                                End If

                                FilaTXT("CON" & codigoConceptoNoRemunerativo) = DEJOS_CODIGO_CONCEPTO_NO_REMUNERATIVO
                                FilaTXT("CAN" & codigoConceptoNoRemunerativo) = 0
                                ' For example, ANR amounts of 50 and 30 end up in one slot with
                                ' IMP 80 and CAN 0. noremunerativo receives both amounts either
                                ' way.
                                FilaTXT("IMP" & codigoConceptoNoRemunerativo) = CDec(FilaTXT("IMP" & codigoConceptoNoRemunerativo)) + CDec(DR2("monto"))
                            End If

                            noremunerativo += CDec(DR2("monto"))

                        ' The row and apadhos both sum every amount of this type. The same
                        ' applies to the contribution cases below.
                        Case TiposDejosEnum.APADHOS
                            FilaTXT("apadhos") = CDec(FilaTXT("apadhos")) + CDec(DR2("monto"))
                            apadhos += Convert.ToDecimal(DR2("monto"))

                        Case TiposDejosEnum.APADHSF
                            FilaTXT("apadhsf") = CDec(FilaTXT("apadhsf")) + CDec(DR2("monto"))
                            apadhsf += CDec(DR2("monto"))

                        Case TiposDejosEnum.APJU
                            FilaTXT("apju") = CDec(FilaTXT("apju")) + CDec(DR2("monto"))
                            apju += CDec(DR2("monto"))

                        Case TiposDejosEnum.APOS
                            FilaTXT("apos") = CDec(FilaTXT("apos")) + CDec(DR2("monto"))
                            apos += CDec(DR2("monto"))

                        Case TiposDejosEnum.APSF
                            FilaTXT("apsf") = CDec(FilaTXT("apsf")) + CDec(DR2("monto"))
                            apsf += CDec(DR2("monto"))

                        Case TiposDejosEnum.CONTJU
                            FilaTXT("contju") = CDec(FilaTXT("contju")) + CDec(DR2("monto"))
                            contju += CDec(DR2("monto"))

                        Case TiposDejosEnum.CONTOS
                            FilaTXT("contos") = CDec(FilaTXT("contos")) + CDec(DR2("monto"))
                            contos += CDec(DR2("monto"))

                        Case TiposDejosEnum.APOT
                            FilaTXT("apot") = CDec(FilaTXT("apot")) + CDec(DR2("monto"))
                            apot += CDec(DR2("monto"))

                        ' D concepts get no slot or column in the row.
                        Case TiposDejosEnum.D
                            descuento += CDec(DR2("monto"))

                    End Select


                Loop
                DR2.Close()
            End Using
        End Using

        ' Jubilation figures use remunerativo plus sac, while OS figures use remunerativo alone.
        totaldevengado = remunerativo + sac
        soloremuneratorio = remunerativo

        ' For example, remunerativo 900, sac 450 and alicuotaapjub 11 give totaldevengado 1350 and
        ' 1350 * 11 / 100 = 148.50 passed to Redondeo51 with 2.
        aportejubilatorio = Redondeo51(totaldevengado * alicuotaapjub / 100, 2)
        aporteOS = Redondeo51(soloremuneratorio * alicuotaapos / 100, 2)

        ' These two are passed to Redondeo51 with 8 and only brought to 2 at comparison time. The
        ' aporte values above are passed 2 directly.
        controljubilatorio = Redondeo51(totaldevengado * alicuotacontjub / 100, 8)
        controlOS = Redondeo51(soloremuneratorio * alicuotacontos / 100, 8)

        ' The cross-check runs only when chkControl is ticked. Otherwise the row is accepted with
        ' whatever the concept loop produced, and the settled contribution amounts are never
        ' compared.
        If chkControl.Checked = True Then
            Using connSQLServer = New SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                connSQLServer.Open()

                ' Reads LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO directly rather than TIPO_DEJOS, so
                ' these totals come from a second classification; TIPO 4 and 5 both go into
                ' SUMA_NOREMUNERATIVO. With no matching rows, SUM yields NULL, which the IsDBNull
                ' checks turn into 0.
                Using cmd As New SqlCommand("SELECT SUM(CASE WHEN TIPO = 1 THEN MONTO ELSE 0 END) AS SUMA_REMUNERATIVO, SUM(CASE WHEN TIPO = 2 THEN MONTO ELSE 0 END) AS SUMA_DESCUENTO, SUM(CASE WHEN TIPO = 3 THEN MONTO ELSE 0 END) AS SUMA_SAC, SUM(CASE WHEN TIPO = 4 OR TIPO = 5 THEN MONTO ELSE 0 END) AS SUMA_NOREMUNERATIVO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO", connSQLServer)
                    cmd.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                    cmd.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                    cmd.Parameters.AddWithValue("@LIQUIDACION", Convert.ToInt32(lv.SelectedItems(0).SubItems(1).Text))
                    cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                    Dim DR = cmd.ExecuteReader

                    If DR.Read() Then
                        If Not IsDBNull(DR("suma_remunerativo")) Then
                            suma_remunerativo = DR("suma_remunerativo")
                        Else
                            suma_remunerativo = 0
                        End If

                        If Not IsDBNull(DR("suma_descuento")) Then
                            suma_descuento = DR("suma_descuento")
                        Else
                            suma_descuento = 0
                        End If

                        If Not IsDBNull(DR("suma_sac")) Then
                            suma_sac = DR("suma_sac")
                        Else
                            suma_sac = 0
                        End If

                        If Not IsDBNull(DR("suma_noremunerativo")) Then
                            suma_noremunerativo = DR("suma_noremunerativo")
                        Else
                            suma_noremunerativo = 0
                        End If

                    End If
                    DR.Close()
                End Using
            End Using

            ' For example, suma_remunerativo 1000, suma_descuento 100 and suma_sac 450 give
            ' suma_imp 1350 and totalaportable 900. These match the totaldevengado and
            ' soloremuneratorio of the earlier example.
            suma_imp = Redondeo51(suma_remunerativo - suma_descuento + suma_sac, 2)
            totalaportable = Redondeo51(suma_remunerativo - suma_descuento, 2)

            ' The checks run in a fixed order and stop at the first failure, so each legajo gets
            ' at most one error row. The two base checks come first, so a misclassified concept is
            ' reported before any contribution mismatch.
            If totaldevengado <> suma_imp Then
                mensajeError = "El sueldo bruto imponible para Jubilación no coincide con el esperado. Verifique la clasificación de Tipo Dejos."
                Dim nuevafilaerror As DataRow
                nuevafilaerror = dtErrores.NewRow()
                nuevafilaerror("legajo") = FilaTXT("legajo")
                nuevafilaerror("nombre") = FilaTXT("nombre")
                nuevafilaerror("error") = mensajeError
                dtErrores.Rows.Add(nuevafilaerror)

                Return False
            End If

            If totalaportable <> soloremuneratorio Then
                mensajeError = "El sueldo bruto imponible para Obra Social no coincide con el esperado. Verifique la clasificación de Tipo Dejos"
                Dim nuevafilaerror As DataRow
                nuevafilaerror = dtErrores.NewRow()
                nuevafilaerror("legajo") = FilaTXT("legajo")
                nuevafilaerror("nombre") = FilaTXT("nombre")
                nuevafilaerror("error") = mensajeError
                dtErrores.Rows.Add(nuevafilaerror)

                Return False
            End If

            ' The amount expected from the rates is compared with the sum of APJU concepts
            ' actually settled. For example, an expected 148.50 fails against a settled 148.49.
            If aportejubilatorio <> Redondeo51(apju, 2) Then
                mensajeError = "El aporte jubilatorio esperado no coincide con la liquidación de sueldos"
                Dim nuevafilaerror As DataRow
                nuevafilaerror = dtErrores.NewRow()
                nuevafilaerror("legajo") = FilaTXT("legajo")
                nuevafilaerror("nombre") = FilaTXT("nombre")
                nuevafilaerror("error") = mensajeError
                dtErrores.Rows.Add(nuevafilaerror)
                Return False
            End If

            ' Both sides are brought to 2 decimals before comparing, so differences finer than
            ' that are ignored.
            If Redondeo51(controljubilatorio, 2) <> Redondeo51(contju, 2) Then
                mensajeError = "La contribución jubilatoria esperada no coincide con la liquidación de sueldos"
                Dim nuevafilaerror As DataRow
                nuevafilaerror = dtErrores.NewRow()
                nuevafilaerror("legajo") = FilaTXT("legajo")
                nuevafilaerror("nombre") = FilaTXT("nombre")
                nuevafilaerror("error") = mensajeError
                dtErrores.Rows.Add(nuevafilaerror)
                Return False
            End If

            If aporteOS <> Redondeo51(apos, 2) Then
                mensajeError = "El aporte de obra social esperado no coincide con la liquidación de sueldos"
                Dim nuevafilaerror As DataRow
                nuevafilaerror = dtErrores.NewRow()
                nuevafilaerror("legajo") = FilaTXT("legajo")
                nuevafilaerror("nombre") = FilaTXT("nombre")
                nuevafilaerror("error") = mensajeError
                dtErrores.Rows.Add(nuevafilaerror)

                Return False
            End If

            If Redondeo51(controlOS, 2) <> Redondeo51(contos, 2) Then
                mensajeError = "La contribución sobre obra social esperada no coincide con la liquidación de sueldos"
                Dim nuevafilaerror As DataRow
                nuevafilaerror = dtErrores.NewRow()
                nuevafilaerror("legajo") = FilaTXT("legajo")
                nuevafilaerror("nombre") = FilaTXT("nombre")
                nuevafilaerror("error") = mensajeError
                dtErrores.Rows.Add(nuevafilaerror)

                Return False
            End If
        End If


        ' The totals are written only after every check passes. The contribution columns were
        ' already filled during the loop.
        FilaTXT("remunerativo") = remunerativo
        FilaTXT("sac") = sac
        FilaTXT("noremunerativo") = noremunerativo

        ' Only here does the row join dtTrab, which keeps renglon consistent with the row count.
        dtTrab.Rows.Add(FilaTXT)

        Return True

    End Function
    ''' <summary>
    ''' Formats x with two decimals, removes the decimal separator and right-aligns the digits in a
    ''' field of l characters. For example, 1234.5 with l = 8 becomes "123450" and then "  123450".
    ''' With l = 4 it becomes "3450", because Right keeps only the last l characters. A negative
    ''' value keeps its minus sign, so -12.3 gives "-1230".
    ''' </summary>
    Public Function FormatoSinSeparadorDecimal(ByVal x As Decimal, ByVal l As Integer) As String
        Dim DecimalSeparator As String = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator

        FormatoSinSeparadorDecimal = Format(x, "0.00")
        ' The separator read above matches the one Format inserts, since both follow the current
        ' culture. "0.00" always produces one, so InStr finds it.
        FormatoSinSeparadorDecimal = Strings.Left(FormatoSinSeparadorDecimal, _
                                    InStr(FormatoSinSeparadorDecimal, DecimalSeparator) - 1) & _
                                     Mid(FormatoSinSeparadorDecimal, _
                                    InStr(FormatoSinSeparadorDecimal, DecimalSeparator) + 1)

        FormatoSinSeparadorDecimal = Strings.Right(Space(l) & FormatoSinSeparadorDecimal, l)

    End Function

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Close()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' Only sets the shared cancelado flag; nothing here stops work directly.
        cancelado = True
    End Sub
End Class
