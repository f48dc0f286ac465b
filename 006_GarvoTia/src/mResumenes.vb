''' <summary>
''' Every total filters only by ANIO and MES of the period from mPeriodo.LoadPeriodo, not by
''' LIQUIDACION. All liquidations of that month are included.
''' </summary>
Public Module mResumenes

    ''' <summary>
    ''' Counts employees paid in the loaded month. Each call opens its own connection from
    ''' BrimeLin.Module1.CADENA_CONEXION_SQLSERVER and disposes of it on return. Each call also
    ''' reads mPeriodo.ANIO and mPeriodo.MES at that moment, so the period must be loaded before any
    ''' function here is called, and a later period change shows up in the next call.
    ''' </summary>
    Public Function RCANTL() As Integer
        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' DISTINCT counts an employee with several payslips in the month only once.
            Dim sql As String = "SELECT COUNT(DISTINCT LEGAJO) FROM LIQUIDACIONES_RECIBOS WHERE ANIO = " & mPeriodo.ANIO & " AND MES = " & mPeriodo.MES
            Using cm As New SqlClient.SqlCommand(sql, cn)
                Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                ' COUNT always yields exactly one non-NULL row, so a month with no payslips
                ' returns 0 through the first branch rather than through the fallbacks.
                If dr.Read Then
                    If dr(0) IsNot DBNull.Value Then
                        ' The Object read from the reader is converted implicitly to the Integer
                        ' return type.
                        Return dr(0)
                    Else
                        Return 0
                    End If
                Else
                    Return 0
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns how many concept rows carry the given code in the loaded month, across all employees
    ''' and payslips.
    ''' </summary>
    Public Function RCANTC(codigo As Integer) As Integer
        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' COUNT(*) counts concept rows, so a code that appears on many payslips counts once
            ' per row.
            Dim sql As String = "SELECT COUNT(*) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = " & mPeriodo.ANIO & " AND MES = " & mPeriodo.MES & " AND CODIGO = " & codigo
            Using cm As New SqlClient.SqlCommand(sql, cn)
                Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                If dr.Read Then
                    If dr(0) IsNot DBNull.Value Then
                        Return dr(0)
                    Else
                        Return 0
                    End If
                Else
                    Return 0
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Adds up IMPORTE for one code across every payslip of the month and returns it as a Decimal.
    ''' </summary>
    Public Function RSUMIMP(codigo As Integer) As Decimal
        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' SUM over no matching rows still returns one row holding NULL, so the DBNull branch
            ' turns an unused code into 0.
            Dim sql As String = "SELECT SUM(IMPORTE) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = " & mPeriodo.ANIO & " AND MES = " & mPeriodo.MES & " AND CODIGO = " & codigo
            Using cm As New SqlClient.SqlCommand(sql, cn)
                Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                If dr.Read Then
                    If dr(0) IsNot DBNull.Value Then
                        ' A code whose amounts cancel out, such as 100 and -100, also returns 0,
                        ' the same result as a code that was never used.
                        Return dr(0)
                    Else
                        Return 0
                    End If
                Else
                    Return 0
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Works the same way as RSUMIMP but sums CANTIDAD; for example, rows holding 8 and 4 give 12.
    ''' </summary>
    Public Function RSUMCAN(codigo As Integer) As Decimal
        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Dim sql As String = "SELECT SUM(CANTIDAD) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = " & mPeriodo.ANIO & " AND MES = " & mPeriodo.MES & " AND CODIGO = " & codigo
            Using cm As New SqlClient.SqlCommand(sql, cn)
                Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                If dr.Read Then
                    If dr(0) IsNot DBNull.Value Then
                        Return dr(0)
                    Else
                        Return 0
                    End If
                Else
                    Return 0
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Works the same way again, summing MONTO; SUM skips NULL values, so only an empty or all-NULL
    ''' set of rows gives 0.
    ''' </summary>
    Public Function RSUMMONTO(codigo As Integer) As Decimal
        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Dim sql As String = "SELECT SUM(MONTO) FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = " & mPeriodo.ANIO & " AND MES = " & mPeriodo.MES & " AND CODIGO = " & codigo
            Using cm As New SqlClient.SqlCommand(sql, cn)
                Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                If dr.Read Then
                    If dr(0) IsNot DBNull.Value Then
                        Return dr(0)
                    Else
                        Return 0
                    End If
                Else
                    Return 0
                End If
            End Using
        End Using
    End Function


    ''' <summary>
    ''' Returns one stored PORCENTAJE for the code instead of an aggregate over the month's rows.
    ''' </summary>
    Public Function RPOR(codigo As Integer) As Decimal
        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' TOP 1 has no ORDER BY, so when rows disagree, any matching row's percentage may come
            ' back. If none match, the result is 0.
            Dim sql As String = "SELECT TOP 1 PORCENTAJE FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = " & mPeriodo.ANIO & " AND MES = " & mPeriodo.MES & " AND CODIGO = " & codigo
            Using cm As New SqlClient.SqlCommand(sql, cn)
                Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                If dr.Read Then
                    ' If the row picked has a NULL PORCENTAJE, the result is 0 even when other
                    ' rows hold a value, and a caller cannot tell that apart from a code with no
                    ' rows at all.
                    If dr(0) IsNot DBNull.Value Then
                        Return dr(0)
                    Else
                        Return 0
                    End If
                Else
                    Return 0
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns one stored PRECIO for the code, read the same way as RPOR.
    ''' </summary>
    Public Function RPRE(codigo As Integer) As Decimal
        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' As in RPOR, this is one unordered row's price, or 0 when no row matches.
            Dim sql As String = "SELECT TOP 1 PRECIO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE ANIO = " & mPeriodo.ANIO & " AND MES = " & mPeriodo.MES & " AND CODIGO = " & codigo
            Using cm As New SqlClient.SqlCommand(sql, cn)
                Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                If dr.Read Then
                    ' A NULL price in the chosen row and a code with no rows both come back as 0.
                    If dr(0) IsNot DBNull.Value Then
                        Return dr(0)
                    Else
                        Return 0
                    End If
                Else
                    Return 0
                End If
            End Using
        End Using
    End Function


End Module
