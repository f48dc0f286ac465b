''' <summary>
''' Lets a Crystal Reports cache hold the crPadron_agrupado_categoria report. The caching engine
''' reads three fixed settings, calls CreateReport for each new document, and asks
''' GetCustomizedCacheKey for a key. All setters ignore their value, so a setting can only be
''' changed by overriding its property in a subclass.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedcrPadron_agrupado_categoria
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

#Region " Base class support for the ICachedReport interface "

    ''' <summary>
    ''' Always True; writing False is silently dropped, so the report cannot be made uncacheable
    ''' this way.
    ''' </summary>
    Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' Always False; the setter does nothing.
    ''' </summary>
    Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' Returns the library's default timeout constant, not a value of its own.
    ''' </summary>
    Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
        End Set
    End Property

    ''' <summary>
    ''' Returns a fresh report on every call. It takes this component's Site, which is Nothing when
    ''' the component has no container.
    ''' </summary>
    Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As New crPadron_agrupado_categoria
        rpt.Site = Me.Site
        Return rpt
    End Function

    ''' <summary>
    ''' Returns Nothing for any request, so request details never form a custom key.
    ''' </summary>
    Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Return Nothing
    End Function

#End Region

End Class
