' Hands out new crMovimientosLegajosDiasTrabajados reports through the Crystal Reports
' ICachedReport interface, so a report cache can create and keep instances. It reports itself as
' cacheable, with the default timeout, and as not sharing database logon info. All three
' properties ignore assigned values. No custom cache key is supplied.
Imports System
Imports System.ComponentModel
Imports System.Drawing.Design
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource.CachedReportConstants

<ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedcrMovimientosLegajosDiasTrabajados
	Inherits System.ComponentModel.Component
	Implements ICachedReport

	''' <summary>
	''' The empty setter discards any assigned value, so this always reads True; ShareDBLogonInfo
	''' and CacheTimeOut follow the same pattern.
	''' </summary>
	Public Overridable Property [IsCacheable]() As Boolean Implements ICachedReport.IsCacheable
		Get
			Return True
		End Get
		Set (ByVal Value As Boolean)
		End Set
	End Property

	Public Overridable Property [ShareDBLogonInfo]() As Boolean Implements ICachedReport.ShareDBLogonInfo
		Get
			Return False
		End Get
		Set (ByVal Value As Boolean)
		End Set
	End Property

	Public Overridable Property [CacheTimeOut]() As TimeSpan Implements ICachedReport.CacheTimeOut
		Get
			Return DEFAULT_TIMEOUT
		End Get
		Set (ByVal Value As TimeSpan)
		End Set
	End Property

	Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
		Dim rpt As crMovimientosLegajosDiasTrabajados = New crMovimientosLegajosDiasTrabajados()
		' The new report gets this component's Site, so it is sited in the same container.
		rpt.Site = Site
		Return rpt
	End Function

	Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
		' The key stays Nothing; the request is never read.
		Dim key As String = Nothing

		Return key
	End Function

End Class
