''' <summary>
''' Shared helpers for payroll formulas: a month-length calculation from a year-month string, typed
''' conditional selectors, a check that a date is not one of two extreme marker values, and getters
''' for single settings. Every settings getter reads the first row of M_LEGAJOS.dtParametros, so
''' that table must hold at least one row before any getter is called.
''' </summary>
Public Module M_FUCIONES

    Public Const SI = True
    Public Const NO = False

    ''' <summary>cantidad de dias totales de un mes</summary>
    Public Function DiasDelMes(ByVal mes As String) As Short
        ' Left takes the year and Right the month, so any string with a four-digit year first and
        ' a two-digit month last works, such as "202402" or "2024/02". Day 0 of the next month is
        ' the last day of this month, and subtracting day 1 and adding 1 leaves that day number:
        ' February 2024 gives 29 - 1 + 1 = 29.
        DiasDelMes = DateSerial(Left(mes, 4), CInt(Right(mes, 2)) + 1, 0).Day - DateSerial(Left(mes, 4), Right(mes, 2), 1).Day + 1
    End Function

#Region " IIF SSI "

    ''' <summary>
    ''' IIf evaluates both branch arguments before it chooses one, and the Double and Integer
    ''' overloads widen their result to Decimal.
    ''' </summary>
    Public Function SSI(ByVal ExpL As Boolean, ByVal ExpN1 As Decimal, ByVal ExpN2 As Decimal) As Decimal
        SSI = IIf(ExpL = SI, ExpN1, ExpN2)
    End Function

    Public Function SSI(ByVal ExpL As Boolean, ByVal ExpN1 As Double, ByVal ExpN2 As Double) As Decimal
        SSI = IIf(ExpL = SI, ExpN1, ExpN2)
    End Function

    Public Function SSI(ByVal ExpL As Boolean, ByVal ExpS1 As String, ByVal ExpS2 As String) As String
        SSI = IIf(ExpL = SI, ExpS1, ExpS2)
    End Function

    Public Function SSI(ByVal ExpL As Boolean, ByVal ExpN1 As Integer, ByVal ExpN2 As Integer) As Decimal
        SSI = IIf(ExpL = SI, ExpN1, ExpN2)
    End Function

#End Region

    Public Function ESFECHA(ByVal f As Date) As Boolean
        ' Date.MinValue and Date.MaxValue act as "no date" markers, so only a date strictly
        ' between them counts as set.
        ESFECHA = If(f <> Date.MinValue And f <> Date.MaxValue, True, False)
    End Function


    'TABLA PARAMETROS
    Public Function SELECT_PARAMETROS_ANIO_LECTIVO() As Short
        ' Rows(0) throws on an empty parameters table, and the stored value is converted
        ' implicitly to the return type.
        SELECT_PARAMETROS_ANIO_LECTIVO = M_LEGAJOS.dtParametros.Rows(0).Item("ANIO_LECTIVO")
    End Function
    Public Function SELECT_PARAMETROS_CONSTANCIA_FINALIZACION() As Boolean
        SELECT_PARAMETROS_CONSTANCIA_FINALIZACION = M_LEGAJOS.dtParametros.Rows(0).Item("CONSTANCIA_FINALIZACION")
    End Function
    Public Function SELECT_PARAMETROS_EDAD_HIJO_SE() As Short
        SELECT_PARAMETROS_EDAD_HIJO_SE = M_LEGAJOS.dtParametros.Rows(0).Item("EDAD_HIJO_SE")
    End Function
    Public Function SELECT_PARAMETROS_EDAD_HIJO_CE() As Short
        SELECT_PARAMETROS_EDAD_HIJO_CE = M_LEGAJOS.dtParametros.Rows(0).Item("EDAD_HIJO_CE")
    End Function
    Public Function SELECT_PARAMETROS_EDAD_ESCOLARIDAD_INFERIOR() As Short
        SELECT_PARAMETROS_EDAD_ESCOLARIDAD_INFERIOR = M_LEGAJOS.dtParametros.Rows(0).Item("EDAD_ESCOLARIDAD_INFERIOR")
    End Function
    Public Function SELECT_PARAMETROS_EDAD_ESCOLARIDAD_SUPERIOR() As Short
        SELECT_PARAMETROS_EDAD_ESCOLARIDAD_SUPERIOR = M_LEGAJOS.dtParametros.Rows(0).Item("EDAD_ESCOLARIDAD_SUPERIOR")
    End Function

    Public Function SELECT_PARAMETROS_EDAD_GENERA_FN_DESDE() As Short
        SELECT_PARAMETROS_EDAD_GENERA_FN_DESDE = M_LEGAJOS.dtParametros.Rows(0).Item("EDAD_GENERA_FN_DESDE")
    End Function
    Public Function SELECT_PARAMETROS_EDAD_GENERA_FN_HASTA() As Short
        SELECT_PARAMETROS_EDAD_GENERA_FN_HASTA = M_LEGAJOS.dtParametros.Rows(0).Item("EDAD_GENERA_FN_HASTA")
    End Function

    Public Function SELECT_PARAMETROS_EDAD_COBRA_FN_NO_ESTUDIA() As Short
        SELECT_PARAMETROS_EDAD_COBRA_FN_NO_ESTUDIA = M_LEGAJOS.dtParametros.Rows(0).Item("EDAD_COBRA_FN_NO_ESTUDIA")
    End Function
    Public Function SELECT_PARAMETROS_EDAD_COBRA_FN_ESTUDIA() As Short
        SELECT_PARAMETROS_EDAD_COBRA_FN_ESTUDIA = M_LEGAJOS.dtParametros.Rows(0).Item("EDAD_COBRA_FN_ESTUDIA")
    End Function

End Module
