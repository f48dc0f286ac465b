Imports GarvoTia

''' <summary>
''' One column of a report template: the formula that gives its value for the loaded receipt (a
''' Visual Basic expression over the functions of GarvoTia, e.g. "NOMBRE()"), up to three title
''' lines, its width in characters, the format of its values, its alignment and whether its values
''' add up into subtotals and a total.
''' </summary>
Public Class cColumnaInformeXML
    Public Formula As String = ""
    Public Titulo1 As String = ""
    Public Titulo2 As String = ""
    Public Titulo3 As String = ""
    Public Longitud As Integer = 10
    Public Formato As String = ""
    Public Alin As TipoAlineado = TipoAlineado.Izquierda
    Public Totaliza As Boolean = False

    Public Sub New()
    End Sub

    Public Sub New(ByVal pFormula As String, ByVal pTitulo1 As String, ByVal pTitulo2 As String, ByVal pTitulo3 As String, ByVal pLongitud As Integer, ByVal pFormato As String, ByVal pAlin As TipoAlineado, ByVal pTotaliza As Boolean)
        Formula = pFormula
        Titulo1 = pTitulo1
        Titulo2 = pTitulo2
        Titulo3 = pTitulo3
        Longitud = pLongitud
        Formato = pFormato
        Alin = pAlin
        Totaliza = pTotaliza
    End Sub
End Class
