<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmLegajosConceptosMensualesPorLegajo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents txtDescripcion As Label
    Friend WithEvents txtCodigo As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPageIncluir As TabPage
    Friend WithEvents TabPageImporte As TabPage
    Friend WithEvents TabPagePorcentaje As TabPage
    Friend WithEvents TabPagePrecio As TabPage
    Friend WithEvents TabPageCantidad As TabPage
    Friend WithEvents TabPageMonto As TabPage
    Friend WithEvents cmdSalir As Button
    Friend WithEvents dgImporte As DataGridView
    Friend WithEvents cmdBorrarPorcentaje As Button
    Friend WithEvents cmdNuevoPorcentaje As Button
    Friend WithEvents dgPorcentaje As DataGridView
    Friend WithEvents cmdBorrarPrecio As Button
    Friend WithEvents cmdNuevoPrecio As Button
    Friend WithEvents dgPrecio As DataGridView
    Friend WithEvents cmdBorrarCantidad As Button
    Friend WithEvents cmdNuevoCantidad As Button
    Friend WithEvents dgCantidad As DataGridView
    Friend WithEvents cmdBorrarMonto As Button
    Friend WithEvents cmdNuevoMonto As Button
    Friend WithEvents dgMonto As DataGridView
    Friend WithEvents cmdBorrarImporte As Button
    Friend WithEvents cmdNuevoImporte As Button
    Friend WithEvents TabPageValido As TabPage
    Friend WithEvents cmdBorrarValido As Button
    Friend WithEvents cmdNuevoValido As Button
    Friend WithEvents dgValido As DataGridView
    Friend WithEvents cmdBorrarIncluir As Button
    Friend WithEvents cmdNuevoIncluir As Button
    Friend WithEvents dgIncluir As DataGridView
    Friend WithEvents cmdModificarIncluir As Button
    Friend WithEvents cmdImprimirIncluir As Button
    Friend WithEvents cmdModificarImporte As Button
    Friend WithEvents cmdModificarPorcentaje As Button
    Friend WithEvents cmdImprimirPorcentaje As Button
    Friend WithEvents cmdModificarPrecio As Button
    Friend WithEvents cmdImprimirPrecio As Button
    Friend WithEvents cmdModificarCantidad As Button
    Friend WithEvents cmdImprimirCantidad As Button
    Friend WithEvents cmdModificarMonto As Button
    Friend WithEvents cmdImprimirMonto As Button
    Friend WithEvents cmdModificarValido As Button
    Friend WithEvents cmdImprimirValido As Button
    Friend WithEvents Label10 As Label
    Friend WithEvents txtImporte_total As Label
    Friend WithEvents txtPorcentaje_cantidad As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents txtPorcentaje_total As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents txtPrecio_cantidad As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents txtPrecio_total As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents txtCantidad_cantidad As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents txtCantidad_total As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents txtMonto_cantidad As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents txtMonto_total As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents txtIncluir_cantidad As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents txtValido_cantidad As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents txtNombre As Label
    Friend WithEvents txtLegajo As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents dgcImportePeriodo As DataGridViewTextBoxColumn
    Friend WithEvents dgcImporteDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents dgcImporteImporte As DataGridViewTextBoxColumn
    Friend WithEvents dgcImporteComentarios As DataGridViewTextBoxColumn
    Friend WithEvents dgcPorcentajePeriodo As DataGridViewTextBoxColumn
    Friend WithEvents dgcPorcentajeDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents dgcPorcentajePorcentaje As DataGridViewTextBoxColumn
    Friend WithEvents dgcPorcentajeComentarios As DataGridViewTextBoxColumn
    Friend WithEvents dgcPrecioPeriodo As DataGridViewTextBoxColumn
    Friend WithEvents dgcPrecioDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents dgcPrecioPrecio As DataGridViewTextBoxColumn
    Friend WithEvents dgcPrecioComentarios As DataGridViewTextBoxColumn
    Friend WithEvents dgcCantidadPeriodo As DataGridViewTextBoxColumn
    Friend WithEvents dgcCantidadDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents dgcCantidadCantidad As DataGridViewTextBoxColumn
    Friend WithEvents dgcCantidadComentarios As DataGridViewTextBoxColumn
    Friend WithEvents dgcMontoPeriodo As DataGridViewTextBoxColumn
    Friend WithEvents dgcMontoDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents dgcMontoMonto As DataGridViewTextBoxColumn
    Friend WithEvents dgcMontoComentarios As DataGridViewTextBoxColumn
    Friend WithEvents dgcIncluirPeriodo As DataGridViewTextBoxColumn
    Friend WithEvents dgcIncluirDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents dgcIncluirIncluir As DataGridViewCheckBoxColumn
    Friend WithEvents dgcIncluirComentarios As DataGridViewTextBoxColumn
    Friend WithEvents dgcValidoPeriodo As DataGridViewTextBoxColumn
    Friend WithEvents dgcValidoDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents dgcValidoValido As DataGridViewCheckBoxColumn
    Friend WithEvents dgcValidoComentarios As DataGridViewTextBoxColumn
    Friend WithEvents txtImporte_cantidad As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents cmdImprimirImporte As Button
    Friend WithEvents cmdBuscarLegajo As Button
    Friend WithEvents cmdBuscarConcepto As Button
    Friend WithEvents TabPageActivo As TabPage
    Friend WithEvents txtActivo_cantidad As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents cmdImprimirActivo As Button
    Friend WithEvents cmdModificarActivo As Button
    Friend WithEvents cmdBorrarActivo As Button
    Friend WithEvents cmdNuevoActivo As Button
    Friend WithEvents dgActivo As DataGridView
    Friend WithEvents dgcPeriodoActivo As DataGridViewTextBoxColumn
    Friend WithEvents dgcDescripcionActivo As DataGridViewTextBoxColumn
    Friend WithEvents dgcActivoActivo As DataGridViewCheckBoxColumn
    Friend WithEvents dgcActivoComentarios As DataGridViewTextBoxColumn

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

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
