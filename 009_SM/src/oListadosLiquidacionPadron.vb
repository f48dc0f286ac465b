' Builds payroll liquidation roster reports in four layouts: ungrouped, or grouped by category, by
' area or by the SITUACIONES_REVISTA table. Each shared function creates a new report and points
' its first data source connection at the configured server and payroll database with the
' configured logon. The grouped layouts then bind one table from a dataset the caller has already
' filled. Every function then refreshes, verifies the database and sets the same six parameters.
' No state is kept between calls, so each call returns an independent report.
Imports BrimeLin

Public Class oListadosLiquidacionPadron
    ''' <summary>
    ''' Only connection 0 is redirected, and its connection and logon are set before Refresh and
    ''' VerifyDatabase so those run against the configured server rather than the one saved in the
    ''' report. Parameters come last: company name, address and CUIT read from oORGANIZACION, then
    ''' the period and liquidation number passed in.
    ''' </summary>
    Public Shared Function ReporteNoAgrupado(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short) As crPadron_liquidacion
        Dim rep As New crPadron_liquidacion
        rep.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        rep.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        rep.Refresh()
        rep.VerifyDatabase()
        rep.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        rep.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
        rep.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)
        rep.SetParameterValue("ANIO", anio)
        rep.SetParameterValue("MES", mes)
        rep.SetParameterValue("LIQUIDACION", liquidacion)
        Return rep
    End Function

    ''' <summary>
    ''' Same sequence as ReporteNoAgrupado plus one step. The caller's TABLA_CATEGORIAS rows are
    ''' pushed into the report table of that name before Refresh, so the report reads that table
    ''' from ds, not from the database connection.
    ''' </summary>
    Public Shared Function ReportePorCategoria(ByVal ds As DataSetListadosMovimientosLiquidacionPadron, ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short) As crPadron_liquidacion_agrupado_categoria
        Dim rep As New crPadron_liquidacion_agrupado_categoria
        rep.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        rep.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)

        rep.Database.Tables("TABLA_CATEGORIAS").SetDataSource(ds.TABLA_CATEGORIAS)

        rep.Refresh()
        rep.VerifyDatabase()
        rep.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        rep.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
        rep.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)
        rep.SetParameterValue("ANIO", anio)
        rep.SetParameterValue("MES", mes)
        rep.SetParameterValue("LIQUIDACION", liquidacion)
        Return rep
    End Function

    ''' <summary>
    ''' Area variant: ds.TABLA_AREAS is bound before Refresh, so the areas come from the caller's
    ''' dataset while other tables use the redirected connection.
    ''' </summary>
    Public Shared Function ReportePorArea(ByVal ds As DataSetListadosMovimientosLiquidacionPadron, ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short) As crPadron_liquidacion_agrupado_area
        Dim rep As New crPadron_liquidacion_agrupado_area
        rep.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        rep.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)

        rep.Database.Tables("TABLA_AREAS").SetDataSource(ds.TABLA_AREAS)

        rep.Refresh()
        rep.VerifyDatabase()
        rep.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        rep.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
        rep.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)
        rep.SetParameterValue("ANIO", anio)
        rep.SetParameterValue("MES", mes)
        rep.SetParameterValue("LIQUIDACION", liquidacion)
        Return rep
    End Function

    ''' <summary>
    ''' Situation variant: binds ds.TABLA_SITUACIONES_REVISTA the same way; the caller must fill it
    ''' before calling.
    ''' </summary>
    Public Shared Function ReportePorSituacionRevista(ByVal ds As DataSetListadosMovimientosLiquidacionPadron, ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short) As crPadron_liquidacion_agrupado_situacion
        Dim rep As New crPadron_liquidacion_agrupado_situacion
        rep.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        rep.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)

        rep.Database.Tables("TABLA_SITUACIONES_REVISTA").SetDataSource(ds.TABLA_SITUACIONES_REVISTA)

        rep.Refresh()
        rep.VerifyDatabase()
        rep.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        rep.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
        rep.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)
        rep.SetParameterValue("ANIO", anio)
        rep.SetParameterValue("MES", mes)
        rep.SetParameterValue("LIQUIDACION", liquidacion)
        Return rep
    End Function

End Class
