''' <summary>
''' Offers a fixed list of calculated fields in txtTipo, showing each caption while keeping its code
''' as the value. It hides itself and reports through cancelado whether the choice was accepted, so
''' the caller reads that flag and the selection after it returns.
''' </summary>
Public Class frmListadosMovimientosExportarSumarizadoXLSX_AgregarCampoCalculado
    Public cancelado As Boolean = True
    Private Sub frmListadosMovimientosExportarXLSX_AgregarConjunto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim TABLA As DataTable = New DataTable
        TABLA.Columns.Add("CAMPO", GetType(String))
        TABLA.Columns.Add("LEYENDA", GetType(String))

        Dim r As DataRow = TABLA.NewRow
        ' Column lookup by name falls back to a case-insensitive match, so "campo" finds CAMPO.
        r("campo") = "NETO"
        r("leyenda") = "NETO"
        TABLA.Rows.Add(r)

        r = TABLA.NewRow
        r("campo") = "COMPROMISO"
        r("leyenda") = "COMPROMISO"
        TABLA.Rows.Add(r)

        ' Bound to the live table, so the three rows added below also appear, giving five options.
        txtTipo.DataSource = TABLA
        txtTipo.DisplayMember = "LEYENDA"
        txtTipo.ValueMember = "CAMPO"


        r = TABLA.NewRow
        r("campo") = "PAGOS_VENTANILLA"
        r("leyenda") = "PAGOS POR VENTANILLA"
        TABLA.Rows.Add(r)
        r = TABLA.NewRow
        r("campo") = "PAGOS_BANCO"
        r("leyenda") = "PAGOS POR BANCO"
        TABLA.Rows.Add(r)
        r = TABLA.NewRow
        r("campo") = "SALDO"
        r("leyenda") = "SALDO PENDIENTE DE PAGO"
        TABLA.Rows.Add(r)

        ' Preselects the first row, NETO.
        txtTipo.SelectedIndex = 0
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        cancelado = False
        ' Hide keeps the instance alive, so the caller can still read the flag and the selection.
        Me.Hide()
    End Sub

End Class
