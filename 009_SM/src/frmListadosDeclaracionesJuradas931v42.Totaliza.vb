' Builds the pre-export totals summary for the 931 declaration listing on this form. It first
' queries SQL Server for concept codes used in the active year and month that lack the
' remuneration 9 flag, and lists one warning per concept type. It then sums the exported, rejected
' and provider tables into the total text boxes and the lv list view. It ends by comparing
' expected remuneration 9 with the exported sum. The data tables and the form-level totals must
' already exist on the form, and the tables must be filled before TOTALIZA runs.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Imports LansaLin.Module2
Imports BrimeLin.Module1
Imports GarvoTia.Module4
Imports BrareTor.Module3
Imports Melrilia_Tipos_SM.Module1
Imports Sylania_Mensajes_Pantalla
Imports System.Data.SqlClient
Partial Public Class frmListadosDeclaracionesJuradas931v42
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows expected remuneration 9 minus the exported REMUNERACION9 sum; TOTALIZA parses this
    ''' text back to decide whether to show the failure warning.
    ''' </summary>
    Friend WithEvents txtTotal_error_por_diferencia_remuneracion9 As TextBox
    ''' <summary>
    ''' Holds remunerativos minus descuentos plus SAC, no remunerativos and redondeo, as computed in
    ''' TOTALIZA.
    ''' </summary>
    Friend WithEvents txtTotal_bruto_devengado As TextBox
    Friend WithEvents txtTotal_redondeo As TextBox
    Friend WithEvents txtTotal_remunerativos As TextBox
    Friend WithEvents txtTotal_descuentos As TextBox
    Friend WithEvents txtTotal_sac As TextBox
    Friend WithEvents txtTotal_no_remunerativos As TextBox



    ''' <summary>
    ''' Runs the concept checks, then recomputes every total from scratch from dtExportado,
    ''' dtErrores and dtPrestadores. It expects ANIO_ACTIVADO and MES_ACTIVADO to identify the
    ''' period the tables were built for.
    ''' </summary>
    Private Sub TOTALIZA()

        ' Starts hidden so the warnings tab appears only when the check below finds list items.
        TabPageAdvertencias.Visible = False

        'buscar posibles errores/inconcistenicas/advertencias antes de crear el 931

        Using cn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            ' One open connection serves all five count queries and is closed when the Using block
            ' ends.
            cn.Open()

            ' Counts distinct concept codes on this period's payslip lines whose concept TIPO is 1
            ' and whose SICOSS_TIPOREM9 flag is 0, leaving out TIPO_SICOSS 22 and 23. The four
            ' later queries are identical except that TIPO is 2 to 5.
            Dim consulta13 As String = "SELECT COUNT(DISTINCT CONCEPTOS.CODIGO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE ANIO = " & ANIO_ACTIVADO & " AND MES = " & MES_ACTIVADO & " AND CONCEPTOS.TIPO = " & 1 & " AND CONCEPTOS.SICOSS_TIPOREM9 = 0 AND CONCEPTOS.TIPO_SICOSS <> " & 22 & " AND CONCEPTOS.TIPO_SICOSS <> " & 23

            Dim cantidad13 As Integer
            Using cm As SqlCommand = New SqlCommand(consulta13, cn)
                ' COUNT always returns a row, so the scalar is 0 rather than null when no concept
                ' matches; the Object result is converted implicitly to Integer.
                cantidad13 = cm.ExecuteScalar
            End Using


            If cantidad13 > 0 Then
                lboxAdvertencias.Items.Add("Se encontraron " & cantidad13 & " conceptos remunerativos no marcados como remuneración 9.")
            End If

            Dim consulta14 As String = "SELECT COUNT(DISTINCT CONCEPTOS.CODIGO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE ANIO = " & ANIO_ACTIVADO & " AND MES = " & MES_ACTIVADO & " AND CONCEPTOS.TIPO = " & 2 & " AND CONCEPTOS.SICOSS_TIPOREM9 = 0 AND CONCEPTOS.TIPO_SICOSS <> " & 22 & " AND CONCEPTOS.TIPO_SICOSS <> " & 23

            Dim cantidad14 As Integer
            Using cm As SqlCommand = New SqlCommand(consulta14, cn)
                cantidad14 = cm.ExecuteScalar
            End Using


            If cantidad14 > 0 Then
                ' TIPO 2 is reported as discount concepts, 3 as SAC, 4 as non-remunerative and 5
                ' as rounding.
                lboxAdvertencias.Items.Add("Se encontraron " & cantidad14 & " conceptos de Descuento no marcados como remuneración 9.")
            End If

            Dim consulta15 As String = "SELECT COUNT(DISTINCT CONCEPTOS.CODIGO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE ANIO = " & ANIO_ACTIVADO & " AND MES = " & MES_ACTIVADO & " AND CONCEPTOS.TIPO = " & 3 & " AND CONCEPTOS.SICOSS_TIPOREM9 = 0 AND CONCEPTOS.TIPO_SICOSS <> " & 22 & " AND CONCEPTOS.TIPO_SICOSS <> " & 23

            Dim cantidad15 As Integer
            Using cm As SqlCommand = New SqlCommand(consulta15, cn)
                cantidad15 = cm.ExecuteScalar
            End Using


            If cantidad15 > 0 Then
                lboxAdvertencias.Items.Add("Se encontraron " & cantidad15 & " conceptos de SAC no marcados como remuneración 9.")
            End If

            Dim consulta16 As String = "SELECT COUNT(DISTINCT CONCEPTOS.CODIGO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE ANIO = " & ANIO_ACTIVADO & " AND MES = " & MES_ACTIVADO & " AND CONCEPTOS.TIPO = " & 4 & " AND CONCEPTOS.SICOSS_TIPOREM9 = 0 AND CONCEPTOS.TIPO_SICOSS <> " & 22 & " AND CONCEPTOS.TIPO_SICOSS <> " & 23

            Dim cantidad16 As Integer
            Using cm As SqlCommand = New SqlCommand(consulta16, cn)
                cantidad16 = cm.ExecuteScalar
            End Using


            If cantidad16 > 0 Then
                lboxAdvertencias.Items.Add("Se encontraron " & cantidad16 & " conceptos no remunerativos no marcados como remuneración 9.")
            End If

            Dim consulta17 As String = "SELECT COUNT(DISTINCT CONCEPTOS.CODIGO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE ANIO = " & ANIO_ACTIVADO & " AND MES = " & MES_ACTIVADO & " AND CONCEPTOS.TIPO = " & 5 & " AND CONCEPTOS.SICOSS_TIPOREM9 = 0 AND CONCEPTOS.TIPO_SICOSS <> " & 22 & " AND CONCEPTOS.TIPO_SICOSS <> " & 23

            Dim cantidad17 As Integer
            Using cm As SqlCommand = New SqlCommand(consulta17, cn)
                cantidad17 = cm.ExecuteScalar
            End Using

            If cantidad17 > 0 Then
                lboxAdvertencias.Items.Add("Se encontraron " & cantidad17 & " conceptos de redondeo no marcados como remuneración 9.")
            End If

        End Using



        'si encontro errores mostrar los tabs de advertencias

        If lboxAdvertencias.Items.Count > 0 Then


            ' Visibility follows the list's whole item count, including any items already in it,
            ' not only those added by the queries above.
            TabPageAdvertencias.Visible = True

        Else


            TabPageAdvertencias.Visible = False

        End If


        ' Local accumulators for figures that appear only in lv, not in the text boxes.
        Dim total_omitir_931 As Decimal = 0
        Dim remuneracion_total As Decimal = 0
        Dim rem1 As Decimal = 0
        Dim rem2 As Decimal = 0
        Dim rem3 As Decimal = 0
        Dim rem4 As Decimal = 0
        Dim rem5 As Decimal = 0
        Dim rem6 As Decimal = 0
        Dim rem7 As Decimal = 0
        Dim rem8 As Decimal = 0
        Dim rem9 As Decimal = 0

        Dim lrt_fijo As Decimal = 0
        Dim lrt_var As Decimal = 0
        Dim scvo As Decimal = 0


        ' Form-level totals are reset here so that calling TOTALIZA again does not add onto the
        ' previous run's sums.
        total_remunerativos = 0
        total_descuento = 0
        total_sac = 0
        total_no_remunerativos = 0
        total_redondeo = 0
        total_no_imponible_indemnizaciones = 0
        total_tipo_sicoss_otros_no_imponibles = 0
        total_remuneracion_esperada9 = 0
        total_remuneracion9_en_datatable_errores = 0


        ' Cleared so a repeated run replaces the summary rows instead of appending a second set.
        lv.Items.Clear()

        For Each row As DataSetLISTADOS_DDJJ_SICOSS.REGISTROS931Row In dtExportado.Rows

            ' REMUNERACION_TOTAL is summed on its own as a control figure, shown next to the nine
            ' separate remuneration sums in lv.
            remuneracion_total += row.REMUNERACION_TOTAL 'PARA CONTROL


            rem1 += row.REMUNERACION1
            rem2 += row.REMUNERACION2
            rem3 += row.REMUNERACION3
            rem4 += row.REMUNERACION4
            rem5 += row.REMUNERACION5
            rem6 += row.REMUNERACION6
            rem7 += row.REMUNERACION7
            rem8 += row.REMUNERACION8
            rem9 += row.REMUNERACION9

            ' The LRT fixed and variable contributions and SCVO are summed here and shown in lv
            ' only.
            lrt_fijo += row.LRT_FIJO_PAGADO
            lrt_var += row.LRT_VARIABLE_PAGADO
            scvo += row.SCVO_PAGADO

            total_remunerativos += row.REMUNERATIVOS
            total_descuento += row.DESCUENTO
            total_sac += row.SAC
            total_no_remunerativos += row.NO_REMUNERATIVOS
            total_redondeo += row.REDONDEO
            total_no_imponible_indemnizaciones += row.NO_IMPONIBLE_INDEMNIZACIONES
            total_tipo_sicoss_otros_no_imponibles += row.TIPO_SICOSS_OTROS_NO_IMPONIBLES
            total_remuneracion_esperada9 += row.REMUNERACION_ESPERADA_9
        Next

        txtTotal_remunerativos.Text = Format(total_remunerativos, CONST_FORMATO_DOS_DECIMALES)
        txtTotal_descuentos.Text = Format(total_descuento, CONST_FORMATO_DOS_DECIMALES)
        txtTotal_sac.Text = Format(total_sac, CONST_FORMATO_DOS_DECIMALES)
        txtTotal_no_remunerativos.Text = Format(total_no_remunerativos, CONST_FORMATO_DOS_DECIMALES)
        txtTotal_redondeo.Text = Format(total_redondeo, CONST_FORMATO_DOS_DECIMALES)

        ' For example, remunerativos 1000, descuentos 200, SAC 100, no remunerativos 50 and
        ' redondeo 0.50 give 1000 − 200 + 100 + 50 + 0.50 = 950.50.
        txtTotal_bruto_devengado.Text = Format(
            total_remunerativos - total_descuento + total_sac + total_no_remunerativos + total_redondeo,
            CONST_FORMATO_DOS_DECIMALES)

        txtTotal_no_imponible_indemnizaciones.Text = Format(total_no_imponible_indemnizaciones, CONST_FORMATO_DOS_DECIMALES)
        txtTotal_no_imponible_otros.Text = Format(total_tipo_sicoss_otros_no_imponibles, CONST_FORMATO_DOS_DECIMALES)
        txtTotal_omitir_931.Text = Format(total_omitir_931, CONST_FORMATO_DOS_DECIMALES)

        ' The non-taxable gross adds the indemnization total, the other non-taxable SICOSS total
        ' and the omit-931 total.
        txtTotal_bruto_no_imponibles.Text = Format(total_no_imponible_indemnizaciones + total_tipo_sicoss_otros_no_imponibles + total_omitir_931, CONST_FORMATO_DOS_DECIMALES)
        txtTotal_remuneracion_esperada9.Text = Format(total_remuneracion_esperada9, CONST_FORMATO_DOS_DECIMALES)

        ' The expected value is parsed back from its displayed text, so any rounding applied by
        ' the format is carried into the difference. For example, expected 1500.00 minus rem9
        ' 1499.75 shows 0.25.
        txtTotal_error_por_diferencia_remuneracion9.Text = Format(Decimal.Parse(txtTotal_remuneracion_esperada9.Text) - rem9, CONST_FORMATO_DOS_DECIMALES)

        'el error total son los legajos que aparecen en el datatable de error

        total_remuneracion9_en_datatable_errores = 0

        ' Rows rejected during export sit in dtErrores; their REMUNERACION9 sum is shown as the
        ' error caused by invalid legajos.
        For Each row As DataSetLISTADOS_DDJJ_SICOSS.REGISTROS931Row In dtErrores.Rows

            total_remuneracion9_en_datatable_errores += row.REMUNERACION9
        Next

        txtError_por_legajos_invalidos.Text = Format(total_remuneracion9_en_datatable_errores, CONST_FORMATO_DOS_DECIMALES)


        Dim total_prestador As Decimal = 0
        ' CDec throws if an IMPORTE cell holds DBNull, so every provider row needs an amount.
        For i As Integer = 0 To dtPrestadores.Rows.Count - 1
            Dim row As DataRow = dtPrestadores.Rows(i)
            total_prestador += CDec(row.Item("IMPORTE"))
        Next

        ' Each lv row leaves its first column blank and puts the label in the first subitem and
        ' the value in the second.
        Dim item As ListViewItem = Nothing

        ' The employee and provider rows show row counts rather than amounts.
        item = lv.Items.Add("")
        item.SubItems.Add("EMPLEADOS")
        item.SubItems.Add(dtExportado.Rows.Count.ToString)

        item = lv.Items.Add("")
        item.SubItems.Add("PRESTADORES")
        item.SubItems.Add(dtPrestadores.Rows.Count.ToString)


        ' The "#,###,##0.00" pattern always keeps two decimals and groups thousands with the
        ' current culture's separators, so 1234567.5 displays as 1,234,567.50 in a culture that
        ' uses commas and dots.
        item = lv.Items.Add("")
        item.SubItems.Add("REMUNERACION 1")
        item.SubItems.Add(Format(rem1, "#,###,##0.00"))

        item = lv.Items.Add("")
        item.SubItems.Add("REMUNERACION 2")
        item.SubItems.Add(Format(rem2, "#,###,##0.00"))

        item = lv.Items.Add("")
        item.SubItems.Add("REMUNERACION 3")
        item.SubItems.Add(Format(rem3, "#,###,##0.00"))

        item = lv.Items.Add("")
        item.SubItems.Add("REMUNERACION 4")
        item.SubItems.Add(Format(rem4, "#,###,##0.00"))

        item = lv.Items.Add("")
        item.SubItems.Add("REMUNERACION 5")
        item.SubItems.Add(Format(rem5, "#,###,##0.00"))

        item = lv.Items.Add("")
        item.SubItems.Add("REMUNERACION 6")
        item.SubItems.Add(Format(rem6, "#,###,##0.00"))

        item = lv.Items.Add("")
        item.SubItems.Add("REMUNERACION 7")
        item.SubItems.Add(Format(rem7, "#,###,##0.00"))

        item = lv.Items.Add("")
        item.SubItems.Add("REMUNERACION 8")
        item.SubItems.Add(Format(rem8, "#,###,##0.00"))

        item = lv.Items.Add("")
        item.SubItems.Add("REMUNERACION 9")
        item.SubItems.Add(Format(rem9, "#,###,##0.00"))

        item = lv.Items.Add("")
        item.SubItems.Add("REMUNERACION TOTAL")
        item.SubItems.Add(Format(remuneracion_total, "#,###,##0.00"))

        item = lv.Items.Add("")
        item.SubItems.Add("TOTAL PRESTADORES")
        item.SubItems.Add(Format(total_prestador, "#,###,##0.00"))


        item = lv.Items.Add("")
        item.SubItems.Add("CONTRIBUCION LIQUIDADA LRT - FIJO")
        item.SubItems.Add(Format(lrt_fijo, "#,###,##0.00"))


        item = lv.Items.Add("")
        item.SubItems.Add("CONTRIBUCION LIQUIDADA LRT - VARIABLE")
        item.SubItems.Add(Format(lrt_var, "#,###,##0.00"))


        item = lv.Items.Add("")
        item.SubItems.Add("CONTRIBUCION LIQUIDADA LRT")
        ' The combined LRT row is just fixed plus variable, e.g. 120.00 + 30.50 = 150.50.
        item.SubItems.Add(Format(lrt_fijo + lrt_var, "#,###,##0.00"))


        item = lv.Items.Add("")
        item.SubItems.Add("SCVO LIQUIDADO")
        item.SubItems.Add(Format(scvo, "#,###,##0.00"))


        ' Shows how many rows were rejected, next to the amount already shown in
        ' txtError_por_legajos_invalidos.
        item = lv.Items.Add("")
        item.SubItems.Add("ERRORES DE EXPORTACION")
        item.SubItems.Add(dtErrores.Rows.Count.ToString)

        ' Any nonzero difference, however small, triggers the warning. The totals and list stay
        ' filled either way, because the message is shown only after all of them are written.
        If Decimal.Parse(txtTotal_error_por_diferencia_remuneracion9.Text) <> 0 Then

            MessageBox.Show("El proceso no resultó exitoso." & vbCrLf & vbCrLf & "Verifique los datos, corrija y vuelva a procesar.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End If


    End Sub


End Class
