' Applies database update 1142 in the caller's transaction: it adds a money column to
' LIQUIDACIONES_RECIBOS_GANANCIAS and zeroes it, then records the change and stamps the version.
Imports BrimeLin

Module VERSION1142
    Dim Resultados As New Text.StringBuilder
    Public Sub ACTUALIZA1142(ByVal trs As SqlClient.SqlTransaction)
        Dim IdVersion As Integer = 1142
        Dim Fecha As Date = #8/27/2024#
        Dim Descripcion As String = "Nuevmo campo impuesto junio 2024 eximidio."
        LIQUIDACIONES_RECIBOS_GANANCIAS(trs)

        Resultados.Append(Descripcion & vbNewLine & vbNewLine)

        oVERSION.INSERT_NOVEDAD_VERSION(trs, IdVersion, Application.ProductVersion, Fecha, Descripcion)
        oVERSION.UPDATE_VERSION(trs, IdVersion, Fecha)
    End Sub

    Private Sub LIQUIDACIONES_RECIBOS_GANANCIAS(ByVal trs As SqlClient.SqlTransaction)
        ' ALTER TABLE ADD fails when the column already exists, so this step cannot be repeated on
        ' the same database.
        Using COMANDO As New SqlClient.SqlCommand("ALTER TABLE LIQUIDACIONES_RECIBOS_GANANCIAS ADD IMPUESTO_A_RETENER_JUNIO_2024 MONEY", trs.Connection, trs)
            COMANDO.ExecuteNonQuery()
        End Using
        ' Existing rows get NULL in the new column; this sets them to 0.
        Using COMANDO As New SqlClient.SqlCommand("UPDATE LIQUIDACIONES_RECIBOS_GANANCIAS SET IMPUESTO_A_RETENER_JUNIO_2024 = 0", trs.Connection, trs)
            COMANDO.ExecuteNonQuery()
        End Using
    End Sub

End Module
