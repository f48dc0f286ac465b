Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource

<Global.System.Drawing.ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class CachedcrListados_movimientos_saldos_liquidacion
    Inherits Component
    Implements ICachedReport

    Public Sub New()
    End Sub

    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        ' Each call builds a new report; copying Site ties it to this component's container.
        Dim oDoc As New crListados_movimientos_saldos_liquidacion
        oDoc.Site = Me.Site
        CreateReport = oDoc
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        'The key is used by the ReportClientDocument in report preview scenarios.
        'Returning Nothing/null tells the ReportClientDocument to cache the report using the default key (report name).
        'Modify this implementation if you need a more sophisticated key.
        Return Nothing
    End Function

    ''' <summary>
    ''' The setter ignores the value, so caching cannot be turned off through this property.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' Always False; assignments are discarded.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' Fixed to the library default timeout; assigning a different value has no effect.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
        End Set
    End Property

End Class
