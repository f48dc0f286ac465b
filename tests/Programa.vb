Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

<Assembly: Apartment(Threading.ApartmentState.STA)>
<Assembly: NonParallelizable>

''' <summary>
''' Test helper: tests and tries begin behind the licence check. AbrirMenu does what Sub Main
''' (009_SM/src/Module1.vb) does after the check — the configuration Inits on a copy of the shipped
''' CONFIGURACION.XML naming a new database, SeleccionaEmpresa, the period check — and shows the
''' program's own frmMenu (its default instance). A test then goes on as a user would: a menu item's
''' PerformClick, the form's controls found by name; message boxes and dialogs are answered by Ejecutar.
''' </summary>
Public Module Programa
    ''' <summary>The SM.exe assembly (its modules and forms are Friend, reached by reflection).</summary>
    Public ReadOnly SM As Assembly = Assembly.Load("SM")
    Public BaseDeDatos As String
    Public Carpeta As String
    ''' <summary>The texts of the message boxes that Ejecutar answered, in order.</summary>
    Public ReadOnly Mensajes As New List(Of String)
    Private menu As Form

    Public Function AbrirMenu() As Form
        If menu IsNot Nothing AndAlso Not menu.IsDisposed Then Return menu
        SM.GetType("SM.Module1").GetProperty("GLOBAL_CURRENT_PROCESS_ID").SetValue(Nothing, Process.GetCurrentProcess().Id)
        StandIn.EnsureRunning()
        Carpeta = Path.Combine(Path.GetTempPath(), "sm-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Carpeta)
        BaseDeDatos = StandIn.NewDatabase("SUELDOS")
        Dim xml = File.ReadAllText(Path.Combine(Path.GetDirectoryName(SM.Location), "CONFIGURACION.XML"))
        File.WriteAllText(Path.Combine(Carpeta, "CONFIGURACION.XML"), xml.Replace("<BASE_SUELDOS>SUELDOS<", "<BASE_SUELDOS>" & BaseDeDatos & "<").Replace("<SERVIDOR>127.0.0.1<", "<SERVIDOR>" & StandIn.Servidor & "<"))

        BrimeLin.Module1.PATH_ARCHIVOS_DE_PROGRAMAS = Carpeta
        GalveTor.oConfiguracionPathXMLs.Init()
        Melrilia_Logger.oLogger.PathLog = GalveTor.oConfiguracionPathXMLs.PATH
        GalveTor.oConfiguracionLocal.Init()
        SM.GetType("SM.mDialogosOcultos").GetMethod("Vigilar").Invoke(Nothing, Nothing)
        SM.GetType("SM.Module1").GetMethod("SeleccionaEmpresa").Invoke(Nothing, Nothing)
        SM.GetType("SM.Module1").GetMethod("ActualizarBaseDeDatos").Invoke(Nothing, Nothing)
        If Not BrimeLin.oLIQUIDACIONES.EXISTE_LIQUIDACIONES(BrimeLin.ANIO_ACTIVADO, BrimeLin.MES_ACTIVADO, BrimeLin.LIQUIDACION_ACTIVADO) Then
            BrimeLin.ANIO_ACTIVADO = 0
            BrimeLin.MES_ACTIVADO = 0
            BrimeLin.LIQUIDACION_ACTIVADO = 0
        End If

        menu = Formulario("frmMenu")
        menu.Show()
        Application.DoEvents()
        Return menu
    End Function

    ''' <summary>Seguridad > Login, answered as the user would (the seeded administrator by default).</summary>
    Public Sub IniciarSesion(Optional usuario As String = "ADMIN", Optional clave As String = "admin")
        Dim m = AbrirMenu()
        Ejecutar(Sub() Item(m, "SeguridadLoguinToolStripMenuItem").PerformClick(),
                 Sub(f)
                     Control(f, "txtUsuario").Text = usuario
                     Control(f, "txtPassword").Text = clave
                     CType(Control(f, "cmdAceptar"), Button).PerformClick()
                 End Sub)
    End Sub

    ''' <summary>The program's default instance of a form (My.Forms), as its own code reaches it.</summary>
    Public Function Formulario(nombre As String) As Form
        Dim forms = SM.GetType("SM.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Return CType(forms.GetType().GetProperty(nombre).GetValue(forms), Form)
    End Function

    ''' <summary>A control of a form found by name, however deep.</summary>
    Public Function Control(f As Form, nombre As String) As Control
        Dim c = f.Controls.Find(nombre, True)
        If c.Length = 0 Then Throw New ArgumentException(f.Name & " has no control " & nombre)
        Return c(0)
    End Function

    ''' <summary>A menu item or toolbar button of a form found by name, however deep.</summary>
    Public Function Item(f As Form, nombre As String) As ToolStripItem
        Dim p = f.GetType().GetProperty(nombre, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
        If p Is Nothing OrElse Not TypeOf p.GetValue(f) Is ToolStripItem Then Throw New ArgumentException(f.Name & " has no item " & nombre)
        Return CType(p.GetValue(f), ToolStripItem)
    End Function

    ''' <summary>
    ''' Runs a user's action (a click) while answering what it opens: each message box gets the next
    ''' of the answers (its first button — OK/Yes — when they run out) and its text goes to Mensajes;
    ''' each other modal form goes to dialogo once it is ready (not behind a message box of its own);
    ''' dialogo fills it and clicks its button. It runs posted to the dialog's own loop, so what its
    ''' click opens (message boxes, further dialogs, nested ones too: dialogo tells them by Name) is
    ''' answered in turn.
    ''' </summary>
    Public Sub Ejecutar(accion As Action, Optional dialogo As Action(Of Form) = Nothing, Optional respuestas As DialogResult() = Nothing)
        Dim pendientes As New Queue(Of DialogResult)(If(respuestas, {}))
        Dim vistos As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim reloj As New Timer With {.Interval = 150}
        AddHandler reloj.Tick,
            Sub()
                For Each d In vistos.Where(Function(v) Not v.Visible).ToList()
                    Rehabilitar(d)
                Next
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If vistos.Contains(f) OrElse Not f.Visible OrElse Not f.Modal OrElse Not f.Enabled Then Continue For
                    vistos.Add(f)
                    If f.GetType().FullName = "System.Windows.Forms.MessageBox+MessageBoxForm" Then
                        Mensajes.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                        Dim r = If(pendientes.Count > 0, pendientes.Dequeue(), DialogResult.OK)
                        ' Mono's box buttons carry no DialogResult: they stand in the order of its MessageBoxButtons.
                        Dim orden = CType(f.GetType().GetField("msgbox_buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), MessageBoxButtons)
                        Dim resultados = {({DialogResult.OK}), ({DialogResult.OK, DialogResult.Cancel}), ({DialogResult.Abort, DialogResult.Retry, DialogResult.Ignore}),
                                          ({DialogResult.Yes, DialogResult.No, DialogResult.Cancel}), ({DialogResult.Yes, DialogResult.No}), ({DialogResult.Retry, DialogResult.Cancel})}(orden)
                        Dim i = Array.IndexOf(resultados, r)
                        Dim botones = CType(f.GetType().GetField("buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Button())
                        botones(Math.Max(i, 0)).PerformClick()
                    ElseIf dialogo IsNot Nothing Then
                        ' Posted to the dialog's own loop, so that what dialogo opens in turn
                        ' (message boxes, further dialogs) is answered by later ticks.
                        f.BeginInvoke(dialogo, f)
                    End If
                Next
            End Sub
        reloj.Start()
        Try
            accion()
            Application.DoEvents()
        Finally
            reloj.Stop()
            reloj.Dispose()
            For Each d In vistos.Where(Function(v) Not v.Visible).ToList()
                Rehabilitar(d)
            Next
        End Try
    End Sub

    ''' <summary>
    ''' Mono's ShowDialog enables the forms it disabled again only when the dialog closes: a dialog
    ''' that ends by hiding itself (as the program's dialogs do) leaves them disabled, where .NET
    ''' enables them when ShowDialog returns. This does it for a dialog that has been hidden.
    ''' </summary>
    Private Sub Rehabilitar(d As Form)
        Dim lista = TryCast(GetType(Form).GetField("disabled_by_showdialog", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(d), ArrayList)
        If lista Is Nothing Then Return
        For Each c As Control In lista
            c.Enabled = True
        Next
        lista.Clear()
    End Sub

    ''' <summary>A dialogo for Ejecutar that answers a file dialog (open or save) with a path.</summary>
    Public Function ElegirArchivo(ruta As String) As Action(Of Form)
        Return Sub(f)
                   f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = ruta
                   CType(f.AcceptButton, Button).PerformClick()
               End Sub
    End Function

    ''' <summary>An MDI child of frmMenu by form name or class (some forms carry another Name), once the menu has opened it.</summary>
    Public Function Hijo(nombre As String) As Form
        Return AbrirMenu().MdiChildren.FirstOrDefault(Function(f) f.Name = nombre OrElse f.GetType().Name = nombre)
    End Function

    ''' <summary>Rows the program stored, read from its database.</summary>
    Public Function Consultar(sql As String) As DataTable
        Dim dt As New DataTable
        Using da As New SqlClient.SqlDataAdapter(sql, BrimeLin.Module1.CADENA_CONEXION_SQLSERVER())
            da.Fill(dt)
        End Using
        Return dt
    End Function
End Module
