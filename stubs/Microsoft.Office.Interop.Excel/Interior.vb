' Stand-in for Excel's Interior (Microsoft.Office.Interop.Excel.Interior): the fill of a range's
' cells, written into the ClosedXML workbook as each property is set.
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Public Class Interior

        Private ReadOnly _rango As Range

        Friend Sub New(rango As Range)
            _rango = rango
        End Sub

        ''' <summary>xlSolid / xlBoth (1) fill the cells solid; xlNone (-4142) removes the fill.</summary>
        Public WriteOnly Property Pattern As Object
            Set(value As Object)
                Select Case CInt(value)
                    Case 1 : _rango.AplicarEstilo(Sub(s) s.Fill.PatternType = XLFillPatternValues.Solid)
                    Case -4142 : _rango.AplicarEstilo(Sub(s) s.Fill.PatternType = XLFillPatternValues.None)
                    Case Else : Throw New ArgumentException("Trama no válida: " & CStr(value))
                End Select
            End Set
        End Property

        ''' <summary>xlAutomatic (-4105) gives the pattern the automatic (system) colour.</summary>
        Public WriteOnly Property PatternColorIndex As Object
            Set(value As Object)
                If CInt(value) <> -4105 Then Throw New ArgumentException("Color de trama no válido: " & CStr(value))
                _rango.AplicarEstilo(Sub(s) s.Fill.PatternColor = XLColor.FromIndex(64))
            End Set
        End Property

        ''' <summary>A theme colour of the fill. Excel numbers them from xlThemeColorDark1 = 1,
        ''' which is the file format's theme colour 0 (Background 1).</summary>
        Public WriteOnly Property ThemeColor As Object
            Set(value As Object)
                Dim tema As ClosedXML.Excel.XLThemeColor = CType(CInt(value) - 1, ClosedXML.Excel.XLThemeColor)
                Dim tono As Double = TonoActual()
                _rango.AplicarEstilo(Sub(s) s.Fill.BackgroundColor = XLColor.FromTheme(tema, tono))
            End Set
        End Property

        ''' <summary>Lightens (positive) or darkens (negative) the fill's theme colour.</summary>
        Public WriteOnly Property TintAndShade As Object
            Set(value As Object)
                Dim color = _rango.Celda1.Style.Fill.BackgroundColor
                If color.ColorType <> XLColorType.Theme Then Throw New InvalidOperationException("El relleno no tiene un color del tema.")
                Dim tema = color.ThemeColor
                Dim tono As Double = CDbl(value)
                _rango.AplicarEstilo(Sub(s) s.Fill.BackgroundColor = XLColor.FromTheme(tema, tono))
            End Set
        End Property

        ''' <summary>Tint of the pattern colour. The automatic pattern colour takes no tint, so
        ''' only 0 is accepted.</summary>
        Public WriteOnly Property PatternTintAndShade As Object
            Set(value As Object)
                If CDbl(value) <> 0 Then Throw New ArgumentException("El color automático de la trama no admite matiz.")
            End Set
        End Property

        Private Function TonoActual() As Double
            Dim color = _rango.Celda1.Style.Fill.BackgroundColor
            If color.ColorType = XLColorType.Theme Then Return color.ThemeTint
            Return 0
        End Function

    End Class

End Namespace
