Imports System.Diagnostics
Imports System.IO
Imports System.Windows.Forms

''' <summary>Start: without a licence Main stops at the check; behind it the program opens its main window on the stand-in's database.</summary>
Public Class InicioTests
    <Test>
    Public Sub Main_SinLicencia_TerminaEnElControlDeLicenciaSinAbrirElMenu()
        ' SM.exe as a user starts it (Main ends the process with End), from a copy of the build output with the shipped settings.
        Dim carpeta = Path.Combine(Path.GetTempPath(), "sm-main-" & Guid.NewGuid().ToString("N"))
        ' The program runs from a fresh copy of the build output, so the settings file it writes
        ' (checked below) lands in this folder.
        Directory.CreateDirectory(carpeta)
        For Each f In Directory.GetFiles(Path.GetDirectoryName(Programa.SM.Location))
            File.Copy(f, Path.Combine(carpeta, Path.GetFileName(f)))
        Next
        ' Menu windows that exist before the start are recorded, so only a new one counts as the
        ' menu having opened.
        Dim menusAntes = Ventanas("Sueldos y Jornales Municipal")
        Using sm = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(carpeta, "SM.exe") & """") With {.UseShellExecute = False, .WorkingDirectory = carpeta})
            Try
                Dim rechazo As String() = {}
                Dim hasta = DateTime.Now.AddSeconds(60)
                ' Polls every 300 ms for up to 60 s and stops early if the process has already
                ' exited.
                While rechazo.Length = 0 AndAlso Not sm.HasExited AndAlso DateTime.Now < hasta
                    Threading.Thread.Sleep(300)
                    rechazo = Ventanas("Control de licencia")
                End While
                Assert.AreEqual(1, rechazo.Length, "the licence refusal did not appear")
                CollectionAssert.AreEquivalent(menusAntes, Ventanas("Sueldos y Jornales Municipal"), "frmMenu opened")
                ' Return is sent to the refusal window as a user key press, which should let Main
                ' end the process.
                Xdotool("key --window " & rechazo(0) & " Return")
                Assert.IsTrue(sm.WaitForExit(30000), "the program did not end after the refusal")
                Assert.AreEqual(0, sm.ExitCode)
                Assert.IsTrue(File.Exists(Path.Combine(carpeta, "PATH_CONFIGURACION.XML")))
            Finally
                ' Killing in Finally keeps a hung process from outliving the test.
                If Not sm.HasExited Then sm.Kill()
            End Try
        End Using
        Directory.Delete(carpeta, True)
    End Sub

    ''' <summary>The X windows (ids) on the test's display whose title is exactly titulo.</summary>
    Private Shared Function Ventanas(titulo As String) As String()
        ' The title is anchored with ^ and $ for an exact match. xdotool prints one id per line,
        ' and empty entries are dropped, so no window gives an empty array.
        Return Xdotool("search --name ""^" & titulo & "$""").Split({ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    Private Shared Function Xdotool(args As String) As String
        Using p = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            ' The output is read to the end before WaitForExit, so the process is not left waiting
            ' on a full output pipe.
            Dim salida = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return salida
        End Using
    End Function

    <Test>
    Public Sub DetrasDeLaLicencia_AbreElMenuSobreLaBaseDelStandIn()
        ' Opening the menu runs the program's start against the StandIn server and the suite's
        ' database, which the asserts below confirm.
        Dim menu = Programa.AbrirMenu()
        Assert.IsTrue(menu.Visible)
        Assert.IsTrue(menu.IsMdiContainer)
        Assert.AreEqual(StandIn.Servidor, BrimeLin.CONFIG_SERVIDOR_INSTANCIA)
        Assert.AreEqual(Programa.BaseDeDatos, BrimeLin.CONFIG_BASE_SUELDOS)
        Assert.AreEqual(1152, BrimeLin.oVERSION.SELECT_VERSION())
        Programa.IniciarSesion()
        Assert.AreEqual("ADMIN", BrimeLin.USUARIO)
        Assert.AreEqual("ADMIN", menu.Controls.OfType(Of StatusStrip)().First().Items("UsuarioToolStripStatusLabel").Text)
    End Sub
End Class
