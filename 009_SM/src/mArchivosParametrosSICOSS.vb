' Reads single default values from the PARAMETROS table for SICOSS fields. Each function opens its
' own connection, selects one column and reads only the first row returned. When no row exists or
' the column is NULL, each function returns a sentinel instead. Numeric codes get their type's
' MinValue, the locality gets an empty string, and the flags get False. Callers must test for
' these sentinels. The functions share no state, so they can be called in any order, at the cost
' of one round trip each.
Imports System.Data.SqlClient
Imports BrimeLin

Public Module mArchivosParametrosSICOSS
#Region "Archivos Parametros SICOSS"
    ''' <summary>
    ''' Returns Long.MinValue when PARAMETROS has no row or the column is NULL.
    ''' </summary>
    Public Function SELECT_PARAMETROS_DEFAULT_SICOSS_CODIGO_OBRA_SOCIAL() As Long
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Using cm As New SqlCommand("SELECT DEFAULT_SICOSS_CODIGO_OBRA_SOCIAL FROM PARAMETROS", cn)
                Dim dr As SqlDataReader = cm.ExecuteReader
                ' Only the first row is read; without ORDER BY, which row that is, when there are
                ' several, is up to the server.
                If dr.Read Then
                    ' The lowercase name still finds the column, because the reader's name lookup
                    ' falls back to a case-insensitive match. The boxed value is converted
                    ' implicitly to Long on return.
                    If Not IsDBNull(dr("default_sicoss_codigo_obra_social")) Then Return dr("default_sicoss_codigo_obra_social")
                    Return Long.MinValue
                Else
                    Return Long.MinValue
                End If
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Short.MinValue (-32768) marks a missing row or a NULL column.
    ''' </summary>
    Public Function SELECT_PARAMETROS_DEFAULT_SICOSS_CODIGO_ACTIVIDAD() As Short
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Using cm As New SqlCommand("SELECT DEFAULT_SICOSS_CODIGO_ACTIVIDAD FROM PARAMETROS", cn)
                Dim dr As SqlDataReader = cm.ExecuteReader
                If dr.Read Then
                    ' The implicit conversion to Short throws OverflowException if the stored
                    ' value lies outside -32768 to 32767.
                    If Not IsDBNull(dr("default_sicoss_codigo_actividad")) Then Return dr("default_sicoss_codigo_actividad")
                    Return Short.MinValue
                Else
                    Return Short.MinValue
                End If
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Uses the same Short.MinValue sentinel and the same conversion rule as the activity code.
    ''' </summary>
    Public Function SELECT_PARAMETROS_DEFAULT_SICOSS_CODIGO_CONTRATACION() As Short
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Using cm As New SqlCommand("SELECT DEFAULT_SICOSS_CODIGO_CONTRATACION FROM PARAMETROS", cn)
                Dim dr As SqlDataReader = cm.ExecuteReader
                If dr.Read Then
                    If Not IsDBNull(dr("default_sicoss_codigo_contratacion")) Then Return dr("default_sicoss_codigo_contratacion")
                    Return Short.MinValue
                Else
                    Return Short.MinValue
                End If
            End Using
        End Using
    End Function
    ''' <summary>
    ''' An empty result cannot be told apart from a stored empty string.
    ''' </summary>
    Public Function SELECT_PARAMETROS_DEFAULT_SICOSS_LOCALIDAD() As String
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Using cm As New SqlCommand("SELECT DEFAULT_SICOSS_LOCALIDAD FROM PARAMETROS", cn)
                Dim dr As SqlDataReader = cm.ExecuteReader
                If dr.Read Then
                    ' The value is converted to String on return, so a non-text column would be
                    ' turned into its text form.
                    If Not IsDBNull(dr("default_sicoss_localidad")) Then Return dr("default_sicoss_localidad")
                    Return ""
                Else
                    Return ""
                End If
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Returns Short.MinValue for a missing row or a NULL column.
    ''' </summary>
    Public Function SELECT_PARAMETROS_DEFAULT_SICOSS_CODIGO_CONDICION() As Short
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Using cm As New SqlCommand("SELECT DEFAULT_SICOSS_CODIGO_CONDICION FROM PARAMETROS", cn)
                Dim dr As SqlDataReader = cm.ExecuteReader
                If dr.Read Then
                    If Not IsDBNull(dr("default_sicoss_codigo_condicion")) Then Return dr("default_sicoss_codigo_condicion")
                    Return Short.MinValue
                Else
                    Return Short.MinValue
                End If
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Follows the same first-row and Short.MinValue rules as the other code lookups.
    ''' </summary>
    Public Function SELECT_PARAMETROS_DEFAULT_SICOSS_CODIGO_SINIESTRADO() As Short
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Using cm As New SqlCommand("SELECT DEFAULT_SICOSS_CODIGO_SINIESTRADO FROM PARAMETROS", cn)
                Dim dr As SqlDataReader = cm.ExecuteReader
                If dr.Read Then
                    If Not IsDBNull(dr("default_sicoss_codigo_siniestrado")) Then Return dr("default_sicoss_codigo_siniestrado")
                    Return Short.MinValue
                Else
                    Return Short.MinValue
                End If
            End Using
        End Using
    End Function
    ''' <summary>
    ''' False covers three cases: no row, a NULL column, or a stored false. Callers cannot
    ''' distinguish between them.
    ''' </summary>
    Public Function SELECT_PARAMETROS_DEFAULT_SICOSS_TRABAJADOR_CONVENCIONADO() As Boolean
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Using cm As New SqlCommand("SELECT DEFAULT_SICOSS_TRABAJADOR_CONVENCIONADO FROM PARAMETROS", cn)
                Dim dr As SqlDataReader = cm.ExecuteReader
                If dr.Read Then
                    If Not IsDBNull(dr("default_sicoss_trabajador_convencionado")) Then Return dr("default_sicoss_trabajador_convencionado")
                    Return False
                Else
                    Return False
                End If
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Like the convencionado flag, a missing or NULL value reads as False.
    ''' </summary>
    Public Function SELECT_PARAMETROS_DEFAULT_SICOSS_SEGURO_VIDA() As Boolean
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER())
            cn.Open()
            Using cm As New SqlCommand("SELECT DEFAULT_SICOSS_SEGURO_VIDA FROM PARAMETROS", cn)
                Dim dr As SqlDataReader = cm.ExecuteReader
                If dr.Read Then
                    If Not IsDBNull(dr("default_sicoss_seguro_vida")) Then Return dr("default_sicoss_seguro_vida")
                    Return False
                Else
                    Return False
                End If
            End Using
        End Using
    End Function
#End Region
End Module
