' Shows, for the legajo number in legajo, every settlement receipt whose year/month period falls
' between desde and hasta, with per-category totals, plus the concept lines of whichever receipt
' is selected. The caller must set legajo, desde and hasta before the form loads, because Load
' reads them. Load runs the summary query into dt, binds it to dg through bs and sums the amount
' columns into the total boxes. Each change of dg's current cell then queries
' LIQUIDACIONES_RECIBOS_CONCEPTOS for that row's period and settlement and refills dtRecibo for
' dgRecibo. The same TIPO codes decide the amount columns in both queries.
Imports System.Data.SqlClient
Imports BrimeLin

Public Class frmListadosMovimientosLegajosLiquidacionesLegajo_pantalla

    ''' <summary>
    ''' Read in Load and in the cell handler. desde and hasta are compared as text against a
    ''' "YYYY/MM" period, so they need the same zero-padded form, e.g. "2023/04".
    ''' </summary>
    Public legajo As Long
    Public desde As String
    Public hasta As String

    ''' <summary>
    ''' One row per receipt from the summary query; bs sorts it for dg.
    ''' </summary>
    Dim dt As New DataTable
    Dim bs As New BindingSource

    ''' <summary>
    ''' Concept lines of the currently selected receipt; the schema is built once in Load and the
    ''' rows are replaced on every cell change.
    ''' </summary>
    Dim dtRecibo As New DataTable
    Dim bsRecibo As New BindingSource

    Private Sub frmListadosMovimientosLegajosLiquidacionesLegajo_pantalla_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' ORDEN is a computed sort key. Each line puts its MONTO into only the amount column its
        ' TIPO selects and leaves the others DBNull.
        dtRecibo.Columns.Add("ORDEN", GetType(Long))
        dtRecibo.Columns.Add("CODIGO", GetType(Long))
        dtRecibo.Columns.Add("DESCRIPCION", GetType(String))
        dtRecibo.Columns.Add("CANTIDAD_IMPRESA", GetType(Decimal))
        dtRecibo.Columns.Add("PRECIO_IMPRESO", GetType(Decimal))
        dtRecibo.Columns.Add("REMUNERATIVO", GetType(Decimal))
        dtRecibo.Columns.Add("SAC", GetType(Decimal))
        dtRecibo.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
        dtRecibo.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
        dtRecibo.Columns.Add("RETENCION", GetType(Decimal))
        dtRecibo.Columns.Add("CONTRIBUCION", GetType(Decimal))
        dtRecibo.Columns.Add("PROVISION_SAC", GetType(Decimal))
        dtRecibo.Columns.Add("OTRO", GetType(Decimal))
        dtRecibo.Columns.Add("IMPORTE", GetType(Decimal))
        dtRecibo.Columns.Add("PORCENTAJE", GetType(Decimal))
        dtRecibo.Columns.Add("PRECIO", GetType(Decimal))
        dtRecibo.Columns.Add("CANTIDAD", GetType(Decimal))

        ' With no matching receipts, the loop below rewrites these as "0.00" again.
        txtTotal_neto.Text = Format(0, "0.00")
        txtTotal_compromiso.Text = Format(0, "0.00")
        txtTotal_remunerativo.Text = Format(0, "0.00")
        txtTotal_sac.Text = Format(0, "0.00")
        txtTotal_noremunerativo.Text = Format(0, "0.00")
        txtTotal_asignacionfamiliar.Text = Format(0, "0.00")
        txtTotal_retencion.Text = Format(0, "0.00")
        txtTotal_contribucion.Text = Format(0, "0.00")
        txtTotal_provisionsac.Text = Format(0, "0.00")

        dt.Rows.Clear()
        Using cn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            ' Each receipt joins its LIQUIDACIONES row on year, month and settlement. Each
            ' correlated subquery sums that receipt's MONTO for certain TIPO values: REMUNERATIVO
            ' is TIPO 1 minus TIPO 2 (1000 and 150 give 850), SAC 3, NOREMUNERATIVO 4 or 5, then
            ' 6, 7, 8 and 9. A receipt without concepts gets NULL from SUM. The filter pads the
            ' month to two digits, so text order follows calendar order: month 4 of 2023 gives
            ' "2023/04", between "2023/01" and "2023/12".
            Using da = New SqlClient.SqlDataAdapter("SELECT LTRIM(LIQUIDACIONES_RECIBOS.ANIO) + '/' + RIGHT('00'+LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)),2) AS PERIODO, LIQUIDACIONES.LIQUIDACION, LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION, LIQUIDACIONES_RECIBOS.INGRESO, LIQUIDACIONES_RECIBOS.EGRESO, LIQUIDACIONES_RECIBOS.DESCRIPCION_SITUACION, LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, LIQUIDACIONES_RECIBOS.CODIGO_AREA, LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA, LIQUIDACIONES_RECIBOS.NETO, LIQUIDACIONES_RECIBOS.COMPROMISO, (SELECT SUM(CASE WHEN TIPO = 1 THEN MONTO WHEN TIPO = 2 THEN -MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS REMUNERATIVO, (SELECT SUM(CASE WHEN TIPO = 3 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS SAC, (SELECT SUM(CASE WHEN TIPO = 4 OR TIPO = 5 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS NOREMUNERATIVO, (SELECT SUM(CASE WHEN TIPO = 6 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS ASIGNACIONFAMILIAR, (SELECT SUM(CASE WHEN TIPO = 7 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS RETENCION, (SELECT SUM(CASE WHEN TIPO = 8 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS CONTRIBUCION, (SELECT SUM(CASE WHEN TIPO = 9 THEN MONTO ELSE 0 END) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO) AS PROVISIONSAC FROM LIQUIDACIONES_RECIBOS INNER JOIN LIQUIDACIONES ON LIQUIDACIONES.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION WHERE LEGAJO = " + legajo.ToString() + " AND LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO))+'/'+RIGHT('00'+LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)),2) >= @desde AND LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO))+'/'+RIGHT('00'+LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)),2) <= @hasta ORDER BY LIQUIDACIONES_RECIBOS.ANIO, LIQUIDACIONES_RECIBOS.MES, LIQUIDACIONES_RECIBOS.LIQUIDACION", cn)
                ' Nothing becomes an empty string. Every period sorts above "", so a missing desde
                ' removes the lower bound, while a missing hasta matches no rows.
                da.SelectCommand.Parameters.AddWithValue("@desde", If(desde, ""))
                da.SelectCommand.Parameters.AddWithValue("@hasta", If(hasta, ""))
                ' Fill opens and closes the connection itself, so no explicit Open is needed here.
                da.Fill(dt)
                bs.DataSource = dt
                ' Sorting on the PERIODO text stays chronological because the month is
                ' zero-padded.
                bs.Sort = "PERIODO, LIQUIDACION"

                ' With AutoGenerateColumns off, dg shows only its designer columns. The cell
                ' handler reads dgcPeriodo and dgcLiquidacion, so those must stay bound to PERIODO
                ' and LIQUIDACION.
                dg.AutoGenerateColumns = False
                dg.DataSource = bs

            End Using
        End Using

        Dim neto As Decimal
        Dim compromiso As Decimal
        Dim remunerativo As Decimal
        Dim sac As Decimal
        Dim noremunerativo As Decimal
        Dim asignacionfamiliar As Decimal
        Dim retencion As Decimal
        Dim contribucion As Decimal
        Dim provisionsac As Decimal

        neto = 0
        compromiso = 0
        remunerativo = 0
        sac = 0
        noremunerativo = 0
        asignacionfamiliar = 0
        retencion = 0
        contribucion = 0
        provisionsac = 0

        ' DataRow lookup by name ignores case, so "neto" reaches NETO. DBNull values, such as a
        ' subquery total for a receipt without concepts, are skipped because CDec cannot convert
        ' DBNull.
        For Each r As DataRow In dt.Rows
            If Not (r("neto") Is System.DBNull.Value) Then
                neto = neto + CDec(r("neto"))
            End If
            If Not (r("compromiso") Is System.DBNull.Value) Then
                compromiso = compromiso + CDec(r("compromiso"))
            End If
            If Not (r("remunerativo") Is System.DBNull.Value) Then
                remunerativo = remunerativo + CDec(r("remunerativo"))
            End If
            If Not (r("sac") Is System.DBNull.Value) Then
                sac = sac + CDec(r("sac"))
            End If
            If Not (r("noremunerativo") Is System.DBNull.Value) Then
                noremunerativo = noremunerativo + CDec(r("noremunerativo"))
            End If
            If Not (r("asignacionfamiliar") Is System.DBNull.Value) Then
                asignacionfamiliar = asignacionfamiliar + CDec(r("asignacionfamiliar"))
            End If
            If Not (r("retencion") Is System.DBNull.Value) Then
                retencion = retencion + CDec(r("retencion"))
            End If
            If Not (r("contribucion") Is System.DBNull.Value) Then
                contribucion = contribucion + CDec(r("contribucion"))
            End If
            If Not (r("provisionsac") Is System.DBNull.Value) Then
                provisionsac = provisionsac + CDec(r("provisionsac"))
            End If
        Next

        ' The pattern groups thousands and keeps two decimals: 1234567.5 shows as 1,234,567.50
        ' with the current culture's separators.
        txtTotal_neto.Text = Format(neto, "#,###,##0.00")
        txtTotal_compromiso.Text = Format(compromiso, "#,###,##0.00")
        txtTotal_remunerativo.Text = Format(remunerativo, "#,###,##0.00")
        txtTotal_sac.Text = Format(sac, "#,###,##0.00")
        txtTotal_noremunerativo.Text = Format(noremunerativo, "#,###,##0.00")
        txtTotal_asignacionfamiliar.Text = Format(asignacionfamiliar, "#,###,##0.00")
        txtTotal_retencion.Text = Format(retencion, "#,###,##0.00")
        txtTotal_contribucion.Text = Format(contribucion, "#,###,##0.00")
        txtTotal_provisionsac.Text = Format(provisionsac, "#,###,##0.00")


    End Sub

    ''' <summary>
    ''' Runs on every move of the current cell, even between columns of the same row, and rebuilds
    ''' the detail from scratch each time.
    ''' </summary>
    Private Sub dg_CurrentCellChanged(sender As Object, e As EventArgs) Handles dg.CurrentCellChanged

        ' Cleared first so that, when no row is current, the detail grid ends up empty.
        dtRecibo.Rows.Clear()

        If Not IsNothing(dg.CurrentRow) Then
            Using cn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                ' ExecuteReader needs an open connection, unlike Fill above.
                cn.Open()

                ' The grid's period text is split by GetAnioPeriodo and GetMesPeriodo and passed
                ' through CInt. Together with legajo and the row's LIQUIDACION, it selects the
                ' concepts of exactly that receipt.
                Using cmd = New SqlClient.SqlCommand("SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LEGAJO = " & legajo.ToString() & " AND ANIO = " & CInt(GetAnioPeriodo(dg.CurrentRow.Cells("dgcPeriodo").Value.ToString())) & " AND MES = " & CInt(GetMesPeriodo(dg.CurrentRow.Cells("dgcPeriodo").Value.ToString())) & " AND LIQUIDACION = " & dg.CurrentRow.Cells("dgcLiquidacion").Value.ToString(), cn)
                    Dim rs As SqlDataReader = cmd.ExecuteReader
                    While rs.Read
                        Dim r As DataRow
                        r = dtRecibo.NewRow
                        ' Groups lines by type, then code. For example, tipo 7 with codigo 25
                        ' gives 7000025, which sorts after every tipo 6 line and before every tipo
                        ' 8 line as long as codes stay below 1000000.
                        r("orden") = 1000000 * CByte(rs("tipo")) + CLng(rs("codigo"))
                        r("codigo") = rs("codigo")
                        r("descripcion") = rs("descripcion")
                        ' When both print flags are set, cantidad takes precedence over
                        ' porcentaje. With neither flag set, CANTIDAD_IMPRESA stays DBNull.
                        If rs("print_cantidad") Then
                            r("cantidad_impresa") = rs("cantidad")
                        ElseIf rs("print_porcentaje") Then
                            r("cantidad_impresa") = rs("porcentaje")
                        End If
                        If rs("print_precio") Then
                            r("precio_impreso") = rs("precio")
                        End If

                        ' These cases mirror the summary subqueries. Tipo 2 is stored negated in
                        ' REMUNERATIVO (150 becomes -150), so it subtracts as in the summary.
                        ' Tipos 10 and 11 go to OTRO, which no summary column includes. Any other
                        ' tipo fills no amount column.
                        Select Case CUShort(rs("tipo"))
                            Case 1
                                r("remunerativo") = rs("monto")
                            Case 3
                                r("sac") = rs("monto")
                            Case 2
                                r("remunerativo") = -CDec(rs("monto"))
                            Case 4, 5
                                r("no_remunerativo") = rs("monto")
                            Case 6
                                r("asignacion_familiar") = rs("monto")
                            Case 7
                                r("retencion") = rs("monto")
                            Case 8
                                r("contribucion") = rs("monto")
                            Case 9
                                r("provision_sac") = rs("monto")
                            Case 10, 11
                                r("otro") = rs("monto")

                        End Select
                        ' The raw values are copied for every line, whatever the print flags say.
                        r("importe") = rs("importe")
                        r("porcentaje") = rs("porcentaje")
                        r("precio") = rs("precio")
                        r("cantidad") = rs("cantidad")

                        dtRecibo.Rows.Add(r)
                    End While
                    rs.Close()
                End Using
            End Using
            ' Rebinds to the same table on each change and reapplies the ORDEN sort, so lines
            ' appear grouped by type.
            bsRecibo.DataSource = dtRecibo
            bsRecibo.Sort = "ORDEN"
            dgRecibo.AutoGenerateColumns = False
            dgRecibo.DataSource = bsRecibo
        End If

    End Sub

    ''' <summary>
    ''' Only closes the form; nothing on it is saved.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
