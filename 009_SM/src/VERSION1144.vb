' Applies step 1144. It adds the MONEY column IMPUESTO_A_RETENER_JUNIO_2024 to
' LIQUIDACIONES_RECIBOS_GANANCIAS and sets it to 0 on existing rows, then records version 1144 and
' its note in the caller's transaction.
Imports System.Data.SqlClient
Imports BrimeLin.oVERSION

Module VERSION1144

    Dim Resultados As New System.Text.StringBuilder

    Public Sub ACTUALIZA1144(ByVal trs As SqlTransaction)

        Dim _VERSION As Integer = 1144
        Dim _FECHA As New Date(2024, 8, 27)
        Dim _NOTA As String = "Nuevmo campo impuesto junio 2024 eximidio."

        'Generacion de tablas y actualizaciones previas
        LIQUIDACIONES_RECIBOS_GANANCIAS(trs)

        Resultados.Append(_NOTA & vbCrLf & vbCrLf)
        INSERT_NOVEDAD_VERSION(trs, _VERSION, Application.ProductVersion, _FECHA, _NOTA)
        UPDATE_VERSION(trs, _VERSION, _FECHA)

    End Sub

    Private Sub LIQUIDACIONES_RECIBOS_GANANCIAS(ByVal trs As SqlTransaction)
        ' Any exception from either statement is caught and dropped. ACTUALIZA1144 therefore goes
        ' on to record the version even when the column already existed or the update failed.
        Try
            Using comd_sql As New SqlCommand("ALTER TABLE LIQUIDACIONES_RECIBOS_GANANCIAS ADD IMPUESTO_A_RETENER_JUNIO_2024 MONEY", trs.Connection, trs)
                comd_sql.ExecuteNonQuery()
            End Using
            ' Existing rows get 0 in the new column rather than being left unset.
            Using comd_sql As New SqlCommand("UPDATE LIQUIDACIONES_RECIBOS_GANANCIAS SET IMPUESTO_A_RETENER_JUNIO_2024 = 0", trs.Connection, trs)
                comd_sql.ExecuteNonQuery()
            End Using
        Catch ex As Exception

        End Try
    End Sub

End Module
