Imports System.Data.SqlClient
Imports BrimeLin.Module1
Public Module M_PERIODO
    ''' <summary>
    ''' ANIO and MES are overwritten with the values read back from the matching LIQUIDACIONES row,
    ''' and are set nowhere else in this module.
    ''' </summary>
    Public ANIO As Short
    Public MES As Short
    Public LIQ As Short
    ''' <summary>
    ''' TILI holds the row's tipo as text and is the key used to pick the item codes for the run.
    ''' </summary>
    Public TILI As String
    Public GRLI As String
    ''' <summary>
    ''' LIQD and LIQH are the run's desde and hasta dates; PERIODO_DESDE and PERIODO_HASTA below
    ''' receive the same two values.
    ''' </summary>
    Public LIQD As Date
    Public LIQH As Date
    Public PERI As String
    Public PERIODO_DESDE As Date
    Public PERIODO_HASTA As Date
    ''' <summary>
    ''' Loads the chosen pay run, replaces the working tables in M_LEGAJOS, then loads parameters
    ''' and the item codes for the run's type.
    ''' </summary>
    Public Sub LoadPeriodo(pAnio As Short, pMes As Short, pLiquidacion As Short, legajo As Int64)
        '-------------------------------------------------------------------------------
        Dim WLegajos As String = If(legajo <> Int64.MinValue, " AND LEGAJO = " & legajo, "")
        ' Int64.MinValue means no single employee record; any other value builds a filter text,
        ' e.g. legajo 15 gives " AND LEGAJO = 15" for appending to an existing WHERE and " WHERE
        ' LEGAJO = 15" for starting one.
        Dim WLegajos1 As String = If(legajo <> Int64.MinValue, " WHERE LEGAJO = " & legajo, "")
        '-------------------------------------------------------------------------------
        Using _Conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            ' One connection serves only the LIQUIDACIONES lookup; the adapters below take the
            ' connection string and open their own.
            _Conexion.Open()
            Using _Comando As New SqlCommand("SELECT * FROM LIQUIDACIONES WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", _Conexion)
                ' The Short arguments are widened to Integer before being bound, so each parameter
                ' is sent as an int.
                _Comando.Parameters.AddWithValue("@ANIO", CInt(pAnio))
                _Comando.Parameters.AddWithValue("@MES", CInt(pMes))
                _Comando.Parameters.AddWithValue("@LIQUIDACION", CInt(pLiquidacion))
                ' The reader has no Using of its own; it is closed explicitly below while the
                ' connection is still open.
                Dim _Reader As SqlDataReader = _Comando.ExecuteReader
                ' A LIQUIDACIONES row must exist for the given year, month and run; otherwise the
                ' field reads below raise an exception.
                _Reader.Read()
                '-------------------------------------------------------------------------------
                ANIO = _Reader("anio")
                ' Assigning the Object field straight to a Short relies on implicit conversion, so
                ' a NULL or out-of-range value throws here.
                MES = _Reader("mes")
                ' Parsed from text so any numeric column type converts; a value outside the Short
                ' range throws.
                LIQ = Short.Parse(_Reader("liquidacion").ToString)
                TILI = _Reader("tipo").ToString
                GRLI = _Reader("grupo").ToString
                ' A NULL desde or hasta cannot convert to Date and throws.
                LIQD = _Reader("desde")
                LIQH = _Reader("hasta")
                ' Year and month zero-padded, e.g. ANIO 2019 and MES 7 give "2019/07".
                PERI = Format(ANIO, "0000") & "/" & Format(MES, "00")
                ' Same columns as LIQD and LIQH; the reader's column lookup falls back to a
                ' case-insensitive match.
                PERIODO_DESDE = _Reader("DESDE")
                PERIODO_HASTA = _Reader("HASTA")
                '-------------------------------------------------------------------------------
                _Reader.Close()
            End Using
        End Using
        '-------------------------------------------------------------------------------
        M_LEGAJOS.dtLiquidacion_legajos_conceptos_activo = New DataTable
        M_LEGAJOS.dtLiquidacion_legajos_conceptos_incluir = New DataTable
        M_LEGAJOS.dtLiquidacion_legajos_conceptos_importe = New DataTable
        M_LEGAJOS.dtLiquidacion_legajos_conceptos_porcentaje = New DataTable
        M_LEGAJOS.dtLiquidacion_legajos_conceptos_precio = New DataTable
        M_LEGAJOS.dtLiquidacion_legajos_conceptos_cantidad = New DataTable
        M_LEGAJOS.dtLiquidacion_legajos_conceptos_monto = New DataTable
        M_LEGAJOS.dtLiquidacion_legajos_conceptos_valido = New DataTable
        M_LEGAJOS.dtLiquidacion_conceptos_activo = New DataTable
        M_LEGAJOS.dtLiquidacion_conceptos_incluir = New DataTable
        M_LEGAJOS.dtLiquidacion_conceptos_importe = New DataTable
        M_LEGAJOS.dtLiquidacion_conceptos_porcentaje = New DataTable
        M_LEGAJOS.dtLiquidacion_conceptos_precio = New DataTable
        M_LEGAJOS.dtLiquidacion_conceptos_cantidad = New DataTable
        M_LEGAJOS.dtLiquidacion_conceptos_monto = New DataTable
        M_LEGAJOS.dtLiquidacion_conceptos_valido = New DataTable
        M_LEGAJOS.dtLegajos_conceptos_mensuales_activo = New DataTable
        M_LEGAJOS.dtLegajos_conceptos_mensuales_incluir = New DataTable
        M_LEGAJOS.dtLegajos_conceptos_mensuales_importe = New DataTable
        M_LEGAJOS.dtLegajos_conceptos_mensuales_porcentaje = New DataTable
        M_LEGAJOS.dtLegajos_conceptos_mensuales_precio = New DataTable
        M_LEGAJOS.dtLegajos_conceptos_mensuales_cantidad = New DataTable
        M_LEGAJOS.dtLegajos_conceptos_mensuales_monto = New DataTable
        M_LEGAJOS.dtLegajos_conceptos_mensuales_valido = New DataTable
        M_LEGAJOS.dtLegajos_conceptos_fijos_vigencia = New DataTable
        M_LEGAJOS.dtLegajos_conceptos_fijos_incluir = New DataTable
        M_LEGAJOS.dtLegajos_conceptos_fijos_importe = New DataTable
        M_LEGAJOS.dtLegajos_conceptos_fijos_porcentaje = New DataTable
        M_LEGAJOS.dtLegajos_conceptos_fijos_precio = New DataTable
        M_LEGAJOS.dtLegajos_conceptos_fijos_cantidad = New DataTable
        M_LEGAJOS.dtLegajos_conceptos_fijos_monto = New DataTable
        M_LEGAJOS.dtLegajos_conceptos_fijos_valido = New DataTable
        M_LEGAJOS.dtConceptos_convenio = New DataTable
        M_LEGAJOS.dtConceptos_tipo_liquidacion = New DataTable
        ' dtParametros is replaced here and then filled by the next query.
        M_LEGAJOS.dtParametros = New DataTable
        '-------------------------------------------------------------------------------
        Using _Adaptador As New SqlDataAdapter("SELECT * FROM PARAMETROS", CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            Dim _Registro As New DataTable
            With _Registro
                .Rows.Clear()
                ' Built from a connection string, the adapter opens and closes its own connection
                ' inside Fill, and all PARAMETROS rows land in M_LEGAJOS.dtParametros.
                _Adaptador.Fill(M_LEGAJOS.dtParametros)
            End With
        End Using
        '-------------------------------------------------------------------------------
        Using _Adaptador As New SqlDataAdapter("SELECT CODIGO FROM CONCEPTOS_TIPOS_LIQUIDACION WHERE TIPO = @TIPO", CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            ' TILI comes from the run row read above, so this query must stay after that read.
            _Adaptador.SelectCommand.Parameters.AddWithValue("@TIPO", TILI)
            ' The table was just recreated empty, so Rows.Clear finds nothing to remove; Fill adds
            ' the codigo values whose TIPO equals TILI, and an unmatched type leaves the table
            ' with columns but no rows.
            With M_LEGAJOS.dtConceptos_tipo_liquidacion
                .Rows.Clear()
                _Adaptador.Fill(M_LEGAJOS.dtConceptos_tipo_liquidacion)
                ' Keying on codigo lets codes be found with Rows.Find; duplicate codes make this
                ' assignment throw.
                .PrimaryKey = New DataColumn() {.Columns("codigo")}
            End With
        End Using
        '-------------------------------------------------------------------------------
    End Sub
    '-------------------------------------------------------------------------------
End Module
