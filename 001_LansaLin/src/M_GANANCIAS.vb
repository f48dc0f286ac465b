' Income-tax withholding helpers that take the current employee from M_LEGAJOS.LEGAJO and the
' settlement period from M_PERIODO, so both must be set before a call. Most functions create a
' calculator object, pass it the employee, a period, a settlement kind and usually the concept
' collection from M_CONCEPTOS, and return its amount. The deduction helpers instead call
' BrareTor.mGanancias with a "yyyy/MM" period key or query a table object for the current year.
' One function reads a yearly gross amount straight from the database.
Imports BrimeLin
Imports Melrilia_Tipos_SM.mTipos

Public Module M_GANANCIAS

    Public Function RTGA() As Decimal
        Dim resultado As Decimal

        Dim cgA As ClassGanancias = Nothing

        cgA = New ClassGanancias
        ' Monthly calculation for the current period, using the concepts already collected for
        ' this settlement.
        resultado = cgA.Calcular(M_LEGAJOS.LEGAJO, M_PERIODO.ANIO, M_PERIODO.MES, TiposLiquidacionGananciasENUM.Mensual, M_CONCEPTOS.ColeccionConceptosLiquidacion, False)
        cgA = Nothing

        Return resultado
    End Function

    Public Function IMGA(p_anio As Short, p_mes As Short) As Decimal
        Dim importete As Decimal

        Dim clase As ClassGanancias2021 = Nothing
        clase = New ClassGanancias2021()
        ' Unlike the other calculators, year and month come from the arguments rather than from
        ' M_PERIODO.
        importete = clase.Impuesto(M_LEGAJOS.LEGAJO, p_anio, p_mes, TiposLiquidacionGananciasENUM.Mensual, M_CONCEPTOS.ColeccionConceptosLiquidacion)
        clase = Nothing

        Return importete
    End Function

    Public Function RTGAEJAN() As Decimal
        Dim resultado As Decimal
        Dim cg As ClassGanancias2024
        cg = New ClassGanancias2024


        ' Annual recalculation of the prior year's December, with no concept collection: period
        ' 2025 runs year 2024, month 12.
        resultado = cg.Calcular(M_LEGAJOS.LEGAJO, M_PERIODO.ANIO - 1, 12, TiposLiquidacionGananciasENUM.ANUAL, Nothing, False)
        cg = Nothing


        Return resultado
    End Function

    Public Function RTGAFN() As Decimal
        Dim resultado As Decimal
        Dim cg As ClassGanancias
        ' Date.MaxValue on the egress date means none was recorded, which stops the final
        ' calculation with an error.
        If (M_LEGAJOS.EGRE <> Date.MaxValue) Then
            ' Both sides are zero-padded year/month strings, so text comparison orders them by
            ' date: an egress in "2024/03" passes when liquidating "2024/05" and fails for
            ' "2024/02".
            If (Format(M_LEGAJOS.EGRE, "yyyy/MM") <= Format(M_PERIODO.ANIO, "0000") & "/" & Format(M_PERIODO.MES, "00")) Then
                cg = New ClassGanancias


                ' The final settlement covers December of the egress year, not the current period.
                resultado = cg.Calcular(M_LEGAJOS.LEGAJO, Year(M_LEGAJOS.EGRE), 12, TiposLiquidacionGananciasENUM.FINAL, M_CONCEPTOS.ColeccionConceptosLiquidacion, False)
                cg = Nothing

            Else

                Throw New Exception("Liquidación final de retención de ganancias. La fecha de Egreso no está correcta. La fecha (año y mes) debe ser antes o igual al período que está liquidando")

            End If
        Else
            Throw New Exception("Liquidación final de retención de ganancias. No se especificó la fecha de egreso en el legajo.")
        End If
        'retencion ganancias final


        Return resultado
    End Function

    Public Function DMNI() As Decimal
        ' The period key is a four-digit year, a slash and a two-digit month, so 2024 and 5 give
        ' "2024/05".
        DMNI = BrareTor.mGanancias.DeduccionMinimoNoImponible(Format(M_PERIODO.ANIO, "0000") & "/" & Format(M_PERIODO.MES, "00"))
    End Function

    Public Function DESP() As Decimal
        DESP = BrareTor.mGanancias.DeduccionEspecial(M_LEGAJOS.LEGAJO, Format(M_PERIODO.ANIO, "0000") & "/" & Format(M_PERIODO.MES, "00"))
    End Function

    Public Function INDE() As Decimal
        INDE = BrareTor.mGanancias.IncrementoDeduccionEspecial(M_LEGAJOS.LEGAJO, Format(M_PERIODO.ANIO, "0000") & "/" & Format(M_PERIODO.MES, "00"))
    End Function

    Public Function DCFA() As Decimal
        ' The current year and month are passed for both pairs of period arguments.
        DCFA = BrareTor.mGanancias.DeduccionCargasFamilia(M_LEGAJOS.LEGAJO, M_PERIODO.ANIO, M_PERIODO.MES, M_PERIODO.ANIO, M_PERIODO.MES)
    End Function
    Public Function RemuneracionBrutaGanancias(ByVal legajo As Long, ByVal ejercicio As Short) As Decimal
        Dim cons As String
        ' Concepts of type Descuento are subtracted and all others added, limited to two
        ' withholding categories: 1000 of earnings and 200 of discounts give 800. ISNULL returns 0
        ' when no rows match. The enum values are concatenated into the text as numbers, while
        ' employee and year are passed as parameters.
        cons = "
      SELECT 
      ISNULL(SUM(CASE WHEN TIPO <> " & TiposConceptoENUM.Descuento & " THEN MONTO ELSE -MONTO END), 0) 
      FROM LIQUIDACIONES_RECIBOS_CONCEPTOS 
      WHERE 
      LEGAJO = @LEGAJO AND 
      ANIO = @ANIO AND 
      (
         TIPO_GANANCIAS = " & CUsarEnCalculoGananciasDevenganENUM.DevengadoSinGanaciaMinimaPresuntaProyectivaRetencion & " OR 
         TIPO_GANANCIAS = " & CUsarEnCalculoGananciasDevenganENUM.SoloGananciaMinimaPresunta & ")"
        ' A new connection is opened and disposed on each call.
        Using cnx As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnx.Open()
            Using cmd As New SqlClient.SqlCommand(cons, cnx)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", ejercicio)
                RemuneracionBrutaGanancias = cmd.ExecuteScalar
            End Using
        End Using
    End Function

    Public Function TABLA_RG_5076_2022_01(ByVal remuneracion As Decimal) As Decimal
        ' Looks up the special deduction for the current year and the given remuneration in the
        ' table object.
        TABLA_RG_5076_2022_01 = oTABLA_RG_5076_2022_01.SELECT_DEDUCCION_ESPECIAL(M_PERIODO.ANIO, remuneracion)
    End Function

    Public Function TABLA_RG_5076_2022_06(ByVal remuneracion As Decimal) As Decimal
        TABLA_RG_5076_2022_06 = oTABLA_RG_5206_2022_06.SELECT_DEDUCCION_ESPECIAL(M_PERIODO.ANIO, remuneracion)
    End Function

    Public Function TABLA_RG_5076_2022_11(ByVal remuneracion As Decimal) As Decimal
        TABLA_RG_5076_2022_11 = oTABLA_RG_5076_2022_11.SELECT_DEDUCCION_ESPECIAL(M_PERIODO.ANIO, remuneracion)
    End Function

    Public Function TABLA_RG_DEDU_2023_01(ByVal remuneracion As Decimal) As Decimal
        TABLA_RG_DEDU_2023_01 = oTABLA_RG_DEDU_2023_01.SELECT_DEDUCCION_ESPECIAL(M_PERIODO.ANIO, remuneracion)
    End Function

    Public Function TABLA_RG_DEDU_2023_05(ByVal remuneracion As Decimal) As Decimal
        TABLA_RG_DEDU_2023_05 = oTABLA_RG_DEDU_2023_05.SELECT_DEDUCCION_ESPECIAL(M_PERIODO.ANIO, remuneracion)
    End Function

    Public Function TABLA_RG_DEDU_2023_08(ByVal remuneracion As Decimal) As Decimal
        TABLA_RG_DEDU_2023_08 = 0
    End Function

End Module
