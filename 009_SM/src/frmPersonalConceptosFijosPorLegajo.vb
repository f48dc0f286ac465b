' A Windows Forms form, declared Partial, that holds grid column fields for eight categories
' (Vigencia, Importe, Porcentaje, Precio, Cantidad, Monto, Incluir, Valido), plus one
' BindingSource and one DataTable per category. It also holds the construction and disposal
' plumbing. Construction first runs the field initializers that create the sixteen data objects,
' and then calls InitializeComponent to build the controls. Disposal releases the designer's
' component container before the base form does its own cleanup.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPersonalConceptosFijosPorLegajo
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Columns are declared WithEvents, so Handles clauses can attach to them. Assigning a new
    ''' instance moves the handlers to that instance. Most categories follow the pattern Codigo,
    ''' Descripcion, value column, Comentarios, and each category has two extra ColumnN fields.
    ''' </summary>
    Friend WithEvents dgcImporteComentarios As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPorcentajeCodigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPorcentajeDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPorcentajePorcentaje As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPorcentajeComentarios As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPrecioCodigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPrecioDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPrecioPrecio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPrecioComentarios As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCantidadCodigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCantidadDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCantidadCantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCantidadComentarios As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcMontoCodigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcMontoDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcMontoMonto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcMontoComentarios As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcIncluirCodigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcIncluirDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Incluir and Valido use check box columns, so their value cells hold booleans instead of
    ''' text.
    ''' </summary>
    Friend WithEvents dgcIncluirIncluir As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcIncluirComentarios As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcValidoCodigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcValidoDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcValidoValido As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcValidoComentarios As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcVigenciaCodigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcVigenciaDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Vigencia is the only category with two value columns, Desde and Hasta, plus an extra Mensaje
    ''' column.
    ''' </summary>
    Friend WithEvents dgcVigenciaDesde As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcVigenciaHasta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcVigenciaMensaje As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcVigenciaComentarios As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Each BindingSource is created with the form instance and lives as long as the form. The
    ''' names pair each one with the DataTable of the same suffix below.
    ''' </summary>
    Dim bsVigencia As New BindingSource
    Dim bsImporte As New BindingSource
    Dim bsPorcentaje As New BindingSource
    Dim bsPrecio As New BindingSource
    Dim bsCantidad As New BindingSource
    Dim bsMonto As New BindingSource
    Dim bsIncluir As New BindingSource
    Dim bsValido As New BindingSource
    ''' <summary>
    ''' The DataTables start with no columns or rows, so any schema must be added before rows can be
    ''' stored.
    ''' </summary>
    Dim dtVigencia As New DataTable
    Dim dtImporte As New DataTable
    Dim dtPorcentaje As New DataTable
    Dim dtPrecio As New DataTable
    Dim dtCantidad As New DataTable
    Dim dtMonto As New DataTable
    Dim dtIncluir As New DataTable
    Dim dtValido As New DataTable

    ''' <summary>
    ''' VB runs the field initializers above after the implicit base constructor and before this
    ''' body. As a result, every BindingSource and DataTable already exists when InitializeComponent
    ''' runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the components
        ' throws.
        Try
            ' When disposing is False, the call comes from finalization, so managed objects are
            ' left alone. The components field can be Nothing if no designer components were
            ' registered.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing the same flag through lets the base form choose between full cleanup and
            ' finalizer-only cleanup.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
