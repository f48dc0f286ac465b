' Exports the monthly per-concept Crystal report for one concept code as a PDF for the active year
' and month. It creates a year-month subfolder under the chosen path. It then points the report's
' first data source at the configured server, database and credentials. Finally it fills the
' company and period parameters and writes the file to disk.
Imports CrystalDecisions.CrystalReports.Engine
Imports BrimeLin

Public Class oListadosMovimientosEmitirMesListadoPorConcepto

    Public Shared Sub Pdf(ByVal codigo As Integer, ByVal SelectedPath As String)

        ' CreateDirectory returns the folder even when it already exists. With ANIO_ACTIVADO 7 and
        ' MES_ACTIVADO 3, the folder is named 0007-03.
        Dim sdir As String = IO.Directory.CreateDirectory(SelectedPath & "\" & Format(ANIO_ACTIVADO, "0000") & "-" & Format(MES_ACTIVADO, "00")).FullName
        Dim oCrystalReport As crListadoMensualConceptos_planilla = New crListadoMensualConceptos_planilla


        ' The connection and logon are set before Refresh and VerifyDatabase so that the report
        ' reads the configured database.
        oCrystalReport.DataSourceConnections(0).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        oCrystalReport.DataSourceConnections(0).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        oCrystalReport.Refresh()
        oCrystalReport.VerifyDatabase()
        oCrystalReport.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE)
        oCrystalReport.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION)
        oCrystalReport.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT)
        oCrystalReport.SetParameterValue("ANIO", ANIO_ACTIVADO)
        oCrystalReport.SetParameterValue("MES", MES_ACTIVADO)
        ' The same code also goes into the file name below.
        oCrystalReport.SetParameterValue("CODIGO", codigo)

        Dim CrDiskFileDestinationOptions As New CrystalDecisions.Shared.DiskFileDestinationOptions


        CrDiskFileDestinationOptions = New CrystalDecisions.Shared.DiskFileDestinationOptions
        Dim CrFormatTypeOptions As New CrystalDecisions.Shared.PdfRtfWordFormatOptions

        ' With code 12 and the period above, the file is "LISTDO POR CONCEPTO MENSUAL 12 MES
        ' 0007-03.pdf".
        CrDiskFileDestinationOptions.DiskFileName = sdir & "\" & "LISTDO POR CONCEPTO MENSUAL " & codigo.ToString.Trim & " MES " & Format(ANIO_ACTIVADO, "0000") & "-" & Format(MES_ACTIVADO, "00") & ".pdf"
        With oCrystalReport.ExportOptions
            .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
            .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.[PortableDocFormat]
            .DestinationOptions = CrDiskFileDestinationOptions
            .FormatOptions = CrFormatTypeOptions
        End With
        ' If Export throws, the report is still closed and the error reaches the caller.
        Try
            oCrystalReport.Export()
        Finally
            oCrystalReport.Close()
        End Try

    End Sub

End Class
