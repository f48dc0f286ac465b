' Stand-in for Excel's Worksheet and PageSetup (Microsoft.Office.Interop.Excel.Worksheet,
' .PageSetup): one sheet of a ClosedXML workbook in memory.
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Public Class Worksheet

        Friend ReadOnly XL As IXLWorksheet
        Private ReadOnly _pagina As PageSetup

        Friend Const FilasHoja As Integer = 1048576
        Friend Const ColumnasHoja As Integer = 16384

        Friend Sub New(xl As IXLWorksheet)
            Me.XL = xl
            _pagina = New PageSetup(xl)
        End Sub

        ''' <summary>The sheet's tab name (at most 31 characters, unique in the workbook).</summary>
        Public Property Name As String
            Get
                Return XL.Name
            End Get
            Set(value As String)
                XL.Name = value
            End Set
        End Property

        ''' <summary>Every cell of the sheet; Cells(row, column) is one cell, counted from 1.</summary>
        Public ReadOnly Property Cells As Range
            Get
                Return New Range(XL, 1, 1, FilasHoja, ColumnasHoja, False)
            End Get
        End Property

        ''' <summary>Every column of the sheet (Columns.Count is 16384).</summary>
        Public ReadOnly Property Columns As Range
            Get
                Return New Range(XL, 1, 1, FilasHoja, ColumnasHoja, True)
            End Get
        End Property

        ''' <summary>The block from Cell1 to Cell2; each is a Range or an A1 address ("B3", "A1:C9").</summary>
        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Get
                Dim a As Range = Celda(Cell1)
                If Omitido(Cell2) Then Return a
                Dim b As Range = Celda(Cell2)
                Return New Range(XL, Math.Min(a.Fila1, b.Fila1), Math.Min(a.Col1, b.Col1),
                                 Math.Max(a.Fila2, b.Fila2), Math.Max(a.Col2, b.Col2), False)
            End Get
        End Property

        Public ReadOnly Property PageSetup As PageSetup
            Get
                Return _pagina
            End Get
        End Property

        Private Function Celda(c As Object) As Range
            If TypeOf c Is Range Then Return CType(c, Range)
            Dim xr As IXLRange = XL.Range(CStr(c))
            Return New Range(XL, xr.RangeAddress.FirstAddress.RowNumber, xr.RangeAddress.FirstAddress.ColumnNumber,
                             xr.RangeAddress.LastAddress.RowNumber, xr.RangeAddress.LastAddress.ColumnNumber, False)
        End Function

    End Class

    Public Class PageSetup

        Private ReadOnly _xl As IXLWorksheet

        Friend Sub New(xl As IXLWorksheet)
            _xl = xl
        End Sub

        Public Property Orientation As XlPageOrientation
            Get
                Return If(_xl.PageSetup.PageOrientation = ClosedXML.Excel.XLPageOrientation.Landscape, XlPageOrientation.xlLandscape, XlPageOrientation.xlPortrait)
            End Get
            Set(value As XlPageOrientation)
                _xl.PageSetup.PageOrientation = If(value = XlPageOrientation.xlLandscape, ClosedXML.Excel.XLPageOrientation.Landscape, ClosedXML.Excel.XLPageOrientation.Portrait)
            End Set
        End Property

        ''' <summary>Excel's paper numbers are those of the file format, so they pass as they are.</summary>
        Public Property PaperSize As XlPaperSize
            Get
                Return CType(CInt(_xl.PageSetup.PaperSize), XlPaperSize)
            End Get
            Set(value As XlPaperSize)
                _xl.PageSetup.PaperSize = CType(CInt(value), ClosedXML.Excel.XLPaperSize)
            End Set
        End Property

        ''' <summary>A percentage (10 to 400) prints at that scale; False prints fitted to
        ''' FitToPagesWide by FitToPagesTall pages.</summary>
        Public Property Zoom As Object
            Get
                If _xl.PageSetup.PagesWide > 0 OrElse _xl.PageSetup.PagesTall > 0 Then Return False
                Return _xl.PageSetup.Scale
            End Get
            Set(value As Object)
                If TypeOf value Is Boolean Then
                    If CBool(value) Then Throw New ArgumentException("Zoom admite un porcentaje o False.")
                    _xl.PageSetup.FitToPages(Math.Max(1, _xl.PageSetup.PagesWide), Math.Max(1, _xl.PageSetup.PagesTall))
                Else
                    Dim n As Integer = CInt(value)
                    If n < 10 OrElse n > 400 Then Throw New ArgumentOutOfRangeException(NameOf(Zoom), "El zoom va de 10 a 400.")
                    _xl.PageSetup.AdjustTo(n)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Setting FitToPagesWide or FitToPagesTall here calls ClosedXML's FitToPages at once, so
        ''' Zoom then reads False as soon as either count is above zero. Excel ignores these counts
        ''' until Zoom is set to False.
        ''' </summary>
        Public Property FitToPagesWide As Object
            Get
                Return _xl.PageSetup.PagesWide
            End Get
            Set(value As Object)
                _xl.PageSetup.FitToPages(CInt(value), _xl.PageSetup.PagesTall)
            End Set
        End Property

        Public Property FitToPagesTall As Object
            Get
                Return _xl.PageSetup.PagesTall
            End Get
            Set(value As Object)
                _xl.PageSetup.FitToPages(_xl.PageSetup.PagesWide, CInt(value))
            End Set
        End Property

        ''' <summary>Rows printed on top of every page, as "$first:$last".</summary>
        Public Property PrintTitleRows As String
            Get
                Dim primera = _xl.PageSetup.FirstRowToRepeatAtTop
                If primera <= 0 Then Return ""
                Return "$" & primera & ":$" & _xl.PageSetup.LastRowToRepeatAtTop
            End Get
            Set(value As String)
                ' An empty string fails in Integer.Parse here, whereas Excel accepts it and clears
                ' the title rows.
                Dim partes = value.Replace("$", "").Split(":"c)
                Dim primera As Integer = Integer.Parse(partes(0))
                Dim ultima As Integer = If(partes.Length > 1, Integer.Parse(partes(1)), primera)
                _xl.PageSetup.SetRowsToRepeatAtTop(primera, ultima)
            End Set
        End Property

        Public Property ScaleWithDocHeaderFooter As Boolean
            Get
                Return _xl.PageSetup.ScaleHFWithDocument
            End Get
            Set(value As Boolean)
                _xl.PageSetup.ScaleHFWithDocument = value
            End Set
        End Property

    End Class

End Namespace
