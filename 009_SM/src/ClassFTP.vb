Imports System.IO
Imports System.Net

''' <summary>
''' FTP client of the program: downloads the setup of a new version (Ayuda) and uploads the
''' accounting export of a period (Contabilidad). Paths on the server are relative to the URL given
''' to the constructor; "\" and "/" both separate folders. Every operation opens its own request
''' (passive, binary) and raises a WebException when the server refuses it.
''' </summary>
Public Class ClassFTP

    ''' <summary>
    ''' Raised after every block transferred. Setting cancelar to True stops the transfer; a
    ''' download stopped this way leaves no partial file behind.
    ''' </summary>
    Public Event Progreso(ByRef cancelar As Boolean)

    Private Const TAMANO_BLOQUE As Integer = 32768

    Private ReadOnly _url As String
    Private ReadOnly _credenciales As NetworkCredential

    Public Sub New(ByVal url As String, ByVal usuario As String, ByVal password As String)
        _url = url.TrimEnd("/"c, "\"c)
        _credenciales = New NetworkCredential(usuario, password)
    End Sub

    ''' <summary>
    ''' Copies the file at rutaRemota on the server to archivoLocal. Returns False when the user
    ''' cancelled it through Progreso.
    ''' </summary>
    Public Function DescargarArchivoFTP(ByVal archivoLocal As String, ByVal rutaRemota As String) As Boolean
        Dim cancelar As Boolean = False
        Using respuesta As FtpWebResponse = CType(Pedido(rutaRemota, WebRequestMethods.Ftp.DownloadFile).GetResponse(), FtpWebResponse)
            Using origen As Stream = respuesta.GetResponseStream()
                Using destino As New FileStream(archivoLocal, FileMode.Create, FileAccess.Write)
                    cancelar = Copiar(origen, destino)
                End Using
            End Using
        End Using
        If cancelar Then File.Delete(archivoLocal)
        Return Not cancelar
    End Function

    ''' <summary>
    ''' Uploads archivoLocal into the folder carpetaRemota, under the same file name. Returns False
    ''' when the user cancelled it through Progreso.
    ''' </summary>
    Public Function SubirArchivo(ByVal archivoLocal As String, ByVal carpetaRemota As String) As Boolean
        Dim pedidoSubida As FtpWebRequest = Pedido(Ruta(carpetaRemota) & "/" & Path.GetFileName(archivoLocal), WebRequestMethods.Ftp.UploadFile)
        Dim cancelar As Boolean
        Using origen As New FileStream(archivoLocal, FileMode.Open, FileAccess.Read)
            pedidoSubida.ContentLength = origen.Length
            Using destino As Stream = pedidoSubida.GetRequestStream()
                cancelar = Copiar(origen, destino)
            End Using
        End Using
        If cancelar Then
            pedidoSubida.Abort()
            Return False
        End If
        CType(pedidoSubida.GetResponse(), FtpWebResponse).Close()
        Return True
    End Function

    ''' <summary>
    ''' True when the folder can be listed; False when the server answers that it does not exist.
    ''' </summary>
    Public Function ExisteFolder(ByVal carpeta As String) As Boolean
        Try
            Listar(carpeta)
            Return True
        Catch ex As WebException When NoDisponible(ex)
            Return False
        End Try
    End Function

    Public Sub CrearFolder(ByVal carpeta As String)
        CType(Pedido(carpeta, WebRequestMethods.Ftp.MakeDirectory).GetResponse(), FtpWebResponse).Close()
    End Sub

    ''' <summary>
    ''' Removes the folder with everything in it: FTP removes only empty folders, so its files and
    ''' subfolders go first.
    ''' </summary>
    Public Sub BorrarFolder(ByVal carpeta As String)
        For Each nombre As String In Listar(carpeta)
            Dim ruta As String = Ruta(carpeta) & "/" & nombre
            Try
                CType(Pedido(ruta, WebRequestMethods.Ftp.DeleteFile).GetResponse(), FtpWebResponse).Close()
            Catch ex As WebException When NoDisponible(ex)
                ' Not a file: a folder.
                BorrarFolder(ruta)
            End Try
        Next
        CType(Pedido(carpeta, WebRequestMethods.Ftp.RemoveDirectory).GetResponse(), FtpWebResponse).Close()
    End Sub

    ''' <summary>
    ''' Names of the entries of the folder (without their path, whatever the server sends).
    ''' </summary>
    Private Function Listar(ByVal carpeta As String) As List(Of String)
        Dim nombres As New List(Of String)
        Using respuesta As FtpWebResponse = CType(Pedido(Ruta(carpeta) & "/", WebRequestMethods.Ftp.ListDirectory).GetResponse(), FtpWebResponse)
            Using lector As New StreamReader(respuesta.GetResponseStream())
                Do While lector.Peek() >= 0
                    Dim linea As String = lector.ReadLine().Trim()
                    If linea = "" Then Continue Do
                    Dim nombre As String = linea.Substring(linea.LastIndexOf("/"c) + 1)
                    If nombre <> "." AndAlso nombre <> ".." Then nombres.Add(nombre)
                Loop
            End Using
        End Using
        Return nombres
    End Function

    ''' <summary>
    ''' Copies in blocks, raising Progreso after each one. Returns True when it was cancelled.
    ''' </summary>
    Private Function Copiar(ByVal origen As Stream, ByVal destino As Stream) As Boolean
        Dim bloque(TAMANO_BLOQUE - 1) As Byte
        Dim cancelar As Boolean = False
        Dim leidos As Integer = origen.Read(bloque, 0, bloque.Length)
        Do While leidos > 0
            destino.Write(bloque, 0, leidos)
            ' The transfer runs on the screen's thread: this lets its Cancel button be clicked.
            Application.DoEvents()
            RaiseEvent Progreso(cancelar)
            If cancelar Then Return True
            leidos = origen.Read(bloque, 0, bloque.Length)
        Loop
        Return False
    End Function

    Private Function Ruta(ByVal ruta_ As String) As String
        Return ruta_.Replace("\"c, "/"c).Trim("/"c)
    End Function

    Private Function Pedido(ByVal ruta_ As String, ByVal metodo As String) As FtpWebRequest
        Dim p As FtpWebRequest = CType(WebRequest.Create(_url & "/" & Ruta(ruta_) & If(ruta_.EndsWith("/"), "/", "")), FtpWebRequest)
        p.Method = metodo
        p.Credentials = _credenciales
        p.UsePassive = True
        p.UseBinary = True
        p.KeepAlive = False
        Return p
    End Function

    ''' <summary>
    ''' The server's answer 550: the file or folder is not there (or is not of the kind asked for).
    ''' </summary>
    Private Shared Function NoDisponible(ByVal ex As WebException) As Boolean
        Dim respuesta As FtpWebResponse = TryCast(ex.Response, FtpWebResponse)
        Return respuesta IsNot Nothing AndAlso respuesta.StatusCode = FtpStatusCode.ActionNotTakenFileUnavailable
    End Function

End Class
