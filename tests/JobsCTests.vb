Imports System.Windows.Forms

''' <summary>
''' Jobs C (Personal): each job tried from frmMenu as a user would, on data the test makes itself
''' (keys: small codes 50-79, legajos and concepts 5000-7999, year 2032).
''' </summary>
<TestFixture>
Public Class JobsCTests

    ''' <summary>
    ''' Shared across every test in the fixture, so the master data in Menu is inserted only once
    ''' per run. It is set to True only after both transactions commit. If any insert throws, it
    ''' stays False and the next Menu call runs the whole block again.
    ''' </summary>
    Private Shared preparado As Boolean

    ''' <summary>Login, and the master data other areas own (area, partition, situation, agreement, category, payment list) through their own code.</summary>
    Private Shared Function Menu() As Form
        ' A menu is asked for on every call, even after setup, so each helper and test gets a live
        ' menu form to click on.
        Dim m = Programa.AbrirMenu()
        If Not preparado Then
            ' The default login opens only on the first call. C20c logs in as another user and
            ' calls Programa.IniciarSesion() again afterwards, so later tests find the default
            ' session back.
            Programa.IniciarSesion()
            ' Every code here is 50, except the second category 51. AltaLegajo looks up area 50 by
            ' its shown text and category 50 through the search dialogs. C03 and C14 need category
            ' 51 as the other one.
            BrimeLin.oAREAS.INSERT(50, "AREA PERSONAL C")
            BrimeLin.oAREAS_PARTICIONES.INSERT(50, 1, "PARTICION C")
            BrimeLin.oSITUACIONES_REVISTA.INSERT_SITUACIONES_REVISTA(50, "PLANTA C")
            BrimeLin.oCONVENIOS.INSERT(50, "CONVENIO C", 1)
            BrimeLin.oCATEGORIAS.INSERT(50, "CATEGORIA C1", 100000D, 0D, "PLANTA", 50)
            BrimeLin.oCATEGORIAS.INSERT(51, "CATEGORIA C2", 150000D, 0D, "PLANTA", 50)
            BrimeLin.oLISTAS_CR.INSERT(50, "LISTA C")
            ' The DEJOS place of payment 1 that new legajos get (no screen keeps this table).
            Using cn As New SqlClient.SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER())
                ' This insert wants a transaction of its own, so it opens a connection just for
                ' it. If it throws, the Using blocks dispose the uncommitted transaction, which
                ' rolls it back.
                cn.Open()
                Using tr = cn.BeginTransaction()
                    BrimeLin.oDEJOS_LUGARES_PAGO.INSERT(tr, 1, "LUGAR DE PAGO C")
                    tr.Commit()
                End Using
            End Using
            ' The three concepts share one transaction. Either all of codes 5000, 5001 and 5002
            ' are committed or, if one insert throws, none is, and preparado stays False.
            Using cn As New SqlClient.SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER())
                cn.Open()
                Using tr = cn.BeginTransaction()
                    ' The fixed and monthly concept tests use 5000 and 5001 directly. 5002 is the
                    ' target of the copy in C20.
                    Concepto(tr, 5000, "ADICIONAL FIJO C")
                    Concepto(tr, 5001, "DESCUENTO FIJO C")
                    Concepto(tr, 5002, "COPIA FIJO C")
                    tr.Commit()
                End Using
            End Using
            ' Set only after both commits have returned, so a failed setup is never taken as done.
            preparado = True
        End If
        Return m
    End Function

    ''' <summary>A concept as Archivos > Conceptos stores it (oCONCEPTOS.INSERT_CONCEPTOS), its amount from the fixed or monthly values.</summary>
    Private Shared Sub Concepto(tr As SqlClient.SqlTransaction, codigo As Long, descripcion As String)
        ' The description varies and the code comes from the range the tests use. Every other
        ' argument is the same for all three concepts. The concepts are valid from "2030/01" to
        ' "9999/12", so periods in 2032 and 2057 used by the tests fall inside that range.
        BrimeLin.oCONCEPTOS.INSERT_CONCEPTOS(tr, codigo, descripcion, "Importe()", "True", "True", "", "0", "0", "0", "0",
                                             Melrilia_Tipos_SM.TiposConceptoENUM.Remunerativo, False, Melrilia_Tipos_SM.TiposConceptoTCENUM.NO_APLICA, True, DBNull.Value, "2030/01", "9999/12", False, False, False, "", "",
                                             New Date(2030, 1, 1), 0, 0, False, False, False, False, False, False, False, False, False, False, False,
                                             0, False, "", "", "", New Collection, New Collection)
    End Sub

    ''' <summary>Types a value into a field and leaves it with Tab, as a user does (its LostFocus runs).</summary>
    Private Shared Sub Escribir(f As Form, nombre As String, texto As String)
        ' Unlike the plain Text assignments elsewhere, this goes through focus. That is needed
        ' where the screen reacts to leaving a field, for example to load the legajo or concept
        ' typed in before the next button is clicked.
        Dim c = Programa.Control(f, nombre)
        ' Focus is taken first, so the later SelectNextControl really moves focus away from this
        ' control and its leave events fire.
        c.Focus()
        c.Text = texto
        ' The arguments are forward, tab stops only, nested containers and wrap at the end. This
        ' moves focus the way the Tab key would, from the control's own form. The form may be a
        ' dialog rather than f's top form.
        c.FindForm().SelectNextControl(c, True, True, True, True)
        ' Handles any messages still queued by the focus change before the caller reads or clicks
        ' anything on the form.
        Application.DoEvents()
    End Sub

    ''' <summary>Personal > Legajos, the form's own Nuevo / Grabar with the fields a user fills.</summary>
    Private Shared Function AltaLegajo(legajo As Long, nombre As String, dni As Long, Optional egreso As String = Nothing) As Form
        ' Menu() runs the one-time setup before the legajos screen is opened, so area 50, category
        ' 50 and the payment list exist when the combos and search dialogs load.
        Dim m = Menu()
        Programa.Item(m, "PersonalLegajosToolStripMenuItem").PerformClick()
        Dim f = Programa.Hijo("frmPersonalLegajos")
        ' Nuevo runs through Ejecutar, so any message it shows is answered and recorded in
        ' Programa.Mensajes instead of blocking the test.
        Ejecutar(Sub() CType(Programa.Control(f, "cmdNuevo"), Button).PerformClick())
        ' These fields take plain Text assignments with no focus change. Only the values are
        ' needed here, and Grabar reads them when clicked.
        Programa.Control(f, "txtLegajo").Text = CStr(legajo)
        Programa.Control(f, "txtNombre").Text = nombre
        CType(Programa.Control(f, "txtTipo_documento"), ComboBox).SelectedIndex = 0
        Programa.Control(f, "txtNumero_documento").Text = CStr(dni)
        Programa.Control(f, "txtNacimiento").Text = "15/06/1990"
        CType(Programa.Control(f, "txtSexo"), ComboBox).SelectedIndex = 0
        CType(Programa.Control(f, "txtEstado_civil"), ComboBox).SelectedIndex = 1
        Programa.Control(f, "txtProvincia").Text = "NEUQUEN"
        Programa.Control(f, "txtIngreso").Text = "01/03/2032"
        ' Leaving egreso out keeps the legajo without an end date. C02, C07, C08 and the Histórico
        ' rule test pass "30/06/2032" or "30/09/2032" because the baja and contract renewal work
        ' from it.
        If egreso IsNot Nothing Then Programa.Control(f, "txtEgreso").Text = egreso
        CType(Programa.Control(f, "txtCondicion"), ComboBox).SelectedIndex = 0
        Dim area = CType(Programa.Control(f, "txtArea"), ComboBox)
        ' Picks the area by its exact display text. If no item matches, FindStringExact returns -1
        ' and the combo is left with no area selected.
        area.SelectedIndex = area.FindStringExact("50 - AREA PERSONAL C")
        CType(Programa.Control(f, "txtParticion"), ComboBox).SelectedIndex = 0
        CType(Programa.Control(f, "txtCodigo_situacion"), ComboBox).SelectedIndex = 0
        ' The payment-list search dialog is accepted as it opens, with whatever row it starts on.
        ' Only one list, code 50, is inserted by Menu.
        Ejecutar(Sub() Clic(f, "cmdBuscarLista_cr"),
                          Sub(d)
                              CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                          End Sub)
        ' BuscarCategoria answers both category dialogs. It types 50 in the first and accepts the
        ' row found in the second.
        Ejecutar(Sub() Clic(f, "cmdBuscarCategoria"), Sub(d) BuscarCategoria(d, 50))
        Programa.Control(f, "txtFecha_categoria").Text = "01/03/2032"
        Programa.Control(f, "txtSICOSS_Codigo_condicion").Text = "1"
        Programa.Control(f, "txtSICOSS_Codigo_siniestrado").Text = "0"
        Programa.Control(f, "txtSICOSS_Codigo_actividad").Text = "49"
        Programa.Control(f, "txtSICOSS_codigo_contratacion").Text = "8"
        CType(Programa.Control(f, "txtSICOSS_Trabajador_convencionado"), ComboBox).SelectedIndex = 0
        CType(Programa.Control(f, "txtSICOSS_Forma_pago"), ComboBox).SelectedIndex = 3
        ' Grabar also runs through Ejecutar, so a rejection such as "Legajo duplicado." ends up in
        ' Programa.Mensajes. The tests then read it from there.
        Ejecutar(Sub() CType(Programa.Control(f, "cmdGrabar"), Button).PerformClick())
        ' The form is returned still open and showing the new legajo. The tests go on to click its
        ' other buttons and menu items.
        Return f
    End Function

    ''' <summary>Programa.Ejecutar with each dialog filled from the message loop (BeginInvoke), so the dialogs its clicks open are answered too.</summary>
    Private Shared Sub Ejecutar(accion As Action, Optional dialogo As Action(Of Form) = Nothing, Optional respuestas As DialogResult() = Nothing)
        ' The dialog callback is not run when the dialog is created. It is posted with BeginInvoke
        ' to that dialog's message loop, so it runs once the dialog is shown and pumping. Clicks
        ' made inside it can open further dialogs, and each of those goes through this same
        ' wrapper. When no callback is given, Nothing is passed on unchanged. The answers go
        ' through as they are.
        Programa.Ejecutar(accion, If(dialogo Is Nothing, Nothing, Sub(d) d.BeginInvoke(New Action(Sub() dialogo(d)))), respuestas)
    End Sub

    ''' <summary>Clicks a button as a user does: first the tab pages that hold it are brought to front.</summary>
    Private Shared Sub Clic(f As Form, nombre As String)
        Dim b = CType(Programa.Control(f, nombre), Button)
        ' Walks up from the button to the form. Every TabPage ancestor is selected in its own
        ' TabControl, so a button on a nested tab has all its enclosing pages in front.
        ' Button.PerformClick only raises Click when the button can be selected, and it cannot be
        ' on a hidden tab page.
        Dim p As Control = b
        Do While p IsNot Nothing
            If TypeOf p Is TabPage Then CType(p.Parent, TabControl).SelectedTab = CType(p, TabPage)
            p = p.Parent
        Loop
        b.PerformClick()
    End Sub

    ''' <summary>frmPersonalLegajos' "Al histórico" on the legajo shown, confirmed, with June 2032 as the month of the statement.</summary>
    Private Shared Sub AlHistorico(f As Form)
        ' The dialog gets "2032/06" as the month of baja, the value C02 then reads back from
        ' MES_BAJA_DDJJ. The single Yes answers the confirmation asked on the way.
        Ejecutar(Sub() Clic(f, "cmdDesactivar"),
                          Sub(d)
                              Programa.Control(d, "txtMes_baja_ddjj").Text = "2032/06"
                              CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                          End Sub, {DialogResult.Yes})
    End Sub

    ''' <summary>Personal > Registro de Eventos with the legajo typed in (and left, as a user tabs out).</summary>
    Private Shared Function Eventos(legajo As Long) As Form
        ' Menu() is called here, not taken from a caller, so the events screen can be opened first
        ' in a test without a prior AltaLegajo.
        Programa.Item(Menu(), "PersonalEventosToolStripMenuItem").PerformClick()
        Dim f = Programa.Hijo("frmPersonalEventos")
        ' The legajo is set as plain Text. C09 passes 0 to start from an empty legajo and find it
        ' through the search dialog instead.
        Programa.Control(f, "txtLegajo").Text = CStr(legajo)
        Return f
    End Function

    ''' <summary>Answers the legajo search dialogs (number, then the row found).</summary>
    Private Shared Sub BuscarLegajo(d As Form, legajo As Long)
        ' Both legajo search dialogs go through one callback. The number is typed only in
        ' frmBuscarLegajos1. Any other dialog, such as the list of rows found, is simply accepted.
        If d.GetType().Name = "frmBuscarLegajos1" Then Programa.Control(d, "txtLegajo").Text = CStr(legajo)
        CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
    End Sub

    ''' <summary>Answers the category search dialogs (code, then the row found); True when d is one of them.</summary>
    Private Shared Function BuscarCategoria(d As Form, codigo As Integer) As Boolean
        ' In a single-line If, every statement after Then, joined by colons, belongs to the If. So
        ' for frmBuscarCategoria1 the code is typed, Buscar clicked and True returned. For any
        ' other form none of them runs. Buscar opens frmBuscarCategoria2, which reaches this
        ' function again through Ejecutar's wrapper.
        If d.GetType().Name = "frmBuscarCategoria1" Then Programa.Control(d, "txtCodigo").Text = CStr(codigo) : CType(Programa.Control(d, "cmdBuscar"), Button).PerformClick() : Return True
        If d.GetType().Name = "frmBuscarCategoria2" Then CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick() : Return True
        ' False tells callers such as the promotion and historial callbacks that d is their own
        ' dialog, to be filled by them.
        Return False
    End Function

    <Test>
    Public Sub C01_Legajos_AltaModificacionBusquedaFotoYBorrado()
        ' Legajo 5001 and DNI 30111222 are unique to this test. Each test uses its own legajo and
        ' document, so the tests do not share rows.
        Dim f = AltaLegajo(5001, "PEREZ, ANA", 30111222)
        ' Checks the stored row field by field, joined with "|". The category and area come from
        ' the code 50 master data, and ACTIVO is True for a new legajo.
        Assert.AreEqual("PEREZ, ANA|50|50|NEUQUEN|True", String.Join("|", Programa.Consultar("SELECT NOMBRE, CODIGO_CATEGORIA, CODIGO_AREA, PROVINCIA, ACTIVO FROM LEGAJOS WHERE LEGAJO = 5001").Rows(0).ItemArray))
        ' The alta alone must create exactly one current row for category 50 in the category
        ' history.
        Assert.AreEqual(1, Programa.Consultar("SELECT * FROM LEGAJOS_CATEGORIAS WHERE LEGAJO = 5001 AND CODIGO = 50 AND VIGENTE = 1").Rows.Count)

        ' Modificar then Grabar on the same open form. The new name must reach LEGAJOS and not
        ' only the screen.
        Ejecutar(Sub() Clic(f, "cmdModificar"))
        Programa.Control(f, "txtNombre").Text = "PEREZ, ANA MARIA"
        Ejecutar(Sub() Clic(f, "cmdGrabar"))
        Assert.AreEqual("PEREZ, ANA MARIA", Programa.Consultar("SELECT NOMBRE FROM LEGAJOS WHERE LEGAJO = 5001").Rows(0)(0))

        ' After Cancelar the name box is cleared on purpose. A name shown after the search can
        ' then only have been reloaded by Buscar for legajo 5001.
        Ejecutar(Sub() Clic(f, "cmdCancelar"))
        Programa.Control(f, "txtNombre").Text = ""
        Ejecutar(Sub() Clic(f, "cmdBuscar"),
                          Sub(d)
                              BuscarLegajo(d, 5001)
                          End Sub)
        Assert.AreEqual("PEREZ, ANA MARIA", Programa.Control(f, "txtNombre").Text)

        ' An 8×8 PNG is written to Programa.Carpeta, so the image chooser has a real image file to
        ' load.
        Dim foto = IO.Path.Combine(Programa.Carpeta, "foto.png")
        ' The Using disposes the bitmap before the file is chosen. Until then it may still be held
        ' open.
        Using bmp As New Drawing.Bitmap(8, 8)
            bmp.Save(foto, Drawing.Imaging.ImageFormat.Png)
        End Using
        Ejecutar(Sub() Clic(f, "cmdCambiarImagen"), ElegirArchivo(foto))
        ' FOTO must no longer be NULL once the image is changed.
        Assert.IsFalse(IsDBNull(Programa.Consultar("SELECT FOTO FROM LEGAJOS WHERE LEGAJO = 5001").Rows(0)(0)))

        ' The Yes answers the delete confirmation. Afterwards no LEGAJOS row may remain, and the
        ' last message recorded must report the deletion.
        Ejecutar(Sub() Clic(f, "cmdBorrar"), respuestas:={DialogResult.Yes})
        Assert.AreEqual(0, Programa.Consultar("SELECT * FROM LEGAJOS WHERE LEGAJO = 5001").Rows.Count)
        StringAssert.Contains("ha sido borrado", Programa.Mensajes.Last())
    End Sub

    <Test>
    Public Sub C01b_Legajos_NuevoTomaLaContratacionPorDefecto()
        ' Any Parámetros screen left open is closed first. The ?. skips this when none is open.
        ' Hijo then finds the screen this menu click opens, showing the stored values.
        Programa.Hijo("frmArchivosParametros")?.Close()
        Programa.Item(Menu(), "ArchivosParametrosToolStripMenuItem").PerformClick()
        Dim p = Programa.Hijo("frmArchivosParametros")
        ' The current defaults are kept, so the Finally block can put them back whatever the
        ' assert does.
        Dim contratacion = Programa.Control(p, "txtDEFAULT_SICOSS_codigo_contratacion").Text
        Dim condicion = Programa.Control(p, "txtDEFAULT_SICOSS_Codigo_condicion").Text
        Programa.Control(p, "txtDEFAULT_SICOSS_codigo_contratacion").Text = "8"
        Programa.Control(p, "txtDEFAULT_SICOSS_Codigo_condicion").Text = "1"
        ' The defaults are only saved when the municipality number is filled. "1" is typed only
        ' when it is empty, so an existing value is left as it is.
        If Programa.Control(p, "txtNumero_municipio").Text = "" Then Programa.Control(p, "txtNumero_municipio").Text = "1"   ' asked for on saving
        Ejecutar(Sub() Clic(p, "cmdAplicar"))
        Try
            Programa.Item(Menu(), "PersonalLegajosToolStripMenuItem").PerformClick()
            Dim f = Programa.Hijo("frmPersonalLegajos")
            Ejecutar(Sub() CType(Programa.Control(f, "cmdNuevo"), Button).PerformClick())
            ' A new legajo must start with contratación 8 and condición 1 taken from the
            ' parameters. On failure, the messages recorded so far are shown with the assert.
            Assert.AreEqual("8|1", Programa.Control(f, "txtSICOSS_codigo_contratacion").Text & "|" & Programa.Control(f, "txtSICOSS_Codigo_condicion").Text, String.Join(" | ", Programa.Mensajes))
            ' Cancelar drops the unsaved new legajo, so no row is left behind.
            Ejecutar(Sub() Clic(f, "cmdCancelar"))
        Finally
            ' Restores the defaults even when the assert above fails, so later tests that create
            ' legajos get the installation's own values again.
            Programa.Control(p, "txtDEFAULT_SICOSS_codigo_contratacion").Text = contratacion
            Programa.Control(p, "txtDEFAULT_SICOSS_Codigo_condicion").Text = condicion
            Ejecutar(Sub() Clic(p, "cmdAplicar"))
            p.Close()
        End Try
    End Sub

    <Test>
    Public Sub C02_Legajos_AlHistorico()
        ' The egreso 30/06/2032 is saved with the alta. The baja needs that date, as the Legajos
        ' rule test shows.
        Dim f = AltaLegajo(5002, "GOMEZ, LUIS", 30111223, "30/06/2032")
        AlHistorico(f)
        StringAssert.Contains("enviado al Hist", Programa.Mensajes.Last())
        ' After the baja, ACTIVO is False and the month typed in the dialog, "2032/06", is stored
        ' as the month of the statement.
        Assert.AreEqual("False|2032/06", String.Join("|", Programa.Consultar("SELECT ACTIVO, MES_BAJA_DDJJ FROM LEGAJOS WHERE LEGAJO = 5002").Rows(0).ItemArray))
        ' Exactly one current egreso row must exist. The legajo must be left in no group.
        Assert.AreEqual(1, Programa.Consultar("SELECT * FROM LEGAJOS_EGRESOS WHERE LEGAJO = 5002 AND VIGENTE = 1").Rows.Count)
        Assert.AreEqual(0, Programa.Consultar("SELECT * FROM LEGAJOS_GRUPOS WHERE LEGAJO = 5002").Rows.Count)
    End Sub

    <Test>
    Public Sub C02_Legajos_AlHistoricoSinEgresoGrabado()
        ' Unlike C02, the egreso is typed on the screen after Grabar and never saved. The test
        ' expects Al histórico to succeed with the date shown on the form.
        Dim f = AltaLegajo(5042, "SOSA, IVAN", 30111263)
        Programa.Control(f, "txtEgreso").Text = "30/06/2032"
        AlHistorico(f)
        StringAssert.Contains("enviado al Hist", Programa.Mensajes.Last())
        Assert.AreEqual(False, Programa.Consultar("SELECT ACTIVO FROM LEGAJOS WHERE LEGAJO = 5042").Rows(0)(0))
    End Sub

    <Test>
    Public Sub C03_Legajos_PromocionYRectificacionDeCategoria()
        ' Starts on category 50 from the alta. The promotion moves it to 51, and the rectification
        ' back to 50.
        Dim f = AltaLegajo(5003, "DIAZ, EVA", 30111224)
        ' The same callback serves every dialog the promotion opens. The category search dialogs
        ' are answered with 51 and return early. Any other dialog is the promotion form, which
        ' gets a date and resolution and then opens the search itself before Grabar.
        Dim promocion = Sub(d As Form)
                            If BuscarCategoria(d, 51) Then Return
                            Programa.Control(d, "txtFecha_categoria").Text = "01/07/2032"
                            Programa.Control(d, "txtResolucion_categoria").Text = "RES 7"
                            CType(Programa.Control(d, "cmdBuscarCategoria"), Button).PerformClick()
                            CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                        End Sub
        Ejecutar(Sub() Programa.Item(f, "PromicionCategoriaToolStripMenuItem").PerformClick(), promocion)
        ' The open legajo form must show the new category straight away.
        Assert.AreEqual("51", Programa.Control(f, "txtCodigo_categoria").Text)
        ' Promotion adds a record. Record 1, category 50, stops being current, and record 2,
        ' category 51, becomes current, giving "1:50:False|2:51:True".
        Assert.AreEqual("1:50:False|2:51:True", String.Join("|", Programa.Consultar("SELECT REGISTRO, CODIGO, VIGENTE FROM LEGAJOS_CATEGORIAS WHERE LEGAJO = 5003 ORDER BY REGISTRO").Rows.Cast(Of DataRow).Select(Function(r) String.Join(":", r.ItemArray))))

        ' Rectification corrects the current record instead of adding one.
        Ejecutar(Sub() Programa.Item(f, "RectificarCategoriaToolStripMenuItem").PerformClick(),
                          Sub(d)
                              If BuscarCategoria(d, 50) Then Return
                              Programa.Control(d, "txtFecha_categoria").Text = "01/07/2032"
                              Programa.Control(d, "txtResolucion_categoria").Text = "RES 7 BIS"
                              CType(Programa.Control(d, "cmdBuscarCategoria"), Button).PerformClick()
                              CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                          End Sub)
        ' The legajo row takes the rectified category 50 and the new resolution "RES 7 BIS".
        Assert.AreEqual("50|RES 7 BIS", String.Join("|", Programa.Consultar("SELECT CODIGO_CATEGORIA, RESOLUCION_CATEGORIA FROM LEGAJOS WHERE LEGAJO = 5003").Rows(0).ItemArray))
        ' Still two records, so no third one was added. Record 2 now holds 50 and stays current,
        ' while record 1 keeps its old values.
        Assert.AreEqual("1:50:False|2:50:True", String.Join("|", Programa.Consultar("SELECT REGISTRO, CODIGO, VIGENTE FROM LEGAJOS_CATEGORIAS WHERE LEGAJO = 5003 ORDER BY REGISTRO").Rows.Cast(Of DataRow).Select(Function(r) String.Join(":", r.ItemArray))))
    End Sub
    <Test>
    Public Sub C04_Legajos_Familiares()
        Dim f = AltaLegajo(5004, "RUIZ, JUAN", 30111225)
        ' Three kinds of dialog come through one callback and are told apart in order: the family
        ' list by type name, then the family form by whether the name is empty (new) or filled
        ' (modification).
        Ejecutar(Sub() Programa.Item(f, "FamiliaresToolStripMenuItem").PerformClick(),
                          Sub(d)
                              If d.GetType().Name = "frmPersonalLegajosFamiliares1" Then
                                  ' Nuevo opens the empty family form, answered by the next
                                  ' branch. Then the first grid row is made current and Modificar
                                  ' opens the filled form, answered by the last branch, before the
                                  ' list is closed.
                                  CType(Programa.Control(d, "cmdNuevoFamiliar"), Button).PerformClick()
                                  Dim dg = CType(Programa.Control(d, "dg"), DataGridView)
                                  ' The current cell is set on column 1 of row 0, so the grid has
                                  ' a current row when Modificar reads it.
                                  dg.CurrentCell = dg.Rows(0).Cells(1)
                                  CType(Programa.Control(d, "cmdModificarFamiliar"), Button).PerformClick()
                                  CType(Programa.Control(d, "cmdSalir"), Button).PerformClick()
                              ElseIf Programa.Control(d, "txtNombre").Text = "" Then
                                  Programa.Control(d, "txtNombre").Text = "RUIZ, TOMAS"
                                  CType(Programa.Control(d, "txtTipo_documento"), ComboBox).SelectedIndex = 0
                                  Programa.Control(d, "txtNumero_documento").Text = "55111222"
                                  Programa.Control(d, "txtNacimiento").Text = "10/02/2020"
                                  ' Parentesco index 1 is stored as HIJO, as the assert at the end
                                  ' expects.
                                  CType(Programa.Control(d, "txtParentesco"), ComboBox).SelectedIndex = 1
                                  CType(Programa.Control(d, "txtSalud"), ComboBox).SelectedIndex = 1
                                  CType(Programa.Control(d, "txtTipo_constancia_escolar"), ComboBox).SelectedIndex = 0
                                  CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                              Else
                                  ' Only the schooling is changed in the modification. Index 2 is
                                  ' stored as PRIMARIA, so the final row shows the alta values
                                  ' plus the changed field.
                                  CType(Programa.Control(d, "txtEstudio"), ComboBox).SelectedIndex = 2
                                  CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                              End If
                          End Sub)
        Assert.AreEqual("RUIZ, TOMAS|HIJO|PRIMARIA", String.Join("|", Programa.Consultar("SELECT NOMBRE, PARENTESCO, ESTUDIO FROM LEGAJOS_FAMILIARES WHERE LEGAJO = 5004 AND NUMERO_DOCUMENTO = 55111222").Rows(0).ItemArray))
    End Sub

    <Test>
    Public Sub C04b_Legajos_FamiliarSinNacimientoSeGrabaYSeModifica()
        Dim f = AltaLegajo(6704, "RUIZ, SIN FECHA", 30116704)
        ' Messages are cleared first, so the assert messages below hold only what this family's
        ' save and modification produced.
        Programa.Mensajes.Clear()
        Ejecutar(Sub() Programa.Item(f, "FamiliaresToolStripMenuItem").PerformClick(),
                          Sub(d)
                              If d.GetType().Name = "frmPersonalLegajosFamiliares1" Then
                                  CType(Programa.Control(d, "cmdNuevoFamiliar"), Button).PerformClick()
                                  Dim dg = CType(Programa.Control(d, "dg"), DataGridView)
                                  ' The row count is checked because the family may fail to save
                                  ' without a birth date. Then the grid is empty and the test
                                  ' reaches its asserts instead of throwing on Rows(0).
                                  If dg.Rows.Count > 0 Then
                                      dg.CurrentCell = dg.Rows(0).Cells(1)
                                      CType(Programa.Control(d, "cmdModificarFamiliar"), Button).PerformClick()
                                  End If
                                  CType(Programa.Control(d, "cmdSalir"), Button).PerformClick()
                              ElseIf Programa.Control(d, "txtNombre").Text = "" Then
                                  ' The birth date is left blank, and "Ignora este error?" answered Yes.
                                  Programa.Control(d, "txtNombre").Text = "RUIZ, ANA"
                                  CType(Programa.Control(d, "txtTipo_documento"), ComboBox).SelectedIndex = 0
                                  Programa.Control(d, "txtNumero_documento").Text = "55116704"
                                  CType(Programa.Control(d, "txtParentesco"), ComboBox).SelectedIndex = 1
                                  CType(Programa.Control(d, "txtSalud"), ComboBox).SelectedIndex = 1
                                  CType(Programa.Control(d, "txtTipo_constancia_escolar"), ComboBox).SelectedIndex = 0
                                  CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                              Else
                                  CType(Programa.Control(d, "txtEstudio"), ComboBox).SelectedIndex = 2
                                  CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                              End If
                          End Sub)
        Dim r = Programa.Consultar("SELECT ESTUDIO, NACIMIENTO FROM LEGAJOS_FAMILIARES WHERE LEGAJO = 6704 AND NUMERO_DOCUMENTO = 55116704").Rows
        ' Exactly one family row must exist. On failure, the recorded messages explain why.
        Assert.AreEqual(1, r.Count, String.Join(" | ", Programa.Mensajes))
        ' The modification must keep the empty birth date as NULL and still store PRIMARIA.
        Assert.AreEqual("PRIMARIA|True", r(0)(0) & "|" & IsDBNull(r(0)(1)), String.Join(" | ", Programa.Mensajes))
    End Sub

    <Test>
    Public Sub C05_Legajos_PrestamosMacro()
        Dim f = AltaLegajo(5005, "SOSA, RITA", 30111226)
        ' The loan list opens the new-loan form with Nuevo, then clicks Activar on the loan and
        ' closes. The answers OK and Yes are passed for the messages those steps bring up.
        Ejecutar(Sub() Programa.Item(f, "PrestamosMacroToolStripMenuItem").PerformClick(),
                          Sub(d)
                              If d.GetType().Name = "frmPersonalLegajosPrestamos" Then
                                  CType(Programa.Control(d, "cmdNuevo"), Button).PerformClick()
                                  CType(Programa.Control(d, "cmdActivar"), Button).PerformClick()
                                  CType(Programa.Control(d, "cmdSalir"), Button).PerformClick()
                              Else
                                  ' "5005001" has seven digits. The assert expects it stored as
                                  ' ten characters with three leading zeros, "0005005001".
                                  Programa.Control(d, "txtNumero_prestamo").Text = "5005001"
                                  Programa.Control(d, "txtFecha_alta").Text = "01/04/2032"
                                  Programa.Control(d, "txtComentarios").Text = "CUOTAS 12"
                                  CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                              End If
                          End Sub, {DialogResult.OK, DialogResult.Yes})
        ' The final row is read after Activar, and the expected ACTIVO is False.
        Assert.AreEqual("0005005001|False|CUOTAS 12", String.Join("|", Programa.Consultar("SELECT NUMERO_PRESTAMO, ACTIVO, COMENTARIOS FROM LEGAJOS_PRESTAMOS_MACRO WHERE LEGAJO = 5005").Rows(0).ItemArray))
    End Sub

    <Test>
    Public Sub C06_Legajos_Contratos()
        Dim f = AltaLegajo(5006, "VEGA, PAULA", 30111227)
        ' The contract list opens the new-contract form with Nuevo, and the else branch fills it.
        Ejecutar(Sub() Programa.Item(f, "ContratosToolStripMenuItem").PerformClick(),
                          Sub(d)
                              If d.GetType().Name = "frmPersonalLegajosContratos1" Then
                                  CType(Programa.Control(d, "cmdNuevo"), Button).PerformClick()
                                  CType(Programa.Control(d, "cmdSalir"), Button).PerformClick()
                              Else
                                  Programa.Control(d, "txtDesde").Text = "01/07/2032"
                                  Programa.Control(d, "txtHasta").Text = "31/12/2032"
                                  Programa.Control(d, "txtComentarios").Text = "RENOVACION"
                                  ' With Cambiar egreso checked, saving the contract must also
                                  ' move the legajo's egreso to the contract's end, 31/12/2032.
                                  CType(Programa.Control(d, "chkCambiarEgreso"), CheckBox).Checked = True
                                  CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                              End If
                          End Sub)
        ' Ordered by DESDE, the first contract is the one the alta made, "ALTA DE LEGAJO", and the
        ' second is the renewal saved here.
        Assert.AreEqual("ALTA DE LEGAJO|RENOVACION", String.Join("|", Programa.Consultar("SELECT COMENTARIOS FROM LEGAJOS_CONTRATOS WHERE LEGAJO = 5006 ORDER BY DESDE").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
        ' The legajo form left open must show the new egreso without being reloaded.
        Assert.AreEqual("31/12/2032", Programa.Control(f, "txtEgreso").Text)
    End Sub

    <Test>
    Public Sub C07_RenovacionMasivaDeContratos()
        ' Legajo 5071 has an egreso, 30/09/2032, and 5072 has none. Only the first can be renewed.
        AltaLegajo(5071, "RENOV, UNO", 30111271, "30/09/2032")
        AltaLegajo(5072, "RENOV, DOS", 30111272)
        Dim m = Menu()
        Programa.Item(m, "RenovaciónMasivaDeContratosToolStripMenuItem").PerformClick()
        Dim f = Programa.Hijo("frmPersonalRenovacionMasivaContratos")
        ' The search by name "RENOV" matches both legajos made above and fills the list with them.
        Ejecutar(Sub() Programa.Item(f, "BuscarToolStripButton").PerformClick(),
                          Sub(d)
                              Programa.Control(d, "txtNombre").Text = "RENOV"
                              CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                          End Sub)
        Dim lv = CType(Programa.Control(f, "lv"), ListView)
        Assert.AreEqual(2, lv.Items.Count)
        ' The new end date 31/03/2033 is applied to the listed legajos. The Yes answers the
        ' confirmation.
        Ejecutar(Sub() Programa.Item(f, "EgresoToolStripButton").PerformClick(),
                          Sub(d)
                              Programa.Control(d, "txtEgreso").Text = "31/03/2033"
                              Programa.Control(d, "txtComentarios").Text = "RENOVACION MASIVA"
                              CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                          End Sub, {DialogResult.Yes})
        ' The renewal starts the day after the old egreso, 30/09/2032 plus one day, which is
        ' 01/10/2032, and ends at 31/03/2033. Date columns are formatted as dd/MM/yyyy before
        ' joining, so the comparison does not depend on the current culture.
        Assert.AreEqual("01/10/2032|31/03/2033|RENOVACION MASIVA", String.Join("|", Programa.Consultar("SELECT DESDE, HASTA, COMENTARIOS FROM LEGAJOS_CONTRATOS WHERE LEGAJO = 5071 AND COMENTARIOS = 'RENOVACION MASIVA'").Rows(0).ItemArray.Select(Function(v) If(TypeOf v Is Date, Format(v, "dd/MM/yyyy"), v))))
        ' The legajo's own EGRESO must also move to the renewal's end.
        Assert.AreEqual(#3/31/2033#, Programa.Consultar("SELECT EGRESO FROM LEGAJOS WHERE LEGAJO = 5071").Rows(0)(0))
        ' 5072, with no egreso, gets no renewal contract.
        Assert.AreEqual(0, Programa.Consultar("SELECT * FROM LEGAJOS_CONTRATOS WHERE LEGAJO = 5072 AND COMENTARIOS = 'RENOVACION MASIVA'").Rows.Count)
        ' Instead, its row in the list carries a message in sub-item 10. The row is found by the
        ' legajo number in sub-item 1.
        StringAssert.StartsWith("Para renonvar", lv.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = "5072").SubItems(10).Text)
    End Sub

    <Test>
    Public Sub C08_HistorialDeLegajos_AnulaBajaYReingreso()
        ' Both legajos are created with an egreso and sent to the histórico, so each one can start
        ' from a baja.
        AlHistorico(AltaLegajo(5008, "HISTORICO, ANULA", 30111228, "30/06/2032"))
        AlHistorico(AltaLegajo(5009, "HISTORICO, REINGRESA", 30111229, "30/06/2032"))
        Programa.Item(Menu(), "PersonalLegajosHistorialToolStripMenuItem").PerformClick()
        Dim h = Programa.Hijo("frmPersonalLegajosHistorico")

        ' The search dialogs load 5008 into the historial screen before its buttons are clicked.
        Ejecutar(Sub() Clic(h, "cmdBuscar"), Sub(d) BuscarLegajo(d, 5008))
        ' Two Yes answers, one for each confirmation the reversal asks.
        Ejecutar(Sub() Clic(h, "cmdAnularBaja"), respuestas:={DialogResult.Yes, DialogResult.Yes})
        StringAssert.StartsWith("La baja ha sido revertida", Programa.Mensajes.Last())
        Assert.AreEqual(True, Programa.Consultar("SELECT ACTIVO FROM LEGAJOS WHERE LEGAJO = 5008").Rows(0)(0))
        ' Reversing the baja must leave 5008 active again, with no egreso rows at all.
        Assert.AreEqual(0, Programa.Consultar("SELECT * FROM LEGAJOS_EGRESOS WHERE LEGAJO = 5008").Rows.Count)

        Ejecutar(Sub() Clic(h, "cmdBuscar"), Sub(d) BuscarLegajo(d, 5009))
        ' The reingreso date 01/01/2033 falls after the 30/06/2032 egreso. The rule test below
        ' shows that a date not after the egreso is refused.
        Programa.Control(h, "txtIngreso").Text = "01/01/2033"
        Ejecutar(Sub() Clic(h, "cmdReingreso"), respuestas:={DialogResult.Yes, DialogResult.Yes})
        StringAssert.StartsWith("El legajo ha sido dado de alta", Programa.Mensajes.Last())
        Assert.AreEqual(True, Programa.Consultar("SELECT ACTIVO FROM LEGAJOS WHERE LEGAJO = 5009").Rows(0)(0))
        ' Two ingreso rows, the first alta and the reingreso, plus one contract with comment
        ' REINGRESO.
        Assert.AreEqual(2, Programa.Consultar("SELECT * FROM LEGAJOS_INGRESOS WHERE LEGAJO = 5009").Rows.Count)
        Assert.AreEqual(1, Programa.Consultar("SELECT * FROM LEGAJOS_CONTRATOS WHERE LEGAJO = 5009 AND COMENTARIOS = 'REINGRESO'").Rows.Count)
    End Sub

    <Test>
    Public Sub C09_RegistroDeEventos_BuscaElLegajo()
        AltaLegajo(5010, "EVENTOS, ROSA", 30111230)
        ' Starts from legajo 0, so the name can only come from the legajo search dialogs.
        Dim f = Eventos(0)
        Ejecutar(Sub() Clic(f, "cmdBuscarLegajo"), Sub(d) BuscarLegajo(d, 5010))
        Assert.AreEqual("5010|EVENTOS, ROSA", Programa.Control(f, "txtLegajo").Text & "|" & Programa.Control(f, "txtNombre").Text)
    End Sub

    <Test>
    Public Sub C10_EventosDelLegajo_AltaYBorrado()
        AltaLegajo(5011, "EVENTOS, PEDRO", 30111231)
        Dim f = Eventos(5011)
        ' The events list and the event form share one callback. From the list, Nuevo opens the
        ' form, and the list is closed afterwards so Ejecutar's click returns. The form gets a
        ' date and detail.
        Dim alta = Sub(d As Form)
                       If d.GetType().Name = "frmPersonalLegajosEventos1" Then
                           CType(Programa.Control(d, "cmdNuevoEvento"), Button).PerformClick()
                           d.Close()
                       Else
                           Programa.Control(d, "txtFecha").Text = "15/04/2032"
                           Programa.Control(d, "txtDetalle").Text = "LLEGADA TARDE"
                           CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                       End If
                   End Sub
        Ejecutar(Sub() Clic(f, "cmdEventos"), alta)
        Assert.AreEqual("LLEGADA TARDE", Programa.Consultar("SELECT DETALLE FROM LEGAJOS_EVENTOS WHERE LEGAJO = 5011").Rows(0)(0))
        ' The second opening removes the first grid row and answers Yes to the delete
        ' confirmation. No LEGAJOS_EVENTOS row may remain for 5011.
        Ejecutar(Sub() Clic(f, "cmdEventos"),
                          Sub(d)
                              Dim dg = CType(Programa.Control(d, "dgEventos"), DataGridView)
                              dg.CurrentCell = dg.Rows(0).Cells(0)
                              CType(Programa.Control(d, "cmdBorrarEvento"), Button).PerformClick()
                              d.Close()
                          End Sub, {DialogResult.Yes})
        Assert.AreEqual(0, Programa.Consultar("SELECT * FROM LEGAJOS_EVENTOS WHERE LEGAJO = 5011").Rows.Count)
    End Sub

    <Test>
    Public Sub C11_LicenciasYSuspensiones_AltaYModificacion()
        AltaLegajo(5012, "LICENCIAS, ANA", 30111232)
        Dim f = Eventos(5012)
        Ejecutar(Sub() Clic(f, "cmdLicencias"),
                          Sub(d)
                              ' The list is told apart by type name. The licence form is new when
                              ' its comments are empty, and a modification otherwise.
                              If d.GetType().Name = "frmPersonalLegajosLicencias1" Then
                                  CType(Programa.Control(d, "cmdNuevo"), Button).PerformClick()
                                  Dim dg = CType(Programa.Control(d, "dg"), DataGridView)
                                  ' After Nuevo, the first grid row is the licence just saved.
                                  ' Modificar reopens it filled, and the last branch handles it.
                                  dg.CurrentCell = dg.Rows(0).Cells(0)
                                  CType(Programa.Control(d, "cmdModificar"), Button).PerformClick()
                                  CType(Programa.Control(d, "cmdSalir"), Button).PerformClick()
                              ElseIf Programa.Control(d, "txtComentarios").Text = "" Then
                                  Programa.Control(d, "txtDesde").Text = "01/05/2032"
                                  Programa.Control(d, "txtHasta").Text = "10/05/2032"
                                  CType(Programa.Control(d, "txtTipo"), ComboBox).SelectedIndex = 0
                                  Programa.Control(d, "txtComentarios").Text = "EXAMEN"
                                  CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                              Else
                                  ' The modification moves the end from 10/05 to 12/05 and picks
                                  ' type index 1. The assert expects TIPO stored as 2.
                                  Programa.Control(d, "txtHasta").Text = "12/05/2032"
                                  CType(Programa.Control(d, "txtTipo"), ComboBox).SelectedIndex = 1
                                  CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                              End If
                          End Sub)
        Dim r = Programa.Consultar("SELECT DESDE, HASTA, TIPO, COMENTARIOS FROM LEGAJOS_LICENCIAS WHERE LEGAJO = 5012").Rows
        ' One row only: the modification updated the licence instead of adding one.
        Assert.AreEqual(1, r.Count)
        Assert.AreEqual("01/05/2032|12/05/2032|2|EXAMEN", Format(r(0)(0), "dd/MM/yyyy") & "|" & Format(r(0)(1), "dd/MM/yyyy") & "|" & r(0)(2) & "|" & r(0)(3))
    End Sub

    <Test>
    Public Sub C12_Vacaciones_AltaYModificacion()
        AltaLegajo(5013, "VACACIONES, LIA", 30111233)
        Dim f = Eventos(5013)
        Ejecutar(Sub() Clic(f, "cmdVacaciones"),
                          Sub(d)
                              ' Same pattern as the licences. The vacation form is new when its
                              ' year is empty, and a modification otherwise.
                              If d.GetType().Name = "frmPersonalLegajosVacaciones1" Then
                                  CType(Programa.Control(d, "cmdNuevo"), Button).PerformClick()
                                  Dim dg = CType(Programa.Control(d, "dg"), DataGridView)
                                  dg.CurrentCell = dg.Rows(0).Cells(0)
                                  CType(Programa.Control(d, "cmdModificar"), Button).PerformClick()
                                  CType(Programa.Control(d, "cmdSalir"), Button).PerformClick()
                              ElseIf Programa.Control(d, "txtAnio").Text = "" Then
                                  Programa.Control(d, "txtAnio").Text = "2032"
                                  ' 14 days match 02/08 to 15/08 counted inclusively.
                                  Programa.Control(d, "txtDias_vacaciones").Text = "14"
                                  Programa.Control(d, "txtDesde").Text = "02/08/2032"
                                  Programa.Control(d, "txtHasta").Text = "15/08/2032"
                                  CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                              Else
                                  Programa.Control(d, "txtHasta").Text = "20/08/2032"
                                  ' Moving the end to 20/08 makes 02/08 to 20/08 inclusive, which
                                  ' is 19 days, so days and end are changed together.
                                  Programa.Control(d, "txtDias_vacaciones").Text = "19"
                                  CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                              End If
                          End Sub)
        Dim r = Programa.Consultar("SELECT ANIO, DIAS_VACACIONES, DESDE, HASTA FROM LEGAJOS_VACACIONES WHERE LEGAJO = 5013").Rows
        Assert.AreEqual(1, r.Count)
        Assert.AreEqual("2032|19|02/08/2032|20/08/2032", r(0)(0) & "|" & r(0)(1) & "|" & Format(r(0)(2), "dd/MM/yyyy") & "|" & Format(r(0)(3), "dd/MM/yyyy"))
    End Sub

    <Test>
    Public Sub C13_Faltas_AltaPorRangoYBorrado()
        AltaLegajo(5014, "FALTAS, NOE", 30111234)
        ' TIPOS_FALTA: the installation's own absence types (formulas count them by code); no screen keeps them.
        Programa.Consultar("INSERT INTO TIPOS_FALTA (TIPO, DESCRIPCION) VALUES (50, 'INJUSTIFICADA C')")
        Dim f = Eventos(5014)
        Ejecutar(Sub() Clic(f, "cmdFaltas"),
                          Sub(d)
                              ' Nuevo opens the range form, answered by the else branch. Then the
                              ' first row of the absence grid is made current and selected and
                              ' Borrar is clicked, with OK and Yes passed for the messages that
                              ' follow.
                              If d.GetType().Name = "frmPersonalLegajosFaltas" Then
                                  CType(Programa.Control(d, "cmdNuevo"), Button).PerformClick()
                                  Dim dg = CType(Programa.Control(d, "dg"), DataGridView)
                                  dg.CurrentCell = dg.Rows(0).Cells(0)
                                  dg.Rows(0).Selected = True
                                  CType(Programa.Control(d, "cmdBorrar"), Button).PerformClick()
                                  CType(Programa.Control(d, "cmdSalir"), Button).PerformClick()
                              Else
                                  Programa.Control(d, "txtDesde").Text = "05/04/2032"
                                  Programa.Control(d, "txtHasta").Text = "07/04/2032"
                                  ' SelectedValue is set as a Short, CShort(50), matching the type
                                  ' the combo's values are compared with. An Integer 50 would not
                                  ' be matched.
                                  CType(Programa.Control(d, "txtTipo"), ComboBox).SelectedValue = CShort(50)
                                  Programa.Control(d, "txtPeriodo").Text = "2032/04"
                                  CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                              End If
                          End Sub, {DialogResult.OK, DialogResult.Yes})
        Dim r = Programa.Consultar("SELECT FECHA, TIPO, ANIO, MES FROM LEGAJOS_FALTAS WHERE LEGAJO = 5014 ORDER BY FECHA").Rows
        ' The range 05/04 to 07/04 saves one row per day, three in all. The delete removes the
        ' grid's first row, and the assert expects 05/04 and 06/04 to remain. So that first row is
        ' 07/04, and each remaining row has type 50, year 2032 and month 4.
        Assert.AreEqual("05/04/2032 50 2032 4|06/04/2032 50 2032 4", String.Join("|", r.Cast(Of DataRow).Select(Function(x) Format(x(0), "dd/MM/yyyy") & " " & x(1) & " " & x(2) & " " & x(3))))
    End Sub

    <Test>
    Public Sub C14_HistorialDeCategorias_AltaDeUnaAnterior()
        AltaLegajo(5015, "CATEGORIAS, IVO", 30111235)
        Dim f = Eventos(5015)
        ' The category search is answered with 51. The historial list opens the new-record form
        ' with Nuevo and is then closed. The form opens the search, then gets a date before the
        ' alta and a resolution.
        Ejecutar(Sub() Clic(f, "cmdHistorialCategorias"),
                          Sub(d)
                              If BuscarCategoria(d, 51) Then Return
                              If d.GetType().Name = "frmPersonalLegajosHistorialCategorias" Then
                                  CType(Programa.Control(d, "cmdNuevo"), Button).PerformClick()
                                  d.Close()
                              Else
                                  CType(Programa.Control(d, "cmdBuscarCategoria"), Button).PerformClick()
                                  ' 01/01/2030 is earlier than the alta's category date of
                                  ' 01/03/2032.
                                  Programa.Control(d, "txtFecha_categoria").Text = "01/01/2030"
                                  Programa.Control(d, "txtResolucion_categoria").Text = "RES ANTERIOR"
                                  CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                              End If
                          End Sub)
        ' The earlier record gets the next number, 2, but is not current. Record 1, category 50,
        ' stays current, so an old category added to the history does not replace the present one.
        Assert.AreEqual("1:50:True|2:51:False", String.Join("|", Programa.Consultar("SELECT REGISTRO, CODIGO, VIGENTE FROM LEGAJOS_CATEGORIAS WHERE LEGAJO = 5015 ORDER BY REGISTRO").Rows.Cast(Of DataRow).Select(Function(r) String.Join(":", r.ItemArray))))
    End Sub

    <Test>
    Public Sub C14b_HistorialDeCategorias_SinFechaSeGrabaYSeModifica()
        AltaLegajo(6703, "CATEGORIAS, SIN FECHA", 30116703)
        Dim f = Eventos(6703)
        ' Messages are cleared after the events screen opens, so the assert messages show only
        ' what the historial produced.
        Programa.Mensajes.Clear()
        Ejecutar(Sub() Clic(f, "cmdHistorialCategorias"),
                          Sub(d)
                              If BuscarCategoria(d, 51) Then Return
                              If d.GetType().Name = "frmPersonalLegajosHistorialCategorias" Then
                                  CType(Programa.Control(d, "cmdNuevo"), Button).PerformClick()
                                  Dim dg = CType(Programa.Control(d, "dg"), DataGridView)
                                  ' Record 2 is searched by the value in dgcRegistro rather than
                                  ' by grid position. FirstOrDefault gives Nothing when the
                                  ' blank-date save failed, and the modification is then skipped.
                                  Dim fila = dg.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(x) CInt(x.Cells("dgcRegistro").Value) = 2)
                                  If fila IsNot Nothing Then
                                      dg.CurrentCell = fila.Cells(0)
                                      CType(Programa.Control(d, "cmdModificar"), Button).PerformClick()
                                  End If
                                  d.Close()
                              ElseIf Programa.Control(d, "txtFecha_categoria").Enabled Then
                                  ' The date is left blank.
                                  CType(Programa.Control(d, "cmdBuscarCategoria"), Button).PerformClick()
                                  Programa.Control(d, "txtResolucion_categoria").Text = "RES SIN FECHA"
                                  CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                              Else
                                  Programa.Control(d, "txtResolucion_categoria").Text = "RES CORREGIDA"
                                  CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                              End If
                          End Sub)
        Dim r = Programa.Consultar("SELECT CODIGO, RESOLUCION, FECHA FROM LEGAJOS_CATEGORIAS WHERE LEGAJO = 6703 AND REGISTRO = 2").Rows
        Assert.AreEqual(1, r.Count, String.Join(" | ", Programa.Mensajes))
        ' Record 2 must keep category 51 and the corrected resolution, and its FECHA must stay
        ' NULL.
        Assert.AreEqual("51|RES CORREGIDA|True", r(0)(0) & "|" & r(0)(1) & "|" & IsDBNull(r(0)(2)), String.Join(" | ", Programa.Mensajes))
    End Sub

    <Test>
    Public Sub C15_HistorialDeBajas_AltaDeUnaAnterior()
        AltaLegajo(5016, "BAJAS, ELSA", 30111236)
        Dim f = Eventos(5016)
        Ejecutar(Sub() Clic(f, "cmdHistorialEgresos"),
                          Sub(d)
                              ' The historial list opens the new-baja form with Nuevo and is then
                              ' closed. The form records an earlier employment from 01/02/2028 to
                              ' 31/12/2029.
                              If d.GetType().Name = "frmPersonalLegajosHistorialEgresos1" Then
                                  CType(Programa.Control(d, "cmdNuevo"), Button).PerformClick()
                                  d.Close()
                              Else
                                  Programa.Control(d, "txtIngreso").Text = "01/02/2028"
                                  Programa.Control(d, "txtEgreso").Text = "31/12/2029"
                                  Programa.Control(d, "txtComentarios_baja").Text = "FIN DE CONTRATO"
                                  CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                              End If
                          End Sub)
        Dim r = Programa.Consultar("SELECT INGRESO, EGRESO, COMENTARIOS_BAJA, VIGENTE FROM LEGAJOS_EGRESOS WHERE LEGAJO = 5016").Rows
        ' A baja added to the history is stored with VIGENTE False. Dates are formatted as
        ' dd/MM/yyyy so the text comparison does not depend on culture.
        Assert.AreEqual("01/02/2028|31/12/2029|FIN DE CONTRATO|False", Format(r(0)(0), "dd/MM/yyyy") & "|" & Format(r(0)(1), "dd/MM/yyyy") & "|" & r(0)(2) & "|" & r(0)(3))
    End Sub

    <Test>
    Public Sub C15b_HistorialDeBajas_EgresoAnteriorAlIngresoSeRechaza()
        AltaLegajo(6702, "BAJAS, INVERTIDA", 30116702)
        Dim f = Eventos(6702)
        Programa.Mensajes.Clear()
        Ejecutar(Sub() Clic(f, "cmdHistorialEgresos"),
                          Sub(d)
                              If d.GetType().Name = "frmPersonalLegajosHistorialEgresos1" Then
                                  CType(Programa.Control(d, "cmdNuevo"), Button).PerformClick()
                                  d.Close()
                              Else
                                  ' The egreso 01/01/2057 comes before the ingreso 01/02/2057, so
                                  ' Grabar must refuse it.
                                  Programa.Control(d, "txtIngreso").Text = "01/02/2057"
                                  Programa.Control(d, "txtEgreso").Text = "01/01/2057"
                                  CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                                  ' A refused save leaves the form visible. Cancelar then closes
                                  ' it, so the Ejecutar call can return.
                                  If d.Visible Then CType(Programa.Control(d, "cmdCancelar"), Button).PerformClick()
                              End If
                          End Sub)
        CollectionAssert.Contains(Programa.Mensajes, "La fecha hasta no puede ser anterior a la fecha desde.")
        ' No egreso row may have been stored for 6702.
        Assert.AreEqual(0, Programa.Consultar("SELECT * FROM LEGAJOS_EGRESOS WHERE LEGAJO = 6702").Rows.Count)
    End Sub

    <Test>
    Public Sub C16_HistorialDeIngresos_MuestraElAlta()
        AltaLegajo(5017, "INGRESOS, BRUNO", 30111237)
        Dim f = Eventos(5017)
        Dim mostrado As DataTable = Nothing
        Ejecutar(Sub() Clic(f, "cmdHistorialIngresos"),
                          Sub(d)
                              ' The grid's DataTable is kept outside the callback, so the assert
                              ' runs after the dialog is closed.
                              mostrado = CType(CType(Programa.Control(d, "dg"), DataGridView).DataSource, DataTable)
                              CType(Programa.Control(d, "cmdSalir"), Button).PerformClick()
                          End Sub)
        Assert.AreEqual(1, mostrado.Rows.Count)
        ' The single ingreso shown is the alta date 01/03/2032 that AltaLegajo types.
        Assert.AreEqual(#3/1/2032#, mostrado.Rows(0)("INGRESO"))
    End Sub

    <Test>
    Public Sub C17_SituacionSicoss_AltaYBorrado()
        AltaLegajo(5018, "SICOSS, TEO", 30111238)
        Dim f = Eventos(5018)
        ' Filled inside the callback, after the new situation is saved and before it is deleted.
        Dim codigo As Object = Nothing
        Ejecutar(Sub() Clic(f, "cmdSituacionSicoss"),
                          Sub(d)
                              If d.GetType().Name = "frmPersonalLegajosSicossSituacion1" Then
                                  CType(Programa.Control(d, "cmdNuevo"), Button).PerformClick()
                                  ' Read after cmdNuevo returns, once the new-situation form has
                                  ' been saved and closed, so it shows the code LEGAJOS holds
                                  ' right after the alta of code 13.
                                  codigo = Programa.Consultar("SELECT SICOSS_CODIGO_SITUACION FROM LEGAJOS WHERE LEGAJO = 5018").Rows(0)(0)
                                  Dim dg = CType(Programa.Control(d, "dg"), DataGridView)
                                  ' The first grid row is then deleted, with OK and Yes passed for
                                  ' the messages around the delete.
                                  dg.CurrentCell = dg.Rows(0).Cells(0)
                                  CType(Programa.Control(d, "cmdBorrar"), Button).PerformClick()
                                  CType(Programa.Control(d, "cmdSalir"), Button).PerformClick()
                              Else
                                  Programa.Control(d, "txtFecha").Text = "01/06/2032"
                                  Programa.Control(d, "txtCodigo").Text = "13"
                                  Programa.Control(d, "txtDetalle").Text = "LICENCIA"
                                  CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                              End If
                          End Sub, {DialogResult.OK, DialogResult.Yes})
        Assert.AreEqual(13, codigo)
        ' After the delete, LEGAJOS goes back to code 1, the condition AltaLegajo typed, and one
        ' situation row is left.
        Assert.AreEqual(1, Programa.Consultar("SELECT SICOSS_CODIGO_SITUACION FROM LEGAJOS WHERE LEGAJO = 5018").Rows(0)(0))
        Assert.AreEqual(1, Programa.Consultar("SELECT * FROM LEGAJOS_SITUACION_SICOSS WHERE LEGAJO = 5018").Rows.Count)
    End Sub

    <Test>
    Public Sub C18_TablaDeDeduccionesDeGanancias_PorEjercicio()
        AltaLegajo(5019, "GANANCIAS, OLGA", 30111239)
        Dim f = Eventos(5019)
        Ejecutar(Sub() Clic(f, "cmdTablaDeducciones"),
                          Sub(d)
                              If d.GetType().Name = "frmMovimientosLegajos_ganancias_tipo_tabla_deducciones1" Then
                                  CType(Programa.Control(d, "cmdNuevo"), Button).PerformClick()
                                  CType(Programa.Control(d, "cmdSalir"), Button).PerformClick()
                              Else
                                  Programa.Control(d, "txtEjercicio").Text = "2032"
                                  Dim tabla = CType(Programa.Control(d, "txtTipo_tabla_deducciones"), ComboBox)
                                  ' The table is picked by its exact text. The assert expects it
                                  ' stored as TIPO_TABLA 3 for exercise 2032.
                                  tabla.SelectedIndex = tabla.FindStringExact("RG 3770 bruto entre $ 15.000 y $ 18.000")
                                  CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                              End If
                          End Sub)
        Assert.AreEqual("2032|3", String.Join("|", Programa.Consultar("SELECT EJERCICIO, TIPO_TABLA FROM LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS WHERE LEGAJO = 5019").Rows(0).ItemArray))
    End Sub

    <Test>
    Public Sub C19_ConceptosFijosPorLegajo_ValoresYCopiaDesdeOtroLegajo()
        AltaLegajo(5020, "FIJOS, ALBA", 30111240)
        AltaLegajo(5021, "FIJOS, BETO", 30111241)
        Programa.Item(Menu(), "PersonalConceptosFijosPorLegajoToolStripMenuItem").PerformClick()
        Dim f = Programa.Hijo("frmPersonalConceptosFijosPorLegajo")
        ' Escribir rather than Text is used, so the screen reacts to leaving the legajo field and
        ' loads 5020 before the New buttons are used.
        Escribir(f, "txtLegajo", "5020")
        Ejecutar(Sub() Clic(f, "cmdNuevoImporte"),
                 Sub(d)
                     Escribir(d, "txtCodigo", "5000")
                     ' "1234,5" uses a decimal comma, and the assert expects 1234.5 stored.
                     Programa.Control(d, "txtImporte").Text = "1234,5"
                     CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                 End Sub)
        Ejecutar(Sub() Clic(f, "cmdNuevoVigencia"),
                 Sub(d)
                     Escribir(d, "txtCodigo", "5000")
                     Programa.Control(d, "txtDesde").Text = "2032/01"
                     Programa.Control(d, "txtHasta").Text = "2032/12"
                     CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                 End Sub)
        ' The tab title carries the count of amounts shown: one concept, so "Importe (1)".
        Assert.AreEqual("Importe (1)", CType(Programa.Control(f, "TabControl1"), TabControl).TabPages("TabPageImporte").Text)
        Assert.AreEqual(1234.5D, Programa.Consultar("SELECT IMPORTE FROM LEGAJOS_CONCEPTOS_FIJOS_IMPORTE WHERE LEGAJO = 5020 AND CODIGO = 5000").Rows(0)(0))

        Escribir(f, "txtLegajo", "5021")
        ' Copies from 5020, chosen through the legajo search dialogs, into 5021, which is loaded
        ' on the screen. The Yes confirms the copy.
        Ejecutar(Sub() Clic(f, "cmdCopiarDesde"), Sub(d) BuscarLegajo(d, 5020), {DialogResult.Yes})
        Assert.AreEqual(1234.5D, Programa.Consultar("SELECT IMPORTE FROM LEGAJOS_CONCEPTOS_FIJOS_IMPORTE WHERE LEGAJO = 5021 AND CODIGO = 5000").Rows(0)(0))
        ' The copy must carry the validity as well as the amount.
        Assert.AreEqual("2032/12", Programa.Consultar("SELECT HASTA FROM LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA WHERE LEGAJO = 5021 AND CODIGO = 5000").Rows(0)(0))
        ' After the copy, the screen shows 5021's single amount.
        Assert.AreEqual("Importe (1)", CType(Programa.Control(f, "TabControl1"), TabControl).TabPages("TabPageImporte").Text)
    End Sub

    <Test>
    Public Sub C19b_ConceptosFijosPorLegajo_CopiaDesdeElMismoLegajoLosConserva()
        AltaLegajo(6700, "FIJOS, MISMO", 30116700)
        Programa.Item(Menu(), "PersonalConceptosFijosPorLegajoToolStripMenuItem").PerformClick()
        Dim f = Programa.Hijo("frmPersonalConceptosFijosPorLegajo")
        Escribir(f, "txtLegajo", "6700")
        Ejecutar(Sub() Clic(f, "cmdNuevoImporte"),
                 Sub(d)
                     Escribir(d, "txtCodigo", "5000")
                     Programa.Control(d, "txtImporte").Text = "370"
                     CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                 End Sub)
        ' Copies legajo 6700 onto itself. The amount of 370 must still be there afterwards, so
        ' copying from the same legajo may not erase it.
        Ejecutar(Sub() Clic(f, "cmdCopiarDesde"), Sub(d) BuscarLegajo(d, 6700), {DialogResult.Yes})
        Assert.AreEqual(370D, Programa.Consultar("SELECT IMPORTE FROM LEGAJOS_CONCEPTOS_FIJOS_IMPORTE WHERE LEGAJO = 6700 AND CODIGO = 5000").Rows(0)(0))
    End Sub

    <Test>
    Public Sub C19c_ConceptosFijosPorLegajo_VigenciaConPeriodoIncompletoSeRechaza()
        AltaLegajo(6701, "FIJOS, PERIODO", 30116701)
        Programa.Item(Menu(), "PersonalConceptosFijosPorLegajoToolStripMenuItem").PerformClick()
        Dim f = Programa.Hijo("frmPersonalConceptosFijosPorLegajo")
        Escribir(f, "txtLegajo", "6701")
        ' Cleared here, so the message checked at the end can only come from this validity dialog.
        Programa.Mensajes.Clear()
        Ejecutar(Sub() Clic(f, "cmdNuevoVigencia"),
                 Sub(d)
                     Escribir(d, "txtCodigo", "5000")
                     ' "2057" has no month, so the first Grabar must be refused with "Período
                     ' incorrecto." and the dialog stays open.
                     Programa.Control(d, "txtDesde").Text = "2057"
                     Programa.Control(d, "txtHasta").Text = "2057/12"
                     CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                     ' Only when the dialog is still open is the start corrected to "2057/01" with
                     ' Escribir and saved again. The test then ends with the corrected row stored.
                     If d.Visible Then
                         Escribir(d, "txtDesde", "2057/01")
                         CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                     End If
                 End Sub)
        CollectionAssert.Contains(Programa.Mensajes, "Período incorrecto.")
        Assert.AreEqual("2057/01", Programa.Consultar("SELECT DESDE FROM LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA WHERE LEGAJO = 6701 AND CODIGO = 5000").Rows(0)(0))
    End Sub

    <Test>
    Public Sub C20_ConceptosFijosPorConcepto_ImporteYCopiaDesdeOtroConcepto()
        AltaLegajo(5022, "PORCONCEPTO, ANA", 30111242)
        Programa.Item(Menu(), "ConceptosFijosPorConceptoToolStripMenuItem").PerformClick()
        Dim f = Programa.Hijo("frmLegajosConceptosFijosPorConcepto")
        ' In this screen the concept is loaded first, and the legajo is chosen in each dialog.
        Escribir(f, "txtCodigo", "5001")
        Ejecutar(Sub() Clic(f, "cmdNuevoImporte"),
                 Sub(d)
                     Escribir(d, "txtLegajo", "5022")
                     Programa.Control(d, "txtImporte").Text = "777,25"
                     CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                 End Sub)
        Assert.AreEqual("Importe (1)", CType(Programa.Control(f, "TabControl1"), TabControl).TabPages("TabPageImporte").Text)

        Escribir(f, "txtCodigo", "5002")
        ' With concept 5002 loaded, its amounts are copied from concept 5001, typed in the dialog.
        Ejecutar(Sub() Clic(f, "cmdCopiarImporte"),
                 Sub(d)
                     Escribir(d, "txtCodigo", "5001")
                     CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                 End Sub)
        ' Legajo 5022's 777.25 under 5001 now also exists under 5002.
        Assert.AreEqual(777.25D, Programa.Consultar("SELECT IMPORTE FROM LEGAJOS_CONCEPTOS_FIJOS_IMPORTE WHERE LEGAJO = 5022 AND CODIGO = 5002").Rows(0)(0))
        Assert.AreEqual("Importe (1)", CType(Programa.Control(f, "TabControl1"), TabControl).TabPages("TabPageImporte").Text)
    End Sub

    <Test>
    Public Sub C20b_ConceptosFijosPorConcepto_ModificarVigenciaConservaElMensaje()
        AltaLegajo(5036, "VIGENCIA, IVO", 30111256)
        Programa.Item(Menu(), "ConceptosFijosPorConceptoToolStripMenuItem").PerformClick()
        Dim f = Programa.Hijo("frmLegajosConceptosFijosPorConcepto")
        Escribir(f, "txtCodigo", "5000")
        Ejecutar(Sub() Clic(f, "cmdNuevoVigencia"),
                 Sub(d)
                     Escribir(d, "txtLegajo", "5036")
                     Programa.Control(d, "txtDesde").Text = "2032/01"
                     Programa.Control(d, "txtHasta").Text = "2032/12"
                     Programa.Control(d, "txtMensaje").Text = "AVISO VIGENCIA"
                     CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                 End Sub)
        Dim dg = CType(Programa.Control(f, "dgVigencia"), DataGridView)
        ' The current cell is put on the row for legajo 5036, found by its value and not its
        ' position, so Modificar opens that legajo's validity.
        dg.CurrentCell = dg.Rows.Cast(Of DataGridViewRow).First(Function(r) CLng(r.Cells("dgcVigenciaLegajo").Value) = 5036).Cells("dgcVigenciaLegajo")
        Ejecutar(Sub() Clic(f, "cmdModificarVigencia"),
                 Sub(d)
                     Programa.Control(d, "txtHasta").Text = "2032/06"
                     CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                 End Sub)
        ' Changing only the end to "2032/06" must keep the message saved with the validity.
        Assert.AreEqual("2032/06|AVISO VIGENCIA", String.Join("|", Programa.Consultar("SELECT HASTA, MENSAJE FROM LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA WHERE LEGAJO = 5036 AND CODIGO = 5000").Rows(0).ItemArray))
    End Sub

    <Test>
    Public Sub C20c_ConceptosFijosPorConcepto_CopiaSinPermisoDeFijosNoCopia()
        AltaLegajo(6703, "FIJOS, SINPERMISO", 30116703)
        Programa.Item(Menu(), "ConceptosFijosPorConceptoToolStripMenuItem").PerformClick()
        Dim f = Programa.Hijo("frmLegajosConceptosFijosPorConcepto")
        Escribir(f, "txtCodigo", "5001")
        Ejecutar(Sub() Clic(f, "cmdNuevoImporte"),
                 Sub(d)
                     Escribir(d, "txtLegajo", "6703")
                     Programa.Control(d, "txtImporte").Text = "150"
                     CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                 End Sub)
        ' A user who may add variable concepts but has no rights on fixed ones.
        QuaneVan.mSeguridad.INSERT_SEGURIDAD_USUARIO("C20USR", Fenix_Encripta_Lib.oEncripta.EncriptaPassword("clave20"), "Usuario C20")
        QuaneVan.mSeguridad.INSERT_SEGURIDAD_GRUPOS("C20 GRUPO", "")
        QuaneVan.mSeguridad.INSERT_SEGURIDAD_USUARIOS_GRUPOS("C20USR", "C20 GRUPO")
        QuaneVan.mSeguridad.INSERT_SEGURIDAD_PERMISOS("C20 GRUPO", "SUELDOS", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO", True, True, True, True, True)
        ' The copy below runs as this user. The screen stays open with the amount saved under the
        ' default login.
        Programa.IniciarSesion("C20USR", "clave20")
        Escribir(f, "txtCodigo", "5000")
        Programa.Mensajes.Clear()
        Ejecutar(Sub() Clic(f, "cmdCopiarImporte"),
                 Sub(d)
                     Escribir(d, "txtCodigo", "5001")
                     CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                 End Sub)
        ' The default session is restored before the asserts, so a failing assert cannot leave
        ' this user logged in for later tests.
        Programa.IniciarSesion()
        ' Exactly one message, the permission refusal, and no amount under concept 5000 for 6703.
        Assert.AreEqual({"No tiene permisos para realizar esta operación."}, Programa.Mensajes.ToArray())
        Assert.AreEqual(0, Programa.Consultar("SELECT * FROM LEGAJOS_CONCEPTOS_FIJOS_IMPORTE WHERE LEGAJO = 6703 AND CODIGO = 5000").Rows.Count)
    End Sub

    <Test>
    Public Sub C22_ConceptosMensualesPorLegajo_ImportePorRangoDeMeses()
        AltaLegajo(5024, "MENSUALES, EMA", 30111244)
        Programa.Item(Menu(), "PersonalConceptosMensualesCodigoToolStripMenuItem").PerformClick()
        Dim f = Programa.Hijo("frmLegajosConceptosMensualesPorLegajo")
        ' Legajo and concept are both loaded through Escribir. The dialog then asks only for the
        ' months and amount.
        Escribir(f, "txtLegajo", "5024")
        Escribir(f, "txtCodigo", "5000")
        Ejecutar(Sub() Clic(f, "cmdNuevoImporte"),
                 Sub(d)
                     Programa.Control(d, "txtDesde").Text = "2032/01"
                     Programa.Control(d, "txtHasta").Text = "2032/03"
                     Programa.Control(d, "txtImporte").Text = "150,5"
                     CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                 End Sub)
        ' The range 2032/01 to 2032/03 gives three months, so three amounts and "Importe (3)".
        Assert.AreEqual("Importe (3)", CType(Programa.Control(f, "TabControl1"), TabControl).TabPages("TabPageImporte").Text)
        ' One row per month, 1 to 3, each 150.5, formatted with "0.0#" for a culture-independent
        ' text.
        Assert.AreEqual("1 150,5|2 150,5|3 150,5", String.Join("|", Programa.Consultar("SELECT MES, IMPORTE FROM LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE WHERE LEGAJO = 5024 AND CODIGO = 5000 AND ANIO = 2032 ORDER BY MES").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & CDec(r(1)).ToString("0.0#"))))
    End Sub

    <Test>
    Public Sub C22b_ConceptosMensualesPorLegajo_ModificarPrecioSoloDeLosMesesElegidos()
        AltaLegajo(5037, "MENSUALES, RUT", 30111257)
        Programa.Item(Menu(), "PersonalConceptosMensualesCodigoToolStripMenuItem").PerformClick()
        Dim f = Programa.Hijo("frmLegajosConceptosMensualesPorLegajo")
        Escribir(f, "txtLegajo", "5037")
        Escribir(f, "txtCodigo", "5000")
        Ejecutar(Sub() Clic(f, "cmdNuevoPrecio"),
                 Sub(d)
                     Programa.Control(d, "txtDesde").Text = "2032/01"
                     Programa.Control(d, "txtHasta").Text = "2032/03"
                     Programa.Control(d, "txtPrecio").Text = "10"
                     CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                 End Sub)
        ' January and March are picked (Ctrl+click), February is left out.
        Dim dg = CType(Programa.Control(f, "dgPrecio"), DataGridView)
        ' Picks every price row except February, the rows for 2032/01 and 2032/03, found by period
        ' value rather than position.
        Dim filas = dg.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Cells("dgcPrecioPeriodo").Value.ToString <> "2032/02").ToList()
        dg.CurrentCell = filas(0).Cells("dgcPrecioPeriodo")
        ' The current cell is set first and the selection cleared, since setting the current cell
        ' also changes the selection. Then only the two chosen rows are marked.
        dg.ClearSelection()
        filas.ForEach(Sub(r) r.Selected = True)
        Ejecutar(Sub() Clic(f, "cmdModificarPrecio"),
                 Sub(d)
                     Programa.Control(d, "txtPrecio").Text = "7"
                     CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                 End Sub)
        ' Only the selected months change to 7. February keeps 10, giving "1 7|2 10|3 7".
        Assert.AreEqual("1 7|2 10|3 7", String.Join("|", Programa.Consultar("SELECT MES, PRECIO FROM LEGAJOS_CONCEPTOS_MENSUALES_PRECIO WHERE LEGAJO = 5037 AND CODIGO = 5000 AND ANIO = 2032 ORDER BY MES").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & CDec(r(1)).ToString("0.##"))))
    End Sub

    <Test>
    Public Sub C22c_ConceptosMensualesPorLegajo_MontoSobreUnMesYaCargado_SeRechaza()
        AltaLegajo(5026, "MENSUALES, MIA", 30111246)
        Programa.Item(Menu(), "PersonalConceptosMensualesCodigoToolStripMenuItem").PerformClick()
        Dim f = Programa.Hijo("frmLegajosConceptosMensualesPorLegajo")
        Escribir(f, "txtLegajo", "5026")
        Escribir(f, "txtCodigo", "5000")
        ' First one month, 2032/02, is saved. Then a range 2032/01 to 2032/03 that covers it is
        ' tried.
        For Each rango In {({"2032/02", "2032/02"}), ({"2032/01", "2032/03"})}
            Ejecutar(Sub() Clic(f, "cmdNuevoMonto"),
                     Sub(d)
                         Programa.Control(d, "txtDesde").Text = rango(0)
                         Programa.Control(d, "txtHasta").Text = rango(1)
                         Programa.Control(d, "txtMonto").Text = "10"
                         CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                         ' The refused range leaves the dialog open. Cancelar closes it, so the
                         ' loop goes on.
                         If d.Visible Then CType(Programa.Control(d, "cmdCancelar"), Button).PerformClick()
                     End Sub)
        Next
        Assert.Contains("Registro 2032/02 duplicado.", Programa.Mensajes)
        ' The whole overlapping range is refused: only the February row from the first pass
        ' exists. January and March were not added around it.
        Assert.AreEqual(1, Programa.Consultar("SELECT COUNT(*) FROM LEGAJOS_CONCEPTOS_MENSUALES_MONTO WHERE LEGAJO = 5026").Rows(0)(0))
    End Sub

    <Test>
    Public Sub C23_ConceptosMensualesPorConcepto_ImporteDeUnPeriodo()
        AltaLegajo(5025, "MENSUALES, LEO", 30111245)
        Programa.Item(Menu(), "PersonalConceptosMensualesLegajoToolStripMenuItem").PerformClick()
        Dim f = Programa.Hijo("frmLegajosConceptosMensualesPorCodigo")
        ' Period and concept are loaded first. Period "2032/05" is stored as ANIO 2032 and MES 5.
        Escribir(f, "txtPeriodo", "2032/05")
        Escribir(f, "txtCodigo", "5001")
        Ejecutar(Sub() Clic(f, "cmdNuevoImporte"),
                 Sub(d)
                     Escribir(d, "txtLegajo", "5025")
                     Programa.Control(d, "txtImporte").Text = "99,9"
                     CType(Programa.Control(d, "cmdGrabar"), Button).PerformClick()
                 End Sub)
        Assert.AreEqual("Importe (1)", CType(Programa.Control(f, "TabControl1"), TabControl).TabPages("TabPageImporte").Text)
        Assert.AreEqual(99.9D, Programa.Consultar("SELECT IMPORTE FROM LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE WHERE LEGAJO = 5025 AND CODIGO = 5001 AND ANIO = 2032 AND MES = 5").Rows(0)(0))
    End Sub

    <Test>
    Public Sub Legajos_NumeroDuplicadoYBajaSinFechaDeEgresoSeRechazan()
        AltaLegajo(5040, "REGLAS, UNO", 30111260)
        Programa.Mensajes.Clear()
        ' A second alta with the same legajo 5040 must be refused. The first row keeps its name.
        Dim f = AltaLegajo(5040, "REGLAS, DOS", 30111261)
        Assert.Contains("Legajo duplicado.", Programa.Mensajes)
        Assert.AreEqual("REGLAS, UNO", Programa.Consultar("SELECT NOMBRE FROM LEGAJOS WHERE LEGAJO = 5040").Rows(0)(0))

        ' Cancelar leaves the new-legajo mode, and the search loads the stored 5040.
        Ejecutar(Sub() Clic(f, "cmdCancelar"))
        Ejecutar(Sub() Clic(f, "cmdBuscar"), Sub(d) BuscarLegajo(d, 5040))
        ' No dialog callback is given. Without an egreso, the baja must stop at the message,
        ' before any dialog opens, and the legajo stays active.
        Ejecutar(Sub() Clic(f, "cmdDesactivar"))
        Assert.AreEqual("Debe indicar la fecha de baja.", Programa.Mensajes.Last())
        Assert.AreEqual(True, Programa.Consultar("SELECT ACTIVO FROM LEGAJOS WHERE LEGAJO = 5040").Rows(0)(0))
    End Sub

    <Test>
    Public Sub Historico_ReingresoSinFechaPosteriorSeRechaza()
        ' The baja uses egreso 30/06/2032, and the historial screen's reingreso date is left
        ' untouched.
        AlHistorico(AltaLegajo(5041, "REGLAS, TRES", 30111262, "30/06/2032"))
        Programa.Item(Menu(), "PersonalLegajosHistorialToolStripMenuItem").PerformClick()
        Dim h = Programa.Hijo("frmPersonalLegajosHistorico")
        Ejecutar(Sub() Clic(h, "cmdBuscar"), Sub(d) BuscarLegajo(d, 5041))
        ' The single Yes answers the confirmation. The reingreso must then be refused because its
        ' date is not after the egreso, and the legajo stays inactive.
        Ejecutar(Sub() Clic(h, "cmdReingreso"), respuestas:={DialogResult.Yes})
        StringAssert.StartsWith("La fecha de reingreso no puede ser anterior o igual", Programa.Mensajes.Last())
        Assert.AreEqual(False, Programa.Consultar("SELECT ACTIVO FROM LEGAJOS WHERE LEGAJO = 5041").Rows(0)(0))
    End Sub
End Class
