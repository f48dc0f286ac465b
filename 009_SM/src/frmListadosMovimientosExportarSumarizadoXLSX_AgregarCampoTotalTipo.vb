''' <summary>
''' A dialog that offers nine fixed total fields by caption, then records whether the user confirmed
''' a choice. Both buttons hide the form rather than close it, so the selection and the cancelado
''' flag can still be read from the instance afterwards.
''' </summary>
Public Class frmListadosMovimientosExportarSumarizadoXLSX_AgregarCampoTotalTipo
    ''' <summary>
    ''' Starts True and only Aceptar sets it to False, so dismissing the form any other way reads as
    ''' cancelled.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub frmListadosMovimientosExportarXLSX_AgregarConjunto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim tabla As DataTable = New DataTable()
        tabla.Columns.Add("CAMPO", GetType(String))
        tabla.Columns.Add("LEYENDA", GetType(String))

        Dim fila As DataRow = tabla.NewRow()
        ' The lowercase names still resolve because DataTable column lookup is case-insensitive.
        fila("campo") = "TOTAL_REMUNERATIVO"
        fila("leyenda") = "TOTAL REMUNERATIVO"
        tabla.Rows.Add(fila)

        fila = tabla.NewRow()
        fila("campo") = "TOTAL_DESCUENTO"
        fila("leyenda") = "TOTAL DESCUENTO"
        tabla.Rows.Add(fila)

        fila = tabla.NewRow()
        fila("campo") = "TOTAL_SAC"
        fila("leyenda") = "TOTAL SAC"
        tabla.Rows.Add(fila)

        fila = tabla.NewRow()
        fila("campo") = "TOTAL_NO_REMUNERATIVO"
        fila("leyenda") = "TOTAL NO REMUNERATIVO"
        tabla.Rows.Add(fila)

        fila = tabla.NewRow()
        fila("campo") = "TOTAL_REDONDEO"
        fila("leyenda") = "TOTAL REDONDEO"
        tabla.Rows.Add(fila)

        fila = tabla.NewRow()
        fila("campo") = "TOTAL_ASIGNACION_FAMILIAR"
        fila("leyenda") = "TOTAL ASIGNACION FAMILIAR"
        tabla.Rows.Add(fila)

        fila = tabla.NewRow()
        fila("campo") = "TOTAL_RETENCION"
        fila("leyenda") = "TOTAL RETENCION"
        tabla.Rows.Add(fila)

        fila = tabla.NewRow()
        fila("campo") = "TOTAL_CONTRIBUCION"
        fila("leyenda") = "TOTAL CONTRIBUCION"
        tabla.Rows.Add(fila)

        fila = tabla.NewRow()
        fila("campo") = "TOTAL_PROVISION_SAC"
        fila("leyenda") = "TOTAL PROVISION SAC"
        tabla.Rows.Add(fila)

        ' ValueMember makes SelectedValue the field code, such as TOTAL_SAC, while the list shows
        ' its caption.
        txtTipo.DataSource = tabla
        txtTipo.DisplayMember = "LEYENDA"
        txtTipo.ValueMember = "CAMPO"
        ' Preselects the first row, TOTAL_REMUNERATIVO, so Aceptar always has a value to return.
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
