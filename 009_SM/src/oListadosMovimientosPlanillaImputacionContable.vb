' Builds the accounting imputation sheet report for one payroll liquidation. Reporte looks up
' which area codes have receipts in the given year, month and liquidation and stores them in
' TABLA_AREAS. It then hands the dataset to ReportePorParticion, which binds it, redirects the
' first connection, refreshes, verifies and sets the parameters. Callers with their own subset of
' areas can call ReportePorParticion directly.
Imports System.Data.SqlClient
Imports BrimeLin

Public Class oListadosMovimientosPlanillaImputacionContable

    Public Shared Function Reporte(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short) As crPlanillaImputacionContable
        Dim ds As New DataSetListadosImputacionContable
        Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnx.Open()
            'FILTROS LIQUIDACIONES_RECIBOS
            Using da As New SqlDataAdapter("SELECT CODIGO_AREA FROM LIQUIDACIONES_RECIBOS WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION GROUP BY CODIGO_AREA", CADENA_CONEXION_SQLSERVER)
                ' GROUP BY yields one row per area: receipts for areas 3, 3 and 7 give rows 3 and
                ' 7. With no matching receipts the table stays empty, and the report is still
                ' built.
                da.SelectCommand.Parameters.AddWithValue("@ANIO", anio)
                da.SelectCommand.Parameters.AddWithValue("@MES", mes)
                da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                da.Fill(ds.TABLA_AREAS)
            End Using
        End Using
        Return ReportePorParticion(ds, anio, mes, liquidacion)
    End Function

    Public Shared Function ReportePorParticion(ByVal ds As DataSetListadosImputacionContable, ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short) As crPlanillaImputacionContable
        Dim rep As New crPlanillaImputacionContable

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


End Class
