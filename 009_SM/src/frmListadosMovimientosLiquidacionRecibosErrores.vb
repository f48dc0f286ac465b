Public Class frmListadosMovimientosLiquidacionRecibosErrores

    ''' <summary>
    ''' Set by the caller before the form is shown: its data set, whose ERRORES table holds one row
    ''' per receipt that could not be issued.
    ''' </summary>
    Friend dsListadosMovimientosRecibos As DataSetListadosMovimientosImprimirRecibos

    Private Sub frmListadosMovimientosLiquidacionRecibosErrores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dg.AutoGenerateColumns = False
        dg.DataSource = dsListadosMovimientosRecibos.ERRORES
        RegistrosToolStripStatusLabel.Text = "Registros: " & dsListadosMovimientosRecibos.ERRORES.Rows.Count.ToString
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
