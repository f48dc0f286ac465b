Public Class frmListados_movimientos_lsd_padron_errores

    ''' <summary>
    ''' Set by the caller before the form is shown: the employees left out of the file because of errors.
    ''' </summary>
    Public dtPadron As DataSetListados_libro_sueldos_digital.PADRONDataTable

    Private Sub frmListados_movimientos_lsd_padron_errores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The padron has one column per field of the file, so the grid shows every column of the table.
        dg.AutoGenerateColumns = True
        dg.DataSource = dtPadron
        ' The reason comes right after the name, where it is read first.
        If dg.Columns.Contains("DESCRIPCION_ERROR") AndAlso dg.Columns.Contains("NOMBRE") Then
            dg.Columns("DESCRIPCION_ERROR").DisplayIndex = dg.Columns("NOMBRE").DisplayIndex + 1
        End If
        RegistrosToolStripStatusLabel.Text = "Registros: " & dtPadron.Rows.Count.ToString
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
