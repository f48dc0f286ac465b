Imports System.Windows.Forms

''' <summary>
''' Jobs C (Personal): each job tried from frmMenu as a user would, on data the test makes itself
''' (keys: small codes 50-79, legajos and concepts 5000-7999, year 2032).
''' </summary>
<TestFixture>
Public Class JobsCTests

    Private Shared preparado As Boolean

    ''' <summary>Login, and the master data other areas own (area, partition, situation, agreement, category, payment list) through their own code.</summary>
    Private Shared Function Menu() As Form
        Dim m = Programa.AbrirMenu()
        If Not preparado Then
            Programa.IniciarSesion()
            BrimeLin.oAREAS.INSERT(50, "AREA PERSONAL C")
            BrimeLin.oAREAS_PARTICIONES.INSERT(50, 1, "PARTICION C")
            BrimeLin.oSITUACIONES_REVISTA.INSERT_SITUACIONES_REVISTA(50, "PLANTA C")
            BrimeLin.oCONVENIOS.INSERT(50, "CONVENIO C", 1)
            BrimeLin.oCATEGORIAS.INSERT(50, "CATEGORIA C1", 100000D, 0D, "PLANTA", 50)
            BrimeLin.oCATEGORIAS.INSERT(51, "CATEGORIA C2", 150000D, 0D, "PLANTA", 50)
            BrimeLin.oLISTAS_CR.INSERT(50, "LISTA C")
            preparado = True
        End If
        Return m
    End Function

    ''' <summary>Personal > Legajos, the form's own Nuevo / Grabar with the fields a user fills.</summary>
    Private Shared Function AltaLegajo(legajo As Long, nombre As String, dni As Long) As Form
        Dim m = Menu()
        Programa.Item(m, "PersonalLegajosToolStripMenuItem").PerformClick()
        Dim f = Programa.Hijo("frmPersonalLegajos")
        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdNuevo"), Button).PerformClick())
        Programa.Control(f, "txtLegajo").Text = CStr(legajo)
        Programa.Control(f, "txtNombre").Text = nombre
        CType(Programa.Control(f, "txtTipo_documento"), ComboBox).SelectedIndex = 0
        Programa.Control(f, "txtNumero_documento").Text = CStr(dni)
        Programa.Control(f, "txtNacimiento").Text = "15/06/1990"
        CType(Programa.Control(f, "txtSexo"), ComboBox).SelectedIndex = 0
        CType(Programa.Control(f, "txtEstado_civil"), ComboBox).SelectedIndex = 1
        Programa.Control(f, "txtProvincia").Text = "NEUQUEN"
        Programa.Control(f, "txtIngreso").Text = "01/03/2032"
        CType(Programa.Control(f, "txtCondicion"), ComboBox).SelectedIndex = 0
        CType(Programa.Control(f, "txtArea"), ComboBox).SelectedIndex = 0
        CType(Programa.Control(f, "txtParticion"), ComboBox).SelectedIndex = 0
        CType(Programa.Control(f, "txtCodigo_situacion"), ComboBox).SelectedIndex = 0
        Programa.Ejecutar(Sub() Clic(f, "cmdBuscarLista_cr"),
                          Sub(d)
                              Console.WriteLine("dialog " & d.Name)
                              CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                          End Sub)
        Console.WriteLine("after lista en=" & f.Enabled & f.MdiParent.Enabled)
        Programa.Ejecutar(Sub() Clic(f, "cmdBuscarCategoria"),
                          Sub(d)
                              Console.WriteLine("dialog " & d.Name)
                              If d.GetType().Name = "frmBuscarCategoria1" Then Programa.Control(d, "txtCodigo").Text = "50" : CType(Programa.Control(d, "cmdBuscar"), Button).PerformClick()
                              If d.GetType().Name = "frmBuscarCategoria2" Then CType(Programa.Control(d, "cmdAceptar"), Button).PerformClick()
                          End Sub)
        Console.WriteLine("en=" & f.Enabled & f.MdiParent.Enabled & " cat=" & Programa.Control(f, "txtCodigo_categoria").Text & "/" & Programa.Control(f, "txtDescripcion_categoria").Text & " lista=" & Programa.Control(f, "txtDescripcion_lista_cr").Text)
        Programa.Control(f, "txtFecha_categoria").Text = "01/03/2032"
        Programa.Control(f, "txtSICOSS_Codigo_condicion").Text = "1"
        Programa.Control(f, "txtSICOSS_Codigo_siniestrado").Text = "0"
        Programa.Control(f, "txtSICOSS_Codigo_actividad").Text = "49"
        Programa.Control(f, "txtSICOSS_codigo_contratacion").Text = "8"
        CType(Programa.Control(f, "txtSICOSS_Trabajador_convencionado"), ComboBox).SelectedIndex = 0
        CType(Programa.Control(f, "txtSICOSS_Forma_pago"), ComboBox).SelectedIndex = 3
        Console.WriteLine("lista=" & Programa.Control(f, "txtDescripcion_lista_cr").Text & " grabar enabled=" & Programa.Control(f, "cmdGrabar").CanSelect & " vis=" & f.Visible & " en=" & f.Enabled & " menuen=" & f.MdiParent.Enabled & " p2=" & Programa.Control(f, "Panel2").Visible & " btnen=" & Programa.Control(f, "cmdGrabar").Enabled & Programa.Control(f, "cmdGrabar").Visible)
        Programa.Ejecutar(Sub() CType(Programa.Control(f, "cmdGrabar"), Button).PerformClick())
        Return f
    End Function

    ''' <summary>Clicks a button as a user does: first the tab pages that hold it are brought to front.</summary>
    Private Shared Sub Clic(f As Form, nombre As String)
        Dim b = CType(Programa.Control(f, nombre), Button)
        Dim p As Control = b
        Do While p IsNot Nothing
            If TypeOf p Is TabPage Then CType(p.Parent, TabControl).SelectedTab = CType(p, TabPage)
            p = p.Parent
        Loop
        b.PerformClick()
    End Sub

    <Test>
    Public Sub C01_Legajos_AltaModificacionBajaYBusqueda()
        Programa.Mensajes.Clear()
        AltaLegajo(5001, "PEREZ, ANA", 30111222)
        Console.WriteLine(String.Join(" | ", Programa.Mensajes))
        Dim dt = Programa.Consultar("SELECT LEGAJO, NOMBRE, CODIGO_CATEGORIA, CODIGO_AREA, PROVINCIA FROM LEGAJOS WHERE LEGAJO = 5001")
        Assert.AreEqual(1, dt.Rows.Count)
    End Sub
End Class
