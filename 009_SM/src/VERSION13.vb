' Upgrades the database to version 61 inside the caller's transaction. It adds an EMAIL column to
' LEGAJOS and fills it for existing rows, then records version 61. Any failing command throws
' before the version calls are reached.
Imports BrimeLin

Friend Module VERSION13

    Public Sub ACTUALIZA61(ByVal trs As SqlClient.SqlTransaction)

        Dim version As Integer = 61
        Dim fecha As Date = #8/30/2019#
        Dim detalle As String = "Nuevos campos para el evío por e-mail de recibos."

        LEGAJOS(trs)

        'ACTUALIZA VERSION
        '****************************************************************************************************************
        oVERSION.INSERT_NOVEDAD_VERSION(trs, version, Application.ProductVersion, fecha, detalle)
        oVERSION.UPDATE_VERSION(trs, version, fecha)

    End Sub

    Private Sub LEGAJOS(trs As SqlClient.SqlTransaction)
        Using cmd As New SqlClient.SqlCommand("ALTER TABLE LEGAJOS ADD EMAIL NVARCHAR(128)", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' This runs as its own command because SQL Server compiles a whole batch first, so an
        ' UPDATE in the same batch as the ALTER that adds EMAIL would fail. Existing rows get an
        ' empty string rather than the NULL that ADD leaves.
        Using cmd As New SqlClient.SqlCommand("UPDATE LEGAJOS SET EMAIL = ''", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

End Module
