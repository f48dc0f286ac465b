' Applies step 1147. It adds the URL_APP column to PARAMETROS, sets it to a fixed address passed
' as a parameter, and then records version 1147 and its note, all in the caller's transaction.
Imports System.Data.SqlClient
Imports BrimeLin.oVERSION

Module VERSION1147

    Dim Resultados As New System.Text.StringBuilder

    Public Sub ACTUALIZA1147(ByVal trs As SqlTransaction)

        Dim _VERSION As Integer = 1147
        Dim _FECHA As New Date(2025, 5, 9)
        Dim _NOTA As String = "Url Aplciación Web de liquidación."

        'Generacion de tablas y actualizaciones previas
        PARAMETROS(trs)

        Resultados.Append(_NOTA & vbCrLf & vbCrLf)
        INSERT_NOVEDAD_VERSION(trs, _VERSION, Application.ProductVersion, _FECHA, _NOTA)
        UPDATE_VERSION(trs, _VERSION, _FECHA)

    End Sub

    Private Sub PARAMETROS(ByVal trs As SqlTransaction)
        Using comm As New SqlCommand("ALTER TABLE PARAMETROS ADD URL_APP NVARCHAR(MAX)", trs.Connection, trs)
            comm.ExecuteNonQuery()
        End Using
        ' There is no WHERE clause, so every PARAMETROS row gets the same value. The ALTER above
        ' must run first so the column exists.
        Using comm As New SqlCommand("UPDATE PARAMETROS SET URL_APP = @URL_APP", trs.Connection, trs)
            comm.Parameters.Add("@URL_APP", "https://203.0.113.10:80/MovimientosRecibos")
            comm.ExecuteNonQuery()
        End Using
    End Sub

End Module
