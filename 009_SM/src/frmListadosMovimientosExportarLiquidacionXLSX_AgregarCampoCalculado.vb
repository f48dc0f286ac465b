' Shows a dialog where the user picks one calculated liquidation field from a drop-down. The list
' displays a readable caption, while the selected value is the field code. The cancelado flag
' reports whether the choice was accepted.
Imports VB = Microsoft.VisualBasic
Public Class frmListadosMovimientosExportarLiquidacionXLSX_AgregarCampoCalculado

    ''' <summary>
    ''' Starts True, so the dialog counts as cancelled unless Aceptar is pressed, for example when
    ''' the window is closed another way.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub frmListadosMovimientosExportarXLSX_AgregarConjunto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim tabla As New DataTable
        Dim fila As DataRow


        tabla.Columns.Add("CAMPO", GetType(String))
        tabla.Columns.Add("LEYENDA", GetType(String))

        fila = tabla.NewRow
        fila("campo") = "NETO"
        fila("leyenda") = "NETO"
        tabla.Rows.Add(fila)

        fila = tabla.NewRow
        fila("campo") = "COMPROMISO"
        fila("leyenda") = "COMPROMISO"
        tabla.Rows.Add(fila)

        txtTipo.DataSource = tabla
        txtTipo.DisplayMember = "LEYENDA"
        txtTipo.ValueMember = "CAMPO"

        ' These rows are added after the table is bound, yet they still appear in the list,
        ' because the combo reads the table through its default view.
        fila = tabla.NewRow
        fila("campo") = "PAGOS_VENTANILLA"
        fila("leyenda") = "PAGOS POR VENTANILLA"
        tabla.Rows.Add(fila)

        fila = tabla.NewRow
        fila("campo") = "PAGOS_BANCO"
        fila("leyenda") = "PAGOS POR BANCO"
        tabla.Rows.Add(fila)

        fila = tabla.NewRow
        fila("campo") = "SALDO"
        fila("leyenda") = "SALDO PENDIENTE DE PAGO"
        tabla.Rows.Add(fila)

        txtTipo.SelectedIndex = 0
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        cancelado = False
        Me.Hide()
    End Sub
End Class
