' Designer-attributed partial of a Windows Forms form that creates eight BindingSource fields and
' eight DataTable fields when the instance is built, keeps a string field for a period, runs
' InitializeComponent on construction, and releases its component container when disposed.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMovimientosPeriodosLiquidacionConceptos
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each BindingSource is created with the form, and no DataSource is assigned to any of them
    ''' here.
    ''' </summary>
    Private bsActivo As BindingSource = New BindingSource
    Private bsImporte As BindingSource = New BindingSource
    Private bsPorcentaje As BindingSource = New BindingSource
    Private bsPrecio As BindingSource = New BindingSource
    Private bsCantidad As BindingSource = New BindingSource
    Private bsMonto As BindingSource = New BindingSource
    Private bsIncluir As BindingSource = New BindingSource
    Private bsValido As BindingSource = New BindingSource

    ''' <summary>
    ''' These tables start with no columns or rows.
    ''' </summary>
    Private dtActivo As DataTable = New DataTable
    Private dtImporte As DataTable = New DataTable
    Private dtPorcentaje As DataTable = New DataTable
    Private dtPrecio As DataTable = New DataTable
    Private dtCantidad As DataTable = New DataTable
    Private dtMonto As DataTable = New DataTable
    Private dtIncluir As DataTable = New DataTable
    Private dtValido As DataTable = New DataTable

    Private periodo_mostrado As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the container throws.
        Try
            ' Managed components are released only on an explicit Dispose, not from the finalizer
            ' path, and only if a container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
