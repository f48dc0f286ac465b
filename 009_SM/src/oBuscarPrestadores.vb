' Opens the provider search modally and returns the chosen CUIT, or an empty string when
' cancelled.
Imports SM

Public Class oBuscarPrestadores
    Public Shared CUIT As String
    Public Shared Function Buscar() As String
        With frmBuscar_prestadores
            .ShowDialog()
            If .CANCELADO = False Then
                CUIT = .CUIT
            Else
                CUIT = ""
            End If
            ' Disposing the default form instance means the next call gets a new instance, which
            ' reloads the data.
            .Dispose()
        End With

        Return CUIT
    End Function
End Class

