Public Module Module2
    Public Function Redondeo5(importe As Decimal, decimales As Integer) As Decimal
#Disable Warning BC42016 ' Conversión de "Double" a "Decimal".
        ' Rounds half away from zero; Sign restores the sign after rounding the absolute value, so
        ' 2.5 becomes 3 and -2.5 becomes -3 with 0 decimals. The arithmetic passes through Double.
        Redondeo5 = Math.Sign(importe) * Int(Math.Abs(importe) * (10 ^ decimales) + 0.5) / (10 ^ decimales)
#Enable Warning BC42016 ' Conversión de "Double" a "Decimal".
    End Function
    Public Function Redondeo51(importe As Decimal, decimales As Integer) As Decimal
#Disable Warning BC42016 ' Conversión de "Double" a "Decimal".
        ' Adding 0.499 means an exact half rounds toward zero, so 2.5 becomes 2 while 2.501
        ' becomes 3.
        Redondeo51 = Math.Sign(importe) * Int(Math.Abs(importe) * (10 ^ decimales) + 0.499) / (10 ^ decimales)
#Enable Warning BC42016 ' Conversión de "Double" a "Decimal".
    End Function
    Public Function Anios(desde As Date, hasta As Date) As Integer
        ' The default Date value means no end date and returns -1.
        If hasta = Nothing Then
            Anios = -1
        Else
            ' If hasta's month and day fall before desde's, the anniversary has not been reached,
            ' so one year is taken off. For example, desde on 0815 and hasta on 0310 with a year
            ' difference of 10 gives 9.
            If Format(hasta, "MMdd") < Format(desde, "MMdd") Then
                Anios = DateDiff(DateInterval.Year, desde, hasta) - 1
            Else
                Anios = DateDiff(DateInterval.Year, desde, hasta)
            End If
        End If
    End Function
End Module
