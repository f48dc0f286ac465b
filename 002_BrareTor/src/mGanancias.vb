' Computes income-tax deductions for an employee (legajo) in a fiscal period by reading SQL Server
' tables and adding the amounts. Periods are passed and compared as "yyyy/MM" text, so a range
' from "yyyy/01" to the given period covers the fiscal year up to that month, because zero-padded
' strings sort in date order. Most queries open their own connection through
' CADENA_CONEXION_SQLSERVER from Module1; the family lookups instead reuse the connection of the
' outer reader. The functions keep no shared state and can be called in any order.
Imports BrimeLin.Module1
Imports System.Data.SqlClient

Public Module mGanancias
    ''' <summary>
    ''' Returns the MINIMO column of the GANANCIAS_DEDUCCIONES row whose PERIODO equals the given
    ''' period; a null period is sent as an empty string rather than DBNull.
    ''' </summary>
    Public Function DeduccionMinimoNoImponible(periodo_fiscal As String) As Decimal
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlCommand("SELECT MINIMO FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @periodo", cn)
                cm.Parameters.AddWithValue("@periodo", If(periodo_fiscal, ""))
                Dim dr As SqlDataReader = cm.ExecuteReader
                ' The result of Read is not checked, so a period with no row makes the item read
                ' throw instead of returning zero; a NULL MINIMO also cannot convert to Decimal.
                dr.Read()
                DeduccionMinimoNoImponible = dr.Item(0)
                dr.Close()
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Adds three amounts: the ESPECIAL value of the period's row in GANANCIAS_DEDUCCIONES, then
    ''' the sums of ESPECIAL and of MONTO from LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES for this
    ''' legajo from January of the same year up to the period.
    ''' </summary>
    Public Function DeduccionEspecial(legajo As Long, periodo_fiscal As String) As Decimal
        DeduccionEspecial = 0
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlCommand("SELECT ESPECIAL FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @periodo", cn)
                cm.Parameters.AddWithValue("@periodo", If(periodo_fiscal, ""))
                Dim dr As SqlDataReader = cm.ExecuteReader
                dr.Read()
                ' The column is fetched by name, and SqlDataReader falls back to a
                ' case-insensitive match, so "especial" finds ESPECIAL.
                DeduccionEspecial = dr.Item("especial")
                dr.Close()
            End Using
        End Using

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlCommand("SELECT SUM(ESPECIAL) AS SUMA_ESPECIAL FROM LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES WHERE LEGAJO = @legajo AND PERIODO >= @desde AND PERIODO <= @periodo", cn)
                cm.Parameters.AddWithValue("@legajo", legajo)
                ' The first four characters give the year, so "2023/07" yields a lower bound of
                ' "2023/01" and the inclusive text range spans January to July.
                cm.Parameters.AddWithValue("@desde", Left(periodo_fiscal, 4) & "/01")
                cm.Parameters.AddWithValue("@periodo", If(periodo_fiscal, ""))
                Dim dr As SqlDataReader = cm.ExecuteReader
                ' SUM over no matching rows still returns one row holding NULL, so the DBNull
                ' check keeps an empty range from adding anything or throwing.
                If dr.Read Then
                    If Not IsDBNull(dr.Item("suma_especial")) Then
                        DeduccionEspecial += dr.Item("suma_especial")
                    End If
                End If
                dr.Close()
            End Using
        End Using

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' Same legajo and period range as the previous query, summing MONTO; the alias is
            ' reused so the same column name is read below.
            Using cm As New SqlCommand("SELECT SUM(MONTO) AS SUMA_ESPECIAL FROM LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES WHERE LEGAJO = @legajo AND PERIODO >= @desde AND PERIODO <= @periodo", cn)
                cm.Parameters.AddWithValue("@legajo", legajo)
                cm.Parameters.AddWithValue("@desde", Left(periodo_fiscal, 4) & "/01")
                cm.Parameters.AddWithValue("@periodo", If(periodo_fiscal, ""))
                Dim dr As SqlDataReader = cm.ExecuteReader
                If dr.Read Then
                    If Not IsDBNull(dr.Item("suma_especial")) Then
                        DeduccionEspecial += dr.Item("suma_especial")
                    End If
                End If
                dr.Close()
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Adds the MONTO total of receipt concepts with TIPO_GANANCIAS 101 for this legajo from
    ''' January to the period, plus the same year-to-date SUM(ESPECIAL) from
    ''' LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES that DeduccionEspecial also adds.
    ''' </summary>
    Public Function IncrementoDeduccionEspecial(legajo As Long, periodo_fiscal As String) As Decimal
        IncrementoDeduccionEspecial = 0

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' ANIO and MES are rebuilt into the same "yyyy/MM" text as the parameters: ANIO 2023
            ' and MES 7 give "2023/07", with RIGHT('00' + ..., 2) padding the month so text
            ' comparison follows month order.
            Using cm As New SqlCommand("SELECT SUM(MONTO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) >= @desde AND LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) <= @periodo AND LEGAJO = @legajo AND TIPO_GANANCIAS = " & 101, cn)
                cm.Parameters.AddWithValue("@desde", Left(periodo_fiscal, 4) & "/01")
                cm.Parameters.AddWithValue("@periodo", If(periodo_fiscal, ""))
                cm.Parameters.AddWithValue("@legajo", legajo)
                Dim dr As SqlDataReader = cm.ExecuteReader
                If dr.Read Then
                    If Not IsDBNull(dr.Item(0)) Then
                        IncrementoDeduccionEspecial += dr.Item(0)
                    End If
                End If
                dr.Close()
            End Using
        End Using

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlCommand("SELECT SUM(ESPECIAL) FROM LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES WHERE LEGAJO = @legajo AND PERIODO >= @desde AND PERIODO <= @periodo", cn)
                cm.Parameters.AddWithValue("@legajo", legajo)
                cm.Parameters.AddWithValue("@desde", Left(periodo_fiscal, 4) & "/01")
                cm.Parameters.AddWithValue("@periodo", If(periodo_fiscal, ""))
                Dim dr As SqlDataReader = cm.ExecuteReader
                If dr.Read Then
                    If Not IsDBNull(dr.Item(0)) Then
                        IncrementoDeduccionEspecial += dr.Item(0)
                    End If
                End If
                dr.Close()
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Sums, per declared family member, the difference between GANANCIAS_DEDUCCIONES amounts at
    ''' the last and first covered months, grouped into children, spouse and other relatives.
    ''' anio_fiscal and mes_fiscal bound the covered months; anio_activo and mes_activo only filter
    ''' which declaration rows are read.
    ''' </summary>
    Public Function DeduccionCargasFamilia(legajo As Long, anio_fiscal As Short, mes_fiscal As Short,
                                           anio_activo As Short, mes_activo As Short) As Decimal
        DeduccionCargasFamilia = 0
        Dim hijos As Decimal = 0, conyuge As Decimal = 0, familiar As Decimal = 0

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlCommand("SELECT * FROM LEGAJOS_F572_DEDUCCIONES_FAMILIA WHERE LEGAJO = @legajo AND EJERCICIO = @ejercicio AND PERIODO <= @periodo", cn)
                cm.Parameters.AddWithValue("@legajo", legajo)
                ' Str adds a leading space for non-negative numbers, which LTrim removes, so 2023
                ' becomes "2023".
                cm.Parameters.AddWithValue("@ejercicio", LTrim(Str(anio_fiscal)))
                ' Rows declared in any period up to the active month are read; anio_activo 2023
                ' and mes_activo 7 give "2023/07".
                cm.Parameters.AddWithValue("@periodo", Format(anio_activo, "0000") & "/" & Format(mes_activo, "00"))
                Dim dr As SqlDataReader = cm.ExecuteReader
                ' Each declared row is handled on its own, so several rows with the same
                ' parentesco are all added to that group's subtotal.
                Do While dr.Read
                    ' The three branches follow the same steps and differ only in the
                    ' GANANCIAS_DEDUCCIONES column read and the subtotal they add to.
                    Select Case dr.Item("parentesco").ToString
                        Case "HIJO"
                            Dim deduccion_inicial As Decimal = 0
                            ' An alta in an earlier year counts from January; otherwise only the
                            ' month of fecha_alta and fecha_baja is used.
                            Dim mes_alta As Integer = Month(dr.Item("fecha_alta"))
                            If Year(dr.Item("fecha_alta")) < anio_fiscal Then mes_alta = 1
                            ' With an alta in February or later, the amount recorded for the month
                            ' before the alta is subtracted; an alta in January or an earlier year
                            ' leaves the starting amount at zero.
                            If mes_alta > 1 Then
                                ' This command runs on cn while dr is still open, which SqlClient
                                ' permits only when the connection string enables multiple active
                                ' result sets.
                                Using cm1 As New SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @periodo", cn)
                                    cm1.Parameters.AddWithValue("@periodo", anio_fiscal & "/" & Format(mes_alta - 1, "00"))
                                    Dim dr1 As SqlDataReader = cm1.ExecuteReader
                                    dr1.Read()
                                    deduccion_inicial = dr1.Item("hijo")
                                    dr1.Close()
                                End Using
                            Else
                                deduccion_inicial = 0
                            End If
                            Dim deduccion_final As Decimal = 0, mes_baja As Integer = Month(dr.Item("fecha_baja"))
                            ' The end month is capped at mes_fiscal, so a baja later in the year
                            ' still stops at the month being computed.
                            If mes_baja > mes_fiscal Then mes_baja = mes_fiscal
                            ' Read is not checked here either: a missing GANANCIAS_DEDUCCIONES row
                            ' for the start or end month makes the item read throw.
                            Using cm1 As New SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @periodo", cn)
                                cm1.Parameters.AddWithValue("@periodo", anio_fiscal.ToString & "/" & Format(mes_baja, "00"))
                                Dim dr1 As SqlDataReader = cm1.ExecuteReader
                                dr1.Read()
                                deduccion_final = dr1.Item("hijo")
                                dr1.Close()
                            End Using

                            ' Example: alta in April, baja in December and mes_fiscal 7 give the
                            ' value at "yyyy/07" minus the value at "yyyy/03", which counts April
                            ' through July when the column holds running year totals.
                            hijos += deduccion_final - deduccion_inicial
                        ' Same steps as the HIJO branch, reading the conyuge column.
                        Case "CONYUGE"
                            Dim deduccion_inicial As Decimal = 0
                            Dim mes_alta As Integer = Month(dr.Item("fecha_alta"))
                            If Year(dr.Item("fecha_alta")) < anio_fiscal Then mes_alta = 1
                            If mes_alta > 1 Then
                                Using cm1 As New SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @periodo", cn)
                                    cm1.Parameters.AddWithValue("@periodo", anio_fiscal.ToString & "/" & Format(mes_alta - 1, "00"))
                                    Dim dr1 As SqlDataReader = cm1.ExecuteReader
                                    dr1.Read()
                                    deduccion_inicial = dr1.Item("conyuge")
                                    dr1.Close()
                                End Using
                            Else
                                deduccion_inicial = 0
                            End If
                            Dim deduccion_final As Decimal = 0, mes_baja As Integer = Month(dr.Item("fecha_baja"))
                            If mes_baja > mes_fiscal Then mes_baja = mes_fiscal
                            Using cm1 As New SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @periodo", cn)
                                cm1.Parameters.AddWithValue("@periodo", anio_fiscal.ToString & "/" & Format(mes_baja, "00"))
                                Dim dr1 As SqlDataReader = cm1.ExecuteReader
                                dr1.Read()
                                deduccion_final = dr1.Item("conyuge")
                                dr1.Close()
                            End Using

                            conyuge += deduccion_final - deduccion_inicial
                        ' Any other parentesco, including a NULL one, which ToString turns into an
                        ' empty string, is read from the familiar column.
                        Case Else
                            Dim deduccion_inicial As Decimal = 0
                            Dim mes_alta As Integer = Month(dr.Item("fecha_alta"))
                            If Year(dr.Item("fecha_alta")) < anio_fiscal Then mes_alta = 1
                            If mes_alta > 1 Then
                                Using cm1 As New SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @periodo", cn)
                                    cm1.Parameters.AddWithValue("@periodo", anio_fiscal.ToString & "/" & Format(mes_alta - 1, "00"))
                                    Dim dr1 As SqlDataReader = cm1.ExecuteReader
                                    dr1.Read()
                                    deduccion_inicial = dr1.Item("familiar")
                                    dr1.Close()
                                End Using
                            Else
                                deduccion_inicial = 0
                            End If
                            Dim deduccion_final As Decimal = 0, mes_baja As Integer = Month(dr.Item("fecha_baja"))
                            If mes_baja > mes_fiscal Then mes_baja = mes_fiscal
                            Using cm1 As New SqlCommand("SELECT * FROM GANANCIAS_DEDUCCIONES WHERE PERIODO = @periodo", cn)
                                cm1.Parameters.AddWithValue("@periodo", anio_fiscal.ToString & "/" & Format(mes_baja, "00"))
                                Dim dr1 As SqlDataReader = cm1.ExecuteReader
                                dr1.Read()
                                deduccion_final = dr1.Item("familiar")
                                dr1.Close()
                            End Using

                            familiar += deduccion_final - deduccion_inicial
                    End Select
                Loop
            End Using
        End Using
        ' The three subtotals stay separate only inside the loop; the caller receives their sum.
        DeduccionCargasFamilia = hijos + conyuge + familiar

    End Function

End Module
