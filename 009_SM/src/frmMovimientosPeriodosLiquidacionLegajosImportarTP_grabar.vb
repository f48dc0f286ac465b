''' <summary>
''' Shows the hours read from the time-clock file (ds.DATAGRID) before the caller stores them.
''' </summary>
Public Class frmMovimientosPeriodosLiquidacionLegajosImportarTP_grabar
    Public ds As DataSetLISTADOS_MOVIMIENTOS_CONCEPTOS_VARIABLES
    ''' <summary>
    ''' CANCELADO starts True, so any way out of the window other than Grabar reads as cancelled
    ''' when the caller checks it after the form is hidden.
    ''' </summary>
    Public CANCELADO As Boolean = True

    Private Sub frmMovimientosPeriodosLiquidacionLegajosImportarTP_grabar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dg.AutoGenerateColumns = False
        dg.DataSource = ds.DATAGRID
        Dim total As Decimal = 0
        For Each r As DataRow In ds.DATAGRID.Rows
            ' The hours are summed before display, so rows of 8 and 4.5 give "Total horas: 12.50".
            total += CDec(r("HORAS"))
        Next
        RegistrosToolStripStatusLabel.Text = "Registros: " & ds.DATAGRID.Rows.Count.ToString
        TotalToolStripStatusLabel.Text = "Total horas: " & Format(total, "#,##0.00")
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        ' Button2 (No) is the default, so pressing Enter at the question saves nothing.
        If MessageBox.Show("Está seguro que desea grabar las horas importadas?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub
End Class
