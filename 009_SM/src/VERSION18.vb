' Upgrades the database to version 66 by adding one security module entry, WEB SERVICE WSSM under
' SUELDOS / HERRAMIENTAS. It then records version 66 on the same transaction.
Imports BrimeLin

Friend Module VERSION18

    Public Sub ACTUALIZA66(ByVal trs As SqlClient.SqlTransaction)

        Dim version As Integer = 66
        Dim fecha As Date = #12/11/2019#
        Dim detalle As String = "Nuevo administrador para el Web Service WSSM."

        'TABLAS
        '---------------------------------------------------------------------------------------------------------

        'SEGURIDAD
        SEGURIDAD(trs)

        'ACTUALIZA VERSION
        '****************************************************************************************************************
        oVERSION.INSERT_NOVEDAD_VERSION(trs, version, Application.ProductVersion, fecha, detalle)
        oVERSION.UPDATE_VERSION(trs, version, fecha)

    End Sub

    Private Sub SEGURIDAD(trs As SqlClient.SqlTransaction)
        ' This uses the same flag pattern as the version 62 entry: the first flag is True and the
        ' other four are False.
        oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS", "HERRAMIENTAS", "WEB SERVICE WSSM", True, False, False, False, False)
    End Sub


End Module
