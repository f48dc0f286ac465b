' Applies step 1152 by running INICIALIZA, imported from BrimeLin.oTIPOS_FORMATO_RECIBOS, on the
' caller's transaction, then records version 1152 and its note.
Imports System.Data.SqlClient
Imports BrimeLin.oVERSION
Imports BrimeLin.oTIPOS_FORMATO_RECIBOS

Module VERSION001152

    Dim Resultados As New System.Text.StringBuilder

    Public Sub ACTUALIZA1152(ByVal trs As SqlTransaction)

        Dim _VERSION As Integer = 1152
        Dim _FECHA As New Date(2025, 11, 26)
        Dim _NOTA As String = "Actualiza tipos formato recibo"

        'Generacion de tablas y actualizaciones previas
        TIPOS_FORMATO_RECIBOS(trs)

        Resultados.Append(_NOTA & vbCrLf & vbCrLf)
        INSERT_NOVEDAD_VERSION(trs, _VERSION, Application.ProductVersion, _FECHA, _NOTA)
        UPDATE_VERSION(trs, _VERSION, _FECHA)

    End Sub

    Public Sub TIPOS_FORMATO_RECIBOS(ByVal trs As SqlTransaction)
        ' ACTUALIZA1148 runs this same initializer, so a database that goes through both steps
        ' runs it twice.
        INICIALIZA(trs)
    End Sub

End Module
