''' <summary>
''' Holds process-wide configuration and session values as public fields, plus helpers used by the
''' data classes. The CONFIG_* connection fields must be filled before any database call, because
''' CADENA_CONEXION_SQLSERVER reads them on every call to build the connection string that each data
''' method opens. The period helpers split a period string by fixed character positions rather than
''' by separators.
''' </summary>
Public Module Module1


    Public CONFIG_SERVIDOR As String
    Public CONFIG_INSTANCIA As String
    Public CONFIG_SERVIDOR_INSTANCIA As String
    Public CONFIG_BASE_SUELDOS As String
    Public CONFIG_USUARIO As String
    Public CONFIG_CONTRASENIA As String
    Public CONFIG_EMPRESA_ID As String
    Public CONFIG_PATH_DEJOS As String
    Public CONFIG_PATH_GANANCIAS As String
    Public CONFIG_WEBAPP_URL As String
    Public CONFIG_WEBAPP_PORT As String
    Public CONFIG_PATH_DOCUMENTOS As String

    Public USUARIO As String
    Public ANIO_ACTIVADO As Short
    Public MES_ACTIVADO As Short
    Public LIQUIDACION_ACTIVADO As Short
    Public PATH_ARCHIVOS_DE_PROGRAMAS As String

    ''' <summary>
    ''' A period such as "1234-56-78" yields 1234, 56 and 78 from these three helpers; characters
    ''' that are not digits at those positions make CShort throw.
    ''' </summary>
    Function GetAnioPeriodo(periodo As String) As Short
        Return CShort(Left(periodo, 4))
    End Function

    Function GetMesPeriodo(periodo As String) As Short
        Return CShort(Mid(periodo, 6, 2))
    End Function

    Function GetLiquidacionPeriodo(periodo As String) As Short
        Return CShort(Right(periodo, 2))
    End Function

    Public Function ValidaCUIL(CUIL As String) As Boolean

        If Len(CUIL) < 11 Then Return False

        Dim factor As Integer = 5
        Dim Suma As Integer = 0
        Dim i As Integer
        ' The weights cycle 5,4,3,2,7,6,5,4,3,2 over the first ten digits. For 2012345678 the sum
        ' is 148 and the remainder is 5, so the final digit must be 6. A non-digit character makes
        ' CInt throw.
        For i = 1 To 10
            Suma = Suma + CInt(Mid(CUIL, i, 1)) * factor
            factor = factor - 1
            If factor < 2 Then factor = 7
        Next i

        Dim Resto As Integer
        Dim DV As Integer

        Resto = Suma Mod 11
        If Resto = 0 Then
            DV = 0
        Else
            DV = 11 - (Suma Mod 11)
        End If

        If DV = 10 Then DV = CInt(Right(CUIL, 1))
        Return DV = CInt(Right(CUIL, 1))

    End Function

    ''' <summary>
    ''' Integer.MinValue marks an omitted timeout, so Connection Timeout is appended only when a
    ''' value is passed.
    ''' </summary>
    Public Function CADENA_CONEXION_SQLSERVER(Optional TimeOut As Integer = Integer.MinValue) As String
        If TimeOut = Integer.MinValue Then
            Return "Data Source=" & CONFIG_SERVIDOR_INSTANCIA & "; Initial Catalog = " & CONFIG_BASE_SUELDOS & "; MultipleActiveResultSets = True; User ID = " & CONFIG_USUARIO & "; Password=" & CONFIG_CONTRASENIA
        Else
            Return "Data Source=" & CONFIG_SERVIDOR_INSTANCIA & "; Initial Catalog = " & CONFIG_BASE_SUELDOS & "; MultipleActiveResultSets = True; User ID = " & CONFIG_USUARIO & "; Password=" & CONFIG_CONTRASENIA & "; Connection Timeout = " & TimeOut.ToString
        End If
    End Function
End Module
