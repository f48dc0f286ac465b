' Exposes one report type to the Crystal Reports cache. CreateReport builds a fresh
' crListadosMovimientosEventos_licencias_agrupado_por_legajo, and the engine reads the fixed
' property values to decide whether the report may be cached and for how long. Every setter
' discards its value, so the getters always return the same constants.
Imports System.ComponentModel

<Global.System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedcrListadosMovimientosEventos_licencias_agrupado_por_legajo
    Inherits Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Always True; any value assigned through the setter is ignored, so caching cannot be switched
    ''' off on an instance.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
      Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
            ' do nothing property are not settable
        End Set
    End Property

    ''' <summary>
    ''' Always False, telling the engine that database logon info is not shared; assignments have no
    ''' effect.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
            ' do nothing property are not settable
        End Set
    End Property

    ''' <summary>
    ''' The timeout is the library's default constant, and a different TimeSpan cannot be set.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
            ' do nothing property are not settable
        End Set
    End Property

    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        ' Each call creates a new report instance and copies this component's Site onto it, so the
        ' report sits in the same container site.
        Dim rpt As crListadosMovimientosEventos_licencias_agrupado_por_legajo
        rpt = New crListadosMovimientosEventos_licencias_agrupado_por_legajo
        rpt.Site = Me.Site
        Return rpt
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' Returns Nothing and never reads the request, so no customized cache key is supplied.
        Dim key As String = Nothing
        Return key
    End Function

End Class
