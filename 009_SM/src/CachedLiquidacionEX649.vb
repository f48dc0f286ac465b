' Exposes the LiquidacionEX649 report to the Crystal Reports caching layer through ICachedReport.
' Each CreateReport call builds a fresh report instance tied to this component's Site. The
' properties report fixed caching settings: cacheable, no shared database logon info, and the
' default timeout.
Option Explicit On

Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Security.Permissions
Imports System.ComponentModel
Imports System.Drawing

''' <summary>
''' The toolbox icon is the report.bmp resource found through the assembly of the ExportOptions
''' type.
''' </summary>
<ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedLiquidacionEX649
    Inherits Component
    Implements ICachedReport

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim scope_report As New LiquidacionEX649
        ' Copying Site gives the new report the same container context as this component.
        scope_report.Site = Site
        Return scope_report
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' Returning Nothing supplies no custom cache key for any request.
        Return Nothing
    End Function

    ''' <summary>
    ''' The setter discards assigned values, so this property always reads True, and the two below
    ''' stay fixed the same way.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
        End Set
    End Property

End Class
