''' <summary>
''' Progress of the global payroll run within one legajo: pb2 steps once per concept.
''' </summary>
Public Class frmMovimientosLiquidacionGlobalProgreso
End Class
