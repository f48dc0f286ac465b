' Loads one employee's pay slip for a period and exposes its fields through accessor functions.
' LoadRecibo caches the LIQUIDACIONES_RECIBOS row in drowRecibo, refills the shared
' dtRecibosConceptos with the slip's concepts joined to CONCEPTOS, and then loads the matching
' period into mPeriodo, so it must run before any accessor. Most accessors read the cached row.
' NACI, SEXO, EDAD, NACIO and DESCCN instead query the database on every call, keyed by LEGAJO or
' COCN from that row.
Imports BrareTor

Public Module mRecibo

    ' Todas las funciones retornaran el valor almacenado en este dataRow
    Dim drowRecibo As DataRow
    ''' <summary>
    ''' Shared with callers and kept across loads; New makes it exist before the first LoadRecibo,
    ''' and each load clears its rows before refilling.
    ''' </summary>
    Public dtRecibosConceptos As New DataTable

    Public Sub LoadRecibo(ByVal pLegajo As Long, _
                          ByVal pAnio As Short, _
                          ByVal pMes As Short, _
                          ByVal pLiquidacion As Short)
        dtRecibosConceptos.Rows.Clear()
        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using da As New SqlClient.SqlDataAdapter("SELECT * FROM LIQUIDACIONES_RECIBOS WHERE ANIO = " & pAnio & " AND MES = " & pMes & " AND LIQUIDACION = " & pLiquidacion & " AND LEGAJO = " & pLegajo, cn)
                Dim dt As New DataTable
                da.Fill(dt)
                ' When no slip matches, Rows(0) raises before the concepts and the period are
                ' loaded, leaving dtRecibosConceptos empty and drowRecibo on its previous row.
                drowRecibo = dt.Rows(0)
            End Using

            Using da As New SqlClient.SqlDataAdapter("SELECT *, CONCEPTOS.CODIGO_CUENTA FROM LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN CONCEPTOS ON CONCEPTOS.CODIGO = LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE ANIO = " & pAnio & " AND MES = " & pMes & " AND LIQUIDACION = " & pLiquidacion & " AND LEGAJO = " & pLegajo, cn)
                dtRecibosConceptos.Rows.Clear()
                ' Filling an existing table reuses the columns from earlier loads and adds any new
                ' ones.
                da.Fill(dtRecibosConceptos)
                ' The join makes both CODIGO values equal, so keying on CODIGO allows Rows.Find by
                ' concept code; a code that appears twice in one slip makes this assignment raise.
                dtRecibosConceptos.PrimaryKey = {dtRecibosConceptos.Columns("CODIGO")}
            End Using
        End Using
        ' Runs last so that mPeriodo reflects the same year, month and liquidacion; EDAD relies on
        ' its LIQH.
        mPeriodo.LoadPeriodo(pAnio, pMes, pLiquidacion)
    End Sub

    Public Function LEGAJO() As Long
        Return drowRecibo("legajo")
    End Function

    Public Function NOMBRE() As String
        Return drowRecibo("nombre").ToString
    End Function

    Public Function CUIL() As String
        Return drowRecibo("cuil").ToString
    End Function

    Public Function TDOC() As String
        Return drowRecibo("tipo_documento").ToString
    End Function


    Public Function NUMDOC() As String
        Return drowRecibo("numero_documento").ToString
    End Function


    Public Function ESCI() As String
        Return drowRecibo("estado_civil").ToString
    End Function

    Public Function TITU() As String
        Return drowRecibo("titulo").ToString
    End Function

    Public Function INGRE() As Date
        Return drowRecibo("ingreso")
    End Function


    Public Function EGRE() As Date
        ' A NULL egreso becomes Date.MaxValue, which ESFECHA reports as not a date, so callers can
        ' test for a missing exit date.
        If Not IsDBNull(drowRecibo("egreso")) Then
            Return drowRecibo("egreso")
        Else
            Return Date.MaxValue
        End If
    End Function


    ''' <summary>
    ''' Declared without a return type, so it returns Object: the birth Date, or Date.MinValue when
    ''' the LEGAJOS row or its value is missing.
    ''' </summary>
    Public Function NACI()
        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlClient.SqlCommand("SELECT NACIMIENTO FROM LEGAJOS WHERE LEGAJO = " & LEGAJO, cn)
                Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                If dr.Read Then
                    If Not IsDBNull(dr("nacimiento")) Then
                        Return CDate(dr("nacimiento"))
                    Else
                        Return Date.MinValue
                    End If
                Else
                    Return Date.MinValue
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns an Object holding the sexo text, or an empty String when the row is missing or the
    ''' value is NULL.
    ''' </summary>
    Public Function SEXO()
        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlClient.SqlCommand("SELECT SEXO FROM LEGAJOS WHERE LEGAJO = " & LEGAJO, cn)
                Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                If dr.Read Then
                    If Not IsDBNull(dr("sexo")) Then
                        Return dr("sexo").ToString
                    Else
                        Return ""
                    End If
                Else
                    Return ""
                End If
            End Using
        End Using
    End Function

    Public Function EDAD() As Integer
        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlClient.SqlCommand("SELECT NACIMIENTO FROM LEGAJOS WHERE LEGAJO = " & LEGAJO, cn)
                Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                ' The result of Read is not checked, so a missing LEGAJOS row makes the column
                ' access raise; a NULL birth date fails IsDate and returns Integer.MinValue.
                dr.Read()
                If IsDate(dr("nacimiento")) Then
                    ' Age is measured against the loaded period's LIQH end date, so it depends on
                    ' the LoadPeriodo call made by LoadRecibo.
                    Return oCodigo.CalculaEdad(dr("nacimiento"), mPeriodo.LIQH)
                Else
                    Return Integer.MinValue
                End If
            End Using
        End Using
    End Function


    Public Function ANAC() As Decimal
        ' If the column holds a fraction, CInt rounds to the nearest integer with ties to even
        ' before the value widens to Decimal, so 2.5 gives 2 and 3.5 gives 4.
        Return CInt(drowRecibo("antiguedad_acumulada"))
    End Function


    Public Function COCN() As Short
        Return drowRecibo("condicion")
    End Function

    Public Function DESCCN() As String
        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cm As New SqlClient.SqlCommand("SELECT DESCRIPCION FROM TIPOS_CONDICION WHERE TIPO = " & COCN, cn)
                ' ExecuteScalar yields Nothing when no TIPOS_CONDICION row matches the condition
                ' code, so the result is then Nothing rather than text.
                DESCCN = cm.ExecuteScalar
            End Using
        End Using
    End Function

    Public Function COSI() As String
        Return drowRecibo("codigo_situacion").ToString
    End Function

    Public Function DESCSI() As String
        Return drowRecibo("descripcion_situacion").ToString
    End Function

    Public Function ANTI() As Decimal
        ' The same CInt rounding as in ANAC applies here.
        Return CInt(drowRecibo("antiguedad"))
    End Function
    Public Function REJU() As Integer
        Return drowRecibo("dejos_regjub")
    End Function


    Public Function COCA() As Integer
        Return drowRecibo("codigo_categoria")
    End Function


    Public Function FECA() As Date
        ' A NULL fecha_categoria returns Nothing, which for a Date is Date.MinValue and so fails
        ' ESFECHA.
        If Not IsDBNull(drowRecibo("fecha_categoria")) Then
            Return drowRecibo("fecha_categoria")
        Else
            Return Nothing
        End If
    End Function


    Public Function DESCCA() As String
        Return drowRecibo("descripcion_categoria").ToString
    End Function


    Public Function COCO() As Integer
        Return drowRecibo("codigo_convenio")
    End Function


    Public Function DESCCO() As String
        Return drowRecibo("descripcion_convenio").ToString
    End Function


    Public Function COAR() As Integer
        Return drowRecibo("codigo_area")
    End Function

    Public Function DESCAR() As String
        Return drowRecibo("descripcion_area").ToString
    End Function


    Public Function COPAR() As Integer
        Return drowRecibo("codigo_particion")
    End Function


    Public Function DESCPAR() As String
        Return drowRecibo("descripcion_particion").ToString
    End Function


    Public Function CORTE() As String
        Return drowRecibo("corte_control").ToString
    End Function


    Public Function RECIBO() As Long
        Return drowRecibo("numero_recibo")
    End Function


    Public Function FERE() As Date
        Return drowRecibo("fecha")
    End Function


    Public Function PLLA() As Integer
        Return drowRecibo("numero_planilla")
    End Function


    Public Function COFU() As Integer
        Return drowRecibo("codigo_funcion")
    End Function


    Public Function DESCFU() As String
        Return drowRecibo("descripcion_funcion").ToString
    End Function

    Public Function NACIO() As String
        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' Same per-call lookup as SEXO, returning the nacionalidad text or an empty String.
            Using cm As New SqlClient.SqlCommand("SELECT NACIONALIDAD FROM LEGAJOS WHERE LEGAJO = " & LEGAJO, cn)
                Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                If dr.Read Then
                    If Not IsDBNull(dr("nacionalidad")) Then
                        Return dr("nacionalidad").ToString
                    Else
                        Return ""
                    End If
                Else
                    Return ""
                End If
            End Using
        End Using
    End Function

    Public Function BASICO() As Decimal
        Return drowRecibo("BASICO")
    End Function

End Module
