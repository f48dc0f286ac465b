' Computes sums, day counts and year counts for a legajo from SQL Server tables: a concept total
' over a year-month range, seniority and age in whole years, active days, unpaid-leave days,
' absence counts, and worked days scaled to a 30-day month or a 15-day fortnight. Each database
' method opens its own connection and closes it before returning. CalculaFechaDesdeComputable and
' CalculaFechaHastaComputable clamp ingreso and egreso to a month or fortnight window.
' DiasLicenciaSinGoce then subtracts the TIPO 2 leave days that overlap that window. A default
' Date (Nothing) and Date.MaxValue serve as "no date" markers that the callers test for.
Option Explicit On
Imports System.Data.SqlClient
Imports BrimeLin
Public Class oCodigo
    ''' <summary>
    ''' Adds up MONTO for one legajo and one concept code over an inclusive range of year-months,
    ''' given as separate year and month bounds.
    ''' </summary>
    Public Shared Function TotalConceptoLegajoPeriodo(legajo As Long, codigo As Integer, anio_desde As Short, mes_desde As Short, anio_hasta As Short, mes_hasta As Short) As Decimal
        Dim tot As Decimal = 0
        Using oSqlConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oSqlConnection.Open()
            ' The row's ANIO and MES are turned into text of the form year plus two-digit month,
            ' and compared as strings with the bounds. For example, 2023 and 4 give "202304",
            ' which sorts between "202301" and "202312". This text comparison keeps calendar order
            ' only while every year has the same number of digits.
            Using oSqlCommand As New SqlCommand("SELECT SUM(MONTO) AS SUMA FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LEGAJO = @LEGAJO AND CODIGO = @CODIGO AND LTRIM(STR(ANIO)) + RIGHT('00' + LTRIM(MES),2) >= @DESDE AND LTRIM(STR(ANIO)) + RIGHT('00' + LTRIM(MES),2) <= @HASTA", oSqlConnection)
                oSqlCommand.Parameters.AddWithValue("@LEGAJO", legajo)
                oSqlCommand.Parameters.AddWithValue("@CODIGO", codigo)
                ' The month is padded with Format "00" so the parameter has the same layout as the
                ' SQL expression. Without the padding, "20234" would compare wrongly against
                ' "202310".
                oSqlCommand.Parameters.AddWithValue("@DESDE", anio_desde.ToString() & Format(mes_desde, "00"))
                oSqlCommand.Parameters.AddWithValue("@HASTA", anio_hasta.ToString() & Format(mes_hasta, "00"))
                Dim dr As SqlDataReader = oSqlCommand.ExecuteReader()
                ' SUM returns NULL when no row matches, so an empty range produces 0 and not an
                ' exception.
                If dr.Read() AndAlso Not IsDBNull(dr("suma")) Then
                    tot = Decimal.Parse(dr("suma").ToString())
                Else
                    tot = 0
                End If
            End Using
        End Using
        Return tot
    End Function
    '##################################################################################################################
    Public Shared Function AntiguedadLegajo(legajo As Long, anio As Short, mes As Short) As Integer
        Dim ingreso As Date
        Dim antiguedad_acumulada As Decimal
        Using oSqlConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oSqlConnection.Open()
            Using oSqlCommand As New SqlCommand("SELECT INGRESO, ANTIGUEDAD_ACUMULADA FROM LEGAJOS WHERE LEGAJO = @LEGAJO", oSqlConnection)
                oSqlCommand.Parameters.AddWithValue("@LEGAJO", legajo)
                Dim dr As SqlDataReader = oSqlCommand.ExecuteReader()
                ' The row is read without checking the result, so the legajo is expected to exist
                ' and to have a non-null INGRESO and ANTIGUEDAD_ACUMULADA.
                dr.Read()
                ingreso = dr("ingreso")
                antiguedad_acumulada = dr("antiguedad_acumulada")
                dr.Close()
            End Using
        End Using

        Dim hasta As Date

        ' Day 0 of the following month is the last day of mes. For example, anio 2023 and mes 2
        ' give 28 Feb 2023, and mes 12 rolls over to 31 Dec of the same year.
        hasta = DateSerial(anio, mes + 1, 0)

        Dim cantidad_meses As Double

        ' DateDiff "m" counts month boundaries crossed, not complete months. The next check
        ' removes a month that is not yet complete.
        cantidad_meses = DateDiff("m", ingreso, hasta)
        ' Both sides are two-digit day strings, so the text comparison matches the numeric one.
        ' For example, ingreso 31 Mar 2020 and hasta 28 Feb 2023 give 35 boundaries; since "28" <
        ' "31", the result is 34 full months.
        If Format(hasta, "dd") < Format(ingreso, "dd") Then
            cantidad_meses = cantidad_meses - 1
        End If

        Dim dias_licencia_sin_goce As Integer
        Dim anios_licencia_sin_goce As Double

        ' Unpaid leave is counted from the hire date to the end of the target month, so leave
        ' taken after that month does not reduce seniority.
        dias_licencia_sin_goce = DiasLicenciaSinGoce(legajo, ingreso, DateSerial(anio, mes + 1, 0))
        anios_licencia_sin_goce = dias_licencia_sin_goce / 30 / 12
        ' Int floors the fractional total. For example, 34 months (2.833 years) plus 1.5
        ' accumulated years, minus 90 leave days (0.25 years), gives 4.083, which is returned as
        ' 4.
        Return CInt(Int(CDec(cantidad_meses / 12 + CDbl(antiguedad_acumulada) - anios_licencia_sin_goce)))
    End Function
    '##################################################################################################################
    Public Shared Function CalculaEdad(ByVal Desde As Date, ByVal Hasta As Date) As Short
        CalculaEdad = 0
        ' DateDiff "yyyy" counts only year boundaries. The MMdd comparison below takes off one
        ' year when the anniversary has not yet come.
        CalculaEdad = DateDiff("yyyy", Desde, Hasta)
        ' Example: Desde 15 Aug 2000 and Hasta 1 Mar 2024 give 24 boundaries; since "0301" <
        ' "0815", the result is 23.
        If Format(Hasta, "MMdd") < Format(Desde, "MMdd") Then CalculaEdad = CalculaEdad - 1
    End Function
    '##################################################################################################################
    Public Shared Function CalculaFechaDesdeComputable(ByVal fecha_inicial As Date, ByVal fecha_periodo_desde As Date, ByVal fecha_periodo_hasta As Date) As Date
        'Si fecha inicial es mayor que el período ==> la fecha de inicio es la fecha inicial
        If fecha_inicial > fecha_periodo_desde Then
            ' The start falls inside the window, so the window begins on fecha_inicial.
            If fecha_inicial <= fecha_periodo_hasta Then
                Return fecha_inicial
            Else
                ' The start is after the window's end. The default Date returned here is the value
                ' that callers compare with Nothing to skip the period.
                Return Nothing
            End If
        Else
            ' The start is on or before the window's start, so the whole window from its first day
            ' counts.
            Return fecha_periodo_desde
        End If
    End Function
    '##################################################################################################################
    Public Shared Function CalculaFechaHastaComputable(ByVal fecha As Date, ByVal fecha_desde As Date, ByVal fecha_hasta As Date) As Date
        ' A default Date means there is no end date, so the window stays open to its last day.
        If fecha = Nothing Then
            Return fecha_hasta
        ElseIf fecha < fecha_hasta Then
            ' An end date before the window's start gives the default Date, which tells the caller
            ' that nothing in the window counts.
            If fecha >= fecha_desde Then
                Return fecha
            Else
                Return Nothing
            End If
        Else
            ' An end date on or after the window's end is clamped to fecha_hasta.
            Return fecha_hasta
        End If
    End Function
    '##################################################################################################################
    Public Shared Function DiasLicenciaSinGoce(ByVal legajo As Long, ByVal desde As Date, ByVal hasta As Date) As Integer
        ' Counts the calendar days of TIPO 2 leave that fall inside desde..hasta, both ends
        ' included. A desde of Date.MaxValue or an empty range returns 0 without a query.
        DiasLicenciaSinGoce = 0
        If desde = Date.MaxValue Then Exit Function
        If desde > hasta Then Exit Function
        '########
        Dim dtrLegajosLicencias As SqlDataReader
        Dim fecha_desde_computable As Date
        Dim fecha_hasta_computable As Date
        '########
        Using oSqlConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oSqlConnection.Open()
            ' The WHERE clause keeps every leave that overlaps the window, including leaves that
            ' start before it or end after it. Each one is then clamped below.
            Using dbcSqlCommand As New SqlCommand("SELECT * FROM LEGAJOS_LICENCIAS WHERE LEGAJO = @LEGAJO AND TIPO = 2 AND DESDE <= @HASTA AND HASTA >= @DESDE ORDER BY DESDE", oSqlConnection)
                dbcSqlCommand.Parameters.AddWithValue("@LEGAJO", legajo)
                dbcSqlCommand.Parameters.AddWithValue("@DESDE", desde)
                dbcSqlCommand.Parameters.AddWithValue("@HASTA", hasta)
                dtrLegajosLicencias = dbcSqlCommand.ExecuteReader()
                Do While dtrLegajosLicencias.Read()
                    Dim licencia_desde As Date = dtrLegajosLicencias("desde")
                    Dim licencia_hasta As Date = dtrLegajosLicencias("hasta")
                    'fecha desde computable
                    If licencia_desde > desde Then
                        fecha_desde_computable = licencia_desde
                    Else
                        fecha_desde_computable = desde
                    End If
                    'fecha hasta computable
                    If licencia_hasta > hasta Then
                        fecha_hasta_computable = hasta
                    Else
                        fecha_hasta_computable = licencia_hasta
                    End If
                    ' The day count is inclusive. For example, with a window of 1–30 Jun and a
                    ' leave from 25 May to 5 Jun, the leave is clamped to 1–5 Jun, which adds 5
                    ' days.
                    DiasLicenciaSinGoce += CInt(DateDiff(DateInterval.Day, fecha_desde_computable, fecha_hasta_computable)) + 1
                Loop
                dtrLegajosLicencias.Close()
            End Using
        End Using
    End Function
    '##################################################################################################################
    Public Shared Function DiasLicenciaSinGoceRapido(ByVal legajo As Long, ByVal desde As Date, ByVal hasta As Date, ByVal dtLegajosLicencia As DataTable) As Integer
        ' Same clamping and inclusive count as DiasLicenciaSinGoce, but it works on an already
        ' loaded DataTable instead of querying the database.
        DiasLicenciaSinGoceRapido = 0
        If desde = Date.MaxValue Then Exit Function
        If desde > hasta Then Exit Function
        '########
        Dim dataLegajosLicencias() As DataRow
        Dim fecha_desde_computable As Date
        Dim fecha_hasta_computable As Date
        '########
        dataLegajosLicencias = dtLegajosLicencia.Select("LEGAJO = " & legajo.ToString())
        For Each dataLegajosLicenciasItem As DataRow In dataLegajosLicencias
            Dim licencia_desde As Date = dataLegajosLicenciasItem("desde")
            Dim licencia_hasta As Date = dataLegajosLicenciasItem("hasta")
            'fecha desde computable
            If licencia_desde > desde Then
                fecha_desde_computable = licencia_desde
            Else
                fecha_desde_computable = desde
            End If
            'fecha hasta computable
            If licencia_hasta > hasta Then
                fecha_hasta_computable = hasta
            Else
                fecha_hasta_computable = licencia_hasta
            End If
            DiasLicenciaSinGoceRapido += CInt(DateDiff(DateInterval.Day, fecha_desde_computable, fecha_hasta_computable)) + 1
        Next
    End Function

    '##################################################################################################################
    Public Shared Function DiasActivoLegajo(legajo As Long, periodo_desde As Date, periodo_hasta As Date, ingreso As Date, egreso As Date) As Integer
        '########
        Dim fecha_desde_legajo As Date
        Dim fecha_hasta_legajo As Date
        '########
        If ingreso < periodo_desde Then
            fecha_desde_legajo = periodo_desde
        Else
            If ingreso <= periodo_hasta Then
                fecha_desde_legajo = ingreso
            Else
                ' Date.MaxValue marks that ingreso is after the period. The end-date step is then
                ' skipped, and the final check returns 0.
                fecha_desde_legajo = Date.MaxValue
                DiasActivoLegajo = 0
            End If
        End If
        '########
        If fecha_desde_legajo <> Date.MaxValue Then
            If egreso <> Nothing Then
                If egreso > periodo_hasta Then
                    fecha_hasta_legajo = periodo_hasta
                Else
                    If egreso >= periodo_desde Then
                        fecha_hasta_legajo = egreso
                    Else
                        ' An egreso before the period leaves the end as the default Date, which
                        ' the final check turns into 0.
                        fecha_hasta_legajo = Nothing
                        DiasActivoLegajo = 0
                    End If
                End If
            Else
                fecha_hasta_legajo = periodo_hasta
            End If
        End If
        '########
        If fecha_desde_legajo <> Date.MaxValue And fecha_hasta_legajo <> Nothing Then
            DiasActivoLegajo = CInt(DateDiff(DateInterval.Day, fecha_desde_legajo, fecha_hasta_legajo)) + 1
        Else
            DiasActivoLegajo = 0
        End If
    End Function
    '##################################################################################################################
    Public Shared Function DiasActivoLegajo(legajo As Long, periodo_desde As Date, periodo_hasta As Date, ingreso As Date, egreso As Object) As Integer
        '########
        Dim fecha_desde_legajo As Date
        Dim fecha_hasta_legajo As Date
        '########
        If ingreso < periodo_desde Then
            fecha_desde_legajo = periodo_desde
        Else
            If ingreso <= periodo_hasta Then
                fecha_desde_legajo = ingreso
            Else
                fecha_desde_legajo = Date.MaxValue
                DiasActivoLegajo = 0
            End If
        End If
        '########
        If fecha_desde_legajo <> Date.MaxValue Then
            ' A DBNull egreso leaves the employment open to periodo_hasta.
            If Not IsDBNull(egreso) Then
                If CDate(egreso) > periodo_hasta Then
                    fecha_hasta_legajo = periodo_hasta
                Else
                    If CDate(egreso) >= periodo_desde Then
                        fecha_hasta_legajo = CDate(egreso)
                    Else
                        fecha_hasta_legajo = Nothing
                        DiasActivoLegajo = 0
                    End If
                End If
            Else
                fecha_hasta_legajo = periodo_hasta
            End If
        End If
        '########
        If fecha_desde_legajo <> Date.MaxValue And fecha_hasta_legajo <> Nothing Then
            DiasActivoLegajo = CInt(DateDiff(DateInterval.Day, fecha_desde_legajo, fecha_hasta_legajo)) + 1
        Else
            DiasActivoLegajo = 0
        End If
    End Function
    '##################################################################################################################
    Public Shared Function DiasTrabajadosSemestreCargo30(cargo As Long, anio As Short, semestre As Byte) As Integer
        DiasTrabajadosSemestreCargo30 = 0
        If semestre = 1 Then
            For mes As Short = 1 To 6
                DiasTrabajadosSemestreCargo30 += DiasTrabajadosMes30(cargo, anio, mes)
            Next
        Else
            For mes As Short = 7 To 12
                DiasTrabajadosSemestreCargo30 += DiasTrabajadosMes30(cargo, anio, mes)
            Next
        End If
    End Function
    '##################################################################################################################
    Public Shared Function DiasTrabajadosMes30(legajo As Long, anio As Short, mes As Short) As Integer
        DiasTrabajadosMes30 = 0
        ' The calculation runs only when the month has neither stored worked days nor stored
        ' holiday days. If either exists, the else branch returns their sum.
        If Not oLEGAJOS_DIAS_TRABAJADOS.EXISTE(legajo, anio, mes) AndAlso Not oLEGAJOS.EXISTE_DIAS_FERIADOS(legajo, anio, mes) Then
            '########
            Dim ingreso As Date
            Dim egreso As Date
            Dim fecha_desde_computable As Date
            Dim fecha_hasta_computable As Date
            Dim dias_corregidos As Integer
            '########
            Using oSqlConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                oSqlConnection.Open()
                Using oSqlCommand As New SqlCommand("SELECT INGRESO, EGRESO FROM LEGAJOS WHERE LEGAJO = @LEGAJO", oSqlConnection)
                    oSqlCommand.Parameters.AddWithValue("@LEGAJO", legajo)
                    Dim dtrAux As SqlDataReader = oSqlCommand.ExecuteReader()
                    dtrAux.Read()
                    ingreso = dtrAux("ingreso")
                    If Not IsDBNull(dtrAux("egreso")) Then
                        egreso = dtrAux("egreso")
                    Else
                        ' A missing EGRESO becomes the default Date, which
                        ' CalculaFechaHastaComputable treats as employment that continues to the
                        ' end of the month.
                        egreso = Nothing
                    End If
                    dtrAux.Close()
                End Using
            End Using
            fecha_desde_computable = CalculaFechaDesdeComputable(ingreso, DateSerial(anio, mes, 1), DateSerial(anio, mes + 1, 0))
            fecha_hasta_computable = CalculaFechaHastaComputable(egreso, DateSerial(anio, mes, 1), DateSerial(anio, mes + 1, 0))

            ' A default Date from either helper means the legajo was not active in the month.
            If fecha_desde_computable <> Nothing And fecha_hasta_computable <> Nothing Then
                Dim dias_calendario As Integer
                Dim licencias_sin_goce As Integer

                dias_calendario = DateDiff(DateInterval.Day, fecha_desde_computable, fecha_hasta_computable) + 1
                licencias_sin_goce = DiasLicenciaSinGoce(legajo, fecha_desde_computable, fecha_hasta_computable)
                ' Calendar days in the active range minus the unpaid-leave days that fall inside
                ' that range.
                dias_corregidos = dias_calendario - licencias_sin_goce
                If dias_corregidos <= 0 Then
                    DiasTrabajadosMes30 = 0
                Else
                    ' The number of days in the month picks the scaling rule. A full 31-day month
                    ' is capped at 30, a 30-day month is kept as it is, and a full February is
                    ' raised to 30. For example, a whole February 2023 gives 28 days, which
                    ' becomes 30, while 10–28 Feb gives 19, which stays 19.
                    Select Case Day(DateSerial(anio, mes + 1, 0))
                        Case 31
                            If dias_corregidos < 30 Then
                                DiasTrabajadosMes30 = dias_corregidos
                            Else
                                DiasTrabajadosMes30 = 30
                            End If
                        Case 30
                            DiasTrabajadosMes30 = dias_corregidos
                        Case 29
                            If dias_corregidos < 29 Then
                                DiasTrabajadosMes30 = dias_corregidos
                            Else
                                DiasTrabajadosMes30 = 30
                            End If
                        Case 28
                            If dias_corregidos < 28 Then
                                DiasTrabajadosMes30 = dias_corregidos
                            Else
                                DiasTrabajadosMes30 = 30
                            End If
                    End Select
                End If
            Else
                DiasTrabajadosMes30 = 0
            End If
        Else
            ' The stored worked days and holiday days are added together without any 30-day
            ' scaling.
            DiasTrabajadosMes30 = oLEGAJOS_DIAS_TRABAJADOS.SELECT_CANTIDAD(legajo, anio, mes) + oLEGAJOS.SELECT_DIAS_FERIADOS_CANTIDAD(legajo, anio, mes)
            Return DiasTrabajadosMes30
        End If
    End Function
    '##################################################################################################################
    Public Shared Function DiasTrabajadosQuincena30(legajo As Long, anio As Integer, mes As Integer, quincena As Byte) As Integer
        DiasTrabajadosQuincena30 = 0
        '########
        Dim ingreso As Date
        Dim egreso As Date
        Dim periodo_desde As Date
        Dim periodo_hasta As Date
        Dim fecha_desde_computable As Date
        Dim fecha_hasta_computable As Date
        Dim dias_corregidos As Integer
        '########
        Using oSqlConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oSqlConnection.Open()
            Using oSqlCommand As New SqlCommand("SELECT INGRESO, EGRESO FROM LEGAJOS WHERE LEGAJO = @LEGAJO", oSqlConnection)
                oSqlCommand.Parameters.AddWithValue("@LEGAJO", legajo)
                Dim dtrAux As SqlDataReader = oSqlCommand.ExecuteReader()
                dtrAux.Read()
                ingreso = dtrAux("ingreso")
                If Not IsDBNull(dtrAux("egreso")) Then
                    egreso = dtrAux("egreso")
                Else
                    egreso = Nothing
                End If
                dtrAux.Close()
            End Using
        End Using
        If quincena = 1 Then
            periodo_desde = DateSerial(anio, mes, 1)
            periodo_hasta = DateSerial(anio, mes, 15)
        Else
            periodo_desde = DateSerial(anio, mes, 16)
            periodo_hasta = DateSerial(anio, mes + 1, 0)
        End If
        fecha_desde_computable = CalculaFechaDesdeComputable(ingreso, periodo_desde, periodo_hasta)
        ' The lower bound passed here is the computed start and not the fortnight's start. An
        ' egreso before the hire date inside the window therefore gives 0 days.
        fecha_hasta_computable = CalculaFechaHastaComputable(egreso, fecha_desde_computable, periodo_hasta)
        '########
        If fecha_desde_computable <> Nothing And fecha_hasta_computable <> Nothing Then
            Dim dias_calendario As Integer
            Dim licencias_sin_goce As Integer

            dias_calendario = DateDiff(DateInterval.Day, fecha_desde_computable, fecha_hasta_computable) + 1
            licencias_sin_goce = DiasLicenciaSinGoce(legajo, fecha_desde_computable, fecha_hasta_computable)
            dias_corregidos = dias_calendario - licencias_sin_goce
            If dias_corregidos > 0 Then
                ' The first half always has exactly 15 calendar days, so the corrected count is
                ' used as it is.
                If quincena = 1 Then
                    DiasTrabajadosQuincena30 = dias_corregidos
                Else
                    ' In the second half, a 31-day month spans 16 days. Its count is reduced: 15
                    ' becomes 14 and 16 becomes 15. A leap February spans 14 days and a normal
                    ' February 13, and a full span of either is raised to 15. For example, 16–29
                    ' Feb 2024 gives 14 days, which becomes 15.
                    Select Case Day(periodo_hasta)
                        Case 31
                            If dias_corregidos < 15 Then
                                DiasTrabajadosQuincena30 = dias_corregidos
                            Else
                                If dias_corregidos = 15 Then
                                    DiasTrabajadosQuincena30 = 14
                                Else
                                    DiasTrabajadosQuincena30 = 15
                                End If
                            End If
                        Case 30
                            DiasTrabajadosQuincena30 = dias_corregidos
                        Case 29
                            If dias_corregidos < 14 Then
                                DiasTrabajadosQuincena30 = dias_corregidos
                            Else
                                DiasTrabajadosQuincena30 = 15
                            End If
                        Case 28
                            If dias_corregidos < 13 Then
                                DiasTrabajadosQuincena30 = dias_corregidos
                            Else
                                DiasTrabajadosQuincena30 = 15
                            End If
                    End Select
                End If
            Else
                DiasTrabajadosQuincena30 = 0
            End If
        Else
            DiasTrabajadosQuincena30 = 0
        End If
    End Function
    '##################################################################################################################
    Private Shared Function CuantosDiasTieneElmes(ByVal anio As Integer, ByVal mes As Integer) As Integer
        CuantosDiasTieneElmes = 0
        ' Day 0 of the next month is the last day of this month. For example, anio 2024 and mes 2
        ' give 29.
        CuantosDiasTieneElmes = Day(DateSerial(anio, mes + 1, 0))
    End Function
    '##################################################################################################################
    Public Shared Function Faltas(legajo As Long, anio As Short, mes As Short, tipo As Short) As Integer
        Faltas = 0
        '########
        Using oSqlConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oSqlConnection.Open()
            Using oSqlCommand As New SqlCommand("SELECT COUNT(*) FROM LEGAJOS_FALTAS WHERE LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND TIPO = @TIPO", oSqlConnection)
                oSqlCommand.Parameters.AddWithValue("@LEGAJO", legajo)
                oSqlCommand.Parameters.AddWithValue("@ANIO", anio)
                oSqlCommand.Parameters.AddWithValue("@MES", mes)
                oSqlCommand.Parameters.AddWithValue("@TIPO", tipo)
                ' COUNT(*) always returns exactly one row, so the scalar is never null. The Object
                ' it returns is converted implicitly to the Integer result.
                Faltas = oSqlCommand.ExecuteScalar
            End Using
        End Using

    End Function
    '##################################################################################################################

End Class
