' Turns rows of the CONCEPTOS and FORMULAS_FUNCIONES tables into Visual Basic source, compiles it
' in memory and keeps one instance of each generated concept class in a shared collection keyed by
' code. The source accumulates in sbCodigoDinamico. IniciaCompilador resets it and sets up the
' compiler, GenerarCodigoDinamico appends the classes and function modules, CompilarCodigoDinamico
' fills cres, and IniciarColeccionConceptosLiquidacion instantiates from cres, so that order is
' required. Per record, LoadLegajo, IniciaParametrosGenerales and ResetColeccionConceptos prepare
' data and clear cached results. Each generated formula method caches its value, detects
' self-recursion and raises the shared FALLA_CALCULO flag on failure.
Imports LansaLin

Public Class oCompiladorLiquidacion

#Region "Campos Generales Compilador"


    ''' <summary>
    ''' Holds the text of every compiler error from the last CompilarCodigoDinamico call that
    ''' failed; it is cleared at the start of each compile and by IniciaCompilador.
    ''' </summary>
    Public Shared sbErroresCompilacion As New System.Text.StringBuilder
    ''' <summary>
    ''' Accumulates the whole generated source across calls; only IniciaCompilador clears it, so
    ''' generating twice without it repeats every Concepto class and the compile fails on duplicate
    ''' names.
    ''' </summary>
    Public Shared sbCodigoDinamico As New System.Text.StringBuilder

    Public Shared cp As Microsoft.VisualBasic.VBCodeProvider
    Public Shared cpar As System.CodeDom.Compiler.CompilerParameters
    ''' <summary>
    ''' Set by CompilarCodigoDinamico; IniciarColeccionConceptosLiquidacion reads its
    ''' CompiledAssembly to create the concept instances.
    ''' </summary>
    Public Shared cres As System.CodeDom.Compiler.CompilerResults
    Public Shared executingAssembly As System.Reflection.Assembly
#End Region

#Region "Campos Generales Calculo"
    ''' <summary>
    ''' Reads and writes the same shared flag held in M_MODULE1, so a failure recorded anywhere
    ''' through it is seen by every caller until it is set back to False.
    ''' </summary>
    Public Shared Property FALLA_CALCULO() As Boolean
        Get
            Return M_MODULE1.FALLA_CALCULO
        End Get
        Set(ByVal value As Boolean)
            M_MODULE1.FALLA_CALCULO = value
        End Set
    End Property

#End Region

#Region "Metodos Compilador"

    ''' <summary>
    ''' Must run before generation and compilation: it creates cp and cpar, empties both buffers,
    ''' writes the Imports header that the generated classes depend on, and creates the concept
    ''' collection that IniciarColeccionConceptosLiquidacion fills.
    ''' </summary>
    Public Shared Sub IniciaCompilador()

        cp = New Microsoft.VisualBasic.VBCodeProvider

        cpar = New System.CodeDom.Compiler.CompilerParameters

        ' The result is a DLL kept in memory only, so the generated types are reached through
        ' cres.CompiledAssembly rather than a file on disk.
        cpar.GenerateExecutable = False
        cpar.GenerateInMemory = True
        cpar.IncludeDebugInformation = True


        cpar.ReferencedAssemblies.Add("Microsoft.VisualBasic.dll")
        ' These assemblies are loaded from the application's startup folder; the generated classes
        ' inherit from classConceptoLiquidacion, so the assembly that declares it must be among
        ' these references or the compile fails.
        cpar.ReferencedAssemblies.Add(Application.StartupPath & "\Melrilia Tipos SM.dll")
        cpar.ReferencedAssemblies.Add(Application.StartupPath & "\Melrilia Codigo Compartido SM.dll")
        cpar.ReferencedAssemblies.Add(Application.StartupPath & "\Melrilia Codigo Estatico Liquidacion SM.DLL")

        ' Warnings up to level 3 are reported in cres.Errors but, with TreatWarningsAsErrors off,
        ' they never make the compile fail.
        cpar.WarningLevel = 3
        cpar.TreatWarningsAsErrors = False

        sbCodigoDinamico.Clear()
        sbErroresCompilacion.Clear()

        ' Option Strict Off lets stored formulas use late binding and implicit narrowing, such as
        ' assigning an Object result to the Decimal field _monto.
        sbCodigoDinamico.Append("Option Strict Off" & vbCrLf)
        sbCodigoDinamico.Append("Imports System" & vbCrLf)
        sbCodigoDinamico.Append("Imports Microsoft.VisualBasic" & vbCrLf)
        sbCodigoDinamico.Append("Imports System.Text" & vbCrLf)
        sbCodigoDinamico.Append("Imports LansaLin" & vbCrLf)
        sbCodigoDinamico.Append("Imports BrareTor" & vbCrLf)
        sbCodigoDinamico.Append("Imports Melrilia_Tipos_SM" & vbCrLf)

        'CREO LA COLECCION DE CONCEPTOS
        M_CONCEPTOS.ColeccionConceptosLiquidacion = New Collection
        M_MODULE1.PATH_GANANCIAS = BrimeLin.Module1.CONFIG_PATH_GANANCIAS

        'LIMPIO LA TABLA DE CONCEPTOS
        M_MODULE1.dtConceptos.Rows.Clear()

        'INICIALIZO LA TABLA DE CONCEPTOS
        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER)
            ' Fill opens and closes the connection itself, which is why this block never calls
            ' cn.Open.
            Using da As New SqlClient.SqlDataAdapter("SELECT * FROM CONCEPTOS", cn)

                da.Fill(M_MODULE1.dtConceptos)
                ' Setting a primary key on codigo lets rows be looked up by code with Rows.Find;
                ' ADO.NET refuses the key if the loaded rows repeat a code.
                M_MODULE1.dtConceptos.PrimaryKey = {M_MODULE1.dtConceptos.Columns("codigo")}
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Undoes IniciaCompilador: empties the concept table and the collection and drops the provider
    ''' and parameters, so CompilarCodigoDinamico needs IniciaCompilador again before it can run.
    ''' </summary>
    Public Shared Sub TerminaCompilador()
        'LIMPIO LA TABLA DE CONCEPTOS
        M_MODULE1.dtConceptos.Rows.Clear()

        'LIMPIO LA COLECCION DE LIQUIDACION
        M_CONCEPTOS.ColeccionConceptosLiquidacion.Clear()
        M_CONCEPTOS.ColeccionConceptosLiquidacion = Nothing

        cpar = Nothing
        cp = Nothing

    End Sub

    ''' <summary>
    ''' Reads concepts ordered by code and appends one class per row, then appends the shared
    ''' function modules; nothing is compiled here.
    ''' </summary>
    Public Shared Sub GenerarCodigoDinamico()

        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER)

            cn.Open()
            Using cm = New SqlClient.SqlCommand("SELECT * FROM CONCEPTOS ORDER BY CODIGO", cn)

                Using dr = cm.ExecuteReader()

                    Do While dr.Read()
                        ' Each column is converted strictly, so a NULL in any column except
                        ' codigo_cuenta raises InvalidCastException and stops generation;
                        ' codigo_cuenta stays an Object so a DBNull can reach
                        ' GeneraClaseConceptoDinamico.
                        GeneraClaseConceptoDinamico(CLng(dr("codigo")), CStr(dr("descripcion")), CByte(dr("tipo")), CByte(dr("tipo_dejos")), dr("codigo_cuenta"), CBool(dr("print_porcentaje")), CBool(dr("print_precio")), CBool(dr("print_cantidad")), CStr(dr("formula_monto")), CStr(dr("formula_incluir")), CStr(dr("formula_valido")), CStr(dr("formula_importe")), CStr(dr("formula_porcentaje")), CStr(dr("formula_precio")), CStr(dr("formula_cantidad")), CBool(dr("sac")), CBool(dr("redondear_monto")), CType(CShort(dr("tipo_sicoss")), Melrilia_Tipos_SM.mTipos.TiposConceptoSicossEnum), CStr(dr("mensaje_valido")), CByte(dr("tipo_ganancias")), CBool(dr("prorratear_ganancias")))

                    Loop
                    dr.Close()
                End Using
            End Using
        End Using
        ' The function modules come after all concept classes in the same source, which is fine
        ' because Visual Basic resolves names across the whole compilation unit regardless of
        ' order.
        GenerarFuncionesDinamicas()
    End Sub
    Public Shared Sub GenerarFuncionesDinamicas()
        ' Blank lines only separate the class section from the function section in the saved
        ' source.
        sbCodigoDinamico.Append(vbCrLf & vbCrLf & vbCrLf & vbCrLf)
        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER)

            cn.Open()
            Using cm As New SqlClient.SqlCommand("SELECT * FROM FORMULAS_FUNCIONES", cn)

                Dim dr = cm.ExecuteReader()

                Do While dr.Read()

                    GenerarFuncionDinamica(dr("nombre").ToString(), dr("formula").ToString())
                Loop
                dr.Close()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Wraps each stored function in its own module; module members are visible without
    ''' qualification, so formulas can call the function by its bare name. For nombre Antiguedad the
    ''' text is Module Funcion_Antiguedad containing Public Function Antiguedad As Object that
    ''' returns the stored expression.
    ''' </summary>
    Public Shared Sub GenerarFuncionDinamica(ByVal nombre As String, ByVal formula As String)
        sbCodigoDinamico.Append(vbCrLf)
        sbCodigoDinamico.Append("Module Funcion_" & nombre & vbCrLf & vbCrLf)
        sbCodigoDinamico.Append("Public Function " & nombre & " As Object" & vbCrLf)
        ' The stored formula is pasted verbatim after Return, so it must be a single Visual Basic
        ' expression.
        sbCodigoDinamico.Append("Return " & formula & vbCrLf)
        sbCodigoDinamico.Append("End Function" & vbCrLf & vbCrLf)
        sbCodigoDinamico.Append("End Module" & vbCrLf & vbCrLf)

    End Sub

    Public Shared Function CompilarCodigoDinamico() As Boolean
        ' Clearing first keeps only this compile's errors in the buffer.
        sbErroresCompilacion.Clear()

        ' The source is written to fuente.vb in the user's documents folder, overwriting any
        ' earlier copy, and compiled from that file; the file stays on disk afterwards, so the
        ' line numbers in the error text point into it.
        Dim sw As New System.IO.StreamWriter(Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\fuente.vb", False, System.Text.Encoding.Default)

        sw.Write(sbCodigoDinamico.ToString)
        sw.Close()

        cres = cp.CompileAssemblyFromFile(cpar, Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\fuente.vb")

        ' The Errors collection also holds warnings at WarningLevel 3, but only real errors make
        ' this return False.
        If cres.Errors.HasErrors Then
            For i As Integer = 0 To cres.Errors.Count - 1
                ' Each entry is the error text, a blank line, then the line number, with no
                ' separator before the next entry.
                sbErroresCompilacion.Append(cres.Errors(i).ErrorText & vbCrLf & vbCrLf & "en la línea de código " & cres.Errors(i).Line)
            Next

            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Needs a successful CompilarCodigoDinamico, because every instance comes from
    ''' cres.CompiledAssembly, and needs the collection created by IniciaCompilador.
    ''' </summary>
    Public Shared Sub IniciarColeccionConceptosLiquidacion()
        'inicia la coleccion de conceptos en LIQUIDACION
        Using cn As New SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER)

            cn.Open()
            Using cm = New SqlClient.SqlCommand("SELECT CODIGO, DESCRIPCION, TIPO FROM CONCEPTOS ORDER BY CODIGO", cn)

                Dim dr = cm.ExecuteReader()

                Do While dr.Read()
                    'LA FUNCION CREATEINSTANCE OBTIENE EL TIPO Y DEVUELVE UNA INSTANCIA NUEVA DEL TIPO BASADA EN EL CONSTRUCTOR MATCHING MAS CERCANO
                    Dim concepto As ClassConceptoLiquidacion = CType(cres.CompiledAssembly.CreateInstance("Concepto" & dr("codigo").ToString), ClassConceptoLiquidacion)
                    ' The key is the code as text, so other code can look a concept up by its code
                    ' string; the Collection rejects a duplicate key with an exception.
                    M_CONCEPTOS.ColeccionConceptosLiquidacion.Add(concepto, concepto.Codigo.ToString)
                Loop
                dr.Close()
            End Using
        End Using
    End Sub

    Public Shared Sub LoadLegajo(ByVal legajo As Long)
        'si hay que cargar las formulas dinamicamente y compilarlas es aqui
        M_LEGAJOS.LoadLegajo(legajo)
    End Sub

    ''' <summary>
    ''' Refreshes, in this order, the categories, the period data for the active year, month and
    ''' liquidation of this record, and the SICOSS data, so that formulas evaluated afterwards see
    ''' current values.
    ''' </summary>
    Public Shared Sub IniciaParametrosGenerales(ByVal LEGAJO As Long)

        'actualizo las categorias (sirve tb para reinicializar los campos comp mem (por problemas de concurrencia)
        M_CATEGORIAS.LoadCategorias()

        'actualizo los sac de la ejecucion actual
        M_PERIODO.LoadPeriodo(BrimeLin.Module1.ANIO_ACTIVADO, BrimeLin.Module1.MES_ACTIVADO, BrimeLin.Module1.LIQUIDACION_ACTIVADO, LEGAJO)
        'actualizo los datos de SICOSS (ya que este proceso puede ejecutarse en un lazo masivo para emular los pagos y la liquidacion)
        M_SICOSS.LoadSICOSS()
    End Sub

    ''' <summary>
    ''' The generated methods return any cached field that is not MinValue, so without this reset
    ''' every record after the first would see the previous record's results.
    ''' </summary>
    Public Shared Sub ResetColeccionConceptos()
        'para cada legajo se debe hacer un reset de los buffers con el fin de garantizar que las formulas serán calculadas en cada oportunidad
        For Each c As ClassConceptoLiquidacion In M_CONCEPTOS.ColeccionConceptosLiquidacion
            c.ResetBuffer()
        Next
    End Sub

    ''' <summary>
    ''' Appends the source of one class named Concepto followed by the code, for example Concepto15,
    ''' deriving from classConceptoLiquidacion; its constructor passes the row's fixed values to the
    ''' base and its overrides evaluate the row's formulas.
    ''' </summary>
    Public Shared Sub GeneraClaseConceptoDinamico(ByVal codigo As Long, ByVal Descripcion As String, ByVal Tipo As Byte, ByVal tipo_dejos As Byte, ByVal codigo_cuenta As Object, ByVal print_porcentaje As Boolean, ByVal print_precio As Boolean, ByVal print_cantidad As Boolean, ByVal formula_monto As String, ByVal formula_incluir As String, ByVal formula_valido As String, ByVal formula_importe As String, ByVal formula_porcentaje As String, ByVal formula_precio As String, ByVal formula_cantidad As String, ByVal sac As Boolean, ByVal redondear As Boolean, ByVal tipo_sicoss As Melrilia_Tipos_SM.mTipos.TiposConceptoSicossEnum, ByVal mensaje_valido As String, ByVal tipo_ganancias As Byte, ByVal prorratear_ganancias As Boolean)

        sbCodigoDinamico.Append(vbCrLf)
        sbCodigoDinamico.Append(vbCrLf)
        sbCodigoDinamico.Append(vbCrLf)
        sbCodigoDinamico.Append("Public Class Concepto" & codigo)
        sbCodigoDinamico.Append(vbCrLf)
        sbCodigoDinamico.Append(" Inherits classConceptoLiquidacion" & vbCrLf)
        sbCodigoDinamico.Append(vbCrLf)
        sbCodigoDinamico.Append(vbCrLf)
        sbCodigoDinamico.Append(" Public Sub New()" & vbCrLf)
        ' Text values are emitted as string literals with quotes doubled, so a description of
        ' Sueldo "basico" becomes "Sueldo ""basico""". Booleans concatenate as True or False,
        ' tipo_sicoss as its integer value, and a NULL codigo_cuenta becomes the source text
        ' DBNull.Value, otherwise its ToString.
        sbCodigoDinamico.Append("    MyBase.New(" & codigo & ", """ & Descripcion.Replace("""", """""") & """, " & Tipo & ", " & tipo_dejos & ", " & IIf(Not IsDBNull(codigo_cuenta), codigo_cuenta, "DBNull.Value").ToString() & ", " & print_porcentaje & ", " & print_precio & ", " & print_cantidad & ", " & sac & ", " & redondear & ", " & CInt(tipo_sicoss) & ", """ & mensaje_valido.Replace("""", """""") & """, " & tipo_ganancias & ", " & prorratear_ganancias & ")" & vbCrLf)
        sbCodigoDinamico.Append(" End Sub" & vbCrLf)
        sbCodigoDinamico.Append(vbCrLf)
        sbCodigoDinamico.Append(vbCrLf)
        ' MONTO gets its own generator because it can round its result; Importe, Porcentaje,
        ' Precio and Cantidad share the numeric template.
        FuncionMontoDinamica(formula_monto)
        sbCodigoDinamico.Append(vbCrLf)
        sbCodigoDinamico.Append(vbCrLf)
        FuncionNumericaDinamica("Importe", "Decimal", formula_importe)
        sbCodigoDinamico.Append(vbCrLf)
        sbCodigoDinamico.Append(vbCrLf)
        FuncionNumericaDinamica("Porcentaje", "Decimal", formula_porcentaje)
        sbCodigoDinamico.Append(vbCrLf)
        sbCodigoDinamico.Append(vbCrLf)
        FuncionNumericaDinamica("Precio", "Decimal", formula_precio)
        sbCodigoDinamico.Append(vbCrLf)
        sbCodigoDinamico.Append(vbCrLf)
        FuncionNumericaDinamica("Cantidad", "Decimal", formula_cantidad)
        sbCodigoDinamico.Append(vbCrLf)
        sbCodigoDinamico.Append(vbCrLf)
        ' Incluir and Valido take a condition rather than a number and store it as 1 or 0.
        FuncionIncluirDinamica(formula_incluir)
        sbCodigoDinamico.Append(vbCrLf)
        sbCodigoDinamico.Append(vbCrLf)
        FuncionValidoDinamica(formula_valido)
        sbCodigoDinamico.Append(vbCrLf)
        sbCodigoDinamico.Append(vbCrLf)

        sbCodigoDinamico.Append(vbCrLf)
        sbCodigoDinamico.Append(vbCrLf)
        sbCodigoDinamico.Append(vbCrLf)
        sbCodigoDinamico.Append(vbCrLf)


        ' Clone creates a fresh instance of the same generated class and lets the base copy its
        ' state into it, so the copy keeps the formula overrides.
        sbCodigoDinamico.Append(" Public Overrides Function Clone As ClassConceptoLiquidacion" & vbCrLf)
        sbCodigoDinamico.Append(" Dim x as New Concepto" & codigo & vbCrLf)
        sbCodigoDinamico.Append(" MyBase.CopiarA(x)" & vbCrLf)
        sbCodigoDinamico.Append(" Return x" & vbCrLf)
        sbCodigoDinamico.Append(" End Function" & vbCrLf)
        sbCodigoDinamico.Append("End Class" & vbCrLf)

    End Sub

    ''' <summary>
    ''' Writes an override named by campo that uses the base members _campo and bref_campo. The
    ''' order is: return the cached value, return when the base already has one, stop if a failure
    ''' is already flagged, detect re-entry, then evaluate the formula once and cache it.
    ''' </summary>
    Private Shared Sub FuncionNumericaDinamica(ByVal campo As String, ByVal tipo As String, ByVal formula_campo As String)
        sbCodigoDinamico.Append(" Public Overrides Function " & campo & "() As " & tipo & vbCrLf)
        ' MinValue of the type means not yet computed, so a formula whose real result is MinValue
        ' would be evaluated again on every call.
        sbCodigoDinamico.Append("    If _" & campo & " <> " & tipo & ".MinValue Then" & vbCrLf)
        sbCodigoDinamico.Append("       Return _" & campo & vbCrLf)
        sbCodigoDinamico.Append("    End If" & vbCrLf)
        sbCodigoDinamico.Append("    If MyBase." & campo & " <> " & tipo & ".MinValue Then" & vbCrLf)
        sbCodigoDinamico.Append("       Return _" & campo & vbCrLf)
        sbCodigoDinamico.Append("    End If" & vbCrLf)
        ' Once any formula has failed, later calls return the cached field instead of evaluating,
        ' which stops one failure from cascading through dependent formulas.
        sbCodigoDinamico.Append("    If FALLA_CALCULO Then" & vbCrLf)
        sbCodigoDinamico.Append("       Return _" & campo & vbCrLf)
        sbCodigoDinamico.Append("    End If" & vbCrLf)
        ' The flag is still True when the formula reaches this same method on the same instance
        ' before finishing, for example Importe depending on itself; the inner call raises
        ' FALLA_CALCULO and returns the unfilled value instead of recursing without end.
        sbCodigoDinamico.Append("    If bref_" & campo & " Then" & vbCrLf)
        sbCodigoDinamico.Append("       FALLA_CALCULO = True" & vbCrLf)
        ' UCase runs now, at generation time, so for campo Importe the emitted literal already
        ' reads IMPORTE.
        sbCodigoDinamico.Append("       FALLA_MENSAJE = ""Error de refencia circular mientras se calculaba el campo " & UCase(campo) & " del concepto "" & CODIGO" & vbCrLf)
        sbCodigoDinamico.Append("       Return _" & campo & vbCrLf)
        sbCodigoDinamico.Append("    End If" & vbCrLf)
        sbCodigoDinamico.Append("    bref_" & campo & " = True" & vbCrLf)
        sbCodigoDinamico.Append("    Try" & vbCrLf)
        sbCodigoDinamico.Append("       _" & campo & " = " & formula_campo & vbCrLf)
        sbCodigoDinamico.Append("    Catch ex As Exception" & vbCrLf)
        ' Only the first failure writes FALLA_MENSAJE, so the message names the formula that
        ' failed first rather than a later one.
        sbCodigoDinamico.Append("       If Not FALLA_CALCULO Then" & vbCrLf)
        sbCodigoDinamico.Append("          FALLA_CALCULO = True" & vbCrLf)
        sbCodigoDinamico.Append("          FALLA_MENSAJE = ex.Message & vbCrLf & vbCrLf & ""Mientras se evaluaba el campo " & UCase(campo) & " del concepto "" & CODIGO & "" - "" & descripcion" & vbCrLf)
        sbCodigoDinamico.Append("       End If" & vbCrLf)
        sbCodigoDinamico.Append("       Return _" & campo & vbCrLf)
        sbCodigoDinamico.Append("    End Try" & vbCrLf)
        sbCodigoDinamico.Append("    bref_" & campo & " = False" & vbCrLf)
        sbCodigoDinamico.Append("    Return _" & campo & vbCrLf)
        sbCodigoDinamico.Append(" End Function" & vbCrLf)
    End Sub

    ''' <summary>
    ''' Like the numeric template but with the formula wrapped in IIf, so True stores 1 and False
    ''' stores 0; unlike the others it has no early return on FALLA_CALCULO, so it still evaluates
    ''' after a failure.
    ''' </summary>
    Private Shared Sub FuncionIncluirDinamica(ByVal formula_campo As String)
        sbCodigoDinamico.Append(" Public Overrides Function Incluir() As Int16" & vbCrLf)
        sbCodigoDinamico.Append("    If _incluir <> Int16.MinValue Then" & vbCrLf)
        sbCodigoDinamico.Append("       Return _incluir" & vbCrLf)
        sbCodigoDinamico.Append("    End If" & vbCrLf)
        sbCodigoDinamico.Append("    If MyBase.Incluir <> Int16.MinValue Then" & vbCrLf)
        sbCodigoDinamico.Append("       Return _Incluir" & vbCrLf)
        sbCodigoDinamico.Append("    End If" & vbCrLf)
        sbCodigoDinamico.Append("    If bref_incluir Then" & vbCrLf)
        sbCodigoDinamico.Append("       FALLA_CALCULO = True" & vbCrLf)
        sbCodigoDinamico.Append("       FALLA_MENSAJE = ""Error de refencia circular mientras se calculaba el campo INCLUIR del concepto "" & CODIGO" & vbCrLf)
        sbCodigoDinamico.Append("       Return _incluir" & vbCrLf)
        sbCodigoDinamico.Append("    End If" & vbCrLf)
        sbCodigoDinamico.Append("    bref_incluir = True" & vbCrLf)
        sbCodigoDinamico.Append("    Try" & vbCrLf)
        sbCodigoDinamico.Append("       _incluir = CShort(IIf(" & formula_campo & ", 1, 0))" & vbCrLf)
        sbCodigoDinamico.Append("    Catch ex As Exception" & vbCrLf)
        sbCodigoDinamico.Append("       If Not FALLA_CALCULO Then" & vbCrLf)
        sbCodigoDinamico.Append("          FALLA_CALCULO = True" & vbCrLf)
        sbCodigoDinamico.Append("          FALLA_MENSAJE = ex.Message & vbCrLf & vbCrLf & ""Mientras se evaluaba el campo Incluir del concepto "" & codigo & "" - "" & descripcion" & vbCrLf)
        sbCodigoDinamico.Append("       End If" & vbCrLf)
        sbCodigoDinamico.Append("       Return (_incluir = 1)" & vbCrLf)
        sbCodigoDinamico.Append("    End Try" & vbCrLf)
        sbCodigoDinamico.Append("    bref_incluir = False" & vbCrLf)
        sbCodigoDinamico.Append("    Return _incluir" & vbCrLf)
        sbCodigoDinamico.Append(" End Function" & vbCrLf)
    End Sub

    ''' <summary>
    ''' Same pattern for validity; on an existing failure or on re-entry it returns 0 instead of the
    ''' cached field.
    ''' </summary>
    Private Shared Sub FuncionValidoDinamica(ByVal formula_campo As String)
        sbCodigoDinamico.Append(" Public Overrides Function Valido() As Short" & vbCrLf)
        sbCodigoDinamico.Append("    If _valido <> Int16.MinValue Then" & vbCrLf)
        sbCodigoDinamico.Append("       Return _valido" & vbCrLf)
        sbCodigoDinamico.Append("    End If" & vbCrLf)
        sbCodigoDinamico.Append("    If MyBase.Valido <> Int16.MinValue Then" & vbCrLf)
        sbCodigoDinamico.Append("       Return _valido" & vbCrLf)
        sbCodigoDinamico.Append("    End If" & vbCrLf)
        sbCodigoDinamico.Append("    If FALLA_CALCULO Then" & vbCrLf)
        sbCodigoDinamico.Append("       Return 0" & vbCrLf)
        sbCodigoDinamico.Append("    End If" & vbCrLf)
        sbCodigoDinamico.Append("    If bref_valido Then" & vbCrLf)
        sbCodigoDinamico.Append("       FALLA_CALCULO = True" & vbCrLf)
        sbCodigoDinamico.Append("       FALLA_MENSAJE = ""Error de refencia circular mientras se calculaba el campo VALIDO del concepto "" & CODIGO" & vbCrLf)
        sbCodigoDinamico.Append("       Return 0" & vbCrLf)
        sbCodigoDinamico.Append("    End If" & vbCrLf)
        sbCodigoDinamico.Append("    bref_valido = True" & vbCrLf)
        sbCodigoDinamico.Append("    Try" & vbCrLf)
        sbCodigoDinamico.Append("       _valido = CShort(IIf(" & formula_campo & ", 1, 0))" & vbCrLf)
        sbCodigoDinamico.Append("    Catch ex As Exception" & vbCrLf)
        sbCodigoDinamico.Append("       If Not FALLA_CALCULO Then" & vbCrLf)
        sbCodigoDinamico.Append("          FALLA_CALCULO = True" & vbCrLf)
        sbCodigoDinamico.Append("          FALLA_MENSAJE = ex.Message & vbCrLf & vbCrLf & ""Mientras se evaluaba el campo Valido del concepto "" & codigo & "" - "" & descripcion" & vbCrLf)
        sbCodigoDinamico.Append("       End If" & vbCrLf)
        sbCodigoDinamico.Append("       Return _valido" & vbCrLf)
        sbCodigoDinamico.Append("    End Try" & vbCrLf)
        sbCodigoDinamico.Append("    bref_valido = False" & vbCrLf)
        sbCodigoDinamico.Append("    Return _valido" & vbCrLf)
        sbCodigoDinamico.Append(" End Function" & vbCrLf)
    End Sub

    ''' <summary>
    ''' Same caching, recursion guard and failure handling as the numeric template, plus optional
    ''' rounding of a successfully computed amount.
    ''' </summary>
    Private Shared Sub FuncionMontoDinamica(ByVal formula_monto As String)


        sbCodigoDinamico.Append(" Public Overrides Function MONTO() As Decimal" & vbCrLf)
        sbCodigoDinamico.Append("    if _monto <> Decimal.MinValue Then" & vbCrLf)
        sbCodigoDinamico.Append("       Return _monto" & vbCrLf)
        sbCodigoDinamico.Append("    End If" & vbCrLf)
        sbCodigoDinamico.Append("    If MyBase.monto <> Decimal.MinValue Then" & vbCrLf)
        sbCodigoDinamico.Append("       Return _monto" & vbCrLf)
        sbCodigoDinamico.Append("    End If" & vbCrLf)
        sbCodigoDinamico.Append("    If FALLA_CALCULO Then" & vbCrLf)
        sbCodigoDinamico.Append("       Return _monto" & vbCrLf)
        sbCodigoDinamico.Append("    End If" & vbCrLf)
        sbCodigoDinamico.Append("    If bref_monto Then" & vbCrLf)
        sbCodigoDinamico.Append("       FALLA_CALCULO = True" & vbCrLf)
        sbCodigoDinamico.Append("       FALLA_MENSAJE = ""Error de refencia circular mientras se calculaba el campo MONTO del concepto "" & CODIGO" & vbCrLf)
        sbCodigoDinamico.Append("       Return _monto" & vbCrLf)
        sbCodigoDinamico.Append("    End If" & vbCrLf)
        sbCodigoDinamico.Append("    bref_monto = True" & vbCrLf)
        sbCodigoDinamico.Append("    Try" & vbCrLf)
        sbCodigoDinamico.Append("       _monto  = " & formula_monto & vbCrLf)
        sbCodigoDinamico.Append("    Catch ex As Exception" & vbCrLf)
        sbCodigoDinamico.Append("       If Not FALLA_CALCULO Then" & vbCrLf)
        sbCodigoDinamico.Append("          FALLA_CALCULO = True" & vbCrLf)
        sbCodigoDinamico.Append("          FALLA_MENSAJE = ex.Message & vbCrLf & vbCrLf & ""Mientras se evaluaba el campo MONTO del concepto "" & CODIGO & "" - "" & descripcion" & vbCrLf)
        sbCodigoDinamico.Append("       End If" & vbCrLf)
        sbCodigoDinamico.Append("       Return _monto" & vbCrLf)
        sbCodigoDinamico.Append("    End Try" & vbCrLf)
        sbCodigoDinamico.Append("    bref_monto = False" & vbCrLf)
        ' Rounding happens before the final return, so the rounded amount is what stays cached;
        ' redondear is the flag passed to the base constructor from the row's redondear_monto
        ' column.
        sbCodigoDinamico.Append("    if redondear then _monto = redondeo51(_monto, 2)" & vbCrLf)
        sbCodigoDinamico.Append("    Return _monto" & vbCrLf)
        sbCodigoDinamico.Append(" End Function" & vbCrLf)
    End Sub

#End Region

End Class
