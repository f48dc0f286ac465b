Imports System.Data.SqlClient
Imports System.IO
Imports System.Windows.Forms
Imports BrimeLin
Imports Melrilia_Tipos_SM.mTipos

''' <summary>
''' Faults seen when the jobs were tried, tried again from frmMenu as a user does. Keys:
''' codes 224-227, legajos and concepts 31000-31999, year 2046. Data made once through the program's
''' data classes: an area, a category, a group, an account, one employee with a basic salary, and
''' liquidation 2046/04 of type MENSUAL (the type the wizards' concepts are given), run through the
''' program's payroll.
''' </summary>
Public Class ArreglosTests
    ''' <summary>
    ''' Each test drives the program the way a user would, from frmMenu: it opens a form by its menu
    ''' item, fills controls, clicks buttons through Programa, and checks the messages Programa
    ''' collected or the rows it queries. Preparar builds the shared data once and sets the active
    ''' period before every test, so each test works on the same period and employee. After each
    ''' test, CerrarFormularios closes whatever the test left open. Liquidar runs the program's
    ''' global payroll, and any test that adds a concept must call it again before checking amounts.
    ''' </summary>
    Const Anio As Short = 2046, Mes As Short = 4, Codigo As Integer = 224, Legajo As Long = 31001, Basico As Integer = 31001
    Const Grupo As String = "GRUPO ARR 224"
    Private Shared liquidacion As Short

    ''' <summary>
    ''' Runs before every test: it signs in each time, but builds the data only while the shared
    ''' liquidacion is still zero, and it always re-activates the period at the end.
    ''' </summary>
    <SetUp>
    Public Sub Preparar()
        Programa.IniciarSesion()
        If liquidacion = 0 Then
            oAREAS.INSERT(Codigo, "AREA ARR")
            oAREAS_PARTICIONES.INSERT(Codigo, 0, "PARTICION ARR")
            oSITUACIONES_REVISTA.INSERT_SITUACIONES_REVISTA(Codigo, "ACTIVO ARR")
            oCONVENIOS.INSERT(Codigo, "CONVENIO ARR", 1)
            oCATEGORIAS.INSERT(Codigo, "CATEGORIA ARR", 100000D, 0D, "", Codigo)
            oGRUPOS_LIQUIDACION.INSERT(Grupo)
            oCUENTAS.INSERT(Codigo, "SUELDOS ARR", 1)
            ' The type is created only when missing, because other tests may already have made
            ' MENSUAL in the same database.
            If Not oTIPOS_LIQUIDACION.EXISTE("MENSUAL") Then oTIPOS_LIQUIDACION.INSERT("MENSUAL", 0, False, False)
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
                cn.Open()
                Dim trs = cn.BeginTransaction()
                ' The employee, its SICOSS situation, its group and its basic concept are inserted
                ' in one transaction, so they are committed together at the Commit below.
                oLEGAJOS.INSERT(trs, Legajo, "ROMERO ARR, RAUL", "DNI", 31001000, New Date(1990, 1, 1), "M", "ARGENTINA", "SOLTERO", "",
                                "CALLE 3", "POSADAS", "3300", "MISIONES", "20310010007", "CUIL", New Date(2044, 1, 1), New Date(1, 1, 1), 1, 0D, Codigo, New Date(2044, 1, 1), "",
                                Codigo, New Date(2044, 1, 1), "", "ADMINISTRATIVO", CShort(Codigo), 0, "", 0, 0, 0, 0, "001", "31001", "2850000100000031001",
                                1, 1, 0, 49, 8, "POSADAS", "125707", 1, False, False, 0D, 0D, False, "", 1, 1, 0, 0, "", "", "", "", "")
                oLEGAJOS_SITUACION_SICOSS.INSERT(trs, Legajo, New Date(2044, 1, 1), 1, "ACTIVO")
                oLEGAJOS_GRUPOS.INSERT_GRUPOS(trs, Legajo, Grupo)
                oCONCEPTOS.INSERT_CONCEPTOS(trs, Basico, "BASICO ARR", "Importe()", "True", "True", "", "0", "0", "0", "0", TiposConceptoENUM.REMUNERATIVO, True, TiposConceptoTCENUM.BASICO, True, Codigo, "0000/00", "9999/99", False, False, False, "", "", Date.Now, 0, 10,
                                            True, True, True, True, True, True, True, True, True, True, False, 10, False, "", "", "", New Collection, New Collection)
                trs.Commit()
            End Using
            ' The period runs from 1 to 30 April 2046 and is paid on 5 May, under the group made
            ' above; liquidacion is passed here and reused for every later call.
            oLIQUIDACIONES.INSERT(Anio, Mes, liquidacion, "MENSUAL ABRIL ARR", New Date(Anio, Mes, 30), "MENSUAL", Grupo, New Date(Anio, Mes, 30), "POSADAS", "", False, 0, New Date(Anio, Mes, 1), New Date(Anio, Mes, 30), New Date(Anio, 5, 5))
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
                cn.Open()
                Dim trs = cn.BeginTransaction()
                ' Gives the employee 100000 in the basic concept, which later tests expect to find
                ' as the net pay before any additions.
                oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE(trs, Anio, Mes, liquidacion, Legajo, Basico, 100000D, "", Date.Now)
                trs.Commit()
            End Using
            ' Liquidar works on the active period, so Activar must run first.
            Activar()
            Liquidar()
        End If
        Activar()
    End Sub

    ''' <summary>
    ''' Closes each MDI child of the menu, then pumps pending window messages so the closes finish
    ''' before the next test opens forms.
    ''' </summary>
    <TearDown>
    Public Sub CerrarFormularios()
        For Each f In Programa.AbrirMenu().MdiChildren
            f.Close()
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Sets the program's globals for the active year, month and liquidation number.
    ''' </summary>
    Private Shared Sub Activar()
        ANIO_ACTIVADO = Anio
        MES_ACTIVADO = Mes
        LIQUIDACION_ACTIVADO = liquidacion
    End Sub

    ''' <summary>Movimientos > Liquidación global on the active period: Liquidar (after Borrar, to run it again).</summary>
    Private Shared Sub Liquidar(Optional borrarAntes As Boolean = False)
        ' Raises the stored maximum net to 10,000,000 when it is lower, in its own committed
        ' transaction before the form opens; the tests' net of 102,500.50 stays well under it.
        If oPARAMETROS.SELECT_MAX_NETO() < 10000000D Then
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
                cn.Open()
                Dim trs = cn.BeginTransaction()
                oPARAMETROS.UPDATE_MAX_NETO(trs, 10000000D)
                trs.Commit()
            End Using
        End If
        Dim f = Abrir("MovimientosLiquidacionGlobalToolStripMenuItem", "frmMovimientosLiquidacionGlobal")
        ' With borrarAntes, the existing liquidation is deleted first so that cmdLiquidar can
        ' compute it again with newly added concepts.
        If borrarAntes Then Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdBorrar"), Button).PerformClick())
        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdLiquidar"), Button).PerformClick())
        f.Close()
    End Sub

    ''' <summary>
    ''' Clears the collected messages, clicks the named menu item, and returns the MDI child with
    ''' the given form name.
    ''' </summary>
    Private Shared Function Abrir(item As String, nombre As String) As Form
        Programa.Mensajes.Clear()
        Programa.Ejecutar(Sub() Programa.Item(Programa.AbrirMenu(), item).PerformClick())
        Return Programa.Hijo(nombre)
    End Function

    ''' <summary>
    ''' Clears the messages first, so that Mensajes.Last() reflects only this click; dialogo, when
    ''' given, answers any dialog the click opens.
    ''' </summary>
    Private Shared Sub Clic(f As Form, boton As String, Optional dialogo As Action(Of Form) = Nothing)
        Programa.Mensajes.Clear()
        Programa.Ejecutar(Sub() CType(Programa.Control(f, boton), Button).PerformClick(), dialogo)
    End Sub

    ''' <summary>
    ''' Returns the first column of the first row as text; a query that returns no rows fails on
    ''' Rows(0).
    ''' </summary>
    Private Shared Function Valor(sql As String) As String
        Return Programa.Consultar(sql).Rows(0)(0).ToString
    End Function

    ''' <summary>
    ''' An xlsx file is a zip archive; this joins the text of every entry under xl/, sheets and
    ''' shared strings alike, so one Contains check finds a value wherever it was stored.
    ''' </summary>
    Private Shared Function Hojas(archivo As String) As String
        Using z = IO.Compression.ZipFile.OpenRead(archivo)
            Return String.Join(vbLf, z.Entries.Where(Function(e) e.FullName.StartsWith("xl/")).Select(Function(e) New StreamReader(e.Open()).ReadToEnd()))
        End Using
    End Function

    <Test>
    Public Sub Conceptos_NuevoTrasUnEmbargoNoLlevaSusDatosJudiciales()
        Dim f = Abrir("ArchivosConceptosToolStripMenuItem", "frmArchivosConceptos")
        ' Type 7 is the embargo, which takes judicial data; the concept after it checks that
        ' cmdNuevo cleared those fields instead of carrying them over.
        For Each c In {(31005, "EMBARGO ARR", 7), (31006, "ADICIONAL ARR", 1)}
            Clic(f, "cmdNuevo")
            Programa.Control(f, "txtCodigo").Text = c.Item1.ToString
            Programa.Control(f, "txtDescripcion").Text = c.Item2
            CType(Programa.Control(f, "txtTipo"), ComboBox).SelectedValue = CByte(c.Item3)
            Programa.Control(f, "txtFormula_importe").Text = "100D"
            If c.Item3 = 7 Then
                CType(Programa.Control(f, "txtTipoConceptoTC"), ComboBox).SelectedIndex = 0
                Programa.Control(f, "txtNombre_judicial").Text = "JUZGADO ARR"
                Programa.Control(f, "txtCuenta_judicial").Text = "4-224-0031005-1"
            Else
                ' All three fields empty give exactly "||".
                Assert.AreEqual("||", Programa.Control(f, "txtNombre_judicial").Text & "|" & Programa.Control(f, "txtCuenta_judicial").Text & "|" & Programa.Control(f, "txtTipoConceptoTC").Text)
                CType(Programa.Control(f, "txtTipoConceptoTC"), ComboBox).SelectedIndex = 0
            End If
            Clic(f, "cmdGrabar")
            Assert.AreEqual("El registro ha sido grabado.", Programa.Mensajes.Last(), String.Join(" | ", Programa.Mensajes))
        Next
        ' ISNULL makes a null NOMBRE_JUDICIAL on 31006 count as empty, so the expected text is the
        ' embargo's court followed by "|" and nothing else.
        Assert.AreEqual("JUZGADO ARR|", Valor("SELECT NOMBRE_JUDICIAL + '|' + (SELECT ISNULL(NOMBRE_JUDICIAL, '') FROM CONCEPTOS WHERE CODIGO = 31006) FROM CONCEPTOS WHERE CODIGO = 31005"))
    End Sub

    <Test>
    Public Sub AsistenteAdicionalEspecial_EntraEnElNetoDeLaLiquidacion()
        Dim f = Abrir("HerramientasAsistentesAdicinoalEspecialToolStripMenuItem11", "frmHerramientasAsistentesAdicionalesEspeciales")
        Programa.Control(f, "txtLegajo").Text = Legajo.ToString
        ' The amount is typed with a decimal comma, as the form expects, and is read back as
        ' 2500.5.
        Programa.Control(f, "txtImporte_adicional").Text = "2500,50"
        Programa.Control(f, "txtCodigo").Text = "31040"
        Programa.Control(f, "txtDescripcion_concepto").Text = "ADICIONAL ESPECIAL ARR"
        Clic(f, "cmdGrabar")
        StringAssert.StartsWith("Se generó el concepto fijo", Programa.Mensajes.Last())
        ' Re-liquidates so that the new fixed concept enters the receipt.
        Liquidar(borrarAntes:=True)
        Dim monto = CDec(Valor("SELECT MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LEGAJO = 31001 AND CODIGO = 31040 AND ANIO = 2046"))
        Assert.AreEqual(2500.5D, monto)
        ' Net = basic 100000 + 2500.50 = 102500.50.
        Assert.AreEqual(100000D + monto, CDec(Valor("SELECT NETO FROM LIQUIDACIONES_RECIBOS WHERE LEGAJO = 31001 AND ANIO = 2046")))
        ' Its TC type is a row of TIPOS_CONCEPTO_TC (OTROS REMUNERATIVOS), so Conceptos and the quarterly TC file see it.
        Assert.AreEqual("OTROS REMUNERATIVOS", Valor("SELECT T.DESCRIPCION FROM CONCEPTOS C JOIN TIPOS_CONCEPTO_TC T ON T.TIPO = C.TIPO_CONCEPTO_TC WHERE C.CODIGO = 31040"))
    End Sub

    <Test>
    Public Sub RendicionTrimestral_AbrilProponeElSegundoTrimestre()
        Dim f = Abrir("ContabilidadTrimestreDigitalToolStripMenuItem", "frmExportarTrimestre")
        ' April is month 4, which falls in months 4 to 6, so the proposed period is the second
        ' quarter, 2046/02.
        Assert.AreEqual("2046/02", Programa.Control(f, "txtPeriodo").Text)
    End Sub

    <Test>
    Public Sub TotalesGeneralesLiquidacion_ExcelDeCadaAgrupamientoDiceDondeSeGrabo()
        Dim f = Abrir("LiquidacionesTotalesGeneralesToolStripMenuItem", "frmListadosMovimientosLiquidacionTotalesGenerales")
        Dim tc = CType(Programa.Control(f, "tc"), TabControl)
        ' Exports every tab of the form, naming each file by its tab index so that no export
        ' overwrites another.
        For i = 0 To tc.TabCount - 1
            tc.SelectedIndex = i
            Dim archivo = Path.Combine(Programa.Carpeta, "totales-arr-" & i & ".xlsx")
            Programa.Mensajes.Clear()
            Programa.Ejecutar(Sub() Programa.Item(f, "ExcelToolStripButton").PerformClick(), Programa.ElegirArchivo(archivo))
            ' The tab's caption is put in the failure message to show which grouping failed.
            Assert.AreEqual("El archivo se grabó en " & archivo & ".", Programa.Mensajes.Last(), tc.SelectedTab.Text & ": " & String.Join(" | ", Programa.Mensajes))
            StringAssert.Contains("BASICO ARR", Hojas(archivo))
        Next
    End Sub

    <Test>
    Public Sub Licencias_ExcelDeAmbasPestaniasDiceDondeSeGrabo()
        ' The leave runs from 6 to 10 April 2046, inside both date ranges set below.
        oLEGAJOS.INSERT_LICENCIAS(Legajo, Melrilia_Tipos_SM.TiposCaulsalLicencia.Ninguna, New Date(2046, 4, 6), New Date(2046, 4, 10), 1, False, "LICENCIA ARR")
        Dim f = Abrir("ListadosMovimientosEventosLiceciasToolStripMenuItem", "frmListadosMovimientosEventos_licencias")
        For Each c In {"txtFecha_desde_desde", "txtFecha_hasta_desde"}
            ' Both the "desde" range and the "hasta" range are set to April 2046, in dd/MM/yyyy.
            DatosFGH.Escribir(f, c, "01/04/2046")
        Next
        For Each c In {"txtFecha_desde_hasta", "txtFecha_hasta_hasta"}
            DatosFGH.Escribir(f, c, "30/04/2046")
        Next
        For i = 0 To 1
            CType(Programa.Control(f, "tb"), TabControl).SelectedIndex = i
            Dim archivo = Path.Combine(Programa.Carpeta, "licencias-arr-" & i & ".xlsx")
            Programa.Mensajes.Clear()
            Programa.Ejecutar(Sub() Programa.Item(f, "ExportarExcelToolStripButton").PerformClick(), Programa.ElegirArchivo(archivo))
            Assert.AreEqual("El archivo se grabó en " & archivo & ".", Programa.Mensajes.Last(), String.Join(" | ", Programa.Mensajes))
            StringAssert.Contains("DESDE: 01/04/2046", Hojas(archivo))
        Next
    End Sub

    <Test>
    Public Sub ExportarASistemaContable_ConExcelEscribeLaPlanillaMaestraYLasListasDelBanco()
        ' The bank list header and its one row for the employee give the export a list file to
        ' write.
        oLIQUIDACIONES_CR_MACRO1.INSERT(Anio, Mes, liquidacion, 1, 31001, "LISTA ARR", New Date(2046, 5, 5), TiposPagoSueldoENUM.Macro, "")
        oLIQUIDACIONES_CR_MACRO2.INSERT(Anio, Mes, liquidacion, 1, Legajo, "2850000100000031001", 100000D, Grupo)
        Dim f = Abrir("ExportarSistemaContableToolStripMenuItem", "frmContabilidadExportar")
        ' The test relies on the XLSX option being checked by default; it does not tick it.
        Assert.IsTrue(CType(Programa.Control(f, "chkIncluirArchivosXLSXs"), CheckBox).Checked)
        ' The folder dialog is answered with Programa.Carpeta, which the export uses as the parent
        ' of its new folder.
        Programa.Ejecutar(Sub() Programa.Item(f, "ExportarToolStripButton").PerformClick(), Sub(d) DatosFGH.ElegirCarpeta(d, Programa.Carpeta))
        StringAssert.StartsWith("Se ha creado la carpeta", Programa.Mensajes.Last(), String.Join(" | ", Programa.Mensajes))
        ' The folder is named after the month and year, 04 and 2046; the sheet name below pads
        ' liquidacion to two digits, so 1 becomes "01".
        Dim carpeta = Path.Combine(Programa.Carpeta, "Sueldos042046")
        StringAssert.Contains("ROMERO ARR, RAUL", Hojas(Path.Combine(carpeta, "PLANILLA ARCHIVO MAESTRO DE SUELDOS 04-2046 - LIQUIDACION " & liquidacion.ToString("00") & ".XLSX")))
        ' Single requires exactly one LISTA_ text file in the folder, and it must contain the
        ' employee's legajo.
        StringAssert.Contains("31001", File.ReadAllText(Directory.GetFiles(carpeta, "LISTA_*.TXT").Single()))
    End Sub
End Class
