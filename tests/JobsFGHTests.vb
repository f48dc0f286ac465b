Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.IO
Imports System.Windows.Forms
Imports BrimeLin
Imports Melrilia_Tipos_SM.mTipos

''' <summary>
''' Data of the F/G/H jobs (statutory declarations, accounting, tools), made once per run through the
''' program's own code in this area's keys (codes 140–169, legajos and concepts 14000–16999, year
''' 2035): an area, a category, a group and a type of liquidation, two employees, three concepts
''' (basic salary, pension deduction, a non-remunerative sum) and liquidation 2035/03, run through the
''' program's payroll (frmMovimientosLiquidacionGlobal and its formula compiler).
''' </summary>
Public NotInheritable Class DatosFGH
    ''' <summary>
    ''' Year and month of the one liquidation this data builds; Activar copies both into the
    ''' program's active-period globals, and the tests build file names from them, for example
    ''' "SICOSS_2035_03.txt" and the folder "Sueldos032035".
    ''' </summary>
    Public Const Anio As Short = 2035
    Public Const Mes As Short = 3
    ''' <summary>
    ''' One key shared by the area, partition, revista situation, agreement, category, first account
    ''' and the legajos' area fields; Codigo + 1 is the second account, the one the pension concept
    ''' posts to.
    ''' </summary>
    Public Const Codigo As Integer = 140
    Public Const Grupo As String = "GRUPO FGH 140"
    Public Const Tipo As String = "MENSUAL FGH 140"
    Public Const Localidad As String = "LOCALIDAD FGH 140"
    ''' <summary>
    ''' Index i here matches nombres(i) and the CUIL array inside Crear, so Legajos(0) is the
    ''' employee with CUIL 27300000014 and Legajos(1) the one with 20300000025; the tests find their
    ''' lines by those CUILs.
    ''' </summary>
    Public Shared ReadOnly Legajos As Long() = {14001, 14002}
    ''' <summary>
    ''' Concept codes: Basico and Jubilacion are active for both employees, NoRemunerativo too,
    ''' Ganancias only for Legajos(0) and Embargo only for Legajos(1), as the inserts at the end of
    ''' Crear set them.
    ''' </summary>
    Public Const Basico As Integer = 14001, Jubilacion As Integer = 14002, NoRemunerativo As Integer = 14003, Ganancias As Integer = 14004, Embargo As Integer = 14005
    ''' <summary>
    ''' Zero until Crear runs; Preparar reads zero as "data not made yet", so Crear and Liquidar run
    ''' at most once per process however many tests call Preparar. The code relies on
    ''' oLIQUIDACIONES.INSERT handing the new liquidation's number back through this field.
    ''' </summary>
    Public Shared Liquidacion As Short

    ''' <summary>Makes the data (once), logs in, activates 2035/03 and runs its payroll.</summary>
    Public Shared Sub Preparar()
        ' Menu and session are opened on every call, not only the first, so each test starts with
        ' a main form and a logged-in user even when the data already exists.
        Programa.AbrirMenu()
        Programa.IniciarSesion()
        If Liquidacion = 0 Then
            Crear()
            Liquidar()
        End If
        ' Runs on every call, including after the first Liquidar, so a test always starts with
        ' 2035/03 and this liquidation active, whatever an earlier test left in the globals.
        Activar()
    End Sub

    ''' <summary>
    ''' Writes the shared period globals the program's screens read when they open; any screen
    ''' opened before this call may show another period.
    ''' </summary>
    Public Shared Sub Activar()
        ANIO_ACTIVADO = Anio
        MES_ACTIVADO = Mes
        LIQUIDACION_ACTIVADO = Liquidacion
    End Sub

    ''' <summary>
    ''' Inserts run parents first: area, partition, situation, agreement, category, group and both
    ''' accounts exist before the legajos and concepts that name them by code. Legajos and concepts
    ''' share one transaction, and the liquidation and its concept lines come after that commit.
    ''' </summary>
    Private Shared Sub Crear()
        ' Year 1 date passed below wherever a legajo date is to stay empty.
        Dim cero As New Date(1, 1, 1)
        oAREAS.INSERT(Codigo, "AREA FGH")
        oAREAS_PARTICIONES.INSERT(Codigo, 0, "PARTICION FGH")
        oSITUACIONES_REVISTA.INSERT_SITUACIONES_REVISTA(Codigo, "ACTIVO FGH")
        oCONVENIOS.INSERT(Codigo, "CONVENIO FGH", 1)
        ' The category takes 100000 as its amount and Codigo as its agreement, the one inserted
        ' just above.
        oCATEGORIAS.INSERT(Codigo, "CATEGORIA FGH", 100000D, 0D, "", Codigo)
        oGRUPOS_LIQUIDACION.INSERT(Grupo)
        ' The account codes equal the concept account arguments below (Codigo for Basico, Codigo +
        ' 1 for Jubilacion); G02 expects exactly these two accounts in its .csu lines.
        oCUENTAS.INSERT(Codigo, "SUELDOS FGH", 1)
        oCUENTAS.INSERT(Codigo + 1, "APORTES FGH", 1)
        ' The organization record is written only when no CUIT is stored, so a CUIT already in the
        ' database is kept; F05, F06 and F08 read back whatever CUIT is stored, not this one.
        If oORGANIZACION.SELECT_PARAMETROS_CUIT() = "" Then
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
                cn.Open()
                Dim trs = cn.BeginTransaction()
                oORGANIZACION.UPDATE(trs, "MUNICIPALIDAD DE PRUEBA", "CALLE 1", "POSADAS", "3300", "MISIONES", "30-99999999-7", "0")
                trs.Commit()
            End Using
        End If
        ' Registers the liquidation type by the name the liquidation insert later passes.
        oTIPOS_LIQUIDACION.INSERT(Tipo, 0, False, False)
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            ' Plain SQL with a parameter adds the locality the legajo insert refers to by name, so
            ' it must precede the legajo loop; it runs outside the transaction opened next.
            Using cm As New SqlCommand("INSERT INTO SICOSS_LOCALIDADES (LOCALIDAD, CODIGO_ZONA) VALUES (@L, 51)", cn)
                cm.Parameters.AddWithValue("@L", Localidad)
                cm.ExecuteNonQuery()
            End Using
            ' One transaction covers both legajos, their group and SICOSS situation rows and all
            ' five concepts; nothing of these is committed unless every insert succeeds.
            Dim trs = cn.BeginTransaction()
            Dim nombres = {"ALVAREZ FGH, ANA", "BENITEZ FGH, BRUNO"}
            For i = 0 To 1
                ' For i = 0 the employee gets sex "F", CUIL 27300000014 and document 30000001; for
                ' i = 1, "M", 20300000025 and 30000002. The area arguments use Codigo, and the
                ' locality is the one just inserted.
                oLEGAJOS.INSERT(trs, Legajos(i), nombres(i), "DNI", 30000001 + i, New Date(1990, 1, 1), If(i = 0, "F", "M"), "ARGENTINA", "SOLTERO", "",
                                "CALLE 1", "POSADAS", "3300", "MISIONES", {"27300000014", "20300000025"}(i), "CUIL", New Date(2030, 1, 1), cero, 1, 0D, Codigo, New Date(2030, 1, 1), "",
                                Codigo, New Date(2030, 1, 1), "", "ADMINISTRATIVO", CShort(Codigo), 0, "", 0, 0, 0, 0, "001", "12345" & i, "28500001000000000000" & i,
                                1, 1, 0, 49, 8, Localidad, "125707", 1, False, False, 0D, 0D, False, "", 1, 1, 0, 0, "", "", "", "", "fgh" & i & "@correo.example")
                ' Group membership is what ties each employee to liquidations of the group Grupo.
                oLEGAJOS_GRUPOS.INSERT_GRUPOS(trs, Legajos(i), Grupo)
                oLEGAJOS_SITUACION_SICOSS.INSERT(trs, Legajos(i), New Date(2030, 1, 1), 1, "ACTIVO")   ' as Personal > Legajos adds it
            Next
            ' Passed as the Basico concept's links collection, empty; the other concepts get fresh
            ' empty collections inline.
            Dim sinLinks As New Collection
            ' Basic salary, remunerative, posted to account Codigo, formula Importe() so each
            ' employee's amount comes from the per-liquidation amount rows inserted at the end.
            ' Its run of True flags includes the SICOSS remuneration flags that H07 later reads as
            ' 1.
            oCONCEPTOS.INSERT_CONCEPTOS(trs, Basico, "BASICO FGH", "Importe()", "True", "True", "", "0", "0", "0", "0", TiposConceptoENUM.REMUNERATIVO, True, TiposConceptoTCENUM.BASICO, True, Codigo, "0000/00", "9999/99", False, False, False, "", "", Date.Now, 0, 10,
                                        True, True, True, True, True, True, True, True, True, True, False, 10, False, "", "", "", sinLinks, New Collection)
            ' Pension deduction whose formula takes the basic concept's result times Porcentaje()
            ' / 100; the "11" among the string arguments is the percentage read, as the asserts
            ' show: 100000 gives 11000 and 120000 gives 13200.
            oCONCEPTOS.INSERT_CONCEPTOS(trs, Jubilacion, "JUBILACION FGH", "CON(" & Basico & ") * Porcentaje() / 100", "True", "True", "", "0", "11", "0", "0", TiposConceptoENUM.DESCUENTO, False, TiposConceptoTCENUM.APORTE_JUBILATORIO, True, Codigo + 1, "0000/00", "9999/99", False, True, False, "", "", Date.Now, 0, 0,
                                        False, False, False, False, False, False, False, False, False, False, False, 0, False, "", "", "", New Collection, New Collection)
            ' Non-remunerative sum with "5000" as its value and no account; F01 and F06 expect
            ' 5000.00 (500000 in cents) for it.
            oCONCEPTOS.INSERT_CONCEPTOS(trs, NoRemunerativo, "NO REMUNERATIVO FGH", "Importe()", "True", "True", "", "5000", "0", "0", "0", TiposConceptoENUM.NO_REMUNERATIVO, False, TiposConceptoTCENUM.NO_REMUNERATIVOS, True, DBNull.Value, "0000/00", "9999/99", False, False, False, "", "", Date.Now, 0, 3,
                                        False, False, False, False, False, False, False, False, False, False, False, 0, False, "", "", "", New Collection, New Collection)
            ' Deduction passed TiposConceptoGananciaENUM.retenciones_ganancias where the others
            ' pass 0; F04 expects its 1500.50 as the withheld amount in the SICORE line.
            oCONCEPTOS.INSERT_CONCEPTOS(trs, Ganancias, "RETENCION GANANCIAS FGH", "Importe()", "True", "True", "", "0", "0", "0", "0", TiposConceptoENUM.DESCUENTO, False, TiposConceptoTCENUM.OTROS_DESCUENTOS, True, DBNull.Value, "0000/00", "9999/99", False, False, False, "", "", Date.Now, 0, 0,
                                        False, False, False, False, False, False, False, False, False, False, False, TiposConceptoGananciaENUM.retenciones_ganancias, False, "", "", "", New Collection, New Collection)
            ' Deduction whose type is given as the number 7 cast to the enum, with a holder and
            ' account text; F10 finds its line by "JUZGADO FGH" and expects that account and
            ' amount 3000.00.
            oCONCEPTOS.INSERT_CONCEPTOS(trs, Embargo, "EMBARGO JUDICIAL FGH", "Importe()", "True", "True", "", "0", "0", "0", "0", CType(7, TiposConceptoENUM), False, TiposConceptoTCENUM.OTROS_DESCUENTOS, True, DBNull.Value, "0000/00", "9999/99", False, False, False, "", "", Date.Now, 0, 0,
                                        False, False, False, False, False, False, False, False, False, False, False, 0, False, "JUZGADO FGH", "4-123-0001234-5", "", New Collection, New Collection)
            trs.Commit()
        End Using
        ' Liquidation 2035/03 of type Tipo for group Grupo, dated on the last day of March with
        ' period March 1 to 31. Liquidacion is still 0 when passed, and Preparar and every test
        ' afterwards use its value as this liquidation's number.
        oLIQUIDACIONES.INSERT(Anio, Mes, Liquidacion, "MENSUAL MARZO", New Date(Anio, Mes, 31), Tipo, Grupo, New Date(Anio, Mes, 31), "POSADAS", "", False, 0, New Date(Anio, Mes, 1), New Date(Anio, Mes, 31), New Date(Anio, 4, 5))
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            ' The amounts are per liquidation, so they can only be added once the liquidation
            ' exists, in their own transaction.
            Dim trs = cn.BeginTransaction()
            For i = 0 To 1
                ' Basic amount 100000 for Legajos(0) and 100000 + 20000 = 120000 for Legajos(1);
                ' pension and the non-remunerative sum are only activated, since their formulas
                ' produce the amounts.
                oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE(trs, Anio, Mes, Liquidacion, Legajos(i), Basico, 100000D + 20000D * i, "", Date.Now)
                oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO(trs, Anio, Mes, Liquidacion, Legajos(i), Jubilacion, "", Date.Now)
                oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO(trs, Anio, Mes, Liquidacion, Legajos(i), NoRemunerativo, "", Date.Now)
            Next
            ' Withholding 1500.50 for the first employee and attachment 3000 for the second only,
            ' so the SICORE and judicial-list tests each expect one employee.
            oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE(trs, Anio, Mes, Liquidacion, Legajos(0), Ganancias, 1500.5D, "", Date.Now)
            oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE(trs, Anio, Mes, Liquidacion, Legajos(1), Embargo, 3000D, "", Date.Now)
            trs.Commit()
        End Using
    End Sub

    ''' <summary>Movimientos > Liquidación global on the active period: Liquidar.</summary>
    Private Shared Sub Liquidar()
        ' The stored maximum is only raised to 10000000, never lowered, so a higher value another
        ' run left stays.
        If oPARAMETROS.SELECT_MAX_NETO() < 10000000D Then
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
                cn.Open()
                Dim trs = cn.BeginTransaction()
                oPARAMETROS.UPDATE_MAX_NETO(trs, 10000000D)
                trs.Commit()
            End Using
        End If
        ' The form reads the active period when it opens, so the globals must point at the new
        ' liquidation before it is created.
        Activar()
        Dim f As Form = Nothing
        ' The form is built and shown as a child of the menu form inside Programa.Ejecutar; f is
        ' captured so the next steps can reach its controls.
        Programa.Ejecutar(Sub()
                              f = Programa.Formulario("frmMovimientosLiquidacionGlobal")
                              f.MdiParent = Programa.AbrirMenu()
                              f.Show()
                          End Sub)
        ' Runs the payroll with the screen's own button, so the program's formula compiler
        ' computes every amount the later export tests read.
        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdLiquidar"), Button).PerformClick())
        ' The error grid may have no DataView bound; when it has one, each row becomes "legajo:
        ' comment" in Programa.Mensajes, which several tests print as their failure message.
        Dim errores = CType(CType(Programa.Control(f, "dgErrores"), DataGridView).DataSource, DataView)
        If errores IsNot Nothing Then Programa.Mensajes.AddRange(errores.ToTable().Rows.Cast(Of DataRow).Select(Function(r) r("LEGAJO").ToString & ": " & r("COMENTARIOS").ToString))
        f.Close()
    End Sub

    ''' <summary>
    ''' The running mail server process; Nothing until the first Correo call and again after
    ''' TerminarCorreo.
    ''' </summary>
    Private Shared servidorCorreo As Process
    ''' <summary>
    ''' Every line the server printed, shared by all tests in the run; written from the process
    ''' output thread, so every read and write locks it.
    ''' </summary>
    Private Shared ReadOnly recibido As New Text.StringBuilder

    ''' <summary>
    ''' A mail server on 127.0.0.1 (Debian's aiosmtpd, which prints what it receives) set as the
    ''' program's SMTP server (Archivos > Servidor SMTP's data); what it received so far.
    ''' </summary>
    Public Shared Function Correo() As Text.StringBuilder
        ' The server starts once per process; later calls only return the same builder, whose text
        ' keeps growing across tests.
        If servidorCorreo Is Nothing Then
            ' Binding to port 0 makes the system pick a free loopback port; the listener is
            ' stopped right after so the server can bind that same port.
            Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
            l.Start()
            Dim puerto = CType(l.LocalEndpoint, Net.IPEndPoint).Port
            l.Stop()
            ' "-u" keeps Python's output unbuffered, so each line reaches OutputDataReceived as
            ' soon as it is printed.
            servidorCorreo = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-u -m aiosmtpd -n -l 127.0.0.1:" & puerto) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            AddHandler servidorCorreo.OutputDataReceived, Sub(o, e)
                                                      SyncLock recibido
                                                          recibido.AppendLine(e.Data)
                                                      End SyncLock
                                                  End Sub
            ' Without this call no output events are raised and recibido stays empty.
            servidorCorreo.BeginOutputReadLine()
            ' Gives the server time to listen before anything sends mail; Esperar only waits for
            ' text, not for the port.
            Threading.Thread.Sleep(1500)
            ' Points the program's SMTP parameters at the local server and its port, with no SSL,
            ' so any mail the program sends during a test ends up in recibido.
            oPARAMETROS.UPDATE_SMTP("sueldos@municipio.example", "", "", "127.0.0.1", puerto, False, "SUELDOS")
        End If
        ' The caller may keep this reference and read it later; later output is appended to the
        ' same builder.
        Return recibido
    End Function

    Public Shared Sub TerminarCorreo()
        ' Killing only when the process still runs avoids an exception on an exited process;
        ' clearing the field lets a later Correo call start a new server.
        If servidorCorreo IsNot Nothing AndAlso Not servidorCorreo.HasExited Then servidorCorreo.Kill()
        servidorCorreo = Nothing
    End Sub

    ''' <summary>Waits until the mail server printed the text (a few seconds at most).</summary>
    Public Shared Function Esperar(texto As String) As Boolean
        ' Polls at most 50 times with 100 ms sleeps, about five seconds, then returns False; the
        ' lock is released before each sleep so the output thread can append.
        For i = 1 To 50
            SyncLock recibido
                If recibido.ToString.Contains(texto) Then Return True
            End SyncLock
            Threading.Thread.Sleep(100)
        Next
        Return False
    End Function

    ''' <summary>Types into a text box and leaves it with Tab, as a user does (its LostFocus runs).</summary>
    Public Shared Sub Escribir(f As Form, nombre As String, texto As String)
        ' Activating the form and focusing the control first, with DoEvents after, lets the focus
        ' change be processed before the text is set, as when a user clicks into the box.
        Dim c = Programa.Control(f, nombre)
        f.Activate()
        c.Focus()
        Application.DoEvents()
        c.Text = texto
        ' Moves focus forward as Tab does; the DoEvents after it lets the box's focus-loss
        ' handlers run, so a screen that fills other fields or enables buttons there does it
        ' before the caller reads them.
        f.SelectNextControl(c, True, True, True, True)
        Application.DoEvents()
    End Sub

    ''' <summary>Clicks a button as a user does: the focus moves to it first (the control left runs its LostFocus).</summary>
    Public Shared Sub Clic(f As Form, boton As String, Optional dialogo As Action(Of Form) = Nothing)
        ' Focusing the button first makes the control focused before it lose focus and run its
        ' handlers, which PerformClick alone does not do.
        Dim b = CType(Programa.Control(f, boton), Button)
        b.Focus()
        Application.DoEvents()
        ' The optional dialogo handler is passed on to Programa.Ejecutar with the click.
        Programa.Ejecutar(Sub() b.PerformClick(), dialogo)
    End Sub

    ''' <summary>Answers a folder dialog with a folder.</summary>
    Public Shared Sub ElegirCarpeta(dialogo As Form, ruta As String)
        ' The folder dialog's window is a private nested DialogForm of the library's CommonDialog;
        ' its non-public "owner" field holds the FolderBrowserDialog component the program reads
        ' SelectedPath from.
        Dim campos = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim owner = CType(GetType(Form).Assembly.GetType("System.Windows.Forms.CommonDialog+DialogForm").GetField("owner", campos).GetValue(dialogo), FolderBrowserDialog)
        owner.SelectedPath = ruta
        ' Setting DialogResult closes the modal window with OK, as the dialog's OK button would.
        dialogo.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>Answers an InputBox: types the text and accepts.</summary>
    Public Shared Sub Responder(dialogo As Form, texto As String)
        ' Searches the dialog's direct children and their children only, taking the first TextBox;
        ' a box nested deeper would not be found.
        Dim caja = dialogo.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(c.Controls.Cast(Of Control))).OfType(Of TextBox).First()
        caja.Text = texto
        ' Accepts with the form's AcceptButton when one is set, otherwise with the first button in
        ' the same two levels whose DialogResult is OK; First throws when neither exists.
        If dialogo.AcceptButton IsNot Nothing Then
            dialogo.AcceptButton.PerformClick()
        Else
            dialogo.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(c.Controls.Cast(Of Control))).OfType(Of Button).First(Function(b) b.DialogResult = DialogResult.OK).PerformClick()
        End If
    End Sub

    ''' <summary>Answers a save/open file dialog with a full path.</summary>
    Public Shared Sub ElegirArchivo(dialogo As Form, ruta As String)
        Dim campos = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        ' Same private owner field as in ElegirCarpeta, here holding an open or save FileDialog.
        Dim owner = GetType(Form).Assembly.GetType("System.Windows.Forms.CommonDialog+DialogForm").GetField("owner", campos).GetValue(dialogo)
        ' Typing the path into the dialog's private file name box and clicking its open/save
        ' button makes the dialog take the name as if typed by a user, so its own handling of the
        ' name applies.
        CType(GetType(FileDialog).GetField("fileNameComboBox", campos).GetValue(owner), ComboBox).Text = ruta
        CType(GetType(FileDialog).GetField("openSaveButton", campos).GetValue(owner), Button).PerformClick()
    End Sub
End Class

''' <summary>
''' Every test calls DatosFGH.Preparar first, so whichever test runs first creates the data and runs
''' the payroll, and the rest reuse it; several tests change shared data (SICOSS flags, SAC,
''' activity codes, planilla numbers), and the asserts that read them are written so that the order
''' of tests does not matter.
''' </summary>
Public Class JobsFGHTests

    ''' <summary>
    ''' Runs after every test of the class, stopping the mail server F08 may have started.
    ''' </summary>
    <OneTimeTearDown>
    Public Sub TerminarCorreo()
        DatosFGH.TerminarCorreo()
    End Sub

    ''' <summary>The records of this area's employees in a text file the program wrote.</summary>
    Private Shared Function Renglones(archivo As String) As String()
        ' Keeps only lines that begin with the two CUILs Crear gave its employees, so lines of
        ' other employees in the same database are ignored.
        Return File.ReadAllLines(archivo).Where(Function(l) l.StartsWith("27300000014") OrElse l.StartsWith("20300000025")).ToArray()
    End Function

    ''' <summary>The texts and numbers of an .xlsx file the program wrote (its shared strings and sheets).</summary>
    Private Shared Function TextoXlsx(archivo As String) As String
        ' An .xlsx is a zip; every entry under "xl/" is read as raw XML and joined with line
        ' feeds, so the tests can look for substrings whether a text lies in shared strings or in
        ' a sheet.
        Using z = IO.Compression.ZipFile.OpenRead(archivo)
            Return String.Join(vbLf, z.Entries.Where(Function(e) e.FullName.StartsWith("xl/")).Select(Function(e) New StreamReader(e.Open()).ReadToEnd()))
        End Using
    End Function

    <Test>
    Public Sub F01_SICOSS42_ArchivoConElRegistroDeCadaEmpleado()
        ' The menu item's screen writes one fixed-width record per employee; the file is named
        ' through the file dialog handler.
        DatosFGH.Preparar()
        Dim m = Programa.AbrirMenu()
        Programa.Ejecutar(Sub() Programa.Item(m, "ExportaraSICOSS42ToolStripMenuItem").PerformClick())
        Dim f = Programa.Hijo("frmListadosDeclaracionesJuradas931v42")
        Dim archivo = Path.Combine(Programa.Carpeta, "SICOSS_2035_03.txt")
        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdExportar"), Button).PerformClick(), Sub(d) DatosFGH.ElegirArchivo(d, archivo))
        f.Close()
        Dim r = Renglones(archivo)
        Assert.AreEqual(2, r.Length)
        ' Each record of the export is 499 characters long.
        Assert.IsTrue(r.All(Function(l) l.Length = 499))
        ' CUIL, name(30), spouse, children, situation, condition, activity, zone, % additional, contract, social work, adherents
        Assert.AreEqual("20300000025BENITEZ FGH, BRUNO            F00010104951" & "00,00" & "00812570700", r(1).Substring(0, 69))
        ' 120000,00 is the second employee's basic amount; the pension and the attachment are not
        ' part of it.
        Assert.AreEqual("   120000,00", r(1).Substring(81, 12))   ' remuneración imponible 1
        ' The 5000 of the non-remunerative concept inserted with value "5000".
        Assert.AreEqual("     5000,00", r(1).Substring(405, 12))  ' conceptos no remunerativos
        Assert.AreEqual("   120000,00", r(1).Substring(438, 12))  ' remuneración imponible 9
    End Sub

    <Test>
    Public Sub F04_SICORE_ArchivoConLaRetencionDeGanancias()
        DatosFGH.Preparar()
        Dim m = Programa.AbrirMenu()
        Programa.Ejecutar(Sub() Programa.Item(m, "ListadosMovimientosExportarSICOREToolStripMenuItem").PerformClick())
        Dim f = Programa.Hijo("frmListadosDeclaracionesJuradasSICORE")
        ' Processing fills the screen before export; the total retention box read afterwards comes
        ' from it.
        Programa.Ejecutar(Sub() CType(Programa.Item(f, "ProcesarToolStripButton"), ToolStripButton).PerformClick())
        Dim archivo = Path.Combine(Programa.Carpeta, "SICORE_203503.TXT")
        Programa.Ejecutar(Sub() CType(Programa.Item(f, "ExportarToolStripButton"), ToolStripButton).PerformClick(), Sub(d) DatosFGH.ElegirArchivo(d, archivo))
        Dim total = Programa.Control(f, "txtRetenciones").Text
        f.Close()
        ' Only the first employee has a withholding, so exactly one line carries that CUIL.
        Dim r = File.ReadAllLines(archivo).Where(Function(l) l.Contains("27300000014")).ToArray()
        Assert.AreEqual(1, r.Length)
        Assert.AreEqual(145, r(0).Length)
        StringAssert.StartsWith("0731/03/2035", r(0))
        ' 92499.50 is the first employee's net: 100000 basic − 11000 pension + 5000
        ' non-remunerative − 1500.50 withheld.
        Assert.AreEqual("        92499.50" & "0787160" & "1", r(0).Substring(28, 24))   ' neto of the payslip, tax, regime, operation
        Assert.AreEqual("       1500.50", r(0).Substring(79, 14))                      ' withheld
        Assert.AreEqual("86" & "27300000014         ", r(0).Substring(109, 22))          ' CUIL
        ' The screen shows the total with a comma as decimal separator, while the file uses a
        ' point.
        Assert.AreEqual("1500,50", total)
    End Sub

    <Test>
    Public Sub F05_LibroDeSueldosDigital_ArchivoSJ()
        DatosFGH.Preparar()
        Dim m = Programa.AbrirMenu()
        Programa.Ejecutar(Sub() Programa.Item(m, "ListadosRegimenLibroSueldosDigitalToolStripMenuItem2").PerformClick())
        Dim f = Programa.Hijo("frmListados_movimientos_lsd_v41b")
        Dim archivo = Path.Combine(Programa.Carpeta, "SICOSS_2035_03.TXT")
        ' The dialog handler runs on BeginInvoke, so each form is answered after it finishes
        ' loading; forms are told apart by Name, and any other form is taken as the file dialog.
        ' The list gives the answers of the message boxes in order.
        Programa.Ejecutar(Sub() CType(Programa.Item(f, "GenerarToolStripButton1"), ToolStripButton).PerformClick(),
                          Sub(d) d.BeginInvoke(Sub()
                                                   Select Case d.Name
                                                       Case "frmSJ_ListadosMovimientosGenerarLSDGrupo"
                                                           ' Selects the first group in the list.
                                                           CType(Programa.Control(d, "lv"), ListView).Items(0).Selected = True
                                                           CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                                                       Case "frmSJ_ListadosMovimientosGenerarLSDTipo"
                                                           CType(Programa.Control(d, "optSJ"), RadioButton).Checked = True
                                                           CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                                                       Case Else
                                                           DatosFGH.ElegirArchivo(d, archivo)
                                                   End Select
                                               End Sub), {DialogResult.Yes, DialogResult.OK, DialogResult.OK})
        f.Close()
        ' Split on CRLF only, so a line keeps any other line-ending characters it holds.
        Dim lineas = File.ReadAllText(archivo).Split({vbCrLf}, StringSplitOptions.None)
        ' header: type, CUIT, identification, period, monthly, liquidation, base days, workers
        StringAssert.StartsWith("01" & oORGANIZACION.SELECT_PARAMETROS_CUIT().Replace("-", "") & "SJ" & "203503" & "M" & DatosFGH.Liquidacion.ToString("00000") & "30", lineas(0))
        Dim r = lineas.Where(Function(l) l.Contains("27300000014")).ToArray()
        ' One 02 record, then one 03 record for each of the first employee's four concepts (basic,
        ' pension, non-remunerative, withholding), then one 04 record.
        Assert.AreEqual({"02", "03", "03", "03", "03", "04"}, r.Select(Function(l) l.Substring(0, 2)).ToArray(), String.Join(" | ", Programa.Mensajes))
    End Sub

    <Test>
    Public Sub F06_RegimenInformacion27260_ArchivoDelMes()
        DatosFGH.Preparar()
        Dim m = Programa.AbrirMenu()
        Programa.Ejecutar(Sub() Programa.Item(m, "ListadosRegimenInformacion27260ToolStripMenuItem10").PerformClick())
        Dim f = Programa.Hijo("frmListadosDeclaracionesJuradasRegimenInformacion27260")
        Programa.Ejecutar(Sub() CType(Programa.Item(f, "ProcesarToolStripButton"), ToolStripButton).PerformClick())
        ' The file is named after year and month of the active period.
        Dim archivo = Path.Combine(Programa.Carpeta, "2035_03.TXT")
        Programa.Ejecutar(Sub() CType(Programa.Item(f, "ExportarToolStripButton"), ToolStripButton).PerformClick(), Sub(d) DatosFGH.ElegirArchivo(d, archivo))
        f.Close()
        Dim r = File.ReadAllLines(archivo).Where(Function(l) l.Contains("27300000014")).ToArray()
        Assert.AreEqual(1, r.Length, String.Join(" | ", Programa.Mensajes))
        ' The line begins with the period, the stored CUIT without dashes and the stored
        ' organization name.
        StringAssert.StartsWith("203503" & oORGANIZACION.SELECT_PARAMETROS_CUIT().Replace("-", "") & oORGANIZACION.SELECT_PARAMETROS_NOMBRE(), r(0))
        ' CUIL, total, remunerative (100000 - 11000 - 1500.50) and non-remunerative mass, rates
        Assert.AreEqual("27300000014" & "         9249950" & "         8749950" & "          500000" & "1900" & "1000", r(0).Substring(117, 67))
    End Sub

    <Test>
    Public Sub F07_RegimenInformacion27260Anual_UnArchivoPorMes()
        DatosFGH.Preparar()
        Dim m = Programa.AbrirMenu()
        Programa.Ejecutar(Sub() Programa.Item(m, "ListadosRegimenInformacion27260AnualToolStripMenuItem10").PerformClick())
        Dim f = Programa.Hijo("frmListadosDeclaracionesJuradasRegimenInformacion27260Anio")
        ' The boxes are set directly, without Escribir, so no focus-loss handler of theirs runs
        ' before the export.
        Programa.Control(f, "txtPeriodo_desde").Text = "2035/02"
        Programa.Control(f, "txtPeriodo_hasta").Text = "2035/03"
        Dim carpeta = Path.Combine(Programa.Carpeta, "L27260")
        ' A folder of its own, so the assert can expect the folder to hold nothing but this
        ' export.
        Directory.CreateDirectory(carpeta)
        Programa.Ejecutar(Sub() CType(Programa.Item(f, "ExportarToolStripButton1"), ToolStripButton).PerformClick(), Sub(d) DatosFGH.ElegirCarpeta(d, carpeta))
        f.Close()
        ' The range covers February and March, but only March has the liquidation Crear made, and
        ' the test expects a file for March alone.
        Assert.AreEqual({"2035_03.TXT"}, Directory.GetFiles(carpeta).Select(Function(x) Path.GetFileName(x)).ToArray(), String.Join(" | ", Programa.Mensajes))
        Dim r = File.ReadAllLines(Path.Combine(carpeta, "2035_03.TXT")).Where(Function(l) l.Contains("20300000025")).ToArray()
        ' For the second employee: net 120000 − 13200 + 5000 = 111800.00, remunerative 120000 −
        ' 13200 = 106800.00; the 3000 attachment is in neither.
        Assert.AreEqual("20300000025" & "        11180000" & "        10680000" & "          500000" & "1900" & "1000", r(0).Substring(117, 67))
    End Sub

    <Test>
    Public Sub F07b_RegimenInformacion27260Anual_HastaAnteriorAlDesdeSeRechaza()
        DatosFGH.Preparar()
        Dim m = Programa.AbrirMenu()
        Programa.Ejecutar(Sub() Programa.Item(m, "ListadosRegimenInformacion27260AnualToolStripMenuItem10").PerformClick())
        Dim f = Programa.Hijo("frmListadosDeclaracionesJuradasRegimenInformacion27260Anio")
        Programa.Control(f, "txtPeriodo_desde").Text = "2035/03"
        Programa.Control(f, "txtPeriodo_hasta").Text = "2035/01"
        ' Cleared so the only message left is the one the rejected export raises.
        Programa.Mensajes.Clear()
        Programa.Ejecutar(Sub() CType(Programa.Item(f, "ExportarToolStripButton1"), ToolStripButton).PerformClick(), Sub(d) DatosFGH.ElegirCarpeta(d, Programa.Carpeta))
        ' Read before closing: the period box, the exit button and the cursor must be back to
        ' normal after the rejection.
        Dim usable = Programa.Control(f, "txtPeriodo_hasta").Enabled AndAlso Programa.Item(f, "SalirToolStripButton1").Enabled AndAlso f.Cursor Is Cursors.Default
        f.Close()
        Assert.AreEqual({"Período inválido."}, Programa.Mensajes.ToArray())
        Assert.IsTrue(usable)   ' the periods can be corrected and the screen left
    End Sub

    <Test>
    Public Sub F08_PadronRUL_MuestraYExportaAExcel()
        DatosFGH.Preparar()
        Dim m = Programa.AbrirMenu()
        Programa.Ejecutar(Sub() Programa.Item(m, "ListadosExportarPadronRULToolStripMenuItem").PerformClick())
        Dim f = Programa.Hijo("frmListadosMovimientosInformeRUL")
        Programa.Ejecutar(Sub() CType(Programa.Item(f, "MostrarToolStripButton"), ToolStripButton).PerformClick())
        ' Rows are matched on the LEGAJO column of their bound DataRowView, so rows of other
        ' employees in the grid are ignored.
        Dim filas = CType(Programa.Control(f, "dg"), DataGridView).Rows.Cast(Of DataGridViewRow).Where(Function(r) DatosFGH.Legajos.Contains(CLng(CType(r.DataBoundItem, DataRowView)("LEGAJO")))).ToList()
        Assert.AreEqual(2, filas.Count)
        ' "ACTIVO" is the SICOSS situation text inserted for each legajo in Crear.
        Assert.AreEqual("ACTIVO", CType(filas(0).DataBoundItem, DataRowView)("ESTADO"))
        Dim archivo = Path.Combine(Programa.Carpeta, "RUL.XLSX")
        Programa.Ejecutar(Sub() CType(Programa.Item(f, "ExcelToolStripButton1"), ToolStripButton).PerformClick(), Sub(d) DatosFGH.ElegirArchivo(d, archivo))
        Dim texto = TextoXlsx(archivo)
        StringAssert.Contains("BENITEZ FGH, BRUNO", texto)
        ' The export carries the organization's stored CUIT, whatever value it has.
        StringAssert.Contains(oORGANIZACION.SELECT_PARAMETROS_CUIT(), texto)
        ' Called before the mail button so the program's SMTP parameters already point at the
        ' local server when it sends.
        Dim recibido = DatosFGH.Correo()
        Programa.Ejecutar(Sub() CType(Programa.Item(f, "MailToolStripButton2"), ToolStripButton).PerformClick())
        f.Close()
        ' Waits for the recipient address to show up in the server's output, up to about five
        ' seconds.
        Assert.IsTrue(DatosFGH.Esperar("rul@siap.misiones.gob.ar"), String.Join(" | ", Programa.Mensajes))
        StringAssert.Contains("PADRON DE PERSONAL PARA RUL", recibido.ToString)
    End Sub

    <Test>
    Public Sub F08_PadronRUL_OtroPeriodoDespuesDeMostrar_NoExportaLoMostrado()
        DatosFGH.Preparar()
        Dim m = Programa.AbrirMenu()
        Programa.Ejecutar(Sub() Programa.Item(m, "ListadosExportarPadronRULToolStripMenuItem").PerformClick())
        Dim f = Programa.Hijo("frmListadosMovimientosInformeRUL")
        Programa.Ejecutar(Sub() CType(Programa.Item(f, "MostrarToolStripButton"), ToolStripButton).PerformClick())
        Assert.IsTrue(CType(Programa.Item(f, "ExcelToolStripButton1"), ToolStripButton).Enabled)
        ' Typed with Escribir so the period box's focus-loss handler runs, as when a user changes
        ' the period after showing one.
        DatosFGH.Escribir(f, "txtPeriodo", "2035/04")
        Dim excel = CType(Programa.Item(f, "ExcelToolStripButton1"), ToolStripButton).Enabled
        Dim mail = CType(Programa.Item(f, "MailToolStripButton2"), ToolStripButton).Enabled
        Dim filas = CType(Programa.Control(f, "dg"), DataGridView).Rows.Count
        f.Close()
        ' Both buttons go disabled and the grid is emptied once the period differs from the one
        ' shown.
        Assert.AreEqual({False, False}, {excel, mail})
        Assert.AreEqual(0, filas)
    End Sub

    <Test>
    Public Sub F09_InformeABL_EmpleadosConElConceptoYExcel()
        DatosFGH.Preparar()
        Dim m = Programa.AbrirMenu()
        Programa.Ejecutar(Sub() Programa.Item(m, "ListadosExportarInformeABLToolStripMenuItem").PerformClick())
        Dim f = Programa.Hijo("frmListadosInformeABL")
        ' Escribir makes the concept box's focus-loss handler fill in the description checked
        ' next.
        DatosFGH.Escribir(f, "txtCodigo", DatosFGH.Jubilacion.ToString)
        Assert.AreEqual("JUBILACION FGH", Programa.Control(f, "txtDescripcion_concepto").Text)
        Dim archivo = Path.Combine(Programa.Carpeta, "ABL.XLSX")
        Programa.Ejecutar(Sub() CType(Programa.Item(f, "ExportarExcelToolStripButton"), ToolStripButton).PerformClick(), Sub(d) DatosFGH.ElegirArchivo(d, archivo))
        Dim total = Programa.Control(f, "txtTotal_monto").Text
        f.Close()
        ' The pension of both employees: 11000 + 13200 = 24200, shown with a point for thousands
        ' and a comma for decimals.
        Assert.AreEqual("24.200,00", total)
        StringAssert.Contains("ALVAREZ FGH, ANA", TextoXlsx(archivo))
    End Sub

    <Test>
    Public Sub F10_ListaJudicialesMensual_ArchivoParaElBanco()
        DatosFGH.Preparar()
        Dim m = Programa.AbrirMenu()
        Programa.Ejecutar(Sub() Programa.Item(m, "ListadosExportarRetencionJudicialNuevaBancaToolStripMenuItem11").PerformClick())
        Dim f = Programa.Hijo("frmMovimientosListasAcreditacionJudicialesMensual")
        Programa.Ejecutar(Sub() CType(Programa.Item(f, "ProcesarToolStripButton"), ToolStripButton).PerformClick())
        Dim archivo = Path.Combine(Programa.Carpeta, "LISTA JU.TXT")
        ' The answers list holds Yes then OK, given to the message boxes in the order they open.
        Programa.Ejecutar(Sub() CType(Programa.Item(f, "ExportarToolStripButton"), ToolStripButton).PerformClick(), Sub(d) DatosFGH.ElegirArchivo(d, archivo), {DialogResult.Yes, DialogResult.OK})
        f.Close()
        Dim r = File.ReadAllLines(archivo).Where(Function(l) l.Contains("JUZGADO FGH")).ToArray()
        ' line, agency, holder(64), account, CBU, amount, new accounts: tab separated
        Assert.AreEqual({"", "JUZGADO FGH".PadRight(64), "4-123-0001234-5", "", "3000.00", ""}, r.Single().Split(ControlChars.Tab).Skip(1).ToArray(), String.Join(" | ", Programa.Mensajes))
    End Sub

    <Test>
    Public Sub G01_NumerosDePlanilla_CambiaElNumeroDelArea()
        DatosFGH.Preparar()
        Dim m = Programa.AbrirMenu()
        Programa.Ejecutar(Sub() Programa.Item(m, "MovimientosContabilidadNumerosDePlanillaToolStripMenuItem").PerformClick())
        Dim f = Programa.Hijo("frmContabilidadMovimientosPlanillas")
        ' The year box starts at the active year.
        Assert.AreEqual("2035", Programa.Control(f, "txtAnio").Text)
        DatosFGH.Clic(f, "cmdCargar")
        Dim lv = CType(Programa.Control(f, "lv"), ListView)
        ' Single: exactly one row must show area code 140 in its fifth column; its sixth shows the
        ' description and its seventh the planilla number.
        Dim item = lv.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(4).Text = "140")
        Assert.AreEqual("AREA FGH", item.SubItems(5).Text)
        ' Focusing the list before selecting matches a user's click, so the list's selection
        ' handling sees the row while the list has focus.
        lv.Focus()   ' the user clicks the row
        Application.DoEvents()
        item.Selected = True
        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdModificar"), Button).PerformClick(),
                          Sub(d)
                              Programa.Control(d, "txtNumero").Text = "777"
                              CType(Programa.Control(d, "cmdAplicar"), Button).PerformClick()
                          End Sub)
        f.Close()
        ' The row shows the new number zero-padded to six digits, 777 as 000777.
        Assert.AreEqual("000777", item.SubItems(6).Text, String.Join(" | ", Programa.Mensajes))
        ' Every receipt of area 140 in 2035 must carry 777, so the distinct numbers are exactly
        ' one.
        Dim planillas = Programa.Consultar("SELECT DISTINCT NUMERO_PLANILLA FROM LIQUIDACIONES_RECIBOS WHERE ANIO = 2035 AND CODIGO_AREA = 140")
        Assert.AreEqual(1, planillas.Rows.Count)
        Assert.AreEqual(777, CInt(planillas.Rows(0)(0)))
    End Sub

    <Test>
    Public Sub G02_ExportarASistemaContable_CarpetaDelPeriodo()
        DatosFGH.Preparar()
        Dim m = Programa.AbrirMenu()
        Programa.Ejecutar(Sub() Programa.Item(m, "ExportarSistemaContableToolStripMenuItem").PerformClick())
        Dim f = Programa.Hijo("frmContabilidadExportar")
        ' The Excel files follow templates kept by Listados > Exportar a Excel; the bank lists are another job's.
        CType(Programa.Control(f, "chkIncluirArchivosXLSXs"), CheckBox).Checked = False
        CType(Programa.Control(f, "chkIncluirListasAcreditacionTXT"), CheckBox).Checked = False
        Programa.Ejecutar(Sub() CType(Programa.Item(f, "ExportarToolStripButton"), ToolStripButton).PerformClick(), Sub(d) DatosFGH.ElegirCarpeta(d, Programa.Carpeta))
        f.Close()
        ' The folder name is "Sueldos" plus month and year, 03 and 2035.
        Dim carpeta = Path.Combine(Programa.Carpeta, "Sueldos032035")
        StringAssert.StartsWith("Se ha creado la carpeta", Programa.Mensajes.Last())
        Assert.AreEqual(7, Directory.GetFiles(carpeta).Length)
        ' area, sheet, account, amount (deductions subtract)
        Dim csu = File.ReadAllLines(Path.Combine(carpeta, "2035030" & DatosFGH.Liquidacion & ".csu")).Where(Function(l) l.StartsWith("140 ")).ToArray()
        ' Read from the database rather than assumed, so the assert holds whether or not G01
        ' already changed the number.
        Dim planilla = CInt(Programa.Consultar("SELECT MAX(NUMERO_PLANILLA) FROM LIQUIDACIONES_RECIBOS WHERE ANIO = 2035 AND CODIGO_AREA = 140").Rows(0)(0)).ToString("000000")
        ' Account 140 holds the basics 100000 + 120000 = 220000; account 141 the pensions 11000 +
        ' 13200 = 24200, negative because deductions subtract.
        Assert.AreEqual({"140            " & planilla & "        0140           220000.00", "140            " & planilla & "        0141           -24200.00"}, csu)
        Assert.IsTrue(File.ReadAllText(Path.Combine(carpeta, "LIBRO DE SUELDOS - PERIODO 03-2035 - LIQUIDACION 0" & DatosFGH.Liquidacion & ".pdf")).StartsWith("%PDF"))
    End Sub

    Private Shared Function Recibos(legajo As Long) As String
        ' Lists a legajo's receipts as year/month-liquidation with no zero padding, e.g.
        ' "2035/3-1", joined by commas.
        Return String.Join(",", Programa.Consultar("SELECT ANIO, MES, LIQUIDACION FROM LIQUIDACIONES_RECIBOS WHERE LEGAJO = " & legajo).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & "/" & r(1).ToString & "-" & r(2).ToString))
    End Function

    <Test>
    Public Sub G03_RendicionTrimestral_CarpetaConLosArchivosComprimidos()
        DatosFGH.Preparar()
        Dim m = Programa.AbrirMenu()
        Programa.Ejecutar(Sub() Programa.Item(m, "ContabilidadTrimestreDigitalToolStripMenuItem").PerformClick())
        Dim f = Programa.Hijo("frmExportarTrimestre")
        ' The screen opens on the first month of the quarter that holds the active March.
        Assert.AreEqual("2035/01", Programa.Control(f, "txtPeriodo").Text)
        Programa.Ejecutar(Sub() CType(Programa.Item(f, "ExportarToolStripButton"), ToolStripButton).PerformClick(), Sub(d) DatosFGH.ElegirCarpeta(d, Programa.Carpeta))
        f.Close()
        ' The folder name is "Trimestre" plus the quarter's first month and its year.
        Dim carpeta = Path.Combine(Programa.Carpeta, "Trimestre012035")
        Assert.IsTrue(Directory.Exists(carpeta), String.Join(" | ", Programa.Mensajes))
        StringAssert.StartsWith("Se ha creado la carpeta", Programa.Mensajes.Last())
        Using z = IO.Compression.ZipFile.OpenRead(Path.Combine(carpeta, "Maestro de Sueldos Trimestre2035-01.ZIP"))
            Assert.AreEqual(3, z.Entries.Count)   ' one per month of the quarter
        End Using
        Using z = IO.Compression.ZipFile.OpenRead(Path.Combine(carpeta, "Planilla Liquidacion Sueldos Trimestre 2035-01.ZIP"))
            Assert.AreEqual(3, z.Entries.Count)
        End Using
        StringAssert.Contains("BENITEZ FGH, BRUNO", TextoXlsx(Directory.GetFiles(carpeta, "*.XLSX").Single()))
    End Sub

    <Test>
    Public Sub H02_CambiarCodigoDeArea_EnTodasLasTablas()
        DatosFGH.Preparar()
        ' A separate area 150 is renamed, so area 140 and everything built on it stays as the
        ' other tests expect.
        oAREAS.INSERT(150, "AREA FGH 150")
        oAREAS_PARTICIONES.INSERT(150, 0, "PARTICION FGH 150")
        Dim m = Programa.AbrirMenu()
        Programa.Ejecutar(Sub() Programa.Item(m, "ModificacionCodigoAreaToolStripMenuItem11").PerformClick())
        Dim f = Programa.AbrirMenu().MdiChildren.First(Function(x) x.GetType().Name = "frmHerramientasCambioCodigoArea")   ' its Name says frmHerramientasCambioLegajo
        ' Escribir runs the code box's focus-loss handler, which fills in the original description
        ' checked next.
        DatosFGH.Escribir(f, "txtCodigo_area_original", "150")
        Assert.AreEqual("AREA FGH 150", Programa.Control(f, "txtDescripcion_original").Text)
        Programa.Control(f, "txtCodigo_area").Text = "151"
        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdIniciar"), Button).PerformClick(), Nothing, {DialogResult.Yes, DialogResult.OK})
        f.Close()
        Assert.AreEqual("El proceso ha concluído.", Programa.Mensajes.Last())
        ' One query returns three counts joined by "|": no area 150 is left, area 151 exists and
        ' its partition moved with it.
        Assert.AreEqual("0|1|1", Valor("SELECT CAST((SELECT COUNT(*) FROM AREAS WHERE CODIGO = 150) AS VARCHAR) + '|' + CAST((SELECT COUNT(*) FROM AREAS WHERE CODIGO = 151) AS VARCHAR) + '|' + CAST((SELECT COUNT(*) FROM AREAS_PARTICIONES WHERE CODIGO = 151) AS VARCHAR)"))
    End Sub

    <Test>
    Public Sub H04_CambiarCodigoDeConcepto_EnTodasLasTablas()
        DatosFGH.Preparar()
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Dim trs = cn.BeginTransaction()
            ' A concept outside the liquidated data, with an amount in 2035/06 liquidation 1 for
            ' the first employee, so renaming it touches nothing the other tests read.
            oCONCEPTOS.INSERT_CONCEPTOS(trs, 14020, "ADICIONAL FGH", "Importe()", "True", "True", "", "0", "0", "0", "0", Melrilia_Tipos_SM.mTipos.TiposConceptoENUM.REMUNERATIVO, False, 0, True, DBNull.Value, "0000/00", "9999/99", False, False, False, "", "", Date.Now, 0, 0,
                                        False, False, False, False, False, False, False, False, False, False, False, 0, False, "", "", "", New Collection, New Collection)
            oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE(trs, 2035, 6, 1, 14001, 14020, 10D, "", Date.Now)
            trs.Commit()
        End Using
        Dim m = Programa.AbrirMenu()
        Programa.Ejecutar(Sub() Programa.Item(m, "HerramientasCambiarCodigoConceptoToolStripMenuItem11").PerformClick())
        Dim f = Programa.Hijo("frmHerramientasCambioCodigoConcepto")
        Programa.Control(f, "txtCodigo_original").Text = "14020"
        ' 14004 is the withholding concept already inserted by Crear, so the tool must refuse it.
        Programa.Control(f, "txtCodigo_nuevo").Text = "14004"
        Programa.Mensajes.Clear()
        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdIniciar"), Button).PerformClick())
        Assert.AreEqual("El nuevo código ya existe.", Programa.Mensajes.Last())
        Programa.Control(f, "txtCodigo_nuevo").Text = "14021"
        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdIniciar"), Button).PerformClick(), Nothing, {DialogResult.Yes, DialogResult.OK})
        f.Close()
        Assert.AreEqual("ADICIONAL FGH", oCONCEPTOS.SELECT_DESCRIPCION(14021))
        Assert.IsFalse(oCONCEPTOS.EXISTE(14020))
        ' The amount row inserted above now carries the new code.
        Assert.AreEqual("14021", Valor("SELECT CODIGO FROM LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE WHERE ANIO = 2035 AND MES = 6 AND LEGAJO = 14001"))
    End Sub

    <Test>
    Public Sub H05_MoverLiquidacion_TodosLosRecibosAOtroPeriodoYDeVuelta()
        DatosFGH.Preparar()
        Dim m = Programa.AbrirMenu()
        ' Liquidation number padded to two digits, the form the move tool takes, e.g.
        ' "2035/03-01".
        Dim origen = "2035/03-" & DatosFGH.Liquidacion.ToString("00")
        ' Two moves: to 2035/05-01 and back, so the receipts end where the other tests read them.
        For Each mover In {New String() {origen, "2035/05-01"}, New String() {"2035/05-01", origen}}
            Programa.Ejecutar(Sub() Programa.Item(m, "HerramientasMoverLiquidaciónToolStripMenuItem").PerformClick(),
                              Sub(d) d.BeginInvoke(Sub()
                                                       Programa.Control(d, "txtPeriodo_origen").Text = mover(0)
                                                       Programa.Control(d, "txtPeriodo_destino").Text = mover(1)
                                                       CType(Programa.Control(d, "cmdIniciar"), Button).PerformClick()
                                                       d.Close()
                                                   End Sub))
            ' Removing the zeros turns "2035/05-01" into "2035/5-1", the unpadded form Recibos
            ' returns.
            Assert.AreEqual(mover(1).Replace("/0", "/").Replace("-0", "-"), Recibos(14001), String.Join(" | ", Programa.Mensajes))
            ' Month from characters five and six and liquidation from the eighth on, so the target
            ' liquidation exists after each move.
            Assert.IsTrue(oLIQUIDACIONES.EXISTE_LIQUIDACIONES(2035, CShort(mover(1).Substring(5, 2)), CShort(mover(1).Substring(8))))
        Next
    End Sub


    <Test>
    Public Sub H06_MoverRecibo_UnLegajoAOtraLiquidacion()
        DatosFGH.Preparar()
        Dim destino As Short
        ' A second liquidation of the same month; destino starts at 0 and the code relies on
        ' INSERT handing the new number back through it, as it does for Liquidacion.
        oLIQUIDACIONES.INSERT(DatosFGH.Anio, DatosFGH.Mes, destino, "COMPLEMENTARIA", New Date(2035, 3, 31), DatosFGH.Tipo, DatosFGH.Grupo, New Date(2035, 3, 31), "", "", False, 0, New Date(2035, 3, 1), New Date(2035, 3, 31), New Date(2035, 4, 5))
        Dim m = Programa.AbrirMenu()
        Programa.Ejecutar(Sub() Programa.Item(m, "MoverReciboToolStripMenuItem9").PerformClick(),
                          Sub(d) d.BeginInvoke(Sub()
                                                   ' Three forms open in turn and are told apart by
                                                   ' Name: the tool itself, the receipt search and the
                                                   ' target-period dialog.
                                                   Select Case d.Name
                                                       Case "frmHerramientasMoverRecibos"
                                                           CType(Programa.Item(d, "BuscarToolStripButton1"), ToolStripButton).PerformClick()
                                                           CType(Programa.Item(d, "MoverRecibosToolStripButton"), ToolStripButton).PerformClick()
                                                           d.Close()
                                                       Case "frmSJ_Buscar_recibo1"
                                                           Programa.Control(d, "txtLegajo").Text = "14002"
                                                           CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                                                       Case "frmHerramientasMoverRecibosDonde"
                                                           Programa.Control(d, "txtPeriodo").Text = "2035/03-" & destino.ToString("00")
                                                           CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                                                   End Select
                                               End Sub), {DialogResult.Yes, DialogResult.OK})   ' Mono's Yes/No box: the answer is given as Yes
        Assert.AreEqual("2035/3-" & destino, Recibos(14002), String.Join(" | ", Programa.Mensajes))
        Assert.AreEqual("2035/3-" & DatosFGH.Liquidacion, Recibos(14001))
        ' The moved receipt keeps its four concept lines: basic, pension, non-remunerative sum and
        ' attachment.
        Assert.AreEqual("4", Valor("SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LEGAJO = 14002 AND LIQUIDACION = " & destino))
        ' back where the other jobs read it, through the tool's own move
        Programa.SM.GetType("SM.oHerramientasMoverRecibos").GetMethod("Mover").Invoke(Nothing, {"2035/03-" & destino.ToString("00"), "2035/03-" & DatosFGH.Liquidacion.ToString("00"), 14002L})
    End Sub

    <Test>
    Public Sub H13_AsistenteAdicionalEspecial_ConceptoFijoDelLegajo()
        DatosFGH.Preparar()
        Dim m = Programa.AbrirMenu()
        Programa.Ejecutar(Sub() Programa.Item(m, "HerramientasAsistentesAdicinoalEspecialToolStripMenuItem11").PerformClick())
        Dim f = Programa.Hijo("frmHerramientasAsistentesAdicionalesEspeciales")
        Programa.Control(f, "txtLegajo").Text = "14001"
        ' The amount uses a comma as decimal separator.
        Programa.Control(f, "txtImporte_adicional").Text = "2500,50"
        Programa.Control(f, "txtCodigo").Text = "14040"
        Programa.Control(f, "txtDescripcion_concepto").Text = "ADICIONAL ESPECIAL FGH"
        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdGrabar"), Button).PerformClick())
        StringAssert.StartsWith("Se generó el concepto fijo", Programa.Mensajes.Last())
        Assert.AreEqual("ADICIONAL ESPECIAL FGH", oCONCEPTOS.SELECT_DESCRIPCION(14040))
        Assert.AreEqual("2500,50", CDec(Valor("SELECT IMPORTE FROM LEGAJOS_CONCEPTOS_FIJOS_IMPORTE WHERE LEGAJO = 14001 AND CODIGO = 14040")).ToString("0.00"))
        ' The fixed concept starts in the active period.
        Assert.AreEqual("2035/03", Valor("SELECT DESDE FROM LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA WHERE LEGAJO = 14001 AND CODIGO = 14040"))
    End Sub

    <Test>
    Public Sub H14_AsistenteNoRemunerativo_CreaElConcepto()
        DatosFGH.Preparar()
        Dim m = Programa.AbrirMenu()
        Programa.Ejecutar(Sub() Programa.Item(m, "HerramientasAsistenteConceptosNoRemunerativosToolStripMenuItem11").PerformClick())
        Dim f = Programa.Hijo("frmHerramientasAsistentesConceptosNoRemunerativos")
        Programa.Control(f, "txtCodigo").Text = "14041"
        Programa.Control(f, "txtDescripcion_concepto").Text = "SUMA NO REMUNERATIVA FGH"
        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdGrabar"), Button).PerformClick())
        StringAssert.StartsWith("Se generó el concepto", Programa.Mensajes.Last())
        ' Description, start period, amount formula and type are read back joined by "|" in one
        ' query.
        Assert.AreEqual("SUMA NO REMUNERATIVA FGH|2035/03|PRECIO * CANTIDAD * PORCENTAJE / 100.00|4", Valor("SELECT DESCRIPCION + '|' + DESDE + '|' + FORMULA_MONTO + '|' + CAST(TIPO AS VARCHAR) FROM CONCEPTOS WHERE CODIGO = 14041"))
    End Sub

    <Test>
    Public Sub H20_GenerarTablaPrestadores_YaExiste()
        DatosFGH.Preparar()
        Herramienta("GenerarTABLAPRESTADORESToolStripMenuItem")
        ' The tool leaves exactly two messages, the second naming TABLA_PRESTADORES.
        Assert.AreEqual(2, Programa.Mensajes.Count)
        StringAssert.Contains("TABLA_PRESTADORES", Programa.Mensajes(1))
        Assert.AreEqual("0", Valor("SELECT COUNT(*) FROM TABLA_PRESTADORES WHERE REGISTRO < 0"))
    End Sub

    <Test>
    Public Sub H21_FormatoDeListaDeAcreditacion_2021YViejo()
        DatosFGH.Preparar()
        Herramienta("CambiarAListaDeAcreditaciónFormato2021ToolStripMenuItem")
        Assert.AreEqual(Melrilia_Tipos_SM.mTipos.TiposFormatoAcreditacionENUM.Nuevo, oPARAMETROS.SELECT_FORMATO_LISTA_ACREDITACION())
        Herramienta("CambiarAListaDeAcreditaciónFormatoViejoToolStripMenuItem")
        ' The format ends back at Viejo.
        Assert.AreEqual(Melrilia_Tipos_SM.mTipos.TiposFormatoAcreditacionENUM.Viejo, oPARAMETROS.SELECT_FORMATO_LISTA_ACREDITACION())
    End Sub

    Private Shared Function Valor(sql As String) As String
        ' First column of the first row as text; Rows(0) throws when the query returns nothing.
        Return Programa.Consultar(sql).Rows(0)(0).ToString
    End Function

    ''' <summary>Clicks a Herramientas item, confirming and giving the tools key when asked.</summary>
    Private Shared Sub Herramienta(item As String, Optional clave As String = "<CLAVE_HERRAMIENTAS>")
        ' Messages are cleared so each call's asserts see only that tool's messages.
        Programa.Mensajes.Clear()
        ' Every dialog that opens is answered by Responder with the key, and the answers list
        ' gives the message boxes Yes, then OK, then OK.
        Programa.Ejecutar(Sub() Programa.Item(Programa.AbrirMenu(), item).PerformClick(), Sub(d) DatosFGH.Responder(d, clave), {DialogResult.Yes, DialogResult.OK, DialogResult.OK})
    End Sub

    <Test>
    Public Sub H07_DeclararSoloRemuneracion9_BorraLasRemuneraciones2a8()
        DatosFGH.Preparar()
        ' With a wrong key the tool reports an error and changes nothing, as the next assert
        ' checks on the basic concept.
        Herramienta("HerramientasExportarSoloR9ToolStripMenuItem10", "otra")
        StringAssert.Contains("Error en la clave", String.Join(" | ", Programa.Mensajes))
        Assert.AreEqual("1|1", Valor("SELECT CAST(SICOSS_TIPOREM2 AS VARCHAR) + '|' + CAST(SICOSS_TIPOREM8 AS VARCHAR) FROM CONCEPTOS WHERE CODIGO = 14001"))
        Herramienta("HerramientasExportarSoloR9ToolStripMenuItem10")
        Assert.AreEqual("0", Valor("SELECT COUNT(*) FROM CONCEPTOS WHERE CODIGO = 14001 AND (SICOSS_TIPOREM2 = 1 OR SICOSS_TIPOREM3 = 1 OR SICOSS_TIPOREM4 = 1 OR SICOSS_TIPOREM5 = 1 OR SICOSS_TIPOREM6 = 1 OR SICOSS_TIPOREM7 = 1 OR SICOSS_TIPOREM8 = 1)"))
        ' Only remuneration 9 stays set on the basic concept.
        Assert.AreEqual("True", Valor("SELECT SICOSS_TIPOREM9 FROM CONCEPTOS WHERE CODIGO = 14001"))
    End Sub

    <Test>
    Public Sub H08_AjustarSAC_IncluyeYExcluyeLosNoRemunerativos()
        DatosFGH.Preparar()
        Herramienta("HerramientasAjustarSACParaComputarANRTToolStripMenuItem")
        ' The non-remunerative concept is set to count for SAC.
        Assert.AreEqual("True", Valor("SELECT SAC FROM CONCEPTOS WHERE CODIGO = 14003"))
        Herramienta("HerramientasAjustarSACParaExcluírLosConceptosNoRemunerativosToolStripMenuItem")
        Assert.AreEqual("False", Valor("SELECT SAC FROM CONCEPTOS WHERE CODIGO = 14003"))
        ' The basic concept keeps SAC on both ways.
        Assert.AreEqual("True", Valor("SELECT SAC FROM CONCEPTOS WHERE CODIGO = 14001"))
    End Sub

    <Test>
    Public Sub H09_SCVO_FijaYRevierteParaTodoElPadron()
        DatosFGH.Preparar()
        Herramienta("HerramientasFijarLaCondiciónSeguroColectivoDeVidaParaTodoElPadrónToolStripMenuItem")
        ' Every legajo in the table, not only this area's, is set, and then reset.
        Assert.AreEqual("0", Valor("SELECT COUNT(*) FROM LEGAJOS WHERE SICOSS_SCVO = 0"))
        Herramienta("HerramientasRevertirElProcesoDeFijarSCVOToolStripMenuItem")
        Assert.AreEqual("0", Valor("SELECT COUNT(*) FROM LEGAJOS WHERE SICOSS_SCVO = 1"))
    End Sub

    <Test>
    Public Sub H10_CodigoDeActividad_905Y906ParaCadaEmpleado()
        DatosFGH.Preparar()
        Herramienta("CambiarCódigoDeActividadDeCadaEmpleadoC905ToolStripMenuItem")
        Assert.AreEqual("905", Valor("SELECT SICOSS_CODIGO_ACTIVIDAD FROM LEGAJOS WHERE LEGAJO = 14001"))
        Herramienta("CambiarCódigoDeActividadDeCadaEmpleadoC906ToolStripMenuItem")
        ' Every legajo in the table ends with activity 906.
        Assert.AreEqual("0", Valor("SELECT COUNT(*) FROM LEGAJOS WHERE SICOSS_CODIGO_ACTIVIDAD <> 906"))
    End Sub

    <Test>
    Public Sub H11_Remuneracion9EnNoRemunerativos_EstableceYRevierte()
        DatosFGH.Preparar()
        Herramienta("HerramientasEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem")
        Assert.AreEqual("True", Valor("SELECT SICOSS_TIPOREM9 FROM CONCEPTOS WHERE CODIGO = 14003"))
        Herramienta("HerramientasRevertirEstablecerRemuneración9EnConceptosNoRemunerativosToolStripMenuItem")
        Assert.AreEqual("False", Valor("SELECT SICOSS_TIPOREM9 FROM CONCEPTOS WHERE CODIGO = 14003"))
        ' Only the non-remunerative concept is reverted; the basic concept keeps remuneration 9.
        Assert.AreEqual("True", Valor("SELECT SICOSS_TIPOREM9 FROM CONCEPTOS WHERE CODIGO = 14001"))
    End Sub
End Class
