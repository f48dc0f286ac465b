' Stand-in for Excel's Sheets and Worksheets collections (Microsoft.Office.Interop.Excel.Sheets,
' .Worksheets): the sheets of one workbook, by position (from 1) or by name.
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Public Class Sheets
        Implements IEnumerable

        Private ReadOnly _libro As Workbook
        Private ReadOnly _hojas As New Dictionary(Of IXLWorksheet, Worksheet)
        Private _creadas As Integer

        Friend Sub New(libro As Workbook)
            _libro = libro
            _creadas = libro.XL.Worksheets.Count
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _libro.XL.Worksheets.Count
            End Get
        End Property

        ''' <summary>The sheet at position Index (1 = first) or named Index.</summary>
        Default Public ReadOnly Property Item(Index As Object) As Object
            Get
                Dim xl As IXLWorksheet = Nothing
                If TypeOf Index Is String Then
                    If Not _libro.XL.Worksheets.TryGetWorksheet(CStr(Index), xl) Then
                        Throw New ArgumentException("No existe la hoja '" & CStr(Index) & "'.", NameOf(Index))
                    End If
                Else
                    Dim n As Integer = CInt(Index)
                    If n < 1 OrElse n > Count Then Throw New IndexOutOfRangeException("Índice de hoja fuera de intervalo: " & n & ".")
                    xl = _libro.XL.Worksheets.First(Function(w) w.Position = n)
                End If
                Return Hoja(xl)
            End Get
        End Property

        ''' <summary>Adds Count (default 1) new empty sheets before Before or after After (the
        ''' first sheet when both are left out) and returns the last one added. Type is
        ''' accepted; every sheet here is a worksheet.</summary>
        Public Function Add(Optional Before As Object = Nothing, Optional After As Object = Nothing, Optional Count As Object = Nothing, Optional Type As Object = Nothing) As Object
            Dim posicion As Integer
            If Not Omitido(After) Then
                posicion = CType(After, Worksheet).XL.Position + 1
            ElseIf Not Omitido(Before) Then
                posicion = CType(Before, Worksheet).XL.Position
            Else
                posicion = 1
            End If
            Dim cuantas As Integer = If(Omitido(Count), 1, CInt(Count))
            Dim ultima As IXLWorksheet = Nothing
            For i As Integer = 1 To cuantas
                ultima = _libro.XL.Worksheets.Add(NombreLibre(), posicion)
                posicion += 1
            Next
            Return Hoja(ultima)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _libro.XL.Worksheets.OrderBy(Function(w) w.Position).Select(Function(w) Hoja(w)).ToList().GetEnumerator()
        End Function

        Private Function Hoja(xl As IXLWorksheet) As Worksheet
            Dim h As Worksheet = Nothing
            If Not _hojas.TryGetValue(xl, h) Then
                h = New Worksheet(xl)
                _hojas(xl) = h
            End If
            Return h
        End Function

        ''' <summary>"HojaN", N counting the sheets made in this workbook, as a Spanish Excel names
        ''' new sheets (skipping a name already taken).</summary>
        Private Function NombreLibre() As String
            Dim nada As IXLWorksheet = Nothing
            Do
                _creadas += 1
            Loop While _libro.XL.Worksheets.TryGetWorksheet("Hoja" & _creadas, nada)
            Return "Hoja" & _creadas
        End Function

    End Class

    Public Class Worksheets
        Inherits Sheets

        Friend Sub New(libro As Workbook)
            MyBase.New(libro)
        End Sub

    End Class

End Namespace
