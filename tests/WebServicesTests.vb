Imports System.Diagnostics
Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' The jobs that call the maker's web services, against their stand-in (stubs/WebServices), which
''' this fixture starts on a free port of 127.0.0.1 with a data folder of its own and publishes
''' versions into as its README says; the program is pointed at it through its own settings
''' (CONFIGURACION.XML's wsVERSION, My.Settings' SM_WSSM_WSSM), given back afterwards. Ayuda's
''' version screens and update download (from a local FTP server of Debian's, pyftpdlib), and
''' Listados > Recibos > Web Service WSSM on a liquidation of 2044 run through the program's payroll.
''' Keys: codes 216-219, legajos and concepts 29000-29999, year 2044.
''' </summary>
Public Class WebServicesTests
    ''' <summary>
    ''' Year, month and code shared by every row and service call here; CODIGO keys the convenio,
    ''' category, situation, area, partition and account that the concepts and legajos then point
    ''' at.
    ''' </summary>
    Const ANIO As Short = 2044, MES As Short = 3, CODIGO As Integer = 216
    Const GRUPO As String = "GRUPO WS", TIPO As String = "MENSUAL WS"
    ''' <summary>
    ''' Shared because Iniciar, Terminar, Publicar and the tests all use these; servicio and stub
    ''' are set once in Iniciar, and the two "Antes" fields keep the settings Terminar puts back.
    ''' </summary>
    Shared servicio As Process
    Shared stub, datos, wsVersionAntes As String
    Shared wssmAntes As Object
    ''' <summary>
    ''' Liquidacion does its inserts only while this is 0; the number it holds is the LIQUIDACION
    ''' key in every query and proxy call for the period.
    ''' </summary>
    Shared liq As Short

    Private Shared ReadOnly Property Ajustes As Configuration.ApplicationSettingsBase
        Get
            ' The typed settings class lives in the program's assembly, so its Default instance is
            ' reached by reflection; the name indexer reads and writes a setting in memory,
            ' without saving it.
            Return CType(Programa.SM.GetType("SM.My.MySettings").GetProperty("Default").GetValue(Nothing), Configuration.ApplicationSettingsBase)
        End Get
    End Property

    <OneTimeSetUp>
    Public Sub Iniciar()
        Programa.AbrirMenu()
        Programa.IniciarSesion()
        ' Prefers a Release build over Debug; First throws when neither exists, so the stub must
        ' already be built.
        stub = {"Release", "Debug"}.Select(Function(c) Path.Combine(StandIn.RepoRoot(), "stubs", "WebServices", "bin", c, "net10.0", "WebServices.dll")).First(Function(f) File.Exists(f))
        datos = Path.Combine(Programa.Carpeta, "webservices")
        Dim puerto = DatosFGH2.PuertoLibre()
        ' Paths are quoted so folders with spaces still arrive as single arguments: dll, port,
        ' data folder.
        servicio = Process.Start(New ProcessStartInfo("dotnet", """" & stub & """ " & puerto & " """ & datos & """") With {.UseShellExecute = False})
        Dim hasta = DateTime.Now.AddSeconds(30)
        ' Sleeps before each probe, so the first connection attempt comes 200 ms after start.
        Do
            Threading.Thread.Sleep(200)
            Try
                ' An empty Using just opens and closes a connection; success means the stub
                ' listens and ends the wait.
                Using c As New Net.Sockets.TcpClient("127.0.0.1", puerto)
                End Using
                Exit Do
            Catch ex As Net.Sockets.SocketException When DateTime.Now < hasta AndAlso Not servicio.HasExited
            End Try
        Loop
        ' Old values are read before overwriting so Terminar can restore them.
        wsVersionAntes = GalveTor.oConfiguracionLocal.wsVERSION
        GalveTor.oConfiguracionLocal.wsVERSION = "http://127.0.0.1:" & puerto & "/VERSIONES.asmx"
        wssmAntes = Ajustes("SM_WSSM_WSSM")
        Ajustes("SM_WSSM_WSSM") = "http://127.0.0.1:" & puerto & "/WSSM.asmx"
    End Sub

    <OneTimeTearDown>
    Public Sub Terminar()
        ' Only restores what Iniciar saved, so a setup that failed early does not write Nothing
        ' into the settings.
        If wsVersionAntes IsNot Nothing Then GalveTor.oConfiguracionLocal.wsVERSION = wsVersionAntes
        If wssmAntes IsNot Nothing Then Ajustes("SM_WSSM_WSSM") = wssmAntes
        If servicio IsNot Nothing AndAlso Not servicio.HasExited Then servicio.Kill()
    End Sub

    ''' <summary>Publishes a version into the stand-in's data folder, with its publicar command.</summary>
    Private Shared Sub Publicar(version As String, fecha As String, resumen As String, Optional ftp As String = "ftp://127.0.0.1", Optional carpeta As String = "instaladores", Optional instalador As String = "SetupSM.exe")
        ' The credentials here match those the FTP server in W02 is started with; the default FTP
        ' address is used where no download follows.
        Using p = Process.Start(New ProcessStartInfo("dotnet", String.Format("""{0}"" publicar ""{1}"" --version {2} --fecha {3} --resumen ""{4}"" --ftp {5} --usuario sm219 --password clave219 --carpeta {6} --instalador {7}", stub, datos, version, fecha, resumen, ftp, carpeta, instalador)) With {.UseShellExecute = False})
            p.WaitForExit()
            ' A non-zero exit of the publicar command fails the calling test.
            Assert.AreEqual(0, p.ExitCode, "publicar")
        End Using
    End Sub

    Private Shared Sub Clic(f As Form, boton As String)
        ' Looks up the control by name; the cast fails if it is not a Button.
        CType(Programa.Control(f, boton), Button).PerformClick()
    End Sub

    <Test>
    Public Sub W01_Version_MelriliaWebServiceYLicenciaMuestranLaPublicada()
        Publicar("2044.3.216", "2044-03-16", "Recibos al servicio WSSM")
        ' Cleared so only the messages of this menu item are compared.
        Programa.Mensajes.Clear()
        Programa.Ejecutar(Sub() Programa.Item(Programa.AbrirMenu(), "MelriliaWebServiceVersionToolStripMenuItem").PerformClick())
        ' The message is "Última versión publicada ", the version, a line break and the summary.
        Assert.AreEqual({"Última versión publicada 2044.3.216" & vbCrLf & "Recibos al servicio WSSM"}, Programa.Mensajes.ToArray())
        Dim vista As New Dictionary(Of String, String)
        ' The handler reads the license screen's four text boxes, then closes it with cmdSalir.
        Programa.Ejecutar(Sub() Programa.Item(Programa.AbrirMenu(), "AyudaLicenciaToolStripMenuItem").PerformClick(),
                          Sub(f)
                              For Each c In {"txtVersion_reciente", "txtFecha_version_reciente", "txtComentarios_version_reciente", "txtEstado_version"}
                                  vista(c) = Programa.Control(f, c).Text
                              Next
                              Clic(f, "cmdSalir")
                          End Sub)
        ' Dictionary values come back in insertion order here (no removals), matching the loop's
        ' control order; the published 2044-03-16 shows as 16/03/2044.
        Assert.AreEqual({"2044.3.216", "16/03/2044", "Recibos al servicio WSSM", "DESACTUALIZADA"}, vista.Values.ToArray())
    End Sub

    <Test>
    Public Sub W02_DescargarActualizacion_TraeElInstaladorDelFTPQueNombraElServicio()
        Dim raiz = Path.Combine(Programa.Carpeta, "ftp219")
        Dim instalador = Path.Combine(raiz, "instaladores", "SetupSM-2044.exe")
        Directory.CreateDirectory(Path.GetDirectoryName(instalador))
        ' An upper bound of 150000 gives 150001 bytes, seeded with 219 so the content is fixed.
        Dim bytes(150000) As Byte
        Call New Random(219).NextBytes(bytes)
        File.WriteAllBytes(instalador, bytes)
        Dim destino = Path.Combine(Programa.Carpeta, "descarga219")
        Directory.CreateDirectory(destino)
        Dim puerto = DatosFGH2.PuertoLibre()
        Using ftp = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m pyftpdlib -i 127.0.0.1 -p " & puerto & " -u sm219 -P clave219 -d """ & raiz & """") With {.UseShellExecute = False, .RedirectStandardError = True})
            ftp.BeginErrorReadLine()
            ' A fixed wait for the server to bind, with no readiness probe.
            Threading.Thread.Sleep(1500)
            Try
                ' The FTP address now carries the port and the installer name, so the service's
                ' answer points the program at this server.
                Publicar("2044.4.217", "2044-04-17", "Instalador en el FTP", "ftp://127.0.0.1:" & puerto, "instaladores", "SetupSM-2044.exe")
                Programa.Mensajes.Clear()
                Programa.Ejecutar(Sub() Programa.Item(Programa.AbrirMenu(), "DescargarActualizaciónDelSistemaToolStripMenuItem").PerformClick(),
                                  Sub(f)
                                      ' The download form's button is clicked through BeginInvoke
                                      ' so the click runs after the form finishes showing; any
                                      ' other form is the folder dialog, answered with destino.
                                      If f.GetType().Name = "frmAyudaDescargaSetupSM" Then f.BeginInvoke(Sub() Clic(f, "cmdIniciarDescarga")) Else DatosFGH.ElegirCarpeta(f, destino)
                                  End Sub, {DialogResult.OK, DialogResult.No})
            Finally
                ' Killed in Finally so a failed publish or download never leaves the server
                ' running; Using then disposes the Process.
                ftp.Kill()
            End Try
        End Using
        ' FirstOrDefault gives Nothing when no message appeared; the joined messages become the
        ' failure text.
        StringAssert.StartsWith("Descarga completa.", Programa.Mensajes.FirstOrDefault(), String.Join(" | ", Programa.Mensajes))
        ' Byte-for-byte comparison with the generated file.
        Assert.AreEqual(bytes, File.ReadAllBytes(Path.Combine(destino, "SetupSM-2044.exe")))
    End Sub

    ''' <summary>The liquidation 2044/03 of two employees, made once through the program's data classes and payroll run, as the active period.</summary>
    Private Shared Sub Liquidacion()
        If liq = 0 Then
            ' Master rows go through the program's own data classes.
            BrimeLin.oCONVENIOS.INSERT(CODIGO, "CONVENIO WS", 1)
            BrimeLin.oCATEGORIAS.INSERT(CODIGO, "CATEGORIA WS", 300000D, 0D, "", CODIGO)
            BrimeLin.oSITUACIONES_REVISTA.INSERT_SITUACIONES_REVISTA(CODIGO, "PLANTA WS")
            BrimeLin.oAREAS.INSERT(CODIGO, "AREA WS")
            BrimeLin.oAREAS_PARTICIONES.INSERT(CODIGO, 1, "PARTICION WS")
            BrimeLin.oGRUPOS_LIQUIDACION.INSERT(GRUPO)
            BrimeLin.oTIPOS_LIQUIDACION.INSERT(TIPO, 0, False, False)
            BrimeLin.oCUENTAS.INSERT(CODIGO, "CUENTA WS", Melrilia_Tipos_SM.TiposImputacionContableENUM.SUELDOS_Y_RETRIBUCIONES)
            ' Concepts and legajos share one transaction on the program's connection string;
            ' disposing the connection without Commit rolls them back.
            Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER())
                cn.Open()
                Dim trs = cn.BeginTransaction()
                ' Each array holds code, description, formula and percentage; an empty percentage
                ' makes a remunerative concept with "0", while "11" makes a discount, so a basic
                ' of 300000 gives 300000 * 11 / 100 = 33000.
                For Each c In {({"29001", "SUELDO BASICO WS", "BASICO()", ""}), ({"29002", "JUBILACION WS", "CON(29001) * 11 / 100", "11"})}
                    BrimeLin.oCONCEPTOS.INSERT_CONCEPTOS(trs, CLng(c(0)), c(1), c(2), "True", "True", "", "0", If(c(3) = "", "0", c(3)), "0", "0",
                                                         If(c(3) = "", Melrilia_Tipos_SM.TiposConceptoENUM.Remunerativo, Melrilia_Tipos_SM.TiposConceptoENUM.Descuento), False, Melrilia_Tipos_SM.TiposConceptoTCENUM.NO_APLICA, True, CODIGO, "2030/01", "9999/12", False, c(3) <> "", False, "", "",
                                                         New Date(2030, 1, 1), 0, 0, False, False, False, False, False, False, False, False, False, False, False,
                                                         0, False, "", "", "", New Collection From {TIPO}, New Collection From {CStr(CODIGO)})
                Next
                For Each legajo In {29001L, 29002L}
                    ' Document number is 30000000 + legajo, e.g. 30029001, and the CUIL wraps it
                    ' as "20" & 30029001 & "9" = "20300290019".
                    BrimeLin.oLEGAJOS.INSERT(trs, legajo, "EMPLEADO WS, " & legajo, "DNI", 30000000 + legajo, New Date(1990, 5, 1), "MASCULINO", "ARGENTINA", "SOLTERO", "", "CALLE 1", "POSADAS", "3300", "MISIONES",
                                             "20" & (30000000 + legajo) & "9", "CUIL", New Date(2040, 1, 1), Nothing, 1, 0D, CODIGO, New Date(2040, 1, 1), "", CODIGO, New Date(2040, 1, 1), "", "ADMINISTRATIVO",
                                             CODIGO, 1, "", 0, 0, 0, 0, "", "", "", 1, 1, 0, 49, 8, "", "", 0, False, False, 0D, 0D, False, "", 0, 0, 0, 0, "", "", "", "", "")
                    ' Membership in GRUPO puts both legajos in the liquidation below, whose group
                    ' is GRUPO.
                    BrimeLin.oLEGAJOS_GRUPOS.INSERT_GRUPOS(trs, legajo, GRUPO)
                Next
                trs.Commit()
            End Using
            ' March 2044, 1st to 31st; the payment date, hasta plus 5 days, is 5 April 2044.
            Dim desde = New Date(ANIO, MES, 1), hasta = New Date(ANIO, MES, 31)
            BrimeLin.oLIQUIDACIONES.INSERT(ANIO, MES, liq, "SUELDOS WS", hasta, TIPO, GRUPO, hasta.AddDays(5), "POSADAS", "", False, 0, desde, hasta, hasta.AddDays(5))
        End If
        ' Set on every call, not only the first, so each test's screens act on this liquidation.
        BrimeLin.Module1.ANIO_ACTIVADO = ANIO
        BrimeLin.Module1.MES_ACTIVADO = MES
        BrimeLin.Module1.LIQUIDACION_ACTIVADO = liq
        ' The payroll runs only when no payslip exists for the period, so repeated calls do not
        ' liquidate twice.
        If Programa.Consultar("SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS WHERE ANIO = 2044 AND MES = 3 AND LIQUIDACION = " & liq).Rows(0)(0) = 0 Then
            ' The global liquidation screen is shown, its Liquidar button clicked, and the screen
            ' closed.
            Dim f = Programa.Formulario("frmMovimientosLiquidacionGlobal")
            Programa.Ejecutar(Sub() f.Show())
            Programa.Ejecutar(Sub() Clic(f, "cmdLiquidar"))
            f.Close()
        End If
    End Sub

    ''' <summary>Listados > Recibos, then an item of its Web Service WSSM menu, answering Yes to what it asks; the messages it shows.</summary>
    Private Shared Function Recibos(item As String) As String()
        ' Opens Listados > Recibos, then finds that screen among the MDI children.
        Programa.Ejecutar(Sub() Programa.Item(Programa.AbrirMenu(), "RecibosToolStripMenuItem").PerformClick())
        Dim f = Programa.Hijo("frmListadosMovimientosLiquidacionRecibos")
        ' Cleared after the screen opens, so only the item's own messages are returned.
        Programa.Mensajes.Clear()
        Programa.Ejecutar(Sub() Programa.Item(f, item).PerformClick(), Nothing, {DialogResult.Yes})
        f.Close()
        Return Programa.Mensajes.ToArray()
    End Function

    ''' <summary>The active period's payslips and the period itself uploaded (Cargar recibos del período, then the WSSM screen's Subir período).</summary>
    Private Shared Function Cargar() As String()
        ' Loading leaves the WSSM liquidations screen open; Hijo finds it for the second step.
        Recibos("CargarRecibosToolStripMenuItem")
        Dim ws = Programa.Hijo("frmHerramientas_webservice_WSSM_liquidaciones")
        Programa.Ejecutar(Sub() Programa.Item(ws, "SubirPeriodoToolStripButton1").PerformClick())
        ws.Close()
        ' The confirmation text starting "Esta operación" is mapped to "¿Continúa?", so assertions
        ' do not depend on its wording; messages of both steps are returned.
        Return Programa.Mensajes.Select(Function(m) If(m.StartsWith("Esta operación"), "¿Continúa?", m)).ToArray()
    End Function

    <Test>
    Public Sub W03_WSSM_CargarRecibosDelPeriodo_SubeLosRecibosUnaSolaVez()
        Liquidacion()
        ' Created by reflection and late-bound through Object, so calls go straight to the service
        ' without the screens.
        Dim ws As Object = Activator.CreateInstance(Programa.SM.GetType("SM.WSSM.WSSM"))   ' the program's own proxy, on its setting
        Assert.AreEqual(0, ws.RECIBOS_COUNT(ANIO, MES, liq))
        Assert.AreEqual({"¿Continúa?", "2 de 2 registros han sido subidos.", "El registro ha sido grabado."}, Cargar())
        Assert.IsTrue(ws.LIQUIDACIONES_EXISTE(ANIO, MES, liq))
        Assert.IsTrue(ws.RECIBOS_EXISTE(ANIO, MES, liq, 29002))
        Assert.AreEqual(2, ws.RECIBOS_COUNT(ANIO, MES, liq))
        Dim subido As New DataSet()
        ' Reads the stub's own data file, with its schema, to see what was actually stored.
        subido.ReadXml(Path.Combine(datos, "WSSM.xml"), XmlReadMode.ReadSchema)
        Assert.AreEqual("EMPLEADO WS, 29001", subido.Tables("RECIBOS").Select("legajo = 29001")(0)("nombre"))
        ' Distinct legajos among the uploaded concepts, sorted by LEGAJO.
        Assert.AreEqual({29001L, 29002L}, subido.Tables("RECIBOS_CONCEPTOS").Select("LEGAJO = 29001 OR LEGAJO = 29002", "LEGAJO").Select(Function(r) CLng(r("LEGAJO"))).Distinct().ToArray())
        ' A second load finds both payslips already present, and the screen it leaves open is
        ' closed.
        Recibos("CargarRecibosToolStripMenuItem")
        Programa.Hijo("frmHerramientas_webservice_WSSM_liquidaciones").Close()
        Assert.AreEqual("0 de 2 registros han sido subidos.", Programa.Mensajes.Last())
    End Sub

    <Test>
    Public Sub W03b_WSSM_Liquidaciones_AsignacionFamiliarSoloDeSuLiquidacion()
        Liquidacion()
        ' Family allowance (kind 6) for legajo 29001 in this liquidation and in another of the same month.
        For Each l In {({liq, 1000}), ({liq + 1, 500})}
            ' Kind 6 rows: 1000 in this liquidation and 500 in liq + 1; a total across
            ' liquidations would read 1500.
            Programa.Consultar(String.Format("INSERT INTO LIQUIDACIONES_RECIBOS_CONCEPTOS (ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, TIPO, MONTO) VALUES (2044, 3, {0}, 29001, 29003, 'ASIGNACION WS', 6, {1})", l(0), l(1)))
        Next
        Dim f = Programa.Formulario("frmHerramientas_webservice_WSSM_liquidaciones")
        ' Shown as an MDI child of the menu, as the program opens it.
        f.MdiParent = Programa.AbrirMenu()
        f.Show()
        Dim fila = CType(Programa.Control(f, "dg"), DataGridView).Rows.Cast(Of DataGridViewRow).First(Function(r) CLng(r.Cells("dgcLegajo").Value) = 29001)
        ' Read from the row's bound data, not the grid cell.
        Dim total = CType(fila.DataBoundItem, DataRowView)("TOTAL_ASIGNACION_FAMILIAR")
        f.Close()
        Assert.AreEqual(1000D, CDec(total))
    End Sub

    <Test>
    Public Sub W03c_WSSM_RecibosInsertAsync_SubeElRecibo()
        Dim ws As Object = Activator.CreateInstance(Programa.SM.GetType("SM.WSSM.WSSM"))   ' the program's own proxy, on its setting
        ' The overload whose last parameter is not userState, so the argument array matches its
        ' parameters.
        Dim alta = CType(ws.GetType(), Type).GetMethods().First(Function(m) m.Name = "RECIBOS_INSERTAsync" AndAlso m.GetParameters().Last().Name <> "userState")
        ' A payslip of legajo 29003 for 2044/05-01, the other values left at their type's default.
        Dim valores = alta.GetParameters().Select(Function(p) If(p.ParameterType Is GetType(String), "", If(p.ParameterType.IsValueType, Activator.CreateInstance(p.ParameterType), Nothing))).ToArray()
        ' Year 2044, month 5, liquidation 1, legajo 29003; the rest keep "" for strings, the
        ' type's default for value types, Nothing otherwise.
        valores(0) = ANIO : valores(1) = 5S : valores(2) = 1S : valores(3) = 29003L
        Dim fin As System.ComponentModel.AsyncCompletedEventArgs = Nothing
        Dim terminado As System.ComponentModel.AsyncCompletedEventHandler = Sub(s, e) fin = e
        Dim evento = CType(ws.GetType(), Type).GetEvent("RECIBOS_INSERTCompleted")
        ' The event's delegate type belongs to the proxy, so a delegate of that type is built over
        ' the lambda's target and method.
        evento.AddEventHandler(ws, [Delegate].CreateDelegate(evento.EventHandlerType, terminado.Target, terminado.Method))
        alta.Invoke(ws, valores)
        Dim hasta = DateTime.Now.AddSeconds(30)
        ' DoEvents pumps messages so the completion event, raised through this thread's
        ' synchronization context, can run; gives up after 30 s.
        Do While fin Is Nothing AndAlso DateTime.Now < hasta
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        ' With a timeout fin stays Nothing and this passes, leaving the existence check to decide.
        Assert.IsNull(fin?.Error, fin?.Error?.ToString())
        Assert.IsTrue(ws.RECIBOS_EXISTE(ANIO, 5S, 1S, 29003L))
    End Sub

    <Test>
    Public Sub W03d_WSSM_SubirRecibos_ServicioCaidoTrasElLogin_AvisaYDevuelveElCursor()
        Liquidacion()
        Dim f = Programa.Formulario("frmHerramientas_webservice_WSSM_liquidaciones")
        f.MdiParent = Programa.AbrirMenu()
        f.Show()
        ' Every grid row is selected so the upload has rows to send.
        For Each r As DataGridViewRow In CType(Programa.Control(f, "dg"), DataGridView).Rows : r.Selected = True : Next
        ' A service that answers the sign-in (LOGIN, a void operation) and then stops listening.
        Dim escucha As New Net.HttpListener(), wssm = Ajustes("SM_WSSM_WSSM"), puerto = DatosFGH2.PuertoLibre()
        ' The listener takes the proxy's place on a free port for just this test.
        escucha.Prefixes.Add("http://127.0.0.1:" & puerto & "/")
        escucha.Start()
        ' Only one request is awaited: the first gets an empty LOGINResponse, then the listener
        ' stops so later calls are refused.
        escucha.BeginGetContext(Sub(r)
                                    ' Returns when the listener was already closed in Finally
                                    ' before any request came.
                                    If Not escucha.IsListening Then Return
                                    Dim c = escucha.EndGetContext(r)
                                    Dim b = Text.Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body><LOGINResponse xmlns=""http://tempuri.org/"" /></soap:Body></soap:Envelope>")
                                    c.Response.ContentType = "text/xml; charset=utf-8"
                                    ' No keep-alive, so the proxy's next call must open a new
                                    ' connection, which is refused.
                                    c.Response.KeepAlive = False
                                    c.Response.OutputStream.Write(b, 0, b.Length)
                                    c.Response.Close()
                                    escucha.Stop()
                                End Sub, Nothing)
        ' The proxy is pointed at the listener through the same setting; Finally puts back the
        ' stub's address.
        Ajustes("SM_WSSM_WSSM") = "http://127.0.0.1:" & puerto & "/WSSM.asmx"
        Try
            Programa.Mensajes.Clear()
            Programa.Ejecutar(Sub() Programa.Item(f, "SubirRecibosToolStripButton1").PerformClick(), Nothing, {DialogResult.Yes})
            ' Index 1 is the message after the first; all messages become the failure text.
            StringAssert.StartsWith("Error al subir los datos del recibo.", Programa.Mensajes(1), String.Join(" | ", Programa.Mensajes))
            Assert.AreEqual("0 de 0 registros han sido subidos.", Programa.Mensajes.Last())   ' signed in, then failed at the first existence check
            ' After the failure the screen's cursor and progress bar must be back to rest.
            Assert.AreSame(Cursors.Default, f.Cursor)
            Assert.IsFalse(Programa.Item(f, "PBToolStripProgressBar1").Visible)
        Finally
            Ajustes("SM_WSSM_WSSM") = wssm
            escucha.Close()
            f.Close()
        End Try
    End Sub

    <Test>
    Public Sub W04_WSSM_BorrarPeriodo_SoloSinRecibos()
        Liquidacion()
        Dim ws As Object = Activator.CreateInstance(Programa.SM.GetType("SM.WSSM.WSSM"))   ' the program's own proxy, on its setting
        ' Loads the period only when absent, so this test passes whether W03 ran before it or not.
        If Not ws.LIQUIDACIONES_EXISTE(ANIO, MES, liq) Then Cargar()
        ' Each delete runs through Listados > Recibos, closes the WSSM screen it leaves open and
        ' returns the last message.
        Dim borrar = Function(item As String)
                         Dim m = Recibos(item)
                         Programa.Hijo("frmHerramientas_webservice_WSSM_liquidaciones").Close()
                         Return m.Last()
                     End Function
        ' The period is not deleted while its 2 payslips remain on the service.
        Assert.AreEqual("Se encontraron 2 registros en el web service correspondiente al período.", borrar("BorrarPeríodoActualToolStripMenuItem"))
        Assert.IsTrue(ws.LIQUIDACIONES_EXISTE(ANIO, MES, liq))
        Assert.AreEqual("El registro ha sido borrado.", borrar("BorrarTodosLosRecibosDelPeríodoToolStripMenuItem"))
        Assert.AreEqual(0, ws.RECIBOS_COUNT(ANIO, MES, liq))
        Assert.IsFalse(ws.RECIBOS_EXISTE(ANIO, MES, liq, 29001))
        ' With the payslips gone, the period itself can be deleted.
        Assert.AreEqual("El registro ha sido borrado.", borrar("BorrarPeríodoActualToolStripMenuItem"))
        Assert.IsFalse(ws.LIQUIDACIONES_EXISTE(ANIO, MES, liq))
    End Sub
End Class
