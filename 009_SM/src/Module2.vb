' Turns a decimal amount into Spanish words for the integer part, followed by the cents as a
' fraction. For example, 1234.5 becomes "mil doscientos treinta y cuatro con 50/100 .-".
' MontoenLetras fills the shared word tables, then splits the formatted amount at the decimal
' separator. It hands the integer digits to NATexto, which recurses through millions, thousands,
' hundreds and tens. NATexto reads the tables, so they are filled before it is called.
Imports Fenix.Mensajes

Module Module2

    ''' <summary>
    ''' Word tables indexed by digit value. Unidades covers 0 to 29, so those irregular forms need
    ''' no composition. Index 0 of Decenas and Centenas is never set and never read, because values
    ''' below 30 and values below 100 take other branches.
    ''' </summary>
    Private Unidades(29), Decenas(10), Centenas(10) As String

    Function MontoenLetras(ByVal Numero As Decimal) As String

        'Pasar de Números a Letras.
        Dim SDecimal, Sep_Decimal As String
        Unidades(0) = "cero"
        Unidades(1) = "un"
        Unidades(2) = "dos"
        Unidades(3) = "tres"
        Unidades(4) = "cuatro"
        Unidades(5) = "cinco"
        Unidades(6) = "seis"
        Unidades(7) = "siete"
        Unidades(8) = "ocho"
        Unidades(9) = "nueve"
        Unidades(10) = "diez"
        Unidades(11) = "once"
        Unidades(12) = "doce"
        Unidades(13) = "trece"
        Unidades(14) = "catorce"
        Unidades(15) = "quince"
        Unidades(16) = "dieciseis"
        Unidades(17) = "diecisiete"
        Unidades(18) = "dieciocho"
        Unidades(19) = "diecinueve"
        Unidades(20) = "veinte"
        Unidades(21) = "veintiuno"
        Unidades(22) = "veintidos"
        Unidades(23) = "veintitres"
        Unidades(24) = "veinticuatro"
        Unidades(25) = "veinticinco"
        Unidades(26) = "veintiseis"
        Unidades(27) = "veintisiete"
        Unidades(28) = "veintiocho"
        Unidades(29) = "veintinueve"
        Decenas(1) = "diez"
        Decenas(2) = "veinte"
        Decenas(3) = "treinta"
        Decenas(4) = "cuarenta"
        Decenas(5) = "cincuenta"
        Decenas(6) = "sesenta"
        Decenas(7) = "setenta"
        Decenas(8) = "ochenta"
        Decenas(9) = "noventa"
        Centenas(1) = "ciento"
        Centenas(2) = "doscientos"
        Centenas(3) = "trescientos"
        Centenas(4) = "cuatrocientos"
        Centenas(5) = "quinientos"
        Centenas(6) = "seiscientos"
        Centenas(7) = "setecientos"
        Centenas(8) = "ochocientos"
        Centenas(9) = "novecientos"
        ' The separator comes from the current culture because Format writes that same separator,
        ' so the InStr searches below can find it.
        Sep_Decimal = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        ' Rounds to exactly two decimals with no group separators, so the text after the separator
        ' is always two digits.
        SDecimal = Format(Numero, "0.00")
        ' An amount that rounds to zero but is not zero, such as 0.004, still takes this branch
        ' and yields "cero con 00/100 .-".
        If Numero <> 0 Then
            MontoenLetras = NATexto(Left(SDecimal, InStr(SDecimal, Sep_Decimal) - 1)) & " con " & Trim(Mid(SDecimal, InStr(SDecimal, Sep_Decimal) + 1)) & "/100 .-"
        Else
            MontoenLetras = "Cero"
        End If
    End Function

    Private Function NATexto(ByVal Número As String) As String
        Dim Resultado As String
        ' Passing through CLng drops leading zeros, so a remainder such as "05" from the recursive
        ' calls below becomes "5". This way Left and Right pick from the real digits.
        Número = Trim(CStr(CLng(Número)))
        Select Case CLng(Número)
            Case 0 To 29
                Resultado = Unidades(Número)
            Case 30 To 99
                Resultado = Decenas(Left(Número, 1))
                ' A nonzero units digit converts to True. A zero one is skipped so that 40 reads
                ' "cuarenta" and not "cuarenta y cero".
                If CLng(Right(Número, 1)) Then
                    Resultado = Resultado & " y " & Unidades(Right(Número, 1))
                End If
            Case 100 To 999
                ' Exactly 100 is "cien", while 101 to 199 use "ciento" plus the remainder, e.g.
                ' 115 gives "ciento quince".
                If CLng(Número) = 100 Then
                    Resultado = "cien"
                Else
                    Resultado = Centenas(Left(Número, 1))
                    If CLng(Right(Número, 2)) Then
                        Resultado = Resultado & " " & NATexto(Right(Número, 2))
                    End If
                End If
            Case 1000 To 999999
                ' The digits left of the last three are the thousands count. A count of 1 gives
                ' plain "mil", while 21000 gives "veintiuno mil" through the recursive call.
                If CInt(Left(Número, Número.Length - 3)) = 1 Then
                    Resultado = "mil"
                Else
                    Resultado = NATexto(Left(Número, Número.Length - 3)) & " mil"
                End If
                If CLng(Right(Número, 3)) Then
                    Resultado = Resultado & " " & NATexto(Right(Número, 3))
                End If
            Case 1000000 To 999999999
                ' Same split for millions: 2500000 gives "dos millones" and then "quinientos mil"
                ' from the remaining six digits.
                If CInt(Left(Número, Len(Número) - 6)) = 1 Then
                    Resultado = "un millon"
                Else
                    Resultado = NATexto(Left(Número, Len(Número) - 6)) & " millones"
                End If
                If CLng(Right(Número, 6)) Then
                    Resultado = Resultado & " " & NATexto(Right(Número, 6))
                End If
            ' Only 0 to 999,999,999 is handled. Negative or larger values throw the error to the
            ' caller, which shows it.
            Case Else
                Throw New Exception("Error de conversión Monto en letras.")
        End Select
        NATexto = Resultado
    End Function
End Module
