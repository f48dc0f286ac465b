''' <summary>
''' Presets CANCELADO before showing the area code form modally, so closing it without accepting
''' yields 0; otherwise it returns the Short code, which is also stored in CODIGO.
''' </summary>
Friend Class oBuscar_codigo_area

    Public Shared CODIGO As Short

    Public Shared Function Buscar() As Short

        With frmBuscar_codigo_area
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
