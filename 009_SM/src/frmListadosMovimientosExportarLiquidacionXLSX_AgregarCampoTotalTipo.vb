' Presents a dialog that lists nine liquidation total categories in a drop-down bound to an
' in-memory table, where each row pairs a field code (CAMPO) with its caption (LEYENDA). After the
' dialog hides, the caller reads the chosen code and the cancelado flag.
Imports VB = Microsoft.VisualBasic
Public Class frmListadosMovimientosExportarLiquidacionXLSX_AgregarCampoTotalTipo

    ''' <summary>
    ''' Defaults to True, so only cmdAceptar turns the result into an accepted choice.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub frmListadosMovimientosExportarXLSX_AgregarConjunto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim tabla As New DataTable
        Dim fila As DataRow


        tabla.Columns.Add("CAMPO", GetType(String))
        tabla.Columns.Add("LEYENDA", GetType(String))

        ' Row cells are addressed in lower case, and DataTable column lookup ignores case, so
        ' these reach the upper-case columns.
        fila = tabla.NewRow
        fila("campo") = "TOTAL_REMUNERATIVO"
        fila("leyenda") = "TOTAL REMUNERATIVO"
        tabla.Rows.Add(fila)

        fila = tabla.NewRow
        fila("campo") = "TOTAL_DESCUENTO"
        fila("leyenda") = "TOTAL DESCUENTO"
        tabla.Rows.Add(fila)

        fila = tabla.NewRow
        fila("campo") = "TOTAL_SAC"
        fila("leyenda") = "TOTAL SAC"
        tabla.Rows.Add(fila)

        fila = tabla.NewRow
        fila("campo") = "TOTAL_NO_REMUNERATIVO"
        fila("leyenda") = "TOTAL NO REMUNERATIVO"
        tabla.Rows.Add(fila)

        fila = tabla.NewRow
        fila("campo") = "TOTAL_REDONDEO"
        fila("leyenda") = "TOTAL REDONDEO"
        tabla.Rows.Add(fila)

        fila = tabla.NewRow
        fila("campo") = "TOTAL_ASIGNACION_FAMILIAR"
        fila("leyenda") = "TOTAL ASIGNACION FAMILIAR"
        tabla.Rows.Add(fila)

        fila = tabla.NewRow
        fila("campo") = "TOTAL_RETENCION"
        fila("leyenda") = "TOTAL RETENCION"
        tabla.Rows.Add(fila)

        fila = tabla.NewRow
        fila("campo") = "TOTAL_CONTRIBUCION"
        fila("leyenda") = "TOTAL CONTRIBUCION"
        tabla.Rows.Add(fila)

        fila = tabla.NewRow
        fila("campo") = "TOTAL_PROVISION_SAC"
        fila("leyenda") = "TOTAL PROVISION SAC"
        tabla.Rows.Add(fila)


        txtTipo.DataSource = tabla
        txtTipo.DisplayMember = "LEYENDA"
        txtTipo.ValueMember = "CAMPO"

        ' Preselects the first row, TOTAL_REMUNERATIVO, so the dialog opens with a value already
        ' chosen.
        txtTipo.SelectedIndex = 0
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Hides instead of closing, so the form instance and its selection stay available to whatever
    ''' code showed it.
    ''' </summary>
    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        cancelado = False
        Me.Hide()
    End Sub
End Class
