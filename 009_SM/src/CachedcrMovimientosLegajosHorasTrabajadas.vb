Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.ComponentModel

'-----------------------------------------------------------------------------------------
<ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class CachedcrMovimientosLegajosHorasTrabajadas
    Inherits Component
    Implements ICachedReport

    ''' <summary>
    ''' Any custom key must still tell apart every request whose report contents differ. Returning
    ''' Nothing keeps the key built from the whole request string.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey _
    (ByVal request As RequestContext) As String _
     Implements CrystalDecisions.ReportSource. _
        ICachedReport.GetCustomizedCacheKey
        ' By default the Cache Key that uniquely 
        ' identifies the cached report will 
        ' be automatically derived from the entire request
        ' string. If you return Nothing or an empty 
        ' String from GetCustomizedCacheKey, or omit this
        ' method completely from your class,  
        ' then the default cache key will  
        ' be used. This is the simplest method and works
        ' well when the request string 
        ' contains all the info about the report. 
        ' In this example, we return Nothing 
        ' to signal that the default Cache Key be used.
        ' Most applications should use this approach.
        ' However, you may also supply your own CacheKey.
        ' For Example, if you don't want the 
        ' user's login name to be included as
        '  part of the Cache Key, you can 
        ' strip it out of the request string. 
        ' Another reason to supply your own 
        ' cache key would be to strip out
        ' any parameter that is known not to affect the
        ' contents of the report.
        ' It's of paramount importance that 
        ' the Cache Key contains enough information which
        ' uniquely identifies the contents 
        ' of the report. Otherwise, users may get back
        ' the wrong contents from the cache. 
        Return Nothing
    End Function

    ''' <summary>
    ''' A new report document is built on each call, and no earlier instance is reused here.
    ''' </summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument _
    Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As crMovimientosLegajosHorasTrabajadas
        rpt = New crMovimientosLegajosHorasTrabajadas()
        ' This passes on the component's own Site, which is Nothing while the component is not
        ' sited in a container.
        rpt.Site = Site
        Return rpt
    End Function

#Region "Cache Settings"
    ''' <summary>
    ''' Always True. The setter discards whatever is assigned, so caching cannot be switched off
    ''' through this property.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            ' set this to true or false depending 
            ' on whether you want to cache
            ' this report or not
            Return True
        End Get
        Set(ByVal Value As Boolean)
            ' We return a read-only value
        End Set
    End Property

    ''' <summary>
    ''' Always False. Assigning True has no effect, so each report keeps its own logon info.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            ' This implementation asserts the security
            ' context of the caller 
            ' by default.
            ' Doing so ensures that when viewing 
            ' multiple reports from different users,
            ' each report does not share DB 
            ' Logon Info from earlier reports from the
            ' same cache
            Return False
        End Get
        Set(ByVal Value As Boolean)
            ' We return a read only value
        End Set
    End Property

    ''' <summary>
    ''' Fixed at DEFAULT_TIMEOUT. The setter ignores assignments, so a different timeout needs a
    ''' change to this getter.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As System.TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            ' This implementation uses a 
            ' priority-based cache aging policy along
            ' with time-based expiration to de-cache 
            ' unused reports. Setting the CacheTimeOut in
            ' the cache returned by the CacheManager 
            ' also sets the CacheTimeOut value for 
            ' this report.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As System.TimeSpan)
            ' We return a read only value
        End Set
    End Property
#End Region

End Class
