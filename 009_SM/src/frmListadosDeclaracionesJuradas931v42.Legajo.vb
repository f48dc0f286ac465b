Imports System.Data.SqlClient
Imports BrimeLin

Partial Public Class frmListadosDeclaracionesJuradas931v42
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds the employee's F.931 row for the active month to dtPadron, computed from the receipts
    ''' of the month up to the active liquidation the way the digital salary book computes them:
    ''' the remunerations 1 to 9 and 11 add the concepts marked SICOSS_TIPOREMn (deductions
    ''' subtract) up to their cap, the TIPO_SICOSS columns add the concepts of each SICOSS type, and
    ''' the totals by concept type feed the checks of TOTALIZA. trabajo is False when the employee
    ''' did not work in the month (hired after it or out before it): the row then carries no days.
    ''' A row whose data AFIP would reject is marked not VALIDO with the reasons.
    ''' </summary>
    Private Sub PROCESO_LEGAJO_AGREGAR(ByVal legajo As Long, ByVal trabajo As Boolean)

        ' The row stays detached from dtPadron until the end of the method, so an exception
        ' anywhere before that adds nothing for this employee.
        Dim fila As DataSetLISTADOS_DDJJ_SICOSS.REGISTROS931Row = dtPadron.NewREGISTROS931Row
        ' Each failed check adds one line of text. When the row passes every check this stays
        ' empty, and that empty state is what marks the row VALIDO.
        Dim errores As New System.Text.StringBuilder

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()

            Dim dtLegajo As New DataTable
            Using da As New SqlDataAdapter("SELECT * FROM LEGAJOS WHERE LEGAJO = @LEGAJO", cn)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", legajo)
                da.Fill(dtLegajo)
            End Using
            ' A legajo missing from LEGAJOS makes Rows(0) throw, and the method then leaves
            ' without adding a row.
            Dim l As DataRow = dtLegajo.Rows(0)

            fila.LEGAJO = legajo
            ' Dashes are removed so the CUIL check below sees eleven digits. "20-12345678-9"
            ' becomes "20123456789".
            fila.CUIL = l("CUIL").ToString.Replace("-", "")
            fila.NOMBRE = l("NOMBRE").ToString
            fila.LOCALIDAD = l("SICOSS_LOCALIDAD").ToString
            ' Valor turns NULL into 0, so a flag left NULL reads as False and any nonzero value
            ' reads as True.
            fila.OMITIR931 = Valor(l("SICOSS_OMITIR_931")) <> 0
            ' Each SICOSS code is copied only when it is set. CShort throws for a value outside
            ' the Short range.
            If l("SICOSS_CODIGO_SITUACION") IsNot DBNull.Value Then fila.CODIGO_SITUACION = CShort(l("SICOSS_CODIGO_SITUACION"))
            If l("SICOSS_CODIGO_CONDICION") IsNot DBNull.Value Then fila.CODIGO_CONDICION = CShort(l("SICOSS_CODIGO_CONDICION"))
            If l("SICOSS_CODIGO_ACTIVIDAD") IsNot DBNull.Value Then fila.CODIGO_ACTIVIDAD = CShort(l("SICOSS_CODIGO_ACTIVIDAD"))
            If l("SICOSS_CODIGO_SINIESTRADO") IsNot DBNull.Value Then fila.CODIGO_SINIESTRADO = CShort(l("SICOSS_CODIGO_SINIESTRADO"))
            fila.PORCENTAJE_APORTE_ADICIONAL_SS = Valor(l("SICOSS_PORC_APORTE_ADICIONAL_SS"))
            If l("SICOSS_CODIGO_CONTRATACION") IsNot DBNull.Value Then fila.CODIGO_CONTRATACION = CShort(l("SICOSS_CODIGO_CONTRATACION"))
            fila.CODIGO_OBRA_SOCIAL = l("SICOSS_CODIGO_OS").ToString
            ' A NULL number of adherents counts as 0.
            fila.ADHERENTES_OS = CShort(Valor(l("ADHERENTES_OS")))
            fila.CORRESPONDE_REDUCCION = Valor(l("SICOSS_CORRESPONDE_REDUCCION")) <> 0
            fila.TRABAJADOR_CONVENCIONADO = CInt(Valor(l("SICOSS_TRABAJADOR_CONVENCIONADO")))
            fila.PORCENTAJE_TAREA_DIFERENCIAL = Valor(l("SICOSS_PORC_TD"))
            fila.SCVO = Valor(l("SICOSS_SCVO")) <> 0
            ' The employer type is the form-level value, so it is the same for every employee.
            fila.TIPO_EMPLEADOR = TIPO_EMPLEADOR

            ' Spouse and children from the family records.
            Using cm As New SqlCommand("SELECT SUM(CASE WHEN UPPER(PARENTESCO) = 'CONYUGE' OR UPPER(PARENTESCO) = 'CÓNYUGE' THEN 1 ELSE 0 END), SUM(CASE WHEN UPPER(PARENTESCO) = 'HIJO' THEN 1 ELSE 0 END) FROM LEGAJOS_FAMILIARES WHERE LEGAJO = @LEGAJO", cn)
                ' SUM over no family rows gives NULL, not an empty result. Read therefore always
                ' finds a row, and an employee without family records gets no spouse and 0
                ' children through Valor.
                cm.Parameters.AddWithValue("@LEGAJO", legajo)
                Using dr As SqlDataReader = cm.ExecuteReader
                    dr.Read()
                    fila.CONYUGE = Valor(dr(0)) > 0
                    fila.CANTIDAD_HIJOS = CShort(Valor(dr(1)))
                End Using
            End Using

            ' The zone of the employee's locality.
            Using cm As New SqlCommand("SELECT CODIGO_ZONA FROM SICOSS_LOCALIDADES WHERE LOCALIDAD = @LOCALIDAD", cn)
                cm.Parameters.AddWithValue("@LOCALIDAD", fila.LOCALIDAD)
                ' ExecuteScalar returns Nothing when no locality matches. Valor maps that to 0,
                ' which the zone check below then reports as missing.
                fila.CODIGO_ZONA = CShort(Valor(cm.ExecuteScalar()))
            End Using

            ' The situation of revista of the month: the employee's own, from the first day.
            fila.CODIGO_SITUACION_REVISTA1 = Format(fila.CODIGO_SITUACION, "00")
            ' Only the first slot is used. The other two hold two spaces and "00", because
            ' GRABAR_TXT writes these fields unpadded and each must already be two characters
            ' wide.
            fila.DIA_SITUACION_REVISTA1 = "01"
            fila.CODIGO_SITUACION_REVISTA2 = "  "
            fila.DIA_SITUACION_REVISTA2 = "00"
            fila.CODIGO_SITUACION_REVISTA3 = "  "
            fila.DIA_SITUACION_REVISTA3 = "00"
            ' trabajo comes from the hire and leave date check in PROCESO_LEGAJOS.
            If trabajo Then
                fila.DIAS_TRABAJADOS_MES = BrareTor.oCodigo.DiasTrabajadosMes30(legajo, ANIO_ACTIVADO, MES_ACTIVADO)
                fila.HORAS_TRABAJADAS_MES = oLEGAJOS.SELECT_HORAS_TRABAJADAS_CANTIDAD_MENSUAL(legajo, ANIO_ACTIVADO, MES_ACTIVADO)
            Else
                fila.DIAS_TRABAJADOS_MES = 0
                fila.HORAS_TRABAJADAS_MES = 0
            End If

            ' The concepts of the month's receipts up to the active liquidation, with their sign
            ' (deductions subtract) and their SICOSS marks.
            Dim dtConceptos As New DataTable
            ' CONCEPTOS.* supplies the SICOSS_TIPOREMn, SICOSS_TIPOREMT and TIPO_SICOSS columns
            ' read below. LIQUIDACION <= the active one adds up every liquidation of the month so
            ' far.
            Using da As New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO, LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD, CONCEPTOS.* " &
                                           "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                                           "WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION <= @LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO", cn)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", ANIO_ACTIVADO)
                da.SelectCommand.Parameters.AddWithValue("@MES", MES_ACTIVADO)
                da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", LIQUIDACION_ACTIVADO)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", legajo)
                da.Fill(dtConceptos)
            End Using

            ' These arrays are indexed 0 to 11 and 0 to 31. Index 0 of remuneracion is never used,
            ' since the loops run from 1 to 11.
            Dim remuneracion(11) As Decimal
            Dim tipoSicoss(31) As Decimal
            Dim total As Decimal = 0
            Dim remunerativos, descuento, sac, noRemunerativos, redondeo, esperada9 As Decimal
            Dim indemnizaciones, otrosNoImponibles As Decimal
            Dim horasExtras As Decimal = 0
            For Each c As DataRow In dtConceptos.Rows
                Dim tipo As Integer = CInt(c("TIPO"))
                Dim monto As Decimal = Valor(c("MONTO"))
                ' Deductions count as negative. For example, a remuneration of 1000 and a
                ' deduction of 110, both marked SICOSS_TIPOREM1, give remuneracion(1) = 890.
                Dim firmado As Decimal = If(tipo = TipoConcepto.Deduccion, -monto, monto)
                Dim tipoS As Integer = CInt(Valor(c("TIPO_SICOSS")))
                ' These per-type totals use the unsigned amount, unlike the SICOSS sums, which use
                ' firmado.
                Select Case tipo
                    Case TipoConcepto.Remuneracion : remunerativos += monto
                    Case TipoConcepto.Deduccion : descuento += monto
                    Case TipoConcepto.RemuneracionDeducciones : sac += monto
                    Case TipoConcepto.NoRemunerativo : noRemunerativos += monto
                    Case TipoConcepto.Redondeo : redondeo += monto
                End Select
                ' This relies on the concept types from Remuneracion to Redondeo being numbered
                ' consecutively. SICOSS type 22 goes to indemnizaciones, 23 to other non-taxable
                ' items, and every other type goes into the expected remuneration 9, all signed.
                If tipo >= TipoConcepto.Remuneracion AndAlso tipo <= TipoConcepto.Redondeo Then
                    If tipoS = 22 Then
                        indemnizaciones += firmado
                    ElseIf tipoS = 23 Then
                        otrosNoImponibles += firmado
                    Else
                        esperada9 += firmado
                    End If
                End If
                If Valor(c("SICOSS_TIPOREMT")) <> 0 Then total += firmado
                For i As Integer = 1 To 11
                    ' Remuneration 10 is skipped. Columns.Contains avoids an exception when a
                    ' SICOSS_TIPOREMn column does not exist.
                    If i <> 10 AndAlso dtConceptos.Columns.Contains("SICOSS_TIPOREM" & i) AndAlso Valor(c("SICOSS_TIPOREM" & i)) <> 0 Then remuneracion(i) += firmado
                Next
                ' A TIPO_SICOSS outside 0 to 31 is ignored so it cannot index past the array. A
                ' NULL type counts as type 0.
                If tipoS >= 0 AndAlso tipoS <= 31 Then tipoSicoss(tipoS) += firmado
                ' For overtime, the hours come from CANTIDAD rather than from MONTO.
                If tipoS = Melrilia_Tipos_SM.mTipos.TiposSicossENUM.Q_HORAS_EXTRAS_AJUSTAR Then horasExtras += Valor(c("CANTIDAD"))
            Next

            ' Each remuneration is capped at its maximum when one is set.
            For i As Integer = 1 To 11
                ' A maximum of 0 or less means no cap. With a maximum of 500000, a sum of 620000
                ' is written as 500000. The total is never capped.
                If SICOSS_REMUNERACION_MAXIMO(i) > 0 AndAlso remuneracion(i) > SICOSS_REMUNERACION_MAXIMO(i) Then remuneracion(i) = SICOSS_REMUNERACION_MAXIMO(i)
            Next

            fila.REMUNERACION_TOTAL = total
            fila.REMUNERACION1 = remuneracion(1)
            fila.REMUNERACION2 = remuneracion(2)
            fila.REMUNERACION3 = remuneracion(3)
            fila.REMUNERACION4 = remuneracion(4)
            fila.REMUNERACION5 = remuneracion(5)
            fila.REMUNERACION6 = remuneracion(6)
            fila.REMUNERACION7 = remuneracion(7)
            fila.REMUNERACION8 = remuneracion(8)
            fila.REMUNERACION9 = remuneracion(9)
            fila.REMUNERACION11 = remuneracion(11)
            ' Values are written by column name, so every listed type needs a REMUNERACION_TIPOn
            ' column. Types 15 and 16 go to the LRT columns instead.
            For Each t As Integer In {3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 17, 18, 20, 24, 31}
                fila("REMUNERACION_TIPO" & t) = tipoSicoss(t)
            Next
            fila.LRT_FIJO_PAGADO = tipoSicoss(15)
            fila.LRT_VARIABLE_PAGADO = tipoSicoss(16)
            fila.SCVO_PAGADO = tipoSicoss(Melrilia_Tipos_SM.mTipos.TiposSicossENUM.SCVO)
            ' Fractional hours round up, so 3.25 hours become 4. CShort throws above 32767.
            fila.CANTIDAD_HORAS_EXTRAS = CShort(Math.Ceiling(horasExtras))
            fila.REMUNERATIVOS = remunerativos
            fila.DESCUENTO = descuento
            fila("SAC") = sac
            fila.NO_REMUNERATIVOS = noRemunerativos
            fila.REDONDEO = redondeo
            fila.NO_IMPONIBLE_INDEMNIZACIONES = indemnizaciones
            fila.TIPO_SICOSS_OTROS_NO_IMPONIBLES = otrosNoImponibles
            fila.REMUNERACION_ESPERADA_9 = esperada9
        End Using

        ' What AFIP rejects.
        If fila.CUIL.Length <> 11 OrElse Not IsNumeric(fila.CUIL) Then errores.Append("CUIL inválido." & vbNewLine)
        ' A zone of 0 also results when the locality is missing from SICOSS_LOCALIDADES.
        If fila.CODIGO_ZONA = 0 Then errores.Append("No estableció el código de zona." & vbNewLine)
        ' IsNumeric returns False for an empty string, so a NULL obra social code is flagged here.
        ' GRABAR_TXT would otherwise fail on it in Long.Parse.
        If Not IsNumeric(fila.CODIGO_OBRA_SOCIAL) Then errores.Append("Código de obra social inválido." & vbNewLine)
        fila.VALIDO = errores.Length = 0
        fila.DESCRIPCION_ERROR = errores.ToString

        ' Rows that fail the checks are still added, and they carry their reasons in
        ' DESCRIPCION_ERROR.
        dtPadron.AddREGISTROS931Row(fila)
    End Sub

    ''' <summary>A NULL column counts as 0.</summary>
    Private Shared Function Valor(ByVal v As Object) As Decimal
        ' Nothing covers ExecuteScalar finding no row. DBNull covers NULL columns and SUM over no
        ' rows.
        If v Is Nothing OrElse v Is DBNull.Value Then Return 0D
        ' Text that is not numeric makes CDec throw.
        Return CDec(v)
    End Function

End Class
