' Stand-in for Crystal Reports' shared types (namespace CrystalDecisions.Shared): export options,
' parameter field interface, request context and the report's data source connections.
Namespace CrystalDecisions.Shared

    Public Enum ExportDestinationType
        DiskFile = 1
    End Enum

    Public Enum ExportFormatType
        PortableDocFormat = 5
    End Enum

    ''' <summary>Where and in which format ReportDocument.Export writes the report.</summary>
    Public Class ExportOptions
        Public Property ExportDestinationType As ExportDestinationType
        Public Property ExportFormatType As ExportFormatType
        Public Property DestinationOptions As Object
        Public Property FormatOptions As Object
    End Class

    Public Class DiskFileDestinationOptions
        Public Property DiskFileName As String
    End Class

    ''' <summary>Options of a PDF export; the program sets none.</summary>
    Public Class PdfRtfWordFormatOptions
    End Class

    Public Interface IParameterField
    End Interface

    ''' <summary>What a cached report is asked for (passed to GetCustomizedCacheKey).</summary>
    Public Class RequestContext
    End Class

    ''' <summary>One database connection of a report: the server and database it reads, and the
    ''' logon used.</summary>
    Public Interface IConnectionInfo
        Sub SetConnection(server As String, database As String, useIntegratedSecurity As Boolean)
        Sub SetLogon(user As String, password As String)
    End Interface

    Friend Class ConexionInforme
        Implements IConnectionInfo

        Friend Servidor As String
        Friend BaseDatos As String
        Friend SeguridadIntegrada As Boolean
        Friend Usuario As String
        Friend Clave As String

        Public Sub SetConnection(server As String, database As String, useIntegratedSecurity As Boolean) Implements IConnectionInfo.SetConnection
            Servidor = server
            BaseDatos = database
            SeguridadIntegrada = useIntegratedSecurity
        End Sub

        Public Sub SetLogon(user As String, password As String) Implements IConnectionInfo.SetLogon
            Usuario = user
            Clave = password
        End Sub

    End Class

    ''' <summary>The report's connections by position. The report layout that would say how many
    ''' there are is not here, so a connection exists as soon as it is asked for.</summary>
    Public Class DataSourceConnections

        Private ReadOnly _conexiones As New List(Of ConexionInforme)

        Default Public ReadOnly Property Item(index As Integer) As IConnectionInfo
            Get
                If index < 0 Then Throw New ArgumentOutOfRangeException(NameOf(index))
                Do While _conexiones.Count <= index
                    _conexiones.Add(New ConexionInforme())
                Loop
                Return _conexiones(index)
            End Get
        End Property

        Friend ReadOnly Property Todas As IEnumerable(Of ConexionInforme)
            Get
                Return _conexiones
            End Get
        End Property

    End Class

End Namespace
