' Stand-in for Crystal Reports' report document (CrystalDecisions.CrystalReports.Engine.ReportDocument
' and ReportClass, the base of the program's generated cr*.vb classes). There is no report engine
' and no .rpt layout here: a document keeps what the program gives it (parameters, selection
' formula, connections, data tables) and renders that as text in the viewer and in a PDF.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.IO
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits Component

        Private ReadOnly _parametros As New ParameterFieldDefinitions()
        Private ReadOnly _database As New Database()
        Private ReadOnly _conexiones As New DataSourceConnections()
        Private ReadOnly _subinformes As New Subreports()
        Private ReadOnly _definicion As New ReportDefinition()
        Private ReadOnly _datos As New DataDefinition(_parametros)
        Private ReadOnly _exportOptions As New ExportOptions()
        Private _formula As String = ""
        Private _cerrado As Boolean

        Public Sub New()
        End Sub

        ''' <summary>Gives the report a parameter value (or an array of values), by the
        ''' parameter's name. A later call for the same name replaces the value.</summary>
        Public Sub SetParameterValue(name As String, val As Object)
            Abierto()
            If String.IsNullOrEmpty(name) Then Throw New ArgumentException("Falta el nombre del parámetro.", NameOf(name))
            _parametros.Poner(name, val)
        End Sub

        ''' <summary>Feeds the report: a DataSet gives each of its tables under its own name, a
        ''' DataTable feeds the report's first table.</summary>
        Public Sub SetDataSource(dataSet As Object)
            Abierto()
            If TypeOf dataSet Is DataSet Then
                For Each t As DataTable In CType(dataSet, DataSet).Tables
                    _database.Tables.Item(t.TableName).SetDataSource(t)
                Next
            ElseIf TypeOf dataSet Is DataTable Then
                Dim t = CType(dataSet, DataTable)
                _database.Tables.Item(If(_database.Tables.Cantidad > 0, 0, CObj(t.TableName))).SetDataSource(t)
            Else
                Throw New ArgumentException("Origen de datos no admitido: " & If(dataSet Is Nothing, "Nothing", dataSet.GetType().Name), NameOf(dataSet))
            End If
        End Sub

        Public ReadOnly Property Database As Database
            Get
                Return _database
            End Get
        End Property

        Public ReadOnly Property DataSourceConnections As DataSourceConnections
            Get
                Return _conexiones
            End Get
        End Property

        Public ReadOnly Property Subreports As Subreports
            Get
                Return _subinformes
            End Get
        End Property

        Public ReadOnly Property ReportDefinition As ReportDefinition
            Get
                Return _definicion
            End Get
        End Property

        Public ReadOnly Property DataDefinition As DataDefinition
            Get
                Return _datos
            End Get
        End Property

        ''' <summary>The record selection formula; it starts empty, callers append conditions to it.</summary>
        Public Property RecordSelectionFormula As String
            Get
                Return _formula
            End Get
            Set(value As String)
                _formula = If(value, "")
            End Set
        End Property

        Public ReadOnly Property ExportOptions As ExportOptions
            Get
                Return _exportOptions
            End Get
        End Property

        ''' <summary>Discards the values of the report's parameters, as a refresh does: the
        ''' report is to be filled anew, so parameters are given after it.</summary>
        Public Sub Refresh()
            Abierto()
            _parametros.Limpiar()
        End Sub

        ''' <summary>Logs on to each database connection the report was given (SetConnection,
        ''' SetLogon) and fails when one cannot be opened. Connections never set are left alone.</summary>
        Public Sub VerifyDatabase()
            Abierto()
            For Each c In _conexiones.Todas.Where(Function(x) Not String.IsNullOrEmpty(x.Servidor))
                Dim cadena As New SqlConnectionStringBuilder() With {
                    .DataSource = c.Servidor, .InitialCatalog = If(c.BaseDatos, ""),
                    .IntegratedSecurity = c.SeguridadIntegrada, .ConnectTimeout = 15}
                If Not c.SeguridadIntegrada Then
                    cadena.UserID = If(c.Usuario, "")
                    cadena.Password = If(c.Clave, "")
                End If
                Try
                    Using cn As New SqlConnection(cadena.ConnectionString)
                        cn.Open()
                    End Using
                Catch ex As Exception
                    Throw New InvalidOperationException("Error al iniciar sesión en " & c.Servidor & " / " & c.BaseDatos & ": " & ex.Message, ex)
                End Try
            Next
        End Sub

        ''' <summary>Writes the report as set in ExportOptions. Only a PDF file on disk is
        ''' supported: it holds the title, the parameters, the selection formula, the data
        ''' source and the rows of every table given, on as many pages as they need.</summary>
        Public Sub Export()
            Abierto()
            If _exportOptions.ExportDestinationType <> ExportDestinationType.DiskFile Then
                Throw New NotSupportedException("Destino de exportación no admitido.")
            End If
            If _exportOptions.ExportFormatType <> ExportFormatType.PortableDocFormat Then
                Throw New NotSupportedException("Formato de exportación no admitido.")
            End If
            Dim destino = TryCast(_exportOptions.DestinationOptions, DiskFileDestinationOptions)
            If destino Is Nothing OrElse String.IsNullOrEmpty(destino.DiskFileName) Then
                Throw New InvalidOperationException("Falta el nombre del archivo de destino.")
            End If
            Using fs As New FileStream(destino.DiskFileName, FileMode.Create, FileAccess.Write)
                EscritorPdf.Escribir(Contenido(), fs)
            End Using
        End Sub

        ''' <summary>Closes the report and lets go of its data; it cannot be used afterwards.</summary>
        Public Sub Close()
            _cerrado = True
            _database.Tables.Soltar()
        End Sub

        Private Sub Abierto()
            If _cerrado Then Throw New ObjectDisposedException(Titulo, "El informe está cerrado.")
        End Sub

        ''' <summary>Name shown as the report's title: the layout file's name for a generated
        ''' report class, else the class name.</summary>
        Friend Overridable ReadOnly Property Titulo As String
            Get
                Return Me.GetType().Name
            End Get
        End Property

        ''' <summary>What the report was given, as the viewer and the PDF show it.</summary>
        Friend Function Contenido() As ContenidoInforme
            Dim r As New ContenidoInforme With {.Titulo = Titulo}
            Agregar(r, "")
            Return r
        End Function

        Private Sub Agregar(r As ContenidoInforme, prefijo As String)
            If _parametros.Cantidad > 0 Then
                r.Lineas.Add(prefijo & "Parámetros:")
                For Each p In _parametros.Todos
                    r.Lineas.Add(prefijo & "  " & p.Name & " = " & ContenidoInforme.Texto(p.Valor))
                Next
            End If
            If _formula <> "" Then r.Lineas.Add(prefijo & "Fórmula de selección: " & _formula)
            For Each c In _conexiones.Todas.Where(Function(x) Not String.IsNullOrEmpty(x.Servidor))
                r.Lineas.Add(prefijo & "Origen de datos: " & c.Servidor & " / " & c.BaseDatos)
            Next
            Dim vacias As New List(Of String)
            For Each t In _database.Tables.Todas
                If t.Datos Is Nothing OrElse t.Datos.Rows.Count = 0 Then
                    vacias.Add(t.Name)
                Else
                    r.Tablas.Add(New KeyValuePair(Of String, DataTable)(prefijo & t.Name, t.Datos))
                End If
            Next
            If vacias.Count > 0 Then r.Lineas.Add(prefijo & "Tablas sin filas: " & String.Join(", ", vacias))
            For Each s In _subinformes.Todos
                s.Value.Agregar(r, prefijo & s.Key & ": ")
            Next
        End Sub

    End Class

    ''' <summary>Base of the classes generated from .rpt layouts. The layout itself (an embedded
    ''' resource in the original build) is not needed: the names are kept for the title.</summary>
    Public Class ReportClass
        Inherits ReportDocument

        Private _resourceName As String = ""
        Private _fullResourceName As String = ""
        Private _newGenerator As Boolean

        Public Overridable Property ResourceName As String
            Get
                Return _resourceName
            End Get
            Set(value As String)
                _resourceName = value
            End Set
        End Property

        Public Overridable Property NewGenerator As Boolean
            Get
                Return _newGenerator
            End Get
            Set(value As Boolean)
                _newGenerator = value
            End Set
        End Property

        Public Overridable Property FullResourceName As String
            Get
                Return _fullResourceName
            End Get
            Set(value As String)
                _fullResourceName = value
            End Set
        End Property

        Friend Overrides ReadOnly Property Titulo As String
            Get
                Dim nombre As String = ResourceName
                If String.IsNullOrEmpty(nombre) Then Return MyBase.Titulo
                Return Path.GetFileNameWithoutExtension(nombre)
            End Get
        End Property

    End Class

    ''' <summary>A report's content as text lines and data tables.</summary>
    Friend Class ContenidoInforme
        Friend Titulo As String
        Friend ReadOnly Lineas As New List(Of String)
        Friend ReadOnly Tablas As New List(Of KeyValuePair(Of String, DataTable))

        Friend Shared Function Texto(valor As Object) As String
            If valor Is Nothing OrElse TypeOf valor Is DBNull Then Return ""
            If TypeOf valor Is Date Then
                Dim d = CDate(valor)
                Return If(d.TimeOfDay = TimeSpan.Zero, d.ToShortDateString(), d.ToString())
            End If
            If TypeOf valor Is Array AndAlso Not TypeOf valor Is Byte() Then
                Return String.Join(", ", CType(valor, Array).Cast(Of Object)().Select(Function(v) Texto(v)))
            End If
            If TypeOf valor Is Byte() Then Return "(" & CType(valor, Byte()).Length & " bytes)"
            Return valor.ToString()
        End Function

        ''' <summary>The text lines of one table: a header with the column names, then one line
        ''' per row, values separated by " | ".</summary>
        Friend Shared Function Filas(t As DataTable) As List(Of String)
            Dim r As New List(Of String)
            r.Add(String.Join(" | ", t.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName)))
            For Each fila As DataRow In t.Rows
                If fila.RowState = DataRowState.Deleted Then Continue For
                r.Add(String.Join(" | ", fila.ItemArray.Select(Function(v) Texto(v))))
            Next
            Return r
        End Function
    End Class

End Namespace
