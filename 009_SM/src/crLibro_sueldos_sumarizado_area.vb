Imports System.ComponentModel

Public Class crLibro_sueldos_sumarizado_area
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' The getter always returns the fixed resource file name. The setter discards its argument, so
    ''' assigning this property has no effect.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "crLibro_sueldos_sumarizado_area.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Returns True whatever is assigned, because the setter ignores its argument.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' This is the fully qualified name of the embedded resource: the file name with "SM." in
    ''' front. It must match the name the resource receives at build time, because the base report
    ''' class finds the .rpt by this name.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "SM.crLibro_sueldos_sumarizado_area.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Each section property returns the section at a fixed index of ReportDefinition.Sections.
    ''' Indexes 0 through 13 follow the section order stored in the report layout. Adding, removing
    ''' or reordering sections in the layout changes which section each property returns.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property ReportHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property PageHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    ''' <summary>
    ''' This property sits at index 2, ahead of GroupHeaderSection1 and GroupHeaderSection2, even
    ''' though its name ends in 3. The numbers in the property names do not give position; only the
    ''' index does.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' The detail section is at index 6. The four group headers are at indexes 2 to 5 and
            ' the five group footers at 7 to 11.
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' The footers are not numbered in reverse order of the headers: footers 3, 1, 5, 6, 2
            ' follow headers 3, 1, 2, 4. Match a footer to its header by index, not by name.
            Return Me.ReportDefinition.Sections(7)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(8)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(9)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection6() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(10)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(11)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property ReportFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' The report footer is at index 12 and the page footer is last at 13, the reverse of
            ' the header order at 0 and 1.
            Return Me.ReportDefinition.Sections(12)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property PageFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(13)
        End Get
    End Property


    ''' <summary>
    ''' The parameter properties read DataDefinition.ParameterFields by position, 0 through 4, so
    ''' they depend on the parameter order in the report. If a parameter is renamed or moved, the
    ''' property keeps its name but returns a different field.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_NOMBRE_EMPRESA() As CrystalDecisions.[Shared].IParameterField
    Get
        Return Me.DataDefinition.ParameterFields(0)
    End Get
End Property
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_DIRECCION_EMPRESA() As CrystalDecisions.[Shared].IParameterField
    Get
        Return Me.DataDefinition.ParameterFields(1)
    End Get
End Property
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_CUIT_EMPRESA() As CrystalDecisions.[Shared].IParameterField
    Get
        Return Me.DataDefinition.ParameterFields(2)
    End Get
End Property
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_PERIODO1() As CrystalDecisions.[Shared].IParameterField
    Get
        Return Me.DataDefinition.ParameterFields(3)
    End Get
End Property
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_PERIODO2() As CrystalDecisions.[Shared].IParameterField
    Get
        Return Me.DataDefinition.ParameterFields(4)
    End Get
End Property

End Class


''' <summary>
''' This component gives a caching report source new instances of the report through ICachedReport.
''' The attribute only sets its toolbox icon.
''' </summary>
<Global.System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.[Shared].ExportOptions), "report.bmp")> _
Public Class CachedcrLibro_sueldos_sumarizado_area
    Inherits Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Always returns True. The setter is empty, so the report stays cacheable.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' Always returns False. The empty setter means this cannot be turned on.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' The timeout is the library's DEFAULT_TIMEOUT constant. The setter does nothing, so it cannot
    ''' be changed.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
        End Set
    End Property

    ''' <summary>
    ''' Builds a new report object on every call, so callers never share an instance. It copies this
    ''' component's Site onto the report; when the component is not sited, the report's Site is
    ''' Nothing.
    ''' </summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As crLibro_sueldos_sumarizado_area = New crLibro_sueldos_sumarizado_area
        rpt.Site = Me.Site
        Return rpt
    End Function

    ''' <summary>
    ''' Returns Nothing on every call and never reads the request argument, so no request-specific
    ''' cache key is supplied.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.[Shared].RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing

        Return key
    End Function

End Class
