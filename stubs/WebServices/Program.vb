Imports Microsoft.AspNetCore.Builder
Imports Microsoft.AspNetCore.Hosting
Imports Microsoft.Extensions.DependencyInjection
Imports Microsoft.Extensions.Logging
Imports Console = System.Console
Imports SoapCore

' Stand-in for the maker's web services that the program calls: VERSIONES (the latest published
' version of the program and the FTP server that holds its installer: Ayuda) and WSSM (periods,
' payslips and users uploaded for the employees' web app: Recibos > Web Service WSSM). A console
' program that answers SOAP 1.1 (document/literal, wrapped, through SoapCore) on 127.0.0.1 at
' /VERSIONES.asmx and /WSSM.asmx, keeping its state in the data folder.
'
' Start:   WebServices <port> <data folder>
' Publish: WebServices publicar <data folder> --version <v> --fecha <yyyy-MM-dd> --resumen <text>
'              --ftp <ftp://host[:port]> --usuario <user> --password <password>
'              --carpeta <installer's folder on the FTP server> --instalador <installer's file name>
Module Program
    ''' <summary>The options of publicar, and the VERSIONES operation that answers each.</summary>
    Private ReadOnly Publicables As New Dictionary(Of String, String) From {
        {"--version", "VersionSM"}, {"--fecha", "FechaVersionSM"}, {"--resumen", "ResumenVersionSM"},
        {"--ftp", "URLInstaladores"}, {"--usuario", "USERInstaladores"}, {"--password", "PASSWORDInstaladores"},
        {"--carpeta", "PATHTInstaladorSM"}, {"--instalador", "NAMEInstaladorSM"}}

    Function Main(args As String()) As Integer
        Dim port As Integer
        If args.Length >= 2 AndAlso args(0) = "publicar" Then Return Publicar(args)
        If args.Length <> 2 OrElse Not Integer.TryParse(args(0), port) Then
            Console.Error.WriteLine("usage: WebServices <port> <data folder>" & vbLf & "       WebServices publicar <data folder> " & String.Join(" ", Publicables.Keys.Select(Function(k) k & " <...>")))
            Return 2
        End If
        Dim carpeta = Directory.CreateDirectory(args(1)).FullName
        Dim builder = WebApplication.CreateBuilder()
        builder.Logging.SetMinimumLevel(LogLevel.Warning)
        builder.WebHost.UseUrls("http://127.0.0.1:" & port)
        builder.Services.AddSoapCore()
        builder.Services.AddSingleton(New VERSIONES(carpeta))
        builder.Services.AddSingleton(New WSSM(carpeta))
        Dim app = builder.Build()
        For Each servicio In {GetType(VERSIONES), GetType(WSSM)}
            SoapEndpointExtensions.UseSoapEndpoint(CType(app, IApplicationBuilder), servicio,
                Sub(o As SoapCoreOptions)
                    o.Path = "/" & servicio.Name & ".asmx"
                    o.EncoderOptions = {New SoapEncoderOptions()}
                    o.SoapSerializer = SoapSerializer.XmlSerializer
                    o.GenerateSoapActionWithoutContractName = True   ' SOAPAction = namespace & operation, as the program sends it
                End Sub)
        Next
        app.Run()
        Return 0
    End Function

    ''' <summary>Adds a version to the data folder's VERSIONES.xml: from then on the service answers with it.</summary>
    Private Function Publicar(args As String()) As Integer
        Dim version As New XElement("VERSION")
        For i = 2 To args.Length - 2 Step 2
            If Not Publicables.ContainsKey(args(i)) Then Exit For
            version.Add(New XElement(Publicables(args(i)), args(i + 1)))
        Next
        Dim faltan = Publicables.Where(Function(p) version.Element(p.Value) Is Nothing).Select(Function(p) p.Key).ToList()
        Dim fecha As Date
        If faltan.Count > 0 OrElse args.Length Mod 2 <> 0 OrElse Not Date.TryParseExact(version.Element("FechaVersionSM").Value, "yyyy-MM-dd", CultureInfo.InvariantCulture, DateTimeStyles.None, fecha) Then
            Console.Error.WriteLine("usage: WebServices publicar <data folder> " & String.Join(" ", Publicables.Keys.Select(Function(k) k & " <...>")) & " (--fecha as yyyy-MM-dd)" & If(faltan.Count > 0, vbLf & "missing: " & String.Join(" ", faltan), ""))
            Return 2
        End If
        Dim archivo = Path.Combine(Directory.CreateDirectory(args(1)).FullName, VERSIONES.Archivo)
        Dim publicadas = If(File.Exists(archivo), XDocument.Load(archivo), New XDocument(New XElement("VERSIONES")))
        publicadas.Root.Add(version)
        publicadas.Save(archivo)
        Console.WriteLine("published SM " & version.Element("VersionSM").Value & " in " & archivo)
        Return 0
    End Function
End Module
