''' <summary>
''' A field the liquidation comparison looks at: its column name in the compared queries, whether
''' it is compared (the user can switch it off) and the type of its values.
''' </summary>
Public Class cCamposComparacion
    Public Nombre As String
    Public Comparar As Boolean
    Public Tipo As Type

    Public Sub New(ByVal pNombre As String, ByVal pComparar As Boolean, ByVal pTipo As Type)
        Nombre = pNombre
        Comparar = pComparar
        Tipo = pTipo
    End Sub
End Class
