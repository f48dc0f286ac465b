Imports System.Windows.Forms

''' <summary>
''' Jobs B (Archivos, master data), tried from frmMenu as a user does: the menu item, then the
''' form's own controls; each checks what the program stored. Keys: small codes 20-49,
''' concepts 2000-4999.
''' </summary>
Public Class JobsBTests
    ''' <summary>
    ''' Each call logs in again before opening the window, so a test that switched user leaves no
    ''' effect on the next one.
    ''' </summary>
    Private Shared Function Abrir(item As String, nombre As String) As Form
        Programa.IniciarSesion()
        Dim m = Programa.AbrirMenu()
        Programa.Ejecutar(Sub() Programa.Item(m, item).PerformClick())
        ' The screen opened by the menu item is looked up by name among the main window's screens.
        Dim f = Programa.Hijo(nombre)
        ' A null screen fails the test with the item and form names, instead of failing later on a
        ' null reference.
        Assert.IsNotNull(f, item & " opened no " & nombre)
        Return f
    End Function

    ''' <summary>Clicks a button of the form answering its message boxes; Mensajes holds only this click's texts.</summary>
    Private Shared Sub Clic(f As Form, boton As String, ParamArray respuestas() As DialogResult)
        ' Clearing first makes Mensajes hold only the texts raised by this click, so callers can
        ' compare it with whole arrays.
        Programa.Mensajes.Clear()
        ' No dialog callback is passed; the message boxes take the answers in respuestas, which is
        ' an empty array when none are given.
        Programa.Ejecutar(Sub() CType(Programa.Control(f, boton), Button).PerformClick(), Nothing, respuestas)
    End Sub

    Private Shared Function Valor(sql As String) As Object
        Dim dt = Programa.Consultar(sql)
        ' The first column of the first row is returned, or Nothing when no row matches. A NULL
        ' column comes back as DBNull, so IsNull on this result passes only when the row is
        ' missing.
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0)(0))
    End Function

    ''' <summary>Archivos > Conceptos: a new remunerative concept with an importe formula, saved through the screen.</summary>
    Private Shared Function NuevoConcepto(codigo As Integer, descripcion As String, formula As String) As Form
        Dim f = Abrir("ArchivosConceptosToolStripMenuItem", "frmArchivosConceptos")
        Clic(f, "cmdNuevo")
        Programa.Control(f, "txtCodigo").Text = codigo.ToString
        Programa.Control(f, "txtDescripcion").Text = descripcion
        ' A type value of 1 is stored as TIPO 1, as B01 checks.
        CType(Programa.Control(f, "txtTipo"), ComboBox).SelectedValue = CByte(1)
        CType(Programa.Control(f, "txtTipoConceptoTC"), ComboBox).SelectedIndex = 0
        Programa.Control(f, "txtFormula_importe").Text = formula
        Clic(f, "cmdGrabar")
        ' Only the last message is checked, because saving can raise more than one box before the
        ' saved text.
        Assert.AreEqual("El registro ha sido grabado.", Programa.Mensajes.Last())
        Return f
    End Function

    ''' <summary>Clicks a toolbar button of the form, handing the modal form it opens to dialogo.</summary>
    Private Shared Sub Boton(f As Form, item As String, dialogo As Action(Of Form), ParamArray respuestas() As DialogResult)
        Programa.Mensajes.Clear()
        Programa.Ejecutar(Sub() Programa.Item(f, item).PerformClick(), dialogo, respuestas)
    End Sub

    ''' <summary>Clicks a button of a modal form from inside a dialogo.</summary>
    Private Shared Sub Pulsar(f As Form, boton As String)
        CType(Programa.Control(f, boton), Button).PerformClick()
    End Sub

    <TearDown>
    Public Sub CerrarFormularios()
        ' Every child of the main window is closed after each test and DoEvents lets the closes
        ' run, so the next test's Abrir finds a newly opened screen.
        For Each f In Programa.AbrirMenu().MdiChildren
            f.Close()
        Next
        Application.DoEvents()
    End Sub

    <Test>
    Public Sub B01_Conceptos_AltaConFormulaValidada()
        Dim f = Abrir("ArchivosConceptosToolStripMenuItem", "frmArchivosConceptos")
        Clic(f, "cmdNuevo")
        Programa.Control(f, "txtCodigo").Text = "2001"
        Programa.Control(f, "txtDescripcion").Text = "BASICO JOBSB"
        CType(Programa.Control(f, "txtTipo"), ComboBox).SelectedValue = CByte(1)
        CType(Programa.Control(f, "txtTipoConceptoTC"), ComboBox).SelectedIndex = 0
        ' The formula box is on the second tab, which is selected before the formula is typed, as
        ' a user would have to.
        CType(Programa.Control(f, "TabControl1"), TabControl).SelectedIndex = 1
        Programa.Control(f, "txtFormula_importe").Text = "Math.Round(1500.5D * 2, 2)"
        ' Validating before saving must answer only the correct-formula text.
        Clic(f, "cmdValida_importe")
        Assert.AreEqual({"La fómula está correcta."}, Programa.Mensajes.ToArray())
        ' Saving asks two questions here, and both are answered Yes so the record is stored.
        Clic(f, "cmdGrabar", DialogResult.Yes, DialogResult.Yes)
        Assert.AreEqual("El registro ha sido grabado.", Programa.Mensajes.Last())
        Dim dt = Programa.Consultar("SELECT DESCRIPCION, FORMULA_IMPORTE, FORMULA_INCLUIR, FORMULA_VALIDO, TIPO FROM CONCEPTOS WHERE CODIGO = 2001")
        ' FORMULA_INCLUIR and FORMULA_VALIDO were never typed; the program fills them with "MONTO
        ' <> 0" and "SI".
        Assert.AreEqual({"BASICO JOBSB", "Math.Round(1500.5D * 2, 2)", "MONTO <> 0", "SI", "1"}, dt.Rows(0).ItemArray.Select(Function(v) v.ToString()).ToArray())
    End Sub

    ''' <summary>Archivos > Convenios: a new convenio (SICOSS time unit: hours), saved through the screen.</summary>
    Private Shared Function NuevoConvenio(codigo As Integer, descripcion As String) As Form
        Dim f = Abrir("ConveniosToolStripMenuItem", "frmArchivosConvenios")
        Clic(f, "cmdNuevo")
        Programa.Control(f, "txtCodigo").Text = codigo.ToString
        Programa.Control(f, "txtDescripcion").Text = descripcion
        ' Index 2 of the time-unit list is stored as SICOSS_UNIDAD_TIEMPO 2, as B07 checks.
        CType(Programa.Control(f, "txtSICOSS_Unidad_tiempo"), ComboBox).SelectedIndex = 2
        Clic(f, "cmdGrabar")
        Return f
    End Function

    ''' <summary>Archivos > Categorías: a new category of a convenio, saved through the screen.</summary>
    Private Shared Function NuevaCategoria(codigo As Integer, descripcion As String, convenio As String) As Form
        Dim f = Abrir("CategoríasToolStripMenuItem", "frmArchivosCategorias")
        Clic(f, "cmdNuevo")
        Programa.Control(f, "txtCodigo").Text = codigo.ToString
        Programa.Control(f, "txtDescripcion").Text = descripcion
        ' The comma is read as the decimal separator, so "123456,78" is stored as 123456.78 (B08).
        Programa.Control(f, "txtBasico").Text = "123456,78"
        Programa.Control(f, "txtCorrector").Text = "1"
        Programa.Control(f, "txtTipo").Text = "PLANTA"
        ' The convenio is typed as a code, and it must exist: code 49 is refused in
        ' Categorias_ConvenioInexistente_NoSeGraba.
        Programa.Control(f, "txtConvenio1").Text = convenio
        Clic(f, "cmdGrabar")
        Return f
    End Function

    <Test>
    Public Sub B07_Convenios_Alta()
        NuevoConvenio(20, "CONVENIO JOBSB")
        Assert.AreEqual({"El registro ha sido grabado."}, Programa.Mensajes.ToArray())
        ' Joining the row's values gives "CONVENIO JOBSB|2", which checks the description and the
        ' time unit in one assert.
        Assert.AreEqual("CONVENIO JOBSB|2", String.Join("|", Programa.Consultar("SELECT DESCRIPCION, SICOSS_UNIDAD_TIEMPO FROM CONVENIOS WHERE CODIGO = 20").Rows(0).ItemArray))
    End Sub

    <Test>
    Public Sub B08_Categorias_Alta()
        NuevoConvenio(21, "CONVENIO CATEGORIAS JOBSB")
        ' The category's convenio must exist first, so the convenio is created with the same code
        ' 21 before it.
        NuevaCategoria(21, "CATEGORIA JOBSB", "21")
        Assert.AreEqual({"El registro ha sido grabado."}, Programa.Mensajes.ToArray())
        Dim r = Programa.Consultar("SELECT DESCRIPCION, BASICO, TIPO, CODIGO_CONVENIO FROM CATEGORIAS WHERE CODIGO = 21").Rows(0)
        ' The numbers are converted before comparing, so database types other than Decimal and
        ' Integer still match.
        Assert.AreEqual({"CATEGORIA JOBSB", 123456.78D, "PLANTA", 21}, {r(0), CDec(r(1)), r(2), CInt(r(3))})
    End Sub

    <Test>
    Public Sub B09_SituacionesDeRevista_Alta()
        Dim f = Abrir("ToolStripMenuItem7", "frmArchivosSituacionRevistas")
        Clic(f, "cmdNuevo")
        Programa.Control(f, "txtCodigo").Text = "22"
        Programa.Control(f, "txtDescripcion").Text = "SITUACION JOBSB"
        Clic(f, "cmdGrabar")
        Assert.AreEqual({"El registro ha sido grabado."}, Programa.Mensajes.ToArray())
        Assert.AreEqual("SITUACION JOBSB", Valor("SELECT DESCRIPCION FROM SITUACIONES_REVISTA WHERE CODIGO = 22"))
    End Sub

    <Test>
    Public Sub B10_TiposDeLiquidacion_Alta()
        Dim f = Abrir("ArchivosTiposLiquidacionToolStripMenuItem", "frmArchivosTiposLiquidaion")
        Clic(f, "cmdNuevo")
        Programa.Control(f, "txtDescripcion").Text = "TIPO JOBSB"
        ' The class index 1 is stored as CLASE 1; LICENCIAS was never touched and is stored False.
        CType(Programa.Control(f, "txtClase"), ComboBox).SelectedIndex = 1
        CType(Programa.Control(f, "chkGenerar_F1357"), CheckBox).Checked = True
        Clic(f, "cmdGrabar")
        Assert.AreEqual("1|False|True", String.Join("|", Programa.Consultar("SELECT CLASE, LICENCIAS, GENERAR_F1357 FROM TIPOS_LIQUIDACION WHERE DESCRIPCION = 'TIPO JOBSB'").Rows(0).ItemArray))
    End Sub

    <Test>
    Public Sub B11_GruposDeLiquidacion_Alta()
        Dim f = Abrir("ArchivosGruposLiquidacionToolStripMenuItem", "frmArchivosGruposLiquidacion")
        Clic(f, "cmdNuevo")
        Programa.Control(f, "txtDescripcion").Text = "GRUPO JOBSB"
        Clic(f, "cmdGrabar")
        Assert.AreEqual({"El registro ha sido grabado."}, Programa.Mensajes.ToArray())
        Assert.AreEqual(1, Programa.Consultar("SELECT * FROM GRUPOS_LIQUIDACION WHERE DESCRIPCION = 'GRUPO JOBSB'").Rows.Count)
    End Sub

    <Test>
    Public Sub B12_ListasCR_Alta()
        Dim f = Abrir("Listas_CRToolStripMenuItem", "frmArchivosListas_cr")
        Clic(f, "cmdNuevo")
        Programa.Control(f, "txtCodigo").Text = "23"
        Programa.Control(f, "txtDescripcion").Text = "LISTA JOBSB"
        Clic(f, "cmdGrabar")
        Assert.AreEqual({"El registro ha sido grabado."}, Programa.Mensajes.ToArray())
        Assert.AreEqual("LISTA JOBSB", Valor("SELECT DESCRIPCION FROM LISTAS_CR WHERE CODIGO = 23"))
    End Sub

    <Test>
    Public Sub B13_Cuentas_AltaYCambioDeCodigo()
        Dim f = Abrir("CuentasToolStripMenuItem", "frmArchivosCuentas")
        Clic(f, "cmdNuevo")
        Programa.Control(f, "txtCodigo").Text = "24"
        Programa.Control(f, "txtDescripcion").Text = "CUENTA JOBSB"
        CType(Programa.Control(f, "txtTipo_imputacion"), ComboBox).SelectedIndex = 1
        Clic(f, "cmdGrabar")
        Assert.AreEqual({"El registro ha sido grabado."}, Programa.Mensajes.ToArray())
        ' The record is changed to a new code, and changing the key asks for one confirmation,
        ' answered Yes.
        Clic(f, "cmdModificar")
        Programa.Control(f, "txtCodigo").Text = "25"
        Clic(f, "cmdGrabar", DialogResult.Yes)
        Assert.AreEqual("El registro ha sido actualizado.", Programa.Mensajes.Last())
        Assert.AreEqual("CUENTA JOBSB", Valor("SELECT DESCRIPCION FROM CUENTAS WHERE CODIGO = 25"))
        ' After the change of code, the old code 24 no longer exists, so the record was renumbered
        ' and not copied.
        Assert.IsNull(Valor("SELECT DESCRIPCION FROM CUENTAS WHERE CODIGO = 24"))
    End Sub
    <Test>
    Public Sub B02_Conceptos_ExportarBorrarEImportarXML()
        ' The concept is saved first, so the export reads a stored record.
        Dim f = NuevoConcepto(2002, "EXPORTADO JOBSB", "2500.25D")
        Dim ruta = IO.Path.Combine(Programa.Carpeta, "concepto2002.xml")
        ' The export must write to ruta, since the next lines load that very file.
        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdExportar"), Button).PerformClick(), Programa.ElegirArchivo(ruta))
        Dim xml As New Xml.XmlDocument
        xml.Load(ruta)
        Assert.AreEqual("2500.25D", xml.SelectSingleNode("CONCEPTO/FORMULA_IMPORTE").InnerText)
        ' Deleting needs no answer; the record must be gone before the import puts it back.
        Clic(f, "cmdBorrar")
        Assert.AreEqual("El concepto ha sido eliminado.", Programa.Mensajes.Last())
        Assert.IsNull(Valor("SELECT CODIGO FROM CONCEPTOS WHERE CODIGO = 2002"))
        ' Importing refills the form from the file, and saving it stores the concept again with
        ' the same description and formula.
        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdImportar"), Button).PerformClick(), Programa.ElegirArchivo(ruta))
        Clic(f, "cmdGrabar")
        Assert.AreEqual("El registro ha sido grabado.", Programa.Mensajes.Last())
        Assert.AreEqual("EXPORTADO JOBSB|2500.25D", String.Join("|", Programa.Consultar("SELECT DESCRIPCION, FORMULA_IMPORTE FROM CONCEPTOS WHERE CODIGO = 2002").Rows(0).ItemArray))
    End Sub

    <Test>
    Public Sub B03_Conceptos_CopiarConOtroCodigo()
        Dim f = NuevoConcepto(2003, "ORIGEN JOBSB", "100D * 3")
        Programa.Mensajes.Clear()
        ' The copy dialog takes the new code and description; the copy is saved afterwards from
        ' the main form.
        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdCopiar"), Button).PerformClick(),
                          Sub(d)
                              Programa.Control(d, "txtCodigo").Text = "2004"
                              Programa.Control(d, "txtDescripcion").Text = "COPIA JOBSB"
                              Pulsar(d, "cmdAceptar")
                          End Sub)
        Clic(f, "cmdGrabar")
        Assert.AreEqual("COPIA JOBSB|100D * 3", String.Join("|", Programa.Consultar("SELECT DESCRIPCION, FORMULA_IMPORTE FROM CONCEPTOS WHERE CODIGO = 2004").Rows(0).ItemArray))
        ' The original keeps its own description after the copy is made.
        Assert.AreEqual("ORIGEN JOBSB", Valor("SELECT DESCRIPCION FROM CONCEPTOS WHERE CODIGO = 2003"))
    End Sub

    <Test>
    Public Sub B04_Conceptos_FuncionUsadaEnUnaFormula()
        Dim f = Abrir("ArchivosConceptosToolStripMenuItem", "frmArchivosConceptos")
        Boton(f, "FuncionesToolStripButton",
              Sub(d)
                  ' Only the functions window is driven; any other form passed to this callback is
                  ' left alone.
                  If d.Name <> "frmArchivosConceptos_funciones" Then Return
                  Pulsar(d, "cmdNuevo")
                  Programa.Control(d, "txtNombre").Text = "JOBSB_BASE"
                  Programa.Control(d, "txtFormula").Text = "1200.5D"
                  Pulsar(d, "cmdGrabar")
                  Pulsar(d, "cmdSalir")
              End Sub)
        ' The single message is the functions window's own save text.
        Assert.AreEqual({"Registro grabado."}, Programa.Mensajes.ToArray())
        Assert.AreEqual("1200.5D", Valor("SELECT FORMULA FROM FORMULAS_FUNCIONES WHERE NOMBRE = 'JOBSB_BASE'"))
        ' A concept whose formula uses the function name can be saved once the function exists.
        NuevoConcepto(2005, "USA FUNCION JOBSB", "JOBSB_BASE * 2")
        Assert.AreEqual("JOBSB_BASE * 2", Valor("SELECT FORMULA_IMPORTE FROM CONCEPTOS WHERE CODIGO = 2005"))
    End Sub

    <Test>
    Public Sub B05_Conceptos_BackupYRestauracion()
        Dim f = NuevoConcepto(2006, "ANTES DEL BACKUP JOBSB", "1D")
        ' The backup is named through its dialog and takes a snapshot of the concepts, 2006 among
        ' them.
        Boton(f, "BackupToolStripButton",
              Sub(d)
                  Programa.Control(d, "txtNombre").Text = "BACKUP JOBSB"
                  Pulsar(d, "cmdAceptar")
              End Sub)
        Assert.AreEqual({"Se han copiado los conceptos."}, Programa.Mensajes.ToArray())
        ' The backup's REGISTRO value identifies it in the restore list, in column 1.
        Dim registro = Valor("SELECT REGISTRO FROM BACKUP_CONCEPTOS1 WHERE NOMBRE = 'BACKUP JOBSB'")
        NuevoConcepto(2007, "DESPUES DEL BACKUP JOBSB", "2D")
        ' Concept 2007 is added after the backup, and the restore then brings back the snapshot.
        Boton(f, "RestaurarToolStripButton",
              Sub(d)
                  Dim lv = CType(Programa.Control(d, "lv"), ListView)
                  ' The restore list row is found by comparing column 1 with the REGISTRO read
                  ' earlier.
                  lv.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text = registro.ToString).Selected = True
                  Pulsar(d, "cmdRestaurar")
              End Sub)
        Assert.AreEqual("Proceso concluído. Los registros han sido restaurados.", Programa.Mensajes.Last())
        ' After the restore, 2006 is present and 2007 is gone, so restoring replaces the concepts
        ' with the snapshot rather than adding to them.
        Assert.AreEqual("ANTES DEL BACKUP JOBSB", Valor("SELECT DESCRIPCION FROM CONCEPTOS WHERE CODIGO = 2006"))
        Assert.IsNull(Valor("SELECT DESCRIPCION FROM CONCEPTOS WHERE CODIGO = 2007"))
    End Sub

    <Test>
    Public Sub B06_Conceptos_CodigoFuenteDeLaUltimaValidacion()
        Dim f = Abrir("ArchivosConceptosToolStripMenuItem", "frmArchivosConceptos")
        Clic(f, "cmdNuevo")
        Programa.Control(f, "txtCodigo").Text = "2008"
        Programa.Control(f, "txtDescripcion").Text = "FUENTE JOBSB"
        CType(Programa.Control(f, "txtTipo"), ComboBox).SelectedValue = CByte(1)
        CType(Programa.Control(f, "TabControl1"), TabControl).SelectedIndex = 1
        Programa.Control(f, "txtFormula_importe").Text = "777D"
        Clic(f, "cmdValida_importe")
        Dim fuente As String = Nothing
        Boton(f, "CodigoFuenteToolStripButton",
              Sub(d)
                  fuente = Programa.Control(d, "txtCodigo").Text
                  Pulsar(d, "cmdCerrar")
              End Sub)
        StringAssert.Contains("Public Class Concepto2008", fuente)
        ' The source comes from the last validation: its class name is built from code 2008, and
        ' it carries the formula 777D.
        StringAssert.Contains("777D", fuente)
    End Sub

    <Test>
    Public Sub B14_Areas_AltaYParticion()
        Dim f = Abrir("AreasToolStripMenuItem", "frmArchivosAreas")
        Clic(f, "cmdNuevo")
        Programa.Control(f, "txtCodigo").Text = "26"
        Programa.Control(f, "txtDescripcion").Text = "AREA JOBSB"
        Clic(f, "cmdGrabar")
        Assert.AreEqual({"El registro ha sido grabado."}, Programa.Mensajes.ToArray())
        CType(Programa.Control(f, "TabControl1"), TabControl).SelectedIndex = 1
        Programa.Mensajes.Clear()
        ' The partition button works on the second tab, which is shown first.
        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdAgregarParticion"), Button).PerformClick(),
                          Sub(d)
                              Programa.Control(d, "txtCodigo").Text = "3"
                              Programa.Control(d, "txtDescripcion").Text = "PARTICION JOBSB"
                              Pulsar(d, "cmdAceptar")
                          End Sub)
        Assert.AreEqual("AREA JOBSB", Valor("SELECT DESCRIPCION FROM AREAS WHERE CODIGO = 26"))
        Assert.AreEqual("PARTICION JOBSB", Valor("SELECT DESCRIPCION FROM AREAS_PARTICIONES WHERE CODIGO = 26 AND CODIGO_PARTICION = 3"))
        ' The form's partition grid shows the new partition without reopening the screen.
        Assert.AreEqual(1, CType(Programa.Control(f, "dgParticiones"), DataGridView).Rows.Count)
    End Sub

    <Test>
    Public Sub B14b_Areas_ParticionesSinPermisoNoCambian()
        Dim f = Abrir("AreasToolStripMenuItem", "frmArchivosAreas")
        Clic(f, "cmdNuevo")
        Programa.Control(f, "txtCodigo").Text = "29"
        Programa.Control(f, "txtDescripcion").Text = "AREA SIN PERMISO JOBSB"
        Clic(f, "cmdGrabar")
        CType(Programa.Control(f, "TabControl1"), TabControl).SelectedIndex = 1
        Dim particion = Sub(d As Form)
                            ' The code is worked out from the table each time the lambda runs:
                            ' COUNT(*) + 1 gives 1 on the first add and would give 2 on a second
                            ' one.
                            Programa.Control(d, "txtCodigo").Text = CStr(Valor("SELECT COUNT(*) + 1 FROM AREAS_PARTICIONES WHERE CODIGO = 29"))
                            Programa.Control(d, "txtDescripcion").Text = "PARTICION JOBSB"
                            Pulsar(d, "cmdAceptar")
                        End Sub
        ' The first partition is added while logged in as the default user, so the area starts
        ' with one partition.
        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdAgregarParticion"), Button).PerformClick(), particion)
        ' A user in no group has no rights on areas.
        QuaneVan.mSeguridad.INSERT_SEGURIDAD_USUARIO("B14USR", Fenix_Encripta_Lib.oEncripta.EncriptaPassword("clave14"), "Usuario B14")
        ' The new user B14USR belongs to no group, and the next two clicks must each be refused.
        Programa.IniciarSesion("B14USR", "clave14")
        Programa.Mensajes.Clear()
        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdAgregarParticion"), Button).PerformClick(), particion)
        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdQuitarParticion"), Button).PerformClick())
        ' The default session is restored before the asserts, so later tests run as the usual
        ' user.
        Programa.IniciarSesion()
        Assert.AreEqual({"No tiene permisos para realizar esta operación.", "No tiene permisos para realizar esta operación."}, Programa.Mensajes.ToArray())
        ' Still exactly one partition with code 1, so the refused add wrote nothing and the
        ' refused remove deleted nothing.
        Assert.AreEqual(1, CInt(Valor("SELECT COUNT(*) FROM AREAS_PARTICIONES WHERE CODIGO = 29 AND CODIGO_PARTICION = 1")))
        Assert.AreEqual(1, CInt(Valor("SELECT COUNT(*) FROM AREAS_PARTICIONES WHERE CODIGO = 29")))
    End Sub

    <Test>
    Public Sub B15_Parametros_Grabar()
        Dim f = Abrir("ArchivosParametrosToolStripMenuItem", "frmArchivosParametros")
        Programa.Control(f, "txtJefe_personal").Text = "JEFE JOBSB"
        Programa.Control(f, "txtNumero_municipio").Text = "20"
        ' Numero_municipio is stored as 20 and read back together with the chief's name.
        Clic(f, "cmdAplicar")
        Assert.AreEqual({"El registro ha sido grabado."}, Programa.Mensajes.ToArray())
        Assert.AreEqual("JEFE JOBSB|20", String.Join("|", Programa.Consultar("SELECT JEFE_PERSONAL, NUMERO_MUNICIPIO FROM PARAMETROS").Rows(0).ItemArray))
    End Sub

    <Test>
    Public Sub B15_Parametros_MaximoNetoInvalidoMuestraSuSolapa()
        Dim f = Abrir("ArchivosParametrosToolStripMenuItem", "frmArchivosParametros")
        Dim tc = CType(Programa.Control(f, "TabControl1"), TabControl)
        ' The screen starts on tab 2, so the later check can show the error moves the user back to
        ' the general tab.
        tc.SelectedIndex = 2
        Programa.Control(f, "txtNumero_municipio").Text = "20"
        Programa.Control(f, "txtMax_neto").Text = "X"
        Clic(f, "cmdAplicar")
        Assert.AreEqual({"Dato máximo Neto inválido."}, Programa.Mensajes.ToArray())
        ' The invalid maximum net sits on the general tab, so the error selects that tab.
        Assert.AreEqual("TabPageGeneral", tc.SelectedTab.Name)
    End Sub

    <Test>
    Public Sub B16_TopesF931_Grabar()
        Programa.IniciarSesion()
        ' The old value is kept so the last step can put it back for other tests.
        Dim anterior As String = Nothing
        Programa.Mensajes.Clear()
        Programa.Ejecutar(Sub() Programa.Item(Programa.AbrirMenu(), "RemuneracionesTopesF931ToolStripMenuItem10").PerformClick(),
                          Sub(d)
                              anterior = Programa.Control(d, "txtRemuneracion_maximo1").Text
                              Programa.Control(d, "txtRemuneracion_maximo1").Text = "987654,32"
                              Pulsar(d, "cmdGrabar")
                          End Sub)
        Assert.AreEqual({"El registro ha sido grabado."}, Programa.Mensajes.ToArray())
        ' The saved top is also updated in the in-memory parameters, entry 1 of
        ' SICOSS_REMUNERACION_MAXIMO, with the comma read as decimal separator.
        Assert.AreEqual(987654.32D, BrimeLin.oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(1))
        ' The old top is saved again through the same screen.
        Programa.Ejecutar(Sub() Programa.Item(Programa.AbrirMenu(), "RemuneracionesTopesF931ToolStripMenuItem10").PerformClick(),
                          Sub(d)
                              Programa.Control(d, "txtRemuneracion_maximo1").Text = anterior
                              Pulsar(d, "cmdGrabar")
                          End Sub)
    End Sub

    <Test>
    Public Sub B17_Ganancias_TramosInicializarYModificar()
        Dim f = Abrir("TramosDeImposiciónToolStripMenuItem", "frmArchivosGananciasTramosImposicion")
        ' Year 2031 is used for all the Ganancias tests, which then find rows for it.
        Programa.Control(f, "txtEjercicio").Text = "2031"
        Clic(f, "cmdInicializarEjercicio")
        Assert.AreEqual("El ejercicio ha sido iniciliazado.", Programa.Mensajes.Last())
        ' Initialising the year must create exactly 84 scale rows whose period starts with
        ' "2031/".
        Assert.AreEqual(84, CInt(Valor("SELECT COUNT(*) FROM GANANCIAS_ESCALA90 WHERE PERIODO LIKE '2031/%'")))
        ' The third list item is selected, and the assert below expects period 2031/03, row 1,
        ' from it.
        CType(Programa.Control(f, "lv"), ListView).Items(2).Selected = True
        ' DoEvents lets the selection handlers run before the modify button reads the selected
        ' item.
        Application.DoEvents()
        Programa.Mensajes.Clear()
        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdModificarTramo"), Button).PerformClick(),
                          Sub(d)
                              Programa.Control(d, "txtHasta").Text = "50000"
                              Programa.Control(d, "txtMonto").Text = "1000"
                              Programa.Control(d, "txtPorcentaje").Text = "5"
                              Programa.Control(d, "txtExcedente").Text = "0"
                              Pulsar(d, "cmdGrabar")
                          End Sub)
        Assert.AreEqual({"Registro grabado."}, Programa.Mensajes.ToArray())
        ' Month 2031/03, row 1, holds the values typed in the dialog, and only those three columns
        ' are checked.
        Dim r = Programa.Consultar("SELECT HASTA, MONTO, PORCENTAJE FROM GANANCIAS_ESCALA90 WHERE PERIODO = '2031/03' AND RENGLON = 1").Rows(0)
        Assert.AreEqual({50000D, 1000D, 5D}, {CDec(r(0)), CDec(r(1)), CDec(r(2))})
    End Sub

    <Test>
    Public Sub B18_Ganancias_DeduccionesPersonalesDeUnMes()
        Dim f = Abrir("DeduccionesPersonalesToolStripMenuItem", "frmArchivosGananciasDeduccionesPersonales1")
        ' Focus moves through the boxes in the order a user would use, so handlers tied to
        ' entering or leaving them run as they would for a user.
        Programa.Control(f, "txtEjercicio").Focus()
        Programa.Control(f, "txtEjercicio").Text = "2031"
        Programa.Control(f, "txtTipo_deduccion_personal").Focus()
        CType(Programa.Control(f, "txtTipo_deduccion_personal"), ComboBox).SelectedIndex = 0
        Dim dg = CType(Programa.Control(f, "dg"), DataGridView)
        ' Row 3 of the grid is the fourth month, and the asserts expect period 2031/04.
        dg.CurrentCell = dg.Rows(3).Cells(1)
        Programa.Mensajes.Clear()
        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdModificarRenglon"), Button).PerformClick(),
                          Sub(d)
                              For Each c In {"txtMinimo", "txtConyuge", "txtHijo", "txtFamiliar", "txtEspecial"}
                                  Programa.Control(d, c).Text = "100"
                              Next
                              ' All the boxes get 100 first, then MINIMO is overwritten with
                              ' 1234,5, which must be stored as 1234.5.
                              Programa.Control(d, "txtMinimo").Text = "1234,5"
                              Pulsar(d, "cmdGrabar")
                          End Sub)
        Assert.AreEqual({"Registro grabado."}, Programa.Mensajes.ToArray())
        ' The table key is the deduction type combo's selected value, so the query reads the row
        ' of the chosen type.
        Dim tabla = CType(Programa.Control(f, "txtTipo_deduccion_personal"), ComboBox).SelectedValue
        Assert.AreEqual(1234.5D, CDec(Valor("SELECT MINIMO FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = '2031/04' AND TABLA = " & tabla.ToString)))
        Assert.AreEqual(1234.5D, CDec(dg.Rows(3).Cells("dgcMinimo").Value))
    End Sub

    <Test>
    Public Sub B19_Ganancias_TopesDeDeduccionesGenerales()
        Dim f = Abrir("DeduccionesPersonalesTopesToolStripMenuItem", "frmArchivosGananciasDeduccionesTopes1")
        Programa.Control(f, "txtEjercicio").Text = "2031"
        Dim dg = CType(Programa.Control(f, "dg"), DataGridView)
        ' Row 4 is the fifth month, and the asserts below expect period 2031/05.
        dg.CurrentCell = dg.Rows(4).Cells(1)
        Programa.Mensajes.Clear()
        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdModificarRenglon"), Button).PerformClick(),
                          Sub(d)
                              Programa.Control(d, "txtCuotas_medicas").Text = "5"
                              Programa.Control(d, "txtDonaciones").Text = "5"
                              Programa.Control(d, "txtSeguro_vida").Text = "24000"
                              Programa.Control(d, "txtGastos_sepelio").Text = "996"
                              Programa.Control(d, "txtIntereses_hipotecarios").Text = "20000"
                              Programa.Control(d, "txtPersonal_domestico").Text = "7000"
                              Pulsar(d, "cmdGrabar")
                          End Sub)
        Assert.AreEqual({"Registro grabado."}, Programa.Mensajes.ToArray())
        ' Both the table and the refreshed grid row must show the saved life-insurance top.
        Assert.AreEqual(24000D, CDec(Valor("SELECT SEGURO_VIDA FROM GANANCIAS_TOPES_DEDUCCIONES WHERE PERIODO = '2031/05'")))
        Assert.AreEqual(24000D, CDec(dg.Rows(4).Cells("dgcSeguro_vida").Value))
    End Sub

    <Test>
    Public Sub B20_Ganancias_TopesAnuales()
        Dim f = Abrir("DeduccionesAnualesTopesToolStripMenuItem", "frmArchivosGananciasDeduccionesTopesAnual1")
        Programa.Mensajes.Clear()
        ' The new annual top is entered in a modal dialog that takes the year and the amount.
        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdNuevo"), Button).PerformClick(),
                          Sub(d)
                              Programa.Control(d, "txtEjercicio").Text = "2031"
                              Programa.Control(d, "txtTope_gastos_medicos").Text = "2345678,91"
                              Pulsar(d, "cmdGrabar")
                          End Sub)
        Assert.AreEqual({"El registro ha sido grabado."}, Programa.Mensajes.ToArray())
        ' "2345678,91" is stored as 2345678.91, with the comma as the decimal separator.
        Assert.AreEqual(2345678.91D, CDec(Valor("SELECT GASTOS_MEDICOS FROM GANANCIAS_TOPES_ANUALES WHERE EJERCICIO = '2031'")))
    End Sub

    <Test>
    Public Sub B21_Prestadores_AltaYBaja()
        Programa.IniciarSesion()
        Programa.Mensajes.Clear()
        Programa.Ejecutar(Sub() Programa.Item(Programa.AbrirMenu(), "TablaDePerstadoresDeServiciosRULSIAPToolStripMenuItem").PerformClick(),
                          Sub(d)
                              ' One callback serves the list and both of its dialogs, telling them
                              ' apart by form name.
                              Select Case d.Name
                                  Case "frmTablaPrestadores"
                                      ' The list runs new, deactivate and exit in order, and each
                                      ' button's dialog is answered by the cases below before the
                                      ' next button runs.
                                      Programa.Item(d, "NuevoToolStripButton1").PerformClick()
                                      Programa.Item(d, "BajaToolStripButton1").PerformClick()
                                      Programa.Item(d, "SalirToolStripButton4").PerformClick()
                                  Case "frmTablaPrestadoresGrabar"
                                      Programa.Control(d, "txtNombre").Text = "PRESTADOR JOBSB"
                                      Programa.Control(d, "txtCUIT").Text = "20220020038"
                                      Programa.Control(d, "txtNumero_documento").Text = "22002003"
                                      Programa.Control(d, "txtFecha_alta").Text = "01/01/2031"
                                      Programa.Control(d, "txtFecha_baja").Text = "31/12/2031"
                                      Programa.Control(d, "txtImporte").Text = "15000"
                                      Pulsar(d, "cmdGrabar")
                                  Case "frmTablaPrestadorsBaja"
                                      Programa.Control(d, "txtMes_baja_ddjj").Text = "2031/12"
                                      Pulsar(d, "cmdAceptar")
                              End Select
                          End Sub)
        Dim r = Programa.Consultar("SELECT NOMBRE, IMPORTE, ACTIVO FROM TABLA_PRESTADORES WHERE CUIT = '20220020038'").Rows(0)
        ' The deactivation leaves the provider stored with ACTIVO False and its name and amount
        ' unchanged.
        Assert.AreEqual({"PRESTADOR JOBSB", 15000D, False}, {r(0), CDec(r(1)), CBool(r(2))})
    End Sub

    <Test>
    Public Sub B22_Prestadores_ModificarConElCuitDeOtro_NoSeGraba()
        Programa.IniciarSesion()
        Programa.Mensajes.Clear()
        ' The queue hands a different CUIT to each of the two new-provider forms.
        Dim altas As New Queue(Of String)({"20380000386", "20382000383"})
        Programa.Ejecutar(Sub() Programa.Item(Programa.AbrirMenu(), "TablaDePerstadoresDeServiciosRULSIAPToolStripMenuItem").PerformClick(),
                          Sub(d)
                              Select Case d.Name
                                  Case "frmTablaPrestadores"
                                      Programa.Item(d, "NuevoToolStripButton1").PerformClick()
                                      ' New is clicked twice to create two providers before the
                                      ' second is modified.
                                      Programa.Item(d, "NuevoToolStripButton1").PerformClick()
                                      Dim dg = CType(Programa.Control(d, "dg"), DataGridView)
                                      ' The second provider's CUIT cell becomes the current cell,
                                      ' so modify opens that provider.
                                      dg.CurrentCell = dg.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("dgcCuit").Value) = "20382000383").Cells("dgcCuit")
                                      Programa.Item(d, "ModificarToolStripButton2").PerformClick()
                                      Programa.Item(d, "SalirToolStripButton4").PerformClick()
                                  Case "frmTablaPrestadoresGrabar"
                                      ' An empty CUIT marks a new form; the modify form opens
                                      ' already filled.
                                      If Programa.Control(d, "txtCUIT").Text = "" Then
                                          Dim cuit = altas.Dequeue()
                                          Programa.Control(d, "txtNombre").Text = "PRESTADOR " & cuit
                                          Programa.Control(d, "txtCUIT").Text = cuit
                                          ' The document is the CUIT's 8 digits after the first
                                          ' two: "20380000386" gives "38000038".
                                          Programa.Control(d, "txtNumero_documento").Text = cuit.Substring(2, 8)
                                          Programa.Control(d, "txtFecha_alta").Text = "01/01/2058"
                                          Programa.Control(d, "txtFecha_baja").Text = "31/12/2058"
                                          Programa.Control(d, "txtImporte").Text = "1000"
                                          Pulsar(d, "cmdGrabar")
                                      Else
                                          ' The second provider takes the first one's CUIT.
                                          Programa.Control(d, "txtCUIT").Text = "20380000386"
                                          Pulsar(d, "cmdGrabar")
                                          ' When the save is refused the form stays visible, and
                                          ' it is cancelled so the callback can return.
                                          If d.Visible Then Pulsar(d, "cmdCancelar")
                                      End If
                              End Select
                          End Sub)
        Assert.Contains("CUIT existente.", Programa.Mensajes)
        ' Each CUIT still has exactly one row, so the refused change wrote nothing.
        Assert.AreEqual(1, CInt(Valor("SELECT COUNT(*) FROM TABLA_PRESTADORES WHERE CUIT = '20380000386'")))
        Assert.AreEqual(1, CInt(Valor("SELECT COUNT(*) FROM TABLA_PRESTADORES WHERE CUIT = '20382000383'")))
    End Sub

    <Test>
    Public Sub B22b_Prestadores_AltaSinFechaDeBaja()
        Programa.IniciarSesion()
        Programa.Mensajes.Clear()
        Programa.Ejecutar(Sub() Programa.Item(Programa.AbrirMenu(), "TablaDePerstadoresDeServiciosRULSIAPToolStripMenuItem").PerformClick(),
                          Sub(d)
                              Select Case d.Name
                                  Case "frmTablaPrestadores"
                                      Programa.Item(d, "NuevoToolStripButton1").PerformClick()
                                      Programa.Item(d, "SalirToolStripButton4").PerformClick()
                                  Case "frmTablaPrestadoresGrabar"
                                      ' The end date is left blank.
                                      Programa.Control(d, "txtNombre").Text = "PRESTADOR SIN BAJA"
                                      Programa.Control(d, "txtCUIT").Text = "20384000380"
                                      Programa.Control(d, "txtNumero_documento").Text = "38400038"
                                      Programa.Control(d, "txtFecha_alta").Text = "01/01/2058"
                                      Programa.Control(d, "txtImporte").Text = "1000"
                                      Pulsar(d, "cmdGrabar")
                                      ' The form is cancelled only if the save left it open, so a
                                      ' failed save does not block the test.
                                      If d.Visible Then Pulsar(d, "cmdCancelar")
                              End Select
                          End Sub)
        Dim r = Programa.Consultar("SELECT NOMBRE, FECHA_BAJA FROM TABLA_PRESTADORES WHERE CUIT = '20384000380'").Rows
        Assert.AreEqual(1, r.Count, String.Join(" | ", Programa.Mensajes))
        ' A blank end date is stored as NULL, not as some default date.
        Assert.IsTrue(IsDBNull(r(0)("FECHA_BAJA")))
    End Sub

    <Test>
    Public Sub B23_Conceptos_DescripcionConComillas_SeGrabaYCompila()
        ' The description holds double quotes, and it must be saved as typed, quotes included.
        NuevoConcepto(380, "HORAS ""EXTRA"" JOBSB", "1500")
        Assert.AreEqual("HORAS ""EXTRA"" JOBSB", Valor("SELECT DESCRIPCION FROM CONCEPTOS WHERE CODIGO = 380"))
    End Sub

    <Test>
    Public Sub Conceptos_FormulaQueNoCompila_NoSeGraba()
        Dim f = Abrir("ArchivosConceptosToolStripMenuItem", "frmArchivosConceptos")
        Clic(f, "cmdNuevo")
        Programa.Control(f, "txtCodigo").Text = "2009"
        Programa.Control(f, "txtDescripcion").Text = "MAL ESCRITO JOBSB"
        CType(Programa.Control(f, "txtTipo"), ComboBox).SelectedValue = CByte(1)
        CType(Programa.Control(f, "txtTipoConceptoTC"), ComboBox).SelectedIndex = 0
        ' The formula ends with an operator, so it cannot be valid, and the save must stop.
        Programa.Control(f, "txtFormula_importe").Text = "1500 *"
        Clic(f, "cmdGrabar")
        ' The error names the IMPORTE field at its end, and no row must be stored.
        StringAssert.EndsWith("En la fórmula del campo IMPORTE", Programa.Mensajes.Last())
        Assert.IsNull(Valor("SELECT CODIGO FROM CONCEPTOS WHERE CODIGO = 2009"))
    End Sub

    <Test>
    Public Sub Categorias_ConvenioInexistente_NoSeGraba()
        ' Convenio 49 was never created, so the category must be refused with a single message.
        NuevaCategoria(27, "SIN CONVENIO JOBSB", "49")
        Assert.AreEqual({"Código de convenio inexistente."}, Programa.Mensajes.ToArray())
        Assert.IsNull(Valor("SELECT CODIGO FROM CATEGORIAS WHERE CODIGO = 27"))
    End Sub

    <Test>
    Public Sub Convenios_ConCategorias_NoSeBorra()
        NuevoConvenio(28, "CONVENIO EN USO JOBSB")
        NuevaCategoria(28, "CATEGORIA EN USO JOBSB", "28")
        Dim f = Abrir("ConveniosToolStripMenuItem", "frmArchivosConvenios")
        Dim dg = CType(Programa.Control(f, "dg"), DataGridView)
        ' The row of convenio 28 becomes the current cell, so the delete aims at it.
        dg.CurrentCell = dg.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells("dgcCodigo").Value) = 28).Cells(0)
        Clic(f, "cmdBorrar")
        ' Its category keeps the convenio from being deleted, and the refusal is the only message.
        Assert.AreEqual({"No puede eliminar el registro. Existen registros en Categorías que están relacionados."}, Programa.Mensajes.ToArray())
        Assert.AreEqual("CONVENIO EN USO JOBSB", Valor("SELECT DESCRIPCION FROM CONVENIOS WHERE CODIGO = 28"))
    End Sub
End Class
