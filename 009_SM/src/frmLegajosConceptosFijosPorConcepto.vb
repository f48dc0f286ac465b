<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmLegajosConceptosFijosPorConcepto
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    ''' <summary>
    ''' The inclusion and validity value columns are checkbox columns, so their cells hold flags.
    ''' The value columns on the other tabs are text columns.
    ''' </summary>
    Friend WithEvents dgcIncluirIncluir As System.Windows.Forms.DataGridViewCheckBoxColumn
    ''' <summary>
    ''' Every column is declared WithEvents, so handlers in the partial class can bind to column
    ''' events with a Handles clause, and assigning a new column to the field moves those handlers
    ''' onto it.
    ''' </summary>
    Friend WithEvents dgcIncluirComentarios As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Category, situation and area columns recur in each group with the group name as suffix
    ''' (Incluir, Valido, Vigencia, Importe), so code that addresses one tab's columns must use the
    ''' matching suffix.
    ''' </summary>
    Friend WithEvents dgcCategoriaIncluir As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSituacionIncluir As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcAreaIncluir As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The validity group declares legajo and nombre columns ahead of its checkbox column, which
    ''' the inclusion group lacks.
    ''' </summary>
    Friend WithEvents dgcValidoLegajo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcValidoNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcValidoValido As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgcValidoComentarios As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCategoriaValido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSituacionValido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcAreaValido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcVigenciaLegajo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcVigenciaNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Desde and Hasta are declared as plain text box columns, so their declaration fixes no date
    ''' type for the cells.
    ''' </summary>
    Friend WithEvents dgcVigenciaDesde As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcVigenciaHasta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcVigenciaMensaje As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcVigenciaComentarios As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCategoriaVigencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSituacionVigencia As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Column17 is declared between the situation and area columns, whereas the other groups
    ''' declare their numbered columns after area.
    ''' </summary>
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcAreaVigencia As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' These declarations use the unqualified type name, which compiles only because
    ''' System.Windows.Forms is imported at project level. This file has no Imports statement.
    ''' </summary>
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    ''' <summary>
    ''' The amount group follows the same pattern as the validity group: legajo, nombre, its value
    ''' column, comments, then category, situation and area.
    ''' </summary>
    Friend WithEvents dgcImporteLegajo As DataGridViewTextBoxColumn
    Friend WithEvents dgcImporteNombre As DataGridViewTextBoxColumn
    ''' <summary>
    ''' The amount column is a text box column too, so nothing in its declaration makes its cells
    ''' numeric.
    ''' </summary>
    Friend WithEvents dgcImporteImporte As DataGridViewTextBoxColumn
    Friend WithEvents dgcImporteComentarios As DataGridViewTextBoxColumn
    Friend WithEvents dgcCategoriaImporte As DataGridViewTextBoxColumn
    Friend WithEvents dgcSituacionImporte As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Column18 sits between situation and area, matching the placement of Column17 in the
    ''' validity-period group.
    ''' </summary>
    Friend WithEvents Column18 As DataGridViewTextBoxColumn
    Friend WithEvents dgcAreaImporte As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn



End Class
