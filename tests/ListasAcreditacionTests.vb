Imports System.Globalization
Imports System.IO
Imports System.Windows.Forms
Imports BrimeLin
Imports Melrilia_Tipos_SM.mTipos

''' <summary>
''' Movimientos > Listas de acreditación de sueldos (Banco Macro) and de prestadores, from frmMenu.
''' Data of their own (codes 204-207, legajos and concepts 26000-26999, year 2041): three employees,
''' two on the credit list 204 and one on 205, paid 100000, 120000 and 140000 in liquidation 2041/03
''' through the program's payroll run, and two providers.
''' </summary>
Public Class ListasAcreditacionTests
    Const ANIO As Short = 2041, MES As Short = 3
    Const GRUPO As String = "GRUPO LISTAS 204", TIPO As String = "MENSUAL LISTAS 204"
    Const CUIT1 As String = "20260000011", CUIT2 As String = "20260000022"
    ''' <summary>
    ''' The field is Shared so that the SetUp and every test reuse the liquidation number set up
    ''' once in Preparar.
    ''' </summary>
    Shared liquidacion As Short
    ''' <summary>
    ''' This is the folder for the generated files, under Programa.Carpeta.
    ''' </summary>
    Shared carpeta As String

    <OneTimeSetUp>
    Public Sub Preparar()
        Programa.AbrirMenu()
        Programa.IniciarSesion()
        ' Directory.CreateDirectory does nothing when the folder already exists, so reruns keep
        ' it.
        carpeta = Path.Combine(Programa.Carpeta, "listas")
        Directory.CreateDirectory(carpeta)
        oAREAS.INSERT(204, "AREA LISTAS")
        oAREAS_PARTICIONES.INSERT(204, 0, "PARTICION LISTAS")
        oSITUACIONES_REVISTA.INSERT_SITUACIONES_REVISTA(204, "ACTIVO LISTAS")
        oCONVENIOS.INSERT(204, "CONVENIO LISTAS", 1)
        oCATEGORIAS.INSERT(204, "CATEGORIA LISTAS", 100000D, 0D, "", 204)
        oGRUPOS_LIQUIDACION.INSERT(GRUPO)
        oTIPOS_LIQUIDACION.INSERT(TIPO, 0, False, False)
        oCUENTAS.INSERT(204, "SUELDOS LISTAS", 1)
        ' There are two credit lists. The first two employees go on 204 and the third on 205, so a
        ' group add on 204 never picks the third.
        oLISTAS_CR.INSERT(204, "LISTA CR 204")
        oLISTAS_CR.INSERT(205, "LISTA CR 205")
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Dim trs = cn.BeginTransaction()
            Dim nombres = {"ACOSTA LISTAS, ANA", "BRITEZ LISTAS, BETO", "CORIA LISTAS, CARLA"}
            For i = 0 To 2
                ' For i = 0 to 2, the legajo is 26001+i, the document is 40260001+i, the CUIL is
                ' 2740260001 followed by i (27402600012 for the third) and the account is
                ' 402600000000 followed by i (4026000000002 for the third). These are the values
                ' the files and tables are checked against.
                oLEGAJOS.INSERT(trs, 26001 + i, nombres(i), "DNI", 40260001 + i, New Date(1990, 1, 1), "F", "ARGENTINA", "SOLTERO", "", "CALLE 1", "POSADAS", "3300", "MISIONES",
                                "2740260001" & i, "CUIL", New Date(2030, 1, 1), New Date(1, 1, 1), 1, 0D, 204, New Date(2030, 1, 1), "", 204, New Date(2030, 1, 1), "", "ADMINISTRATIVO",
                                204, 0, "", If(i < 2, 204S, 205S), 0, 0, 0, "001", "402600000000" & i, "285000010000000026000" & i,
                                1, 1, 0, 49, 8, "", "", 0, False, False, 0D, 0D, False, "", 0, 0, 0, 0, "", "", "", "", "listas" & i & "@correo.example")
                oLEGAJOS_GRUPOS.INSERT_GRUPOS(trs, 26001 + i, GRUPO)
            Next
            ' A single remunerative basic concept, whose value is its importe, is tied to
            ' agreement 204. With no deductions, each net equals the importe set below.
            oCONCEPTOS.INSERT_CONCEPTOS(trs, 26001, "BASICO LISTAS", "Importe()", "True", "True", "", "0", "0", "0", "0", TiposConceptoENUM.REMUNERATIVO, True, TiposConceptoTCENUM.BASICO, True, 204, "0000/00", "9999/99", False, False, False, "", "", Date.Now, 0, 10,
                                        True, True, True, True, True, True, True, True, True, True, False, 10, False, "", "", "", New Collection, New Collection)
            ' Each provider has its CUIT, an account and an amount, and a list line for CUIT1
            ' copies 300000000000011 and 1500.
            oTABLA_PRESTADORES.INSERT(trs, "PRESTADOR LISTAS UNO", CUIT1, "26000011", New Date(2030, 1, 1), Nothing, "300000000000011", 1500D)
            oTABLA_PRESTADORES.INSERT(trs, "PRESTADOR LISTAS DOS", CUIT2, "26000022", New Date(2030, 1, 1), Nothing, "300000000000022", 2500D)
            trs.Commit()
        End Using
        ' The March 2041 liquidation is inserted on TIPO and GRUPO, which all three legajos belong
        ' to.
        oLIQUIDACIONES.INSERT(ANIO, MES, liquidacion, "MENSUAL LISTAS", New Date(ANIO, MES, 31), TIPO, GRUPO, New Date(ANIO, MES, 31), "POSADAS", "", False, 0, New Date(ANIO, MES, 1), New Date(ANIO, MES, 31), New Date(ANIO, 4, 5))
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Dim trs = cn.BeginTransaction()
            For i = 0 To 2
                ' Importes of 100000 + 20000 x i give 100000, 120000 and 140000 for the three
                ' legajos.
                oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE(trs, ANIO, MES, liquidacion, 26001 + i, 26001, 100000D + 20000D * i, "", Date.Now)
            Next
            trs.Commit()
        End Using
        ' MAX_NETO is raised to 10000000 only when it is lower, so a larger value already set is
        ' kept.
        If oPARAMETROS.SELECT_MAX_NETO() < 10000000D Then
            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
                cn.Open()
                Dim trs = cn.BeginTransaction()
                oPARAMETROS.UPDATE_MAX_NETO(trs, 10000000D)
                trs.Commit()
            End Using
        End If
        ' Movimientos > Liquidación global: Liquidar, on the period made active.
        ANIO_ACTIVADO = ANIO
        MES_ACTIVADO = MES
        LIQUIDACION_ACTIVADO = liquidacion
        Dim f As Form = Nothing
        ' The global screen is created and shown as an MDI child inside Ejecutar, not through the
        ' menu.
        Programa.Ejecutar(Sub()
                              f = Programa.Formulario("frmMovimientosLiquidacionGlobal")
                              f.MdiParent = Programa.AbrirMenu()
                              f.Show()
                          End Sub)
        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdLiquidar"), Button).PerformClick())
        f.Close()
        ' With the basic as the only concept, each net equals its importe.
        Assert.AreEqual("100000.00|120000.00|140000.00", Filas("SELECT NETO FROM LIQUIDACIONES_RECIBOS WHERE ANIO = 2041 AND MES = 3 AND LIQUIDACION = " & liquidacion & " ORDER BY LEGAJO"), String.Join(" | ", Programa.Mensajes))
    End Sub

    ''' <summary>
    ''' This runs before each test, because A3 changes LIQUIDACION_ACTIVADO and the next test would
    ''' otherwise see that value.
    ''' </summary>
    <SetUp>
    Public Sub Activar()
        ANIO_ACTIVADO = ANIO
        MES_ACTIVADO = MES
        LIQUIDACION_ACTIVADO = liquidacion
    End Sub

    <Test>
    Public Sub A1_ListaMacro_GrupoYLegajo_ArchivoSegunFormatoEImpresion()
        Dim f = Abrir("ListasDeAcreditaciónMacroSueldoToolStripMenuItem", "frmMovimientosAcreditacionesMacro")
        ' The new-list dialog takes agreement 204, a detail, the payment date and the first
        ' payment type, and is accepted with cmdAcetar.
        Clic(f, "cmdNuevo", Sub(d)
                                Programa.Control(d, "txtNumero_convenio").Text = "204"
                                Programa.Control(d, "txtDetalle").Text = "SUELDOS MARZO"
                                Programa.Control(d, "txtFecha_pago").Text = "05/04/2041"
                                CType(Programa.Control(d, "txtTipo_pago"), ComboBox).SelectedIndex = 0
                                CType(Programa.Control(d, "cmdAcetar"), Button).PerformClick()
                            End Sub)
        CollectionAssert.Contains(Programa.Mensajes, "El registro ha sido grabado.")
        Dim numero = Lista(f)
        ' This is the list key shared by the checks below: period, liquidation and the number the
        ' screen selected.
        Dim clave = " WHERE ANIO = 2041 AND MES = 3 AND LIQUIDACION = " & liquidacion & " AND NUMERO = " & numero
        ' Payment type index 0 of the combo is stored as TIPO_PAGO 1.
        Assert.AreEqual("204|SUELDOS MARZO|1", Filas("SELECT NUMERO_CONVENIO, DETALLE, TIPO_PAGO FROM LIQUIDACIONES_CR_MACRO1" & clave))

        ' The employees of credit list 204 at 50 % of their balance, the third one by hand.
        Clic(f, "cmdAgregarGrupo", AgregarGrupo(1, "50"))
        CollectionAssert.Contains(Programa.Mensajes, "Proceso concluído.")
        Clic(f, "cmdAgregar", Sub(d)
                                  ' Escribir leaves the legajo box so that its handler runs before
                                  ' the calculation is chosen.
                                  Escribir(d, "txtLegajo1", "26003")
                                  ' Index 2 is a fixed amount, so 26003 gets 1000 on its own.
                                  CType(Programa.Control(d, "txtCalculo"), ComboBox).SelectedIndex = 2
                                  Programa.Control(d, "txtValor").Text = "1000"
                                  CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                              End Sub)
        CollectionAssert.Contains(Programa.Mensajes, "El registro ha sido grabado.")
        Assert.AreEqual("26001|4026000000000|50000.00|26002|4026000000001|60000.00|26003|4026000000002|1000.00", Filas("SELECT LEGAJO, CUENTA, IMPORTE FROM LIQUIDACIONES_CR_MACRO2" & clave & " ORDER BY LEGAJO"))
        ' Column 7 of the selected list shows its three lines.
        Assert.AreEqual("3", lv(f).SelectedItems(0).SubItems(7).Text)

        ' The accreditation format is a global parameter. It is saved here and put back in Finally
        ' so that later tests and runs see the value it had.
        Dim formato = oPARAMETROS.SELECT_FORMATO_LISTA_ACREDITACION()
        Try
            oPARAMETROS.UPDATE_FORMATO_LISTA_ACREDITACION(TiposFormatoAcreditacionENUM.Nuevo)
            ' In the new format's file, line index 2 belongs to 26003, the third legajo.
            Clic(f, "cmdGenerar", Programa.ElegirArchivo(Path.Combine(carpeta, "nuevo.txt")))
            ' legajo, CUIL, holder (64), account, currency, amount, document: tab separated, by name
            Assert.AreEqual({"26003", "27402600012", "CORIA LISTAS, CARLA".PadRight(64), "4026000000002", "", "1000.00", ""}, File.ReadAllLines(Path.Combine(carpeta, "nuevo.txt"))(2).Split(ControlChars.Tab), String.Join(" | ", Programa.Mensajes))
            oPARAMETROS.UPDATE_FORMATO_LISTA_ACREDITACION(TiposFormatoAcreditacionENUM.Viejo)
            ' In the old format, the amount goes in as cents, so 50000.00 becomes 5000000 and
            ' 1000.00 becomes 100000, each padded to 12 after 00204, the document padded to 10 and
            ' the account.
            Clic(f, "cmdGenerar", Programa.ElegirArchivo(Path.Combine(carpeta, "viejo.txt")))
            ' agreement (5), document (10), account, amount without separator (12)
            Assert.AreEqual({"00204" & "40260001  " & "4026000000000" & "5000000     ", "00204" & "40260002  " & "4026000000001" & "6000000     ", "00204" & "40260003  " & "4026000000002" & "100000      "},
                            File.ReadAllLines(Path.Combine(carpeta, "viejo.txt")))
        Finally
            oPARAMETROS.UPDATE_FORMATO_LISTA_ACREDITACION(formato)
        End Try
        ' Column 6 reads SI once the files have been generated.
        Assert.AreEqual("SI", lv(f).SelectedItems(0).SubItems(6).Text)
        Assert.AreEqual("1|2|3", Filas("SELECT RENGLON FROM LIQUIDACIONES_CR_MACRO2" & clave & " ORDER BY LEGAJO"))

        Dim informe As String = ""
        ' Imprimir opens the report viewer, and Visor reads its text and closes it so that Clic
        ' returns.
        Clic(f, "cmdImprimir", Sub(v) informe = Visor(v))
        f.Close()
        StringAssert.StartsWith("crMovimientosListaCRMacro", informe)
        ' The report's selection names this list's number and liquidation.
        StringAssert.Contains("NUMERO = " & numero, informe)
        StringAssert.Contains("LIQUIDACION = " & liquidacion, informe)
    End Sub

    <Test>
    Public Sub A2_ListaMacro_GrupoPorEncimaDelSaldo_QuedaEnLaListaDeErrores()
        ' List 99 is inserted directly through the data class, with no lines.
        oLIQUIDACIONES_CR_MACRO1.INSERT(ANIO, MES, liquidacion, 99, 204, "EXCEDIDA", New Date(ANIO, 4, 5), TiposPagoSueldoENUM.PAGO_A_CUENTA, "")
        Dim f = Abrir("ListasDeAcreditaciónMacroSueldoToolStripMenuItem", "frmMovimientosAcreditacionesMacro")
        ' List 99 is picked on the screen by its number in sub-item 1.
        lv(f).Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = "99").Selected = True
        ' Calculo index 2 with 500000 exceeds the 100000 and 120000 balances of both list-204
        ' employees, so neither line is saved.
        Clic(f, "cmdAgregarGrupo", AgregarGrupo(2, "500000"))
        StringAssert.StartsWith("Se encontraron errores durante el proceso.", Programa.Mensajes.Last())
        Assert.AreEqual("0", Filas("SELECT COUNT(*) FROM LIQUIDACIONES_CR_MACRO2 WHERE ANIO = 2041 AND MES = 3 AND NUMERO = 99"))
        Dim errores As String = ""
        Clic(f, "cmdListaErrores", Sub(d)
                                       ' Each error row is rendered as legajo:error text, trimmed.
                                       errores = String.Join("|", CType(Programa.Control(d, "dg"), DataGridView).Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("dgcLegajo").Value.ToString & ":" & r.Cells("dgcErrores").Value.ToString.Trim))
                                       CType(Programa.Control(d, "cmdCerrar"), Button).PerformClick()
                                   End Sub)
        f.Close()
        Assert.AreEqual("26001:EL IMPORTE SUPERA EL SALDO|26002:EL IMPORTE SUPERA EL SALDO", errores)
    End Sub

    <Test>
    Public Sub A3_ListaMacro_FormatoViejoConOtraLiquidacionActiva_ArchivoDeLaListaMostrada()
        ' List 98 gets one line, 1000 for 26003, under the current liquidation.
        oLIQUIDACIONES_CR_MACRO1.INSERT(ANIO, MES, liquidacion, 98, 204, "OTRA ACTIVA", New Date(ANIO, 4, 5), TiposPagoSueldoENUM.PAGO_A_CUENTA, "")
        oLIQUIDACIONES_CR_MACRO2.INSERT(ANIO, MES, liquidacion, 98, 26003, "4026000000002", 1000D, "")
        Dim f = Abrir("ListasDeAcreditaciónMacroSueldoToolStripMenuItem", "frmMovimientosAcreditacionesMacro")
        lv(f).Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = "98").Selected = True
        ' Another liquidation is activated (Períodos) while the screen still shows this one.
        LIQUIDACION_ACTIVADO = liquidacion + 1S
        Dim formato = oPARAMETROS.SELECT_FORMATO_LISTA_ACREDITACION()
        Try
            oPARAMETROS.UPDATE_FORMATO_LISTA_ACREDITACION(TiposFormatoAcreditacionENUM.Viejo)
            Clic(f, "cmdGenerar", Programa.ElegirArchivo(Path.Combine(carpeta, "viejo98.txt")))
        Finally
            oPARAMETROS.UPDATE_FORMATO_LISTA_ACREDITACION(formato)
        End Try
        f.Close()
        Assert.AreEqual({"00204" & "40260003  " & "4026000000002" & "100000      "}, File.ReadAllLines(Path.Combine(carpeta, "viejo98.txt")), String.Join(" | ", Programa.Mensajes))
        Assert.AreEqual("1", Filas("SELECT RENGLON FROM LIQUIDACIONES_CR_MACRO2 WHERE ANIO = 2041 AND MES = 3 AND LIQUIDACION = " & liquidacion & " AND NUMERO = 98"))
    End Sub

    <Test>
    Public Sub B1_ListaPrestadores_RechazaElRepetidoQuitaYBorra()
        Dim f = Abrir("MovimientosListasAcreditacionPrestadoresToolStripMenuItem11", "frmMovimientosListasAcreditacionPrestadores")
        Clic(f, "cmdNuevo", Sub(d)
                                Programa.Control(d, "txtDetalle").Text = "HONORARIOS MARZO"
                                CType(Programa.Control(d, "cmdAcetar"), Button).PerformClick()
                            End Sub)
        Dim numero = Lista(f)
        Dim mensajes As New List(Of String)
        ' CUIT1 is added twice, so the second add is refused as a duplicate.
        For Each cuit In {CUIT1, CUIT1, CUIT2}
            Clic(f, "cmdAgregar", Sub(d)
                                      Escribir(d, "txtCuit", cuit)
                                      CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                                  End Sub)
            ' Clic clears Mensajes at each click, so each click's messages are gathered here in
            ' order.
            mensajes.AddRange(Programa.Mensajes)
        Next
        Assert.AreEqual({"El registro ha sido grabado.", "Registro duplicado en esta lista.", "El registro ha sido grabado."}, mensajes)
        Dim dg = CType(Programa.Control(f, "dg"), DataGridView)
        ' The CUIT2 row is made current before Quitar removes it.
        dg.CurrentCell = dg.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("dgcCuit").Value.ToString = CUIT2).Cells(0)
        Clic(f, "cmdQuitar")
        Dim clave = " WHERE ANIO = 2041 AND MES = 3 AND NUMERO = " & numero
        ' Only CUIT1 remains, with the account and amount copied from its provider row.
        Assert.AreEqual(CUIT1 & "|300000000000011|1500.00", Filas("SELECT CUIT, CUENTA, IMPORTE FROM LISTA_PAGO_PRESTADORES2" & clave))

        Dim informe As String = ""
        Clic(f, "cmdImprimir", Sub(v) informe = Visor(v))
        StringAssert.StartsWith("crMovimientosListaCRMacroPrestadores", informe)
        StringAssert.Contains("NUMERO = " & numero, informe)

        ' Borrar takes the list's lines with it, and leaves A1's salary list of the same number whole.
        Dim sueldos = Filas("SELECT COUNT(*) FROM LIQUIDACIONES_CR_MACRO2" & clave)
        ' The salary list of the same number and period, made by A1, must have lines for the check
        ' after Borrar to show anything.
        Assert.AreNotEqual("0", sueldos)
        Clic(f, "cmdBorrar")
        f.Close()
        ' Both provider tables are empty for the list, while the salary lines keep their count.
        Assert.AreEqual("0|0|" & sueldos, Filas("SELECT (SELECT COUNT(*) FROM LISTA_PAGO_PRESTADORES1" & clave & "), (SELECT COUNT(*) FROM LISTA_PAGO_PRESTADORES2" & clave & "), (SELECT COUNT(*) FROM LIQUIDACIONES_CR_MACRO2" & clave & ")"))
    End Sub

    <Test>
    Public Sub B2_ListaPrestadores_CuitDesconocido_LegajoInexistente()
        Dim f = Abrir("MovimientosListasAcreditacionPrestadoresToolStripMenuItem11", "frmMovimientosListasAcreditacionPrestadores")
        Clic(f, "cmdNuevo", Sub(d)
                                Programa.Control(d, "txtDetalle").Text = "HONORARIOS DESCONOCIDO"
                                CType(Programa.Control(d, "cmdAcetar"), Button).PerformClick()
                            End Sub)
        Dim numero = Lista(f)
        Clic(f, "cmdAgregar", Sub(d)
                                  ' The dialog refuses a CUIT with no provider row among those set
                                  ' up here, and Cancelar then closes it.
                                  Escribir(d, "txtCuit", "30709911550")
                                  CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                                  CType(Programa.Control(d, "cmdCancelar"), Button).PerformClick()
                              End Sub)
        f.Close()
        ' That refusal is the only message.
        Assert.AreEqual({"Legajo inexistente."}, Programa.Mensajes)
        Assert.AreEqual("0", Filas("SELECT COUNT(*) FROM LISTA_PAGO_PRESTADORES2 WHERE ANIO = 2041 AND MES = 3 AND NUMERO = " & numero))
    End Sub

    ''' <summary>Opens a menu item's form (an MDI child of frmMenu).</summary>
    Private Shared Function Abrir(item As String, formulario As String) As Form
        Programa.Ejecutar(Sub() Programa.Item(Programa.AbrirMenu(), item).PerformClick())
        Dim f = Programa.Hijo(formulario)
        Assert.IsNotNull(f, item & " opened no " & formulario)
        Return f
    End Function

    ''' <summary>Clicks a button of a form by name, answering what it opens; Mensajes holds its message boxes.</summary>
    Private Shared Sub Clic(f As Form, nombre As String, Optional dialogo As Action(Of Form) = Nothing)
        ' Mensajes is cleared first, so after the click it holds only that click's boxes.
        Programa.Mensajes.Clear()
        Programa.Ejecutar(Sub() CType(Programa.Control(f, nombre), Button).PerformClick(), dialogo)
    End Sub

    ''' <summary>Types into a box of a dialog and leaves it (Tab), as the user does: its LostFocus runs.</summary>
    Private Shared Sub Escribir(f As Form, nombre As String, texto As String)
        Dim c = Programa.Control(f, nombre)
        ' The dialog is activated and the box focused before typing, so that moving to the next
        ' control raises the box's focus-leave events.
        f.Activate()
        c.Focus()
        c.Text = texto
        f.SelectNextControl(c, True, True, True, True)
        ' DoEvents processes the queued focus messages before the caller continues.
        Application.DoEvents()
    End Sub

    ''' <summary>Agregar un grupo's dialogs: the employees of credit list 204, then calculo (1 percentage, 2 amount) and valor.</summary>
    Private Shared Function AgregarGrupo(calculo As Integer, valor As String) As Action(Of Form)
        Return Sub(d)
                   ' One callback answers each dialog the group add opens, and the dialogs are
                   ' told apart by form name.
                   Select Case d.Name
                       Case "frmMovimientosCrMacroAgregarGrupo1"
                           Programa.Control(d, "txtLista_cr1").Text = "204"
                           Programa.Control(d, "txtDescripcion_grupo").Text = "204"
                       Case "frmMovimientosCrMacro_agregar_valor"
                           CType(Programa.Control(d, "txtCalculo"), ComboBox).SelectedIndex = calculo
                           Programa.Control(d, "txtValor").Text = valor
                   End Select
                   ' Aceptar is clicked on every dialog, whichever branch ran, including dialogs
                   ' matched by no case.
                   CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
               End Sub
    End Function

    Private Shared Function lv(f As Form) As ListView
        Return CType(Programa.Control(f, "lv"), ListView)
    End Function

    ''' <summary>The number of the list the screen has selected.</summary>
    Private Shared Function Lista(f As Form) As String
        Assert.AreEqual(1, lv(f).SelectedItems.Count, String.Join(" | ", Programa.Mensajes))
        ' Sub-item 1 holds the list number.
        Return lv(f).SelectedItems(0).SubItems(1).Text
    End Function

    ''' <summary>What the report viewer shows, read before closing it.</summary>
    Private Shared Function Visor(v As Form) As String
        Dim texto = Programa.Control(v, "txtInforme").Text
        v.Close()
        Return texto
    End Function

    ''' <summary>The cells of a query's rows joined by "|" (amounts with two decimals).</summary>
    Private Shared Function Filas(sql As String) As String
        ' Rows are flattened into one sequence, so two rows of two cells give a|b|c|d. Decimals
        ' use the invariant culture with two places, so 1500 becomes 1500.00.
        Return String.Join("|", Programa.Consultar(sql).Rows.Cast(Of DataRow).SelectMany(Function(r) r.ItemArray).Select(Function(c) If(TypeOf c Is Decimal, CDec(c).ToString("0.00", CultureInfo.InvariantCulture), c.ToString)))
    End Function
End Class
