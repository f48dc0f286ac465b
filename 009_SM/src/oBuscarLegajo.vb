' Opens frmBuscar_legajo as a modal dialog with chkActivos and chkBajas preset, and returns the
' chosen LEGAJO, or 0 when the dialog is cancelled.
Imports SM.frmBuscar_legajo

Public Class oBuscarLegajo

    ''' <summary>
    ''' Holds the last result, including 0 after a cancel, and is shared by all callers.
    ''' </summary>
    Public Shared LEGAJO As Long

    Public Shared Function Buscar(activo As Boolean, bajas As Boolean) As Long

        With SM.frmBuscar_legajo
            .chkActivos.Checked = activo
            .chkBajas.Checked = bajas
            .ShowDialog()
            If Not .CANCELADO Then
                LEGAJO = .LEGAJO
            Else
                LEGAJO = 0
            End If
            .Dispose()
        End With


        Return LEGAJO

    End Function

End Class
