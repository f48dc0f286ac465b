' Applies step 1148 by running BrimeLin.oTIPOS_FORMATO_RECIBOS.INICIALIZA on the caller's
' transaction, then recording version 1148 and its note.
Imports System.Data.SqlClient
Imports BrimeLin.oVERSION

Module VERSION1148

    Dim Resultados As New System.Text.StringBuilder

    Public Sub ACTUALIZA1148(ByVal trs As SqlTransaction)

        Dim _VERSION As Integer = 1148
        Dim _FECHA As New Date(2025, 7, 16)
        Dim _NOTA As String = "Nuevo formato de recibos."

        'Generacion de tablas y actualizaciones previas
        TIPOS_FORMATO_RECIBO(trs)

        Resultados.Append(_NOTA & vbCrLf & vbCrLf)
        INSERT_NOVEDAD_VERSION(trs, _VERSION, Application.ProductVersion, _FECHA, _NOTA)
        UPDATE_VERSION(trs, _VERSION, _FECHA)

    End Sub

    Private Sub TIPOS_FORMATO_RECIBO(ByVal trs As SqlTransaction)
        ' ACTUALIZA1152 calls this same INICIALIZA again with its own transaction.
        BrimeLin.oTIPOS_FORMATO_RECIBOS.INICIALIZA(trs)
    End Sub

End Module
