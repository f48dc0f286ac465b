' Counts the current legajo's active dependants of type HIJO or FAMILIAR A CARGO at each school
' level, and hands vacation and seniority calculations to oLEGAJOS. Each level (PREESCOLAR,
' PRIMARIA, SECUNDARIA, TERCIARIO, UNIVERSIDAD) has a counter for SALUD = 'NORMAL' rows, a counter
' for SALUD = 'INCAPACITADO' rows, and a function that adds the two. Every counter opens its own
' connection and reads the matching LEGAJOS_FAMILIARES rows whose ALTA is on or before the last
' day of the period month. It then applies the same school-year test to each row in code. Only the
' NORMAL counters also require a birth date and an age at or below a parameter. An optional
' grupo_familiar limits the rows to one family group, and its Integer.MinValue default means all
' groups.
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports BrimeLin
Imports BrimeLin.Module1
Imports BrareTor

''' <summary>
''' Members are module-level, so callers use them without qualification. The employee and the period
''' are not passed in as arguments; they come from LEGAJO(), ANIO, MES() and LIQD.
''' </summary>
Public Module mLegajo

    ''' <summary>
    ''' Preschool total, the NORMAL count plus the INCAPACITADO count. The same grupo_familiar,
    ''' including the all-groups default, goes to both, so they look at the same family groups. The
    ''' two queries run one after the other, each on its own connection, and the addition is Short
    ''' arithmetic.
    ''' </summary>
    Function HIJOSPRE(Optional ByVal grupo_familiar As Integer = Integer.MinValue) As Short
        Return (HIJOSPREN(grupo_familiar) + HIJOSPREIN(grupo_familiar))
    End Function
    ''' <summary>
    ''' Counts preschool dependants with SALUD = 'NORMAL'. Rows are filtered in SQL, then tested for
    ''' age and school year in code, and a row counts only if it passes all of these. The other
    ''' NORMAL counters repeat this pattern and differ only in the ESTUDIO value and in which age
    ''' parameter they read.
    ''' </summary>
    Function HIJOSPREN(Optional ByVal grupo_familiar As Integer = Integer.MinValue) As Short
        Dim n As Short = 0
        ' The age ceiling is read once, before the loop, not once per row. PRE, PRI and SEC read
        ' the lower schooling-age parameter; TER and UNI read the upper one.
        Dim edadItem As Short = SELECT_PARAMETROS_EDAD_ESCOLARIDAD_INFERIOR()

        ' Using disposes the connection when the method ends, including when the query or a
        ' per-row conversion throws. In that case the exception propagates and no partial count is
        ' returned.
        Using oConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConexion.Open()

            ' The grupo_familiar switch is spliced in as literal text, not as a parameter. With
            ' the Integer.MinValue default the clause becomes (GRUPO_FAMILIAR = @grupo_familiar OR
            ' 1 = 1), which every row satisfies; any other value gives (... OR 1 = 0), leaving
            ' only the equality, so 3 keeps only group 3. TIPO_CONSTANCIA_ESCOLAR <> 0 also drops
            ' NULLs, because a comparison with NULL is never true in SQL.
            Dim SQL As String = "SELECT * FROM LEGAJOS_FAMILIARES WHERE LEGAJO = @legajo AND ACTIVO = 1 AND " & _
                                      "(GRUPO_FAMILIAR = @grupo_familiar OR " & IIf(grupo_familiar = Integer.MinValue, "1 = 1", "1 = 0").ToString & ") AND " & _
                                      "NOT NACIMIENTO IS NULL AND " & _
                                      "(PARENTESCO = 'HIJO' OR PARENTESCO = 'FAMILIAR A CARGO') AND " & _
                                      "SALUD = 'NORMAL' AND ESTUDIO = 'PREESCOLAR' AND TIPO_CONSTANCIA_ESCOLAR <> 0 AND " & _
                                      "ALTA <= @alta"

            Using oComando As New SqlCommand(SQL, oConexion)
                ' @grupo_familiar is bound on every call, even when the 1 = 1 branch makes its
                ' value irrelevant, so the placeholder in the text always has a value.
                oComando.Parameters.AddWithValue("@legajo", LEGAJO())
                oComando.Parameters.AddWithValue("@grupo_familiar", grupo_familiar)
                ' @alta is the last day of the period month. DateSerial with day 0 rolls back to
                ' the day before the first of month MES()+1: for MES() = 4 that is day 30 of month
                ' 4, and for MES() = 12, month 13 rolls into January of the next year and day 0
                ' gives day 31. yyyyMMdd sorts in the same order as the dates it encodes.
                oComando.Parameters.AddWithValue("@alta", Format(DateSerial(ANIO, MES() + 1, 0), "yyyyMMdd"))
                ' The reader has no Using of its own. It is closed along with the connection when
                ' the outer Using ends.
                Dim oTabla As SqlDataReader = oComando.ExecuteReader
                Do While oTabla.Read

                    ' Age is measured at LIQD, and a dependant exactly at the ceiling still counts
                    ' because the test is <=. Rows above the ceiling are skipped before the school
                    ' year is looked at. The SQL condition NOT NACIMIENTO IS NULL ensures a birth
                    ' value reaches CalculaEdad.
                    If oCodigo.CalculaEdad(oTabla("nacimiento"), LIQD) <= edadItem Then
                        ' With P as the value of SELECT_PARAMETROS_ANIO_LECTIVO(), anio_lectivo
                        ' above P always counts. Equal to P counts when
                        ' SELECT_PARAMETROS_CONSTANCIA_FINALIZACION() is False, or when the row's
                        ' tipo_constancia_escolar is 2. Below P never counts. Example with P = 10
                        ' and the flag True: 11 counts, 10 counts only with type 2, 9 never
                        ' counts.
                        If CShort(oTabla("anio_lectivo")) > SELECT_PARAMETROS_ANIO_LECTIVO() Then
                            n += 1
                        ElseIf CShort(oTabla("anio_lectivo")) = SELECT_PARAMETROS_ANIO_LECTIVO() And Not SELECT_PARAMETROS_CONSTANCIA_FINALIZACION() Then
                            n += 1
                        ElseIf CShort(oTabla("anio_lectivo")) = SELECT_PARAMETROS_ANIO_LECTIVO() And CByte(oTabla("tipo_constancia_escolar")) = 2 Then
                            n += 1
                        End If
                    End If
                Loop
            End Using
        End Using
        ' Rows that fail the age or year test add nothing, so an employee with no matching
        ' dependants gets 0.
        Return n
    End Function
    ''' <summary>
    ''' Counts preschool dependants with SALUD = 'INCAPACITADO'. Unlike HIJOSPREN, there is no age
    ''' ceiling and no requirement that NACIMIENTO be present, so only the SQL filter and the
    ''' school-year test decide.
    ''' </summary>
    Function HIJOSPREIN(Optional ByVal grupo_familiar As Integer = Integer.MinValue) As Short
        Dim n As Short = 0

        Using oConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConexion.Open()

            ' Same filter as the NORMAL query except for the SALUD value and the missing
            ' NACIMIENTO condition. The grupo_familiar switch and the ALTA cutoff work the same
            ' way.
            Dim SQL As String = "SELECT * FROM LEGAJOS_FAMILIARES WHERE LEGAJO = @legajo AND ACTIVO = 1 AND " & _
                                "(GRUPO_FAMILIAR = @grupo_familiar OR " & IIf(grupo_familiar = Integer.MinValue, "1 = 1", "1 = 0").ToString & ") AND " & _
                                "(PARENTESCO = 'HIJO' OR PARENTESCO = 'FAMILIAR A CARGO') AND " & _
                                "SALUD = 'INCAPACITADO' AND ESTUDIO = 'PREESCOLAR' AND TIPO_CONSTANCIA_ESCOLAR <>0 AND " & _
                                "ALTA <= @alta"

            Using oComando As New SqlCommand(SQL, oConexion)
                oComando.Parameters.AddWithValue("@legajo", LEGAJO())
                oComando.Parameters.AddWithValue("@grupo_familiar", grupo_familiar)
                oComando.Parameters.AddWithValue("@alta", Format(DateSerial(ANIO, MES() + 1, 0), "yyyyMMdd"))
                Dim oTabla As SqlDataReader = oComando.ExecuteReader
                Do While oTabla.Read

                    oCodigo.CalculaEdad(oTabla("nacimiento"), LIQD)

                    ' Same three-case school-year test as HIJOSPREN, applied to every row
                    ' returned.
                    If CShort(oTabla("anio_lectivo")) > SELECT_PARAMETROS_ANIO_LECTIVO() Then
                        n += 1
                    ElseIf CShort(oTabla("anio_lectivo")) = SELECT_PARAMETROS_ANIO_LECTIVO() And Not SELECT_PARAMETROS_CONSTANCIA_FINALIZACION() Then
                        n += 1
                    ElseIf CShort(oTabla("anio_lectivo")) = SELECT_PARAMETROS_ANIO_LECTIVO() And CByte(oTabla("tipo_constancia_escolar")) = 2 Then
                        n += 1
                    End If
                Loop
            End Using
        End Using
        Return n
    End Function
    ''' <summary>
    ''' Primary total, the NORMAL count plus the INCAPACITADO count, for the same grupo_familiar.
    ''' </summary>
    Function HIJOSPRI(Optional ByVal grupo_familiar As Integer = Integer.MinValue) As Short
        Return (HIJOSPRIN(grupo_familiar) + HIJOSPRIIN(grupo_familiar))
    End Function
    ''' <summary>
    ''' PRIMARIA counterpart of HIJOSPREN, still capped by the lower schooling-age parameter.
    ''' </summary>
    Function HIJOSPRIN(Optional ByVal grupo_familiar As Integer = Integer.MinValue) As Short
        Dim n As Short = 0
        Dim edadItem As Short = SELECT_PARAMETROS_EDAD_ESCOLARIDAD_INFERIOR()

        Using oConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConexion.Open()

            Dim SQL As String = "SELECT * FROM LEGAJOS_FAMILIARES WHERE LEGAJO = @legajo AND ACTIVO = 1 AND " & _
                                      "(GRUPO_FAMILIAR = @grupo_familiar OR " & IIf(grupo_familiar = Integer.MinValue, "1 = 1", "1 = 0").ToString & ") AND " & _
                                      "NOT NACIMIENTO IS NULL AND " & _
                                      "(PARENTESCO = 'HIJO' OR PARENTESCO = 'FAMILIAR A CARGO') AND " & _
                                      "SALUD = 'NORMAL' AND ESTUDIO = 'PRIMARIA' AND TIPO_CONSTANCIA_ESCOLAR <> 0 AND " & _
                                      "ALTA <= @alta"

            Using oComando As New SqlCommand(SQL, oConexion)
                oComando.Parameters.AddWithValue("@legajo", LEGAJO())
                oComando.Parameters.AddWithValue("@grupo_familiar", grupo_familiar)
                oComando.Parameters.AddWithValue("@alta", Format(DateSerial(ANIO, MES() + 1, 0), "yyyyMMdd"))
                Dim oTabla As SqlDataReader = oComando.ExecuteReader
                Do While oTabla.Read

                    ' As in HIJOSPREN, the age cap is checked first, and only rows within it reach
                    ' the year test.
                    If oCodigo.CalculaEdad(oTabla("nacimiento"), LIQD) <= edadItem Then

                        If CShort(oTabla("anio_lectivo")) > SELECT_PARAMETROS_ANIO_LECTIVO() Then
                            n += 1
                        ElseIf CShort(oTabla("anio_lectivo")) = SELECT_PARAMETROS_ANIO_LECTIVO() And Not SELECT_PARAMETROS_CONSTANCIA_FINALIZACION() Then
                            n += 1
                        ElseIf CShort(oTabla("anio_lectivo")) = SELECT_PARAMETROS_ANIO_LECTIVO() And CByte(oTabla("tipo_constancia_escolar")) = 2 Then
                            n += 1
                        End If
                    End If
                Loop
            End Using
        End Using
        Return n
    End Function
    ''' <summary>
    ''' PRIMARIA counterpart of HIJOSPREIN: no age cap and no birth-date filter.
    ''' </summary>
    Function HIJOSPRIIN(Optional ByVal grupo_familiar As Integer = Integer.MinValue) As Short
        Dim n As Short = 0

        Using oConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConexion.Open()

            Dim SQL As String = "SELECT * FROM LEGAJOS_FAMILIARES WHERE LEGAJO = @legajo AND ACTIVO = 1 AND " & _
                                "(GRUPO_FAMILIAR = @grupo_familiar OR " & IIf(grupo_familiar = Integer.MinValue, "1 = 1", "1 = 0").ToString & ") AND " & _
                                "(PARENTESCO = 'HIJO' OR PARENTESCO = 'FAMILIAR A CARGO') AND " & _
                                "SALUD = 'INCAPACITADO' AND ESTUDIO = 'PRIMARIA' AND TIPO_CONSTANCIA_ESCOLAR <>0 AND " & _
                                "ALTA <= @alta"

            Using oComando As New SqlCommand(SQL, oConexion)
                oComando.Parameters.AddWithValue("@legajo", LEGAJO())
                oComando.Parameters.AddWithValue("@grupo_familiar", grupo_familiar)
                oComando.Parameters.AddWithValue("@alta", Format(DateSerial(ANIO, MES() + 1, 0), "yyyyMMdd"))
                Dim oTabla As SqlDataReader = oComando.ExecuteReader
                Do While oTabla.Read
                    If CShort(oTabla("anio_lectivo")) > SELECT_PARAMETROS_ANIO_LECTIVO() Then
                        n += 1
                    ElseIf CShort(oTabla("anio_lectivo")) = SELECT_PARAMETROS_ANIO_LECTIVO() And Not SELECT_PARAMETROS_CONSTANCIA_FINALIZACION() Then
                        n += 1
                    ElseIf CShort(oTabla("anio_lectivo")) = SELECT_PARAMETROS_ANIO_LECTIVO() And CByte(oTabla("tipo_constancia_escolar")) = 2 Then
                        n += 1
                    End If
                Loop
            End Using
        End Using
        Return n
    End Function

    ''' <summary>
    ''' SECUNDARIA counterpart of HIJOSPREN. It uses the same lower schooling-age parameter as
    ''' preschool and primary.
    ''' </summary>
    Function HIJOSSECN(Optional ByVal grupo_familiar As Integer = Integer.MinValue) As Short
        Dim n As Short = 0
        Dim edadItem As Short = SELECT_PARAMETROS_EDAD_ESCOLARIDAD_INFERIOR()

        Using oConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConexion.Open()

            Dim SQL As String = "SELECT * FROM LEGAJOS_FAMILIARES WHERE LEGAJO = @legajo AND ACTIVO = 1 AND " & _
                                      "(GRUPO_FAMILIAR = @grupo_familiar OR " & IIf(grupo_familiar = Integer.MinValue, "1 = 1", "1 = 0").ToString & ") AND " & _
                                      "NOT NACIMIENTO IS NULL AND " & _
                                      "(PARENTESCO = 'HIJO' OR PARENTESCO = 'FAMILIAR A CARGO') AND " & _
                                      "SALUD = 'NORMAL' AND ESTUDIO = 'SECUNDARIA' AND TIPO_CONSTANCIA_ESCOLAR <> 0 AND " & _
                                      "ALTA <= @alta"

            Using oComando As New SqlCommand(SQL, oConexion)
                oComando.Parameters.AddWithValue("@legajo", LEGAJO())
                oComando.Parameters.AddWithValue("@grupo_familiar", grupo_familiar)
                oComando.Parameters.AddWithValue("@alta", Format(DateSerial(ANIO, MES() + 1, 0), "yyyyMMdd"))
                Dim oTabla As SqlDataReader = oComando.ExecuteReader
                Do While oTabla.Read
                    ' Rows above the lower ceiling are dropped here, even when their school year
                    ' would otherwise qualify.
                    If oCodigo.CalculaEdad(oTabla("nacimiento"), LIQD) <= edadItem Then
                        If CShort(oTabla("anio_lectivo")) > SELECT_PARAMETROS_ANIO_LECTIVO() Then
                            n += 1
                        ElseIf CShort(oTabla("anio_lectivo")) = SELECT_PARAMETROS_ANIO_LECTIVO() And Not SELECT_PARAMETROS_CONSTANCIA_FINALIZACION() Then
                            n += 1
                        ElseIf CShort(oTabla("anio_lectivo")) = SELECT_PARAMETROS_ANIO_LECTIVO() And CByte(oTabla("tipo_constancia_escolar")) = 2 Then
                            n += 1
                        End If

                    End If
                Loop
            End Using
        End Using
        Return n
    End Function
    ''' <summary>
    ''' SECUNDARIA INCAPACITADO counter. Only the SQL filter and the year test decide, so age plays
    ''' no part.
    ''' </summary>
    Function HIJOSSECIN(Optional ByVal grupo_familiar As Integer = Integer.MinValue) As Short
        Dim n As Short = 0

        Using oConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConexion.Open()

            Dim SQL As String = "SELECT * FROM LEGAJOS_FAMILIARES WHERE LEGAJO = @legajo AND ACTIVO = 1 AND " & _
                                "(GRUPO_FAMILIAR = @grupo_familiar OR " & IIf(grupo_familiar = Integer.MinValue, "1 = 1", "1 = 0").ToString & ") AND " & _
                                "(PARENTESCO = 'HIJO' OR PARENTESCO = 'FAMILIAR A CARGO') AND " & _
                                "SALUD = 'INCAPACITADO' AND ESTUDIO = 'SECUNDARIA' AND TIPO_CONSTANCIA_ESCOLAR <> 0 AND " & _
                                "ALTA <= @alta"

            Using oComando As New SqlCommand(SQL, oConexion)
                oComando.Parameters.AddWithValue("@legajo", LEGAJO())
                oComando.Parameters.AddWithValue("@grupo_familiar", grupo_familiar)
                oComando.Parameters.AddWithValue("@alta", Format(DateSerial(ANIO, MES() + 1, 0), "yyyyMMdd"))
                Dim oTabla As SqlDataReader = oComando.ExecuteReader
                Do While oTabla.Read
                    If CShort(oTabla("anio_lectivo")) > SELECT_PARAMETROS_ANIO_LECTIVO() Then
                        n += 1
                    ElseIf CShort(oTabla("anio_lectivo")) = SELECT_PARAMETROS_ANIO_LECTIVO() And Not SELECT_PARAMETROS_CONSTANCIA_FINALIZACION() Then
                        n += 1
                    ElseIf CShort(oTabla("anio_lectivo")) = SELECT_PARAMETROS_ANIO_LECTIVO() And CByte(oTabla("tipo_constancia_escolar")) = 2 Then
                        n += 1
                    End If

                Loop
            End Using
        End Using
        Return n
    End Function
    ''' <summary>
    ''' Secondary total. It is declared after its parts, which is allowed because module members can
    ''' be referenced regardless of order.
    ''' </summary>
    Function HIJOSSEC(Optional ByVal grupo_familiar As Integer = Integer.MinValue) As Short
        Return (HIJOSSECN(grupo_familiar) + HIJOSSECIN(grupo_familiar))
    End Function
    ''' <summary>
    ''' Tertiary total, the NORMAL count plus the INCAPACITADO count.
    ''' </summary>
    Function HIJOSTER(Optional ByVal grupo_familiar As Integer = Integer.MinValue) As Short
        Return (HIJOSTERN(grupo_familiar) + HIJOSTERIN(grupo_familiar))
    End Function
    ''' <summary>
    ''' TERCIARIO counterpart of HIJOSPREN. Unlike the lower levels, it reads
    ''' SELECT_PARAMETROS_EDAD_ESCOLARIDAD_SUPERIOR for its age cap.
    ''' </summary>
    Function HIJOSTERN(Optional ByVal grupo_familiar As Integer = Integer.MinValue) As Short
        'obtener edad limite carga familiar
        Dim n As Short = 0
        Dim edadItem As Short = SELECT_PARAMETROS_EDAD_ESCOLARIDAD_SUPERIOR()

        Using oConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConexion.Open()
            Dim SQL As String = "SELECT * FROM LEGAJOS_FAMILIARES WHERE LEGAJO = @legajo AND ACTIVO = 1 AND " & _
                                      "(GRUPO_FAMILIAR = @grupo_familiar OR " & IIf(grupo_familiar = Integer.MinValue, "1 = 1", "1 = 0").ToString & ") AND " & _
                                      "NOT NACIMIENTO IS NULL AND " & _
                                      "(PARENTESCO = 'HIJO' OR PARENTESCO = 'FAMILIAR A CARGO') AND " & _
                                      "SALUD = 'NORMAL' AND ESTUDIO = 'TERCIARIO' AND TIPO_CONSTANCIA_ESCOLAR <> 0 AND " & _
                                      "ALTA <= @alta"
            Using oComando As New SqlCommand(SQL, oConexion)
                oComando.Parameters.AddWithValue("@legajo", LEGAJO())
                oComando.Parameters.AddWithValue("@grupo_familiar", grupo_familiar)
                oComando.Parameters.AddWithValue("@alta", Format(DateSerial(ANIO, MES() + 1, 0), "yyyyMMdd"))
                Dim oTabla As SqlDataReader = oComando.ExecuteReader
                Do While oTabla.Read
                    ' Only the ceiling differs from the lower-level counters; the comparison is
                    ' still <= at LIQD.
                    If oCodigo.CalculaEdad(oTabla("nacimiento"), LIQD) <= edadItem Then

                        If CShort(oTabla("anio_lectivo")) > SELECT_PARAMETROS_ANIO_LECTIVO() Then
                            n += 1
                        ElseIf CShort(oTabla("anio_lectivo")) = SELECT_PARAMETROS_ANIO_LECTIVO() And Not SELECT_PARAMETROS_CONSTANCIA_FINALIZACION() Then
                            n += 1
                        ElseIf CShort(oTabla("anio_lectivo")) = SELECT_PARAMETROS_ANIO_LECTIVO() And CByte(oTabla("tipo_constancia_escolar")) = 2 Then
                            n += 1
                        End If

                    End If
                Loop
            End Using
        End Using
        Return n
    End Function
    ''' <summary>
    ''' TERCIARIO INCAPACITADO counter, with no age cap and no birth-date condition in the SQL.
    ''' </summary>
    Function HIJOSTERIN(Optional ByVal grupo_familiar As Integer = Integer.MinValue) As Short
        Dim n As Short = 0

        Using oConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConexion.Open()
            Dim SQL As String = "SELECT * FROM LEGAJOS_FAMILIARES WHERE LEGAJO = @legajo AND ACTIVO = 1 AND " & _
                                "(GRUPO_FAMILIAR = @grupo_familiar OR " & IIf(grupo_familiar = Integer.MinValue, "1 = 1", "1 = 0").ToString & ") AND " & _
                                "(PARENTESCO = 'HIJO' OR PARENTESCO = 'FAMILIAR A CARGO') AND " & _
                                "SALUD = 'INCAPACITADO' AND ESTUDIO = 'TERCIARIO' AND TIPO_CONSTANCIA_ESCOLAR <> 0 AND " & _
                                "ALTA <= @alta"

            Using oComando As New SqlCommand(SQL, oConexion)
                oComando.Parameters.AddWithValue("@legajo", LEGAJO())
                oComando.Parameters.AddWithValue("@grupo_familiar", grupo_familiar)
                oComando.Parameters.AddWithValue("@alta", Format(DateSerial(ANIO, MES() + 1, 0), "yyyyMMdd"))
                Dim oTabla As SqlDataReader = oComando.ExecuteReader
                Do While oTabla.Read
                    If CShort(oTabla("anio_lectivo")) > SELECT_PARAMETROS_ANIO_LECTIVO() Then
                        n += 1
                    ElseIf CShort(oTabla("anio_lectivo")) = SELECT_PARAMETROS_ANIO_LECTIVO() And Not SELECT_PARAMETROS_CONSTANCIA_FINALIZACION() Then
                        n += 1
                    ElseIf CShort(oTabla("anio_lectivo")) = SELECT_PARAMETROS_ANIO_LECTIVO() And CByte(oTabla("tipo_constancia_escolar")) = 2 Then
                        n += 1
                    End If

                Loop
            End Using
        End Using
        Return n
    End Function
    ''' <summary>
    ''' UNIVERSIDAD NORMAL counter. It reads the same upper age parameter as HIJOSTERN, so changing
    ''' that parameter affects both levels.
    ''' </summary>
    Function HIJOSUNIN(Optional ByVal grupo_familiar As Integer = Integer.MinValue) As Short
        Dim n As Short = 0
        Dim edadItem As Short = SELECT_PARAMETROS_EDAD_ESCOLARIDAD_SUPERIOR()

        Using oConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConexion.Open()

            Dim SQL As String = "SELECT * FROM LEGAJOS_FAMILIARES WHERE LEGAJO = @legajo AND ACTIVO = 1 AND " & _
                                      "(GRUPO_FAMILIAR = @grupo_familiar OR " & IIf(grupo_familiar = Integer.MinValue, "1 = 1", "1 = 0").ToString & ") AND " & _
                                      "NOT NACIMIENTO IS NULL AND " & _
                                      "(PARENTESCO = 'HIJO' OR PARENTESCO = 'FAMILIAR A CARGO') AND " & _
                                      "SALUD = 'NORMAL' AND ESTUDIO = 'UNIVERSIDAD' AND TIPO_CONSTANCIA_ESCOLAR <>0 AND " & _
                                      "ALTA <= @alta"
            Using oComando As New SqlCommand(SQL, oConexion)
                oComando.Parameters.AddWithValue("@legajo", LEGAJO())
                oComando.Parameters.AddWithValue("@grupo_familiar", grupo_familiar)
                oComando.Parameters.AddWithValue("@alta", Format(DateSerial(ANIO, MES() + 1, 0), "yyyyMMdd"))
                Dim oTabla As SqlDataReader = oComando.ExecuteReader
                Do While oTabla.Read
                    ' A dependant over the upper ceiling is not counted, whatever the school year
                    ' says.
                    If oCodigo.CalculaEdad(oTabla("nacimiento"), LIQD) <= edadItem Then
                        If CShort(oTabla("anio_lectivo")) > SELECT_PARAMETROS_ANIO_LECTIVO() Then
                            n += 1
                        ElseIf CShort(oTabla("anio_lectivo")) = SELECT_PARAMETROS_ANIO_LECTIVO() And Not SELECT_PARAMETROS_CONSTANCIA_FINALIZACION() Then
                            n += 1
                        ElseIf CShort(oTabla("anio_lectivo")) = SELECT_PARAMETROS_ANIO_LECTIVO() And CByte(oTabla("tipo_constancia_escolar")) = 2 Then
                            n += 1
                        End If
                    End If
                Loop
            End Using
        End Using
        Return n
    End Function
    ''' <summary>
    ''' UNIVERSIDAD INCAPACITADO counter, judged only by the SQL filter and the year test.
    ''' </summary>
    Function HIJOSUNIIN(Optional ByVal grupo_familiar As Integer = Integer.MinValue) As Short
        Dim n As Short = 0

        Using oConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConexion.Open()
            Dim SQL As String = "SELECT * FROM LEGAJOS_FAMILIARES WHERE LEGAJO = @legajo AND ACTIVO = 1 AND " & _
                                "(GRUPO_FAMILIAR = @grupo_familiar OR " & IIf(grupo_familiar = Integer.MinValue, "1 = 1", "1 = 0").ToString & ") AND " & _
                                "(PARENTESCO = 'HIJO' OR PARENTESCO = 'FAMILIAR A CARGO') AND " & _
                                "SALUD = 'INCAPACITADO' AND ESTUDIO = 'UNIVERSIDAD' AND TIPO_CONSTANCIA_ESCOLAR <> 0 AND " & _
                                "ALTA <= @alta"

            Using oComando As New SqlCommand(SQL, oConexion)
                oComando.Parameters.AddWithValue("@legajo", LEGAJO())
                oComando.Parameters.AddWithValue("@grupo_familiar", grupo_familiar)
                oComando.Parameters.AddWithValue("@alta", Format(DateSerial(ANIO, MES() + 1, 0), "yyyyMMdd"))
                Dim oTabla As SqlDataReader = oComando.ExecuteReader
                Do While oTabla.Read
                    If CShort(oTabla("anio_lectivo")) > SELECT_PARAMETROS_ANIO_LECTIVO() Then
                        n += 1
                    ElseIf CShort(oTabla("anio_lectivo")) = SELECT_PARAMETROS_ANIO_LECTIVO() And Not SELECT_PARAMETROS_CONSTANCIA_FINALIZACION() Then
                        n += 1
                    ElseIf CShort(oTabla("anio_lectivo")) = SELECT_PARAMETROS_ANIO_LECTIVO() And CByte(oTabla("tipo_constancia_escolar")) = 2 Then
                        n += 1
                    End If

                Loop
            End Using
        End Using
        Return n
    End Function
    ''' <summary>
    ''' University total, the NORMAL count plus the INCAPACITADO count, for the same grupo_familiar.
    ''' </summary>
    Function HIJOSUNI(Optional ByVal grupo_familiar As Integer = Integer.MinValue) As Short
        Return (HIJOSUNIN(grupo_familiar) + HIJOSUNIIN(grupo_familiar))
    End Function
    ''' <summary>
    ''' The parameterless form passes the module's current ANIO, so callers get the period year's
    ''' days unless they ask for another year.
    ''' </summary>
    Function VACG() As Integer
        Return VACG(ANIO)
    End Function
    ''' <summary>
    ''' Delegates to oLEGAJOS.CALCULA_DIAS_VACACIONES for the current LEGAJO; this module adds no
    ''' logic of its own.
    ''' </summary>
    Function VACG(ByVal anio As Short) As Integer
        Return oLEGAJOS.CALCULA_DIAS_VACACIONES(LEGAJO, anio)
    End Function
    ''' <summary>
    ''' Defaults to Date.Today, not to LIQD or the period month. The result therefore depends on the
    ''' day the code runs, not on the period being processed.
    ''' </summary>
    Function CALANTI() As Integer
        Return CALANTI(Date.Today)
    End Function
    ''' <summary>
    ''' Delegates to oLEGAJOS.CALCULA_ANTIGUEDAD with the current LEGAJO and the given reference
    ''' date.
    ''' </summary>
    Function CALANTI(ByVal fecha_atiguedad As Date) As Integer
        Return oLEGAJOS.CALCULA_ANTIGUEDAD(LEGAJO, fecha_atiguedad)
    End Function
    ''' <summary>
    ''' Same Date.Today default as CALANTI, with the same dependence on the day the code runs.
    ''' </summary>
    Function CALANTIM() As Integer
        Return CALANTIM(Date.Today)
    End Function
    ''' <summary>
    ''' Delegates to oLEGAJOS.CALCULA_ANTIGUEDAD_M with the current LEGAJO and the given reference
    ''' date. How the result is computed is decided there.
    ''' </summary>
    Function CALANTIM(ByVal fecha_atiguedad As Date) As Integer
        Return oLEGAJOS.CALCULA_ANTIGUEDAD_M(LEGAJO, fecha_atiguedad)
    End Function

End Module
