' Keeps the payroll data of one legajo at a time in module-level state and serves it to the
' liquidation as short-named functions. LoadLegajo must run first: it reads the LEGAJOS and
' CATEGORIAS rows, the convenio concept codes, and a 36-statement batch of fixed, monthly and
' per-liquidation concept tables, worked-day, holiday, licence and family tables, all filtered by
' the legajo and the period in M_PERIODO. The accessors read those cached rows. The family
' functions count children by health, schooling level and school-year constancia against
' parameters from M_FUCIONES. The SAC functions rebuild semester pay from stored receipts plus the
' in-memory ColeccionConceptosLiquidacion for the current month. Day counts normalise each month
' to a 30-day basis and subtract unpaid licence days, and several functions query SQL Server
' directly instead of using the loaded tables.
Imports BrimeLin

Public Module M_LEGAJOS

    ''' <summary>
    ''' LoadLegajo replaces each table in this group with the per-liquidation rows of the current
    ''' legajo, filtered by year, month, LIQ and legajo. Each table is keyed by codigo, so a concept
    ''' row can be found by its code alone.
    ''' </summary>
    Public dtLiquidacion_legajos_conceptos_activo As New DataTable

    Public dtLiquidacion_legajos_conceptos_incluir As New DataTable
    Public dtLiquidacion_legajos_conceptos_importe As New DataTable
    Public dtLiquidacion_legajos_conceptos_porcentaje As New DataTable
    Public dtLiquidacion_legajos_conceptos_precio As New DataTable
    Public dtLiquidacion_legajos_conceptos_cantidad As New DataTable
    Public dtLiquidacion_legajos_conceptos_monto As New DataTable
    Public dtLiquidacion_legajos_conceptos_valido As New DataTable

    ''' <summary>
    ''' These rows are filtered only by year, month and LIQ, not by legajo, so they are the same for
    ''' every legajo of the run. LoadLegajo still reloads and re-keys them on every call.
    ''' </summary>
    Public dtLiquidacion_conceptos_activo As New DataTable
    Public dtLiquidacion_conceptos_incluir As New DataTable
    Public dtLiquidacion_conceptos_importe As New DataTable
    Public dtLiquidacion_conceptos_porcentaje As New DataTable
    Public dtLiquidacion_conceptos_precio As New DataTable
    Public dtLiquidacion_conceptos_cantidad As New DataTable
    Public dtLiquidacion_conceptos_monto As New DataTable
    Public dtLiquidacion_conceptos_valido As New DataTable

    ''' <summary>
    ''' Per-legajo rows for the period's year and month only, keyed by codigo once LoadLegajo has
    ''' run.
    ''' </summary>
    Public dtLegajos_conceptos_mensuales_activo As New DataTable
    Public dtLegajos_conceptos_mensuales_incluir As New DataTable
    Public dtLegajos_conceptos_mensuales_importe As New DataTable
    Public dtLegajos_conceptos_mensuales_porcentaje As New DataTable
    Public dtLegajos_conceptos_mensuales_precio As New DataTable
    Public dtLegajos_conceptos_mensuales_cantidad As New DataTable
    Public dtLegajos_conceptos_mensuales_monto As New DataTable
    Public dtLegajos_conceptos_mensuales_valido As New DataTable

    ''' <summary>
    ''' Per-legajo rows with no period filter, keyed by codigo. A legajo with two rows for the same
    ''' codigo in one of these tables makes LoadLegajo throw when it sets the key.
    ''' </summary>
    Public dtLegajos_conceptos_fijos_vigencia As New DataTable
    Public dtLegajos_conceptos_fijos_incluir As New DataTable
    Public dtLegajos_conceptos_fijos_importe As New DataTable
    Public dtLegajos_conceptos_fijos_porcentaje As New DataTable
    Public dtLegajos_conceptos_fijos_precio As New DataTable
    Public dtLegajos_conceptos_fijos_cantidad As New DataTable
    Public dtLegajos_conceptos_fijos_monto As New DataTable
    Public dtLegajos_conceptos_fijos_valido As New DataTable

    ''' <summary>
    ''' LoadLegajo clears and refills this same instance rather than replacing it, so references
    ''' held elsewhere keep seeing the current convenio's codes.
    ''' </summary>
    Public dtConceptos_convenio As New DataTable
    Public dtConceptos_tipo_liquidacion As New DataTable

    ''' <summary>
    ''' The query loads these for the legajo across every year and month, so DiasTrabajadosMes30 and
    ''' DiasLicenciaSinGoce can answer for any month by filtering in memory. The licence table
    ''' receives only TIPO = 2 rows.
    ''' </summary>
    Public dtLegajos_dias_trabajados As New DataTable
    Public dtLegajos_dias_feriados As New DataTable
    Public dtLegajos_dias_licencia As New DataTable
    Public dtLegajos_familiares As New DataTable

    Public dtParametros As New DataTable

    ''' <summary>
    ''' Set first thing in LoadLegajo and used as the legajo filter by every query and in-memory
    ''' Select in this module.
    ''' </summary>
    Public LEGAJO As Long

    ''' <summary>
    ''' Cached rows of the loaded legajo and its category. Every accessor reads them, so calling one
    ''' before LoadLegajo fails on a Nothing row.
    ''' </summary>
    Private drowLegajo As DataRow
    Private drowCategoria As DataRow

    ''' <summary>
    ''' Worked days of the period month on the 30-day basis. Computed once at the end of LoadLegajo
    ''' and returned by the parameterless DIAST30.
    ''' </summary>
    Public _CACHE_DIAST30 As Decimal

    ''' <summary>
    ''' Makes pLegajo the current legajo and loads all its data. The steps depend on their order:
    ''' COCO reads drowCategoria, so the convenio query must follow the category query, and the
    ''' DIAST30 cache reads drowLegajo and the day tables, so it must come last.
    ''' </summary>
    Public Sub LoadLegajo(ByVal pLegajo As Long)
        LEGAJO = pLegajo

        Dim cadenita_legajo As String = "SELECT * FROM LEGAJOS WHERE LEGAJO = @LEGAJO;"

        Dim dtsita_legajo As New DataSet
        Using Adaptador As New SqlClient.SqlDataAdapter(cadenita_legajo, CADENA_CONEXION_SQLSERVER)
            Adaptador.SelectCommand.Parameters.AddWithValue("@LEGAJO", LEGAJO)
            Adaptador.SelectCommand.Parameters.AddWithValue("@ANIO", M_PERIODO.ANIO)
            Adaptador.SelectCommand.Parameters.AddWithValue("@MES", M_PERIODO.MES)
            Adaptador.Fill(dtsita_legajo)
        End Using
        dtsita_legajo.Tables(0).TableName = "LEGAJOS"

        ' Rows(0) throws when the legajo does not exist. The load then stops before any table is
        ' replaced, although LEGAJO already holds the new number.
        drowLegajo = dtsita_legajo.Tables("LEGAJOS").Rows(0)

        ' The day and family tables are emptied before any query below. If a later step fails,
        ' they are left empty instead of holding the previous legajo's rows.
        dtLegajos_dias_trabajados = New DataTable()
        dtLegajos_dias_feriados = New DataTable()
        dtLegajos_dias_licencia = New DataTable()
        dtLegajos_familiares = New DataTable()

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            ' Category lookup by the legajo's codigo_categoria. A missing category makes Rows(0)
            ' throw, and BASICO and COCO depend on this row.
            Using da As New SqlClient.SqlDataAdapter("SELECT * FROM CATEGORIAS WHERE CODIGO = @CODIGO", cn)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", drowLegajo("codigo_categoria"))
                Dim dtCategoria As New DataTable
                da.Fill(dtCategoria)
                drowCategoria = dtCategoria.Rows(0)
            End Using

            ' COCO comes from the category row set just above, so this query cannot move ahead of
            ' the category query.
            Using da As New SqlClient.SqlDataAdapter("SELECT CODIGO FROM CONCEPTOS_CONVENIOS WHERE CODIGO_CONVENIO = @CODIGO_CONVENIO", cn)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO_CONVENIO", COCO)
                With dtConceptos_convenio
                    ' Clearing and refilling keeps the table instance. The primary key set
                    ' afterwards allows Rows.Find by codigo, and it throws if the convenio lists
                    ' the same code twice.
                    .Rows.Clear()
                    da.Fill(dtConceptos_convenio)
                    .PrimaryKey = {.Columns.Item("codigo")}
                End With
            End Using

        End Using

        ' One command holding 36 SELECT statements. Fill turns each result set into ds.Tables(n)
        ' in statement order, so this order must match the renaming block below. The monthly group
        ' lists CANTIDAD before IMPORTE, unlike the fixed and liquidation groups.
        Dim cadenita As String = "
         SELECT * FROM LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA WHERE LEGAJO = @LEGAJO;
         SELECT * FROM LEGAJOS_CONCEPTOS_FIJOS_IMPORTE WHERE LEGAJO = @LEGAJO;
         SELECT * FROM LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE WHERE LEGAJO = @LEGAJO;
         SELECT * FROM LEGAJOS_CONCEPTOS_FIJOS_INCLUIR WHERE LEGAJO = @LEGAJO;
         SELECT * FROM LEGAJOS_CONCEPTOS_FIJOS_PRECIO WHERE LEGAJO = @LEGAJO;
         SELECT * FROM LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD WHERE LEGAJO = @LEGAJO;
         SELECT * FROM LEGAJOS_CONCEPTOS_FIJOS_MONTO WHERE LEGAJO = @LEGAJO;
         SELECT * FROM LEGAJOS_CONCEPTOS_FIJOS_VALIDO WHERE LEGAJO = @LEGAJO;

         SELECT * FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION  AND LEGAJO = @LEGAJO;
         SELECT * FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION  AND LEGAJO = @LEGAJO;
         SELECT * FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION  AND LEGAJO = @LEGAJO;
         SELECT * FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION  AND LEGAJO = @LEGAJO;
         SELECT * FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION  AND LEGAJO = @LEGAJO;
         SELECT * FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION  AND LEGAJO = @LEGAJO;
         SELECT * FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION  AND LEGAJO = @LEGAJO;
         SELECT * FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION  AND LEGAJO = @LEGAJO;

         SELECT * FROM LIQUIDACIONES_CONCEPTOS_ACTIVO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION;
         SELECT * FROM LIQUIDACIONES_CONCEPTOS_INCLUIR WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION;
         SELECT * FROM LIQUIDACIONES_CONCEPTOS_IMPORTE WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION;
         SELECT * FROM LIQUIDACIONES_CONCEPTOS_PORCENTAJE WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION;
         SELECT * FROM LIQUIDACIONES_CONCEPTOS_PRECIO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION;
         SELECT * FROM LIQUIDACIONES_CONCEPTOS_CANTIDAD WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION;
         SELECT * FROM LIQUIDACIONES_CONCEPTOS_MONTO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION;
         SELECT * FROM LIQUIDACIONES_CONCEPTOS_VALIDO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION;

         SELECT * FROM LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO WHERE ANIO = @ANIO AND MES = @MES  AND LEGAJO = @LEGAJO;
         SELECT * FROM LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR WHERE ANIO = @ANIO AND MES = @MES  AND LEGAJO = @LEGAJO;
         SELECT * FROM LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD WHERE ANIO = @ANIO AND MES = @MES  AND LEGAJO = @LEGAJO;
         SELECT * FROM LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE WHERE ANIO = @ANIO AND MES = @MES  AND LEGAJO = @LEGAJO;
         SELECT * FROM LEGAJOS_CONCEPTOS_MENSUALES_MONTO WHERE ANIO = @ANIO AND MES = @MES  AND LEGAJO = @LEGAJO;
         SELECT * FROM LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE WHERE ANIO = @ANIO AND MES = @MES  AND LEGAJO = @LEGAJO;
         SELECT * FROM LEGAJOS_CONCEPTOS_MENSUALES_PRECIO WHERE ANIO = @ANIO AND MES = @MES  AND LEGAJO = @LEGAJO;
         SELECT * FROM LEGAJOS_CONCEPTOS_MENSUALES_VALIDO WHERE ANIO = @ANIO AND MES = @MES  AND LEGAJO = @LEGAJO;

         SELECT * FROM LEGAJOS_DIAS_TRABAJADOS WHERE LEGAJO = @LEGAJO;
         SELECT * FROM LEGAJOS_DIAS_FERIADOS WHERE LEGAJO = @LEGAJO;
         SELECT * FROM LEGAJOS_LICENCIAS WHERE LEGAJO = @LEGAJO AND TIPO = 2
         SELECT * FROM LEGAJOS_FAMILIARES WHERE LEGAJO = @LEGAJO;

         "
        Dim ds As New DataSet


        ' The four parameters are bound once and shared by every statement in the batch. A
        ' statement that does not reference a parameter simply ignores it.
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            Using cmd As New SqlClient.SqlCommand(cadenita, cn)
                cmd.Parameters.AddWithValue("@ANIO", M_PERIODO.ANIO)
                cmd.Parameters.AddWithValue("@MES", M_PERIODO.MES)
                cmd.Parameters.AddWithValue("@LIQUIDACION", M_PERIODO.LIQ)
                cmd.Parameters.AddWithValue("@LEGAJO", LEGAJO)
                Using da As New SqlClient.SqlDataAdapter(cmd)
                    da.Fill(ds)
                End Using
            End Using

            ' Index map: 0-7 fixed, 8-15 per-liquidation per-legajo, 16-23 per-liquidation, 24-31
            ' monthly, 32-35 worked days, holidays, licences and family. Adding or reordering a
            ' SELECT shifts every later index.
            ds.Tables(0).TableName = "LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA"
            ds.Tables(1).TableName = "LEGAJOS_CONCEPTOS_FIJOS_IMPORTE"
            ds.Tables(2).TableName = "LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE"
            ds.Tables(3).TableName = "LEGAJOS_CONCEPTOS_FIJOS_INCLUIR"
            ds.Tables(4).TableName = "LEGAJOS_CONCEPTOS_FIJOS_PRECIO"
            ds.Tables(5).TableName = "LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD"
            ds.Tables(6).TableName = "LEGAJOS_CONCEPTOS_FIJOS_MONTO"
            ds.Tables(7).TableName = "LEGAJOS_CONCEPTOS_FIJOS_VALIDO"
            ds.Tables(8).TableName = "LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO"
            ds.Tables(9).TableName = "LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR"
            ds.Tables(10).TableName = "LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE"
            ds.Tables(11).TableName = "LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE"
            ds.Tables(12).TableName = "LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO"
            ds.Tables(13).TableName = "LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD"
            ds.Tables(14).TableName = "LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO"
            ds.Tables(15).TableName = "LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO"
            ds.Tables(16).TableName = "LIQUIDACIONES_CONCEPTOS_ACTIVO"
            ds.Tables(17).TableName = "LIQUIDACIONES_CONCEPTOS_INCLUIR"
            ds.Tables(18).TableName = "LIQUIDACIONES_CONCEPTOS_IMPORTE"
            ds.Tables(19).TableName = "LIQUIDACIONES_CONCEPTOS_PORCENTAJE"
            ds.Tables(20).TableName = "LIQUIDACIONES_CONCEPTOS_PRECIO"
            ds.Tables(21).TableName = "LIQUIDACIONES_CONCEPTOS_CANTIDAD"
            ds.Tables(22).TableName = "LIQUIDACIONES_CONCEPTOS_MONTO"
            ds.Tables(23).TableName = "LIQUIDACIONES_CONCEPTOS_VALIDO"
            ds.Tables(24).TableName = "LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO"
            ds.Tables(25).TableName = "LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR"
            ds.Tables(26).TableName = "LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD"
            ds.Tables(27).TableName = "LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE"
            ds.Tables(28).TableName = "LEGAJOS_CONCEPTOS_MENSUALES_MONTO"
            ds.Tables(29).TableName = "LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE"
            ds.Tables(30).TableName = "LEGAJOS_CONCEPTOS_MENSUALES_PRECIO"
            ds.Tables(31).TableName = "LEGAJOS_CONCEPTOS_MENSUALES_VALIDO"
            ds.Tables(32).TableName = "LEGAJOS_DIAS_TRABAJADOS"
            ds.Tables(33).TableName = "LEGAJOS_DIAS_FERIADOS"
            ds.Tables(34).TableName = "LEGAJOS_LICENCIAS"
            ds.Tables(35).TableName = "LEGAJOS_FAMILIARES"

            ' The public fields are pointed at the DataSet's own tables. Each load therefore
            ' produces new instances, and references taken before the call keep the previous
            ' legajo's data.
            dtLegajos_conceptos_fijos_vigencia = ds.Tables("LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA")
            dtLegajos_conceptos_fijos_importe = ds.Tables("LEGAJOS_CONCEPTOS_FIJOS_IMPORTE")
            dtLegajos_conceptos_fijos_porcentaje = ds.Tables("LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE")
            dtLegajos_conceptos_fijos_incluir = ds.Tables("LEGAJOS_CONCEPTOS_FIJOS_INCLUIR")
            dtLegajos_conceptos_fijos_precio = ds.Tables("LEGAJOS_CONCEPTOS_FIJOS_PRECIO")
            dtLegajos_conceptos_fijos_cantidad = ds.Tables("LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD")
            dtLegajos_conceptos_fijos_monto = ds.Tables("LEGAJOS_CONCEPTOS_FIJOS_MONTO")
            dtLegajos_conceptos_fijos_valido = ds.Tables("LEGAJOS_CONCEPTOS_FIJOS_VALIDO")

            dtLiquidacion_legajos_conceptos_activo = ds.Tables("LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO")
            dtLiquidacion_legajos_conceptos_incluir = ds.Tables("LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR")
            dtLiquidacion_legajos_conceptos_importe = ds.Tables("LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE")
            dtLiquidacion_legajos_conceptos_porcentaje = ds.Tables("LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE")
            dtLiquidacion_legajos_conceptos_precio = ds.Tables("LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO")
            dtLiquidacion_legajos_conceptos_cantidad = ds.Tables("LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD")
            dtLiquidacion_legajos_conceptos_monto = ds.Tables("LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO")
            dtLiquidacion_legajos_conceptos_valido = ds.Tables("LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO")

            dtLiquidacion_conceptos_activo = ds.Tables("LIQUIDACIONES_CONCEPTOS_ACTIVO")
            dtLiquidacion_conceptos_incluir = ds.Tables("LIQUIDACIONES_CONCEPTOS_INCLUIR")
            dtLiquidacion_conceptos_importe = ds.Tables("LIQUIDACIONES_CONCEPTOS_IMPORTE")
            dtLiquidacion_conceptos_porcentaje = ds.Tables("LIQUIDACIONES_CONCEPTOS_PORCENTAJE")
            dtLiquidacion_conceptos_precio = ds.Tables("LIQUIDACIONES_CONCEPTOS_PRECIO")
            dtLiquidacion_conceptos_cantidad = ds.Tables("LIQUIDACIONES_CONCEPTOS_CANTIDAD")
            dtLiquidacion_conceptos_monto = ds.Tables("LIQUIDACIONES_CONCEPTOS_MONTO")
            dtLiquidacion_conceptos_valido = ds.Tables("LIQUIDACIONES_CONCEPTOS_VALIDO")

            dtLegajos_conceptos_mensuales_activo = ds.Tables("LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO")
            dtLegajos_conceptos_mensuales_incluir = ds.Tables("LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR")
            dtLegajos_conceptos_mensuales_importe = ds.Tables("LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE")
            dtLegajos_conceptos_mensuales_porcentaje = ds.Tables("LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE")
            dtLegajos_conceptos_mensuales_precio = ds.Tables("LEGAJOS_CONCEPTOS_MENSUALES_PRECIO")
            dtLegajos_conceptos_mensuales_cantidad = ds.Tables("LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD")
            dtLegajos_conceptos_mensuales_monto = ds.Tables("LEGAJOS_CONCEPTOS_MENSUALES_MONTO")
            dtLegajos_conceptos_mensuales_valido = ds.Tables("LEGAJOS_CONCEPTOS_MENSUALES_VALIDO")

            dtLegajos_dias_trabajados = ds.Tables("LEGAJOS_DIAS_TRABAJADOS")
            dtLegajos_dias_feriados = ds.Tables("LEGAJOS_DIAS_FERIADOS")
            dtLegajos_dias_licencia = ds.Tables("LEGAJOS_LICENCIAS")

            dtLegajos_familiares = ds.Tables("LEGAJOS_FAMILIARES")

            'modificaciones 19/06/2018
            With dtLegajos_conceptos_fijos_vigencia
                ' Keying by codigo lets the liquidation look up a concept row with Rows.Find.
                ' Assigning the key throws if two rows share a codigo.
                .PrimaryKey = {.Columns.Item("codigo")}
            End With
            With dtLegajos_conceptos_fijos_importe
                .PrimaryKey = {.Columns.Item("codigo")}
            End With
            With dtLegajos_conceptos_fijos_porcentaje
                .PrimaryKey = {.Columns.Item("codigo")}
            End With
            With dtLegajos_conceptos_fijos_incluir
                .PrimaryKey = {.Columns.Item("codigo")}
            End With
            With dtLegajos_conceptos_fijos_precio
                .PrimaryKey = {.Columns.Item("codigo")}
            End With
            With dtLegajos_conceptos_fijos_cantidad
                .PrimaryKey = {.Columns.Item("codigo")}
            End With
            With dtLegajos_conceptos_fijos_monto
                .PrimaryKey = {.Columns.Item("codigo")}
            End With
            With dtLegajos_conceptos_fijos_valido
                .PrimaryKey = {.Columns.Item("codigo")}
            End With

            ' The batch fixes year, month, LIQ and legajo for these tables, so codigo alone
            ' identifies a row within each one.
            With dtLiquidacion_legajos_conceptos_activo
                .PrimaryKey = {.Columns.Item("codigo")}
            End With
            With dtLiquidacion_legajos_conceptos_incluir
                .PrimaryKey = {.Columns.Item("codigo")}
            End With
            With dtLiquidacion_legajos_conceptos_importe
                .PrimaryKey = {.Columns.Item("codigo")}
            End With
            With dtLiquidacion_legajos_conceptos_porcentaje
                .PrimaryKey = {.Columns.Item("codigo")}
            End With
            With dtLiquidacion_legajos_conceptos_precio
                .PrimaryKey = {.Columns.Item("codigo")}
            End With
            With dtLiquidacion_legajos_conceptos_cantidad
                .PrimaryKey = {.Columns.Item("codigo")}
            End With
            With dtLiquidacion_legajos_conceptos_monto
                .PrimaryKey = {.Columns.Item("codigo")}
            End With
            With dtLiquidacion_legajos_conceptos_valido
                .PrimaryKey = {.Columns.Item("codigo")}
            End With

            ' With no legajo filter, keying by codigo requires each of these tables to hold at
            ' most one row per concept code for the whole liquidation.
            With dtLiquidacion_conceptos_activo
                .PrimaryKey = {.Columns.Item("codigo")}
            End With
            With dtLiquidacion_conceptos_incluir
                .PrimaryKey = {.Columns.Item("codigo")}
            End With
            With dtLiquidacion_conceptos_importe
                .PrimaryKey = {.Columns.Item("codigo")}
            End With
            With dtLiquidacion_conceptos_porcentaje
                .PrimaryKey = {.Columns.Item("codigo")}
            End With
            With dtLiquidacion_conceptos_precio
                .PrimaryKey = {.Columns.Item("codigo")}
            End With
            With dtLiquidacion_conceptos_cantidad
                .PrimaryKey = {.Columns.Item("codigo")}
            End With
            With dtLiquidacion_conceptos_monto
                .PrimaryKey = {.Columns.Item("codigo")}
            End With
            With dtLiquidacion_conceptos_valido
                .PrimaryKey = {.Columns.Item("codigo")}
            End With

            ' The query fixes year and month for the monthly tables, so codigo is unique only
            ' within the period.
            With dtLegajos_conceptos_mensuales_activo
                .PrimaryKey = {.Columns.Item("codigo")}
            End With
            With dtLegajos_conceptos_mensuales_incluir
                .PrimaryKey = {.Columns.Item("codigo")}
            End With
            With dtLegajos_conceptos_mensuales_cantidad
                .PrimaryKey = {.Columns.Item("codigo")}
            End With
            With dtLegajos_conceptos_mensuales_importe
                .PrimaryKey = {.Columns.Item("codigo")}
            End With
            With dtLegajos_conceptos_mensuales_monto
                .PrimaryKey = {.Columns.Item("codigo")}
            End With
            With dtLegajos_conceptos_mensuales_porcentaje
                .PrimaryKey = {.Columns.Item("codigo")}
            End With
            With dtLegajos_conceptos_mensuales_precio
                .PrimaryKey = {.Columns.Item("codigo")}
            End With
            With dtLegajos_conceptos_mensuales_valido
                .PrimaryKey = {.Columns.Item("codigo")}
            End With

        End Using

        ' Computed last because DiasTrabajadosMes30 reads drowLegajo and the worked-day, holiday
        ' and licence tables filled above.
        _CACHE_DIAST30 = DiasTrabajadosMes30(LEGAJO, M_PERIODO.ANIO, M_PERIODO.MES)
    End Sub

    ''' <summary>
    ''' Accessors that use ToString return an empty string for a null column. The CInt, CShort, CDec
    ''' and CDate accessors without a null check throw on a null column instead.
    ''' </summary>
    Public Function NOMBRE() As String
        Return drowLegajo("nombre").ToString
    End Function

    Public Function SEXO() As String
        Return drowLegajo("sexo").ToString
    End Function

    Public Function COCA() As Integer
        Return CInt(drowLegajo("codigo_categoria"))
    End Function

    Public Function COFU() As Integer
        Return CInt(drowLegajo("codigo_funcion"))
    End Function

    ''' <summary>
    ''' A null fecha_categoria returns Nothing, which for Date is Date.MinValue. The result
    ''' therefore compares equal to Nothing.
    ''' </summary>
    Public Function FECA() As Date
        If Not IsDBNull(drowLegajo("fecha_categoria")) Then
            Return CDate(drowLegajo("fecha_categoria"))
        Else
            Return Nothing
        End If
    End Function

    Public Function COAR() As Integer
        Return CInt(drowLegajo("codigo_area"))
    End Function

    ''' <summary>
    ''' BASICO and COCO read the category row, not the legajo row, so they follow the category
    ''' loaded by LoadLegajo.
    ''' </summary>
    Public Function BASICO() As Decimal
        Return CDec(drowCategoria("basico"))
    End Function

    Public Function COCO() As Integer
        Return CInt(drowCategoria("codigo_convenio"))
    End Function

    Public Function COCN() As Short
        Return CShort(drowLegajo("condicion"))
    End Function

    Public Function NACI() As Date
        If Not IsDBNull(drowLegajo("nacimiento")) Then
            Return CDate(drowLegajo("nacimiento"))
        Else
            Return Nothing
        End If
    End Function

    Public Function ESCI() As String
        Return drowLegajo("estado_civil").ToString
    End Function

    ''' <summary>
    ''' No null check here. A legajo without ingreso throws in this accessor, in AntiguedadLegajo
    ''' and in DiasTrabajadosMes30, all of which read the same column.
    ''' </summary>
    Public Function INGRE() As Date
        Return CDate(drowLegajo("ingreso"))
    End Function

    ''' <summary>
    ''' A missing egreso becomes Date.MaxValue, so any later-than comparison treats the legajo as
    ''' still active. DiasTrabajadosMes30 reads the column itself and uses Nothing instead.
    ''' </summary>
    Public Function EGRE() As Date
        If Not IsDBNull(drowLegajo("egreso")) Then
            Return CDate(drowLegajo("egreso"))
        Else
            Return Date.MaxValue
        End If
    End Function

    Public Function ANAC() As Decimal
        Return CDec(drowLegajo("antiguedad_acumulada"))
    End Function

    Public Function COSI() As String
        Return drowLegajo("codigo_situacion").ToString
    End Function

    Public Function TITU() As String
        Return drowLegajo("titulo").ToString
    End Function

    Public Function REJU() As Short
        Return CShort(drowLegajo("dejos_regjub"))
    End Function

    ''' <summary>
    ''' Whole years of seniority at the end of the period month, computed by AntiguedadLegajo below.
    ''' </summary>
    Public Function ANTI() As Integer
        Return AntiguedadLegajo(LEGAJO, M_PERIODO.ANIO, M_PERIODO.MES)
    End Function

    Public Function ADHOS() As Short
        Return CShort(drowLegajo("adherentes_os"))
    End Function

    Public Function ADHSF() As Short
        Return CShort(drowLegajo("adherentes_sf"))
    End Function

    ''' <summary>
    ''' Age at M_PERIODO.LIQH.
    ''' </summary>
    Public Function EDAD() As Integer
        Return EDAD(M_PERIODO.LIQH)
    End Function

    ''' <summary>
    ''' Returns Integer.MinValue when there is no birth date, because NACI returns Nothing in that
    ''' case. The result then falls below any age threshold.
    ''' </summary>
    Public Function EDAD(fecha As Date) As Integer
        If NACI() <> Nothing Then
            Return BrareTor.oCodigo.CalculaEdad(NACI(), fecha)
        Else
            Return Integer.MinValue
        End If
    End Function

    ''' <summary>
    ''' True when at least one active family member is CONYUGE, has SEXO FEMENINO and has an ALTA no
    ''' later than the last day of the period month.
    ''' </summary>
    Public Function ESPOSA() As Boolean
        ' DateSerial with day 0 rolls back to the last day of the previous month. So month MES +
        ' 1, day 0 is the last day of MES; for MES = 12, month 13 day 0 is the last day of
        ' December of the same year.
        Dim udtFechaCorte As Date = DateSerial(CInt(M_PERIODO.ANIO), M_PERIODO.MES + 1, 0)

        Dim cantidad = Aggregate row In dtLegajos_familiares
                     Where row("ACTIVO") _
                           AndAlso CStr(row("PARENTESCO")) = "CONYUGE" _
                           AndAlso CStr(row("SEXO")) = "FEMENINO" _
                           AndAlso Not (CDate(row("ALTA")) > udtFechaCorte)
                     Select row Into Count()

        Return cantidad > 0
    End Function

    ''' <summary>
    ''' Adds the normal-health count, which is limited by age and schooling, to the incapacitated
    ''' count, which has no age limit. The default Integer.MinValue for grupo_familiar turns the
    ''' group filter off.
    ''' </summary>
    Public Function HIJOS(Optional grupo_familiar As Integer = Integer.MinValue) As Short
        Return HIJOSN(grupo_familiar) + HIJOSIN(grupo_familiar)
    End Function

    ''' <summary>
    ''' Counts active HIJO or FAMILIAR A CARGO members with SALUD NORMAL, a birth date, and an ALTA
    ''' on or before the last day of the period month.
    ''' </summary>
    Public Function HIJOSN(Optional grupo_familiar As Integer = Integer.MinValue) As Short
        Dim intCantidad As Short = 0
        Dim intEdadHijoEscolaridadDesde = M_FUCIONES.SELECT_PARAMETROS_EDAD_HIJO_SE()
        Dim intEdadHijoEscolaridadHasta = M_FUCIONES.SELECT_PARAMETROS_EDAD_HIJO_CE()
        Dim blnConstanciasFinalizacion = M_FUCIONES.SELECT_PARAMETROS_CONSTANCIA_FINALIZACION()
        Dim intAnioLectivo = M_FUCIONES.SELECT_PARAMETROS_ANIO_LECTIVO()

        Dim udtFechaCorte As Date = DateSerial(CInt(M_PERIODO.ANIO), M_PERIODO.MES + 1, 0)

        ' GRUPO_FAMILIAR is read only when a group was requested. Rows with a null group are
        ' dropped only when filtering by group.
        For Each drowFamiliar As DataRow In From row As DataRow In dtLegajos_familiares
                                            Where row("ACTIVO") _
                                                AndAlso (grupo_familiar = Integer.MinValue OrElse row.IsNull("GRUPO_FAMILIAR") = False AndAlso CInt(row("GRUPO_FAMILIAR")) = grupo_familiar) _
                                                AndAlso row.IsNull("NACIMIENTO") = False _
                                                AndAlso (CStr(row("PARENTESCO")) = "HIJO" OrElse CStr(row("PARENTESCO")) = "FAMILIAR A CARGO") _
                                                AndAlso CStr(row("SALUD")) = "NORMAL" _
                                                AndAlso Not (CDate(row("ALTA")) > udtFechaCorte)
                                            Select row
            ' Age is measured at M_PERIODO.LIQD, while the ALTA cutoff is the last day of the
            ' month.
            Dim intEdad As Short = BrareTor.oCodigo.CalculaEdad(CDate(drowFamiliar("NACIMIENTO")), M_PERIODO.LIQD)
            ' Up to the EDAD_HIJO_SE parameter a child counts with no schooling check. Example
            ' with SE = 18 and CE = 21: age 17 counts, age 20 counts only with a qualifying
            ' constancia, and age 22 never counts here.
            If intEdad <= intEdadHijoEscolaridadDesde Then
                intCantidad = intCantidad + 1
            Else
                'verifica que sea. preescolar, escolar o universitario
                If intEdad <= intEdadHijoEscolaridadHasta Then
                    ' Comparing a Byte with Nothing compares it with 0. The test therefore needs a
                    ' non-empty ESTUDIO and a nonzero constancia type, and AndAlso skips the
                    ' conversion when ESTUDIO is empty.
                    If drowFamiliar("ESTUDIO").ToString <> "" AndAlso CByte(drowFamiliar("TIPO_CONSTANCIA_ESCOLAR")) <> Nothing Then
                        Dim shortAnioLectivo As Short = CShort(drowFamiliar("ANIO_LECTIVO"))
                        ' A school year later than the ANIO_LECTIVO parameter always counts. The
                        ' same year counts with constancia type 1 while the finalization parameter
                        ' is off, and with type 2 in any case. Earlier years never count.
                        If shortAnioLectivo > intAnioLectivo Then
                            intCantidad = intCantidad + 1
                        Else
                            If shortAnioLectivo = intAnioLectivo Then
                                If (CInt(drowFamiliar("TIPO_CONSTANCIA_ESCOLAR")) = 1) AndAlso Not (blnConstanciasFinalizacion) Then
                                    intCantidad = intCantidad + 1
                                Else
                                    If (CInt(drowFamiliar("TIPO_CONSTANCIA_ESCOLAR")) = 2) Then
                                        intCantidad = intCantidad + 1
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

            End If

        Next

        Return intCantidad
    End Function

    Public Function HIJOSIN(Optional grupo_familiar As Integer = Integer.MinValue) As Short
        Dim udtFechaCorte As Date = DateSerial(CInt(M_PERIODO.ANIO), M_PERIODO.MES + 1, 0)


        Dim cantidad = Aggregate row In dtLegajos_familiares
                     Where row("ACTIVO") _
                          AndAlso (grupo_familiar = Integer.MinValue OrElse row.IsNull("GRUPO_FAMILIAR") = False AndAlso CInt(row("GRUPO_FAMILIAR")) = grupo_familiar) _
                          AndAlso (CStr(row("PARENTESCO")) = "HIJO" OrElse CStr(row("PARENTESCO")) = "FAMILIAR A CARGO") _
                          AndAlso CStr(row("SALUD")) = "INCAPACITADO" _
                          AndAlso Not (CDate(row("ALTA")) > udtFechaCorte)
                     Into Count()

        Return CShort(cantidad)
    End Function

    ''' <summary>
    ''' Counts family members for FN in two counters. The first takes members inside the FN age
    ''' range who are neither incapacitated nor students. The second takes members that are
    ''' incapacitated, no older than EDAD_COBRA_FN_NO_ESTUDIA, or older but students. Up to two
    ''' members of the first counter then offset members of the second.
    ''' </summary>
    Public Function FANU(Optional prenatal As Boolean = False) As Integer

        Dim intFN As Integer = 0

        Dim intEdadHijoEscolaridadDesde = M_FUCIONES.SELECT_PARAMETROS_EDAD_HIJO_SE()
        Dim intEdadHijoEscolaridadHasta = M_FUCIONES.SELECT_PARAMETROS_EDAD_HIJO_CE()
        Dim intEdadGeneraFnDesde = M_FUCIONES.SELECT_PARAMETROS_EDAD_GENERA_FN_DESDE()
        Dim intEdadGeneraFnHasta = M_FUCIONES.SELECT_PARAMETROS_EDAD_GENERA_FN_HASTA()
        Dim intEdadCobraFnNoEstudia = M_FUCIONES.SELECT_PARAMETROS_EDAD_COBRA_FN_NO_ESTUDIA()
        Dim intAnioLectivo = M_FUCIONES.SELECT_PARAMETROS_ANIO_LECTIVO()
        Dim blnConstanciasFinalizacion = M_FUCIONES.SELECT_PARAMETROS_CONSTANCIA_FINALIZACION()

        Dim udtFechaCorte As Date = DateSerial(CInt(M_PERIODO.ANIO), M_PERIODO.MES + 1, 0)

        ' A prenatal case starts the first counter at 1, using up one of the two deductions made
        ' at the end.
        Dim intCantidadHijoPrenatal As Integer = If(prenatal = True, 1, 0)
        Dim intCantidadHijosNoCobra As Integer = 0

        ' Unlike the HIJOS functions, this filter ignores grupo_familiar and SALUD; health is
        ' tested inside the loop instead.
        For Each drowFamiliar As DataRow In From row As DataRow In dtLegajos_familiares
                                                        Where row("ACTIVO") _
                                                        AndAlso (CStr(row("PARENTESCO")) = "HIJO" OrElse CStr(row("PARENTESCO")) = "FAMILIAR A CARGO") _
                                                        AndAlso row.IsNull("NACIMIENTO") = False _
                                                        AndAlso Not (CDate(row("ALTA")) > udtFechaCorte)
                                                        Select row

            Dim intEdad As Short = BrareTor.oCodigo.CalculaEdad(CDate(drowFamiliar("NACIMIENTO")), M_PERIODO.LIQD)

            Dim blnEsEstudiante As Boolean = False
            ' Student status follows the same school-year rule as HIJOSN but does not require
            ' ESTUDIO. Members older than EDAD_HIJO_CE are never students.
            If intEdad <= intEdadHijoEscolaridadHasta Then

                ' CByte needs a value in TIPO_CONSTANCIA_ESCOLAR. A zero value leaves the member
                ' as a non-student.
                If CByte(drowFamiliar("TIPO_CONSTANCIA_ESCOLAR")) <> Nothing Then
                    Dim shortAnioLectivo As Short = CShort(drowFamiliar("ANIO_LECTIVO"))
                    Dim byteConstancia As Byte = CByte(drowFamiliar("TIPO_CONSTANCIA_ESCOLAR"))
                    If shortAnioLectivo > intAnioLectivo Then
                        blnEsEstudiante = True
                    Else
                        If shortAnioLectivo = intAnioLectivo Then
                            If (byteConstancia = 1) AndAlso Not (blnConstanciasFinalizacion) Then
                                blnEsEstudiante = True
                            Else
                                If (byteConstancia = 2) Then
                                    blnEsEstudiante = True
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' Both ends of the FN age range are inclusive. Incapacitated members and students
            ' always fall through to the second test.
            If intEdad >= intEdadGeneraFnDesde AndAlso intEdad <= intEdadGeneraFnHasta AndAlso CStr(drowFamiliar("SALUD")) <> "INCAPACITADO" AndAlso blnEsEstudiante = False Then
                intCantidadHijoPrenatal = intCantidadHijoPrenatal + 1
            Else
                ' Read as: count when SALUD is INCAPACITADO, or the age is at most
                ' EDAD_COBRA_FN_NO_ESTUDIA, or the age is above it and the member is a student. A
                ' healthy non-student above that age adds to neither counter.
                If Not (CStr(drowFamiliar("SALUD")) <> "INCAPACITADO" AndAlso intEdad > intEdadCobraFnNoEstudia) OrElse (intEdad > intEdadCobraFnNoEstudia AndAlso blnEsEstudiante) Then
                    intCantidadHijosNoCobra += +1
                End If
            End If
        Next

        ' Example without prenatal: one member in the first counter and three in the second give 3
        ' - 1 = 2. With prenatal, the first counter reaches 2 and all 3 are returned. Math.Max
        ' keeps the result from going below 0.
        If intCantidadHijoPrenatal >= 2 Then
            intFN = intCantidadHijosNoCobra
        Else
            If intCantidadHijoPrenatal = 1 Then
                intFN = Math.Max(intCantidadHijosNoCobra - 1, 0)
            Else
                If intCantidadHijoPrenatal = 0 Then
                    intFN = Math.Max(intCantidadHijosNoCobra - 2, 0)
                End If
            End If
        End If

        Return intFN
    End Function

    ''' <summary>
    ''' Preschool total: healthy children limited by age, plus incapacitated children with no age
    ''' limit.
    ''' </summary>
    Public Function HIJOSPRE(Optional grupo_familiar As Integer = Integer.MinValue) As Short
        Return HIJOSPREN(grupo_familiar) + HIJOSPREIN(grupo_familiar)
    End Function

    ''' <summary>
    ''' Counts active HIJO or FAMILIAR A CARGO members with SALUD NORMAL, ESTUDIO PREESCOLAR, a
    ''' nonzero constancia type and an ALTA by the month's last day, up to the
    ''' EDAD_ESCOLARIDAD_INFERIOR age.
    ''' </summary>
    Public Function HIJOSPREN(Optional grupo_familiar As Integer = Integer.MinValue) As Short
        Dim intCantidad As Short = 0

        Dim intEdadHijoEscolaridadDesdeNS = M_FUCIONES.SELECT_PARAMETROS_EDAD_ESCOLARIDAD_INFERIOR()
        Dim intAnioLectivo As Short = M_FUCIONES.SELECT_PARAMETROS_ANIO_LECTIVO()
        Dim blnConstanciasFinalizacion As Boolean = M_FUCIONES.SELECT_PARAMETROS_CONSTANCIA_FINALIZACION()

        Dim udtFechaCorte As Date = DateSerial(CInt(M_PERIODO.ANIO), M_PERIODO.MES + 1, 0)

        ' The filter terms run left to right with AndAlso. The constancia conversion is reached
        ' only by rows that already passed the kinship, health and ESTUDIO tests.
        For Each drowFamiliar As DataRow In From row As DataRow In dtLegajos_familiares
                                            Where row("ACTIVO") _
                                              AndAlso (grupo_familiar = Integer.MinValue OrElse row.IsNull("GRUPO_FAMILIAR") = False AndAlso CInt(row("GRUPO_FAMILIAR")) = grupo_familiar) _
                                              AndAlso row.IsNull("NACIMIENTO") = False _
                                              AndAlso (CStr(row("PARENTESCO")) = "HIJO" OrElse CStr(row("PARENTESCO")) = "FAMILIAR A CARGO") _
                                              AndAlso CStr(row("SALUD")) = "NORMAL" _
                                              AndAlso CStr(row("ESTUDIO")) = "PREESCOLAR" _
                                              AndAlso CByte(row("TIPO_CONSTANCIA_ESCOLAR")) <> Nothing _
                                              AndAlso Not (CDate(row("ALTA")) > udtFechaCorte)
                                            Select row


            Dim intEdad As Short = BrareTor.oCodigo.CalculaEdad(CDate(drowFamiliar("NACIMIENTO")), M_PERIODO.LIQD)
            ' Older children at this level are left out of the normal count entirely; only the
            ' incapacitated variant has no age limit.
            If intEdad <= intEdadHijoEscolaridadDesdeNS Then
                Dim intAnio As Short = CShort(drowFamiliar("ANIO_LECTIVO"))
                Dim byteConstancia As Byte = CByte(drowFamiliar("TIPO_CONSTANCIA_ESCOLAR"))

                ' School-year rule for the level counts: a later year counts. The same year counts
                ' with any nonzero constancia while the finalization parameter is off, and only
                ' with type 2 when it is on. With the parameter off, HIJOSN accepts only types 1
                ' and 2.
                If intAnio > intAnioLectivo Then
                    intCantidad = intCantidad + 1
                Else
                    If intAnio = intAnioLectivo Then
                        If Not blnConstanciasFinalizacion Then
                            intCantidad = intCantidad + 1
                        Else
                            If byteConstancia = 2 Then
                                intCantidad = intCantidad + 1
                            End If
                        End If
                    End If
                End If
            End If
        Next

        Return intCantidad
    End Function

    ''' <summary>
    ''' Incapacitated preschool children. There is no age limit and no birth-date filter, so only
    ''' the school-year rule decides.
    ''' </summary>
    Public Function HIJOSPREIN(Optional grupo_familiar As Integer = Integer.MinValue) As Short

        Dim intCantidad As Short = 0
        Dim intAnioLectivo = M_FUCIONES.SELECT_PARAMETROS_ANIO_LECTIVO()
        Dim blnConstanciasFinalizacion = M_FUCIONES.SELECT_PARAMETROS_CONSTANCIA_FINALIZACION()

        Dim udtFechaCorte As Date = DateSerial(CInt(M_PERIODO.ANIO), M_PERIODO.MES + 1, 0)

        For Each drowFamiliar As DataRow In From row As DataRow In dtLegajos_familiares
                                            Where row("ACTIVO") _
                                               AndAlso (grupo_familiar = Integer.MinValue OrElse row.IsNull("GRUPO_FAMILIAR") = False AndAlso CInt(row("GRUPO_FAMILIAR")) = grupo_familiar) _
                                               AndAlso (CStr(row("PARENTESCO")) = "HIJO" OrElse CStr(row("PARENTESCO")) = "FAMILIAR A CARGO") _
                                               AndAlso CStr(row("SALUD")) = "INCAPACITADO" _
                                               AndAlso CStr(row("ESTUDIO")) = "PREESCOLAR" _
                                               AndAlso CByte(row("TIPO_CONSTANCIA_ESCOLAR")) <> Nothing _
                                               AndAlso Not (CDate(row("ALTA")) > udtFechaCorte)
                                            Select row

            Dim intEdad As Short = If(drowFamiliar.IsNull("NACIMIENTO"), CShort(0), CShort(BrareTor.oCodigo.CalculaEdad(CDate(drowFamiliar("NACIMIENTO")), M_PERIODO.LIQD)))
            Dim intAnio As Short = CShort(drowFamiliar("ANIO_LECTIVO"))
            Dim byteConstancia As Byte = CByte(drowFamiliar("TIPO_CONSTANCIA_ESCOLAR"))

            ' Same school-year rule as HIJOSPREN, applied with no age test.
            If intAnio > intAnioLectivo Then
                intCantidad = intCantidad + 1
            Else
                If intAnio = intAnioLectivo Then
                    If Not blnConstanciasFinalizacion Then
                        intCantidad = intCantidad + 1
                    Else
                        If byteConstancia = 2 Then
                            intCantidad = intCantidad + 1
                        End If
                    End If
                End If
            End If


        Next

        Return intCantidad
    End Function

    ''' <summary>
    ''' Primary level, split like HIJOSPRE into a normal-health count with an age limit and an
    ''' incapacitated count without one.
    ''' </summary>
    Public Function HIJOSPRI(Optional grupo_familiar As Integer = Integer.MinValue) As Short
        Return HIJOSPRIN(grupo_familiar) + HIJOSPRIIN(grupo_familiar)
    End Function

    Public Function HIJOSPRIN(Optional grupo_familiar As Integer = Integer.MinValue) As Short

        Dim intCantidad As Short = 0
        Dim intEdadHijoEscolaridadDesdeNS = M_FUCIONES.SELECT_PARAMETROS_EDAD_ESCOLARIDAD_INFERIOR()
        Dim intAnioLectivo = M_FUCIONES.SELECT_PARAMETROS_ANIO_LECTIVO()
        Dim blnConstanciasFinalizacion = M_FUCIONES.SELECT_PARAMETROS_CONSTANCIA_FINALIZACION()

        Dim udtFechaCorte As Date = DateSerial(CInt(M_PERIODO.ANIO), M_PERIODO.MES + 1, 0)

        ' Same filter as HIJOSPREN but with ESTUDIO PRIMARIA. The age limit is again
        ' EDAD_ESCOLARIDAD_INFERIOR.
        For Each drowFamiliar As DataRow In From row As DataRow In dtLegajos_familiares
                                            Where row("ACTIVO") _
                                               AndAlso (grupo_familiar = Integer.MinValue OrElse row.IsNull("GRUPO_FAMILIAR") = False AndAlso CInt(row("GRUPO_FAMILIAR")) = grupo_familiar) _
                                               AndAlso row.IsNull("NACIMIENTO") = False _
                                               AndAlso (CStr(row("PARENTESCO")) = "HIJO" OrElse CStr(row("PARENTESCO")) = "FAMILIAR A CARGO") _
                                               AndAlso CStr(row("SALUD")) = "NORMAL" _
                                               AndAlso CStr(row("ESTUDIO")) = "PRIMARIA" _
                                               AndAlso CByte(row("TIPO_CONSTANCIA_ESCOLAR")) <> Nothing _
                                               AndAlso Not (CDate(row("ALTA")) > udtFechaCorte)
                                            Select row

            Dim intEdad As Short = BrareTor.oCodigo.CalculaEdad(CDate(drowFamiliar("NACIMIENTO")), M_PERIODO.LIQD)

            'verifica que sea. preescolar, escolar o universitario
            If intEdad <= intEdadHijoEscolaridadDesdeNS Then
                'escolar
                Dim intAnio As Short = CShort(drowFamiliar("ANIO_LECTIVO"))
                Dim byteConstancia As Byte = CByte(drowFamiliar("TIPO_CONSTANCIA_ESCOLAR"))

                If intAnio > intAnioLectivo Then
                    intCantidad = intCantidad + 1
                Else
                    If intAnio = intAnioLectivo Then
                        If Not blnConstanciasFinalizacion Then
                            intCantidad = intCantidad + 1
                        Else
                            If byteConstancia = 2 Then
                                intCantidad = intCantidad + 1
                            End If
                        End If
                    End If
                End If

            End If
        Next

        Return intCantidad
    End Function

    ''' <summary>
    ''' Incapacitated primary-level children, counted by the school-year rule alone.
    ''' </summary>
    Public Function HIJOSPRIIN(Optional grupo_familiar As Integer = Integer.MinValue) As Short
        Dim intCantidad As Short = 0
        Dim intAnioLectivo = M_FUCIONES.SELECT_PARAMETROS_ANIO_LECTIVO()
        Dim blnConstanciasFinalizacion = M_FUCIONES.SELECT_PARAMETROS_CONSTANCIA_FINALIZACION()

        Dim udtFechaCorte As Date = DateSerial(CInt(M_PERIODO.ANIO), M_PERIODO.MES + 1, 0)

        For Each drowFamiliar As DataRow In From row As DataRow In dtLegajos_familiares
                                            Where row("ACTIVO") _
                                               AndAlso (grupo_familiar = Integer.MinValue OrElse row.IsNull("GRUPO_FAMILIAR") = False AndAlso CInt(row("GRUPO_FAMILIAR")) = grupo_familiar) _
                                               AndAlso (CStr(row("PARENTESCO")) = "HIJO" OrElse CStr(row("PARENTESCO")) = "FAMILIAR A CARGO") _
                                               AndAlso CStr(row("SALUD")) = "INCAPACITADO" _
                                               AndAlso CStr(row("ESTUDIO")) = "PRIMARIA" _
                                               AndAlso CByte(row("TIPO_CONSTANCIA_ESCOLAR")) <> Nothing _
                                               AndAlso Not (CDate(row("ALTA")) > udtFechaCorte)
                                            Select row

            'escolar
            Dim intAnio As Short = CShort(drowFamiliar("ANIO_LECTIVO"))
            Dim byteConstancia As Byte = CByte(drowFamiliar("TIPO_CONSTANCIA_ESCOLAR"))

            If intAnio > intAnioLectivo Then
                intCantidad = intCantidad + 1
            Else
                If intAnio = intAnioLectivo Then
                    If Not blnConstanciasFinalizacion Then
                        intCantidad = intCantidad + 1
                    Else
                        If byteConstancia = 2 Then
                            intCantidad = intCantidad + 1
                        End If
                    End If
                End If
            End If

        Next

        Return intCantidad
    End Function

    ''' <summary>
    ''' Secondary level total, split the same way as the other levels.
    ''' </summary>
    Public Function HIJOSSEC(Optional grupo_familiar As Integer = Integer.MinValue) As Short
        Return HIJOSSECN(grupo_familiar) + HIJOSSECIN(grupo_familiar)
    End Function

    Public Function HIJOSSECN(Optional grupo_familiar As Integer = Integer.MinValue) As Short

        Dim intCantidad As Short = 0

        Dim intEdadHijoEscolaridadDesdeNS = M_FUCIONES.SELECT_PARAMETROS_EDAD_ESCOLARIDAD_INFERIOR()
        Dim intAnioLectivo = M_FUCIONES.SELECT_PARAMETROS_ANIO_LECTIVO()
        Dim blnConstanciasFinalizacion = M_FUCIONES.SELECT_PARAMETROS_CONSTANCIA_FINALIZACION()

        Dim udtFechaCorte As Date = DateSerial(CInt(M_PERIODO.ANIO), M_PERIODO.MES + 1, 0)

        ' SECUNDARIA shares the EDAD_ESCOLARIDAD_INFERIOR limit with the preschool and primary
        ' counts.
        For Each drowFamiliar As DataRow In From row As DataRow In dtLegajos_familiares
                                            Where row("ACTIVO") _
                                              AndAlso (grupo_familiar = Integer.MinValue OrElse row.IsNull("GRUPO_FAMILIAR") = False AndAlso CInt(row("GRUPO_FAMILIAR")) = grupo_familiar) _
                                              AndAlso row.IsNull("NACIMIENTO") = False _
                                              AndAlso (CStr(row("PARENTESCO")) = "HIJO" OrElse CStr(row("PARENTESCO")) = "FAMILIAR A CARGO") _
                                              AndAlso CStr(row("SALUD")) = "NORMAL" _
                                              AndAlso CStr(row("ESTUDIO")) = "SECUNDARIA" _
                                              AndAlso CByte(row("TIPO_CONSTANCIA_ESCOLAR")) <> Nothing _
                                              AndAlso Not (CDate(row("ALTA")) > udtFechaCorte)
                                            Select row



            Dim intEdad As Short = BrareTor.oCodigo.CalculaEdad(CDate(drowFamiliar("NACIMIENTO")), M_PERIODO.LIQD)

            'verifica que sea. preescolar, escolar o universitario
            If intEdad <= intEdadHijoEscolaridadDesdeNS Then
                'escolar
                Dim intAnio As Short = CShort(drowFamiliar("ANIO_LECTIVO"))
                Dim byteConstancia As Byte = CByte(drowFamiliar("TIPO_CONSTANCIA_ESCOLAR"))

                If intAnio > intAnioLectivo Then
                    intCantidad = intCantidad + 1
                Else
                    If intAnio = intAnioLectivo Then
                        If Not blnConstanciasFinalizacion Then
                            intCantidad = intCantidad + 1
                        Else
                            If byteConstancia = 2 Then
                                intCantidad = intCantidad + 1
                            End If
                        End If
                    End If
                End If
            End If
        Next

        Return intCantidad
    End Function

    ''' <summary>
    ''' Incapacitated secondary-level children. As in the other incapacitated variants, rows without
    ''' a birth date are not excluded.
    ''' </summary>
    Public Function HIJOSSECIN(Optional grupo_familiar As Integer = Integer.MinValue) As Short
        Dim intCantidad As Short = 0
        Dim intAnioLectivo = M_FUCIONES.SELECT_PARAMETROS_ANIO_LECTIVO()
        Dim blnConstanciasFinalizacion = M_FUCIONES.SELECT_PARAMETROS_CONSTANCIA_FINALIZACION()

        Dim udtFechaCorte As Date = DateSerial(CInt(M_PERIODO.ANIO), M_PERIODO.MES + 1, 0)
        For Each drowFamiliar As DataRow In From row As DataRow In dtLegajos_familiares
                                                Where row("ACTIVO") _
                                                    AndAlso (grupo_familiar = Integer.MinValue OrElse row.IsNull("GRUPO_FAMILIAR") = False AndAlso CInt(row("GRUPO_FAMILIAR")) = grupo_familiar) _
                                                    AndAlso (CStr(row("PARENTESCO")) = "HIJO" OrElse CStr(row("PARENTESCO")) = "FAMILIAR A CARGO") _
                                                    AndAlso CStr(row("SALUD")) = "INCAPACITADO" _
                                                    AndAlso CStr(row("ESTUDIO")) = "SECUNDARIA" _
                                                    AndAlso CByte(row("TIPO_CONSTANCIA_ESCOLAR")) <> Nothing _
                                                    AndAlso Not (CDate(row("ALTA")) > udtFechaCorte)
                                                Select row

            'escolar
            Dim intAnio As Short = CShort(drowFamiliar("ANIO_LECTIVO"))
            Dim byteConstancia As Byte = CByte(drowFamiliar("TIPO_CONSTANCIA_ESCOLAR"))

            If intAnio > intAnioLectivo Then
                intCantidad = intCantidad + 1
            Else
                If intAnio = intAnioLectivo Then
                    If Not blnConstanciasFinalizacion Then
                        intCantidad = intCantidad + 1
                    Else
                        If byteConstancia = 2 Then
                            intCantidad = intCantidad + 1
                        End If
                    End If
                End If
            End If

        Next

        Return intCantidad
    End Function

    ''' <summary>
    ''' Tertiary level total.
    ''' </summary>
    Public Function HIJOSTER(Optional grupo_familiar As Integer = Integer.MinValue) As Short
        Return HIJOSTERN(grupo_familiar) + HIJOSTERIN(grupo_familiar)
    End Function

    Public Function HIJOSTERN(Optional grupo_familiar As Integer = Integer.MinValue) As Short

        Dim intCantidad As Short = 0

        ' Tertiary and university counts use the EDAD_ESCOLARIDAD_SUPERIOR limit instead of the
        ' lower one used by the school levels.
        Dim intEdadHijoEscolaridadSuperiorTermina = M_FUCIONES.SELECT_PARAMETROS_EDAD_ESCOLARIDAD_SUPERIOR()
        Dim intAnioLectivo = M_FUCIONES.SELECT_PARAMETROS_ANIO_LECTIVO()
        Dim blnConstanciasFinalizacion = M_FUCIONES.SELECT_PARAMETROS_CONSTANCIA_FINALIZACION()

        Dim udtFechaCorte As Date = DateSerial(CInt(M_PERIODO.ANIO), M_PERIODO.MES + 1, 0)

        For Each drowFamiliar As DataRow In From row As DataRow In dtLegajos_familiares
                                               Where row("ACTIVO") _
                                               AndAlso (grupo_familiar = Integer.MinValue OrElse row.IsNull("GRUPO_FAMILIAR") = False AndAlso CInt(row("GRUPO_FAMILIAR")) = grupo_familiar) _
                                               AndAlso row.IsNull("NACIMIENTO") = False _
                                               AndAlso (CStr(row("PARENTESCO")) = "HIJO" OrElse CStr(row("PARENTESCO")) = "FAMILIAR A CARGO") _
                                               AndAlso CStr(row("SALUD")) = "NORMAL" _
                                               AndAlso CStr(row("ESTUDIO")) = "TERCIARIO" _
                                               AndAlso CByte(row("TIPO_CONSTANCIA_ESCOLAR")) <> Nothing _
                                               AndAlso Not (CDate(row("ALTA")) > udtFechaCorte)
                                               Select row


            Dim intEdad As Short = BrareTor.oCodigo.CalculaEdad(CDate(drowFamiliar("NACIMIENTO")), M_PERIODO.LIQD)

            'verifica que sea. preescolar, escolar o universitario
            If intEdad <= intEdadHijoEscolaridadSuperiorTermina Then
                Dim intAnio As Short = CShort(drowFamiliar("ANIO_LECTIVO"))
                Dim byteConstancia As Byte = CByte(drowFamiliar("TIPO_CONSTANCIA_ESCOLAR"))

                If intAnio > intAnioLectivo Then
                    intCantidad = intCantidad + 1
                Else
                    If intAnio = intAnioLectivo Then
                        If Not blnConstanciasFinalizacion Then
                            intCantidad = intCantidad + 1
                        Else
                            If byteConstancia = 2 Then
                                intCantidad = intCantidad + 1
                            End If
                        End If
                    End If
                End If

            End If
        Next

        Return intCantidad
    End Function

    ''' <summary>
    ''' Incapacitated tertiary-level children, decided by the school-year rule only.
    ''' </summary>
    Public Function HIJOSTERIN(Optional grupo_familiar As Integer = Integer.MinValue) As Short
        Dim intCantidad As Short = 0
        Dim intAnioLectivo = M_FUCIONES.SELECT_PARAMETROS_ANIO_LECTIVO()
        Dim blnConstanciasFinalizacion = M_FUCIONES.SELECT_PARAMETROS_CONSTANCIA_FINALIZACION()


        Dim udtFechaCorte As Date = DateSerial(CInt(M_PERIODO.ANIO), M_PERIODO.MES + 1, 0)

        For Each drowFamiliar As DataRow In From row As DataRow In dtLegajos_familiares
                                            Where row("ACTIVO") _
                                            AndAlso (grupo_familiar = Integer.MinValue OrElse row.IsNull("GRUPO_FAMILIAR") = False AndAlso CInt(row("GRUPO_FAMILIAR")) = grupo_familiar) _
                                            AndAlso (CStr(row("PARENTESCO")) = "HIJO" OrElse CStr(row("PARENTESCO")) = "FAMILIAR A CARGO") _
                                            AndAlso CStr(row("SALUD")) = "INCAPACITADO" _
                                            AndAlso CStr(row("ESTUDIO")) = "TERCIARIO" _
                                            AndAlso CByte(row("TIPO_CONSTANCIA_ESCOLAR")) <> Nothing _
                                            AndAlso Not (CDate(row("ALTA")) > udtFechaCorte)
                                            Select row


            Dim intAnio As Short = CShort(drowFamiliar("ANIO_LECTIVO"))
            Dim byteConstancia As Byte = CByte(drowFamiliar("TIPO_CONSTANCIA_ESCOLAR"))

            If intAnio > intAnioLectivo Then
                intCantidad = intCantidad + 1
            Else
                If intAnio = intAnioLectivo Then
                    If Not blnConstanciasFinalizacion Then
                        intCantidad = intCantidad + 1
                    Else
                        If byteConstancia = 2 Then
                            intCantidad = intCantidad + 1
                        End If
                    End If
                End If
            End If

        Next

        Return intCantidad
    End Function

    ''' <summary>
    ''' University level total.
    ''' </summary>
    Public Function HIJOSUNI(Optional grupo_familiar As Integer = Integer.MinValue) As Short
        Return HIJOSUNIN(grupo_familiar) + HIJOSUNIIN(grupo_familiar)
    End Function

    Public Function HIJOSUNIN(Optional grupo_familiar As Integer = Integer.MinValue) As Short

        Dim intCantidad As Short = 0
        Dim intEdadHijoEscolaridadSuperiorTermina = M_FUCIONES.SELECT_PARAMETROS_EDAD_ESCOLARIDAD_SUPERIOR()
        Dim intAnioLectivo = M_FUCIONES.SELECT_PARAMETROS_ANIO_LECTIVO()
        Dim blnConstanciasFinalizacion = M_FUCIONES.SELECT_PARAMETROS_CONSTANCIA_FINALIZACION()

        Dim udtFechaCorte As Date = DateSerial(CInt(M_PERIODO.ANIO), M_PERIODO.MES + 1, 0)

        ' ESTUDIO must equal UNIVERSIDAD. A child whose ESTUDIO matches none of the level names is
        ' counted by no level function, though HIJOSN may still count them.
        For Each drowFamiliar As DataRow In From row As DataRow In dtLegajos_familiares
                                           Where row("ACTIVO") _
                                           AndAlso (grupo_familiar = Integer.MinValue OrElse row.IsNull("GRUPO_FAMILIAR") = False AndAlso CInt(row("GRUPO_FAMILIAR")) = grupo_familiar) _
                                           AndAlso row.IsNull("NACIMIENTO") = False _
                                           AndAlso (CStr(row("PARENTESCO")) = "HIJO" OrElse CStr(row("PARENTESCO")) = "FAMILIAR A CARGO") _
                                           AndAlso CStr(row("SALUD")) = "NORMAL" _
                                           AndAlso CStr(row("ESTUDIO")) = "UNIVERSIDAD" _
                                           AndAlso CByte(row("TIPO_CONSTANCIA_ESCOLAR")) <> Nothing _
                                           AndAlso Not (CDate(row("ALTA")) > udtFechaCorte)
                                           Select row


            Dim intEdad As Short = BrareTor.oCodigo.CalculaEdad(CDate(drowFamiliar("NACIMIENTO")), M_PERIODO.LIQD)

            'verifica que sea. preescolar, escolar o universitario
            If intEdad <= intEdadHijoEscolaridadSuperiorTermina Then
                Dim intAnio As Short = CShort(drowFamiliar("ANIO_LECTIVO"))
                Dim byteConstancia As Byte = CByte(drowFamiliar("TIPO_CONSTANCIA_ESCOLAR"))

                If intAnio > intAnioLectivo Then
                    intCantidad = intCantidad + 1
                Else
                    If intAnio = intAnioLectivo Then
                        If Not blnConstanciasFinalizacion Then
                            intCantidad = intCantidad + 1
                        Else
                            If byteConstancia = 2 Then
                                intCantidad = intCantidad + 1
                            End If
                        End If
                    End If
                End If

            End If
        Next

        Return intCantidad
    End Function

    ''' <summary>
    ''' Incapacitated university-level children, with no age limit.
    ''' </summary>
    Public Function HIJOSUNIIN(Optional grupo_familiar As Integer = Integer.MinValue) As Short

        Dim intCantidad As Short = 0
        Dim intAnioLectivo = M_FUCIONES.SELECT_PARAMETROS_ANIO_LECTIVO()
        Dim blnConstanciasFinalizacion = M_FUCIONES.SELECT_PARAMETROS_CONSTANCIA_FINALIZACION()

        Dim udtFechaCorte As Date = DateSerial(CInt(M_PERIODO.ANIO), M_PERIODO.MES + 1, 0)

        For Each drowFamiliar As DataRow In From row As DataRow In dtLegajos_familiares
                                            Where row("ACTIVO") _
                                               AndAlso (grupo_familiar = Integer.MinValue OrElse row.IsNull("GRUPO_FAMILIAR") = False AndAlso CInt(row("GRUPO_FAMILIAR")) = grupo_familiar) _
                                               AndAlso (CStr(row("PARENTESCO")) = "HIJO" OrElse CStr(row("PARENTESCO")) = "FAMILIAR A CARGO") _
                                               AndAlso CStr(row("SALUD")) = "INCAPACITADO" _
                                               AndAlso CStr(row("ESTUDIO")) = "UNIVERSIDAD" _
                                               AndAlso CByte(row("TIPO_CONSTANCIA_ESCOLAR")) <> Nothing _
                                               AndAlso Not (CDate(row("ALTA")) > udtFechaCorte)
                                            Select row


            Dim intAnio As Short = CShort(drowFamiliar("ANIO_LECTIVO"))
            Dim byteConstancia As Byte = CByte(drowFamiliar("TIPO_CONSTANCIA_ESCOLAR"))

            If intAnio > intAnioLectivo Then
                intCantidad = intCantidad + 1
            Else
                If intAnio = intAnioLectivo Then
                    If Not blnConstanciasFinalizacion Then
                        intCantidad = intCantidad + 1
                    Else
                        If byteConstancia = 2 Then
                            intCantidad = intCantidad + 1
                        End If
                    End If
                End If
            End If

        Next

        Return intCantidad
    End Function

    ''' <summary>
    ''' Reads one column of DEJOS_TAB_PORC for the legajo's dejos_regjub code; the four PORC
    ''' functions differ only in the column. When no row matches, ExecuteScalar returns Nothing and
    ''' CSng turns it into 0.
    ''' </summary>
    Public Function PORCAPJU() As Single
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT JU_AP FROM DEJOS_TAB_PORC WHERE CODIGO = @CODIGO", cn)
                cmd.Parameters.AddWithValue("@CODIGO", drowLegajo("dejos_regjub"))
                Return CSng(cmd.ExecuteScalar())
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Same lookup, OS_AP column.
    ''' </summary>
    Public Function PORCAPOS() As Single
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT OS_AP FROM DEJOS_TAB_PORC WHERE CODIGO = @CODIGO", cn)
                cmd.Parameters.AddWithValue("@CODIGO", drowLegajo("dejos_regjub"))
                Return CSng(cmd.ExecuteScalar())
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Same lookup, JU_CONT column.
    ''' </summary>
    Public Function PORCCONTJU() As Single
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT JU_CONT FROM DEJOS_TAB_PORC WHERE CODIGO = @CODIGO", cn)
                cmd.Parameters.AddWithValue("@CODIGO", drowLegajo("dejos_regjub"))
                Return CSng(cmd.ExecuteScalar())
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Same lookup, OS_CONT column.
    ''' </summary>
    Public Function PORCCONTOS() As Single
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT OS_CONT FROM DEJOS_TAB_PORC WHERE CODIGO = @CODIGO", cn)
                cmd.Parameters.AddWithValue("@CODIGO", drowLegajo("dejos_regjub"))
                Return CSng(cmd.ExecuteScalar())
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Days from LEGAJOS_DESCUENTOS for the period. ISNULL maps a null DIAS to 0, and a missing row
    ''' gives Nothing, which CDec turns into 0. With several rows, only the first is read.
    ''' </summary>
    Public Function DIDE() As Decimal
        DIDE = 0
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT ISNULL(DIAS, 0) FROM LEGAJOS_DESCUENTOS WHERE LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES", cn)
                cmd.Parameters.AddWithValue("@LEGAJO", LEGAJO)
                cmd.Parameters.AddWithValue("@ANIO", M_PERIODO.ANIO)
                cmd.Parameters.AddWithValue("@MES", M_PERIODO.MES)
                DIDE = CDec(cmd.ExecuteScalar())
            End Using
            Return DIDE
        End Using
    End Function

    ''' <summary>
    ''' True unless the period has a licence or a falta with PRESENTISMO = 0. A licence counts when
    ''' it starts on or before LIQH and ends on or after LIQD, so partial overlaps also clear PRES.
    ''' </summary>
    Public Function PRES() As Boolean
        PRES = True

        Dim intcount As Integer = 0

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LEGAJOS_LICENCIAS WHERE LEGAJO = @LEGAJO AND DESDE <= @HASTA AND HASTA >= @DESDE AND PRESENTISMO = 0", cn)
                cmd.Parameters.AddWithValue("@LEGAJO", LEGAJO)
                ' Dates are sent as yyyyMMdd strings, a format SQL Server reads the same way under
                ' any language setting.
                cmd.Parameters.AddWithValue("@HASTA", Format(M_PERIODO.LIQH, "yyyyMMdd"))
                cmd.Parameters.AddWithValue("@DESDE", Format(M_PERIODO.LIQD, "yyyyMMdd"))
                intcount = CInt(cmd.ExecuteScalar())
                If intcount > 0 Then PRES = False
            End Using
        End Using

        ' The faltas query runs only when no licence has already cleared PRES.
        If PRES = True Then
            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()

                Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LEGAJOS_FALTAS WHERE LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND PRESENTISMO = 0", cn)
                    cmd.Parameters.AddWithValue("@LEGAJO", LEGAJO)
                    cmd.Parameters.AddWithValue("@ANIO", CInt(M_PERIODO.ANIO))
                    cmd.Parameters.AddWithValue("@MES", CInt(M_PERIODO.MES))
                    intcount = CInt(cmd.ExecuteScalar())
                    If intcount > 0 Then PRES = False
                End Using
            End Using
        End If
    End Function

    ''' <summary>
    ''' Both faltas counts delegate to BrareTor.oCodigo.Faltas for the period and differ only in the
    ''' last argument.
    ''' </summary>
    Public Function FALINJ() As Integer
        Return BrareTor.oCodigo.Faltas(LEGAJO, M_PERIODO.ANIO, M_PERIODO.MES, 2)
    End Function

    Public Function FALJUS() As Integer
        Return BrareTor.oCodigo.Faltas(LEGAJO, M_PERIODO.ANIO, M_PERIODO.MES, 1)
    End Function

    ''' <summary>
    ''' Months 1-6 use the first semester and months 7-12 the second.
    ''' </summary>
    Public Function SAC(Optional solo_tipo_remunerativos As Boolean = False) As Decimal
        If M_PERIODO.MES < 7 Then
            Return SAC(M_PERIODO.ANIO, 1, solo_tipo_remunerativos)
        Else
            Return SAC(M_PERIODO.ANIO, 2, solo_tipo_remunerativos)
        End If
    End Function

    ''' <summary>
    ''' Semester SAC base. For each month with worked days, it adds the receipt amounts of SAC = 1
    ''' concepts (type 2 subtracted, every other type added) and keeps the highest monthly total. It
    ''' then prorates that total by the semester's worked days over 360.
    ''' </summary>
    Public Function SAC(pAnio As Short, semestre As Byte, solo_tipo_remunerativo As Boolean) As Decimal

        SAC = 0

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
        cn.Open()

        Dim cmd As SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader

        ' Returns 0 when the legajo has no LEGAJOS row; the row's columns are not used further.
        cmd = New SqlClient.SqlCommand("SELECT * FROM LEGAJOS WHERE LEGAJO = @LEGAJO", cn)
        cmd.Parameters.AddWithValue("@LEGAJO", LEGAJO)
        dr = cmd.ExecuteReader
        If dr.Read = False Then
            dr.Close()
            Return 0
        End If

        Dim sac_sueldo As Double
        Dim comando As String
        Dim Cant_dias_trabajados_mes_30 As Single
        Dim Cant_dias_trabajados_total_meses_del_semestre As Single
        Dim sql_cmd As SqlClient.SqlCommand
        Dim sql_dr As SqlClient.SqlDataReader
        Dim monto_remun_i As Double
        Dim Cant_dias_trab_mesi_30_max As Single
        Dim conc As ClassConceptoLiquidacion

        sac_sueldo = 0.0#
        For meses As Short = 1 To 6

            ' Maps the loop index to a calendar month. For example, semester 2 with index 3 gives
            ' 3 + 6 = 9.
            Dim mes As Short = meses + (semestre - 1) * 6

            ' Months with no worked days are skipped entirely, so neither their pay nor their days
            ' affect the result.
            Cant_dias_trabajados_mes_30 = CSng(DIAST30(pAnio, mes))
            If Cant_dias_trabajados_mes_30 > 0 Then
                If solo_tipo_remunerativo = False Then
                    comando = "SELECT CONCEPTOS.CODIGO, CONCEPTOS.TIPO, MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO" &
                                                        " WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES  AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO AND CONCEPTOS.SAC = 1"
                Else
                    ' With solo_tipo_remunerativo, only TIPO = 1 concepts are read from the
                    ' receipts, so nothing is subtracted for them.
                    comando = "SELECT CONCEPTOS.CODIGO, CONCEPTOS.TIPO, MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO" &
                                                       " WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES  AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO AND CONCEPTOS.SAC = 1 AND CONCEPTOS.TIPO = 1"

                End If
                sql_cmd = New SqlClient.SqlCommand(comando, cn)
                sql_cmd.Parameters.AddWithValue("@ANIO", CInt(pAnio))
                sql_cmd.Parameters.AddWithValue("@MES", CInt(mes))
                sql_cmd.Parameters.AddWithValue("@LEGAJO", LEGAJO)

                sql_dr = sql_cmd.ExecuteReader
                monto_remun_i = 0.0#
                Do While sql_dr.Read

                    ' Every type other than 2 is added, so any type selected by the query counts
                    ' as positive.
                    If CByte(sql_dr("tipo")) <> 2 Then
                        monto_remun_i = monto_remun_i + CDec(sql_dr("monto"))
                    Else
                        monto_remun_i = monto_remun_i - CDec(sql_dr("monto"))
                    End If
                Loop
                ' For the period's own month, the in-memory concepts of
                ' ColeccionConceptosLiquidacion marked computa_SAC are added on top of any stored
                ' receipt rows, with the same sign rule.
                If pAnio = M_PERIODO.ANIO And M_PERIODO.MES = mes Then
                    For Each conc In ColeccionConceptosLiquidacion
                        If conc.computa_SAC = True Then
                            If conc.tipo <> 2 Then
                                monto_remun_i = monto_remun_i + conc.ValorMonto
                            Else
                                monto_remun_i = monto_remun_i - conc.ValorMonto
                            End If
                        End If
                    Next
                End If
                ' Only a strictly higher month replaces the kept one. A semester whose months all
                ' total 0 or less keeps the starting 0.
                If sac_sueldo < monto_remun_i Then
                    sac_sueldo = monto_remun_i
                End If

                ' Days are summed only over months that passed the worked-days test, so they match
                ' the months considered.
                Cant_dias_trabajados_total_meses_del_semestre = Cant_dias_trabajados_total_meses_del_semestre + Cant_dias_trabajados_mes_30
            End If
        Next

        Cant_dias_trab_mesi_30_max = Cant_dias_trabajados_total_meses_del_semestre

        ' Example: a best month of 120000 with 150 days gives 120000 * 150 / 360 = 50000. With
        ' only 20 days, the floor of 30 applies and gives 120000 * 30 / 360 = 10000.
        If Cant_dias_trab_mesi_30_max >= 30 Then
            SAC = CDec((sac_sueldo * Cant_dias_trab_mesi_30_max) / 360)
        Else
            SAC = CDec((sac_sueldo * 30) / 360)
        End If
        End Using
    End Function

    Public Function SACRE() As Decimal
        If M_PERIODO.MES < 7 Then
            Return SACRE(M_PERIODO.ANIO, 1)
        Else
            Return SACRE(M_PERIODO.ANIO, 2)
        End If

    End Function

    ''' <summary>
    ''' Reads every SAC receipt row of the semester in one query and splits it by month in memory.
    ''' Each month gets two totals: one adds types 1 and 4 and subtracts 2, the other only adds 1
    ''' and subtracts 2. The month is chosen by the first total, and the second is prorated.
    ''' </summary>
    Public Function SACRE(pAnio As Short, semestre As Byte) As Decimal

        Dim resultado As Decimal = 0

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            ' Semester 1 gives months 1-6 and semester 2 gives 7-12, the same range the loop walks
            ' below.
            Dim mesDesde As Short = 1 + (semestre - 1) * 6
            Dim mesHasta As Short = mesDesde + 5

            Dim sqlCommand As String = "
            SELECT 
                LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO,
                LIQUIDACIONES_RECIBOS_CONCEPTOS.MES,
                LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO,
                LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO,
                LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO,
                CONCEPTOS.TIPO
            FROM 
                LIQUIDACIONES_RECIBOS_CONCEPTOS
            INNER JOIN 
                CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO
            WHERE 
                LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO AND 
                LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND 
                LIQUIDACIONES_RECIBOS_CONCEPTOS.MES BETWEEN @MES_DESDE AND @MES_HASTA AND
                CONCEPTOS.SAC = 1 AND 
                CONCEPTOS.TIPO IN (1, 2, 4)
        "

            Dim sqlcmdRemunerative As New SqlClient.SqlCommand(sqlCommand, cn)
            sqlcmdRemunerative.Parameters.AddWithValue("@LEGAJO", LEGAJO)
            sqlcmdRemunerative.Parameters.AddWithValue("@ANIO", pAnio)
            sqlcmdRemunerative.Parameters.AddWithValue("@MES_DESDE", mesDesde)
            sqlcmdRemunerative.Parameters.AddWithValue("@MES_HASTA", mesHasta)

            Dim sadaRemunerative As New SqlClient.SqlDataAdapter(sqlcmdRemunerative)
            Dim dtRecibos As New DataTable
            sadaRemunerative.Fill(dtRecibos)

            Dim dayOffMonthValue As New Decimal(0)
            Dim dayOffMonthValueNonRemunerative As New Decimal(0)
            Dim factorMes As Single = 0.0
            For j As Short = 0 To 5

                Dim mes As Short = mesDesde + j

                Dim diasTrabajados As Single = CSng(DIAST30(pAnio, mes))

                If diasTrabajados > 0 Then

                    ' Filters the single semester result by month number, so no query runs inside
                    ' the loop.
                    Dim items As DataRow() = dtRecibos.Select("MES = " & mes)

                    Dim grossAmountItem As New Decimal(0)
                    Dim grossAmountItemNR As New Decimal(0)

                    For Each drowRecibo As DataRow In items

                        Dim conceptoTipo As Byte = CByte(drowRecibo("TIPO"))
                        Dim conceptoMonto As Decimal = CDec(drowRecibo("MONTO"))

                        Select Case conceptoTipo
                            Case Is = 1
                                grossAmountItem += conceptoMonto
                                grossAmountItemNR += conceptoMonto
                            Case Is = 2
                                grossAmountItem -= conceptoMonto

                                grossAmountItemNR -= conceptoMonto
                            Case Is = 4
                                grossAmountItem += conceptoMonto
                        End Select

                    Next


                    ' The period's own month also takes the in-memory concepts, with the same
                    ' split by type.
                    If pAnio = M_PERIODO.ANIO And M_PERIODO.MES = mes Then
                        For Each concepto As ClassConceptoLiquidacion In ColeccionConceptosLiquidacion
                            If concepto.computa_SAC Then

                                Select Case concepto.tipo
                                    Case Is = 1
                                        grossAmountItem += concepto.ValorMonto()
                                        grossAmountItemNR += concepto.ValorMonto()
                                    Case Is = 2
                                        grossAmountItem -= concepto.ValorMonto()

                                        grossAmountItemNR -= concepto.ValorMonto()
                                    Case Is = 4
                                        grossAmountItem += concepto.ValorMonto()
                                End Select

                            End If
                        Next
                    End If

                    ' Ties replace the kept month, so among equal totals the later month wins. A
                    ' month totalling 0 also replaces the initial 0.
                    If Not grossAmountItem < dayOffMonthValue Then
                        dayOffMonthValue = grossAmountItem
                        dayOffMonthValueNonRemunerative = grossAmountItemNR
                    End If

                    factorMes += diasTrabajados

                End If

            Next

            ' Same proration as SAC: at least 30 days uses the day total, fewer uses 30. Example:
            ' a type-1 minus type-2 total of 90000 in the chosen month with 180 days gives 45000.
            If (factorMes >= 30) Then
                resultado = CDec((dayOffMonthValueNonRemunerative * CDec(factorMes)) / 360)
            Else
                resultado = CDec((dayOffMonthValueNonRemunerative * 30) / 360)
            End If

        End Using

        Return resultado

    End Function

    Public Function SACNR() As Decimal
        If M_PERIODO.MES < 7 Then
            Return SACNR(M_PERIODO.ANIO, 1)
        Else
            Return SACNR(M_PERIODO.ANIO, 2)
        End If
    End Function

    ''' <summary>
    ''' Same semester choice as SACNR, passing along the concept code to leave out.
    ''' </summary>
    Public Function SACNRI(ByVal codigo_mayor_dedicacion As Integer) As Decimal
        If M_PERIODO.MES < 7 Then
            Return SACNRI(M_PERIODO.ANIO, 1, codigo_mayor_dedicacion)
        Else
            Return SACNRI(M_PERIODO.ANIO, 2, codigo_mayor_dedicacion)
        End If
    End Function

    ''' <summary>
    ''' Like SACRE, but the second total keeps only type 4 amounts. The result prorates the type-4
    ''' part of the month with the highest overall total.
    ''' </summary>
    Public Function SACNR(pAnio As Short, semestre As Byte) As Decimal

        Dim resultado As Decimal = 0

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Dim mesDesde As Short = 1 + (semestre - 1) * 6
            Dim mesHasta As Short = mesDesde + 5

            Dim sqlCommand As String = "
            SELECT 
                LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO,
                LIQUIDACIONES_RECIBOS_CONCEPTOS.MES,
                LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO,
                LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO,
                LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO,
                CONCEPTOS.TIPO
            FROM 
                LIQUIDACIONES_RECIBOS_CONCEPTOS
            INNER JOIN 
                CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO
            WHERE 
                LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO AND 
                LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND 
                LIQUIDACIONES_RECIBOS_CONCEPTOS.MES BETWEEN @MES_DESDE AND @MES_HASTA AND
                CONCEPTOS.SAC = 1 AND 
                CONCEPTOS.TIPO IN (1, 2, 4)
        "

            Dim sqlcmdRemunerative As New SqlClient.SqlCommand(sqlCommand, cn)
            sqlcmdRemunerative.Parameters.AddWithValue("@LEGAJO", LEGAJO)
            sqlcmdRemunerative.Parameters.AddWithValue("@ANIO", pAnio)
            sqlcmdRemunerative.Parameters.AddWithValue("@MES_DESDE", mesDesde)
            sqlcmdRemunerative.Parameters.AddWithValue("@MES_HASTA", mesHasta)

            Dim sadaRemunerative As New SqlClient.SqlDataAdapter(sqlcmdRemunerative)
            Dim dtRecibos As New DataTable
            sadaRemunerative.Fill(dtRecibos)

            Dim dayOffMonthValue As New Decimal(0)
            Dim dayOffMonthValueNonRemunerative As New Decimal(0)
            Dim factorMes As Single = 0.0
            For j As Short = 0 To 5

                Dim mes As Short = mesDesde + j

                Dim diasTrabajados As Single = CSng(DIAST30(pAnio, mes))

                If diasTrabajados > 0 Then

                    Dim items As DataRow() = dtRecibos.Select("MES = " & mes)

                    Dim grossAmountItem As New Decimal(0)
                    Dim grossAmountItemNR As New Decimal(0)

                    For Each drowRecibo As DataRow In items

                        Dim conceptoTipo As Byte = CByte(drowRecibo("TIPO"))
                        Dim conceptoMonto As Decimal = CDec(drowRecibo("MONTO"))

                        ' Type 4 feeds both totals; types 1 and 2 feed only the overall one.
                        Select Case conceptoTipo
                            Case Is = 1
                                grossAmountItem += conceptoMonto

                            Case Is = 2
                                grossAmountItem -= conceptoMonto
                            Case Is = 4
                                grossAmountItem += conceptoMonto
                                grossAmountItemNR += conceptoMonto
                        End Select

                    Next


                    If pAnio = M_PERIODO.ANIO And M_PERIODO.MES = mes Then
                        For Each concepto As ClassConceptoLiquidacion In ColeccionConceptosLiquidacion
                            If concepto.computa_SAC Then

                                Select Case concepto.tipo
                                    Case Is = 1
                                        grossAmountItem += concepto.ValorMonto()

                                    Case Is = 2
                                        grossAmountItem -= concepto.ValorMonto()

                                    Case Is = 4
                                        grossAmountItem += concepto.ValorMonto()
                                        grossAmountItemNR += concepto.ValorMonto()
                                End Select

                            End If
                        Next
                    End If

                    ' Example: month A and month B both total 100 overall, with type-4 parts of 10
                    ' and 30. The tie lets the later month B win, so 30 is prorated.
                    If Not grossAmountItem < dayOffMonthValue Then
                        dayOffMonthValue = grossAmountItem
                        dayOffMonthValueNonRemunerative = grossAmountItemNR
                    End If

                    factorMes += diasTrabajados

                End If

            Next

            ' Proration uses the same 30-day floor as the other SAC functions.
            If (factorMes >= 30) Then
                resultado = CDec((dayOffMonthValueNonRemunerative * CDec(factorMes)) / 360)
            Else
                resultado = CDec((dayOffMonthValueNonRemunerative * 30) / 360)
            End If

        End Using

        Return resultado

    End Function

    ''' <summary>
    ''' Month-by-month version of SACNR. It skips receipt rows and in-memory concepts whose code is
    ''' codigo_mayor_dedicacion, and classifies types through the oCONCEPTOS constants instead of
    ''' literal numbers.
    ''' </summary>
    Public Function SACNRI(pAnio As Short, semestre As Byte, codigo_mayor_dedicacion As Integer) As Decimal

        SACNRI = 0

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
        cn.Open()

        Dim cmd As SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader

        cmd = New SqlClient.SqlCommand("SELECT * FROM LEGAJOS WHERE LEGAJO = @LEGAJO", cn)
        cmd.Parameters.AddWithValue("@LEGAJO", LEGAJO)
        dr = cmd.ExecuteReader
        If dr.Read = False Then
            dr.Close()
            Return 0
        End If

        Dim sac_sueldo As Decimal
        Dim sac_sueldoNR As Decimal = 0
        Dim monto_remun_i As Decimal
        Dim monto_remun_iNR As Decimal
        Dim Cant_dias_trab_mesi_30_max As Single
        Dim Cant_dias_trabajados_total_meses_del_semestre As Single

        sac_sueldo = 0.0#
        For meses As Short = 1 To 6

            Dim mes As Short = meses + (semestre - 1) * 6

            Dim Cant_dias_trabajados_mes_30 As Single = CSng(DIAST30(pAnio, mes))
            If Cant_dias_trabajados_mes_30 > 0 Then

                Dim sql_cmd As New SqlClient.SqlCommand("SELECT CONCEPTOS.CODIGO, CONCEPTOS.TIPO, LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO" &
                                                            " WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES  AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO AND CONCEPTOS.SAC = 1 AND (CONCEPTOS.TIPO = 1 OR CONCEPTOS.TIPO = 2 OR CONCEPTOS.TIPO = 4)", cn)
                sql_cmd.Parameters.AddWithValue("@ANIO", CInt(pAnio))
                sql_cmd.Parameters.AddWithValue("@MES", CInt(mes))
                sql_cmd.Parameters.AddWithValue("@LEGAJO", LEGAJO)

                Dim sql_dr As SqlClient.SqlDataReader = sql_cmd.ExecuteReader

                monto_remun_i = 0.0#
                monto_remun_iNR = 0.0#

                Do While sql_dr.Read

                    ' The excluded code is skipped before any type test, so it affects neither
                    ' total.
                    If CInt(sql_dr("CODIGO")) <> codigo_mayor_dedicacion Then

                        If CByte(sql_dr("tipo")) = oCONCEPTOS.TIPO_REMUNERATIVO Then
                            monto_remun_i = monto_remun_i + CDec(sql_dr("monto"))
                        ElseIf CByte(sql_dr("tipo")) = oCONCEPTOS.TIPO_DESCUENTO Then
                            monto_remun_i = monto_remun_i - CDec(sql_dr("monto"))
                        ElseIf CByte(sql_dr("tipo")) = oCONCEPTOS.TIPO_NO_REMUNERATIVO Then
                            monto_remun_i = monto_remun_i + CDec(sql_dr("monto"))
                            monto_remun_iNR = monto_remun_iNR + CDec(sql_dr("monto"))
                        End If

                    End If

                Loop

                If pAnio = M_PERIODO.ANIO And M_PERIODO.MES = mes Then

                    Dim conc As ClassConceptoLiquidacion
                    For Each conc In ColeccionConceptosLiquidacion

                        If conc.Codigo <> codigo_mayor_dedicacion Then
                            If conc.computa_SAC Then
                                If conc.tipo = oCONCEPTOS.TIPO_REMUNERATIVO Then
                                    monto_remun_i = monto_remun_i + conc.ValorMonto
                                ElseIf conc.tipo = oCONCEPTOS.TIPO_DESCUENTO Then
                                    monto_remun_i = monto_remun_i - conc.ValorMonto
                                ElseIf conc.tipo = oCONCEPTOS.TIPO_NO_REMUNERATIVO Then
                                    monto_remun_i = monto_remun_i + conc.ValorMonto
                                    monto_remun_iNR = monto_remun_iNR + conc.ValorMonto
                                End If
                            End If
                        End If
                    Next

                End If

                ' Ties replace the kept month here as well, so the later of equal months supplies
                ' sac_sueldoNR.
                If Not sac_sueldo > monto_remun_i Then
                    sac_sueldo = monto_remun_i
                    sac_sueldoNR = monto_remun_iNR
                End If

                Cant_dias_trabajados_total_meses_del_semestre = Cant_dias_trabajados_total_meses_del_semestre + Cant_dias_trabajados_mes_30
            End If
        Next

        Cant_dias_trab_mesi_30_max = Cant_dias_trabajados_total_meses_del_semestre

        ' Prorates the TIPO_NO_REMUNERATIVO total of the chosen month with the same 30-day floor.
        If Cant_dias_trab_mesi_30_max >= 30 Then
            SACNRI = CDec((sac_sueldoNR * Cant_dias_trab_mesi_30_max) / 360)
        Else
            SACNRI = CDec((sac_sueldoNR * 30) / 360)
        End If
        End Using

    End Function

    Public Function RESAC() As Decimal

        If M_PERIODO.MES < 7 Then
            Return RESAC(M_PERIODO.ANIO, 1)
        Else
            Return RESAC(M_PERIODO.ANIO, 2)
        End If

    End Function

    ''' <summary>
    ''' Returns the remunerativo-minus-descuento total of the month whose overall total,
    ''' no-remunerativo included, is highest in the semester. No day proration is applied.
    ''' </summary>
    Public Function RESAC(pAnio As Short, semestre As Byte) As Decimal
        RESAC = 0

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
        cn.Open()


        Dim cmd As SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader
        Dim sql_cmd As SqlClient.SqlCommand
        Dim sql_dr As SqlClient.SqlDataReader
        Dim monto_remun_i As Decimal
        Dim monto_remun_iNR As Decimal
        Dim conc As ClassConceptoLiquidacion
        Dim sac_sueldoNR As Decimal = 0
        Dim Cant_dias_trabajados_mes_30 As Single
        Dim Cant_dias_trabajados_total_meses_del_semestre As Single

        cmd = New SqlClient.SqlCommand("SELECT * FROM LEGAJOS WHERE LEGAJO = @LEGAJO", cn)
        cmd.Parameters.AddWithValue("@LEGAJO", LEGAJO)
        dr = cmd.ExecuteReader
        If dr.Read = False Then
            dr.Close()
            Return 0
        End If
        Dim sac_sueldo As Decimal
        sac_sueldo = 0.0#
        For meses As Short = 1 To 6

            Dim mes As Short = meses + (semestre - 1) * 6

            Cant_dias_trabajados_mes_30 = CSng(DIAST30(pAnio, mes))

            If Cant_dias_trabajados_mes_30 > 0 Then
                sql_cmd = New SqlClient.SqlCommand("SELECT CONCEPTOS.TIPO, LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO" &
                                                    " WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES  AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO AND CONCEPTOS.SAC = 1 AND (CONCEPTOS.TIPO = 1 OR CONCEPTOS.TIPO = 2 OR CONCEPTOS.TIPO = 4)", cn)
                sql_cmd.Parameters.AddWithValue("@ANIO", CInt(pAnio))
                sql_cmd.Parameters.AddWithValue("@MES", CInt(mes))
                sql_cmd.Parameters.AddWithValue("@LEGAJO", LEGAJO)

                sql_dr = sql_cmd.ExecuteReader
                monto_remun_i = 0.0#
                monto_remun_iNR = 0.0#

                ' The overall total adds all three types with sign; the second leaves out
                ' TIPO_NO_REMUNERATIVO.
                Do While sql_dr.Read
                    If CByte(sql_dr("tipo")) = oCONCEPTOS.TIPO_REMUNERATIVO Then
                        monto_remun_i = monto_remun_i + CDec(sql_dr("monto"))
                        monto_remun_iNR = monto_remun_iNR + CDec(sql_dr("monto"))
                    ElseIf CByte(sql_dr("tipo")) = oCONCEPTOS.TIPO_DESCUENTO Then
                        monto_remun_i = monto_remun_i - CDec(sql_dr("monto"))
                        monto_remun_iNR = monto_remun_iNR - CDec(sql_dr("monto"))
                    ElseIf CByte(sql_dr("tipo")) = oCONCEPTOS.TIPO_NO_REMUNERATIVO Then
                        monto_remun_i = monto_remun_i + CDec(sql_dr("monto"))
                    End If
                Loop

                If pAnio = M_PERIODO.ANIO And M_PERIODO.MES = mes Then
                    For Each conc In ColeccionConceptosLiquidacion
                        If conc.computa_SAC = True Then
                            If conc.tipo = oCONCEPTOS.TIPO_REMUNERATIVO Then
                                monto_remun_i = monto_remun_i + conc.ValorMonto
                                monto_remun_iNR = monto_remun_iNR + conc.ValorMonto
                            ElseIf conc.tipo = oCONCEPTOS.TIPO_DESCUENTO Then
                                monto_remun_i = monto_remun_i - conc.ValorMonto
                                monto_remun_iNR = monto_remun_iNR - conc.ValorMonto
                            ElseIf conc.tipo = oCONCEPTOS.TIPO_NO_REMUNERATIVO Then
                                monto_remun_i = monto_remun_i + conc.ValorMonto
                            End If
                        End If
                    Next
                End If
                ' Strict comparison: the earliest of equal months is kept, and a semester whose
                ' best total is not above 0 returns 0.
                If sac_sueldo < monto_remun_i Then
                    sac_sueldo = monto_remun_i
                    sac_sueldoNR = monto_remun_iNR
                End If

                Cant_dias_trabajados_total_meses_del_semestre = Cant_dias_trabajados_total_meses_del_semestre + Cant_dias_trabajados_mes_30
            End If
        Next

        RESAC = CDec(sac_sueldoNR)
        End Using

    End Function

    Public Function NRSAC() As Decimal
        If M_PERIODO.MES < 7 Then
            Return NRSAC(M_PERIODO.ANIO, 1)
        Else
            Return NRSAC(M_PERIODO.ANIO, 2)
        End If
    End Function

    ''' <summary>
    ''' Counterpart of RESAC. It returns the no-remunerativo total of the month with the highest
    ''' overall total, also without day proration.
    ''' </summary>
    Public Function NRSAC(pAnio As Short, semestre As Byte) As Decimal
        NRSAC = 0

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
        cn.Open()

        Dim cmd As SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader
        Dim sql_cmd As SqlClient.SqlCommand
        Dim sql_dr As SqlClient.SqlDataReader
        Dim monto_remun_i As Decimal
        Dim monto_remun_iNR As Decimal
        Dim sac_sueldoNR As Decimal = 0
        Dim conc As ClassConceptoLiquidacion
        Dim Cant_dias_trabajados_mes_30 As Single
        cmd = New SqlClient.SqlCommand("SELECT * FROM LEGAJOS WHERE LEGAJO = @LEGAJO", cn)
        cmd.Parameters.AddWithValue("@LEGAJO", LEGAJO)
        dr = cmd.ExecuteReader
        If dr.Read = False Then
            dr.Close()
            Return 0
        End If

        Dim sac_sueldo As Decimal
        Dim Cant_dias_trabajados_total_meses_del_semestre As Single

        sac_sueldo = 0.0#
        For meses As Short = 1 To 6
            Dim mes As Short = meses + (semestre - 1) * 6

            Cant_dias_trabajados_mes_30 = CSng(DIAST30(pAnio, mes))
            If Cant_dias_trabajados_mes_30 > 0 Then
                sql_cmd = New SqlClient.SqlCommand("SELECT CONCEPTOS.TIPO, LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO" &
                                                    " WHERE LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES  AND LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO AND CONCEPTOS.SAC = 1 AND (CONCEPTOS.TIPO = 1 OR CONCEPTOS.TIPO = 2 OR CONCEPTOS.TIPO = 4)", cn)
                sql_cmd.Parameters.AddWithValue("@ANIO", CInt(pAnio))
                sql_cmd.Parameters.AddWithValue("@MES", CInt(mes))
                sql_cmd.Parameters.AddWithValue("@LEGAJO", LEGAJO)

                sql_dr = sql_cmd.ExecuteReader
                monto_remun_i = 0.0#
                monto_remun_iNR = 0.0#

                Do While sql_dr.Read
                    If CByte(sql_dr("tipo")) = oCONCEPTOS.TIPO_REMUNERATIVO Then
                        monto_remun_i = monto_remun_i + CDec(sql_dr("monto"))
                    ElseIf CByte(sql_dr("tipo")) = oCONCEPTOS.TIPO_DESCUENTO Then
                        monto_remun_i = monto_remun_i - CDec(sql_dr("monto"))
                    ElseIf CByte(sql_dr("tipo")) = oCONCEPTOS.TIPO_NO_REMUNERATIVO Then
                        monto_remun_i = monto_remun_i + CDec(sql_dr("monto"))
                        monto_remun_iNR = monto_remun_iNR + CDec(sql_dr("monto"))
                    End If
                Loop

                If pAnio = M_PERIODO.ANIO And M_PERIODO.MES = mes Then
                    For Each conc In ColeccionConceptosLiquidacion
                        If conc.computa_SAC = True Then
                            If conc.tipo = oCONCEPTOS.TIPO_REMUNERATIVO Then
                                monto_remun_i = monto_remun_i + conc.ValorMonto
                            ElseIf conc.tipo = oCONCEPTOS.TIPO_DESCUENTO Then
                                monto_remun_i = monto_remun_i - conc.ValorMonto
                            ElseIf conc.tipo = oCONCEPTOS.TIPO_NO_REMUNERATIVO Then
                                monto_remun_i = monto_remun_i + conc.ValorMonto
                                monto_remun_iNR = monto_remun_iNR + conc.ValorMonto
                            End If
                        End If
                    Next
                End If
                ' Chosen with a strict comparison, like RESAC, so the first of equal months is
                ' kept.
                If sac_sueldo < monto_remun_i Then
                    sac_sueldo = monto_remun_i
                    sac_sueldoNR = monto_remun_iNR
                End If

                Cant_dias_trabajados_total_meses_del_semestre = Cant_dias_trabajados_total_meses_del_semestre + Cant_dias_trabajados_mes_30
            End If
        Next
        NRSAC = CDec(sac_sueldoNR)
        End Using
    End Function

    ''' <summary>
    ''' Total IMPORTE of PLANILLAS_PRESTAMOS_MACRO for the period where the legajo is LEGAJO_PAGADOR
    ''' and DESCONTAR = 1. SUM over no rows still returns one row holding NULL, which the IsDBNull
    ''' branch maps to 0.
    ''' </summary>
    Public Function PRMACRO() As Decimal
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT SUM(IMPORTE) FROM PLANILLAS_PRESTAMOS_MACRO WHERE ANIO = @ANIO AND MES = @MES AND LEGAJO_PAGADOR = @LEGAJO AND DESCONTAR = 1", cn)
                cmd.Parameters.AddWithValue("@ANIO", CInt(M_PERIODO.ANIO))
                cmd.Parameters.AddWithValue("@MES", CInt(M_PERIODO.MES))
                cmd.Parameters.AddWithValue("@LEGAJO", LEGAJO)
                Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
                If dr.Read Then
                    If Not IsDBNull(dr(0)) Then
                        Return CDec(dr(0))
                    Else
                        Return 0
                    End If
                Else
                    Return 0
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Adds 3% of base per year of ANTI to a constante-based part. That part grows by 0.0112 per
    ''' year up to 10 years, 0.0093 per year from 11 to 20, and 0.0074 per year beyond 20. The fixed
    ''' 0.112 and 0.093 terms are the full first two tiers, so the amount has no jump at 10 or 20
    ''' years.
    ''' </summary>
    Public Function MONTOANTIMUNI(ByVal base As Decimal, ByVal constante As Decimal) As Decimal
        MONTOANTIMUNI = 0
        Dim intAnti As Integer = 0
        ' ANTI runs once and its value is reused in every branch.
        intAnti = ANTI()

        If intAnti <= 10 Then
            MONTOANTIMUNI = CDec((intAnti * 3) / 100 * base + (intAnti * 0.0112) * constante)
        Else
            If intAnti <= 20 Then
                MONTOANTIMUNI = CDec((intAnti * 3 / 100) * base + 0.112 * constante + ((intAnti - 10) * 0.0093) * constante)
            Else 'mayor a 20
                ' Example: 25 years gives 0.75 * base + (0.112 + 0.093 + 5 * 0.0074) * constante =
                ' 0.75 * base + 0.242 * constante.
                MONTOANTIMUNI = CDec((intAnti * 3 / 100) * base + 0.112 * constante + 0.093 * constante + ((intAnti - 20) * 0.0074) * constante)
            End If
        End If

    End Function

    ''' <summary>
    ''' Same as the first tier of MONTOANTIMUNI, with no cap on the constant part at 10 years.
    ''' ANTI() is evaluated twice.
    ''' </summary>
    Public Function ANTIGUAZU(ByVal Remun As Decimal, ByVal C As Decimal) As Decimal
        ANTIGUAZU = CDec((ANTI() * 3) / 100 * Remun + (ANTI() * 0.0112) * C)
    End Function

    ''' <summary>
    ''' Cached by LoadLegajo. It does not follow later changes to M_PERIODO until LoadLegajo runs
    ''' again.
    ''' </summary>
    Public Function DIAST30() As Decimal
        Return _CACHE_DIAST30
    End Function

    ''' <summary>
    ''' Uncached and valid for any month. The SAC functions call it once for each month of a
    ''' semester.
    ''' </summary>
    Public Function DIAST30(anio As Short, mes As Short) As Decimal
        Return DiasTrabajadosMes30(LEGAJO, anio, mes)
    End Function

    ''' <summary>
    ''' Months 1-6 pick the first semester; any other month picks the second.
    ''' </summary>
    Public Function DIAST180() As Integer
        If (M_PERIODO.MES >= 1) And (M_PERIODO.MES <= 6) Then
            Return DIAST180(M_PERIODO.ANIO, 1)
        Else
            Return DIAST180(M_PERIODO.ANIO, 2)
        End If
    End Function

    Public Function DIAST180(anio As Short, semestre As Byte) As Integer
        Return DiasTrabajadosSemestreCargo30(LEGAJO, anio, semestre)
    End Function

    Public Function DIAST360() As Integer
        Return DIAST360(M_PERIODO.ANIO)
    End Function

    ''' <summary>
    ''' Sum of both semesters, each a sum of six 30-based months, so a full year with no registered
    ''' entries gives 360.
    ''' </summary>
    Public Function DIAST360(anio As Short) As Integer
        Return DIAST180(anio, 1) + DIAST180(anio, 2)
    End Function

    Public Function DIASLM() As Integer
        Return DIASLM(M_PERIODO.ANIO, M_PERIODO.MES)
    End Function

    ''' <summary>
    ''' Unpaid-licence days inside the part of the month covered by the legajo's ingreso and egreso.
    ''' The BrareTor.oCodigo helpers clamp the range, then DiasLicenciaSinGoce counts the overlap.
    ''' </summary>
    Public Function DIASLM(anio As Integer, mes As Integer) As Integer

        ''obtiene fecha desde y hasta (tomando en cuenta ingreso - egreso del periodo)
        Dim fecha_desde_pagada As Date = BrareTor.oCodigo.CalculaFechaDesdeComputable(INGRE(), DateSerial(anio, mes, 1),
                                                                             DateSerial(anio, mes + 1, 0))
        Dim fecha_hasta_pagada As Date = BrareTor.oCodigo.CalculaFechaHastaComputable(EGRE(), DateSerial(anio, mes, 1),
                                                                             DateSerial(anio, mes + 1, 0))

        'cantidad LM de meses anteriores a la liquidacion actual

        Return DiasLicenciaSinGoce(LEGAJO, fecha_desde_pagada, fecha_hasta_pagada)

    End Function

    Public Function DIAST() As Integer
        Return DIAST(M_PERIODO.ANIO, M_PERIODO.MES)
    End Function

    ''' <summary>
    ''' Read through BrimeLin.oLEGAJOS_DIAS_TRABAJADOS, not from the table loaded by LoadLegajo.
    ''' </summary>
    Public Function DIAST(anio As Short, mes As Short) As Integer
        Return BrimeLin.oLEGAJOS_DIAS_TRABAJADOS.SELECT_CANTIDAD(LEGAJO, anio, mes)
    End Function

    Public Function DIASF() As Integer
        Return DIASF(M_PERIODO.ANIO, M_PERIODO.MES)
    End Function

    Public Function DIASF(anio As Short, mes As Short) As Integer
        Return BrimeLin.oLEGAJOS.SELECT_DIAS_FERIADOS_CANTIDAD(LEGAJO, anio, mes)
    End Function

    Public Function HSTL() As Short
        Return HSTL(M_PERIODO.ANIO, M_PERIODO.MES, M_PERIODO.LIQ)
    End Function

    ''' <summary>
    ''' Hours for one liquidation number, while HSTM below is per month.
    ''' </summary>
    Public Function HSTL(anio As Short, mes As Short, liquidacion As Short) As Short
        Return BrimeLin.oLEGAJOS.SELECT_HORAS_TRABAJADAS_CANTIDAD(LEGAJO, anio, mes, liquidacion)
    End Function

    Public Function HSTM() As Short
        Return HSTM(M_PERIODO.ANIO, M_PERIODO.MES)
    End Function

    Public Function HSTM(anio As Short, mes As Short) As Short
        Return BrimeLin.oLEGAJOS.SELECT_HORAS_TRABAJADAS_CANTIDAD_MENSUAL(LEGAJO, anio, mes)
    End Function
    ''' <summary>
    ''' Delegates to BrimeLin with the current legajo and the given ejercicio.
    ''' </summary>
    Public Function Tipo_tabla_deducciones_ganancias(ByVal ejercicio As String) As Int16
        Return BrimeLin.oLEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS.SELECT_LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS_TIPO_TABLA(LEGAJO, ejercicio)

    End Function



    Public Function AntiguedadLegajo(legajo As Long, anio As Short, mes As Short) As Integer

        ' Only the activated period is computed here from drowLegajo. Any other year or month goes
        ' to BrareTor.oCodigo.AntiguedadLegajo.
        If anio <> BrimeLin.ANIO_ACTIVADO Or mes <> BrimeLin.MES_ACTIVADO Then
            Return BrareTor.oCodigo.AntiguedadLegajo(legajo, anio, mes)
        End If

        Dim dtmFechaIngresoMM As Date = CDate(drowLegajo("ingreso"))
        Dim decAntiguedadAcumulada As Decimal = CDec(drowLegajo("antiguedad_acumulada"))

        ' Cutoff is the last day of the requested month, found with the same day-0 DateSerial
        ' rule.
        Dim dtmFechaCorteMM As Date = DateSerial(CInt(anio), mes + 1, 0)

        ' DateDiff with "m" counts month boundaries crossed, so the day check below removes a
        ' month not yet completed. The two-digit dd strings compare as text in the same order as
        ' numbers.
        Dim intCantidadMeses As Double = DateDiff("m", dtmFechaIngresoMM, dtmFechaCorteMM)

        If Format(dtmFechaCorteMM, "dd") < Format(dtmFechaIngresoMM, "dd") Then
            intCantidadMeses -= 1
        End If

        ' Unpaid-licence days from ingreso to the cutoff are converted to years at 30 days per
        ' month and 12 months per year.
        Dim intCantidadDias As Integer = DiasLicenciaSinGoce(legajo, dtmFechaIngresoMM, DateSerial(CInt(anio), mes + 1, 0))
        Dim decCantidadAniosLSG As Double = (intCantidadDias / 30) / 12
        ' Example: 62 months, antiguedad_acumulada 1.5 and 90 licence days give 5.1667 + 1.5 -
        ' 0.25 = 6.4167, and Int truncates it to 6.
        Dim decAntiguedad As Decimal = Int(CDec((intCantidadMeses / 12) + decAntiguedadAcumulada - decCantidadAniosLSG))
        Return CInt(decAntiguedad)
    End Function

    ''' <summary>
    ''' Worked days of a month on a 30-day basis. With no worked-day or holiday entry for the month,
    ''' the days between the computable start and end, minus unpaid licence, are normalised.
    ''' Otherwise the entries' CANTIDAD values are added as they are.
    ''' </summary>
    Public Function DiasTrabajadosMes30(legajo As Long, anio As Short, mes As Short) As Integer
        Dim intResultado As Integer = 0
        'valida la existencia de un parte en LEGAJOS_DIAS_TRABAJADOS
        Dim blnDiasTrabajadosRegistrados As Boolean = dtLegajos_dias_trabajados.Select(String.Format("LEGAJO = {0} AND ANIO = {1} AND MES = {2}", legajo, anio, mes)).Length > 0
        ' An entry in either table is enough to switch to the registered-days branch, and a
        ' missing one then counts as 0.
        Dim blnDiasFeriadosRegistrados As Boolean = dtLegajos_dias_feriados.Select(String.Format("LEGAJO = {0} AND ANIO = {1} AND MES = {2}", legajo, anio, mes)).Length > 0

        ' Sin partes, se calculan con licencias
        If Not blnDiasTrabajadosRegistrados AndAlso Not blnDiasFeriadosRegistrados Then
            Dim fechaIngreso As Date = CDate(drowLegajo("INGRESO"))
            ' A null egreso becomes Nothing here, which CalculaFechaHastaComputable treats as no
            ' end date.
            Dim fechaEgreso As Date = If(IsDBNull(drowLegajo("EGRESO")), Nothing, CDate(drowLegajo("EGRESO")))
            Dim fechaPeriodoDesde As Date = DateSerial(anio, mes, 1)
            Dim fechaPeriodoHasta As Date = DateSerial(anio, mes + 1, 0)

            Dim fechaDesde As Date = CalculaFechaDesdeComputable(fechaIngreso, fechaPeriodoDesde, fechaPeriodoHasta)
            Dim fechaHasta As Date = CalculaFechaHastaComputable(fechaEgreso, fechaPeriodoDesde, fechaPeriodoHasta)

            ' A Nothing bound means the legajo's dates fall outside the month.
            If fechaDesde <> Nothing And fechaHasta <> Nothing Then
                ' Both ends count: from the 1st to the 31st gives 31 days.
                Dim intDias As Integer = CInt(DateDiff(DateInterval.Day, fechaDesde, fechaHasta) + 1)
                Dim intDiasLSG As Integer = DiasLicenciaSinGoce(legajo, fechaDesde, fechaHasta)

                Dim intDiasTrabajados As Integer = intDias - intDiasLSG

                ' Normalises by month length. A full 31-day month gives 31, capped to 30; a full
                ' 28-day February gives 28, raised to 30; 20 days in any month stay 20. A 30-day
                ' month passes its count unchanged.
                If intDiasTrabajados > 0 Then ' El legajo estuvo en el periodo
                    Select Case Day(fechaPeriodoHasta)
                        Case 31
                            intResultado = If(intDiasTrabajados < 30, intDiasTrabajados, 30)
                        Case 30
                            intResultado = intDiasTrabajados
                        Case 29
                            intResultado = If(intDiasTrabajados < 29, intDiasTrabajados, 30)
                        Case 28
                            intResultado = If(intDiasTrabajados < 28, intDiasTrabajados, 30)
                    End Select
                Else
                    intResultado = 0 ' El legajo no estuvo en el periodo
                End If
            Else
                intResultado = 0 ' El legajo no tiene fecha desde y hasta en el periodo
            End If
        Else
            ' Con partes, el resultado se obtiene de los partes registrados
            Dim cantDiasTrabajados As Integer = 0
            Dim cantDiasFeriados As Integer = 0
            ' Only the first matching entry of each table is used.
            Dim rowsDiasTrabajados() As DataRow = dtLegajos_dias_trabajados.Select(String.Format("LEGAJO = {0} AND ANIO = {1} AND MES = {2}", legajo, anio, mes))
            If rowsDiasTrabajados.Length > 0 Then
                cantDiasTrabajados = CInt(rowsDiasTrabajados(0)("CANTIDAD"))
            End If
            Dim rowsDiasFeriados() As DataRow = dtLegajos_dias_feriados.Select(String.Format("LEGAJO = {0} AND ANIO = {1} AND MES = {2}", legajo, anio, mes))
            If rowsDiasFeriados.Length > 0 Then
                cantDiasFeriados = CInt(rowsDiasFeriados(0)("CANTIDAD"))
            End If
            intResultado = cantDiasTrabajados + cantDiasFeriados
        End If

        Return intResultado
    End Function

    ''' <summary>
    ''' Returns the later of fecha_inicial and the period start, or Nothing when fecha_inicial falls
    ''' after the period end. Example: an ingreso on the 10th of the month returns the 10th; an
    ''' ingreso before the month returns the 1st.
    ''' </summary>
    Public Function CalculaFechaDesdeComputable(fecha_inicial As Date, fecha_periodo_desde As Date, fecha_periodo_hasta As Date) As Date
        If fecha_inicial > fecha_periodo_desde Then
            If fecha_inicial <= fecha_periodo_hasta Then
                Return fecha_inicial
            Else
                Return Nothing
            End If
        Else
            Return fecha_periodo_desde
        End If
    End Function

    ''' <summary>
    ''' Returns the earlier of fecha and the period end. Nothing (no egreso) and Date.MaxValue both
    ''' give the period end; a date before the period start gives Nothing.
    ''' </summary>
    Public Function CalculaFechaHastaComputable(fecha As Date, fecha_desde As Date, fecha_hasta As Date) As Date
        If fecha = Nothing Then
            Return fecha_hasta
        Else
            If fecha < fecha_hasta Then
                If fecha >= fecha_desde Then
                    Return fecha
                Else
                    Return Nothing
                End If
            Else
                Return fecha_hasta
            End If
        End If
    End Function

    ''' <summary>
    ''' Counts the days of TIPO = 2 licences that overlap desde..hasta, clipping each licence to the
    ''' range and counting both ends. Example: a licence from the 10th to the 20th and a range from
    ''' the 1st to the 15th give the 10th to the 15th, 6 days.
    ''' </summary>
    Public Function DiasLicenciaSinGoce(legajo As Long, desde As Date, hasta As Date) As Integer
        Dim intDias As Integer = 0

        ' A Date.MaxValue start or an empty range returns 0 without querying the table.
        If desde = Date.MaxValue OrElse desde > hasta Then Return 0

        ' The filter keeps licences starting on or before hasta and ending on or after desde.
        ' DataTable.Select takes date literals between # signs, and the rows come back sorted by
        ' DESDE.
        Dim rows() As DataRow = dtLegajos_dias_licencia.Select(String.Format("LEGAJO = {0} AND TIPO = 2 AND DESDE <= #{1:MM/dd/yyyy}# AND HASTA >= #{2:MM/dd/yyyy}#", legajo, hasta, desde), "DESDE")

        For Each dRow In rows
            Dim fecDesdeLicencia As Date = CDate(dRow("DESDE"))
            Dim fecHastaLicencia As Date = CDate(dRow("HASTA"))

            ' Clipping: the later of the two starts and the earlier of the two ends.
            Dim fechaDesdeValida As Date = If(fecDesdeLicencia <= desde, desde, fecDesdeLicencia)
            Dim fechaHastaValida As Date = If(fecHastaLicencia <= hasta, fecHastaLicencia, hasta)

            intDias += CInt(DateDiff(DateInterval.Day, fechaDesdeValida, fechaHastaValida)) + 1
        Next

        Return intDias
    End Function

    ''días trabajados totales en el semestre para el cargo correspondiente
    ''la condición física de lúnes a domingo es un caso que no se tiene en cuenta (se calcula todos los meses a 30)
    Public Function DiasTrabajadosSemestreCargo30(ByVal cargo As Long, ByVal anio As Short, ByVal semestre As Byte) As Integer

        ' Adds DiasTrabajadosMes30 over the six months of the semester, passing cargo as the
        ' legajo. Six full months without registered entries give 180.
        DiasTrabajadosSemestreCargo30 = 0

        Dim intMesDesde As Integer
        Dim intMesHasta As Integer

        ' Semester 1 means months 1-6; any other value means 7-12.
        If semestre = 1 Then
            intMesDesde = 1
            intMesHasta = 6
        Else
            intMesDesde = 7
            intMesHasta = 12
        End If

        For mes As Integer = intMesDesde To intMesHasta
            DiasTrabajadosSemestreCargo30 += DiasTrabajadosMes30(cargo, anio, mes)
        Next

    End Function

End Module
