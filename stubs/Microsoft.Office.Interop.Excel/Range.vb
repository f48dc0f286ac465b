' Stand-in for Excel's Range (Microsoft.Office.Interop.Excel.Range): a block of cells of a sheet
' held by ClosedXML. Values, formulas and formats set here go straight into the workbook.
Imports System.Globalization
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Public Class Range

        Friend ReadOnly Hoja As IXLWorksheet
        Friend ReadOnly Fila1, Col1, Fila2, Col2 As Integer
        ''' <summary>True for a Columns collection: Count and Item then count columns.</summary>
        Private ReadOnly _columnas As Boolean

        Friend Sub New(hoja As IXLWorksheet, fila1 As Integer, col1 As Integer, fila2 As Integer, col2 As Integer, columnas As Boolean)
            If fila1 < 1 OrElse col1 < 1 OrElse fila2 > Worksheet.FilasHoja OrElse col2 > Worksheet.ColumnasHoja OrElse fila2 < fila1 OrElse col2 < col1 Then
                Throw New ArgumentOutOfRangeException("Range", "Rango fuera de la hoja: fila " & fila1 & ", columna " & col1 & ".")
            End If
            Me.Hoja = hoja
            Me.Fila1 = fila1 : Me.Col1 = col1 : Me.Fila2 = fila2 : Me.Col2 = col2
            _columnas = columnas
        End Sub

        Private ReadOnly Property XL As IXLRange
            Get
                Return Hoja.Range(Fila1, Col1, Fila2, Col2)
            End Get
        End Property

        ''' <summary>Item(row, column) is the cell at that offset from the top-left cell (1, 1
        ''' being that cell). Item(n) is the n-th column of a Columns collection or the n-th cell
        ''' (row by row) otherwise. Assigning to it sets the cell's value (see Value).</summary>
        Default Public Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Object
            Get
                If Omitido(ColumnIndex) Then
                    Dim n As Integer = CInt(RowIndex)
                    If _columnas Then Return New Range(Hoja, Fila1, Col1 + n - 1, Fila2, Col1 + n - 1, True)
                    Dim ancho As Integer = Col2 - Col1 + 1
                    Return New Range(Hoja, Fila1 + (n - 1) \ ancho, Col1 + (n - 1) Mod ancho, Fila1 + (n - 1) \ ancho, Col1 + (n - 1) Mod ancho, False)
                End If
                Dim f As Integer = Fila1 + CInt(RowIndex) - 1
                Dim c As Integer = Col1 + CInt(ColumnIndex) - 1
                Return New Range(Hoja, f, c, f, c, False)
            End Get
            Set(value As Object)
                CType(Item(RowIndex, ColumnIndex), Range).Value = value
            End Set
        End Property

        ''' <summary>Cells (or columns, for a Columns collection) in the range.</summary>
        Public ReadOnly Property Count As Integer
            Get
                If _columnas Then Return Col2 - Col1 + 1
                Return CInt(CLng(Fila2 - Fila1 + 1) * (Col2 - Col1 + 1))
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Hoja, Fila1, Col1, Fila2, Col2, True)
            End Get
        End Property

        ''' <summary>The value of a single cell. Setting it fills every cell of the range the way
        ''' Excel takes a value: Nothing/DBNull empties the cell; text starting with an
        ''' apostrophe is kept as text without it; text starting with "=" is a formula; text that
        ''' is a plain number becomes that number; dates, numbers and booleans keep their type.</summary>
        Public Property Value As Object
            Get
                ' Excel gives a two-dimensional array for a range of several cells, but this stub
                ' gives only the top-left cell's value, and Nothing when that cell is empty.
                Dim c = Hoja.Cell(Fila1, Col1)
                If c.IsEmpty() Then Return Nothing
                Return c.Value
            End Get
            Set(value As Object)
                If TypeOf value Is Range Then value = CType(value, Range).Value
                For f As Integer = Fila1 To Fila2
                    For k As Integer = Col1 To Col2
                        Asignar(Hoja.Cell(f, k), value)
                    Next
                Next
            End Set
        End Property

        Private Shared Sub Asignar(c As IXLCell, v As Object)
            If v Is Nothing OrElse TypeOf v Is DBNull Then
                c.Clear(XLClearOptions.Contents)
                Return
            End If
            If TypeOf v Is String Then
                Dim s As String = CStr(v)
                Dim numero As Double
                If s.StartsWith("'") Then
                    c.SetValue(Of String)(s.Substring(1))
                ElseIf s.StartsWith("=") AndAlso s.Length > 1 Then
                    c.FormulaA1 = s
                ElseIf Double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, numero) Then
                    c.SetValue(Of Double)(numero)
                Else
                    c.SetValue(Of String)(s)
                End If
            ElseIf TypeOf v Is Date Then
                c.SetValue(Of Date)(CDate(v))
            ElseIf TypeOf v Is Boolean Then
                c.SetValue(Of Boolean)(CBool(v))
            ElseIf TypeOf v Is TimeSpan Then
                c.SetValue(Of TimeSpan)(CType(v, TimeSpan))
            ElseIf TypeOf v Is Decimal OrElse TypeOf v Is Double OrElse TypeOf v Is Single OrElse TypeOf v Is Integer OrElse
                   TypeOf v Is Long OrElse TypeOf v Is Short OrElse TypeOf v Is Byte OrElse TypeOf v Is SByte OrElse
                   TypeOf v Is UInteger OrElse TypeOf v Is ULong OrElse TypeOf v Is UShort Then
                c.SetValue(Of Double)(Convert.ToDouble(v, CultureInfo.InvariantCulture))
            Else
                c.SetValue(Of String)(v.ToString())
            End If
        End Sub

        ''' <summary>Sets the same R1C1 formula in every cell (relative references move with each
        ''' cell). Closing parentheses left out at the end are added, as Excel completes them.</summary>
        Public Property FormulaR1C1 As Object
            Get
                ' For a cell without a formula this stub gives "=" alone, while Excel gives the
                ' cell's constant as text; for several cells it reads only the top-left one.
                Return "=" & Hoja.Cell(Fila1, Col1).FormulaR1C1
            End Get
            Set(value As Object)
                Dim f As String = CStr(value)
                Dim abiertos As Integer = f.Count(Function(ch) ch = "("c) - f.Count(Function(ch) ch = ")"c)
                If abiertos > 0 Then f &= New String(")"c, abiertos)
                XL.FormulaR1C1 = f
            End Set
        End Property

        Public Property NumberFormat As Object
            Get
                Return Hoja.Cell(Fila1, Col1).Style.NumberFormat.Format
            End Get
            Set(value As Object)
                XL.Style.NumberFormat.Format = CStr(value)
            End Set
        End Property

        ''' <summary>Excel's horizontal alignment numbers (xlHAlignRight = -4152, …).</summary>
        Public Property HorizontalAlignment As Object
            Get
                ' Excel has more horizontal alignments with their own numbers (justify, fill,
                ' distributed, centre across selection); this stub reads them all as 1 (xlGeneral)
                ' and throws when one of them is set.
                Select Case Hoja.Cell(Fila1, Col1).Style.Alignment.Horizontal
                    Case XLAlignmentHorizontalValues.Right : Return -4152
                    Case XLAlignmentHorizontalValues.Left : Return -4131
                    Case XLAlignmentHorizontalValues.Center : Return -4108
                    Case Else : Return 1
                End Select
            End Get
            Set(value As Object)
                Select Case CInt(value)
                    Case -4152 : XL.Style.Alignment.Horizontal = XLAlignmentHorizontalValues.Right
                    Case -4131 : XL.Style.Alignment.Horizontal = XLAlignmentHorizontalValues.Left
                    Case -4108 : XL.Style.Alignment.Horizontal = XLAlignmentHorizontalValues.Center
                    Case 1 : XL.Style.Alignment.Horizontal = XLAlignmentHorizontalValues.General
                    Case Else : Throw New ArgumentException("Alineación horizontal no válida: " & CStr(value))
                End Select
            End Set
        End Property

        ''' <summary>Excel's vertical alignment numbers (XlVAlign); any other number is refused, as
        ''' Excel does.</summary>
        Public Property VerticalAlignment As Object
            Get
                ' Excel also has xlVAlignJustify (-4130) and xlVAlignDistributed (-4117); this
                ' stub reads them as -4107 (bottom) and throws when one of them is set.
                Select Case Hoja.Cell(Fila1, Col1).Style.Alignment.Vertical
                    Case XLAlignmentVerticalValues.Top : Return -4160
                    Case XLAlignmentVerticalValues.Center : Return -4108
                    Case Else : Return -4107
                End Select
            End Get
            Set(value As Object)
                Select Case CInt(value)
                    Case -4160 : XL.Style.Alignment.Vertical = XLAlignmentVerticalValues.Top
                    Case -4108 : XL.Style.Alignment.Vertical = XLAlignmentVerticalValues.Center
                    Case -4107 : XL.Style.Alignment.Vertical = XLAlignmentVerticalValues.Bottom
                    Case Else : Throw New ArgumentException("Alineación vertical no válida: " & CStr(value))
                End Select
            End Set
        End Property

        Public Property WrapText As Object
            Get
                Return Hoja.Cell(Fila1, Col1).Style.Alignment.WrapText
            End Get
            Set(value As Object)
                XL.Style.Alignment.WrapText = CBool(value)
            End Set
        End Property

        Public ReadOnly Property Font As Font
            Get
                Return New Font(Me)
            End Get
        End Property

        Public ReadOnly Property Interior As Interior
            Get
                Return New Interior(Me)
            End Get
        End Property

        Public ReadOnly Property Borders As Borders
            Get
                Return New Borders(Me)
            End Get
        End Property

        ''' <summary>Sets each column of the range as wide as its longest shown value in the
        ''' range's rows (columns with nothing in them keep their width).</summary>
        Public Function AutoFit() As Object
            ' Excel's AutoFit fails on a range that is not whole rows or columns, and it sizes
            ' columns by the font's rendered width; this stub takes any range and counts the
            ' characters of the shown text plus two, kept within 2 to 255.
            Dim anchos As New Dictionary(Of Integer, Integer)
            For Each c As IXLCell In XL.CellsUsed()
                Dim texto As String = TextoMostrado(c)
                Dim largo As Integer = texto.Split(ControlChars.Lf).Max(Function(l) l.Length)
                Dim col As Integer = c.Address.ColumnNumber
                Dim actual As Integer
                If Not anchos.TryGetValue(col, actual) OrElse largo > actual Then anchos(col) = largo
            Next
            For Each par In anchos
                Hoja.Column(par.Key).Width = Math.Min(255, Math.Max(2, par.Value + 2))
            Next
            Return True
        End Function

        Private Shared Function TextoMostrado(c As IXLCell) As String
            Dim formato As String = c.Style.NumberFormat.Format
            If c.DataType = XLDataType.Number AndAlso Not String.IsNullOrEmpty(formato) Then
                Return New ExcelNumberFormat.NumberFormat(formato).Format(c.GetDouble(), CultureInfo.CurrentCulture)
            End If
            Return c.GetFormattedString()
        End Function

        Friend Sub AplicarEstilo(accion As Action(Of IXLStyle))
            accion(XL.Style)
        End Sub

        Friend ReadOnly Property Celda1 As IXLCell
            Get
                Return Hoja.Cell(Fila1, Col1)
            End Get
        End Property

        Friend ReadOnly Property Bloque As IXLRange
            Get
                Return XL
            End Get
        End Property

    End Class

    Public Class Font

        Private ReadOnly _rango As Range

        Friend Sub New(rango As Range)
            _rango = rango
        End Sub

        ''' <summary>xlUnderlineStyleSingle (2) underlines; xlUnderlineStyleNone (-4142) removes it.</summary>
        Public Property Underline As Object
            Get
                ' Excel gives -4119 for a double underline; this stub gives 2 for any underline
                ' that is not None, and its setter throws for Excel's accounting underlines (4 and
                ' 5).
                Return If(_rango.Celda1.Style.Font.Underline = XLFontUnderlineValues.None, -4142, 2)
            End Get
            Set(value As Object)
                Select Case CInt(value)
                    Case 2 : _rango.AplicarEstilo(Sub(s) s.Font.Underline = XLFontUnderlineValues.Single)
                    Case -4119 : _rango.AplicarEstilo(Sub(s) s.Font.Underline = XLFontUnderlineValues.Double)
                    Case -4142 : _rango.AplicarEstilo(Sub(s) s.Font.Underline = XLFontUnderlineValues.None)
                    Case Else : Throw New ArgumentException("Subrayado no válido: " & CStr(value))
                End Select
            End Set
        End Property

    End Class

End Namespace
