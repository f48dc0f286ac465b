' Builds the grouped-by-settlement salary book report in two ways: from a dataset the caller
' fills, or from a year, month and settlement number. Both overloads run the same steps in the
' same order. They point the main report and its FAMILIARES subreport at the salary database, bind
' TABLA_LIQUIDACIONES, refresh and verify, then set the company header parameters.
Imports BrimeLin

Public Class oInformesMensualesLibroSueldos

    ''' <summary>
    ''' The caller owns ds and decides which ANIO, MES and LIQUIDACION rows reach the report.
    ''' </summary>
    Public Shared Function ReportPorLiquidacion(ds As DataSetListadosMensualesLibroSueldos) As crLibroSueldos_agrupado_liquidacion
        Dim rpt As New crLibroSueldos_agrupado_liquidacion

        rpt.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        rpt.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)

        ' The subreport has its own connection collection, so it is set apart from the main
        ' report's.
        rpt.Subreports.Item("FAMILIARES").DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        rpt.Subreports.Item("FAMILIARES").DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)

        rpt.Database.Tables.Item("TABLA_LIQUIDACIONES").SetDataSource(ds.TABLA_LIQUIDACIONES)

        rpt.Refresh()
        rpt.VerifyDatabase()

        ' Parameters are filled only after Refresh and VerifyDatabase. IMPRIMIR_TOTAL_MES is True
        ' in both overloads.
        rpt.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        rpt.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
        rpt.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT())
        rpt.SetParameterValue("IMPRIMIR_TOTAL_MES", True)

        Return rpt
    End Function
    ''' <summary>
    ''' Wraps the three values in a one-row table. For example, 2024, 3, 1 becomes the single row
    ''' ANIO 2024, MES 3, LIQUIDACION 1.
    ''' </summary>
    Public Shared Function ReportPorLiquidacion(anio As Short, mes As Short, liquidacion As Short) As crLibroSueldos_agrupado_liquidacion

        Dim dsInforme As New DataSetListadosMensualesLibroSueldos
        Dim dtrReporte As DataSetListadosMensualesLibroSueldos.TABLA_LIQUIDACIONESRow = dsInforme.TABLA_LIQUIDACIONES.NewTABLA_LIQUIDACIONESRow

        dtrReporte.ANIO = anio
        dtrReporte.MES = mes
        dtrReporte.LIQUIDACION = liquidacion
        dsInforme.TABLA_LIQUIDACIONES.AddTABLA_LIQUIDACIONESRow(dtrReporte)

        Dim rpt As New crLibroSueldos_agrupado_liquidacion

        rpt.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        rpt.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)

        rpt.Subreports.Item("FAMILIARES").DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        rpt.Subreports.Item("FAMILIARES").DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)

        ' The report reads only the freshly built one-row table, never a shared dataset.
        rpt.Database.Tables.Item("TABLA_LIQUIDACIONES").SetDataSource(dsInforme.TABLA_LIQUIDACIONES)

        rpt.Refresh()
        rpt.VerifyDatabase()

        rpt.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        rpt.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
        rpt.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT())
        rpt.SetParameterValue("IMPRIMIR_TOTAL_MES", True)

        Return rpt
    End Function

End Class
