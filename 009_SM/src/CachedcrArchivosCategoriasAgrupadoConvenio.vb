' Supplies Crystal Reports with new SM.crArchivosCategoriasAgrupadoConvenio report objects through
' the ICachedReport interface, and fixes its cache settings in getters whose setters ignore any
' assigned value.
Option Strict Off
Option Explicit On

<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedcrArchivosCategoriasAgrupadoConvenio
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' Always true, which marks the report as one the caching service may hold on to.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return true
        End Get
        Set
            'do nothing
        End Set
    End Property
    
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            ' Always false, whatever a caller assigns.
            Return false
        End Get
        Set
            'do nothing
        End Set
    End Property
    
    Public Overridable Property CacheTimeOut() As System.TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            ' The library's shared default timeout applies instead of a value chosen for this
            ' report.
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
            'do nothing
        End Set
    End Property
    
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim crArchivosCategoriasAgrupadoConvenio As SM.crArchivosCategoriasAgrupadoConvenio = New SM.crArchivosCategoriasAgrupadoConvenio
        ' Each call builds a separate report object and hands it this component's Site, so the
        ' report sits in the same container.
        crArchivosCategoriasAgrupadoConvenio.Site = MyBase.Site
        Return crArchivosCategoriasAgrupadoConvenio
    End Function
    
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' The request is not read, so every request gets the same handling here.
        Dim key As String = Nothing
        'Default key will be used.
        Return key
    End Function
End Class
