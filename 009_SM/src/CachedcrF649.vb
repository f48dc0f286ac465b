''' <summary>
''' Wraps the crF649 report so a Crystal Reports viewer or cache can ask this component for report
''' instances through ICachedReport. It keeps three settings: caching is on by default, database
''' logon sharing is off by default, and the cache timeout starts at the library's DEFAULT_TIMEOUT
''' constant. CreateReport builds a new crF649 on every call. GetCustomizedCacheKey contributes no
''' custom key.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedcrF649
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

#Region " Constructors "

    Public Sub New()
        MyBase.New()
    End Sub


#End Region

#Region " Properties "

    Private isCacheableValue As Boolean = True
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return isCacheableValue
        End Get
        Set(ByVal Value As Boolean)
            isCacheableValue = Value
        End Set
    End Property


    Private shareDBLogonInfoValue As Boolean = False
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return shareDBLogonInfoValue
        End Get
        Set(ByVal Value As Boolean)
            shareDBLogonInfoValue = Value
        End Set
    End Property

    Private cacheTimeOutValue As TimeSpan = CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return cacheTimeOutValue
        End Get
        Set(ByVal Value As TimeSpan)
            cacheTimeOutValue = Value
        End Set
    End Property

#End Region

#Region " Public Methods "

    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As crF649 = New crF649
        ' The new report takes this component's Site, so it sits in the same container context as
        ' the component that produced it.
        rpt.Site = Site
        Return rpt
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' Nothing is returned for every request, whatever it contains, so the request is never
        ' used to vary the key.
        Dim key As String = Nothing
        Return key
    End Function

#End Region

End Class
