''' <summary>
''' Caches one LIQUIDACIONES row chosen by year, month and liquidacion number. LoadPeriodo must run
''' before any accessor, because each accessor reads a column from that cached row.
''' </summary>
Public Module mPeriodo

    ' Todas las funciones retornaran el valor almacenado en este dataRow
    Dim dr As DataRow

    ''' <summary>
    ''' Fills a throwaway table and keeps only its first row in dr; when no LIQUIDACIONES row
    ''' matches, Rows(0) raises IndexOutOfRangeException and dr keeps its previous row.
    ''' </summary>
    Public Sub LoadPeriodo(ByVal pAnio As Short, _
                           ByVal pMes As Short, _
                           ByVal pLiquidacion As Short)
        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using da As New SqlClient.SqlDataAdapter("SELECT * FROM LIQUIDACIONES WHERE ANIO = " & pAnio & " AND MES = " & pMes & " AND LIQUIDACION = " & pLiquidacion, cn)
                Dim dt As New DataTable
                da.Fill(dt)
                dr = dt.Rows(0)
            End Using
        End Using
    End Sub

    Public Function PERI() As String
        ' Pads the year to four digits and the month to two, so anio 123 and mes 4 give "0123/04".
        Return Format(dr("anio"), "0000") & "/" & Format(dr("mes"), "00")
    End Function

    Public Function LIQ() As Short
        Return dr("liquidacion")
    End Function

    Public Function DELIQ() As String
        Return dr("descripcion").ToString
    End Function

    Public Function TILI() As String
        Return dr("tipo").ToString
    End Function

    Public Function GRLI() As String
        Return dr("grupo").ToString
    End Function

    Public Function ANIO() As Short
        Return dr("anio")
    End Function

    Public Function MES() As Short
        Return dr("mes")
    End Function

    Public Function LIQD() As Date
        Return dr("desde")
    End Function

    Public Function LIQH() As Date
        Return dr("hasta")
    End Function



End Module
