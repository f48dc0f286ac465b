' Upgrades the database to version 62 by running six schema and data steps in a fixed order, all
' on the caller's transaction, then recording the version. The steps add a security module entry,
' twenty money columns in PARAMETROS, and payment-form and payment-date columns in LEGAJOS,
' LIQUIDACIONES and LIQUIDACIONES_RECIBOS. An exception in any step propagates out of ACTUALIZA62
' before INSERT_NOVEDAD_VERSION, so version 62 is recorded only after every step has run.
Imports BrimeLin

Friend Module VERSION14

    Public Sub ACTUALIZA62(ByVal trs As SqlClient.SqlTransaction)

        Dim version As Integer = 62
        Dim fecha As Date = #10/23/2019#
        Dim detalle As String = "Nuevos campos para el evío por e-mail de recibos."
        SEGURIDAD(trs)
        PARAMETROS(trs)
        TIPOS_FORMA_PAGO(trs)
        LEGAJOS(trs)
        LIQUIDACIONES(trs)
        LIQUIDACIONES_RECIBOS(trs)


        'ACTUALIZA VERSION
        '****************************************************************************************************************
        oVERSION.INSERT_NOVEDAD_VERSION(trs, version, Application.ProductVersion, fecha, detalle)
        oVERSION.UPDATE_VERSION(trs, version, fecha)

    End Sub
    Private Sub SEGURIDAD(trs As SqlClient.SqlTransaction)
        ' Of the five trailing flags, only the first is True.
        oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS", "LISTADOS", "REGIMEN LIBRO DE SUELDOS DIGITAL", True, False, False, False, False)
    End Sub
    Private Sub PARAMETROS(trs As SqlClient.SqlTransaction)

        ' The Do...Loop While runs with i = 0 through 9, which is ten passes. Each pass adds a
        ' MINIMO and a MAXIMO column: i = 0 gives SICOSS_REMUNERACION_MINIMO_0 and
        ' SICOSS_REMUNERACION_MAXIMO_0, and the last pass gives the _9 pair, so twenty columns in
        ' all.
        Dim i As Integer = 0
        Do
            Using cmd As New SqlClient.SqlCommand("ALTER TABLE PARAMETROS ADD SICOSS_REMUNERACION_MINIMO_" + i.ToString.Trim + " MONEY", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqlClient.SqlCommand("ALTER TABLE PARAMETROS ADD SICOSS_REMUNERACION_MAXIMO_" + i.ToString.Trim + " MONEY", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            i = i + 1
        Loop While i <= 9

        ' This is called only after all twenty columns have been added in this transaction.
        oPARAMETROS.UPDATE_SIJP_TOPES(trs)

    End Sub
    Private Sub TIPOS_FORMA_PAGO(trs As SqlClient.SqlTransaction)
        oTIPOS_SICOSS_FORMA_PAGO.CREATE(trs)
    End Sub
    Private Sub LEGAJOS(trs As SqlClient.SqlTransaction)
        Using cmd As New SqlClient.SqlCommand("ALTER TABLE LEGAJOS ADD SICOSS_FORMA_PAGO TINYINT", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        ' Every existing employee row gets the value 3. The new column is nullable, so rows
        ' inserted later are left NULL unless they set it.
        Using cmd As New SqlClient.SqlCommand("UPDATE LEGAJOS SET SICOSS_FORMA_PAGO = 3", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
    Private Sub LIQUIDACIONES(trs As SqlClient.SqlTransaction)
        Using cmd As New SqlClient.SqlCommand("ALTER TABLE LIQUIDACIONES ADD FECHA_PAGO DATETIME", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
    Private Sub LIQUIDACIONES_RECIBOS(trs As SqlClient.SqlTransaction)
        Using cmd As New SqlClient.SqlCommand("ALTER TABLE LIQUIDACIONES_RECIBOS ADD FECHA_PAGO DATETIME", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using


        ' Each existing receipt gets its FECHA copied into the new FECHA_PAGO, so none keep a NULL
        ' payment date.
        Using cmd As New SqlClient.SqlCommand("UPDATE LIQUIDACIONES_RECIBOS SET FECHA_PAGO = FECHA", trs.Connection, trs) 'EN ACTUALIZACIONES POSTERIORES
            cmd.ExecuteNonQuery()
        End Using

        Using cmd As New SqlClient.SqlCommand("ALTER TABLE LIQUIDACIONES_RECIBOS ADD SICOSS_FORMA_PAGO TINYINT", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' Existing receipts get the same value 3 that this update gives to
        ' LEGAJOS.SICOSS_FORMA_PAGO.
        Using cmd As New SqlClient.SqlCommand("UPDATE LIQUIDACIONES_RECIBOS SET SICOSS_FORMA_PAGO = 3", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using


    End Sub

End Module
