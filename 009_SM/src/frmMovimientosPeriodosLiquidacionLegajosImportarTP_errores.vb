''' <summary>
''' Lists the lines of the time-clock file that could not be imported (ds.ERRORES).
''' </summary>
Public Class frmMovimientosPeriodosLiquidacionLegajosImportarTP_errores
    Public ds As DataSetLISTADOS_MOVIMIENTOS_CONCEPTOS_VARIABLES

    Private Sub frmMovimientosPeriodosLiquidacionLegajosImportarTP_errores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dg.AutoGenerateColumns = False
        dg.DataSource = ds.ERRORES
        RegistrosToolStripStatusLabel.Text = "Registros: " & ds.ERRORES.Rows.Count.ToString
    End Sub

    Private Sub cmdCerrar_Click(sender As Object, e As EventArgs) Handles cmdCerrar.Click
        Me.Hide()
    End Sub
End Class
