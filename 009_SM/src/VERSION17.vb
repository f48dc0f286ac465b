' Upgrades the database to version 65 by calling oTIPOS_CONCEPTO_SICOSS.INICIALIZA on the caller's
' transaction and then recording version 65.
Imports BrimeLin

Friend Module VERSION17

    Public Sub ACTUALIZA65(ByVal trs As SqlClient.SqlTransaction)

        Dim version As Integer = 65
        Dim fecha As Date = #11/10/2019#
        Dim detalle As String = "Nuevos items en Tipos Conceptos Sicoss."

        'TABLAS
        '---------------------------------------------------------------------------------------------------------

        'TIPOS SICOSS
        TIPOS_SICOSS(trs)


        'ACTUALIZA VERSION
        '****************************************************************************************************************
        oVERSION.INSERT_NOVEDAD_VERSION(trs, version, Application.ProductVersion, fecha, detalle)
        oVERSION.UPDATE_VERSION(trs, version, fecha)


    End Sub

    Private Sub TIPOS_SICOSS(trs As SqlClient.SqlTransaction)
        ' INICIALIZA runs before the version calls, so if it throws, version 65 is not recorded
        ' and the exception reaches the caller.
        oTIPOS_CONCEPTO_SICOSS.INICIALIZA(trs)
    End Sub
End Module
