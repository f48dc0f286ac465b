' Supplies a Crystal Reports report to a report cache through ICachedReport. CreateReport builds a
' new crPeriodosLiquidacionLegajosConceptos_activo each time it is called and passes on this
' component's Site. The properties fix the cache settings, and their setters discard any value
' assigned.
Imports System
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports System.ComponentModel

<ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class CachedcrPeriodosLiquidacionLegajosConceptos_activo
    Inherits Component
    Implements ICachedReport

    Public Sub New()
    End Sub

#Region "Implement ICachedReportResource"


    ''' <summary>
    ''' The getter always returns True, and the setter ignores assignments.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set
        End Set
    End Property

    ''' <summary>
    ''' The getter always returns False, whatever a caller assigns.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set
        End Set
    End Property

    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As New crPeriodosLiquidacionLegajosConceptos_activo()

        ' Giving the report this component's Site places it in the same container as the
        ' component.
        rpt.Site = Me.Site

        Return rpt
    End Function

    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            ' The timeout always comes from CachedReportConstants.DEFAULT_TIMEOUT, and assigned
            ' values are dropped.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
        End Set
    End Property

    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' The key stays Nothing, so no customized key is supplied.
        Dim key As String = Nothing

        Return key
    End Function

#End Region

End Class
