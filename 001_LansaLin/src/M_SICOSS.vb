' Loads employer and limit parameters from the first row of the PARAMETROS table into module-level
' values and serves the per-index maximum through SICOSS_TOPERM. LoadSICOSS must run before any
' reader of these values, or they keep their zero defaults.
Imports System.Data.SqlClient
Imports BrimeLin.Module1
Public Module M_SICOSS
    ''' <summary>
    ''' These public values stay 0 until LoadSICOSS reads a row; on a later call they are
    ''' overwritten only if a row exists.
    ''' </summary>
    Public ARTFFE As Decimal = 0
    Public ARTFIJO As Decimal = 0
    Public ARTPORC As Decimal = 0
    Public SCVO As Decimal = 0
    Public TIPO_EMPLEADOR As Short = 0
    ''' <summary>
    ''' Twelve entries each, indexes 0 to 11, matching the numeric suffix of the PARAMETROS columns.
    ''' </summary>
    Private REMUNERACION_MAXIMO(11) As Decimal
    Private REMUNERACION_MINIMO(11) As Decimal
    '-------------------------------------------------------------------------------
    Public Sub LoadSICOSS()
        '-------------------------------------------------------------------------------
        Using _Conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            _Conexion.Open()
            Using _Comando As New SqlCommand("SELECT * FROM PARAMETROS", _Conexion)
                Dim _Reader As SqlDataReader = _Comando.ExecuteReader
                ' A null column turns into an empty string through ToString, which Decimal.Parse
                ' and Short.Parse reject with an exception.
                If _Reader.Read Then
                    ARTFFE = Decimal.Parse(_Reader("artffe").ToString)
                    ARTFIJO = Decimal.Parse(_Reader("artfijo").ToString)
                    ARTPORC = Decimal.Parse(_Reader("artporcentaje").ToString)
                    SCVO = Decimal.Parse(_Reader("scvo").ToString)
                    TIPO_EMPLEADOR = Short.Parse(_Reader("tipo_empleador").ToString)
                End If
                _Reader.Close()
            End Using
        End Using
        '-------------------------------------------------------------------------------
        Using _Conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            _Conexion.Open()
            Using _Comando As New SqlCommand("SELECT TOP 1 * FROM PARAMETROS", _Conexion)
                Dim _Reader As SqlDataReader = _Comando.ExecuteReader()
                If _Reader.Read Then
                    For i As Integer = 0 To 11
                        ' The column name is built from the loop index, so i = 3 reads
                        ' SICOSS_REMUNERACION_MAXIMO_3.
                        If _Reader("SICOSS_REMUNERACION_MAXIMO_" & i) IsNot DBNull.Value Then
                            REMUNERACION_MAXIMO(i) = CDec(_Reader("SICOSS_REMUNERACION_MAXIMO_" & i))
                        Else
                            ' Decimal.MinValue marks a null column, so callers can tell it apart
                            ' from a stored 0.
                            REMUNERACION_MAXIMO(i) = Decimal.MinValue
                        End If
                        '-------------------------------------------------------------------------------
                        If _Reader("SICOSS_REMUNERACION_MINIMO_" & i) IsNot DBNull.Value Then
                            REMUNERACION_MINIMO(i) = CDec(_Reader("SICOSS_REMUNERACION_MINIMO_" & i))
                        Else
                            REMUNERACION_MINIMO(i) = Decimal.MinValue
                        End If
                    Next
                End If
                _Reader.Close()
            End Using
        End Using
        '-------------------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Any n outside 0 to 11 throws IndexOutOfRangeException. The result is Decimal.MinValue for a
    ''' null column and 0 if LoadSICOSS found no row or never ran.
    ''' </summary>
    Public Function SICOSS_TOPERM(n As Short) As Decimal
        Return REMUNERACION_MAXIMO(n)
    End Function
End Module
