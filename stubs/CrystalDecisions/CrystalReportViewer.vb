' Stand-in for the Crystal Reports WinForms viewer (CrystalDecisions.Windows.Forms
' .CrystalReportViewer): shows what the report was given, its title, parameters, selection formula
' and data source as text, and each data table in a grid.
Imports System.Drawing
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource

Namespace CrystalDecisions.Windows.Forms

    Public Enum ToolPanelViewType
        None = 0
    End Enum

    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly _texto As New TextBox()
        Private ReadOnly _tablas As New TabControl()
        Private _origen As Object

        Public Sub New()
            _texto.Multiline = True
            _texto.ReadOnly = True
            _texto.ScrollBars = ScrollBars.Both
            _texto.WordWrap = False
            _texto.Dock = DockStyle.Top
            _texto.Height = 160
            _texto.Font = New Font(FontFamily.GenericMonospace, 9.0!)
            _texto.Name = "txtInforme"
            _tablas.Dock = DockStyle.Fill
            _tablas.Name = "tabTablas"
            Controls.Add(_tablas)
            Controls.Add(_texto)
        End Sub

        ''' <summary>The report to show: a ReportDocument, or a cached report wrapper whose
        ''' CreateReport gives it.</summary>
        Public Property ReportSource As Object
            Get
                Return _origen
            End Get
            Set(value As Object)
                _origen = value
                Mostrar()
            End Set
        End Property

        ''' <summary>
        ''' These settings are only stored; this stub draws no toolbar, group tree or parameter
        ''' panel, so changing them has no visible effect, unlike the real viewer.
        ''' </summary>
        Public Property ShowRefreshButton As Boolean = True
        Public Property ShowGroupTreeButton As Boolean = True
        Public Property ShowParameterPanelButton As Boolean = True
        Public Property ToolPanelView As ToolPanelViewType = ToolPanelViewType.None
        Public Property ActiveViewIndex As Integer = -1

        Private Sub Mostrar()
            _tablas.TabPages.Clear()
            _texto.Clear()
            Dim informe As ReportDocument = TryCast(_origen, ReportDocument)
            If informe Is Nothing AndAlso TypeOf _origen Is ICachedReport Then informe = CType(_origen, ICachedReport).CreateReport()
            If informe Is Nothing Then
                ' A file path given as a string ends up here and throws, whereas the real viewer
                ' also accepts the path of a report file as its ReportSource.
                If _origen IsNot Nothing Then Throw New ArgumentException("Origen de informe no admitido: " & _origen.GetType().Name)
                Return
            End If
            Dim c = informe.Contenido()
            Dim lineas As New List(Of String) From {c.Titulo}
            lineas.AddRange(c.Lineas)
            If c.Tablas.Count = 0 Then lineas.Add("El informe no recibió tablas de datos.")
            _texto.Lines = lineas.ToArray()
            For Each t In c.Tablas
                Dim pagina As New TabPage(t.Key & " (" & t.Value.Rows.Count & ")") With {.Name = "tab" & t.Key}
                Dim grilla As New DataGridView() With {
                    .Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
                    .AllowUserToDeleteRows = False, .Name = "dg" & t.Key, .DataSource = t.Value}
                pagina.Controls.Add(grilla)
                _tablas.TabPages.Add(pagina)
            Next
        End Sub

    End Class

End Namespace
