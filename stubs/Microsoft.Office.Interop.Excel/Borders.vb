' Stand-in for Excel's Borders and Border (Microsoft.Office.Interop.Excel.Borders, .Border): the
' lines on the edges and inside a range, written into the ClosedXML workbook as they are set.
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Public Class Borders

        Private ReadOnly _rango As Range

        Friend Sub New(rango As Range)
            _rango = rango
        End Sub

        Default Public ReadOnly Property Item(Index As XlBordersIndex) As Border
            Get
                Return New Border(_rango, {Index})
            End Get
        End Property

        ''' <summary>Sets the line of every edge and inside line of the range.</summary>
        Public WriteOnly Property LineStyle As Object
            Set(value As Object)
                Todos().LineStyle = value
            End Set
        End Property

        Public WriteOnly Property ColorIndex As Object
            Set(value As Object)
                Todos().ColorIndex = value
            End Set
        End Property

        Private Function Todos() As Border
            Return New Border(_rango, {XlBordersIndex.xlEdgeLeft, XlBordersIndex.xlEdgeTop, XlBordersIndex.xlEdgeBottom,
                                       XlBordersIndex.xlEdgeRight, XlBordersIndex.xlInsideVertical, XlBordersIndex.xlInsideHorizontal})
        End Function

    End Class

    Public Class Border

        Private ReadOnly _rango As Range
        Private ReadOnly _bordes As XlBordersIndex()

        Friend Sub New(rango As Range, bordes As XlBordersIndex())
            _rango = rango
            _bordes = bordes
        End Sub

        ''' <summary>xlContinuous (1) draws the line (thin unless Weight says otherwise);
        ''' xlLineStyleNone (-4142) removes it.</summary>
        Public WriteOnly Property LineStyle As Object
            Set(value As Object)
                Select Case CInt(value)
                    Case 1
                        Dim actual = Estilo()
                        Aplicar(If(actual = XLBorderStyleValues.None, XLBorderStyleValues.Thin, actual))
                    Case -4142 : Aplicar(XLBorderStyleValues.None)
                    Case Else : Throw New ArgumentException("Estilo de línea no válido: " & CStr(value))
                End Select
            End Set
        End Property

        ''' <summary>xlHairline (1), xlThin (2), xlMedium (-4138) or xlThick (4); a weight draws
        ''' the line if there was none.</summary>
        Public WriteOnly Property Weight As Object
            Set(value As Object)
                Select Case CInt(value)
                    Case 1 : Aplicar(XLBorderStyleValues.Hair)
                    Case 2 : Aplicar(XLBorderStyleValues.Thin)
                    Case -4138 : Aplicar(XLBorderStyleValues.Medium)
                    Case 4 : Aplicar(XLBorderStyleValues.Thick)
                    Case Else : Throw New ArgumentException("Grosor de línea no válido: " & CStr(value))
                End Select
            End Set
        End Property

        ''' <summary>xlColorIndexAutomatic (-4105, also 0) is the automatic colour; 1 to 56 are
        ''' the palette colours.</summary>
        Public WriteOnly Property ColorIndex As Object
            Set(value As Object)
                Dim n As Integer = CInt(value)
                Dim color As XLColor
                If n = -4105 OrElse n = 0 Then
                    color = XLColor.FromIndex(64)
                ElseIf n >= 1 AndAlso n <= 56 Then
                    color = XLColor.FromIndex(n + 7)
                Else
                    Throw New ArgumentException("Índice de color no válido: " & n)
                End If
                ParaCadaLado(Sub(s, lado) PonerColor(s, lado, color))
            End Set
        End Property

        ''' <summary>Tint of the line colour. Palette and automatic colours take no tint, so only
        ''' 0 is accepted.</summary>
        Public WriteOnly Property TintAndShade As Object
            Set(value As Object)
                If CDbl(value) <> 0 Then Throw New ArgumentException("El color de la línea no admite matiz.")
            End Set
        End Property

        Private Enum Lado
            Arriba
            Abajo
            Izquierda
            Derecha
        End Enum

        Private Function Estilo() As XLBorderStyleValues
            Dim b = _rango.Celda1.Style.Border
            Select Case _bordes(0)
                Case XlBordersIndex.xlEdgeTop : Return _rango.Bloque.FirstRow().FirstCell().Style.Border.TopBorder
                Case XlBordersIndex.xlEdgeBottom : Return _rango.Bloque.LastRow().FirstCell().Style.Border.BottomBorder
                Case XlBordersIndex.xlEdgeLeft : Return b.LeftBorder
                Case XlBordersIndex.xlEdgeRight : Return _rango.Bloque.LastColumn().FirstCell().Style.Border.RightBorder
                Case XlBordersIndex.xlInsideVertical : Return b.RightBorder
                Case Else : Return b.BottomBorder
            End Select
        End Function

        Private Sub Aplicar(estilo As XLBorderStyleValues)
            ParaCadaLado(Sub(s, lado)
                             Select Case lado
                                 Case Lado.Arriba : s.Border.TopBorder = estilo
                                 Case Lado.Abajo : s.Border.BottomBorder = estilo
                                 Case Lado.Izquierda : s.Border.LeftBorder = estilo
                                 Case Lado.Derecha : s.Border.RightBorder = estilo
                             End Select
                         End Sub)
        End Sub

        Private Shared Sub PonerColor(s As IXLStyle, lado As Lado, color As XLColor)
            Select Case lado
                Case Lado.Arriba : s.Border.TopBorderColor = color
                Case Lado.Abajo : s.Border.BottomBorderColor = color
                Case Lado.Izquierda : s.Border.LeftBorderColor = color
                Case Lado.Derecha : s.Border.RightBorderColor = color
            End Select
        End Sub

        ''' <summary>Runs the action on the style of each cell block that carries the chosen
        ''' lines: the first/last row or column for the edges, every row but the last (bottom
        ''' line) or every column but the last (right line) for the inside lines.</summary>
        Private Sub ParaCadaLado(accion As Action(Of IXLStyle, Lado))
            Dim r As IXLRange = _rango.Bloque
            For Each borde In _bordes
                Select Case borde
                    Case XlBordersIndex.xlEdgeTop : accion(r.FirstRow().Style, Lado.Arriba)
                    Case XlBordersIndex.xlEdgeBottom : accion(r.LastRow().Style, Lado.Abajo)
                    Case XlBordersIndex.xlEdgeLeft : accion(r.FirstColumn().Style, Lado.Izquierda)
                    Case XlBordersIndex.xlEdgeRight : accion(r.LastColumn().Style, Lado.Derecha)
                    Case XlBordersIndex.xlInsideVertical
                        For k As Integer = 1 To r.ColumnCount() - 1
                            accion(r.Column(k).Style, Lado.Derecha)
                        Next
                    Case XlBordersIndex.xlInsideHorizontal
                        For f As Integer = 1 To r.RowCount() - 1
                            accion(r.Row(f).Style, Lado.Abajo)
                        Next
                End Select
            Next
        End Sub

    End Class

End Namespace
