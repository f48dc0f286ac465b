Imports System.Data.SqlClient
Imports BrimeLin

''' <summary>
''' Queries shared by the screen outputs of the listings (the …_pantalla_* forms of the salary
''' book, the general totals and the listing by concept). Each form builds a filter on
''' LIQUIDACIONES_RECIBOS for its period and, when grouped, for the item picked in its list, and
''' reads its grids through these functions. Every value goes to the server as a parameter.
''' </summary>
Friend Module mListadosPantallas

    ''' <summary>
    ''' One liquidation: year, month and liquidation number.
    ''' </summary>
    Friend Function FiltroLiquidacion(anio As Short, mes As Short, liquidacion As Short) As cFiltroRecibos
        Dim f As New cFiltroRecibos
        f.Agregar("LIQUIDACIONES_RECIBOS.ANIO = @ANIO", "@ANIO", anio)
        f.Agregar("LIQUIDACIONES_RECIBOS.MES = @MES", "@MES", mes)
        f.Agregar("LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION", "@LIQUIDACION", liquidacion)
        Return f
    End Function

    ''' <summary>
    ''' Every liquidation of one month.
    ''' </summary>
    Friend Function FiltroMes(anio As Short, mes As Short) As cFiltroRecibos
        Dim f As New cFiltroRecibos
        f.Agregar("LIQUIDACIONES_RECIBOS.ANIO = @ANIO", "@ANIO", anio)
        f.Agregar("LIQUIDACIONES_RECIBOS.MES = @MES", "@MES", mes)
        Return f
    End Function

    ''' <summary>
    ''' A range of periods typed as "yyyy/mm". The period is built the same way as in the
    ''' selection screens, so the text comparison keeps period order.
    ''' </summary>
    Friend Function FiltroPeriodos(desde As String, hasta As String) As cFiltroRecibos
        Dim f As New cFiltroRecibos
        f.Agregar("LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) >= @DESDE", "@DESDE", desde)
        f.Agregar("LTRIM(STR(LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(LIQUIDACIONES_RECIBOS.MES)), 2) <= @HASTA", "@HASTA", hasta)
        Return f
    End Function

    ''' <summary>
    ''' Totals per concept (code and type) of the receipts the filter selects, one row per concept
    ''' with its amount in the column of its type, the same layout as the Excel export of the
    ''' general totals. Type 2 subtracts from the remunerative column; types above 9 are left out.
    ''' </summary>
    Friend Function TotalesPorConcepto(filtro As cFiltroRecibos) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("ORDEN", GetType(Long))
        dt.Columns.Add("CODIGO", GetType(Integer))
        dt.Columns.Add("DESCRIPCION", GetType(String))
        dt.Columns.Add("CANTIDAD", GetType(Decimal))
        dt.Columns.Add("REMUNERATIVO", GetType(Decimal))
        dt.Columns.Add("SAC", GetType(Decimal))
        dt.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
        dt.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
        dt.Columns.Add("RETENCION", GetType(Decimal))
        dt.Columns.Add("CONTRIBUCION", GetType(Decimal))
        dt.Columns.Add("PROVISION_SAC", GetType(Decimal))

        Dim datos As New DataTable
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using da As New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " &
                                           "SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " &
                                           "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                                           "WHERE " & filtro.Condicion & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " &
                                           "GROUP BY LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO", cn)
                filtro.Aplicar(da.SelectCommand)
                da.Fill(datos)
            End Using
        End Using

        For Each it As DataRow In datos.Rows
            Dim r As DataRow = dt.NewRow
            r("ORDEN") = 10000000L * CLng(it("TIPO")) + CLng(it("CODIGO"))
            r("CODIGO") = it("CODIGO")
            r("DESCRIPCION") = oCONCEPTOS.SELECT_DESCRIPCION(CInt(it("CODIGO")))
            r("CANTIDAD") = If(IsDBNull(it("SUMA_CANTIDAD")), 0D, CDec(it("SUMA_CANTIDAD")))
            Dim monto As Decimal = If(IsDBNull(it("SUMA_MONTO")), 0D, CDec(it("SUMA_MONTO")))
            Select Case CInt(it("TIPO"))
                Case 1 'REMUNERATIVO
                    r("REMUNERATIVO") = monto
                Case 2 'REMUNERATIVO RESTADO
                    r("REMUNERATIVO") = -monto
                Case 3 'SAC
                    r("SAC") = monto
                Case 4, 5 'NO REMUNERATIVO, HORAS EXTRAS
                    r("NO_REMUNERATIVO") = monto
                Case 6 'ASIGNACIONES FAMILIARES
                    r("ASIGNACION_FAMILIAR") = monto
                Case 7 'RETENCION
                    r("RETENCION") = monto
                Case 8 'CONTRIBUCION
                    r("CONTRIBUCION") = monto
                Case 9 'PROVISION SAC
                    r("PROVISION_SAC") = monto
            End Select
            dt.Rows.Add(r)
        Next

        dt.DefaultView.Sort = "ORDEN"
        Return dt
    End Function

    ''' <summary>
    ''' The receipts the filter selects, one row per receipt, with the receipt's amounts summed by
    ''' type and its net pay. With sumarizar each employee gets a single row adding up all his
    ''' receipts; the descriptions are those of his latest receipt.
    ''' </summary>
    Friend Function RecibosPorLegajo(filtro As cFiltroRecibos, sumarizar As Boolean) As DataTable
        Dim suma As String = "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES_RECIBOS.MES AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO"
        Dim datos As New DataTable
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using da As New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS.ANIO, LIQUIDACIONES_RECIBOS.MES, LIQUIDACIONES_RECIBOS.LIQUIDACION, LIQUIDACIONES_RECIBOS.LEGAJO, LIQUIDACIONES_RECIBOS.NOMBRE, LIQUIDACIONES_RECIBOS.CUIL, " &
                                           "LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, LIQUIDACIONES_RECIBOS.DESCRIPCION_SITUACION, LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA, LIQUIDACIONES_RECIBOS.NETO, " &
                                           "(SELECT SUM(CASE WHEN TIPO = 1 THEN MONTO WHEN TIPO = 2 THEN -MONTO ELSE 0 END) " & suma & ") AS REMUNERATIVO, " &
                                           "(SELECT SUM(CASE WHEN TIPO = 3 THEN MONTO ELSE 0 END) " & suma & ") AS SAC, " &
                                           "(SELECT SUM(CASE WHEN TIPO = 4 OR TIPO = 5 THEN MONTO ELSE 0 END) " & suma & ") AS NO_REMUNERATIVO, " &
                                           "(SELECT SUM(CASE WHEN TIPO = 6 THEN MONTO ELSE 0 END) " & suma & ") AS ASIGNACION_FAMILIAR, " &
                                           "(SELECT SUM(CASE WHEN TIPO = 7 THEN MONTO ELSE 0 END) " & suma & ") AS RETENCION " &
                                           "FROM LIQUIDACIONES_RECIBOS WHERE " & filtro.Condicion & " " &
                                           "ORDER BY LIQUIDACIONES_RECIBOS.NOMBRE, LIQUIDACIONES_RECIBOS.LEGAJO, LIQUIDACIONES_RECIBOS.ANIO, LIQUIDACIONES_RECIBOS.MES, LIQUIDACIONES_RECIBOS.LIQUIDACION", cn)
                filtro.Aplicar(da.SelectCommand)
                da.Fill(datos)
            End Using
        End Using

        Dim dt As New DataTable
        dt.Columns.Add("ANIO", GetType(Short))
        dt.Columns.Add("MES", GetType(Short))
        dt.Columns.Add("PERIODO", GetType(String))
        dt.Columns.Add("LIQUIDACION", GetType(Short))
        dt.Columns.Add("LEGAJO", GetType(Long))
        dt.Columns.Add("NOMBRE", GetType(String))
        dt.Columns.Add("CUIL", GetType(String))
        dt.Columns.Add("DESCRIPCION_CATEGORIA", GetType(String))
        dt.Columns.Add("DESCRIPCION_SITUACION", GetType(String))
        dt.Columns.Add("DESCRIPCION_AREA", GetType(String))
        Dim importes() As String = {"REMUNERATIVO", "SAC", "NO_REMUNERATIVO", "ASIGNACION_FAMILIAR", "RETENCION", "NETO"}
        For Each c As String In importes
            dt.Columns.Add(c, GetType(Decimal))
        Next

        Dim anterior As DataRow = Nothing
        For Each it As DataRow In datos.Rows
            Dim r As DataRow
            If sumarizar AndAlso anterior IsNot Nothing AndAlso CLng(anterior("LEGAJO")) = CLng(it("LEGAJO")) Then
                r = anterior
            Else
                r = dt.NewRow
                For Each c As String In importes
                    r(c) = 0D
                Next
                r("LEGAJO") = it("LEGAJO")
                dt.Rows.Add(r)
                anterior = r
            End If
            ' A summarised row keeps no single period or liquidation of its own.
            If Not sumarizar Then
                r("ANIO") = it("ANIO")
                r("MES") = it("MES")
                r("PERIODO") = FormatPeriodo(CShort(it("ANIO")), CShort(it("MES")))
                r("LIQUIDACION") = it("LIQUIDACION")
            End If
            r("NOMBRE") = it("NOMBRE")
            r("CUIL") = it("CUIL")
            r("DESCRIPCION_CATEGORIA") = it("DESCRIPCION_CATEGORIA")
            r("DESCRIPCION_SITUACION") = it("DESCRIPCION_SITUACION")
            r("DESCRIPCION_AREA") = it("DESCRIPCION_AREA")
            For Each c As String In importes
                If Not IsDBNull(it(c)) Then r(c) = CDec(r(c)) + CDec(it(c))
            Next
        Next

        Return dt
    End Function

    ''' <summary>
    ''' The receipt lines of one concept within the receipts the filter selects, ordered by name,
    ''' as the listing by concept prints them.
    ''' </summary>
    Friend Function RecibosConConcepto(filtro As cFiltroRecibos, codigo As Integer) As DataTable
        Dim dt As New DataTable
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using da As New SqlDataAdapter("SELECT LIQUIDACIONES_RECIBOS.LIQUIDACION, LIQUIDACIONES_RECIBOS.LEGAJO, LIQUIDACIONES_RECIBOS.NOMBRE, LIQUIDACIONES_RECIBOS.CUIL, " &
                                           "LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, LIQUIDACIONES_RECIBOS.DESCRIPCION_SITUACION, " &
                                           "LIQUIDACIONES_RECIBOS.CODIGO_AREA, LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA, LIQUIDACIONES_RECIBOS.CODIGO_PARTICION, " &
                                           "LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE, LIQUIDACIONES_RECIBOS_CONCEPTOS.PORCENTAJE, LIQUIDACIONES_RECIBOS_CONCEPTOS.PRECIO, LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD, LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO " &
                                           "FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RECIBOS.ANIO = LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND LIQUIDACIONES_RECIBOS.MES = LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND LIQUIDACIONES_RECIBOS.LIQUIDACION = LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS.LEGAJO = LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                                           "WHERE " & filtro.Condicion & " AND LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO " &
                                           "ORDER BY LIQUIDACIONES_RECIBOS.NOMBRE, LIQUIDACIONES_RECIBOS.LIQUIDACION", cn)
                filtro.Aplicar(da.SelectCommand)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", codigo)
                da.Fill(dt)
            End Using
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' Sum of one column, DBNull counting as zero; no table at all sums to zero.
    ''' </summary>
    Friend Function Sumar(dt As DataTable, columna As String) As Decimal
        Dim total As Decimal = 0
        If dt Is Nothing Then Return total
        For Each r As DataRow In dt.Rows
            If Not IsDBNull(r(columna)) Then total += CDec(r(columna))
        Next
        Return total
    End Function

    ''' <summary>
    ''' Writes the totals of a per-concept table (TotalesPorConcepto) into the labels of a screen
    ''' output. The net is what the employees receive: remunerative, SAC, non-remunerative and
    ''' family allowances less the withholdings.
    ''' </summary>
    Friend Sub MostrarTotalesConceptos(dt As DataTable, remunerativo As Label, sac As Label, noremunerativo As Label, asignacionfamiliar As Label, retencion As Label, contribucion As Label, provisionsac As Label, neto As Label)
        Dim totRemunerativo As Decimal = Sumar(dt, "REMUNERATIVO")
        Dim totSac As Decimal = Sumar(dt, "SAC")
        Dim totNoremunerativo As Decimal = Sumar(dt, "NO_REMUNERATIVO")
        Dim totAsignacionfamiliar As Decimal = Sumar(dt, "ASIGNACION_FAMILIAR")
        Dim totRetencion As Decimal = Sumar(dt, "RETENCION")
        remunerativo.Text = Format(totRemunerativo, "#,###,##0.00")
        sac.Text = Format(totSac, "#,###,##0.00")
        noremunerativo.Text = Format(totNoremunerativo, "#,###,##0.00")
        asignacionfamiliar.Text = Format(totAsignacionfamiliar, "#,###,##0.00")
        retencion.Text = Format(totRetencion, "#,###,##0.00")
        contribucion.Text = Format(Sumar(dt, "CONTRIBUCION"), "#,###,##0.00")
        provisionsac.Text = Format(Sumar(dt, "PROVISION_SAC"), "#,###,##0.00")
        neto.Text = Format(totRemunerativo + totSac + totNoremunerativo + totAsignacionfamiliar - totRetencion, "#,###,##0.00")
    End Sub

End Module

''' <summary>
''' A WHERE condition over LIQUIDACIONES_RECIBOS with its parameters. Conditions are joined with
''' AND; Copia lets a screen add the picked group or employee without touching the base filter.
''' </summary>
Friend Class cFiltroRecibos

    Private _condicion As String = ""
    Private ReadOnly _parametros As New List(Of KeyValuePair(Of String, Object))

    Friend ReadOnly Property Condicion As String
        Get
            ' An empty filter selects every receipt.
            Return If(_condicion = "", "1 = 1", _condicion)
        End Get
    End Property

    Friend Sub Agregar(condicion As String, parametro As String, valor As Object)
        _condicion = If(_condicion = "", condicion, _condicion & " AND " & condicion)
        _parametros.Add(New KeyValuePair(Of String, Object)(parametro, valor))
    End Sub

    ''' <summary>
    ''' Adds "campo = value" for a numeric code taken from a list item, e.g. the area code of
    ''' the picked row. The text of the item is parsed, so "000042" matches sheet 42.
    ''' </summary>
    Friend Sub AgregarCodigo(campo As String, texto As String)
        Agregar("LIQUIDACIONES_RECIBOS." & campo & " = @" & campo, "@" & campo, Long.Parse(texto))
    End Sub

    Friend Function Copia() As cFiltroRecibos
        Dim f As New cFiltroRecibos
        f._condicion = _condicion
        f._parametros.AddRange(_parametros)
        Return f
    End Function

    Friend Sub Aplicar(cmd As SqlCommand)
        For Each p As KeyValuePair(Of String, Object) In _parametros
            cmd.Parameters.AddWithValue(p.Key, p.Value)
        Next
    End Sub

End Class
