Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Windows.Forms
Imports System.Xml

''' <summary>
''' Jobs A: start, companies, login, users/groups/permissions, licence, system
''' information, events, version service, update download, SMTP settings. Each goes from frmMenu
''' (or the screen the program shows at start) as a user would and reads what was stored.
''' A01 (the start itself) is InicioTests.
''' </summary>
<TestFixture>
Public Class JobsATests

    ''' <summary>
    ''' The main window every test drives, opened once for the fixture; A08 closes it and calls
    ''' Abrir again, so later tests must read this field rather than keep their own copy of the
    ''' window.
    ''' </summary>
    Private menu As Form

    <OneTimeSetUp>
    Public Sub Abrir()
        ' The menu is opened first and the session started after it; both run once for the whole
        ' fixture, so all the tests run under that one login unless a test logs in again itself.
        menu = Programa.AbrirMenu()
        Programa.IniciarSesion()
    End Sub

    Private Shared ReadOnly Property Configuracion As String
        Get
            ' The company list lives in this XML file, and the tests read it straight from disk to
            ' see what the screens saved, or compare it before and after a dialog to prove nothing
            ' was written.
            Return Path.Combine(GalveTor.oConfiguracionPathXMLs.PATH, "CONFIGURACION.XML")
        End Get
    End Property

    ''' <summary>
    ''' Loads the file again on each call so the result reflects the last save, and returns Nothing
    ''' when no EMPRESA carries that ID; A02 relies on that Nothing to prove a company was removed.
    ''' </summary>
    Private Shared Function Empresa(id As String) As XmlNode
        Dim doc As New XmlDocument
        doc.Load(Configuracion)
        Return doc.SelectSingleNode("//EMPRESA[@ID='" & id & "']")
    End Function

    Private Shared Sub Clic(f As Form, boton As String)
        ' The named control must be a Button: the cast throws if it is not, and PerformClick then
        ' runs its Click handlers on the calling thread.
        CType(Programa.Control(f, boton), Button).PerformClick()
    End Sub

    ''' <summary>Runs pasos on the open frmABMUsuarios once it shows (Seguridad > Administración), answering its dialogs with dialogo.</summary>
    Private Sub Administracion(pasos As Action(Of Form), Optional dialogo As Action(Of Form) = Nothing, Optional respuestas As DialogResult() = Nothing)
        ' Ejecutar gets the menu click as the action and a callback for the forms that show. The
        ' user screen is recognised by its type name and driven by pasos, while every other form
        ' goes to dialogo when one was given.
        Programa.Ejecutar(Sub() Programa.Item(menu, "SeguridadAdministraciónToolStripMenuItem").PerformClick(),
                          Sub(f)
                              If f.GetType().Name = "frmABMUsuarios" Then
                                  ' BeginInvoke queues pasos on the form's message loop, so it
                                  ' runs once the screen is up and pumping rather than inside the
                                  ' handler that opened it.
                                  f.BeginInvoke(Sub()
                                                    Try
                                                        pasos(f)
                                                    Finally
                                                        ' The Finally clicks cmdSalir even when an assertion
                                                        ' in pasos throws, so the screen always closes and
                                                        ' the failure comes back to the test instead of
                                                        ' leaving a window open.
                                                        Clic(f, "cmdSalir")
                                                    End Try
                                                End Sub)
                              ElseIf dialogo IsNot Nothing Then
                                  dialogo(f)
                              End If
                          End Sub, respuestas)
    End Sub

    <Test>
    Public Sub A02_Empresas_AgregarConPruebaAbrirModificarYQuitar()
        Dim clave = StandIn.Password
        ' One filler serves both the add form and the modify form, and it is queued with
        ' BeginInvoke so the fields are set only after the form has loaded.
        Dim datos = Sub(f As Form)
                        f.BeginInvoke(Sub()
                                          Programa.Control(f, "txtServidor").Text = StandIn.Servidor
                                          Programa.Control(f, "txtInstancia").Text = ""
                                          Programa.Control(f, "txtBaseSueldos").Text = Programa.BaseDeDatos
                                          Programa.Control(f, "txtUsuario").Text = StandIn.User
                                          If Programa.Control(f, "txtNombreEmpresa").Enabled Then
                                              Programa.Control(f, "txtNombreEmpresa").Text = "A02 EMPRESA"
                                              Programa.Control(f, "txtContrasena").Text = clave
                                              Programa.Control(f, "txtPathGanancias").Text = "/tmp/ganancias-a02"
                                              Programa.Control(f, "txtPathDocumentos").Text = "/tmp/documentos-a02"
                                          Else
                                              Programa.Control(f, "txtPathDejos").Text = "/tmp/dejos-a02"
                                          End If
                                          Clic(f, "cmdProbar")
                                          Clic(f, "cmdGrabar")
                                      End Sub)
                    End Sub
        ' The picker shows at start only with two companies or more: a second one is written by hand, as the README says.
        Dim doc As New XmlDocument
        doc.Load(Configuracion)
        ' A deep clone of SM carries its whole connection subtree, so the extra company "A02 OTRA"
        ' is a working copy that differs only in its ID.
        Dim otra = CType(doc.SelectSingleNode("//EMPRESA[@ID='SM']").CloneNode(True), XmlElement)
        otra.SetAttribute("ID", "A02 OTRA")
        doc.SelectSingleNode("//EMPRESAS").AppendChild(otra)
        doc.Save(Configuracion)
        ' The local configuration is read again from the file just saved; without this the program
        ' would still hold the list as it was before the second company was written.
        GalveTor.oConfiguracionLocal.Init()
        ' Cleared so that the message asserts after the start cover only the connection test made
        ' on the add form.
        Programa.Mensajes.Clear()
        ' At start Sub Main asks which company to open: add one there and open it.
        Programa.Ejecutar(Sub() Programa.SM.GetType("SM.Module1").GetMethod("SeleccionaEmpresa").Invoke(Nothing, Nothing),
                          Sub(f)
                              ' Every form other than the picker is the add form, and it goes
                              ' straight to the shared filler.
                              If f.GetType().Name <> "frmSeleccionEmpresa" Then datos(f) : Return
                              f.BeginInvoke(Sub()
                                                Dim lv = CType(Programa.Control(f, "lv"), ListView)
                                                Try
                                                    Programa.Item(f, "AgregarBaseDeDatosToolStripMenuItem1").PerformClick()
                                                Finally
                                                    ' If the add failed and "A02 EMPRESA" never reached
                                                    ' the list, the first row is opened instead, so the
                                                    ' picker still closes and the assert below reports
                                                    ' what went wrong instead of hanging.
                                                    Dim fila = If(lv.Items.Cast(Of ListViewItem)().FirstOrDefault(Function(i) i.Text = "A02 EMPRESA"), lv.Items(0))
                                                    fila.Selected = True
                                                    Clic(f, "cmdAceptar")
                                                End Try
                                            End Sub)
                          End Sub)
        ' The joined messages serve as the failure text, so a failed add shows the dialogs the
        ' program raised.
        Assert.AreEqual("A02 EMPRESA", BrimeLin.CONFIG_EMPRESA_ID, String.Join(" | ", Programa.Mensajes))
        Assert.AreEqual(Programa.BaseDeDatos, BrimeLin.CONFIG_BASE_SUELDOS)
        Assert.AreEqual(StandIn.User, BrimeLin.CONFIG_USUARIO)
        Assert.AreEqual(clave, BrimeLin.CONFIG_CONTRASENIA)
        Assert.AreEqual("La conexión se ha realizado con éxito.", Programa.Mensajes.Single())

        ' Modify (the password is kept as it was) and remove it in the same screen.
        Dim sel = Programa.Formulario("frmSeleccionEmpresa")
        sel.Show()
        Dim lista = CType(Programa.Control(sel, "lv"), ListView)
        lista.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "A02 EMPRESA").Selected = True
        ' The filler's Else branch runs here because the name box is disabled on modify, and the
        ' password box is never touched.
        Programa.Ejecutar(Sub() Programa.Item(sel, "ModificarToolStripMenuItem1").PerformClick(), datos)
        Dim a02 = Empresa("A02 EMPRESA")
        Assert.AreEqual("/tmp/dejos-a02", a02.SelectSingleNode("DEJOS").InnerText)
        Assert.AreEqual("/tmp/ganancias-a02|/tmp/documentos-a02", a02.SelectSingleNode("PATH_GANANCIAS").InnerText & "|" & a02.SelectSingleNode("PATH_DOCUMENTOS").InnerText)
        ' CONTRASENIA is stored encrypted. Decrypting it must give back the password typed on add,
        ' which proves that modifying the company without retyping the password keeps it.
        Assert.AreEqual(clave, Fenix_Encripta_Lib.oEncripta.DesencriptaDES(a02.SelectSingleNode("CONTRASENIA").InnerText, Fenix_Encripta_Lib.oEncripta.KeyDES, Fenix_Encripta_Lib.oEncripta.KeyDES))
        ' Messages were not cleared after the add, so the two successes are the connection tests
        ' from the add and from the modify.
        Assert.AreEqual(2, Programa.Mensajes.Where(Function(m) m = "La conexión se ha realizado con éxito.").Count())

        ' Both companies added by this test are removed, the hand-written one included, which
        ' brings the file back to SM alone.
        For Each id In {"A02 EMPRESA", "A02 OTRA"}
            lista.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = id).Selected = True
            Programa.Ejecutar(Sub() Programa.Item(sel, "EliminarBaseDeDatosToolStripMenuItem").PerformClick())
        Next
        sel.Close()
        Assert.IsNull(Empresa("A02 EMPRESA"))
        ' Removing other companies must leave SM's stored user untouched.
        Assert.AreEqual(StandIn.User, Empresa("SM").SelectSingleNode("USUARIO").InnerText)
        ' The picker's list drops the removed rows as well, leaving only SM.
        Assert.AreEqual(1, lista.Items.Count)
        ' With one company again, a start opens it without asking.
        GalveTor.oConfiguracionLocal.Init()
        Programa.SM.GetType("SM.Module1").GetMethod("SeleccionaEmpresa").Invoke(Nothing, Nothing)
        Assert.AreEqual("SM", BrimeLin.CONFIG_EMPRESA_ID)
    End Sub

    <Test>
    Public Sub A02b_Empresas_LeerLaListaConservaLoCambiadoSinGrabar()
        GalveTor.oConfiguracionLocal.Init()
        Try
            ' A value set in memory and not saved must survive a read of the company list, as the
            ' next two asserts check.
            GalveTor.oConfiguracionLocal.PATH_CROSSCHEX = "/tmp/crosschex-a02b"
            Assert.IsTrue(GalveTor.oConfiguracionLocal.Empresas.Contains("SM"))
            Assert.AreEqual("/tmp/crosschex-a02b", GalveTor.oConfiguracionLocal.PATH_CROSSCHEX)
        Finally
            ' Init runs again in the Finally so the unsaved crosschex path cannot leak into later
            ' tests, even when an assert fails.
            GalveTor.oConfiguracionLocal.Init()
        End Try
    End Sub

    <Test>
    Public Sub A02c_Empresas_CarpetaCanceladaNoCambiaLaRuta()
        Dim sel = Programa.Formulario("frmSeleccionEmpresa")
        sel.Show()
        Dim ganancias = "", dejos = ""
        ' The income-tax folder is picked, then the DEJOS folder dialog (the same one) is cancelled.
        Programa.Ejecutar(Sub() Programa.Item(sel, "AgregarBaseDeDatosToolStripMenuItem1").PerformClick(),
                          Sub(f)
                              ' The new-company form asks for the income-tax folder first and the
                              ' DEJOS folder second, and both folders are read from it before it
                              ' is cancelled without saving.
                              If f.GetType().Name = "frmSeleccionEmpresasNuevo" Then
                                  Clic(f, "cmdBuscarRutaGanancias")
                                  ' The nested Ejecutar answers the second folder dialog with
                                  ' Cancel, so txtPathDejos should keep whatever it held before.
                                  Programa.Ejecutar(Sub() Clic(f, "cmdBuscarDejos"), Sub(c) c.DialogResult = DialogResult.Cancel)
                                  ganancias = Programa.Control(f, "txtPathGanancias").Text
                                  dejos = Programa.Control(f, "txtPathDejos").Text
                                  Clic(f, "cmdCancelar")
                              Else
                                  ' Any other form reaching this callback is the first folder
                                  ' dialog's window. Reflection reads its non-public owner field
                                  ' as the FolderBrowserDialog, sets the path to pick to
                                  ' Programa.Carpeta, and then closes the window with OK.
                                  CType(f.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), FolderBrowserDialog).SelectedPath = Programa.Carpeta
                                  f.DialogResult = DialogResult.OK
                              End If
                          End Sub)
        sel.Close()
        ' Joining both paths checks them together: with Carpeta picked and the cancel leaving
        ' DEJOS empty, the expected text is Carpeta followed by a bare "|".
        Assert.AreEqual(Programa.Carpeta & "|", ganancias & "|" & dejos)
    End Sub

    <Test>
    Public Sub A03_Login_RechazaLaClaveErradaYAceptaLaCorrecta()
        ' Counts how many times the login form is shown, which proves that a rejected login shows
        ' the form again.
        Dim intentos = 0
        Programa.Mensajes.Clear()
        Programa.Ejecutar(Sub() Programa.Item(menu, "SeguridadLoguinToolStripMenuItem").PerformClick(),
                          Sub(f)
                              intentos += 1
                              Programa.Control(f, "txtUsuario").Text = "ADMIN"
                              ' The first try uses a wrong password and the second the right one,
                              ' so the callback runs exactly twice when the rejection keeps the
                              ' form open.
                              Programa.Control(f, "txtPassword").Text = If(intentos = 1, "otra", "admin")
                              Clic(f, "cmdAceptar")
                          End Sub)
        Assert.AreEqual(2, intentos)
        ' Only the rejection text may appear; a message on the good try would break this assert.
        Assert.AreEqual({"Nombre de usuario y/o contraseña no válidos."}, Programa.Mensajes.ToArray())
        ' The user who logged in last becomes the session user.
        Assert.AreEqual("ADMIN", BrimeLin.USUARIO)
    End Sub

    <Test>
    Public Sub A04_Usuarios_AltaYBajaConElProtegidoIntocable()
        Programa.Mensajes.Clear()
        Administracion(Sub(f)
                           Clic(f, "cmdNuevoUsuario")
                           Dim usuarios = CType(Programa.Control(f, "txtUsuario"), ComboBox)
                           ' ADMIN is typed into the user box and a delete is tried, which must be
                           ' refused with the protected-user message.
                           usuarios.Text = "ADMIN"
                           Clic(f, "cmdBorrarUsuaro")
                           ' The user added through the dialog must now appear in the list, so
                           ' selecting it works and the row checked next exists with the name
                           ' typed.
                           usuarios.SelectedItem = "A04USR"
                           Assert.AreEqual(1, Programa.Consultar("SELECT * FROM SEGURIDAD_USUARIOS WHERE USUARIO = 'A04USR' AND NOMBRE = 'Usuario A04'").Rows.Count)
                           Clic(f, "cmdBorrarUsuaro")
                       End Sub,
                       Sub(f)
                           Programa.Control(f, "txtUsuario").Text = "A04USR"
                           Programa.Control(f, "txtPassord").Text = "clave04"
                           Programa.Control(f, "txtNombre").Text = "Usuario A04"
                           Clic(f, "cmdAceptar")
                       End Sub)
        ' The order shows the whole path: insert, refusal for ADMIN, confirmation, and then the
        ' delete of A04USR.
        Assert.AreEqual({"El registro ha sido insertado.", "El usuario está protegido por el Sistema.", "Éstá seguro que desea Borrar el Usuario?", "El registro ha sido Borrado."}, Programa.Mensajes.ToArray())
        Assert.AreEqual(0, Programa.Consultar("SELECT * FROM SEGURIDAD_USUARIOS WHERE USUARIO = 'A04USR'").Rows.Count)
        ' ADMIN's row is still there after the refused delete.
        Assert.AreEqual(1, Programa.Consultar("SELECT * FROM SEGURIDAD_USUARIOS WHERE USUARIO = 'ADMIN'").Rows.Count)
    End Sub

    <Test>
    Public Sub A05_Grupos_AltaVinculoYBajaSoloSinUsuarios()
        Programa.Mensajes.Clear()
        Administracion(Sub(f)
                           Dim tabs = CType(Programa.Control(f, "TabControl1"), TabControl)
                           ' Tab 1 holds the groups and tab 0 the users; the steps switch between
                           ' them because each button acts on the controls of the tab shown.
                           tabs.SelectedIndex = 1
                           Clic(f, "cmdNuevoGrupo")
                           tabs.SelectedIndex = 0
                           CType(Programa.Control(f, "txtUsuario"), ComboBox).SelectedItem = "ADMIN"
                           CType(Programa.Control(f, "txtGrupoUsuarios1"), ListBox).SelectedItem = "A05 GRUPO"
                           ' The group is linked to ADMIN and the link row checked at once, so the
                           ' first delete of the group is made while a user is linked.
                           Clic(f, "cmdVincularGrupoUsuarios")
                           Assert.AreEqual(1, Programa.Consultar("SELECT * FROM SEGURIDAD_USUARIOS_GRUPOS WHERE USUARIO = 'ADMIN' AND GRUPO = 'A05 GRUPO'").Rows.Count)
                           tabs.SelectedIndex = 1
                           CType(Programa.Control(f, "txtGrupo"), ComboBox).SelectedItem = "A05 GRUPO"
                           ' This first delete must be refused because ADMIN is linked; only after
                           ' the unlink does the second delete run.
                           Clic(f, "cmdBorrarGrupo")
                           tabs.SelectedIndex = 0
                           CType(Programa.Control(f, "txtGrupoUsuarios2"), ListBox).SelectedItem = "A05 GRUPO"
                           Clic(f, "cmdDesvincularGrupoUsuarios")
                           tabs.SelectedIndex = 1
                           CType(Programa.Control(f, "txtGrupo"), ComboBox).SelectedItem = "A05 GRUPO"
                           Clic(f, "cmdBorrarGrupo")
                       End Sub,
                       Sub(f)
                           Programa.Control(f, "txtGrupo").Text = "A05 GRUPO"
                           Programa.Control(f, "txtComentarios").Text = "Grupo de A05"
                           Clic(f, "cmdAceptar")
                       End Sub)
        ' The messages show insert, refusal, confirmation and delete in that order; a single
        ' delete message proves that the refused attempt deleted nothing.
        Assert.AreEqual({"El registro ha sido insertado.", "No puede borrar el grupo porque hay usuarios vinculados.", "Éstá seguro que desea Borrar el grupo?", "El registro ha sido Borrado."}, Programa.Mensajes.ToArray())
        Assert.AreEqual(0, Programa.Consultar("SELECT * FROM SEGURIDAD_GRUPOS WHERE GRUPO = 'A05 GRUPO'").Rows.Count)
        ' Unlinking removed the group's link rows as well as the group itself.
        Assert.AreEqual(0, Programa.Consultar("SELECT * FROM SEGURIDAD_USUARIOS_GRUPOS WHERE GRUPO = 'A05 GRUPO'").Rows.Count)
    End Sub

    <Test>
    Public Sub A06_Permisos_MarcarUnDerechoLoGrabaParaElGrupo()
        Administracion(Sub(f)
                           ' The group tab creates the group and tab 2 holds the permissions for a
                           ' group, menu and module chosen in that order.
                           CType(Programa.Control(f, "TabControl1"), TabControl).SelectedIndex = 1
                           Clic(f, "cmdNuevoGrupo")
                           CType(Programa.Control(f, "TabControl1"), TabControl).SelectedIndex = 2
                           CType(Programa.Control(f, "txtGruposPermisos"), ListBox).SelectedItem = "A06 GRUPO"
                           CType(Programa.Control(f, "txtMenuPermisos"), ComboBox).SelectedItem = "PERSONAL"
                           CType(Programa.Control(f, "txtModulosPermisos"), ListBox).SelectedItem = "LEGAJOS"
                           ' There is no save button here: the asserts find the permission row
                           ' after only checkbox changes and closing, so each change is stored as
                           ' it is made.
                           CType(Programa.Control(f, "chkIngreso"), CheckBox).Checked = True
                           CType(Programa.Control(f, "chkBorrar"), CheckBox).Checked = True
                           ' BORRAR is set and then cleared, so the stored False proves that
                           ' unchecking writes too and not only checking.
                           CType(Programa.Control(f, "chkBorrar"), CheckBox).Checked = False
                       End Sub,
                       Sub(f)
                           Programa.Control(f, "txtGrupo").Text = "A06 GRUPO"
                           Clic(f, "cmdAceptar")
                       End Sub)
        Dim p = Programa.Consultar("SELECT * FROM SEGURIDAD_PERMISOS WHERE GRUPO = 'A06 GRUPO' AND SISTEMA = 'SUELDOS' AND MENU = 'PERSONAL' AND MODULO = 'LEGAJOS'")
        Assert.AreEqual(1, p.Rows.Count)
        Assert.IsTrue(CBool(p.Rows(0)("INGRESO")))
        Assert.IsFalse(CBool(p.Rows(0)("BORRAR")))
    End Sub

    <Test>
    Public Sub A07_CambiarContrasena_ElUsuarioEntraConLaNueva()
        Programa.Mensajes.Clear()
        Administracion(Sub(f)
                           ' The user is created with the old password through the dialog, then
                           ' selected, and its password changed.
                           Clic(f, "cmdNuevoUsuario")
                           CType(Programa.Control(f, "txtUsuario"), ComboBox).SelectedItem = "A07USR"
                           Clic(f, "cmdCambiarPassword")
                       End Sub,
                       Sub(f)
                           ' Two dialogs share this callback: the new-user form takes the name and
                           ' old password, and the change form takes the new password twice.
                           If f.GetType().Name = "frmABMUsuariosNuevo" Then
                               Programa.Control(f, "txtUsuario").Text = "A07USR"
                               Programa.Control(f, "txtPassord").Text = "vieja07"
                           Else
                               Programa.Control(f, "txtPassword1").Text = "nueva07"
                               Programa.Control(f, "txtPassword2").Text = "nueva07"
                           End If
                           Clic(f, "cmdAceptar")
                       End Sub)
        Assert.Contains("La contraseña ha sido cambiada.", Programa.Mensajes)
        ' The stored password is checked both ways: the new one must be valid and the old one
        ' rejected.
        Assert.IsTrue(QuaneVan.mSeguridad.UsuarioValido("A07USR", "nueva07"))
        Assert.IsFalse(QuaneVan.mSeguridad.UsuarioValido("A07USR", "vieja07"))
    End Sub

    <Test>
    Public Sub A08_Salir_CierraLaVentanaPrincipalConSusPantallas()
        ' A child screen is opened first so the test can show that closing the main window also
        ' disposes its open screens.
        Programa.Item(menu, "AyudaEventosDelSistemaToolStripMenuItem").PerformClick()
        Dim pantalla = Programa.Hijo("frmArchivosEventos1")
        Programa.Item(menu, "SalirToolStripMenuItem").PerformClick()
        ' DoEvents lets the close messages be processed before the windows are checked for
        ' disposal.
        Application.DoEvents()
        Assert.IsTrue(menu.IsDisposed)
        ' Abrir runs after the asserts to open and log in a new main window; if an assert fails it
        ' is skipped and later tests find a disposed menu.
        Assert.IsTrue(pantalla.IsDisposed)
        ' The tests after this one go on in a main window opened again.
        Abrir()
    End Sub

    <Test>
    Public Sub A09_ExtenderLicencia_SinAutoridadDeLicenciasNoSeExtiendeNiSeGraba()
        ' The menu item shows this dialog and ends the program (End) when it comes back without a
        ' licence; the test shows the dialog as the item does and stops before that End.
        Dim antes = File.ReadAllText(Configuracion)
        ' Cleared so that Single below sees only the refusal from this dialog.
        Programa.Mensajes.Clear()
        Dim dlg = Programa.Formulario("frmHabilitacionLicenciaUsoFingerprint")
        ' The dialog is shown modally inside Ejecutar, and the clicks are queued with BeginInvoke
        ' so they run on its modal loop once it is up.
        Programa.Ejecutar(Sub() dlg.ShowDialog(),
                          Sub(f) f.BeginInvoke(Sub()
                                                   Clic(f, "cmdSolicitar")
                                                   Clic(f, "cmdCancelar")
                                               End Sub))
        ' The dialog's public cancelado field, read by reflection, must be True after the cancel.
        Assert.IsTrue(CBool(dlg.GetType().GetField("cancelado").GetValue(dlg)))
        dlg.Dispose()
        StringAssert.Contains("La licencia de uso no fue extendida.", Programa.Mensajes.Single())
        ' Comparing the whole file text proves that the failed request wrote nothing to the
        ' configuration.
        Assert.AreEqual(antes, File.ReadAllText(Configuracion))
    End Sub

    <Test>
    Public Sub A10_InformacionDeLicencia_MuestraElControlYQueNoHayServicioDeVersiones()
        ' Values are copied while the form is open, since the callback closes it right after
        ' reading them.
        Dim vista As New Dictionary(Of String, String)
        Programa.Mensajes.Clear()
        Programa.Ejecutar(Sub() Programa.Item(menu, "AyudaLicenciaToolStripMenuItem").PerformClick(),
                          Sub(f)
                              For Each c In {"txtTipoControl", "txtVersion_reciente", "txtFecha_vence_licencia_uso"}
                                  vista(c) = Programa.Control(f, c).Text
                              Next
                              Clic(f, "cmdSalir")
                          End Sub)
        Assert.AreEqual("FINGERPRINT", vista("txtTipoControl"))
        ' The version box holds the connection failure text built from the configured version
        ' service address.
        Assert.AreEqual("No se pudo conectar a " & GalveTor.oConfiguracionLocal.wsVERSION, vista("txtVersion_reciente"))
        ' Opening the licence screen also raises exactly one error about reading the expiry date
        ' string.
        StringAssert.StartsWith("Error al leer la cadena de fecha de vencimiento", Programa.Mensajes.Single())
    End Sub

    <Test>
    Public Sub A11_UbicacionHARDKey_SinLlaveNoSeGraba()
        ' The configuration is read before the dialog opens so it can be compared after the
        ' cancel.
        Dim antes = File.ReadAllText(Configuracion)
        Programa.Mensajes.Clear()
        Dim dlg = Programa.Formulario("frmConfiguracionHARDKey")
        Programa.Ejecutar(Sub() dlg.ShowDialog(),
                          Sub(f) f.BeginInvoke(Sub()
                                                   ' The IP option is chosen with the loopback address,
                                                   ' so applying it looks for a key at that address,
                                                   ' where none is found.
                                                   CType(Programa.Control(f, "RadioButtonIP"), RadioButton).Checked = True
                                                   Programa.Control(f, "txtNumero_ip").Text = "127.0.0.1"
                                                   Clic(f, "cmdAplicar")
                                                   Clic(f, "cmdCancelar")
                                               End Sub))
        dlg.Dispose()
        StringAssert.Contains("No se encontró ninguna HARDKey", Programa.Mensajes.Single())
        ' An unchanged file proves that the failed apply saved no location.
        Assert.AreEqual(antes, File.ReadAllText(Configuracion))
    End Sub

    <Test>
    Public Sub A12_NumeroLicenciaHARDKey_SinLlaveNoSeEscribe()
        Programa.Mensajes.Clear()
        ' Cleared first so a text left by an earlier test cannot satisfy the StartsWith check
        ' below.
        Melrilia_Driver_HARDKey.mHARDKEY.HARDKEY_MENSAJE_ERROR = ""
        Programa.Ejecutar(Sub() Programa.Item(menu, "NúmeroLicenciaValriZaToolStripMenuItem").PerformClick())
        Assert.AreEqual(1, Programa.Mensajes.Count)
        ' The error text stays readable after the call, and it must name the missing HARDKey.
        StringAssert.StartsWith("No se encontró ninguna HARDKey", Melrilia_Driver_HARDKey.mHARDKEY.HARDKEY_MENSAJE_ERROR)
    End Sub

    <Test>
    Public Sub A13_ServidorSQLServer_MuestraLaConexionDeLaEmpresa()
        Dim filas As String() = Nothing
        Programa.Ejecutar(Sub() Programa.Item(menu, "ServidorSQLServerToolStripMenuItem").PerformClick(),
                          Sub(f)
                              ' Each row becomes "column 1=column 2"; the sub-item at index 0 is
                              ' skipped.
                              filas = CType(Programa.Control(f, "lv"), ListView).Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text & "=" & i.SubItems(2).Text).ToArray()
                              Clic(f, "cmdCerrar")
                          End Sub)
        ' Three rows are expected in this order, and the instance value is empty.
        Assert.AreEqual({"Servidor=" & StandIn.Servidor, "Instancia de SQL Server=", "Carpeta DEJOS=" & BrimeLin.CONFIG_PATH_DEJOS}, filas)
    End Sub

    <Test>
    Public Sub A14_EventosDelSistema_AltaYBaja()
        Programa.Item(menu, "AyudaEventosDelSistemaToolStripMenuItem").PerformClick()
        Dim eventos = Programa.Hijo("frmArchivosEventos1")
        Programa.Mensajes.Clear()
        Programa.Ejecutar(Sub() Clic(eventos, "cmdNuevoEvento"),
                          Sub(f)
                              ' The date is typed day first, so "15/03/2030" must be stored as 15
                              ' March 2030.
                              Programa.Control(f, "txtFecha").Text = "15/03/2030"
                              Programa.Control(f, "txtDetalle").Text = "A14 evento de prueba"
                              Clic(f, "cmdAceptar")
                          End Sub)
        Dim fila = Programa.Consultar("SELECT * FROM EVENTOS WHERE DETALLE = 'A14 evento de prueba'")
        Assert.AreEqual(1, fila.Rows.Count)
        Assert.AreEqual(New Date(2030, 3, 15), CDate(fila.Rows(0)("FECHA")))
        ' The event is stamped with the session user, ADMIN from the fixture login.
        Assert.AreEqual("ADMIN", fila.Rows(0)("USUARIO"))
        Dim grilla = CType(Programa.Control(eventos, "dgEventos"), DataGridView)
        ' The grid row chosen by its detail text becomes the current cell, and the delete acts on
        ' that row.
        grilla.CurrentCell = grilla.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("dgcDetalle").Value) = "A14 evento de prueba").Cells(0)
        Programa.Ejecutar(Sub() Clic(eventos, "cmdBorrarEvento"))
        eventos.Close()
        ' The confirmation shows up among the messages and the delete still goes ahead, as the
        ' count of zero below shows.
        Assert.AreEqual({"El registro ha sido grabado.", "Está seguro que desea borrar el registro?"}, Programa.Mensajes.ToArray())
        Assert.AreEqual(0, Programa.Consultar("SELECT * FROM EVENTOS WHERE DETALLE = 'A14 evento de prueba'").Rows.Count)
    End Sub

    <Test>
    Public Sub A15_VersionPublicada_SinServicioAvisaSinColgarse()
        Programa.Mensajes.Clear()
        ' The clock bounds the whole menu action, which must give up on the missing service within
        ' 20 seconds.
        Dim reloj = Stopwatch.StartNew()
        Programa.Ejecutar(Sub() Programa.Item(menu, "MelriliaWebServiceVersionToolStripMenuItem").PerformClick())
        Assert.Less(reloj.Elapsed.TotalSeconds, 20)
        Assert.AreEqual(1, Programa.Mensajes.Count)
        ' The single message must not be the published-version text, which shows that no version
        ' was read.
        StringAssert.DoesNotStartWith("Última versión publicada", Programa.Mensajes(0))
    End Sub

    <Test>
    Public Sub A16_DescargarActualizacion_SinServicioAvisaYNoPideCarpeta()
        ' The type names of all forms shown are collected, to prove that no folder picker follows
        ' the help form.
        Dim formularios As New List(Of String)
        Programa.Mensajes.Clear()
        Programa.Ejecutar(Sub() Programa.Item(menu, "DescargarActualizaciónDelSistemaToolStripMenuItem").PerformClick(),
                          Sub(f)
                              formularios.Add(f.GetType().Name)
                              ' Only the help form gets its download button clicked; with no
                              ' service, that click must raise one message and nothing else.
                              If f.GetType().Name = "frmAyudaDescargaSetupSM" Then f.BeginInvoke(Sub() Clic(f, "cmdIniciarDescarga"))
                          End Sub)
        Assert.AreEqual({"frmAyudaDescargaSetupSM"}, formularios.ToArray())
        Assert.AreEqual(1, Programa.Mensajes.Count)
    End Sub

    <Test>
    Public Sub A18_ServidorSMTP_PruebaEnviaYGrabaLosDatos()
        Dim puerto As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        ' Listening on port 0 lets the system pick a free port; the listener is stopped at once so
        ' the SMTP server below can bind that same port.
        l.Start() : puerto = CType(l.LocalEndpoint, IPEndPoint).Port : l.Stop()
        Dim recibido As New Text.StringBuilder
        ' The server runs as an outside process with aiosmtpd; -u makes its output unbuffered, and
        ' UseShellExecute False is required to redirect standard output.
        Using smtp = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-u -m aiosmtpd -n -l 127.0.0.1:" & puerto) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            AddHandler smtp.OutputDataReceived, Sub(s, e)
                                                    SyncLock recibido
                                                        recibido.AppendLine(e.Data)
                                                    End SyncLock
                                                End Sub
            smtp.BeginOutputReadLine()
            Try
                ' The server needs time to start, so the loop tries to connect every 100 ms for up
                ' to 20 seconds.
                Dim hasta = DateTime.Now.AddSeconds(20)
                Do
                    Threading.Thread.Sleep(100)
                    Try
                        ' A connection that opens and closes at once is enough to show the port is
                        ' accepting.
                        Using c As New TcpClient("127.0.0.1", puerto)
                        End Using
                        Exit Do
                    Catch ex As SocketException
                        ' Refused connections are retried until the deadline, then the last
                        ' SocketException is thrown out of the test.
                        If DateTime.Now > hasta Then Throw
                    End Try
                Loop
                ' Cleared right before the SMTP screen so that message 0 is the result of its test
                ' button.
                Programa.Mensajes.Clear()
                Programa.Ejecutar(Sub() Programa.Item(menu, "ArchivosParametrosSMTPToolStripMenuItem9").PerformClick(),
                                  Sub(f) f.BeginInvoke(Sub()
                                                           Programa.Control(f, "txtSMTP_Mail").Text = "sueldos@example.com"
                                                           Programa.Control(f, "txtSMTP_Usuario").Text = "sueldos"
                                                           Programa.Control(f, "txtSMTP_Password").Text = "clave18"
                                                           Programa.Control(f, "txtSMTP_Host").Text = "127.0.0.1"
                                                           Programa.Control(f, "txtPuerto").Text = puerto.ToString()
                                                           CType(Programa.Control(f, "chkSMTP_HabilitarSSL"), CheckBox).Checked = False
                                                           Clic(f, "cmdProbarParametros")
                                                           Clic(f, "cmdGrabar")
                                                       End Sub))
                Dim hastaMail = DateTime.Now.AddSeconds(10)
                ' aiosmtpd prints a line containing "END MESSAGE" after each mail it receives; the
                ' wait stops there or after 10 seconds, whichever comes first.
                While Not recibido.ToString().Contains("END MESSAGE") AndAlso DateTime.Now < hastaMail
                    Threading.Thread.Sleep(100)
                End While
            Finally
                ' The server is killed in the Finally, so it never outlives the test, even on a
                ' timeout or an exception.
                smtp.Kill()
            End Try
        End Using
        ' Message 0 is the test button's success text, and it must appear before the save.
        Assert.AreEqual("Ha pado la prueba.", Programa.Mensajes(0))
        ' The server's printout must contain the test mail's subject and this address, which
        ' proves the program really sent through the given host and port.
        StringAssert.Contains("Subject: Prueba SMTP", recibido.ToString())
        StringAssert.Contains("prueba@correo.example", recibido.ToString())
        ' The first row of PARAMETROS must hold host, port, mail and SSL exactly as typed before
        ' saving.
        Dim p = Programa.Consultar("SELECT * FROM PARAMETROS").Rows(0)
        Assert.AreEqual("127.0.0.1", p("MAIL_SMTP_HOST"))
        Assert.AreEqual(puerto, CInt(p("MAIL_SMTP_PORT")))
        Assert.AreEqual("sueldos@example.com", p("MAIL_SMTP_MAIL"))
        Assert.IsFalse(CBool(p("MAIL_SMTP_ENABLE_SSL")))
    End Sub
End Class
