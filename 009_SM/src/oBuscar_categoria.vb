''' <summary>
''' Presets CANCELADO so that closing the category form without accepting returns 0; otherwise it
''' returns the chosen code, which is also kept in shared CODIGO.
''' </summary>
Friend Class oBuscar_categoria
Public Shared CODIGO As Integer

Public Shared Function Buscar() As Integer

        With frmBuscar_categoria
            .CANCELADO = True
            .ShowDialog()
            If Not .CANCELADO Then
                CODIGO = .CODIGO
            Else
                CODIGO = 0
            End If

            .Dispose()
        End With

        Return CODIGO

    End Function
End Class
