' Stand-in for the Report Viewer control (namespace Microsoft.Reporting.WinForms): ReportViewer,
' its LocalReport and the ReportDataSource items. There is no RDLC renderer here: the viewer shows
' each data source given to the local report in a grid, under the data source's name.
Imports System.Collections.ObjectModel
Imports System.Windows.Forms

Namespace Microsoft.Reporting.WinForms

    ''' <summary>A named set of rows for the report (a DataTable, or any list a grid can show).</summary>
    Public Class ReportDataSource

        Public Sub New(name As String, dataSourceValue As Object)
            Me.Name = name
            Me.Value = dataSourceValue
        End Sub

        Public Property Name As String
        Public Property Value As Object

    End Class

    Public Class ReportDataSourceCollection
        Inherits Collection(Of ReportDataSource)

        Friend Event Cambio As EventHandler

        Protected Overrides Sub InsertItem(index As Integer, item As ReportDataSource)
            MyBase.InsertItem(index, item)
            RaiseEvent Cambio(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As ReportDataSource)
            MyBase.SetItem(index, item)
            RaiseEvent Cambio(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent Cambio(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent Cambio(Me, EventArgs.Empty)
        End Sub

    End Class

    Public Class LocalReport

        Private ReadOnly _origenes As New ReportDataSourceCollection()

        Public ReadOnly Property DataSources As ReportDataSourceCollection
            Get
                Return _origenes
            End Get
        End Property

    End Class

    Public Class ReportViewer
        Inherits UserControl

        Private ReadOnly _informe As New LocalReport()
        Private ReadOnly _pestanas As New TabControl()

        Public Sub New()
            _pestanas.Dock = DockStyle.Fill
            _pestanas.Name = "tabOrigenes"
            Controls.Add(_pestanas)
            AddHandler _informe.DataSources.Cambio, Sub() Mostrar()
        End Sub

        Public ReadOnly Property LocalReport As LocalReport
            Get
                Return _informe
            End Get
        End Property

        Private Sub Mostrar()
            _pestanas.TabPages.Clear()
            For Each o In _informe.DataSources
                Dim filas As String = If(TypeOf o.Value Is DataTable, " (" & CType(o.Value, DataTable).Rows.Count & ")", "")
                Dim pagina As New TabPage(o.Name & filas) With {.Name = "tab" & o.Name}
                pagina.Controls.Add(New DataGridView() With {
                    .Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
                    .AllowUserToDeleteRows = False, .Name = "dg" & o.Name, .DataSource = o.Value})
                _pestanas.TabPages.Add(pagina)
            Next
        End Sub

    End Class

End Namespace
