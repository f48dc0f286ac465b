''' <summary>
''' Shared helpers. SSI picks one of two values by a condition. ESFECHA rejects the Date.MinValue
''' and Date.MaxValue sentinels that other modules return for missing dates. Each SELECT_PARAMETROS
''' function opens its own connection and reads one column from the first row of PARAMETROS. These
''' readers keep no state between calls, so they can be called in any order, but each call makes its
''' own database round trip.
''' </summary>
Public Module mFunciones

    Public Const SI = True
    Public Const NO = False

    '******************************************************************
    '* Funcion SSI
    '*
    '* Permite anidar 2 condiciones (SI . . ENTONCES)
    '******************************************************************
    Public Function SSI(ByVal ExpL As Boolean, ByVal ExpN1 As Decimal, _
                        ByVal ExpN2 As Decimal) As Decimal
        ' IIf evaluates both ExpN1 and ExpN2 before choosing, so neither argument can rely on ExpL
        ' to avoid an error; the boxed result is converted back to Decimal.
        Return IIf(ExpL, ExpN1, ExpN2)
    End Function

    ''' <summary>
    ''' The chosen Double is boxed and then passed through CDec, so SSI(True, 1.5, 2.0) returns
    ''' 1.5D; a Double outside Decimal's range makes CDec raise an OverflowException.
    ''' </summary>
    Public Function SSI(ByVal ExpL As Boolean, ByVal ExpN1 As Double, _
                        ByVal ExpN2 As Double) As Decimal
        Return CDec(IIf(ExpL, ExpN1, ExpN2))
    End Function

    Public Function SSI(ByVal ExpL As Boolean, ByVal ExpS1 As String, _
                        ByVal ExpS2 As String) As String
        Return IIf(ExpL, ExpS1, ExpS2)
    End Function
    ''' <summary>
    ''' Integer inputs come back as Decimal, so SSI(False, 3, 7) yields 7D.
    ''' </summary>
    Public Function SSI(ByVal ExpL As Boolean, ByVal ExpN1 As Integer, _
                         ByVal ExpN2 As Integer) As Decimal
        Return IIf(ExpL, ExpN1, ExpN2)
    End Function

    '*******************************************************************
    '*  RUTINA  :  ESFECHA
    '*
    '* Devuelve un "True" o "False" segun que la funcion reciba o no
    '*  una fecha valida.
    '*******************************************************************
    Public Function ESFECHA(ByVal f As Date) As Boolean
        ' Uses And rather than AndAlso, so both comparisons always run; an unassigned Date equals
        ' Date.MinValue and therefore counts as not a date.
        Return f <> Date.MinValue And f <> Date.MaxValue
    End Function
    ''' <summary>
    ''' Reads only the first row; if PARAMETROS is empty, the column access after a failed Read
    ''' raises, and a NULL value cannot be converted to Short.
    ''' </summary>
    Public Function SELECT_PARAMETROS_ANIO_LECTIVO() As Short
        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlClient.SqlCommand("SELECT ANIO_LECTIVO FROM PARAMETROS", cn)
                Dim oDAtaReades As SqlClient.SqlDataReader = cm.ExecuteReader
                oDAtaReades.Read()
                SELECT_PARAMETROS_ANIO_LECTIVO = oDAtaReades("anio_lectivo")
                oDAtaReades.Close()
                ' Leaving here still runs both End Using disposals, which closes the connection.
                Exit Function
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Same single-row read as SELECT_PARAMETROS_ANIO_LECTIVO, converting the column to Boolean.
    ''' </summary>
    Public Function SELECT_PARAMETROS_CONSTANCIA_FINALIZACION() As Boolean
        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlClient.SqlCommand("SELECT CONSTANCIA_FINALIZACION FROM PARAMETROS", cn)
                Dim oDAtaReades As SqlClient.SqlDataReader = cm.ExecuteReader
                oDAtaReades.Read()
                SELECT_PARAMETROS_CONSTANCIA_FINALIZACION = oDAtaReades("constancia_finalizacion")
                oDAtaReades.Close()
                Exit Function
            End Using
        End Using
    End Function

    Public Function SELECT_PARAMETROS_EDAD_ESCOLARIDAD_INFERIOR() As Short
        Dim edadEscolaridadInferior As Short = 0
        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlClient.SqlCommand("SELECT EDAD_ESCOLARIDAD_INFERIOR FROM PARAMETROS", cn)
                Dim oDAtaReades As SqlClient.SqlDataReader = cm.ExecuteReader
                ' Unlike the readers above, an empty PARAMETROS yields 0 instead of raising; the
                ' column is read by position, which works because it is the only one selected.
                If (oDAtaReades.Read) Then
                    Return oDAtaReades(0)
                Else
                    Return 0
                End If
            End Using
        End Using
        Return edadEscolaridadInferior
    End Function

    Public Function SELECT_PARAMETROS_EDAD_ESCOLARIDAD_SUPERIOR() As Short
        Dim edadEscolaridadSuperior As Short = 0
        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlClient.SqlCommand("SELECT EDAD_ESCOLARIDAD_SUPERIOR FROM PARAMETROS", cn)
                Dim oDAtaReades As SqlClient.SqlDataReader = cm.ExecuteReader
                ' Mirrors the lower-limit reader, returning 0 when PARAMETROS has no row.
                If (oDAtaReades.Read) Then
                    Return oDAtaReades(0)
                Else
                    Return 0
                End If
            End Using
        End Using

        Return edadEscolaridadSuperior
    End Function

End Module
