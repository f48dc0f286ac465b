Imports BrimeLin

Public Class frmListadosMovimientosMensualListadoConceptos_pantalla_situacion

    ''' <summary>
    ''' Set by the caller before the form is shown: the month (year and month) and the concept
    ''' whose receipt lines are listed.
    ''' </summary>
    Public anio As Short
    Public mes As Short
    Public codigo As Integer

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub frmListadosMovimientosMensualListadoConceptos_pantalla_situacion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Nothing is picked yet: the totals start at zero in the user's number format.
        lv_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Lists the receipt lines of the concept for the situación de revista picked in the list, with the totals
    ''' of quantity and amount.
    ''' </summary>
    Private Sub lv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv.SelectedIndexChanged

        dg.DataSource = Nothing
        If lv.SelectedItems.Count = 0 Then
            txtTotal_cantidad.Text = Format(0, "#,###,##0.00")
            txtTotal_monto.Text = Format(0, "#,###,##0.00")
            Exit Sub
        End If

        Dim filtro As cFiltroRecibos = FiltroMes(anio, mes)
        filtro.AgregarCodigo("CODIGO_SITUACION", lv.SelectedItems(0).SubItems(1).Text)

        Dim dt As DataTable = RecibosConConcepto(filtro, codigo)
        dg.AutoGenerateColumns = False
        dg.DataSource = dt

        txtTotal_cantidad.Text = Format(Sumar(dt, "CANTIDAD"), "#,###,##0.00")
        txtTotal_monto.Text = Format(Sumar(dt, "MONTO"), "#,###,##0.00")
        RegistrosToolStripStatusLabel.Text = "Registros: " & dt.Rows.Count.ToString

    End Sub

End Class
