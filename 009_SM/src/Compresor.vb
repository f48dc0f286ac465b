' Packs the listed files into a new ZIP archive at the destination path, one entry per existing
' file, each compressed with CompressionLevel.Optimal. A Nothing or empty list returns before the
' destination is opened, so no file is created or overwritten.
Imports System.IO
Imports System.IO.Compression

Public Class Compresor

    Public Shared Sub ComprimirArchivosZIP(ByVal archivosOrigen As List(Of String), ByVal archivoDestinoZip As String)
        If archivosOrigen Is Nothing OrElse archivosOrigen.Count = 0 Then
            Exit Sub
        End If
        ' FileMode.Create replaces any file already at the destination, and source paths that do
        ' not exist are skipped without error.
        Using fs As New FileStream(archivoDestinoZip, FileMode.Create)
            Using archive As New ZipArchive(fs, ZipArchiveMode.Create)
                For Each archivo As String In archivosOrigen
                    If File.Exists(archivo) Then
                        ' Folder parts are dropped, so two sources with the same file name in
                        ' different folders become two entries with the same name.
                        Dim nombreEntrada As String = Path.GetFileName(archivo)
                        archive.CreateEntryFromFile(archivo, nombreEntrada, CompressionLevel.Optimal)
                    End If
                Next
            End Using
        End Using
    End Sub

End Class
