''' <summary>
''' Report source that creates and caches crLegajosConceptosMensualesPorLegajoIncluir documents. The
''' four classes below repeat this shape and differ only in the report type they create, so any
''' change to caching or logon behaviour has to be made in all five.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedcrLegajosConceptosMensualesPorLegajoIncluir
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    ''' <summary>
    ''' The setter drops its value, so this always reads False whatever a caller or the designer
    ''' assigns.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean _
        Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            ' False keeps database logon details per document instead of sharing them across the
            ' reports this source hands out.
            Return False
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' Fixed at the library's default timeout; assigned values are ignored, so the timeout cannot
    ''' be tuned per instance.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As System.TimeSpan _
        Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As System.TimeSpan)
        End Set
    End Property

    ''' <summary>
    ''' Always reports cacheable; because the setter is empty, caching cannot be switched off
    ''' through this property.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean _
        Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property


    ''' <summary>
    ''' Method to create the document
    '''</summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        ' A new document is built on every call, and handing over Site places it in the same
        ' container as this component.
        Dim oRpt As New crLegajosConceptosMensualesPorLegajoIncluir()
        ' use this object to initialize report properties
        oRpt.Site = Me.Site
        ' Nothing in this class keeps or disposes the returned document.
        Return oRpt
    End Function

    ''' <summary>
    ''' Method to get the custom objects that are used determine the uniqueness
    ''' of the document
    ''' This methods is optional, implement it if you donot want report source
    ''' to use default determination for uniqueness
    '''</summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' Implement this method if you donot want report source
        ' to use default determination for uniqueness
        Return Nothing
    End Function

End Class

''' <summary>
''' Same as the Incluir source, but creates crLegajosConceptosMensualesPorLegajoValido; its three
''' properties ignore their setters in the same way.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedcrLegajosConceptosMensualesPorLegajoValido
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    Public Overridable Property ShareDBLogonInfo() As Boolean _
        Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As System.TimeSpan _
        Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As System.TimeSpan)
        End Set
    End Property

    Public Overridable Property IsCacheable() As Boolean _
        Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property


    ''' <summary>
    ''' Method to create the document
    '''</summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        ' New document on each call, with Site passed on as in the other sources.
        Dim oRpt As New crLegajosConceptosMensualesPorLegajoValido()
        ' use this object to initialize report properties
        oRpt.Site = Me.Site
        Return oRpt
    End Function

    ''' <summary>
    ''' Method to get the custom objects that are used determine the uniqueness
    ''' of the document
    ''' This methods is optional, implement it if you donot want report source
    ''' to use default determination for uniqueness
    '''</summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' Implement this method if you donot want report source
        ' to use default determination for uniqueness
        Return Nothing
    End Function

End Class

''' <summary>
''' Same as the Incluir source, but creates crLegajosConceptosMensualesPorLegajoPorcentaje; the
''' setters are ignored in the same way.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedcrLegajosConceptosMensualesPorLegajoPorcentaje
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    Public Overridable Property ShareDBLogonInfo() As Boolean _
        Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As System.TimeSpan _
        Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As System.TimeSpan)
        End Set
    End Property

    Public Overridable Property IsCacheable() As Boolean _
        Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property


    ''' <summary>
    ''' Method to create the document
    '''</summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim oRpt As New crLegajosConceptosMensualesPorLegajoPorcentaje()
        ' use this object to initialize report properties
        oRpt.Site = Me.Site
        Return oRpt
    End Function

    ''' <summary>
    ''' Method to get the custom objects that are used determine the uniqueness
    ''' of the document
    ''' This methods is optional, implement it if you donot want report source
    ''' to use default determination for uniqueness
    '''</summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' Implement this method if you donot want report source
        ' to use default determination for uniqueness
        Return Nothing
    End Function

End Class

''' <summary>
''' Same as the Incluir source, but creates crLegajosConceptosMensualesPorLegajopPrecio; the setters
''' are ignored in the same way.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedcrLegajosConceptosMensualesPorLegajopPrecio
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    Public Overridable Property ShareDBLogonInfo() As Boolean _
        Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As System.TimeSpan _
        Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As System.TimeSpan)
        End Set
    End Property

    Public Overridable Property IsCacheable() As Boolean _
        Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property


    ''' <summary>
    ''' Method to create the document
    '''</summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim oRpt As New crLegajosConceptosMensualesPorLegajopPrecio()
        ' use this object to initialize report properties
        oRpt.Site = Me.Site
        Return oRpt
    End Function

    ''' <summary>
    ''' Method to get the custom objects that are used determine the uniqueness
    ''' of the document
    ''' This methods is optional, implement it if you donot want report source
    ''' to use default determination for uniqueness
    '''</summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' Implement this method if you donot want report source
        ' to use default determination for uniqueness
        Return Nothing
    End Function

End Class

''' <summary>
''' Same as the Incluir source, but creates crLegajosConceptosMensualesPorLegajoMonto; the setters
''' are ignored in the same way.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedcrLegajosConceptosMensualesPorLegajoMonto
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    Public Overridable Property ShareDBLogonInfo() As Boolean _
        Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As System.TimeSpan _
        Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As System.TimeSpan)
        End Set
    End Property

    Public Overridable Property IsCacheable() As Boolean _
        Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property


    ''' <summary>
    ''' Method to create the document
    '''</summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim oRpt As New crLegajosConceptosMensualesPorLegajoMonto()
        ' use this object to initialize report properties
        oRpt.Site = Me.Site
        Return oRpt
    End Function

    ''' <summary>
    ''' Method to get the custom objects that are used determine the uniqueness
    ''' of the document
    ''' This methods is optional, implement it if you donot want report source
    ''' to use default determination for uniqueness
    '''</summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' Implement this method if you donot want report source
        ' to use default determination for uniqueness
        Return Nothing
    End Function

End Class
