' Builds receipt Crystal Reports for one year, month and liquidacion, and exports them to PDF.
' Each RecibosRPT overload fills a RECIBOS table with the legajos to print and hands it to
' ReciboRPT. ReciboRPT turns those legajos into REGISTROS rows, picks the report class from the
' format, loads the whole period with CargarRecibos, and narrows it to the chosen legajos with
' FiltrarPorLegajos. It then binds the tables, sets the connection and the company parameters.
' ReciboPDF writes a finished report to disk and closes it, and HayFirma separately dumps the
' stored signature image to a file.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.IO
Imports Melrilia_Tipos_SM.mTipos
Imports GalveTor
Imports BrimeLin
Imports BrimeLin.Module1
Imports System.Data.SqlClient

Friend Class oListadosMovimientosRecibos

#Region "RECIBO PDF"

    Public Shared Function ReciboRPT(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ds As DataSetListadosMovimientosImprimirRecibos, ByVal formato As TiposFormatoRecibo, duplicado As Boolean) As ReportDocument
        Dim Select_RPT As ReportDocument

        ' The work is done on a copy, so the caller's dataset is not changed; REGISTROS is emptied
        ' so only the rows built below drive the report.
        Dim lds As DataSetListadosMovimientosImprimirRecibos = CType(ds.Copy(), DataSetListadosMovimientosImprimirRecibos)
        lds.REGISTROS.Clear()
        ' Only the A4 vertical layout honours duplicado: with it, 3 RECIBOS rows become 6
        ' REGISTROS rows (COPIA 1 and 2 for each legajo). Every other format ignores duplicado and
        ' gets one COPIA 1 row per legajo.
        If formato = TiposFormatoRecibo.hojaA4Vertical Then '2 juegos de recibos por hoja
            For Each rowR As DataSetListadosMovimientosImprimirRecibos.RECIBOSRow In lds.RECIBOS
                Dim rowRECIBO1 As DataSetListadosMovimientosImprimirRecibos.REGISTROSRow = lds.REGISTROS.NewREGISTROSRow()
                rowRECIBO1.ANIO = rowR.ANIO
                rowRECIBO1.MES = rowR.MES
                rowRECIBO1.LIQUIDACION = rowR.LIQUIDACION
                rowRECIBO1.LEGAJO = rowR.LEGAJO
                rowRECIBO1.COPIA = 1
                lds.REGISTROS.Rows.Add(rowRECIBO1)
                If duplicado Then
                    Dim rowRECIBO2 As DataSetListadosMovimientosImprimirRecibos.REGISTROSRow = lds.REGISTROS.NewREGISTROSRow()
                    rowRECIBO2.ANIO = rowR.ANIO
                    rowRECIBO2.MES = rowR.MES
                    rowRECIBO2.LIQUIDACION = rowR.LIQUIDACION
                    rowRECIBO2.LEGAJO = rowR.LEGAJO
                    rowRECIBO2.COPIA = 2                                                                                                'se duplica reglon para el 2do cupon
                    lds.REGISTROS.Rows.Add(rowRECIBO2)
                End If
            Next
        Else
            For Each row As DataSetListadosMovimientosImprimirRecibos.RECIBOSRow In lds.RECIBOS
                Dim rowRECIBOS As DataSetListadosMovimientosImprimirRecibos.REGISTROSRow = lds.REGISTROS.NewREGISTROSRow()
                rowRECIBOS.ANIO = row.ANIO
                rowRECIBOS.MES = row.MES
                rowRECIBOS.LIQUIDACION = row.LIQUIDACION
                rowRECIBOS.LEGAJO = row.LEGAJO
                rowRECIBOS.COPIA = 1
                lds.REGISTROS.Rows.Add(rowRECIBOS)
            Next
        End If
        ' formato must be one of the seven values below; any other value leaves Select_RPT as
        ' Nothing, and the first SetDataSource call then throws.
        Select_RPT = Nothing
        If formato = TiposFormatoRecibo.hojaA4Vertical Then
            Select_RPT = New crReciboA4VerticalNarrow8                                  'formato de recibos
        ElseIf formato = TiposFormatoRecibo.oficioApaisadoArialNarrow8 Then
            Select_RPT = New crReciboOficioApaisadoArialNarrow8
        ElseIf formato = TiposFormatoRecibo.oficioApaisadoArialNarrow7 Then
            Select_RPT = New crReciboOficioApaisadoArialNarrow7
        ElseIf formato = TiposFormatoRecibo.oficioApaisadoArialNarrow7PIL Then
            Select_RPT = New crReciboOficioApaisadoArialNarrow7PIL
        ElseIf formato = TiposFormatoRecibo.oficioApaisadoCalibri7SinFuncion Then
            Select_RPT = New crReciboOficioApaisadoCalibri7SinFuncion
        ElseIf formato = TiposFormatoRecibo.oficioVerticalCalibri8 Then
            Select_RPT = New crReciboOficioVerticalCalibri8
        ElseIf formato = TiposFormatoRecibo.a4ApaisadoCalibri8 Then
            Select_RPT = New crReciboA4ApaisadoCalibri8
        End If

        ' Order matters: CargarRecibos loads every receipt of the period into lds, and only then
        ' can FiltrarPorLegajos drop the legajos not listed in RECIBOS. The filtered result is a
        ' new dataset, and it is the one bound below.
        lds = CargarRecibos(lds, anio, mes, liquidacion)
        lds = FiltrarPorLegajos(lds)

        ' Each string must match a table name inside the report definition; the dataset tables are
        ' bound one by one.
        Select_RPT.Database.Tables("REGISTROS").SetDataSource(lds.REGISTROS)
        Select_RPT.Database.Tables("AREAS").SetDataSource(lds.AREAS)
        Select_RPT.Database.Tables("CONCEPTOS").SetDataSource(lds.CONCEPTOS)
        Select_RPT.Database.Tables("LIQUIDACIONES").SetDataSource(lds.LIQUIDACIONES)
        Select_RPT.Database.Tables("LIQUIDACIONES_RECIBOS").SetDataSource(lds.LIQUIDACIONES_RECIBOS)
        Select_RPT.Database.Tables("LIQUIDACIONES_RECIBOS_CONCEPTOS").SetDataSource(lds.LIQUIDACIONES_RECIBOS_CONCEPTOS)


        ' The report's connection at index 1 gets its server, database and credentials from the
        ' configuration values before Refresh and VerifyDatabase run.
        Select_RPT.DataSourceConnections(1).SetConnection(CONFIG_SERVIDOR_INSTANCIA, CONFIG_BASE_SUELDOS, False)
        Select_RPT.DataSourceConnections(1).SetLogon(CONFIG_USUARIO, CONFIG_CONTRASENIA)
        Select_RPT.Refresh()
        Select_RPT.VerifyDatabase()

        ' Parameter values are set after Refresh, from the organisation and parameter lookups, and
        ' they fill the header of every receipt.
        Select_RPT.SetParameterValue("NOMBRE_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_NOMBRE())
        Select_RPT.SetParameterValue("DIRECCION_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_DIRECCION())
        Select_RPT.SetParameterValue("CUIT_EMPRESA", oORGANIZACION.SELECT_PARAMETROS_CUIT())
        Select_RPT.SetParameterValue("TITULO_RECIBO_LEY", oPARAMETROS.SELECT_TITULO_RECIBO_LEY())

        Return Select_RPT
    End Function

    ''' <summary>
    ''' Prints one legajo by building a one-row RECIBOS table; the legajo's other period data still
    ''' comes from CargarRecibos.
    ''' </summary>
    Public Shared Function RecibosRPT(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal legajo As Long, ByVal formato As TiposFormatoRecibo, duplicado As Boolean) As ReportDocument
        Dim ds As New DataSetListadosMovimientosImprimirRecibos
        Dim row As DataSetListadosMovimientosImprimirRecibos.RECIBOSRow = ds.RECIBOS.NewRECIBOSRow()
        row.ANIO = anio
        row.MES = mes
        row.LIQUIDACION = liquidacion
        row.LEGAJO = legajo
        ds.RECIBOS.AddRECIBOSRow(row)
        Return oListadosMovimientosRecibos.ReciboRPT(anio, mes, liquidacion, ds, formato, duplicado)
    End Function

    ''' <summary>
    ''' Prints every receipt of the period, because the legajo list is read from
    ''' LIQUIDACIONES_RECIBOS itself.
    ''' </summary>
    Public Shared Function RecibosRPT(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal formato As TiposFormatoRecibo, duplicado As Boolean) As ReportDocument
        Dim Select_RPT As New ReportDocument
        ' ORDER BY NOMBRE sets the order of RECIBOS and so the order of REGISTROS, meaning
        ' receipts come out sorted by name, not by legajo. The adapter opens and closes its own
        ' connection during Fill.
        Using cmd As New SqlDataAdapter("SELECT ANIO, MES, LIQUIDACION, LEGAJO, NOMBRE FROM LIQUIDACIONES_RECIBOS WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION ORDER BY NOMBRE", CADENA_CONEXION_SQLSERVER())
            cmd.SelectCommand.Parameters.AddWithValue("@ANIO", anio)
            cmd.SelectCommand.Parameters.AddWithValue("@MES", mes)
            cmd.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            Dim ds As New DataSetListadosMovimientosImprimirRecibos
            cmd.Fill(ds.RECIBOS)
            Select_RPT = ReciboRPT(anio, mes, liquidacion, ds, formato, duplicado)
        End Using
        Return Select_RPT
    End Function

    ''' <summary>
    ''' Exports to RutaPDF as PDF and then closes the report, so the same ReportDocument cannot be
    ''' exported again after this call.
    ''' </summary>
    Public Shared Sub ReciboPDF(ByVal cr As ReportDocument, ByVal RutaPDF As String)
        Dim DestinoPDF As New DiskFileDestinationOptions
        Dim OpcionesFormatoPDF As New PdfRtfWordFormatOptions
        DestinoPDF.DiskFileName = RutaPDF
        With cr.ExportOptions
            .ExportDestinationType = ExportDestinationType.DiskFile
            .ExportFormatType = ExportFormatType.PortableDocFormat
            .DestinationOptions = DestinoPDF
            .FormatOptions = OpcionesFormatoPDF
        End With
        cr.Export()
        cr.Close()
    End Sub

    ''' <summary>
    ''' Returns True only when FIRMA_RECIBO has a row. In that case the first row's ESCANEO bytes
    ''' are written to firma.bmp under the configured path. With no row it returns False and writes
    ''' no file.
    ''' </summary>
    Public Shared Function HayFirma() As Boolean
        Dim escaneo = New Byte(0) {}
        Using CONEXION As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            CONEXION.Open()
            Using FIRMA As New SqlCommand("SELECT ESCANEO FROM FIRMA_RECIBO", CONEXION)
                ' SequentialAccess streams columns in order, which fits here because only the
                ' single ESCANEO column is read.
                Dim READER As SqlDataReader = FIRMA.ExecuteReader(CommandBehavior.SequentialAccess)
                If READER.Read Then
                    escaneo = CType(READER("escaneo"), Byte())
                    Dim nBytes = escaneo.Length
                    ' FileMode.Create replaces any existing firma.bmp, so the file always holds
                    ' the latest stored signature.
                    Dim IMAGEN As New FileStream(oConfiguracionPathXMLs.PATH & "\firma.bmp", FileMode.Create, FileAccess.Write)
                    IMAGEN.Write(escaneo, 0, nBytes)
                    IMAGEN.Close()
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Runs one batch of five SELECTs against the given period and fills the passed dataset in
    ''' place. The same instance is returned.
    ''' </summary>
    Public Shared Function CargarRecibos(ByVal dsRECIBOS As DataSetListadosMovimientosImprimirRecibos, ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short) As DataSetListadosMovimientosImprimirRecibos
        ' SET NOCOUNT ON keeps row-count messages out of the batch, so the adapter sees only the
        ' five result sets.
        Dim SQL As String = "SET NOCOUNT ON;

         -- 1) LIQUIDACIONES (del periodo)
         SELECT * FROM LIQUIDACIONES
         WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION;

         -- 2) RECIBOS (todos los legajos del periodo)
         SELECT * FROM LIQUIDACIONES_RECIBOS
         WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION
         ORDER BY LEGAJO;

         -- 3) CONCEPTOS (detalle de esos recibos)
         SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS
         WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION
         ORDER BY LEGAJO, CODIGO;

         -- 3) CONCEPTOS (detalle de esos recibos)
         SELECT * FROM CONCEPTOS
         ORDER BY CODIGO;

         -- 3) AREAS (detalle de esos recibos)
         SELECT * FROM AREAS
         ORDER BY CODIGO;"

        Using conn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            conn.Open()
            Using cmd As New SqlCommand(SQL, conn)
                cmd.CommandType = CommandType.Text
                ' SmallInt matches the Short arguments, so period filters go through as typed
                ' parameters.
                cmd.Parameters.Add("@ANIO", SqlDbType.SmallInt).Value = anio
                cmd.Parameters.Add("@MES", SqlDbType.SmallInt).Value = mes
                cmd.Parameters.Add("@LIQUIDACION", SqlDbType.SmallInt).Value = liquidacion

                Using da As New SqlDataAdapter(cmd)
                    ' Nombrar tablas en el orden de los SELECTs:
                    ' Table0 = LIQUIDACIONES
                    ' Table1 = LIQUIDACIONES_RECIBOS
                    ' Table2 = LIQUIDACIONES_RECIBOS_CONCEPTOS
                    da.TableMappings.Add("Table", "LIQUIDACIONES")
                    ' The adapter names result sets Table, Table1, Table2 and so on in SELECT
                    ' order. These mappings route each one to its dataset table, so reordering the
                    ' SELECTs requires reordering the mappings.
                    da.TableMappings.Add("Table1", "LIQUIDACIONES_RECIBOS")
                    da.TableMappings.Add("Table2", "LIQUIDACIONES_RECIBOS_CONCEPTOS")
                    da.TableMappings.Add("Table3", "CONCEPTOS")
                    da.TableMappings.Add("Table4", "AREAS")

                    ' Llenar el dataset que me pasaron
                    da.Fill(dsRECIBOS)
                End Using
            End Using
        End Using
        Return dsRECIBOS
    End Function


    ''' <summary>
    ''' Builds a new dataset in which REGISTROS, AREAS, CONCEPTOS and LIQUIDACIONES are copied
    ''' whole. LIQUIDACIONES_RECIBOS and LIQUIDACIONES_RECIBOS_CONCEPTOS keep only the rows whose
    ''' LEGAJO appears in RECIBOS. For example, if RECIBOS holds legajo 120 and the period has 120
    ''' and 340, only 120's rows survive. RECIBOS itself is not copied.
    ''' </summary>
    Public Shared Function FiltrarPorLegajos(ByVal dsRECIBOS As DataSetListadosMovimientosImprimirRecibos) As DataSetListadosMovimientosImprimirRecibos
        Dim dsFiltrado As New DataSetListadosMovimientosImprimirRecibos()
        ' With constraints on, the typed dataset's keys and relations are checked as each row is
        ' imported rather than at the end.
        dsFiltrado.EnforceConstraints = True

        For Each dr As DataSetListadosMovimientosImprimirRecibos.REGISTROSRow In dsRECIBOS.REGISTROS
            dsFiltrado.REGISTROS.ImportRow(dr)
        Next

        ' The HashSet collapses repeated legajos and gives constant-time lookups in the two filter
        ' loops. An empty RECIBOS table leaves both receipt tables empty.
        Dim legajosFiltrados As New HashSet(Of Long)()
        For Each drRecibo As DataRow In dsRECIBOS.RECIBOS.Rows
            legajosFiltrados.Add(CLng(drRecibo("LEGAJO")))
        Next

        For Each drArea As DataRow In dsRECIBOS.Tables("AREAS").Rows
            dsFiltrado.Tables("AREAS").ImportRow(drArea)
        Next

        For Each drConcepto As DataRow In dsRECIBOS.Tables("CONCEPTOS").Rows
            dsFiltrado.Tables("CONCEPTOS").ImportRow(drConcepto)
        Next

        For Each drLiquidacion As DataRow In dsRECIBOS.Tables("LIQUIDACIONES").Rows
            dsFiltrado.Tables("LIQUIDACIONES").ImportRow(drLiquidacion)
        Next

        For Each drLiquidacionRecibo As DataRow In dsRECIBOS.Tables("LIQUIDACIONES_RECIBOS").Rows
            ' CLng assumes LEGAJO is never DBNull in the period rows, since the conversion would
            ' throw on one.
            If legajosFiltrados.Contains(CLng(drLiquidacionRecibo("LEGAJO"))) Then
                dsFiltrado.Tables("LIQUIDACIONES_RECIBOS").ImportRow(drLiquidacionRecibo)
            End If
        Next

        For Each drReciboConcepto As DataRow In dsRECIBOS.Tables("LIQUIDACIONES_RECIBOS_CONCEPTOS").Rows
            If legajosFiltrados.Contains(CLng(drReciboConcepto("LEGAJO"))) Then
                dsFiltrado.Tables("LIQUIDACIONES_RECIBOS_CONCEPTOS").ImportRow(drReciboConcepto)
            End If
        Next

        dsFiltrado.EnforceConstraints = True
        Return dsFiltrado
    End Function
#End Region


End Class
