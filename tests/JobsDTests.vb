Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports BrimeLin

''' <summary>
''' Jobs D (Movimientos: liquidations, the payroll run and what feeds it), tried from frmMenu as a
''' user would. Data keys: codes 80-109, legajos and concepts 8000-10999, liquidation year 2033.
''' The master data (agreement, category, liquidation type, group, concepts, employees) is made
''' through the data classes of the Archivos and Personal screens.
''' </summary>
Public Class JobsDTests
    ''' <summary>
    ''' Liquidation type name used by the type insert, by every concept Concepto creates, by each
    ''' new liquidation and by D06's type updates; renaming it here keeps all of them in step.
    ''' </summary>
    Const TIPO As String = "MENSUAL 80"
    ''' <summary>
    ''' Default group for Legajo and NuevaLiquidacion. Only legajo 8001 is given it (8002 is in
    ''' group 81, the Final2033 legajos in 82, legajo 6501 in 350), so a run of a liquidation of
    ''' this group pays 8001 alone.
    ''' </summary>
    Const GRUPO As String = "GRUPO 80"

    ''' <summary>
    ''' Agreement 80, category 80 (basic 100000), type, group, situation, area, legajo 8001 (10 years
    ''' in 2033) and concepts: 8001 basic, 8002 seniority 2% a year, 8003 pension 11% of the
    ''' remunerative total, 8004 left out by its incluir formula, 8005 SAC and 8006 a rounded amount
    ''' (both in June only); 8001 and 8002 count for the SAC.
    ''' </summary>
    Private Shared Sub Maestros()
        ' The session is started before the guard, so a caller gets it even when the master data
        ' already exists and the method returns at once.
        Programa.IniciarSesion()
        ' Agreement 80 guards the whole fixture: once it exists every insert below is skipped,
        ' which is why any test or helper can call Maestros at its start without creating
        ' duplicates.
        If Programa.Consultar("SELECT * FROM CONVENIOS WHERE CODIGO = 80").Rows.Count > 0 Then Return
        oCONVENIOS.INSERT(80, "CONVENIO 80", 1)
        ' The basic amount 100000 is the BASICO() value behind the asserted figures: 100000 for
        ' 8001, 20% of it for seniority, and the 120000 remunerative total.
        oCATEGORIAS.INSERT(80, "CATEGORIA 80", 100000D, 0D, "A", 80)
        oTIPOS_LIQUIDACION.INSERT(TIPO, 0, False, False)
        oGRUPOS_LIQUIDACION.INSERT(GRUPO)
        oSITUACIONES_REVISTA.INSERT_SITUACIONES_REVISTA(80, "PLANTA 80")
        oAREAS.INSERT(80, "AREA 80")
        oAREAS_PARTICIONES.INSERT(80, 80, "PARTICION 80")
        ' The six concepts share one transaction; if any insert throws before Commit, disposing
        ' the connection drops the uncommitted transaction and none of them is kept.
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Dim t = cn.BeginTransaction()
            Concepto(t, 8001, "SUELDO BASICO", 1, "BASICO()", "0.00", "MONTO <> 0", True, 242)
            ' With 8001 hired on 1/3/2023, ANTI() gives 10 in 2033, so the percentage formula
            ' gives 10 x 2 = 20 and the amount 100000 x 20 / 100 = 20000, as D04 asserts.
            Concepto(t, 8002, "ANTIGUEDAD", 1, "CON(8001) * Porcentaje() / 100", "ANTI() * 2", "MONTO <> 0", True, 242)
            ' Class 2 with the remunerative total: in March TOTRE() is 100000 + 20000 = 120000, so
            ' 11% gives 13200 and the net is 120000 - 13200 = 106800.
            Concepto(t, 8003, "JUBILACION", 2, "TOTRE() * Porcentaje() / 100", "11", "MONTO <> 0", False, 247)
            ' The incluir formula ANTI() > 40 is false for 10 years of seniority, so 8004 never
            ' reaches a payslip; D04 checks that only 8001, 8002 and 8003 are saved.
            Concepto(t, 8004, "PRESENTISMO", 1, "5000", "0.00", "ANTI() > 40")
            ' 8005 and 8006 are included only when the period's month is 6, so they show up in
            ' June (Junio) and not in the March, July or October runs.
            Concepto(t, 8005, "AGUINALDO", 1, "SAC()", "0.00", "M_PERIODO.MES = 6")
            ' The literal 1234.575 ends in a half cent; the rounding test expects it saved as
            ' 1234.57.
            Concepto(t, 8006, "ADICIONAL", 1, "1234.575", "0.00", "M_PERIODO.MES = 6")
            t.Commit()
        End Using
        ' Hire date 1/3/2023 gives the 10 years of seniority that the seniority and SAC figures
        ' rely on.
        Legajo(8001, "PEREZ JUAN", New Date(2023, 3, 1))
        ' one who leaves in June, in area and group 81 (out of the runs of group 80)
        oAREAS.INSERT(81, "AREA 81")
        ' Partition 81 is made with its area so legajo 8002 can be placed in area 81 and stay out
        ' of D11's search for area 80 to 80.
        oAREAS_PARTICIONES.INSERT(81, 81, "PARTICION 81")
        oGRUPOS_LIQUIDACION.INSERT("GRUPO 81")
        ' 8002 leaves on 30/06/2033 in group 81, so only a liquidation of group 81 pays it (D23),
        ' and the F.1357 and F.649 finals for June find it.
        Legajo(8002, "GOMEZ ANA", New Date(2023, 3, 1), New Date(2033, 6, 30), 81, "GRUPO 81")
    End Sub

    ''' <summary>
    ''' Builds one concept from formula texts for amount, percentage and inclusion, leaving the
    ''' remaining positional arguments at fixed values. The figures asserted in these tests count
    ''' class 1 amounts in the remunerative total and subtract class 2 amounts from the net.
    ''' </summary>
    Private Shared Sub Concepto(t As SqlTransaction, codigo As Long, descripcion As String, clase As Integer, monto As String, porcentaje As String, incluir As String, Optional sac As Boolean = False, Optional ganancias As Byte = 0)
        ' The insert joins the caller's transaction and does not commit, so callers can batch
        ' several concepts and commit once.
        oCONCEPTOS.INSERT_CONCEPTOS(t, codigo, descripcion, monto, incluir, "SI", "", "0.00", porcentaje, "0.00", "0.00",
                                    CType(clase, Melrilia_Tipos_SM.mTipos.TiposConceptoENUM), sac, 0, True, DBNull.Value, "0000/00", "9999/99", False, False, False, "", "",
                                    Date.Today, 0, 0, False, False, False, False, False, False, False, False, False, False, False, ganancias, False, "", "", "",
                                    New Collection From {TIPO}, New Collection From {"80"})
    End Sub

    ''' <summary>
    ''' egreso left as Nothing is the Date default and means an employee still working; area is used
    ''' for both area arguments, and the group is linked in the same transaction.
    ''' </summary>
    Private Shared Sub Legajo(numero As Long, nombre As String, ingreso As Date, Optional egreso As Date = Nothing, Optional area As Short = 80, Optional grupo As String = GRUPO)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Dim t = cn.BeginTransaction()
            ' The document number is 30000000 + numero (8001 gives 30008001), so each legajo gets
            ' its own number.
            oLEGAJOS.INSERT(t, numero, nombre, "DNI", 30000000 + numero, New Date(1990, 1, 1), "MASCULINO", "ARGENTINA", "SOLTERO", "", "", "", "", "", "20300080010", "CUIL",
                            ingreso, egreso, 1, 0D, 80, Nothing, "", 80, Nothing, "", "", area, area, "", 0, 0, 0, 0, "", "", "", 1, 1, 0, 0, 0, "", "", 0, False, False, 0D, 0D, False, "", 1, 0, 0, 0, "", "", "", "", "")
            ' The group link is written before Commit, so a failed insert leaves neither the
            ' employee nor the link.
            oLEGAJOS_GRUPOS.INSERT_GRUPOS(t, numero, grupo)
            t.Commit()
        End Using
    End Sub

    ''' <summary>The screens a test opened are closed when it ends, as the user leaves them.</summary>
    <TearDown>
    Public Sub CerrarPantallas()
        ' Every MDI child of the menu is closed after each test, so the next test's Abrir starts
        ' from freshly opened screens.
        For Each f In Programa.AbrirMenu().MdiChildren
            f.Close()
        Next
    End Sub

    ''' <summary>
    ''' Programa.Ejecutar with each dialog filled after the helper's timer tick (through BeginInvoke):
    ''' Mono's timer does not tick again while its handler runs, and these dialogs' buttons open
    ''' message boxes and dialogs of their own that have to be answered too.
    ''' </summary>
    Private Shared Sub Ejecutar(accion As Action, Optional dialogo As Action(Of Form) = Nothing, Optional respuestas As DialogResult() = Nothing)
        ' The dialog action is not run directly in the callback but queued with BeginInvoke on the
        ' dialog; with no action, Nothing is passed so Programa.Ejecutar gets no dialog handler.
        Programa.Ejecutar(accion, If(dialogo Is Nothing, Nothing, Sub(d) d.BeginInvoke(Sub() dialogo(d))), respuestas)
    End Sub

    ''' <summary>Opens a Movimientos screen from frmMenu's item, as the user does.</summary>
    Private Shared Function Abrir(item As String, formulario As String) As Form
        ' The menu is opened first because both the item click and the child lookup go through it.
        Dim m = Programa.AbrirMenu()
        Dim abierto = Programa.Hijo(formulario)
        ' A screen already open from an earlier step is closed so that Hijo returns the newly
        ' opened one, which starts from its initial state.
        If abierto IsNot Nothing Then abierto.Close()
        Programa.Item(m, item).PerformClick()
        ' DoEvents lets the messages queued by the menu click run so the new child exists before
        ' it is looked up.
        Application.DoEvents()
        Return Programa.Hijo(formulario)
    End Function

    ''' <summary>Movimientos > Liquidaciones > Nuevo: the dialog filled as the user does; the new one is not activated.</summary>
    Private Shared Function NuevaLiquidacion(mes As Integer, descripcion As String, Optional grupo As String = GRUPO) As Form
        Dim f = Abrir("MovimientosLiquidacionesToolStripMenuItem", "frmMovimientosPeriodos")
        ' Day 0 of the next month is the last day of mes: mes 2 gives DateSerial(2033, 3, 0) =
        ' 28/02/2033, and mes 12 gives DateSerial(2033, 13, 0) = 31/12/2033.
        Dim fin = Format(DateSerial(2033, mes + 1, 0), "dd/MM/yyyy")
        ' The respuestas array answers, in order, the message boxes that appear: the first with OK
        ' and the second with No.
        Ejecutar(Sub() CType(Programa.Control(f, "cmdNuevo"), Button).PerformClick(),
                          Sub(d)
                              ' The period is typed as year/month with two digits, e.g. mes 1
                              ' gives 2033/01, the form the screen's tree keys use.
                              Programa.Control(d, "txtPeriodo").Text = "2033/" & Format(mes, "00")
                              Programa.Control(d, "txtDescripcion").Text = descripcion
                              ' The liquidation date, the withholding date and the payment date
                              ' are all set to the month's last day; D01 checks that HASTA equals
                              ' that date.
                              Programa.Control(d, "txtFecha_liquidacion").Text = fin
                              Programa.Control(d, "txtTipo").Text = TIPO
                              Programa.Control(d, "txtGrupo").Text = grupo
                              Programa.Control(d, "txtFecha_retencion").Text = fin
                              Programa.Control(d, "txtLugar_retencion").Text = "CAPITAL"
                              Programa.Control(d, "txtFecha_pago").Text = fin
                              CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                          End Sub, {DialogResult.OK, DialogResult.No})
        ' The screen is returned still open so callers (D01, Activar) can use its tree, list and
        ' buttons on the new liquidation.
        Return f
    End Function

    <Test>
    Public Sub D01_Liquidaciones_AltaModificacionYBaja()
        ' Maestros must run first because the dialog's type and group boxes name records it
        ' creates.
        Maestros()
        Dim f = NuevaLiquidacion(1, "ENERO 2033")
        Dim r = Programa.Consultar("SELECT * FROM LIQUIDACIONES WHERE ANIO = 2033 AND MES = 1")
        ' Programa.Mensajes is joined into the failure message so a failed save shows what the
        ' program reported.
        Assert.AreEqual(1, r.Rows.Count, String.Join(" | ", Programa.Mensajes))
        ' HASTA comes from the date typed in the dialog, traced as DateSerial(2033, 2, 0) =
        ' 31/01/2033.
        Assert.AreEqual(New Date(2033, 1, 31), CDate(r.Rows(0)("HASTA")))

        ' cmdModificar acts on the liquidation left selected after Nuevo, since no other is chosen
        ' before it.
        Ejecutar(Sub() CType(Programa.Control(f, "cmdModificar"), Button).PerformClick(),
                          Sub(d)
                              Programa.Control(d, "txtDescripcion").Text = "ENERO 2033 BIS"
                              CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                          End Sub)
        Assert.AreEqual("ENERO 2033 BIS", Programa.Consultar("SELECT DESCRIPCION FROM LIQUIDACIONES WHERE ANIO = 2033 AND MES = 1").Rows(0)(0), String.Join(" | ", Programa.Mensajes))

        ' The deletion is confirmed with Yes, and the message box that follows is closed with OK.
        Ejecutar(Sub() CType(Programa.Control(f, "cmdBorrar"), Button).PerformClick(), Nothing, {DialogResult.Yes, DialogResult.OK})
        Assert.AreEqual(0, Programa.Consultar("SELECT * FROM LIQUIDACIONES WHERE ANIO = 2033 AND MES = 1").Rows.Count, String.Join(" | ", Programa.Mensajes))
    End Sub

    ''' <summary>Liquidation 2033/mes (number 1 unless given; made through the screen when the month has none), activated with the Activar button.</summary>
    Private Shared Function Activar(mes As Integer, Optional liquidacion As Integer = 1) As Form
        ' Maestros is called here so every test that starts with Activar has the master data.
        Maestros()
        Dim f As Form
        ' The check is month-wide: a month with any liquidation opens the screen instead of
        ' creating one, so the number asked for must already exist (D06b and D23 make it first).
        If Programa.Consultar("SELECT * FROM LIQUIDACIONES WHERE ANIO = 2033 AND MES = " & mes).Rows.Count = 0 Then
            f = NuevaLiquidacion(mes, "LIQUIDACION " & mes)
        Else
            f = Abrir("MovimientosLiquidacionesToolStripMenuItem", "frmMovimientosPeriodos")
        End If
        Dim tv = CType(Programa.Control(f, "tv"), TreeView)
        ' Nodes are taken by key: the root's first node, the year 2033, then the month key such as
        ' 2033/03.
        Dim nodo = tv.Nodes(0).Nodes("2033").Nodes("2033/" & Format(mes, "00"))
        tv.SelectedNode = nodo
        ' the month's node clicked: the form's own handler lists its liquidations
        f.GetType().GetMethod("tv_NodeMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {tv, New TreeNodeMouseClickEventArgs(nodo, MouseButtons.Left, 1, 0, 0)})
        ' List items are keyed by the liquidation number as text, so liquidacion 2 selects item
        ' "2".
        CType(Programa.Control(f, "lv"), ListView).Items(liquidacion.ToString).Selected = True
        ' Activar runs on the selected item; the tests that follow rely on the activated period
        ' for Liquidar and for the periods screens.
        Ejecutar(Sub() CType(Programa.Control(f, "cmdActivar"), Button).PerformClick())
        Return f
    End Function

    <Test>
    Public Sub D02_Liquidaciones_ActivarComoPeriodoActual()
        ' Activar(2) creates the February liquidation if needed and activates number 1.
        Activar(2)
        Assert.AreEqual(2033, ANIO_ACTIVADO)
        Assert.AreEqual(2, MES_ACTIVADO)
        ' The activation has to reach three places: the ANIO_ACTIVADO and MES_ACTIVADO values,
        ' CONFIGURACION.XML in Programa.Carpeta, and the status bar of the menu.
        Dim xml = IO.File.ReadAllText(IO.Path.Combine(Programa.Carpeta, "CONFIGURACION.XML"))
        StringAssert.Contains("<ANIO>2033</ANIO>", xml)
        StringAssert.Contains("<MES>2</MES>", xml)
        Dim barra = Programa.AbrirMenu().Controls.OfType(Of StatusStrip)().First()
        ' Only the start of the label is checked, 2033/02 followed by a dash, since the rest is
        ' not part of the period.
        StringAssert.StartsWith("2033/02-", barra.Items("PeriodoToolStripStatusLabel").Text)
    End Sub

    <Test>
    Public Sub D03_Liquidaciones_BloquearYDesbloquear()
        ' The same button locks and unlocks, so it is clicked twice with the same answers and the
        ' CERRADO column is read after each click.
        Activar(2)
        Dim f = Abrir("MovimientosLiquidacionesToolStripMenuItem", "frmMovimientosPeriodos")
        Dim bloquear = CType(Programa.Control(f, "cmdBloquear"), Button)
        ' Each click is confirmed with Yes, and the closing message box is answered OK.
        Ejecutar(Sub() bloquear.PerformClick(), Nothing, {DialogResult.Yes, DialogResult.OK})
        Assert.IsTrue(CBool(Programa.Consultar("SELECT CERRADO FROM LIQUIDACIONES WHERE ANIO = 2033 AND MES = 2").Rows(0)(0)))
        Ejecutar(Sub() bloquear.PerformClick(), Nothing, {DialogResult.Yes, DialogResult.OK})
        Assert.IsFalse(CBool(Programa.Consultar("SELECT CERRADO FROM LIQUIDACIONES WHERE ANIO = 2033 AND MES = 2").Rows(0)(0)))
    End Sub

    ''' <summary>Movimientos > Liquidación global on the active liquidation: Liquidar.</summary>
    Private Shared Function Liquidar() As Form
        ' The screen works on the liquidation that Activar left active, so the caller must
        ' activate first.
        Dim f = Abrir("MovimientosLiquidacionGlobalToolStripMenuItem", "frmMovimientosLiquidacionGlobal")
        ' No dialog action is passed, so the run's own prompts are left to Programa.Ejecutar.
        Ejecutar(Sub() CType(Programa.Control(f, "cmdLiquidar"), Button).PerformClick())
        Return f
    End Function

    ''' <summary>The rows of the run's error tab, as the user reads them.</summary>
    Private Shared Function Errores(f As Form) As String
        ' TryCast gives Nothing when the grid has no DataView, for instance before any run, and
        ' the result then holds only the program's messages.
        Dim v = TryCast(CType(Programa.Control(f, "dgErrores"), DataGridView).DataSource, DataView)
        ' Each error row reads as LEGAJO: COMMENTS, e.g. 8001: and the comment text.
        Dim filas = If(v Is Nothing, {}, v.Cast(Of DataRowView).Select(Function(r) r("LEGAJO").ToString & ": " & r("COMENTARIOS").ToString))
        ' The grid's rows and Programa.Mensajes are joined with " | " into one string, which the
        ' tests use as the assertion message.
        Return String.Join(" | ", filas.Concat(Programa.Mensajes))
    End Function

    <Test>
    Public Sub D04_LiquidacionGlobal_CalculaYGrabaLosRecibos()
        Activar(3)
        ' Messages are cleared so Errores shows only what this run reported.
        Programa.Mensajes.Clear()
        Dim f = Liquidar()
        Dim recibo = Programa.Consultar("SELECT * FROM LIQUIDACIONES_RECIBOS WHERE ANIO = 2033 AND MES = 3 AND LEGAJO = 8001")
        ' Exactly one payslip is expected for 8001 in March; on failure the run's errors explain
        ' why.
        Assert.AreEqual(1, recibo.Rows.Count, Errores(f))
        Dim c = Programa.Consultar("SELECT CODIGO, PORCENTAJE, MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = 2033 AND MES = 3 AND LEGAJO = 8001 ORDER BY CODIGO")
        ' basic 100000; seniority 10 years x 2% = 20000; pension 11% of 120000 = 13200; 8004 left out by its incluir formula
        Assert.AreEqual({8001L, 8002L, 8003L}, c.Rows.Cast(Of DataRow).Select(Function(r) CLng(r(0))).ToArray())
        Assert.AreEqual({100000D, 20000D, 13200D}, c.Rows.Cast(Of DataRow).Select(Function(r) CDec(r(2))).ToArray())
        ' The second row is 8002, whose saved percentage is the formula's 10 x 2 = 20.
        Assert.AreEqual(20D, CDec(c.Rows(1)(1)))
        ' 100000 + 20000 - 13200 = 106800.
        Assert.AreEqual(106800D, CDec(recibo.Rows(0)("NETO")))
    End Sub

    <Test>
    Public Sub D05_LiquidacionGlobal_EliminarRecibosGrabados()
        ' April is used so this test's payslips do not interfere with the March ones of D04.
        Activar(4)
        Dim f = Liquidar()
        ' A run first, so there are payslips to delete.
        Assert.AreEqual(1, Programa.Consultar("SELECT * FROM LIQUIDACIONES_RECIBOS WHERE ANIO = 2033 AND MES = 4").Rows.Count, Errores(f))
        ' not the current month: the program asks twice before deleting
        Ejecutar(Sub() CType(Programa.Control(f, "cmdBorrar"), Button).PerformClick(), Nothing, {DialogResult.Yes, DialogResult.Yes, DialogResult.OK})
        ' Both the payslip heads and their concept lines must be gone for April.
        Assert.AreEqual(0, Programa.Consultar("SELECT * FROM LIQUIDACIONES_RECIBOS WHERE ANIO = 2033 AND MES = 4").Rows.Count)
        Assert.AreEqual(0, Programa.Consultar("SELECT * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = 2033 AND MES = 4").Rows.Count)
        ' After the deletion the one employee of group 80, legajo 8001, is pending again, so the
        ' screen shows 1.
        Assert.AreEqual("1", Programa.Control(f, "txtPendientes").Text)
    End Sub

    <Test>
    Public Sub D06_LiquidacionGlobal_F1357_LaDeduccionGeneralRestaDeLoImponible()
        ' the run computes the income tax (F.1357) of November, and concept 8007 the tax IMGA
        ' determines; the F.572 declares 50000 of work clothes and no pay of the legajo is taxable
        ' here (his concepts are of other income-tax kinds), so nothing is subject to tax
        Activar(11)
        ' The 2033 income-tax tables must exist before a run that computes F.1357.
        Ganancias2033()
        ' Concept 8007 is made only once; it is included only in November, so other months' runs
        ' never see it.
        If Programa.Consultar("SELECT * FROM CONCEPTOS WHERE CODIGO = 8007").Rows.Count = 0 Then
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
                cn.Open()
                Dim t = cn.BeginTransaction()
                Concepto(t, 8007, "GANANCIAS DETERMINADO", 2, "IMGA(2033, 11)", "0.00", "M_PERIODO.MES = 11")
                t.Commit()
            End Using
        End If
        ' The current setting is read before it is changed so the Finally block can put it back.
        Dim calcular = oPARAMETROS.SELECT_GANANCIAS_CALCULAR()
        oPARAMETROS.UPDATE_GANANCIAS_CALCULAR(True)
        ' The type's last flag is switched on for this test only; Maestros created it off, and the
        ' Finally turns it off again.
        oTIPOS_LIQUIDACION.UPDATE(TIPO, 0, False, True)
        ' 50000 declared for November as work clothes, which the run must show as
        ' DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO.
        oLEGAJOS_F572_DEDUCCIONES_GENERALES.INSERT_LEGAJOS_F572_DEDUCCIONES_GENERALES("2033", "2033/11", 8001, New Date(2033, 11, 1), "TIENDA", "20111111112", "", 50000D, "INDUMENTARIA TRABAJO", "")
        Try
            Dim f = Liquidar()
            ' The run saves a row of income-tax figures per payslip; its deduction, the tax on net
            ' pay and the tax determined are read here.
            Dim r = Programa.Consultar("SELECT DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO, IMPUESTO_REMUNERACION_NETA, IMPUESTO_DETERMINADO FROM LIQUIDACIONES_RECIBOS_GANANCIAS WHERE ANIO = 2033 AND MES = 11 AND LEGAJO = 8001")
            Assert.AreEqual(1, r.Rows.Count, Errores(f))
            Assert.AreEqual(50000D, CDec(r.Rows(0)(0)))
            Assert.AreEqual(0D, CDec(r.Rows(0)(1)))
            Assert.AreEqual(0D, CDec(r.Rows(0)(2)))
            ' The determined tax is 0, so concept 8007, which takes IMGA(2033, 11), is saved with
            ' amount 0.
            Assert.AreEqual(0D, CDec(Programa.Consultar("SELECT MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = 2033 AND MES = 11 AND LEGAJO = 8001 AND CODIGO = 8007").Rows(0)(0)))
        Finally
            ' The cleanup runs whatever the assertions did, deleting the F572 line and putting
            ' back the type flag and the parameter, so later runs are not computing income tax or
            ' counting this deduction.
            oLEGAJOS_F572_DEDUCCIONES_GENERALES.DELETE_LEGAJOS_F572_DEDUCCIONES_GENERALES("2033", "2033/11", 8001, "20111111112", "INDUMENTARIA TRABAJO")
            oTIPOS_LIQUIDACION.UPDATE(TIPO, 0, False, False)
            oPARAMETROS.UPDATE_GANANCIAS_CALCULAR(calcular)
        End Try
    End Sub

    <Test>
    Public Sub D06b_LiquidacionGlobal_SinFechaDeLiquidacion_GrabaLosRecibos()
        ' a March liquidation saved with its date left empty: its payslips are saved without a date
        Maestros()
        ' The variable is passed to the insert, and whatever it holds afterwards is the number
        ' used to activate the liquidation, read the payslip and clean up.
        Dim liquidacion As Short
        ' The liquidation date argument is Nothing, which is the case under test; the other dates
        ' cover March 2033.
        oLIQUIDACIONES.INSERT(2033, 3, liquidacion, "SIN FECHA", Nothing, TIPO, GRUPO, New Date(2033, 3, 31), "CAPITAL", "", False, 0, New Date(2033, 3, 1), New Date(2033, 3, 31), Nothing)
        ' Activar finds March already has a liquidation, so it opens the screen and activates this
        ' number instead of creating one.
        Activar(3, liquidacion)
        Try
            Dim f = Liquidar()
            Dim recibo = Programa.Consultar("SELECT FECHA FROM LIQUIDACIONES_RECIBOS WHERE ANIO = 2033 AND MES = 3 AND LIQUIDACION = " & liquidacion & " AND LEGAJO = 8001")
            Assert.AreEqual(1, recibo.Rows.Count, Errores(f))
            ' The payslip's FECHA is expected as DBNull, matching the empty liquidation date.
            Assert.IsTrue(IsDBNull(recibo.Rows(0)("FECHA")))
        Finally
            ' Only this liquidation's payslips and concept lines are deleted, so March's number 1
            ' from D04 stays.
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
                cn.Open()
                For Each tabla In {"LIQUIDACIONES_RECIBOS", "LIQUIDACIONES_RECIBOS_CONCEPTOS"}
                    Using cm As New SqlCommand("DELETE FROM " & tabla & " WHERE ANIO = 2033 AND MES = 3 AND LIQUIDACION = " & liquidacion, cn)
                        cm.ExecuteNonQuery()
                    End Using
                Next
            End Using
        End Try
    End Sub

    ''' <summary>The June liquidation, run once: SAC and the rounded amount come in.</summary>
    Private Shared Function Junio() As DataTable
        ' Maestros first, because the guard below queries payslips of 8001.
        Maestros()
        ' The June run is done once: when 8001 already has a June payslip, the run is not repeated
        ' and the saved lines are read.
        If Programa.Consultar("SELECT * FROM LIQUIDACIONES_RECIBOS WHERE ANIO = 2033 AND MES = 6 AND LEGAJO = 8001").Rows.Count = 0 Then
            Activar(6)
            Liquidar()
        End If
        ' Codes and amounts ordered by code, for Monto to pick from.
        Return Programa.Consultar("SELECT CODIGO, MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = 2033 AND MES = 6 AND LEGAJO = 8001 ORDER BY CODIGO")
    End Function

    ''' <summary>
    ''' Single throws when the code has no row or several, so a missing or duplicated concept fails
    ''' the test.
    ''' </summary>
    Private Shared Function Monto(conceptos As DataTable, codigo As Long) As Decimal
        ' Select filters the DataTable by the code as text, e.g. CODIGO = 8005.
        Return CDec(conceptos.Select("CODIGO = " & codigo).Single()("MONTO"))
    End Function

    <Test>
    Public Sub Liquidacion_SAC_MejorMesDelSemestrePorDiasSobre360()
        ' best month of the first half: 8001 + 8002 = 120000; 180 days worked: 120000 x 180 / 360
        Assert.AreEqual(60000D, Monto(Junio(), 8005))
    End Sub

    <Test>
    Public Sub Liquidacion_Redondeo_ElMedioCentavoVaHaciaCero()
        ' One June run serves both this test and the SAC test.
        Dim c = Junio()
        ' 1234.575 rounded to 1234.57 means the half cent is dropped rather than rounded up to
        ' 1234.58.
        Assert.AreEqual(1234.57D, Monto(c, 8006))
        ' pension 11% of 181234.57 = 19935.8027, rounded to 19935.80; net 181234.57 - 19935.80
        Assert.AreEqual(19935.8D, Monto(c, 8003))
        ' The net is gross minus pension: 100000 + 20000 + 60000 + 1234.57 = 181234.57, minus
        ' 19935.80 = 161298.77.
        Assert.AreEqual(161298.77D, CDec(Programa.Consultar("SELECT NETO FROM LIQUIDACIONES_RECIBOS WHERE ANIO = 2033 AND MES = 6 AND LEGAJO = 8001").Rows(0)(0)))
    End Sub

    <Test>
    Public Sub Liquidacion_FormulaQueNoCompila_SeInformaYNoGraba()
        ' May is activated before the broken concept exists, so creating the liquidation does not
        ' depend on it.
        Activar(5)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Dim t = cn.BeginTransaction()
            ' The amount formula ends in an operator, so it cannot compile; it is included
            ' whenever MONTO <> 0.
            Concepto(t, 8099, "MAL ESCRITO", 1, "CON(8001) *", "0.00", "MONTO <> 0")
            t.Commit()
        End Using
        Try
            Programa.Mensajes.Clear()
            Liquidar()
            ' The first message must name a code line from 1 to 9, proving the compile error is
            ' reported to the user.
            Assert.That(Programa.Mensajes.First(), Does.Match("en la línea de código [1-9]"))
            ' No May payslip may be saved when a formula fails.
            Assert.AreEqual(0, Programa.Consultar("SELECT * FROM LIQUIDACIONES_RECIBOS WHERE ANIO = 2033 AND MES = 5").Rows.Count)
        Finally
            ' The broken concept is deleted in Finally; left in place, it would break every later
            ' run.
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
                cn.Open()
                Dim t = cn.BeginTransaction()
                ' DELETE_CONCEPTOS takes the transaction, and the delete is kept only by the
                ' Commit that follows.
                oCONCEPTOS.DELETE_CONCEPTOS(t, 8099)
                t.Commit()
            End Using
        End Try
    End Sub

    ''' <summary>Brings a tab page to the front, as the user clicks its tab.</summary>
    Private Shared Sub Pestania(f As Form, pagina As String)
        ' The page is found by name and its parent cast to the TabControl that holds it.
        Dim p = CType(Programa.Control(f, pagina), TabPage)
        CType(p.Parent, TabControl).SelectedTab = p
        ' DoEvents lets the tab change's messages run before the page's buttons are clicked.
        Application.DoEvents()
    End Sub

    ''' <summary>Types a concept code and leaves the box, as the user does: the dialog looks the concept up.</summary>
    Private Shared Sub Codigo(d As Form, codigo As Long, siguiente As String)
        ' The code box takes focus before the text is set and gives it up after, so its leave
        ' handling sees the new code; setting the text without moving focus would not trigger the
        ' lookup.
        Programa.Control(d, "txtCodigo").Focus()
        Programa.Control(d, "txtCodigo").Text = codigo.ToString
        Programa.Control(d, siguiente).Focus()
        ' DoEvents processes the focus change so the lookup has run before the caller goes on.
        Application.DoEvents()
    End Sub

    <Test>
    Public Sub D12_ConceptosVariablesPorLiquidacion_PorcentajeQueUsaLaLiquidacion()
        ' Activar(7) makes July the active liquidation that the screen opens on.
        Activar(7)
        Dim f = Abrir("MovimientosConceptosVariablesLiquidacionToolStripMenuItem", "frmMovimientosPeriodosLiquidacionConceptos")
        Pestania(f, "TabPagePorcentaje")
        Ejecutar(Sub() CType(Programa.Control(f, "cmdNuevoPorcentaje"), Button).PerformClick(),
                          Sub(d)
                              ' The lookup of 8003 runs as focus moves to the percentage box,
                              ' which is then filled.
                              Codigo(d, 8003, "txtPorcentaje")
                              Programa.Control(d, "txtPorcentaje").Text = "12"
                              CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                          End Sub)
        Dim p = Programa.Consultar("SELECT PORCENTAJE FROM LIQUIDACIONES_CONCEPTOS_PORCENTAJE WHERE ANIO = 2033 AND MES = 7 AND CODIGO = 8003")
        Assert.AreEqual(1, p.Rows.Count, String.Join(" | ", Programa.Mensajes))
        ' The liquidation-level percentage is saved as 12 for concept 8003 in July.
        Assert.AreEqual(12D, CDec(p.Rows(0)(0)))
        Dim g = Liquidar()
        ' the run takes the liquidation's 12% over the concept's 11%: 12% of 120000
        Dim c = Programa.Consultar("SELECT PORCENTAJE, MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = 2033 AND MES = 7 AND LEGAJO = 8001 AND CODIGO = 8003")
        Assert.AreEqual(1, c.Rows.Count, Errores(g))
        ' 12% of the 120000 remunerative total gives 14400, not the 13200 of the concept's own
        ' 11%.
        Assert.AreEqual(14400D, CDec(c.Rows(0)("MONTO")))
    End Sub

    ''' <summary>Nuevo on a days/hours screen of the active period: legajo 8001 and a quantity.</summary>
    Private Shared Sub Registrar(item As String, formulario As String, cantidad As Integer)
        ' The screen opens on the active period, so the caller must activate first.
        Dim f = Abrir(item, formulario)
        Ejecutar(Sub() CType(Programa.Control(f, "cmdNuevo"), Button).PerformClick(),
                          Sub(d)
                              ' Focus moves from legajo to quantity so the legajo is looked up
                              ' before the quantity is typed.
                              Programa.Control(d, "txtLegajo").Focus()
                              Programa.Control(d, "txtLegajo").Text = "8001"
                              Programa.Control(d, "txtCantidad").Focus()
                              Programa.Control(d, "txtCantidad").Text = cantidad.ToString
                              CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                          End Sub)
        ' The screen is closed so the next Registrar on another screen starts with just that
        ' screen.
        f.Close()
    End Sub

    ''' <summary>
    ''' Reads the quantity of legajo 8001 for August 2033 from the table named.
    ''' </summary>
    Private Shared Function Cantidad(tabla As String) As Integer
        Dim r = Programa.Consultar("SELECT CANTIDAD FROM " & tabla & " WHERE LEGAJO = 8001 AND ANIO = 2033 AND MES = 8")
        ' -1 marks that no row exists, telling it apart from a saved quantity of 0.
        Return If(r.Rows.Count = 0, -1, CInt(r.Rows(0)(0)))
    End Function

    <Test>
    Public Sub D13_DiasTrabajados_Registro()
        Activar(8)
        ' The days are registered only when there is no row yet, so running this test again, or
        ' from D14, does not try to save 8001's August days twice.
        If Cantidad("LEGAJOS_DIAS_TRABAJADOS") < 0 Then Registrar("MovimientosDiasTrabajadosToolStripMenuItem8", "frmMovimientosLegajosDiasTrabajados", 20)
        Assert.AreEqual(20, Cantidad("LEGAJOS_DIAS_TRABAJADOS"), String.Join(" | ", Programa.Mensajes))
    End Sub

    <Test>
    Public Sub D14_DiasFeriados_RegistroQueLaLiquidacionSumaALosTrabajados()
        ' D13 is run first so 20 worked days exist before the holidays.
        D13_DiasTrabajados_Registro()
        Registrar("MovimientosDiasFeriadosToolStripMenuItem8", "frmMovimientosLegajosDiasFeriados", 2)
        Assert.AreEqual(2, Cantidad("LEGAJOS_DIAS_FERIADOS"), String.Join(" | ", Programa.Mensajes))
        Dim f = Liquidar()
        Dim r = Programa.Consultar("SELECT DIAS_TRABAJADOS FROM LIQUIDACIONES_RECIBOS WHERE ANIO = 2033 AND MES = 8 AND LEGAJO = 8001")
        Assert.AreEqual(1, r.Rows.Count, Errores(f))
        ' The run adds the holidays to the worked days: 20 + 2 = 22.
        Assert.AreEqual(22, CInt(r.Rows(0)(0)))
    End Sub

    <Test>
    Public Sub D15_HorasTrabajadas_Registro()
        ' August is active; the hours are registered each time this test runs.
        Activar(8)
        Registrar("MovimientosHorasTrabajadasToolStripMenuItem8", "frmMovimientosLegajosHorasTrabajadas", 160)
        Assert.AreEqual(160, Cantidad("LEGAJOS_HORAS_TRABAJADAS"), String.Join(" | ", Programa.Mensajes))
    End Sub

    ''' <summary>Answers a save-file dialog (Mono's own) with a full path.</summary>
    Private Shared Sub ElegirArchivo(dialogo As Form, ruta As String)
        ' The flags reach the private instance fields used below.
        Dim campos = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        ' The form shown is Mono's internal dialog form; its private owner field holds the
        ' FileDialog that opened it.
        Dim owner = GetType(Form).Assembly.GetType("System.Windows.Forms.CommonDialog+DialogForm").GetField("owner", campos).GetValue(dialogo)
        ' The path is typed into the file dialog's name box and its open/save button is clicked,
        ' as the user would.
        CType(GetType(FileDialog).GetField("fileNameComboBox", campos).GetValue(owner), ComboBox).Text = ruta
        CType(GetType(FileDialog).GetField("openSaveButton", campos).GetValue(owner), Button).PerformClick()
    End Sub

    <Test>
    Public Sub D16_DiasDeDescuento_RegistroYExcel()
        ' Maestros gives legajo 8001, which the dialog's legajo lookup needs.
        Maestros()
        ' the discount types come with the installation (no screen keeps them): one for the try
        If Programa.Consultar("SELECT * FROM TIPOS_DESCUENTO WHERE TIPO = 80").Rows.Count = 0 Then Programa.Consultar("INSERT INTO TIPOS_DESCUENTO (TIPO, DESCRIPCION) VALUES (80, 'INASISTENCIA 80')")
        ' The discounts screen is not tied to the active liquidation: its period is typed below.
        Dim f = Abrir("MovimientosDescuentosToolStripMenuItem", "frmMovimientosDescuentos")
        ' Typing the period and moving focus to the grid lets the period box's leave handling load
        ' September.
        Programa.Control(f, "txtPeriodo").Focus()
        Programa.Control(f, "txtPeriodo").Text = "2033/09"
        Programa.Control(f, "dg").Focus()
        Ejecutar(Sub() CType(Programa.Control(f, "cmdNuevo"), Button).PerformClick(),
                          Sub(d)
                              Programa.Control(d, "txtLegajo").Focus()
                              Programa.Control(d, "txtLegajo").Text = "8001"
                              Programa.Control(d, "txtDias").Focus()
                              Programa.Control(d, "txtDias").Text = "2"
                              ' SelectedValue is set as a Byte so it matches the values the type
                              ' box holds; an Integer 80 would not select the row.
                              CType(Programa.Control(d, "txtTipo"), ComboBox).SelectedValue = CByte(80)
                              CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                          End Sub)
        Dim r = Programa.Consultar("SELECT DIAS, TIPO FROM LEGAJOS_DESCUENTOS WHERE LEGAJO = 8001 AND ANIO = 2033 AND MES = 9")
        Assert.AreEqual(1, r.Rows.Count, String.Join(" | ", Programa.Mensajes))
        ' DIAS is read as Decimal; the saved 2 days must equal 2.
        Assert.AreEqual(2D, CDec(r.Rows(0)("DIAS")))
        Assert.AreEqual(80, CInt(r.Rows(0)("TIPO")))

        Dim xlsx = IO.Path.Combine(Programa.Carpeta, "descuentos.xlsx")
        ' The export opens a save dialog, which ElegirArchivo answers with the path inside
        ' Programa.Carpeta.
        Ejecutar(Sub() CType(Programa.Control(f, "cmdExportarExcel"), Button).PerformClick(), Sub(d) ElegirArchivo(d, xlsx))
        ' The saved workbook is opened with ClosedXML to read what the user would see.
        Using libro As New ClosedXML.Excel.XLWorkbook(xlsx)
            Dim hoja = libro.Worksheet(1)
            ' The period title is in row 7 and the first data row is row 10, with legajo in column
            ' 1 and name in column 2.
            Assert.AreEqual("PERIODO : 2033/09", hoja.Cell(7, 1).GetString())
            Assert.AreEqual("8001", hoja.Cell(10, 1).GetString())
            Assert.AreEqual("PEREZ JUAN", hoja.Cell(10, 2).GetString())
        End Using
    End Sub

    <Test>
    Public Sub D07_ConceptosVariablesPorLegajo_PorcentajeQueUsaLaLiquidacion()
        ' October is activated so the percentage is tied to October's liquidation number 1.
        Activar(10)
        Dim f = Abrir("ConceptosVariablesdeLiquidacionToolStripMenuItem", "frmMovimientosPeriodosLiquidacionLegajosConceptos")
        ' The concept code is typed on the screen before the page is chosen, so the new percentage
        ' is for 8002.
        Programa.Control(f, "txtCodigo").Focus()
        Programa.Control(f, "txtCodigo").Text = "8002"
        Pestania(f, "TabPagePorcentaje")
        Ejecutar(Sub() CType(Programa.Control(f, "cmdNuevoPorcentaje"), Button).PerformClick(),
                          Sub(d)
                              ' Focus moves from legajo to percentage so the legajo is looked up
                              ' before the percentage is typed.
                              Programa.Control(d, "txtLegajo").Focus()
                              Programa.Control(d, "txtLegajo").Text = "8001"
                              Programa.Control(d, "txtPorcentaje").Focus()
                              Programa.Control(d, "txtPorcentaje").Text = "25"
                              CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                          End Sub)
        Dim p = Programa.Consultar("SELECT PORCENTAJE FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE WHERE ANIO = 2033 AND MES = 10 AND LEGAJO = 8001 AND CODIGO = 8002")
        Assert.AreEqual(1, p.Rows.Count, String.Join(" | ", Programa.Mensajes))
        ' The October run must use the employee's 25% in place of the formula's 20%.
        Dim g = Liquidar()
        ' the employee's 25% for this liquidation over the formula's 2% a year: 25% of 100000
        Dim c = Programa.Consultar("SELECT MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = 2033 AND MES = 10 AND LEGAJO = 8001 AND CODIGO = 8002")
        Assert.AreEqual(1, c.Rows.Count, Errores(g))
        Assert.AreEqual(25000D, CDec(c.Rows(0)(0)))
    End Sub

    <Test>
    Public Sub D08_ConceptosVariablesPorLegajo_CopiaDeOtraLiquidacion()
        ' October's 25% for 8001 is the source of the copy; it is inserted directly when D07 has
        ' not already saved it.
        Activar(10)
        If Programa.Consultar("SELECT * FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE WHERE ANIO = 2033 AND MES = 10 AND CODIGO = 8002").Rows.Count = 0 Then
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
                cn.Open()
                Dim t = cn.BeginTransaction()
                ' The direct insert writes October, liquidation 1, legajo 8001, concept 8002, 25%,
                ' and commits.
                oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE(t, 2033, 10, 1, 8001, 8002, 25D, "", Date.Now)
                t.Commit()
            End Using
        End If
        ' November needs a liquidation to copy into; NuevaLiquidacion is used only when there is
        ' none.
        If Programa.Consultar("SELECT * FROM LIQUIDACIONES WHERE ANIO = 2033 AND MES = 11").Rows.Count = 0 Then NuevaLiquidacion(11, "LIQUIDACION 11")
        ' into November, from the active October liquidation the search offers
        Dim f = Abrir("ConceptosVariablesdeLiquidacionToolStripMenuItem", "frmMovimientosPeriodosLiquidacionLegajosConceptos")
        Programa.Control(f, "txtPeriodo").Focus()
        ' The target is typed as period and liquidation number, 2033/11-01, so the screen leaves
        ' the active October.
        Programa.Control(f, "txtPeriodo").Text = "2033/11-01"
        Programa.Control(f, "txtCodigo").Focus()
        Programa.Control(f, "txtCodigo").Text = "8002"
        Pestania(f, "TabPagePorcentaje")
        ' The import dialog is accepted as it opens, with the source the search offers.
        Ejecutar(Sub() CType(Programa.Control(f, "cmdImportarPeriodoPorcentaje"), Button).PerformClick(),
                          Sub(d) CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick())
        Dim p = Programa.Consultar("SELECT PORCENTAJE FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE WHERE ANIO = 2033 AND MES = 11 AND LEGAJO = 8001 AND CODIGO = 8002")
        Assert.AreEqual(1, p.Rows.Count, String.Join(" | ", Programa.Mensajes))
        ' The copy keeps October's value: 25 for November.
        Assert.AreEqual(25D, CDec(p.Rows(0)(0)))
    End Sub

    <Test>
    Public Sub D10_ConceptosVariablesPorLegajo_ImportaHorasDelRelojTP()
        Activar(12)
        ' the time clock's fixed-width line: legajo (12), name (50), hours in hundredths at 77
        Dim tp = IO.Path.Combine(Programa.Carpeta, "horas.txt")
        ' 12 characters of legajo and 65 of name put the hours field at offset 77, right-aligned
        ' in 15 characters; 850 hundredths is read as 8.5 hours.
        IO.File.WriteAllText(tp, "8001".PadRight(12) & "PEREZ JUAN".PadRight(65) & "850".PadLeft(15) & vbCrLf)
        Dim f = Abrir("ConceptosVariablesdeLiquidacionToolStripMenuItem", "frmMovimientosPeriodosLiquidacionLegajosConceptos")
        Programa.Control(f, "txtCodigo").Focus()
        ' The quantity is imported for concept 8006.
        Programa.Control(f, "txtCodigo").Text = "8006"
        Pestania(f, "TabPageCantidad")
        Ejecutar(Sub() CType(Programa.Control(f, "cmdImportar_desde_tp"), Button).PerformClick(),
                          Sub(d)
                              ' Three dialogs appear in turn and are told apart by type name: the
                              ' options, the save confirmation and, for any other, the file dialog
                              ' answered with the file's path.
                              Select Case d.GetType().Name
                                  Case "frmMovimientosPeriodosLiquidacionLegajosImportarTP"
                                      ' The simple-hours option is chosen before Aceptar.
                                      CType(Programa.Control(d, "optHorasSimples"), RadioButton).Checked = True
                                      CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                                  Case "frmMovimientosPeriodosLiquidacionLegajosImportarTP_grabar"
                                      CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                                  Case Else
                                      ElegirArchivo(d, tp)
                              End Select
                          End Sub)
        Dim c = Programa.Consultar("SELECT CANTIDAD FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD WHERE ANIO = 2033 AND MES = 12 AND LEGAJO = 8001 AND CODIGO = 8006")
        Assert.AreEqual(1, c.Rows.Count, String.Join(" | ", Programa.Mensajes))
        ' 850 / 100 = 8.5, saved as the quantity.
        Assert.AreEqual(8.5D, CDec(c.Rows(0)(0)))
    End Sub

    <Test>
    Public Sub D10b_ConceptosVariablesPorLegajo_HorasDelRelojTPIlegibles()
        Activar(12)
        ' the hours field holds no number: the error list keeps that error
        Dim tp = IO.Path.Combine(Programa.Carpeta, "horas_ilegibles.txt")
        ' The hours field holds X padded to 15 characters, at the same offset 77 as the readable
        ' case.
        IO.File.WriteAllText(tp, "8001".PadRight(12) & "PEREZ JUAN".PadRight(65) & "X".PadLeft(15) & vbCrLf)
        Dim f = Abrir("ConceptosVariablesdeLiquidacionToolStripMenuItem", "frmMovimientosPeriodosLiquidacionLegajosConceptos")
        Programa.Control(f, "txtCodigo").Focus()
        Programa.Control(f, "txtCodigo").Text = "8006"
        Pestania(f, "TabPageCantidad")
        ' Captured inside the dialog callback, since the dialog is gone when Ejecutar returns.
        Dim errores As DataTable = Nothing
        Ejecutar(Sub() CType(Programa.Control(f, "cmdImportar_desde_tp"), Button).PerformClick(),
                          Sub(d)
                              Select Case d.GetType().Name
                                  Case "frmMovimientosPeriodosLiquidacionLegajosImportarTP"
                                      CType(Programa.Control(d, "optHorasSimples"), RadioButton).Checked = True
                                      CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                                  Case "frmMovimientosPeriodosLiquidacionLegajosImportarTP_errores"
                                      ' The ERRORES table is copied before Cerrar, so its rows
                                      ' stay readable after the dialog closes.
                                      errores = CType(d.GetType().GetField("ds").GetValue(d), DataSet).Tables("ERRORES").Copy()
                                      CType(Programa.Control(d, "cmdCerrar"), Button).PerformClick()
                                  Case Else
                                      ElegirArchivo(d, tp)
                              End Select
                          End Sub)
        Assert.IsNotNull(errores, String.Join(" | ", Programa.Mensajes))
        ' One line in the file gives exactly one error row.
        Assert.AreEqual(1, errores.Rows.Count)
        ' The error must not be the zero-hours message, which would mean the X was read as zero
        ' hours.
        Assert.AreNotEqual("La cantidad de horas resultó cero.", errores.Rows(0)("DESCRIPCION").ToString)
    End Sub

    <Test>
    Public Sub D11_ConceptosVariablesPorLegajo_AgregaUnGrupo()
        ' December is the active liquidation the group addition is saved for.
        Activar(12)
        Dim f = Abrir("ConceptosVariablesdeLiquidacionToolStripMenuItem", "frmMovimientosPeriodosLiquidacionLegajosConceptos")
        Programa.Control(f, "txtCodigo").Focus()
        Programa.Control(f, "txtCodigo").Text = "8004"
        Pestania(f, "TabPageActivo")
        Ejecutar(Sub() CType(Programa.Control(f, "cmdAgregarGrupoActivo"), Button).PerformClick(),
                          Sub(d)
                              Select Case d.GetType().Name
                                  Case "frmBuscarGrupoLegajos1"
                                      ' the employees of area 80, all of them ticked in the list its Aceptar opens
                                      Programa.Control(d, "txtCodigo_area_desde").Text = "80"
                                      Programa.Control(d, "txtCodigo_area_hasta").Text = "80"
                                      CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                                  Case "frmBuscarGrupoLegajos2"
                                      ' The second search dialog is accepted with the list as it
                                      ' comes.
                                      CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                                  Case Else
                                      ' Any other dialog in the chain is saved with Grabar.
                                      CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                              End Select
                          End Sub)
        ' The addition must be saved as an active-concept row for 8001, concept 8004, in December.
        Assert.AreEqual(1, Programa.Consultar("SELECT * FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO WHERE ANIO = 2033 AND MES = 12 AND LEGAJO = 8001 AND CODIGO = 8004").Rows.Count, String.Join(" | ", Programa.Mensajes))
        ' The last message must say one record was saved.
        StringAssert.Contains("1 registros ha sido grabados", Programa.Mensajes.Last())
    End Sub

    ''' <summary>Employee 8001's Banco Macro loan 0000008001, paid from his own salary (Personal's loan data).</summary>
    Private Shared Sub Prestamo()
        ' The loan is created once, on its number, so repeated tests reuse it.
        If Programa.Consultar("SELECT * FROM LEGAJOS_PRESTAMOS_MACRO WHERE NUMERO_PRESTAMO = '0000008001'").Rows.Count = 0 Then
            ' Owner and payer are both 8001.
            oLEGAJOS.INSERT_PRESTAMOS_MACRO(8001, "0000008001", New Date(2033, 1, 10), 8001, True, "")
        End If
    End Sub

    <Test>
    Public Sub D17_PrestamosMacro_DescuentoDelMes()
        ' December must be active so the deduction goes into December's sheet.
        Activar(12)
        Prestamo()
        Dim f = Abrir("PrestamosMacroDescuentosdelMesToolStripMenuItem", "frmMovimientosPrestamosMacro")
        Ejecutar(Sub() CType(Programa.Control(f, "cmdNuevo"), Button).PerformClick(),
                          Sub(d)
                              Programa.Control(d, "txtPrestamo").Focus()
                              ' The loan is looked up by 8001 typed in the box; the saved row is
                              ' checked by the full number 0000008001.
                              Programa.Control(d, "txtPrestamo").Text = "8001"
                              Programa.Control(d, "txtImporte").Focus()
                              Programa.Control(d, "txtImporte").Text = "15000"
                              ' Index 1 of the deduct box is the choice the test expects saved as
                              ' DESCONTAR = True.
                              CType(Programa.Control(d, "txtDescontar"), ComboBox).SelectedIndex = 1
                              CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                          End Sub)
        Dim r = Programa.Consultar("SELECT LEGAJO, LEGAJO_PAGADOR, IMPORTE, DESCONTAR FROM PLANILLAS_PRESTAMOS_MACRO WHERE ANIO = 2033 AND MES = 12 AND NUMERO_PRESTAMO = '0000008001'")
        Assert.AreEqual(1, r.Rows.Count, String.Join(" | ", Programa.Mensajes))
        ' The payer is taken from the loan, 8001 here.
        Assert.AreEqual(8001L, CLng(r.Rows(0)("LEGAJO_PAGADOR")))
        Assert.AreEqual(15000D, CDec(r.Rows(0)("IMPORTE")))
        Assert.IsTrue(CBool(r.Rows(0)("DESCONTAR")))
    End Sub

    <Test>
    Public Sub D18_PrestamosMacro_ControlDeDescuentos()
        ' D17 is run first only when December has no sheet lines, giving this test its one loan
        ' row.
        If Programa.Consultar("SELECT * FROM PLANILLAS_PRESTAMOS_MACRO WHERE ANIO = 2033 AND MES = 12").Rows.Count = 0 Then D17_PrestamosMacro_DescuentoDelMes()
        Dim f = Abrir("PrestamosBancoMacroControldeDescuentosToolStripMenuItem", "frmMovimientosPrestamosMacroControldeCuentas")
        Ejecutar(Sub() CType(Programa.Control(f, "cmdBuscar"), Button).PerformClick(),
                          Sub(d)
                              ' Both ends of the search are December 2033, matching D17's sheet.
                              Programa.Control(d, "txtPeriodo1").Text = "2033/12"
                              Programa.Control(d, "txtPeriodo2").Text = "2033/12"
                              CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                          End Sub)
        ' The grid's data source is read as a DataTable to count the rows found.
        Dim filas = CType(CType(Programa.Control(f, "dg"), DataGridView).DataSource, DataTable)
        Assert.AreEqual(1, filas.Rows.Count, String.Join(" | ", Programa.Mensajes))
        Assert.AreEqual("0000008001", filas.Rows(0)("NUMERO_PRESTAMO"))
        Dim total = ""
        Ejecutar(Sub() CType(Programa.Control(f, "cmdResumir"), Button).PerformClick(),
                          Sub(d)
                              ' The total is read before the summary dialog closes.
                              total = Programa.Control(d, "txtTotal_importe_descontado").Text
                              CType(Programa.Control(d, "cmdCerrar"), Button).PerformClick()
                          End Sub)
        ' Format uses the current culture's decimal separator, so the expectation does not fix
        ' one.
        Assert.AreEqual(Format(15000D, "0.00"), total)
    End Sub

    <Test>
    Public Sub D18b_PrestamosMacro_ControlMuestraElPagadorDelPrestamo()
        ' 8001 owes the loan and 8002 pays it.
        If Programa.Consultar("SELECT * FROM LEGAJOS_PRESTAMOS_MACRO WHERE NUMERO_PRESTAMO = '0000008002'").Rows.Count = 0 Then
            ' Loan 0000008002 belongs to 8001 and is paid by 8002, with a November installment of
            ' 2000.
            oLEGAJOS.INSERT_PRESTAMOS_MACRO(8001, "0000008002", New Date(2033, 1, 10), 8002, True, "")
            oPLANILLAS_PRESTAMOS_MACRO.INSERT_PLANILLAS_PRESTAMOS_MACRO(2033, 11, 8001, "0000008002", 8002, 2000D, True, "")
        End If
        Dim f = Abrir("PrestamosBancoMacroControldeDescuentosToolStripMenuItem", "frmMovimientosPrestamosMacroControldeCuentas")
        Ejecutar(Sub() CType(Programa.Control(f, "cmdBuscar"), Button).PerformClick(),
                          Sub(d)
                              ' The search is by loan number alone, with no period.
                              Programa.Control(d, "txtPrestamo").Text = "0000008002"
                              CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                          End Sub)
        Dim filas = CType(CType(Programa.Control(f, "dg"), DataGridView).DataSource, DataTable)
        Assert.AreEqual(1, filas.Rows.Count, String.Join(" | ", Programa.Mensajes))
        ' Name, payer legajo and payer name joined with | show that the payer's data come from
        ' 8002, not from the owner.
        Assert.AreEqual("PEREZ JUAN|8002|GOMEZ ANA", filas.Rows(0)("NOMBRE") & "|" & filas.Rows(0)("LEGAJO_PAGADOR") & "|" & filas.Rows(0)("NOMBRE_PAGADOR"))
    End Sub

    <Test>
    Public Sub D19_F572_CargaDeFamiliares()
        ' December is made active before the F572 screen is used.
        Activar(12)
        Dim f = Abrir("F572CargaDeFormulariosToolStripMenuItem", "frmMovimientosF572")
        ' The legajo is typed and focus moved to the menu list so the legajo is looked up before
        ' the first item is chosen.
        Programa.Control(f, "txtLegajo").Focus()
        Programa.Control(f, "txtLegajo").Text = "8001"
        Programa.Control(f, "lvMenu").Focus()
        ' The list's first item is the one the test treats as family charges.
        CType(Programa.Control(f, "lvMenu"), ListView).Items(0).Selected = True
        Ejecutar(Sub() CType(Programa.Control(f, "cmdCargar"), Button).PerformClick(),
                          Sub(d)
                              ' The family list dialog adds a line and exits; the dialog that
                              ' Agregar opens falls into the Else branch and is filled and saved.
                              If d.GetType().Name = "frmMovimientosF572CargasFamiliares" Then
                                  CType(Programa.Control(d, "cmdAgregar"), Button).PerformClick()
                                  CType(Programa.Control(d, "cmdSalir"), Button).PerformClick()
                              Else
                                  ' Period 2033/03, a child born 01/02/2020, registered from
                                  ' 01/03/2033 to 31/12/2033.
                                  Programa.Control(d, "txtPeriodo").Text = "2033/03"
                                  Programa.Control(d, "txtFecha").Text = "10/03/2033"
                                  Programa.Control(d, "txtNombre").Text = "PEREZ ANA"
                                  Programa.Control(d, "txtDNI").Text = "50800100"
                                  Programa.Control(d, "txtNacimiento").Text = "01/02/2020"
                                  Programa.Control(d, "txtParentesco").Text = "HIJO"
                                  Programa.Control(d, "txtFecha_alta").Text = "01/03/2033"
                                  Programa.Control(d, "txtFecha_baja").Text = "31/12/2033"
                                  CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                              End If
                          End Sub)
        ' The family line must be saved for fiscal year 2033 with period 2033/03 and relationship
        ' HIJO.
        Dim r = Programa.Consultar("SELECT PERIODO, NOMBRE, PARENTESCO FROM LEGAJOS_F572_DEDUCCIONES_FAMILIA WHERE LEGAJO = 8001 AND EJERCICIO = '2033'")
        Assert.AreEqual(1, r.Rows.Count, String.Join(" | ", Programa.Mensajes))
        Assert.AreEqual("2033/03", r.Rows(0)("PERIODO"))
        Assert.AreEqual("HIJO", r.Rows(0)("PARENTESCO"))
    End Sub

    <Test>
    Public Sub D27_NominaPrestadores931_GeneraDeLaTablaYExportaElTxt()
        Activar(12)
        ' The provider is inserted once, on its CUIT, so repeated runs keep one row.
        If Not oTABLA_PRESTADORES.EXISTE("20800080013") Then
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
                cn.Open()
                Dim t = cn.BeginTransaction()
                ' The 50000 here is the amount expected in PRESTADORES_931 and in the exported
                ' line.
                oTABLA_PRESTADORES.INSERT(t, "PRESTADOR OCHENTA", "20800080013", "80008001", New Date(2033, 1, 1), Nothing, "", 50000D)
                t.Commit()
            End Using
        End If
        Dim txt = IO.Path.Combine(Programa.Carpeta, "prestadores.txt")
        ' The menu item opens the providers screen as a dialog, so its buttons are clicked from
        ' the dialog callback.
        Ejecutar(Sub() Programa.Item(Programa.AbrirMenu(), "MovimientosPrestadores931ToolStripMenuItem").PerformClick(),
                          Sub(d)
                              If d.GetType().Name = "frmMovimientosPrestadores931" Then
                                  ' The table is copied before the text export, so the exported
                                  ' file holds the copied provider.
                                  Programa.Item(d, "CopiarTablaPrestadoresToolStripButton1").PerformClick()
                                  Programa.Item(d, "TXT931ToolStripButton1").PerformClick()
                                  Programa.Item(d, "SalirToolStripButton4").PerformClick()
                              Else
                                  ' The export's save dialog is answered with the path of
                                  ' prestadores.txt.
                                  ElegirArchivo(d, txt)
                              End If
                          End Sub)
        Dim r = Programa.Consultar("SELECT NOMBRE, IMPORTE FROM PRESTADORES_931 WHERE ANIO = 2033 AND MES = 12 AND CUIT = '20800080013'")
        Assert.AreEqual(1, r.Rows.Count, String.Join(" | ", Programa.Mensajes))
        Assert.AreEqual(50000D, CDec(r.Rows(0)("IMPORTE")))
        ' Single fails when the file has no line, or several lines, starting with the CUIT.
        Dim linea = IO.File.ReadAllLines(txt).Single(Function(l) l.StartsWith("20800080013"))
        ' CUIT, name in 30, then the fixed codes and the amount in 12 with a decimal comma
        StringAssert.StartsWith("20800080013PRESTADOR OCHENTA             F00010191351", linea)
        ' 50000,00 padded to 12 gives four spaces before each of the two amounts.
        StringAssert.Contains("    50000,00    50000,00", linea)
    End Sub

    <Test>
    Public Sub D26_PagosPorVentanilla_ListaDeAnticipos()
        ' September is made active; the payment list is for that month.
        Activar(9)
        Dim f = Abrir("MomvimientosPagosPorVentanillaToolStripMenuItem", "frmMovimientosPagosVentanilla")
        Ejecutar(Sub() CType(Programa.Control(f, "cmdNuevo"), Button).PerformClick(),
                          Sub(d)
                              Programa.Control(d, "txtDetalle").Text = "ANTICIPOS SETIEMBRE"
                              Programa.Control(d, "txtFecha_pago").Text = "15/09/2033"
                              ' Index 1 of the payment-form box is chosen.
                              CType(Programa.Control(d, "txtForma_pago"), ComboBox).SelectedIndex = 1
                              ' The type is set by the ANTICIPO enum value as a Byte, so it
                              ' matches the box's values.
                              CType(Programa.Control(d, "txtTipo_pago"), ComboBox).SelectedValue = CByte(Melrilia_Tipos_SM.mTipos.TiposPagoSueldoENUM.ANTICIPO)
                              CType(Programa.Control(d, "cmdAcetar"), Button).PerformClick()
                          End Sub)
        Dim lista = Programa.Consultar("SELECT NUMERO, TIPO_PAGO FROM LIQUIDACIONES_PAGOS1 WHERE ANIO = 2033 AND MES = 9")
        Assert.AreEqual(1, lista.Rows.Count, String.Join(" | ", Programa.Mensajes))
        ' The ANTICIPO chosen above is expected saved as TIPO_PAGO 2.
        Assert.AreEqual(2, CInt(lista.Rows(0)("TIPO_PAGO")))
        ' the new list stays selected: an advance for legajo 8001
        Ejecutar(Sub() CType(Programa.Control(f, "cmdAgregar"), Button).PerformClick(),
                          Sub(d)
                              ' Focus moves from legajo to amount so the legajo is looked up
                              ' before the amount is typed.
                              Programa.Control(d, "txtLegajo").Focus()
                              Programa.Control(d, "txtLegajo").Text = "8001"
                              Programa.Control(d, "txtImporte").Focus()
                              Programa.Control(d, "txtImporte").Text = "20000"
                              CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                          End Sub)
        Dim pago = Programa.Consultar("SELECT IMPORTE FROM LIQUIDACIONES_PAGOS2 WHERE ANIO = 2033 AND MES = 9 AND LEGAJO = 8001")
        Assert.AreEqual(1, pago.Rows.Count, String.Join(" | ", Programa.Mensajes))
        ' The advance for 8001 is saved with amount 20000 for September.
        Assert.AreEqual(20000D, CDec(pago.Rows(0)(0)))
    End Sub

    <Test>
    Public Sub D26b_PagosPorVentanilla_BorrarLista()
        ' October is used so the list deleted here is not D26's September list.
        Activar(10)
        Dim f = Abrir("MomvimientosPagosPorVentanillaToolStripMenuItem", "frmMovimientosPagosVentanilla")
        Ejecutar(Sub() CType(Programa.Control(f, "cmdNuevo"), Button).PerformClick(),
                          Sub(d)
                              Programa.Control(d, "txtDetalle").Text = "ANTICIPOS OCTUBRE"
                              Programa.Control(d, "txtFecha_pago").Text = "15/10/2033"
                              CType(Programa.Control(d, "txtForma_pago"), ComboBox).SelectedIndex = 1
                              CType(Programa.Control(d, "txtTipo_pago"), ComboBox).SelectedValue = CByte(Melrilia_Tipos_SM.mTipos.TiposPagoSueldoENUM.ANTICIPO)
                              CType(Programa.Control(d, "cmdAcetar"), Button).PerformClick()
                          End Sub)
        Assert.AreEqual(1, Programa.Consultar("SELECT * FROM LIQUIDACIONES_PAGOS1 WHERE ANIO = 2033 AND MES = 10").Rows.Count, String.Join(" | ", Programa.Mensajes))
        ' The deletion is confirmed with Yes, and the closing message box is answered OK.
        Ejecutar(Sub() CType(Programa.Control(f, "cmdBorrar"), Button).PerformClick(), Nothing, {DialogResult.Yes, DialogResult.OK})
        Assert.AreEqual(0, Programa.Consultar("SELECT * FROM LIQUIDACIONES_PAGOS1 WHERE ANIO = 2033 AND MES = 10").Rows.Count, String.Join(" | ", Programa.Mensajes))
    End Sub

    ''' <summary>Answers the program's employee search (BuscarLegajo) with a legajo; False for other dialogs.</summary>
    Private Shared Function BuscarLegajo(d As Form, Optional legajo As Long = 8001) As Boolean
        ' The two dialogs are told apart by type name: the first takes the legajo, the second is
        ' accepted with what was found.
        Select Case d.GetType().Name
            Case "frmBuscarLegajos1"
                Programa.Control(d, "txtLegajo").Text = legajo.ToString
                CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
            Case "frmBuscarLegajos2"
                CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
            Case Else
                ' False leaves any other dialog unanswered here; the callers ignore the result.
                Return False
        End Select
        ' True once one of the two search dialogs has been answered.
        Return True
    End Function

    ''' <summary>
    ''' The 2033 income-tax tables (Archivos > Ganancias): monthly deduction caps, annual caps, the monthly
    ''' personal deductions of table 1 (a non-taxable minimum of 1,000 a month, 12,000 for the
    ''' year, nothing for family charges) and a scale of one row a month: 5% of all.
    ''' </summary>
    Private Shared Sub Ganancias2033()
        ' The tables are made once for 2033: when the annual caps exist, nothing else is inserted.
        If Programa.Consultar("SELECT * FROM GANANCIAS_TOPES_ANUALES WHERE EJERCICIO = '2033'").Rows.Count > 0 Then Return
        ' The annual cap row for 2033 comes before the monthly ones.
        oGANANCIAS_TOPES_ANUALES.INSERT("2033", 40D)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Dim t = cn.BeginTransaction()
            ' One row per month in each table, January to December, all in one transaction.
            For mes = 1 To 12
                oGANANCIAS_TOPES_DEDUCCIONES.INSERT(t, "2033/" & Format(mes, "00"), 5D, 5D, 0D, 0D, 0D, 0D)
                ' The deduction grows with the month: 1000 x mes gives 1000 in January, 6000 in
                ' June and 12000 in December.
                oGANANCIAS_DEDUCCIONES.INSERT(t, "2033/" & Format(mes, "00"), 1, 1000D * mes, 0D, 0D, 0D, 0D, 0D)
                ' One scale row from 0 to 999999999 at 5%, so every taxable amount pays 5%.
                oGANANCIAS_ESCALA90.INSERT(t, "2033/" & Format(mes, "00"), 1, 999999999D, 0D, 5D, 0D)
            Next
            t.Commit()
        End Using
    End Sub

    <Test>
    Public Sub D22_F649Anual_LiquidaUnLegajo()
        ' Junio runs first so the year's payslips include June's SAC and rounded amount.
        Junio()
        Activar(12)
        Ganancias2033()
        Dim f = Abrir("F649LiquidaciónAnualDeGananciasToolStripMenuItem", "frmMoimientosF649Anual")
        Programa.Control(f, "txtEjercicio").Text = "2033"
        ' Choosing item 4 of the nominal box opens the employee search, answered with 8001.
        Ejecutar(Sub() CType(Programa.Control(f, "txtNomina"), ComboBox).SelectedIndex = 4, Sub(d) BuscarLegajo(d))
        ' The search must leave one pending employee before Comenzar.
        Assert.AreEqual(1, CType(Programa.Control(f, "lvPendientes"), ListView).Items.Count, String.Join(" | ", Programa.Mensajes))
        Ejecutar(Sub() CType(Programa.Control(f, "cmdComenzar"), Button).PerformClick())
        Dim r = Programa.Consultar("SELECT * FROM F649 WHERE EJERCICIO = '2033' AND LEGAJO = 8001 AND TIPO = 1")
        Assert.AreEqual(1, r.Rows.Count, String.Join(" | ", Programa.Mensajes))
        ' the year's gross and pension as the payslips of 2033 hold them; 5% of gross - pension - 12,000
        Dim suma = Function(codigos As String) CDec(Programa.Consultar("SELECT SUM(MONTO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = 2033 AND LEGAJO = 8001 AND CODIGO IN (" & codigos & ")").Rows(0)(0))
        ' Gross is the basic and seniority lines; pension is the 8003 lines.
        Dim bruto = suma("8001, 8002"), jubilacion = suma("8003")
        Assert.AreEqual(bruto, CDec(r.Rows(0)("REMUNERACION_BRUTA1")))
        Assert.AreEqual(jubilacion, CDec(r.Rows(0)("JU1")))
        ' The expected tax is worked out from the payslips, e.g. a gross of 240000 and pension of
        ' 26400 give (240000 - 26400 - 12000) x 5% = 10080, rounded to cents away from zero.
        Assert.AreEqual(Math.Round((bruto - jubilacion - 12000D) * 5D / 100D, 2, MidpointRounding.AwayFromZero), CDec(r.Rows(0)("IMPUESTO_DETERMINADO")))
    End Sub

    <Test>
    Public Sub D23_F649Final_LiquidaAQuienSeVa()
        ' June's liquidation number 2 for group 81 pays legajo 8002, who leaves on 30/06/2033
        Activar(6)
        ' June's second liquidation is made for group 81 only if it is missing; Activar(6) has
        ' already made number 1 if needed.
        If Programa.Consultar("SELECT * FROM LIQUIDACIONES WHERE ANIO = 2033 AND MES = 6 AND LIQUIDACION = 2").Rows.Count = 0 Then NuevaLiquidacion(6, "FINAL JUNIO", "GRUPO 81")
        ' Number 2 is activated so the run pays group 81, that is legajo 8002.
        Activar(6, 2)
        ' The run must give 8002 a June payslip before the F.649 final can read it.
        Dim g = Liquidar()
        Assert.AreEqual(1, Programa.Consultar("SELECT * FROM LIQUIDACIONES_RECIBOS WHERE ANIO = 2033 AND MES = 6 AND LEGAJO = 8002").Rows.Count, Errores(g))
        Ganancias2033()
        Dim f = Abrir("F649LiquidaciónFinalDeGananciasToolStripMenuItem", "frmMovimientosF649Final")
        Programa.Control(f, "txtPeriodo").Focus()
        ' Typing the period and moving focus to the pending list lets the period box's leave
        ' handling run.
        Programa.Control(f, "txtPeriodo").Text = "2033/06"
        Programa.Control(f, "lvPendientes").Focus()
        ' Choosing item 3 of the nominal box opens the search, answered with 8002.
        Ejecutar(Sub() CType(Programa.Control(f, "txtNomina"), ComboBox).SelectedIndex = 3, Sub(d) BuscarLegajo(d, 8002))
        Assert.AreEqual(1, CType(Programa.Control(f, "lvPendientes"), ListView).Items.Count, String.Join(" | ", Programa.Mensajes))
        Ejecutar(Sub() CType(Programa.Control(f, "cmdComenzar"), Button).PerformClick())
        Dim r = Programa.Consultar("SELECT * FROM F649 WHERE EJERCICIO = '2033' AND PERIODO = '2033/06' AND LEGAJO = 8002 AND TIPO = 2")
        Assert.AreEqual(1, r.Rows.Count, String.Join(" | ", Programa.Mensajes))
        ' basic and seniority of the June payslip; pension 11% of them, the SAC (60000) and 1234.57
        Assert.AreEqual(120000D, CDec(r.Rows(0)("REMUNERACION_BRUTA1")))
        ' Same pension as 8001's June: 11% of 181234.57 rounded to 19935.80.
        Assert.AreEqual(19935.8D, CDec(r.Rows(0)("JU1")))
    End Sub

    <Test>
    Public Sub D23b_F649Final_CuotasMedicasHastaSuTope()
        ' D23's final form of legajo 8002 made again, with medical dues declared above the cap:
        ' 5% of the gain (Ganancias2033)
        oLEGAJOS_F572_DEDUCCIONES_GENERALES.INSERT_LEGAJOS_F572_DEDUCCIONES_GENERALES("2033", "2033/05", 8002, New Date(2033, 5, 1), "PREPAGA", "30700000001", "", 20000D, "CUOTAS MEDICAS", "")
        ' The cleanup of the F572 line runs in Finally whatever the test does.
        Try
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
                cn.Open()
                ' 8002's final F.649 (TIPO 2) is deleted from each of its tables so the final can
                ' be made again with the new declaration.
                For Each tabla In {"F649", "F649_01B", "F649_11", "F649_12", "F649_13", "F649_14", "F649_15"}
                    Using cm As New SqlCommand("DELETE FROM " & tabla & " WHERE EJERCICIO = '2033' AND LEGAJO = 8002 AND TIPO = 2", cn)
                        cm.ExecuteNonQuery()
                    End Using
                Next
            End Using
            Dim f = Abrir("F649LiquidaciónFinalDeGananciasToolStripMenuItem", "frmMovimientosF649Final")
            Programa.Control(f, "txtPeriodo").Focus()
            Programa.Control(f, "txtPeriodo").Text = "2033/06"
            Programa.Control(f, "lvPendientes").Focus()
            Ejecutar(Sub() CType(Programa.Control(f, "txtNomina"), ComboBox).SelectedIndex = 3, Sub(d) BuscarLegajo(d, 8002))
            Ejecutar(Sub() CType(Programa.Control(f, "cmdComenzar"), Button).PerformClick())
            Dim r = Programa.Consultar("SELECT CUOTAS_MEDICAS FROM F649 WHERE EJERCICIO = '2033' AND PERIODO = '2033/06' AND LEGAJO = 8002 AND TIPO = 2")
            Assert.AreEqual(1, r.Rows.Count, String.Join(" | ", Programa.Mensajes))
            ' The deduction must be above 0 and below the 20000 declared, since the cap is 5% of
            ' the gain.
            Assert.Greater(CDec(r.Rows(0)(0)), 0D)
            Assert.Less(CDec(r.Rows(0)(0)), 20000D)
        Finally
            ' The declaration is removed so later finals for 8002 do not count it.
            oLEGAJOS_F572_DEDUCCIONES_GENERALES.DELETE_LEGAJOS_F572_DEDUCCIONES_GENERALES("2033", "2033/05", 8002, "30700000001", "CUOTAS MEDICAS")
        End Try
    End Sub

    <Test>
    Public Sub D23c_F649_ImporteEnLetrasFueraDeRango_SeInformaAQuienLiquida()
        ' the F.649 balance in words (mMovimientosLiquidacionF649) for a thousand million or more:
        ' the error goes to the screen's catch, which shows it, and the program stays open
        Dim enLetras = Programa.SM.GetType("SM.Module2").GetMethod("MontoenLetras")
        ' MethodInfo.Invoke wraps the method's exception in TargetInvocationException, and the
        ' assertion expects it to come out of Programa.Ejecutar, so the message is read from
        ' InnerException.
        Dim ex = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() Programa.Ejecutar(Sub() enLetras.Invoke(Nothing, {1000000000D})))
        Assert.AreEqual("Error de conversión Monto en letras.", ex.InnerException.Message)
    End Sub

    <Test>
    Public Sub D20_F1357Anual_LiquidaUnLegajo()
        ' Junio first so the year holds June's SAC and rounded amount, then the 2033 tables.
        Junio()
        Ganancias2033()
        Dim f = Abrir("MovimientosF1357AToolStripMenuItem10", "frmMoimientosF1357A")
        Programa.Control(f, "txtAnio").Text = "2033"
        ' The new-settlement button raises a chain of dialogs handled by type name: the first with
        ' the legajo option, the second accepted, any other passed to BuscarLegajo.
        Ejecutar(Sub() Programa.Item(f, "NuevoToolStripButton1").PerformClick(),
                          Sub(d)
                              Select Case d.GetType().Name
                                  Case "frmMovimientosF1357A_Pendientes1"
                                      ' The by-legajo option makes the next dialogs ask for one
                                      ' employee.
                                      CType(Programa.Control(d, "optLegajo"), RadioButton).Checked = True
                                      CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                                  Case "frmMovimientosF1357A_Pendientes2"
                                      CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                                  Case Else
                                      BuscarLegajo(d)
                              End Select
                          End Sub)
        ' Exactly one F.1357 row for 8001 in 2033.
        Dim r = Programa.Consultar("SELECT * FROM F1357 WHERE ANIO = 2033 AND LEGAJO = 8001")
        Assert.AreEqual(1, r.Rows.Count, String.Join(" | ", Programa.Mensajes))
        ' the annual settlement (TIPO 1) covers the whole year
        Assert.AreEqual(1, CInt(r.Rows(0)("TIPO")))
        Assert.AreEqual(New Date(2033, 1, 1), CDate(r.Rows(0)("FECHA_DESDE")))
        Assert.AreEqual(New Date(2033, 12, 31), CDate(r.Rows(0)("FECHA_HASTA")))
        ' Twelve months, from 1/1 to 31/12/2033.
        Assert.AreEqual(12, CInt(r.Rows(0)("MESES")))
    End Sub

    <Test>
    Public Sub D20_F1357Anual_SumaLasCuotasMedicasDeTodoElAnio()
        ' D20's settlement again, with medical insurance fees declared in the F572 for March (1500)
        ' and April (2500): the form reports the year's 4000
        Dim f1357 = Function() Programa.Consultar("SELECT DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES FROM F1357 WHERE ANIO = 2033 AND LEGAJO = 8001")
        ' When no settlement exists, D20 makes one so there is a row to delete.
        If f1357().Rows.Count = 0 Then D20_F1357Anual_LiquidaUnLegajo()
        Dim f = Abrir("MovimientosF1357AToolStripMenuItem10", "frmMoimientosF1357A")
        ' The year is typed and focus moved to the saved list so the list loads 2033.
        Programa.Control(f, "txtAnio").Focus()
        Programa.Control(f, "txtAnio").Text = "2033"
        Programa.Control(f, "lvGrabados").Focus()
        ' Only items whose second column is 8001 are checked, so other settlements stay.
        For Each i As ListViewItem In CType(Programa.Control(f, "lvGrabados"), ListView).Items
            i.Checked = i.SubItems(1).Text = "8001"
        Next
        ' The checked settlement is deleted, and the check below confirms it is gone.
        Ejecutar(Sub() Programa.Item(f, "BorrarToolStripButton1").PerformClick())
        Assert.AreEqual(0, f1357().Rows.Count, String.Join(" | ", Programa.Mensajes))
        ' 1500 for March and 2500 for April, both to the same provider, add up to 4000 for the
        ' year.
        oLEGAJOS_F572_DEDUCCIONES_GENERALES.INSERT_LEGAJOS_F572_DEDUCCIONES_GENERALES("2033", "2033/03", 8001, New Date(2033, 3, 1), "PREPAGA", "30700000001", "", 1500D, "CUOTAS MEDICAS", "")
        oLEGAJOS_F572_DEDUCCIONES_GENERALES.INSERT_LEGAJOS_F572_DEDUCCIONES_GENERALES("2033", "2033/04", 8001, New Date(2033, 4, 1), "PREPAGA", "30700000001", "", 2500D, "CUOTAS MEDICAS", "")
        Try
            ' D20 makes the settlement again, now with the declarations.
            D20_F1357Anual_LiquidaUnLegajo()
            Assert.AreEqual(4000D, CDec(f1357().Rows(0)(0)))
        Finally
            ' Both declarations are removed whether or not the assertion passed.
            oLEGAJOS_F572_DEDUCCIONES_GENERALES.DELETE_LEGAJOS_F572_DEDUCCIONES_GENERALES("2033", "2033/03", 8001, "30700000001", "CUOTAS MEDICAS")
            oLEGAJOS_F572_DEDUCCIONES_GENERALES.DELETE_LEGAJOS_F572_DEDUCCIONES_GENERALES("2033", "2033/04", 8001, "30700000001", "CUOTAS MEDICAS")
        End Try
    End Sub

    <Test>
    Public Sub D21_F1357Final_DeQuienSeVaEnElMes()
        ' Maestros gives legajo 8002 and its June leaving date; the tables come after.
        Maestros()
        Ganancias2033()
        Dim f = Abrir("MovimientosF1357FToolStripMenuItem10", "frmMoimientosF1357F")
        Programa.Control(f, "txtPeriodo").Text = "2033/06"
        ' The new-settlement dialog is accepted with what it offers for June.
        Ejecutar(Sub() Programa.Item(f, "NuevoToolStripButton1").PerformClick(),
                          Sub(d) CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick())
        ' legajo 8002 leaves on 30/06/2033: a final settlement up to June
        Dim r = Programa.Consultar("SELECT * FROM F1357 WHERE ANIO = 2033 AND LEGAJO = 8002")
        Assert.AreEqual(1, r.Rows.Count, String.Join(" | ", Programa.Mensajes))
        ' The final settlement covers 1/1/2033 up to the leaving date, 30/6/2033.
        Assert.AreEqual(New Date(2033, 1, 1), CDate(r.Rows(0)("FECHA_DESDE")))
        Assert.AreEqual(New Date(2033, 6, 30), CDate(r.Rows(0)("FECHA_HASTA")))
    End Sub

    ''' <summary>
    ''' Legajo numero (group 82, out of the runs) leaving on the last day of mes 2033, with the stored payslip
    ''' lines given (month, concept, TIPO, amount), and its F.1357 final settlement made through the screen.
    ''' </summary>
    Private Shared Function Final2033(numero As Long, mes As Integer, lineas As (Integer, Long, String, Decimal)()) As DataRow
        ' The legajo and its lines are made once; a later call reuses them and only makes the
        ' settlement again.
        If Programa.Consultar("SELECT * FROM LEGAJOS WHERE LEGAJO = " & numero).Rows.Count = 0 Then
            ' Group 82 keeps these legajos out of group 80's runs.
            If Programa.Consultar("SELECT * FROM GRUPOS_LIQUIDACION WHERE DESCRIPCION = 'GRUPO 82'").Rows.Count = 0 Then oGRUPOS_LIQUIDACION.INSERT("GRUPO 82")
            ' The leaving date is the month's last day: mes 8 gives DateSerial(2033, 9, 0) =
            ' 31/08/2033.
            Legajo(numero, "RUIZ " & numero, New Date(2023, 3, 1), DateSerial(2033, mes + 1, 0), 80, "GRUPO 82")
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
                cn.Open()
                Dim t = cn.BeginTransaction()
                ' Each line is written with liquidation number 9, and its amount is passed twice,
                ' as the base and as the final amount.
                For Each l In lineas
                    ' Item2 is the concept code and Item3 the TIPO text stored with the line.
                    oLIQUIDACIONES_RECIBOS_CONCEPTOS.INSERT_LIQUIDACIONES_RECIBOS_CONCEPTOS(t, 2033, CShort(l.Item1), 9, numero, CInt(l.Item2), "GANANCIAS " & l.Item2, l.Item3, l.Item4, 0D, 0D, 0D, l.Item4, False, False, False, 0, False, 1, 1, 1, 1, 1, 1, 1)
                Next
                t.Commit()
            End Using
        End If
        Dim f = Abrir("MovimientosF1357FToolStripMenuItem10", "frmMoimientosF1357F")
        ' The settlement is made for the month the legajo leaves, e.g. 2033/08.
        Programa.Control(f, "txtPeriodo").Text = "2033/" & Format(mes, "00")
        Ejecutar(Sub() Programa.Item(f, "NuevoToolStripButton1").PerformClick(),
                          Sub(d) CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick())
        Dim r = Programa.Consultar("SELECT * FROM F1357 WHERE ANIO = 2033 AND LEGAJO = " & numero)
        Assert.AreEqual(1, r.Rows.Count, String.Join(" | ", Programa.Mensajes))
        ' The single F.1357 row of that legajo is returned for the caller's checks.
        Return r.Rows(0)
    End Function

    <Test>
    Public Sub D21b_F1357Final_ElPromedioDelSegundoSemestreEsDeSusMeses()
        ' 2,100,000 of pay (income-tax kind 10) in July and in August, leaving in August: the
        ' second-half average is 2,100,000, above the 1,980,000 limit, so the SAC provision of
        ' both months (2,100,000 / 12 each) is taxed with the pay
        Maestros()
        ' The tables come first; concept 8008 is made only once.
        Ganancias2033()
        If Programa.Consultar("SELECT * FROM CONCEPTOS WHERE CODIGO = 8008").Rows.Count = 0 Then
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
                cn.Open()
                Dim t = cn.BeginTransaction()
                ' Amount 0 and incluir False keep 8008 out of every run, so only the lines
                ' Final2033 writes count; the last argument is income-tax kind 10.
                Concepto(t, 8008, "SUELDO GANANCIAS", 1, "0", "0.00", "False", False, 10)
                t.Commit()
            End Using
        End If
        ' 8003 leaves in August with 2100000 on each of July and August.
        Dim r = Final2033(8003, 8, {(7, 8008L, "1", 2100000D), (8, 8008L, "1", 2100000D)})
        ' 4200000 of pay plus the 350000 SAC provision (2100000 / 12 = 175000 a month, two
        ' months), minus personal deductions, is the net taxed.
        Assert.AreEqual(4200000D + 350000D - CDec(r("TOTAL_DEDUCCIONES_PERSONALES")), CDec(r("IMPUESTO_REMUNERACION_NETA")))
    End Sub

    <Test>
    Public Sub D21c_F1357Final_LoNoHabitualSinDescuentoCuentaSuParteProrrateada()
        ' 1,000,000 of non-habitual pay without contributions (income-tax kind 11) in March,
        ' leaving in May: it is spread over March to December, so March to May tax 3/10 of it,
        ' as the form reports it as eventual pay
        Maestros()
        ' The tables come first; concept 8009 is made only once.
        Ganancias2033()
        If Programa.Consultar("SELECT * FROM CONCEPTOS WHERE CODIGO = 8009").Rows.Count = 0 Then
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
                cn.Open()
                Dim t = cn.BeginTransaction()
                ' Class 4 and income-tax kind 11, with incluir False so it never enters a run.
                Concepto(t, 8009, "PREMIO GANANCIAS", 4, "0", "0.00", "False", False, 11)
                t.Commit()
            End Using
        End If
        ' 8004 leaves in May with 1000000 in March.
        Dim r = Final2033(8004, 5, {(3, 8009L, "4", 1000000D)})
        ' 1000000 over the ten months from March to December is 100000 a month; March to May take
        ' 3 x 100000 = 300000.
        Assert.AreEqual(300000D, CDec(r("REMUNERACION_BRUTA_EVENTUAL")))
        ' Only the prorated 300000, minus personal deductions, is the net taxed.
        Assert.AreEqual(300000D - CDec(r("TOTAL_DEDUCCIONES_PERSONALES")), CDec(r("IMPUESTO_REMUNERACION_NETA")))
    End Sub

    <Test>
    Public Sub D21d_F1357Final_CuentaOtroEmpleadorCargadoPorElPrograma()
        ' another employer's 500,000 of pay in April, entered through the program's own insert (which
        ' leaves SAC and OTRAS_RETENCIONES out), leaving in May: the form counts it
        Maestros()
        ' The tables come first; the other employer is inserted only once for 8005.
        Ganancias2033()
        If Programa.Consultar("SELECT * FROM LEGAJOS_F572_OTROS_EMPLEADORES WHERE LEGAJO = 8005").Rows.Count = 0 Then
            ' The insert is called by reflection on SM.mMovimientosF572, with every optional
            ' amount 0 besides the 500000 of pay.
            Programa.SM.GetType("SM.mMovimientosF572").GetMethod("INSERT_LEGAJOS_F572_OTROS_EMPLEADORES").Invoke(Nothing, New Object() {"2033", "2033/04", 8005L, New Date(2033, 4, 30), "OTRA SA", "30700000005", "", 500000D, 0D, 0D, 0D, 0D, 0D, 0D, 0D, 0D, 0D, 0D, ""})
        End If
        ' An empty line set: 8005 gets no payslips, so only the other employer's pay can appear.
        Dim r = Final2033(8005, 5, {})
        ' The 500000 declared must show as the other employers' gross.
        Assert.AreEqual(500000D, CDec(r("REMUNERACION_EMPLEADORES_BRUTA")))
    End Sub

    <Test>
    Public Sub D28_LiquidacionWeb_MuestraLaDireccionDeLaAplicacion()
        ' Maestros keeps the precondition other tests have, though the page only needs the menu.
        Maestros()
        Programa.Mensajes.Clear()
        ' Mensajes is cleared so the assertion message shows only what this menu item reported.
        Ejecutar(Sub() Programa.Item(Programa.AbrirMenu(), "AplicacionWebLiquidacionGlobalToolStripMenuItem").PerformClick())
        ' no browser engine here (WebView2 is Windows'): the stand-in shows the address it was sent (APPWEB_IP:APPWEB_PORT)
        Assert.AreEqual("http://127.0.0.1/MovimientosRecibos/LiquidacionGlobal", Programa.Control(Programa.Hijo("frmLiquidacionWeb"), "Navegador").Text, String.Join(" | ", Programa.Mensajes))
        ' The web screen is closed here as well as by the teardown.
        Programa.Hijo("frmLiquidacionWeb").Close()
    End Sub

    ''' <summary>Liquidation 2055/mes (number 1; made through the data class when the month has none), locked.</summary>
    Private Shared Sub Bloqueada(mes As Short)
        ' Year 2055 keeps these locked liquidations apart from 2033's runs.
        Maestros()
        If Programa.Consultar("SELECT * FROM LIQUIDACIONES WHERE ANIO = 2055 AND MES = " & mes).Rows.Count = 0 Then
            ' The month's last day, e.g. mes 6 gives DateSerial(2055, 7, 0) = 30/06/2055, used as
            ' the liquidation date, retention date, end of the range and payment date.
            Dim fin = DateSerial(2055, mes + 1, 0)
            Dim liquidacion As Short
            oLIQUIDACIONES.INSERT(2055, mes, liquidacion, "LIQUIDACION 2055/" & mes, fin, TIPO, GRUPO, fin, "CAPITAL", "", False, 0, New Date(2055, mes, 1), fin, fin)
        End If
        ' Number 1 is locked on every call, even when it already existed and was unlocked.
        oLIQUIDACIONES.UPDATE_LIQUIDACIONES_BLOQUEAR(2055, mes, 1, True)
    End Sub

    <Test>
    Public Sub D29_Liquidaciones_ModificarUnaBloqueadaLaDejaBloqueada()
        ' May 2055 is made and locked before the screen opens.
        Bloqueada(5)
        Dim f = Abrir("MovimientosLiquidacionesToolStripMenuItem", "frmMovimientosPeriodos")
        Dim tv = CType(Programa.Control(f, "tv"), TreeView)
        Dim nodo = tv.Nodes(0).Nodes("2055").Nodes("2055/05")
        tv.SelectedNode = nodo
        ' As in Activar, the private click handler is invoked so the list shows May 2055's
        ' liquidations.
        f.GetType().GetMethod("tv_NodeMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {tv, New TreeNodeMouseClickEventArgs(nodo, MouseButtons.Left, 1, 0, 0)})
        ' Item 1 is the liquidation Bloqueada made and locked.
        CType(Programa.Control(f, "lv"), ListView).Items("1").Selected = True
        Ejecutar(Sub() CType(Programa.Control(f, "cmdModificar"), Button).PerformClick(),
                          Sub(d)
                              Programa.Control(d, "txtDescripcion").Text = "MAYO 2055 BIS"
                              CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                          End Sub)
        Dim r = Programa.Consultar("SELECT DESCRIPCION, CERRADO FROM LIQUIDACIONES WHERE ANIO = 2055 AND MES = 5")
        ' The new description must be saved even though the liquidation is locked.
        Assert.AreEqual("MAYO 2055 BIS", r.Rows(0)(0), String.Join(" | ", Programa.Mensajes))
        ' CERRADO must still be true after the change.
        Assert.IsTrue(CBool(r.Rows(0)(1)))
    End Sub

    <Test>
    Public Sub D30_HorasTrabajadas_NoSeBorranEnUnaLiquidacionBloqueada()
        ' June 2055 is locked before hours are added.
        Bloqueada(6)
        ' in a group of its own, out of the runs of group 80
        If Programa.Consultar("SELECT * FROM LEGAJOS WHERE LEGAJO = 6501").Rows.Count = 0 Then
            ' GRUPO 350 keeps legajo 6501 out of group 80's runs; it is made with the legajo, only
            ' once.
            oGRUPOS_LIQUIDACION.INSERT("GRUPO 350")
            ' Hired in 2050 and still working, area 80.
            Legajo(6501, "LOPEZ 6501", New Date(2050, 1, 1), Nothing, 80, "GRUPO 350")
        End If
        ' 150 hours for June 2055 are inserted directly, once, so there is a row to try to delete.
        If Programa.Consultar("SELECT * FROM LEGAJOS_HORAS_TRABAJADAS WHERE LEGAJO = 6501 AND ANIO = 2055 AND MES = 6").Rows.Count = 0 Then oLEGAJOS.INSERT_HORAS_TRABAJADAS(6501, 2055, 6, 1, 150, "")
        Dim f = Abrir("MovimientosHorasTrabajadasToolStripMenuItem8", "frmMovimientosLegajosHorasTrabajadas")
        Programa.Control(f, "txtPeriodo").Focus()
        ' The screen is moved to period 2055/06, liquidation 1, instead of the active one.
        Programa.Control(f, "txtPeriodo").Text = "2055/06-01"
        Dim dg = CType(Programa.Control(f, "dg"), DataGridView)
        dg.Focus()
        ' DoEvents lets the period change load the grid before its rows are read.
        Application.DoEvents()
        ' The current cell is set on 6501's row; First throws if the grid does not list it.
        dg.CurrentCell = dg.Rows.Cast(Of DataGridViewRow).First(Function(r) CLng(r.Cells("dgcLegajo").Value) = 6501).Cells("dgcLegajo")
        ' Mensajes is cleared so the check below sees only this deletion's messages.
        Programa.Mensajes.Clear()
        Ejecutar(Sub() CType(Programa.Control(f, "cmdBorrar"), Button).PerformClick())
        ' The hours row must still be there after Borrar.
        Assert.AreEqual(1, Programa.Consultar("SELECT * FROM LEGAJOS_HORAS_TRABAJADAS WHERE LEGAJO = 6501 AND ANIO = 2055 AND MES = 6").Rows.Count, String.Join(" | ", Programa.Mensajes))
        ' The one message shown must be that the period is closed.
        Assert.AreEqual({"El período está cerrado."}, Programa.Mensajes.ToArray())
    End Sub
End Class
