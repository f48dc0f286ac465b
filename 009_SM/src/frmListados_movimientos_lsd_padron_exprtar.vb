Public Class frmListados_movimientos_lsd_padron_exprtar

    ''' <summary>
    ''' Set by the caller before the form is shown: the employees that go into the file, numbered by RENGLON.
    ''' </summary>
    Public dtPadron As DataSetListados_libro_sueldos_digital.PADRONDataTable

    Private Sub frmListados_movimientos_lsd_padron_exprtar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The padron has one column per field of the file, so the grid shows every column of the table.
        dg.AutoGenerateColumns = True
        dg.DataSource = dtPadron
        RegistrosToolStripStatusLabel.Text = "Registros: " & dtPadron.Rows.Count.ToString
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
