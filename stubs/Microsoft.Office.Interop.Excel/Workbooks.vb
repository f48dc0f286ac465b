' Stand-in for Excel's Workbooks collection (Microsoft.Office.Interop.Excel.Workbooks): new
' workbooks are made in memory, existing .xlsx files are read through ClosedXML.
Imports System.IO
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Public Class Workbooks

        Private ReadOnly _app As Application
        Private ReadOnly _libros As New List(Of Workbook)

        Friend Sub New(app As Application)
            _app = app
        End Sub

        ''' <summary>A new workbook with one empty sheet, as Excel makes it.</summary>
        Public Function Add(Optional Template As Object = Nothing) As Workbook
            If Not Omitido(Template) Then Return Open(CStr(Template))
            Dim xl As New XLWorkbook()
            xl.Worksheets.Add("Hoja1")
            Dim libro As New Workbook(Me, xl, Nothing)
            _libros.Add(libro)
            Return libro
        End Function

        ''' <summary>Opens an .xlsx (or .xlsm) file. Files of the old binary format (.xls) cannot
        ''' be read here and raise an error.</summary>
        Public Function Open(Filename As String) As Workbook
            If Not File.Exists(Filename) Then
                Throw New FileNotFoundException("No se encontró '" & Filename & "'.", Filename)
            End If
            Dim xl As XLWorkbook
            Try
                Using fs As New FileStream(Filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                    Dim ms As New MemoryStream()
                    fs.CopyTo(ms)
                    ms.Position = 0
                    xl = New XLWorkbook(ms)
                End Using
            Catch ex As Exception
                Throw New IOException("El formato del archivo '" & Filename & "' no es válido o no se puede leer (" & ex.Message & ").", ex)
            End Try
            Dim libro As New Workbook(Me, xl, Path.GetFullPath(Filename))
            _libros.Add(libro)
            Return libro
        End Function

        Friend ReadOnly Property Application As Application
            Get
                Return _app
            End Get
        End Property

        Friend Function Last() As Workbook
            If _libros.Count = 0 Then Return Nothing
            Return _libros(_libros.Count - 1)
        End Function

        Friend Sub Remove(libro As Workbook)
            _libros.Remove(libro)
        End Sub

        Friend Sub CloseAll()
            For Each libro In _libros.ToList()
                libro.Close()
            Next
        End Sub

    End Class

End Namespace
