Imports System.Data.SqlClient
Imports System.Reflection
Imports System.Windows.Forms
Imports BrimeLin

''' <summary>
''' Menu items, toolbar buttons and form buttons that no code handled, clicked as the user
''' does, with their effect. Keys: codes 170-199, legajos and concepts 17000-19999, year 2036. The
''' master data is made through the data classes of the Archivos and Personal screens.
''' </summary>
Public Class EventosTests
    ''' <summary>
    ''' TIPO and GRUPO are written to the master tables in Maestros and typed into the
    ''' new-liquidation dialog in Periodo, so both places must use the same text.
    ''' </summary>
    Const TIPO As String = "MENSUAL 170"
    Const GRUPO As String = "GRUPO 170"

    ''' <summary>Agreement, category, situation and area 170, type and group, concepts 17001-17002, legajos 17001-17002.</summary>
    Private Shared Sub Maestros()
        Programa.IniciarSesion()
        ' Several tests call Maestros, and agreement 170 is the marker that the master rows were
        ' already made in this database. Then nothing is inserted again.
        If Programa.Consultar("SELECT * FROM CONVENIOS WHERE CODIGO = 170").Rows.Count > 0 Then Return
        oCONVENIOS.INSERT(170, "CONVENIO 170", 1)
        oCATEGORIAS.INSERT(170, "CATEGORIA 170", 100000D, 0D, "A", 170)
        oSITUACIONES_REVISTA.INSERT_SITUACIONES_REVISTA(170, "SITUACION 170")
        oAREAS.INSERT(170, "AREA 170")
        oAREAS_PARTICIONES.INSERT(170, 0, "PARTICION 170")
        oTIPOS_LIQUIDACION.INSERT(TIPO, 0, False, False)
        oGRUPOS_LIQUIDACION.INSERT(GRUPO)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            ' Concepts, legajos and group links share one transaction and become visible together
            ' at Commit. The connection's Using ends the transaction if an insert throws.
            Dim t = cn.BeginTransaction()
            For Each codigo In {17001L, 17002L}
                ' The two collections tie each concept to the liquidation type TIPO and to the
                ' code "170".
                oCONCEPTOS.INSERT_CONCEPTOS(t, codigo, "ADICIONAL " & codigo, "MONTO()", "MONTO <> 0", "SI", "", "0.00", "0.00", "0.00", "0.00",
                                            Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.REMUNERATIVO, False, 0, True, DBNull.Value, "0000/00", "9999/99", False, False, False, "", "",
                                            Date.Today, 0, 0, False, False, False, False, False, False, False, False, False, False, False, 0, False, "", "", "",
                                            New Collection From {TIPO}, New Collection From {"170"})
            Next
            For Each legajo In {17001L, 17002L}
                ' The document number is 30000000 plus the legajo, for example 30017001 for legajo
                ' 17001, so the two employees never share one.
                oLEGAJOS.INSERT(t, legajo, "EMPLEADO " & legajo, "DNI", 30000000 + legajo, New Date(1990, 1, 1), "MASCULINO", "ARGENTINA", "SOLTERO", "", "", "", "", "", "20300170010", "CUIL",
                                New Date(2030, 1, 1), Nothing, 1, 0D, 170, Nothing, "", 170, Nothing, "", "", 170, 0, "", 0, 0, 0, 0, "", "", "", 1, 1, 0, 0, 0, "", "", 0, False, False, 0D, 0D, False, "", 1, 0, 0, 0, "", "", "", "", "")
                ' Each legajo joins GRUPO, the group that the liquidation made in Periodo is
                ' given.
                oLEGAJOS_GRUPOS.INSERT_GRUPOS(t, legajo, GRUPO)
            Next
            t.Commit()
        End Using
    End Sub

    ''' <summary>The liquidation 2036/01 as the active period: made through Movimientos > Liquidaciones and activated there.</summary>
    Private Shared Sub Periodo()
        Maestros()
        ' ANIO_ACTIVADO is a program global. Once an earlier test activated this year, the screen
        ' work below is skipped.
        If ANIO_ACTIVADO = 2036 Then Return
        Dim m = Programa.AbrirMenu()
        Programa.Item(m, "LiquidacionesToolStripButton").PerformClick()
        ' DoEvents lets the click's screen open before Hijo looks for it among the menu's
        ' children.
        Application.DoEvents()
        Dim f = Programa.Hijo("frmMovimientosLiquidaciones1")
        ' With no liquidation for the period, one is made through cmdNuevo. The OK and Yes answer
        ' the message boxes that saving brings up, and the assert at the end expects the new
        ' liquidation to be the active one.
        If Programa.Consultar("SELECT * FROM LIQUIDACIONES WHERE ANIO = 2036 AND MES = 1").Rows.Count = 0 Then
            Clic(f, "cmdNuevo", Sub(d)
                                    Programa.Control(d, "txtPeriodo").Text = "2036/01"
                                    Programa.Control(d, "txtDescripcion").Text = "ENERO 2036"
                                    Programa.Control(d, "txtFecha_liquidacion").Text = "31/01/2036"
                                    Programa.Control(d, "txtTipo").Text = TIPO
                                    Programa.Control(d, "txtGrupo").Text = GRUPO
                                    Programa.Control(d, "txtFecha_retencion").Text = "31/01/2036"
                                    Programa.Control(d, "txtLugar_retencion").Text = "CAPITAL"
                                    Programa.Control(d, "txtFecha_pago").Text = "05/02/2036"
                                    CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                                End Sub, DialogResult.OK, DialogResult.Yes)
        Else
            ' When the liquidation exists, its node is reached by tree path: first root, then the
            ' year key, then the period key.
            Dim tv = CType(Programa.Control(f, "tv"), TreeView)
            Dim nodo = tv.Nodes(0).Nodes("2036").Nodes("2036/01")
            tv.SelectedNode = nodo
            ' LoadLV is private, so it is called through reflection with the node, so that lv has
            ' items before Items(0) is selected.
            f.GetType().GetMethod("LoadLV", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {nodo})
            CType(Programa.Control(f, "lv"), ListView).Items(0).Selected = True
            Clic(f, "cmdActivar", Nothing)
        End If
        f.Close()
        ' On failure, the messages the program showed are printed with the assert.
        Assert.AreEqual(2036, ANIO_ACTIVADO, String.Join(" | ", Programa.Mensajes))
    End Sub

    ''' <summary>Opens a screen from frmMenu's item, as the user does.</summary>
    Private Shared Function Abrir(item As String, formulario As String) As Form
        Dim m = Programa.AbrirMenu()
        ' No dialog callback and no answers are passed: opening a screen is expected to raise
        ' nothing modal.
        Ejecutar(Sub() Programa.Item(m, item).PerformClick(), Nothing)
        Return Programa.Hijo(formulario)
    End Function

    ''' <summary>Types into a box and leaves it: its LostFocus runs.</summary>
    Private Shared Sub Escribir(f As Form, nombre As String, texto As String)
        Dim c = Programa.Control(f, nombre)
        c.Text = texto
        ' Setting Text does not raise LostFocus. OnLostFocus is protected on Control, so it is
        ' reached through reflection, and the screen's handler for leaving the box runs.
        GetType(Control).GetMethod("OnLostFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Clicks a button of a screen as the user does, bringing up first the tab it is on (a button
    ''' of a hidden tab cannot be clicked), answering what it opens.
    ''' </summary>
    Private Shared Sub Clic(f As Form, boton As String, dialogo As Action(Of Form), ParamArray respuestas() As DialogResult)
        Dim b = Programa.Control(f, boton)
        Dim p = b.Parent
        ' The walk goes up to the top-level parent, so a button inside nested tabs gets every
        ' enclosing tab selected, from the inside out.
        While p IsNot Nothing
            If TypeOf p Is TabPage Then CType(p.Parent, TabControl).SelectedTab = CType(p, TabPage)
            p = p.Parent
        End While
        Ejecutar(Sub() CType(b, Button).PerformClick(), dialogo, respuestas)
    End Sub

    ''' <summary>Programa.Ejecutar, with Mensajes holding only this action's texts.</summary>
    Private Shared Sub Ejecutar(accion As Action, dialogo As Action(Of Form), ParamArray respuestas() As DialogResult)
        ' Clearing first keeps texts from earlier steps out of the asserts that follow.
        Programa.Mensajes.Clear()
        Programa.Ejecutar(accion, dialogo, respuestas)
    End Sub

    ''' <summary>
    ''' Clicks a button of a modal form from inside a dialogo once the dialogo has returned, so that
    ''' what the click opens in its turn is answered too.
    ''' </summary>
    Private Shared Sub Pulsar(f As Form, boton As String)
        Dim b = CType(Programa.Control(f, boton), Button)
        ' BeginInvoke queues the click on the form's message loop, so it runs after the dialogo
        ' callback has returned. The button is looked up before queueing.
        f.BeginInvoke(New Action(Sub() b.PerformClick()))
    End Sub

    ''' <summary>The group search by category 170 and the amount dialog, answered as the user does.</summary>
    Private Shared Function PorGrupo(monto As String) As Action(Of Form)
        Return Sub(d)
                   ' One callback is handed every form the click opens, so it tells them apart by
                   ' type name. A form of any other type is left as it opens.
                   Select Case d.GetType().Name
                       Case "frmBuscarGrupoLegajos1"
                           Programa.Control(d, "txtCodigo_categoria_desde").Text = "170"
                           Programa.Control(d, "txtCodigo_categoria_hasta").Text = "170"
                           Pulsar(d, "cmdAceptar")
                       Case "frmBuscarGrupoLegajos2"
                           Pulsar(d, "cmdAceptar")
                       Case "frmLegajosConceptosFijosPorConcepto_agregar_grupo_monto"
                           Programa.Control(d, "txtMonto").Text = monto
                           Pulsar(d, "cmdGrabar")
                   End Select
               End Sub
    End Function

    <Test>
    Public Sub Menu_ItemsSinManejadorAbrenSuPantalla()
        Maestros()
        ' The toolbar button does what its menu twin does; Archivos > Conceptos had no handler.
        Dim f = Abrir("ArchivosConceptosToolStripButton", "frmArchivosConceptos")
        Assert.IsNotNull(f, String.Join(" | ", Programa.Mensajes))
        f.Close()
        Ejecutar(Sub() Programa.Item(Programa.AbrirMenu(), "CambiarAListaDeAcreditaciónFormatoViejoToolStripMenuItem").PerformClick(), Nothing)
        ' This menu item has no screen: its effect is that FORMATO_LISTA_ACREDITACION in the
        ' single PARAMETROS row becomes 1.
        Assert.AreEqual(CByte(1), CByte(Programa.Consultar("SELECT FORMATO_LISTA_ACREDITACION FROM PARAMETROS").Rows(0)(0)), String.Join(" | ", Programa.Mensajes))
        ' Listados por períodos > Listado por concepto is the monthly listing by concept.
        Programa.Hijo("frmListadosMovimientosMensualListadoConceptos")?.Close()
        ' Any leftover copy was closed above, so Hijo finds the one this click opens.
        f = Abrir("ListadoPorConceptoMensualToolStripMenuItem", "frmListadosMovimientosMensualListadoConceptos")
        Assert.IsNotNull(f, String.Join(" | ", Programa.Mensajes))
        f.Close()
    End Sub

    <Test>
    Public Sub ConceptosFijosPorConcepto_CopiarVigencia()
        Maestros()
        For Each legajo In {17001L, 17002L}
            ' Concept 17002 gets one validity row per legajo, made only if missing. These rows are
            ' the source of the copy.
            If Not oLEGAJOS_CONCEPTOS_FIJOS.EXISTE_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA(legajo, 17002) Then oLEGAJOS_CONCEPTOS_FIJOS.INSERT_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA(legajo, 17002, "2036/01", "2036/12", "VENCE " & legajo, "", Date.Now)
        Next
        Dim f = Abrir("ConceptosFijosPorConceptoToolStripMenuItem", "frmLegajosConceptosFijosPorConcepto")
        ' Typing the code and leaving the box loads concept 17001 into the screen as the target.
        Escribir(f, "txtCodigo", "17001")
        ' The dialog asks for the concept to copy from. The expected effect is that each 17002 row
        ' appears under 17001 with the same range and message.
        Clic(f, "cmdCopiarVigencia", Sub(d)
                                         Programa.Control(d, "txtCodigo").Text = "17002"
                                         Pulsar(d, "cmdAceptar")
                                     End Sub)
        Dim r = Programa.Consultar("SELECT LEGAJO, DESDE, HASTA, MENSAJE FROM LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA WHERE CODIGO = 17001 ORDER BY LEGAJO")
        ' Each row is joined with "|" in column order, for example legajo 17001 followed by its
        ' range and "VENCE 17001".
        Assert.AreEqual({"17001|2036/01|2036/12|VENCE 17001", "17002|2036/01|2036/12|VENCE 17002"}, r.Rows.Cast(Of DataRow).Select(Function(x) String.Join("|", x.ItemArray)).ToArray(), String.Join(" | ", Programa.Mensajes))
        ' The grid must show the two copied rows without being reopened.
        Assert.AreEqual(2, CType(Programa.Control(f, "dgVigencia"), DataGridView).Rows.Count)
        f.Close()
    End Sub

    <Test>
    Public Sub ConceptosVariablesPorLegajo_AgregarGrupoMonto()
        Periodo()
        Dim f = Abrir("ConceptosVariablesToolStripButton", "frmMovimientosPeriodosLiquidacionLegajosConceptos")
        Escribir(f, "txtCodigo", "17001")
        Programa.Mensajes.Clear()
        ' PorGrupo selects category 170 as both limits, which takes in both legajos, and enters
        ' 1500. The OK answers the closing message box.
        Clic(f, "cmdAgregarGrupoMonto", PorGrupo("1500"), DialogResult.OK)
        Dim r = Programa.Consultar("SELECT LEGAJO, MONTO FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO WHERE ANIO = 2036 AND MES = 1 AND CODIGO = 17001 ORDER BY LEGAJO")
        ' The amount is formatted with "0" so that a stored 1500.00 compares as "1500".
        Assert.AreEqual({"17001|1500", "17002|1500"}, r.Rows.Cast(Of DataRow).Select(Function(x) x(0).ToString & "|" & CDec(x(1)).ToString("0")).ToArray(), String.Join(" | ", Programa.Mensajes))
        f.Close()
    End Sub

    <Test>
    Public Sub DejosSinANR_CargaYExportarAExcel()
        Periodo()
        ' Nothing opens this statement (the menu opens the improved one): it is shown as an MDI child.
        Dim f = Programa.Formulario("frmListadosDeclaracionesJuradasDEJOS_SinANR")
        ' Setting MdiParent before Show opens it inside the main window like the other screens.
        f.MdiParent = Programa.AbrirMenu()
        f.Show()
        Application.DoEvents()
        ' The period box is expected to be filled from the active liquidation when the screen
        ' opens.
        Assert.AreEqual("2036/01", Programa.Control(f, "txtPeriodo").Text)
        Assert.IsFalse(Programa.Control(f, "cmdGenerar").Enabled)
        Ejecutar(Sub() Programa.Item(f, "ExportarExcelToolStripButton").PerformClick(), Nothing)
        ' Exporting with no liquidation chosen must show exactly this one message and nothing
        ' else.
        Assert.AreEqual({"Seleccione una liquidación."}, Programa.Mensajes.ToArray())
        f.Close()
    End Sub

    <Test>
    Public Sub DejosSinANR_IndiceQueEscribeMuchoTerminaSinColgarse()
        ' The DEJOS folder's index tool stands in as a script that writes more than a pipe holds to each stream.
        Programa.AbrirMenu()
        Dim carpeta = IO.Path.Combine(Programa.Carpeta, "dejos")
        IO.Directory.CreateDirectory(carpeta)
        Dim herramienta = IO.Path.Combine(carpeta, "PACK_NTX.EXE")
        ' The script writes 200000 bytes to standard output and then as many to standard error.
        IO.File.WriteAllText(herramienta, "#!/bin/sh" & vbLf & "head -c 200000 /dev/zero" & vbLf & "head -c 200000 /dev/zero >&2" & vbLf)
        ' Only an executable file can be started through its "#!" line, so the script is marked
        ' executable before PackNTX runs it.
        Diagnostics.Process.Start("chmod", "+x """ & herramienta & """").WaitForExit()
        Dim antes = CONFIG_PATH_DEJOS
        CONFIG_PATH_DEJOS = carpeta
        Try
            ' The lookup asks for both public and non-public static members, so the method is
            ' found whatever its access level.
            Dim pack = Programa.SM.GetType("SM.mDEJOS").GetMethod("PackNTX", BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Static)
            ' Task.Run with a timed Wait turns a hang into a failed assert after 60 seconds,
            ' instead of blocking the suite.
            Assert.IsTrue(Threading.Tasks.Task.Run(Sub() pack.Invoke(Nothing, Nothing)).Wait(TimeSpan.FromSeconds(60)))
        Finally
            ' Finally puts the DEJOS folder back even when the assert fails, so later tests use
            ' the configured path.
            CONFIG_PATH_DEJOS = antes
        End Try
    End Sub

    <Test>
    Public Sub TotalesGeneralesMensual_DeseleccionarTodo()
        Periodo()
        ' The receipts are written only once per database, since several tests can reach this
        ' point.
        If Programa.Consultar("SELECT * FROM LIQUIDACIONES_RECIBOS WHERE ANIO = 2036 AND MES = 1").Rows.Count = 0 Then
            ' The receipts of the run, written by the payroll run's own code.
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
                cn.Open()
                Dim t = cn.BeginTransaction()
                For Each legajo In {17001L, 17002L}
                    oLIQUIDACIONES_RECIBOS.INSERT_LIQUIDACIONES_RECIBOS(t, 2036, 1, 1, legajo, New Date(2036, 1, 31), 30D, 100000D, 0D)
                Next
                t.Commit()
            End Using
        End If
        Dim f = Abrir("ListadosMovimientosMensualTotalesGeneralesToolStripMenuItem8", "frmListadosMovimientosMensualTotalesGenerales")
        ' Typing the period and leaving the box fills lvPlanillas. Every item is expected to start
        ' checked, and at least one must exist.
        Escribir(f, "txtPeriodo", "2036/01")
        Dim lv = CType(Programa.Control(f, "lvPlanillas"), ListView)
        Assert.AreEqual(lv.Items.Count, lv.CheckedItems.Count)
        Assert.Greater(lv.Items.Count, 0)
        ' After the toolbar click, no item may remain checked.
        Ejecutar(Sub() Programa.Item(f, "DeseleccionarTodoToolStripButton").PerformClick(), Nothing)
        Assert.AreEqual(0, lv.CheckedItems.Count)
        f.Close()
    End Sub
End Class
