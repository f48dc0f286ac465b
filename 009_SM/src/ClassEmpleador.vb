''' <summary>
''' Holds an employer's Nombre, direccion and cuit plus five decimal amounts, each starting at zero.
''' </summary>
Public Class ClassEmpleador
    Public Nombre As String
    Public direccion As String
    Public cuit As String

    Public brutoano As Decimal = 0.0
    Public juano As Decimal = 0.0
    Public osano As Decimal = 0.0
    Public svano As Decimal = 0.0
    Public grano As Decimal = 0.0

End Class
