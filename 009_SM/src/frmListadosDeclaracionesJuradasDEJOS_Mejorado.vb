' The class holds the state used across this form: a Jet OLE DB connection string for dBASE IV
' tables, a displayed period string, a cancel flag, two DataTables and an integer code. It also
' declares its controls with WithEvents. Dispose releases the designer's component container
' before the base form is disposed.
Imports clasSueldos
Imports Melrilia

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmListadosDeclaracionesJuradasDEJOS_Mejorado
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With the dBASE IV extended property, the Jet provider treats Data Source as a folder in
    ''' which each .dbf file is a table, so the configured path must name a directory.
    ''' </summary>
    Private sConnDEJOS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & BrimeLin.CONFIG_PATH_DEJOS & ";Persist Security Info=False;Extended Properties=""dBASE IV"""
    Public periodo_mostrado As String = ""
    ''' <summary>
    ''' Starts as True, so the form counts as cancelled until code explicitly sets it to False.
    ''' </summary>
    Private cancelado As Boolean = True
    Private dtTrab As DataTable
    Private dtErrores As DataTable
    ''' <summary>
    ''' Holds 0, the Integer default, until it is assigned.
    ''' </summary>
    Private DEJOS_CODIGO_CONCEPTO_NO_REMUNERATIVO As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures MyBase.Dispose still runs if disposing the component container
        ' throws.
        Try
            ' components stays Nothing when the designer added no container-owned components,
            ' hence the check.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each text column shows one field per row, and WithEvents lets handlers bind to these columns
    ''' through Handles clauses.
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
    ''' <summary>
    ''' The progress bar sits in a tool strip, so it is a ToolStripProgressBar rather than a
    ''' standalone ProgressBar.
    ''' </summary>
    Friend WithEvents ProgressToolStripProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents lvcTotalDevengado As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtTotal_ddjj As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
