' Report class of the layout crPeriodosLiquidacionLegajosConceptos_incluir.rpt (generated-class form; the layout itself is not in the tree).
Public Class crPeriodosLiquidacionLegajosConceptos_incluir
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "crPeriodosLiquidacionLegajosConceptos_incluir.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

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
            Return "SM.crPeriodosLiquidacionLegajosConceptos_incluir.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class
