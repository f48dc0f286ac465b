Imports System.Data.SqlClient
Imports System.IO
Imports BrimeLin

''' <summary>
''' The F.1357 declaration file for AFIP of the forms stored for a year, month and type (table
''' F1357): a header record (01) and, per employee, its data (02), remunerations (03), deductions
''' (04) and tax determination (05). Fields are fixed-width: texts left-aligned and space-padded,
''' numbers zero-padded, dates yyyyMMdd, amounts with two implied decimals in 15 positions (a
''' negative amount starts with "-"). The caller sets the PARAMETRO_ fields and calls Generar.
''' </summary>
Public Class oMovimientosF135DDJJ

    ''' <summary>
    ''' Shared state read only by Generar. ANIO, MES and TIPO pick the F1357 rows and, with
    ''' SECUENCIA, fill the header record. The values stay from one call to the next until the
    ''' caller overwrites them.
    ''' </summary>
    Public Shared PARAMETRO_ANIO As Short
    Public Shared PARAMETRO_MES As Short
    Public Shared PARAMETRO_TIPO As Melrilia_Tipos_SM.mTipos.TiposLiquidacionGananciasENUM
    ''' <summary>
    ''' A Byte, so 0 to 255, written in four digits, so 1 becomes 0001.
    ''' </summary>
    Public Shared PARAMETRO_SECUENCIA As Byte
    Public Shared PARAMETRO_ARCHIVO As String

    ''' <summary>
    ''' The order of each array is the order of its 15-character amounts in the record. These 33
    ''' give 495 characters after the CUIL, the 34 deductions give 510 and the 7 tax amounts give
    ''' 105. Each name must be a column of F1357, because reading a missing column from the DataRow
    ''' throws.
    ''' </summary>
    Private Shared ReadOnly CAMPOS_REMUNERACIONES As String() = {
        "REMUNERACION_BRUTA", "REMUNERACION_BRUTA_EVENTUAL", "REMUNERACION_SAC_1RACUOTA", "REMUNERACION_SAC_2DACUOTA",
        "REMUNERACION_HORAS_EXTRAS", "REMUNERACION_MOVILIDAD_VIATICOS", "REMUNERACION_MATERIAL_DIDACTICO", "REMUNERACION_BONOS_PRODUCTIVIDAD",
        "REMUNERACION_FALLO_CAJA", "REMUNERACION_EXENTO", "REMUNERACION_HORAS_EXTRAS_EXENTO", "REMUNERACION_MOVILIDAD_VIATICOS_EXENTO",
        "REMUNERACION_MATERIAL_DIDACTICO_EXENTO", "REMUNERACION_EXENTO_L27549", "REMUNERACION_BONOS_PRODUCTIVIDAD_EXENTO", "REMUNERACION_FALLO_CAJA_EXENTO",
        "REMUNERACION_COMPENSACION_GASTOS_TELETRABAJO_EXENTO", "REMUNERACION_SAC_1RACUOTA_EXENTO", "REMUNERACION_SAC_2DACUOTA_EXENTO",
        "REMUNERACION_EMPLEADORES_BRUTA", "REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL", "REMUNERACION_EMPLEADORES_SAC_1RACUOTA", "REMUNERACION_EMPLEADORES_SAC_2RACUOTA",
        "REMUNERACION_EMPLEADORES_HORAS_EXTRAS", "REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS", "REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO", "REMUNERACION_EMPLEADORES_EXENTO",
        "REMUNERACION_EMPLEADORES_HORAS_EXTRAS_EXENTO", "REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS_EXENTO", "REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO_EXENTO",
        "TOTAL_REMUNERACIONES_GRAVADO", "TOTAL_REMUNERACIONES_EXENTO", "TOTAL_REMUNERACIONES"}

    Private Shared ReadOnly CAMPOS_DEDUCCIONES As String() = {
        "DEDUCCION_JUBILACION", "DEDUCCION_OBRA_SOCIAL", "DEDUCCION_CUOTA_SINDICAL", "DEDUCCION_OTROS_DESCUENTOS",
        "DEDUCCION_EMPLEADORES_JUBILACION", "DEDUCCION_EMPLEADORES_OBRA_SOCIAL", "DEDUCCION_EMPLEADORES_CUOTA_SINDICAL", "DEDUCCION_EMPLEADORES_OTROS_DESCUENTOS",
        "DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES", "DEDUCCION_SEGURO_VIDA", "DEDUCCION_PLAN_RETIRO_PRIVADO", "DEDUCCION_CUOTAPARTES_FONDOS_INVERSION",
        "DEDUCCION_GASTOS_SEPELIO", "DEDUCCION_GASTOS_AMORTIZACION_RODADOS", "DEDUCCION_DONACIONES_FISCO", "DEDUCCION_HONORARIOS_MEDICOS",
        "DEDUCCION_INTERESES_HIPOTECARIOS", "DEDUCCION_APORTES_CAPITAL_SOCIAL", "DEDUCCION_APORTES_CAJA_PREVISION", "DEDUCCION_ALQUILER_VIVIENDA",
        "DEDUCCION_PERSONAL_DOMESTICO", "DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR", "DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO", "TOTAL_DEDUCCIONES",
        "DEDUCCION_GNI", "DEDUCCION_ESPECIAL", "DEDUCCION_ESPECIAL_UNO_LEY20628", "DEDUCCION_ESPECIAL_DOS_LEY20628", "DEDUCCION_ESPECIFICA",
        "DEDUCCION_FAMILIARES", "DEDUCCION_CONYUGE", "CANTIDAD_HIJOS", "DEDUCCION_HIJOS", "TOTAL_DEDUCCIONES_PERSONALES"}

    Private Shared ReadOnly CAMPOS_IMPUESTO As String() = {
        "IMPUESTO_REMUNERACION_NETA", "IMPUESTO_ALICUOTA_90", "IMPUESTO_ALICUOTA_SIN_HORAS", "IMPUESTO_DETERMINADO",
        "IMPUESTO_RETENIDO", "IMPUESTO_PAGOS_CUENTA", "IMPUESTO_SALDO"}

    Public Shared Sub Generar()
        Dim dt As New DataTable
        ' Sorting by NOMBRE and then LEGAJO sets the order of the employee groups in the file, and
        ' the header's count is the number of rows fetched here.
        Using da As New SqlDataAdapter("SELECT * FROM F1357 WHERE ANIO = @ANIO AND MES = @MES AND TIPO = @TIPO ORDER BY NOMBRE, LEGAJO", CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            da.SelectCommand.Parameters.AddWithValue("@ANIO", PARAMETRO_ANIO)
            da.SelectCommand.Parameters.AddWithValue("@MES", PARAMETRO_MES)
            da.SelectCommand.Parameters.AddWithValue("@TIPO", CInt(PARAMETRO_TIPO))
            da.Fill(dt)
        End Using

        ' False overwrites an existing file, and the text is written in the system's default
        ' encoding.
        Using sw As New StreamWriter(PARAMETRO_ARCHIVO, False, System.Text.Encoding.Default)
            ' Records end in CR LF whatever the platform's default line ending is.
            sw.NewLine = vbCrLf
            ' The header is 31 characters: 01, the employer's CUIT digits (11), year (4), month
            ' (2), the type as its integer (2), the sequence (4) and the employee count (6).
            sw.WriteLine("01" & Numero(oORGANIZACION.SELECT_PARAMETROS_CUIT(), 11) & Format(PARAMETRO_ANIO, "0000") & Format(PARAMETRO_MES, "00") & Format(CInt(PARAMETRO_TIPO), "00") & Format(PARAMETRO_SECUENCIA, "0000") & Format(dt.Rows.Count, "000000"))
            For Each r As DataRow In dt.Rows
                ' The CUIL comes from the legajo data, not from the F1357 row. It is stripped to
                ' digits and starts all four records of the employee.
                Dim cuil As String = Numero(oLEGAJOS.SELECT_CUIL(CLng(r("LEGAJO"))), 11)
                ' Record 02 is 83 characters: 2, CUIL 11, legajo 10, name 40, two dates of 8 each,
                ' months 2 and the two one-digit flags. NULL numbers and dates become zeros.
                sw.WriteLine("02" & cuil & Format(CLng(r("LEGAJO")), "0000000000") & Texto(r("NOMBRE"), 40) & Fecha(r("FECHA_DESDE")) & Fecha(r("FECHA_HASTA")) & Format(Valor(r("MESES")), "00") & Format(Valor(r("BENEFICIO")), "0") & Format(Valor(r("TRANSPORTE_LARGA_DISTANCIA")), "0"))
                sw.WriteLine("03" & cuil & Importes(r, CAMPOS_REMUNERACIONES))
                sw.WriteLine("04" & cuil & Importes(r, CAMPOS_DEDUCCIONES))
                sw.WriteLine("05" & cuil & Importes(r, CAMPOS_IMPUESTO))
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Each amount becomes cents rounded half away from zero, then 15 characters. 1234.565 gives
    ''' 123456.5 cents, which rounds to 123457 and is written 000000000123457. -12.5 gives -1250,
    ''' which is written as "-" and 14 digits, -00000000001250.
    ''' </summary>
    Private Shared Function Importes(ByVal r As DataRow, ByVal campos As String()) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As String In campos
            Dim centavos As Long = CLng(Math.Round(Valor(r(c)) * 100D, MidpointRounding.AwayFromZero))
            If centavos < 0 Then
                sb.Append("-" & Math.Abs(centavos).ToString().PadLeft(14, "0"c))
            Else
                sb.Append(centavos.ToString().PadLeft(15, "0"c))
            End If
        Next
        Return sb.ToString()
    End Function

    ''' <summary>A NULL amount counts as 0.</summary>
    Private Shared Function Valor(ByVal v As Object) As Decimal
        ' Used both for the amounts and for the small numbers of record 02.
        If v Is DBNull.Value Then Return 0D
        Return CDec(v)
    End Function

    Private Shared Function Fecha(ByVal v As Object) As String
        ' A NULL date is written as eight zeros, which keeps the record's width.
        If v Is DBNull.Value Then Return New String("0"c, 8)
        Return CDate(v).ToString("yyyyMMdd")
    End Function

    ''' <summary>
    ''' Cuts to largo characters and pads with spaces on the right. A 45-character name keeps its
    ''' first 40, a 5-character one gets 35 spaces, and a NULL gives all spaces.
    ''' </summary>
    Private Shared Function Texto(ByVal v As Object, ByVal largo As Integer) As String
        Dim s As String = v.ToString()
        If s.Length > largo Then s = s.Substring(0, largo)
        Return s.PadRight(largo)
    End Function

    ''' <summary>The digits of a CUIT/CUIL, left-padded with zeros to largo.</summary>
    Private Shared Function Numero(ByVal v As String, ByVal largo As Integer) As String
        ' Dashes and any other non-digits are dropped before padding, and PadLeft does not shorten
        ' a longer result.
        Dim digitos As New System.Text.StringBuilder
        For Each c As Char In v
            If Char.IsDigit(c) Then digitos.Append(c)
        Next
        Return digitos.ToString().PadLeft(largo, "0"c)
    End Function

End Class
