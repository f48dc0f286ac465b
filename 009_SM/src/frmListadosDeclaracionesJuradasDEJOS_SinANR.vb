' Declares the designer half of a Windows Forms form: text columns for a grid of included rows, a
' progress bar, a list column header, a total label and a tooltip, plus fields the form's other
' code shares. The connection string is built once per instance from CONFIG_PATH_DEJOS, so that
' value must be set before the form is constructed. The constructor only runs InitializeComponent,
' and Dispose releases the designer container before the base form.
Imports BrimeLin

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmListadosDeclaracionesJuradasDEJOS_SinANR
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers elsewhere attach to these grid columns through Handles clauses.
    ''' </summary>
    Friend WithEvents dgcIncluidos_nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcIncluidos_sexo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcIncluidos_numero_documento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcIncluidos_codigo_categoria As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcIncluidos_dejos_regjub As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcIncluidos_dejos_numero_lugar_pago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcIncluidos_dejos_codigo_funcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcIncluidos_adherentes_os As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcIncluidos_adherentes_sf As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcIncluidos_remunerativo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcIncluidos_sac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcIncluidos_noremunerativo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcIncluidos_apos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcIncluidos_apju As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcIncluidos_apsf As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcIncluidos_apadhos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcIncluidos_aporte_adhsf As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcIncluidos_apot As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcIncluidos_contju As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcIncluidos_contos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProgressToolStripProgressBar As ToolStripProgressBar
    Friend WithEvents lvcTotalDevengado As ColumnHeader
    Friend WithEvents txtTotal_ddjj As Label
    Friend WithEvents ToolTip1 As ToolTip

    ''' <summary>
    ''' Jet 4.0 with the dBASE IV extended property treats the folder at CONFIG_PATH_DEJOS as the
    ''' database and its .dbf files as tables; this initializer runs before New's body, so later
    ''' changes to the path leave an existing form unchanged.
    ''' </summary>
    Dim sConnDEJOS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & CONFIG_PATH_DEJOS & ";Persist Security Info=False;Extended Properties=""dBASE IV"""
    Public periodo_mostrado As String = ""

    ''' <summary>
    ''' Starts True, so any check made before other code sets it reads as cancelled.
    ''' </summary>
    Dim cancelado As Boolean = True

    Dim dtTrab As DataTable
    Dim dtErrores As DataTable
    Private DEJOS_CODIGO_CONCEPTO_NO_REMUNERATIVO As Integer

    ''' <summary>
    ''' InitializeComponent assigns the WithEvents controls, so nothing may touch them before this
    ''' call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are freed only on an explicit Dispose, not from the finalizer path.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form is disposed even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
