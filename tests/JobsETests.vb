Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' Jobs E (menu Listados): listings and reports of a liquidation. The data they list is made once
''' per run: master data through the data classes the program's screens save with, then two
''' liquidations of the year 2034 (March and April) run through the program's own payroll run
''' (frmMovimientosLiquidacionGlobal, which compiles the concepts' formulas). Keys: codes 110-139,
''' legajos and concepts 11000-13999.
''' </summary>
Public Class JobsETests
    ''' <summary>
    ''' Year of every liquidation the setup creates and of every period the tests type or expect,
    ''' such as "2034/04" or the periods in attachment names.
    ''' </summary>
    Const ANIO As Short = 2034
    ''' <summary>
    ''' Both legajos are put in this group and each liquidation is created for it, so each payroll
    ''' run pays those two employees and Liquidacion can expect two payslips.
    ''' </summary>
    Const GRUPO As String = "GRUPO E"
    Const TIPO As String = "MENSUAL E"
    ''' <summary>
    ''' Second liquidation type, inserted like TIPO but with its last flag True. Only May's
    ''' liquidation uses it, and E13 reads the F.1357 receipts that run leaves.
    ''' </summary>
    Const TIPO_F1357 As String = "MENSUAL F1357 E"
    ''' <summary>
    ''' Folder for every workbook, PDF and chosen folder the tests write. The setup sets it once,
    ''' and Archivo, Celdas, PdfTexto and CarpetaElegida read it.
    ''' </summary>
    Shared carpeta As String
    ''' <summary>The liquidation numbers the program gave March, April and May 2034 (May's type
    ''' computes the income tax and its F.1357).</summary>
    Shared liqMarzo, liqAbril, liqMayo As Short

    ''' <summary>
    ''' Runs once before all tests, and its steps depend on their order. Master data comes first,
    ''' then concepts and legajos, then the three payroll runs, then the employees' events. The
    ''' category's basic is 200000 for March and is raised to 220000 before April, so April and May
    ''' pay 220000. All the amounts the tests assert come from these figures.
    ''' </summary>
    <OneTimeSetUp>
    Public Sub Liquidar()
        ' Menu and session come first because the data classes and Programa.Carpeta are used only
        ' after the program is open and logged in.
        Programa.AbrirMenu()
        Programa.IniciarSesion()
        carpeta = Path.Combine(Programa.Carpeta, "jobsE")
        Directory.CreateDirectory(carpeta)

        ' All master records use code 110, so listings can be filtered to them (area or category
        ' checked by that code) and rows such as "110|AREA E" stand out among other data.
        BrimeLin.oCONVENIOS.INSERT(110, "CONVENIO E", 1)
        BrimeLin.oCATEGORIAS.INSERT(110, "CATEGORIA E", 200000D, 0D, "", 110)
        BrimeLin.oSITUACIONES_REVISTA.INSERT_SITUACIONES_REVISTA(110, "PLANTA E")
        BrimeLin.oAREAS.INSERT(110, "AREA E")
        BrimeLin.oAREAS_PARTICIONES.INSERT(110, 1, "PARTICION E")
        BrimeLin.oGRUPOS_LIQUIDACION.INSERT(GRUPO)
        BrimeLin.oTIPOS_LIQUIDACION.INSERT(TIPO, 0, False, False)
        BrimeLin.oTIPOS_LIQUIDACION.INSERT(TIPO_F1357, 0, False, True)
        BrimeLin.oCUENTAS.INSERT(110, "CUENTA E", Melrilia_Tipos_SM.TiposImputacionContableENUM.SUELDOS_Y_RETRIBUCIONES)
        BrimeLin.oLISTAS_CR.INSERT(110, "LISTA E")
        ' Concepts, legajos and May's income tax tables share one connection and transaction and
        ' are stored together by the commit. If anything throws first, disposing the connection
        ' rolls the open transaction back and none of them remain.
        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Dim trs = cn.BeginTransaction()
            ' Three concepts make up each payslip: the category's basic, 11 % of concept 11001 as
            ' a deduction, and a flat 5000. In March that is 200000 − 22000 + 5000 = 183000 net
            ' per employee and 366000 for the two, the totals E17, E19 and E23 expect.
            Concepto(trs, 11001, "SUELDO BASICO E", "BASICO()", "", Melrilia_Tipos_SM.TiposConceptoENUM.Remunerativo)
            Concepto(trs, 11002, "JUBILACION E", "CON(11001) * 11 / 100", "11", Melrilia_Tipos_SM.TiposConceptoENUM.Descuento)
            Concepto(trs, 11003, "ADICIONAL E", "5000", "", Melrilia_Tipos_SM.TiposConceptoENUM.No_Remunerativo)
            Legajo(trs, 11001, "PEREZ E, JUAN", 30111001)
            Legajo(trs, 11002, "GOMEZ E, ANA", 30111002)
            ' The income tax tables of May 2034 (Archivos > Ganancias): one bracket of 10 %.
            BrimeLin.oGANANCIAS_ESCALA90.INSERT(trs, "2034/05", 1, 999999999D, 0D, 10D, 0D)
            ' These tables are keyed by the May period only; that is the single run done with the
            ' income tax switched on.
            BrimeLin.oGANANCIAS_TOPES_DEDUCCIONES.INSERT(trs, "2034/05", 0D, 0D, 0D, 0D, 0D, 0D)
            BrimeLin.oGANANCIAS_DEDUCCIONES.INSERT(trs, "2034/05", 1, 100000D, 0D, 0D, 0D, 0D, 200000D)
            trs.Commit()
        End Using
        ' The child of legajo 11001. It is the only family record created here, and E02 looks for
        ' it under that legajo.
        BrimeLin.oLEGAJOS_FAMILIARES.INSERT(11001, "PEREZ E, LUCIA", "", "DNI", 50111001, New Date(2020, 2, 1), "FEMENINO", "ARGENTINA", "HIJO", "", 0, 0, "", New Date(2030, 1, 1), False, False, 0, True)

        ' Each call creates, activates and runs one liquidation, asserts its two payslips and
        ' returns the number the program gave it. Tests later activate these numbers again through
        ' Activar.
        liqMarzo = Liquidacion(3)
        ' Raising the basic between runs makes the months differ. April gives 220000 − 24200 +
        ' 5000 = 200800 net each, 401600 for both (E28). March plus April gives 366000 + 401600 =
        ' 767600 (E30).
        BrimeLin.oCATEGORIAS.UPDATE(110, "CATEGORIA E", 220000D, 0D, "", 110)
        liqAbril = Liquidacion(4)
        ' The income tax switch is read before it is turned on and written back after May's run,
        ' so only that liquidation computes the tax and the setting ends as it was found.
        Dim calcular = BrimeLin.oPARAMETROS.SELECT_GANANCIAS_CALCULAR()
        BrimeLin.oPARAMETROS.UPDATE_GANANCIAS_CALCULAR(True)
        liqMayo = Liquidacion(5, TIPO_F1357)
        BrimeLin.oPARAMETROS.UPDATE_GANANCIAS_CALCULAR(calcular)

        ' Events of the employees, as their screens record them (Personal > Registro de eventos).
        Programa.SM.GetType("SM.mPersonalVacaciones").GetMethod("INSERT_LEGAJOS_VACACIONES").Invoke(Nothing, New Object() {11001L, CShort(2034), CShort(10), New Date(2034, 3, 10), New Date(2034, 3, 19), "RES 110/34", "VACACIONES E"})
        ' Events are inserted by invoking the modules' methods on Programa.SM through reflection,
        ' with arguments boxed to the parameters' types (Long legajo, Short year and day count).
        ' The vacation is the row E36 exports and this event the one E38 shows.
        Programa.SM.GetType("SM.mPersonalOtrosEventos").GetMethod("INSERT_LEGAJOS_EVENTOS").Invoke(Nothing, New Object() {11001L, New Date(2034, 3, 15), "CAPACITACION E"})
        ' The license of legajo 11002, falling in April. E37 finds it by legajo, name and
        ' description.
        BrimeLin.oLEGAJOS.INSERT_LICENCIAS(11002, Melrilia_Tipos_SM.TiposCaulsalLicencia.Ninguna, New Date(2034, 4, 1), New Date(2034, 4, 5), 1, False, "LICENCIA E")
    End Sub

    ''' <summary>
    ''' Inserts one concept inside the setup's transaction, valid from "2030/01" to "9999/12" and
    ''' carrying both liquidation types of the class and the code "110". porcentaje does two jobs:
    ''' its text, or "0" when empty, fills one slot, and whether it is non-empty sets a later
    ''' boolean. Only the retirement concept passes "11".
    ''' </summary>
    Private Shared Sub Concepto(trs As SqlClient.SqlTransaction, codigo As Long, descripcion As String, monto As String, porcentaje As String, clase As Melrilia_Tipos_SM.TiposConceptoENUM)
        BrimeLin.oCONCEPTOS.INSERT_CONCEPTOS(trs, codigo, descripcion, monto, "True", "True", "", "0", If(porcentaje = "", "0", porcentaje), "0", "0",
                                             clase, False, Melrilia_Tipos_SM.TiposConceptoTCENUM.NO_APLICA, True, 110, "2030/01", "9999/12", False, porcentaje <> "", False, "", "",
                                             New Date(2030, 1, 1), 0, 0, False, False, False, False, False, False, False, False, False, False, False,
                                             0, False, "", "", "", New Collection From {TIPO, TIPO_F1357}, New Collection From {"110"})
    End Sub

    Private Shared Sub Legajo(trs As SqlClient.SqlTransaction, legajo As Long, nombre As String, documento As Long)
        BrimeLin.oLEGAJOS.INSERT(trs, legajo, nombre, "DNI", documento, New Date(1990, 5, 1), "MASCULINO", "ARGENTINA", "SOLTERO", "", "CALLE 1", "POSADAS", "3300", "MISIONES",
                                 "20" & documento & "9", "CUIL", New Date(2030, 1, 1), Nothing, 1, 0D, 110, New Date(2030, 1, 1), "", 110, New Date(2030, 1, 1), "", "ADMINISTRATIVO",
                                 110, 1, "", 0, 0, 0, 0, "", "", "", 1, 1, 0, 49, 8, "", "", 0, False, False, 0D, 0D, False, "", 0, 0, 0, 0, "", "", "", "",
                                 "e" & legajo & "@correo.example")
        BrimeLin.oLEGAJOS_GRUPOS.INSERT_GRUPOS(trs, legajo, GRUPO)
    End Sub

    ''' <summary>Creates the month's liquidation of group E, activates it and runs the program's
    ''' payroll on it (Liquidar on frmMovimientosLiquidacionGlobal).</summary>
    Private Shared Function Liquidacion(mes As Short, Optional tipo_liquidacion As String = TIPO) As Short
        ' liq starts at zero and is handed to INSERT. The number the insert leaves in it is what
        ' gets activated, run, checked and returned.
        Dim liq As Short
        ' desde is the month's first day. desde.AddMonths(1).AddDays(-1) is its last day (the 30th
        ' for April), and desde.AddMonths(1).AddDays(4) is the 5th of the next month.
        Dim desde = New Date(ANIO, mes, 1)
        BrimeLin.oLIQUIDACIONES.INSERT(ANIO, mes, liq, "SUELDOS E " & mes, desde.AddMonths(1).AddDays(-1), tipo_liquidacion, GRUPO, desde.AddMonths(1).AddDays(4), "POSADAS", "",
                                       False, 0, desde, desde.AddMonths(1).AddDays(-1), desde.AddMonths(1).AddDays(4))
        ' Activation comes before the payroll form opens, so the form finds this liquidation as
        ' the active period.
        Activar(mes, liq)
        Dim f = Programa.Formulario("frmMovimientosLiquidacionGlobal")
        ' Showing the form and clicking Liquidar both go through Programa.Ejecutar, as every user
        ' action in this class does.
        Programa.Ejecutar(Sub() f.Show())
        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdLiquidar"), Button).PerformClick())
        ' The errors grid may have no DataView bound. An empty DataView then keeps the failure
        ' message below from throwing.
        Dim errores = If(CType(CType(Programa.Control(f, "dgErrores"), DataGridView).DataSource, DataView), New DataView(New DataTable()))
        f.Close()
        ' The liquidation must end with exactly two payslips, one per legajo. On failure the
        ' message joins the grid's COMENTARIOS and then every message the program showed.
        Assert.AreEqual(2, Programa.Consultar("SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS WHERE ANIO = " & ANIO & " AND MES = " & mes & " AND LIQUIDACION = " & liq).Rows(0)(0),
                        "payslips of " & mes & "/" & ANIO & ": " & String.Join(" | ", errores.Cast(Of DataRowView).Select(Function(r) r("COMENTARIOS").ToString()).Concat(Programa.Mensajes)))
        Return liq
    End Function

    ''' <summary>Makes a liquidation the active period, as Movimientos > Liquidaciones > Activar does.</summary>
    Private Shared Sub Activar(mes As Short, liq As Short)
        ' Only the program's three module globals for the active period change; nothing is written
        ' to the database. That is why each test calls it again before opening a form that reads
        ' the active period.
        BrimeLin.Module1.ANIO_ACTIVADO = ANIO
        BrimeLin.Module1.MES_ACTIVADO = mes
        BrimeLin.Module1.LIQUIDACION_ACTIVADO = liq
    End Sub

    ''' <summary>Opens a Listados menu item's form (an MDI child of frmMenu).</summary>
    Private Shared Function Abrir(item As String, formulario As String) As Form
        ' Clicks the item on the menu Programa.AbrirMenu returns, then takes the MDI child by form
        ' name. The assert turns a missing form into a named failure instead of a null reference
        ' later.
        Programa.Ejecutar(Sub() Programa.Item(Programa.AbrirMenu(), item).PerformClick())
        Dim f = Programa.Hijo(formulario)
        Assert.IsNotNull(f, item & " opened no " & formulario)
        Return f
    End Function

    ''' <summary>Clicks a button or toolbar button of a form by name, answering what it opens.</summary>
    Private Shared Sub Clic(f As Form, nombre As String, Optional dialogo As Action(Of Form) = Nothing, Optional respuestas As DialogResult() = Nothing)
        ' Messages are cleared first, so the assertions after a click see only what that click
        ' made the program show.
        Programa.Mensajes.Clear()
        Programa.Ejecutar(Sub()
                              ' Find also searches nested containers, so a button inside tabs or
                              ' panels is found. When nothing matches, the name is taken as a
                              ' toolbar item and clicked through Programa.Item.
                              Dim c = f.Controls.Find(nombre, True)
                              If c.Length = 0 Then
                                  Programa.Item(f, nombre).PerformClick()
                                  Return
                              End If
                              ' The user first brings up the tab the button is on.
                              Dim p = c(0).Parent
                              ' Walks up to the form and selects every TabPage on the way in its
                              ' TabControl, so a button on a nested tab is brought into view
                              ' before it is clicked.
                              While p IsNot Nothing
                                  If TypeOf p Is TabPage Then CType(p.Parent, TabControl).SelectedTab = CType(p, TabPage)
                                  p = p.Parent
                              End While
                              ' The cast expects a Button; any other control found under that name
                              ' makes it throw.
                              CType(c(0), Button).PerformClick()
                          End Sub, dialogo, respuestas)
    End Sub

    ''' <summary>Answers the save/open file dialog (Mono's own) with a file of the try's folder.</summary>
    Private Shared Function Archivo(nombre As String) As Action(Of Form)
        Return Sub(f)
                   ' The dialog form opened during the click holds its FileDialog in a private
                   ' "owner" field. The helper reads that, then the dialog's private file name box
                   ' and open/save button, all by reflection. These field names belong to Mono's
                   ' FileDialog, so the helper works only there.
                   Dim dialogo = f.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
                   Dim campo = Function(n As String) GetType(FileDialog).GetField(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dialogo)
                   ' The full path inside carpeta goes into the file name box, so the program
                   ' writes where Celdas and PdfTexto read afterwards.
                   CType(campo("fileNameComboBox"), ComboBox).Text = Path.Combine(carpeta, nombre)
                   CType(campo("openSaveButton"), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>Every non-empty cell of a workbook's first sheet, row by row, as "text|text|…" (a
    ''' formula by its value, a date as dd/MM/yyyy).</summary>
    Private Shared Function Celdas(nombre As String) As String
        ' Assert.Fail throws, so a missing file ends the test here, showing the program's
        ' messages, before ClosedXML tries to open it.
        If Not File.Exists(Path.Combine(carpeta, nombre)) Then Assert.Fail(nombre & " not written; messages: " & String.Join(" | ", Programa.Mensajes))
        Using libro As New ClosedXML.Excel.XLWorkbook(Path.Combine(carpeta, nombre))
            ' Rows are joined by line feeds and cells by "|", with unused cells left out. Tests
            ' anchor a match to a row start with vbLf & text, or to the last row with EndsWith.
            Return String.Join(vbLf, libro.Worksheet(1).RowsUsed().Select(Function(r) String.Join("|", r.CellsUsed().Select(Function(c) If(c.HasFormula, CStr(c.Value), If(c.DataType = ClosedXML.Excel.XLDataType.DateTime, CDate(c.Value).ToString("dd/MM/yyyy"), c.GetFormattedString()))))))
        End Using
    End Function

    ''' <summary>Types into a box and leaves it (Tab), as the user does: its LostFocus runs.</summary>
    Private Shared Sub Escribir(f As Form, nombre As String, texto As String)
        Dim c = Programa.Control(f, nombre)
        ' The form is activated first so Focus can take effect and the box really holds the focus
        ' before it is left.
        f.Activate()
        c.Focus()
        c.Text = texto
        ' Moving forward in tab order (tab stops only, nested, wrapping) takes focus from the box,
        ' which raises its Leave and LostFocus. DoEvents then processes pending messages, so those
        ' handlers have run before the helper returns.
        f.SelectNextControl(c, True, True, True, True)
        Application.DoEvents()
    End Sub

    ''' <summary>Selects a form's tab by its caption.</summary>
    Private Shared Sub Pestania(f As Form, texto As String)
        Dim tc = CType(Programa.Control(f, "tc"), TabControl)
        ' First throws when no tab has that caption, so a renamed tab fails here.
        tc.SelectedTab = tc.TabPages.Cast(Of TabPage).First(Function(p) p.Text = texto)
    End Sub

    ''' <summary>A grid's rows as the user reads them: the shown cells joined by "|".</summary>
    Private Shared Function Renglones(dg As DataGridView) As List(Of String)
        ' The new-row placeholder is left out and hidden columns are skipped. Values come as
        ' FormattedValue, so amounts read as the grid formats them, e.g. "183.000,00".
        Return dg.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Where(Function(c) c.Visible).Select(Function(c) c.FormattedValue))).ToList()
    End Function

    ''' <summary>The text of a PDF (poppler's pdftotext).</summary>
    Private Shared Function PdfTexto(pdf As Byte()) As String
        ' A fresh 32-digit hex name (Guid format "N") keeps each call's file apart. The files stay
        ' in carpeta.
        Dim ruta = Path.Combine(carpeta, Guid.NewGuid().ToString("N") & ".pdf")
        File.WriteAllBytes(ruta, pdf)
        ' -layout keeps columns on their lines, and "-" as the output sends the text to standard
        ' output. Reading that output needs UseShellExecute False.
        Using p = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & ruta & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' Output is read to the end before WaitForExit, because waiting first could block once
            ' the output pipe's buffer fills.
            Dim texto = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return texto
        End Using
    End Function

    ''' <summary>What the report viewer shows (frmReportesViewer's Crystal viewer), read as the
    ''' user reads it before closing the window.</summary>
    Private Shared Function Visor() As String
        ' The text is the txtInforme box followed, one per line, by the captions of tabTablas's
        ' pages. Tests check the report name at the start and captions such as
        ' "LIQUIDACIONES_RECIBOS (2)".
        Dim v = Programa.Formulario("frmReportesViewer")
        Dim texto = Programa.Control(v, "txtInforme").Text & vbLf & String.Join(vbLf, v.Controls.Find("tabTablas", True).Cast(Of TabControl).First().TabPages.Cast(Of TabPage).Select(Function(p) p.Text))
        ' The viewer is closed after reading, so no viewer is left open for the next report.
        v.Close()
        Return texto
    End Function

    <Test>
    Public Sub E03_Areas_Excel()
        Dim f = Abrir("AreasToolStripMenuItem1", "frmListadosArchivosAreas")
        ' The save dialog the export opens is answered with areas.xlsx in carpeta.
        Clic(f, "ExportarExcelToolStripButton", Archivo("areas.xlsx"))
        StringAssert.Contains("110|AREA E", Celdas("areas.xlsx"))
        ' Messages are matched as each form spells them: this one writes an accent, while E12 and
        ' E24 expect "Proceso concluido." without it.
        CollectionAssert.Contains(Programa.Mensajes, "Proceso concluído.")
        f.Close()
    End Sub

    ''' <summary>
    ''' A real SMTP server on 127.0.0.1 (Debian's python3-aiosmtpd, printing what it receives),
    ''' set in the program's SMTP settings as Archivos > Servidor SMTP saves them. Dispose stops it.
    ''' </summary>
    Private Class ServidorSmtp
        Implements IDisposable
        ''' <summary>
        ''' Listening port of the server, also written to the program's SMTP settings so that the
        ''' program sends its mail here.
        ''' </summary>
        Const PUERTO As Integer = 2587
        Private ReadOnly proceso As Process
        ''' <summary>
        ''' Filled by the output handler on the process's reading thread and copied by Recibido, so
        ''' each access takes its lock.
        ''' </summary>
        Private ReadOnly texto As New Text.StringBuilder

        Sub New()
            ' python's -u keeps the output unbuffered, so each received line reaches the handler
            ' as soon as the server prints it.
            proceso = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-u -m aiosmtpd -n -l 127.0.0.1:" & PUERTO) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            AddHandler proceso.OutputDataReceived, Sub(o, e)
                                                       SyncLock texto
                                                           texto.AppendLine(e.Data)
                                                       End SyncLock
                                                   End Sub
            ' Asynchronous reading starts only here, after the handler is attached, so no printed
            ' line is missed.
            proceso.BeginOutputReadLine()
            ' Tries to connect up to 50 times with 100 ms pauses, about five seconds, and stops at
            ' the first success. If none succeeds, the loop just ends and the settings are still
            ' written.
            For i = 1 To 50
                Try
                    Using c As New Net.Sockets.TcpClient("127.0.0.1", PUERTO)
                    End Using
                    Exit For
                Catch ex As Net.Sockets.SocketException
                    Threading.Thread.Sleep(100)
                End Try
            Next
            ' Points the program at the local server on PUERTO. Dispose does not write these
            ' settings back.
            BrimeLin.oPARAMETROS.UPDATE_SMTP("sueldos@correo.example", "", "", "127.0.0.1", PUERTO, False, "SUELDOS")
        End Sub

        ''' <summary>The messages received so far, as the server printed them.</summary>
        Function Recibido() As String
            ' A short pause lets the last lines of a just-sent message reach the buffer before it
            ' is copied.
            Threading.Thread.Sleep(300)
            SyncLock texto
                Return texto.ToString()
            End SyncLock
        End Function

        Sub Dispose() Implements IDisposable.Dispose
            ' Kill is followed by WaitForExit, so the server process has ended when Dispose
            ' returns.
            proceso.Kill()
            proceso.WaitForExit()
        End Sub
    End Class

    <Test>
    Public Sub E01_Personal_PadronPorAreaAExcel()
        Dim f = Abrir("ListadosPersonalPadronToolStripMenuItem", "frmListadosPersonal")
        Dim tc = CType(Programa.Control(f, "tc"), TabControl)
        ' Selects the area tab by its key, then checks only the area whose code column reads
        ' "110".
        tc.SelectedTab = tc.TabPages("TabPageArea")
        For Each it As ListViewItem In CType(Programa.Control(f, "lvAreas"), ListView).Items
            it.Checked = it.SubItems(1).Text = "110"
        Next
        ' Exports the padrón to padron.xlsx in carpeta through the save dialog.
        Clic(f, "ExcelToolStripButton", Archivo("padron.xlsx"))
        Dim hoja = Celdas("padron.xlsx")
        ' Legajo, name and the CUIL that Legajo built from documento, in consecutive cells.
        StringAssert.Contains("11001|PEREZ E, JUAN|20301110019", hoja)
        StringAssert.Contains("AREA E|CATEGORIA E|CONVENIO E|PLANTA E", hoja)
        ' Exactly two rows mention the area between separators, one per legajo; the failure
        ' message shows the whole sheet.
        Assert.AreEqual(2, hoja.Split(CChar(vbLf)).Count(Function(l) l.Contains("|AREA E|")), hoja)
        f.Close()
    End Sub

    <Test>
    Public Sub E02_Familiares_EnPantalla()
        Dim f = Abrir("FamiliaresToolStripMenuItem", "frmListadosPersonalFamiliares")
        ' The family listing is shown on screen and read from the DataTable bound to its grid.
        Clic(f, "MostrarToolStripButton")
        Dim dt = CType(CType(Programa.Control(f, "dg"), DataGridView).DataSource, DataTable)
        ' Select filters by legajo, and indexing (0) throws if the family record is not listed.
        Assert.AreEqual("PEREZ E, LUCIA", dt.Select("LEGAJO = 11001")(0)("NOMBRE"))
        f.Close()
    End Sub

    <Test>
    Public Sub E04_Cuentas_EnPantallaEImpresion()
        Dim f = Abrir("CuentasToolStripMenuItem1", "frmListadosArchivosCuentas")
        ' The screen listing is read from the grid's DataTable, filtered to code 110.
        Clic(f, "MostrarToolStripButton")
        Assert.AreEqual("CUENTA E", CType(CType(Programa.Control(f, "dg"), DataGridView).DataSource, DataTable).Select("CODIGO = 110")(0)("DESCRIPCION"))
        ' Printing opens the report viewer, which Visor reads and closes.
        Clic(f, "ImprimirToolStripButton")
        StringAssert.StartsWith("crArchivosCuentas", Visor())
        f.Close()
    End Sub

    <Test>
    Public Sub E05_GruposLiquidacion_Excel()
        Dim f = Abrir("GruposDeLiquidaciónToolStripMenuItem", "frmListadosArchivosGruposLiquidacion")
        Clic(f, "ExportarExcelToolStripButton", Archivo("grupos.xlsx"))
        ' The vbLf before the group name anchors it to the start of a row.
        StringAssert.Contains(vbLf & GRUPO, Celdas("grupos.xlsx"))
        f.Close()
    End Sub

    <Test>
    Public Sub E06_ListasAcreditacion_Excel()
        Dim f = Abrir("ListadosArchivosListasAcreditacionToolStripMenuItem", "frmListadosArchivosListas_cr")
        Clic(f, "ExportarExcelToolStripButton", Archivo("listas.xlsx"))
        ' Code and description of the list created in the setup, in adjacent cells.
        StringAssert.Contains("110|LISTA E", Celdas("listas.xlsx"))
        f.Close()
    End Sub

    <Test>
    Public Sub E07_Categorias_Excel()
        Dim f = Abrir("CategoríasToolStripMenuItem1", "frmListadosArchivosCategorias")
        Clic(f, "ExportarExcelToolStripButton", Archivo("categorias.xlsx"))
        ' Code and description of the category, whose basic the sheet does not need to show.
        StringAssert.Contains("110|CATEGORIA E", Celdas("categorias.xlsx"))
        f.Close()
    End Sub

    <Test>
    Public Sub E08_Convenios_Excel()
        Dim f = Abrir("ConveniuosToolStripMenuItem", "frmListadosArchivosConvenios")
        Clic(f, "ExportarExcelToolStripButton", Archivo("convenios.xlsx"))
        ' Code and description of the agreement created in the setup.
        StringAssert.Contains("110|CONVENIO E", Celdas("convenios.xlsx"))
        f.Close()
    End Sub

    <Test>
    Public Sub E09_Conceptos_PantallaAgrupadaPorTipo()
        Dim f = Abrir("ConceptosToolStripMenuItem", "frmListadosArchivosConceptos")
        Dim tc = CType(Programa.Control(f, "tc"), TabControl)
        ' On the second tab, only the type whose second column reads "2" is checked.
        tc.SelectedIndex = 1
        For Each it As ListViewItem In CType(Programa.Control(f, "lvTipos"), ListView).Items
            it.Checked = it.SubItems(1).Text = "2"
        Next
        Dim filas As New List(Of String)
        ' The screen listing opens a form with a list and a grid. Selecting its first item fills
        ' the grid, and every row is captured, placeholder included, before the form is closed.
        Clic(f, "PantallaToolStripButton", Sub(p)
                                               Dim lv = CType(Programa.Control(p, "lv"), ListView)
                                               lv.Items(0).Selected = True
                                               For Each r As DataGridViewRow In CType(Programa.Control(p, "dg"), DataGridView).Rows
                                                   filas.Add(String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.FormattedValue)))
                                               Next
                                               p.Close()
                                           End Sub)
        ' The trailing "|" is the row's last, empty cell after the account's description.
        CollectionAssert.Contains(filas, "11002|JUBILACION E|110|CUENTA E|")
        f.Close()
    End Sub

    <Test>
    Public Sub E11_Recibos_ImprimirTodos()
        ' March is activated so the receipts form lists that liquidation's two payslips.
        Activar(3, liqMarzo)
        Dim f = Abrir("RecibosToolStripMenuItem", "frmListadosMovimientosLiquidacionRecibos")
        Dim informe As String = ""
        ' The callback reads the viewer that printing all receipts opens; Visor closes it.
        Clic(f, "ImprimirTodoToolStripButton", Sub(v)
                                                   informe = Visor()
                                               End Sub)
        StringAssert.StartsWith("crReciboA4VerticalNarrow8", informe)
        StringAssert.Contains("REGISTROS (4)", informe)
        StringAssert.Contains("LIQUIDACIONES_RECIBOS (2)", informe)
        f.Close()
    End Sub

    <Test>
    Public Sub E13_Recibos_RetencionGananciasF1357()
        ' May is the only liquidation run with the F.1357 type and with the income tax on.
        Activar(5, liqMayo)
        Dim f = Abrir("RecibosToolStripMenuItem", "frmListadosMovimientosLiquidacionRecibos")
        Clic(f, "ImprimirGananciasToolStripButton2")
        Dim informe = Visor()
        f.Close()
        ' May's run left one income tax receipt per legajo.
        Assert.AreEqual(2, Programa.Consultar("SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS_GANANCIAS WHERE ANIO = 2034 AND MES = 5").Rows(0)(0))
        StringAssert.StartsWith("crReciboF1357", informe, String.Join(" | ", Programa.Mensajes))
        StringAssert.Contains("PERIODO = 05/2034", informe)
        StringAssert.Contains("LEGAJOS (1)", informe)
    End Sub

    <Test>
    Public Sub E14_Recibos_WebServiceWSSM_SinServicio()
        Activar(3, liqMarzo)
        Dim f = Abrir("RecibosToolStripMenuItem", "frmListadosMovimientosLiquidacionRecibos")
        Programa.Mensajes.Clear()
        ' The click goes through Ejecutar with Yes as the answer to the question it raises. The
        ' upload form it leaves open is read afterwards.
        Programa.Ejecutar(Sub() Programa.Item(f, "CargarRecibosToolStripMenuItem").PerformClick(), Nothing, {DialogResult.Yes})
        Dim ws = Programa.Hijo("frmHerramientas_webservice_WSSM_liquidaciones")
        ' Both of March's receipts come selected in the upload grid.
        Assert.AreEqual(2, CType(Programa.Control(ws, "dg"), DataGridView).SelectedRows.Count)
        ws.Close()
        f.Close()
        ' Exactly two messages; the second must be the upload error, since no service answers.
        Assert.AreEqual(2, Programa.Mensajes.Count, String.Join(" | ", Programa.Mensajes))
        StringAssert.StartsWith("Error al subir los datos del recibo.", Programa.Mensajes(1))
    End Sub

    <Test>
    Public Sub E15_UsuariosWebServiceWSSM_SinServicio()
        ' Created and shown as an MDI child of the main menu directly, without a menu item.
        Dim f = Programa.Formulario("frmHerramientas_webservice_WSSM_usuarios")
        f.MdiParent = Programa.AbrirMenu()
        f.Show()
        Dim dg = CType(Programa.Control(f, "dg"), DataGridView)
        ' First throws if legajo 11001 is not in the grid.
        dg.Rows.Cast(Of DataGridViewRow).First(Function(r) CLng(r.Cells("dgcLegajo").Value) = 11001).Selected = True
        ' Yes answers the confirmation before the upload.
        Clic(f, "SubirUsuarioToolStripButton1", Nothing, {DialogResult.Yes})
        f.Close()
        StringAssert.StartsWith("No se pudieron cargar todos los registros.", Programa.Mensajes(1))
        ' No record is counted as uploaded.
        Assert.AreEqual("0 de 0 registros han sido subidos.", Programa.Mensajes(2))
    End Sub

    <Test>
    Public Sub E16_RecibosRDLC_ImprimirTodos()
        Activar(4, liqAbril)
        ' This form is also opened directly as an MDI child, with April active.
        Dim f = Programa.Formulario("frmListadosMovimientosLiquidacionRecibosRDLC")
        f.MdiParent = Programa.AbrirMenu()
        f.Show()
        Dim origenes As String = ""
        Clic(f, "ImprimirTodoToolStripButton", Sub(v)
                                                   ' Reads the captions of the viewer's tabOrigenes
                                                   ' pages, then closes it.
                                                   origenes = String.Join("|", v.Controls.Find("tabOrigenes", True).Cast(Of TabControl).First().TabPages.Cast(Of TabPage).Select(Function(p) p.Text))
                                                   v.Close()
                                               End Sub)
        f.Close()
        Assert.AreEqual("DataSetRECIBOS (6)|DataSetREGISTROS (2)", origenes)
    End Sub

    <Test>
    Public Sub E17_PlanillaLiquidacionHaberes_Excel()
        Activar(3, liqMarzo)
        Dim f = Abrir("LisadosLiquidacionPlanillaLiquidacionHaberesToolStripMenuItem", "frmListadosMovimientosLiquidacionPlanillaLiquidacionHaberes")
        ' The period box opens with the active period: year/month, then the liquidation number
        ' padded to two digits.
        Assert.AreEqual("2034/03-" & liqMarzo.ToString("00"), Programa.Control(f, "txtPeriodo").Text)
        Clic(f, "ExcelToolStripButton", Archivo("haberes.xlsx"))
        f.Close()
        Dim hoja = Celdas("haberes.xlsx")
        ' For 11001 in March, 178000 is the basic 200000 less the 22000 deduction, 5000 is the
        ' extra and 183000 the net.
        StringAssert.Contains("11001|PEREZ E, JUAN|20301110019|178000|0|5000|0|0|183000", hoja)
        ' The last row holds the totals of both employees: 356000, 10000 and 366000.
        StringAssert.EndsWith(vbLf & "356000|0|10000|0|0|366000", hoja)
    End Sub

    <Test>
    Public Sub E17_PlanillaLiquidacionHaberes_ExcelDosPlanillasDeUnArea()
        ' The area's two receipts of March go on planillas 1 and 2 (Contabilidad > Planillas):
        ' each planilla's sheet lists only its own receipt.
        Activar(3, liqMarzo)
        ' Current planilla numbers are read before they are changed, so the Finally block puts
        ' back what was there.
        Dim antes = Programa.Consultar("SELECT LEGAJO, NUMERO_PLANILLA FROM LIQUIDACIONES_RECIBOS WHERE ANIO = " & ANIO & " AND MES = 3 AND LIQUIDACION = " & liqMarzo)
        ' Writes each legajo's planilla number to its March receipt in one committed transaction.
        Dim numerar = Sub(numeros As Dictionary(Of Long, Integer))
                          Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER())
                              cn.Open()
                              Dim trs = cn.BeginTransaction()
                              For Each n In numeros
                                  BrimeLin.oLIQUIDACIONES_RECIBOS.UPDATE_LIQUIDACIONES_RECIBOS_NUMERO_PLANILLA(trs, ANIO, 3, liqMarzo, n.Key, n.Value)
                              Next
                              trs.Commit()
                          End Using
                      End Sub
        ' 11001 goes on planilla 1 and 11002 on planilla 2.
        numerar(New Dictionary(Of Long, Integer) From {{11001, 1}, {11002, 2}})
        Try
            Dim f = Abrir("LisadosLiquidacionPlanillaLiquidacionHaberesToolStripMenuItem", "frmListadosMovimientosLiquidacionPlanillaLiquidacionHaberes")
            Clic(f, "ExcelToolStripButton", Archivo("haberes_planillas.xlsx"))
            f.Close()
            Dim hoja = Celdas("haberes_planillas.xlsx")
            StringAssert.Contains("11001|PEREZ E, JUAN", hoja)
            ' The other legajo's receipt is on planilla 2, so it must not appear on this sheet.
            StringAssert.DoesNotContain("GOMEZ E, ANA", hoja)
        Finally
            ' Rebuilds the dictionary from the saved rows, keyed by legajo; each legajo has one
            ' receipt in the liquidation.
            numerar(antes.Rows.Cast(Of DataRow).ToDictionary(Function(r) CLng(r("LEGAJO")), Function(r) CInt(r("NUMERO_PLANILLA"))))
        End Try
    End Sub

    <Test>
    Public Sub E18_PlanillaImputacionContable_Impresion()
        ' April is activated; the report comes from the viewer the print button opens.
        Activar(4, liqAbril)
        Dim f = Abrir("ListadosImputacionContableToolStripMenuItem11", "frmListadosMovimientosLiquidacionPlanillaImputacionContable")
        Dim informe As String = ""
        Clic(f, "ImpresoraToolStripButton", Sub(v) informe = Visor())
        f.Close()
        StringAssert.StartsWith("crPlanillaImputacionContable", informe)
        ' One area table row, since both legajos share area 110.
        StringAssert.Contains("TABLA_AREAS (1)", informe)
        StringAssert.Contains("MES = 4", informe)
    End Sub

    <Test>
    Public Sub E19_TotalesGeneralesLiquidacion_PantallaPorArea()
        ' March's totals, grouped by area, read from the screen listing.
        Activar(3, liqMarzo)
        Dim f = Abrir("LiquidacionesTotalesGeneralesToolStripMenuItem", "frmListadosMovimientosLiquidacionTotalesGenerales")
        Pestania(f, "Agrupado por Area")
        Dim filas As New List(Of String)
        Dim neto As String = ""
        Clic(f, "PantallaToolStripButton", Sub(p)
                                               ' Selecting the first area in the list fills the
                                               ' grid with its rows.
                                               CType(Programa.Control(p, "lv"), ListView).Items(0).Selected = True
                                               filas.AddRange(Renglones(CType(Programa.Control(p, "dg"), DataGridView)))
                                               neto = Programa.Control(p, "txtTotal_neto").Text
                                               p.Close()
                                           End Sub)
        f.Close()
        ' 2 × 183000 net, in the grid's number format.
        Assert.AreEqual("366.000,00", neto)
        ' Three rows, the second being the retirement deduction.
        Assert.AreEqual(3, filas.Count, String.Join(vbLf, filas))
        StringAssert.Contains("JUBILACION E", filas(1))
    End Sub

    <Test>
    Public Sub E19_TotalesGeneralesLiquidacion_PeriodoVueltoAlMostrado()
        ' A wrong period empties the lists; typing the shown period back lists its areas again.
        Activar(3, liqMarzo)
        Dim f = Abrir("LiquidacionesTotalesGeneralesToolStripMenuItem", "frmListadosMovimientosLiquidacionTotalesGenerales")
        ' The shown period is kept, to be typed back later.
        Dim periodo = Programa.Control(f, "txtPeriodo").Text
        Dim areas = CType(Programa.Control(f, "lvAreas"), ListView)
        Assert.AreEqual(1, areas.Items.Count)
        ' Month 13 matches no liquidation, so the area list must empty when the box is left.
        Escribir(f, "txtPeriodo", "2034/13-01")
        Assert.AreEqual(0, areas.Items.Count)
        ' Typing the kept period back must fill the list again.
        Escribir(f, "txtPeriodo", periodo)
        Dim cantidad = areas.Items.Count
        f.Close()
        Assert.AreEqual(1, cantidad)
    End Sub

    <Test>
    Public Sub E20_PadronLiquidacion_PantallaPorCategoria()
        ' April is activated; only category 110 is checked on its tab.
        Activar(4, liqAbril)
        Dim f = Abrir("PadrónDeLiquidaciónToolStripMenuItem", "frmListadosMovimientosLiquidacionPadronLiquidacion")
        CType(Programa.Control(f, "tc"), TabControl).SelectedTab = CType(Programa.Control(f, "TabPageCategoria"), TabPage)
        For Each it As ListViewItem In CType(Programa.Control(f, "lvCategorias"), ListView).Items
            it.Checked = it.SubItems(1).Text = "110"
        Next
        Dim filas As New List(Of String)
        Clic(f, "PantallaToolStripButton", Sub(p)
                                               CType(Programa.Control(p, "lv"), ListView).Items(0).Selected = True
                                               filas.AddRange(Renglones(CType(Programa.Control(p, "dg"), DataGridView)))
                                               p.Close()
                                           End Sub)
        f.Close()
        ' Two rows, one per legajo of the category.
        Assert.AreEqual(2, filas.Count, String.Join(vbLf, filas))
        StringAssert.Contains("11001|PEREZ E, JUAN|20301110019|CATEGORIA E|PLANTA E|AREA E", String.Join(vbLf, filas))
    End Sub

    <Test>
    Public Sub E21_LibroSueldosLiquidacion_Excel()
        ' The April book is exported through the second Excel button.
        Activar(4, liqAbril)
        Dim f = Abrir("LibroSueldosLiquidacionToolStripMenuItem8", "frmListadosMovimientosLiquidacionLibroSueldos")
        Clic(f, "ExcelToolStripButton1", Archivo("libro.xlsx"))
        f.Close()
        ' The export must show exactly one message.
        Assert.AreEqual(1, Programa.Mensajes.Count, String.Join(" | ", Programa.Mensajes))
        Dim hoja = Celdas("libro.xlsx")
        ' 24200 is 11 % of April's basic of 220000.
        StringAssert.Contains("11001|PEREZ E, JUAN|20301110019|CATEGORIA E|11002|JUBILACION E|0|24200", hoja)
        ' 450000 is 2 × (220000 + 5000), and 48400 the two deductions.
        StringAssert.EndsWith(vbLf & "450000|48400", hoja)
    End Sub

    <Test>
    Public Sub E22_ExportarLiquidacionXLSX_ConPlantilla()
        Activar(3, liqMarzo)
        Dim f = Abrir("ExportarAExcelToolStripMenuItem", "frmListadosMovimientosExportarLiquidacionXLSX")
        ' The field dialog's legajo data button fills its list. Only LEGAJO and NOMBRE are
        ' checked, and Aceptar adds them as columns.
        Clic(f, "cmdAgregarCampos", Sub(d)
                                        Programa.Item(d, "DatosLegajosToolStripButton").PerformClick()
                                        For Each it As ListViewItem In CType(Programa.Control(d, "lv"), ListView).Items
                                            it.Checked = it.Name = "LEGAJO" OrElse it.Name = "NOMBRE"
                                        Next
                                        CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                                    End Sub)
        ' Adds a total by concept type with totalling turned on.
        Clic(f, "cmdAgregarTotalTipo", Sub(d)
                                           CType(Programa.Control(d, "chkTotaliza"), CheckBox).Checked = True
                                           CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                                       End Sub)
        Clic(f, "GenerarToolStripButton", Archivo("plantilla.xlsx"))
        f.Close()
        Dim hoja = Celdas("plantilla.xlsx")
        ' 200000 is March's basic for 11001; the sheet ends with 400000 for both.
        StringAssert.Contains("11001|PEREZ E, JUAN|200000", hoja)
        StringAssert.EndsWith("|400000", hoja)
    End Sub

    <Test>
    Public Sub E23_SaldosLiquidacion_EnPantalla()
        ' March's balances, read from the screen listing.
        Activar(3, liqMarzo)
        Dim f = Abrir("ListadosSaldosLiquidacionToolStripMenuItem", "frmListados_movimientos_saldos_liquidacion")
        Dim filas As New List(Of String)
        Dim saldo As String = ""
        Clic(f, "PantallaToolStripButton", Sub(p)
                                               filas.AddRange(Renglones(CType(Programa.Control(p, "dg"), DataGridView)))
                                               saldo = Programa.Control(p, "txtTotal_saldo").Text
                                               p.Close()
                                           End Sub)
        f.Close()
        Assert.AreEqual("366.000,00", saldo)
        StringAssert.Contains("PEREZ E, JUAN", filas(1))
        ' 183000 is the March net of 11001.
        StringAssert.Contains("183.000,00", filas(1))
    End Sub

    <Test>
    Public Sub E28_SaldosMensual_EnPantalla()
        ' The monthly period box opens as year/month of the active April.
        Activar(4, liqAbril)
        Dim f = Abrir("ListadoDeSaldosToolStripMenuItem", "frmListados_movimientos_saldos_mensual")
        Assert.AreEqual("2034/04", Programa.Control(f, "txtPeriodo").Text)
        Dim filas As New List(Of String)
        Dim neto As String = ""
        Clic(f, "PantallaToolStripButton", Sub(p)
                                               filas.AddRange(Renglones(CType(Programa.Control(p, "dg"), DataGridView)))
                                               neto = Programa.Control(p, "txtTotal_neto").Text
                                               p.Close()
                                           End Sub)
        f.Close()
        ' 401600 is 2 × (220000 − 24200 + 5000).
        Assert.AreEqual("401.600,00", neto, String.Join(vbLf, filas))
        Assert.AreEqual(2, filas.Count)
    End Sub

    <Test>
    Public Sub E24_MensualListadoPorConcepto_PdfPorMail()
        Activar(4, liqAbril)
        ' Using stops the server even when an assert fails.
        Using smtp As New ServidorSmtp
            Dim f = Abrir("ListadosMovimientosMensualesConceptosToolStripMenuItem", "frmListadosMovimientosMensualListadoConceptos")
            Assert.AreEqual("2034/04", Programa.Control(f, "txtPeriodo").Text)
            ' The code is set without leaving the box.
            Programa.Control(f, "txtCodigo").Text = "11002"
            Pestania(f, "No agrupado")
            ' One callback answers two forms. The mail form gets recipient, subject, body and PDF
            ' format and is sent. Any other form opened is taken as the save dialog and answered
            ' with concept.pdf.
            Clic(f, "MailToolStripButton1", Sub(d)
                                                If d.Name = "frmReportesSendMail" Then
                                                    Programa.Control(d, "txtDestinos").Text = "contable@correo.example"
                                                    Programa.Control(d, "txtSubject").Text = "JUBILACION ABRIL"
                                                    Programa.Control(d, "txtBody").Text = "Adjunto."
                                                    CType(Programa.Control(d, "RadioButtonPDF"), RadioButton).Checked = True
                                                    CType(Programa.Control(d, "cmdEnviar"), Button).PerformClick()
                                                Else
                                                    Archivo("concepto.pdf")(d)
                                                End If
                                            End Sub)
            f.Close()
            ' Exactly one message, in this form's unaccented spelling.
            CollectionAssert.AreEqual({"Proceso concluido."}, Programa.Mensajes)
            Dim correo = smtp.Recibido()
            StringAssert.Contains("To: contable@correo.example", correo)
            ' Quotes are removed, so the match holds whether or not the header quotes the file
            ' name.
            StringAssert.Contains("filename=concepto.pdf", correo.Replace("""", ""))
            Dim texto = PdfTexto(File.ReadAllBytes(Path.Combine(carpeta, "concepto.pdf")))
            StringAssert.Contains("crListadoMensualConceptos", texto)
            StringAssert.Contains("CODIGO = 11002", texto)
        End Using
    End Sub

    <Test>
    Public Sub E25_MensualLibroSueldos_ImpresionPorLiquidacion()
        Activar(4, liqAbril)
        Dim f = Abrir("ListadosMovimientosMensualesLibroSueldosToolStripMenuItem", "frmListadosMovimientosMensualesLibroSueldos")
        Pestania(f, "Agrupado por Liquidación")
        Dim lista = CType(Programa.Control(f, "lvLiquidacion"), ListView)
        ' The first item of the liquidation list carries April's liquidation number in its second
        ' column.
        Assert.AreEqual(liqAbril.ToString(), lista.Items(0).SubItems(1).Text)
        lista.Items(0).Checked = True
        Clic(f, "ImpresoraToolStripButton")
        Dim informe = Visor()
        f.Close()
        StringAssert.StartsWith("crLibroSueldos_agrupado_liquidacion", informe)
        StringAssert.Contains("TABLA_LIQUIDACIONES (1)", informe)
    End Sub

    <Test>
    Public Sub E30_PeriodosLibroSueldos_PantallaNoAgrupado()
        Activar(3, liqMarzo)
        Dim f = Abrir("LibroDeSueldosMensualToolStripMenuItem", "frmListadosMovimientosPeriodosLibroSueldos")
        ' "Desde" opens on the active month. Typing April into "hasta" spans March and April, so
        ' the net is 366000 + 401600 = 767600.
        Assert.AreEqual("2034/03", Programa.Control(f, "txtDesde").Text)
        Escribir(f, "txtHasta", "2034/04")
        Pestania(f, "No agrupado")
        Dim filas As New List(Of String)
        Dim neto As String = ""
        Clic(f, "PantallaToolStripButton", Sub(p)
                                               filas.AddRange(Renglones(CType(Programa.Control(p, "dg"), DataGridView)))
                                               neto = Programa.Control(p, "txtTotal_neto").Text
                                               p.Close()
                                           End Sub)
        f.Close()
        Assert.AreEqual("767.600,00", neto, String.Join(vbLf, filas))
        Assert.AreEqual(2, filas.Count)
    End Sub

    <Test>
    Public Sub E31_PeriodosTotalesGenerales_ExcelPorArea()
        Activar(3, liqMarzo)
        Dim f = Abrir("MensualesTotalesGeneralesToolStripMenuItem", "frmListadosMovimientosPeriodosTotalesGenerales")
        ' "Hasta" is moved to May, so the totals span all three runs.
        Escribir(f, "txtHasta", "2034/05")
        Pestania(f, "Agrupado por Area")
        For Each it As ListViewItem In CType(Programa.Control(f, "lvAreas"), ListView).Items
            it.Checked = it.SubItems(1).Text = "110"
        Next
        Clic(f, "ExcelToolStripButton", Archivo("totales_periodos.xlsx"))
        f.Close()
        Dim hoja = Celdas("totales_periodos.xlsx")
        StringAssert.Contains("11001|SUELDO BASICO E|", hoja)
        ' 1280000 is the basic of both employees: 400000 in March plus 440000 in April and 440000
        ' in May.
        StringAssert.Contains("1280000", hoja)
    End Sub

    <Test>
    Public Sub E32_ExportarSumarizadoXLSX_ConPlantilla()
        Activar(3, liqMarzo)
        Dim f = Abrir("ExportarExcelSumarizadoToolStripMenuItem", "frmListadosMovimientosExportarSumarizadoXLSX")
        ' Summing March and April.
        Escribir(f, "txtHasta", "2034/04")
        Clic(f, "cmdAgregarCampos", Sub(d)
                                        Programa.Item(d, "DatosLegajosToolStripButton").PerformClick()
                                        For Each it As ListViewItem In CType(Programa.Control(d, "lv"), ListView).Items
                                            it.Checked = it.Name = "LEGAJO" OrElse it.Name = "NOMBRE"
                                        Next
                                        CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                                    End Sub)
        Clic(f, "cmdAgregarTotalTipo", Sub(d)
                                           CType(Programa.Control(d, "chkTotaliza"), CheckBox).Checked = True
                                           CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                                       End Sub)
        Clic(f, "GenerarToolStripButton", Archivo("sumarizado.xlsx"))
        f.Close()
        Dim hoja = Celdas("sumarizado.xlsx")
        ' 420000 is 200000 + 220000 for 11001.
        StringAssert.Contains("11001|PEREZ E, JUAN|420000", hoja)
        ' Line feeds on both sides make TOTAL|840000 a whole row that is not the last one.
        StringAssert.Contains(vbLf & "TOTAL|840000" & vbLf, hoja)
    End Sub

    <Test>
    Public Sub E32_ExportarSumarizadoXLSX_AntiguedadConLaAcumulada()
        Activar(3, liqMarzo)
        ' Writes legajo 11002's accumulated seniority straight to the table.
        Dim acumulada = Sub(anios As Integer)
                            Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER())
                                cn.Open()
                                Using cm As New SqlClient.SqlCommand("UPDATE LEGAJOS SET ANTIGUEDAD_ACUMULADA = " & anios & " WHERE LEGAJO = 11002", cn)
                                    cm.ExecuteNonQuery()
                                End Using
                            End Using
                        End Sub
        acumulada(3)
        Try
            Dim f = Abrir("ExportarExcelSumarizadoToolStripMenuItem", "frmListadosMovimientosExportarSumarizadoXLSX")
            Clic(f, "cmdAgregarCampos", Sub(d)
                                            Programa.Item(d, "DatosLegajosToolStripButton").PerformClick()
                                            For Each it As ListViewItem In CType(Programa.Control(d, "lv"), ListView).Items
                                                it.Checked = it.Name = "LEGAJO" OrElse it.Name = "ANTIGUEDAD"
                                            Next
                                            CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                                        End Sub)
            Clic(f, "GenerarToolStripButton", Archivo("sumarizado_antiguedad.xlsx"))
            f.Close()
            ' Ingreso 01/01/2030, March 2034: 4 years of service plus the 3 accumulated.
            StringAssert.Contains("11002|7", Celdas("sumarizado_antiguedad.xlsx"))
        Finally
            ' Resets the value to 0, not to whatever was read before.
            acumulada(0)
        End Try
    End Sub

    <Test>
    Public Sub E32_ExportarSumarizadoXLSX_PersonalizarColumnaCerradaSinAceptar()
        Activar(3, liqMarzo)
        Dim f = Abrir("ExportarExcelSumarizadoToolStripMenuItem", "frmListadosMovimientosExportarSumarizadoXLSX")
        Clic(f, "cmdAgregarCampos", Sub(d)
                                        Programa.Item(d, "DatosLegajosToolStripButton").PerformClick()
                                        For Each it As ListViewItem In CType(Programa.Control(d, "lv"), ListView).Items
                                            it.Checked = it.Name = "NOMBRE"
                                        Next
                                        CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                                    End Sub)
        ' Grid of the columns chosen so far; its rows are read before and after the dialog.
        Dim dg = CType(Programa.Control(f, "dgColumnas"), DataGridView)
        Dim antes = Renglones(dg)
        ' The user picks the column, edits its caption, then closes the dialog with its close box.
        CType(dg.Parent.Parent, TabControl).SelectedTab = CType(dg.Parent, TabPage)
        ' Lets the tab change take effect before the current cell is set.
        Application.DoEvents()
        ' The second cell of the only row makes that column the one Personalizar edits.
        dg.CurrentCell = dg.Rows(0).Cells(1)
        Dim abierto = False
        ' abierto records that the dialog opened. The caption is changed and the dialog closed
        ' without Aceptar.
        Clic(f, "cmdPersonalizar", Sub(d)
                                       abierto = True
                                       Programa.Control(d, "txtLeyenda").Text = "OTRA LEYENDA"
                                       d.Close()
                                   End Sub)
        Dim despues = Renglones(dg)
        f.Close()
        Assert.IsTrue(abierto)
        Assert.AreEqual(1, antes.Count)
        ' Rows unchanged: the caption edited in the closed dialog is discarded.
        Assert.AreEqual(antes, despues)
    End Sub

    <Test>
    Public Sub E33_LiquidacionesPorLegajo_EnPantalla()
        Activar(3, liqMarzo)
        Dim f = Abrir("ListadosMovimientosLiquidacionesLegajoToolStripMenuItem", "frmListadosMovimientosLegajosLiquidacionesLegajo")
        ' Leaving the box loads the legajo, and its name appears in txtNombre.
        Escribir(f, "txtLegajo", "11001")
        Assert.AreEqual("PEREZ E, JUAN", Programa.Control(f, "txtNombre").Text)
        Escribir(f, "txtHasta", "2034/05")
        Dim filas As New List(Of String)
        Clic(f, "PantallaToolStripButton", Sub(p)
                                               filas.AddRange(Renglones(CType(Programa.Control(p, "dg"), DataGridView)))
                                               p.Close()
                                           End Sub)
        f.Close()
        ' Three rows, one per liquidation from March to May; the second is April's.
        Assert.AreEqual(3, filas.Count, String.Join(vbLf, filas))
        StringAssert.StartsWith("2034/04|" & liqAbril & "|SUELDOS E 4", filas(1))
    End Sub

    <Test>
    Public Sub E34_ListadoPorConceptoDeLegajo_Excel()
        Activar(3, liqMarzo)
        Dim f = Abrir("ListadosMovimientosLegajosListadoConceptosToolStripMenuItem", "frmListadosMovimientosLegajoListadoConceptos")
        ' Legajo and concept share the code 11002: the employee and the retirement deduction.
        Escribir(f, "txtLegajo", "11002")
        Escribir(f, "txtCodigo", "11002")
        Escribir(f, "txtHasta", "2034/04")
        Clic(f, "ExportarExcelToolStripButton", Archivo("legajo_concepto.xlsx"))
        Dim total = Programa.Control(f, "txtTotal_monto").Text
        f.Close()
        ' 46200 is 11002's deduction in March (22000) plus April (24200).
        Assert.AreEqual("46.200,00", total)
        Dim hoja = Celdas("legajo_concepto.xlsx")
        StringAssert.Contains("LEGAJO: 11002 - GOMEZ E, ANA / CONCEPTO: 11002 - JUBILACION E", hoja)
        StringAssert.Contains("2034/04|" & liqAbril & "|SUELDOS E 4|", hoja)
    End Sub

    <Test>
    Public Sub E35_LiquidacionSumarizadaPorLegajo_EnPantalla()
        Activar(3, liqMarzo)
        Dim f = Abrir("RecibosSumarizadosPorLegajoToolStripMenuItem", "frmListadosRecibosSumarizadosPorLegajo")
        Escribir(f, "txtLegajo", "11001")
        Escribir(f, "txtHasta", "2034/04")
        Clic(f, "MostrarToolStripButton")
        Dim filas = Renglones(CType(Programa.Control(f, "dg"), DataGridView))
        f.Close()
        ' 420000 is the basic of 11001 for March plus April.
        Assert.IsTrue(filas.Any(Function(l) l.Contains("11001|SUELDO BASICO E") AndAlso l.Contains("420.000,00")), String.Join(vbLf, filas))
    End Sub

    <Test>
    Public Sub LiquidacionSumarizadaPorLegajo_LegajoCambiadoSinSalirDelCuadro_SeRechaza()
        Activar(3, liqMarzo)
        Dim f = Abrir("RecibosSumarizadosPorLegajoToolStripMenuItem", "frmListadosRecibosSumarizadosPorLegajo")
        Escribir(f, "txtLegajo", "11001")
        Escribir(f, "txtHasta", "2034/04")
        ' The user types another legajo over the loaded one and goes straight to the toolbar.
        Programa.Control(f, "txtLegajo").Text = "6300"
        Clic(f, "MostrarToolStripButton")
        f.Close()
        CollectionAssert.AreEqual({"Legajo incorrecto."}, Programa.Mensajes)
    End Sub

    <Test>
    Public Sub E36_Vacaciones_Excel()
        Dim f = Abrir("ToolStripMenuItem9", "frmListados_movimientos_vacaciones")
        ' Dates go through Escribir so each box's LostFocus runs.
        Escribir(f, "txtFecha_desde", "01/03/2034")
        Escribir(f, "txtFecha_hasta", "31/03/2034")
        Clic(f, "ExportarExcelToolStripButton", Archivo("vacaciones.xlsx"))
        f.Close()
        ' The vacation inserted in the setup: resolution, 10 days, start and end, description.
        StringAssert.Contains("11001|PEREZ E, JUAN|RES 110/34|10|10/03/2034|19/03/2034|VACACIONES E", Celdas("vacaciones.xlsx"))
    End Sub

    <Test>
    Public Sub E37_Licencias_PantallaNoAgrupado()
        Dim f = Abrir("ListadosMovimientosEventosLiceciasToolStripMenuItem", "frmListadosMovimientosEventos_licencias")
        ' On this form the tab control is named "tb"; its second page is selected.
        CType(Programa.Control(f, "tb"), TabControl).SelectedIndex = 1
        Dim filas As New List(Of String)
        Clic(f, "PantallaToolStripButton", Sub(p)
                                               filas.AddRange(Renglones(CType(Programa.Control(p, "dg"), DataGridView)))
                                               p.Close()
                                           End Sub)
        f.Close()
        Assert.IsTrue(filas.Any(Function(l) l.Contains("11002") AndAlso l.Contains("GOMEZ E, ANA") AndAlso l.Contains("LICENCIA E")), String.Join(vbLf, filas))
    End Sub

    <Test>
    Public Sub E38_OtrosEventos_EnPantalla()
        Dim f = Abrir("ListadosMovimientosEventosToolStripMenuItem", "frmListadosMovimientosEventos")
        ' A March range, which holds the training event of 11001.
        Escribir(f, "txtDesde", "01/03/2034")
        Escribir(f, "txtHasta", "31/03/2034")
        Clic(f, "MostrarToolStripButton")
        Dim filas = Renglones(CType(Programa.Control(f, "dg"), DataGridView))
        f.Close()
        CollectionAssert.Contains(filas, "11001|PEREZ E, JUAN|15/03/2034|CAPACITACION E")
    End Sub

    <Test>
    Public Sub E39_ReporteAMedida_Excel()
        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER())
            cn.Open()
            ' A template as the report designer stores it (PLANTILLAS_REPORTE).
            Using cmd As New SqlClient.SqlCommand("INSERT INTO PLANTILLAS_REPORTE (NOMBRE, PLANTILLA) VALUES (@NOMBRE, @PLANTILLA)", cn)
                cmd.Parameters.AddWithValue("@NOMBRE", "BASICOS E")
                ' A template with one required period parameter and three columns: legajo, name
                ' and a totalled basic.
                cmd.Parameters.AddWithValue("@PLANTILLA", "<INFORME_XML><VERSION>1</VERSION><TITULO>BASICOS E</TITULO>" &
                    "<PARAMETROS><PARAMETRO><NOMBRE_CAMPO>LIQUIDACION</NOMBRE_CAMPO><LEYENDA>LIQUIDACION</LEYENDA><TIPO>PERIODO</TIPO><OBLIGATORIO>1</OBLIGATORIO></PARAMETRO></PARAMETROS>" &
                    "<COLUMNAS><COLUMNA><FORMULA>LEGAJO()</FORMULA><TITULO1>LEGAJO</TITULO1><LONGITUD>8</LONGITUD></COLUMNA>" &
                    "<COLUMNA><FORMULA>NOMBRE()</FORMULA><TITULO1>NOMBRE</TITULO1><LONGITUD>30</LONGITUD></COLUMNA>" &
                    "<COLUMNA><FORMULA>BASICO()</FORMULA><TITULO1>BASICO</TITULO1><LONGITUD>12</LONGITUD><TOTALIZA>1</TOTALIZA></COLUMNA></COLUMNAS></INFORME_XML>")
                cmd.ExecuteNonQuery()
            End Using
        End Using
        ' April is active, so each basic is 220000 and the general total 440000. The template row
        ' stays in the table.
        Activar(4, liqAbril)
        Dim f = Abrir("ImprimirReportesaMedidaToolStripMenuItem", "frmInformesXMLImprimir")
        CType(Programa.Control(f, "lv"), ListView).Items.Cast(Of ListViewItem).First(Function(i) i.Text = "BASICOS E").Selected = True
        Clic(f, "cmdGenerarXLSX", Archivo("a_medida.xlsx"))
        f.Close()
        Dim hoja = Celdas("a_medida.xlsx")
        StringAssert.Contains("11001|PEREZ E, JUAN|220000", hoja)
        StringAssert.Contains("TOTAL GENERAL|440000", hoja)
    End Sub

    <Test>
    Public Sub E41_ComparacionDeLiquidaciones()
        Activar(4, liqAbril)
        Dim f = Abrir("ComparaciónDePeríodosToolStripMenuItem", "frmListadosMovimientosComparacionLiquidacion")
        Assert.AreEqual("2034/03-" & liqAbril.ToString("00"), Programa.Control(f, "txtPeriodo").Text)
        ' Replaces the period with March's liquidation, to compare against the active April one.
        Escribir(f, "txtPeriodo", "2034/03-" & liqMarzo.ToString("00"))
        ' Compare opens a dialog, confirmed with Aceptar.
        Clic(f, "CompararToolStripButton", Sub(d) CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick())
        Dim padron = Renglones(CType(Programa.Control(f, "dgPadronModificaciones1"), DataGridView))
        Dim conceptos = Renglones(CType(Programa.Control(f, "dgConceptos_modificaciones1"), DataGridView))
        f.Close()
        CollectionAssert.Contains(Programa.Mensajes, "Comparación concluída.")
        ' Two padrón rows and two concept rows of changes.
        Assert.AreEqual(2, padron.Count, String.Join(vbLf, padron))
        Assert.AreEqual(2, conceptos.Count, String.Join(vbLf, conceptos))
        StringAssert.Contains("PEREZ E, JUAN", String.Join(vbLf, padron))
    End Sub

    <Test>
    Public Sub E26_MensualTotalesGenerales_ExcelPorArea()
        Activar(3, liqMarzo)
        Dim f = Abrir("ListadosMovimientosMensualTotalesGeneralesToolStripMenuItem8", "frmListadosMovimientosMensualTotalesGenerales")
        ' The monthly period box opens on the active March.
        Assert.AreEqual("2034/03", Programa.Control(f, "txtPeriodo").Text)
        Pestania(f, "Agrupado por Area")
        For Each it As ListViewItem In CType(Programa.Control(f, "lvAreas"), ListView).Items
            it.Checked = it.SubItems(1).Text = "110"
        Next
        Clic(f, "ExcelToolStripButton", Archivo("totales_mes.xlsx"))
        f.Close()
        Dim hoja = Celdas("totales_mes.xlsx")
        StringAssert.Contains("11002|JUBILACION E|", hoja)
        ' −44000 is March's deduction for both employees, 2 × 22000, shown negative.
        StringAssert.Contains("-44000", hoja)
    End Sub

    ''' <summary>Answers a folder dialog (Mono's own) with a folder of the try's folder.</summary>
    Private Shared Function CarpetaElegida(nombre As String) As Action(Of Form)
        Return Sub(f)
                   ' Reads the dialog through the same private "owner" field as Archivo.
                   Dim dialogo = f.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
                   Dim ruta = Path.Combine(carpeta, nombre)
                   ' The folder is created first, so the path handed over exists.
                   Directory.CreateDirectory(ruta)
                   ' Sets Mono's private selectedPath field, which is what the program reads as
                   ' the chosen folder.
                   GetType(FolderBrowserDialog).GetField("selectedPath", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(dialogo, ruta)
                   ' Setting DialogResult on the modal dialog closes it as accepted.
                   f.DialogResult = DialogResult.OK
               End Sub
    End Function

    <Test>
    Public Sub E10_ArchivosDeLiquidacion_EmitirYEnviar()
        Activar(3, liqMarzo)
        Using smtp As New ServidorSmtp
            Dim f = Abrir("EnviarArchivosLiquidacionesToolStripMenuItem11", "frmListadosMovimientosArchivosLiquidacion")
            ' The callback answers two forms: the mail form gets a recipient and is sent, and any
            ' other form is taken as the folder dialog.
            Clic(f, "MailToolStripButton1", Sub(d)
                                                If d.Name = "frmMail" Then
                                                    Programa.Control(d, "txtMail_to").Text = "contador@correo.example"
                                                    CType(Programa.Control(d, "cmdEnviar"), Button).PerformClick()
                                                Else
                                                    CarpetaElegida("archivos")(d)
                                                End If
                                            End Sub)
            f.Close()
            ' Names of the files the program wrote into the chosen folder.
            Dim archivos = Directory.GetFiles(Path.Combine(carpeta, "archivos")).Select(Function(a) Path.GetFileName(a)).ToList()
            Assert.Greater(archivos.Count, 3, String.Join(" | ", Programa.Mensajes))
            ' The receipts PDF must hold the legajo's name.
            StringAssert.Contains("PEREZ E, JUAN", PdfTexto(File.ReadAllBytes(Path.Combine(carpeta, "archivos", "RECIBOS.PDF"))))
            Dim correo = smtp.Recibido()
            StringAssert.Contains("To: contador@correo.example", correo)
            ' Every file written must be named in the mail the server received.
            For Each a In archivos
                StringAssert.Contains(a, correo)
            Next
        End Using
    End Sub

    <Test>
    Public Sub E10b_ArchivosDeLiquidacion_PeriodoSinLiquidacion_NoVaciaLaCarpeta()
        Activar(3, liqMarzo)
        ' A file placed in the folder before the export, to prove the export leaves it.
        Dim guardado = Path.Combine(carpeta, "otros", "guardado.txt")
        Directory.CreateDirectory(Path.GetDirectoryName(guardado))
        File.WriteAllText(guardado, "")
        Dim f = Abrir("EnviarArchivosLiquidacionesToolStripMenuItem11", "frmListadosMovimientosArchivosLiquidacion")
        ' Liquidation 99 of March has no movements, so the export must stop with the no-movements
        ' message.
        Escribir(f, "txtPeriodo", "2034/03-99")
        Clic(f, "ExportarToolStripButton", CarpetaElegida("otros"))
        f.Close()
        Assert.AreEqual("No se encontraron movimientos.", Programa.Mensajes.First())
        Assert.IsTrue(File.Exists(guardado))
    End Sub

    <Test>
    Public Sub E10c_ArchivosDeLiquidacion_CarpetaConOtrosArchivos_NoLosBorraSinPreguntar()
        Activar(3, liqMarzo)
        Dim guardado = Path.Combine(carpeta, "documentos", "guardado.txt")
        Directory.CreateDirectory(Path.GetDirectoryName(guardado))
        File.WriteAllText(guardado, "")
        Dim f = Abrir("EnviarArchivosLiquidacionesToolStripMenuItem11", "frmListadosMovimientosArchivosLiquidacion")
        ' No answers the question about the folder's other files, and the file must stay.
        Clic(f, "ExportarToolStripButton", CarpetaElegida("documentos"), {DialogResult.No})
        f.Close()
        Assert.IsTrue(File.Exists(guardado), String.Join(" | ", Programa.Mensajes))
    End Sub

    <Test>
    Public Sub Comparacion_ContraLaMismaLiquidacionActiva_SeRechaza()
        Activar(4, liqAbril)
        Dim f = Abrir("ComparaciónDePeríodosToolStripMenuItem", "frmListadosMovimientosComparacionLiquidacion")
        ' The typed period is the active one itself, which the form must refuse.
        Escribir(f, "txtPeriodo", "2034/04-" & liqAbril.ToString("00"))
        Clic(f, "CompararToolStripButton")
        f.Close()
        CollectionAssert.AreEqual({"Está intentando comparar contra la misma liquidación activa."}, Programa.Mensajes)
    End Sub

    <Test>
    Public Sub ListadoMensualPorConcepto_CodigoInexistente_SeRechaza()
        Activar(4, liqAbril)
        Dim f = Abrir("ListadosMovimientosMensualesConceptosToolStripMenuItem", "frmListadosMovimientosMensualListadoConceptos")
        ' 13999 lies in the class's key range, but no concept with that code is created.
        Programa.Control(f, "txtCodigo").Text = "13999"
        Clic(f, "PantallaToolStripButton")
        f.Close()
        CollectionAssert.AreEqual({"Código inexistente."}, Programa.Mensajes)
    End Sub

    <Test>
    Public Sub E12_Recibos_EnviarPorMail()
        Activar(3, liqMarzo)
        Using smtp As New ServidorSmtp
            Dim f = Abrir("RecibosToolStripMenuItem", "frmListadosMovimientosLiquidacionRecibos")
            Dim dg = CType(Programa.Control(f, "dg"), DataGridView)
            ' Clearing the selection first leaves only 11001 selected to be mailed.
            dg.ClearSelection()
            dg.Rows.Cast(Of DataGridViewRow).First(Function(r) CLng(r.Cells("dgcLegajo").Value) = 11001).Selected = True
            Dim errores As String = ""
            ' The callback records the name of any form the sending opens and closes it. errores
            ' stays "" only if none opens.
            Clic(f, "MailToolStripButton", Sub(e)
                                               errores = e.Name
                                               e.Close()
                                           End Sub)
            Dim filas = Renglones(dg)
            f.Close()
            Assert.AreEqual("", errores)
            ' After sending, the grid still lists 11001 exactly once.
            Assert.AreEqual(1, filas.Where(Function(r) r.Contains("PEREZ E, JUAN")).Count(), String.Join(vbLf, filas))
            CollectionAssert.Contains(Programa.Mensajes, "Proceso concluido.")
            Dim correo = smtp.Recibido()
            StringAssert.Contains("To: e11001@correo.example", correo)
            ' The attachment's name is built from the period and the liquidation number padded to
            ' two digits.
            Dim adjunto = "filename=""RECIBO PERIODO 2034_03 LIQ " & liqMarzo.ToString("00") & " LEG 11001.PDF"""
            StringAssert.Contains(adjunto, correo)
            ' The base64 body is the text after that header, trimmed, up to the next "--"
            ' boundary. FromBase64String skips the line breaks inside it.
            Dim base64 = correo.Substring(correo.IndexOf(adjunto) + adjunto.Length).Trim().Split({"--"}, StringSplitOptions.None)(0)
            StringAssert.Contains("PEREZ E, JUAN", PdfTexto(Convert.FromBase64String(base64)))
            ' The address the receipt was sent to is stored in that receipt's MAIL column.
            Assert.AreEqual("e11001@correo.example", Programa.Consultar("SELECT MAIL FROM LIQUIDACIONES_RECIBOS WHERE ANIO = 2034 AND MES = 3 AND LEGAJO = 11001").Rows(0)(0))
        End Using
    End Sub
End Class
