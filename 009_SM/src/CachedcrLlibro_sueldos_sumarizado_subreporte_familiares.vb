' Hands a Crystal Reports engine new instances of the
' crLlibro_sueldos_sumarizado_subreporte_familiares report through the ICachedReport contract, so
' the engine can cache them. Each property returns a fixed value and its setter discards
' assignments, so cache behaviour cannot be changed at run time.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System

Imports System.ComponentModel

<ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedcrLlibro_sueldos_sumarizado_subreporte_familiares
    Inherits Component
    Implements ICachedReport




    ' Metodos
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim document1 As New crLlibro_sueldos_sumarizado_subreporte_familiares
        ' Each call builds a fresh report document and gives it this component's Site, so it sits
        ' in the same container.
        document1.Site = Me.Site
        Return document1
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' No customized key is built; returning Nothing leaves cache key creation to the report
        ' engine.
        Return Nothing
    End Function

    ' Propiedades
    <Browsable(False)> _
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            ' The setter is empty, so the timeout stays at the library default.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
        End Set
    End Property

    <Browsable(False)> _
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            ' Caching is always allowed.
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    <Browsable(False)> _
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            ' Database logon information is never shared between cached instances.
            Return False
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property


End Class
