' Report class of the layout crListadosMovimientosEventos_licencias_agrupado_por_legajo.rpt (generated-class form; the layout itself is not in the tree).
Public Class crListadosMovimientosEventos_licencias_agrupado_por_legajo
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "crListadosMovimientosEventos_licencias_agrupado_por_legajo.rpt"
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
            Return "SM.crListadosMovimientosEventos_licencias_agrupado_por_legajo.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class
