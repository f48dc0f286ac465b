Imports GarvoTia.mGrupos
Imports Microsoft.VisualBasic
Imports GarvoTia.mReportesXML
Imports GarvoTia
Imports System.CodeDom.Compiler
Imports System.Text
Imports GarvoTia.mConceptos

''' <summary>
''' Builds VB source text from report formulas, compiles it in memory and creates objects from the
''' result. All state is Shared, so the call order matters: IniciaCompilador first, then the
''' generators append classes to sbCodigoDinamico, then CompilarCodigoDinamico stores its result in
''' cres. The Instanciar methods work only after a compile with no errors.
''' </summary>
Public Class oCompiladorReportes
    Public Shared cpar As CompilerParameters
    Public Shared cres As CompilerResults
    Public Shared cp As VBCodeProvider
    Public Shared executingAssembly As System.Reflection.Assembly
    ''' <summary>
    ''' Holds the whole generated source. Each generator appends complete classes, so the Imports
    ''' header has to be written into it before any of them.
    ''' </summary>
    Public Shared sbCodigoDinamico As New StringBuilder
    ''' <summary>
    ''' Holds the error text of the latest compile. It is emptied at the start of each compile.
    ''' </summary>
    Public Shared sbErroresCompilacion As New StringBuilder

    ''' <summary>
    ''' Reads and writes go straight to GarvoTia.Module1.FALLA_CALCULO, so this class and the
    ''' generated code share one failure flag.
    ''' </summary>
    Public Shared Shadows Property FALLA_CALCULO() As Boolean
        Get
            Return GarvoTia.Module1.FALLA_CALCULO
        End Get
        Set(ByVal value As Boolean)
            GarvoTia.Module1.FALLA_CALCULO = value
        End Set
    End Property
    ''' <summary>
    ''' Resets the provider, the parameters, the source buffer and both GarvoTia collections for a
    ''' new run. The assembly is built in memory as a library, with debug information and warnings
    ''' ignored. It references three DLLs in the startup folder; if one is missing, that shows up as
    ''' compile errors.
    ''' </summary>
    Public Shared Sub IniciaCompilador()
        cp = New VBCodeProvider
        cpar = New CompilerParameters
        cpar.GenerateExecutable = False
        cpar.GenerateInMemory = True
        cpar.IncludeDebugInformation = True
        cpar.ReferencedAssemblies.Add("Microsoft.VisualBasic.dll")
        cpar.ReferencedAssemblies.Add(Application.StartupPath & "\Melrilia Tipos SM.dll")
        cpar.ReferencedAssemblies.Add(Application.StartupPath & "\Melrilia Codigo Compartido SM.dll")
        cpar.ReferencedAssemblies.Add(Application.StartupPath & "\Melrilia Codigo Estatico Reportes SM.DLL")
        cpar.WarningLevel = 0
        cpar.TreatWarningsAsErrors = False
        cpar.CompilerOptions = "/optimize"
        ' Both buffers are cleared before the Imports lines are written. VB requires Imports ahead
        ' of any class, and text left over from an earlier run would give duplicate class
        ' definitions.
        sbCodigoDinamico.Clear()
        sbErroresCompilacion.Clear()
        sbCodigoDinamico.Append("Imports System" & vbCrLf)
        sbCodigoDinamico.Append("Imports Microsoft.VisualBasic" & vbCrLf)
        sbCodigoDinamico.Append("Imports GarvoTia" & vbCrLf)
        sbCodigoDinamico.Append("Imports BrareTor" & vbCrLf)
        sbCodigoDinamico.Append("Imports Melrilia_Tipos_SM" & vbCrLf)
        GarvoTia.ColeccionConceptosReportes = New Microsoft.VisualBasic.Collection
        GarvoTia.ColeccionLeyendaCampoGrupo = New Microsoft.VisualBasic.Collection
    End Sub
    ''' <summary>
    ''' Calls Clear on both collections before setting them to Nothing. That only works if
    ''' IniciaCompilador created them after the last call to this method.
    ''' </summary>
    Public Shared Sub TerminaCompilador()
        GarvoTia.ColeccionConceptosReportes.Clear()
        GarvoTia.ColeccionConceptosReportes = Nothing
        GarvoTia.ColeccionLeyendaCampoGrupo.Clear()
        GarvoTia.ColeccionLeyendaCampoGrupo = Nothing
        cpar = Nothing
        cp = Nothing
    End Sub
    ''' <summary>
    ''' Emits one class per column, numbered 1 to Count in column order. With three columns it
    ''' writes Columna1, Columna2 and Columna3, the names InstanciarColeccionColumnasReporte looks
    ''' up later. An empty list emits nothing.
    ''' </summary>
    Public Shared Sub GeneraClasesColumnaReportesDinamico(ByVal reporteXML As cInformeXML)
        Dim columnaXML As cColumnaInformeXML
        Dim n As Integer
        Dim i As Integer = 1
        n = reporteXML.ColumnasInformeXML.Count
        Do Until i > n
            columnaXML = reporteXML.ColumnasInformeXML.Item(i)
            GeneraClaseColumnaReporteDinamico(i, columnaXML.Formula)
            i = i + 1
        Loop

    End Sub
    ''' <summary>
    ''' Only cortes with Imprimir_titulo set get a legend class. The other cortes have no legend
    ''' class in the compiled assembly.
    ''' </summary>
    Public Shared Sub GenerarClasesFuncionLeyendaCorte(ByVal reporteXML As cInformeXML)
        Dim campoCorteXML As cCampoCorteXML
        For Each campoCorteXML In reporteXML.Cortes
            If campoCorteXML.Imprimir_titulo Then
                GenerarClassFuncionLeyendaGrupo(campoCorteXML.campo, campoCorteXML.leyenda)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Writes the source to fuente.vb in the user's Personal folder, overwriting any earlier copy,
    ''' and compiles from that file. Returns False whenever cres.Errors is not empty.
    ''' </summary>
    Public Shared Function CompilarCodigoDinamico() As Boolean
        Dim n As Integer
        Dim i As Integer
        sbErroresCompilacion.Clear()
        Dim sw As System.IO.StreamWriter
        ' Encoding.Default writes the file in the system's ANSI code page.
        sw = New System.IO.StreamWriter(System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal) & "\fuente.vb", False, System.Text.Encoding.Default)
        sw.Write(sbCodigoDinamico.ToString)
        sw.Close()
        ' Because the compile reads from a file, error line numbers refer to lines of fuente.vb.
        cres = cp.CompileAssemblyFromFile(cpar, System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal) & "\fuente.vb")
        If cres.Errors.Count > 0 Then
            n = cres.Errors.Count - 1
            i = 0
            Do Until i > n
                ' Each entry holds the compiler message, two line breaks, and then the fuente.vb
                ' line number.
                sbErroresCompilacion.Append(cres.Errors.Item(i).ErrorText & vbCrLf & vbCrLf & "en la línea de código " & cres.Errors.Item(i).Line)

                i = i + 1
            Loop
            CompilarCodigoDinamico = False
        Else
            CompilarCodigoDinamico = True
        End If
    End Function
    ''' <summary>
    ''' Any item that is itself a Collection is emptied first, then the outer collection is emptied.
    ''' Items of other types are simply removed.
    ''' </summary>
    Public Shared Sub LimpiarColeccionConceptos()
        Dim col As Object
        For Each col In ColeccionConceptosReportes
            If TypeOf col Is Collection Then CType(col, Collection).Clear()
        Next
        ColeccionConceptosReportes.Clear()
    End Sub
    ''' <summary>
    ''' Fills a new ColeccionConceptosReportes with one ClassConceptoReporte per CONCEPTOS row, in
    ''' CODIGO order, keyed by the codigo as text; codigo 7 is stored under key "7". A repeated
    ''' codigo makes Collection.Add raise an error, because keys must be unique.
    ''' </summary>
    Public Shared Sub InstanciarColeccionConceptosReportes()
        ColeccionConceptosReportes = New Collection
        Dim dr1 As System.Data.SqlClient.SqlDataReader
        Dim cr As ClassConceptoReporte
        Using cn As System.Data.SqlClient.SqlConnection = New System.Data.SqlClient.SqlConnection(BrimeLin.Module1.CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using c As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand("SELECT * FROM CONCEPTOS ORDER BY CODIGO", cn)
                dr1 = c.ExecuteReader
                Do While dr1.Read
                    cr = New ClassConceptoReporte(CInt(dr1.Item("codigo")))
                    ColeccionConceptosReportes.Add(cr, dr1.Item("codigo").ToString, Nothing, Nothing)
                Loop
                dr1.Close()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Creates ColumnaN for N from 1 to Count, so 1-based position N of ColeccionColumnas holds
    ''' column N. The generated classes have no Namespace, so the bare name finds them. A name
    ''' missing from the assembly makes CreateInstance return Nothing, and Nothing is stored.
    ''' </summary>
    Public Shared Sub InstanciarColeccionColumnasReporte(ByVal ReporteXML As cInformeXML)

        Dim i As Integer = 1
        Dim n As Integer = ReporteXML.ColumnasInformeXML.Count
        ColeccionColumnas = New Microsoft.VisualBasic.Collection
        Do Until i > n
            Dim Columna As ClassColumnaReporte
            Columna = CType(cres.CompiledAssembly.CreateInstance("Columna" & i), ClassColumnaReporte)
            ColeccionColumnas.Add(Columna)
            i = i + 1
        Loop

    End Sub

    ''' <summary>
    ''' Creates ClassFuncionLeyendaCorte plus each corte's campo, in Cortes order. For a corte
    ''' without Imprimir_titulo, no class exists, CreateInstance returns Nothing, and Nothing is
    ''' added, which keeps positions in line with Cortes.
    ''' </summary>
    Public Shared Sub InstanciarColeccionLeyendasCamposCorte(ByVal reporteXML As cInformeXML)
        Dim i As Integer = 1
        Dim n As Integer = reporteXML.Cortes.Count

        Do Until i > n
            Dim G As New ClassLeyendaCampoGrupo
            G = CType(cres.CompiledAssembly.CreateInstance("ClassFuncionLeyendaCorte" & CType(reporteXML.Cortes.Item(i), cCampoCorteXML).campo), ClassLeyendaCampoGrupo)


            ColeccionLeyendaCampoGrupo.Add(G)
            i = i + 1
        Loop
    End Sub
    ''' <summary>
    ''' Emits class Columna&lt;i&gt;, derived from ClassColumnaReporte. Its Valor method evaluates
    ''' the formula text, which is inserted as a VB expression exactly as written, so a malformed
    ''' formula shows up only as a compile error. For i = 2 the class is Columna2 and its messages
    ''' name column 2.
    ''' </summary>
    Public Shared Sub GeneraClaseColumnaReporteDinamico(ByVal i As Integer, ByVal formula As String)
        sbCodigoDinamico.Append(vbCrLf)
        sbCodigoDinamico.Append(vbCrLf)
        sbCodigoDinamico.Append("Public Class Columna" & i)
        sbCodigoDinamico.Append(vbCrLf)
        sbCodigoDinamico.Append(" Inherits ClassColumnaReporte" & vbCrLf)
        sbCodigoDinamico.Append(vbCrLf)
        sbCodigoDinamico.Append(vbCrLf)
        sbCodigoDinamico.Append(" Public Sub New()" & vbCrLf)
        sbCodigoDinamico.Append("    MyBase.New()" & vbCrLf)
        sbCodigoDinamico.Append(" End Sub" & vbCrLf)
        sbCodigoDinamico.Append(vbCrLf)
        sbCodigoDinamico.Append(vbCrLf)
        sbCodigoDinamico.Append("Public Overrides Function Valor As Object" & vbCrLf)
        sbCodigoDinamico.Append("  Dim y as Object = Nothing" & vbCrLf)
        ' bref_valor is set while Valor runs. If the formula reaches this column's Valor again,
        ' directly or through other columns, the call sets FALLA_CALCULO with a circular-reference
        ' message and returns Nothing instead of recursing without end.
        sbCodigoDinamico.Append("    If bref_valor Then" & vbCrLf)
        sbCodigoDinamico.Append("       FALLA_CALCULO = True" & vbCrLf)
        sbCodigoDinamico.Append("       FALLA_MENSAJE = ""Error de refencia circular mientras se calculaba la columna " & i.ToString & " del reporte.""" & vbCrLf)
        sbCodigoDinamico.Append("       Return Nothing" & vbCrLf)
        sbCodigoDinamico.Append("    End If" & vbCrLf)
        sbCodigoDinamico.Append("    bref_valor = True" & vbCrLf)
        sbCodigoDinamico.Append("  Try" & vbCrLf)
        sbCodigoDinamico.Append("     y = " & formula & vbCrLf)
        sbCodigoDinamico.Append("  Catch ex As Exception" & vbCrLf)
        ' Only the first failure records a message. When FALLA_CALCULO is already set, the code
        ' falls through, clears bref_valor and returns y, which is still Nothing.
        sbCodigoDinamico.Append("     If Not FALLA_CALCULO Then" & vbCrLf)
        sbCodigoDinamico.Append("        FALLA_CALCULO = True" & vbCrLf)
        sbCodigoDinamico.Append("        FALLA_MENSAJE = ex.Message & vbCrLf & vbCrLf & ""Mientras se evaluaba la columna " & i.ToString & " del reporte.""" & vbCrLf)
        sbCodigoDinamico.Append("        bref_valor = False" & vbCrLf)
        sbCodigoDinamico.Append("        Return Nothing" & vbCrLf)
        sbCodigoDinamico.Append("     End If" & vbCrLf)
        sbCodigoDinamico.Append("  End Try" & vbCrLf)
        sbCodigoDinamico.Append("  bref_valor = False" & vbCrLf)
        sbCodigoDinamico.Append("Return y" & vbCrLf)
        sbCodigoDinamico.Append("End Function" & vbCrLf)
        sbCodigoDinamico.Append(vbCrLf)
        sbCodigoDinamico.Append(vbCrLf)
        sbCodigoDinamico.Append("End Class" & vbCrLf)
    End Sub
    ''' <summary>
    ''' Emits a Shared Boolean function that evaluates the row-inclusion condition. Return Nothing
    ''' in a Boolean function yields False, and the fall-through path returns the unassigned y,
    ''' which is also False. So every failure of the condition produces False.
    ''' </summary>
    Public Shared Sub GenerarClassFuncionDetalleCuandoReporteDinamico(ByVal formula As String)
        sbCodigoDinamico.Append(vbCrLf)
        sbCodigoDinamico.Append("Public Class ClassFuncionDetalleCuando" & vbCrLf)
        sbCodigoDinamico.Append(vbCrLf)
        sbCodigoDinamico.Append("Public Shared Function FuncionDetalleCuando() As Boolean" & vbCrLf)
        sbCodigoDinamico.Append("  Dim y As Boolean" & vbCrLf)
        sbCodigoDinamico.Append("  Try" & vbCrLf)
        sbCodigoDinamico.Append("     y = " & formula & vbCrLf)
        sbCodigoDinamico.Append("  Catch Ex As Exception" & vbCrLf)
        sbCodigoDinamico.Append("     If Not FALLA_CALCULO Then" & vbCrLf)
        sbCodigoDinamico.Append("        FALLA_CALCULO = True" & vbCrLf)
        sbCodigoDinamico.Append("        FALLA_MENSAJE = ex.Message & vbCrLf & vbCrLf & ""Mientras se evaluaba la condición inclir el registro. Verifique dicha condición en el diseño del reporte y reintente.""" & vbCrLf)
        sbCodigoDinamico.Append("        Return Nothing" & vbCrLf)
        sbCodigoDinamico.Append("     End If" & vbCrLf)
        sbCodigoDinamico.Append("  End Try" & vbCrLf)
        sbCodigoDinamico.Append("  Return y" & vbCrLf)
        sbCodigoDinamico.Append("End Function" & vbCrLf)
        sbCodigoDinamico.Append(vbCrLf)
        sbCodigoDinamico.Append("End Class" & vbCrLf)
        sbCodigoDinamico.Append(vbCrLf)
    End Sub
    ''' <summary>
    ''' Emits ClassFuncionLeyendaCorte&lt;campo_grupo&gt;, derived from ClassLeyendaCampoGrupo.
    ''' campo_grupo becomes part of a class name, so it must be a valid identifier fragment and
    ''' different for each corte, or the compile fails. The first failure records a message naming
    ''' the field, and Leyenda then returns Nothing.
    ''' </summary>
    Public Shared Sub GenerarClassFuncionLeyendaGrupo(ByVal campo_grupo As String, ByVal formula As String)
        sbCodigoDinamico.Append(vbCrLf)
        sbCodigoDinamico.Append("Public Class ClassFuncionLeyendaCorte" & campo_grupo & vbCrLf)
        sbCodigoDinamico.Append(" Inherits ClassLeyendaCampoGrupo" & vbCrLf)
        sbCodigoDinamico.Append(vbCrLf)
        sbCodigoDinamico.Append("Public Overrides Function Leyenda() As Object" & vbCrLf)
        sbCodigoDinamico.Append("  Dim y As Object" & vbCrLf)
        sbCodigoDinamico.Append("  Try" & vbCrLf)
        sbCodigoDinamico.Append("     y = " & formula & vbCrLf)
        sbCodigoDinamico.Append("  Catch Ex As Exception" & vbCrLf)
        sbCodigoDinamico.Append("     If Not FALLA_CALCULO Then" & vbCrLf)
        sbCodigoDinamico.Append("        FALLA_CALCULO = True" & vbCrLf)
        sbCodigoDinamico.Append("        FALLA_MENSAJE = ex.Message & vbCrLf & vbCrLf & ""Mientras se evaluaba la fórmula de leyenda del grupo " & campo_grupo & ". Verifique la fórmula y reintente.""" & vbCrLf)
        sbCodigoDinamico.Append("        Return Nothing" & vbCrLf)
        sbCodigoDinamico.Append("     End If" & vbCrLf)
        sbCodigoDinamico.Append("  End Try" & vbCrLf)
        sbCodigoDinamico.Append("  Return y" & vbCrLf)
        sbCodigoDinamico.Append("End Function" & vbCrLf)
        sbCodigoDinamico.Append(vbCrLf)
        sbCodigoDinamico.Append("End Class" & vbCrLf)
        sbCodigoDinamico.Append(vbCrLf)

    End Sub
End Class
