Public Class frmListados_movimientos_lsd_padron_observaciones

    ''' <summary>
    ''' Set by the caller before the form is shown: the notes the process left for the period.
    ''' </summary>
    Public dtObservaciones As DataSetListados_libro_sueldos_digital.OBSERVACIONESDataTable

    Private Sub frmListados_movimientos_lsd_padron_observaciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dg.AutoGenerateColumns = False
        dg.DataSource = dtObservaciones
        RegistrosToolStripStatusLabel.Text = "Registros: " & dtObservaciones.Rows.Count.ToString
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
