''' <summary>
''' Shows frmBuscarConceptos1 modally and returns its codigo, or 0 when its cancelado flag is set;
''' the result also stays in shared CODIGO.
''' </summary>
Public Class oBuscar_conceptos

    Public Shared CODIGO As Integer

    Public Shared Function Buscar() As Integer

        With frmBuscarConceptos1
            .ShowDialog()
            If Not .cancelado Then
                CODIGO = .codigo
            Else
                CODIGO = 0
            End If

            .Dispose()
        End With

        Return CODIGO

    End Function

End Class
