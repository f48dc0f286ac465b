Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.IO
Imports System.Windows.Forms
Imports BrimeLin
Imports Melrilia_Tipos_SM.mTipos

''' <summary>
''' Data of the F/G/H jobs left after JobsFGHTests (mail, FTP, legajo renumbering, retention
''' wizards), made once per run through the program's own code in this area's keys (codes 230–249,
''' legajos and concepts 23000–24999, year 2038): an area, a category, a group and a type of
''' liquidation, two employees (the first with two children), two concepts and liquidation 2038/03,
''' run through the program's payroll. A mail server of Debian's (aiosmtpd) is set as the program's
''' SMTP server through Archivos > Parámetros SMTP.
''' </summary>
Public NotInheritable Class DatosFGH2
    ''' <summary>
    ''' Year and month of the one liquidation this data makes. Crear builds its dates from them, and
    ''' Activar makes them the active period.
    ''' </summary>
    Public Const Anio As Short = 2038
    Public Const Mes As Short = 3
    ''' <summary>
    ''' Code shared by the area, partition, revista situation, convention, category and first
    ''' account. The second account takes Codigo + 1.
    ''' </summary>
    Public Const Codigo As Integer = 230
    Public Const Grupo As String = "GRUPO FGH2 230"
    Public Const Tipo As String = "MENSUAL FGH2 230"
    ''' <summary>
    ''' Employee numbers. Crear gives each one a group and a Basico amount, and only the first gets
    ''' children. The concept codes below reuse the same two numbers in a different table.
    ''' </summary>
    Public Shared ReadOnly Legajos As Long() = {23001, 23002}
    Public Const Basico As Integer = 23001, Jubilacion As Integer = 23002
    ''' <summary>
    ''' Zero marks data not yet made in this run. Preparar runs Crear and Liquidar only while it is
    ''' zero, and Crear passes it to the liquidation insert and to the concept rows.
    ''' </summary>
    Public Shared Liquidacion As Short

    ''' <summary>
    ''' Every test calls this first. Creation and payroll run only under the zero check, but Activar
    ''' runs each time, so each test starts on this area's period even if an earlier test changed
    ''' the active period.
    ''' </summary>
    Public Shared Sub Preparar()
        Programa.AbrirMenu()
        Programa.IniciarSesion()
        If Liquidacion = 0 Then
            Crear()
            Liquidar()
        End If
        Activar()
    End Sub

    Public Shared Sub Activar()
        ' These globals hold the program's active period. Liquidar depends on them, because the
        ' global liquidation form works on the active period.
        ANIO_ACTIVADO = Anio
        MES_ACTIVADO = Mes
        LIQUIDACION_ACTIVADO = Liquidacion
    End Sub

    ''' <summary>An employee of this area (legajo, name, CUIL), outside any group unless given one.</summary>
    Public Shared Sub Legajo(trs As SqlTransaction, numero As Long, nombre As String, cuil As String)
        ' Year 1, day 1 is passed wherever an employee date is left unset.
        Dim cero As New Date(1, 1, 1)
        ' Derived values keep the rows distinct per employee. For 23001 the document number is
        ' 23001000, and the concatenated account strings end in 23001. Codigo appears in several
        ' positions, tying the employee to this area's codes.
        oLEGAJOS.INSERT(trs, numero, nombre, "DNI", numero * 1000, New Date(1990, 1, 1), "F", "ARGENTINA", "SOLTERO", "",
                        "CALLE 2", "POSADAS", "3300", "MISIONES", cuil, "CUIL", New Date(2036, 1, 1), cero, 1, 0D, Codigo, New Date(2036, 1, 1), "",
                        Codigo, New Date(2036, 1, 1), "", "ADMINISTRATIVO", CShort(Codigo), 0, "", 0, 0, 0, 0, "001", "2300" & numero, "28500001000000" & numero,
                        1, 1, 0, 49, 8, "POSADAS", "125707", 1, False, False, 0D, 0D, False, "", 1, 1, 0, 0, "", "", "", "", "")
        ' Adds one SICOSS situation row per employee. H03 counts this table among those whose
        ' legajo must follow a renumbering.
        oLEGAJOS_SITUACION_SICOSS.INSERT(trs, numero, New Date(2036, 1, 1), 1, "ACTIVO")
    End Sub

    ''' <summary>
    ''' The order of steps matters. The area, category, group, accounts and liquidation type must
    ''' exist before the employees, concepts and liquidation that name them.
    ''' </summary>
    Private Shared Sub Crear()
        oAREAS.INSERT(Codigo, "AREA FGH2")
        oAREAS_PARTICIONES.INSERT(Codigo, 0, "PARTICION FGH2")
        oSITUACIONES_REVISTA.INSERT_SITUACIONES_REVISTA(Codigo, "ACTIVO FGH2")
        oCONVENIOS.INSERT(Codigo, "CONVENIO FGH2", 1)
        oCATEGORIAS.INSERT(Codigo, "CATEGORIA FGH2", 200000D, 0D, "", Codigo)
        oGRUPOS_LIQUIDACION.INSERT(Grupo)
        oCUENTAS.INSERT(Codigo, "SUELDOS FGH2", 1)
        oCUENTAS.INSERT(Codigo + 1, "APORTES FGH2", 1)
        ' The organization is written only when no CUIT is stored, so an existing organization is
        ' kept. When it is written, the mail subjects the tests check carry this name.
        If oORGANIZACION.SELECT_PARAMETROS_CUIT() = "" Then
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
                cn.Open()
                Dim trs = cn.BeginTransaction()
                oORGANIZACION.UPDATE(trs, "MUNICIPALIDAD DE PRUEBA", "CALLE 1", "POSADAS", "3300", "MISIONES", "30-99999999-7", "0")
                trs.Commit()
            End Using
        End If
        oTIPOS_LIQUIDACION.INSERT(Tipo, 0, False, False)
        ' The employees, their groups and the two concepts share one transaction and are committed
        ' together.
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Dim trs = cn.BeginTransaction()
            Legajo(trs, Legajos(0), "CABRERA FGH2, CLARA", "27230000129")
            Legajo(trs, Legajos(1), "DUARTE FGH2, DIEGO", "20230000116")
            For Each l In Legajos
                oLEGAJOS_GRUPOS.INSERT_GRUPOS(trs, l, Grupo)
            Next
            ' Basico is a remunerative basic concept. Its formula Importe() reads the per-employee
            ' amount inserted further down, and it books to account Codigo.
            oCONCEPTOS.INSERT_CONCEPTOS(trs, Basico, "BASICO FGH2", "Importe()", "True", "True", "", "0", "0", "0", "0", TiposConceptoENUM.REMUNERATIVO, True, TiposConceptoTCENUM.BASICO, True, Codigo, "0000/00", "9999/99", False, False, False, "", "", Date.Now, 0, 10,
                                        True, True, True, True, True, True, True, True, True, True, False, 10, False, "", "", "", New Collection, New Collection)
            ' Jubilacion is a discount whose formula reads Basico's value through CON, so Basico
            ' is inserted first in the same transaction. It books to account Codigo + 1.
            oCONCEPTOS.INSERT_CONCEPTOS(trs, Jubilacion, "JUBILACION FGH2", "CON(" & Basico & ") * Porcentaje() / 100", "True", "True", "", "0", "11", "0", "0", TiposConceptoENUM.DESCUENTO, False, TiposConceptoTCENUM.APORTE_JUBILATORIO, True, Codigo + 1, "0000/00", "9999/99", False, True, False, "", "", Date.Now, 0, 0,
                                        False, False, False, False, False, False, False, False, False, False, False, 0, False, "", "", "", New Collection, New Collection)
            trs.Commit()
        End Using
        For i = 1 To 2   ' Personal > Familiares: two children of the first employee
            ' The document numbers come out as 23000101 and 23000102. This gives H15 a fixed order
            ' when it sorts the children by NUMERO_DOCUMENTO.
            oLEGAJOS_FAMILIARES.INSERT(Legajos(0), "CABRERA FGH2, HIJO " & i, "", "DNI", 23000100 + i, New Date(2030 + i, 1, 1), "M", "ARGENTINA", "HIJO", "", 0, 0, "", New Date(2036, 1, 1), False, False, 0, True)
        Next
        ' Tipo and Grupo must already exist at this point. The dates are the month's first and
        ' last days plus one day in the following month.
        oLIQUIDACIONES.INSERT(Anio, Mes, Liquidacion, "MENSUAL MARZO FGH2", New Date(Anio, Mes, 31), Tipo, Grupo, New Date(Anio, Mes, 31), "POSADAS", "", False, 0, New Date(Anio, Mes, 1), New Date(Anio, Mes, 31), New Date(Anio, 4, 5))
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Dim trs = cn.BeginTransaction()
            For i = 0 To 1
                ' With i = 0 and 1, the Basico amounts are 200000 and 250000. Jubilacion is only
                ' activated, which leaves its value to the formula when Liquidar runs.
                oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE(trs, Anio, Mes, Liquidacion, Legajos(i), Basico, 200000D + 50000D * i, "", Date.Now)
                oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO(trs, Anio, Mes, Liquidacion, Legajos(i), Jubilacion, "", Date.Now)
            Next
            trs.Commit()
        End Using
    End Sub

    ''' <summary>Movimientos > Liquidación global on the active period: Liquidar.</summary>
    Private Shared Sub Liquidar()
        ' The maximum net parameter is raised to ten million only when it is lower, and it is
        ' never lowered.
        If oPARAMETROS.SELECT_MAX_NETO() < 10000000D Then
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
                cn.Open()
                Dim trs = cn.BeginTransaction()
                oPARAMETROS.UPDATE_MAX_NETO(trs, 10000000D)
                trs.Commit()
            End Using
        End If
        ' Activar runs before the form opens, because the form acts on the active period.
        Activar()
        ' f is assigned inside the first Ejecutar call and read by the second, so the two calls
        ' must run in this order.
        Dim f As Form = Nothing
        Programa.Ejecutar(Sub()
                              f = Programa.Formulario("frmMovimientosLiquidacionGlobal")
                              f.MdiParent = Programa.AbrirMenu()
                              f.Show()
                          End Sub)
        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdLiquidar"), Button).PerformClick())
        f.Close()
    End Sub

    ''' <summary>
    ''' There is one mail server process per run. Correo starts it at most once, and TerminarCorreo
    ''' ends it after all the tests.
    ''' </summary>
    Private Shared servidorCorreo As Process
    ''' <summary>
    ''' Collects everything the server prints, appended by the output handler and read by Mensaje.
    ''' Both sides lock it because they run on different threads.
    ''' </summary>
    Private Shared ReadOnly recibido As New Text.StringBuilder

    ''' <summary>
    ''' Starts a mail server on 127.0.0.1 (Debian's aiosmtpd, which prints what it receives) and sets
    ''' it as the program's SMTP server through Archivos > Parámetros SMTP, as a user does.
    ''' </summary>
    Public Shared Sub Correo()
        ' Later calls return at once, so every mail test shares the server and port set up by the
        ' first call.
        If servidorCorreo IsNot Nothing Then Return
        Dim puerto = PuertoLibre()
        ' The -u flag keeps Python's output unbuffered, so lines reach the handler as they are
        ' printed. The -l flag binds the server to loopback on the free port.
        servidorCorreo = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-u -m aiosmtpd -n -l 127.0.0.1:" & puerto) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        AddHandler servidorCorreo.OutputDataReceived, Sub(o, e)
                                                          SyncLock recibido
                                                              recibido.AppendLine(e.Data)
                                                          End SyncLock
                                                      End Sub
        ' Reading starts only after the handler is attached, so no output line is missed.
        servidorCorreo.BeginOutputReadLine()
        ' A fixed wait gives the server time to bind before the program is pointed at it.
        Threading.Thread.Sleep(1500)
        ' The dialog handler fills the form through BeginInvoke on the dialog's own thread. User
        ' and password are left blank and SSL is turned off, matching a plain local server.
        Programa.Ejecutar(Sub() Programa.Item(Programa.AbrirMenu(), "ArchivosParametrosSMTPToolStripMenuItem9").PerformClick(),
                          Sub(d) d.BeginInvoke(Sub()
                                                   Programa.Control(d, "txtSMTP_Mail").Text = "sueldos.fgh2@municipio.example"
                                                   Programa.Control(d, "txtSMTP_Usuario").Text = ""
                                                   Programa.Control(d, "txtSMTP_Password").Text = ""
                                                   Programa.Control(d, "txtSMTP_Host").Text = "127.0.0.1"
                                                   Programa.Control(d, "txtPuerto").Text = puerto.ToString
                                                   CType(Programa.Control(d, "chkSMTP_HabilitarSSL"), CheckBox).Checked = False
                                                   CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                                               End Sub), {DialogResult.Yes, DialogResult.OK})
    End Sub

    Public Shared Function PuertoLibre() As Integer
        ' Port 0 asks the system for any free loopback port. The listener stops at once, so the
        ' port is merely free, not held, when the caller binds it.
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        PuertoLibre = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
    End Function

    Public Shared Sub TerminarCorreo()
        ' Kills the process only if it is still running. Resetting the field lets a later Correo
        ' call start a new server.
        If servidorCorreo IsNot Nothing AndAlso Not servidorCorreo.HasExited Then servidorCorreo.Kill()
        servidorCorreo = Nothing
    End Sub

    ''' <summary>The message the server received whose text holds texto (waits a few seconds for it), or "".</summary>
    Public Shared Function Mensaje(texto As String) As String
        ' Polls up to 100 times with 100 ms pauses, about ten seconds in all, because the server's
        ' output arrives asynchronously.
        For i = 1 To 100
            SyncLock recibido
                ' The output is split on the separator aiosmtpd prints before each message, and
                ' the last piece containing texto is taken, so the most recent matching message
                ' wins. The piece before the first separator holds no message.
                Dim m = recibido.ToString.Split({"---------- MESSAGE FOLLOWS ----------"}, StringSplitOptions.None).LastOrDefault(Function(x) x.Contains(texto))
                If m IsNot Nothing Then Return m
            End SyncLock
            Threading.Thread.Sleep(100)
        Next
        ' Returns empty on timeout, so the caller's assertions on the message fail instead of
        ' waiting further.
        Return ""
    End Function

    ''' <summary>The subject of a received message, its encoded words (RFC 2047, Q or B in UTF-8) decoded.</summary>
    Public Shared Function Asunto(mail As String) As String
        ' Only the first header line starting with "Subject: " is read. Substring(9) drops those
        ' nine characters, and the trailing carriage return is trimmed.
        Dim linea = mail.Split({vbLf}, StringSplitOptions.None).First(Function(l) l.StartsWith("Subject: ")).Substring(9).TrimEnd(vbCr(0))
        ' Each encoded word is replaced by its decoded text. For B the payload is Base64. For Q,
        ' underscores become spaces and each =XX becomes the character with that hex code, taken
        ' as a byte. So =C3=A9 gives bytes C3 A9, which UTF-8 decodes as é. IgnoreCase also
        ' accepts a lower-case charset and letter.
        Return Text.RegularExpressions.Regex.Replace(linea, "=\?utf-8\?([QB])\?(.*?)\?=",
            Function(x) Text.Encoding.UTF8.GetString(If(x.Groups(1).Value.ToUpper = "B", Convert.FromBase64String(x.Groups(2).Value),
                Text.RegularExpressions.Regex.Replace(x.Groups(2).Value.Replace("_", " "), "=([0-9A-F]{2})", Function(h) ChrW(Convert.ToInt32(h.Groups(1).Value, 16))).Select(Function(c) CByte(AscW(c))).ToArray())),
            Text.RegularExpressions.RegexOptions.IgnoreCase)
    End Function
End Class

''' <summary>
''' NUnit tests of the F, G and H jobs on DatosFGH2's data. Each test calls Preparar first, so any
''' test can run alone.
''' </summary>
Public Class JobsFGH2Tests

    ''' <summary>
    ''' Runs once after all the tests, so the mail server started by Correo does not outlive the
    ''' run.
    ''' </summary>
    <OneTimeTearDown>
    Public Sub TerminarCorreo()
        DatosFGH2.TerminarCorreo()
    End Sub

    ''' <summary>
    ''' Returns the first column of the first row as text. A query that returns no rows raises an
    ''' error rather than yielding an empty string.
    ''' </summary>
    Private Shared Function Valor(sql As String) As String
        Return Programa.Consultar(sql).Rows(0)(0).ToString
    End Function

    ''' <summary>
    ''' Renumbers a throwaway employee. A target number already in use is refused with a single
    ''' message. A free target then moves every row and the loan's payer.
    ''' </summary>
    <Test>
    Public Sub H03_CambiarNumeroDeLegajo_EnTodasLasTablasYNoAUnoExistente()
        DatosFGH2.Preparar()
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Dim trs = cn.BeginTransaction()
            ' Employee 23010 is made only here, with the same helper as the shared employees, so
            ' the shared data is never the one renumbered.
            DatosFGH2.Legajo(trs, 23010, "ESPINOLA FGH2, EVA", "27230001037")
            oLEGAJOS_GRUPOS.INSERT_GRUPOS(trs, 23010, DatosFGH2.Grupo)
            ' The amount row goes to month 5, liquidation 1, away from the shared liquidation.
            ' This gives the employee exactly one row in that table.
            oLIQUIDACIONES_LEGAJOS_CONCEPTOS.INSERT_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE(trs, DatosFGH2.Anio, 5, 1, 23010, DatosFGH2.Basico, 10D, "", Date.Now)
            trs.Commit()
        End Using
        oLEGAJOS.INSERT_PRESTAMOS_MACRO(23002, "FGH2-23010", New Date(2038, 1, 1), 23010, True, "")   ' Personal > Préstamos: 23010 pays it
        Dim m = Programa.AbrirMenu()
        Programa.Ejecutar(Sub() Programa.Item(m, "ModificaciónDeNúmeroDeLegajoToolStripMenuItem").PerformClick())
        Dim f = Programa.Hijo("frmHerramientasCambioLegajo")
        Programa.Control(f, "txtLegajo_original").Text = "23010"
        Programa.Control(f, "txtLegajo_nuevo").Text = "23001"
        ' Clearing the messages first lets the next assertion expect exactly one message.
        Programa.Mensajes.Clear()
        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdIniciar"), Button).PerformClick())
        ' 23001 already belongs to the first shared employee, so the program must refuse before
        ' changing anything.
        Assert.AreEqual({"Legajo existente."}, Programa.Mensajes.ToArray())
        Programa.Control(f, "txtLegajo_nuevo").Text = "23011"
        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdIniciar"), Button).PerformClick(), Nothing, {DialogResult.Yes, DialogResult.OK})
        f.Close()
        Assert.AreEqual("El proceso ha concluído.", Programa.Mensajes.Last())
        Dim tablas = {"LEGAJOS", "LEGAJOS_GRUPOS", "LEGAJOS_SITUACION_SICOSS", "LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE"}
        ' Each employee yields its counts over the four tables, and the two results are joined
        ' with a space. 23010 must give 0|0|0|0 and 23011 must give 1|1|1|1.
        Assert.AreEqual("0|0|0|0 1|1|1|1", String.Join(" ", {23010, 23011}.Select(Function(l) String.Join("|", tablas.Select(Function(t) Valor("SELECT COUNT(*) FROM " & t & " WHERE LEGAJO = " & l))))))
        Assert.AreEqual("ESPINOLA FGH2, EVA", oLEGAJOS.SELECT_NOMBRE(23011))
        ' The loan was inserted with 23010 as payer, so its payer column must now read 23011.
        Assert.AreEqual("23011", Valor("SELECT LEGAJO_PAGADOR FROM LEGAJOS_PRESTAMOS_MACRO WHERE NUMERO_PRESTAMO = 'FGH2-23010'"))
    End Sub
    ''' <summary>
    ''' Runs the alimony retention wizard for the first employee, family group 1, with the second
    ''' child checked. It must save a concept, a fixed-concept validity and the children's group
    ''' marks.
    ''' </summary>
    <Test>
    Public Sub H15_AsistenteRetencionAlimentos_ConceptoFijoYGrupoFamiliar()
        DatosFGH2.Preparar()
        Dim m = Programa.AbrirMenu()
        Programa.Ejecutar(Sub() Programa.Item(m, "AsistenteConceptosRetenciónJudicialPorAlimentosToolStripMenuItem").PerformClick())
        Dim f = Programa.Hijo("frmHerramientasAsistentesRetencionAlimentos")
        DatosFGH.Escribir(f, "txtLegajo", "23001")
        DatosFGH.Escribir(f, "txtGrupo", "1")
        Dim hijos = CType(Programa.Control(f, "lvFamiliares"), ListView).Items
        ' Column 2 of the list holds each child's name. Both children made by Crear must appear,
        ' first child first.
        Assert.AreEqual("CABRERA FGH2, HIJO 1|CABRERA FGH2, HIJO 2", String.Join("|", hijos.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text)))
        hijos(1).Checked = True
        Programa.Control(f, "txtPorcentaje").Text = "20"
        ' 23040 lies outside the codes Crear uses, so the wizard has to create a new concept.
        Programa.Control(f, "txtCodigo").Text = "23040"
        Programa.Control(f, "txtDescripcion_retencion").Text = "RET.DEP.JUD.EXPTE 230"
        Programa.Control(f, "txtNombre_judicial").Text = "JUZGADO FGH2"
        Programa.Control(f, "txtCuenta_judicial").Text = "230001"
        Programa.Mensajes.Clear()
        DatosFGH.Clic(f, "cmdAyudaCodigo")
        DatosFGH.Clic(f, "cmdGrabar")
        ' The collected messages serve as the failure text, so a failed save shows what the
        ' program said.
        StringAssert.StartsWith("Se guardó el concepto", Programa.Mensajes.Last(), String.Join(" | ", Programa.Mensajes))
        ' TIPO 7 and the values typed above are checked together in one concatenated string.
        Assert.AreEqual("RET.DEP.JUD.EXPTE 230|20|JUZGADO FGH2|230001|7", Valor("SELECT DESCRIPCION + '|' + FORMULA_PORCENTAJE + '|' + NOMBRE_JUDICIAL + '|' + CUENTA_JUDICIAL + '|' + CAST(TIPO AS VARCHAR) FROM CONCEPTOS WHERE CODIGO = 23040"))
        StringAssert.StartsWith("HIJOSN(1) * PRE(", Valor("SELECT FORMULA_PRECIO FROM CONCEPTOS WHERE CODIGO = 23040"))
        ' The validity must start at the active period that Preparar set.
        Assert.AreEqual("2038/03", Valor("SELECT DESDE FROM LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA WHERE LEGAJO = 23001 AND CODIGO = 23040"))
        ' Ordered by document number, child 1 is unchecked and child 2 is checked, which gives
        ' 0|1.
        Assert.AreEqual("0|1", String.Join("|", Programa.Consultar("SELECT GRUPO_FAMILIAR FROM LEGAJOS_FAMILIARES WHERE LEGAJO = 23001 ORDER BY NUMERO_DOCUMENTO").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)))
    End Sub
    ''' <summary>
    ''' Runs the embargo wizard. An unknown subrogancy code blocks the save, a valid one saves all
    ''' three fields, and the reopened form shows them again.
    ''' </summary>
    <Test>
    Public Sub H16_AsistenteEmbargos_CodigosYSalarioMinimo()
        DatosFGH2.Preparar()
        Dim m = Programa.AbrirMenu()
        Dim item = Programa.Item(m, "AsistenteConceptosRetenciónJudicialPorEmbargosNoAlimentosToolStripMenuItem")
        Programa.Ejecutar(Sub() item.PerformClick())
        Dim f = Programa.Hijo("frmHerramientasAsistentesRetencionOtrosServiciosExtraordinarios")
        Programa.Control(f, "txtCodigo_hs_sim").Text = "23001"
        ' 23999 is not a concept made in this area, so Grabar must answer "Código inexistente."
        Programa.Control(f, "txtCodigo_subrogancia").Text = "23999"
        Programa.Control(f, "txtSueldo_minimo_vital_movil").Text = "250000,50"
        Programa.Mensajes.Clear()
        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdGrabar"), Button).PerformClick())
        Assert.AreEqual({"Código inexistente."}, Programa.Mensajes.ToArray())
        ' The refused save must not have stored the hours code.
        Assert.AreNotEqual(23001, oORGANIZACION.SELECT_CODIGO_HSSIM())
        ' 23002 is the Jubilacion concept made by Crear, so this code exists.
        Programa.Control(f, "txtCodigo_subrogancia").Text = "23002"
        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdGrabar"), Button).PerformClick())
        StringAssert.StartsWith("Se guardó el registro", Programa.Mensajes.Last())
        ' item was kept from before, so the same menu entry reopens the form to read back the
        ' stored values.
        Programa.Ejecutar(Sub() item.PerformClick())
        f = Programa.Hijo("frmHerramientasAsistentesRetencionOtrosServiciosExtraordinarios")
        ' The comma decimal is typed and compared as text, so this check assumes a culture whose
        ' decimal separator is a comma.
        Assert.AreEqual("23001|23002|250000,50", Programa.Control(f, "txtCodigo_hs_sim").Text & "|" & Programa.Control(f, "txtCodigo_subrogancia").Text & "|" & Programa.Control(f, "txtSueldo_minimo_vital_movil").Text)
        f.Close()
    End Sub
    ''' <summary>
    ''' With the life insurance code and the minimum wage both NULL, both retention wizards must
    ''' open, and the alimony wizard must still save.
    ''' </summary>
    <Test>
    Public Sub H16b_AsistentesRetencion_ConSeguroDeVidaYSalarioMinimoNulos()
        DatosFGH2.Preparar()
        Programa.Consultar("UPDATE ORGANIZACION SET CODIGO_SEGURO_VIDA = NULL, SUELDO_MINIMO_VITAL_MOVIL = NULL")   ' as oORGANIZACION.INSERT leaves them
        Try
            Dim m = Programa.AbrirMenu()
            Programa.Ejecutar(Sub() Programa.Item(m, "AsistenteConceptosRetenciónJudicialPorEmbargosNoAlimentosToolStripMenuItem").PerformClick())
            Dim f = Programa.Hijo("frmHerramientasAsistentesRetencionOtrosServiciosExtraordinarios")
            ' A NULL minimum wage must show as zero in two-decimal format. The expected text is
            ' built with Format, so its separator follows the current culture.
            Assert.AreEqual(Format(0D, "0.00"), Programa.Control(f, "txtSueldo_minimo_vital_movil").Text)
            f.Close()
            Programa.Ejecutar(Sub() Programa.Item(m, "AsistenteConceptosRetenciónJudicialPorAlimentosToolStripMenuItem").PerformClick())
            f = Programa.Hijo("frmHerramientasAsistentesRetencionAlimentos")
            DatosFGH.Escribir(f, "txtLegajo", "23002")
            DatosFGH.Escribir(f, "txtGrupo", "1")
            Programa.Control(f, "txtPorcentaje").Text = "10"
            ' 23041 differs from H15's 23040, so each test creates its own concept.
            Programa.Control(f, "txtCodigo").Text = "23041"
            Programa.Control(f, "txtDescripcion_retencion").Text = "RET.DEP.JUD.EXPTE 231"
            Programa.Mensajes.Clear()
            DatosFGH.Clic(f, "cmdAyudaCodigo")
            DatosFGH.Clic(f, "cmdGrabar")
            StringAssert.StartsWith("Se guardó el concepto", Programa.Mensajes.LastOrDefault(), String.Join(" | ", Programa.Mensajes))
        Finally
            ' The zeros are put back even when an assertion fails, so later tests see non-null
            ' values.
            Programa.Consultar("UPDATE ORGANIZACION SET CODIGO_SEGURO_VIDA = 0, SUELDO_MINIMO_VITAL_MOVIL = 0")
        End Try
    End Sub
    ''' <summary>Answers the mail dialog (frmMail) with a recipient and sends.</summary>
    Private Shared Sub Enviar(dialogo As Form, destino As String)
        dialogo.BeginInvoke(Sub()
                                Programa.Control(dialogo, "txtMail_to").Text = destino
                                CType(Programa.Control(dialogo, "cmdEnviar"), Button).PerformClick()
                            End Sub)
    End Sub

    ''' <summary>
    ''' Runs the monthly 27260 report: process, export to a named file, then mail it. The received
    ''' message must carry the subject and that file, and the month's liquidation must record
    ''' today's mailing.
    ''' </summary>
    <Test>
    Public Sub F06_RegimenInformacion27260_MailDelArchivoDelMes()
        DatosFGH2.Preparar()
        DatosFGH2.Correo()
        Dim m = Programa.AbrirMenu()
        Programa.Ejecutar(Sub() Programa.Item(m, "ListadosRegimenInformacion27260ToolStripMenuItem10").PerformClick())
        Dim f = Programa.Hijo("frmListadosDeclaracionesJuradasRegimenInformacion27260")
        Programa.Ejecutar(Sub() CType(Programa.Item(f, "ProcesarToolStripButton"), ToolStripButton).PerformClick())
        ' The file name is built from year and month, matching the attachment name checked below.
        Dim archivo = Path.Combine(Programa.Carpeta, "2038_03.TXT")
        Programa.Ejecutar(Sub() CType(Programa.Item(f, "ExportarToolStripButton"), ToolStripButton).PerformClick(), Sub(d) DatosFGH.ElegirArchivo(d, archivo))
        Programa.Ejecutar(Sub() CType(Programa.Item(f, "MailToolStripButton"), ToolStripButton).PerformClick(), Sub(d) Enviar(d, "l27260.fgh2@prevision.example"))
        f.Close()
        ' Waits for the message, finding it by its recipient header.
        Dim mail = DatosFGH2.Mensaje("To: l27260.fgh2@prevision.example")
        StringAssert.Contains("Subject: ARMONIZACION DE SISTEMAS PREVISIONALES PROVINCIALES MUNICIPALIDAD DE PRUEBA PERIODO 03/2038", mail, String.Join(" | ", Programa.Mensajes))
        StringAssert.Contains("filename=2038_03.TXT", mail)
        ' the month's liquidations record the mailing (to the address of the parameters)
        Assert.AreEqual(Date.Today, CDate(Valor("SELECT FECHA_MAIL_L27260 FROM LIQUIDACIONES WHERE ANIO = 2038 AND MES = 3")).Date)
    End Sub
    ''' <summary>
    ''' Runs the annual 27260 report over February and March. Only March has a liquidation, so the
    ''' mail must carry March's file and none for February.
    ''' </summary>
    <Test>
    Public Sub F07_RegimenInformacion27260Anual_MailDeLosArchivosDelRango()
        DatosFGH2.Preparar()
        DatosFGH2.Correo()
        Dim m = Programa.AbrirMenu()
        Programa.Ejecutar(Sub() Programa.Item(m, "ListadosRegimenInformacion27260AnualToolStripMenuItem10").PerformClick())
        Dim f = Programa.Hijo("frmListadosDeclaracionesJuradasRegimenInformacion27260Anio")
        Programa.Control(f, "txtPeriodo_desde").Text = "2038/02"
        Programa.Control(f, "txtPeriodo_hasta").Text = "2038/03"
        Dim carpeta = Path.Combine(Programa.Carpeta, "L27260_2038")
        ' The folder is created before the export, which picks it through the folder dialog.
        Directory.CreateDirectory(carpeta)
        Programa.Ejecutar(Sub() CType(Programa.Item(f, "ExportarToolStripButton1"), ToolStripButton).PerformClick(), Sub(d) DatosFGH.ElegirCarpeta(d, carpeta))
        Programa.Ejecutar(Sub() CType(Programa.Item(f, "MailToolStripButton2"), ToolStripButton).PerformClick(), Sub(d) Enviar(d, "l27260anual.fgh2@prevision.example"))
        f.Close()
        Dim mail = DatosFGH2.Mensaje("To: l27260anual.fgh2@prevision.example")
        StringAssert.Contains("PERIODOS DESDE 02/2038 HASTA 03/2038", mail, String.Join(" | ", Programa.Mensajes))
        StringAssert.Contains("filename=2038_03.TXT", mail)
        StringAssert.DoesNotContain("filename=2038_02", mail)   ' February has no liquidation: no file
    End Sub
    ''' <summary>
    ''' Exports a month with a liquidation, then a month without one, into the same folder. The mail
    ''' button must then be disabled, so the earlier file is not sent for the later range.
    ''' </summary>
    <Test>
    Public Sub F07b_RegimenInformacion27260Anual_SinArchivosNoSeMandanLosDeLaExportacionAnterior()
        DatosFGH2.Preparar()
        Dim m = Programa.AbrirMenu()
        Programa.Ejecutar(Sub() Programa.Item(m, "ListadosRegimenInformacion27260AnualToolStripMenuItem10").PerformClick())
        Dim f = Programa.Hijo("frmListadosDeclaracionesJuradasRegimenInformacion27260Anio")
        Dim carpeta = Path.Combine(Programa.Carpeta, "L27260_2038b")
        Directory.CreateDirectory(carpeta)
        Programa.Control(f, "txtPeriodo_desde").Text = "2038/03"
        Programa.Control(f, "txtPeriodo_hasta").Text = "2038/03"
        Programa.Ejecutar(Sub() CType(Programa.Item(f, "ExportarToolStripButton1"), ToolStripButton).PerformClick(), Sub(d) DatosFGH.ElegirCarpeta(d, carpeta))
        Programa.Control(f, "txtPeriodo_desde").Text = "2038/02"   ' February has no liquidation: this run writes no file
        Programa.Control(f, "txtPeriodo_hasta").Text = "2038/02"
        Programa.Ejecutar(Sub() CType(Programa.Item(f, "ExportarToolStripButton1"), ToolStripButton).PerformClick(), Sub(d) DatosFGH.ElegirCarpeta(d, carpeta))
        ' Enabled is read before Close, while the form is still open.
        Dim mail = Programa.Item(f, "MailToolStripButton2").Enabled
        f.Close()
        Assert.IsFalse(mail, "Mail would attach 2038_03.TXT for 02/2038")
    End Sub
    ''' <summary>Answers the send dialog (frmDialogoSendMail) with its proposed text (or other recipients), then the folder dialog with a folder.</summary>
    Private Shared Sub EnviarA(dialogo As Form, carpeta As String, Optional destinos As String = Nothing)
        If dialogo.Name = "frmDialogoSendMail" Then
            dialogo.BeginInvoke(Sub()
                                    ' Without destinos the proposed recipients are kept, which G02
                                    ' relies on.
                                    If destinos IsNot Nothing Then Programa.Control(dialogo, "txtDestinos").Text = destinos
                                    CType(Programa.Control(dialogo, "cmdEnviar"), Button).PerformClick()
                                End Sub)
        Else
            DatosFGH.ElegirCarpeta(dialogo, carpeta)
        End If
    End Sub

    ''' <summary>
    ''' Mails the accounting export to the proposed recipients. The subject is decoded because it
    ''' contains an accented letter, and the period's .csu file must be attached.
    ''' </summary>
    <Test>
    Public Sub G02_ExportarASistemaContable_MailConLosArchivosDelPeriodo()
        DatosFGH2.Preparar()
        DatosFGH2.Correo()
        Dim m = Programa.AbrirMenu()
        Programa.Ejecutar(Sub() Programa.Item(m, "ExportarSistemaContableToolStripMenuItem").PerformClick())
        Dim f = Programa.Hijo("frmContabilidadExportar")
        Dim carpeta = Path.Combine(Programa.Carpeta, "G02_2038")
        Directory.CreateDirectory(carpeta)
        Programa.Mensajes.Clear()
        Programa.Ejecutar(Sub() CType(Programa.Item(f, "MailToolStripButton1"), ToolStripButton).PerformClick(), Sub(d) EnviarA(d, carpeta))
        f.Close()
        Dim mail = DatosFGH2.Mensaje("To: contable@estudio.example")
        Assert.AreEqual("Adjunto archivos de MUNICIPALIDAD DE PRUEBA correspondientes al período 2038/03", DatosFGH2.Asunto(mail), String.Join(" | ", Programa.Mensajes))
        ' The file name joins 2038030 and Liquidacion, so with Liquidacion 1 it reads
        ' 20380301.csu.
        StringAssert.Contains("filename=2038030" & DatosFGH2.Liquidacion & ".csu", mail)
        StringAssert.EndsWith("archivos han sido enviados.", Programa.Mensajes.Last())
    End Sub
    ''' <summary>
    ''' Mails the quarterly report to a typed recipient, which must then be stored as the proposal
    ''' for next time.
    ''' </summary>
    <Test>
    Public Sub G03_RendicionTrimestral_MailConLosArchivosComprimidos()
        DatosFGH2.Preparar()
        DatosFGH2.Correo()
        Dim m = Programa.AbrirMenu()
        Programa.Ejecutar(Sub() Programa.Item(m, "ContabilidadTrimestreDigitalToolStripMenuItem").PerformClick())
        Dim f = Programa.Hijo("frmExportarTrimestre")
        ' The form proposes the period of the first quarter, the quarter that holds the prepared
        ' March.
        Assert.AreEqual("2038/01", Programa.Control(f, "txtPeriodo").Text)
        Dim carpeta = Path.Combine(Programa.Carpeta, "G03_2038")
        Directory.CreateDirectory(carpeta)
        Programa.Mensajes.Clear()
        Programa.Ejecutar(Sub() CType(Programa.Item(f, "MailToolStripButton1"), ToolStripButton).PerformClick(), Sub(d) EnviarA(d, carpeta, "rendiciones.fgh2@tribunal.example"))
        f.Close()
        Dim mail = DatosFGH2.Mensaje("To: rendiciones.fgh2@tribunal.example")
        Assert.AreEqual("Adjunto archivos de MUNICIPALIDAD DE PRUEBA correspondientes al trimestre 2038/01", DatosFGH2.Asunto(mail), String.Join(" | ", Programa.Mensajes))
        StringAssert.Contains("filename=""Maestro de Sueldos Trimestre2038-01.zip""", mail)
        StringAssert.Contains("filename=""Planilla Liquidacion Sueldos Trimestre 2038-01.zip""", mail)
        ' There must be exactly one send report, and it must be for three files.
        Assert.AreEqual({"3 archivos han sido enviados."}, Programa.Mensajes.Where(Function(x) x.EndsWith("han sido enviados.")).ToArray())
        ' After sending, the last message must be the folder-creation report.
        StringAssert.StartsWith("Se ha creado la carpeta", Programa.Mensajes.Last())
        Assert.AreEqual("rendiciones.fgh2@tribunal.example", oPARAMETROS.SELECT_MAIL_RENDICIONES_HTC())   ' proposed next time
    End Sub
    ''' <summary>
    ''' The mailed quarter's files are also left in the chosen folder, where the ZIP and the March
    ''' sheet are opened and checked.
    ''' </summary>
    <Test>
    Public Sub G03b_RendicionTrimestral_MailConLosMesesDelTrimestre()
        DatosFGH2.Preparar()
        DatosFGH2.Correo()
        Dim m = Programa.AbrirMenu()
        Programa.Ejecutar(Sub() Programa.Item(m, "ContabilidadTrimestreDigitalToolStripMenuItem").PerformClick())
        Dim f = Programa.Hijo("frmExportarTrimestre")
        Dim carpeta = Path.Combine(Programa.Carpeta, "G03b_2038")
        Directory.CreateDirectory(carpeta)
        Programa.Ejecutar(Sub() CType(Programa.Item(f, "MailToolStripButton1"), ToolStripButton).PerformClick(), Sub(d) EnviarA(d, carpeta, "rendiciones.meses.fgh2@tribunal.example"))
        f.Close()
        StringAssert.Contains("filename=""Maestro de Sueldos Trimestre2038-01.zip""", DatosFGH2.Mensaje("To: rendiciones.meses.fgh2@tribunal.example"), String.Join(" | ", Programa.Mensajes))
        ' the mailed ZIP holds the quarter's three months, as Exportar's does; March's sheet is made for month 3
        Dim trimestre = Path.Combine(carpeta, "Trimestre012038")
        Using z = IO.Compression.ZipFile.OpenRead(Path.Combine(trimestre, "Maestro de Sueldos Trimestre2038-01.zip"))
            ' The entries must be the three months, in this order.
            Assert.AreEqual({"Maestro de Sueldos Trimestre2038-01.XLSX", "Maestro de Sueldos Trimestre2038-02.XLSX", "Maestro de Sueldos Trimestre2038-03.XLSX"}, z.Entries.Select(Function(e) e.Name).ToArray())
        End Using
        ' The PDF is read as raw text and searched for the filter string.
        StringAssert.Contains("MES = 3", File.ReadAllText(Path.Combine(trimestre, "Planilla Liquidacion Sueldos Mes 2038-03.PDF")))
    End Sub
    ''' <summary>
    ''' Uploads the accounting export to a local FTP server set in the parameters. The uploaded .csu
    ''' must match the local copy byte for byte.
    ''' </summary>
    <Test>
    Public Sub G02_ExportarASistemaContable_SubeAlFTP()
        DatosFGH2.Preparar()
        Dim raiz = Path.Combine(Programa.Carpeta, "ftp")
        Directory.CreateDirectory(raiz)
        Dim puerto = DatosFGH2.PuertoLibre()
        ' An FTP server of Debian's (pyftpdlib) on 127.0.0.1, its folder a throwaway one; set through Archivos > Parámetros
        Using ftp = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m pyftpdlib -i 127.0.0.1 -p " & puerto & " -w -u sueldos -P clave230 -d """ & raiz & """") With {.UseShellExecute = False, .RedirectStandardError = True})
            ' Standard error is redirected, so it is read asynchronously to keep the pipe drained.
            ftp.BeginErrorReadLine()
            ' A fixed wait gives the server time to bind before the parameters point at it.
            Threading.Thread.Sleep(1500)
            Try
                Dim m = Programa.AbrirMenu()
                Programa.Ejecutar(Sub() Programa.Item(m, "ArchivosParametrosToolStripMenuItem").PerformClick())
                Dim p = Programa.Hijo("frmArchivosParametros")
                Programa.Control(p, "txtFTP_URL").Text = "ftp://127.0.0.1:" & puerto
                Programa.Control(p, "txtFTP_Usuario").Text = "sueldos"
                Programa.Control(p, "txtFTP_Password").Text = "clave230"
                ' Uploads land under this folder, which is checked below as
                ' contable/Sueldos032038.
                Programa.Control(p, "txtFTP_Folder").Text = "contable"
                If Programa.Control(p, "txtNumero_municipio").Text = "" Then Programa.Control(p, "txtNumero_municipio").Text = "1"   ' asked for on saving
                Programa.Mensajes.Clear()
                Programa.Ejecutar(Sub() CType(Programa.Control(p, "cmdAplicar"), Button).PerformClick())
                p.Close()
                ' Saving must succeed with only this one message.
                Assert.AreEqual({"El registro ha sido grabado."}, Programa.Mensajes.ToArray())
                Programa.Ejecutar(Sub() Programa.Item(m, "ExportarSistemaContableToolStripMenuItem").PerformClick())
                Dim f = Programa.Hijo("frmContabilidadExportar")
                Dim carpeta = Path.Combine(Programa.Carpeta, "G02_FTP")
                Directory.CreateDirectory(carpeta)
                Programa.Ejecutar(Sub() CType(Programa.Item(f, "FTPToolStripButton"), ToolStripButton).PerformClick(), Sub(d) DatosFGH.ElegirCarpeta(d, carpeta))
                f.Close()
                StringAssert.EndsWith("y subidos al FTP.", Programa.Mensajes.Last())
                ' The upload keeps the export's subfolder, named from month and year.
                Dim subida = Path.Combine(raiz, "contable", "Sueldos032038")
                Assert.AreEqual(File.ReadAllBytes(Path.Combine(carpeta, "Sueldos032038", "2038030" & DatosFGH2.Liquidacion & ".csu")), File.ReadAllBytes(Path.Combine(subida, "2038030" & DatosFGH2.Liquidacion & ".csu")))
            Finally
                ' The server is killed even when an assertion fails, and Using then disposes the
                ' process.
                ftp.Kill()
            End Try
        End Using
    End Sub
End Class
