' Writes text files for one list, identified by year, month, liquidation and list number, from
' LIQUIDACIONES_CR_MACRO2 rows joined to LEGAJOS and ordered by NOMBRE. Each generator writes one
' line per row and stores that row's 1-based position through UPDATE_RENGLON. GenerarNuevo writes
' tab-separated UTF-8, while GenerarViejo and GrabarTXT write fixed-width ASCII. Only GenerarNuevo
' and GenerarViejo then flag the list with UPDATE_GENERADO. NOMBRE_VIEJO builds the same file name
' pattern that GrabarTXT composes itself.
Imports System.IO
Imports System.Text
Imports BrimeLin
Imports System.Data.SqlClient
Public Class oMovimientos_listas_acreditacion
    ''' <summary>
    ''' The caller supplies the full output path in NombreArchivo.
    ''' </summary>
    Public Shared Sub GenerarNuevo(anio As Int16, mes As Int16, liquidacion As Int16, numero_lista As Int16, NombreArchivo As String)
        Dim DtLista As New DataTable
        Dim sql As String = "SELECT LIQUIDACIONES_CR_MACRO2.*, LEGAJOS.NOMBRE, LEGAJOS.NUMERO_DOCUMENTO, LEGAJOS.CUIL FROM LIQUIDACIONES_CR_MACRO2 INNER JOIN LEGAJOS ON LEGAJOS.LEGAJO = LIQUIDACIONES_CR_MACRO2.LEGAJO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND NUMERO = @NUMERO ORDER BY NOMBRE"

        Using DaLista As New SqlDataAdapter(sql, CADENA_CONEXION_SQLSERVER())
            ' Int16 arguments make AddWithValue send these parameters as smallint.
            DaLista.SelectCommand.Parameters.AddWithValue("@ANIO", anio)
            DaLista.SelectCommand.Parameters.AddWithValue("@MES", mes)
            DaLista.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            DaLista.SelectCommand.Parameters.AddWithValue("@NUMERO", numero_lista)
            DaLista.Fill(DtLista)
        End Using


        ' The False argument overwrites any existing file. Encoding.UTF8 starts the file with a
        ' byte order mark.
        Dim SR As New StreamWriter(NombreArchivo, False, Encoding.UTF8)
        For rows As Integer = 0 To DtLista.Rows.Count - 1
            Dim RowLista As DataRow = DtLista.Rows(rows)
            Dim p_Legajo As String = RowLista("LEGAJO").ToString
            Dim p_Cuil As String = RowLista("CUIL").ToString
            ' The name is padded and cut to exactly 64 characters. For example, "ANA" becomes
            ' "ANA" followed by 61 spaces, and a 70-character name loses its last 6.
            Dim p_Nombre As String = (RowLista("NOMBRE").ToString + New String(" "c, 64)).Substring(0, 64)
            Dim p_Cuenta As String = RowLista("CUENTA").ToString
            ' Moneda and Nro_doc stay empty, so each line has seven fields with two blank ones,
            ' the last having no trailing tab.
            Dim p_Moneda As String = ""
            Dim p_Importe As Decimal = CDec(RowLista("IMPORTE"))
            Dim p_Nro_doc As String = ""

            SR.Write(p_Legajo + vbTab, Encoding.UTF8)
            SR.Write(p_Cuil + vbTab, Encoding.UTF8)
            SR.Write(p_Nombre + vbTab, Encoding.UTF8)
            SR.Write(p_Cuenta + vbTab, Encoding.UTF8)
            SR.Write(p_Moneda + vbTab, Encoding.UTF8)

            SR.Write(FormatConPuntoDecimal(p_Importe, "0.00") + vbTab, Encoding.UTF8)

            SR.Write(p_Nro_doc, Encoding.UTF8)
            SR.WriteLine()

            ' The position follows the NOMBRE order of the query, so the first line written gets
            ' renglon 1.
            oLIQUIDACIONES_CR_MACRO2.UPDATE_RENGLON(anio, mes, liquidacion, numero_lista, RowLista("LEGAJO"), rows + 1)
        Next
        SR.Close()
        ' The list is flagged only after the file is closed. If an exception occurs earlier, the
        ' flag is never set.
        oLIQUIDACIONES_CR_MACRO1.UPDATE_GENERADO(anio, mes, liquidacion, numero_lista, True)
    End Sub

    ''' <summary>
    ''' The line layout is a 5-digit agreement number, a 10-character document, the account as
    ''' stored, and a 12-character amount, with no separators between fields.
    ''' </summary>
    Public Shared Sub GenerarViejo(anio As Int16, mes As Int16, liquidacion As Int16, numero_lista As Int16, numero_convenio As Integer, NombreArchivo As String)
        Dim DtLista As New DataTable
        Dim sql As String = "SELECT LIQUIDACIONES_CR_MACRO2.*, LEGAJOS.NOMBRE, LEGAJOS.NUMERO_DOCUMENTO, LEGAJOS.CUIL FROM LIQUIDACIONES_CR_MACRO2 INNER JOIN LEGAJOS ON LEGAJOS.LEGAJO = LIQUIDACIONES_CR_MACRO2.LEGAJO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND NUMERO = @NUMERO ORDER BY NOMBRE"

        Using DaLista As New SqlDataAdapter(sql, CADENA_CONEXION_SQLSERVER())
            DaLista.SelectCommand.Parameters.AddWithValue("@ANIO", anio)
            DaLista.SelectCommand.Parameters.AddWithValue("@MES", mes)
            DaLista.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            DaLista.SelectCommand.Parameters.AddWithValue("@NUMERO", numero_lista)
            DaLista.Fill(DtLista)
        End Using

        Dim SR As New StreamWriter(NombreArchivo, False, Encoding.ASCII)
        For rows As Integer = 0 To DtLista.Rows.Count - 1
            Dim RowLista As DataRow = DtLista.Rows(rows)
            ' The value is left-padded with zeros and keeps the last five digits. For example, 42
            ' gives "00042", and 123456 gives "23456".
            Dim p_Nro_convenio As String = Right("00000" + numero_convenio.ToString.Trim, 5)
            ' The document number is space-padded or truncated to exactly 10 characters.
            Dim p_Nro_doc As String = Left(RowLista("NUMERO_DOCUMENTO").ToString + Space(10), 10)
            Dim p_Cuenta As String = RowLista("CUENTA").ToString
            Dim p_Cuil As String = RowLista("CUIL").ToString
            ' The amount is formatted with two decimals in the current culture, passed through
            ' SinSeparadorDecimal, then left-aligned in 12 characters.
            Dim p_Importe As String = Left(SinSeparadorDecimal(Format(RowLista("IMPORTE"), "0.00")) + Space(12), 12)

            SR.Write(p_Nro_convenio, False, Encoding.ASCII)
            SR.Write(p_Nro_doc, False, Encoding.ASCII)
            ' The account is written unpadded, so its stored length sets the width of that field.
            SR.Write(p_Cuenta, False, Encoding.ASCII)
            SR.WriteLine(p_Importe, False, Encoding.ASCII)
            oLIQUIDACIONES_CR_MACRO2.UPDATE_RENGLON(anio, mes, liquidacion, numero_lista, RowLista("LEGAJO"), rows + 1)
        Next
        SR.Close()
        oLIQUIDACIONES_CR_MACRO1.UPDATE_GENERADO(anio, mes, liquidacion, numero_lista, True)
    End Sub

    ''' <summary>
    ''' For agreement 42, month 3 and list 1, the result is LISTA_CR_00042-&lt;year&gt;-03-01.TXT.
    ''' NOMBRE_NUEVO differs only in the LISTA_PS_ prefix.
    ''' </summary>
    Public Shared Function NOMBRE_VIEJO(anio As Int16, mes As Int16, numero_lista As Int16, numero_convenio As Int32) As String
        Return "LISTA_CR_" & Format(numero_convenio, "00000") & "-" & anio.ToString.Trim & "-" & Format(mes, "00") & "-" & Format(numero_lista, "00") + ".TXT"
    End Function
    Public Shared Function NOMBRE_NUEVO(anio As Int16, mes As Int16, numero_lista As Int16, numero_convenio As Int32) As String
        Return "LISTA_PS_" & Format(numero_convenio, "00000") & "-" & anio.ToString.Trim & "-" & Format(mes, "00") & "-" & Format(numero_lista, "00") + ".TXT"
    End Function

    ''' <summary>
    ''' The agreement number comes from the database rather than the caller. The file is written
    ''' inside NombreCarpeta, and the list is not flagged as generated here.
    ''' </summary>
    Public Shared Sub GrabarTXT(anio As Int16, mes As Int16, liquidacion As Int16, numero_lista As Int16, NombreCarpeta As String)
        Dim numero_convenio As Integer = oLIQUIDACIONES_CR_MACRO1.SELECT_NUMERO_CONVENIO(anio, mes, liquidacion, numero_lista)
        Dim p_Nro_convenio As String = Right("00000" + numero_convenio.ToString.Trim, 5)

        Dim Nombre_archivo As String = NombreCarpeta + "\LISTA_CR_" & p_Nro_convenio & "-" & anio.ToString.Trim & "-" & Format(mes, "00") & "-" & Format(numero_lista, "00") + ".TXT"

        ' The file is created or truncated before the query runs, so an empty list still leaves an
        ' empty file.
        Dim SR As New StreamWriter(Nombre_archivo, False, Encoding.ASCII)

        Dim DtLista As New DataTable
        Dim SQLLista As String = "SELECT LIQUIDACIONES_CR_MACRO2.*, LEGAJOS.NOMBRE, LEGAJOS.NUMERO_DOCUMENTO, LEGAJOS.CUIL FROM LIQUIDACIONES_CR_MACRO2 INNER JOIN LEGAJOS ON LEGAJOS.LEGAJO = LIQUIDACIONES_CR_MACRO2.LEGAJO WHERE ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND NUMERO = @NUMERO ORDER BY NOMBRE"
        Using DaLista As New SqlDataAdapter(SQLLista, CADENA_CONEXION_SQLSERVER())
            ' CInt makes these parameters int, unlike the smallint used by the two generators.
            DaLista.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(anio))
            DaLista.SelectCommand.Parameters.AddWithValue("@MES", CInt(mes))
            DaLista.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", CInt(liquidacion))
            DaLista.SelectCommand.Parameters.AddWithValue("@NUMERO", CInt(numero_lista))
            DaLista.Fill(DtLista)
        End Using

        For rows As Integer = 0 To DtLista.Rows.Count - 1
            Dim RowLista As DataRow = DtLista.Rows(rows)
            Dim p_Nro_doc As String = RowLista("NUMERO_DOCUMENTO").ToString
            Dim p_Cuenta As String = RowLista("CUENTA").ToString
            Dim p_Cuil As String = RowLista("CUIL").ToString
            Dim p_Importe As String = Format(RowLista("IMPORTE"), "0.00")
            ' This layout adds a 38-character space-padded name between the account and the
            ' amount.
            Dim p_Nombre As String = Left(RowLista("NOMBRE").ToString + Space(38), 38)
            SR.Write(p_Nro_convenio, False, Encoding.ASCII)
            SR.Write(Left(p_Nro_doc + Space(10), 10), False, Encoding.ASCII)
            SR.Write(p_Cuenta, False, Encoding.ASCII)
            SR.Write(p_Nombre, False, Encoding.ASCII)
            ' As in GenerarViejo, the amount ends the line as a 12-character left-aligned field.
            SR.WriteLine(Left(SinSeparadorDecimal(p_Importe) + Space(12), 12), False, Encoding.ASCII)
            oLIQUIDACIONES_CR_MACRO2.UPDATE_RENGLON(anio, mes, liquidacion, numero_lista, RowLista("LEGAJO"), rows + 1)
        Next
        SR.Close()
    End Sub
End Class
