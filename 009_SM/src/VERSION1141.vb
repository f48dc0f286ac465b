' Applies database update 1141 in the caller's transaction: it rebuilds the 2024 monthly tax
' tables, then records the change and stamps version 1141 with its date. Every period is "2024/"
' plus a two-digit month, and each amount is its annual figure divided by 12 times the month, so
' stored values run year-to-date.
Imports BrimeLin

Module VERSION1141
    Dim Resultados As New Text.StringBuilder
    Public Sub ACTUALIZA1141(ByVal trs As SqlClient.SqlTransaction)
        Dim IdVersion As Integer = 1141
        Dim Fecha As Date = #7/29/2024#
        Dim Descripcion As String = "Nueva tabla de trampos de imposición 2024."
        TABLAS_GANANCIAS(trs)

        Resultados.Append(Descripcion & vbNewLine & vbNewLine)

        oVERSION.INSERT_NOVEDAD_VERSION(trs, IdVersion, Application.ProductVersion, Fecha, Descripcion)
        oVERSION.UPDATE_VERSION(trs, IdVersion, Fecha)
    End Sub

    ''' <summary>
    ''' The three deletes run before the loops, so rerunning this step replaces the 2024 periods
    ''' instead of adding duplicates; rows are matched on the first four characters of PERIODO.
    ''' </summary>
    Private Sub TABLAS_GANANCIAS(ByVal trs As SqlClient.SqlTransaction)

        oGANANCIAS_TOPES_ANUALES.INSERT("2024", 5.0F)

        Using cmd As New SqlClient.SqlCommand("DELETE FROM GANANCIAS_DEDUCCIONES WHERE LEFT(PERIODO, 4) = '2024'", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        Using cmd As New SqlClient.SqlCommand("DELETE FROM GANANCIAS_ESCALA90 WHERE LEFT(PERIODO, 4) = '2024'", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        Using cmd As New SqlClient.SqlCommand("DELETE FROM GANANCIAS_TOPES_DEDUCCIONES WHERE LEFT(PERIODO, 4) = '2024'", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using


        '2024

        'DEDUCCIONES
        '*****************************************************************************************
        For MES As Integer = 1 To 12
            ' Each amount is prorated to the month, e.g. MES = 3 turns 3091035 into 3091035 / 12 *
            ' 3 = 772758.75, and MES = 12 stores the full annual value.
            oGANANCIAS_DEDUCCIONES.INSERT(trs, "2024/" & Format(MES, "00"), 1, ((3091035D / 12) * MES), ((2911135D / 12) * MES), ((1468096D / 12) * MES), ((2936192D / 12) * MES), 0, ((14836968D / 12) * MES))
        Next

        'TOPES DEDUCCIONES
        '*****************************************************************************************
        For MES As Integer = 1 To 12
            ' MES = 1 gives 24000 / 12 = 2000 and 996.12 / 12 = 83.01; the 5, 5 and 20000
            ' arguments are not prorated.
            oGANANCIAS_TOPES_DEDUCCIONES.INSERT(trs, "2024/" & Format(MES, "00"), 5, 5, ((24000D / 12) * MES), ((996.12D / 12) * MES), 20000, ((252564.84D / 12) * MES))
        Next

        'Escala ART. 90 LCT Anual
        '*****************************************************************************************


        For MES As Integer = 1 To 12
            ' Each fixed amount sums the lower rows at their rates, e.g. per month MONTO_FIJO_3 is
            ' 5% of 100000 plus 9% of 100000 = 14000 = 168000 / 12.
            Dim MONTO_FIJO_1 As Decimal = 0
            Dim MONTO_FIJO_2 As Decimal = (60000D / 12) * MES
            Dim MONTO_FIJO_3 As Decimal = (168000D / 12) * MES
            Dim MONTO_FIJO_4 As Decimal = (312000D / 12) * MES
            Dim MONTO_FIJO_5 As Decimal = (582000D / 12) * MES
            Dim MONTO_FIJO_6 As Decimal = (1608000D / 12) * MES
            Dim MONTO_FIJO_7 As Decimal = (2850000D / 12) * MES
            Dim MONTO_FIJO_8 As Decimal = (5037000D / 12) * MES
            Dim MONTO_FIJO_9 As Decimal = (8803500D / 12) * MES
            ' Rows chain: each row's last argument equals the previous row's fourth, e.g. row 2
            ' starts at 1200000 / 12 * MES = 100000 * MES, while row 9's fourth argument stays
            ' 999999999 in every month.
            oGANANCIAS_ESCALA90.INSERT(trs, "2024/" & Format(MES, "00"), 1, 100000 * MES, MONTO_FIJO_1, 5, 0)
            oGANANCIAS_ESCALA90.INSERT(trs, "2024/" & Format(MES, "00"), 2, 200000 * MES, MONTO_FIJO_2, 9, (1200000D / 12) * MES)
            oGANANCIAS_ESCALA90.INSERT(trs, "2024/" & Format(MES, "00"), 3, 300000 * MES, MONTO_FIJO_3, 12, (2400000D / 12) * MES)
            oGANANCIAS_ESCALA90.INSERT(trs, "2024/" & Format(MES, "00"), 4, 450000 * MES, MONTO_FIJO_4, 15, (3600000D / 12) * MES)
            oGANANCIAS_ESCALA90.INSERT(trs, "2024/" & Format(MES, "00"), 5, 900000 * MES, MONTO_FIJO_5, 19, (5400000D / 12) * MES)
            oGANANCIAS_ESCALA90.INSERT(trs, "2024/" & Format(MES, "00"), 6, 1350000 * MES, MONTO_FIJO_6, 23, (10800000D / 12) * MES)
            oGANANCIAS_ESCALA90.INSERT(trs, "2024/" & Format(MES, "00"), 7, 2025000 * MES, MONTO_FIJO_7, 27, (16200000D / 12) * MES)
            oGANANCIAS_ESCALA90.INSERT(trs, "2024/" & Format(MES, "00"), 8, 3037500 * MES, MONTO_FIJO_8, 31, (24300000D / 12) * MES)
            oGANANCIAS_ESCALA90.INSERT(trs, "2024/" & Format(MES, "00"), 9, 999999999, MONTO_FIJO_9, 35, (36450000D / 12) * MES)
        Next


    End Sub


End Module
