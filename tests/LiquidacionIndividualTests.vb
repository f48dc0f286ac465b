Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports BrimeLin

''' <summary>
''' Movimientos > Liquidación individual (and the toolbar's Liquidar), tried from frmMenu as a user
''' would. Data keys: codes 200-203, legajos and concepts 25000-25999, liquidation year 2040. The
''' master data is made through the data classes of the Archivos and Personal screens, the saved
''' payslips by Movimientos > Liquidación global.
''' </summary>
Public Class LiquidacionIndividualTests
    ''' <summary>
    ''' The liquidation type and group names are shared by Maestros, by each concept's type
    ''' collection and by the liquidation inserted in LiquidacionGlobal.
    ''' </summary>
    Const TIPO As String = "MENSUAL 200"
    Const GRUPO As String = "GRUPO 200"

    ''' <summary>
    ''' Agreement and category 200 (basic 100000), legajos 25001 and 25002, and concepts: 25001 basic,
    ''' 25002 overtime (price 100 x quantity 10), 25003 pension 11% of the remunerative total, 25004
    ''' a bonus of its importe (0, so left out by its incluir formula).
    ''' </summary>
    Private Shared Sub Maestros()
        Programa.IniciarSesion()
        ' Master data are inserted only once per database. From the second call on, agreement 200
        ' is found and the method returns, so every test works on the same concepts and legajos.
        If Programa.Consultar("SELECT * FROM CONVENIOS WHERE CODIGO = 200").Rows.Count > 0 Then Return
        oCONVENIOS.INSERT(200, "CONVENIO 200", 1)
        oCATEGORIAS.INSERT(200, "CATEGORIA 200", 100000D, 0D, "A", 200)
        oTIPOS_LIQUIDACION.INSERT(TIPO, 0, False, False)
        oGRUPOS_LIQUIDACION.INSERT(GRUPO)
        oSITUACIONES_REVISTA.INSERT_SITUACIONES_REVISTA(200, "PLANTA 200")
        oAREAS.INSERT(200, "AREA 200")
        oAREAS_PARTICIONES.INSERT(200, 200, "PARTICION 200")
        ' Concepts, legajos and their group links go into one transaction, committed only after
        ' the loop. An exception before Commit leaves none of them, since the transaction is
        ' disposed uncommitted.
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Dim t = cn.BeginTransaction()
            Concepto(t, 25001, "SUELDO BASICO", 1, "BASICO()", "0.00", "0.00", "0.00", "0.00")
            Concepto(t, 25002, "HORAS EXTRA", 1, "Precio() * Cantidad()", "0.00", "0.00", "100", "10")
            ' Pension is 11% of TOTRE(): with 100000 basic and 1000 overtime, 11% of 101000 is
            ' 11110, the deduction behind the 89890 net.
            Concepto(t, 25003, "JUBILACION", 2, "TOTRE() * Porcentaje() / 100", "0.00", "11", "0.00", "0.00")
            Concepto(t, 25004, "PREMIO", 1, "Importe()", "0.00", "0.00", "0.00", "0.00")
            For Each legajo In {25001L, 25002L}
                ' The start date of 1 March 2035 falls before every 2040 period liquidated here.
                oLEGAJOS.INSERT(t, legajo, "EMPLEADO " & legajo, "DNI", 30000000 + legajo, New Date(1990, 1, 1), "MASCULINO", "ARGENTINA", "SOLTERO", "", "", "", "", "", "20300250010", "CUIL",
                                New Date(2035, 3, 1), Nothing, 1, 0D, 200, Nothing, "", 200, Nothing, "", "", 200, 200, "", 0, 0, 0, 0, "", "", "", 1, 1, 0, 0, 0, "", "", 0, False, False, 0D, 0D, False, "", 1, 0, 0, 0, "", "", "", "", "")
                oLEGAJOS_GRUPOS.INSERT_GRUPOS(t, legajo, GRUPO)
            Next
            t.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' Every concept gets "MONTO &lt;&gt; 0" as its incluir formula, so 25004, with importe 0,
    ''' stays off a computed payslip until an importe is set by hand. The two collections hold TIPO
    ''' and the code 200.
    ''' </summary>
    Private Shared Sub Concepto(t As SqlTransaction, codigo As Long, descripcion As String, clase As Integer, monto As String, importe As String, porcentaje As String, precio As String, cantidad As String)
        oCONCEPTOS.INSERT_CONCEPTOS(t, codigo, descripcion, monto, "MONTO <> 0", "SI", "", importe, porcentaje, precio, cantidad,
                                    CType(clase, Melrilia_Tipos_SM.mTipos.TiposConceptoENUM), False, 0, True, DBNull.Value, "0000/00", "9999/99", False, False, False, "", "",
                                    Date.Today, 0, 0, False, False, False, False, False, False, False, False, False, False, False, 0, False, "", "", "",
                                    New Collection From {TIPO}, New Collection From {"200"})
    End Sub

    ''' <summary>
    ''' Liquidation 2040/mes made active, and run by Movimientos > Liquidación global: both legajos
    ''' get their payslip (basic 100000 + overtime 1000 - pension 11110 = net 89890).
    ''' </summary>
    Private Shared Sub LiquidacionGlobal(mes As Short)
        Maestros()
        ' Day 0 of the next month is the last day of mes: DateSerial(2040, 2, 0) is 31 January
        ' 2040 and DateSerial(2040, 3, 0) is 29 February 2040.
        Dim fin = DateSerial(2040, mes + 1, 0)
        Dim liquidacion As Short
        oLIQUIDACIONES.INSERT(2040, mes, liquidacion, "LIQUIDACION " & mes, fin, TIPO, GRUPO, fin, "CAPITAL", "", False, 0, New Date(2040, mes, 1), fin, fin)
        ' The activated globals choose the period the global screen liquidates, and later the
        ' period the individual screen reads and saves into.
        ANIO_ACTIVADO = 2040
        MES_ACTIVADO = mes
        LIQUIDACION_ACTIVADO = liquidacion
        ' The menu click runs inside Programa.Ejecutar, so the form opens as an MDI child that
        ' Hijo can then find.
        Programa.Ejecutar(Sub() Programa.Item(Programa.AbrirMenu(), "MovimientosLiquidacionGlobalToolStripMenuItem").PerformClick())
        Dim g = Programa.Hijo("frmMovimientosLiquidacionGlobal")
        Programa.Ejecutar(Sub() CType(Programa.Control(g, "cmdLiquidar"), Button).PerformClick())
        g.Close()
        ' Exactly two payslips are expected for the month, and the collected message boxes become
        ' the failure text. Each test uses its own month, so the runs never share payslips.
        Assert.AreEqual(2, Recibos(mes).Rows.Count, String.Join(" | ", Programa.Mensajes))
    End Sub

    Private Shared Function Recibos(mes As Short) As DataTable
        ' Ordering by LEGAJO puts 25001 in row 0 and 25002 in row 1.
        Return Programa.Consultar("SELECT LEGAJO, NETO FROM LIQUIDACIONES_RECIBOS WHERE ANIO = 2040 AND MES = " & mes & " ORDER BY LEGAJO")
    End Function

    Private Shared Function Conceptos(mes As Short, legajo As Long) As String
        Dim c = Programa.Consultar("SELECT CODIGO, CANTIDAD, MONTO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = 2040 AND MES = " & mes & " AND LEGAJO = " & legajo & " ORDER BY CODIGO")
        ' Each concept renders as code:cantidad:monto with "0.##", so 100000.00 shows as 100000
        ' and a zero cantidad as 0.
        Return String.Join(" ", c.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & ":" & CDec(r(1)).ToString("0.##") & ":" & CDec(r(2)).ToString("0.##")))
    End Function

    <TearDown>
    Public Sub CerrarPantallas()
        ' Every MDI child left open is closed, so the next test's Hijo finds the form that test
        ' opens rather than one from an earlier test.
        For Each f In Programa.AbrirMenu().MdiChildren
            f.Close()
        Next
    End Sub

    ''' <summary>Programa.Ejecutar with the dialog filled after the helper's tick, so that its own message boxes are answered too.</summary>
    Private Shared Sub Ejecutar(accion As Action, dialogo As Action(Of Form))
        Programa.Ejecutar(accion, Sub(d) d.BeginInvoke(Sub() dialogo(d)))
    End Sub

    ''' <summary>The screen's legajo typed and Liquidar clicked.</summary>
    Private Shared Sub Liquidar(f As Form, legajo As Long)
        ' Focus moves into the box, then to the button before the click, which gives the box the
        ' same leave a user's Tab would cause.
        Programa.Control(f, "txtLegajo").Focus()
        Programa.Control(f, "txtLegajo").Text = legajo.ToString
        Programa.Control(f, "cmdLiquidar").Focus()
        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdLiquidar"), Button).PerformClick())
    End Sub

    ''' <summary>Modificar on a concept of the payslip: its cantidad set by hand in the dialog.</summary>
    Private Shared Sub Cantidad(f As Form, codigo As Long, valor As String)
        ' The ListView items are keyed by concept code, so the row is found by its code whatever
        ' its position.
        CType(Programa.Control(f, "lv"), ListView).Items(codigo.ToString).Selected = True
        Ejecutar(Sub() CType(Programa.Control(f, "cmdModificar"), Button).PerformClick(),
                 Sub(d)
                     ' The cantidad box is filled only after its own Modificar button has been
                     ' clicked in the dialog.
                     CType(Programa.Control(d, "cmdModificarCantidad"), Button).PerformClick()
                     Programa.Control(d, "txtCantidad").Text = valor
                     Programa.Control(d, "cmdAceptar").Focus()
                     CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                 End Sub)
    End Sub

    ''' <summary>Agregar concepto: the code typed in the dialog and, when given, its importe set by hand.</summary>
    Private Shared Sub Agregar(f As Form, codigo As Long, Optional importe As String = Nothing)
        Ejecutar(Sub() CType(Programa.Control(f, "cmdAgregar"), Button).PerformClick(),
                 Sub(d)
                     Programa.Control(d, "txtCodigo").Focus()
                     Programa.Control(d, "txtCodigo").Text = codigo.ToString
                     Programa.Control(d, "cmdAceptar").Focus()
                     ' DoEvents lets the dialog handle the focus change out of txtCodigo before
                     ' any importe is set or Aceptar is clicked.
                     Application.DoEvents()
                     If importe IsNot Nothing Then
                         CType(Programa.Control(d, "cmdModificarImporte"), Button).PerformClick()
                         Programa.Control(d, "txtImporte").Text = importe
                         Programa.Control(d, "cmdAceptar").Focus()
                     End If
                     CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                     ' When Aceptar is refused, as for a concept already on the payslip, the
                     ' dialog stays visible and Cancelar closes it.
                     If d.Visible Then CType(Programa.Control(d, "cmdCancelar"), Button).PerformClick()
                 End Sub)
    End Sub

    Private Shared Function Filas(f As Form) As String
        ' Gives the code and sub-item 6 of every row, used only as failure text.
        Return String.Join(" ", CType(Programa.Control(f, "lv"), ListView).Items.Cast(Of ListViewItem).Select(Function(i) i.Text & ":" & i.SubItems(6).Text))
    End Function

    <Test>
    Public Sub LiquidacionIndividual_ValoresManualesCambianElNetoYGrabaSoloEseRecibo()
        LiquidacionGlobal(1)
        Programa.Item(Programa.AbrirMenu(), "MovimientosLiquidacionIndividualToolStripMenuItem").PerformClick()
        Dim f = Programa.Hijo("frmMovimientosLiquidacionIndividual")
        ' Messages are cleared so that any failure text holds only this screen's boxes.
        Programa.Mensajes.Clear()
        Liquidar(f, 25001)
        ' as the global run computed it
        Assert.AreEqual(Format(89890D, "#,##0.00"), Programa.Control(f, "txtNeto").Text, String.Join(" | ", Programa.Mensajes))
        ' The three rows are basic, overtime and pension. The bonus, with importe 0, is left out.
        Assert.AreEqual(3, CType(Programa.Control(f, "lv"), ListView).Items.Count)

        ' a bonus of 5000 by hand: pension 11% of 106000 = 11660
        Agregar(f, 25004, "5000")
        Assert.AreEqual(Format(94340D, "#,##0.00"), Programa.Control(f, "txtNeto").Text, String.Join(" | ", Programa.Mensajes))
        ' 15 hours instead of 10: 1500; pension 11% of 106500 = 11715
        Cantidad(f, 25002, "15")
        Assert.AreEqual(Format(94785D, "#,##0.00"), Programa.Control(f, "txtNeto").Text, String.Join(" | ", Programa.Mensajes))
        ' a concept already on the payslip is refused by the dialog
        Agregar(f, 25001)
        Assert.Contains("El concepto ya está incluído.", Programa.Mensajes)
        Assert.AreEqual(4, CType(Programa.Control(f, "lv"), ListView).Items.Count, Filas(f))

        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdGrabar"), Button).PerformClick())
        Assert.AreEqual("El recibo ha sido grabado.", Programa.Mensajes.Last(), String.Join(" | ", Programa.Mensajes))
        ' Only the overtime line carries a cantidad; the others store 0.
        Assert.AreEqual("25001:0:100000 25002:15:1500 25003:0:11715 25004:0:5000", Conceptos(1, 25001))
        Dim r = Recibos(1)
        Assert.AreEqual(94785D, CDec(r.Rows(0)("NETO")))
        ' the other employee's payslip stays as the global run saved it
        Assert.AreEqual(89890D, CDec(r.Rows(1)("NETO")))
        Assert.AreEqual("25001:0:100000 25002:10:1000 25003:0:11110", Conceptos(1, 25002))
    End Sub

    <Test>
    Public Sub LiquidacionIndividual_ReciboConPagoACuentaNoSeReemplaza()
        LiquidacionGlobal(2)
        ' A payment on account for liquidation 2040/02, with 10000 for legajo 25001, links the
        ' saved payslip to a payment.
        oLIQUIDACIONES_PAGOS1.INSERT(2040, 2, LIQUIDACION_ACTIVADO, 1, 1, New Date(2040, 2, 15), Melrilia_Tipos_SM.mTipos.TiposPagoSueldoENUM.PAGO_A_CUENTA, "A CUENTA")
        oLIQUIDACIONES_PAGOS2.INSERT(2040, 2, LIQUIDACION_ACTIVADO, 1, 25001, 10000D, "")
        ' The toolbar's Liquidar opens the same individual screen as the menu.
        Programa.Item(Programa.AbrirMenu(), "LiquidarToolStripButton").PerformClick()
        Dim f = Programa.Hijo("frmMovimientosLiquidacionIndividual")
        Liquidar(f, 25001)
        Cantidad(f, 25002, "15")
        Programa.Mensajes.Clear()
        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdGrabar"), Button).PerformClick())
        ' The refusal must be the only message after the clear.
        Assert.AreEqual({"El recibo grabado está vinculado a pagos y no puede reemplazarse."}, Programa.Mensajes.ToArray())
        ' The saved concepts and net stay as the global run wrote them, with cantidad 10 rather
        ' than the 15 typed.
        Assert.AreEqual("25001:0:100000 25002:10:1000 25003:0:11110", Conceptos(2, 25001))
        Assert.AreEqual(89890D, CDec(Recibos(2).Rows(0)("NETO")))
    End Sub
End Class
