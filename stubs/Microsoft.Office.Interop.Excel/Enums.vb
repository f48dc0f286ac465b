' Stand-in for the Excel interop enumerations (Microsoft.Office.Interop.Excel): only the members the
' program names, with the numbers of Excel's published object model.
Namespace Microsoft.Office.Interop.Excel

    Public Enum XlBordersIndex
        xlEdgeLeft = 7
        xlEdgeTop = 8
        xlEdgeBottom = 9
        xlEdgeRight = 10
        xlInsideVertical = 11
        xlInsideHorizontal = 12
    End Enum

    Public Enum XlLineStyle
        xlContinuous = 1
    End Enum

    Public Enum XlBorderWeight
        xlHairline = 1
        xlThin = 2
    End Enum

    Public Enum XlColorIndex
        xlColorIndexAutomatic = -4105
    End Enum

    Public Enum XlUnderlineStyle
        xlUnderlineStyleSingle = 2
    End Enum

    Public Enum XlHAlign
        xlHAlignRight = -4152
    End Enum

    Public Enum XlVAlign
        xlVAlignTop = -4160
    End Enum

    Public Enum XlThemeColor
        xlThemeColorDark1 = 1
    End Enum

    Public Enum Constants
        xlAutomatic = -4105
        xlBoth = 1
        xlSolid = 1
    End Enum

    Public Enum XlPageOrientation
        xlPortrait = 1
        xlLandscape = 2
    End Enum

    Public Enum XlPaperSize
        xlPaperLegal = 5
        xlPaperExecutive = 7
        xlPaperA4 = 9
    End Enum

    Public Enum XlSaveAsAccessMode
        xlNoChange = 1
    End Enum

End Namespace
