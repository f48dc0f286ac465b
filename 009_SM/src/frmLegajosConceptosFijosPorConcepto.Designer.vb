Partial Class frmLegajosConceptosFijosPorConcepto
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer


    Private bsVigencia As BindingSource = New BindingSource
    Private bsImporte As BindingSource = New BindingSource
    Private bsPorcentaje As BindingSource = New BindingSource
    Private bsPrecio As BindingSource = New BindingSource
    Private bsCantidad As BindingSource = New BindingSource
    Private bsMonto As BindingSource = New BindingSource
    Private bsIncluir As BindingSource = New BindingSource
    Private bsValido As BindingSource = New BindingSource

    Private dtVigencia As DataTable = New DataTable
    Private dtImporte As DataTable = New DataTable
    Private dtPorcentaje As DataTable = New DataTable
    Private dtPrecio As DataTable = New DataTable
    Private dtCantidad As DataTable = New DataTable
    Private dtMonto As DataTable = New DataTable
    Private dtIncluir As DataTable = New DataTable
    Private dtValido As DataTable = New DataTable
End Class
