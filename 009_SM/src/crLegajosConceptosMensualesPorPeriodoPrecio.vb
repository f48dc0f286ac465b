' Report class of the layout crLegajosConceptosMensualesPorPeriodoPrecio.rpt (generated-class form; the layout itself is not in the tree).
Public Class crLegajosConceptosMensualesPorPeriodoPrecio
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "crLegajosConceptosMensualesPorPeriodoPrecio.rpt"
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
            Return "SM.crLegajosConceptosMensualesPorPeriodoPrecio.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class
