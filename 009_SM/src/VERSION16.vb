' Upgrades the database to version 63 inside the caller's transaction. It adds FECHA_PAGO to
' LIQUIDACIONES_CR_MACRO1 and FORMA_PAGO to LIQUIDACIONES_PAGOS1, then records the version. Each
' ALTER requires that its column does not already exist; otherwise it throws and version 63 is
' never recorded.
Imports BrimeLin

Friend Module VERSION16

    Public Sub ACTUALIZA63(ByVal trs As SqlClient.SqlTransaction)

        Dim version As Integer = 63
        Dim fecha As Date = #10/30/2019#
        Dim detalle As String = "Nuevos campos de fecha de pago para el LSD."

        'TABLAS
        '---------------------------------------------------------------------------------------------------------

        'LIQUIDACIONES_CR_MACRO1
        LIQUIDACIONES_CR_MACRO1(trs)

        'LIQUIDACIONES_PAGOS1
        LIQUIDACIONES_PAGOS1(trs)

        'ACTUALIZA VERSION
        '****************************************************************************************************************
        oVERSION.INSERT_NOVEDAD_VERSION(trs, version, Application.ProductVersion, fecha, detalle)
        oVERSION.UPDATE_VERSION(trs, version, fecha)


    End Sub

    Private Sub LIQUIDACIONES_CR_MACRO1(trs As SqlClient.SqlTransaction)
        ' No UPDATE follows, so rows already in the table keep FECHA_PAGO as NULL.
        Using cmd As New SqlClient.SqlCommand("ALTER TABLE LIQUIDACIONES_CR_MACRO1 ADD FECHA_PAGO DATETIME", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
    Private Sub LIQUIDACIONES_PAGOS1(trs As SqlClient.SqlTransaction)
        Using cmd As New SqlClient.SqlCommand("ALTER TABLE LIQUIDACIONES_PAGOS1 ADD FORMA_PAGO TINYINT", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' Existing payment rows get 1, not the 3 that version 62 used for the SICOSS_FORMA_PAGO
        ' columns. This is a separate command so that the newly added column is already known when
        ' the UPDATE is compiled.
        Using cmd As New SqlClient.SqlCommand("UPDATE LIQUIDACIONES_PAGOS1 SET FORMA_PAGO = 1", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

End Module
