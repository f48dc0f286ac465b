Option Explicit On
Option Strict On
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

''' <summary>
''' Typed wrapper over the second receipt layout, with the same structure as the credit receipt.
''' Both expose the same seven parameters at the same indices.
''' </summary>
Public Class crReciboAnticipoOFICIOArial7
    Inherits ReportClass

    ''' <summary>
    ''' Subclasses the Crystal Reports ReportClass so that one embedded receipt layout can be loaded
    ''' and addressed as a typed object; the constructor only calls the base. The engine finds the
    ''' report definition through the resource-name properties. Every section and parameter property
    ''' then reads the loaded definition by fixed zero-based position, not by name. Callers are
    ''' expected to fill the seven parameter fields, reached through these properties, before the
    ''' report is displayed or exported, because the layout reads them at render time.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Returns only the bare .rpt file name. The setter discards any assignment, so neither
    ''' designer serialization nor other callers can redirect which layout this class loads.
    ''' </summary>
    Public Overrides Property ResourceName() As String

        Get
            ' The setter ignores assigned values.
            Return "crReciboAnticipoOFICIOArial7.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set

    End Property

    ''' <summary>
    ''' Always reports True and ignores assignment. The value is fixed by this class rather than
    ''' configured by callers.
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
            ' The report definition is located by this name. It must match the embedded .rpt and
            ' the SM namespace, or loading fails.
            Return "SM.crReciboAnticipoOFICIOArial7.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set

    End Property

    ''' <summary>
    ''' Sections are reached by position in the layout, so names do not track indices. For example,
    ''' GroupFooterSection4 is Sections(5). Moving a section in the layout shifts these properties.
    ''' </summary>
    <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section

        Get
            ' All ten section properties assume the layout has at least ten sections, indices 0 to
            ' 9. Each getter reads the collection afresh on every access instead of caching the
            ' result.
            Return Me.ReportDefinition.Sections(0)
        End Get

    End Property

    <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section

        Get
            Return Me.ReportDefinition.Sections(1)
        End Get

    End Property

    <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property GroupHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section

        Get
            ' GroupHeaderSection1 sits at 2 and GroupHeaderSection4 at 3. The digits in these
            ' names are therefore not positions, and a maintainer must count sections in the
            ' layout to know what each property returns.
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
            ' Section3 is at index 4. It lies between the two group headers before it and the
            ' three group footers after it.
            Return Me.ReportDefinition.Sections(4)
        End Get

    End Property

    <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property GroupFooterSection4() As CrystalDecisions.CrystalReports.Engine.Section

        Get
            ' The footers run 4, 3, 1 at indices 5 to 7, the reverse of the header numbering. If a
            ' group is added or removed in the layout, every property from that point on shifts to
            ' a different section.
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
            ' Section4 and Section5 take the last two positions, 8 and 9, after all the group
            ' footers.
            Return Me.ReportDefinition.Sections(8)
        End Get

    End Property

    <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section

        Get
            Return Me.ReportDefinition.Sections(9)
        End Get

    End Property

    ''' <summary>
    ''' Parameter indices are positional and match crReciboAcreditacionAnticipoOFICIOArial7.
    ''' Changing the order in one layout only breaks that shared indexing.
    ''' </summary>
    <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Parameter_NOMBRE_EMPRESA() As CrystalDecisions.Shared.IParameterField

        Get
            ' Each parameter property is a positional lookup, so the name is only a label. If the
            ' layout's parameter order changes, Parameter_NOMBRE_EMPRESA silently returns whatever
            ' field is now first, with no error.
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
            ' The period is split into two separate parameters, year at 3 and month at 4. Both
            ' must be supplied independently.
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
            ' LIQUIDACION at 5 and NUMERO at 6 close the list. The layout must define exactly
            ' these seven parameters in this order, indices 0 to 6, for every property to match
            ' its name.
            Return Me.DataDefinition.ParameterFields(5)
        End Get

    End Property

    <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Parameter_NUMERO() As CrystalDecisions.Shared.IParameterField

        Get
            Return Me.DataDefinition.ParameterFields(6)
        End Get

    End Property

End Class
