''' <summary>
''' Report of the accounts listing (frmListadosArchivosCuentas), bound like the other listings of
''' the Archivos tables: the report reads CUENTAS through its own connection and takes the company
''' name, address and tax number as parameters.
''' </summary>
Public Class crArchivosCuentas
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New
    End Sub

#Region "Report Properties"

    Public Overrides Property ResourceName() As String
        Get
            Return "crArchivosCuentas.rpt"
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
            Return "SM.crArchivosCuentas.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

#End Region

End Class
