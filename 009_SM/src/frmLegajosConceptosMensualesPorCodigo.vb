' Declares a partial Windows Forms form with a grid of four columns (legajo, name, an active check
' box, comments), plus eight BindingSource fields, each named to match one of eight DataTable
' fields. The constructor builds the designer controls, and Dispose releases the designer's
' component container.
Imports System.Windows.Forms
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLegajosConceptosMensualesPorCodigo
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form's Dispose still runs if disposing the components
        ' throws.
        Try
            ' Components are released only on an explicit Dispose call, not from finalization, and
            ' only if the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdNuevoActivo As System.Windows.Forms.Button
    Friend WithEvents dgActivo As System.Windows.Forms.DataGridView
    Friend WithEvents dgcActivoLegajo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcActivoNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcActivoActivo As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcActivoComentarios As System.Windows.Forms.DataGridViewTextBoxColumn

    Dim bsActivo As New BindingSource
    Dim bsImporte As New BindingSource
    Dim bsPorcentaje As New BindingSource
    Dim bsPrecio As New BindingSource
    Dim bsCantidad As New BindingSource
    Dim bsMonto As New BindingSource
    Dim bsIncluir As New BindingSource
    Dim bsValido As New BindingSource
    Dim dtActivo As New DataTable
    Dim dtImporte As New DataTable
    Dim dtPorcentaje As New DataTable
    Dim dtPrecio As New DataTable
    Dim dtCantidad As New DataTable
    Dim dtMonto As New DataTable
    Dim dtIncluir As New DataTable
    Dim dtValido As New DataTable

    ''' <summary>
    ''' InitializeComponent creates the designer controls, so they exist once construction finishes.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
