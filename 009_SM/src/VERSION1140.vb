' Applies database update 1140 inside the caller's transaction: it runs the parameter step,
' records the change with the product version, and then stamps version 1140 with its date.
Imports BrimeLin

Module VERSION1140
    Dim Resultados As New Text.StringBuilder
    Public Sub ACTUALIZA1140(ByVal trs As SqlClient.SqlTransaction)
        Dim IdVersion As Integer = 1140
        Dim Fecha As Date = #7/2/2024#
        Dim Descripcion As String = "Actualizacion de topes 931"
        PARAMETROS(trs)

        Resultados.Append(Descripcion & vbNewLine & vbNewLine)

        oVERSION.INSERT_NOVEDAD_VERSION(trs, IdVersion, Application.ProductVersion, Fecha, Descripcion)
        oVERSION.UPDATE_VERSION(trs, IdVersion, Fecha)
    End Sub


    Public Sub PARAMETROS(ByVal trs As SqlClient.SqlTransaction)
        oPARAMETROS.UPDATE_SIJP_TOPES(trs)
    End Sub

End Module
