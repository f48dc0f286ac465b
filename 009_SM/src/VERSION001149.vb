' Applies schema step 1149 inside the caller's transaction. It adds the MAIL_ARCHIVOS_LIQUIDACION
' column to PARAMETROS, then passes the version number, application version, date and note to
' INSERT_NOVEDAD_VERSION and UPDATE_VERSION.
Imports System.Data.SqlClient
Imports BrimeLin.oVERSION

Module VERSION001149

    Dim Resultados As New System.Text.StringBuilder

    Public Sub ACTUALIZA1149(ByVal trs As SqlTransaction)

        Dim _VERSION As Integer = 1149
        Dim _FECHA As New Date(2025, 9, 6)
        Dim _NOTA As String = "Envio de liquidacion."

        'Generacion de tablas y actualizaciones previas
        PARAMETROS(trs)

        Resultados.Append(_NOTA & vbCrLf & vbCrLf)
        INSERT_NOVEDAD_VERSION(trs, _VERSION, Application.ProductVersion, _FECHA, _NOTA)
        UPDATE_VERSION(trs, _VERSION, _FECHA)

    End Sub

    Public Sub PARAMETROS(ByVal trs As SqlTransaction)
        ' ADD fails when the column already exists, and nothing here catches that error, so
        ' ACTUALIZA1149 stops before the version is recorded.
        Using comm As New SqlCommand("ALTER TABLE PARAMETROS ADD MAIL_ARCHIVOS_LIQUIDACION NVARCHAR(MAX)", trs.Connection, trs)
            comm.ExecuteNonQuery()
        End Using
    End Sub

End Module
