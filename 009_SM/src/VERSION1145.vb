' Rebuilds the 2025 GANANCIAS tables for step 1145. It registers 2025 in GANANCIAS_TOPES_ANUALES
' and deletes that year's rows from the deduction, scale and deduction-cap tables. It then inserts
' twelve monthly periods into each table, with annual amounts prorated by month. The version is
' recorded afterwards.
Imports System.Data.SqlClient
Imports BrimeLin.oVERSION

Imports BrimeLin.oGANANCIAS_DEDUCCIONES
Imports BrimeLin.oGANANCIAS_TOPES_DEDUCCIONES
Imports BrimeLin.oGANANCIAS_ESCALA90
Imports BrimeLin.oGANANCIAS_TOPES_ANUALES
Module VERSION1145

    Dim Resultados As New System.Text.StringBuilder

    Public Sub ACTUALIZA1145(ByVal trs As SqlTransaction)

        Dim _VERSION As Integer = 1145
        Dim _FECHA As New Date(2025, 1, 27)
        Dim _NOTA As String = "Nueva tabla de trampos de imposición 2025."

        'Generacion de tablas y actualizaciones previas
        TABLAS_GANANCIAS(trs)

        Resultados.Append(_NOTA & vbCrLf & vbCrLf)
        INSERT_NOVEDAD_VERSION(trs, _VERSION, Application.ProductVersion, _FECHA, _NOTA)
        UPDATE_VERSION(trs, _VERSION, _FECHA)

    End Sub

    Private Sub TABLAS_GANANCIAS(ByVal trs As SqlTransaction)

        BrimeLin.oGANANCIAS_TOPES_ANUALES.INSERT("2025", 5)

        ' Deleting every period whose first four characters are 2025 before inserting means a
        ' rerun does not leave two sets of rows for the same periods.
        Using comm As New SqlCommand("DELETE FROM GANANCIAS_DEDUCCIONES WHERE LEFT(PERIODO, 4) = '2025'", trs.Connection, trs)
            comm.ExecuteNonQuery()
        End Using

        Using comm As New SqlCommand("DELETE FROM GANANCIAS_ESCALA90 WHERE LEFT(PERIODO, 4) = '2025'", trs.Connection, trs)
            comm.ExecuteNonQuery()
        End Using

        Using comm As New SqlCommand("DELETE FROM GANANCIAS_TOPES_DEDUCCIONES WHERE LEFT(PERIODO, 4) = '2025'", trs.Connection, trs)
            comm.ExecuteNonQuery()
        End Using

        ' Periods run from 2025/01 to 2025/12 through Format(mes, "00"). Each amount is computed
        ' as annual / 12 * mes. In March, for example, the first deduction is 3916268.37 / 12 * 3
        ' = 979067.0925, and in December each prorated amount returns to its annual figure.
        For mes As Integer = 1 To 12 Step 1
            BrimeLin.oGANANCIAS_DEDUCCIONES.INSERT(trs, "2025/" & Format(mes, "00"), 1,
                    3916268.37D / 12 * mes,
                    3688339.32D / 12 * mes,
                    1860042.98D / 12 * mes,
                    3720085.95D / 12 * mes,
                    0,
                    18798088.2D / 12 * mes
                    )
        Next

        For mes As Integer = 1 To 12 Step 1
            ' 24000 / 12 * mes gives 2000 a month, or 12000 by June. The 20000 is passed unscaled,
            ' so it is the same in every period.
            BrimeLin.oGANANCIAS_TOPES_DEDUCCIONES.INSERT(trs, "2025/" & Format(mes, "00"), 5, 5,
                    24000D / 12 * mes,
                    996.12D / 12 * mes,
                    20000,
                    252564.84D / 12 * mes
                    )
        Next

        ' Fixed amounts for brackets 1 to 9, each prorated by month in the scale rows below.
        Dim MONTO_FIJO_0 As Decimal = 0
        Dim MONTO_FIJO_1 As Decimal = 76018.58D
        Dim MONTO_FIJO_2 As Decimal = 212852.03D
        Dim MONTO_FIJO_3 As Decimal = 395296.63D
        Dim MONTO_FIJO_4 As Decimal = 737380.26D
        Dim MONTO_FIJO_5 As Decimal = 2037298.04D
        Dim MONTO_FIJO_6 As Decimal = 3610882.72D
        Dim MONTO_FIJO_7 As Decimal = 6381760.09D
        Dim MONTO_FIJO_8 As Decimal = 11153826.67D

        For mes As Integer = 1 To 12 Step 1

            ' In June, bracket 1's first amount is 126697.63916666666 * 6 = 760185.835. Its
            ' MONTO_FIJO_0 is 0, so the scaled value stays 0.
            BrimeLin.oGANANCIAS_ESCALA90.INSERT(trs, "2025/" & Format(mes, "00"), 1, 126697.63916666666 * mes, MONTO_FIJO_0, 5, 0)
            ' Each row's last amount equals the previous row's upper limit times 12. For example,
            ' 126697.63916666666 * 12 = 1520371.67 is bracket 2's last value, and
            ' 253395.27833333332 * 12 = 3040743.34 is bracket 3's. Because both are prorated by
            ' mes, they stay matched in every month. The upper limits are Double literals; the
            ' other amounts are Decimal.
            BrimeLin.oGANANCIAS_ESCALA90.INSERT(trs, "2025/" & Format(mes, "00"), 2, 253395.27833333332 * mes, MONTO_FIJO_1 / 12 * mes, 9, 1520371.67D / 12 * mes)
            BrimeLin.oGANANCIAS_ESCALA90.INSERT(trs, "2025/" & Format(mes, "00"), 3, 380092.9175 * mes, MONTO_FIJO_2 / 12 * mes, 12, 3040743.34D / 12 * mes)
            BrimeLin.oGANANCIAS_ESCALA90.INSERT(trs, "2025/" & Format(mes, "00"), 4, 570139.3766666666 * mes, MONTO_FIJO_3 / 12 * mes, 15, 4561115.01D / 12 * mes)
            BrimeLin.oGANANCIAS_ESCALA90.INSERT(trs, "2025/" & Format(mes, "00"), 5, 1140278.7533333332 * mes, MONTO_FIJO_4 / 12 * mes, 19, 6841672.52D / 12 * mes)
            BrimeLin.oGANANCIAS_ESCALA90.INSERT(trs, "2025/" & Format(mes, "00"), 6, 1710418.13 * mes, MONTO_FIJO_5 / 12 * mes, 23, 13683345.04D / 12 * mes)
            BrimeLin.oGANANCIAS_ESCALA90.INSERT(trs, "2025/" & Format(mes, "00"), 7, 2565627.195 * mes, MONTO_FIJO_6 / 12 * mes, 27, 20525017.56D / 12 * mes)
            BrimeLin.oGANANCIAS_ESCALA90.INSERT(trs, "2025/" & Format(mes, "00"), 8, 3848440.7933333335 * mes, MONTO_FIJO_7 / 12 * mes, 31, 30787526.34D / 12 * mes)
            ' Bracket 9's upper limit is 999999999 in every month and is not prorated.
            BrimeLin.oGANANCIAS_ESCALA90.INSERT(trs, "2025/" & Format(mes, "00"), 9, 999999999, MONTO_FIJO_8 / 12 * mes, 35, 46181289.52D / 12 * mes)

        Next

    End Sub

End Module
