' Applies step 1151 in the caller's transaction. It sets JU_AP to 17.75 on the DEJOS_TAB_PORC row
' with CODIGO 1 and COD_LEY 1, then records version 1151 and its note.
Imports System.Data.SqlClient
Imports BrimeLin.oVERSION

Module VERSION001151

    Dim Resultados As New System.Text.StringBuilder

    Public Sub ACTUALIZA1151(ByVal trs As SqlTransaction)

        Dim _VERSION As Integer = 1151
        Dim _FECHA As New Date(2025, 8, 10)
        Dim _NOTA As String = "Actualiza tablas Dejos % Ju."

        'Generacion de tablas y actualizaciones previas
        DEJOS_TAB_PORC(trs)

        Resultados.Append(_NOTA & vbCrLf & vbCrLf)
        INSERT_NOVEDAD_VERSION(trs, _VERSION, Application.ProductVersion, _FECHA, _NOTA)
        UPDATE_VERSION(trs, _VERSION, _FECHA)

    End Sub

    Public Sub DEJOS_TAB_PORC(ByVal trs As SqlTransaction)
        ' If no row matches both keys, the UPDATE changes nothing and raises no error, so the
        ' version is still recorded.
        Using comm As New SqlCommand("UPDATE DEJOS_TAB_PORC SET JU_AP = 17.75 WHERE CODIGO = 1 AND COD_LEY = 1", trs.Connection, trs)
            comm.ExecuteNonQuery()
        End Using
    End Sub

End Module
