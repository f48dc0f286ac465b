''' <summary>
''' The concept types as stored in CONCEPTOS.TIPO and LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO: the
''' codes the receipt and payroll-book queries group by (1 remunerative, 2 deduction, 3 SAC, 4 non
''' remunerative, 5 rounding, 6 family allowance, 7 withholding, 8 employer contribution, 9 SAC
''' provision, 10 net, 11 other).
''' </summary>
Partial Public Class oCONCEPTOS
    Public Const TIPO_REMUNERATIVO As Byte = 1
    Public Const TIPO_DESCUENTO As Byte = 2
    Public Const TIPO_SAC As Byte = 3
    Public Const TIPO_NO_REMUNERATIVO As Byte = 4
    Public Const TIPO_REDONDEO As Byte = 5
    Public Const TIPO_ASIGNACION_FAMILIAR As Byte = 6
    Public Const TIPO_RETENCION As Byte = 7
    Public Const TIPO_CONTRIBUCION As Byte = 8
    Public Const TIPO_PROVISION_SAC As Byte = 9
    Public Const TIPO_NETO As Byte = 10
    Public Const TIPO_OTRO As Byte = 11
End Class
