' Loads a Crystal Reports layout embedded in the assembly through a typed report class, and offers
' a cache-aware component that builds new instances of it. The typed class fixes the resource
' names the engine loads from. It reaches the layout's sections and parameter fields by position
' in ReportDefinition.Sections and DataDefinition.ParameterFields, so every accessor depends on
' the order saved in the .rpt file. The cached component hands out a fresh report on each
' CreateReport call, and its caching settings are fixed values that ignore any assignment.
Option Explicit On
Option Strict On
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

''' <summary>
''' ReportClass loads its layout from the embedded resource named by the overridden properties
''' below, so constructing an instance needs no file path.
''' </summary>
Public Class crReciboAcreditacionAnticipoOFICIOArial7
    Inherits ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The setter discards its value, so the name stays fixed and must match the embedded .rpt
    ''' file.
    ''' </summary>
    Public Overrides Property ResourceName() As String

        Get
            Return "crReciboAcreditacionAnticipoOFICIOArial7.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set

    End Property

    ''' <summary>
    ''' Fixed at True; assignments are ignored like the other overridden properties here.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean

        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set

    End Property

    Public Overrides Property FullResourceName() As String

        Get
            ' Embedded resources are named root namespace plus file name, so renaming the .rpt
            ' file or changing the SM root namespace breaks loading unless this string changes
            ' too.
            Return "SM.crReciboAcreditacionAnticipoOFICIOArial7.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set

    End Property

    ''' <summary>
    ''' Browsable(False) and Hidden keep these accessors out of the property grid and out of
    ''' designer-generated code.
    ''' </summary>
    <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section

        Get
            ' Sections are taken by index, so moving or adding a section in the designer changes
            ' which section each accessor returns.
            Return Me.ReportDefinition.Sections(0)
        End Get

    End Property

    <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section

        Get
            Return Me.ReportDefinition.Sections(1)
        End Get

    End Property

    ''' <summary>
    ''' Indices 2 and 3 hold the group headers in nesting order, outer first.
    ''' </summary>
    <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property GroupHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section

        Get
            Return Me.ReportDefinition.Sections(2)
        End Get

    End Property

    <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property GroupHeaderSection4() As CrystalDecisions.CrystalReports.Engine.Section

        Get
            Return Me.ReportDefinition.Sections(3)
        End Get

    End Property

    <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section

        Get
            Return Me.ReportDefinition.Sections(4)
        End Get

    End Property

    ''' <summary>
    ''' Footers come in reverse nesting order at indices 5 to 7 (4, 3, then 1), mirroring the
    ''' headers.
    ''' </summary>
    <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property GroupFooterSection4() As CrystalDecisions.CrystalReports.Engine.Section

        Get
            Return Me.ReportDefinition.Sections(5)
        End Get

    End Property

    <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property GroupFooterSection3() As CrystalDecisions.CrystalReports.Engine.Section

        Get
            Return Me.ReportDefinition.Sections(6)
        End Get

    End Property

    <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property GroupFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section

        Get
            Return Me.ReportDefinition.Sections(7)
        End Get

    End Property

    <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section

        Get
            Return Me.ReportDefinition.Sections(8)
        End Get

    End Property

    <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section

        Get
            Return Me.ReportDefinition.Sections(9)
        End Get

    End Property

    ''' <summary>
    ''' Parameters are also positional, indices 0 to 6; the index must stay in step with the
    ''' parameter order in the .rpt, or a value set through these properties lands in the wrong
    ''' field.
    ''' </summary>
    <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Parameter_NOMBRE_EMPRESA() As CrystalDecisions.Shared.IParameterField

        Get
            Return Me.DataDefinition.ParameterFields(0)
        End Get

    End Property

    <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Parameter_CUIT_EMPRESA() As CrystalDecisions.Shared.IParameterField

        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get

    End Property

    <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Parameter_DIRECCION_EMPRESA() As CrystalDecisions.Shared.IParameterField

        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get

    End Property

    <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Parameter_ANIO() As CrystalDecisions.Shared.IParameterField

        Get
            Return Me.DataDefinition.ParameterFields(3)
        End Get

    End Property

    <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Parameter_MES() As CrystalDecisions.Shared.IParameterField

        Get
            Return Me.DataDefinition.ParameterFields(4)
        End Get

    End Property

    <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Parameter_LIQUIDACION() As CrystalDecisions.Shared.IParameterField

        Get
            Return Me.DataDefinition.ParameterFields(5)
        End Get

    End Property

    <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Parameter_NUMERO() As CrystalDecisions.Shared.IParameterField

        Get
            Return Me.DataDefinition.ParameterFields(6)
        End Get

    End Property

End Class

''' <summary>
''' A component form of the report that implements ICachedReport, for use where cached report
''' instances are requested.
''' </summary>
<ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> Public Class CachedcrReciboAcreditacionAnticipoOFICIOArial7
    Inherits Component
    Implements ICachedReport

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Each call builds a new report rather than reusing one; copying Site passes the component's
    ''' container context to the report.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport

        Dim rpt As crReciboAcreditacionAnticipoOFICIOArial7 = New crReciboAcreditacionAnticipoOFICIOArial7
        rpt.Site = Me.Site
        Return rpt

    End Function

    ''' <summary>
    ''' Always reports True and ignores assignment.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable

        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set

    End Property

    ''' <summary>
    ''' Returns False, so cached instances do not share database logon details.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo

        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set

    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut

        Get
            ' Uses the library's default timeout; the setter does nothing, so the timeout cannot
            ' be changed per instance.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
            ' Do nothing
        End Set

    End Property

    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey

        ' Returning Nothing supplies no custom key, leaving the cache to build its own.
        Return Nothing

    End Function

End Class
