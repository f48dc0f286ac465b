' Stand-in for the maker's VERSIONES web service (namespace and SOAPAction prefix
' http://www.melrilia.com.ar/ws/), with the operations the program calls: each answers from the
' latest version published into the data folder's VERSIONES.xml (Program.Publicar).
<ServiceContract(Namespace:="http://www.melrilia.com.ar/ws/")>
Public Class VERSIONES
    Public Const Archivo As String = "VERSIONES.xml"
    Private ReadOnly ruta As String

    Public Sub New(carpeta As String)
        ruta = Path.Combine(carpeta, Archivo)
    End Sub

    ''' <summary>The value the latest published version gives for an operation (read at each call, so a new publication answers at once).</summary>
    Private Function Publicado(operacion As String) As String
        Dim ultima = If(File.Exists(ruta), XDocument.Load(ruta).Root.Elements("VERSION").LastOrDefault(), Nothing)
        If ultima Is Nothing Then Throw New FaultException("No hay ninguna versión publicada.")
        Return ultima.Element(operacion).Value
    End Function

    <OperationContract> Public Function VersionSM() As String
        Return Publicado(NameOf(VersionSM))
    End Function

    <OperationContract> Public Function FechaVersionSM() As Date
        Return Date.ParseExact(Publicado(NameOf(FechaVersionSM)), "yyyy-MM-dd", CultureInfo.InvariantCulture)
    End Function

    <OperationContract> Public Function ResumenVersionSM() As String
        Return Publicado(NameOf(ResumenVersionSM))
    End Function

    <OperationContract> Public Function PATHTInstaladorSM() As String
        Return Publicado(NameOf(PATHTInstaladorSM))
    End Function

    <OperationContract> Public Function NAMEInstaladorSM() As String
        Return Publicado(NameOf(NAMEInstaladorSM))
    End Function

    <OperationContract> Public Function URLInstaladores() As String
        Return Publicado(NameOf(URLInstaladores))
    End Function

    <OperationContract> Public Function USERInstaladores() As String
        Return Publicado(NameOf(USERInstaladores))
    End Function

    <OperationContract> Public Function PASSWORDInstaladores() As String
        Return Publicado(NameOf(PASSWORDInstaladores))
    End Function
End Class
