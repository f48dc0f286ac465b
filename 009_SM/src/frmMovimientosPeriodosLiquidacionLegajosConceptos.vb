' Designer-generated partial Windows Form holding one event-bound button and private decimal and
' integer fields.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMovimientosPeriodosLiquidacionLegajosConceptos
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods bind to this button's events through Handles clauses.
    ''' </summary>
    Friend WithEvents cmdImportarPeriodoValidoTodo As System.Windows.Forms.Button

    ''' <summary>
    ''' All five are Decimal and start at zero until assigned.
    ''' </summary>
    Private _ultimo_importe, _ultimo_porcentaje, _ultimo_precio, _ultimo_cantidad, _ultimo_monto As Decimal
    Private _ultimo_incluir, _ultimo_valido As Integer

End Class
