''' <summary>
''' Payroll date and attendance helpers (the rounding and Anios are in Module2). Each database function opens and closes its own connection on
''' every call.
''' </summary>
Public Module Module1

    ''' <summary>
    ''' Sums MONTO for one legajo and concept code over an inclusive range of months. Each period is
    ''' compared as a six-character year-plus-month string, built the same way on both sides. For
    ''' example, anio 2023 and mes 3 gives "202303". The SQL side pads MES with zeros to two digits,
    ''' so string order matches calendar order while years have four digits.
    ''' </summary>
    Public Function TotalConceptoLegajoPeriodo(ByVal legajo As Long, ByVal codigo As Integer, ByVal anio_desde As Short, ByVal mes_desde As Short, ByVal anio_hasta As Short, ByVal mes_hasta As Short) As Decimal
        TotalConceptoLegajoPeriodo = 0

        Using oConexion As SqlClient.SqlConnection = New SqlClient.SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oConexion.Open()
            Using oComando As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT SUM(MONTO) AS SUMA FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LEGAJO = @legajo AND CODIGO = @codigo AND LTRIM(STR(ANIO)) + RIGHT('00' + LTRIM(MES),2) >= @periodo_desde AND LTRIM(STR(ANIO)) + RIGHT('00' + LTRIM(MES),2) <= @periodo_hasta", oConexion)
                oComando.Parameters.AddWithValue("@legajo", legajo)
                oComando.Parameters.AddWithValue("@codigo", codigo)
                oComando.Parameters.AddWithValue("@periodo_desde", anio_desde.ToString & Format(mes_desde, "00"))
                oComando.Parameters.AddWithValue("@periodo_hasta", anio_hasta.ToString & Format(mes_hasta, "00"))
                Dim oDataReader As SqlClient.SqlDataReader = oComando.ExecuteReader
                ' SUM over no matching rows still returns one row, holding NULL, so the DBNull
                ' test is what turns "no receipts in range" into 0.
                If oDataReader.Read = True AndAlso Not IsDBNull(oDataReader("suma")) Then
                    TotalConceptoLegajoPeriodo = Decimal.Parse(oDataReader("suma").ToString)
                Else
                    TotalConceptoLegajoPeriodo = 0
                End If
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Returns whole years of seniority at the end of the given month. It counts complete months
    ''' since INGRESO, adds the stored ANTIGUEDAD_ACUMULADA and subtracts unpaid leave converted at
    ''' 360 days per year. For example, INGRESO 2020-03-15 with anio 2023 and mes 2 gives 35 months,
    ''' which is 2.92 years, so the result is 2 when the other terms are 0.
    ''' </summary>
    Public Function AntiguedadLegajo(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short) As Integer
        Dim fecha_ingreso As Date
        Dim fecha_hasta As Date
        Dim meses As Double
        Dim antiguedad_acumulada As Decimal
        Dim dias_licencia_sin_goce As Integer
        Dim anios_licencia_sin_goce As Double

        Using oConexion As SqlClient.SqlConnection = New SqlClient.SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oConexion.Open()
            Using oComando As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT INGRESO, ANTIGUEDAD_ACUMULADA FROM LEGAJOS WHERE LEGAJO = @legajo", oConexion)
                oComando.Parameters.AddWithValue("@legajo", legajo)
                Dim oDataReader As SqlClient.SqlDataReader = oComando.ExecuteReader
                oDataReader.Read()
                fecha_ingreso = oDataReader("ingreso")
                antiguedad_acumulada = oDataReader("antiguedad_acumulada")
                oDataReader.Close()
            End Using
        End Using

        ' Day 0 of the following month rolls back to the last day of mes. This also works for
        ' December, because DateSerial(anio, 13, 0) is December 31 of anio.
        fecha_hasta = DateSerial(anio, mes + 1, 0)

        ' DateDiff counts month boundaries crossed rather than whole months, so the next line takes
        ' one off when the end day falls before the hire day.
        meses = DateDiff("m", fecha_ingreso, fecha_hasta)
        If Format(fecha_hasta, "dd") < Format(fecha_ingreso, "dd") Then meses -= 1

        ' Unpaid leave is counted from the hire date up to the same month end, so leave before
        ' hiring is never subtracted.
        dias_licencia_sin_goce = DiasLicenciaSinGoce(legajo, fecha_ingreso, DateSerial(anio, mes + 1, 0))
        ' Days become years on a 30-day month and 12-month year, so 90 days of leave is 0.25
        ' years.
        anios_licencia_sin_goce = dias_licencia_sin_goce / 30 / 12

        ' Int floors the decimal sum, so any fraction of a year is dropped rather than rounded.
        Return Int(CDec((meses / 12) + antiguedad_acumulada - anios_licencia_sin_goce))
    End Function

    ''' <summary>
    ''' Computes age in completed years between two dates. DateDiff("yyyy") counts calendar-year
    ''' boundaries crossed, so one year comes off when Hasta's month-day falls before Desde's. For
    ''' example, Desde 2000-06-10 and Hasta 2024-06-09 give 24, then 23 because "0609" &lt; "0610".
    ''' </summary>
    Public Function CalculaEdad(ByVal Desde As Date, ByVal Hasta As Date) As Short

        Dim Retorno As Short = 0

        Retorno = DateDiff("yyyy", Desde, Hasta)

        ' Zero-padded "MMdd" strings compare in calendar order. Someone born on 0229 is not
        ' counted a year older in a non-leap year until March 1.
        If Format(Hasta, "MMdd") < Format(Desde, "MMdd") Then
            Retorno = Retorno - 1
        End If

        CalculaEdad = Retorno

    End Function

    ''' <summary>
    ''' Clips a start date to a period. A start inside the period is kept, a start on or before the
    ''' period start becomes the period start, and a start after the period end gives Nothing.
    ''' Nothing is Date's default value, which callers test for to mean "no overlap".
    ''' </summary>
    Public Function CalculaFechaDesdeComputable(ByVal fecha_inicial As Date, ByVal fecha_periodo_desde As Date, ByVal fecha_periodo_hasta As Date) As Date
        If fecha_inicial > fecha_periodo_desde Then
            If fecha_inicial <= fecha_periodo_hasta Then
                CalculaFechaDesdeComputable = fecha_inicial
            Else
                CalculaFechaDesdeComputable = Nothing
            End If
        Else
            CalculaFechaDesdeComputable = fecha_periodo_desde
        End If
    End Function

    ''' <summary>
    ''' Clips an end date to a period. Nothing, meaning no end date, becomes fecha_hasta, and so
    ''' does any date on or after it. A date inside the range is kept, and a date before fecha_desde
    ''' gives Nothing, which callers treat as no overlap.
    ''' </summary>
    Public Function CalculaFechaHastaComputable(ByVal fecha As Date, ByVal fecha_desde As Date, ByVal fecha_hasta As Date) As Date
        If fecha = Nothing Then
            CalculaFechaHastaComputable = fecha_hasta
            Exit Function
        End If

        If fecha < fecha_hasta Then
            If fecha >= fecha_desde Then
                CalculaFechaHastaComputable = fecha
            Else
                CalculaFechaHastaComputable = Nothing
            End If
        Else
            CalculaFechaHastaComputable = fecha_hasta
        End If
    End Function

    ''' <summary>
    ''' Counts calendar days of TIPO 2 leave that fall inside desde..hasta, both ends inclusive.
    ''' Each matching leave is clipped to the window before its days are added.
    ''' </summary>
    Public Function DiasLicenciaSinGoce(ByVal legajo As Long, ByVal desde As Date, ByVal hasta As Date) As Integer
        DiasLicenciaSinGoce = 0
        ' Date.MaxValue is the sentinel other code uses for "no start date", so it short-circuits
        ' to 0 without a query.
        If desde = Date.MaxValue Then
            DiasLicenciaSinGoce = 0
            Exit Function
        End If

        If desde > hasta Then
            DiasLicenciaSinGoce = 0
            Exit Function
        End If

        ' The bounds are sent as unseparated yyyyMMdd strings, a form SQL Server reads as a date
        ' whatever the session language.
        Dim Desde_ As String = Format(desde, "yyyyMMdd")
        Dim Hasta_ As String = Format(hasta, "yyyyMMdd")

        Using oConexion As SqlClient.SqlConnection = New SqlClient.SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oConexion.Open()
            ' The WHERE clause keeps every leave that overlaps the window, including leaves that
            ' begin before it or end after it.
            Using oComando As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT * FROM LEGAJOS_LICENCIAS WHERE LEGAJO = @legajo AND TIPO = 2 AND DESDE <= @hasta AND HASTA >= @desde ORDER BY DESDE", oConexion)
                oComando.Parameters.AddWithValue("@legajo", legajo)
                oComando.Parameters.AddWithValue("@hasta", Hasta_)
                oComando.Parameters.AddWithValue("@desde", Desde_)
                Dim oDataReader As SqlClient.SqlDataReader = oComando.ExecuteReader
                While oDataReader.Read
                    Dim desde_licencia As Date = oDataReader("desde")
                    Dim hasta_licencia As Date = oDataReader("hasta")

                    Dim desde_licencia_corregido As Date
                    Dim hasta_licencia_corregido As Date

                    If desde_licencia > desde Then
                        desde_licencia_corregido = desde_licencia
                    Else
                        desde_licencia_corregido = desde
                    End If

                    If hasta_licencia > hasta Then
                        hasta_licencia_corregido = hasta
                    Else
                        hasta_licencia_corregido = hasta_licencia
                    End If

                    ' The +1 makes the count inclusive. For example, a leave from 2023-03-10 to
                    ' 2023-04-05 against a March window is clipped to the 10th through the 31st,
                    ' which gives 22 days.
                    DiasLicenciaSinGoce += DateDiff(DateInterval.Day, desde_licencia_corregido, hasta_licencia_corregido) + 1
                End While
                oDataReader.Close()
            End Using
        End Using

        Return DiasLicenciaSinGoce
    End Function

    ''' <summary>
    ''' Returns the inclusive number of days the employee was on the payroll within
    ''' periodo_desde..periodo_hasta. INGRESO and EGRESO are clipped to the period, and
    ''' Date.MaxValue or Nothing marks that no part of the period is covered.
    ''' </summary>
    Public Function DiasActivoLegajo(ByVal legajo As Long, ByVal periodo_desde As Date, ByVal periodo_hasta As Date) As Integer
        Dim legajo_desde As Date
        Dim legajo_hasta As Date
        Using oConexion As SqlClient.SqlConnection = New SqlClient.SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oConexion.Open()
            Using oComando As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT INGRESO, EGRESO FROM LEGAJOS WHERE LEGAJO = @legajo", oConexion)
                oComando.Parameters.AddWithValue("@legajo", legajo)
                Dim oDataReader As SqlClient.SqlDataReader = oComando.ExecuteReader
                oDataReader.Read()
                ' A hire date after periodo_hasta sets the Date.MaxValue sentinel, which skips the
                ' exit-date branch. legajo_hasta then keeps its default Nothing.
                If CDate(oDataReader("ingreso")) < periodo_desde Then
                    legajo_desde = periodo_desde
                ElseIf CDate(oDataReader("ingreso")) <= periodo_hasta Then
                    legajo_desde = oDataReader("ingreso")
                Else
                    legajo_desde = Date.MaxValue
                    DiasActivoLegajo = 0
                End If
                If legajo_desde <> Date.MaxValue Then
                    ' A NULL EGRESO means the employee is still active, so the period end is used.
                    If Not IsDBNull(oDataReader("egreso")) Then
                        If CDate(oDataReader("egreso")) > periodo_hasta Then
                            legajo_hasta = periodo_hasta
                        ElseIf CDate(oDataReader("egreso")) >= periodo_desde Then
                            legajo_hasta = oDataReader("egreso")
                        Else
                            legajo_hasta = Nothing
                            DiasActivoLegajo = 0
                        End If
                    Else
                        legajo_hasta = periodo_hasta
                    End If
                End If
                oDataReader.Close()
            End Using
        End Using
        ' Both sentinels must be absent. For example, INGRESO 2023-03-10 with no EGRESO over March
        ' gives March 10 to March 31, which is 22 days.
        If legajo_desde <> Date.MaxValue And legajo_hasta <> Nothing Then
            Return DateDiff(DateInterval.Day, legajo_desde, legajo_hasta) + 1
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Adds DiasTrabajadosMes30 for months 1 to 6 when semestre is 1, and for months 7 to 12 for
    ''' any other value. The cargo argument is passed on as the legajo.
    ''' </summary>
    Public Function DiasTrabajadosSemestreCargo30(ByVal cargo As Long, ByVal anio As Short, ByVal semestre As Byte) As Integer
        DiasTrabajadosSemestreCargo30 = 0
        If semestre = 1 Then
            For x As Short = 1 To 6
                DiasTrabajadosSemestreCargo30 += DiasTrabajadosMes30(cargo, anio, x)
            Next x
        Else
            For x As Short = 7 To 12
                DiasTrabajadosSemestreCargo30 += DiasTrabajadosMes30(cargo, anio, x)
            Next x
        End If
    End Function

    ''' <summary>
    ''' Returns the days worked in a month on a 30-day payroll basis. If either BrimeLin check is
    ''' True, the result is the sum of the two stored quantities. Otherwise it is computed from hire
    ''' and exit dates minus unpaid leave.
    ''' </summary>
    Public Function DiasTrabajadosMes30(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short) As Integer
        Dim dias_trabajados As Integer = 0

        ' Or evaluates both checks, so each existence test is always called.
        If Not (BrimeLin.oLEGAJOS_DIAS_TRABAJADOS.EXISTE(legajo, anio, mes) Or BrimeLin.oLEGAJOS.EXISTE_DIAS_FERIADOS(legajo, anio, mes)) Then
            Dim legajo_desde As Date
            Dim legajo_hasta As Date
            Using oConexion As SqlClient.SqlConnection = New SqlClient.SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                oConexion.Open()
                Using oComando As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT INGRESO, EGRESO FROM LEGAJOS WHERE LEGAJO = @legajo", oConexion)
                    oComando.Parameters.AddWithValue("@legajo", legajo)
                    Dim oDataReader As SqlClient.SqlDataReader = oComando.ExecuteReader
                    oDataReader.Read()
                    legajo_desde = oDataReader("ingreso")
                    If Not IsDBNull(oDataReader("egreso")) Then
                        legajo_hasta = oDataReader("egreso")
                    Else
                        legajo_hasta = Nothing
                    End If
                    oDataReader.Close()
                End Using
            End Using
            ' The month window runs from day 1 to day 0 of the next month, which is the last day.
            ' Both hire and exit dates are clipped to it.
            Dim fecha_desde_computable As Date = CalculaFechaDesdeComputable(legajo_desde, DateSerial(anio, mes, 1), DateSerial(anio, mes + 1, 0))
            Dim fecha_hasta_computable As Date = CalculaFechaHastaComputable(legajo_hasta, DateSerial(anio, mes, 1), DateSerial(anio, mes + 1, 0))
            ' A Nothing from either clip means the employee was not on the payroll in that month,
            ' so the result is 0.
            If fecha_desde_computable <> Nothing And fecha_hasta_computable <> Nothing Then
                Dim dias_corridos As Integer = DateDiff(DateInterval.Day, fecha_desde_computable, fecha_hasta_computable) + 1
                Dim dias_licencia_sin_goce As Integer = DiasLicenciaSinGoce(legajo, fecha_desde_computable, fecha_hasta_computable)
                Dim dias_trabajados_mes As Integer = dias_corridos - dias_licencia_sin_goce
                If dias_trabajados_mes > 0 Then
                    ' Days are normalised to a 30-day month. A full month of 31, 29 or 28 days
                    ' counts as 30, and only partial months keep their real count. For example, a
                    ' full February 2023 gives 28, which becomes 30. Hiring on February 15 gives
                    ' 14, which stays 14. Thirty or more days in March is capped at 30.
                    Select Case Day(DateSerial(anio, mes + 1, 0))
                        Case 31
                            If dias_trabajados_mes < 30 Then
                                dias_trabajados = dias_trabajados_mes
                            Else
                                dias_trabajados = 30
                            End If

                        Case 30
                            dias_trabajados = dias_trabajados_mes
                        Case 29
                            If dias_trabajados_mes < 29 Then
                                dias_trabajados = dias_trabajados_mes
                            Else
                                dias_trabajados = 30
                            End If
                        Case 28
                            If dias_trabajados_mes < 28 Then
                                dias_trabajados = dias_trabajados_mes
                            Else
                                dias_trabajados = 30
                            End If
                    End Select
                Else
                    dias_trabajados = 0
                End If
            Else
                dias_trabajados = 0
            End If
        Else
            dias_trabajados = BrimeLin.oLEGAJOS_DIAS_TRABAJADOS.SELECT_CANTIDAD(legajo, anio, mes) + BrimeLin.oLEGAJOS.SELECT_DIAS_FERIADOS_CANTIDAD(legajo, anio, mes)
        End If

        Return dias_trabajados
    End Function

    ''' <summary>
    ''' Works like DiasTrabajadosMes30 but for one fortnight. Quincena 1 covers days 1 to 15, and
    ''' any other value covers day 16 to the month end. There is no check for stored day counts.
    ''' </summary>
    Public Function DiasTrabajadosQuincena30(ByVal legajo As Long, ByVal anio As Integer, ByVal mes As Integer, ByVal quincena As Byte) As Integer

        DiasTrabajadosQuincena30 = 0

        Dim legajo_desde As Date
        Dim legajo_hasta As Date

        Using oConexion As SqlClient.SqlConnection = New SqlClient.SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oConexion.Open()

            Using oComando As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT INGRESO, EGRESO FROM LEGAJOS WHERE LEGAJO = @legajo", oConexion)
                oComando.Parameters.AddWithValue("@legajo", legajo)
                Dim oDataReader As SqlClient.SqlDataReader = oComando.ExecuteReader
                oDataReader.Read()

                legajo_desde = oDataReader("ingreso")
                If Not IsDBNull(oDataReader("egreso")) Then
                    legajo_hasta = oDataReader("egreso")
                Else
                    legajo_hasta = Nothing
                End If
                oDataReader.Close()
            End Using
        End Using

        Dim periodo_desde As Date
        Dim periodo_hasta As Date

        If quincena = 1 Then
            periodo_desde = DateSerial(anio, mes, 1)
            periodo_hasta = DateSerial(anio, mes, 15)
        Else
            periodo_desde = DateSerial(anio, mes, 16)
            periodo_hasta = DateSerial(anio, mes + 1, 0)
        End If

        Dim fecha_desde_computable As Date = CalculaFechaDesdeComputable(legajo_desde, periodo_desde, periodo_hasta)
        ' The exit date is clipped against the already-clipped start rather than the fortnight
        ' start. An exit before that start gives Nothing, and the result is 0.
        Dim fecha_hasta_computable As Date = CalculaFechaHastaComputable(legajo_hasta, fecha_desde_computable, periodo_hasta)

        If fecha_desde_computable <> Nothing And fecha_hasta_computable <> Nothing Then
            Dim dias_corridos As Integer = DateDiff(DateInterval.Day, fecha_desde_computable, fecha_hasta_computable) + 1
            Dim dias_licencia_sin_goce As Integer = DiasLicenciaSinGoce(legajo, fecha_desde_computable, fecha_hasta_computable)
            Dim dias_trabajados_mes As Integer = dias_corridos - dias_licencia_sin_goce
            If dias_trabajados_mes > 0 Then
                ' The first fortnight always has 15 calendar days, so its count is returned
                ' unchanged.
                If quincena = 1 Then
                    DiasTrabajadosQuincena30 = dias_trabajados_mes
                Else
                    ' The second fortnight is scaled so that it pairs with the first to make 30.
                    ' In a 31-day month the half has 16 days, and 16 worked days gives 15 while
                    ' exactly 15 gives 14. In February the half has 14 or 13 days, and working all
                    ' of it gives 15.
                    Select Case Day(periodo_hasta)
                        Case 31
                            If dias_trabajados_mes < 15 Then
                                DiasTrabajadosQuincena30 = dias_trabajados_mes
                            Else
                                If dias_trabajados_mes = 15 Then
                                    DiasTrabajadosQuincena30 = 14
                                Else
                                    DiasTrabajadosQuincena30 = 15
                                End If
                            End If

                        Case 30
                            DiasTrabajadosQuincena30 = dias_trabajados_mes
                        Case 29
                            If dias_trabajados_mes < 14 Then
                                DiasTrabajadosQuincena30 = dias_trabajados_mes
                            Else
                                DiasTrabajadosQuincena30 = 15
                            End If
                        Case 28
                            If dias_trabajados_mes < 13 Then
                                DiasTrabajadosQuincena30 = dias_trabajados_mes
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
    ''' <summary>
    ''' Uses the day-0 rollover to return the month's length. For example, anio 2024 and mes 2 gives
    ''' 29.
    ''' </summary>
    Private Function CuantosDiasTieneElmes(ByVal anio As Integer, ByVal mes As Integer) As Integer

        Return Day(DateSerial(anio, mes + 1, 0))

    End Function
    ''' <summary>
    ''' Counts LEGAJOS_FALTAS rows for one legajo, month and absence type. The Short arguments are
    ''' sent as Integer values, and the scalar COUNT is converted to the Integer result.
    ''' </summary>
    Public Function Faltas(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short, ByVal tipo As Short) As Integer
        Faltas = 0
        Using oConexion As SqlClient.SqlConnection = New SqlClient.SqlConnection(BrimeLin.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oConexion.Open()
            Using oComando As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT COUNT(*) FROM LEGAJOS_FALTAS WHERE LEGAJO = @legajo AND ANIO = @anio AND MES = @mes AND TIPO = @tipo", oConexion)
                oComando.Parameters.AddWithValue("@legajo", legajo)
                oComando.Parameters.AddWithValue("@anio", CInt(anio))
                oComando.Parameters.AddWithValue("@mes", CInt(mes))
                oComando.Parameters.AddWithValue("@tipo", CInt(tipo))
                Faltas = oComando.ExecuteScalar
            End Using
        End Using
    End Function


End Module
