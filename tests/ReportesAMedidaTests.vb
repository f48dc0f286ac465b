Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' Listados > Diseño de reportes a medida (frmInformesXMLDisenio): a template designed on the
''' screen, stored, reopened and printed through Listados > Imprimir reportes a medida. The receipts
''' it lists are made as JobsETests makes them: master data through the data classes, then a
''' liquidation of March 2043 run through the program's payroll run. Keys: codes 212-215, legajos
''' and concepts 28000-28999.
''' </summary>
Public Class ReportesAMedidaTests
    Const ANIO As Short = 2043
    Const GRUPO As String = "GRUPO RM"
    Const TIPO As String = "MENSUAL RM"
    ''' <summary>
    ''' Passed to oLIQUIDACIONES.INSERT and then used both as the activated liquidation and as the
    ''' key of the receipt count in the final assertion, so these three uses must agree.
    ''' </summary>
    Shared liq As Short

    <OneTimeSetUp>
    Public Sub Liquidar()
        Programa.AbrirMenu()
        Programa.IniciarSesion()
        BrimeLin.oCONVENIOS.INSERT(212, "CONVENIO RM", 1)
        BrimeLin.oCATEGORIAS.INSERT(212, "CATEGORIA RM 1", 300000D, 0D, "", 212)
        BrimeLin.oCATEGORIAS.INSERT(213, "CATEGORIA RM 2", 150000D, 0D, "", 212)
        BrimeLin.oSITUACIONES_REVISTA.INSERT_SITUACIONES_REVISTA(212, "PLANTA RM")
        ' Each area gets partition 1. This matters because Legajo passes area and 1 to every
        ' employee, and the report cuts by CODIGO_AREA.
        For Each area As Short In {212S, 213S}
            BrimeLin.oAREAS.INSERT(area, "AREA RM " & area)
            BrimeLin.oAREAS_PARTICIONES.INSERT(area, 1, "PARTICION RM")
        Next
        BrimeLin.oGRUPOS_LIQUIDACION.INSERT(GRUPO)
        BrimeLin.oTIPOS_LIQUIDACION.INSERT(TIPO, 0, False, False)
        BrimeLin.oCUENTAS.INSERT(212, "CUENTA RM", Melrilia_Tipos_SM.TiposImputacionContableENUM.SUELDOS_Y_RETRIBUCIONES)
        ' The concept and both legajos go in through one transaction, since those INSERTs take a
        ' SqlTransaction. Nothing is visible to the payroll run until the commit.
        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Dim trs = cn.BeginTransaction()
            BrimeLin.oCONCEPTOS.INSERT_CONCEPTOS(trs, 28001, "SUELDO BASICO RM", "BASICO()", "True", "True", "", "0", "0", "0", "0",
                                                 Melrilia_Tipos_SM.TiposConceptoENUM.Remunerativo, False, Melrilia_Tipos_SM.TiposConceptoTCENUM.NO_APLICA, True, 212, "2040/01", "9999/12", False, False, False, "", "",
                                                 New Date(2040, 1, 1), 0, 0, False, False, False, False, False, False, False, False, False, False, False,
                                                 0, False, "", "", "", New Collection From {TIPO}, New Collection From {"212"})
            Legajo(trs, 28001, "ALVAREZ RM, LUIS", 212, 212)
            Legajo(trs, 28002, "BENITEZ RM, EVA", 213, 213)
            trs.Commit()
        End Using

        ' The dates are derived from the first of the month. For March 2043,
        ' desde.AddMonths(1).AddDays(-1) is 31 March and AddDays(4) is 5 April.
        Dim desde = New Date(ANIO, 3, 1)
        BrimeLin.oLIQUIDACIONES.INSERT(ANIO, 3, liq, "SUELDOS RM", desde.AddMonths(1).AddDays(-1), TIPO, GRUPO, desde.AddMonths(1).AddDays(4), "POSADAS", "",
                                       False, 0, desde, desde.AddMonths(1).AddDays(-1), desde.AddMonths(1).AddDays(4))
        ' Activating the period makes frmMovimientosLiquidacionGlobal and, later, the printing
        ' form work on March 2043.
        BrimeLin.Module1.ANIO_ACTIVADO = ANIO
        BrimeLin.Module1.MES_ACTIVADO = 3
        BrimeLin.Module1.LIQUIDACION_ACTIVADO = liq
        Dim f = Programa.Formulario("frmMovimientosLiquidacionGlobal")
        ' Show runs inside Ejecutar so that any message box raised while the form loads is
        ' answered with its first button and does not block the run.
        Programa.Ejecutar(Sub() f.Show())
        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdLiquidar"), Button).PerformClick())
        f.Close()
        ' Two receipts are expected, one per legajo. If the run fails, the message-box texts
        ' collected by Ejecutar are the assertion's message.
        Assert.AreEqual(2, Programa.Consultar("SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS WHERE ANIO = 2043 AND MES = 3 AND LIQUIDACION = " & liq).Rows(0)(0), String.Join(" | ", Programa.Mensajes))
    End Sub

    Private Shared Sub Legajo(trs As SqlClient.SqlTransaction, legajo As Long, nombre As String, categoria As Integer, area As Short)
        ' The document number is 30000000 + legajo and the CUIL is built around it. For legajo
        ' 28001 the document is 30028001 and the CUIL is "20300280019".
        BrimeLin.oLEGAJOS.INSERT(trs, legajo, nombre, "DNI", 30000000 + legajo, New Date(1990, 5, 1), "MASCULINO", "ARGENTINA", "SOLTERO", "", "CALLE 1", "POSADAS", "3300", "MISIONES",
                                 "20" & (30000000 + legajo) & "9", "CUIL", New Date(2040, 1, 1), Nothing, 1, 0D, 212, New Date(2040, 1, 1), "", categoria, New Date(2040, 1, 1), "", "ADMINISTRATIVO",
                                 area, 1, "", 0, 0, 0, 0, "", "", "", 1, 1, 0, 49, 8, "", "", 0, False, False, 0D, 0D, False, "", 0, 0, 0, 0, "", "", "", "", "")
        ' This puts the legajo in GRUPO, the group the liquidation was inserted with.
        BrimeLin.oLEGAJOS_GRUPOS.INSERT_GRUPOS(trs, legajo, GRUPO)
    End Sub

    ''' <summary>Opens Listados > Diseño de reportes a medida.</summary>
    Private Shared Function Disenio() As Form
        ' The item is clicked inside Ejecutar, so anything the menu opens is answered. The form is
        ' then looked for among frmMenu's MDI children.
        Programa.Ejecutar(Sub() Programa.Item(Programa.AbrirMenu(), "DiseniarReportesaMedidaToolStripMenuItem").PerformClick())
        Dim f = Programa.Hijo("frmInformesXMLDisenio")
        Assert.IsNotNull(f, "Diseño de reportes a medida opened no frmInformesXMLDisenio")
        Return f
    End Function

    ''' <summary>
    ''' Mensajes is cleared first, so after a click it holds only the texts of that click's message
    ''' boxes. Assertions such as the one in R02 rely on that.
    ''' </summary>
    Private Shared Sub Clic(f As Form, nombre As String, Optional dialogo As Action(Of Form) = Nothing, Optional respuestas As DialogResult() = Nothing)
        Programa.Mensajes.Clear()
        Programa.Ejecutar(Sub()
                              Dim c = f.Controls.Find(nombre, True)
                              ' A name that Controls.Find does not reach is treated as a toolbar
                              ' button or menu item. This lookup happens inside the action, while
                              ' Ejecutar's timer is running.
                              If c.Length = 0 Then Programa.Item(f, nombre).PerformClick() Else CType(c(0), Button).PerformClick()
                          End Sub, dialogo, respuestas)
    End Sub

    ''' <summary>Brings up a tab, clicks Agregar (a blank row) and fills the row's cells in order.</summary>
    Private Shared Sub Renglon(f As Form, pestania As String, grilla As String, ParamArray valores() As Object)
        Dim tc = CType(Programa.Control(f, "tc"), TabControl)
        ' The tab is chosen by its visible text, so First throws if no tab carries exactly that
        ' caption.
        tc.SelectedTab = tc.TabPages.Cast(Of TabPage).First(Function(p) p.Text = pestania)
        Clic(f, "cmdAgregar")
        Dim dg = CType(Programa.Control(f, grilla), DataGridView)
        For i = 0 To valores.Length - 1
            ' Agregar adds a blank row at the end, so the last row is the one filled. Cells are
            ' filled in the order given: valores(0) goes to cell 0, and so on.
            dg.Rows(dg.Rows.Count - 1).Cells(i).Value = valores(i)
        Next
    End Sub

    ''' <summary>Guardar, answering the name dialog.</summary>
    Private Shared Sub Guardar(f As Form, nombre As String, Optional respuestas As DialogResult() = Nothing)
        Clic(f, "GuardarToolStripButton", Sub(d)
                                              Programa.Control(d, "txtNombre").Text = nombre
                                              CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                                          End Sub, respuestas)
    End Sub

    Private Shared Function Plantilla(nombre As String) As String
        Dim dt = Programa.Consultar("SELECT PLANTILLA FROM PLANTILLAS_REPORTE WHERE NOMBRE = '" & nombre & "'")
        ' Returns Nothing when no row has that name. R02 asserts this after Eliminar.
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0)(0).ToString())
    End Function

    <Test>
    Public Sub R01_Disenio_GuardarAbrirEImprimir()
        Dim f = Disenio()
        Programa.Control(f, "txtTitulo").Text = "BASICOS POR AREA RM"
        ' Three columns of the catalogue (in its order: LEGAJO, NOMBRE, BASICO); NOMBRE moved up,
        ' LEGAJO removed, BASICO's title edited in the grid.
        Clic(f, "cmdAgregar", Sub(d)
                                  ' Items are matched on their second column, the formula, not on
                                  ' their caption.
                                  For Each it As ListViewItem In CType(Programa.Control(d, "lv"), ListView).Items
                                      it.Checked = {"LEGAJO()", "NOMBRE()", "BASICO()"}.Contains(it.SubItems(1).Text)
                                  Next
                                  CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                              End Sub)
        Dim dg = CType(Programa.Control(f, "dgColumnas"), DataGridView)
        ' The grid starts as LEGAJO, NOMBRE, BASICO. Subir on row 1 gives NOMBRE, LEGAJO, BASICO.
        ' Quitar on row 1 then leaves NOMBRE, BASICO, so row 1 is BASICO when its title is set.
        dg.CurrentCell = dg.Rows(1).Cells(0)
        Clic(f, "cmdSubir")
        dg.CurrentCell = dg.Rows(1).Cells(0)
        Clic(f, "cmdQuitar")
        dg.Rows(1).Cells("dgcTitulo1").Value = "SUELDO BASICO"
        Renglon(f, "Parámetros", "dgParametros", "LIQUIDACION", "LIQUIDACION", "TEXTO", True)
        Renglon(f, "Cortes", "dgCortes", "CODIGO_AREA", "COAR() & "" - "" & DESCAR()", True)
        Guardar(f, "AREAS RM")
        ' This checks the stored XML, not the screen, so the edited title must have reached the
        ' template.
        StringAssert.Contains("<COLUMNA><FORMULA>BASICO()</FORMULA><TITULO1>SUELDO BASICO</TITULO1>", Plantilla("AREAS RM"))

        ' A new template empties the screen; Abrir brings the stored one back.
        Clic(f, "NuevaToolStripButton")
        Assert.AreEqual(0, dg.Rows.Count)
        Clic(f, "AbrirToolStripButton", Sub(d)
                                            CType(Programa.Control(d, "lv"), ListView).Items.Cast(Of ListViewItem).First(Function(i) i.Text = "AREAS RM").Selected = True
                                            CType(Programa.Control(d, "cmdSeleccionar"), Button).PerformClick()
                                        End Sub)
        Assert.AreEqual("BASICOS POR AREA RM", Programa.Control(f, "txtTitulo").Text)
        ' The same two formulas must come back, in the order that was stored.
        Assert.AreEqual("NOMBRE()|BASICO()", String.Join("|", dg.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value)))
        Assert.AreEqual("CODIGO_AREA", CType(Programa.Control(f, "dgCortes"), DataGridView).Rows(0).Cells(0).Value)
        f.Close()

        ' Printed through Listados > Imprimir reportes a medida (to a workbook), on the active liquidation.
        Programa.Ejecutar(Sub() Programa.Item(Programa.AbrirMenu(), "ImprimirReportesaMedidaToolStripMenuItem").PerformClick())
        Dim imprimir = Programa.Hijo("frmInformesXMLImprimir")
        CType(Programa.Control(imprimir, "lv"), ListView).Items.Cast(Of ListViewItem).First(Function(i) i.Text = "AREAS RM").Selected = True
        Dim archivo = Path.Combine(Programa.Carpeta, "areas_rm.xlsx")
        ' ElegirArchivo answers the save dialog with the path inside the test's temporary folder.
        Clic(imprimir, "cmdGenerarXLSX", Programa.ElegirArchivo(archivo))
        imprimir.Close()
        Assert.IsTrue(File.Exists(archivo), String.Join(" | ", Programa.Mensajes))
        Using libro As New ClosedXML.Excel.XLWorkbook(archivo)
            Dim hoja = String.Join(vbLf, libro.Worksheet(1).RowsUsed().Select(Function(r) String.Join("|", r.CellsUsed().Select(Function(c) c.GetFormattedString()))))
            ' There is one cut per area, headed by COAR() & " - " & DESCAR(), and each cut has its
            ' own total. The general total is 300000 + 150000 = 450000, the basics of CATEGORIA RM
            ' 1 and 2.
            StringAssert.Contains("NOMBRE|SUELDO BASICO" & vbLf & "212 - AREA RM 212" & vbLf & "ALVAREZ RM, LUIS|300000" & vbLf & "TOTAL CODIGO_AREA 212|300000" & vbLf &
                                  "213 - AREA RM 213" & vbLf & "BENITEZ RM, EVA|150000" & vbLf & "TOTAL CODIGO_AREA 213|150000" & vbLf & "TOTAL GENERAL|450000", hoja)
        End Using
    End Sub

    <Test>
    Public Sub R02_OtraPlantillaSeReemplazaSoloConfirmada_YSeElimina()
        Dim f = Disenio()
        Clic(f, "NuevaToolStripButton")
        Programa.Control(f, "txtTitulo").Text = "PRIMERA RM"
        Guardar(f, "PLANTILLA RM")
        Clic(f, "NuevaToolStripButton")
        Programa.Control(f, "txtTitulo").Text = "SEGUNDA RM"
        ' The single answer No goes to the replace confirmation. That is why the stored title is
        ' still PRIMERA RM afterwards.
        Guardar(f, "PLANTILLA RM", {DialogResult.No})
        CollectionAssert.Contains(Programa.Mensajes, "Ya existe una plantilla con ese nombre. ¿Desea reemplazarla?")
        StringAssert.Contains("<TITULO>PRIMERA RM</TITULO>", Plantilla("PLANTILLA RM"))
        Guardar(f, "PLANTILLA RM", {DialogResult.Yes})
        StringAssert.Contains("<TITULO>SEGUNDA RM</TITULO>", Plantilla("PLANTILLA RM"))
        ' No answers are given, so every confirmation Eliminar raises gets its first button
        ' (OK/Yes).
        Clic(f, "EliminarToolStripButton")
        f.Close()
        Assert.IsNull(Plantilla("PLANTILLA RM"))
    End Sub
End Class
