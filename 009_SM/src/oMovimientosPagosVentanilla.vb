' Builds a Crystal Reports document connected to the configured server and database, then sets the
' organization's name, address and CUIT along with year, month, liquidation and payment-number
' parameters.
Imports BrimeLin
Imports CrystalDecisions.CrystalReports.Engine

Public Class oMovimientosPagosVentanilla
    'SELECTS
    Public Shared Function crMovimientosPagosVentanilla_firma(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal numero_pago As Short) As crMovimientosPagosVentanilla_firma
        Dim rpt As New crMovimientosPagosVentanilla_firma

        ' The connection and logon for the first data source are set before Refresh and
        ' VerifyDatabase so that both run against the configured server rather than the connection
        ' stored in the report.
        rpt.DataSourceConnections.Item(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        rpt.DataSourceConnections.Item(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        rpt.Refresh()
        rpt.VerifyDatabase()
        ' Parameters are assigned after Refresh because a refresh can clear parameter values that
        ' were set earlier.
        rpt.SetParameterValue("NOMBRE_EMPRESA", BrimeLin.oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        rpt.SetParameterValue("DIRECCION_EMPRESA", BrimeLin.oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
        rpt.SetParameterValue("CUIT_EMPRESA", BrimeLin.oORGANIZACION.SELECT_PARAMETROS_CUIT)
        rpt.SetParameterValue("ANIO", anio)
        rpt.SetParameterValue("MES", mes)
        rpt.SetParameterValue("LIQUIDACION", liquidacion)
        rpt.SetParameterValue("NUMERO", numero_pago)

        Return rpt
    End Function
End Class
