' Stand-in for the parts of a Crystal Reports document (namespace
' CrystalDecisions.CrystalReports.Engine): its database tables, subreports, sections and parameter
' fields. Without the .rpt layout, tables, subreports and connections exist as the program names them.
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class Database

        Private ReadOnly _tablas As New Tables()

        Public ReadOnly Property Tables As Tables
            Get
                Return _tablas
            End Get
        End Property

    End Class

    ''' <summary>The report's tables, by name (a table exists once it is named) or by position.</summary>
    Public Class Tables

        Private ReadOnly _tablas As New List(Of Table)

        Default Public ReadOnly Property Item(index As Object) As Table
            Get
                ' Asking for an unknown name adds a new, empty table here. The real Tables
                ' collection holds only the tables defined in the report's layout.
                If TypeOf index Is String Then
                    Dim nombre As String = CStr(index)
                    Dim t = _tablas.FirstOrDefault(Function(x) String.Equals(x.Name, nombre, StringComparison.OrdinalIgnoreCase))
                    If t Is Nothing Then
                        t = New Table(nombre)
                        _tablas.Add(t)
                    End If
                    Return t
                End If
                Dim n As Integer = CInt(index)
                If n < 0 OrElse n >= _tablas.Count Then Throw New IndexOutOfRangeException("Índice de tabla no válido: " & n & ".")
                Return _tablas(n)
            End Get
        End Property

        Friend ReadOnly Property Cantidad As Integer
            Get
                Return _tablas.Count
            End Get
        End Property

        Friend ReadOnly Property Todas As IEnumerable(Of Table)
            Get
                Return _tablas
            End Get
        End Property

        Friend Sub Soltar()
            For Each t In _tablas
                t.SetDataSource(Nothing)
            Next
        End Sub

    End Class

    Public Class Table

        Private ReadOnly _nombre As String
        Friend Datos As DataTable

        Friend Sub New(nombre As String)
            _nombre = nombre
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return _nombre
            End Get
        End Property

        ''' <summary>The rows the table shows: a DataTable, or the first table of a DataSet.</summary>
        Public Sub SetDataSource(val As Object)
            If val Is Nothing Then
                Datos = Nothing
            ElseIf TypeOf val Is DataTable Then
                Datos = CType(val, DataTable)
            ElseIf TypeOf val Is DataSet AndAlso CType(val, DataSet).Tables.Count > 0 Then
                Datos = CType(val, DataSet).Tables(0)
            Else
                ' Any other source throws here, such as a data reader, an object collection or a
                ' DataSet with no tables. The real Table.SetDataSource also accepts data readers
                ' and enumerable collections.
                Throw New ArgumentException("Origen de datos no admitido: " & val.GetType().Name, NameOf(val))
            End If
        End Sub

    End Class

    ''' <summary>The report's subreports by name; a subreport exists once it is named.</summary>
    Public Class Subreports

        Private ReadOnly _informes As New Dictionary(Of String, ReportDocument)(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(name As String) As ReportDocument
            Get
                Dim r As ReportDocument = Nothing
                ' Asking for an unknown name creates a new, empty subreport here. The real
                ' collection holds only the subreports placed in the report's layout.
                If Not _informes.TryGetValue(name, r) Then
                    r = New ReportDocument()
                    _informes(name) = r
                End If
                Return r
            End Get
        End Property

        Friend ReadOnly Property Todos As IEnumerable(Of KeyValuePair(Of String, ReportDocument))
            Get
                Return _informes
            End Get
        End Property

    End Class

    ''' <summary>The layout: the five sections every report has.</summary>
    Public Class ReportDefinition

        Private ReadOnly _secciones As New Sections()

        Public ReadOnly Property Sections As Sections
            Get
                Return _secciones
            End Get
        End Property

    End Class

    Public Class Sections

        ''' <summary>
        ''' This stub always has these five sections, in this order. The real collection lists the
        ''' sections of the report's layout, so their number and names vary from report to report.
        ''' </summary>
        Private ReadOnly _secciones As Section() = {
            New Section("ReportHeaderSection1"), New Section("PageHeaderSection1"), New Section("DetailSection1"),
            New Section("ReportFooterSection1"), New Section("PageFooterSection1")}

        Default Public ReadOnly Property Item(index As Integer) As Section
            Get
                If index < 0 OrElse index >= _secciones.Length Then Throw New IndexOutOfRangeException("Índice de sección no válido: " & index & ".")
                Return _secciones(index)
            End Get
        End Property

    End Class

    Public Class Section

        Private ReadOnly _nombre As String

        Friend Sub New(nombre As String)
            _nombre = nombre
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return _nombre
            End Get
        End Property

    End Class

    Public Class DataDefinition

        Private ReadOnly _parametros As ParameterFieldDefinitions

        Friend Sub New(parametros As ParameterFieldDefinitions)
            _parametros = parametros
        End Sub

        Public ReadOnly Property ParameterFields As ParameterFieldDefinitions
            Get
                Return _parametros
            End Get
        End Property

    End Class

    ''' <summary>The report's parameter fields, in the order they were first given.</summary>
    Public Class ParameterFieldDefinitions

        Private ReadOnly _campos As New List(Of ParameterFieldDefinition)

        Default Public ReadOnly Property Item(index As Integer) As ParameterFieldDefinition
            Get
                If index < 0 OrElse index >= _campos.Count Then Throw New IndexOutOfRangeException("Índice de parámetro no válido: " & index & ".")
                Return _campos(index)
            End Get
        End Property

        ''' <summary>
        ''' Parameters exist here only once the program gives them a value. In the real report they
        ''' come from the layout, whether or not a value has been set.
        ''' </summary>
        Friend Sub Poner(nombre As String, valor As Object)
            Dim campo = _campos.FirstOrDefault(Function(x) String.Equals(x.Name, nombre, StringComparison.OrdinalIgnoreCase))
            If campo Is Nothing Then
                campo = New ParameterFieldDefinition(nombre)
                _campos.Add(campo)
            End If
            campo.Valor = valor
        End Sub

        Friend Sub Limpiar()
            _campos.Clear()
        End Sub

        Friend ReadOnly Property Cantidad As Integer
            Get
                Return _campos.Count
            End Get
        End Property

        Friend ReadOnly Property Todos As IEnumerable(Of ParameterFieldDefinition)
            Get
                Return _campos
            End Get
        End Property

    End Class

    Public Class ParameterFieldDefinition
        Implements IParameterField

        Private ReadOnly _nombre As String
        Friend Valor As Object

        Friend Sub New(nombre As String)
            _nombre = nombre
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return _nombre
            End Get
        End Property

    End Class

End Namespace
