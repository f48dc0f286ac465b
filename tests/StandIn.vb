Imports System.Diagnostics
Imports System.IO
Imports System.Net.Sockets

''' <summary>
''' Test helper: makes sure the SQL Server stand-in (stubs/SqlServer) listens on 127.0.0.1 (on a port of
''' this checkout's own, SM_STANDIN_PORT or one derived from its path, so that test runs of several
''' checkouts on one machine keep apart),
''' starting the built dll when nothing listens there, and gives connection strings as the program
''' builds them (BrimeLin's CADENA_CONEXION_SQLSERVER).
''' </summary>
Public Module StandIn
    Public ReadOnly Port As Integer = If(Environment.GetEnvironmentVariable("SM_STANDIN_PORT"), CStr(14330 + RepoRoot().Sum(Function(ch) AscW(ch)) Mod 500))
    ''' <summary>The Data Source the program's settings name for it (SERVIDOR in CONFIGURACION.XML).</summary>
    Public ReadOnly Servidor As String = "127.0.0.1," & Port
    Public Const User As String = "sa"
    Public Const Password As String = "SmStandIn.2026"

    Private started As Process

    Public Function ConnectionString(database As String) As String
        Return "Data Source=" & Servidor & "; Initial Catalog = " & database & "; MultipleActiveResultSets = True; User ID = " & User & "; Password=" & Password
    End Function

    ''' <summary>A database name not used before, for tests that make their own tables.</summary>
    Public Function NewDatabase(prefix As String) As String
        Return prefix & "_" & DateTime.Now.ToString("yyyyMMddHHmmssfff")
    End Function

    Private Function Listening() As Boolean
        Try
            Using c As New TcpClient()
                c.Connect("127.0.0.1", Port)
                Return True
            End Using
        Catch ex As SocketException
            Return False
        End Try
    End Function

    Friend Function RepoRoot() As String
        Dim d = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While d IsNot Nothing AndAlso Not Directory.Exists(Path.Combine(d.FullName, "stubs", "SqlServer"))
            d = d.Parent
        End While
        If d Is Nothing Then Throw New InvalidOperationException("stubs/SqlServer not found above " & AppDomain.CurrentDomain.BaseDirectory)
        Return d.FullName
    End Function

    Private Sub RunDotnet(args As String, dir As String)
        Using p = Process.Start(New ProcessStartInfo("dotnet", args) With {.WorkingDirectory = dir, .UseShellExecute = False})
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New InvalidOperationException("dotnet " & args & " failed")
        End Using
    End Sub

    ''' <summary>Starts the stand-in (data under the temp folder) unless something already listens on the port.</summary>
    Public Sub EnsureRunning()
        If Listening() Then Return
        Dim root = RepoRoot()
        Dim dll = {"Release", "Debug"}.Select(Function(c) Path.Combine(root, "stubs", "SqlServer", "bin", c, "net10.0", "SqlServer.dll")).FirstOrDefault(Function(f) File.Exists(f))
        If dll Is Nothing Then
            RunDotnet("build stubs/SqlServer -c Release -nologo -v:q", root)
            dll = Path.Combine(root, "stubs", "SqlServer", "bin", "Release", "net10.0", "SqlServer.dll")
        End If
        Dim data = Path.Combine(Path.GetTempPath(), "sm-standin-" & Port)
        Dim schema = Path.Combine(root, "009_SM", "database")
        started = Process.Start(New ProcessStartInfo("dotnet", """" & dll & """ " & Port & " """ & data & """ --schema """ & schema & """") With {.WorkingDirectory = root, .UseShellExecute = False})
        Dim until = DateTime.Now.AddSeconds(60)
        While Not Listening()
            If started.HasExited OrElse DateTime.Now > until Then Throw New InvalidOperationException("the SQL Server stand-in did not start")
            Threading.Thread.Sleep(200)
        End While
    End Sub

    ''' <summary>Stops the stand-in if this test run started it.</summary>
    Public Sub StopIfStarted()
        If started IsNot Nothing AndAlso Not started.HasExited Then started.Kill()
        started = Nothing
    End Sub
End Module

''' <summary>Stops, after all tests, a stand-in that the tests started.</summary>
<SetUpFixture>
Public Class StandInShutdown
    <OneTimeTearDown>
    Public Sub StopStandIn()
        StandIn.StopIfStarted()
    End Sub
End Class
