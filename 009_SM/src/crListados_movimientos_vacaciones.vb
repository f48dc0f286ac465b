Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms
Imports System
Imports System.ComponentModel

Public Class crListados_movimientos_vacaciones
    Inherits ReportClass
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' The getter always returns the bare file name. It must stay consistent with FullResourceName
	''' when the report file is renamed.
	''' </summary>
	Public Overrides Property ResourceName() As String
		Get
			Return "crListados_movimientos_vacaciones.rpt"
		End Get
		Set
			'Do nothing
		End Set
	End Property
	
	Public Overrides Property NewGenerator() As Boolean
		Get
			Return true
		End Get
		Set
			'Do nothing
		End Set
	End Property
	
	Public Overrides Property FullResourceName() As String
		Get
			' This is the same file name with the SM. prefix, so both getters have to be edited
			' together.
			Return "SM.crListados_movimientos_vacaciones.rpt"
		End Get
		Set
			'Do nothing
		End Set
	End Property
	
	''' <summary>
	''' These attributes keep the property out of the designer property grid and out of serialized
	''' designer code.
	''' </summary>
	<Browsable(false),  _
	 DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Sections are read by position 0 to 4. If sections are added to or removed from the
			' report layout, these indexes shift, and the properties return the wrong section or
			' fail.
			Return Me.ReportDefinition.Sections(0)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(1)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(2)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(3)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(4)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_DESDE() As CrystalDecisions.Shared.IParameterField
		Get
			' Parameter positions follow the report's parameter collection: DESDE is 0,
			' NOMBRE_EMPRESA 1, DIRECCION_EMPRESA 2, NOMBRE_SOFTWARE 3, FILTRO 4 and HASTA 5.
			' HASTA does not sit next to DESDE, so map each position by name.
			Return Me.DataDefinition.ParameterFields(0)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_NOMBRE_EMPRESA() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(1)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_DIRECCION_EMPRESA() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(2)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_NOMBRE_SOFTWARE() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(3)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_FILTRO() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(4)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_HASTA() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(5)
		End Get
	End Property
End Class

<ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")>  _
Public Class CachedcrListados_movimientos_vacaciones
    Inherits Component
    Implements ICachedReport
	
	Public Sub New()
		MyBase.New
	End Sub
	
	Public Overridable Overloads Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
		Get
			' This always reports the document as cacheable to the caching layer.
			Return true
		End Get
		Set
			'Do nothing
		End Set
	End Property
	
	Public Overridable Overloads Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
		Get
			' Database logon information is never declared shared between cached report instances.
			Return false
		End Get
		Set
			'Do nothing
		End Set
	End Property
	
	Public Overridable Overloads Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
		Get
			' The timeout is always the library's default constant.
			Return CachedReportConstants.DEFAULT_TIMEOUT
		End Get
		Set
			'Do nothing
		End Set
	End Property
	
	''' <summary>
	''' A new report is built on every call. It receives this component's Site so that services from
	''' the hosting container reach it.
	''' </summary>
	Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
		Dim rpt                   As New crListados_movimientos_vacaciones
		
		rpt.Site = Site
		Return rpt
	End Function
	
	Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
		' Returning Nothing supplies no custom cache key for any request.
		Return Nothing
	End Function
End Class
